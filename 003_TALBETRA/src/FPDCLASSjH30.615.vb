' Builds the records of form 05 in the class-level JISYFDW table from JISY08KF731, for a year
' range, a prefecture, an optional insurer and a KBN value. An outer ODBC query picks summary rows
' of data class 19 that pass checks against 保険者マスタ and 報告マスタ. For each of those rows, a second
' query joins the six rows of classes 20 to 25 that share its year, prefecture, insurer and KBN.
' The summary values and the six detail blocks become fixed-width text: signed 13-character
' numbers and codes padded to ten. Each record is stored in a new column of JISYFDW after OUTCNT
' is raised by one, and callers read both afterwards. The method returns True when it finishes and
' otherwise throws a wrapped exception.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    '
    '   ﾃｰﾌﾞﾙ名:JISY08KF731
    '   契約
    '
    Public Function DJOY070321F05(ByVal g開始年度 As String,
                                  ByVal g終了年度 As String,
                                  ByVal gKBN As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the summary rows. It stays open for the whole loop while the detail reader
        ' is opened and closed once per row, and it is disposed in Finally.
        Dim myReader As OdbcDataReader = Nothing
        ' Detail reader, replaced once per outer row. It is declared outside the Try so that
        ' Finally can dispose whichever instance is still open when the loop ends or throws.
        Dim myReader2 As OdbcDataReader = Nothing
        ' sql is built once before the loop. sql2 is rebuilt from empty for every outer row,
        ' because its filter uses that row's key values.
        Dim sql As String = ""
        Dim sql2 As String = ""

        '   個人一覧

        '       制度区分
        '       都道府県コード(KEY)
        '       保険者番号(KEY)
        '       証記号(KEY)
        '       証番号(KEY)

        sql = "Select "
        ' Key columns of the summary row. The loop reads tb1_NENDO, tb1_TCD and tb1_HCD by these
        ' aliases, both to build the detail query and to fill the header fields of the record.
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"

        ' J0001 is handled as text and later padded to ten by the LenB measure. Each of the other
        ' columns is formatted as a signed 13-character number.
        sql = sql & ", tb1.J0001 As tb1_J0001"
        ' Unlike the detail values, these summary values are compared with 0 and parsed as Decimal
        ' straight from the reader, with no NULL check, so they must hold numbers.
        sql = sql & ", tb1.J0011 As tb1_J0011"           '計数
        sql = sql & ", tb1.J0012 As tb1_J0012"           '月からの時間
        sql = sql & ", tb1.J0013 As tb1_J0013"
        sql = sql & ", tb1.J0014 As tb1_J0014"           '被除者数
        sql = sql & ", tb1.J0015 As tb1_J0015"           '計数
        ' This column is multiplied by 100000 before padding, so the output carries five implied
        ' decimal places. For example, 1.5 is written as 150000.
        sql = sql & ", tb1.J0017 As tb1_J0017"           '月当たり回数
        sql = sql & ", tb1.J0018 As tb1_J0018"
        sql = sql & ", tb1.J0019 As tb1_J0019"           '療養費(円)

        sql = sql & ", tb1.NENDO  As tb1_NENDO "
        sql = sql & ", tb1.TCD  As tb1_TCD "
        sql = sql & ", tb1.HCD  As tb1_HCD "
        ' KBN must be selected, because the detail query matches t1.KBN against this row's value.
        sql = sql & ", tb1.KBN  As tb1_KBN "

        ' All filters below apply to the single alias tb1, and the two master tables appear only
        ' in subqueries. Each row of the table therefore yields at most one result row, and there
        ' are no join duplicates.
        sql = sql & " from JISY08KF731 As tb1 "

        ' An empty insurer number widens the query to every insurer of the prefecture. Any other
        ' value restricts it to that one HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' BETWEEN makes both year bounds inclusive. Single quotes in the inputs are doubled so
            ' that they stay inside the string literal.
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " '  会計年度
            ' Val turns the prefecture text into a number, and ToString writes it without quotes
            ' or leading zeros. For example, "07" is sent as 7, and text with no leading digits is
            ' sent as 0.
            sql = sql & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString         ' 都道府県番号
        Else
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " '  会計年度
            ' Unlike the other branch, this line ends in a space. Both branches are still followed
            ' by text that starts with spaces, so the clauses never run together.
            sql = sql & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "         ' 都道府県番号
            ' The insurer number gets the same numeric conversion: "012" is sent as 12.
            sql = sql & "  and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " "            ' 保険者番号
        End If

        ' Only summary rows of data class 19 drive the loop. The detail rows fetched for each
        ' record come from classes 20 to 25.
        sql = sql & "  and " & "  tb1.DIV=19"        ' データー区分

        ' Keeps only rows whose TCD and HCD pair exists in 保険者マスタ. The same pair is looked up
        ' there again through Refer2 to fill header field 6.
        sql = sql & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "

        ' The scalar subquery must return 1 for the pair in 報告マスタ; when no row exists it yields
        ' NULL, and the comparison drops the row. Insurer codes 901 through 914 are excluded by
        ' fourteen separate text comparisons, so any further code to skip has to join this list.
        sql = sql & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                    " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        ' KBN is matched exactly as text, after quote doubling. This is the last filter, so sql is
        ' complete after this line.
        sql = sql & "  and " & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        ' Set before the Try, but every failure leaves through the rethrow in the Catch. A caller
        ' therefore sees either True or an exception.
        DJOY070321F05 = False

        ' Everything that reads the database or writes JISYFDW runs inside this block, so any
        ' error is wrapped and both readers are still disposed.
        Try
            ' Runs the summary query through dbj. If the query text is rejected, the error is
            ' wrapped by the Catch with the method name.
            myReader = dbj.ExecuteSql2(sql)

            ' With no matching rows, nothing is appended, OUTCNT and JISYFDW are left as they
            ' were, and the method still returns True.
            If myReader.HasRows = True Then
                ' One iteration per summary row, and each iteration appends exactly one record
                ' column to JISYFDW. The NENDO value is converted to Date just below, so a value
                ' that cannot convert ends the whole run through the Catch.
                Do While myReader.Read

                    ' 年度エラーチェック
                    Dim G_WK_NENDO As Date = myReader.Item("tb1_NENDO")

                    '   対象データの指定
                    sql2 = ""

                    ' Detail query that reads six aliases of the same table, one per data class
                    ' from 20 to 25. Each alias contributes nine columns, in the same order as the
                    ' summary query.
                    sql2 = sql2 & "SELECT "

                    ' The columns are read back by these aliases into strWork in blocks of nine:
                    ' t1 fills slots 0 to 8, t2 fills 9 to 17, and so on up to t6, which fills 45
                    ' to 53.
                    sql2 = sql2 & "t1.J0001 As t1_J0001"
                    sql2 = sql2 & ",t1.J0011 As t1_J0011"           '計数
                    sql2 = sql2 & ",t1.J0012 As t1_J0012"           '月からの時間
                    sql2 = sql2 & ",t1.J0013 As t1_J0013"
                    sql2 = sql2 & ",t1.J0014 As t1_J0014"           '被除者数
                    sql2 = sql2 & ",t1.J0015 As t1_J0015"           '計数
                    sql2 = sql2 & ",t1.J0017 As t1_J0017"           '月当たり回数
                    sql2 = sql2 & ",t1.J0018 As t1_J0018"
                    sql2 = sql2 & ",t1.J0019 As t1_J0019"           '療養費(円)

                    sql2 = sql2 & ",t2.J0001 As t2_J0001"
                    sql2 = sql2 & ",t2.J0011 As t2_J0011"           '計数
                    sql2 = sql2 & ",t2.J0012 As t2_J0012"           '月からの時間
                    sql2 = sql2 & ",t2.J0013 As t2_J0013"
                    sql2 = sql2 & ",t2.J0014 As t2_J0014"           '被除者数
                    sql2 = sql2 & ",t2.J0015 As t2_J0015"           '計数
                    sql2 = sql2 & ",t2.J0017 As t2_J0017"           '月当たり回数
                    sql2 = sql2 & ",t2.J0018 As t2_J0018"
                    sql2 = sql2 & ",t2.J0019 As t2_J0019"           '療養費(円)

                    sql2 = sql2 & ",t3.J0001 As t3_J0001"
                    sql2 = sql2 & ",t3.J0011 As t3_J0011"           '計数
                    sql2 = sql2 & ",t3.J0012 As t3_J0012"           '月からの時間
                    sql2 = sql2 & ",t3.J0013 As t3_J0013"
                    sql2 = sql2 & ",t3.J0014 As t3_J0014"           '被除者数
                    sql2 = sql2 & ",t3.J0015 As t3_J0015"           '計数
                    sql2 = sql2 & ",t3.J0017 As t3_J0017"           '月当たり回数
                    sql2 = sql2 & ",t3.J0018 As t3_J0018"
                    sql2 = sql2 & ",t3.J0019 As t3_J0019"           '療養費(円)

                    sql2 = sql2 & ",t4.J0001 As t4_J0001"
                    sql2 = sql2 & ",t4.J0011 As t4_J0011"           '計数
                    sql2 = sql2 & ",t4.J0012 As t4_J0012"           '月からの時間
                    sql2 = sql2 & ",t4.J0013 As t4_J0013"
                    sql2 = sql2 & ",t4.J0014 As t4_J0014"           '被除者数
                    sql2 = sql2 & ",t4.J0015 As t4_J0015"           '計数
                    sql2 = sql2 & ",t4.J0017 As t4_J0017"           '月当たり回数
                    sql2 = sql2 & ",t4.J0018 As t4_J0018"
                    sql2 = sql2 & ",t4.J0019 As t4_J0019"           '療養費(円)

                    sql2 = sql2 & ",t5.J0001 As t5_J0001"
                    sql2 = sql2 & ",t5.J0011 As t5_J0011"           '計数
                    sql2 = sql2 & ",t5.J0012 As t5_J0012"           '月からの時間
                    sql2 = sql2 & ",t5.J0013 As t5_J0013"
                    sql2 = sql2 & ",t5.J0014 As t5_J0014"           '被除者数
                    sql2 = sql2 & ",t5.J0015 As t5_J0015"           '計数
                    sql2 = sql2 & ",t5.J0017 As t5_J0017"           '月当たり回数
                    sql2 = sql2 & ",t5.J0018 As t5_J0018"
                    sql2 = sql2 & ",t5.J0019 As t5_J0019"           '療養費(円)

                    sql2 = sql2 & ",t6.J0001 As t6_J0001"
                    sql2 = sql2 & ",t6.J0011 As t6_J0011"           '計数
                    sql2 = sql2 & ",t6.J0012 As t6_J0012"           '月からの時間
                    sql2 = sql2 & ",t6.J0013 As t6_J0013"
                    sql2 = sql2 & ",t6.J0014 As t6_J0014"           '被除者数
                    sql2 = sql2 & ",t6.J0015 As t6_J0015"           '計数
                    sql2 = sql2 & ",t6.J0017 As t6_J0017"           '月当たり回数
                    sql2 = sql2 & ",t6.J0018 As t6_J0018"
                    sql2 = sql2 & ",t6.J0019 As t6_J0019"           '療養費(円)

                    ' The comma join, with its conditions in WHERE, acts as an inner join. A
                    ' result row exists only if all six classes have a row for the same key.
                    sql2 = sql2 & " FROM JISY08KF731 As t1,JISY08KF731 As t2,JISY08KF731 As t3,JISY08KF731 As t4,JISY08KF731 As t5,JISY08KF731 As t6"

                    ' Every alias is tied to t1 on NENDO, TCD, HCD and KBN, so the six rows share
                    ' one key. If one class held several rows for that key, the result would hold
                    ' one row per combination, and only the first is read below.
                    sql2 = sql2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN"
                    sql2 = sql2 & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN"
                    sql2 = sql2 & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN"
                    sql2 = sql2 & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN"
                    sql2 = sql2 & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN"

                    ' The year is written back from the Date read at the top of the loop, using
                    ' the pattern yyyy/MM/dd. In .NET, the slash in a custom format string is
                    ' replaced by the current culture's date separator.
                    sql2 = sql2 & " AND " & " t1.NENDO='" & G_WK_NENDO.ToString("yyyy/MM/dd") & "'"     '対象年度
                    ' TCD and HCD are inserted as read from the summary row, without quotes.
                    sql2 = sql2 & " AND " & "t1.TCD=" & myReader.Item("tb1_TCD")   '都道府県コード
                    sql2 = sql2 & " AND " & "t1.HCD=" & myReader.Item("tb1_HCD")               '保険者番号
                    ' KBN is quoted because it is compared as text. These four conditions select
                    ' the single key of the current summary row.
                    sql2 = sql2 & " AND " & "t1.KBN   = '" & myReader.Item("tb1_KBN") & "'"        '被保険者枝番

                    ' The database evaluates the additions: 01+19 is 20. So t1 to t6 take data
                    ' classes 20, 21, 22, 23, 24 and 25 in turn.
                    sql2 = sql2 & " AND t1.DIV=01+19"
                    sql2 = sql2 & " AND t2.DIV=02+19"
                    sql2 = sql2 & " AND t3.DIV=03+19"
                    sql2 = sql2 & " AND t4.DIV=04+19"
                    sql2 = sql2 & " AND t5.DIV=05+19"
                    sql2 = sql2 & " AND t6.DIV=06+19"

                    ' Closes the previous row's detail reader before opening a new one. At most
                    ' one detail reader is therefore open at a time, alongside the outer reader.
                    If myReader2 IsNot Nothing Then myReader2.Dispose()
                    ' A new reader is obtained for every summary row. The last one is disposed in
                    ' Finally.
                    myReader2 = dbj.ExecuteSql2(sql2)

                    ' Slots 0 to 53 hold the nine values for each of the six classes. The array is
                    ' new for every row, so no value carries over from the previous record.
                    Dim strWork(54) As String
                    ' Presets "0" in the numeric slots that are formatted with a sign below, so a
                    ' missing detail row or a NULL column comes out as zeros. For example, slot 1
                    ' becomes "0000000000000". The J0001 slots (0, 9, 18, 27, 36, 45) and the
                    ' J0017 slots (6, 15, 24, 33, 42, 51) are not in this list.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        strWork(k) = "0"
                    Next

                    ' Only the first joined row is read. When the join is empty, because any of
                    ' the six classes is missing, every slot keeps its preset.
                    If myReader2.HasRows = True AndAlso myReader2.Read() Then
                        ' Each slot is overwritten only when its column is not NULL, so a NULL
                        ' keeps the preset. A non-null value is converted to String by the
                        ' assignment.
                        If Not IsDBNull(myReader2.Item("t1_J0001")) Then strWork(0) = myReader2.Item("t1_J0001")
                        If Not IsDBNull(myReader2.Item("t1_J0011")) Then strWork(1) = myReader2.Item("t1_J0011")
                        If Not IsDBNull(myReader2.Item("t1_J0012")) Then strWork(2) = myReader2.Item("t1_J0012")
                        If Not IsDBNull(myReader2.Item("t1_J0013")) Then strWork(3) = myReader2.Item("t1_J0013")
                        If Not IsDBNull(myReader2.Item("t1_J0014")) Then strWork(4) = myReader2.Item("t1_J0014")
                        If Not IsDBNull(myReader2.Item("t1_J0015")) Then strWork(5) = myReader2.Item("t1_J0015")
                        If Not IsDBNull(myReader2.Item("t1_J0017")) Then strWork(6) = myReader2.Item("t1_J0017")
                        If Not IsDBNull(myReader2.Item("t1_J0018")) Then strWork(7) = myReader2.Item("t1_J0018")
                        If Not IsDBNull(myReader2.Item("t1_J0019")) Then strWork(8) = myReader2.Item("t1_J0019")

                        ' The t2 block fills slots 9 to 17, in the same column order as t1.
                        If Not IsDBNull(myReader2.Item("t2_J0001")) Then strWork(9) = myReader2.Item("t2_J0001")
                        If Not IsDBNull(myReader2.Item("t2_J0011")) Then strWork(10) = myReader2.Item("t2_J0011")
                        If Not IsDBNull(myReader2.Item("t2_J0012")) Then strWork(11) = myReader2.Item("t2_J0012")
                        If Not IsDBNull(myReader2.Item("t2_J0013")) Then strWork(12) = myReader2.Item("t2_J0013")
                        If Not IsDBNull(myReader2.Item("t2_J0014")) Then strWork(13) = myReader2.Item("t2_J0014")
                        If Not IsDBNull(myReader2.Item("t2_J0015")) Then strWork(14) = myReader2.Item("t2_J0015")
                        If Not IsDBNull(myReader2.Item("t2_J0017")) Then strWork(15) = myReader2.Item("t2_J0017")
                        If Not IsDBNull(myReader2.Item("t2_J0018")) Then strWork(16) = myReader2.Item("t2_J0018")
                        If Not IsDBNull(myReader2.Item("t2_J0019")) Then strWork(17) = myReader2.Item("t2_J0019")

                        ' The t3 block fills slots 18 to 26.
                        If Not IsDBNull(myReader2.Item("t3_J0001")) Then strWork(18) = myReader2.Item("t3_J0001")
                        If Not IsDBNull(myReader2.Item("t3_J0011")) Then strWork(19) = myReader2.Item("t3_J0011")
                        If Not IsDBNull(myReader2.Item("t3_J0012")) Then strWork(20) = myReader2.Item("t3_J0012")
                        If Not IsDBNull(myReader2.Item("t3_J0013")) Then strWork(21) = myReader2.Item("t3_J0013")
                        If Not IsDBNull(myReader2.Item("t3_J0014")) Then strWork(22) = myReader2.Item("t3_J0014")
                        If Not IsDBNull(myReader2.Item("t3_J0015")) Then strWork(23) = myReader2.Item("t3_J0015")
                        If Not IsDBNull(myReader2.Item("t3_J0017")) Then strWork(24) = myReader2.Item("t3_J0017")
                        If Not IsDBNull(myReader2.Item("t3_J0018")) Then strWork(25) = myReader2.Item("t3_J0018")
                        If Not IsDBNull(myReader2.Item("t3_J0019")) Then strWork(26) = myReader2.Item("t3_J0019")

                        ' The t4 block fills slots 27 to 35.
                        If Not IsDBNull(myReader2.Item("t4_J0001")) Then strWork(27) = myReader2.Item("t4_J0001")
                        If Not IsDBNull(myReader2.Item("t4_J0011")) Then strWork(28) = myReader2.Item("t4_J0011")
                        If Not IsDBNull(myReader2.Item("t4_J0012")) Then strWork(29) = myReader2.Item("t4_J0012")
                        If Not IsDBNull(myReader2.Item("t4_J0013")) Then strWork(30) = myReader2.Item("t4_J0013")
                        If Not IsDBNull(myReader2.Item("t4_J0014")) Then strWork(31) = myReader2.Item("t4_J0014")
                        If Not IsDBNull(myReader2.Item("t4_J0015")) Then strWork(32) = myReader2.Item("t4_J0015")
                        If Not IsDBNull(myReader2.Item("t4_J0017")) Then strWork(33) = myReader2.Item("t4_J0017")
                        If Not IsDBNull(myReader2.Item("t4_J0018")) Then strWork(34) = myReader2.Item("t4_J0018")
                        If Not IsDBNull(myReader2.Item("t4_J0019")) Then strWork(35) = myReader2.Item("t4_J0019")

                        ' The t5 block fills slots 36 to 44.
                        If Not IsDBNull(myReader2.Item("t5_J0001")) Then strWork(36) = myReader2.Item("t5_J0001")
                        If Not IsDBNull(myReader2.Item("t5_J0011")) Then strWork(37) = myReader2.Item("t5_J0011")
                        If Not IsDBNull(myReader2.Item("t5_J0012")) Then strWork(38) = myReader2.Item("t5_J0012")
                        If Not IsDBNull(myReader2.Item("t5_J0013")) Then strWork(39) = myReader2.Item("t5_J0013")
                        If Not IsDBNull(myReader2.Item("t5_J0014")) Then strWork(40) = myReader2.Item("t5_J0014")
                        If Not IsDBNull(myReader2.Item("t5_J0015")) Then strWork(41) = myReader2.Item("t5_J0015")
                        If Not IsDBNull(myReader2.Item("t5_J0017")) Then strWork(42) = myReader2.Item("t5_J0017")
                        If Not IsDBNull(myReader2.Item("t5_J0018")) Then strWork(43) = myReader2.Item("t5_J0018")
                        If Not IsDBNull(myReader2.Item("t5_J0019")) Then strWork(44) = myReader2.Item("t5_J0019")

                        ' The t6 block fills slots 45 to 53. This is the last slot read from the
                        ' detail row.
                        If Not IsDBNull(myReader2.Item("t6_J0001")) Then strWork(45) = myReader2.Item("t6_J0001")
                        If Not IsDBNull(myReader2.Item("t6_J0011")) Then strWork(46) = myReader2.Item("t6_J0011")
                        If Not IsDBNull(myReader2.Item("t6_J0012")) Then strWork(47) = myReader2.Item("t6_J0012")
                        If Not IsDBNull(myReader2.Item("t6_J0013")) Then strWork(48) = myReader2.Item("t6_J0013")
                        If Not IsDBNull(myReader2.Item("t6_J0014")) Then strWork(49) = myReader2.Item("t6_J0014")
                        If Not IsDBNull(myReader2.Item("t6_J0015")) Then strWork(50) = myReader2.Item("t6_J0015")
                        If Not IsDBNull(myReader2.Item("t6_J0017")) Then strWork(51) = myReader2.Item("t6_J0017")
                        If Not IsDBNull(myReader2.Item("t6_J0018")) Then strWork(52) = myReader2.Item("t6_J0018")
                        If Not IsDBNull(myReader2.Item("t6_J0019")) Then strWork(53) = myReader2.Item("t6_J0019")

                    End If


                    ' The slots are copied into named locals that the formatting below uses; the
                    ' values are the same. Each signed number is written as "0" (for zero or more)
                    ' or "-", followed by the absolute value padded to twelve digits, giving 13
                    ' characters. For example, 123 becomes "0000000000123" and -45 becomes
                    ' "-000000000045". The pattern has no decimal point, so any fraction is
                    ' rounded off. The J0017 values are multiplied by 100000 first, so 1.5 becomes
                    ' "0000000150000".
                    Dim strWork0 As String = strWork(0)
                    Dim strWork9 As String = strWork(9)
                    Dim strWork18 As String = strWork(18)

                    Dim strWork27 As String = strWork(27)
                    Dim strWork36 As String = strWork(36)
                    Dim strWork45 As String = strWork(45)

                    Dim strWork1 As String = strWork(1)
                    Dim strWork10 As String = strWork(10)
                    Dim strWork19 As String = strWork(19)

                    Dim strWork28 As String = strWork(28)
                    Dim strWork37 As String = strWork(37)
                    Dim strWork46 As String = strWork(46)

                    Dim strWork2 As String = strWork(2)
                    Dim strWork11 As String = strWork(11)
                    Dim strWork20 As String = strWork(20)

                    Dim strWork29 As String = strWork(29)
                    Dim strWork38 As String = strWork(38)
                    Dim strWork47 As String = strWork(47)

                    Dim strWork3 As String = strWork(3)
                    Dim strWork12 As String = strWork(12)
                    Dim strWork21 As String = strWork(21)

                    Dim strWork30 As String = strWork(30)
                    Dim strWork39 As String = strWork(39)
                    Dim strWork48 As String = strWork(48)

                    Dim strWork4 As String = strWork(4)
                    Dim strWork13 As String = strWork(13)
                    Dim strWork22 As String = strWork(22)

                    Dim strWork31 As String = strWork(31)
                    Dim strWork40 As String = strWork(40)
                    Dim strWork49 As String = strWork(49)

                    Dim strWork14 As String = strWork(14)
                    Dim strWork32 As String = strWork(32)
                    Dim strWork41 As String = strWork(41)
                    Dim strWork5 As String = strWork(5)
                    Dim strWork23 As String = strWork(23)
                    Dim strWork50 As String = strWork(50)

                    Dim strWork15 As String = strWork(15)
                    Dim strWork33 As String = strWork(33)
                    Dim strWork42 As String = strWork(42)
                    Dim strWork6 As String = strWork(6)
                    Dim strWork24 As String = strWork(24)
                    Dim strWork51 As String = strWork(51)

                    Dim strWork16 As String = strWork(16)
                    Dim strWork34 As String = strWork(34)
                    Dim strWork43 As String = strWork(43)
                    Dim strWork7 As String = strWork(7)
                    Dim strWork25 As String = strWork(25)
                    Dim strWork52 As String = strWork(52)

                    Dim strWork17 As String = strWork(17)
                    Dim strWork35 As String = strWork(35)
                    Dim strWork44 As String = strWork(44)
                    Dim strWork8 As String = strWork(8)
                    Dim strWork26 As String = strWork(26)
                    Dim strWork53 As String = strWork(53)

                    ' OUTCNT is class-level and counts records across calls. It is raised first,
                    ' so each record is written at the column of its new value.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may resize only the last dimension. The field range therefore
                    ' stays fixed at 0 to 200, while the record dimension grows by one per row,
                    ' copying the array each time. The record is then filled as follows. Fields 0
                    ' to 6 are the header: a two-digit year, the prefecture via Val as two digits
                    ' (7 becomes "07"), the insurer as three digits (12 becomes "012"), the
                    ' constant "05", today's date as yyMMdd, the DIV from 保険者マスタ via Refer2 and
                    ' Val as one digit, and 84 spaces. Fields 47 to 53 take the codes of the
                    ' summary row and t1 to t6, and fields 77 to 132 take their numeric values in
                    ' blocks of eight.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '項番 1.会計年度(2)
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader.Item("tb1_NENDO")).ToString("yy")
                    '項番 2.被保険者都道府県番号(2)
                    JISYFDW(1, OUTCNT) = Val(myReader.Item("tb1_TCD")).ToString("00")
                    '項番 3.報告書枝番(3)
                    JISYFDW(2, OUTCNT) = Val(myReader.Item("tb1_HCD")).ToString("000")
                    '項番 4.様式番号(2)
                    JISYFDW(3, OUTCNT) = "05"
                    '項番 5.ファイル作成（更新）日(6)
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '項番 6.運営主体区分(1)
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader.Item("tb1_HCD") & " and TCD=" & myReader.Item("tb1_TCD"))).ToString("0")

                    '項番 7.空白(84)
                    JISYFDW(6, OUTCNT) = Space(84)

                    '個人一覧単票

                    '項番 48.(1)事業所コード(10)
                    JISYFDW(47, OUTCNT) = If(LenB(myReader.Item("tb1_J0001")) < 10, myReader.Item("tb1_J0001") & Space(10 - LenB(myReader.Item("tb1_J0001"))), myReader.Item("tb1_J0001"))
                    '項番 49.(2)計数(12)
                    JISYFDW(77, OUTCNT) = If(myReader.Item("tb1_J0011") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0011")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0011")))).ToString("000000000000"))
                    '項番 50.(3)月からの時間(12)
                    JISYFDW(78, OUTCNT) = If(myReader.Item("tb1_J0012") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0012")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0012")))).ToString("000000000000"))
                    '項番 51.(4)(12)
                    JISYFDW(79, OUTCNT) = If(myReader.Item("tb1_J0013") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0013")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0013")))).ToString("000000000000"))
                    '項番 52.(5)被保険者数(12)
                    JISYFDW(80, OUTCNT) = If(myReader.Item("tb1_J0014") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0014")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0014")))).ToString("000000000000"))
                    '項番 53.(7)計数(12)
                    JISYFDW(81, OUTCNT) = If(myReader.Item("tb1_J0015") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0015")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0015")))).ToString("000000000000"))
                    '項番 54.(8)月当たり平均回数(6)(12)
                    JISYFDW(82, OUTCNT) = If(myReader.Item("tb1_J0017") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0017") * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0017") * 100000))).ToString("000000000000"))
                    '項番 55.(9)(12)
                    JISYFDW(83, OUTCNT) = If(myReader.Item("tb1_J0018") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0018")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0018")))).ToString("000000000000"))
                    '項番 56.(10)療養費(12)
                    JISYFDW(84, OUTCNT) = If(myReader.Item("tb1_J0019") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0019")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader.Item("tb1_J0019")))).ToString("000000000000"))

                    '項番 57.(1)事業所コード(10)
                    JISYFDW(48, OUTCNT) = If(LenB(strWork0) < 10, strWork0 & Space(10 - LenB(strWork0)), strWork0)
                    '項番 58.(2)計数(12)
                    JISYFDW(85, OUTCNT) = If(strWork1 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork1))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork1))).ToString("000000000000"))
                    '項番 59.(3)月からの時間(12)
                    JISYFDW(86, OUTCNT) = If(strWork2 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork2))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork2))).ToString("000000000000"))
                    '項番 60.(4)(12)
                    JISYFDW(87, OUTCNT) = If(strWork3 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork3))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork3))).ToString("000000000000"))
                    '項番 61.(5)被保険者数(12)
                    JISYFDW(88, OUTCNT) = If(strWork4 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork4))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork4))).ToString("000000000000"))
                    '項番 62.(7)計数(12)
                    JISYFDW(89, OUTCNT) = If(strWork5 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork5))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork5))).ToString("000000000000"))
                    '項番 63.(8)月当たり平均回数(6)(12)
                    JISYFDW(90, OUTCNT) = If(strWork6 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork6 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork6 * 100000))).ToString("000000000000"))
                    '項番 64.(9)(12)
                    JISYFDW(91, OUTCNT) = If(strWork7 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork7))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork7))).ToString("000000000000"))
                    '項番 65.(10)療養費(12)
                    JISYFDW(92, OUTCNT) = If(strWork8 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork8))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork8))).ToString("000000000000"))

                    '項番 66.(1)事業所コード(10)
                    JISYFDW(49, OUTCNT) = If(LenB(strWork9) < 10, strWork9 & Space(10 - LenB(strWork9)), strWork9)
                    '項番 67.(2)計数(12)
                    JISYFDW(93, OUTCNT) = If(strWork10 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork10))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork10))).ToString("000000000000"))
                    '項番 68.(3)月からの時間(12)
                    JISYFDW(94, OUTCNT) = If(strWork11 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork11))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork11))).ToString("000000000000"))
                    '項番 69.(4)(12)
                    JISYFDW(95, OUTCNT) = If(strWork12 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork12))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork12))).ToString("000000000000"))
                    '項番 70.(5)被保険者数(12)
                    JISYFDW(96, OUTCNT) = If(strWork13 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork13))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork13))).ToString("000000000000"))
                    '項番 71.(7)計数(12)
                    JISYFDW(97, OUTCNT) = If(strWork14 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork14))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork14))).ToString("000000000000"))
                    '項番 72.(8)月当たり平均回数(6)(12)
                    JISYFDW(98, OUTCNT) = If(strWork15 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork15 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork15 * 100000))).ToString("000000000000"))
                    '項番 73.(9)(12)
                    JISYFDW(99, OUTCNT) = If(strWork16 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork16))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork16))).ToString("000000000000"))
                    '項番 74.(10)療養費(12)
                    JISYFDW(100, OUTCNT) = If(strWork17 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork17))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork17))).ToString("000000000000"))

                    '項番 75.(1)事業所コード(10)
                    JISYFDW(50, OUTCNT) = If(LenB(strWork18) < 10, strWork18 & Space(10 - LenB(strWork18)), strWork18)
                    '項番 76.(2)計数(12)
                    JISYFDW(101, OUTCNT) = If(strWork19 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork19))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork19))).ToString("000000000000"))
                    '項番 77.(3)月からの時間(12)
                    JISYFDW(102, OUTCNT) = If(strWork20 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork20))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork20))).ToString("000000000000"))
                    '項番 78.(4)(12)
                    JISYFDW(103, OUTCNT) = If(strWork21 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork21))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork21))).ToString("000000000000"))
                    '項番 79.(5)被保険者数(12)
                    JISYFDW(104, OUTCNT) = If(strWork22 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork22))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork22))).ToString("000000000000"))
                    '項番 80.(7)計数(12)
                    JISYFDW(105, OUTCNT) = If(strWork23 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork23))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork23))).ToString("000000000000"))
                    '項番 81.(8)月当たり平均回数(6)(12)
                    JISYFDW(106, OUTCNT) = If(strWork24 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork24 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork24 * 100000))).ToString("000000000000"))
                    '項番 82.(9)(12)
                    JISYFDW(107, OUTCNT) = If(strWork25 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork25))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork25))).ToString("000000000000"))
                    '項番 83.(10)療養費(12)
                    JISYFDW(108, OUTCNT) = If(strWork26 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork26))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork26))).ToString("000000000000"))

                    '項番 84.(1)事業所コード(10)
                    JISYFDW(51, OUTCNT) = If(LenB(strWork27) < 10, strWork27 & Space(10 - LenB(strWork27)), strWork27)
                    '項番 85.(2)計数(12)
                    JISYFDW(109, OUTCNT) = If(strWork28 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork28))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork28))).ToString("000000000000"))
                    '項番 86.(3)月からの時間(12)
                    JISYFDW(110, OUTCNT) = If(strWork29 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork29))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork29))).ToString("000000000000"))
                    '項番 87.(4)(12)
                    JISYFDW(111, OUTCNT) = If(strWork30 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork30))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork30))).ToString("000000000000"))
                    '項番 88.(5)被保険者数(12)
                    JISYFDW(112, OUTCNT) = If(strWork31 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork31))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork31))).ToString("000000000000"))
                    '項番 89.(7)計数(12)
                    JISYFDW(113, OUTCNT) = If(strWork32 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork32))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork32))).ToString("000000000000"))
                    '項番 90.(8)月当たり平均回数(6)(12)
                    JISYFDW(114, OUTCNT) = If(strWork33 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork33 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork33 * 100000))).ToString("000000000000"))
                    '項番 91.(9)(12)
                    JISYFDW(115, OUTCNT) = If(strWork34 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork34))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork34))).ToString("000000000000"))
                    '項番 92.(10)療養費(12)
                    JISYFDW(116, OUTCNT) = If(strWork35 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork35))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork35))).ToString("000000000000"))

                    '項番 93.(1)事業所コード(10)
                    JISYFDW(52, OUTCNT) = If(LenB(strWork36) < 10, strWork36 & Space(10 - LenB(strWork36)), strWork36)
                    '項番 94.(2)計数(12)
                    JISYFDW(117, OUTCNT) = If(strWork37 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork37))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork37))).ToString("000000000000"))
                    '項番 95.(3)月からの時間(12)
                    JISYFDW(118, OUTCNT) = If(strWork38 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork38))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork38))).ToString("000000000000"))
                    '項番 96.(4)(12)
                    JISYFDW(119, OUTCNT) = If(strWork39 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork39))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork39))).ToString("000000000000"))
                    '項番 97.(5)被保険者数(12)
                    JISYFDW(120, OUTCNT) = If(strWork40 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork40))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork40))).ToString("000000000000"))
                    '項番 98.(7)計数(12)
                    JISYFDW(121, OUTCNT) = If(strWork41 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork41))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork41))).ToString("000000000000"))
                    '項番 99.(8)月当たり平均回数(6)(12)
                    JISYFDW(122, OUTCNT) = If(strWork42 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork42 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork42 * 100000))).ToString("000000000000"))
                    '項番 100.(9)(12)
                    JISYFDW(123, OUTCNT) = If(strWork43 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork43))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork43))).ToString("000000000000"))
                    '項番 101.(10)療養費(12)
                    JISYFDW(124, OUTCNT) = If(strWork44 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork44))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork44))).ToString("000000000000"))

                    '項番 102.(1)事業所コード(10)
                    JISYFDW(53, OUTCNT) = If(LenB(strWork45) < 10, strWork45 & Space(10 - LenB(strWork45)), strWork45)
                    '項番 103.(2)計数(12)
                    JISYFDW(125, OUTCNT) = If(strWork46 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork46))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork46))).ToString("000000000000"))
                    '項番 104.(3)月からの時間(12)
                    JISYFDW(126, OUTCNT) = If(strWork47 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork47))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork47))).ToString("000000000000"))
                    '項番 105.(4)(12)
                    JISYFDW(127, OUTCNT) = If(strWork48 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork48))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork48))).ToString("000000000000"))
                    '項番 106.(5)被保険者数(12)
                    JISYFDW(128, OUTCNT) = If(strWork49 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork49))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork49))).ToString("000000000000"))
                    '項番 107.(7)計数(12)
                    JISYFDW(129, OUTCNT) = If(strWork50 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork50))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork50))).ToString("000000000000"))
                    '項番 108.(8)月当たり平均回数(6)(12)
                    JISYFDW(130, OUTCNT) = If(strWork51 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork51 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork51 * 100000))).ToString("000000000000"))
                    '項番 109.(9)(12)
                    JISYFDW(131, OUTCNT) = If(strWork52 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork52))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork52))).ToString("000000000000"))
                    '項番 110.(10)療養費(12)
                    JISYFDW(132, OUTCNT) = If(strWork53 >= 0, "0" & (Math.Abs(Decimal.Parse(strWork53))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(strWork53))).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' Any failure, including a failed conversion to Date or Decimal, is wrapped in a new
            ' Exception. Its message starts with the method name, and its InnerException is the
            ' original error. Records appended before the failing row remain in JISYFDW, and
            ' OUTCNT keeps any increment already made.
            Throw New Exception("DJOY070321F05 " & ex.Message, ex)
        Finally
            ' Runs on both the normal path and the exception path. The detail reader is closed
            ' before the outer one.
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            ' The outer reader is disposed last, after the loop has finished with its current row.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        ' The result is read from OUTCNT and JISYFDW, since the Boolean does not tell a run with
        ' records from one without.
        DJOY070321F05 = True 'この処理は常にTrue

    End Function

End Class
