' Turns the DIV 19 total rows of JISY08KF741 into fixed-width text fields held in the class array
' JISYFDW, one record per total row. An outer query picks those rows for the requested years,
' prefecture, KBN and insurer. For each of them, an inner query fetches the six category rows with
' the same key as one joined row. The category values pass through a 54-slot string buffer into
' the MyBUF variables. Every record part is then written either as space-padded text or as a
' signed 13-character number. The function shares OUTCNT and JISYFDW with the rest of the class
' and reaches the database through dbj and Refer2, so records pile up across calls unless the
' caller resets OUTCNT and JISYFDW first.
Imports System.Data.Odbc
Imports System.Math
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes one fixed-width record into JISYFDW for each row of JISY08KF741 with DIV 19 that
    ''' matches the fiscal-year range, prefecture, KBN and, when given, the insurer. Each record
    ''' carries that row's own totals plus the six category rows (DIV 20 to 25) that share its
    ''' NENDO, TCD, HCD and KBN. Returns True when the loop finishes; any failure is rethrown, so
    ''' False is never returned.
    ''' </summary>
    Public Function DJOY070411F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Holds the result. It is assigned False before the Try and True after it, and nothing in
        ' between reads or changes it.
        Dim rc As Boolean
        ' Reader over the DIV 19 total rows. It stays open for the whole loop while the inner
        ' query for each of its rows is run and read, and it is only disposed in the Finally.
        Dim MyTbl As OdbcDataReader = Nothing
        ' Reader for the joined category row of the current total row. Only one is held at a time:
        ' the previous one is disposed just before the next query replaces it, and the last one is
        ' disposed in the Finally.
        Dim MyTbl2 As OdbcDataReader = Nothing

        ' Text of the outer query. Its WHERE part is built once from the parameters, before any
        ' database call is made.
        Dim SQLtxt As String = ""
        ' Text of the inner query. It is cleared and rebuilt for each outer row, because its key
        ' values come from that row.
        Dim SQL_txt2 As String = ""

        ' The loop reads MyTbl by alias names such as tb1_J0011, so every column used later must
        ' appear in this list under that alias.
        SQLtxt = "Select "
        ' SELECTコマンドの作成（FROM、WHEREの中で使用する項目をすべてSELECTする）
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        ' TCD and HCD are later put into the inner query without quotes, and are formatted through
        ' Val as "00" and "000". From here on they are handled as numbers.
        SQLtxt = SQLtxt & ", tb1.TCD As tb1_TCD"
        SQLtxt = SQLtxt & ", tb1.HCD As tb1_HCD"
        ' J0001 is the only column handled as text. It goes to field 47 padded to width 10, while
        ' the eight columns after it become signed numeric fields.
        SQLtxt = SQLtxt & ", tb1.J0001 As tb1_J0001"
        ' J0016 is not selected. The eight numeric columns J0011 to J0015 and J0017 to J0019 map
        ' in order to fields 77 to 84, so adding a column here also needs a field for it below.
        SQLtxt = SQLtxt & ", tb1.J0011 As tb1_J0011"
        SQLtxt = SQLtxt & ", tb1.J0012 As tb1_J0012"
        SQLtxt = SQLtxt & ", tb1.J0013 As tb1_J0013"
        SQLtxt = SQLtxt & ", tb1.J0014 As tb1_J0014"
        SQLtxt = SQLtxt & ", tb1.J0015 As tb1_J0015"
        ' J0017 is the one column multiplied by 100000 before formatting, both for the total and
        ' for every category. All the others are formatted as they come.
        SQLtxt = SQLtxt & ", tb1.J0017 As tb1_J0017"
        SQLtxt = SQLtxt & ", tb1.J0018 As tb1_J0018"
        SQLtxt = SQLtxt & ", tb1.J0019 As tb1_J0019"
        ' NENDO, TCD and HCD appear a second time under the same aliases as above. Both copies
        ' come from the same column, so a lookup by either alias gives the same value.
        SQLtxt = SQLtxt & ", tb1.NENDO  As tb1_NENDO "
        SQLtxt = SQLtxt & ", tb1.TCD  As tb1_TCD "
        SQLtxt = SQLtxt & ", tb1.HCD  As tb1_HCD "
        ' KBN is selected so that the inner query can be limited to rows with the same KBN as this
        ' total row. It is not written into the record itself.
        SQLtxt = SQLtxt & ", tb1.KBN  As tb1_KBN "

        ' FROMコマンドの作成（検索に必要なテーブルを記述）
        SQLtxt = SQLtxt & " from JISY08KF741 As tb1 "      '統計情報テーブルの支出の状況

        ' An empty insurer number selects every insurer of the prefecture; otherwise only that
        ' one. Text parameters have single quotes doubled. The numeric ones go through Val, so
        ' only the leading number is used: Val("13") is 13, and a non-numeric value gives 0. Both
        ' branches apply the same further filters. The insurer must exist in 保険者マスタ for the same
        ' prefecture. Its 報告マスタ row must have J_FPD = 1; a missing row gives NULL, which excludes
        ' it. HCD 901 to 914 are excluded. Keep the two branches in step when changing either.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' WHEREコマンドの作成
            SQLtxt = SQLtxt & " where " &
                     " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                     "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                     " and   tb1.DIV=19" &
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                      " and   " &
                      "(select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                      " and   HCD=tb1.HCD)=1" &
                        " and  " &
                      "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                        "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' WHEREコマンドの作成
            SQLtxt = SQLtxt & " where " &
                     " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                     "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                     "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                     "  and   tb1.DIV=19" &
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                      " and   " &
                      "(select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                      " and   HCD=tb1.HCD)=1" &
                        " and  " &
                      "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                        "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Set before the Try so that the variable has a defined value, even though the exception
        ' path never reaches the Return.
        rc = False

        ' Records are appended to JISYFDW one at a time inside this Try. If a later row fails, the
        ' records already added and the raised OUTCNT stay in place; nothing is undone before the
        ' exception leaves the function.
        Try
            ' レコードセットの取得
            MyTbl = dbj.ExecuteSql2(SQLtxt)
            ' When no rows match, no records are added and the function still returns True.
            If MyTbl.HasRows Then
                ' Read returns False after the last row. No ORDER BY is given, so records are
                ' appended in whatever order the database returns the total rows.
                Do Until MyTbl.Read = False

                    ' NENDO is read as a Date and written back as text for the second query. The
                    ' "/" in "yyyy/MM/dd" is the current culture's date separator, so the literal
                    ' has slashes only where that separator is "/".
                    Dim MyDate1 As Date
                    ' The column value is converted to Date here. A NULL NENDO fails this
                    ' conversion and ends the whole run through the Catch.
                    MyDate1 = MyTbl("tb1_NENDO")

                    ' SELECTコマンドの作成（FROM、WHEREの中で使用する項目をすべてSELECTする）
                    SQL_txt2 = ""
                    ' The nine columns of each category row t1 to t6 are read into MyWork in this
                    ' order. Column f of category k lands at (k - 1) * 9 + f, counting J0001 as 0
                    ' and J0011 to J0019 as 1 to 8; t3_J0013 lands at 2 * 9 + 3 = 21.
                    SQL_txt2 = SQL_txt2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six aliases are inner-joined on NENDO, TCD, HCD and KBN. If any one of
                    ' the six category rows is absent, the query returns no row at all.
                    SQL_txt2 = SQL_txt2 & " FROM JISY08KF741 As t1,JISY08KF741 As t2,JISY08KF741 As t3,JISY08KF741 As t4,JISY08KF741 As t5,JISY08KF741 As t6"
                    ' WHEREコマンドの作成
                    SQL_txt2 = SQL_txt2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN" &
                                          " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN" &
                                          " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN" &
                                          " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN" &
                                          " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN" &
                                          " AND  t1.NENDO='" & MyDate1.ToString("yyyy/MM/dd") & "'" &
                                          " AND t1.TCD=" & MyTbl("tb1_TCD") & " AND t1.HCD=" & MyTbl("tb1_HCD") &
                                           " AND t1.KBN   = '" & MyTbl("tb1_KBN") & "'"
                    ' 01+19 to 06+19 are DIV 20 to 25, the six categories after the total row's
                    ' DIV 19. t1 must stay category 1, because the MyWork indices follow the alias
                    ' order.
                    SQL_txt2 = SQL_txt2 &
                                   " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"


                    ' レコードセットの取得
                    If MyTbl2 IsNot Nothing Then MyTbl2.Dispose()
                    ' One inner query runs per total row, so 40 matching total rows mean 41
                    ' queries in all. Its key values are taken from MyTbl as text: TCD and HCD
                    ' unquoted, KBN in quotes, and NENDO as the formatted date.
                    MyTbl2 = dbj.ExecuteSql2(SQL_txt2)

                    ' Bounds 0 to 54 give 55 slots, of which 0 to 53 are used. A new array is made
                    ' for each row, so no values carry over from the previous record. A NULL
                    ' amount leaves its slot at "0".
                    Dim MyWork(54) As String
                    ' Slots 0, 9, 18, 27, 36 and 45 hold the J0001 text of categories 1 to 6 and
                    ' are not set here. They stay Nothing when no joined row is found or when that
                    ' column is NULL, and in that state they reach LenB below. Slot 54 is never
                    ' set.
                    For k0 As Integer = 0 To 53
                        ' For k0 = 9 the remainder is 0, so the slot is skipped. For k0 = 10 the
                        ' remainder is 1, so the slot gets "0".
                        If k0 Mod 9 <> 0 Then MyWork(k0) = "0"
                    Next

                    ' Only the first joined row is read. When no row comes back, the record is
                    ' still written, with zero numeric fields for all six categories. If a key had
                    ' two rows for one DIV, the join would return several rows and only the first
                    ' combination would be used.
                    If MyTbl2.HasRows = True AndAlso MyTbl2.Read() Then
                        ' Category 1's J0001 is kept as text and only padded later. It is never
                        ' passed to Decimal.Parse.
                        If IsDBNull(MyTbl2("t1_J0001")) = False Then
                            MyWork(0) = MyTbl2("t1_J0001")
                        End If
                        ' Each non-NULL amount is stored as a String through implicit conversion
                        ' and parsed back with Decimal.Parse further down. Its text form must
                        ' therefore stay readable as a number in the current culture.
                        If IsDBNull(MyTbl2("t1_J0011")) = False Then
                            MyWork(1) = MyTbl2("t1_J0011")
                        End If
                        ' Slot 2 takes J0012 of category 1, which later becomes MyBUF21 and then
                        ' field 86.
                        If IsDBNull(MyTbl2("t1_J0012")) = False Then
                            MyWork(2) = MyTbl2("t1_J0012")
                        End If
                        If IsDBNull(MyTbl2("t1_J0013")) = False Then
                            MyWork(3) = MyTbl2("t1_J0013")
                        End If
                        If IsDBNull(MyTbl2("t1_J0014")) = False Then
                            MyWork(4) = MyTbl2("t1_J0014")
                        End If
                        If IsDBNull(MyTbl2("t1_J0015")) = False Then
                            MyWork(5) = MyTbl2("t1_J0015")
                        End If
                        ' Slot 6 takes J0017 of category 1. The string is multiplied by 100000
                        ' later, which turns it back into a number, and the product is converted
                        ' to text again for Decimal.Parse.
                        If IsDBNull(MyTbl2("t1_J0017")) = False Then
                            MyWork(6) = MyTbl2("t1_J0017")
                        End If
                        If IsDBNull(MyTbl2("t1_J0018")) = False Then
                            MyWork(7) = MyTbl2("t1_J0018")
                        End If
                        ' Slot 8 closes category 1's group of nine. Its value becomes MyBUF81 and
                        ' then field 92.
                        If IsDBNull(MyTbl2("t1_J0019")) = False Then
                            MyWork(8) = MyTbl2("t1_J0019")
                        End If
                        ' Category 2 starts at slot 9, so its eight numeric columns land in slots
                        ' 10 to 17.
                        If IsDBNull(MyTbl2("t2_J0001")) = False Then
                            MyWork(9) = MyTbl2("t2_J0001")
                        End If
                        If IsDBNull(MyTbl2("t2_J0011")) = False Then
                            MyWork(10) = MyTbl2("t2_J0011")
                        End If
                        If IsDBNull(MyTbl2("t2_J0012")) = False Then
                            MyWork(11) = MyTbl2("t2_J0012")
                        End If
                        If IsDBNull(MyTbl2("t2_J0013")) = False Then
                            MyWork(12) = MyTbl2("t2_J0013")
                        End If
                        If IsDBNull(MyTbl2("t2_J0014")) = False Then
                            MyWork(13) = MyTbl2("t2_J0014")
                        End If
                        If IsDBNull(MyTbl2("t2_J0015")) = False Then
                            MyWork(14) = MyTbl2("t2_J0015")
                        End If
                        If IsDBNull(MyTbl2("t2_J0017")) = False Then
                            MyWork(15) = MyTbl2("t2_J0017")
                        End If
                        If IsDBNull(MyTbl2("t2_J0018")) = False Then
                            MyWork(16) = MyTbl2("t2_J0018")
                        End If
                        If IsDBNull(MyTbl2("t2_J0019")) = False Then
                            MyWork(17) = MyTbl2("t2_J0019")
                        End If
                        ' Category 3 occupies slots 18 to 26.
                        If IsDBNull(MyTbl2("t3_J0001")) = False Then
                            MyWork(18) = MyTbl2("t3_J0001")
                        End If
                        If IsDBNull(MyTbl2("t3_J0011")) = False Then
                            MyWork(19) = MyTbl2("t3_J0011")
                        End If
                        If IsDBNull(MyTbl2("t3_J0012")) = False Then
                            MyWork(20) = MyTbl2("t3_J0012")
                        End If
                        If IsDBNull(MyTbl2("t3_J0013")) = False Then
                            MyWork(21) = MyTbl2("t3_J0013")
                        End If
                        If IsDBNull(MyTbl2("t3_J0014")) = False Then
                            MyWork(22) = MyTbl2("t3_J0014")
                        End If
                        If IsDBNull(MyTbl2("t3_J0015")) = False Then
                            MyWork(23) = MyTbl2("t3_J0015")
                        End If
                        If IsDBNull(MyTbl2("t3_J0017")) = False Then
                            MyWork(24) = MyTbl2("t3_J0017")
                        End If
                        If IsDBNull(MyTbl2("t3_J0018")) = False Then
                            MyWork(25) = MyTbl2("t3_J0018")
                        End If
                        If IsDBNull(MyTbl2("t3_J0019")) = False Then
                            MyWork(26) = MyTbl2("t3_J0019")
                        End If
                        ' Category 4 occupies slots 27 to 35.
                        If IsDBNull(MyTbl2("t4_J0001")) = False Then
                            MyWork(27) = MyTbl2("t4_J0001")
                        End If
                        If IsDBNull(MyTbl2("t4_J0011")) = False Then
                            MyWork(28) = MyTbl2("t4_J0011")
                        End If
                        If IsDBNull(MyTbl2("t4_J0012")) = False Then
                            MyWork(29) = MyTbl2("t4_J0012")
                        End If
                        If IsDBNull(MyTbl2("t4_J0013")) = False Then
                            MyWork(30) = MyTbl2("t4_J0013")
                        End If
                        If IsDBNull(MyTbl2("t4_J0014")) = False Then
                            MyWork(31) = MyTbl2("t4_J0014")
                        End If
                        If IsDBNull(MyTbl2("t4_J0015")) = False Then
                            MyWork(32) = MyTbl2("t4_J0015")
                        End If
                        If IsDBNull(MyTbl2("t4_J0017")) = False Then
                            MyWork(33) = MyTbl2("t4_J0017")
                        End If
                        If IsDBNull(MyTbl2("t4_J0018")) = False Then
                            MyWork(34) = MyTbl2("t4_J0018")
                        End If
                        If IsDBNull(MyTbl2("t4_J0019")) = False Then
                            MyWork(35) = MyTbl2("t4_J0019")
                        End If
                        ' Category 5 occupies slots 36 to 44.
                        If IsDBNull(MyTbl2("t5_J0001")) = False Then
                            MyWork(36) = MyTbl2("t5_J0001")
                        End If
                        If IsDBNull(MyTbl2("t5_J0011")) = False Then
                            MyWork(37) = MyTbl2("t5_J0011")
                        End If
                        If IsDBNull(MyTbl2("t5_J0012")) = False Then
                            MyWork(38) = MyTbl2("t5_J0012")
                        End If
                        If IsDBNull(MyTbl2("t5_J0013")) = False Then
                            MyWork(39) = MyTbl2("t5_J0013")
                        End If
                        If IsDBNull(MyTbl2("t5_J0014")) = False Then
                            MyWork(40) = MyTbl2("t5_J0014")
                        End If
                        If IsDBNull(MyTbl2("t5_J0015")) = False Then
                            MyWork(41) = MyTbl2("t5_J0015")
                        End If
                        If IsDBNull(MyTbl2("t5_J0017")) = False Then
                            MyWork(42) = MyTbl2("t5_J0017")
                        End If
                        If IsDBNull(MyTbl2("t5_J0018")) = False Then
                            MyWork(43) = MyTbl2("t5_J0018")
                        End If
                        If IsDBNull(MyTbl2("t5_J0019")) = False Then
                            MyWork(44) = MyTbl2("t5_J0019")
                        End If
                        ' Category 6 occupies slots 45 to 53, the last slots prepared by the loop
                        ' above.
                        If IsDBNull(MyTbl2("t6_J0001")) = False Then
                            MyWork(45) = MyTbl2("t6_J0001")
                        End If
                        If IsDBNull(MyTbl2("t6_J0011")) = False Then
                            MyWork(46) = MyTbl2("t6_J0011")
                        End If
                        If IsDBNull(MyTbl2("t6_J0012")) = False Then
                            MyWork(47) = MyTbl2("t6_J0012")
                        End If
                        If IsDBNull(MyTbl2("t6_J0013")) = False Then
                            MyWork(48) = MyTbl2("t6_J0013")
                        End If
                        If IsDBNull(MyTbl2("t6_J0014")) = False Then
                            MyWork(49) = MyTbl2("t6_J0014")
                        End If
                        If IsDBNull(MyTbl2("t6_J0015")) = False Then
                            MyWork(50) = MyTbl2("t6_J0015")
                        End If
                        If IsDBNull(MyTbl2("t6_J0017")) = False Then
                            MyWork(51) = MyTbl2("t6_J0017")
                        End If
                        If IsDBNull(MyTbl2("t6_J0018")) = False Then
                            MyWork(52) = MyTbl2("t6_J0018")
                        End If
                        If IsDBNull(MyTbl2("t6_J0019")) = False Then
                            ' Slot 53 is the last one read. The If has no Else, so a missing row
                            ' leaves the defaults set by the loop above.
                            MyWork(53) = MyTbl2("t6_J0019")
                        End If
                    End If

                    ' MyBUF1 to MyBUF6 take J0001 of categories 1 to 6.
                    Dim MyBUF1 = MyWork(0)
                    ' MyBUF2 is category 2's J0001 at 1 * 9 = 9. The remaining J0001 values follow
                    ' in steps of nine, up to 45 for category 6.
                    Dim MyBUF2 = MyWork(9)
                    Dim MyBUF3 = MyWork(18)
                    Dim MyBUF4 = MyWork(27)
                    Dim MyBUF5 = MyWork(36)
                    Dim MyBUF6 = MyWork(45)

                    ' MyBUFfk takes field f of category k from MyWork((k - 1) * 9 + f). The fields
                    ' run 1 = J0011 to 5 = J0015, then 6 = J0017, 7 = J0018, 8 = J0019. For
                    ' example, MyBUF53 is MyWork(23), t3_J0015.
                    Dim MyBUF11 = MyWork(1)
                    ' MyBUF12 is J0011 of category 2, at (2 - 1) * 9 + 1 = 10.
                    Dim MyBUF12 = MyWork(10)
                    Dim MyBUF13 = MyWork(19)
                    Dim MyBUF14 = MyWork(28)
                    Dim MyBUF15 = MyWork(37)
                    Dim MyBUF16 = MyWork(46)
                    Dim MyBUF21 = MyWork(2)
                    Dim MyBUF22 = MyWork(11)
                    Dim MyBUF23 = MyWork(20)
                    Dim MyBUF24 = MyWork(29)
                    Dim MyBUF25 = MyWork(38)
                    Dim MyBUF26 = MyWork(47)
                    ' MyBUF31 to MyBUF36 are J0013 of each category, at offset 3 in each group of
                    ' nine: 3, 12, 21, 30, 39 and 48.
                    Dim MyBUF31 = MyWork(3)
                    Dim MyBUF32 = MyWork(12)
                    Dim MyBUF33 = MyWork(21)
                    Dim MyBUF34 = MyWork(30)
                    Dim MyBUF35 = MyWork(39)
                    Dim MyBUF36 = MyWork(48)
                    Dim MyBUF41 = MyWork(4)
                    Dim MyBUF42 = MyWork(13)
                    Dim MyBUF43 = MyWork(22)
                    Dim MyBUF44 = MyWork(31)
                    Dim MyBUF45 = MyWork(40)
                    Dim MyBUF46 = MyWork(49)
                    Dim MyBUF51 = MyWork(5)
                    Dim MyBUF52 = MyWork(14)
                    Dim MyBUF53 = MyWork(23)
                    Dim MyBUF54 = MyWork(32)
                    Dim MyBUF55 = MyWork(41)
                    Dim MyBUF56 = MyWork(50)
                    ' Field 6 is J0017, the scaled column. MyBUF61 to MyBUF66 are the values later
                    ' multiplied by 100000.
                    Dim MyBUF61 = MyWork(6)
                    Dim MyBUF62 = MyWork(15)
                    Dim MyBUF63 = MyWork(24)
                    Dim MyBUF64 = MyWork(33)
                    Dim MyBUF65 = MyWork(42)
                    Dim MyBUF66 = MyWork(51)
                    Dim MyBUF71 = MyWork(7)
                    Dim MyBUF72 = MyWork(16)
                    Dim MyBUF73 = MyWork(25)
                    Dim MyBUF74 = MyWork(34)
                    Dim MyBUF75 = MyWork(43)
                    Dim MyBUF76 = MyWork(52)
                    ' Field 8 sits at the last offset of each group of nine, so MyBUF86 is
                    ' MyWork(5 * 9 + 8) = MyWork(53).
                    Dim MyBUF81 = MyWork(8)
                    Dim MyBUF82 = MyWork(17)
                    Dim MyBUF83 = MyWork(26)
                    Dim MyBUF84 = MyWork(35)
                    Dim MyBUF85 = MyWork(44)
                    Dim MyBUF86 = MyWork(53)


                    ' OUTCNT and JISYFDW belong to the class, so records are appended after any
                    ' already there. OUTCNT is raised before use, so each record's index equals
                    ' the new count.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only change the last dimension, so the field bound must
                    ' stay 200 on every call. Each record is one column of 201 fields.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Stores the last two digits of NENDO's year.
                    JISYFDW(0, OUTCNT) = Date.Parse(MyTbl("tb1_NENDO")).ToString("yy")                   ' データ作成年度
                    ' TCD 1 becomes "01".
                    JISYFDW(1, OUTCNT) = Val(MyTbl("tb1_TCD")).ToString("00")                       ' 都道府県番号
                    ' HCD 5 becomes "005"; a value wider than three digits is not cut.
                    JISYFDW(2, OUTCNT) = Val(MyTbl("tb1_HCD")).ToString("000")                       ' 保険者番号
                    ' Every record written by this function carries "05" here.
                    JISYFDW(3, OUTCNT) = "05"                   ' データ識別
                    ' This is the run day, not the data year, so reruns on different days produce
                    ' different records.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                   ' データ作成年月日
                    ' The insurer's DIV from 保険者マスタ is formatted with at least one digit. An empty
                    ' lookup result becomes "0" through Val, and a value of 10 or more gives two
                    ' digits.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MyTbl("tb1_HCD") & " and TCD=" & MyTbl("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces reserved. Fields 7 to 46 and 54 to 76 are not set here.
                    JISYFDW(6, OUTCNT) = Space(84)              '予備

                    ' Fields 47 to 53 hold J0001 of the total and of categories 1 to 6. The value
                    ' is padded with spaces to width 10 as measured by LenB. A value whose LenB is
                    ' 10 or more is stored as is, not truncated.
                    If LenB(MyTbl("tb1_J0001")) < 10 Then
                        ' A value whose LenB is 7 gets Space(3), making 10 by that measure.
                        JISYFDW(47, OUTCNT) = MyTbl("tb1_J0001") & Space(10 - LenB(MyTbl("tb1_J0001")))             ' 保険給付の状況
                    Else
                        ' A value whose LenB is 12 keeps all 12, so this field is two wider than
                        ' the 10 the other branch gives.
                        JISYFDW(47, OUTCNT) = (MyTbl("tb1_J0001"))                                                  ' 保険給付の状況
                    End If
                    '保険給付の状況 〔［69項］まるめた額の者を除く額〕
                    If MyTbl("tb1_J0011") >= 0 Then           '符合
                        ' Numeric fields are 13 characters: a sign character, "0" for zero and
                        ' positive or "-" for negative, then the absolute value in 12 digits. 1234
                        ' gives "0000000001234" and -1234 gives "-000000001234". A magnitude over
                        ' 12 digits is not truncated and lengthens the field. Any fraction is
                        ' rounded away by the format.
                        JISYFDW(77, OUTCNT) = "0" & Abs(Decimal.Parse(MyTbl("tb1_J0011"))).ToString("000000000000")
                    Else
                        ' Example: -1234.6 takes this branch because it is below zero. Abs gives
                        ' 1234.6, the format rounds it to 000000001235, and the field becomes
                        ' -000000001235.
                        JISYFDW(77, OUTCNT) = "-" & Abs(Decimal.Parse(MyTbl("tb1_J0011"))).ToString("000000000000")
                    End If
                    '保険給付の状況 〔①療養諸費費用額-［69項］まるめた額の者を除く額〕
                    If MyTbl("tb1_J0012") >= 0 Then           '符合
                        ' Zero takes the first branch, since the test is >= 0, and gives
                        ' 0000000000000.
                        JISYFDW(78, OUTCNT) = "0" & Abs(Decimal.Parse(MyTbl("tb1_J0012"))).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Abs(Decimal.Parse(MyTbl("tb1_J0012"))).ToString("000000000000")
                    End If
                    '保険給付の状況 〔レセプト1件 当たりの費用額［①/［69項］まるめた額の者を除く額］〕
                    If MyTbl("tb1_J0013") >= 0 Then           '符合
                        ' J0013 is not scaled, so 12345.67 is written as 0000000012346 and its
                        ' decimals are lost.
                        JISYFDW(79, OUTCNT) = "0" & Abs(Decimal.Parse(MyTbl("tb1_J0013"))).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Abs(Decimal.Parse(MyTbl("tb1_J0013"))).ToString("000000000000")
                    End If
                    '保険給付の状況 〔［816項］まるめた額の者を除く額〕
                    If MyTbl("tb1_J0014") >= 0 Then           '符合
                        ' Field 80 is 77 + 3, holding the fourth numeric column of the select
                        ' list.
                        JISYFDW(80, OUTCNT) = "0" & Abs(Decimal.Parse(MyTbl("tb1_J0014"))).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Abs(Decimal.Parse(MyTbl("tb1_J0014"))).ToString("000000000000")
                    End If
                    '保険給付の状況 〔被保険者等の［①療養諸費費用額-［1816項］まるめた額の者を除く額］〕
                    If MyTbl("tb1_J0015") >= 0 Then           '符合
                        JISYFDW(81, OUTCNT) = "0" & Abs(Decimal.Parse(MyTbl("tb1_J0015"))).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Abs(Decimal.Parse(MyTbl("tb1_J0015"))).ToString("000000000000")
                    End If
                    '保険給付の状況 〔一件当たりの費用額［②/［1816項］まるめた額の者を除く額］〕
                    If MyTbl("tb1_J0017") >= 0 Then           '符合
                        ' J0017 is scaled by 100000 before formatting, so five decimal places
                        ' survive as digits. 1.23456 gives "0000000123456"; further decimals are
                        ' rounded.
                        JISYFDW(82, OUTCNT) = "0" & Abs(Decimal.Parse(MyTbl("tb1_J0017") * 100000)).ToString("000000000000")
                    Else
                        ' Example: -0.5 is below zero and lands here. Times 100000 it is -50000,
                        ' so the field becomes -000000050000.
                        JISYFDW(82, OUTCNT) = "-" & Abs(Decimal.Parse(MyTbl("tb1_J0017") * 100000)).ToString("000000000000")
                    End If
                    '保険給付の状況 〔１日当たりの費用額［②/延診療日数］〕
                    If MyTbl("tb1_J0018") >= 0 Then           '符合
                        ' J0018 and J0019 are written unscaled, like J0011 to J0015.
                        JISYFDW(83, OUTCNT) = "0" & Abs(Decimal.Parse(MyTbl("tb1_J0018"))).ToString("000000000000")
                    Else
                        JISYFDW(83, OUTCNT) = "-" & Abs(Decimal.Parse(MyTbl("tb1_J0018"))).ToString("000000000000")
                    End If
                    '保険給付の状況 〔1人当たりの 費用額［②/被保険者数］〕
                    If MyTbl("tb1_J0019") >= 0 Then           '符合
                        ' Field 84 is the last field of the total row. The category fields start
                        ' right after it, at 85.
                        JISYFDW(84, OUTCNT) = "0" & Abs(Decimal.Parse(MyTbl("tb1_J0019"))).ToString("000000000000")
                    Else
                        JISYFDW(84, OUTCNT) = "-" & Abs(Decimal.Parse(MyTbl("tb1_J0019"))).ToString("000000000000")
                    End If


                    '1
                    If LenB(MyBUF1) < 10 Then
                        ' Each category k takes field 47 + k for its J0001 and eight numeric
                        ' fields starting at 77 + 8k. These follow the same order as the total's
                        ' fields 77 to 84. Category 1 uses 85 to 92 and category 6 uses 125 to
                        ' 132.
                        JISYFDW(48, OUTCNT) = MyBUF1 & Space(10 - LenB(MyBUF1))
                    Else
                        ' As with field 47, a category's J0001 is stored whole when its LenB is 10
                        ' or more.
                        JISYFDW(48, OUTCNT) = (MyBUF1)
                    End If
                    ' MyBUF11 is a String, and comparing it with 0 converts it to a number. "-5"
                    ' therefore takes the Else branch, while "0" takes this one.
                    If MyBUF11 >= 0 Then           '符合
                        ' A slot left at "0" by a NULL column produces a zero field.
                        JISYFDW(85, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF11)).ToString("000000000000")
                    Else
                        ' A slot of "-20" converts to -20, takes this branch and becomes
                        ' -000000000020.
                        JISYFDW(85, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF11)).ToString("000000000000")
                    End If
                    If MyBUF21 >= 0 Then           '符合
                        ' Field 86 is 85 + 1, category 1's J0012.
                        JISYFDW(86, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF21)).ToString("000000000000")
                    Else
                        JISYFDW(86, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF21)).ToString("000000000000")
                    End If
                    If MyBUF31 >= 0 Then           '符合
                        ' Field 87 is category 1's J0013, taken from slot 3.
                        JISYFDW(87, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF31)).ToString("000000000000")
                    Else
                        JISYFDW(87, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF31)).ToString("000000000000")
                    End If
                    If MyBUF41 >= 0 Then           '符合
                        ' Field 88 is category 1's J0014, taken from slot 4.
                        JISYFDW(88, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF41)).ToString("000000000000")
                    Else
                        JISYFDW(88, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF41)).ToString("000000000000")
                    End If
                    If MyBUF51 >= 0 Then           '符合
                        ' Field 89 is category 1's J0015, taken from slot 5.
                        JISYFDW(89, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF51)).ToString("000000000000")
                    Else
                        JISYFDW(89, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF51)).ToString("000000000000")
                    End If
                    If MyBUF61 >= 0 Then           '符合
                        ' Field 6 of each category (J0017) gets the same ×100000 scaling as field
                        ' 82.
                        JISYFDW(90, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF61 * 100000)).ToString("000000000000")
                    Else
                        ' Example: a slot of "-2.25" scales to -225000 and is written as
                        ' -000000225000.
                        JISYFDW(90, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF61 * 100000)).ToString("000000000000")
                    End If
                    If MyBUF71 >= 0 Then           '符合
                        JISYFDW(91, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF71)).ToString("000000000000")
                    Else
                        JISYFDW(91, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF71)).ToString("000000000000")
                    End If
                    ' J0019 of category 1 closes the category's eight fields, at 92 = 77 + 8 * 1 +
                    ' 7.
                    If MyBUF81 >= 0 Then           '符合
                        JISYFDW(92, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF81)).ToString("000000000000")
                    Else
                        JISYFDW(92, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF81)).ToString("000000000000")
                    End If


                    '2
                    If LenB(MyBUF2) < 10 Then
                        ' Category 2 uses J0001 field 49 = 47 + 2 and numeric fields 93 = 77 + 16
                        ' through 100.
                        JISYFDW(49, OUTCNT) = MyBUF2 & Space(10 - LenB(MyBUF2))             ' 保険給付の状況
                    Else
                        JISYFDW(49, OUTCNT) = (MyBUF2)                                                  ' 保険給付の状況
                    End If
                    If MyBUF12 >= 0 Then           '符合
                        ' Field 93 is category 2's J0011, from slot 10 through MyBUF12.
                        JISYFDW(93, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF12)).ToString("000000000000")
                    Else
                        JISYFDW(93, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF12)).ToString("000000000000")
                    End If
                    If MyBUF22 >= 0 Then           '符合
                        JISYFDW(94, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF22)).ToString("000000000000")
                    Else
                        JISYFDW(94, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF22)).ToString("000000000000")
                    End If
                    If MyBUF32 >= 0 Then           '符合
                        JISYFDW(95, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF32)).ToString("000000000000")
                    Else
                        JISYFDW(95, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF32)).ToString("000000000000")
                    End If
                    If MyBUF42 >= 0 Then           '符合
                        JISYFDW(96, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF42)).ToString("000000000000")
                    Else
                        JISYFDW(96, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF42)).ToString("000000000000")
                    End If
                    If MyBUF52 >= 0 Then           '符合
                        JISYFDW(97, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF52)).ToString("000000000000")
                    Else
                        JISYFDW(97, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF52)).ToString("000000000000")
                    End If
                    If MyBUF62 >= 0 Then           '符合
                        ' Field 98 is 93 + 5, the scaled J0017 position for category 2.
                        JISYFDW(98, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF62 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(98, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF62 * 100000)).ToString("000000000000")
                    End If
                    If MyBUF72 >= 0 Then           '符合
                        JISYFDW(99, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF72)).ToString("000000000000")
                    Else
                        JISYFDW(99, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF72)).ToString("000000000000")
                    End If
                    If MyBUF82 >= 0 Then           '符合
                        JISYFDW(100, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF82)).ToString("000000000000")
                    Else
                        JISYFDW(100, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF82)).ToString("000000000000")
                    End If

                    '3
                    If LenB(MyBUF3) < 10 Then
                        ' Category 3 uses J0001 field 50 and numeric fields 101 to 108.
                        JISYFDW(50, OUTCNT) = MyBUF3 & Space(10 - LenB(MyBUF3))
                    Else
                        JISYFDW(50, OUTCNT) = (MyBUF3)
                    End If
                    If MyBUF13 >= 0 Then           '符合
                        ' Field 101 is category 3's J0011, from slot 19.
                        JISYFDW(101, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF13)).ToString("000000000000")
                    Else
                        JISYFDW(101, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF13)).ToString("000000000000")
                    End If
                    If MyBUF23 >= 0 Then           '符合
                        JISYFDW(102, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF23)).ToString("000000000000")
                    Else
                        JISYFDW(102, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF23)).ToString("000000000000")
                    End If
                    If MyBUF33 >= 0 Then           '符合
                        JISYFDW(103, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF33)).ToString("000000000000")
                    Else
                        JISYFDW(103, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF33)).ToString("000000000000")
                    End If
                    If MyBUF43 >= 0 Then           '符合
                        JISYFDW(104, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF43)).ToString("000000000000")
                    Else
                        JISYFDW(104, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF43)).ToString("000000000000")
                    End If
                    If MyBUF53 >= 0 Then           '符合
                        JISYFDW(105, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF53)).ToString("000000000000")
                    Else
                        JISYFDW(105, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF53)).ToString("000000000000")
                    End If
                    If MyBUF63 >= 0 Then           '符合
                        ' A slot of "3.5" scales to 350000 and is written as 0000000350000.
                        JISYFDW(106, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF63 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(106, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF63 * 100000)).ToString("000000000000")
                    End If
                    If MyBUF73 >= 0 Then           '符合
                        JISYFDW(107, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF73)).ToString("000000000000")
                    Else
                        JISYFDW(107, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF73)).ToString("000000000000")
                    End If
                    If MyBUF83 >= 0 Then           '符合
                        JISYFDW(108, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF83)).ToString("000000000000")
                    Else
                        JISYFDW(108, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF83)).ToString("000000000000")
                    End If


                    '4
                    If LenB(MyBUF4) < 10 Then
                        ' Category 4 uses J0001 field 51 and numeric fields 109 to 116.
                        JISYFDW(51, OUTCNT) = MyBUF4 & Space(10 - LenB(MyBUF4))
                    Else
                        JISYFDW(51, OUTCNT) = (MyBUF4)
                    End If
                    If MyBUF14 >= 0 Then           '符合
                        ' Field 109 is category 4's J0011, from slot 28.
                        JISYFDW(109, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF14)).ToString("000000000000")
                    Else
                        JISYFDW(109, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF14)).ToString("000000000000")
                    End If
                    If MyBUF24 >= 0 Then           '符合
                        JISYFDW(110, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF24)).ToString("000000000000")
                    Else
                        JISYFDW(110, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF24)).ToString("000000000000")
                    End If
                    If MyBUF34 >= 0 Then           '符合
                        JISYFDW(111, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF34)).ToString("000000000000")
                    Else
                        JISYFDW(111, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF34)).ToString("000000000000")
                    End If
                    If MyBUF44 >= 0 Then           '符合
                        JISYFDW(112, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF44)).ToString("000000000000")
                    Else
                        JISYFDW(112, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF44)).ToString("000000000000")
                    End If
                    If MyBUF54 >= 0 Then           '符合
                        JISYFDW(113, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF54)).ToString("000000000000")
                    Else
                        JISYFDW(113, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF54)).ToString("000000000000")
                    End If
                    If MyBUF64 >= 0 Then           '符合
                        ' Field 114 is category 4's scaled J0017, from slot 33.
                        JISYFDW(114, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF64 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(114, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF64 * 100000)).ToString("000000000000")
                    End If
                    If MyBUF74 >= 0 Then           '符合
                        JISYFDW(115, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF74)).ToString("000000000000")
                    Else
                        JISYFDW(115, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF74)).ToString("000000000000")
                    End If
                    If MyBUF84 >= 0 Then           '符合
                        JISYFDW(116, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF84)).ToString("000000000000")
                    Else
                        JISYFDW(116, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF84)).ToString("000000000000")
                    End If

                    '5
                    If LenB(MyBUF5) < 10 Then
                        ' Category 5 uses J0001 field 52 and numeric fields 117 to 124.
                        JISYFDW(52, OUTCNT) = MyBUF5 & Space(10 - LenB(MyBUF5))
                    Else
                        JISYFDW(52, OUTCNT) = (MyBUF5)
                    End If
                    If MyBUF15 >= 0 Then           '符合
                        ' Field 117 is category 5's J0011, from slot 37.
                        JISYFDW(117, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF15)).ToString("000000000000")
                    Else
                        JISYFDW(117, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF15)).ToString("000000000000")
                    End If
                    If MyBUF25 >= 0 Then           '符合
                        JISYFDW(118, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF25)).ToString("000000000000")
                    Else
                        JISYFDW(118, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF25)).ToString("000000000000")
                    End If
                    If MyBUF35 >= 0 Then           '符合
                        JISYFDW(119, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF35)).ToString("000000000000")
                    Else
                        JISYFDW(119, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF35)).ToString("000000000000")
                    End If
                    If MyBUF45 >= 0 Then           '符合
                        JISYFDW(120, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF45)).ToString("000000000000")
                    Else
                        JISYFDW(120, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF45)).ToString("000000000000")
                    End If
                    If MyBUF55 >= 0 Then           '符合
                        JISYFDW(121, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF55)).ToString("000000000000")
                    Else
                        JISYFDW(121, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF55)).ToString("000000000000")
                    End If
                    If MyBUF65 >= 0 Then           '符合
                        ' Field 122 is category 5's scaled J0017, from slot 42.
                        JISYFDW(122, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF65 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(122, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF65 * 100000)).ToString("000000000000")
                    End If
                    If MyBUF75 >= 0 Then           '符合
                        JISYFDW(123, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF75)).ToString("000000000000")
                    Else
                        JISYFDW(123, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF75)).ToString("000000000000")
                    End If
                    If MyBUF85 >= 0 Then           '符合
                        JISYFDW(124, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF85)).ToString("000000000000")
                    Else
                        JISYFDW(124, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF85)).ToString("000000000000")
                    End If


                    '6
                    If LenB(MyBUF6) < 10 Then
                        ' Category 6 uses J0001 field 53 and numeric fields 125 to 132. This
                        ' function writes nothing at fields 133 to 200.
                        JISYFDW(53, OUTCNT) = MyBUF6 & Space(10 - LenB(MyBUF6))
                    Else
                        JISYFDW(53, OUTCNT) = (MyBUF6)
                    End If
                    If MyBUF16 >= 0 Then           '符合
                        ' Field 125 is category 6's J0011, from slot 46.
                        JISYFDW(125, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF16)).ToString("000000000000")
                    Else
                        JISYFDW(125, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF16)).ToString("000000000000")
                    End If
                    If MyBUF26 >= 0 Then           '符合
                        JISYFDW(126, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF26)).ToString("000000000000")
                    Else
                        JISYFDW(126, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF26)).ToString("000000000000")
                    End If
                    If MyBUF36 >= 0 Then           '符合
                        ' Field 127 is category 6's J0013, from slot 48.
                        JISYFDW(127, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF36)).ToString("000000000000")
                    Else
                        JISYFDW(127, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF36)).ToString("000000000000")
                    End If
                    If MyBUF46 >= 0 Then           '符合
                        JISYFDW(128, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF46)).ToString("000000000000")
                    Else
                        JISYFDW(128, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF46)).ToString("000000000000")
                    End If
                    If MyBUF56 >= 0 Then           '符合
                        JISYFDW(129, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF56)).ToString("000000000000")
                    Else
                        JISYFDW(129, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF56)).ToString("000000000000")
                    End If
                    If MyBUF66 >= 0 Then           '符合
                        JISYFDW(130, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF66 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(130, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF66 * 100000)).ToString("000000000000")
                    End If
                    If MyBUF76 >= 0 Then           '符合
                        JISYFDW(131, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF76)).ToString("000000000000")
                    Else
                        JISYFDW(131, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF76)).ToString("000000000000")
                    End If
                    If MyBUF86 >= 0 Then           '符合
                        ' Field 132 is the last field written for the record. The loop then reads
                        ' the next total row.
                        JISYFDW(132, OUTCNT) = "0" & Abs(Decimal.Parse(MyBUF86)).ToString("000000000000")
                    Else
                        JISYFDW(132, OUTCNT) = "-" & Abs(Decimal.Parse(MyBUF86)).ToString("000000000000")
                    End If

                Loop
            End If

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOY070411F05 " & ex.Message, ex)
        Finally
            ' The Finally runs both on success and after the Catch rethrows. It closes the inner
            ' reader before the outer one.
            If MyTbl2 IsNot Nothing Then MyTbl2.Dispose()
            ' MyTbl is disposed whether or not the loop completed.
            If (MyTbl Is Nothing) = False Then
                MyTbl.Dispose()
            End If
        End Try

        ' This line is reached only when no exception was raised.
        rc = True
        ' The caller gets True together with the records added to JISYFDW. OUTCNT now indexes the
        ' last record added.
        Return rc
    End Function

End Class
