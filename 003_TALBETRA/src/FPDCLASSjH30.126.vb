' Loads the yearly Y07021F records held in the JISYFDW2 work matrix into table JISY08F221, one row
' per year, insurer code and division number 1 to 15. The matrix is scanned fifteen times, once
' per division. For each record-01 row in the requested year range whose insurer passes the master
' check, the code fetches the matching record-02 and record-03 rows, picks the ten-field block
' belonging to the division, and splits it into code, name and numeric columns. Each row is keyed
' by CHKKEY: an UPDATE is tried first and an INSERT follows when the update reports no rows.
' JISYFDW2 must be filled before the call.
Imports System.Web
Partial Public Class FPDCLASSjH30

#Region "【印刷】障害者居住サービス等、外出支援サービス提供数（月報）内訳、支出状況内訳"

    ''' <summary>
    ''' Writes one JISY08F221 row per matching record and division. The two year bounds are compared
    ''' as text against NENDO, so they must use the same text form as a parsed Date turned into a
    ''' String. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes into TCD and into CHKKEY. Returns False only when JISYFDW2 is
    ''' Nothing, True after a full pass, and otherwise rethrows.
    ''' </summary>
    Public Function DJIY07021F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as False so that the early exit below reports failure without raising an
        ' exception.
        DJIY07021F11 = False
        Try
            ' With no work matrix there is nothing to scan, so the function returns False and
            ' touches no table.
            If JISYFDW2 Is Nothing Then
                DJIY07021F11 = False
                Exit Function
            End If

            ' Holds the UPDATE text first and, when needed, the INSERT text that replaces it.
            Dim SQL As String = ""
            Dim Dvs As Integer
            ' Division number 1 to 15. It picks which ten-field block of the record set is
            ' written, and it becomes DIV and the last two digits of CHKKEY, so each source record
            ' yields up to fifteen rows.
            For Dvs = 1 To 15

                ' The second dimension of JISYFDW2 indexes records and the first indexes fields.
                ' Each division pass walks every record again, so the lookups below repeat once
                ' per division.
                For j = 0 To JISYFDW2.GetLength(1) - 1
                    ' A blank year field marks the end of the used records. Exit For leaves only
                    ' this inner loop, so the next division still rescans from the first record.
                    If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then Exit For
                    ' Fields 8 to 87 of the current record, re-based so that pw2(0) is field 8.
                    ' Divisions 1 to 7 read ten-field blocks starting at pw2 indexes 0, 10, … 60;
                    ' for example, division 3 reads pw2(20) to pw2(29), which are fields 28 to 37.
                    Dim pw2 As String() = {JISYFDW2(8, j), JISYFDW2(9, j), JISYFDW2(10, j), JISYFDW2(11, j), JISYFDW2(12, j), JISYFDW2(13, j), JISYFDW2(14, j), JISYFDW2(15, j), JISYFDW2(16, j), JISYFDW2(17, j), JISYFDW2(18, j), JISYFDW2(19, j), JISYFDW2(20, j), JISYFDW2(21, j), JISYFDW2(22, j), JISYFDW2(23, j), JISYFDW2(24, j), JISYFDW2(25, j), JISYFDW2(26, j), JISYFDW2(27, j), JISYFDW2(28, j), JISYFDW2(29, j), JISYFDW2(30, j), JISYFDW2(31, j), JISYFDW2(32, j), JISYFDW2(33, j), JISYFDW2(34, j), JISYFDW2(35, j), JISYFDW2(36, j), JISYFDW2(37, j), JISYFDW2(38, j), JISYFDW2(39, j), JISYFDW2(40, j), JISYFDW2(41, j), JISYFDW2(42, j), JISYFDW2(43, j), JISYFDW2(44, j), JISYFDW2(45, j), JISYFDW2(46, j), JISYFDW2(47, j), JISYFDW2(48, j), JISYFDW2(49, j), JISYFDW2(50, j), JISYFDW2(51, j), JISYFDW2(52, j), JISYFDW2(53, j), JISYFDW2(54, j), JISYFDW2(55, j), JISYFDW2(56, j), JISYFDW2(57, j), JISYFDW2(58, j), JISYFDW2(59, j), JISYFDW2(60, j), JISYFDW2(61, j), JISYFDW2(62, j), JISYFDW2(63, j), JISYFDW2(64, j), JISYFDW2(65, j), JISYFDW2(66, j), JISYFDW2(67, j), JISYFDW2(68, j), JISYFDW2(69, j), JISYFDW2(70, j), JISYFDW2(71, j), JISYFDW2(72, j), JISYFDW2(73, j), JISYFDW2(74, j), JISYFDW2(75, j), JISYFDW2(76, j), JISYFDW2(77, j), JISYFDW2(78, j), JISYFDW2(79, j), JISYFDW2(80, j), JISYFDW2(81, j), JISYFDW2(82, j), JISYFDW2(83, j), JISYFDW2(84, j), JISYFDW2(85, j), JISYFDW2(86, j), JISYFDW2(87, j)}
                    ' Field 0 holds a two-digit year offset from 2000. A value of 25 gives "2025"
                    ' & "0101" = "20250101", the first of January of that year.
                    Dim gg As String = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") + "0101"
                    ' The parsed Date is stored in a String, so NENDO carries the Date's text form
                    ' in the current culture. That text is what is compared with the year bounds
                    ' and written into NENDO.
                    Dim NENDO As String = Date.Parse(gg.Substring(0, 4) & "/" & gg.Substring(4, 2) & "/" & gg.Substring(6, 2))
                    Dim NENDODO As String
                    Dim NENDOHCD As String
                    Dim CHKKEY As String
                    Dim JYOUI As String()
                    Dim JYOUT As String()
                    Dim JOBUN As String

                    ' Only record-type-01 rows of form Y07021F are driven here. Record types 02
                    ' and 03 are read through the lookups below instead of being processed on
                    ' their own. The year bounds are inclusive text comparisons.
                    If JISYFDW2(7, j) = "Y07021F" And
                       JISYFDW2(3, j) = "01" And
                       NENDO >= g開始年度 And
                       NENDO <= g終了年度 Then

                        ' NENDODO and NENDOHCD are per-division copies used to build CHKKEY and to
                        ' select the field block.
                        NENDODO = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        NENDOHCD = Dvs
                        ' The key is built as year, six zeros, prefecture code, three-digit HCD
                        ' and two-digit division. For example, year 2025, prefecture "13", HCD "5"
                        ' and division 1 give "2025" & "000000" & "13" & "005" & "01" =
                        ' "20250000001300501". The UPDATE below matches on this value alone.
                        CHKKEY = Date.Parse(NENDO).ToString("yyyy") & "000000" & NENDODO & Val(JISYFDW2(2, j)).ToString("000") & Integer.Parse(NENDOHCD).ToString("00")

                        ' Records whose HCD fails the ワーク有 check against 保険者マスタ with SEL=1 are
                        ' skipped for this division and write nothing.
                        If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' Looks up the REC=02 record with the same raw year field, TCD field
                            ' and HCD, searching from the record after the current one. Its blocks
                            ' at indexes 0, 10, … 60 feed divisions 8 to 14.
                            JYOUI = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021F AND REC=02 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                            ' The REC=03 record for the same keys supplies only its first block,
                            ' indexes 0 to 9, for division 15.
                            JYOUT = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021F AND REC=03 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)

                            ' Picks the block's code field: division 1 uses pw2(0), division 8
                            ' uses JYOUI(0), and division 15 uses JYOUT(0). It is kept untrimmed
                            ' so that the Mid slices below count character positions from the raw
                            ' value.
                            JOBUN = If(NENDOHCD = 1, pw2(0),
                                     If(NENDOHCD = 2, pw2(10),
                                     If(NENDOHCD = 3, pw2(20),
                                     If(NENDOHCD = 4, pw2(30),
                                     If(NENDOHCD = 5, pw2(40),
                                     If(NENDOHCD = 6, pw2(50),
                                     If(NENDOHCD = 7, pw2(60),
                                     If(NENDOHCD = 8, JYOUI(0),
                                     If(NENDOHCD = 9, JYOUI(10),
                                     If(NENDOHCD = 10, JYOUI(20),
                                     If(NENDOHCD = 11, JYOUI(30),
                                     If(NENDOHCD = 12, JYOUI(40),
                                     If(NENDOHCD = 13, JYOUI(50),
                                     If(NENDOHCD = 14, JYOUI(60),
                                     If(NENDOHCD = 15, JYOUT(0), " ")))))))))))))))

                            ' The row is updated first. The INSERT further down runs only when no
                            ' existing row carries this CHKKEY.
                            SQL = ""
                            SQL = SQL & "UPDATE JISY08F221"
                            SQL = SQL & "   SET "
                            ' NENDO is quoted as text, so the column receives the
                            ' culture-dependent Date string produced above.
                            SQL = SQL & "NENDO = '" & NENDO & "'"
                            SQL = SQL & ",TUKI = null"
                            ' TCD is taken from the parameter, not from field 1 of the record.
                            ' Field 1 is used only to match the REC=02 and REC=03 lookups.
                            SQL = SQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' Pads HCD to three digits, so "5" becomes 005. It is written without
                            ' quotes.
                            SQL = SQL & ",HCD = " & Val(JISYFDW2(2, j)).ToString("000")
                            SQL = SQL & ",DIV = " & Dvs
                            SQL = SQL & ",CHKKEY = '" & CHKKEY & "'"
                            ' J0001 holds the same code that was selected into JOBUN, trimmed,
                            ' with any apostrophe doubled so the literal stays intact inside the
                            ' quotes.
                            SQL = SQL & ",J0001 = '" & If(NENDOHCD = 1, pw2(0),
                                     If(NENDOHCD = 2, pw2(10),
                                     If(NENDOHCD = 3, pw2(20),
                                     If(NENDOHCD = 4, pw2(30),
                                     If(NENDOHCD = 5, pw2(40),
                                     If(NENDOHCD = 6, pw2(50),
                                     If(NENDOHCD = 7, pw2(60),
                                     If(NENDOHCD = 8, JYOUI(0),
                                     If(NENDOHCD = 9, JYOUI(10),
                                     If(NENDOHCD = 10, JYOUI(20),
                                     If(NENDOHCD = 11, JYOUI(30),
                                     If(NENDOHCD = 12, JYOUI(40),
                                     If(NENDOHCD = 13, JYOUI(50),
                                     If(NENDOHCD = 14, JYOUI(60),
                                     If(NENDOHCD = 15, JYOUT(0), " "))))))))))))))).Trim.Replace("'", "''") & "'"
                            ' The code is split into two-character parts at positions 1, 3 and 5.
                            ' For example, JOBUN "010203" gives J0002 "01", J0003 "02" and J0004
                            ' "03". A blank code gives empty parts, and a code shorter than six
                            ' characters leaves the later parts short or empty.
                            SQL = SQL & ",J0002 = '" & If(JOBUN.Trim <> "", Mid(JOBUN, 1, 2).Trim(), "").Replace("'", "''") & "'"
                            SQL = SQL & ",J0003 = '" & If(JOBUN.Trim <> "", Mid(JOBUN, 3, 2).Trim(), "").Replace("'", "''") & "'"
                            SQL = SQL & ",J0004 = '" & If(JOBUN.Trim <> "", Mid(JOBUN, 5, 2).Trim(), "").Replace("'", "''") & "'"
                            ' The name lookup runs only when there is a code. Otherwise J0010 is
                            ' set to an empty string.
                            If gg.Trim <> "" And
                               JOBUN.Trim <> "" Then
                                ' Reads 中名称 from 附表事業名 for this NENDO text, 区分=2 and the trimmed
                                ' code. The result has its apostrophes doubled before it is
                                ' embedded.
                                SQL = SQL & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & JOBUN.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL = SQL & ",J0010 = ''"
                            End If
                            ' For each numeric column J0011 to J0019, the source index is the
                            ' block start plus the column's last digit. For example, division 9
                            ' starts at JYOUI(10), so J0011 is Val(JYOUI(11)). Val turns blank or
                            ' non-numeric text into 0.
                            SQL = SQL & ",J0011 = " & If(NENDOHCD = 1, Val(pw2(1)),
                                     If(NENDOHCD = 2, Val(pw2(11)),
                                     If(NENDOHCD = 3, Val(pw2(21)),
                                     If(NENDOHCD = 4, Val(pw2(31)),
                                     If(NENDOHCD = 5, Val(pw2(41)),
                                     If(NENDOHCD = 6, Val(pw2(51)),
                                     If(NENDOHCD = 7, Val(pw2(61)),
                                     If(NENDOHCD = 8, Val(JYOUI(1)),
                                     If(NENDOHCD = 9, Val(JYOUI(11)),
                                     If(NENDOHCD = 10, Val(JYOUI(21)),
                                     If(NENDOHCD = 11, Val(JYOUI(31)),
                                     If(NENDOHCD = 12, Val(JYOUI(41)),
                                     If(NENDOHCD = 13, Val(JYOUI(51)),
                                     If(NENDOHCD = 14, Val(JYOUI(61)),
                                     If(NENDOHCD = 15, Val(JYOUT(1)), 0)))))))))))))))
                            ' Offset 2 within the selected block. For example, division 4 reads
                            ' Val(pw2(32)), which is field 40.
                            SQL = SQL & ",J0012 = " & If(NENDOHCD = 1, Val(pw2(2)),
                                     If(NENDOHCD = 2, Val(pw2(12)),
                                     If(NENDOHCD = 3, Val(pw2(22)),
                                     If(NENDOHCD = 4, Val(pw2(32)),
                                     If(NENDOHCD = 5, Val(pw2(42)),
                                     If(NENDOHCD = 6, Val(pw2(52)),
                                     If(NENDOHCD = 7, Val(pw2(62)),
                                     If(NENDOHCD = 8, Val(JYOUI(2)),
                                     If(NENDOHCD = 9, Val(JYOUI(12)),
                                     If(NENDOHCD = 10, Val(JYOUI(22)),
                                     If(NENDOHCD = 11, Val(JYOUI(32)),
                                     If(NENDOHCD = 12, Val(JYOUI(42)),
                                     If(NENDOHCD = 13, Val(JYOUI(52)),
                                     If(NENDOHCD = 14, Val(JYOUI(62)),
                                     If(NENDOHCD = 15, Val(JYOUT(2)), 0)))))))))))))))
                            ' Offset 3 within the selected block. For example, division 15 reads
                            ' Val(JYOUT(3)).
                            SQL = SQL & ",J0013 = " & If(NENDOHCD = 1, Val(pw2(3)),
                                     If(NENDOHCD = 2, Val(pw2(13)),
                                     If(NENDOHCD = 3, Val(pw2(23)),
                                     If(NENDOHCD = 4, Val(pw2(33)),
                                     If(NENDOHCD = 5, Val(pw2(43)),
                                     If(NENDOHCD = 6, Val(pw2(53)),
                                     If(NENDOHCD = 7, Val(pw2(63)),
                                     If(NENDOHCD = 8, Val(JYOUI(3)),
                                     If(NENDOHCD = 9, Val(JYOUI(13)),
                                     If(NENDOHCD = 10, Val(JYOUI(23)),
                                     If(NENDOHCD = 11, Val(JYOUI(33)),
                                     If(NENDOHCD = 12, Val(JYOUI(43)),
                                     If(NENDOHCD = 13, Val(JYOUI(53)),
                                     If(NENDOHCD = 14, Val(JYOUI(63)),
                                     If(NENDOHCD = 15, Val(JYOUT(3)), 0)))))))))))))))
                            ' Offset 4 within the selected block, following the same
                            ' division-to-source rule as J0011.
                            SQL = SQL & ",J0014 = " & If(NENDOHCD = 1, Val(pw2(4)),
                                     If(NENDOHCD = 2, Val(pw2(14)),
                                     If(NENDOHCD = 3, Val(pw2(24)),
                                     If(NENDOHCD = 4, Val(pw2(34)),
                                     If(NENDOHCD = 5, Val(pw2(44)),
                                     If(NENDOHCD = 6, Val(pw2(54)),
                                     If(NENDOHCD = 7, Val(pw2(64)),
                                     If(NENDOHCD = 8, Val(JYOUI(4)),
                                     If(NENDOHCD = 9, Val(JYOUI(14)),
                                     If(NENDOHCD = 10, Val(JYOUI(24)),
                                     If(NENDOHCD = 11, Val(JYOUI(34)),
                                     If(NENDOHCD = 12, Val(JYOUI(44)),
                                     If(NENDOHCD = 13, Val(JYOUI(54)),
                                     If(NENDOHCD = 14, Val(JYOUI(64)),
                                     If(NENDOHCD = 15, Val(JYOUT(4)), 0)))))))))))))))
                            ' Offset 5 within the selected block. For example, division 7 reads
                            ' Val(pw2(65)), which is field 73.
                            SQL = SQL & ",J0015 = " & If(NENDOHCD = 1, Val(pw2(5)),
                                     If(NENDOHCD = 2, Val(pw2(15)),
                                     If(NENDOHCD = 3, Val(pw2(25)),
                                     If(NENDOHCD = 4, Val(pw2(35)),
                                     If(NENDOHCD = 5, Val(pw2(45)),
                                     If(NENDOHCD = 6, Val(pw2(55)),
                                     If(NENDOHCD = 7, Val(pw2(65)),
                                     If(NENDOHCD = 8, Val(JYOUI(5)),
                                     If(NENDOHCD = 9, Val(JYOUI(15)),
                                     If(NENDOHCD = 10, Val(JYOUI(25)),
                                     If(NENDOHCD = 11, Val(JYOUI(35)),
                                     If(NENDOHCD = 12, Val(JYOUI(45)),
                                     If(NENDOHCD = 13, Val(JYOUI(55)),
                                     If(NENDOHCD = 14, Val(JYOUI(65)),
                                     If(NENDOHCD = 15, Val(JYOUT(5)), 0)))))))))))))))
                            ' Offset 6 within the selected block, following the same
                            ' division-to-source rule as J0011.
                            SQL = SQL & ",J0016 = " & If(NENDOHCD = 1, Val(pw2(6)),
                                     If(NENDOHCD = 2, Val(pw2(16)),
                                     If(NENDOHCD = 3, Val(pw2(26)),
                                     If(NENDOHCD = 4, Val(pw2(36)),
                                     If(NENDOHCD = 5, Val(pw2(46)),
                                     If(NENDOHCD = 6, Val(pw2(56)),
                                     If(NENDOHCD = 7, Val(pw2(66)),
                                     If(NENDOHCD = 8, Val(JYOUI(6)),
                                     If(NENDOHCD = 9, Val(JYOUI(16)),
                                     If(NENDOHCD = 10, Val(JYOUI(26)),
                                     If(NENDOHCD = 11, Val(JYOUI(36)),
                                     If(NENDOHCD = 12, Val(JYOUI(46)),
                                     If(NENDOHCD = 13, Val(JYOUI(56)),
                                     If(NENDOHCD = 14, Val(JYOUI(66)),
                                     If(NENDOHCD = 15, Val(JYOUT(6)), 0)))))))))))))))
                            ' Offset 7 is stored scaled down by 100000. For example, a field of
                            ' "12345678" is written as 123.45678, and a blank field becomes 0.
                            SQL = SQL & ",J0017 = " & If(NENDOHCD = 1, Val(pw2(7)) / 100000,
                                     If(NENDOHCD = 2, Val(pw2(17)) / 100000,
                                     If(NENDOHCD = 3, Val(pw2(27)) / 100000,
                                     If(NENDOHCD = 4, Val(pw2(37)) / 100000,
                                     If(NENDOHCD = 5, Val(pw2(47)) / 100000,
                                     If(NENDOHCD = 6, Val(pw2(57)) / 100000,
                                     If(NENDOHCD = 7, Val(pw2(67)) / 100000,
                                     If(NENDOHCD = 8, Val(JYOUI(7)) / 100000,
                                     If(NENDOHCD = 9, Val(JYOUI(17)) / 100000,
                                     If(NENDOHCD = 10, Val(JYOUI(27)) / 100000,
                                     If(NENDOHCD = 11, Val(JYOUI(37)) / 100000,
                                     If(NENDOHCD = 12, Val(JYOUI(47)) / 100000,
                                     If(NENDOHCD = 13, Val(JYOUI(57)) / 100000,
                                     If(NENDOHCD = 14, Val(JYOUI(67)) / 100000,
                                     If(NENDOHCD = 15, Val(JYOUT(7)) / 100000, 0)))))))))))))))
                            ' Offset 8 within the selected block, following the same
                            ' division-to-source rule as J0011.
                            SQL = SQL & ",J0018 = " & If(NENDOHCD = 1, Val(pw2(8)),
                                         If(NENDOHCD = 2, Val(pw2(18)),
                                         If(NENDOHCD = 3, Val(pw2(28)),
                                         If(NENDOHCD = 4, Val(pw2(38)),
                                         If(NENDOHCD = 5, Val(pw2(48)),
                                         If(NENDOHCD = 6, Val(pw2(58)),
                                         If(NENDOHCD = 7, Val(pw2(68)),
                                         If(NENDOHCD = 8, Val(JYOUI(8)),
                                         If(NENDOHCD = 9, Val(JYOUI(18)),
                                         If(NENDOHCD = 10, Val(JYOUI(28)),
                                         If(NENDOHCD = 11, Val(JYOUI(38)),
                                         If(NENDOHCD = 12, Val(JYOUI(48)),
                                         If(NENDOHCD = 13, Val(JYOUI(58)),
                                         If(NENDOHCD = 14, Val(JYOUI(68)),
                                         If(NENDOHCD = 15, Val(JYOUT(8)), 0)))))))))))))))
                            ' Offset 9, the last field of each ten-field block. For example,
                            ' division 14 reads Val(JYOUI(69)).
                            SQL = SQL & ",J0019 = " & If(NENDOHCD = 1, Val(pw2(9)),
                                         If(NENDOHCD = 2, Val(pw2(19)),
                                         If(NENDOHCD = 3, Val(pw2(29)),
                                         If(NENDOHCD = 4, Val(pw2(39)),
                                         If(NENDOHCD = 5, Val(pw2(49)),
                                         If(NENDOHCD = 6, Val(pw2(59)),
                                         If(NENDOHCD = 7, Val(pw2(69)),
                                         If(NENDOHCD = 8, Val(JYOUI(9)),
                                         If(NENDOHCD = 9, Val(JYOUI(19)),
                                         If(NENDOHCD = 10, Val(JYOUI(29)),
                                         If(NENDOHCD = 11, Val(JYOUI(39)),
                                         If(NENDOHCD = 12, Val(JYOUI(49)),
                                         If(NENDOHCD = 13, Val(JYOUI(59)),
                                         If(NENDOHCD = 14, Val(JYOUI(69)),
                                         If(NENDOHCD = 15, Val(JYOUT(9)), 0)))))))))))))))
                            ' Every written row gets SEL 0. The INSERT below sets the same value,
                            ' so new and updated rows look alike in this column.
                            SQL = SQL & ",SEL = 0"
                            ' CDATE records the day of the run as text. It is not part of the key,
                            ' so rerunning the same range on a later day overwrites the earlier
                            ' rows.
                            SQL = SQL & ",CDATE = '" & CDate(Date.Today) & "'"
                            SQL = SQL & " WHERE "
                            SQL = SQL & "CHKKEY = '" & CHKKEY & "'"
                            ' ExecuteSql5 is expected to report the number of rows affected. A
                            ' result of zero or less is taken to mean no row with this CHKKEY
                            ' exists yet, so the same values are inserted.
                            If dbj.ExecuteSql5(SQL) <= 0 Then
                                SQL = ""
                                ' The column list must stay in the same order as the VALUES list
                                ' that follows. Adding or removing a column means changing both
                                ' lists together.
                                SQL = SQL & "Insert Into JISY08F221"
                                SQL = SQL & "  ("
                                SQL = SQL & "NENDO"
                                SQL = SQL & ",TUKI"
                                SQL = SQL & ",TCD"
                                SQL = SQL & ",HCD"
                                SQL = SQL & ",DIV"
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
                                ' The values repeat the UPDATE's expressions one-for-one. Any
                                ' change to how a column is derived must be made in both
                                ' statements, or updated and newly inserted rows will differ.
                                SQL = SQL & " '" & NENDO & "'"
                                ' TUKI is left null, as in the UPDATE. These rows hold yearly
                                ' figures rather than monthly ones.
                                SQL = SQL & ", null"
                                SQL = SQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SQL = SQL & "," & Val(JISYFDW2(2, j)).ToString("000")
                                SQL = SQL & "," & Dvs
                                SQL = SQL & ",'" & CHKKEY & "'"
                                ' Same trimmed, apostrophe-doubled code as J0001 in the UPDATE.
                                SQL = SQL & ", '" & If(NENDOHCD = 1, pw2(0),
                                     If(NENDOHCD = 2, pw2(10),
                                     If(NENDOHCD = 3, pw2(20),
                                     If(NENDOHCD = 4, pw2(30),
                                     If(NENDOHCD = 5, pw2(40),
                                     If(NENDOHCD = 6, pw2(50),
                                     If(NENDOHCD = 7, pw2(60),
                                     If(NENDOHCD = 8, JYOUI(0),
                                     If(NENDOHCD = 9, JYOUI(10),
                                     If(NENDOHCD = 10, JYOUI(20),
                                     If(NENDOHCD = 11, JYOUI(30),
                                     If(NENDOHCD = 12, JYOUI(40),
                                     If(NENDOHCD = 13, JYOUI(50),
                                     If(NENDOHCD = 14, JYOUI(60),
                                     If(NENDOHCD = 15, JYOUT(0), " "))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' The three two-character slices of the code, matching J0002 to
                                ' J0004 in the UPDATE.
                                SQL = SQL & ",'" & If(JOBUN.Trim <> "", Mid(JOBUN, 1, 2).Trim(), "").Replace("'", "''") & "'"
                                SQL = SQL & ",'" & If(JOBUN.Trim <> "", Mid(JOBUN, 3, 2).Trim(), "").Replace("'", "''") & "'"
                                SQL = SQL & ",'" & If(JOBUN.Trim <> "", Mid(JOBUN, 5, 2).Trim(), "").Replace("'", "''") & "'"
                                ' Same rule as the UPDATE: the 中名称 lookup runs only for a
                                ' non-blank code, and an empty string is written otherwise.
                                If gg.Trim <> "" And
                                   JOBUN.Trim <> "" Then
                                    SQL = SQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & JOBUN.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    SQL = SQL & ",''"
                                End If
                                ' Numeric values from here on follow J0011 to J0019 in order,
                                ' using the same block offsets as the UPDATE.
                                SQL = SQL & "," & If(NENDOHCD = 1, Val(pw2(1)),
                                     If(NENDOHCD = 2, Val(pw2(11)),
                                     If(NENDOHCD = 3, Val(pw2(21)),
                                     If(NENDOHCD = 4, Val(pw2(31)),
                                     If(NENDOHCD = 5, Val(pw2(41)),
                                     If(NENDOHCD = 6, Val(pw2(51)),
                                     If(NENDOHCD = 7, Val(pw2(61)),
                                     If(NENDOHCD = 8, Val(JYOUI(1)),
                                     If(NENDOHCD = 9, Val(JYOUI(11)),
                                     If(NENDOHCD = 10, Val(JYOUI(21)),
                                     If(NENDOHCD = 11, Val(JYOUI(31)),
                                     If(NENDOHCD = 12, Val(JYOUI(41)),
                                     If(NENDOHCD = 13, Val(JYOUI(51)),
                                     If(NENDOHCD = 14, Val(JYOUI(61)),
                                     If(NENDOHCD = 15, Val(JYOUT(1)), 0)))))))))))))))
                                SQL = SQL & "," & If(NENDOHCD = 1, Val(pw2(2)),
                                     If(NENDOHCD = 2, Val(pw2(12)),
                                     If(NENDOHCD = 3, Val(pw2(22)),
                                     If(NENDOHCD = 4, Val(pw2(32)),
                                     If(NENDOHCD = 5, Val(pw2(42)),
                                     If(NENDOHCD = 6, Val(pw2(52)),
                                     If(NENDOHCD = 7, Val(pw2(62)),
                                     If(NENDOHCD = 8, Val(JYOUI(2)),
                                     If(NENDOHCD = 9, Val(JYOUI(12)),
                                     If(NENDOHCD = 10, Val(JYOUI(22)),
                                     If(NENDOHCD = 11, Val(JYOUI(32)),
                                     If(NENDOHCD = 12, Val(JYOUI(42)),
                                     If(NENDOHCD = 13, Val(JYOUI(52)),
                                     If(NENDOHCD = 14, Val(JYOUI(62)),
                                     If(NENDOHCD = 15, Val(JYOUT(2)), 0)))))))))))))))
                                SQL = SQL & "," & If(NENDOHCD = 1, Val(pw2(3)),
                                     If(NENDOHCD = 2, Val(pw2(13)),
                                     If(NENDOHCD = 3, Val(pw2(23)),
                                     If(NENDOHCD = 4, Val(pw2(33)),
                                     If(NENDOHCD = 5, Val(pw2(43)),
                                     If(NENDOHCD = 6, Val(pw2(53)),
                                     If(NENDOHCD = 7, Val(pw2(63)),
                                     If(NENDOHCD = 8, Val(JYOUI(3)),
                                     If(NENDOHCD = 9, Val(JYOUI(13)),
                                     If(NENDOHCD = 10, Val(JYOUI(23)),
                                     If(NENDOHCD = 11, Val(JYOUI(33)),
                                     If(NENDOHCD = 12, Val(JYOUI(43)),
                                     If(NENDOHCD = 13, Val(JYOUI(53)),
                                     If(NENDOHCD = 14, Val(JYOUI(63)),
                                     If(NENDOHCD = 15, Val(JYOUT(3)), 0)))))))))))))))
                                SQL = SQL & "," & If(NENDOHCD = 1, Val(pw2(4)),
                                     If(NENDOHCD = 2, Val(pw2(14)),
                                     If(NENDOHCD = 3, Val(pw2(24)),
                                     If(NENDOHCD = 4, Val(pw2(34)),
                                     If(NENDOHCD = 5, Val(pw2(44)),
                                     If(NENDOHCD = 6, Val(pw2(54)),
                                     If(NENDOHCD = 7, Val(pw2(64)),
                                     If(NENDOHCD = 8, Val(JYOUI(4)),
                                     If(NENDOHCD = 9, Val(JYOUI(14)),
                                     If(NENDOHCD = 10, Val(JYOUI(24)),
                                     If(NENDOHCD = 11, Val(JYOUI(34)),
                                     If(NENDOHCD = 12, Val(JYOUI(44)),
                                     If(NENDOHCD = 13, Val(JYOUI(54)),
                                     If(NENDOHCD = 14, Val(JYOUI(64)),
                                     If(NENDOHCD = 15, Val(JYOUT(4)), 0)))))))))))))))
                                SQL = SQL & "," & If(NENDOHCD = 1, Val(pw2(5)),
                                     If(NENDOHCD = 2, Val(pw2(15)),
                                     If(NENDOHCD = 3, Val(pw2(25)),
                                     If(NENDOHCD = 4, Val(pw2(35)),
                                     If(NENDOHCD = 5, Val(pw2(45)),
                                     If(NENDOHCD = 6, Val(pw2(55)),
                                     If(NENDOHCD = 7, Val(pw2(65)),
                                     If(NENDOHCD = 8, Val(JYOUI(5)),
                                     If(NENDOHCD = 9, Val(JYOUI(15)),
                                     If(NENDOHCD = 10, Val(JYOUI(25)),
                                     If(NENDOHCD = 11, Val(JYOUI(35)),
                                     If(NENDOHCD = 12, Val(JYOUI(45)),
                                     If(NENDOHCD = 13, Val(JYOUI(55)),
                                     If(NENDOHCD = 14, Val(JYOUI(65)),
                                     If(NENDOHCD = 15, Val(JYOUT(5)), 0)))))))))))))))
                                SQL = SQL & "," & If(NENDOHCD = 1, Val(pw2(6)),
                                     If(NENDOHCD = 2, Val(pw2(16)),
                                     If(NENDOHCD = 3, Val(pw2(26)),
                                     If(NENDOHCD = 4, Val(pw2(36)),
                                     If(NENDOHCD = 5, Val(pw2(46)),
                                     If(NENDOHCD = 6, Val(pw2(56)),
                                     If(NENDOHCD = 7, Val(pw2(66)),
                                     If(NENDOHCD = 8, Val(JYOUI(6)),
                                     If(NENDOHCD = 9, Val(JYOUI(16)),
                                     If(NENDOHCD = 10, Val(JYOUI(26)),
                                     If(NENDOHCD = 11, Val(JYOUI(36)),
                                     If(NENDOHCD = 12, Val(JYOUI(46)),
                                     If(NENDOHCD = 13, Val(JYOUI(56)),
                                     If(NENDOHCD = 14, Val(JYOUI(66)),
                                     If(NENDOHCD = 15, Val(JYOUT(6)), 0)))))))))))))))
                                ' J0017 again divided by 100000, exactly as in the UPDATE.
                                SQL = SQL & "," & If(NENDOHCD = 1, Val(pw2(7)) / 100000,
                                     If(NENDOHCD = 2, Val(pw2(17)) / 100000,
                                     If(NENDOHCD = 3, Val(pw2(27)) / 100000,
                                     If(NENDOHCD = 4, Val(pw2(37)) / 100000,
                                     If(NENDOHCD = 5, Val(pw2(47)) / 100000,
                                     If(NENDOHCD = 6, Val(pw2(57)) / 100000,
                                     If(NENDOHCD = 7, Val(pw2(67)) / 100000,
                                     If(NENDOHCD = 8, Val(JYOUI(7)) / 100000,
                                     If(NENDOHCD = 9, Val(JYOUI(17)) / 100000,
                                     If(NENDOHCD = 10, Val(JYOUI(27)) / 100000,
                                     If(NENDOHCD = 11, Val(JYOUI(37)) / 100000,
                                     If(NENDOHCD = 12, Val(JYOUI(47)) / 100000,
                                     If(NENDOHCD = 13, Val(JYOUI(57)) / 100000,
                                     If(NENDOHCD = 14, Val(JYOUI(67)) / 100000,
                                     If(NENDOHCD = 15, Val(JYOUT(7)) / 100000, 0)))))))))))))))
                                SQL = SQL & "," & If(NENDOHCD = 1, Val(pw2(8)),
                                         If(NENDOHCD = 2, Val(pw2(18)),
                                         If(NENDOHCD = 3, Val(pw2(28)),
                                         If(NENDOHCD = 4, Val(pw2(38)),
                                         If(NENDOHCD = 5, Val(pw2(48)),
                                         If(NENDOHCD = 6, Val(pw2(58)),
                                         If(NENDOHCD = 7, Val(pw2(68)),
                                         If(NENDOHCD = 8, Val(JYOUI(8)),
                                         If(NENDOHCD = 9, Val(JYOUI(18)),
                                         If(NENDOHCD = 10, Val(JYOUI(28)),
                                         If(NENDOHCD = 11, Val(JYOUI(38)),
                                         If(NENDOHCD = 12, Val(JYOUI(48)),
                                         If(NENDOHCD = 13, Val(JYOUI(58)),
                                         If(NENDOHCD = 14, Val(JYOUI(68)),
                                         If(NENDOHCD = 15, Val(JYOUT(8)), 0)))))))))))))))
                                SQL = SQL & "," & If(NENDOHCD = 1, Val(pw2(9)),
                                         If(NENDOHCD = 2, Val(pw2(19)),
                                         If(NENDOHCD = 3, Val(pw2(29)),
                                         If(NENDOHCD = 4, Val(pw2(39)),
                                         If(NENDOHCD = 5, Val(pw2(49)),
                                         If(NENDOHCD = 6, Val(pw2(59)),
                                         If(NENDOHCD = 7, Val(pw2(69)),
                                         If(NENDOHCD = 8, Val(JYOUI(9)),
                                         If(NENDOHCD = 9, Val(JYOUI(19)),
                                         If(NENDOHCD = 10, Val(JYOUI(29)),
                                         If(NENDOHCD = 11, Val(JYOUI(39)),
                                         If(NENDOHCD = 12, Val(JYOUI(49)),
                                         If(NENDOHCD = 13, Val(JYOUI(59)),
                                         If(NENDOHCD = 14, Val(JYOUI(69)),
                                         If(NENDOHCD = 15, Val(JYOUT(9)), 0)))))))))))))))
                                ' SEL value, matching the UPDATE.
                                SQL = SQL & "," & "0"
                                SQL = SQL & ", '" & CDate(Date.Today) & "'"
                                SQL = SQL & ")"
                                ' The INSERT's result is not checked. A failure surfaces only if
                                ' ExecuteSql5 throws, which the Catch below turns into a prefixed
                                ' exception.
                                dbj.ExecuteSql5(SQL)
                            End If
                        End If
                    End If

                Next
            Next
        Catch ex As Exception
            ' Wraps any failure with the function name in front of the message and keeps the
            ' original as the inner exception. Rows already written by earlier iterations stay in
            ' the table.
            Throw New Exception("DJIY07021F11 " & ex.Message, ex)
        End Try
        ' Reached only after both loops finish without an exception, including when no record
        ' matched the filters.
        DJIY07021F11 = True

    End Function

#End Region

End Class
