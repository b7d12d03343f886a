' Rebuilds the tables JISYFINP3 and JISYFINP4 from JISY09F41, with one function for each table
' that repeats the same steps. Each function deletes every row of its target table and selects the
' NENDO, TCD and HCD keys of the matching JISY09F41 rows through the shared db object. It then
' inserts one row per key, with the first fifteen J columns null and the other 120 set to zero.
' The argument g選択 chooses between the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (0) and every HCD whose SEL in
' 保険者マスタ is 1 (1). gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and db must be set before either call.
' Option Strict Off lets the inserts combine late-bound reader values with + at run time.
Option Strict Off
Option Explicit On

Imports TALBETRA.DbFunc
Imports itextsharp.text
Imports itextsharp.text.pdf
Imports itextsharp.text.html
Imports iTextSharp.text.pdf.BaseFont
Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class ClsPrtput

    '--------------------------------------------------------------------------------
    '　手順０８０４　＜中間ファイル作成＞
    '--------------------------------------------------------------------------------
    '********************************************************************************
    '　機能：中間ファイル書込み
    '　引数：
    '　返値：True     = 正常終了
    '　　　：False    = 異常終了
    '　備考：
    '********************************************************************************
    Public Function J0804FS3(ByVal g選択 As Integer) As Boolean

        ' Empties JISYFINP3, reads the matching keys from JISY09F41 and writes one default-filled
        ' row per key. The reader starts as Nothing so that the Finally block can tell whether the
        ' select was ever reached. ret is set to True only at the end, so the function either
        ' returns True or throws, and it never returns False.
        Dim dr As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sql As String

        ''---------------------------------------------------------
        '' 中間ファイル作成３
        ''---------------------------------------------------------

        '中間ファイル３ 全クリア
        sql = "delete from JISYFINP3;"

        ' The select is built as one string by concatenation. Each filter value below is inserted
        ' as SQL text rather than as a parameter, so each value must already be in a form the
        ' database accepts as a literal.
        Dim sql_Sel As String

        'JISY09F41から中間ファイルINP3を作成
        sql_Sel = "select "
        ' Only the three key columns are read, so no other JISY09F41 data reaches JISYFINP3. The
        ' aliases tb1_NENDO, tb1_TCD and tb1_HCD are the names the loop reads back with dr.Item,
        ' and renaming one here needs the same rename there.
        sql_Sel = sql_Sel & " tb1.NENDO as tb1_NENDO"
        sql_Sel = sql_Sel & ",tb1.TCD as tb1_TCD"
        sql_Sel = sql_Sel & ",tb1.HCD as tb1_HCD"
        sql_Sel = sql_Sel & " from JISY09F41 as tb1"
        ' gﾈﾝﾄﾞ is written between single quotes, so NENDO is compared as a string literal. TCD
        ' and HCD are compared as bare numbers.
        sql_Sel = sql_Sel & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is appended unquoted through ToString, so TCD is compared as a numeric
        ' literal.
        sql_Sel = sql_Sel & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The flag is pasted in as a literal so the database evaluates it. With g選択 = 0 the clause
        ' reads (HCD = code and 0 = 0) or (... and 0 = 1), leaving only the HCD equal to
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With g選択 = 1 the first branch becomes 1 = 0, so only the SEL branch can
        ' match. Any other value, such as 2, makes both branches false: nothing is selected and
        ' the table stays empty.
        sql_Sel = sql_Sel & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0)"
        ' The scalar subquery reads SEL from 保険者マスタ for the row's own TCD and HCD. When no master
        ' row matches, the subquery yields null, null = 1 is not true, and that JISY09F41 row is
        ' excluded even in mode 1.
        sql_Sel = sql_Sel & " or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)" & "  = 1  and   " & g選択.ToString & "= 1))"
        ' BETWEEN includes both ends, so HCD 300 and 887 are kept while 299 and 888 are dropped.
        ' The range applies in both modes, so in mode 0 a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside it selects nothing.
        sql_Sel = sql_Sel & "  and  tb1.HCD between 300 and 887 "

        ' Only rows with DIV = 1 are copied; any other DIV value, or null, is skipped.
        sql_Sel = sql_Sel & " and  tb1.DIV = 1"

        Try
            ' The delete runs before the select, so JISYFINP3 ends up holding only this call's
            ' rows. It runs even when the select later finds nothing, which leaves the table
            ' empty. Nothing in this method undoes the delete if a later step throws.
            Call db.ExecuteSql(sql, -1)

            ' ExecuteSql2 returns a reader over the selected keys. The reader stays open while
            ' each insert below goes through db.ExecuteSql, and it is closed only in the Finally
            ' block.
            dr = db.ExecuteSql2(sql_Sel, -1)
            ' With no matching rows the loop is skipped, and the function still returns True with
            ' JISYFINP3 empty.
            If dr.HasRows Then
                Do While dr.Read()

                    ' The insert text is rebuilt from scratch for each reader row, one statement
                    ' per key, so N selected keys cost N separate ExecuteSql calls.
                    Dim sqlStr As String

                    'JISY09F41 ⇒ JISYFINP3
                    sqlStr = "insert into JISYFINP3("
                    '普通   
                    sqlStr = sqlStr & "  NENDO"
                    sqlStr = sqlStr & " ,TCD"
                    sqlStr = sqlStr & " ,HCD"
                    ' Each value column name is J301, then a block digit, then an index from 01 to
                    ' 15. Nine blocks are listed (0 to 5 and 7 to 9), giving 135 columns after the
                    ' three keys.
                    sqlStr = sqlStr & " ,J301001"
                    sqlStr = sqlStr & " ,J301002"
                    sqlStr = sqlStr & " ,J301003"
                    sqlStr = sqlStr & " ,J301004"
                    sqlStr = sqlStr & " ,J301005"
                    sqlStr = sqlStr & " ,J301006"
                    sqlStr = sqlStr & " ,J301007"
                    sqlStr = sqlStr & " ,J301008"
                    sqlStr = sqlStr & " ,J301009"
                    sqlStr = sqlStr & " ,J301010"
                    sqlStr = sqlStr & " ,J301011"
                    sqlStr = sqlStr & " ,J301012"
                    sqlStr = sqlStr & " ,J301013"
                    sqlStr = sqlStr & " ,J301014"
                    sqlStr = sqlStr & " ,J301015"
                    sqlStr = sqlStr & " ,J301101"
                    sqlStr = sqlStr & " ,J301102"
                    sqlStr = sqlStr & " ,J301103"
                    sqlStr = sqlStr & " ,J301104"
                    sqlStr = sqlStr & " ,J301105"
                    sqlStr = sqlStr & " ,J301106"
                    sqlStr = sqlStr & " ,J301107"
                    sqlStr = sqlStr & " ,J301108"
                    sqlStr = sqlStr & " ,J301109"
                    sqlStr = sqlStr & " ,J301110"
                    sqlStr = sqlStr & " ,J301111"
                    sqlStr = sqlStr & " ,J301112"
                    sqlStr = sqlStr & " ,J301113"
                    sqlStr = sqlStr & " ,J301114"
                    sqlStr = sqlStr & " ,J301115"
                    sqlStr = sqlStr & " ,J301201"
                    sqlStr = sqlStr & " ,J301202"
                    sqlStr = sqlStr & " ,J301203"
                    sqlStr = sqlStr & " ,J301204"
                    sqlStr = sqlStr & " ,J301205"
                    sqlStr = sqlStr & " ,J301206"
                    sqlStr = sqlStr & " ,J301207"
                    sqlStr = sqlStr & " ,J301208"
                    sqlStr = sqlStr & " ,J301209"
                    sqlStr = sqlStr & " ,J301210"
                    sqlStr = sqlStr & " ,J301211"
                    sqlStr = sqlStr & " ,J301212"
                    sqlStr = sqlStr & " ,J301213"
                    sqlStr = sqlStr & " ,J301214"
                    sqlStr = sqlStr & " ,J301215"
                    sqlStr = sqlStr & " ,J301301"
                    sqlStr = sqlStr & " ,J301302"
                    sqlStr = sqlStr & " ,J301303"
                    sqlStr = sqlStr & " ,J301304"
                    sqlStr = sqlStr & " ,J301305"
                    sqlStr = sqlStr & " ,J301306"
                    sqlStr = sqlStr & " ,J301307"
                    sqlStr = sqlStr & " ,J301308"
                    sqlStr = sqlStr & " ,J301309"
                    sqlStr = sqlStr & " ,J301310"
                    sqlStr = sqlStr & " ,J301311"
                    sqlStr = sqlStr & " ,J301312"
                    sqlStr = sqlStr & " ,J301313"
                    sqlStr = sqlStr & " ,J301314"
                    sqlStr = sqlStr & " ,J301315"
                    sqlStr = sqlStr & " ,J301401"
                    sqlStr = sqlStr & " ,J301402"
                    sqlStr = sqlStr & " ,J301403"
                    sqlStr = sqlStr & " ,J301404"
                    sqlStr = sqlStr & " ,J301405"
                    sqlStr = sqlStr & " ,J301406"
                    sqlStr = sqlStr & " ,J301407"
                    sqlStr = sqlStr & " ,J301408"
                    sqlStr = sqlStr & " ,J301409"
                    sqlStr = sqlStr & " ,J301410"
                    sqlStr = sqlStr & " ,J301411"
                    sqlStr = sqlStr & " ,J301412"
                    sqlStr = sqlStr & " ,J301413"
                    sqlStr = sqlStr & " ,J301414"
                    sqlStr = sqlStr & " ,J301415"
                    sqlStr = sqlStr & " ,J301501"
                    sqlStr = sqlStr & " ,J301502"
                    sqlStr = sqlStr & " ,J301503"
                    sqlStr = sqlStr & " ,J301504"
                    sqlStr = sqlStr & " ,J301505"
                    sqlStr = sqlStr & " ,J301506"
                    sqlStr = sqlStr & " ,J301507"
                    sqlStr = sqlStr & " ,J301508"
                    sqlStr = sqlStr & " ,J301509"
                    sqlStr = sqlStr & " ,J301510"
                    sqlStr = sqlStr & " ,J301511"
                    sqlStr = sqlStr & " ,J301512"
                    sqlStr = sqlStr & " ,J301513"
                    sqlStr = sqlStr & " ,J301514"
                    sqlStr = sqlStr & " ,J301515"
                    ' No J3016xx block appears, so the block after J3015xx is J3017xx. The value
                    ' list below is positional and has no block for it either, which keeps the
                    ' column and value counts equal.
                    sqlStr = sqlStr & " ,J301701"
                    sqlStr = sqlStr & " ,J301702"
                    sqlStr = sqlStr & " ,J301703"
                    sqlStr = sqlStr & " ,J301704"
                    sqlStr = sqlStr & " ,J301705"
                    sqlStr = sqlStr & " ,J301706"
                    sqlStr = sqlStr & " ,J301707"
                    sqlStr = sqlStr & " ,J301708"
                    sqlStr = sqlStr & " ,J301709"
                    sqlStr = sqlStr & " ,J301710"
                    sqlStr = sqlStr & " ,J301711"
                    sqlStr = sqlStr & " ,J301712"
                    sqlStr = sqlStr & " ,J301713"
                    sqlStr = sqlStr & " ,J301714"
                    sqlStr = sqlStr & " ,J301715"
                    sqlStr = sqlStr & " ,J301801"
                    sqlStr = sqlStr & " ,J301802"
                    sqlStr = sqlStr & " ,J301803"
                    sqlStr = sqlStr & " ,J301804"
                    sqlStr = sqlStr & " ,J301805"
                    sqlStr = sqlStr & " ,J301806"
                    sqlStr = sqlStr & " ,J301807"
                    sqlStr = sqlStr & " ,J301808"
                    sqlStr = sqlStr & " ,J301809"
                    sqlStr = sqlStr & " ,J301810"
                    sqlStr = sqlStr & " ,J301811"
                    sqlStr = sqlStr & " ,J301812"
                    sqlStr = sqlStr & " ,J301813"
                    sqlStr = sqlStr & " ,J301814"
                    sqlStr = sqlStr & " ,J301815"
                    sqlStr = sqlStr & " ,J301901"
                    sqlStr = sqlStr & " ,J301902"
                    sqlStr = sqlStr & " ,J301903"
                    sqlStr = sqlStr & " ,J301904"
                    sqlStr = sqlStr & " ,J301905"
                    sqlStr = sqlStr & " ,J301906"
                    sqlStr = sqlStr & " ,J301907"
                    sqlStr = sqlStr & " ,J301908"
                    sqlStr = sqlStr & " ,J301909"
                    sqlStr = sqlStr & " ,J301910"
                    sqlStr = sqlStr & " ,J301911"
                    sqlStr = sqlStr & " ,J301912"
                    sqlStr = sqlStr & " ,J301913"
                    sqlStr = sqlStr & " ,J301914"
                    ' The list ends at J301915. The insert matches values to columns by position,
                    ' so adding or removing a column here needs a value added or removed at the
                    ' same position below.
                    sqlStr = sqlStr & " ,J301915"

                    sqlStr = sqlStr & ")"
                    sqlStr = sqlStr & " values("

                    ' The NENDO value is wrapped in quotes, matching the string comparison in the
                    ' select.
                    sqlStr += " '" + dr.Item("tb1_NENDO") + "'"

                    ' TCD and HCD are written back unquoted, the same numeric form used in the
                    ' select.
                    sqlStr = sqlStr & "," & dr.Item("tb1_TCD").ToString

                    sqlStr = sqlStr & "," & dr.Item("tb1_HCD").ToString

                    ' The first fifteen values are null and line up with J301001 through J301015.
                    ' Every later value column gets 0.
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    ' 011
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 021
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 031
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 041
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 051
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 071
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 081
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 091
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' This closes the eighth zero block: 15 nulls plus 8 × 15 zeros gives 135
                    ' values, matching the 135 listed columns. If the counts differed, every
                    ' insert would be rejected.
                    sqlStr = sqlStr & "," & "0"

                    sqlStr = sqlStr & ");"

                    ' Each row is inserted as soon as it is built. If one insert throws, the rows
                    ' already written remain and the error leaves through the Catch below.
                    Call db.ExecuteSql(sqlStr, -1)

                Loop
            End If

            ' ret becomes True only here, after the delete, the select and every insert have
            ' completed.
            ret = True
            Return ret

        Catch ex As Exception
            ' The function name is put in front of the message so the caller can tell which table
            ' step failed, and the original exception is kept as the inner exception. Errors from
            ' the delete, the select or any insert all take this path.
            Throw New Exception("J0804FS3 " & ex.Message, ex)
        Finally
            ' dr is still Nothing when the delete or ExecuteSql2 threw before a reader was
            ' assigned, and this check skips Dispose in that case.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function


    '********************************************************************************
    '　機能：中間ファイル書込み
    '　引数：
    '　返値：True     = 正常終了
    '　　　：False    = 異常終了
    '　備考：
    '********************************************************************************
    Public Function J0804FS4(ByVal g選択 As Integer) As Boolean

        ' Does for JISYFINP4 and the J401 columns what J0804FS3 does for JISYFINP3: the same
        ' filter, the same 15 nulls and 120 zeros per row, and the same error wrapping. The two
        ' functions share no code, so a change to the filter or the value layout in one leaves the
        ' other unchanged.
        Dim dr As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sql As String

        ''---------------------------------------------------------
        '' 中間ファイル作成４
        ''---------------------------------------------------------

        '中間ファイル４ 全クリア
        sql = "delete from JISYFINP4;"

        ' As in J0804FS3, the select is one concatenated string with every filter value embedded
        ' as a literal.
        Dim sql_Sel As String

        'JISY09F41から中間ファイルINP4を作成
        sql_Sel = "select "
        ' Only the keys are read. The aliases must match the names the loop passes to dr.Item.
        sql_Sel = sql_Sel & " tb1.NENDO as tb1_NENDO"
        sql_Sel = sql_Sel & ",tb1.TCD as tb1_TCD"
        sql_Sel = sql_Sel & ",tb1.HCD as tb1_HCD"
        sql_Sel = sql_Sel & " from JISY09F41 as tb1"
        ' NENDO is compared against the quoted gﾈﾝﾄﾞ text, while TCD is compared as a bare number.
        sql_Sel = sql_Sel & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        sql_Sel = sql_Sel & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With g選択 = 0, the literal 0 = 0 switches this branch on, and only the row whose HCD
        ' equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies.
        sql_Sel = sql_Sel & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0)"    '2015/11/19 add For 所属保険者⇒社保
        ' This is the mode 1 branch: SEL in 保険者マスタ for the same TCD and HCD must equal 1. A
        ' missing master row gives null and excludes the row. The branch continues on the next
        ' line, whose two closing parentheses balance the ones opened here and on the line before.
        sql_Sel = sql_Sel & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)"
        sql_Sel = sql_Sel & "  = 1  and   " & g選択.ToString & "= 1))"                                             '2015/11/19 add For 所属保険者⇒社保
        ' The inclusive range applies in both modes, so HCD 300 and 887 qualify and 888 does not.
        sql_Sel = sql_Sel & "  and  tb1.HCD between 300 and 887 "

        ' Only DIV = 1 rows qualify.
        sql_Sel = sql_Sel & " and  tb1.DIV = 1"

        Try
            ' JISYFINP4 is emptied before the read. An empty selection therefore leaves it empty,
            ' and a failure during the loop leaves only the rows inserted before it.
            Call db.ExecuteSql(sql, -1)

            ' The reader is held open for the whole insert loop and disposed in Finally.
            dr = db.ExecuteSql2(sql_Sel, -1)
            ' With no rows the loop is skipped, and the function still reports success.
            If dr.HasRows Then
                Do While dr.Read()

                    ' One insert statement is built and sent for each selected key.
                    Dim sqlStr As String

                    'JISY09F41 ⇒ JISYFINP4
                    sqlStr = "insert into JISYFINP4("
                    '普通   
                    sqlStr = sqlStr & "  NENDO"
                    sqlStr = sqlStr & " ,TCD"
                    sqlStr = sqlStr & " ,HCD"
                    ' The layout matches J0804FS3 with the prefix J401: blocks 0 to 5 and 7 to 9,
                    ' with fifteen columns each, 135 in all.
                    sqlStr = sqlStr & " ,J401001"
                    sqlStr = sqlStr & " ,J401002"
                    sqlStr = sqlStr & " ,J401003"
                    sqlStr = sqlStr & " ,J401004"
                    sqlStr = sqlStr & " ,J401005"
                    sqlStr = sqlStr & " ,J401006"
                    sqlStr = sqlStr & " ,J401007"
                    sqlStr = sqlStr & " ,J401008"
                    sqlStr = sqlStr & " ,J401009"
                    sqlStr = sqlStr & " ,J401010"
                    sqlStr = sqlStr & " ,J401011"
                    sqlStr = sqlStr & " ,J401012"
                    sqlStr = sqlStr & " ,J401013"
                    sqlStr = sqlStr & " ,J401014"
                    sqlStr = sqlStr & " ,J401015"
                    sqlStr = sqlStr & " ,J401101"
                    sqlStr = sqlStr & " ,J401102"
                    sqlStr = sqlStr & " ,J401103"
                    sqlStr = sqlStr & " ,J401104"
                    sqlStr = sqlStr & " ,J401105"
                    sqlStr = sqlStr & " ,J401106"
                    sqlStr = sqlStr & " ,J401107"
                    sqlStr = sqlStr & " ,J401108"
                    sqlStr = sqlStr & " ,J401109"
                    sqlStr = sqlStr & " ,J401110"
                    sqlStr = sqlStr & " ,J401111"
                    sqlStr = sqlStr & " ,J401112"
                    sqlStr = sqlStr & " ,J401113"
                    sqlStr = sqlStr & " ,J401114"
                    sqlStr = sqlStr & " ,J401115"
                    sqlStr = sqlStr & " ,J401201"
                    sqlStr = sqlStr & " ,J401202"
                    sqlStr = sqlStr & " ,J401203"
                    sqlStr = sqlStr & " ,J401204"
                    sqlStr = sqlStr & " ,J401205"
                    sqlStr = sqlStr & " ,J401206"
                    sqlStr = sqlStr & " ,J401207"
                    sqlStr = sqlStr & " ,J401208"
                    sqlStr = sqlStr & " ,J401209"
                    sqlStr = sqlStr & " ,J401210"
                    sqlStr = sqlStr & " ,J401211"
                    sqlStr = sqlStr & " ,J401212"
                    sqlStr = sqlStr & " ,J401213"
                    sqlStr = sqlStr & " ,J401214"
                    sqlStr = sqlStr & " ,J401215"
                    sqlStr = sqlStr & " ,J401301"
                    sqlStr = sqlStr & " ,J401302"
                    sqlStr = sqlStr & " ,J401303"
                    sqlStr = sqlStr & " ,J401304"
                    sqlStr = sqlStr & " ,J401305"
                    sqlStr = sqlStr & " ,J401306"
                    sqlStr = sqlStr & " ,J401307"
                    sqlStr = sqlStr & " ,J401308"
                    sqlStr = sqlStr & " ,J401309"
                    sqlStr = sqlStr & " ,J401310"
                    sqlStr = sqlStr & " ,J401311"
                    sqlStr = sqlStr & " ,J401312"
                    sqlStr = sqlStr & " ,J401313"
                    sqlStr = sqlStr & " ,J401314"
                    sqlStr = sqlStr & " ,J401315"
                    sqlStr = sqlStr & " ,J401401"
                    sqlStr = sqlStr & " ,J401402"
                    sqlStr = sqlStr & " ,J401403"
                    sqlStr = sqlStr & " ,J401404"
                    sqlStr = sqlStr & " ,J401405"
                    sqlStr = sqlStr & " ,J401406"
                    sqlStr = sqlStr & " ,J401407"
                    sqlStr = sqlStr & " ,J401408"
                    sqlStr = sqlStr & " ,J401409"
                    sqlStr = sqlStr & " ,J401410"
                    sqlStr = sqlStr & " ,J401411"
                    sqlStr = sqlStr & " ,J401412"
                    sqlStr = sqlStr & " ,J401413"
                    sqlStr = sqlStr & " ,J401414"
                    sqlStr = sqlStr & " ,J401415"
                    sqlStr = sqlStr & " ,J401501"
                    sqlStr = sqlStr & " ,J401502"
                    sqlStr = sqlStr & " ,J401503"
                    sqlStr = sqlStr & " ,J401504"
                    sqlStr = sqlStr & " ,J401505"
                    sqlStr = sqlStr & " ,J401506"
                    sqlStr = sqlStr & " ,J401507"
                    sqlStr = sqlStr & " ,J401508"
                    sqlStr = sqlStr & " ,J401509"
                    sqlStr = sqlStr & " ,J401510"
                    sqlStr = sqlStr & " ,J401511"
                    sqlStr = sqlStr & " ,J401512"
                    sqlStr = sqlStr & " ,J401513"
                    sqlStr = sqlStr & " ,J401514"
                    sqlStr = sqlStr & " ,J401515"
                    ' Block 6 is absent here as well, and the value list below skips it by
                    ' position.
                    sqlStr = sqlStr & " ,J401701"
                    sqlStr = sqlStr & " ,J401702"
                    sqlStr = sqlStr & " ,J401703"
                    sqlStr = sqlStr & " ,J401704"
                    sqlStr = sqlStr & " ,J401705"
                    sqlStr = sqlStr & " ,J401706"
                    sqlStr = sqlStr & " ,J401707"
                    sqlStr = sqlStr & " ,J401708"
                    sqlStr = sqlStr & " ,J401709"
                    sqlStr = sqlStr & " ,J401710"
                    sqlStr = sqlStr & " ,J401711"
                    sqlStr = sqlStr & " ,J401712"
                    sqlStr = sqlStr & " ,J401713"
                    sqlStr = sqlStr & " ,J401714"
                    sqlStr = sqlStr & " ,J401715"
                    sqlStr = sqlStr & " ,J401801"
                    sqlStr = sqlStr & " ,J401802"
                    sqlStr = sqlStr & " ,J401803"
                    sqlStr = sqlStr & " ,J401804"
                    sqlStr = sqlStr & " ,J401805"
                    sqlStr = sqlStr & " ,J401806"
                    sqlStr = sqlStr & " ,J401807"
                    sqlStr = sqlStr & " ,J401808"
                    sqlStr = sqlStr & " ,J401809"
                    sqlStr = sqlStr & " ,J401810"
                    sqlStr = sqlStr & " ,J401811"
                    sqlStr = sqlStr & " ,J401812"
                    sqlStr = sqlStr & " ,J401813"
                    sqlStr = sqlStr & " ,J401814"
                    sqlStr = sqlStr & " ,J401815"
                    sqlStr = sqlStr & " ,J401901"
                    sqlStr = sqlStr & " ,J401902"
                    sqlStr = sqlStr & " ,J401903"
                    sqlStr = sqlStr & " ,J401904"
                    sqlStr = sqlStr & " ,J401905"
                    sqlStr = sqlStr & " ,J401906"
                    sqlStr = sqlStr & " ,J401907"
                    sqlStr = sqlStr & " ,J401908"
                    sqlStr = sqlStr & " ,J401909"
                    sqlStr = sqlStr & " ,J401910"
                    sqlStr = sqlStr & " ,J401911"
                    sqlStr = sqlStr & " ,J401912"
                    sqlStr = sqlStr & " ,J401913"
                    sqlStr = sqlStr & " ,J401914"
                    ' The final column is J401915. Column and value lists must change together
                    ' because they are matched by position.
                    sqlStr = sqlStr & " ,J401915"

                    sqlStr = sqlStr & ")"
                    sqlStr = sqlStr & " values("

                    ' The NENDO value is quoted to match its string comparison in the select.
                    sqlStr += " '" + dr.Item("tb1_NENDO") + "'"

                    ' TCD and HCD go back unquoted as numeric literals.
                    sqlStr = sqlStr & "," & dr.Item("tb1_TCD").ToString

                    sqlStr = sqlStr & "," & dr.Item("tb1_HCD").ToString

                    ' These fifteen nulls fill J401001 through J401015. All later value columns
                    ' receive 0.
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    sqlStr = sqlStr & "," & "null"
                    ' 011
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 021
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 031
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 041
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 051
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 071
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 081
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' 091
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    sqlStr = sqlStr & "," & "0"
                    ' This ends the eight zero blocks, so 15 nulls and 120 zeros make 135 values
                    ' for the 135 columns.
                    sqlStr = sqlStr & "," & "0"

                    sqlStr = sqlStr & ");"

                    ' Rows are written one at a time, and those already inserted stay in place if
                    ' a later insert throws.
                    Call db.ExecuteSql(sqlStr, -1)

                Loop
            End If

            ' Success is reported only after every step above has finished.
            ret = True
            Return ret

        Catch ex As Exception
            ' The function name is put in front of the message, and the original exception is kept
            ' as the inner one.
            Throw New Exception("J0804FS4 " & ex.Message, ex)
        Finally
            ' The reader is disposed only if ExecuteSql2 had returned one before any failure.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

End Class
