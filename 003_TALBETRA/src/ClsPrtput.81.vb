' Rebuilds the tables JISYFINP3 and JISYFINP4 with one freshly initialised row per JISY08F31C row
' that matches the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so those values must be
' set before either call. J07033FS3 and J07033FS4 follow the same steps and differ only in the
' table and column prefix they write. Each empties its target table, selects NENDO, TCD and HCD,
' and then inserts one row per result: the three keys, 15 null columns and 120 zero columns. The
' g選択 argument chooses between a single HCD and every HCD whose 保険者マスタ row has SEL = 1. Neither
' method reads what the other writes.
Option Explicit On

Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.Odbc
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once JISYFINP3 holds one initialised row per matching JISY08F31C row. Any
    ''' failure is rethrown, so a caller never receives False. g選択 is written into the SQL as a
    ''' literal: 0 keeps only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every HCD flagged SEL = 1 in
    ''' 保険者マスタ. Any other value makes both OR branches false, so the table ends up empty.
    ''' </summary>
    Public Function J07033FS3(g選択 As Integer) As Boolean
        ' Declared outside Try so the Finally block can dispose it. It stays Nothing if the delete
        ' or the select throws before it is assigned.
        Dim Rs As OdbcDataReader = Nothing
        ' Set to True only after the last insert. Because the Catch rethrows, this initial False
        ' can never be returned.
        Dim ret As Boolean = False

        ' The clearing statement and the selection are kept apart because they are passed to two
        ' different calls, db.ExecuteSql and db.ExecuteSql2.
        Dim SqlMainTxt1 As String
        Dim SqlMainTxt As String


        ' No WHERE clause, so every row goes, not only those for the current NENDO and TCD. Rows
        ' left over from any earlier selection are removed.
        SqlMainTxt1 = "delete from JISYFINP3;"

        ' Only the three key columns are read. Every other value inserted later is a constant, so
        ' nothing else from JISY08F31C is carried over.
        SqlMainTxt = "select "
        SqlMainTxt = SqlMainTxt & " tb1.NENDO as tb1_NENDO"
        SqlMainTxt = SqlMainTxt & ",tb1.TCD as tb1_TCD"
        SqlMainTxt = SqlMainTxt & ",tb1.HCD as tb1_HCD"


        ' With g選択 = 1 the HCD equality is switched off. Each candidate row is matched to 保険者マスタ
        ' by its own TCD and HCD and kept only when SEL equals 1. A missing master row gives a
        ' null SEL, which fails the comparison and drops the row. DIV = 1 applies in both modes.
        SqlMainTxt = SqlMainTxt & " from JISY08F31C as tb1"
        ' The filters are spliced in as literal text: NENDO is compared as a quoted string, TCD
        ' and HCD as bare numbers. For example, g選択 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 gives (tb1.HCD = 5
        ' and 0 = 0) or (... and 0= 1), so only HCD 5 survives. The range test then keeps HCD 1 to
        ' 299 (001 reads as 1), so a value of 350 yields no rows at all.
        SqlMainTxt = SqlMainTxt & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
            & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
            & " and   " & g選択.ToString() & " = 0)" _
            & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD) " & " = 1" & " " _
            & " and   " & g選択.ToString() & "= 1))" _
            & " and  tb1.HCD between 001" & " and 299 " & " and  tb1.DIV = 1"

        ' The delete comes before the select, so an empty result still leaves the table empty
        ' rather than holding old rows. This method issues no rollback: an exception part-way
        ' through the loop leaves only the rows inserted up to that point.
        Try
            ' The delete text is passed on its own, and its return value is not used.
            db.ExecuteSql(SqlMainTxt1, -1)
            ' The selection goes through db.ExecuteSql2 instead, and its result is held as an
            ' OdbcDataReader and read row by row below.
            Rs = db.ExecuteSql2(SqlMainTxt, -1)


            ' On an empty result the loop is skipped and nothing is inserted. The method still
            ' reports True, leaving JISYFINP3 empty.
            If Rs.HasRows = True Then

                ' One INSERT is built and passed per reader row while the reader is still open, so
                ' a failing row stops the loop at that row.
                While Rs.Read = True
                    Dim sqlstr As String
                    ' The column list is the three keys followed by nine blocks of 15 columns.
                    ' Each name is J301, then a block digit (0 to 5, then 7 to 9; 6 is absent),
                    ' then a position 01 to 15, giving 138 columns in all.
                    sqlstr = "insert into JISYFINP3("
                    ' The keys must stay in the same order as the first three values below,
                    ' because values are matched to columns purely by position.
                    sqlstr = sqlstr & "  NENDO"
                    sqlstr = sqlstr & " ,TCD"
                    sqlstr = sqlstr & " ,HCD"
                    sqlstr = sqlstr & " ,J301001"
                    sqlstr = sqlstr & " ,J301002"
                    sqlstr = sqlstr & " ,J301003"
                    sqlstr = sqlstr & " ,J301004"
                    sqlstr = sqlstr & " ,J301005"
                    sqlstr = sqlstr & " ,J301006"
                    sqlstr = sqlstr & " ,J301007"
                    sqlstr = sqlstr & " ,J301008"
                    sqlstr = sqlstr & " ,J301009"
                    sqlstr = sqlstr & " ,J301010"
                    sqlstr = sqlstr & " ,J301011"
                    sqlstr = sqlstr & " ,J301012"
                    sqlstr = sqlstr & " ,J301013"
                    sqlstr = sqlstr & " ,J301014"
                    sqlstr = sqlstr & " ,J301015"
                    ' Block 1 begins here. From this block to the end of the list, every column
                    ' receives 0 in the value list.
                    sqlstr = sqlstr & " ,J301101"
                    sqlstr = sqlstr & " ,J301102"
                    sqlstr = sqlstr & " ,J301103"
                    sqlstr = sqlstr & " ,J301104"
                    sqlstr = sqlstr & " ,J301105"
                    sqlstr = sqlstr & " ,J301106"
                    sqlstr = sqlstr & " ,J301107"
                    sqlstr = sqlstr & " ,J301108"
                    sqlstr = sqlstr & " ,J301109"
                    sqlstr = sqlstr & " ,J301110"
                    sqlstr = sqlstr & " ,J301111"
                    sqlstr = sqlstr & " ,J301112"
                    sqlstr = sqlstr & " ,J301113"
                    sqlstr = sqlstr & " ,J301114"
                    sqlstr = sqlstr & " ,J301115"
                    sqlstr = sqlstr & " ,J301201"
                    sqlstr = sqlstr & " ,J301202"
                    sqlstr = sqlstr & " ,J301203"
                    sqlstr = sqlstr & " ,J301204"
                    sqlstr = sqlstr & " ,J301205"
                    sqlstr = sqlstr & " ,J301206"
                    sqlstr = sqlstr & " ,J301207"
                    sqlstr = sqlstr & " ,J301208"
                    sqlstr = sqlstr & " ,J301209"
                    sqlstr = sqlstr & " ,J301210"
                    sqlstr = sqlstr & " ,J301211"
                    sqlstr = sqlstr & " ,J301212"
                    sqlstr = sqlstr & " ,J301213"
                    sqlstr = sqlstr & " ,J301214"
                    sqlstr = sqlstr & " ,J301215"
                    sqlstr = sqlstr & " ,J301301"
                    sqlstr = sqlstr & " ,J301302"
                    sqlstr = sqlstr & " ,J301303"
                    sqlstr = sqlstr & " ,J301304"
                    sqlstr = sqlstr & " ,J301305"
                    sqlstr = sqlstr & " ,J301306"
                    sqlstr = sqlstr & " ,J301307"
                    sqlstr = sqlstr & " ,J301308"
                    sqlstr = sqlstr & " ,J301309"
                    sqlstr = sqlstr & " ,J301310"
                    sqlstr = sqlstr & " ,J301311"
                    sqlstr = sqlstr & " ,J301312"
                    sqlstr = sqlstr & " ,J301313"
                    sqlstr = sqlstr & " ,J301314"
                    sqlstr = sqlstr & " ,J301315"
                    sqlstr = sqlstr & " ,J301401"
                    sqlstr = sqlstr & " ,J301402"
                    sqlstr = sqlstr & " ,J301403"
                    sqlstr = sqlstr & " ,J301404"
                    sqlstr = sqlstr & " ,J301405"
                    sqlstr = sqlstr & " ,J301406"
                    sqlstr = sqlstr & " ,J301407"
                    sqlstr = sqlstr & " ,J301408"
                    sqlstr = sqlstr & " ,J301409"
                    sqlstr = sqlstr & " ,J301410"
                    sqlstr = sqlstr & " ,J301411"
                    sqlstr = sqlstr & " ,J301412"
                    sqlstr = sqlstr & " ,J301413"
                    sqlstr = sqlstr & " ,J301414"
                    sqlstr = sqlstr & " ,J301415"
                    sqlstr = sqlstr & " ,J301501"
                    sqlstr = sqlstr & " ,J301502"
                    sqlstr = sqlstr & " ,J301503"
                    sqlstr = sqlstr & " ,J301504"
                    sqlstr = sqlstr & " ,J301505"
                    sqlstr = sqlstr & " ,J301506"
                    sqlstr = sqlstr & " ,J301507"
                    sqlstr = sqlstr & " ,J301508"
                    sqlstr = sqlstr & " ,J301509"
                    sqlstr = sqlstr & " ,J301510"
                    sqlstr = sqlstr & " ,J301511"
                    sqlstr = sqlstr & " ,J301512"
                    sqlstr = sqlstr & " ,J301513"
                    sqlstr = sqlstr & " ,J301514"
                    sqlstr = sqlstr & " ,J301515"
                    ' Block 7 follows block 5 directly: there are no J3016xx columns, and the
                    ' value list has no slots for them either.
                    sqlstr = sqlstr & " ,J301701"
                    sqlstr = sqlstr & " ,J301702"
                    sqlstr = sqlstr & " ,J301703"
                    sqlstr = sqlstr & " ,J301704"
                    sqlstr = sqlstr & " ,J301705"
                    sqlstr = sqlstr & " ,J301706"
                    sqlstr = sqlstr & " ,J301707"
                    sqlstr = sqlstr & " ,J301708"
                    sqlstr = sqlstr & " ,J301709"
                    sqlstr = sqlstr & " ,J301710"
                    sqlstr = sqlstr & " ,J301711"
                    sqlstr = sqlstr & " ,J301712"
                    sqlstr = sqlstr & " ,J301713"
                    sqlstr = sqlstr & " ,J301714"
                    sqlstr = sqlstr & " ,J301715"
                    sqlstr = sqlstr & " ,J301801"
                    sqlstr = sqlstr & " ,J301802"
                    sqlstr = sqlstr & " ,J301803"
                    sqlstr = sqlstr & " ,J301804"
                    sqlstr = sqlstr & " ,J301805"
                    sqlstr = sqlstr & " ,J301806"
                    sqlstr = sqlstr & " ,J301807"
                    sqlstr = sqlstr & " ,J301808"
                    sqlstr = sqlstr & " ,J301809"
                    sqlstr = sqlstr & " ,J301810"
                    sqlstr = sqlstr & " ,J301811"
                    sqlstr = sqlstr & " ,J301812"
                    sqlstr = sqlstr & " ,J301813"
                    sqlstr = sqlstr & " ,J301814"
                    sqlstr = sqlstr & " ,J301815"
                    sqlstr = sqlstr & " ,J301901"
                    sqlstr = sqlstr & " ,J301902"
                    ' Changing from & to + makes no difference here, because both operands are
                    ' always Strings.
                    sqlstr = sqlstr + " ,J301903"
                    sqlstr = sqlstr + " ,J301904"
                    sqlstr = sqlstr + " ,J301905"
                    sqlstr = sqlstr + " ,J301906"
                    sqlstr = sqlstr + " ,J301907"
                    sqlstr = sqlstr + " ,J301908"
                    sqlstr = sqlstr + " ,J301909"
                    sqlstr = sqlstr + " ,J301910"
                    sqlstr = sqlstr + " ,J301911"
                    sqlstr = sqlstr + " ,J301912"
                    sqlstr = sqlstr + " ,J301913"
                    sqlstr = sqlstr + " ,J301914"
                    sqlstr = sqlstr + " ,J301915"
                    ' Closes the column list. The value list that follows must supply exactly 138
                    ' entries in the same order.
                    sqlstr = sqlstr + ")"
                    sqlstr = sqlstr + " values("
                    ' NENDO is quoted again as a string literal, just as it was compared in the
                    ' select. TCD and HCD go in unquoted, as they did in the WHERE clause.
                    sqlstr += " " + "'" + Rs.Item("tb1_NENDO") + "'"
                    sqlstr = sqlstr + "," + Rs.Item("tb1_TCD").ToString()
                    sqlstr = sqlstr + "," + Rs.Item("tb1_HCD").ToString()

                    ' The first 15 values are null and land on block 0. For example, the 4th
                    ' column, J301001, takes the first null and the 18th column, J301015, takes
                    ' the 15th.
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    ' The remaining 120 values are 0 and fill blocks 1 to 5 and 7 to 9 in order (8
                    ' × 15 = 120). The first 0 goes to J301101 and the last to J301915. Any column
                    ' added or removed above needs a value added or removed here at the same
                    ' position.
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    ' This is the 61st zero and the first of block 5, since 4 × 15 = 60 zeros come
                    ' before it, so it fills J301501.
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    ' The 76th zero starts block 7 and fills J301701. The jump from block 5 to
                    ' block 7 matches the missing block 6 in the column list.
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ");"
                    ' Each row is inserted before the next Read. An exception here skips the
                    ' remaining rows and goes to the Catch, with the earlier rows already
                    ' inserted.
                    db.ExecuteSql(sqlstr, -1)
                End While
            End If
            ' Reached only when the delete, the select and every insert finished without an
            ' exception.
            ret = True
        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original as InnerException,
            ' so callers can tell which of the two parallel methods failed. The Return below is
            ' then skipped.
            Throw New Exception("J07033FS3 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure. The Nothing check covers a delete or select that
            ' threw before the reader was assigned.
            If Rs IsNot Nothing Then
                Rs.Dispose()
            End If
        End Try

        ' Only True can reach this line, because every failing path leaves through the Throw
        ' above.
        Return ret


    End Function

    ''' <summary>
    ''' Same steps as J07033FS3, with JISYFINP4 as the target and J401 as the column prefix. The
    ''' select text is identical, so for the same shared values and g選択 both tables receive the same
    ''' NENDO, TCD and HCD rows. It returns True or throws, never False.
    ''' </summary>
    Public Function J07033FS4(g選択 As Integer) As Boolean
        Dim Rs As OdbcDataReader = Nothing
        Dim ret As Boolean = False

        Dim SqlMainTxt1 As String
        Dim SqlMainTxt As String

        ' Empties the whole of JISYFINP4 with no filter, just as JISYFINP3 is emptied in the other
        ' method.
        SqlMainTxt1 = "delete from JISYFINP4;"

        SqlMainTxt = "select "
        SqlMainTxt = SqlMainTxt & " tb1.NENDO as tb1_NENDO"
        SqlMainTxt = SqlMainTxt & ",tb1.TCD as tb1_TCD"
        SqlMainTxt = SqlMainTxt & ",tb1.HCD as tb1_HCD"


        SqlMainTxt = SqlMainTxt & " from JISY08F31C as tb1"
        ' This is the same filter as in J07033FS3. A change to the selection rules has to be made
        ' in both methods for JISYFINP3 and JISYFINP4 to receive the same keys.
        SqlMainTxt = SqlMainTxt & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
            & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
            & " and   " & g選択.ToString() & " = 0)" _
            & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD) " & " = 1" & " " _
            & " and   " & g選択.ToString() & "= 1))" _
            & " and  tb1.HCD between 001" & " and 299 " & " and  tb1.DIV = 1"

        ' The delete runs before the select, so a select that throws still leaves JISYFINP4
        ' already emptied.
        Try
            db.ExecuteSql(SqlMainTxt1, -1)
            Rs = db.ExecuteSql2(SqlMainTxt, -1)


            ' An empty result inserts nothing, but the method still returns True with JISYFINP4
            ' left empty.
            If Rs.HasRows = True Then

                While Rs.Read = True
                    Dim sqlstr As String
                    ' The layout mirrors JISYFINP3 with J401 in place of J301: nine blocks (digits
                    ' 0 to 5 and 7 to 9) of 15 positions, 138 columns including the keys.
                    sqlstr = "insert into JISYFINP4("
                    sqlstr = sqlstr & "  NENDO"
                    sqlstr = sqlstr & " ,TCD"
                    sqlstr = sqlstr & " ,HCD"
                    sqlstr = sqlstr & " ,J401001"
                    sqlstr = sqlstr & " ,J401002"
                    sqlstr = sqlstr & " ,J401003"
                    sqlstr = sqlstr & " ,J401004"
                    sqlstr = sqlstr & " ,J401005"
                    sqlstr = sqlstr & " ,J401006"
                    sqlstr = sqlstr & " ,J401007"
                    sqlstr = sqlstr & " ,J401008"
                    sqlstr = sqlstr & " ,J401009"
                    sqlstr = sqlstr & " ,J401010"
                    sqlstr = sqlstr & " ,J401011"
                    sqlstr = sqlstr & " ,J401012"
                    sqlstr = sqlstr & " ,J401013"
                    sqlstr = sqlstr & " ,J401014"
                    sqlstr = sqlstr & " ,J401015"
                    sqlstr = sqlstr & " ,J401101"
                    sqlstr = sqlstr & " ,J401102"
                    sqlstr = sqlstr & " ,J401103"
                    sqlstr = sqlstr & " ,J401104"
                    sqlstr = sqlstr & " ,J401105"
                    sqlstr = sqlstr & " ,J401106"
                    sqlstr = sqlstr & " ,J401107"
                    sqlstr = sqlstr & " ,J401108"
                    sqlstr = sqlstr & " ,J401109"
                    sqlstr = sqlstr & " ,J401110"
                    sqlstr = sqlstr & " ,J401111"
                    sqlstr = sqlstr & " ,J401112"
                    sqlstr = sqlstr & " ,J401113"
                    sqlstr = sqlstr & " ,J401114"
                    sqlstr = sqlstr & " ,J401115"
                    sqlstr = sqlstr & " ,J401201"
                    sqlstr = sqlstr & " ,J401202"
                    sqlstr = sqlstr & " ,J401203"
                    sqlstr = sqlstr & " ,J401204"
                    sqlstr = sqlstr & " ,J401205"
                    sqlstr = sqlstr & " ,J401206"
                    sqlstr = sqlstr & " ,J401207"
                    sqlstr = sqlstr & " ,J401208"
                    sqlstr = sqlstr & " ,J401209"
                    sqlstr = sqlstr & " ,J401210"
                    sqlstr = sqlstr & " ,J401211"
                    sqlstr = sqlstr & " ,J401212"
                    sqlstr = sqlstr & " ,J401213"
                    sqlstr = sqlstr & " ,J401214"
                    sqlstr = sqlstr & " ,J401215"
                    sqlstr = sqlstr & " ,J401301"
                    sqlstr = sqlstr & " ,J401302"
                    sqlstr = sqlstr & " ,J401303"
                    sqlstr = sqlstr & " ,J401304"
                    sqlstr = sqlstr & " ,J401305"
                    sqlstr = sqlstr & " ,J401306"
                    sqlstr = sqlstr & " ,J401307"
                    sqlstr = sqlstr & " ,J401308"
                    sqlstr = sqlstr & " ,J401309"
                    sqlstr = sqlstr & " ,J401310"
                    sqlstr = sqlstr & " ,J401311"
                    sqlstr = sqlstr & " ,J401312"
                    sqlstr = sqlstr & " ,J401313"
                    sqlstr = sqlstr & " ,J401314"
                    sqlstr = sqlstr & " ,J401315"
                    sqlstr = sqlstr & " ,J401401"
                    sqlstr = sqlstr & " ,J401402"
                    sqlstr = sqlstr & " ,J401403"
                    sqlstr = sqlstr & " ,J401404"
                    sqlstr = sqlstr & " ,J401405"
                    sqlstr = sqlstr & " ,J401406"
                    sqlstr = sqlstr & " ,J401407"
                    sqlstr = sqlstr & " ,J401408"
                    sqlstr = sqlstr & " ,J401409"
                    sqlstr = sqlstr & " ,J401410"
                    sqlstr = sqlstr & " ,J401411"
                    sqlstr = sqlstr & " ,J401412"
                    sqlstr = sqlstr & " ,J401413"
                    sqlstr = sqlstr & " ,J401414"
                    sqlstr = sqlstr & " ,J401415"
                    sqlstr = sqlstr & " ,J401501"
                    sqlstr = sqlstr & " ,J401502"
                    sqlstr = sqlstr & " ,J401503"
                    sqlstr = sqlstr & " ,J401504"
                    sqlstr = sqlstr & " ,J401505"
                    sqlstr = sqlstr & " ,J401506"
                    sqlstr = sqlstr & " ,J401507"
                    sqlstr = sqlstr & " ,J401508"
                    sqlstr = sqlstr & " ,J401509"
                    sqlstr = sqlstr & " ,J401510"
                    sqlstr = sqlstr & " ,J401511"
                    sqlstr = sqlstr & " ,J401512"
                    sqlstr = sqlstr & " ,J401513"
                    sqlstr = sqlstr & " ,J401514"
                    sqlstr = sqlstr & " ,J401515"
                    sqlstr = sqlstr & " ,J401701"
                    sqlstr = sqlstr & " ,J401702"
                    sqlstr = sqlstr & " ,J401703"
                    sqlstr = sqlstr & " ,J401704"
                    sqlstr = sqlstr & " ,J401705"
                    sqlstr = sqlstr & " ,J401706"
                    sqlstr = sqlstr & " ,J401707"
                    sqlstr = sqlstr & " ,J401708"
                    sqlstr = sqlstr & " ,J401709"
                    sqlstr = sqlstr & " ,J401710"
                    sqlstr = sqlstr & " ,J401711"
                    sqlstr = sqlstr & " ,J401712"
                    sqlstr = sqlstr & " ,J401713"
                    sqlstr = sqlstr & " ,J401714"
                    sqlstr = sqlstr & " ,J401715"
                    sqlstr = sqlstr & " ,J401801"
                    sqlstr = sqlstr & " ,J401802"
                    sqlstr = sqlstr & " ,J401803"
                    sqlstr = sqlstr & " ,J401804"
                    sqlstr = sqlstr & " ,J401805"
                    sqlstr = sqlstr & " ,J401806"
                    sqlstr = sqlstr & " ,J401807"
                    sqlstr = sqlstr & " ,J401808"
                    sqlstr = sqlstr & " ,J401809"
                    sqlstr = sqlstr & " ,J401810"
                    sqlstr = sqlstr & " ,J401811"
                    sqlstr = sqlstr & " ,J401812"
                    sqlstr = sqlstr & " ,J401813"
                    sqlstr = sqlstr & " ,J401814"
                    sqlstr = sqlstr & " ,J401815"
                    sqlstr = sqlstr & " ,J401901"
                    sqlstr = sqlstr & " ,J401902"
                    sqlstr = sqlstr + " ,J401903"
                    sqlstr = sqlstr + " ,J401904"
                    sqlstr = sqlstr + " ,J401905"
                    sqlstr = sqlstr + " ,J401906"
                    sqlstr = sqlstr + " ,J401907"
                    sqlstr = sqlstr + " ,J401908"
                    sqlstr = sqlstr + " ,J401909"
                    sqlstr = sqlstr + " ,J401910"
                    sqlstr = sqlstr + " ,J401911"
                    sqlstr = sqlstr + " ,J401912"
                    sqlstr = sqlstr + " ,J401913"
                    sqlstr = sqlstr + " ,J401914"
                    sqlstr = sqlstr + " ,J401915"
                    sqlstr = sqlstr + ")"
                    sqlstr = sqlstr + " values("
                    ' NENDO is quoted here just as it was in the WHERE clause, while TCD and HCD
                    ' follow as bare numbers.
                    sqlstr += " " + "'" + Rs.Item("tb1_NENDO") + "'"
                    sqlstr = sqlstr + "," + Rs.Item("tb1_TCD").ToString()
                    sqlstr = sqlstr + "," + Rs.Item("tb1_HCD").ToString()

                    ' The 15 nulls fill J401001 to J401015, the 4th to 18th columns.
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    sqlstr = sqlstr + ",null"
                    ' The 120 zeros fill J401101 through J401915 in column order, so the count
                    ' here must keep matching the column list above.
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    ' As in the other method, this 61st zero is the first of block 5 and fills
                    ' J401501.
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    ' The 76th zero opens block 7 (J401701), following the gap left by the absent
                    ' block 6.
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ",0"
                    sqlstr = sqlstr + ");"
                    ' Passed once per reader row. An exception stops the loop with the earlier
                    ' rows already in JISYFINP4.
                    db.ExecuteSql(sqlstr, -1)
                End While
            End If
            ' Set only after every insert for the selection has completed.
            ret = True
        Catch ex As Exception
            ' The method name is prefixed so this failure can be told apart from one in J07033FS3.
            ' The original exception is kept as InnerException.
            Throw New Exception("J07033FS4 " & ex.Message, ex)

        Finally
            ' The reader is disposed whether the method returns or throws. The Nothing check
            ' covers a throw from the delete or the select.
            If Rs IsNot Nothing Then
                Rs.Dispose()
            End If
        End Try

        ' Only True can reach this line, since every failure leaves through the Throw.
        Return ret

    End Function
End Class
