' Fills the JISY08KF731 work table from the two-dimensional array JISYFDW2, whose first index is a
' field and whose second index is a record column. DJIY070311F12 steps DIV from 19 to 36 in an
' outer loop. For each DIV it scans the record columns up to the first blank year and keeps the 05
' records of the requested 様式 whose year lies in the given range. For each kept record that passes
' ワーク有, it reads the 05 fields directly and the matching 06, 07 and 08 records through ワーク参照1,
' then takes the one nine-field block that the DIV selects. It first runs an UPDATE keyed on KBN
' and CHKKEY, and it runs an INSERT only when that UPDATE returns zero or less.
Partial Public Class FPDCLASSjH30

    '------------------------------------------------------------------------------------------------
    '　機能：府計Workデータを作成する
    '　引数：g開始年度　：
    '　　　：g終了年度　：
    '------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Builds one JISY08KF731 row per matching 05 record and DIV from 19 to 36. It returns False
    ''' only when JISYFDW2 is Nothing. Otherwise it returns True, or rethrows on any error.
    ''' </summary>
    Public Function DJIY070311F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String,
                                   ByVal g区分 As String) As Boolean
        Dim SQL As String = ""
        Dim id As Integer

        ' ret becomes True only after the Try block ends normally. Any failure leaves through the
        ' Throw in the Catch, so a caller sees False only from the Nothing check.
        Dim ret As Boolean = False
        Try

            If JISYFDW2 Is Nothing Then
                DJIY070311F12 = False
                Exit Function
            End If

            ' id is both the DIV written to each row and the selector for the nine-field block.
            ' The 18 DIVs split as seven from the 05 record (19–25), two from 06 (26–27), seven
            ' from 07 (28–34) and two from 08 (35–36).
            id = 19

            ' The DIV loop is the outer one, so the whole column scan is repeated once per DIV,
            ' including the master check and the three ワーク参照1 lookups. Each pass writes at most
            ' one row per matching column.
            Do Until id > 36
                ' Columns are the second dimension. The code below reads field 0 as the year
                ' offset, 1 as the prefecture, 2 as the insurer, 3 as the record type and 7 as the
                ' 様式.
                For i = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column whose year is Nothing or empty ends the scan for this DIV,
                    ' so no column after a gap is processed. The array has to be filled from index
                    ' 0 without holes.
                    If JISYFDW2(0, i) Is Nothing Then
                        Exit For
                    End If
                    If JISYFDW2(0, i) = "" Then
                        Exit For
                    End If

                    '年度
                    Dim 年度 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' A year of "18" becomes "20180101" and then the date 2018/01/01, and a
                    ' non-numeric year gives Val 0 and so 2000. Assigning the Date to a String
                    ' formats it by the current culture, so the range test below compares text,
                    ' and g開始年度 and g終了年度 must be in that same text form.
                    Dim 西暦日付 As String = Date.Parse(年度.Substring(0, 4) & "/" & 年度.Substring(4, 2) & "/" & 年度.Substring(6, 2))
                    ' Only 05 records are handled from here. The 06, 07 and 08 columns fail this
                    ' test and are read only through the lookups below.
                    If JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "05" And (西暦日付 >= g開始年度 And 西暦日付 <= g終了年度) Then

                        Dim TCD As String
                        Dim HCD As String
                        Dim CHKKEY As String
                        Dim KBN As String

                        ' TCD comes from the parameter, not from field 1. Every row is written
                        ' under the caller's prefecture, while the lookups filter on the record's
                        ' own field 1.
                        TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' HCD holds the DIV, not the insurer code. The Integer id becomes text
                        ' such as "19", and the If chains below compare it with numbers by
                        ' converting it back.
                        HCD = id
                        KBN = g区分
                        ' Together with KBN, this is the key the UPDATE matches on. For example,
                        ' year 2018, prefecture "13", insurer "123" and DIV 19 give "2018" &
                        ' "000000" & "13" & "123" & "19" = "20180000001312319". The insurer code
                        ' goes into the key as three digits, so "5" and "005" give the same key.
                        CHKKEY = Date.Parse(西暦日付).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(HCD).ToString("00")


                        ' O1 holds the 05 record's fields 8 to 87 in order, so O1(k) is JISYFDW2(8
                        ' + k, i). Its blocks start at 0, 9 and so on up to 54 for DIV 19 to 25,
                        ' and the highest index read is 62.
                        Dim O1() As String
                        ' A record whose insurer fails the ワーク有 check against 保険者マスタ with SEL=1 is
                        ' skipped for this DIV and gets neither an UPDATE nor an INSERT.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                            O1 = New String() {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}

                            ' O2, O3 and O4 are selected by 様式, REC 06, 07 or 08, and the current
                            ' column's NENDO, TCD and HCD, with i + 1 passed last. They use the
                            ' same nine-field offsets as O1, so O2 and O4 need index 17 and O3
                            ' needs index 62. An array that is Nothing or shorter than that
                            ' throws, and the Catch wraps the exception.
                            Dim O2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            Dim O3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=07 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            Dim O4() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                            ' DIV 19–25 use O1 at 0, 9, 18, 27, 36, 45 and 54. DIV 26–27 use O2 at
                            ' 0 and 9, DIV 28–34 use O3 at 0 to 54, and DIV 35–36 use O4 at 0 and
                            ' 9. Within a block, offset 0 is this code, 1 to 5 go to J0011 to
                            ' J0015, 6 to J0017, 7 to J0018 and 8 to J0019. For DIV 21 the code is
                            ' O1(18), which is JISYFDW2(26, i). The final " " is never reached
                            ' while id stays between 19 and 36.
                            Dim F標準4桁コード As String = If(HCD = 19, O1(0), If(HCD = 20, O1(9), If(HCD = 21, O1(18), If(HCD = 22, O1(27), If(HCD = 23, O1(36), If(HCD = 24, O1(45), If(HCD = 25, O1(54), If(HCD = 26, O2(0), If(HCD = 27, O2(9), If(HCD = 28, O3(0), If(HCD = 29, O3(9), If(HCD = 30, O3(18), If(HCD = 31, O3(27), If(HCD = 32, O3(36), If(HCD = 33, O3(45), If(HCD = 34, O3(54), If(HCD = 35, O4(0), If(HCD = 36, O4(9), " "))))))))))))))))))

                            ' The UPDATE sets every column, the key columns included, to the
                            ' values the INSERT would use. J0002 to J0004 split the untrimmed code
                            ' into characters 0–1, 2–3 and 4–5, each trimmed, so "123456" gives
                            ' "12", "34" and "56". A non-blank code shorter than six characters
                            ' makes Substring throw.
                            SQL = ""
                            SQL = SQL & "UPDATE JISY08KF731"
                            SQL = SQL & "   SET "

                            'ワーク．年度 = 年度
                            SQL = SQL & "NENDO = '" & SqlText(西暦日付) & "'"
                            'ワーク．月   = NULL  ---- （NULL）
                            SQL = SQL & ",TUKI = null"
                            'ワーク．都道府県番号 = 都道府県番号
                            SQL = SQL & ",TCD = " & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
                            'ワーク．保険者番号 = Val(ワーク．保険者番号)
                            SQL = SQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            'ワーク．DIV         = DIV
                            SQL = SQL & ",DIV = " & HCD
                            'ワーク．区分 = 区分
                            SQL = SQL & ",KBN = '" & SqlText(g区分) & "'"
                            'ワーク．チェックキー = CHKKEY
                            SQL = SQL & ",CHKKEY = '" & SqlText(CHKKEY) & "'"
                            'ワーク．J0001       = F標準4桁コード
                            SQL = SQL & ",J0001 = '" & SqlText(If(HCD = 19, O1(0), If(HCD = 20, O1(9), If(HCD = 21, O1(18), If(HCD = 22, O1(27), If(HCD = 23, O1(36), If(HCD = 24, O1(45), If(HCD = 25, O1(54), If(HCD = 26, O2(0), If(HCD = 27, O2(9), If(HCD = 28, O3(0), If(HCD = 29, O3(9), If(HCD = 30, O3(18), If(HCD = 31, O3(27), If(HCD = 32, O3(36), If(HCD = 33, O3(45), If(HCD = 34, O3(54), If(HCD = 35, O4(0), If(HCD = 36, O4(9), " ")))))))))))))))))).Trim) & "'"
                            'ワーク．J0002       = Left(F標準4桁コード で用意）とする、
                            SQL = SQL & ",J0002 = '" & SqlText(If(F標準4桁コード.Trim <> "", F標準4桁コード.Substring(0, 2).Trim, "")) & "'"
                            'ワーク．J0003       = Mid(F標準4桁コード で用意、２から２のシフトデータ）の右２桁とする、
                            SQL = SQL & ",J0003 = '" & SqlText(If(F標準4桁コード.Trim <> "", F標準4桁コード.Substring(2, 2).Trim, "")) & "'"
                            'ワーク．J0004       = LEFT(Mid(F標準4桁コード で用意、２から２のシフトデータ）,2)などの先頭２文字
                            SQL = SQL & ",J0004 = '" & SqlText(If(F標準4桁コード.Trim <> "", F標準4桁コード.Substring(4, 2).Trim, "")) & "'"
                            'ワーク．J0010       = 　マスタ検索のkey　（年度　=　西暦日付 and 区分　=　２　and CD ＝　F標準4桁コード）（中名称）で用意します
                            If 年度.Trim <> "" And F標準4桁コード.Trim <> "" Then
                                ' The name is looked up in 附表事業名 by the converted year, 区分 2 and
                                ' the trimmed code. 年度 is always eight digits, so only a blank
                                ' code leads to the empty J0010 below.
                                SQL = SQL & ",J0010 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & SqlText(西暦日付) & "' AND 区分=2 AND CD='" & SqlText(F標準4桁コード.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",J0010 = ''"
                            End If
                            ' J0011 to J0015, J0018 and J0019 take Val of block offsets 1 to 5, 7
                            ' and 8. Text that does not start with a number therefore becomes 0.
                            SQL = SQL & ",J0011 = " & CStr(If(HCD = 19, Val(O1(1)), If(HCD = 20, Val(O1(10)), If(HCD = 21, Val(O1(19)), If(HCD = 22, Val(O1(28)), If(HCD = 23, Val(O1(37)), If(HCD = 24, Val(O1(46)), If(HCD = 25, Val(O1(55)), If(HCD = 26, Val(O2(1)), If(HCD = 27, Val(O2(10)), If(HCD = 28, Val(O3(1)), If(HCD = 29, Val(O3(10)), If(HCD = 30, Val(O3(19)), If(HCD = 31, Val(O3(28)), If(HCD = 32, Val(O3(37)), If(HCD = 33, Val(O3(46)), If(HCD = 34, Val(O3(55)), If(HCD = 35, Val(O4(1)), If(HCD = 36, Val(O4(10)), 0)))))))))))))))))))

                            SQL = SQL & ",J0012 = " & CStr(If(HCD = 19, Val(O1(2)), If(HCD = 20, Val(O1(11)), If(HCD = 21, Val(O1(20)), If(HCD = 22, Val(O1(29)), If(HCD = 23, Val(O1(38)), If(HCD = 24, Val(O1(47)), If(HCD = 25, Val(O1(56)), If(HCD = 26, Val(O2(2)), If(HCD = 27, Val(O2(11)), If(HCD = 28, Val(O3(2)), If(HCD = 29, Val(O3(11)), If(HCD = 30, Val(O3(20)), If(HCD = 31, Val(O3(29)), If(HCD = 32, Val(O3(38)), If(HCD = 33, Val(O3(47)), If(HCD = 34, Val(O3(56)), If(HCD = 35, Val(O4(2)), If(HCD = 36, Val(O4(11)), 0)))))))))))))))))))

                            SQL = SQL & ",J0013 = " & CStr(If(HCD = 19, Val(O1(3)), If(HCD = 20, Val(O1(12)), If(HCD = 21, Val(O1(21)), If(HCD = 22, Val(O1(30)), If(HCD = 23, Val(O1(39)), If(HCD = 24, Val(O1(48)), If(HCD = 25, Val(O1(57)), If(HCD = 26, Val(O2(3)), If(HCD = 27, Val(O2(12)), If(HCD = 28, Val(O3(3)), If(HCD = 29, Val(O3(12)), If(HCD = 30, Val(O3(21)), If(HCD = 31, Val(O3(30)), If(HCD = 32, Val(O3(39)), If(HCD = 33, Val(O3(48)), If(HCD = 34, Val(O3(57)), If(HCD = 35, Val(O4(3)), If(HCD = 36, Val(O4(12)), 0)))))))))))))))))))

                            SQL = SQL & ",J0014 = " & CStr(If(HCD = 19, Val(O1(4)), If(HCD = 20, Val(O1(13)), If(HCD = 21, Val(O1(22)), If(HCD = 22, Val(O1(31)), If(HCD = 23, Val(O1(40)), If(HCD = 24, Val(O1(49)), If(HCD = 25, Val(O1(58)), If(HCD = 26, Val(O2(4)), If(HCD = 27, Val(O2(13)), If(HCD = 28, Val(O3(4)), If(HCD = 29, Val(O3(13)), If(HCD = 30, Val(O3(22)), If(HCD = 31, Val(O3(31)), If(HCD = 32, Val(O3(40)), If(HCD = 33, Val(O3(49)), If(HCD = 34, Val(O3(58)), If(HCD = 35, Val(O4(4)), If(HCD = 36, Val(O4(13)), 0)))))))))))))))))))

                            SQL = SQL & ",J0015 = " & CStr(If(HCD = 19, Val(O1(5)), If(HCD = 20, Val(O1(14)), If(HCD = 21, Val(O1(23)), If(HCD = 22, Val(O1(32)), If(HCD = 23, Val(O1(41)), If(HCD = 24, Val(O1(50)), If(HCD = 25, Val(O1(59)), If(HCD = 26, Val(O2(5)), If(HCD = 27, Val(O2(14)), If(HCD = 28, Val(O3(5)), If(HCD = 29, Val(O3(14)), If(HCD = 30, Val(O3(23)), If(HCD = 31, Val(O3(32)), If(HCD = 32, Val(O3(41)), If(HCD = 33, Val(O3(50)), If(HCD = 34, Val(O3(59)), If(HCD = 35, Val(O4(5)), If(HCD = 36, Val(O4(14)), 0)))))))))))))))))))

                            ' Offset 6 of the block goes to J0017, not J0016, and J0016 is always
                            ' written as 0.
                            SQL = SQL & ",J0016 = 0"
                            ' J0017 is the field divided by 100000, so "1234567" gives 12.34567.
                            ' CStr writes the Double into the SQL text in the current culture's
                            ' number format.
                            SQL = SQL & ",J0017 = " & CStr(If(HCD = 19, Val(O1(6)) / 100000, If(HCD = 20, Val(O1(15)) / 100000, If(HCD = 21, Val(O1(24)) / 100000, If(HCD = 22, Val(O1(33)) / 100000, If(HCD = 23, Val(O1(42)) / 100000, If(HCD = 24, Val(O1(51)) / 100000, If(HCD = 25, Val(O1(60)) / 100000, If(HCD = 26, Val(O2(6)) / 100000, If(HCD = 27, Val(O2(15)) / 100000, If(HCD = 28, Val(O3(6)) / 100000, If(HCD = 29, Val(O3(15)) / 100000, If(HCD = 30, Val(O3(24)) / 100000, If(HCD = 31, Val(O3(33)) / 100000, If(HCD = 32, Val(O3(42)) / 100000, If(HCD = 33, Val(O3(51)) / 100000, If(HCD = 34, Val(O3(60)) / 100000, If(HCD = 35, Val(O4(6)) / 100000, If(HCD = 36, Val(O4(15)) / 100000, 0)))))))))))))))))))

                            SQL = SQL & ",J0018 = " & CStr(If(HCD = 19, Val(O1(7)), If(HCD = 20, Val(O1(16)), If(HCD = 21, Val(O1(25)), If(HCD = 22, Val(O1(34)), If(HCD = 23, Val(O1(43)), If(HCD = 24, Val(O1(52)), If(HCD = 25, Val(O1(61)), If(HCD = 26, Val(O2(7)), If(HCD = 27, Val(O2(16)), If(HCD = 28, Val(O3(7)), If(HCD = 29, Val(O3(16)), If(HCD = 30, Val(O3(25)), If(HCD = 31, Val(O3(34)), If(HCD = 32, Val(O3(43)), If(HCD = 33, Val(O3(52)), If(HCD = 34, Val(O3(61)), If(HCD = 35, Val(O4(7)), If(HCD = 36, Val(O4(16)), 0)))))))))))))))))))

                            SQL = SQL & ",J0019 = " & CStr(If(HCD = 19, Val(O1(8)), If(HCD = 20, Val(O1(17)), If(HCD = 21, Val(O1(26)), If(HCD = 22, Val(O1(35)), If(HCD = 23, Val(O1(44)), If(HCD = 24, Val(O1(53)), If(HCD = 25, Val(O1(62)), If(HCD = 26, Val(O2(8)), If(HCD = 27, Val(O2(17)), If(HCD = 28, Val(O3(8)), If(HCD = 29, Val(O3(17)), If(HCD = 30, Val(O3(26)), If(HCD = 31, Val(O3(35)), If(HCD = 32, Val(O3(44)), If(HCD = 33, Val(O3(53)), If(HCD = 34, Val(O3(62)), If(HCD = 35, Val(O4(8)), If(HCD = 36, Val(O4(17)), 0)))))))))))))))))))

                            ' A rewritten row and a new row both get SEL = 0 and today's date.
                            ' CDATE is the Date joined as text, so its format follows the current
                            ' culture.
                            SQL = SQL & ",SEL = 0"
                            SQL = SQL & ",CDATE = '" & Date.Today & "'"
                            ' The match uses only KBN and CHKKEY. CHKKEY carries the year,
                            ' prefecture, insurer and DIV, so within one 区分 each such combination
                            ' maps to a single key.
                            SQL = SQL & " WHERE "
                            SQL = SQL & "KBN = '" & SqlText(KBN) & "'"
                            SQL = SQL & " AND CHKKEY = '" & SqlText(CHKKEY) & "'"

                            ' CInt of the UPDATE's return value chooses the path. Zero or less
                            ' sends the same data through the INSERT below, so the first run
                            ' creates the rows and later runs rewrite them.
                            If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then

                                ' The column list and the values must stay in the same order, with
                                ' 23 entries each. Adding a column means changing the UPDATE
                                ' above, this list and the values together.
                                SQL = ""
                                SQL = SQL & "Insert Into JISY08KF731"
                                SQL = SQL & "  ("
                                SQL = SQL & "NENDO"
                                SQL = SQL & ",TUKI"
                                SQL = SQL & ",TCD"
                                SQL = SQL & ",HCD"
                                SQL = SQL & ",DIV"
                                SQL = SQL & ",KBN"
                                SQL = SQL & ",CHKKEY"
                                SQL = SQL & ",J0001"
                                SQL = SQL & ",J0002"
                                SQL = SQL & ",J0003"
                                SQL = SQL & ",J0004"
                                SQL = SQL & ",J0010"
                                SQL = SQL & ",J0011"
                                SQL = SQL & ",J0012"
                                SQL = SQL & ",J0013"
                                SQL = SQL & ",J0014"
                                SQL = SQL & ",J0015"
                                SQL = SQL & ",J0016"
                                SQL = SQL & ",J0017"
                                SQL = SQL & ",J0018"
                                SQL = SQL & ",J0019"
                                SQL = SQL & ",SEL"
                                SQL = SQL & ",CDATE"
                                SQL = SQL & ") Values  ("

                                'ワーク．年度 = 年度
                                SQL = SQL & " '" & SqlText(西暦日付) & "'"
                                'ワーク．月   = NULL  ---- （NULL）
                                SQL = SQL & ", null"
                                'ワーク．都道府県番号 = 都道府県番号
                                SQL = SQL & "," & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
                                'ワーク．保険者番号 = Val(ワーク．保険者番号)
                                SQL = SQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                                'ワーク．DIV         = DIV
                                SQL = SQL & "," & HCD
                                'ワーク．区分 = 区分
                                SQL = SQL & ", '" & SqlText(g区分) & "'"
                                'ワーク．チェックキー = CHKKEY
                                SQL = SQL & ",'" & SqlText(CHKKEY) & "'"
                                'ワーク．J0001       = F標準4桁コード
                                SQL = SQL & ", '" & SqlText(If(HCD = 19, O1(0), If(HCD = 20, O1(9), If(HCD = 21, O1(18), If(HCD = 22, O1(27), If(HCD = 23, O1(36), If(HCD = 24, O1(45), If(HCD = 25, O1(54), If(HCD = 26, O2(0), If(HCD = 27, O2(9), If(HCD = 28, O3(0), If(HCD = 29, O3(9), If(HCD = 30, O3(18), If(HCD = 31, O3(27), If(HCD = 32, O3(36), If(HCD = 33, O3(45), If(HCD = 34, O3(54), If(HCD = 35, O4(0), If(HCD = 36, O4(9), " ")))))))))))))))))).Trim) & "'"
                                'ワーク．J0002       = Left(F標準4桁コード で用意）とする、
                                SQL = SQL & ",'" & SqlText(If(F標準4桁コード.Trim <> "", F標準4桁コード.Substring(0, 2).Trim, "")) & "'"
                                'ワーク．J0003       = Mid(F標準4桁コード で用意、２から２のシフトデータ）の右２桁とする、
                                SQL = SQL & ",'" & SqlText(If(F標準4桁コード.Trim <> "", F標準4桁コード.Substring(2, 2).Trim, "")) & "'"
                                'ワーク．J0004       = LEFT(Mid(F標準4桁コード で用意、２から２のシフトデータ）,2)などの先頭２文字
                                SQL = SQL & ",'" & SqlText(If(F標準4桁コード.Trim <> "", F標準4桁コード.Substring(4, 2).Trim, "")) & "'"

                                'ワーク．J0010       = 　マスタ検索のkey　（年度　=　西暦日付 and 区分　=　２　and CD ＝　F標準4桁コード）（中名称）で用意します
                                If 年度.Trim <> "" And F標準4桁コード.Trim <> "" Then
                                    SQL = SQL & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & SqlText(西暦日付) & "' AND 区分=2 AND CD='" & SqlText(F標準4桁コード.Trim) & "'")) & "'"
                                Else
                                    SQL = SQL & ",''"
                                End If

                                ' The values from here to CDATE use the same DIV selection as the
                                ' UPDATE and follow the column-list order.
                                SQL = SQL & "," & CStr(If(HCD = 19, Val(O1(1)), If(HCD = 20, Val(O1(10)), If(HCD = 21, Val(O1(19)), If(HCD = 22, Val(O1(28)), If(HCD = 23, Val(O1(37)), If(HCD = 24, Val(O1(46)), If(HCD = 25, Val(O1(55)), If(HCD = 26, Val(O2(1)), If(HCD = 27, Val(O2(10)), If(HCD = 28, Val(O3(1)), If(HCD = 29, Val(O3(10)), If(HCD = 30, Val(O3(19)), If(HCD = 31, Val(O3(28)), If(HCD = 32, Val(O3(37)), If(HCD = 33, Val(O3(46)), If(HCD = 34, Val(O3(55)), If(HCD = 35, Val(O4(1)), If(HCD = 36, Val(O4(10)), 0)))))))))))))))))))

                                SQL = SQL & "," & CStr(If(HCD = 19, Val(O1(2)), If(HCD = 20, Val(O1(11)), If(HCD = 21, Val(O1(20)), If(HCD = 22, Val(O1(29)), If(HCD = 23, Val(O1(38)), If(HCD = 24, Val(O1(47)), If(HCD = 25, Val(O1(56)), If(HCD = 26, Val(O2(2)), If(HCD = 27, Val(O2(11)), If(HCD = 28, Val(O3(2)), If(HCD = 29, Val(O3(11)), If(HCD = 30, Val(O3(20)), If(HCD = 31, Val(O3(29)), If(HCD = 32, Val(O3(38)), If(HCD = 33, Val(O3(47)), If(HCD = 34, Val(O3(56)), If(HCD = 35, Val(O4(2)), If(HCD = 36, Val(O4(11)), 0)))))))))))))))))))

                                SQL = SQL & "," & CStr(If(HCD = 19, Val(O1(3)), If(HCD = 20, Val(O1(12)), If(HCD = 21, Val(O1(21)), If(HCD = 22, Val(O1(30)), If(HCD = 23, Val(O1(39)), If(HCD = 24, Val(O1(48)), If(HCD = 25, Val(O1(57)), If(HCD = 26, Val(O2(3)), If(HCD = 27, Val(O2(12)), If(HCD = 28, Val(O3(3)), If(HCD = 29, Val(O3(12)), If(HCD = 30, Val(O3(21)), If(HCD = 31, Val(O3(30)), If(HCD = 32, Val(O3(39)), If(HCD = 33, Val(O3(48)), If(HCD = 34, Val(O3(57)), If(HCD = 35, Val(O4(3)), If(HCD = 36, Val(O4(12)), 0)))))))))))))))))))

                                SQL = SQL & "," & CStr(If(HCD = 19, Val(O1(4)), If(HCD = 20, Val(O1(13)), If(HCD = 21, Val(O1(22)), If(HCD = 22, Val(O1(31)), If(HCD = 23, Val(O1(40)), If(HCD = 24, Val(O1(49)), If(HCD = 25, Val(O1(58)), If(HCD = 26, Val(O2(4)), If(HCD = 27, Val(O2(13)), If(HCD = 28, Val(O3(4)), If(HCD = 29, Val(O3(13)), If(HCD = 30, Val(O3(22)), If(HCD = 31, Val(O3(31)), If(HCD = 32, Val(O3(40)), If(HCD = 33, Val(O3(49)), If(HCD = 34, Val(O3(58)), If(HCD = 35, Val(O4(4)), If(HCD = 36, Val(O4(13)), 0)))))))))))))))))))

                                SQL = SQL & "," & CStr(If(HCD = 19, Val(O1(5)), If(HCD = 20, Val(O1(14)), If(HCD = 21, Val(O1(23)), If(HCD = 22, Val(O1(32)), If(HCD = 23, Val(O1(41)), If(HCD = 24, Val(O1(50)), If(HCD = 25, Val(O1(59)), If(HCD = 26, Val(O2(5)), If(HCD = 27, Val(O2(14)), If(HCD = 28, Val(O3(5)), If(HCD = 29, Val(O3(14)), If(HCD = 30, Val(O3(23)), If(HCD = 31, Val(O3(32)), If(HCD = 32, Val(O3(41)), If(HCD = 33, Val(O3(50)), If(HCD = 34, Val(O3(59)), If(HCD = 35, Val(O4(5)), If(HCD = 36, Val(O4(14)), 0)))))))))))))))))))

                                ' This 0 is J0016, which sits between J0015 and J0017 in the
                                ' column list.
                                SQL = SQL & "," & "0"

                                SQL = SQL & "," & CStr(If(HCD = 19, Val(O1(6)) / 100000, If(HCD = 20, Val(O1(15)) / 100000, If(HCD = 21, Val(O1(24)) / 100000, If(HCD = 22, Val(O1(33)) / 100000, If(HCD = 23, Val(O1(42)) / 100000, If(HCD = 24, Val(O1(51)) / 100000, If(HCD = 25, Val(O1(60)) / 100000, If(HCD = 26, Val(O2(6)) / 100000, If(HCD = 27, Val(O2(15)) / 100000, If(HCD = 28, Val(O3(6)) / 100000, If(HCD = 29, Val(O3(15)) / 100000, If(HCD = 30, Val(O3(24)) / 100000, If(HCD = 31, Val(O3(33)) / 100000, If(HCD = 32, Val(O3(42)) / 100000, If(HCD = 33, Val(O3(51)) / 100000, If(HCD = 34, Val(O3(60)) / 100000, If(HCD = 35, Val(O4(6)) / 100000, If(HCD = 36, Val(O4(15)) / 100000, 0)))))))))))))))))))

                                SQL = SQL & "," & CStr(If(HCD = 19, Val(O1(7)), If(HCD = 20, Val(O1(16)), If(HCD = 21, Val(O1(25)), If(HCD = 22, Val(O1(34)), If(HCD = 23, Val(O1(43)), If(HCD = 24, Val(O1(52)), If(HCD = 25, Val(O1(61)), If(HCD = 26, Val(O2(7)), If(HCD = 27, Val(O2(16)), If(HCD = 28, Val(O3(7)), If(HCD = 29, Val(O3(16)), If(HCD = 30, Val(O3(25)), If(HCD = 31, Val(O3(34)), If(HCD = 32, Val(O3(43)), If(HCD = 33, Val(O3(52)), If(HCD = 34, Val(O3(61)), If(HCD = 35, Val(O4(7)), If(HCD = 36, Val(O4(16)), 0)))))))))))))))))))

                                SQL = SQL & "," & CStr(If(HCD = 19, Val(O1(8)), If(HCD = 20, Val(O1(17)), If(HCD = 21, Val(O1(26)), If(HCD = 22, Val(O1(35)), If(HCD = 23, Val(O1(44)), If(HCD = 24, Val(O1(53)), If(HCD = 25, Val(O1(62)), If(HCD = 26, Val(O2(8)), If(HCD = 27, Val(O2(17)), If(HCD = 28, Val(O3(8)), If(HCD = 29, Val(O3(17)), If(HCD = 30, Val(O3(26)), If(HCD = 31, Val(O3(35)), If(HCD = 32, Val(O3(44)), If(HCD = 33, Val(O3(53)), If(HCD = 34, Val(O3(62)), If(HCD = 35, Val(O4(8)), If(HCD = 36, Val(O4(17)), 0)))))))))))))))))))

                                ' This 0 is SEL, and CDATE follows it.
                                SQL = SQL & "," & "0"

                                'ワーク．CDATE = 処理日付

                                SQL = SQL & ", '" & Date.Today & "'"
                                SQL = SQL & ")"

                                ' Only an exception from the INSERT stops the method, and it goes
                                ' to the Catch like any other.
                                dbj.ExecuteSql5(SQL)

                            End If
                        End If

                    End If
                Next i

                ' id advances only after every column has been scanned for the current DIV, so the
                ' rows are written grouped by DIV.
                id = id + 1
            Loop



        Catch ex As Exception
            ' Any failure is rethrown with the method name and 区分 in front of the message and the
            ' original kept as InnerException. That covers a short or missing O1 to O4, a
            ' Date.Parse or Substring error, and a database error.
            Throw New Exception("DJIY070311F12(" & g区分 & ") " & ex.Message, ex)
        End Try
        ' This line is reached only when the Try block finishes. True means every DIV and column
        ' was processed without an exception, not that any row was written.
        ret = True

        Return ret


    End Function
End Class
