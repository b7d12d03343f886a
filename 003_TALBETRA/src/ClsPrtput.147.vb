' Two procedures rebuild the work tables JISYFINP3 and JISYFINP4 from JISY09F31 rows picked by the
' globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and by the g選択 argument. Each one empties its
' target table, reads the matching NENDO/TCD/HCD keys through an OdbcDataReader, and issues one
' INSERT per key row. In each inserted row the first 15 data columns are null and the remaining
' 120 are zero. Both work through the shared db object: ExecuteSql for statements that return
' nothing and ExecuteSql2 for the reader. The delete always runs before the select, so a call
' leaves the target holding only the current selection.
Imports System.Data.Odbc
Partial Public Class ClsPrtput
    ''' <summary>
    ''' Fills JISYFINP3 with one blank row for each selected JISY09F31 key. It returns True on
    ''' success and otherwise throws; rtn is only returned after it is set to True, so False never
    ''' reaches the caller. g選択 chooses between a single-HCD selection (0) and a selection of every
    ''' HCD flagged in 保険者マスタ (1).
    ''' </summary>
    Public Function J08031FS3(ByVal g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim odr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim sql As String
        Dim sql2 As String

        ' The delete has no WHERE clause, so every row is removed, whatever its NENDO or TCD, not
        ' just the rows that are about to be rebuilt.
        sql = "delete from JISYFINP3;"

        ' Only the three key columns are read. Their tb1_ aliases are the names that odr.Item
        ' looks up when each INSERT is built.
        sql2 = "select "
        sql2 &= " tb1.NENDO as tb1_NENDO"
        sql2 &= ",tb1.TCD as tb1_TCD"
        sql2 &= ",tb1.HCD as tb1_HCD"


        sql2 &= " from JISY09F31 as tb1"
        sql2 &= "  where"
        ' gﾈﾝﾄﾞ is placed inside single quotes and compared as text. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is written in
        ' without quotes, as a number.
        sql2 &= " tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql2 &= " and "
        sql2 &= " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sql2 &= " and "
        ' g選択 is written into the SQL as a literal, so the database evaluates the mode test
        ' itself. With g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301, the first branch becomes "HCD = 301 and 0 =
        ' 0" and the second ends in "0= 1", which is false, so only HCD 301 qualifies. With g選択 =
        ' 1, the first branch fails and the second branch decides. Any other value makes both
        ' branches false, so nothing is selected.
        sql2 &= " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & g選択.ToString & " = 0) or"
        ' The correlated subquery looks up the SEL flag for the same TCD/HCD pair. If 保険者マスタ has
        ' no such row, the subquery yields null, the comparison is not true, and the key is left
        ' out.
        sql2 &= " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  "
        sql2 &= " " & g選択.ToString & "= 1))"
        sql2 &= " and "
        ' This range is inclusive and applies in both modes. A gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300..887
        ' therefore selects nothing even when g選択 is 0.
        sql2 &= " tb1.HCD between 300 and 887"
        sql2 &= " and "
        ' Only rows with DIV equal to 1 are copied, and this filter is also ANDed onto both modes.
        sql2 &= " tb1.DIV = 1"


        Try
            ' The clear runs first. If the select or any later insert fails, nothing in this
            ' method restores the deleted rows; the table keeps whatever inserts had already
            ' completed.
            db.ExecuteSql(sql, -1)
            Dim sql3 As String
            ' The reader stays open while the loop sends each INSERT through the same db object.
            ' It is released only in Finally.
            odr = db.ExecuteSql2(sql2, -1)
            ' When no keys match, the loop is skipped and the method still returns True, leaving
            ' JISYFINP3 empty.
            If odr.HasRows Then
                While (odr.Read)
                    ' sql3 is reassigned with =, not appended to, so each row starts a fresh
                    ' statement and no text from the previous iteration carries over.
                    sql3 = "insert into JISYFINP3("
                    sql3 &= "  NENDO"
                    sql3 &= " ,TCD"
                    sql3 &= " ,HCD"

                    ' J301001 through J301015 are the 15 columns that receive the 15 null values
                    ' below. Columns and values are matched only by position.
                    sql3 &= " ,J301001"
                    sql3 &= " ,J301002"
                    sql3 &= " ,J301003"
                    sql3 &= " ,J301004"
                    sql3 &= " ,J301005"
                    sql3 &= " ,J301006"
                    sql3 &= " ,J301007"
                    sql3 &= " ,J301008"
                    sql3 &= " ,J301009"
                    sql3 &= " ,J301010"
                    sql3 &= " ,J301011"
                    sql3 &= " ,J301012"
                    sql3 &= " ,J301013"
                    sql3 &= " ,J301014"
                    sql3 &= " ,J301015"

                    ' From here through J301915 there are 120 columns, and they line up with the
                    ' 120 zero values. Any column added to or removed from this list needs the
                    ' same change in the values list, or the INSERT fails with a count mismatch or
                    ' shifts data into the wrong column.
                    sql3 &= " ,J301101"
                    sql3 &= " ,J301102"
                    sql3 &= " ,J301103"
                    sql3 &= " ,J301104"
                    sql3 &= " ,J301105"
                    sql3 &= " ,J301106"
                    sql3 &= " ,J301107"
                    sql3 &= " ,J301108"
                    sql3 &= " ,J301109"
                    sql3 &= " ,J301110"
                    sql3 &= " ,J301111"
                    sql3 &= " ,J301112"
                    sql3 &= " ,J301113"
                    sql3 &= " ,J301114"
                    sql3 &= " ,J301115"
                    sql3 &= " ,J301201"
                    sql3 &= " ,J301202"
                    sql3 &= " ,J301203"
                    sql3 &= " ,J301204"
                    sql3 &= " ,J301205"
                    sql3 &= " ,J301206"
                    sql3 &= " ,J301207"
                    sql3 &= " ,J301208"
                    sql3 &= " ,J301209"
                    sql3 &= " ,J301210"
                    sql3 &= " ,J301211"
                    sql3 &= " ,J301212"
                    sql3 &= " ,J301213"
                    sql3 &= " ,J301214"
                    sql3 &= " ,J301215"

                    sql3 &= " ,J301301"
                    sql3 &= " ,J301302"
                    sql3 &= " ,J301303"
                    sql3 &= " ,J301304"
                    sql3 &= " ,J301305"
                    sql3 &= " ,J301306"
                    sql3 &= " ,J301307"
                    sql3 &= " ,J301308"
                    sql3 &= " ,J301309"
                    sql3 &= " ,J301310"
                    sql3 &= " ,J301311"
                    sql3 &= " ,J301312"
                    sql3 &= " ,J301313"
                    sql3 &= " ,J301314"
                    sql3 &= " ,J301315"
                    sql3 &= " ,J301401"
                    sql3 &= " ,J301402"
                    sql3 &= " ,J301403"
                    sql3 &= " ,J301404"
                    sql3 &= " ,J301405"
                    sql3 &= " ,J301406"
                    sql3 &= " ,J301407"
                    sql3 &= " ,J301408"
                    sql3 &= " ,J301409"
                    sql3 &= " ,J301410"
                    sql3 &= " ,J301411"
                    sql3 &= " ,J301412"
                    sql3 &= " ,J301413"
                    sql3 &= " ,J301414"
                    sql3 &= " ,J301415"
                    sql3 &= " ,J301501"
                    sql3 &= " ,J301502"
                    sql3 &= " ,J301503"
                    sql3 &= " ,J301504"
                    sql3 &= " ,J301505"
                    sql3 &= " ,J301506"
                    sql3 &= " ,J301507"
                    sql3 &= " ,J301508"
                    sql3 &= " ,J301509"
                    sql3 &= " ,J301510"
                    sql3 &= " ,J301511"
                    sql3 &= " ,J301512"
                    sql3 &= " ,J301513"
                    sql3 &= " ,J301514"
                    sql3 &= " ,J301515"


                    sql3 &= " ,J301701"
                    sql3 &= " ,J301702"
                    sql3 &= " ,J301703"
                    sql3 &= " ,J301704"
                    sql3 &= " ,J301705"
                    sql3 &= " ,J301706"
                    sql3 &= " ,J301707"
                    sql3 &= " ,J301708"
                    sql3 &= " ,J301709"
                    sql3 &= " ,J301710"
                    sql3 &= " ,J301711"
                    sql3 &= " ,J301712"
                    sql3 &= " ,J301713"
                    sql3 &= " ,J301714"
                    sql3 &= " ,J301715"
                    sql3 &= " ,J301801"
                    sql3 &= " ,J301802"
                    sql3 &= " ,J301803"
                    sql3 &= " ,J301804"
                    sql3 &= " ,J301805"
                    sql3 &= " ,J301806"
                    sql3 &= " ,J301807"
                    sql3 &= " ,J301808"
                    sql3 &= " ,J301809"
                    sql3 &= " ,J301810"
                    sql3 &= " ,J301811"
                    sql3 &= " ,J301812"
                    sql3 &= " ,J301813"
                    sql3 &= " ,J301814"
                    sql3 &= " ,J301815"
                    sql3 &= " ,J301901"
                    sql3 &= " ,J301902"
                    sql3 &= " ,J301903"
                    sql3 &= " ,J301904"
                    sql3 &= " ,J301905"
                    sql3 &= " ,J301906"
                    sql3 &= " ,J301907"
                    sql3 &= " ,J301908"
                    sql3 &= " ,J301909"
                    sql3 &= " ,J301910"
                    sql3 &= " ,J301911"
                    sql3 &= " ,J301912"
                    sql3 &= " ,J301913"
                    sql3 &= " ,J301914"
                    sql3 &= " ,J301915"
                    sql3 &= ")"

                    sql3 &= " values("
                    ' NENDO is read back as text and put inside quotes, matching how gﾈﾝﾄﾞ was
                    ' compared. TCD and HCD are written unquoted as numbers, mirroring the select.
                    sql3 += " '" + odr.Item("tb1_NENDO") + "'"
                    sql3 &= "," & odr.Item("tb1_TCD").ToString
                    sql3 &= "," & odr.Item("tb1_HCD").ToString

                    ' These 15 nulls belong to J301001..J301015, the first block in the column
                    ' list.
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"

                    ' These 75 zeros cover J301101 through J301515: 15 columns each for the 11xx
                    ' and 12xx groups (30), plus 15 each for 13xx, 14xx and 15xx (45).
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"

                    ' These final 45 zeros cover the 17xx, 18xx and 19xx groups, 15 columns each.
                    ' Together with the 75 above and the 15 nulls, that gives 135 values for 135
                    ' columns.
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"


                    sql3 &= ");"
                    ' Each source row is inserted separately, so n selected keys produce n round
                    ' trips.
                    db.ExecuteSql(sql3, -1)

                End While

            End If

            ' This point is reached only after the delete and every insert have run without
            ' throwing.
            rtn = True
            Return rtn

        Catch ex As Exception
            ' The exception is rethrown with the method name in front of the message, and the
            ' original is kept as InnerException. Callers therefore see an exception, never a
            ' False result.
            Throw New Exception("J08031FS3 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure, so the reader is released even when an insert throws
            ' partway through the loop.
            If odr IsNot Nothing Then odr.Dispose()

        End Try

    End Function
    ''' <summary>
    ''' Same procedure as J08031FS3 but aimed at JISYFINP4 and its J4xxxxx columns. The selection of
    ''' keys from JISY09F31, including the g選択 handling and the 300..887 and DIV filters, is
    ''' identical, so both tables end up with the same set of NENDO/TCD/HCD rows when called with
    ''' the same globals and argument.
    ''' </summary>
    Public Function J08031FS4(ByVal g選択 As Integer) As Boolean
        Dim odr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim sql As String
        Dim sql2 As String

        ' Every row of JISYFINP4 is removed before the new keys are read.
        sql = "delete from JISYFINP4;"

        sql2 = "select "
        sql2 &= " tb1.NENDO as tb1_NENDO"
        sql2 &= ",tb1.TCD as tb1_TCD"
        sql2 &= ",tb1.HCD as tb1_HCD"


        sql2 &= " from JISY09F31 as tb1"
        sql2 &= "  where"
        sql2 &= " tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql2 &= " and "
        sql2 &= " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sql2 &= " and "
        ' The mode test works as in J08031FS3. For example, g選択 = 1 keeps only the keys whose
        ' 保険者マスタ SEL value is 1, and the current gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored.
        sql2 &= " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & g選択.ToString & " = 0) or"
        sql2 &= " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  "
        sql2 &= " " & g選択.ToString & "= 1))"
        sql2 &= " and "
        sql2 &= " tb1.HCD between 300 and 887"
        sql2 &= " and "
        sql2 &= " tb1.DIV = 1"


        Try
            ' Clearing happens before the select here as well, so an error in the select still
            ' leaves JISYFINP4 empty.
            db.ExecuteSql(sql, -1)
            Dim sql3 As String
            odr = db.ExecuteSql2(sql2, -1)
            ' An empty selection skips the loop; the table stays empty and True is returned.
            If odr.HasRows Then
                While (odr.Read)
                    ' A fresh statement is started for each key row read from the reader.
                    sql3 = "insert into JISYFINP4("
                    sql3 &= "  NENDO"
                    sql3 &= " ,TCD"
                    sql3 &= " ,HCD"

                    ' The 15 J4010xx columns are paired positionally with the 15 null values.
                    sql3 &= " ,J401001"
                    sql3 &= " ,J401002"
                    sql3 &= " ,J401003"
                    sql3 &= " ,J401004"
                    sql3 &= " ,J401005"
                    sql3 &= " ,J401006"
                    sql3 &= " ,J401007"
                    sql3 &= " ,J401008"
                    sql3 &= " ,J401009"
                    sql3 &= " ,J401010"
                    sql3 &= " ,J401011"
                    sql3 &= " ,J401012"
                    sql3 &= " ,J401013"
                    sql3 &= " ,J401014"
                    sql3 &= " ,J401015"

                    ' From here to J401915 there are 120 columns matched by the 120 zeros. Keep
                    ' both lists in step when editing.
                    sql3 &= " ,J401101"
                    sql3 &= " ,J401102"
                    sql3 &= " ,J401103"
                    sql3 &= " ,J401104"
                    sql3 &= " ,J401105"
                    sql3 &= " ,J401106"
                    sql3 &= " ,J401107"
                    sql3 &= " ,J401108"
                    sql3 &= " ,J401109"
                    sql3 &= " ,J401110"
                    sql3 &= " ,J401111"
                    sql3 &= " ,J401112"
                    sql3 &= " ,J401113"
                    sql3 &= " ,J401114"
                    sql3 &= " ,J401115"
                    sql3 &= " ,J401201"
                    sql3 &= " ,J401202"
                    sql3 &= " ,J401203"
                    sql3 &= " ,J401204"
                    sql3 &= " ,J401205"
                    sql3 &= " ,J401206"
                    sql3 &= " ,J401207"
                    sql3 &= " ,J401208"
                    sql3 &= " ,J401209"
                    sql3 &= " ,J401210"
                    sql3 &= " ,J401211"
                    sql3 &= " ,J401212"
                    sql3 &= " ,J401213"
                    sql3 &= " ,J401214"
                    sql3 &= " ,J401215"

                    sql3 &= " ,J401301"
                    sql3 &= " ,J401302"
                    sql3 &= " ,J401303"
                    sql3 &= " ,J401304"
                    sql3 &= " ,J401305"
                    sql3 &= " ,J401306"
                    sql3 &= " ,J401307"
                    sql3 &= " ,J401308"
                    sql3 &= " ,J401309"
                    sql3 &= " ,J401310"
                    sql3 &= " ,J401311"
                    sql3 &= " ,J401312"
                    sql3 &= " ,J401313"
                    sql3 &= " ,J401314"
                    sql3 &= " ,J401315"
                    sql3 &= " ,J401401"
                    sql3 &= " ,J401402"
                    sql3 &= " ,J401403"
                    sql3 &= " ,J401404"
                    sql3 &= " ,J401405"
                    sql3 &= " ,J401406"
                    sql3 &= " ,J401407"
                    sql3 &= " ,J401408"
                    sql3 &= " ,J401409"
                    sql3 &= " ,J401410"
                    sql3 &= " ,J401411"
                    sql3 &= " ,J401412"
                    sql3 &= " ,J401413"
                    sql3 &= " ,J401414"
                    sql3 &= " ,J401415"
                    sql3 &= " ,J401501"
                    sql3 &= " ,J401502"
                    sql3 &= " ,J401503"
                    sql3 &= " ,J401504"
                    sql3 &= " ,J401505"
                    sql3 &= " ,J401506"
                    sql3 &= " ,J401507"
                    sql3 &= " ,J401508"
                    sql3 &= " ,J401509"
                    sql3 &= " ,J401510"
                    sql3 &= " ,J401511"
                    sql3 &= " ,J401512"
                    sql3 &= " ,J401513"
                    sql3 &= " ,J401514"
                    sql3 &= " ,J401515"


                    sql3 &= " ,J401701"
                    sql3 &= " ,J401702"
                    sql3 &= " ,J401703"
                    sql3 &= " ,J401704"
                    sql3 &= " ,J401705"
                    sql3 &= " ,J401706"
                    sql3 &= " ,J401707"
                    sql3 &= " ,J401708"
                    sql3 &= " ,J401709"
                    sql3 &= " ,J401710"
                    sql3 &= " ,J401711"
                    sql3 &= " ,J401712"
                    sql3 &= " ,J401713"
                    sql3 &= " ,J401714"
                    sql3 &= " ,J401715"
                    sql3 &= " ,J401801"
                    sql3 &= " ,J401802"
                    sql3 &= " ,J401803"
                    sql3 &= " ,J401804"
                    sql3 &= " ,J401805"
                    sql3 &= " ,J401806"
                    sql3 &= " ,J401807"
                    sql3 &= " ,J401808"
                    sql3 &= " ,J401809"
                    sql3 &= " ,J401810"
                    sql3 &= " ,J401811"
                    sql3 &= " ,J401812"
                    sql3 &= " ,J401813"
                    sql3 &= " ,J401814"
                    sql3 &= " ,J401815"
                    sql3 &= " ,J401901"
                    sql3 &= " ,J401902"
                    sql3 &= " ,J401903"
                    sql3 &= " ,J401904"
                    sql3 &= " ,J401905"
                    sql3 &= " ,J401906"
                    sql3 &= " ,J401907"
                    sql3 &= " ,J401908"
                    sql3 &= " ,J401909"
                    sql3 &= " ,J401910"
                    sql3 &= " ,J401911"
                    sql3 &= " ,J401912"
                    sql3 &= " ,J401913"
                    sql3 &= " ,J401914"
                    sql3 &= " ,J401915"
                    sql3 &= ")"

                    sql3 &= " values("
                    ' NENDO is quoted as text; the numeric keys follow unquoted.
                    sql3 += " '" + odr.Item("tb1_NENDO") + "'"
                    sql3 &= "," & odr.Item("tb1_TCD").ToString
                    sql3 &= "," & odr.Item("tb1_HCD").ToString

                    ' These nulls fill J401001..J401015.
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"
                    sql3 &= ",null"

                    ' These 75 zeros cover J401101..J401515.
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"

                    ' These 45 zeros cover J401701..J401915 and complete the 135 values.
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"
                    sql3 &= ",0"

                    sql3 &= ");"
                    ' One INSERT is sent per selected key.
                    db.ExecuteSql(sql3, -1)

                End While

            End If

            rtn = True
            Return rtn

        Catch ex As Exception
            ' The method name is prefixed to the message so that a failure can be told apart from
            ' one in J08031FS3.
            Throw New Exception("J08031FS4 " & ex.Message, ex)

        Finally
            ' The reader is disposed whether or not an error occurred.
            If odr IsNot Nothing Then odr.Dispose()

        End Try

    End Function
End Class
