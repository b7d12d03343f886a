' Rebuilds two work tables, JISYFINP3 and JISYFINP4, from JISY08F21D. Each function empties its
' table, reads the NENDO, TCD and HCD keys of the matching source rows, and inserts one blank row
' for each source row it reads. The match uses the class-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must be set before either call, plus the g選択 argument, which switches
' between a single HCD and the HCDs flagged SEL = 1 in 保険者マスタ. All statements go through the
' shared db object. The two functions differ only in the target table and the column prefix, so a
' change to the filter or the column layout normally has to be made in both.
Option Explicit On

Imports System
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Clears JISYFINP3 and seeds it with one row per selected source row. In each row the first
    ''' fifteen data columns are null and the remaining one hundred and twenty are zero. Setting
    ''' bRtn to True is the last step of the Try, and any error is rethrown. So the function either
    ''' returns True or throws, and a caller never receives False from it.
    ''' </summary>
    Public Function J07023FS3(ByVal g選択 As Integer) As Boolean

        ' Declared outside the Try so that the Finally block can see it. It stays Nothing if the
        ' delete or the select throws before the assignment, which is why the Finally checks it
        ' before disposing.
        Dim ds As OdbcDataReader = Nothing
        Dim bRtn As Boolean = False
        Dim strDelSQL As String
        Dim strSQL As String

        ' Removes every existing row, not only those for the current NENDO or TCD. Afterwards the
        ' table holds only the results of this call.
        strDelSQL = "delete from JISYFINP3;"

        ' Only the three key columns are read. The data columns of the insert are never copied
        ' from the source and always start out as null or zero.
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"

        ' The where clause below also keeps only HCD values from 1 through 299 (001 is read as the
        ' number 1) and DIV = 1. For example, a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 300 finds nothing even with g選択 =
        ' 0. If a source row has no matching 保険者マスタ entry, the subquery gives a null SEL, the
        ' comparison is not true, and that row is left out.
        strSQL &= " from JISY08F21D as tb1"

        ' gﾈﾝﾄﾞ is quoted as text, while the TCD, HCD and g選択 values are inserted as bare numbers.
        ' Trace: with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 and g選択 = 0, the clause reduces to (HCD = 5 and 0 = 0) or
        ' (SEL = 1 and 0 = 1), so only HCD 5 is taken. With g選択 = 1, the first branch is false and
        ' every HCD whose master row has SEL = 1 is taken. Any other value, such as 2, makes both
        ' branches false and selects nothing.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                    "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0)" & _
                    " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & _
                    " = 1  and   " & g選択.ToString & "= 1))" & _
                    "  and  tb1.HCD between 001 and 299" & _
                    "  and  tb1.DIV = 1"

        Try
            ' The delete runs before the select and is not undone in this method. If the select or
            ' a later insert fails, the table is left empty or only partly filled.
            db.ExecuteSql(strDelSQL, -1)

            'ExecuteSql2はSelect文用
            ds = db.ExecuteSql2(strSQL, -1)

            ' When nothing matches, the loop is skipped. The function still returns True, with the
            ' table left empty by the earlier delete.
            If ds.HasRows() Then

                ' Each source row produces its own insert, which runs at once. N matching rows
                ' therefore mean N calls to db.ExecuteSql. Two source rows with the same NENDO,
                ' TCD and HCD give two identical inserts.
                While (ds.Read())

                    ' strSQL is reused. The select text is no longer needed once the reader is
                    ' open, and the insert text is rebuilt from scratch on every pass.
                    strSQL = "insert into JISYFINP3("

                    strSQL &= "  NENDO"
                    strSQL &= " ,TCD"
                    strSQL &= " ,HCD"

                    ' Nine groups of fifteen columns follow, with middle digits 010 through 015
                    ' and 017 through 019; there is no 016 group. The value list below must keep
                    ' the same order and count, 135 values after the keys.
                    strSQL &= " ,J301001"
                    strSQL &= " ,J301002"
                    strSQL &= " ,J301003"
                    strSQL &= " ,J301004"
                    strSQL &= " ,J301005"
                    strSQL &= " ,J301006"
                    strSQL &= " ,J301007"
                    strSQL &= " ,J301008"
                    strSQL &= " ,J301009"
                    strSQL &= " ,J301010"
                    strSQL &= " ,J301011"
                    strSQL &= " ,J301012"
                    strSQL &= " ,J301013"
                    strSQL &= " ,J301014"
                    strSQL &= " ,J301015"

                    strSQL &= " ,J301101"
                    strSQL &= " ,J301102"
                    strSQL &= " ,J301103"
                    strSQL &= " ,J301104"
                    strSQL &= " ,J301105"
                    strSQL &= " ,J301106"
                    strSQL &= " ,J301107"
                    strSQL &= " ,J301108"
                    strSQL &= " ,J301109"
                    strSQL &= " ,J301110"
                    strSQL &= " ,J301111"
                    strSQL &= " ,J301112"
                    strSQL &= " ,J301113"
                    strSQL &= " ,J301114"
                    strSQL &= " ,J301115"

                    strSQL &= " ,J301201"
                    strSQL &= " ,J301202"
                    strSQL &= " ,J301203"
                    strSQL &= " ,J301204"
                    strSQL &= " ,J301205"
                    strSQL &= " ,J301206"
                    strSQL &= " ,J301207"
                    strSQL &= " ,J301208"
                    strSQL &= " ,J301209"
                    strSQL &= " ,J301210"
                    strSQL &= " ,J301211"
                    strSQL &= " ,J301212"
                    strSQL &= " ,J301213"
                    strSQL &= " ,J301214"
                    strSQL &= " ,J301215"

                    strSQL &= " ,J301301"
                    strSQL &= " ,J301302"
                    strSQL &= " ,J301303"
                    strSQL &= " ,J301304"
                    strSQL &= " ,J301305"
                    strSQL &= " ,J301306"
                    strSQL &= " ,J301307"
                    strSQL &= " ,J301308"
                    strSQL &= " ,J301309"
                    strSQL &= " ,J301310"
                    strSQL &= " ,J301311"
                    strSQL &= " ,J301312"
                    strSQL &= " ,J301313"
                    strSQL &= " ,J301314"
                    strSQL &= " ,J301315"

                    strSQL &= " ,J301401"
                    strSQL &= " ,J301402"
                    strSQL &= " ,J301403"
                    strSQL &= " ,J301404"
                    strSQL &= " ,J301405"
                    strSQL &= " ,J301406"
                    strSQL &= " ,J301407"
                    strSQL &= " ,J301408"
                    strSQL &= " ,J301409"
                    strSQL &= " ,J301410"
                    strSQL &= " ,J301411"
                    strSQL &= " ,J301412"
                    strSQL &= " ,J301413"
                    strSQL &= " ,J301414"
                    strSQL &= " ,J301415"

                    strSQL &= " ,J301501"
                    strSQL &= " ,J301502"
                    strSQL &= " ,J301503"
                    strSQL &= " ,J301504"
                    strSQL &= " ,J301505"
                    strSQL &= " ,J301506"
                    strSQL &= " ,J301507"
                    strSQL &= " ,J301508"
                    strSQL &= " ,J301509"
                    strSQL &= " ,J301510"
                    strSQL &= " ,J301511"
                    strSQL &= " ,J301512"
                    strSQL &= " ,J301513"
                    strSQL &= " ,J301514"
                    strSQL &= " ,J301515"

                    strSQL &= " ,J301701"
                    strSQL &= " ,J301702"
                    strSQL &= " ,J301703"
                    strSQL &= " ,J301704"
                    strSQL &= " ,J301705"
                    strSQL &= " ,J301706"
                    strSQL &= " ,J301707"
                    strSQL &= " ,J301708"
                    strSQL &= " ,J301709"
                    strSQL &= " ,J301710"
                    strSQL &= " ,J301711"
                    strSQL &= " ,J301712"
                    strSQL &= " ,J301713"
                    strSQL &= " ,J301714"
                    strSQL &= " ,J301715"

                    strSQL &= " ,J301801"
                    strSQL &= " ,J301802"
                    strSQL &= " ,J301803"
                    strSQL &= " ,J301804"
                    strSQL &= " ,J301805"
                    strSQL &= " ,J301806"
                    strSQL &= " ,J301807"
                    strSQL &= " ,J301808"
                    strSQL &= " ,J301809"
                    strSQL &= " ,J301810"
                    strSQL &= " ,J301811"
                    strSQL &= " ,J301812"
                    strSQL &= " ,J301813"
                    strSQL &= " ,J301814"
                    strSQL &= " ,J301815"

                    strSQL &= " ,J301901"
                    strSQL &= " ,J301902"
                    strSQL &= " ,J301903"
                    strSQL &= " ,J301904"
                    strSQL &= " ,J301905"
                    strSQL &= " ,J301906"
                    strSQL &= " ,J301907"
                    strSQL &= " ,J301908"
                    strSQL &= " ,J301909"
                    strSQL &= " ,J301910"
                    strSQL &= " ,J301911"
                    strSQL &= " ,J301912"
                    strSQL &= " ,J301913"
                    strSQL &= " ,J301914"
                    strSQL &= " ,J301915"
                    strSQL &= ")"

                    strSQL &= " values("
                    ' NENDO is written back as quoted text, as it was compared in the select. TCD
                    ' and HCD are written through ToString as bare numbers.
                    strSQL += " " + "'" + ds("tb1_NENDO") + "'"
                    strSQL &= "," & ds("tb1_TCD").ToString()
                    strSQL &= "," & ds("tb1_HCD").ToString()

                    ' The first group of values, J301001 through J301015, is inserted as null
                    ' rather than zero.
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"

                    ' The remaining eight groups, J3011xx through J3019xx, are all set to 0. If a
                    ' column is added or removed in the list above, the same change is needed
                    ' here, or the insert fails because the number of values does not match the
                    ' number of columns.
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ");"

                    'ExecuteSqlは挿入、更新、削除など値を返さないもの用
                    'そのため、Select文では使えない
                    db.ExecuteSql(strSQL, -1)

                End While

            End If

            ' Reached only after the delete, the select and every insert have succeeded.
            bRtn = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is put in
            ' front of its message. Callers can therefore tell which of the two functions failed.
            Throw New Exception("J07023FS3 " + ex.Message, ex)
        Finally

            ' Runs on both the success and the error path, so the reader is released even when an
            ' insert throws partway through the loop.
            If ds IsNot Nothing Then ds.Dispose()

        End Try

