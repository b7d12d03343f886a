' Rebuilds two work tables, JISYFINP3 and JISYFINP4, with one row per insurer key found in
' JISY08F31D for the current year and prefecture. J07034FS3 fills JISYFINP3 and J07034FS4 fills
' JISYFINP4; both follow the same steps. Each first deletes every row of its work table, then
' selects the matching NENDO/TCD/HCD keys, then inserts one row per key. In each row the first
' block of fifteen amount columns is null and the other 120 are zero. Both read the class-level
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so those must be set before either is called. The
' shared db object runs every statement.
Option Strict Off
Option Explicit On

Imports TALBETRA.Const.Cst
Imports TALBETRA.Const.Msg
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' 支援額内訳書作成用ワークの作成内容を入力
    ''' </summary>
    Public Function J07034FS3(ByVal g選択 As Integer) As Boolean
        ' The reader is declared outside the Try so the Finally block can still dispose it when
        ' the select or an insert fails.
        Dim rs As OdbcDataReader = Nothing
        ' Only a run that reaches the end of the Try sets this to True. Any failure rethrows, so
        ' callers get True or an exception, never False.
        Dim ret As Boolean = False
        '削除

        Dim strsql As String = "delete from JISYFINP3;"

        'Selectしてworkに書き込み
        Dim sqldat As String = "select "
        ' Only the three key columns are read. The tb1_ aliases are the names the insert loop uses
        ' to pull values from the reader.
        sqldat = sqldat & " tb1.NENDO as tb1_NENDO" '年度
        sqldat = sqldat & ",tb1.TCD as tb1_TCD" '都道府県番号
        sqldat = sqldat & ",tb1.HCD as tb1_HCD" '保険者
        sqldat = sqldat & " from JISY08F31D as tb1"

        ' NENDO is compared as a quoted string literal, while TCD and HCD are compared as bare
        ' numbers built from the globals with ToString.
        sqldat = sqldat & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sqldat = sqldat & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' g選択 picks between two filters. With g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5, the text becomes
        ' "(tb1.HCD = 5 and 0 = 0) or (... and 0= 1)", so only insurer 5 matches. With g選択 = 1,
        ' the first branch becomes "1 = 0" and only the subquery branch can match. Any other value
        ' makes both branches false, so no rows are selected.
        sqldat = sqldat & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString() & " = 0)"
        ' The scalar subquery looks up SEL for the same TCD/HCD in 保険者マスタ. If the master has no
        ' such row, the result is null, the comparison is not true, and that insurer is left out
        ' when g選択 = 1. The subquery has to return at most one row per TCD/HCD pair.
        sqldat = sqldat & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString() & "= 1))"
        ' The literal 001 is read as the number 1, so this limits HCD to 1 through 299. An insurer
        ' at 300 or above is excluded even when its SEL is 1.
        sqldat = sqldat & "  and  tb1.HCD between 001 and 299"
        ' Only JISY08F31D rows whose DIV is 1 are taken. Rows of any other DIV add nothing to the
        ' work table.
        sqldat = sqldat & "  and  tb1.DIV = 1" 'V1.25 ADD

        Try

            'ワーク削除
            db.ExecuteSql(strsql, -1)

            'ワーク更新
            rs = db.ExecuteSql2(sqldat, -1)
            ' When nothing matches, the loop is skipped. The method still returns True, leaving an
            ' empty work table.
            If rs.HasRows Then
                ' Each selected key produces its own insert statement, executed immediately, so
                ' the number of work rows equals the number of rows the select returns.
                Do While rs.Read

                    'insert
                    Dim sqlstr As String = "insert into JISYFINP3("

                    ' The column list and the values list are matched by position. Adding,
                    ' removing or reordering a column here needs the same change in the values
                    ' below.
                    sqlstr += "  NENDO"
                    sqlstr += " ,TCD"
                    sqlstr += " ,HCD"

                    ' This is the first of nine blocks of fifteen columns each. The blocks are
                    ' named J301 + a block digit + a two-digit index from 01 to 15, so J3011xx is
                    ' the second block.
                    sqlstr += " ,J301001"
                    sqlstr += " ,J301002"
                    sqlstr += " ,J301003"
                    sqlstr += " ,J301004"
                    sqlstr += " ,J301005"
                    sqlstr += " ,J301006"
                    sqlstr += " ,J301007"
                    sqlstr += " ,J301008"
                    sqlstr += " ,J301009"
                    sqlstr += " ,J301010"
                    sqlstr += " ,J301011"
                    sqlstr += " ,J301012"
                    sqlstr += " ,J301013"
                    sqlstr += " ,J301014"
                    sqlstr += " ,J301015"

                    ' Blocks J3011 through J3015 and J3017 through J3019 follow. Together with
                    ' J3010 that makes 135 amount columns after the three keys.
                    sqlstr += " ,J301101"
                    sqlstr += " ,J301102"
                    sqlstr += " ,J301103"
                    sqlstr += " ,J301104"
                    sqlstr += " ,J301105"
                    sqlstr += " ,J301106"
                    sqlstr += " ,J301107"
                    sqlstr += " ,J301108"
                    sqlstr += " ,J301109"
                    sqlstr += " ,J301110"
                    sqlstr += " ,J301111"
                    sqlstr += " ,J301112"
                    sqlstr += " ,J301113"
                    sqlstr += " ,J301114"
                    sqlstr += " ,J301115"

                    sqlstr += " ,J301201"
                    sqlstr += " ,J301202"
                    sqlstr += " ,J301203"
                    sqlstr += " ,J301204"
                    sqlstr += " ,J301205"
                    sqlstr += " ,J301206"
                    sqlstr += " ,J301207"
                    sqlstr += " ,J301208"
                    sqlstr += " ,J301209"
                    sqlstr += " ,J301210"
                    sqlstr += " ,J301211"
                    sqlstr += " ,J301212"
                    sqlstr += " ,J301213"
                    sqlstr += " ,J301214"
                    sqlstr += " ,J301215"

                    sqlstr += " ,J301301"
                    sqlstr += " ,J301302"
                    sqlstr += " ,J301303"
                    sqlstr += " ,J301304"
                    sqlstr += " ,J301305"
                    sqlstr += " ,J301306"
                    sqlstr += " ,J301307"
                    sqlstr += " ,J301308"
                    sqlstr += " ,J301309"
                    sqlstr += " ,J301310"
                    sqlstr += " ,J301311"
                    sqlstr += " ,J301312"
                    sqlstr += " ,J301313"
                    sqlstr += " ,J301314"
                    sqlstr += " ,J301315"

                    sqlstr += " ,J301401"
                    sqlstr += " ,J301402"
                    sqlstr += " ,J301403"
                    sqlstr += " ,J301404"
                    sqlstr += " ,J301405"
                    sqlstr += " ,J301406"
                    sqlstr += " ,J301407"
                    sqlstr += " ,J301408"
                    sqlstr += " ,J301409"
                    sqlstr += " ,J301410"
                    sqlstr += " ,J301411"
                    sqlstr += " ,J301412"
                    sqlstr += " ,J301413"
                    sqlstr += " ,J301414"
                    sqlstr += " ,J301415"

                    sqlstr += " ,J301501"
                    sqlstr += " ,J301502"
                    sqlstr += " ,J301503"
                    sqlstr += " ,J301504"
                    sqlstr += " ,J301505"
                    sqlstr += " ,J301506"
                    sqlstr += " ,J301507"
                    sqlstr += " ,J301508"
                    sqlstr += " ,J301509"
                    sqlstr += " ,J301510"
                    sqlstr += " ,J301511"
                    sqlstr += " ,J301512"
                    sqlstr += " ,J301513"
                    sqlstr += " ,J301514"
                    sqlstr += " ,J301515"

                    sqlstr += " ,J301701"
                    sqlstr += " ,J301702"
                    sqlstr += " ,J301703"
                    sqlstr += " ,J301704"
                    sqlstr += " ,J301705"
                    sqlstr += " ,J301706"
                    sqlstr += " ,J301707"
                    sqlstr += " ,J301708"
                    sqlstr += " ,J301709"
                    sqlstr += " ,J301710"
                    sqlstr += " ,J301711"
                    sqlstr += " ,J301712"
                    sqlstr += " ,J301713"
                    sqlstr += " ,J301714"
                    sqlstr += " ,J301715"

                    sqlstr += " ,J301801"
                    sqlstr += " ,J301802"
                    sqlstr += " ,J301803"
                    sqlstr += " ,J301804"
                    sqlstr += " ,J301805"
                    sqlstr += " ,J301806"
                    sqlstr += " ,J301807"
                    sqlstr += " ,J301808"
                    sqlstr += " ,J301809"
                    sqlstr += " ,J301810"
                    sqlstr += " ,J301811"
                    sqlstr += " ,J301812"
                    sqlstr += " ,J301813"
                    sqlstr += " ,J301814"
                    sqlstr += " ,J301815"

                    sqlstr += " ,J301901"
                    sqlstr += " ,J301902"
                    sqlstr += " ,J301903"
                    sqlstr += " ,J301904"
                    sqlstr += " ,J301905"
                    sqlstr += " ,J301906"
                    sqlstr += " ,J301907"
                    sqlstr += " ,J301908"
                    sqlstr += " ,J301909"
                    sqlstr += " ,J301910"
                    sqlstr += " ,J301911"
                    sqlstr += " ,J301912"
                    sqlstr += " ,J301913"
                    sqlstr += " ,J301914"
                    sqlstr += " ,J301915"

                    ' The parentheses close the column list, so 138 names now face the 138 values
                    ' that follow: three keys, 15 nulls and 120 zeros.
                    sqlstr += ")"
                    sqlstr += " values("
                    'キー
                    sqlstr += " '" + rs("tb1_NENDO") + "'"
                    sqlstr += "," + rs("tb1_TCD").ToString
                    sqlstr += "," + rs("tb1_HCD").ToString
                    ' These fifteen nulls fill the J3010 block, J301001 through J301015. Those
                    ' columns start with no value rather than zero.
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    ' The remaining 120 zeros fill the eight blocks J3011 through J3015 and J3017
                    ' through J3019, 8 × 15 = 120, so each of those amounts starts at zero.
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"

                    ' The statement ends with ");" to close the values list and terminate the SQL.
                    sqlstr += ");"

                    'ワーク更新
                    db.ExecuteSql(sqlstr, -1)

                Loop
            End If

            ' This is reached only when the delete, the select and every insert have run without
            ' an exception.
            ret = True

        Catch ex As Exception
            ' Failures are rethrown with the method name in front of the original message. The
            ' original exception is kept as InnerException for tracing.
            Throw New Exception("J07034FS3 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether or not an exception occurred. The check is needed
            ' because rs stays Nothing if the delete or the select throws first.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Returns True after a complete rebuild. A failure never gets here because the Catch
        ' always rethrows.
        Return ret

    End Function

    ''' <summary>
    ''' 実績内訳書集計表作成用ワークの作成内容を入力
    ''' </summary>
    Public Function J07034FS4(ByVal g選択 As Integer) As Boolean
        ' Declared before the Try for the same reason as in J07034FS3: the Finally block must be
        ' able to reach the reader for disposal.
        Dim rs As OdbcDataReader = Nothing
        ' Stays False until the Try completes, but the Catch rethrows, so this method also returns
        ' True or throws.
        Dim ret As Boolean = False
        '削除

        Dim strsql As String = "delete from JISYFINP4;"

        'Selectしてworkに書き込み
        Dim sqldat As String = "select "
        ' The key query is identical to the one in J07034FS3. Both work tables get the same set of
        ' keys for the same globals and g選択.
        sqldat = sqldat & " tb1.NENDO as tb1_NENDO" '年度
        sqldat = sqldat & ",tb1.TCD as tb1_TCD" '都道府県番号
        sqldat = sqldat & ",tb1.HCD as tb1_HCD" '保険者
        sqldat = sqldat & " from JISY08F31D as tb1"

        sqldat = sqldat & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sqldat = sqldat & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' g選択 = 0 keeps only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. g選択 = 1 keeps insurers whose SEL is 1 in
        ' 保険者マスタ. Other values select nothing.
        sqldat = sqldat & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString() & " = 0)"
        sqldat = sqldat & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString() & "= 1))"
        ' As above, HCD is limited to 1 through 299 and DIV must be 1.
        sqldat = sqldat & "  and  tb1.HCD between 001 and 299"
        sqldat = sqldat & "  and  tb1.DIV = 1" 'V1.25 ADD

        Try

            'ワーク削除
            db.ExecuteSql(strsql, -1)

            'ワーク更新
            rs = db.ExecuteSql2(sqldat, -1)
            ' An empty result leaves JISYFINP4 empty after the delete, and the method still
            ' returns True.
            If rs.HasRows Then
                Do While rs.Read

                    'insert
                    Dim sqlstr As String = "insert into JISYFINP4("

                    ' The column names must stay aligned by position with the values below. There
                    ' are three keys followed by nine fifteen-column blocks named J401 + block
                    ' digit + index.
                    sqlstr += "  NENDO"
                    sqlstr += " ,TCD"
                    sqlstr += " ,HCD"

                    ' The J4010 block, J401001 through J401015, is the one that receives nulls in
                    ' the values list.
                    sqlstr += " ,J401001"
                    sqlstr += " ,J401002"
                    sqlstr += " ,J401003"
                    sqlstr += " ,J401004"
                    sqlstr += " ,J401005"
                    sqlstr += " ,J401006"
                    sqlstr += " ,J401007"
                    sqlstr += " ,J401008"
                    sqlstr += " ,J401009"
                    sqlstr += " ,J401010"
                    sqlstr += " ,J401011"
                    sqlstr += " ,J401012"
                    sqlstr += " ,J401013"
                    sqlstr += " ,J401014"
                    sqlstr += " ,J401015"

                    ' Blocks J4011 through J4015 and J4017 through J4019 receive zeros. Counting
                    ' J4010, that is 9 × 15 = 135 amount columns.
                    sqlstr += " ,J401101"
                    sqlstr += " ,J401102"
                    sqlstr += " ,J401103"
                    sqlstr += " ,J401104"
                    sqlstr += " ,J401105"
                    sqlstr += " ,J401106"
                    sqlstr += " ,J401107"
                    sqlstr += " ,J401108"
                    sqlstr += " ,J401109"
                    sqlstr += " ,J401110"
                    sqlstr += " ,J401111"
                    sqlstr += " ,J401112"
                    sqlstr += " ,J401113"
                    sqlstr += " ,J401114"
                    sqlstr += " ,J401115"

                    sqlstr += " ,J401201"
                    sqlstr += " ,J401202"
                    sqlstr += " ,J401203"
                    sqlstr += " ,J401204"
                    sqlstr += " ,J401205"
                    sqlstr += " ,J401206"
                    sqlstr += " ,J401207"
                    sqlstr += " ,J401208"
                    sqlstr += " ,J401209"
                    sqlstr += " ,J401210"
                    sqlstr += " ,J401211"
                    sqlstr += " ,J401212"
                    sqlstr += " ,J401213"
                    sqlstr += " ,J401214"
                    sqlstr += " ,J401215"

                    sqlstr += " ,J401301"
                    sqlstr += " ,J401302"
                    sqlstr += " ,J401303"
                    sqlstr += " ,J401304"
                    sqlstr += " ,J401305"
                    sqlstr += " ,J401306"
                    sqlstr += " ,J401307"
                    sqlstr += " ,J401308"
                    sqlstr += " ,J401309"
                    sqlstr += " ,J401310"
                    sqlstr += " ,J401311"
                    sqlstr += " ,J401312"
                    sqlstr += " ,J401313"
                    sqlstr += " ,J401314"
                    sqlstr += " ,J401315"

                    sqlstr += " ,J401401"
                    sqlstr += " ,J401402"
                    sqlstr += " ,J401403"
                    sqlstr += " ,J401404"
                    sqlstr += " ,J401405"
                    sqlstr += " ,J401406"
                    sqlstr += " ,J401407"
                    sqlstr += " ,J401408"
                    sqlstr += " ,J401409"
                    sqlstr += " ,J401410"
                    sqlstr += " ,J401411"
                    sqlstr += " ,J401412"
                    sqlstr += " ,J401413"
                    sqlstr += " ,J401414"
                    sqlstr += " ,J401415"

                    sqlstr += " ,J401501"
                    sqlstr += " ,J401502"
                    sqlstr += " ,J401503"
                    sqlstr += " ,J401504"
                    sqlstr += " ,J401505"
                    sqlstr += " ,J401506"
                    sqlstr += " ,J401507"
                    sqlstr += " ,J401508"
                    sqlstr += " ,J401509"
                    sqlstr += " ,J401510"
                    sqlstr += " ,J401511"
                    sqlstr += " ,J401512"
                    sqlstr += " ,J401513"
                    sqlstr += " ,J401514"
                    sqlstr += " ,J401515"

                    sqlstr += " ,J401701"
                    sqlstr += " ,J401702"
                    sqlstr += " ,J401703"
                    sqlstr += " ,J401704"
                    sqlstr += " ,J401705"
                    sqlstr += " ,J401706"
                    sqlstr += " ,J401707"
                    sqlstr += " ,J401708"
                    sqlstr += " ,J401709"
                    sqlstr += " ,J401710"
                    sqlstr += " ,J401711"
                    sqlstr += " ,J401712"
                    sqlstr += " ,J401713"
                    sqlstr += " ,J401714"
                    sqlstr += " ,J401715"

                    sqlstr += " ,J401801"
                    sqlstr += " ,J401802"
                    sqlstr += " ,J401803"
                    sqlstr += " ,J401804"
                    sqlstr += " ,J401805"
                    sqlstr += " ,J401806"
                    sqlstr += " ,J401807"
                    sqlstr += " ,J401808"
                    sqlstr += " ,J401809"
                    sqlstr += " ,J401810"
                    sqlstr += " ,J401811"
                    sqlstr += " ,J401812"
                    sqlstr += " ,J401813"
                    sqlstr += " ,J401814"
                    sqlstr += " ,J401815"

                    sqlstr += " ,J401901"
                    sqlstr += " ,J401902"
                    sqlstr += " ,J401903"
                    sqlstr += " ,J401904"
                    sqlstr += " ,J401905"
                    sqlstr += " ,J401906"
                    sqlstr += " ,J401907"
                    sqlstr += " ,J401908"
                    sqlstr += " ,J401909"
                    sqlstr += " ,J401910"
                    sqlstr += " ,J401911"
                    sqlstr += " ,J401912"
                    sqlstr += " ,J401913"
                    sqlstr += " ,J401914"
                    sqlstr += " ,J401915"

                    ' The column list ends with 138 names, which must equal the number of values
                    ' supplied next.
                    sqlstr += ")"
                    sqlstr += " values("
                    'キー
                    sqlstr += " '" + rs("tb1_NENDO") + "'"
                    sqlstr += "," + rs("tb1_TCD").ToString()
                    sqlstr += "," + rs("tb1_HCD").ToString()
                    ' Fifteen nulls, one for each column of the J4010 block.
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    sqlstr += ",null"
                    ' 120 zeros follow for the eight remaining blocks, so the total is 3 + 15 +
                    ' 120 = 138 values.
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    sqlstr += ",0"
                    ' Closes the values list and ends the statement.
                    sqlstr += ");"


                    'ワーク更新
                    db.ExecuteSql(sqlstr, -1)

                Loop
            End If

            ' Set only after the delete, the select and every insert for JISYFINP4 have completed.
            ret = True

        Catch ex As Exception
            ' Same wrapping as J07034FS3, with the method name prefixed and the cause kept as
            ' InnerException.
            Throw New Exception("J07034FS4 " & ex.Message, ex)
        Finally
            ' rs is Nothing when the delete or select failed before a reader was returned, so
            ' disposal is guarded.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' True means JISYFINP4 now holds exactly one initialised row per selected key.
        Return ret

    End Function

End Class
