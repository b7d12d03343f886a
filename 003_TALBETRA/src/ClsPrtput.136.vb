' Builds two work tables that get one blank row per insurer key before their figures are filled
' in. J08021FZS3 fills JISYFINP3 and J08021FZS4 fills JISYFINP4. Both read the same key list from
' JISY09F21B, filtered by the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and by the g選択
' argument. Each method first empties its whole target table and then inserts one row per key
' read, through the shared db object. Every row gets NULL in its first fifteen data columns and 0
' in the other 120. The two methods touch different tables and need no call order between them,
' but each call replaces everything the previous call to the same method wrote.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' 18 様式3-1別表2　フッター部データ  
    ''' </summary>
    Public Function J08021FZS3(ByVal g選択 As Int32) As Boolean
        ' Declared outside the Try and set to Nothing so the Finally block can tell whether the
        ' query got as far as opening a reader before disposing it.
        Dim reader As OdbcDataReader = Nothing
        ' Stays False until every insert has run. Because the Catch block always rethrows, the
        ' caller either gets True back or gets an exception, never False.
        Dim rtn As Boolean = False
        Dim strSQL As String
        Dim strSQL2 As String

        ' Empties the entire table, not only the rows for the current year, prefecture or insurer.
        ' After a successful call the table holds only the keys this call selected.
        strSQL = "delete from JISYFINP3;"
        ' Only the three key columns are fetched, aliased with a tb1_ prefix. The loop below reads
        ' them back by exactly these alias names, so renaming an alias here means renaming it in
        ' the reader.Item calls too.
        strSQL2 = "select "
        strSQL2 = strSQL2 & " tb1.NENDO as tb1_NENDO"
        strSQL2 = strSQL2 & ",tb1.TCD as tb1_TCD"
        strSQL2 = strSQL2 & ",tb1.HCD as tb1_HCD"
        strSQL2 = strSQL2 & " from JISY09F21B as tb1"
        ' NENDO is compared as quoted text, and TCD and HCD as bare numbers. With g選択 = 0 the
        ' filter keeps only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With g選択 = 1 it keeps every insurer
        ' whose SEL in 保険者マスタ equals 1; a missing master row yields NULL, which fails the test.
        ' Any other g選択 matches nothing, leaving the table empty. In both cases HCD must lie in
        ' 300–887 inclusive and DIV must be 1. For example, with g選択 = 1 an insurer 305 with SEL =
        ' 1 is kept, while 900 with SEL = 1 is dropped by the range.
        strSQL2 = strSQL2 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                          & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
                          & " and   " & g選択.ToString() & " = 0) " _
                          & "or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " _
                          & " and   " & g選択.ToString() & "= 1))" _
                          & "  and  tb1.HCD between 300 and 887 " _
                          & " and  tb1.DIV = 1"

        Try

            ' The delete runs before the select is even issued. If anything later fails, the table
            ' stays cleared or partly refilled, and nothing in this method puts the old rows back.
            db.ExecuteSql(strSQL, -1)

            ' ExecuteSql2 is the call that hands back a reader. ExecuteSql is used for the
            ' statements that return no rows.
            reader = db.ExecuteSql2(strSQL2, -1)


            ' When no key matches, no insert runs, yet rtn still becomes True. The caller then
            ' sees success with an empty JISYFINP3.
            If reader.HasRows = True Then

                ' One insert statement is built and executed per source row. If the source returns
                ' the same key twice, the same key is inserted twice.
                While reader.Read = True


                    ' The column list is rebuilt from scratch on every pass because strSQL is
                    ' reused. The previous insert text is discarded by this assignment.
                    strSQL = "insert into JISYFINP3("
                    strSQL = strSQL & "  NENDO"
                    strSQL = strSQL & " ,TCD"
                    strSQL = strSQL & " ,HCD"
                    strSQL = strSQL & " ,J301001"
                    strSQL = strSQL & " ,J301002"
                    strSQL = strSQL & " ,J301003"
                    strSQL = strSQL & " ,J301004"
                    strSQL = strSQL & " ,J301005"
                    strSQL = strSQL & " ,J301006"
                    strSQL = strSQL & " ,J301007"
                    strSQL = strSQL & " ,J301008"
                    strSQL = strSQL & " ,J301009"
                    strSQL = strSQL & " ,J301010"
                    strSQL = strSQL & " ,J301011"
                    strSQL = strSQL & " ,J301012"
                    strSQL = strSQL & " ,J301013"
                    strSQL = strSQL & " ,J301014"
                    strSQL = strSQL & " ,J301015"

                    ' Each block of fifteen columns shares a prefix and runs from suffix 01 to 15.
                    ' The value list below is laid out in the same blocks, so the nth column
                    ' always meets the nth value.
                    strSQL = strSQL & " ,J301101"
                    strSQL = strSQL & " ,J301102"
                    strSQL = strSQL & " ,J301103"
                    strSQL = strSQL & " ,J301104"
                    strSQL = strSQL & " ,J301105"
                    strSQL = strSQL & " ,J301106"
                    strSQL = strSQL & " ,J301107"
                    strSQL = strSQL & " ,J301108"
                    strSQL = strSQL & " ,J301109"
                    strSQL = strSQL & " ,J301110"
                    strSQL = strSQL & " ,J301111"
                    strSQL = strSQL & " ,J301112"
                    strSQL = strSQL & " ,J301113"
                    strSQL = strSQL & " ,J301114"
                    strSQL = strSQL & " ,J301115"

                    strSQL = strSQL & " ,J301201"
                    strSQL = strSQL & " ,J301202"
                    strSQL = strSQL & " ,J301203"
                    strSQL = strSQL & " ,J301204"
                    strSQL = strSQL & " ,J301205"
                    strSQL = strSQL & " ,J301206"
                    strSQL = strSQL & " ,J301207"
                    strSQL = strSQL & " ,J301208"
                    strSQL = strSQL & " ,J301209"
                    strSQL = strSQL & " ,J301210"
                    strSQL = strSQL & " ,J301211"
                    strSQL = strSQL & " ,J301212"
                    strSQL = strSQL & " ,J301213"
                    strSQL = strSQL & " ,J301214"
                    strSQL = strSQL & " ,J301215"

                    strSQL = strSQL & " ,J301301"
                    strSQL = strSQL & " ,J301302"
                    strSQL = strSQL & " ,J301303"
                    strSQL = strSQL & " ,J301304"
                    strSQL = strSQL & " ,J301305"
                    strSQL = strSQL & " ,J301306"
                    strSQL = strSQL & " ,J301307"
                    strSQL = strSQL & " ,J301308"
                    strSQL = strSQL & " ,J301309"
                    strSQL = strSQL & " ,J301310"
                    strSQL = strSQL & " ,J301311"
                    strSQL = strSQL & " ,J301312"
                    strSQL = strSQL & " ,J301313"
                    strSQL = strSQL & " ,J301314"
                    strSQL = strSQL & " ,J301315"


                    strSQL = strSQL & " ,J301401"
                    strSQL = strSQL & " ,J301402"
                    strSQL = strSQL & " ,J301403"
                    strSQL = strSQL & " ,J301404"
                    strSQL = strSQL & " ,J301405"
                    strSQL = strSQL & " ,J301406"
                    strSQL = strSQL & " ,J301407"
                    strSQL = strSQL & " ,J301408"
                    strSQL = strSQL & " ,J301409"
                    strSQL = strSQL & " ,J301410"
                    strSQL = strSQL & " ,J301411"
                    strSQL = strSQL & " ,J301412"
                    strSQL = strSQL & " ,J301413"
                    strSQL = strSQL & " ,J301414"
                    strSQL = strSQL & " ,J301415"


                    strSQL = strSQL & " ,J301501"
                    strSQL = strSQL & " ,J301502"
                    strSQL = strSQL & " ,J301503"
                    strSQL = strSQL & " ,J301504"
                    strSQL = strSQL & " ,J301505"
                    strSQL = strSQL & " ,J301506"
                    strSQL = strSQL & " ,J301507"
                    strSQL = strSQL & " ,J301508"
                    strSQL = strSQL & " ,J301509"
                    strSQL = strSQL & " ,J301510"
                    strSQL = strSQL & " ,J301511"
                    strSQL = strSQL & " ,J301512"
                    strSQL = strSQL & " ,J301513"
                    strSQL = strSQL & " ,J301514"
                    strSQL = strSQL & " ,J301515"

                    ' The blocks go from J301501–J301515 straight to J301701–J301715, with no
                    ' J3016 block. That gives nine blocks and 135 data columns in total, and the
                    ' value list below supplies exactly 135 entries to match.
                    strSQL = strSQL & " ,J301701"
                    strSQL = strSQL & " ,J301702"
                    strSQL = strSQL & " ,J301703"
                    strSQL = strSQL & " ,J301704"
                    strSQL = strSQL & " ,J301705"
                    strSQL = strSQL & " ,J301706"
                    strSQL = strSQL & " ,J301707"
                    strSQL = strSQL & " ,J301708"
                    strSQL = strSQL & " ,J301709"
                    strSQL = strSQL & " ,J301710"
                    strSQL = strSQL & " ,J301711"
                    strSQL = strSQL & " ,J301712"
                    strSQL = strSQL & " ,J301713"
                    strSQL = strSQL & " ,J301714"
                    strSQL = strSQL & " ,J301715"

                    strSQL = strSQL & " ,J301801"
                    strSQL = strSQL & " ,J301802"
                    strSQL = strSQL & " ,J301803"
                    strSQL = strSQL & " ,J301804"
                    strSQL = strSQL & " ,J301805"
                    strSQL = strSQL & " ,J301806"
                    strSQL = strSQL & " ,J301807"
                    strSQL = strSQL & " ,J301808"
                    strSQL = strSQL & " ,J301809"
                    strSQL = strSQL & " ,J301810"
                    strSQL = strSQL & " ,J301811"
                    strSQL = strSQL & " ,J301812"
                    strSQL = strSQL & " ,J301813"
                    strSQL = strSQL & " ,J301814"
                    strSQL = strSQL & " ,J301815"

                    strSQL = strSQL & " ,J301901"
                    strSQL = strSQL & " ,J301902"
                    strSQL = strSQL & " ,J301903"
                    strSQL = strSQL & " ,J301904"
                    strSQL = strSQL & " ,J301905"
                    strSQL = strSQL & " ,J301906"
                    strSQL = strSQL & " ,J301907"
                    strSQL = strSQL & " ,J301908"
                    strSQL = strSQL & " ,J301909"
                    strSQL = strSQL & " ,J301910"
                    strSQL = strSQL & " ,J301911"
                    strSQL = strSQL & " ,J301912"
                    strSQL = strSQL & " ,J301913"
                    strSQL = strSQL & " ,J301914"
                    strSQL = strSQL & " ,J301915"

                    ' Closes the column list. Adding or removing a column here needs a matching
                    ' value at the same position below, or the insert fails on a count mismatch.
                    strSQL = strSQL & ")"
                    strSQL = strSQL & " values("
                    ' NENDO is wrapped in single quotes as a text literal. TCD and HCD are written
                    ' unquoted through ToString, which matches how the select compared them.
                    strSQL = strSQL + (" '" + reader.Item("tb1_NENDO") + "'")
                    strSQL = strSQL & "," & reader.Item("tb1_TCD").ToString()
                    strSQL = strSQL & "," & reader.Item("tb1_HCD").ToString()
                    ' These fifteen NULLs go to J301001–J301015, the first block. Every other
                    ' block is set to 0.
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"

                    ' The zeros start here. This block of fifteen goes to J301101–J301115.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"


                    ' This block goes to J301201–J301215.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' This block goes to J301301–J301315.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' This block goes to J301401–J301415.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' This block goes to J301501–J301515.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' This block goes to J301701–J301715, since the column list skips a J3016
                    ' block.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' This block goes to J301801–J301815.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' This last block goes to J301901–J301915. Fifteen NULLs plus eight blocks of
                    ' fifteen zeros give the 135 values the column list expects.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    strSQL = strSQL & ");"

                    ' The insert runs while the reader from the select is still open and
                    ' positioned on the current row.
                    db.ExecuteSql(strSQL, -1)

                End While

            End If

            ' Reached only after the loop has finished, so True means the delete and every insert
            ' completed without an exception.
            rtn = True
            ' Exit Try leaves the block early, but the Finally block still runs and disposes the
            ' reader before the Return.
            Exit Try
        Catch ex As Exception
            ' Rethrows with the method name as a prefix so the caller can tell which table build
            ' failed. The original exception is kept as the inner exception.
            Throw New Exception("J08021FZS3 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike. The reader stays Nothing only if the delete or
            ' the select threw before returning one.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        ' Reached only on success, so the value here is always True.
        Return rtn

    End Function

    ''' <summary>
    ''' 21 様式3-1別表2　フッター部データ  
    ''' </summary>
    Public Function J08021FZS4(ByVal g選択 As Int32) As Boolean
        ' Same role as in J08021FZS3: it holds the open reader and is disposed in the Finally
        ' block.
        Dim reader As OdbcDataReader = Nothing
        ' As in J08021FZS3, False is never returned, because any failure leaves through the
        ' rethrow in the Catch block.
        Dim rtn As Boolean = False
        Dim strSQL As String
        Dim strSQL2 As String

        ' Clears all of JISYFINP4 regardless of year, prefecture or insurer. It does not touch
        ' JISYFINP3, so the two methods can be called in either order.
        strSQL = "delete from JISYFINP4;"
        ' The key query is the same text as in J08021FZS3. Two calls with the same shared values
        ' and g選択 therefore give both tables the same set of keys.
        strSQL2 = "select "
        strSQL2 = strSQL2 & " tb1.NENDO as tb1_NENDO"
        strSQL2 = strSQL2 & ",tb1.TCD as tb1_TCD"
        strSQL2 = strSQL2 & ",tb1.HCD as tb1_HCD"
        strSQL2 = strSQL2 & " from JISY09F21B as tb1"
        ' g選択 = 0 limits the keys to insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes insurers whose SEL equals
        ' 1. Any other value selects none. In every case HCD must fall within 300–887 and DIV must
        ' be 1.
        strSQL2 = strSQL2 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                          & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
                          & " and   " & g選択.ToString() & " = 0) " _
                          & "or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " _
                          & " and   " & g選択.ToString() & "= 1))" _
                          & "  and  tb1.HCD between 300 and 887 " _
                          & " and  tb1.DIV = 1"

        Try

            ' The table is emptied before the key query runs, so a failing query still leaves
            ' JISYFINP4 empty.
            db.ExecuteSql(strSQL, -1)

            ' Returns the reader over the key rows. It is disposed in Finally.
            reader = db.ExecuteSql2(strSQL2, -1)


            ' With no matching keys, the table stays empty and the method still reports success.
            If reader.HasRows = True Then

                ' Builds and executes one insert per key row read.
                While reader.Read = True


                    ' Resets strSQL, discarding the previous row's statement before this row's
                    ' column list is built.
                    strSQL = "insert into JISYFINP4("
                    strSQL = strSQL & "  NENDO"
                    strSQL = strSQL & " ,TCD"
                    strSQL = strSQL & " ,HCD"
                    strSQL = strSQL & " ,J401001"
                    strSQL = strSQL & " ,J401002"
                    strSQL = strSQL & " ,J401003"
                    strSQL = strSQL & " ,J401004"
                    strSQL = strSQL & " ,J401005"
                    strSQL = strSQL & " ,J401006"
                    strSQL = strSQL & " ,J401007"
                    strSQL = strSQL & " ,J401008"
                    strSQL = strSQL & " ,J401009"
                    strSQL = strSQL & " ,J401010"
                    strSQL = strSQL & " ,J401011"
                    strSQL = strSQL & " ,J401012"
                    strSQL = strSQL & " ,J401013"
                    strSQL = strSQL & " ,J401014"
                    strSQL = strSQL & " ,J401015"

                    strSQL = strSQL & " ,J401101"
                    strSQL = strSQL & " ,J401102"
                    strSQL = strSQL & " ,J401103"
                    strSQL = strSQL & " ,J401104"
                    strSQL = strSQL & " ,J401105"
                    strSQL = strSQL & " ,J401106"
                    strSQL = strSQL & " ,J401107"
                    strSQL = strSQL & " ,J401108"
                    strSQL = strSQL & " ,J401109"
                    strSQL = strSQL & " ,J401110"
                    strSQL = strSQL & " ,J401111"
                    strSQL = strSQL & " ,J401112"
                    strSQL = strSQL & " ,J401113"
                    strSQL = strSQL & " ,J401114"
                    strSQL = strSQL & " ,J401115"

                    strSQL = strSQL & " ,J401201"
                    strSQL = strSQL & " ,J401202"
                    strSQL = strSQL & " ,J401203"
                    strSQL = strSQL & " ,J401204"
                    strSQL = strSQL & " ,J401205"
                    strSQL = strSQL & " ,J401206"
                    strSQL = strSQL & " ,J401207"
                    strSQL = strSQL & " ,J401208"
                    strSQL = strSQL & " ,J401209"
                    strSQL = strSQL & " ,J401210"
                    strSQL = strSQL & " ,J401211"
                    strSQL = strSQL & " ,J401212"
                    strSQL = strSQL & " ,J401213"
                    strSQL = strSQL & " ,J401214"
                    strSQL = strSQL & " ,J401215"

                    strSQL = strSQL & " ,J401301"
                    strSQL = strSQL & " ,J401302"
                    strSQL = strSQL & " ,J401303"
                    strSQL = strSQL & " ,J401304"
                    strSQL = strSQL & " ,J401305"
                    strSQL = strSQL & " ,J401306"
                    strSQL = strSQL & " ,J401307"
                    strSQL = strSQL & " ,J401308"
                    strSQL = strSQL & " ,J401309"
                    strSQL = strSQL & " ,J401310"
                    strSQL = strSQL & " ,J401311"
                    strSQL = strSQL & " ,J401312"
                    strSQL = strSQL & " ,J401313"
                    strSQL = strSQL & " ,J401314"
                    strSQL = strSQL & " ,J401315"


                    ' The column blocks follow the J401 prefix in fifteen-column groups. The value
                    ' blocks below must stay in the same order.
                    strSQL = strSQL & " ,J401401"
                    strSQL = strSQL & " ,J401402"
                    strSQL = strSQL & " ,J401403"
                    strSQL = strSQL & " ,J401404"
                    strSQL = strSQL & " ,J401405"
                    strSQL = strSQL & " ,J401406"
                    strSQL = strSQL & " ,J401407"
                    strSQL = strSQL & " ,J401408"
                    strSQL = strSQL & " ,J401409"
                    strSQL = strSQL & " ,J401410"
                    strSQL = strSQL & " ,J401411"
                    strSQL = strSQL & " ,J401412"
                    strSQL = strSQL & " ,J401413"
                    strSQL = strSQL & " ,J401414"
                    strSQL = strSQL & " ,J401415"


                    strSQL = strSQL & " ,J401501"
                    strSQL = strSQL & " ,J401502"
                    strSQL = strSQL & " ,J401503"
                    strSQL = strSQL & " ,J401504"
                    strSQL = strSQL & " ,J401505"
                    strSQL = strSQL & " ,J401506"
                    strSQL = strSQL & " ,J401507"
                    strSQL = strSQL & " ,J401508"
                    strSQL = strSQL & " ,J401509"
                    strSQL = strSQL & " ,J401510"
                    strSQL = strSQL & " ,J401511"
                    strSQL = strSQL & " ,J401512"
                    strSQL = strSQL & " ,J401513"
                    strSQL = strSQL & " ,J401514"
                    strSQL = strSQL & " ,J401515"

                    ' As in the JISYFINP3 list, the blocks jump from J401501–J401515 to
                    ' J401701–J401715. That leaves nine blocks and 135 data columns.
                    strSQL = strSQL & " ,J401701"
                    strSQL = strSQL & " ,J401702"
                    strSQL = strSQL & " ,J401703"
                    strSQL = strSQL & " ,J401704"
                    strSQL = strSQL & " ,J401705"
                    strSQL = strSQL & " ,J401706"
                    strSQL = strSQL & " ,J401707"
                    strSQL = strSQL & " ,J401708"
                    strSQL = strSQL & " ,J401709"
                    strSQL = strSQL & " ,J401710"
                    strSQL = strSQL & " ,J401711"
                    strSQL = strSQL & " ,J401712"
                    strSQL = strSQL & " ,J401713"
                    strSQL = strSQL & " ,J401714"
                    strSQL = strSQL & " ,J401715"

                    strSQL = strSQL & " ,J401801"
                    strSQL = strSQL & " ,J401802"
                    strSQL = strSQL & " ,J401803"
                    strSQL = strSQL & " ,J401804"
                    strSQL = strSQL & " ,J401805"
                    strSQL = strSQL & " ,J401806"
                    strSQL = strSQL & " ,J401807"
                    strSQL = strSQL & " ,J401808"
                    strSQL = strSQL & " ,J401809"
                    strSQL = strSQL & " ,J401810"
                    strSQL = strSQL & " ,J401811"
                    strSQL = strSQL & " ,J401812"
                    strSQL = strSQL & " ,J401813"
                    strSQL = strSQL & " ,J401814"
                    strSQL = strSQL & " ,J401815"

                    strSQL = strSQL & " ,J401901"
                    strSQL = strSQL & " ,J401902"
                    strSQL = strSQL & " ,J401903"
                    strSQL = strSQL & " ,J401904"
                    strSQL = strSQL & " ,J401905"
                    strSQL = strSQL & " ,J401906"
                    strSQL = strSQL & " ,J401907"
                    strSQL = strSQL & " ,J401908"
                    strSQL = strSQL & " ,J401909"
                    strSQL = strSQL & " ,J401910"
                    strSQL = strSQL & " ,J401911"
                    strSQL = strSQL & " ,J401912"
                    strSQL = strSQL & " ,J401913"
                    strSQL = strSQL & " ,J401914"
                    strSQL = strSQL & " ,J401915"

                    ' Ends the column list. Each column added or dropped here needs a matching
                    ' value at the same place below.
                    strSQL = strSQL & ")"
                    strSQL = strSQL & " values("
                    ' NENDO is quoted as text, and TCD and HCD are appended as bare numbers.
                    strSQL = strSQL + (" '" + reader.Item("tb1_NENDO") + "'")
                    strSQL = strSQL & "," & reader.Item("tb1_TCD").ToString()
                    strSQL = strSQL & "," & reader.Item("tb1_HCD").ToString()
                    ' NULL for J401001–J401015.
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"
                    strSQL = strSQL & ",null"

                    ' Zeros for J401101–J401115.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"


                    ' Zeros for J401201–J401215.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' Zeros for J401301–J401315.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' Zeros for J401401–J401415.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' Zeros for J401501–J401515.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' Zeros for J401701–J401715, following the skipped J4016 block in the column
                    ' list.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' Zeros for J401801–J401815.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    ' Zeros for J401901–J401915, completing 15 NULLs plus 120 zeros to match the
                    ' 135 columns.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ",0"

                    strSQL = strSQL & ");"

                    ' Executed while the key reader is still open on the current row.
                    db.ExecuteSql(strSQL, -1)

                End While

            End If

            ' Set only after the last row's insert has succeeded.
            rtn = True
            ' Jumps out of the Try block. The Finally block still runs before the Return.
            Exit Try
        Catch ex As Exception
            ' The J08021FZS4 prefix identifies this table build in the error text, and the inner
            ' exception keeps the original failure.
            Throw New Exception("J08021FZS4 " & ex.Message, ex)
        Finally
            ' Disposes the reader whether the method succeeds or throws.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        ' Only reached on success, so the value returned here is always True.
        Return rtn

    End Function
End Class
