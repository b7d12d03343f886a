' Copies columns of the two-dimensional work array JISYFDW2 into table JISY09F31. Each column can
' produce one database row per 別紙番号 from 1 to 7, written as an update first and then an insert,
' keyed on CHKKEY. Each column carries a two-digit year in row 0, an HCD in row 2, filter values
' in rows 3 and 7, and an 80-value payload in rows 8 to 87 that is cut into ten-value blocks, one
' block per 別紙番号. A column is written only if rows 7 and 3 hold "Y08031F" and "01", its year text
' falls in the requested range, and its HCD passes the ワーク有 check against 保険者マスタ. JISYFDW2 must be
' filled before the call, and Refer, ワーク有, EscapeSqlText and dbj.ExecuteSql5 supply the lookups,
' quoting and execution.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing, and any exception is rethrown, so a normal
    ''' return is True. g開始年度 and g終了年度 are compared as strings with the year text built from each
    ''' column, so they must use the same text form to filter as intended.
    ''' </summary>
    Public Function DJIY08031F11(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        DJIY08031F11 = False

        Try

            ' Without the array there is nothing to write, so this returns False before any
            ' database call.
            If JISYFDW2 Is Nothing Then
                DJIY08031F11 = False
                Exit Function
            End If

            Dim strsql As String = ""
            ' Holds the first value of the current sheet's block, a code string whose characters
            ' 1–2, 3–4 and 5–6 become J0002 to J0004.
            Dim 別紙番号ＣＤ As String

            ' The Exit For below leaves only the column loop, so every column is scanned again for
            ' each of the seven sheet numbers. A single qualifying column can therefore produce up
            ' to seven rows, told apart by DIV and the last two digits of CHKKEY.
            For 別紙番号 As Integer = 1 To 7

                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' The first column with an empty row 0 ends the scan for this sheet number,
                    ' and later columns are never read, so data must be packed from column 0.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                    ' Per-column copy in which J0011_20(k) = JISYFDW2(k + 8, i). Sheet n reads
                    ' indices (n-1)*10 to (n-1)*10+9. For example, sheet 3 uses index 20 for its
                    ' code and 21 to 29 for its numbers, which are array rows 28 to 37.
                    Dim J0011_20(79) As String

                    J0011_20(0) = JISYFDW2(8, i)
                    J0011_20(1) = JISYFDW2(9, i)
                    J0011_20(2) = JISYFDW2(10, i)
                    J0011_20(3) = JISYFDW2(11, i)
                    J0011_20(4) = JISYFDW2(12, i)
                    J0011_20(5) = JISYFDW2(13, i)
                    J0011_20(6) = JISYFDW2(14, i)
                    J0011_20(7) = JISYFDW2(15, i)
                    J0011_20(8) = JISYFDW2(16, i)
                    J0011_20(9) = JISYFDW2(17, i)
                    J0011_20(10) = JISYFDW2(18, i)
                    J0011_20(11) = JISYFDW2(19, i)
                    J0011_20(12) = JISYFDW2(20, i)
                    J0011_20(13) = JISYFDW2(21, i)
                    J0011_20(14) = JISYFDW2(22, i)
                    J0011_20(15) = JISYFDW2(23, i)
                    J0011_20(16) = JISYFDW2(24, i)
                    J0011_20(17) = JISYFDW2(25, i)
                    J0011_20(18) = JISYFDW2(26, i)
                    J0011_20(19) = JISYFDW2(27, i)
                    J0011_20(20) = JISYFDW2(28, i)

                    J0011_20(21) = JISYFDW2(29, i)
                    J0011_20(22) = JISYFDW2(30, i)
                    J0011_20(23) = JISYFDW2(31, i)
                    J0011_20(24) = JISYFDW2(32, i)
                    J0011_20(25) = JISYFDW2(33, i)
                    J0011_20(26) = JISYFDW2(34, i)
                    J0011_20(27) = JISYFDW2(35, i)
                    J0011_20(28) = JISYFDW2(36, i)
                    J0011_20(29) = JISYFDW2(37, i)
                    J0011_20(30) = JISYFDW2(38, i)

                    J0011_20(31) = JISYFDW2(39, i)
                    J0011_20(32) = JISYFDW2(40, i)
                    J0011_20(33) = JISYFDW2(41, i)
                    J0011_20(34) = JISYFDW2(42, i)
                    J0011_20(35) = JISYFDW2(43, i)
                    J0011_20(36) = JISYFDW2(44, i)
                    J0011_20(37) = JISYFDW2(45, i)
                    J0011_20(38) = JISYFDW2(46, i)
                    J0011_20(39) = JISYFDW2(47, i)
                    J0011_20(40) = JISYFDW2(48, i)

                    J0011_20(41) = JISYFDW2(49, i)
                    J0011_20(42) = JISYFDW2(50, i)
                    J0011_20(43) = JISYFDW2(51, i)
                    J0011_20(44) = JISYFDW2(52, i)
                    J0011_20(45) = JISYFDW2(53, i)
                    J0011_20(46) = JISYFDW2(54, i)
                    J0011_20(47) = JISYFDW2(55, i)
                    J0011_20(48) = JISYFDW2(56, i)
                    J0011_20(49) = JISYFDW2(57, i)
                    J0011_20(50) = JISYFDW2(58, i)

                    J0011_20(51) = JISYFDW2(59, i)
                    J0011_20(52) = JISYFDW2(60, i)
                    J0011_20(53) = JISYFDW2(61, i)
                    J0011_20(54) = JISYFDW2(62, i)
                    J0011_20(55) = JISYFDW2(63, i)
                    J0011_20(56) = JISYFDW2(64, i)
                    J0011_20(57) = JISYFDW2(65, i)
                    J0011_20(58) = JISYFDW2(66, i)
                    J0011_20(59) = JISYFDW2(67, i)
                    J0011_20(60) = JISYFDW2(68, i)

                    J0011_20(61) = JISYFDW2(69, i)
                    J0011_20(62) = JISYFDW2(70, i)
                    J0011_20(63) = JISYFDW2(71, i)
                    J0011_20(64) = JISYFDW2(72, i)
                    J0011_20(65) = JISYFDW2(73, i)
                    J0011_20(66) = JISYFDW2(74, i)
                    J0011_20(67) = JISYFDW2(75, i)
                    J0011_20(68) = JISYFDW2(76, i)
                    J0011_20(69) = JISYFDW2(77, i)
                    J0011_20(70) = JISYFDW2(78, i)

                    J0011_20(71) = JISYFDW2(79, i)
                    J0011_20(72) = JISYFDW2(80, i)
                    J0011_20(73) = JISYFDW2(81, i)
                    J0011_20(74) = JISYFDW2(82, i)
                    J0011_20(75) = JISYFDW2(83, i)
                    J0011_20(76) = JISYFDW2(84, i)
                    J0011_20(77) = JISYFDW2(85, i)
                    J0011_20(78) = JISYFDW2(86, i)
                    J0011_20(79) = JISYFDW2(87, i)

                    ' Row 0 holds a year offset from 2000: "25" gives 25 + 2000 = 2025, then
                    ' "20250101". Val returns 0 for non-numeric text, which yields "20000101".
                    Dim 年度 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' Rebuilds "2025/01/01" and parses it. The Date is then implicitly converted
                    ' to String, so s年度 follows the current culture's date format, and that text
                    ' is what the range test, NENDO and the Refer filter all see.
                    Dim s年度 As String = DateTime.Parse(年度.Substring(0, 4) & "/" & 年度.Substring(4, 2) & "/" & 年度.Substring(6, 2))

                    ' The range tests compare text, not dates. And evaluates every operand rather
                    ' than stopping at the first false one.
                    If JISYFDW2(7, i) = "Y08031F" And JISYFDW2(3, i) = "01" And
                        s年度 >= g開始年度 And
                        s年度 <= g終了年度 Then

                        Dim JFKEY1 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The key is the four-digit year, then "000000", then the prefecture
                        ' number, the HCD padded to 3 digits and the sheet number padded to 2.
                        ' Year 2025, prefecture "13", HCD "7" and sheet 3 give
                        ' "20250000001300703". The same key drives the UPDATE's WHERE and the
                        ' inserted CHKKEY, so rerunning updates existing rows instead of adding
                        ' new ones.
                        Dim JFKEY2對象 As String = System.DateTime.Parse(s年度).ToString("yyyy") & "000000" & JFKEY1 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(別紙番号.ToString).ToString("00")

                        ' Columns whose HCD fails the ワーク有 check against 保険者マスタ with SEL=1 are
                        ' skipped for this sheet. The code then chosen is the block's first value
                        ' at index (n-1)*10, and the " " fallback applies only outside 1 to 7.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                            別紙番号ＣＤ = If(別紙番号 = 1, J0011_20(0), If(別紙番号 = 2, J0011_20(10), If(別紙番号 = 3, J0011_20(20), If(別紙番号 = 4, J0011_20(30), If(別紙番号 = 5, J0011_20(40), If(別紙番号 = 6, J0011_20(50), If(別紙番号 = 7, J0011_20(60), " ")))))))

                            strsql = ""
                            strsql &= "UPDATE JISY09F31"
                            strsql &= "   SET "
                            strsql &= "NENDO = '" & s年度 & "'"
                            strsql &= ",TUKI = null"
                            ' TCD and HCD are written without quotes, so the prefecture number and
                            ' the zero-padded HCD go in as numeric literals.
                            strsql &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            strsql &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            strsql &= ",DIV = " & 別紙番号
                            strsql &= ",CHKKEY = '" & EscapeSqlText(JFKEY2對象) & "'"

                            ' J0001 holds the same block code as 別紙番号ＣＤ, trimmed.
                            strsql &= ",J0001 = '" & EscapeSqlText(If(別紙番号 = 1, J0011_20(0), If(別紙番号 = 2, J0011_20(10), If(別紙番号 = 3, J0011_20(20), If(別紙番号 = 4, J0011_20(30), If(別紙番号 = 5, J0011_20(40), If(別紙番号 = 6, J0011_20(50), If(別紙番号 = 7, J0011_20(60), " "))))))).Trim) & "'"
                            ' The code "010203" splits into "01", "02" and "03" for J0002 to
                            ' J0004. A blank code gives three empty strings, and a shorter code
                            ' leaves the trailing parts empty because Mid past the end returns "".
                            strsql &= ",J0002 = '" & EscapeSqlText(If(別紙番号ＣＤ.Trim <> "", Mid(別紙番号ＣＤ, 1, 2).Trim, "")) & "'"
                            strsql &= ",J0003 = '" & EscapeSqlText(If(別紙番号ＣＤ.Trim <> "", Mid(別紙番号ＣＤ, 3, 2).Trim, "")) & "'"
                            strsql &= ",J0004 = '" & EscapeSqlText(If(別紙番号ＣＤ.Trim <> "", Mid(別紙番号ＣＤ, 5, 2).Trim, "")) & "'"
                            ' J0010 is the 中名称 from 附表事業名 for this year text and code with 区分=2. A
                            ' blank code skips the lookup and stores an empty name.
                            If 年度.Trim <> "" And 別紙番号ＣＤ.Trim <> "" Then
                                strsql &= ",J0010 = '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "'" & " AND 区分=2 AND CD='" & EscapeSqlText(別紙番号ＣＤ.Trim) & "'")) & "'"
                            Else
                                strsql &= ",J0010 = ''"
                            End If

                            ' J0011 to J0019 take block offsets 1 to 9 through Val, so blank or
                            ' non-numeric text becomes 0.
                            strsql &= ",J0011 = " & If(別紙番号 = 1, Val(J0011_20(1)), If(別紙番号 = 2, Val(J0011_20(11)), If(別紙番号 = 3, Val(J0011_20(21)), If(別紙番号 = 4, Val(J0011_20(31)), If(別紙番号 = 5, Val(J0011_20(41)), If(別紙番号 = 6, Val(J0011_20(51)), If(別紙番号 = 7, Val(J0011_20(61)), 0)))))))
                            strsql &= ",J0012 = " & If(別紙番号 = 1, Val(J0011_20(2)), If(別紙番号 = 2, Val(J0011_20(12)), If(別紙番号 = 3, Val(J0011_20(22)), If(別紙番号 = 4, Val(J0011_20(32)), If(別紙番号 = 5, Val(J0011_20(42)), If(別紙番号 = 6, Val(J0011_20(52)), If(別紙番号 = 7, Val(J0011_20(62)), 0)))))))
                            strsql &= ",J0013 = " & If(別紙番号 = 1, Val(J0011_20(3)), If(別紙番号 = 2, Val(J0011_20(13)), If(別紙番号 = 3, Val(J0011_20(23)), If(別紙番号 = 4, Val(J0011_20(33)), If(別紙番号 = 5, Val(J0011_20(43)), If(別紙番号 = 6, Val(J0011_20(53)), If(別紙番号 = 7, Val(J0011_20(63)), 0)))))))
                            strsql &= ",J0014 = " & If(別紙番号 = 1, Val(J0011_20(4)), If(別紙番号 = 2, Val(J0011_20(14)), If(別紙番号 = 3, Val(J0011_20(24)), If(別紙番号 = 4, Val(J0011_20(34)), If(別紙番号 = 5, Val(J0011_20(44)), If(別紙番号 = 6, Val(J0011_20(54)), If(別紙番号 = 7, Val(J0011_20(64)), 0)))))))
                            strsql &= ",J0015 = " & If(別紙番号 = 1, Val(J0011_20(5)), If(別紙番号 = 2, Val(J0011_20(15)), If(別紙番号 = 3, Val(J0011_20(25)), If(別紙番号 = 4, Val(J0011_20(35)), If(別紙番号 = 5, Val(J0011_20(45)), If(別紙番号 = 6, Val(J0011_20(55)), If(別紙番号 = 7, Val(J0011_20(65)), 0)))))))
                            strsql &= ",J0016 = " & If(別紙番号 = 1, Val(J0011_20(6)), If(別紙番号 = 2, Val(J0011_20(16)), If(別紙番号 = 3, Val(J0011_20(26)), If(別紙番号 = 4, Val(J0011_20(36)), If(別紙番号 = 5, Val(J0011_20(46)), If(別紙番号 = 6, Val(J0011_20(56)), If(別紙番号 = 7, Val(J0011_20(66)), 0)))))))
                            ' Offset 7 is scaled down by 100000, so "1234567" is stored as
                            ' 12.34567.
                            strsql &= ",J0017 = " & If(別紙番号 = 1, Val(J0011_20(7)) / 100000, If(別紙番号 = 2, Val(J0011_20(17)) / 100000, If(別紙番号 = 3, Val(J0011_20(27)) / 100000, If(別紙番号 = 4, Val(J0011_20(37)) / 100000, If(別紙番号 = 5, Val(J0011_20(47)) / 100000, If(別紙番号 = 6, Val(J0011_20(57)) / 100000, If(別紙番号 = 7, Val(J0011_20(67)) / 100000, 0)))))))
                            strsql &= ",J0018 = " & If(別紙番号 = 1, Val(J0011_20(8)), If(別紙番号 = 2, Val(J0011_20(18)), If(別紙番号 = 3, Val(J0011_20(28)), If(別紙番号 = 4, Val(J0011_20(38)), If(別紙番号 = 5, Val(J0011_20(48)), If(別紙番号 = 6, Val(J0011_20(58)), If(別紙番号 = 7, Val(J0011_20(68)), 0)))))))
                            strsql &= ",J0019 = " & If(別紙番号 = 1, Val(J0011_20(9)), If(別紙番号 = 2, Val(J0011_20(19)), If(別紙番号 = 3, Val(J0011_20(29)), If(別紙番号 = 4, Val(J0011_20(39)), If(別紙番号 = 5, Val(J0011_20(49)), If(別紙番号 = 6, Val(J0011_20(59)), If(別紙番号 = 7, Val(J0011_20(69)), 0)))))))
                            ' Every write, whether update or insert, resets SEL to 0 and stamps
                            ' CDATE with today's date as text.
                            strsql &= ",SEL = " & "0"
                            strsql &= ",CDATE = '" & DateTime.Today & "'"
                            strsql &= " WHERE "
                            strsql &= "CHKKEY = '" & EscapeSqlText(JFKEY2對象) & "'"
                            ' ExecuteSql5's result is read as the number of affected rows. Zero
                            ' means no row had this CHKKEY, so the same values are inserted
                            ' instead. The column list and the value list below must stay in
                            ' matching order.
                            If CInt(dbj.ExecuteSql5(strsql)) <= 0 Then
                                strsql = ""
                                strsql &= "Insert Into JISY09F31"
                                strsql &= "  ("
                                strsql &= "NENDO"
                                strsql &= ",TUKI"
                                strsql &= ",TCD"
                                strsql &= ",HCD"
                                strsql &= ",DIV"
                                strsql &= ",CHKKEY"
                                strsql &= ",J0001"
                                strsql &= ",J0002"
                                strsql &= ",J0003"
                                strsql &= ",J0004"
                                strsql &= ",J0010"
                                strsql &= ",J0011"
                                strsql &= ",J0012"
                                strsql &= ",J0013"
                                strsql &= ",J0014"
                                strsql &= ",J0015"
                                strsql &= ",J0016"
                                strsql &= ",J0017"
                                strsql &= ",J0018"
                                strsql &= ",J0019"
                                strsql &= ",SEL"
                                strsql &= ",CDATE"
                                strsql &= ") Values  ("
                                ' These values mirror the UPDATE assignments one for one, in the
                                ' same order, so a change to one side needs the same change on the
                                ' other.
                                strsql &= " '" & s年度 & "'"
                                strsql &= ", null"
                                strsql &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                strsql &= "," & Val(JISYFDW2(2, i)).ToString("000")
                                strsql &= "," & 別紙番号
                                strsql &= ",'" & EscapeSqlText(JFKEY2對象) & "'"
                                strsql &= ", '" & EscapeSqlText(If(別紙番号 = 1, J0011_20(0), If(別紙番号 = 2, J0011_20(10), If(別紙番号 = 3, J0011_20(20), If(別紙番号 = 4, J0011_20(30), If(別紙番号 = 5, J0011_20(40), If(別紙番号 = 6, J0011_20(50), If(別紙番号 = 7, J0011_20(60), " "))))))).Trim) & "'"
                                strsql &= ",'" & EscapeSqlText(If(別紙番号ＣＤ.Trim <> "", Mid(別紙番号ＣＤ, 1, 2).Trim, "")) & "'"
                                strsql &= ",'" & EscapeSqlText(If(別紙番号ＣＤ.Trim <> "", Mid(別紙番号ＣＤ, 3, 2).Trim, "")) & "'"
                                strsql &= ",'" & EscapeSqlText(If(別紙番号ＣＤ.Trim <> "", Mid(別紙番号ＣＤ, 5, 2).Trim, "")) & "'"
                                If 年度.Trim <> "" And 別紙番号ＣＤ.Trim <> "" Then
                                    strsql &= ", '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & s年度 & "'" & " AND 区分=2 AND CD='" & EscapeSqlText(別紙番号ＣＤ.Trim) & "'")) & "'"
                                Else
                                    strsql &= ",''"
                                End If
                                strsql &= "," & If(別紙番号 = 1, Val(J0011_20(1)), If(別紙番号 = 2, Val(J0011_20(11)), If(別紙番号 = 3, Val(J0011_20(21)), If(別紙番号 = 4, Val(J0011_20(31)), If(別紙番号 = 5, Val(J0011_20(41)), If(別紙番号 = 6, Val(J0011_20(51)), If(別紙番号 = 7, Val(J0011_20(61)), 0)))))))
                                strsql &= "," & If(別紙番号 = 1, Val(J0011_20(2)), If(別紙番号 = 2, Val(J0011_20(12)), If(別紙番号 = 3, Val(J0011_20(22)), If(別紙番号 = 4, Val(J0011_20(32)), If(別紙番号 = 5, Val(J0011_20(42)), If(別紙番号 = 6, Val(J0011_20(52)), If(別紙番号 = 7, Val(J0011_20(62)), 0)))))))
                                strsql &= "," & If(別紙番号 = 1, Val(J0011_20(3)), If(別紙番号 = 2, Val(J0011_20(13)), If(別紙番号 = 3, Val(J0011_20(23)), If(別紙番号 = 4, Val(J0011_20(33)), If(別紙番号 = 5, Val(J0011_20(43)), If(別紙番号 = 6, Val(J0011_20(53)), If(別紙番号 = 7, Val(J0011_20(63)), 0)))))))
                                strsql &= "," & If(別紙番号 = 1, Val(J0011_20(4)), If(別紙番号 = 2, Val(J0011_20(14)), If(別紙番号 = 3, Val(J0011_20(24)), If(別紙番号 = 4, Val(J0011_20(34)), If(別紙番号 = 5, Val(J0011_20(44)), If(別紙番号 = 6, Val(J0011_20(54)), If(別紙番号 = 7, Val(J0011_20(64)), 0)))))))
                                strsql &= "," & If(別紙番号 = 1, Val(J0011_20(5)), If(別紙番号 = 2, Val(J0011_20(15)), If(別紙番号 = 3, Val(J0011_20(25)), If(別紙番号 = 4, Val(J0011_20(35)), If(別紙番号 = 5, Val(J0011_20(45)), If(別紙番号 = 6, Val(J0011_20(55)), If(別紙番号 = 7, Val(J0011_20(65)), 0)))))))
                                strsql &= "," & If(別紙番号 = 1, Val(J0011_20(6)), If(別紙番号 = 2, Val(J0011_20(16)), If(別紙番号 = 3, Val(J0011_20(26)), If(別紙番号 = 4, Val(J0011_20(36)), If(別紙番号 = 5, Val(J0011_20(46)), If(別紙番号 = 6, Val(J0011_20(56)), If(別紙番号 = 7, Val(J0011_20(66)), 0)))))))
                                strsql &= "," & If(別紙番号 = 1, Val(J0011_20(7)) / 100000, If(別紙番号 = 2, Val(J0011_20(17)) / 100000, If(別紙番号 = 3, Val(J0011_20(27)) / 100000, If(別紙番号 = 4, Val(J0011_20(37)) / 100000, If(別紙番号 = 5, Val(J0011_20(47)) / 100000, If(別紙番号 = 6, Val(J0011_20(57)) / 100000, If(別紙番号 = 7, Val(J0011_20(67)) / 100000, 0)))))))
                                strsql &= "," & If(別紙番号 = 1, Val(J0011_20(8)), If(別紙番号 = 2, Val(J0011_20(18)), If(別紙番号 = 3, Val(J0011_20(28)), If(別紙番号 = 4, Val(J0011_20(38)), If(別紙番号 = 5, Val(J0011_20(48)), If(別紙番号 = 6, Val(J0011_20(58)), If(別紙番号 = 7, Val(J0011_20(68)), 0)))))))
                                strsql &= "," & If(別紙番号 = 1, Val(J0011_20(9)), If(別紙番号 = 2, Val(J0011_20(19)), If(別紙番号 = 3, Val(J0011_20(29)), If(別紙番号 = 4, Val(J0011_20(39)), If(別紙番号 = 5, Val(J0011_20(49)), If(別紙番号 = 6, Val(J0011_20(59)), If(別紙番号 = 7, Val(J0011_20(69)), 0)))))))
                                strsql &= "," & "0"
                                strsql &= ", '" & DateTime.Today & "'"
                                strsql &= ")"
                                ' The insert's return value is not read, so errors reach the
                                ' caller only as exceptions through the Catch below.
                                dbj.ExecuteSql5(strsql)
                            End If

                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' Keeps the original exception as InnerException and prefixes the method name. The
            ' caller receives an exception, not False.
            Throw New Exception("DJIY08031F11 " & ex.Message, ex) ' 例外をスロー

        End Try

        ' Reached only after every sheet number and column has been processed without an
        ' exception.
        DJIY08031F11 = True

    End Function


End Class