Exit_Renamed:
        Return bRtn

    End Function

    ''' <summary>
    ''' Follows the same steps as J07023FS3, with the same filter and the same key handling. It
    ''' clears and fills JISYFINP4 instead and uses the J4 column prefix. Because the filter is
    ''' repeated rather than shared, the two functions must be edited together if both tables are to
    ''' keep the same selection rules. It too either returns True or rethrows the error.
    ''' </summary>
    Public Function J07023FS4(ByVal g選択 As Integer) As Boolean

        ' Kept outside the Try for the same reason as in J07023FS3: the Finally block disposes it
        ' only when the select got far enough to assign it.
        Dim ds As OdbcDataReader = Nothing
        Dim bRtn As Boolean = False
        Dim strDelSQL As String
        Dim strSQL As String

        ' Empties the whole of JISYFINP4, whatever the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ are. Rows
        ' left by an earlier call with other values do not survive.
        strDelSQL = "delete from JISYFINP4;"

        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"

        strSQL &= " from JISY08F21D as tb1"

        ' The same g選択 rule applies: 0 keeps only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps HCDs whose SEL is 1, and
        ' any other value matches nothing. Example: with g選択 = 1 and SEL = 1 only for HCD 3 and 7,
        ' two rows are inserted, provided JISY08F21D has one DIV = 1 row for each of them in the
        ' current NENDO and TCD.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                    "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0)" & _
                    " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & _
                    " = 1  and   " & g選択.ToString & "= 1))" & _
                    "  and  tb1.HCD between 001 and 299" & _
                    "  and  tb1.DIV = 1"

        Try
            ' As in J07023FS3, the delete comes first and stands even if the select below fails.
            db.ExecuteSql(strDelSQL, -1)

            'ExecuteSql2はSelect文用
            ds = db.ExecuteSql2(strSQL, -1)

            ' With no matching rows, JISYFINP4 stays empty and True is still returned.
            If ds.HasRows() Then

                ' One insert is built and run for each row read. Duplicate keys in the source
                ' become duplicate rows in JISYFINP4.
                While (ds.Read())

                    ' The select text in strSQL is overwritten here. The reader already holds the
                    ' results, so the text is no longer needed.
                    strSQL = "insert into JISYFINP4("

                    strSQL &= "  NENDO"
                    strSQL &= " ,TCD"
                    strSQL &= " ,HCD"

                    ' The layout mirrors JISYFINP3: nine groups of fifteen, with middle digits 010
                    ' to 015 and 017 to 019 and no 016 group. That gives 135 data columns, which
                    ' must match the 135 values built below.
                    strSQL &= " ,J401001"
                    strSQL &= " ,J401002"
                    strSQL &= " ,J401003"
                    strSQL &= " ,J401004"
                    strSQL &= " ,J401005"
                    strSQL &= " ,J401006"
                    strSQL &= " ,J401007"
                    strSQL &= " ,J401008"
                    strSQL &= " ,J401009"
                    strSQL &= " ,J401010"
                    strSQL &= " ,J401011"
                    strSQL &= " ,J401012"
                    strSQL &= " ,J401013"
                    strSQL &= " ,J401014"
                    strSQL &= " ,J401015"

                    strSQL &= " ,J401101"
                    strSQL &= " ,J401102"
                    strSQL &= " ,J401103"
                    strSQL &= " ,J401104"
                    strSQL &= " ,J401105"
                    strSQL &= " ,J401106"
                    strSQL &= " ,J401107"
                    strSQL &= " ,J401108"
                    strSQL &= " ,J401109"
                    strSQL &= " ,J401110"
                    strSQL &= " ,J401111"
                    strSQL &= " ,J401112"
                    strSQL &= " ,J401113"
                    strSQL &= " ,J401114"
                    strSQL &= " ,J401115"

                    strSQL &= " ,J401201"
                    strSQL &= " ,J401202"
                    strSQL &= " ,J401203"
                    strSQL &= " ,J401204"
                    strSQL &= " ,J401205"
                    strSQL &= " ,J401206"
                    strSQL &= " ,J401207"
                    strSQL &= " ,J401208"
                    strSQL &= " ,J401209"
                    strSQL &= " ,J401210"
                    strSQL &= " ,J401211"
                    strSQL &= " ,J401212"
                    strSQL &= " ,J401213"
                    strSQL &= " ,J401214"
                    strSQL &= " ,J401215"

                    strSQL &= " ,J401301"
                    strSQL &= " ,J401302"
                    strSQL &= " ,J401303"
                    strSQL &= " ,J401304"
                    strSQL &= " ,J401305"
                    strSQL &= " ,J401306"
                    strSQL &= " ,J401307"
                    strSQL &= " ,J401308"
                    strSQL &= " ,J401309"
                    strSQL &= " ,J401310"
                    strSQL &= " ,J401311"
                    strSQL &= " ,J401312"
                    strSQL &= " ,J401313"
                    strSQL &= " ,J401314"
                    strSQL &= " ,J401315"

                    strSQL &= " ,J401401"
                    strSQL &= " ,J401402"
                    strSQL &= " ,J401403"
                    strSQL &= " ,J401404"
                    strSQL &= " ,J401405"
                    strSQL &= " ,J401406"
                    strSQL &= " ,J401407"
                    strSQL &= " ,J401408"
                    strSQL &= " ,J401409"
                    strSQL &= " ,J401410"
                    strSQL &= " ,J401411"
                    strSQL &= " ,J401412"
                    strSQL &= " ,J401413"
                    strSQL &= " ,J401414"
                    strSQL &= " ,J401415"

                    strSQL &= " ,J401501"
                    strSQL &= " ,J401502"
                    strSQL &= " ,J401503"
                    strSQL &= " ,J401504"
                    strSQL &= " ,J401505"
                    strSQL &= " ,J401506"
                    strSQL &= " ,J401507"
                    strSQL &= " ,J401508"
                    strSQL &= " ,J401509"
                    strSQL &= " ,J401510"
                    strSQL &= " ,J401511"
                    strSQL &= " ,J401512"
                    strSQL &= " ,J401513"
                    strSQL &= " ,J401514"
                    strSQL &= " ,J401515"

                    strSQL &= " ,J401701"
                    strSQL &= " ,J401702"
                    strSQL &= " ,J401703"
                    strSQL &= " ,J401704"
                    strSQL &= " ,J401705"
                    strSQL &= " ,J401706"
                    strSQL &= " ,J401707"
                    strSQL &= " ,J401708"
                    strSQL &= " ,J401709"
                    strSQL &= " ,J401710"
                    strSQL &= " ,J401711"
                    strSQL &= " ,J401712"
                    strSQL &= " ,J401713"
                    strSQL &= " ,J401714"
                    strSQL &= " ,J401715"

                    strSQL &= " ,J401801"
                    strSQL &= " ,J401802"
                    strSQL &= " ,J401803"
                    strSQL &= " ,J401804"
                    strSQL &= " ,J401805"
                    strSQL &= " ,J401806"
                    strSQL &= " ,J401807"
                    strSQL &= " ,J401808"
                    strSQL &= " ,J401809"
                    strSQL &= " ,J401810"
                    strSQL &= " ,J401811"
                    strSQL &= " ,J401812"
                    strSQL &= " ,J401813"
                    strSQL &= " ,J401814"
                    strSQL &= " ,J401815"

                    strSQL &= " ,J401901"
                    strSQL &= " ,J401902"
                    strSQL &= " ,J401903"
                    strSQL &= " ,J401904"
                    strSQL &= " ,J401905"
                    strSQL &= " ,J401906"
                    strSQL &= " ,J401907"
                    strSQL &= " ,J401908"
                    strSQL &= " ,J401909"
                    strSQL &= " ,J401910"
                    strSQL &= " ,J401911"
                    strSQL &= " ,J401912"
                    strSQL &= " ,J401913"
                    strSQL &= " ,J401914"
                    strSQL &= " ,J401915"
                    strSQL &= ")"

                    strSQL &= " values("
                    ' NENDO is quoted to match its text comparison in the select. TCD and HCD
                    ' follow unquoted.
                    strSQL += " " + "'" + ds("tb1_NENDO") + "'"
                    strSQL &= "," & ds("tb1_TCD").ToString()
                    strSQL &= "," & ds("tb1_HCD").ToString()

                    ' J401001 through J401015 receive null, like the first group of JISYFINP3.
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"
                    strSQL &= ",null"

                    ' The other eight groups, J4011xx through J4019xx, start at 0. Keep this count
                    ' in step with the column list above.
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",0"

                    strSQL &= ");"

                    'ExecuteSqlは挿入、更新、削除など値を返さないもの用
                    'そのため、Select文では使えない
                    db.ExecuteSql(strSQL, -1)

                End While

            End If

            ' Set only when every statement has succeeded.
            bRtn = True

        Catch ex As Exception
            ' Wrapped with the method name so that a failure here can be told apart from one in
            ' J07023FS3.
            Throw New Exception("J07023FS4 " + ex.Message, ex)
        Finally

            ' Closes the reader on both the normal path and the error path.
            If ds IsNot Nothing Then ds.Dispose()

        End Try

Exit_Renamed:
        Return bRtn

    End Function

End Class
