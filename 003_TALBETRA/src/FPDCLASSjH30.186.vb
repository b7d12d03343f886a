' Copies rows of the shared two-dimensional work table JISYFDW2 into table JISY08F31A, writing one
' row for each qualifying entry and each DIV value from 1 to 18. For each DIV, DJIY07035F11 walks
' the table's rows until the first blank entry. It keeps rows whose form code is Y07035F, whose
' field 3 is 01 and whose derived date falls within the caller's range, and it fetches the related
' 02, 03 and 04 records through ワーク参照1. DIV then chooses a ten-field block from the row or from
' one of those records, and that block is written by an UPDATE keyed on a composed CHKKEY, with an
' INSERT when the update reports no rows. EscSqlLiteral doubles quotes in the text values placed
' into the SQL, and JISYFDW2 must be filled before the call.
Partial Public Class FPDCLASSjH30

    Public Function DJIY07035F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False unless both loops finish; the final assignment is never reached
        ' after an exception, because the Catch rethrows.
        DJIY07035F11 = False
        Try
            ' With no work table there is nothing to copy, so the caller gets False rather than an
            ' exception.
            If JISYFDW2 Is Nothing = True Then
                DJIY07035F11 = False
                Exit Function
            End If

            Dim SqlTxt As String = ""

            ' The DIV loop is outermost, so every work row is scanned 18 times, once per DIV, and
            ' each pass writes at most one JISY08F31A row for each qualifying work row.
            For i As Integer = 1 To 18

                ' The first array dimension holds fields and the second holds rows; fields 0
                ' through 87 are read, so the table needs at least 88 field slots.
                For j As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' A blank first field marks the end of the data; Exit For leaves only the row
                    ' loop, so rows after the first blank are never read, and the next DIV starts
                    ' again at row 0.
                    If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then
                        Exit For
                    End If
                    ' gr is rebuilt for each row on each DIV pass, so no values carry over between
                    ' rows.
                    Dim gr(79) As String

                    'ワークデータ
                    gr(0) = JISYFDW2(8, j)
                    ' gr(k) is field k + 8 of the row, and the values are grouped in tens: DIV 1
                    ' reads gr(0) to gr(9), DIV 2 reads gr(10) to gr(19), and so on up to DIV 7,
                    ' which reads gr(60) to gr(69).
                    gr(1) = JISYFDW2(9, j)
                    gr(2) = JISYFDW2(10, j)
                    gr(3) = JISYFDW2(11, j)
                    gr(4) = JISYFDW2(12, j)
                    gr(5) = JISYFDW2(13, j)
                    gr(6) = JISYFDW2(14, j)
                    gr(7) = JISYFDW2(15, j)
                    gr(8) = JISYFDW2(16, j)
                    gr(9) = JISYFDW2(17, j)
                    gr(10) = JISYFDW2(18, j)
                    gr(11) = JISYFDW2(19, j)
                    gr(12) = JISYFDW2(20, j)
                    gr(13) = JISYFDW2(21, j)
                    gr(14) = JISYFDW2(22, j)
                    gr(15) = JISYFDW2(23, j)
                    gr(16) = JISYFDW2(24, j)
                    gr(17) = JISYFDW2(25, j)
                    gr(18) = JISYFDW2(26, j)
                    gr(19) = JISYFDW2(27, j)
                    gr(20) = JISYFDW2(28, j)
                    gr(21) = JISYFDW2(29, j)
                    gr(22) = JISYFDW2(30, j)
                    gr(23) = JISYFDW2(31, j)
                    gr(24) = JISYFDW2(32, j)
                    gr(25) = JISYFDW2(33, j)
                    gr(26) = JISYFDW2(34, j)
                    gr(27) = JISYFDW2(35, j)
                    gr(28) = JISYFDW2(36, j)
                    gr(29) = JISYFDW2(37, j)
                    gr(30) = JISYFDW2(38, j)
                    gr(31) = JISYFDW2(39, j)
                    gr(32) = JISYFDW2(40, j)
                    gr(33) = JISYFDW2(41, j)
                    gr(34) = JISYFDW2(42, j)
                    gr(35) = JISYFDW2(43, j)
                    gr(36) = JISYFDW2(44, j)
                    gr(37) = JISYFDW2(45, j)
                    gr(38) = JISYFDW2(46, j)
                    gr(39) = JISYFDW2(47, j)
                    gr(40) = JISYFDW2(48, j)
                    gr(41) = JISYFDW2(49, j)
                    gr(42) = JISYFDW2(50, j)
                    gr(43) = JISYFDW2(51, j)
                    gr(44) = JISYFDW2(52, j)
                    gr(45) = JISYFDW2(53, j)
                    gr(46) = JISYFDW2(54, j)
                    gr(47) = JISYFDW2(55, j)
                    gr(48) = JISYFDW2(56, j)
                    gr(49) = JISYFDW2(57, j)
                    gr(50) = JISYFDW2(58, j)
                    gr(51) = JISYFDW2(59, j)
                    gr(52) = JISYFDW2(60, j)
                    gr(53) = JISYFDW2(61, j)
                    gr(54) = JISYFDW2(62, j)
                    gr(55) = JISYFDW2(63, j)
                    gr(56) = JISYFDW2(64, j)
                    gr(57) = JISYFDW2(65, j)
                    gr(58) = JISYFDW2(66, j)
                    gr(59) = JISYFDW2(67, j)
                    gr(60) = JISYFDW2(68, j)
                    gr(61) = JISYFDW2(69, j)
                    gr(62) = JISYFDW2(70, j)
                    gr(63) = JISYFDW2(71, j)
                    gr(64) = JISYFDW2(72, j)
                    gr(65) = JISYFDW2(73, j)
                    gr(66) = JISYFDW2(74, j)
                    gr(67) = JISYFDW2(75, j)
                    gr(68) = JISYFDW2(76, j)
                    gr(69) = JISYFDW2(77, j)
                    gr(70) = JISYFDW2(78, j)
                    gr(71) = JISYFDW2(79, j)
                    gr(72) = JISYFDW2(80, j)
                    gr(73) = JISYFDW2(81, j)
                    gr(74) = JISYFDW2(82, j)
                    gr(75) = JISYFDW2(83, j)
                    gr(76) = JISYFDW2(84, j)
                    gr(77) = JISYFDW2(85, j)
                    gr(78) = JISYFDW2(86, j)
                    gr(79) = JISYFDW2(87, j)



                    ' Field 0 is added to 2000, formatted to four digits and followed by 0101; for
                    ' example, a field 0 of 23 gives DPNENDO 20230101. Val turns non-numeric text
                    ' into 0, which gives 20000101.
                    Dim DPNENDO As String = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") & "0101"
                    ' The eight digits are split into yyyy/MM/dd and parsed into a Date, and
                    ' assigning that Date to a String stores it in the current culture's date
                    ' format. That text is what the range check and the SQL use.
                    Dim NENDO As String = DateTime.Parse(DPNENDO.Substring(0, 4) & "/" & DPNENDO.Substring(4, 2) & "/" & DPNENDO.Substring(6, 2))

                    ' Only Y07035F rows with 01 in field 3 lead to a write. The range check
                    ' compares the NENDO text with g開始年度 and g終了年度 as strings, so the caller must
                    ' pass them in the same text form.
                    If JISYFDW2(7, j) = "Y07035F" And JISYFDW2(3, j) = "01" And NENDO >= g開始年度 And NENDO <= g終了年度 Then
                        Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' wDIV holds i as text; the If chains below compare it with integer
                        ' literals, which VB converts to numbers, so each chain takes the branch
                        ' that matches i.
                        Dim wDIV As String = i
                        ' CHKKEY is the four-digit year, then six zeros, then gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then
                        ' field 2 padded to three digits, then DIV padded to two. For example,
                        ' year 2023, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 13, field 2 of 5 and DIV 7 give
                        ' 20230000001300507.
                        Dim CHKKEY As String = DateTime.Parse(NENDO).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, j)).ToString("000") & Integer.Parse(wDIV).ToString("00")
                        ' A row whose field 2 is not found by ワーク有 in 保険者マスタ with SEL=1 is skipped
                        ' for this DIV, and nothing is written for it.
                        If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1") Then
                            '保険者情報(Y07035F)
                            Dim kojin3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07035F AND REC=02 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                            '要介護認定状況
                            Dim kojin4() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07035F AND REC=03 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                            '日常生活自立度認定者数
                            Dim kojin5() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07035F AND REC=04 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)

                            ' DIV 1–7 take gr blocks at 0, 10, …, 60; DIV 8–9 take kojin3 at 0 and
                            ' 10; DIV 10–16 take kojin4 at 0 through 60; DIV 17–18 take kojin5 at
                            ' 0 and 10. All three lookups run on every pass, but VB's If evaluates
                            ' only the chosen branch, so only the array that DIV selects must be
                            ' long enough. A short or Nothing array there raises an exception that
                            ' ends the whole run. wJ0002 is the first field of the block, and the
                            ' space fallback applies only outside 1–18, which the loop never
                            ' produces.
                            Dim wJ0002 As String = If(wDIV = 1, gr(0), If(wDIV = 2, gr(10), If(wDIV = 3, gr(20), If(wDIV = 4, gr(30), If(wDIV = 5, gr(40), If(wDIV = 6, gr(50), If(wDIV = 7, gr(60), If(wDIV = 8, kojin3(0), If(wDIV = 9, kojin3(10), If(wDIV = 10, kojin4(0), If(wDIV = 11, kojin4(10), If(wDIV = 12, kojin4(20), If(wDIV = 13, kojin4(30), If(wDIV = 14, kojin4(40), If(wDIV = 15, kojin4(50), If(wDIV = 16, kojin4(60), If(wDIV = 17, kojin5(0), If(wDIV = 18, kojin5(10), " "))))))))))))))))))

                            ' The same SqlTxt buffer is reused for the UPDATE and, when needed,
                            ' the INSERT, so it is cleared before each statement.
                            SqlTxt = ""
                            SqlTxt &= "UPDATE JISY08F31A"
                            SqlTxt &= "   SET "
                            SqlTxt &= "NENDO = '" & NENDO & "'"
                            SqlTxt &= ",TUKI = null"
                            ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in as given, without quotes, so it must already
                            ' be text that SQL accepts as a number.
                            SqlTxt &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is field 2 passed through Val and formatted to three digits, so
                            ' 5 becomes 005, written as a numeric literal.
                            SqlTxt &= ",HCD = " & Val(JISYFDW2(2, j)).ToString("000")
                            SqlTxt &= ",DIV = " & i
                            SqlTxt &= ",CHKKEY = '" & EscSqlLiteral(CHKKEY) & "'"
                            ' J0001 repeats the DIV selection used for wJ0002 and stores the whole
                            ' first field of the block, trimmed.
                            SqlTxt &= ",J0001 = '" & EscSqlLiteral((If(wDIV = 1, gr(0), If(wDIV = 2, gr(10), If(wDIV = 3, gr(20), If(wDIV = 4, gr(30), If(wDIV = 5, gr(40), If(wDIV = 6, gr(50), If(wDIV = 7, gr(60), If(wDIV = 8, kojin3(0), If(wDIV = 9, kojin3(10), If(wDIV = 10, kojin4(0), If(wDIV = 11, kojin4(10), If(wDIV = 12, kojin4(20), If(wDIV = 13, kojin4(30), If(wDIV = 14, kojin4(40), If(wDIV = 15, kojin4(50), If(wDIV = 16, kojin4(60), If(wDIV = 17, kojin5(0), If(wDIV = 18, kojin5(10), " "))))))))))))))))))).Trim) & "'"
                            ' J0002 to J0004 split the first field into two-character pieces at
                            ' positions 1, 3 and 5; for example, 123456 gives 12, 34 and 56. Mid
                            ' returns a shorter or empty piece when the text is short, and a blank
                            ' first field leaves all three empty.
                            SqlTxt &= ",J0002 = '" & EscSqlLiteral(If(wJ0002.Trim <> "", Mid(wJ0002, 1, 2).Trim, "")) & "'"
                            SqlTxt &= ",J0003 = '" & EscSqlLiteral(If(wJ0002.Trim <> "", Mid(wJ0002, 3, 2).Trim, "")) & "'"
                            SqlTxt &= ",J0004 = '" & EscSqlLiteral(If(wJ0002.Trim <> "", Mid(wJ0002, 5, 2).Trim, "")) & "'"
                            ' DPNENDO always has eight characters here, so whether the lookup runs
                            ' depends only on the first field being non-blank.
                            If DPNENDO.Trim <> "" And wJ0002.Trim <> "" Then
                                ' J0010 is the 中名称 value that Refer finds in 附表事業名 for this NENDO,
                                ' 区分=2 and the trimmed first field as CD, with quotes doubled
                                ' before it is embedded.
                                SqlTxt &= ",J0010 = '" & EscSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscSqlLiteral(wJ0002.Trim) & "'")) & "'"
                            Else
                                SqlTxt &= ",J0010 = ''"
                            End If

                            ' J0011 to J0019 take offsets 1 to 9 of the same block through Val, so
                            ' non-numeric text is written as 0; the trailing 0 applies only
                            ' outside DIV 1–18.
                            SqlTxt &= ",J0011 = " & If(wDIV = 1, Val(gr(1)), If(wDIV = 2, Val(gr(11)), If(wDIV = 3, Val(gr(21)), If(wDIV = 4, Val(gr(31)), If(wDIV = 5, Val(gr(41)), If(wDIV = 6, Val(gr(51)), If(wDIV = 7, Val(gr(61)), If(wDIV = 8, Val(kojin3(1)), If(wDIV = 9, Val(kojin3(11)), If(wDIV = 10, Val(kojin4(1)), If(wDIV = 11, Val(kojin4(11)), If(wDIV = 12, Val(kojin4(21)), If(wDIV = 13, Val(kojin4(31)), If(wDIV = 14, Val(kojin4(41)), If(wDIV = 15, Val(kojin4(51)), If(wDIV = 16, Val(kojin4(61)), If(wDIV = 17, Val(kojin5(1)), If(wDIV = 18, Val(kojin5(11)), 0))))))))))))))))))
                            SqlTxt &= ",J0012 = " & If(wDIV = 1, Val(gr(2)), If(wDIV = 2, Val(gr(12)), If(wDIV = 3, Val(gr(22)), If(wDIV = 4, Val(gr(32)), If(wDIV = 5, Val(gr(42)), If(wDIV = 6, Val(gr(52)), If(wDIV = 7, Val(gr(62)), If(wDIV = 8, Val(kojin3(2)), If(wDIV = 9, Val(kojin3(12)), If(wDIV = 10, Val(kojin4(2)), If(wDIV = 11, Val(kojin4(12)), If(wDIV = 12, Val(kojin4(22)), If(wDIV = 13, Val(kojin4(32)), If(wDIV = 14, Val(kojin4(42)), If(wDIV = 15, Val(kojin4(52)), If(wDIV = 16, Val(kojin4(62)), If(wDIV = 17, Val(kojin5(2)), If(wDIV = 18, Val(kojin5(12)), 0))))))))))))))))))
                            SqlTxt &= ",J0013 = " & If(wDIV = 1, Val(gr(3)), If(wDIV = 2, Val(gr(13)), If(wDIV = 3, Val(gr(23)), If(wDIV = 4, Val(gr(33)), If(wDIV = 5, Val(gr(43)), If(wDIV = 6, Val(gr(53)), If(wDIV = 7, Val(gr(63)), If(wDIV = 8, Val(kojin3(3)), If(wDIV = 9, Val(kojin3(13)), If(wDIV = 10, Val(kojin4(3)), If(wDIV = 11, Val(kojin4(13)), If(wDIV = 12, Val(kojin4(23)), If(wDIV = 13, Val(kojin4(33)), If(wDIV = 14, Val(kojin4(43)), If(wDIV = 15, Val(kojin4(53)), If(wDIV = 16, Val(kojin4(63)), If(wDIV = 17, Val(kojin5(3)), If(wDIV = 18, Val(kojin5(13)), 0))))))))))))))))))
                            SqlTxt &= ",J0014 = " & If(wDIV = 1, Val(gr(4)), If(wDIV = 2, Val(gr(14)), If(wDIV = 3, Val(gr(24)), If(wDIV = 4, Val(gr(34)), If(wDIV = 5, Val(gr(44)), If(wDIV = 6, Val(gr(54)), If(wDIV = 7, Val(gr(64)), If(wDIV = 8, Val(kojin3(4)), If(wDIV = 9, Val(kojin3(14)), If(wDIV = 10, Val(kojin4(4)), If(wDIV = 11, Val(kojin4(14)), If(wDIV = 12, Val(kojin4(24)), If(wDIV = 13, Val(kojin4(34)), If(wDIV = 14, Val(kojin4(44)), If(wDIV = 15, Val(kojin4(54)), If(wDIV = 16, Val(kojin4(64)), If(wDIV = 17, Val(kojin5(4)), If(wDIV = 18, Val(kojin5(14)), 0))))))))))))))))))
                            SqlTxt &= ",J0015 = " & If(wDIV = 1, Val(gr(5)), If(wDIV = 2, Val(gr(15)), If(wDIV = 3, Val(gr(25)), If(wDIV = 4, Val(gr(35)), If(wDIV = 5, Val(gr(45)), If(wDIV = 6, Val(gr(55)), If(wDIV = 7, Val(gr(65)), If(wDIV = 8, Val(kojin3(5)), If(wDIV = 9, Val(kojin3(15)), If(wDIV = 10, Val(kojin4(5)), If(wDIV = 11, Val(kojin4(15)), If(wDIV = 12, Val(kojin4(25)), If(wDIV = 13, Val(kojin4(35)), If(wDIV = 14, Val(kojin4(45)), If(wDIV = 15, Val(kojin4(55)), If(wDIV = 16, Val(kojin4(65)), If(wDIV = 17, Val(kojin5(5)), If(wDIV = 18, Val(kojin5(15)), 0))))))))))))))))))
                            SqlTxt &= ",J0016 = " & If(wDIV = 1, Val(gr(6)), If(wDIV = 2, Val(gr(16)), If(wDIV = 3, Val(gr(26)), If(wDIV = 4, Val(gr(36)), If(wDIV = 5, Val(gr(46)), If(wDIV = 6, Val(gr(56)), If(wDIV = 7, Val(gr(66)), If(wDIV = 8, Val(kojin3(6)), If(wDIV = 9, Val(kojin3(16)), If(wDIV = 10, Val(kojin4(6)), If(wDIV = 11, Val(kojin4(16)), If(wDIV = 12, Val(kojin4(26)), If(wDIV = 13, Val(kojin4(36)), If(wDIV = 14, Val(kojin4(46)), If(wDIV = 15, Val(kojin4(56)), If(wDIV = 16, Val(kojin4(66)), If(wDIV = 17, Val(kojin5(6)), If(wDIV = 18, Val(kojin5(16)), 0))))))))))))))))))
                            ' J0017 alone is divided by 100000; for example, a field of 1234567 is
                            ' written as 12.34567.
                            SqlTxt &= ",J0017 = " & If(wDIV = 1, Val(gr(7)) / 100000, If(wDIV = 2, Val(gr(17)) / 100000, If(wDIV = 3, Val(gr(27)) / 100000, If(wDIV = 4, Val(gr(37)) / 100000, If(wDIV = 5, Val(gr(47)) / 100000, If(wDIV = 6, Val(gr(57)) / 100000, If(wDIV = 7, Val(gr(67)) / 100000, If(wDIV = 8, Val(kojin3(7)) / 100000, If(wDIV = 9, Val(kojin3(17)) / 100000, If(wDIV = 10, Val(kojin4(7)) / 100000, If(wDIV = 11, Val(kojin4(17)) / 100000, If(wDIV = 12, Val(kojin4(27)) / 100000, If(wDIV = 13, Val(kojin4(37)) / 100000, If(wDIV = 14, Val(kojin4(47)) / 100000, If(wDIV = 15, Val(kojin4(57)) / 100000, If(wDIV = 16, Val(kojin4(67)) / 100000, If(wDIV = 17, Val(kojin5(7)) / 100000, If(wDIV = 18, Val(kojin5(17)) / 100000, 0))))))))))))))))))
                            SqlTxt &= ",J0018 = " & If(wDIV = 1, Val(gr(8)), If(wDIV = 2, Val(gr(18)), If(wDIV = 3, Val(gr(28)), If(wDIV = 4, Val(gr(38)), If(wDIV = 5, Val(gr(48)), If(wDIV = 6, Val(gr(58)), If(wDIV = 7, Val(gr(68)), If(wDIV = 8, Val(kojin3(8)), If(wDIV = 9, Val(kojin3(18)), If(wDIV = 10, Val(kojin4(8)), If(wDIV = 11, Val(kojin4(18)), If(wDIV = 12, Val(kojin4(28)), If(wDIV = 13, Val(kojin4(38)), If(wDIV = 14, Val(kojin4(48)), If(wDIV = 15, Val(kojin4(58)), If(wDIV = 16, Val(kojin4(68)), If(wDIV = 17, Val(kojin5(8)), If(wDIV = 18, Val(kojin5(18)), 0))))))))))))))))))
                            SqlTxt &= ",J0019 = " & If(wDIV = 1, Val(gr(9)), If(wDIV = 2, Val(gr(19)), If(wDIV = 3, Val(gr(29)), If(wDIV = 4, Val(gr(39)), If(wDIV = 5, Val(gr(49)), If(wDIV = 6, Val(gr(59)), If(wDIV = 7, Val(gr(69)), If(wDIV = 8, Val(kojin3(9)), If(wDIV = 9, Val(kojin3(19)), If(wDIV = 10, Val(kojin4(9)), If(wDIV = 11, Val(kojin4(19)), If(wDIV = 12, Val(kojin4(29)), If(wDIV = 13, Val(kojin4(39)), If(wDIV = 14, Val(kojin4(49)), If(wDIV = 15, Val(kojin4(59)), If(wDIV = 16, Val(kojin4(69)), If(wDIV = 17, Val(kojin5(9)), If(wDIV = 18, Val(kojin5(19)), 0))))))))))))))))))
                            ' Every written row gets SEL 0 and today's date as CDATE text, whether
                            ' it was updated or inserted.
                            SqlTxt &= ",SEL = 0"
                            SqlTxt &= ",CDATE = '" & Date.Today & "'"

                            SqlTxt &= " WHERE "
                            ' Because only CHKKEY is matched, a rerun over the same range
                            ' overwrites the earlier row for the same year, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, HCD
                            ' and DIV instead of adding another row.
                            SqlTxt &= "CHKKEY = '" & EscSqlLiteral(CHKKEY) & "'"

                            ' The INSERT is built only when ExecuteSql5 returns zero or less for
                            ' the UPDATE. Its column list and value list must stay in the same
                            ' order as each other and must carry the same values as the UPDATE, or
                            ' the two paths will store different rows.
                            If CInt(dbj.ExecuteSql5(SqlTxt)) <= 0 Then

                                SqlTxt = ""
                                SqlTxt &= "Insert Into JISY08F31A"
                                SqlTxt &= "  ("
                                SqlTxt &= "NENDO"
                                SqlTxt &= ",TUKI"
                                SqlTxt &= ",TCD"
                                SqlTxt &= ",HCD"
                                SqlTxt &= ",DIV"
                                SqlTxt &= ",CHKKEY"
                                SqlTxt &= ",J0001"
                                SqlTxt &= ",J0002"
                                SqlTxt &= ",J0003"
                                SqlTxt &= ",J0004"
                                SqlTxt &= ",J0010"
                                SqlTxt &= ",J0011"
                                SqlTxt &= ",J0012"
                                SqlTxt &= ",J0013"
                                SqlTxt &= ",J0014"
                                SqlTxt &= ",J0015"
                                SqlTxt &= ",J0016"
                                SqlTxt &= ",J0017"
                                SqlTxt &= ",J0018"
                                SqlTxt &= ",J0019"
                                SqlTxt &= ",SEL"
                                SqlTxt &= ",CDATE"
                                SqlTxt &= ") Values  ("
                                ' Values follow the column list in order: NENDO, a null TUKI,
                                ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, HCD, DIV and CHKKEY, then J0001 onward.
                                SqlTxt &= " '" & NENDO & "'"
                                SqlTxt &= ", null"
                                SqlTxt &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SqlTxt &= "," & Val(JISYFDW2(2, j)).ToString("000")
                                SqlTxt &= "," & i
                                SqlTxt &= ",'" & EscSqlLiteral(CHKKEY) & "'"
                                SqlTxt &= ", '" & EscSqlLiteral((If(wDIV = 1, gr(0), If(wDIV = 2, gr(10), If(wDIV = 3, gr(20), If(wDIV = 4, gr(30), If(wDIV = 5, gr(40), If(wDIV = 6, gr(50), If(wDIV = 7, gr(60), If(wDIV = 8, kojin3(0), If(wDIV = 9, kojin3(10), If(wDIV = 10, kojin4(0), If(wDIV = 11, kojin4(10), If(wDIV = 12, kojin4(20), If(wDIV = 13, kojin4(30), If(wDIV = 14, kojin4(40), If(wDIV = 15, kojin4(50), If(wDIV = 16, kojin4(60), If(wDIV = 17, kojin5(0), If(wDIV = 18, kojin5(10), " "))))))))))))))))))).Trim) & "'"
                                SqlTxt &= ",'" & EscSqlLiteral(If(wJ0002.Trim <> "", Mid(wJ0002, 1, 2).Trim, "")) & "'"
                                SqlTxt &= ",'" & EscSqlLiteral(If(wJ0002.Trim <> "", Mid(wJ0002, 3, 2).Trim, "")) & "'"
                                SqlTxt &= ",'" & EscSqlLiteral(If(wJ0002.Trim <> "", Mid(wJ0002, 5, 2).Trim, "")) & "'"
                                ' This is the same J0010 lookup as in the UPDATE, so both paths
                                ' store the same name for a given first field.
                                If DPNENDO.Trim <> "" And wJ0002.Trim <> "" Then
                                    SqlTxt &= ", '" & EscSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscSqlLiteral(wJ0002.Trim) & "'")) & "'"
                                Else
                                    SqlTxt &= ",''"
                                End If
                                SqlTxt &= "," & If(wDIV = 1, Val(gr(1)), If(wDIV = 2, Val(gr(11)), If(wDIV = 3, Val(gr(21)), If(wDIV = 4, Val(gr(31)), If(wDIV = 5, Val(gr(41)), If(wDIV = 6, Val(gr(51)), If(wDIV = 7, Val(gr(61)), If(wDIV = 8, Val(kojin3(1)), If(wDIV = 9, Val(kojin3(11)), If(wDIV = 10, Val(kojin4(1)), If(wDIV = 11, Val(kojin4(11)), If(wDIV = 12, Val(kojin4(21)), If(wDIV = 13, Val(kojin4(31)), If(wDIV = 14, Val(kojin4(41)), If(wDIV = 15, Val(kojin4(51)), If(wDIV = 16, Val(kojin4(61)), If(wDIV = 17, Val(kojin5(1)), If(wDIV = 18, Val(kojin5(11)), 0))))))))))))))))))
                                SqlTxt &= "," & If(wDIV = 1, Val(gr(2)), If(wDIV = 2, Val(gr(12)), If(wDIV = 3, Val(gr(22)), If(wDIV = 4, Val(gr(32)), If(wDIV = 5, Val(gr(42)), If(wDIV = 6, Val(gr(52)), If(wDIV = 7, Val(gr(62)), If(wDIV = 8, Val(kojin3(2)), If(wDIV = 9, Val(kojin3(12)), If(wDIV = 10, Val(kojin4(2)), If(wDIV = 11, Val(kojin4(12)), If(wDIV = 12, Val(kojin4(22)), If(wDIV = 13, Val(kojin4(32)), If(wDIV = 14, Val(kojin4(42)), If(wDIV = 15, Val(kojin4(52)), If(wDIV = 16, Val(kojin4(62)), If(wDIV = 17, Val(kojin5(2)), If(wDIV = 18, Val(kojin5(12)), 0))))))))))))))))))
                                SqlTxt &= "," & If(wDIV = 1, Val(gr(3)), If(wDIV = 2, Val(gr(13)), If(wDIV = 3, Val(gr(23)), If(wDIV = 4, Val(gr(33)), If(wDIV = 5, Val(gr(43)), If(wDIV = 6, Val(gr(53)), If(wDIV = 7, Val(gr(63)), If(wDIV = 8, Val(kojin3(3)), If(wDIV = 9, Val(kojin3(13)), If(wDIV = 10, Val(kojin4(3)), If(wDIV = 11, Val(kojin4(13)), If(wDIV = 12, Val(kojin4(23)), If(wDIV = 13, Val(kojin4(33)), If(wDIV = 14, Val(kojin4(43)), If(wDIV = 15, Val(kojin4(53)), If(wDIV = 16, Val(kojin4(63)), If(wDIV = 17, Val(kojin5(3)), If(wDIV = 18, Val(kojin5(13)), 0))))))))))))))))))
                                SqlTxt &= "," & If(wDIV = 1, Val(gr(4)), If(wDIV = 2, Val(gr(14)), If(wDIV = 3, Val(gr(24)), If(wDIV = 4, Val(gr(34)), If(wDIV = 5, Val(gr(44)), If(wDIV = 6, Val(gr(54)), If(wDIV = 7, Val(gr(64)), If(wDIV = 8, Val(kojin3(4)), If(wDIV = 9, Val(kojin3(14)), If(wDIV = 10, Val(kojin4(4)), If(wDIV = 11, Val(kojin4(14)), If(wDIV = 12, Val(kojin4(24)), If(wDIV = 13, Val(kojin4(34)), If(wDIV = 14, Val(kojin4(44)), If(wDIV = 15, Val(kojin4(54)), If(wDIV = 16, Val(kojin4(64)), If(wDIV = 17, Val(kojin5(4)), If(wDIV = 18, Val(kojin5(14)), 0))))))))))))))))))
                                SqlTxt &= "," & If(wDIV = 1, Val(gr(5)), If(wDIV = 2, Val(gr(15)), If(wDIV = 3, Val(gr(25)), If(wDIV = 4, Val(gr(35)), If(wDIV = 5, Val(gr(45)), If(wDIV = 6, Val(gr(55)), If(wDIV = 7, Val(gr(65)), If(wDIV = 8, Val(kojin3(5)), If(wDIV = 9, Val(kojin3(15)), If(wDIV = 10, Val(kojin4(5)), If(wDIV = 11, Val(kojin4(15)), If(wDIV = 12, Val(kojin4(25)), If(wDIV = 13, Val(kojin4(35)), If(wDIV = 14, Val(kojin4(45)), If(wDIV = 15, Val(kojin4(55)), If(wDIV = 16, Val(kojin4(65)), If(wDIV = 17, Val(kojin5(5)), If(wDIV = 18, Val(kojin5(15)), 0))))))))))))))))))
                                SqlTxt &= "," & If(wDIV = 1, Val(gr(6)), If(wDIV = 2, Val(gr(16)), If(wDIV = 3, Val(gr(26)), If(wDIV = 4, Val(gr(36)), If(wDIV = 5, Val(gr(46)), If(wDIV = 6, Val(gr(56)), If(wDIV = 7, Val(gr(66)), If(wDIV = 8, Val(kojin3(6)), If(wDIV = 9, Val(kojin3(16)), If(wDIV = 10, Val(kojin4(6)), If(wDIV = 11, Val(kojin4(16)), If(wDIV = 12, Val(kojin4(26)), If(wDIV = 13, Val(kojin4(36)), If(wDIV = 14, Val(kojin4(46)), If(wDIV = 15, Val(kojin4(56)), If(wDIV = 16, Val(kojin4(66)), If(wDIV = 17, Val(kojin5(6)), If(wDIV = 18, Val(kojin5(16)), 0))))))))))))))))))
                                ' As in the UPDATE, the eighth field of the block is divided by
                                ' 100000 for J0017.
                                SqlTxt &= "," & If(wDIV = 1, Val(gr(7)) / 100000, If(wDIV = 2, Val(gr(17)) / 100000, If(wDIV = 3, Val(gr(27)) / 100000, If(wDIV = 4, Val(gr(37)) / 100000, If(wDIV = 5, Val(gr(47)) / 100000, If(wDIV = 6, Val(gr(57)) / 100000, If(wDIV = 7, Val(gr(67)) / 100000, If(wDIV = 8, Val(kojin3(7)) / 100000, If(wDIV = 9, Val(kojin3(17)) / 100000, If(wDIV = 10, Val(kojin4(7)) / 100000, If(wDIV = 11, Val(kojin4(17)) / 100000, If(wDIV = 12, Val(kojin4(27)) / 100000, If(wDIV = 13, Val(kojin4(37)) / 100000, If(wDIV = 14, Val(kojin4(47)) / 100000, If(wDIV = 15, Val(kojin4(57)) / 100000, If(wDIV = 16, Val(kojin4(67)) / 100000, If(wDIV = 17, Val(kojin5(7)) / 100000, If(wDIV = 18, Val(kojin5(17)) / 100000, 0))))))))))))))))))
                                SqlTxt &= "," & If(wDIV = 1, Val(gr(8)), If(wDIV = 2, Val(gr(18)), If(wDIV = 3, Val(gr(28)), If(wDIV = 4, Val(gr(38)), If(wDIV = 5, Val(gr(48)), If(wDIV = 6, Val(gr(58)), If(wDIV = 7, Val(gr(68)), If(wDIV = 8, Val(kojin3(8)), If(wDIV = 9, Val(kojin3(18)), If(wDIV = 10, Val(kojin4(8)), If(wDIV = 11, Val(kojin4(18)), If(wDIV = 12, Val(kojin4(28)), If(wDIV = 13, Val(kojin4(38)), If(wDIV = 14, Val(kojin4(48)), If(wDIV = 15, Val(kojin4(58)), If(wDIV = 16, Val(kojin4(68)), If(wDIV = 17, Val(kojin5(8)), If(wDIV = 18, Val(kojin5(18)), 0))))))))))))))))))
                                SqlTxt &= "," & If(wDIV = 1, Val(gr(9)), If(wDIV = 2, Val(gr(19)), If(wDIV = 3, Val(gr(29)), If(wDIV = 4, Val(gr(39)), If(wDIV = 5, Val(gr(49)), If(wDIV = 6, Val(gr(59)), If(wDIV = 7, Val(gr(69)), If(wDIV = 8, Val(kojin3(9)), If(wDIV = 9, Val(kojin3(19)), If(wDIV = 10, Val(kojin4(9)), If(wDIV = 11, Val(kojin4(19)), If(wDIV = 12, Val(kojin4(29)), If(wDIV = 13, Val(kojin4(39)), If(wDIV = 14, Val(kojin4(49)), If(wDIV = 15, Val(kojin4(59)), If(wDIV = 16, Val(kojin4(69)), If(wDIV = 17, Val(kojin5(9)), If(wDIV = 18, Val(kojin5(19)), 0))))))))))))))))))
                                SqlTxt &= "," & "0"
                                SqlTxt &= ", '" & Date.Today & "'"
                                SqlTxt &= ")"

                                ' The INSERT's return value is not used, and the loop moves on to
                                ' the next row.
                                dbj.ExecuteSql5(SqlTxt)
                            End If
                        End If
                    End If
                Next j
            Next i


        Catch ex As Exception
            ' The rethrown exception puts the method name in front of the message and keeps the
            ' original as InnerException, so a failure on any row ends the whole run instead of
            ' skipping that row.
            Throw New Exception("DJIY07035F11 " & ex.Message, ex)
        End Try

        ' True is reached whenever both loops complete, even if no row qualified and nothing was
        ' written.
        DJIY07035F11 = True
    End Function

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a SQL string literal; for example, a'b
    ''' becomes a''b. Nothing becomes an empty string, so a missing value is stored as ''.
    ''' </summary>
    Private Shared Function EscSqlLiteral(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

End Class
