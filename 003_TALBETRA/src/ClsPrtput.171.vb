' Rebuilds two work tables, JISYFINP3 and JISYFINP4, from the keys in JISY08KF711. Each table gets
' keys for one NENDO (gﾈﾝﾄﾞ) and one TCD (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), plus either the single HCD in
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every HCD flagged SEL = 1 in 保険者マスタ. Both functions run in the same order: empty
' the target table, read the matching NENDO/TCD/HCD keys, then insert one row per key with the
' first fifteen value columns null and the other 120 zero. They share the db object and read
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at call time, so those must be set before either is
' called. J070112FS3 and J070112FS4 differ only in the table written and the J3/J4 column prefix;
' each returns True or throws an exception whose message starts with its own name.
Imports System.Data.Odbc
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsPrtput
    ''' <summary>
    ''' Fills JISYFINP3 with one initialised row per key selected from JISY08KF711. g選択 picks the
    ''' key set: 0 takes only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD whose 保険者マスタ SEL is 1.
    ''' Any other value matches no row, so the table is just emptied and True is still returned. g区分
    ''' is matched against KBN as a quoted string.
    ''' </summary>
    Public Function J070112FS3(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        ' Declared outside Try so the Finally block can dispose it; it stays Nothing if the delete
        ' or the select throws first.
        Dim rd As OdbcDataReader = Nothing
        ' Set to True only after every insert has run; on failure the Catch rethrows, so the
        ' function returns True or throws, never False.
        Dim ret As Boolean = False
        Dim sDel As String
        Dim sCmd As String

        ' Clears every row, not only those for the current NENDO or TCD, so after a run the table
        ' holds just that run's keys.
        sDel = "delete from JISYFINP3;"

        ' Only the three key columns are selected; the tb1_ aliases are the names read back
        ' through rd.Item when building each insert.
        sCmd = "select "
        sCmd += " tb1.NENDO as tb1_NENDO"
        sCmd += ",tb1.TCD as tb1_TCD"
        sCmd += ",tb1.HCD as tb1_HCD"
        sCmd += " from JISY08KF711 as tb1"
        sCmd += "  where"
        ' gﾈﾝﾄﾞ is embedded inside single quotes, so NENDO is compared as a text literal; a value
        ' X gives NENDO = 'X'.
        sCmd += " tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        sCmd += " and "
        ' The TCD value is appended without quotes, so the comparison is numeric.
        sCmd += " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sCmd += "  and "
        ' g選択 is written into the SQL as a literal, and the database evaluates it to pick a
        ' branch. With g選択 = 0 the row's HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With g選択 = 1 the first
        ' branch becomes 1 = 0, so only the subquery branch can match: any HCD whose 保険者マスタ row
        ' for the same TCD and HCD has SEL = 1. A key with no 保険者マスタ row gives a null comparison
        ' and is excluded.
        sCmd += " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & _
" TCD = tb1.TCD " & _
" and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1))"
        sCmd += "  and "
        ' This inclusive range applies on top of either branch. With g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ =
        ' 250 nothing is selected, because 250 lies outside 300 to 887.
        sCmd += " tb1.HCD between 300 and 887 "
        ' Only DIV = 1 rows are taken.
        sCmd += " and  tb1.DIV = 1 "
        ' Single quotes in g区分 are doubled before it is wrapped in quotes, so an input of a'b
        ' becomes the literal 'a''b'.
        sCmd += " and "
        '区分 1:診療年月 2:提供年月
        sCmd += " tb1.KBN = " & "'" & Replace(g区分, "'", "''") & "'"


        Try

            ' The delete runs before the select and the inserts; if any later step throws, the
            ' removed rows are not restored by this method.
            db.ExecuteSql(sDel, -1)

            ' ExecuteSql2 returns an open reader over the key rows, which the Finally block
            ' disposes.
            rd = db.ExecuteSql2(sCmd, -1)
            ' With no matching keys the loop is skipped and JISYFINP3 stays empty after the
            ' delete, which still counts as success.
            If rd.HasRows = True Then
                ' Read moves to the next key row and returns False after the last one, ending the
                ' loop. The select has no DISTINCT, so a repeated key row leads to a repeated
                ' insert.
                Do Until rd.Read() = False

                    ' The statement is rebuilt from scratch for every row; only the three key
                    ' values differ between iterations.
                    Dim ins As String
                    ' The column list has the three keys and 135 value columns in nine groups,
                    ' J30110xx to J30115xx and J30117xx to J30119xx, each numbered 01 to 15.
                    ins = "insert into JISYFINP3("
                    ins += "  NENDO"
                    ins += " ,TCD"
                    ins += " ,HCD"
                    ins += " ,J301001"
                    ins += " ,J301002"
                    ins += " ,J301003"
                    ins += " ,J301004"
                    ins += " ,J301005"
                    ins += " ,J301006"
                    ins += " ,J301007"
                    ins += " ,J301008"
                    ins += " ,J301009"
                    ins += " ,J301010"
                    ins += " ,J301011"
                    ins += " ,J301012"
                    ins += " ,J301013"
                    ins += " ,J301014"
                    ins += " ,J301015"
                    ins += " ,J301101"
                    ins += " ,J301102"
                    ins += " ,J301103"
                    ins += " ,J301104"
                    ins += " ,J301105"
                    ins += " ,J301106"
                    ins += " ,J301107"
                    ins += " ,J301108"
                    ins += " ,J301109"
                    ins += " ,J301110"
                    ins += " ,J301111"
                    ins += " ,J301112"
                    ins += " ,J301113"
                    ins += " ,J301114"
                    ins += " ,J301115"
                    ins += " ,J301201"
                    ins += " ,J301202"
                    ins += " ,J301203"
                    ins += " ,J301204"
                    ins += " ,J301205"
                    ins += " ,J301206"
                    ins += " ,J301207"
                    ins += " ,J301208"
                    ins += " ,J301209"
                    ins += " ,J301210"
                    ins += " ,J301211"
                    ins += " ,J301212"
                    ins += " ,J301213"
                    ins += " ,J301214"
                    ins += " ,J301215"
                    ins += " ,J301301"
                    ins += " ,J301302"
                    ins += " ,J301303"
                    ins += " ,J301304"
                    ins += " ,J301305"
                    ins += " ,J301306"
                    ins += " ,J301307"
                    ins += " ,J301308"
                    ins += " ,J301309"
                    ins += " ,J301310"
                    ins += " ,J301311"
                    ins += " ,J301312"
                    ins += " ,J301313"
                    ins += " ,J301314"
                    ins += " ,J301315"
                    ins += " ,J301401"
                    ins += " ,J301402"
                    ins += " ,J301403"
                    ins += " ,J301404"
                    ins += " ,J301405"
                    ins += " ,J301406"
                    ins += " ,J301407"
                    ins += " ,J301408"
                    ins += " ,J301409"
                    ins += " ,J301410"
                    ins += " ,J301411"
                    ins += " ,J301412"
                    ins += " ,J301413"
                    ins += " ,J301414"
                    ins += " ,J301415"
                    ins += " ,J301501"
                    ins += " ,J301502"
                    ins += " ,J301503"
                    ins += " ,J301504"
                    ins += " ,J301505"
                    ins += " ,J301506"
                    ins += " ,J301507"
                    ins += " ,J301508"
                    ins += " ,J301509"
                    ins += " ,J301510"
                    ins += " ,J301511"
                    ins += " ,J301512"
                    ins += " ,J301513"
                    ins += " ,J301514"
                    ins += " ,J301515"
                    ins += " ,J301701"
                    ins += " ,J301702"
                    ins += " ,J301703"
                    ins += " ,J301704"
                    ins += " ,J301705"
                    ins += " ,J301706"
                    ins += " ,J301707"
                    ins += " ,J301708"
                    ins += " ,J301709"
                    ins += " ,J301710"
                    ins += " ,J301711"
                    ins += " ,J301712"
                    ins += " ,J301713"
                    ins += " ,J301714"
                    ins += " ,J301715"
                    ins += " ,J301801"
                    ins += " ,J301802"
                    ins += " ,J301803"
                    ins += " ,J301804"
                    ins += " ,J301805"
                    ins += " ,J301806"
                    ins += " ,J301807"
                    ins += " ,J301808"
                    ins += " ,J301809"
                    ins += " ,J301810"
                    ins += " ,J301811"
                    ins += " ,J301812"
                    ins += " ,J301813"
                    ins += " ,J301814"
                    ins += " ,J301815"
                    ins += " ,J301901"
                    ins += " ,J301902"
                    ins += " ,J301903"
                    ins += " ,J301904"
                    ins += " ,J301905"
                    ins += " ,J301906"
                    ins += " ,J301907"
                    ins += " ,J301908"
                    ins += " ,J301909"
                    ins += " ,J301910"
                    ins += " ,J301911"
                    ins += " ,J301912"
                    ins += " ,J301913"
                    ins += " ,J301914"
                    ins += " ,J301915"
                    ins += ")"
                    ' Values must line up one for one with the column list: 3 keys + 15 nulls +
                    ' 120 zeros = 138 values for 138 columns. Adding or removing a column
                    ' therefore needs a matching change here.
                    ins += " values("
                    ' NENDO is quoted as text, matching how it was filtered; TCD and HCD below go
                    ' in unquoted as numbers.
                    ins += " '" + rd.Item("tb1_NENDO") + "'"
                    ins += "," + rd.Item("tb1_TCD").ToString()
                    ins += "," + rd.Item("tb1_HCD").ToString()
                    ' The fifteen values for J301001 to J301015 are null.
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ' From J301101 on, each of the 120 remaining value columns (eight groups of
                    ' 15) starts at 0.
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ");"

                    ' Each insert is sent while the reader is still open on the select; an
                    ' exception here stops the loop and leaves earlier inserts in place.
                    db.ExecuteSql(ins, -1)

                Loop
            End If

            ' Reached only when the delete, the select and every insert finished without an
            ' exception.
            ret = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as InnerException, so
            ' callers can tell which table build failed.
            Throw New Exception("J070112FS3 " + ex.Message, ex)
        Finally
            ' rd is still Nothing when the delete or ExecuteSql2 threw, so it is checked before
            ' Dispose.
            If rd IsNot Nothing Then
                rd.Dispose()
            End If
        End Try
        ' Always True here, since every failure leaves through the Throw above.
        Return ret
    End Function

    ''' <summary>
    ''' Runs the same steps as J070112FS3, with the same filters and the same meaning for g選択 and
    ''' g区分, but rebuilds JISYFINP4 with J4-prefixed columns. The two selects are textually
    ''' identical, so a filter changed in only one of them makes the two tables receive different
    ''' keys.
    ''' </summary>
    Public Function J070112FS4(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        ' Kept outside Try for the Finally block; it stays Nothing until ExecuteSql2 returns.
        Dim rd As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sDel As String
        Dim sCmd As String

        ' Empties the whole JISYFINP4 table before any key is read.
        sDel = "delete from JISYFINP4;"

        sCmd = "select "
        sCmd += " tb1.NENDO as tb1_NENDO"
        sCmd += ",tb1.TCD as tb1_TCD"
        sCmd += ",tb1.HCD as tb1_HCD"
        sCmd += " from JISY08KF711 as tb1"
        sCmd += "  where"
        ' NENDO is filtered as text from gﾈﾝﾄﾞ, and TCD as a number from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
        sCmd += " tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        sCmd += " and "
        sCmd += " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sCmd += "  and "
        ' g選択 = 0 restricts the keys to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and g選択 = 1 takes all HCDs flagged SEL = 1
        ' in 保険者マスタ for this TCD. With g選択 = 2, both 2 = 0 and 2= 1 are false, so no keys are
        ' read.
        sCmd += " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & _
" TCD = tb1.TCD " & _
" and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1))"
        sCmd += "  and "
        ' An HCD outside 300 to 887 inclusive is never copied, whichever branch above matched.
        sCmd += " tb1.HCD between 300 and 887 "
        sCmd += " and  tb1.DIV = 1 "
        ' g区分 has its single quotes doubled before being quoted, the same as in J070112FS3.
        sCmd += " and "
        '区分 1:診療年月 2:提供年月
        sCmd += " tb1.KBN = " & "'" & Replace(g区分, "'", "''") & "'"


        Try

            ' Deletion comes first, so a later exception leaves JISYFINP4 empty or holding only
            ' the rows inserted before the failure.
            db.ExecuteSql(sDel, -1)

            rd = db.ExecuteSql2(sCmd, -1)
            ' An empty result skips the inserts, and the function still returns True.
            If rd.HasRows = True Then
                Do Until rd.Read() = False

                    Dim ins As String
                    ' Uses the same 138-column layout as JISYFINP3 with J4 in place of J3: three
                    ' keys, then J401001 to J401015 and eight further groups of 15.
                    ins = "insert into JISYFINP4("
                    ins += "  NENDO"
                    ins += " ,TCD"
                    ins += " ,HCD"
                    ins += " ,J401001"
                    ins += " ,J401002"
                    ins += " ,J401003"
                    ins += " ,J401004"
                    ins += " ,J401005"
                    ins += " ,J401006"
                    ins += " ,J401007"
                    ins += " ,J401008"
                    ins += " ,J401009"
                    ins += " ,J401010"
                    ins += " ,J401011"
                    ins += " ,J401012"
                    ins += " ,J401013"
                    ins += " ,J401014"
                    ins += " ,J401015"
                    ins += " ,J401101"
                    ins += " ,J401102"
                    ins += " ,J401103"
                    ins += " ,J401104"
                    ins += " ,J401105"
                    ins += " ,J401106"
                    ins += " ,J401107"
                    ins += " ,J401108"
                    ins += " ,J401109"
                    ins += " ,J401110"
                    ins += " ,J401111"
                    ins += " ,J401112"
                    ins += " ,J401113"
                    ins += " ,J401114"
                    ins += " ,J401115"
                    ins += " ,J401201"
                    ins += " ,J401202"
                    ins += " ,J401203"
                    ins += " ,J401204"
                    ins += " ,J401205"
                    ins += " ,J401206"
                    ins += " ,J401207"
                    ins += " ,J401208"
                    ins += " ,J401209"
                    ins += " ,J401210"
                    ins += " ,J401211"
                    ins += " ,J401212"
                    ins += " ,J401213"
                    ins += " ,J401214"
                    ins += " ,J401215"
                    ins += " ,J401301"
                    ins += " ,J401302"
                    ins += " ,J401303"
                    ins += " ,J401304"
                    ins += " ,J401305"
                    ins += " ,J401306"
                    ins += " ,J401307"
                    ins += " ,J401308"
                    ins += " ,J401309"
                    ins += " ,J401310"
                    ins += " ,J401311"
                    ins += " ,J401312"
                    ins += " ,J401313"
                    ins += " ,J401314"
                    ins += " ,J401315"
                    ins += " ,J401401"
                    ins += " ,J401402"
                    ins += " ,J401403"
                    ins += " ,J401404"
                    ins += " ,J401405"
                    ins += " ,J401406"
                    ins += " ,J401407"
                    ins += " ,J401408"
                    ins += " ,J401409"
                    ins += " ,J401410"
                    ins += " ,J401411"
                    ins += " ,J401412"
                    ins += " ,J401413"
                    ins += " ,J401414"
                    ins += " ,J401415"
                    ins += " ,J401501"
                    ins += " ,J401502"
                    ins += " ,J401503"
                    ins += " ,J401504"
                    ins += " ,J401505"
                    ins += " ,J401506"
                    ins += " ,J401507"
                    ins += " ,J401508"
                    ins += " ,J401509"
                    ins += " ,J401510"
                    ins += " ,J401511"
                    ins += " ,J401512"
                    ins += " ,J401513"
                    ins += " ,J401514"
                    ins += " ,J401515"
                    ins += " ,J401701"
                    ins += " ,J401702"
                    ins += " ,J401703"
                    ins += " ,J401704"
                    ins += " ,J401705"
                    ins += " ,J401706"
                    ins += " ,J401707"
                    ins += " ,J401708"
                    ins += " ,J401709"
                    ins += " ,J401710"
                    ins += " ,J401711"
                    ins += " ,J401712"
                    ins += " ,J401713"
                    ins += " ,J401714"
                    ins += " ,J401715"
                    ins += " ,J401801"
                    ins += " ,J401802"
                    ins += " ,J401803"
                    ins += " ,J401804"
                    ins += " ,J401805"
                    ins += " ,J401806"
                    ins += " ,J401807"
                    ins += " ,J401808"
                    ins += " ,J401809"
                    ins += " ,J401810"
                    ins += " ,J401811"
                    ins += " ,J401812"
                    ins += " ,J401813"
                    ins += " ,J401814"
                    ins += " ,J401815"
                    ins += " ,J401901"
                    ins += " ,J401902"
                    ins += " ,J401903"
                    ins += " ,J401904"
                    ins += " ,J401905"
                    ins += " ,J401906"
                    ins += " ,J401907"
                    ins += " ,J401908"
                    ins += " ,J401909"
                    ins += " ,J401910"
                    ins += " ,J401911"
                    ins += " ,J401912"
                    ins += " ,J401913"
                    ins += " ,J401914"
                    ins += " ,J401915"
                    ins += ")"
                    ins += " values("
                    ' Key values come from the reader by their tb1_ aliases; NENDO is wrapped in
                    ' quotes, while TCD and HCD are not.
                    ins += " '" + rd.Item("tb1_NENDO") + "'"
                    ins += "," + rd.Item("tb1_TCD").ToString()
                    ins += "," + rd.Item("tb1_HCD").ToString()
                    ' The first group of 15 value columns, J401001 to J401015, is left null.
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ins += ",null"
                    ' The remaining 120 value columns start at 0, which keeps the value count
                    ' equal to the 138 columns listed.
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ",0"
                    ins += ");"

                    ' One insert per key row; an exception here abandons the rest of the loop.
                    db.ExecuteSql(ins, -1)

                Loop
            End If

            ' Set only after the loop completes without an exception.
            ret = True

        Catch ex As Exception
            ' Wraps the error with this method's name and passes the original exception as the
            ' inner one.
            Throw New Exception("J070112FS4 " + ex.Message, ex)
        Finally
            ' Disposes the reader on both the success and the failure path.
            If rd IsNot Nothing Then
                rd.Dispose()
            End If
        End Try
        ' Returns True, because failures never reach this line.
        Return ret
    End Function


End Class
