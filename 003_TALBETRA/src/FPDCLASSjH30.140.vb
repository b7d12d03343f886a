' Copies year-bounded rows of the JISYFDW2 grid into table JISY08F21C, writing one record per
' block number 1 to 18 for each row that passes the checks. DJIY07022F11 keeps rows marked Y07022F
' with "01" in column 3 and derives a January 1 date from column 0. For rows accepted by ワーク有 it
' fetches three more arrays through ワーク参照1 with REC=02, 03 and 04. The block number chooses which
' of the four arrays, and which ten-element block in it, supplies the code, the looked-up name and
' nine numbers. Each record is written with an UPDATE matched on a built CHKKEY, and an INSERT of
' the same values follows when the UPDATE's result is zero or less; JISYFDW2 must be filled before
' the call, and when it is Nothing the method returns False.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Takes the lower and upper bounds as text, plus the value that fills TCD and the middle of
    ''' CHKKEY. Returns False only when JISYFDW2 is Nothing. Otherwise it returns True once every
    ''' block and row has been visited. Any exception inside is rethrown wrapped instead of turning
    ''' into False, and the method itself does not undo statements that already ran before the
    ''' failure.
    ''' </summary>
    Public Function DJIY07022F11(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result starts as False so the early exit below reports failure. It becomes True only
        ' at the very end, after the Try block completes.
        DJIY07022F11 = False
        Try
            ' Without this guard the GetLength call below would throw on a missing grid. Here the
            ' method simply returns False and writes nothing.
            If JISYFDW2 Is Nothing Then
                DJIY07022F11 = False
                Exit Function
            End If

            ' work11 holds eight-digit date text such as "20230101", built from column 0 of the
            ' current row.
            Dim work11 As String
            Dim sSQL As String = ""
            Dim r As Integer
            ' w_date is a String, so each Date assigned to it is stored as text in the current
            ' culture's short date format. That same text is compared with the bounds, written to
            ' NENDO and parsed back for the year in CHKKEY.
            Dim w_date As String
            '
            Dim i As Integer
            ' CHKKEY is the only match condition of the UPDATE and is stored by the INSERT, so its
            ' layout decides which existing record a pass overwrites.
            Dim CHKKEY As String
            '
            Dim dim_第７表項目() As String
            ' dim_第７表項目 comes from the current row itself, while the 第８, 第２ and 第３ arrays come
            ' from ワーク参照1. All four are read in blocks of ten elements chosen by the block number.
            Dim dim_第８表項目() As String
            Dim dim_第２表項目() As String
            Dim dim_第３表項目() As String
            '
            Dim hihokensya_kanri As String
            ' work_hcd is a String holding the block number. Comparisons such as work_hcd = 1
            ' convert it back to a number, and Integer.Parse reads it again for the key.
            Dim work_hcd As String
            ' event_cd holds element +0 of the selected block. It feeds J0002 to J0004 and the
            ' 附表事業名 lookup behind J0010.
            Dim event_cd As String

            ' cnt is the block number 1 to 18 and becomes DIV and the last two digits of CHKKEY.
            ' Because it is the outer loop, every row is scanned once per block. All qualifying
            ' rows therefore get their block 1 record before any gets block 2, and one row can
            ' produce up to 18 records.
            For cnt As Integer = 1 To 18
                ' JISYFDW2 is indexed as (field, row). The first dimension picks the column, and
                ' the second, whose length bounds this loop, picks the row.
                For i = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row whose column 0 is missing or empty ends the scan for this
                    ' block, so rows after such a gap are never processed. The grid must be filled
                    ' from row 0 without holes.
                    If JISYFDW2(0, i) Is Nothing Then Exit For
                    If JISYFDW2(0, i) = "" Then Exit For

                    ' Copies columns 8 to 87 of the row into an 80-element array, so element k is
                    ' column k+8; for example, element 10 is column 18. The array is rebuilt for
                    ' each row on every pass, even for rows the filter below rejects.
                    dim_第７表項目 = {
                        JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i),
                        JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i),
                        JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i),
                        JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i),
                        JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i),
                        JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i),
                        JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i),
                        JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)
                        }

                    ' Column 0 is read as an offset from 2000, and the month and day are fixed at
                    ' January 1, so "23" gives 2023 and "20230101". Val returns 0 for non-numeric
                    ' text, so "ab" gives the year 2000.
                    work11 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' The eight digits are cut into year, month and day and parsed as a date. A
                    ' column 0 value such as "12345" yields "143450101", whose parts 1434, 50 and
                    ' 10 fail to parse, and the exception ends the whole method through the Catch.
                    w_date = Date.Parse(work11.Substring(0, 4) & "/" & work11.Substring(4, 2) & "/" & work11.Substring(6, 2))

                    ' A row is used only when column 7 is "Y07022F", column 3 is "01" and w_date
                    ' lies between the bounds inclusive. The bound tests compare strings, not
                    ' dates, so the bounds must be written in the same text form as w_date. Under
                    ' a yyyy/MM/dd short date, "2020/01/01" to "2023/01/01" admits years 2020
                    ' through 2023.
                    If JISYFDW2(7, i) = "Y07022F" And JISYFDW2(3, i) = "01" And w_date >= g開始年度 And w_date <= g終了年度 Then
                        ' The third argument is copied into the key unchanged, so "13" and "013"
                        ' give different keys. TCD below instead gets its numeric value through
                        ' Val.
                        hihokensya_kanri = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' CHKKEY joins the four-digit year, six zeros, the third argument, column
                        ' 2 padded to three digits, and the block number padded to two. For year
                        ' 2023, third argument "13", column 2 "5" and block 3, it is
                        ' "20230000001300503". Rows that share the year and column 2 therefore
                        ' target the same record for each block, and the later row overwrites the
                        ' earlier one.
                        work_hcd = cnt
                        'キー
                        CHKKEY = Date.Parse(w_date).ToString("yyyy") & "000000" & hihokensya_kanri & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(work_hcd).ToString("00")

                        ' Records are written only when ワーク有 returns True for column 2 with the
                        ' arguments 保険者マスタ, HCD and SEL=1. Otherwise this row is skipped for this
                        ' block and nothing is written.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Fetches the three companion arrays with NENDO, TCD and HCD set to
                            ' columns 0, 1 and 2 of the current row, with REC=02, 03 and 04,
                            ' passing i+1 as the last argument. The condition text is built from
                            ' the raw column values without quotes. These calls repeat on each of
                            ' the 18 passes for the same row.
                            dim_第８表項目 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07022F AND " & "REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            dim_第２表項目 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07022F AND " & "REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            dim_第３表項目 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07022F AND " & "REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                            ' The block number picks a ten-element block: 1 to 7 read dim_第７表項目 at
                            ' 0, 10 up to 60; 8 and 9 read dim_第８表項目 at 0 and 10; 10 to 16 read
                            ' dim_第２表項目 at 0 up to 60; 17 and 18 read dim_第３表項目 at 0 and 10.
                            ' Element +0 is the code held here, and +1 to +9 feed J0011 to J0019.
                            ' For block 12 the code is dim_第２表項目(20), and J0011 reads element 21.
                            event_cd = If(work_hcd = 1, dim_第７表項目(0),
                                       If(work_hcd = 2, dim_第７表項目(10),
                                       If(work_hcd = 3, dim_第７表項目(20),
                                       If(work_hcd = 4, dim_第７表項目(30),
                                       If(work_hcd = 5, dim_第７表項目(40),
                                       If(work_hcd = 6, dim_第７表項目(50),
                                       If(work_hcd = 7, dim_第７表項目(60),
                                       If(work_hcd = 8, dim_第８表項目(0),
                                       If(work_hcd = 9, dim_第８表項目(10),
                                       If(work_hcd = 10, dim_第２表項目(0),
                                       If(work_hcd = 11, dim_第２表項目(10),
                                       If(work_hcd = 12, dim_第２表項目(20),
                                       If(work_hcd = 13, dim_第２表項目(30),
                                       If(work_hcd = 14, dim_第２表項目(40),
                                       If(work_hcd = 15, dim_第２表項目(50),
                                       If(work_hcd = 16, dim_第２表項目(60),
                                       If(work_hcd = 17, dim_第３表項目(0),
                                       If(work_hcd = 18, dim_第３表項目(10),
                                       " "))))))))))))))))))

                            ' The UPDATE is tried first. Every text value has its single quotes
                            ' doubled before it is placed between quotes, and numbers are
                            ' concatenated directly.
                            sSQL = ""
                            sSQL = sSQL & "UPDATE JISY08F21C"
                            sSQL = sSQL & "   SET "
                            ' NENDO receives the culture-formatted w_date text, the same text the
                            ' bound test used, and TUKI is always set to null.
                            sSQL = sSQL & "NENDO = '" & w_date & "'"
                            sSQL = sSQL & ",TUKI = null"
                            ' TCD is the numeric value of the third argument, so "01" is written
                            ' as 1, and an empty or non-numeric value is written as 0.
                            sSQL = sSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is column 2 formatted to three digits and written without
                            ' quotes, so "5" appears as 005 in the statement.
                            sSQL = sSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            ' DIV records the block number, which is also the last two digits of
                            ' CHKKEY, so DIV and the key agree for each record written here.
                            sSQL = sSQL & ",DIV = " & cnt
                            sSQL = sSQL & ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                            ' J0001 is the block's code with surrounding spaces trimmed. If the
                            ' chosen element is Nothing, the Trim call throws and the method fails
                            ' through the Catch, so the selected array must hold a string at that
                            ' index.
                            sSQL = sSQL & ",J0001 = '" & If(work_hcd = 1, dim_第７表項目(0),
                                                    If(work_hcd = 2, dim_第７表項目(10),
                                                    If(work_hcd = 3, dim_第７表項目(20),
                                                    If(work_hcd = 4, dim_第７表項目(30),
                                                    If(work_hcd = 5, dim_第７表項目(40),
                                                    If(work_hcd = 6, dim_第７表項目(50),
                                                    If(work_hcd = 7, dim_第７表項目(60),
                                                    If(work_hcd = 8, dim_第８表項目(0),
                                                    If(work_hcd = 9, dim_第８表項目(10),
                                                    If(work_hcd = 10, dim_第２表項目(0),
                                                    If(work_hcd = 11, dim_第２表項目(10),
                                                    If(work_hcd = 12, dim_第２表項目(20),
                                                    If(work_hcd = 13, dim_第２表項目(30),
                                                    If(work_hcd = 14, dim_第２表項目(40),
                                                    If(work_hcd = 15, dim_第２表項目(50),
                                                    If(work_hcd = 16, dim_第２表項目(60),
                                                    If(work_hcd = 17, dim_第３表項目(0),
                                                    If(work_hcd = 18, dim_第３表項目(10),
                                                    " ")))))))))))))))))).Trim.Replace("'", "''") & "'"

                            ' The code is split into three two-character parts for J0002 to J0004,
                            ' so "112233" gives "11", "22" and "33". Positions count from the
                            ' untrimmed text, so a leading space shifts every part. A non-blank
                            ' code shorter than six characters gives shorter or empty parts.
                            sSQL = sSQL & ",J0002 = '" & If(event_cd.Trim <> "", Mid(event_cd, 1, 2).Trim, "").Replace("'", "''") & "'"
                            sSQL = sSQL & ",J0003 = '" & If(event_cd.Trim <> "", Mid(event_cd, 3, 2).Trim, "").Replace("'", "''") & "'"
                            sSQL = sSQL & ",J0004 = '" & If(event_cd.Trim <> "", Mid(event_cd, 5, 2).Trim, "").Replace("'", "''") & "'"
                            ' The name lookup runs only for a non-blank code. A blank code writes
                            ' an empty J0010 without calling Refer.
                            If work11.Trim <> "" And event_cd.Trim <> "" Then
                                ' J0010 is filled from Refer on 附表事業名, reading 中名称 where NENDO
                                ' equals the w_date text, 区分 is 2 and CD is the trimmed code.
                                ' Concatenating with "" turns a Nothing result into an empty
                                ' string before Replace is called, so such a result stores empty
                                ' text instead of throwing.
                                sSQL = sSQL & ",J0010 = '" & (Refer("附表事業名", "中名称", "NENDO='" & w_date & "'" & " AND 区分=2" & " AND CD='" & event_cd.Trim.Replace("'", "''") & "'") & "").Replace("'", "''") & "'"
                            Else
                                ' With a blank code, J0010 is set to empty text rather than left
                                ' as it was, so a name stored earlier in a matched record is
                                ' cleared.
                                sSQL = sSQL & ",J0010 = ''"
                            End If
                            ' J0011 to J0019 take elements +1 to +9 of the selected block through
                            ' Val. Val reads leading digits and stops at the first other
                            ' character, so "12" and "12a" both give 12, and empty or non-numeric
                            ' text gives 0. The numbers are concatenated without quotes.
                            sSQL = sSQL & ",J0011 = " & If(work_hcd = 1, Val(dim_第７表項目(1)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(11)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(21)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(31)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(41)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(51)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(61)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(1)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(11)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(1)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(11)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(21)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(31)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(41)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(51)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(61)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(1)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(11)),
                                                   0))))))))))))))))))
                            ' J0012 takes element +2, for example dim_第７表項目(12) for block 2.
                            sSQL = sSQL & ",J0012 = " & If(work_hcd = 1, Val(dim_第７表項目(2)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(12)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(22)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(32)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(42)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(52)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(62)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(2)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(12)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(2)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(12)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(22)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(32)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(42)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(52)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(62)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(2)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(12)),
                                                   0))))))))))))))))))
                            ' J0013 takes element +3; for block 17 that is dim_第３表項目(3), and for
                            ' block 18 it is dim_第３表項目(13).
                            sSQL = sSQL & ",J0013 = " & If(work_hcd = 1, Val(dim_第７表項目(3)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(13)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(23)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(33)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(43)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(53)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(63)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(3)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(13)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(3)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(13)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(23)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(33)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(43)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(53)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(63)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(3)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(13)),
                                                   0))))))))))))))))))
                            ' J0014 takes element +4 of the block, so block 7 reads dim_第７表項目(64),
                            ' which is column 72 of the row.
                            sSQL = sSQL & ",J0014 = " & If(work_hcd = 1, Val(dim_第７表項目(4)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(14)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(24)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(34)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(44)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(54)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(64)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(4)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(14)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(4)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(14)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(24)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(34)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(44)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(54)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(64)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(4)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(14)),
                                                   0))))))))))))))))))
                            ' J0015 takes element +5; block 10 reads dim_第２表項目(5) from the REC=03
                            ' lookup.
                            sSQL = sSQL & ",J0015 = " & If(work_hcd = 1, Val(dim_第７表項目(5)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(15)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(25)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(35)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(45)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(55)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(65)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(5)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(15)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(5)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(15)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(25)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(35)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(45)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(55)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(65)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(5)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(15)),
                                                   0))))))))))))))))))
                            ' J0016 takes element +6; block 8 reads dim_第８表項目(6) from the REC=02
                            ' lookup.
                            sSQL = sSQL & ",J0016 = " & If(work_hcd = 1, Val(dim_第７表項目(6)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(16)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(26)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(36)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(46)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(56)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(66)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(6)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(16)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(6)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(16)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(26)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(36)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(46)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(56)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(66)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(6)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(16)),
                                                   0))))))))))))))))))
                            ' J0017 is element +7 divided by 100000, giving a Double, so "1234567"
                            ' becomes 12.34567 and "250000" becomes 2.5. The result is turned into
                            ' text by the default conversion, so a value as small as "1" appears
                            ' as 1E-05 in the statement.
                            sSQL = sSQL & ",J0017 = " & If(work_hcd = 1, Val(dim_第７表項目(7)) / 100000,
                                                   If(work_hcd = 2, Val(dim_第７表項目(17)) / 100000,
                                                   If(work_hcd = 3, Val(dim_第７表項目(27)) / 100000,
                                                   If(work_hcd = 4, Val(dim_第７表項目(37)) / 100000,
                                                   If(work_hcd = 5, Val(dim_第７表項目(47)) / 100000,
                                                   If(work_hcd = 6, Val(dim_第７表項目(57)) / 100000,
                                                   If(work_hcd = 7, Val(dim_第７表項目(67)) / 100000,
                                                   If(work_hcd = 8, Val(dim_第８表項目(7)) / 100000,
                                                   If(work_hcd = 9, Val(dim_第８表項目(17)) / 100000,
                                                   If(work_hcd = 10, Val(dim_第２表項目(7)) / 100000,
                                                   If(work_hcd = 11, Val(dim_第２表項目(17)) / 100000,
                                                   If(work_hcd = 12, Val(dim_第２表項目(27)) / 100000,
                                                   If(work_hcd = 13, Val(dim_第２表項目(37)) / 100000,
                                                   If(work_hcd = 14, Val(dim_第２表項目(47)) / 100000,
                                                   If(work_hcd = 15, Val(dim_第２表項目(57)) / 100000,
                                                   If(work_hcd = 16, Val(dim_第２表項目(67)) / 100000,
                                                   If(work_hcd = 17, Val(dim_第３表項目(7)) / 100000,
                                                   If(work_hcd = 18, Val(dim_第３表項目(17)) / 100000,
                                                   0))))))))))))))))))
                            ' J0018 takes element +8, for example dim_第８表項目(18) for block 9.
                            sSQL = sSQL & ",J0018 = " & If(work_hcd = 1, Val(dim_第７表項目(8)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(18)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(28)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(38)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(48)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(58)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(68)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(8)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(18)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(8)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(18)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(28)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(38)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(48)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(58)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(68)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(8)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(18)),
                                                   0))))))))))))))))))
                            ' J0019 reads element +9, the last of each block. For block 16 that is
                            ' dim_第２表項目(69), so dim_第２表項目 needs at least 70 elements, and
                            ' dim_第８表項目 and dim_第３表項目 at least 20, for every block to be read.
                            ' Only the branch for the current block is evaluated, so a short array
                            ' fails only on the blocks that reach past its end.
                            sSQL = sSQL & ",J0019 = " & If(work_hcd = 1, Val(dim_第７表項目(9)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(19)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(29)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(39)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(49)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(59)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(69)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(9)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(19)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(9)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(19)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(29)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(39)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(49)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(59)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(69)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(9)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(19)),
                                                   0))))))))))))))))))

                            ' SEL is reset to 0 on every write, and CDATE gets today's date as
                            ' text in the current culture's format.
                            sSQL = sSQL & ",SEL = 0"
                            sSQL = sSQL & ",CDATE = '" & Date.Today & "'"
                            sSQL = sSQL & " WHERE "
                            ' Only CHKKEY decides the target, so NENDO, TCD, HCD and DIV of a
                            ' matching record are overwritten with the values above.
                            sSQL = sSQL & "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"

                            ' When the UPDATE's result, converted with CInt, is zero or less, the
                            ' same values are inserted instead. A key with no matching record
                            ' therefore gets a new record carrying exactly what the UPDATE would
                            ' have written.
                            If CInt(dbj.ExecuteSql5(sSQL)) <= 0 Then
                                sSQL = ""
                                ' The column list and the values that follow must stay in the same
                                ' order, 22 entries each: NENDO, TUKI, TCD, HCD, DIV, CHKKEY,
                                ' J0001 to J0004, J0010, J0011 to J0019, SEL and CDATE. Adding a
                                ' column means adding it to the UPDATE and to both lists here.
                                sSQL = sSQL & "Insert Into JISY08F21C"
                                sSQL = sSQL & "  ("
                                sSQL = sSQL & "NENDO"
                                sSQL = sSQL & ",TUKI"
                                sSQL = sSQL & ",TCD"
                                sSQL = sSQL & ",HCD"
                                sSQL = sSQL & ",DIV"
                                sSQL = sSQL & ",CHKKEY"
                                sSQL = sSQL & ",J0001"
                                sSQL = sSQL & ",J0002"
                                sSQL = sSQL & ",J0003"
                                sSQL = sSQL & ",J0004"
                                sSQL = sSQL & ",J0010"
                                sSQL = sSQL & ",J0011"
                                sSQL = sSQL & ",J0012"
                                sSQL = sSQL & ",J0013"
                                sSQL = sSQL & ",J0014"
                                sSQL = sSQL & ",J0015"
                                sSQL = sSQL & ",J0016"
                                sSQL = sSQL & ",J0017"
                                sSQL = sSQL & ",J0018"
                                sSQL = sSQL & ",J0019"
                                sSQL = sSQL & ",SEL"
                                sSQL = sSQL & ",CDATE"
                                sSQL = sSQL & ") Values " & " ("
                                ' The values repeat the UPDATE's expressions in the same order,
                                ' starting with the w_date text and a null TUKI.
                                sSQL = sSQL & " '" & w_date & "'"
                                sSQL = sSQL & ", null"
                                ' TCD, HCD and the block number follow, unquoted, as in the
                                ' UPDATE.
                                sSQL = sSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                sSQL = sSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                                sSQL = sSQL & "," & cnt
                                sSQL = sSQL & ",'" & CHKKEY.Replace("'", "''") & "'"
                                ' J0001 is the trimmed block code, built exactly as for the
                                ' UPDATE; both copies must change together.
                                sSQL = sSQL & ", '" & If(work_hcd = 1, dim_第７表項目(0),
                                                    If(work_hcd = 2, dim_第７表項目(10),
                                                    If(work_hcd = 3, dim_第７表項目(20),
                                                    If(work_hcd = 4, dim_第７表項目(30),
                                                    If(work_hcd = 5, dim_第７表項目(40),
                                                    If(work_hcd = 6, dim_第７表項目(50),
                                                    If(work_hcd = 7, dim_第７表項目(60),
                                                    If(work_hcd = 8, dim_第８表項目(0),
                                                    If(work_hcd = 9, dim_第８表項目(10),
                                                    If(work_hcd = 10, dim_第２表項目(0),
                                                    If(work_hcd = 11, dim_第２表項目(10),
                                                    If(work_hcd = 12, dim_第２表項目(20),
                                                    If(work_hcd = 13, dim_第２表項目(30),
                                                    If(work_hcd = 14, dim_第２表項目(40),
                                                    If(work_hcd = 15, dim_第２表項目(50),
                                                    If(work_hcd = 16, dim_第２表項目(60),
                                                    If(work_hcd = 17, dim_第３表項目(0),
                                                    If(work_hcd = 18, dim_第３表項目(10),
                                                    " ")))))))))))))))))).Trim.Replace("'", "''") & "'"

                                ' J0002 to J0004 repeat the two-character split of event_cd used
                                ' in the UPDATE.
                                sSQL = sSQL & ",'" & If(event_cd.Trim <> "", Mid(event_cd, 1, 2).Trim, "").Replace("'", "''") & "'"
                                sSQL = sSQL & ",'" & If(event_cd.Trim <> "", Mid(event_cd, 3, 2).Trim, "").Replace("'", "''") & "'"
                                sSQL = sSQL & ",'" & If(event_cd.Trim <> "", Mid(event_cd, 5, 2).Trim, "").Replace("'", "''") & "'"
                                If work11.Trim <> "" And event_cd.Trim <> "" Then
                                    ' J0010 repeats the 附表事業名 lookup, so Refer is called a second
                                    ' time for the same code when the UPDATE matched nothing.
                                    sSQL = sSQL & ", '" & (Refer("附表事業名", "中名称", "NENDO='" & w_date & "'" & " AND 区分=2" & " AND CD='" & event_cd.Trim.Replace("'", "''") & "'") & "").Replace("'", "''") & "'"
                                Else
                                    sSQL = sSQL & ",''"
                                End If
                                ' J0011 to J0019 follow in column order, each taking the same
                                ' block element as its counterpart in the UPDATE.
                                sSQL = sSQL & "," & If(work_hcd = 1, Val(dim_第７表項目(1)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(11)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(21)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(31)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(41)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(51)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(61)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(1)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(11)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(1)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(11)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(21)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(31)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(41)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(51)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(61)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(1)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(11)),
                                                   0))))))))))))))))))
                                sSQL = sSQL & "," & If(work_hcd = 1, Val(dim_第７表項目(2)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(12)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(22)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(32)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(42)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(52)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(62)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(2)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(12)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(2)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(12)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(22)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(32)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(42)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(52)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(62)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(2)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(12)),
                                                   0))))))))))))))))))
                                sSQL = sSQL & "," & If(work_hcd = 1, Val(dim_第７表項目(3)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(13)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(23)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(33)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(43)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(53)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(63)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(3)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(13)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(3)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(13)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(23)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(33)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(43)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(53)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(63)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(3)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(13)),
                                                   0))))))))))))))))))
                                sSQL = sSQL & "," & If(work_hcd = 1, Val(dim_第７表項目(4)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(14)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(24)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(34)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(44)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(54)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(64)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(4)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(14)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(4)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(14)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(24)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(34)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(44)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(54)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(64)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(4)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(14)),
                                                   0))))))))))))))))))
                                sSQL = sSQL & "," & If(work_hcd = 1, Val(dim_第７表項目(5)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(15)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(25)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(35)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(45)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(55)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(65)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(5)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(15)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(5)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(15)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(25)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(35)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(45)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(55)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(65)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(5)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(15)),
                                                   0))))))))))))))))))
                                sSQL = sSQL & "," & If(work_hcd = 1, Val(dim_第７表項目(6)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(16)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(26)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(36)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(46)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(56)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(66)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(6)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(16)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(6)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(16)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(26)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(36)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(46)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(56)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(66)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(6)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(16)),
                                                   0))))))))))))))))))
                                ' The eighth numeric value is again divided by 100000, matching
                                ' J0017 in the UPDATE.
                                sSQL = sSQL & "," & If(work_hcd = 1, Val(dim_第７表項目(7)) / 100000,
                                                   If(work_hcd = 2, Val(dim_第７表項目(17)) / 100000,
                                                   If(work_hcd = 3, Val(dim_第７表項目(27)) / 100000,
                                                   If(work_hcd = 4, Val(dim_第７表項目(37)) / 100000,
                                                   If(work_hcd = 5, Val(dim_第７表項目(47)) / 100000,
                                                   If(work_hcd = 6, Val(dim_第７表項目(57)) / 100000,
                                                   If(work_hcd = 7, Val(dim_第７表項目(67)) / 100000,
                                                   If(work_hcd = 8, Val(dim_第８表項目(7)) / 100000,
                                                   If(work_hcd = 9, Val(dim_第８表項目(17)) / 100000,
                                                   If(work_hcd = 10, Val(dim_第２表項目(7)) / 100000,
                                                   If(work_hcd = 11, Val(dim_第２表項目(17)) / 100000,
                                                   If(work_hcd = 12, Val(dim_第２表項目(27)) / 100000,
                                                   If(work_hcd = 13, Val(dim_第２表項目(37)) / 100000,
                                                   If(work_hcd = 14, Val(dim_第２表項目(47)) / 100000,
                                                   If(work_hcd = 15, Val(dim_第２表項目(57)) / 100000,
                                                   If(work_hcd = 16, Val(dim_第２表項目(67)) / 100000,
                                                   If(work_hcd = 17, Val(dim_第３表項目(7)) / 100000,
                                                   If(work_hcd = 18, Val(dim_第３表項目(17)) / 100000,
                                                   0))))))))))))))))))
                                sSQL = sSQL & "," & If(work_hcd = 1, Val(dim_第７表項目(8)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(18)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(28)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(38)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(48)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(58)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(68)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(8)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(18)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(8)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(18)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(28)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(38)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(48)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(58)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(68)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(8)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(18)),
                                                   0))))))))))))))))))
                                ' J0019 closes the numeric values with element +9, matching the
                                ' UPDATE's last J column.
                                sSQL = sSQL & "," & If(work_hcd = 1, Val(dim_第７表項目(9)),
                                                   If(work_hcd = 2, Val(dim_第７表項目(19)),
                                                   If(work_hcd = 3, Val(dim_第７表項目(29)),
                                                   If(work_hcd = 4, Val(dim_第７表項目(39)),
                                                   If(work_hcd = 5, Val(dim_第７表項目(49)),
                                                   If(work_hcd = 6, Val(dim_第７表項目(59)),
                                                   If(work_hcd = 7, Val(dim_第７表項目(69)),
                                                   If(work_hcd = 8, Val(dim_第８表項目(9)),
                                                   If(work_hcd = 9, Val(dim_第８表項目(19)),
                                                   If(work_hcd = 10, Val(dim_第２表項目(9)),
                                                   If(work_hcd = 11, Val(dim_第２表項目(19)),
                                                   If(work_hcd = 12, Val(dim_第２表項目(29)),
                                                   If(work_hcd = 13, Val(dim_第２表項目(39)),
                                                   If(work_hcd = 14, Val(dim_第２表項目(49)),
                                                   If(work_hcd = 15, Val(dim_第２表項目(59)),
                                                   If(work_hcd = 16, Val(dim_第２表項目(69)),
                                                   If(work_hcd = 17, Val(dim_第３表項目(9)),
                                                   If(work_hcd = 18, Val(dim_第３表項目(19)),
                                                   0))))))))))))))))))
                                ' A new record starts with SEL 0 and today's date, the same values
                                ' the UPDATE writes.
                                sSQL = sSQL & "," & "0"
                                sSQL = sSQL & ", '" & Date.Today & "'"
                                sSQL = sSQL & ")"
                                ' An exception from this call ends the method through the Catch,
                                ' and records written by earlier passes stay as they are.
                                r = dbj.ExecuteSql5(sSQL)
                            End If
                        End If

                    End If
                Next i
            Next cnt

        Catch ex As Exception
            ' The message gains the method name as a prefix, and the original exception is kept as
            ' InnerException, so callers see both where the failure arose and its cause.
            Throw New Exception("DJIY07022F11 " & ex.Message, ex)
        End Try

        ' Reached whenever both loops finish without an exception, including when no row passes
        ' the filter, so True does not mean that anything was written.
        DJIY07022F11 = True

    End Function

End Class
