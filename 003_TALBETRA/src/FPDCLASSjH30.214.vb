' Rebuilds rows of table JISY09F11 from the in-memory work array JISYFDW2 for one prefecture and a
' range of years. DJIY0801F12 runs nine slot numbers, 16 to 24, over each filled column of the
' array. It keeps a column only when its form is Y0801F, its record cell is 03, its year falls
' inside the range, and its insurer passes the ワーク有 check on 保険者マスタ. For each kept column and slot
' it takes a ten-value block from the column's own data or from the matching record-04 data, plus
' an input flag from record 09, and writes it under a CHKKEY. It tries an UPDATE first and issues
' an INSERT when that touches no rows. JISYFDW2 must be filled before the call: the method returns
' False when it is Nothing, returns True after both loops, and rethrows any failure wrapped with
' its name.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FPDCLASSjH30

    '*****************************************************************************
    '機能：事業実績報告書（附表）の補正処理
    '
    '戻り値：True=正常終了、False=エラー終了
    '
    '機能説明：
    '
    '備考：
    '*****************************************************************************
    Public Function DJIY0801F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False until both loops finish. An exception leaves through the Catch
        ' below, so True is set only after every slot has been run over the columns.
        DJIY0801F12 = False
        Try

            ' Key text that identifies one target row of JISY09F11. The UPDATE matches rows on it,
            ' and the INSERT stores it in CHKKEY.
            Dim CtlData1 As String
            ' Holds the slot number i as a string. The If chains below compare it with the numbers
            ' 16 to 24 to pick which ten-value block is written.
            Dim WKKEY As String
            Dim wTargetNendo As String 'ターゲット年度（中間年度の開始日付）
            Dim WHOKEN As String
            ' Holds the 80 values from rows 8 to 87 of the current column. Slots 16 to 22 read the
            ' ten-value blocks that start at offsets 0, 10, 20, 30, 40, 50 and 60.
            Dim w03F() As String
            ' Holds the data of the matching record-04 column. Only slots 23 and 24 read it, using
            ' the blocks that start at offsets 0 and 10.
            Dim w04F() As String
            ' Holds the matching record-09 data. Only its elements 3, 4 and 5 are read, as the
            ' input flag of slots 22, 23 and 24.
            Dim w09F() As String
            Dim wNENDO As String
            Dim i As Integer
            Dim JISH09 As String
            ' Business code of the current slot: element 0 of the chosen ten-value block. It feeds
            ' the J0002 to J0004 parts and the 附表事業名 lookup.
            Dim wHKBN As String

            ' Without the work array there is nothing to read, so the method reports failure
            ' instead of throwing.
            If JISYFDW2 Is Nothing Then
                DJIY0801F12 = False
                Exit Function
            End If

            ' JISH09 carries the SQL text. It is cleared again before each UPDATE and INSERT is
            ' built, so no text carries over between statements.
            JISH09 = ""
            ' Each slot number from 16 to 24 becomes one DIV value and the last two digits of
            ' CHKKEY. The slot loop is outermost, so every column is scanned once per slot, nine
            ' times in all.
            For i = 16 To 24
                ' Columns of JISYFDW2 are records. Row 0 holds the two-digit year, row 1 goes into
                ' the TCD filter, row 2 is the insurer code, row 3 is compared with record number
                ' 03, and row 7 with the form name.
                For J = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column whose year cell is Nothing or empty ends the scan for this
                    ' slot. Filled columns must therefore be packed from index 0, because nothing
                    ' after a gap is read.
                    If IsNothing(JISYFDW2(0, J)) = True Then Exit For
                    If JISYFDW2(0, J) = "" Then Exit For
                    ' The year cell is taken as an offset from 2000: for example "15" gives 2015
                    ' and then "20150101". Val of a non-numeric cell gives 0, which leads to
                    ' "20000101".
                    wNENDO = (Val(JISYFDW2(0, J)) + 2000).ToString("0000") & "0101"
                    ' The text is parsed as a date and stored back into a String, so wTargetNendo
                    ' carries the text form of 1 January of that year. The range checks below
                    ' compare strings, so the bounds passed in must be in the same text form.
                    wTargetNendo = DateTime.Parse(wNENDO.Substring(0, 4) & "/" & wNENDO.Substring(4, 2) & "/" & wNENDO.Substring(6, 2))
                    '2015.11.11 START
                    If JISYFDW2(7, J) = "Y0801F" And JISYFDW2(3, J) = "03" And wTargetNendo >= g開始年度 And wTargetNendo <= g終了年度 Then
                        ' The prefecture passed in, not the value in row 1, goes into the key and
                        ' the TCD column.
                        WHOKEN = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        WKKEY = i
                        ' For example, 2015, "13", "001" and slot 16 give "20150000001300116". The
                        ' insurer code goes into the key as three digits, so "5" and "005" give the
                        ' same key.
                        CtlData1 = DateTime.Parse(wTargetNendo).ToString("yyyy") & "000000" & WHOKEN & Val(JISYFDW2(2, J)).ToString("000") & Integer.Parse(WKKEY).ToString("00")

                        ' A column is written only when ワーク有 returns True for its insurer code
                        ' against 保険者マスタ with SEL=1. Otherwise the column is skipped for this slot
                        ' and the table is left unchanged.
                        If ワーク有(JISYFDW2(2, J), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Rows 8 to 87 are copied in order, so w03F(k) is row 8 + k. For
                            ' example, slot 18 reads the block w03F(20) to w03F(29), which is rows
                            ' 28 to 37.
                            w03F = {JISYFDW2(8, J), JISYFDW2(9, J), JISYFDW2(10, J), JISYFDW2(11, J), JISYFDW2(12, J), JISYFDW2(13, J), JISYFDW2(14, J), JISYFDW2(15, J),
                                      JISYFDW2(16, J), JISYFDW2(17, J), JISYFDW2(18, J), JISYFDW2(19, J), JISYFDW2(20, J), JISYFDW2(21, J), JISYFDW2(22, J), JISYFDW2(23, J),
                                      JISYFDW2(24, J), JISYFDW2(25, J), JISYFDW2(26, J), JISYFDW2(27, J), JISYFDW2(28, J), JISYFDW2(29, J), JISYFDW2(30, J), JISYFDW2(31, J),
                                      JISYFDW2(32, J), JISYFDW2(33, J), JISYFDW2(34, J), JISYFDW2(35, J), JISYFDW2(36, J), JISYFDW2(37, J), JISYFDW2(38, J), JISYFDW2(39, J),
                                      JISYFDW2(40, J), JISYFDW2(41, J), JISYFDW2(42, J), JISYFDW2(43, J), JISYFDW2(44, J), JISYFDW2(45, J), JISYFDW2(46, J), JISYFDW2(47, J),
                                      JISYFDW2(48, J), JISYFDW2(49, J), JISYFDW2(50, J), JISYFDW2(51, J), JISYFDW2(52, J), JISYFDW2(53, J), JISYFDW2(54, J), JISYFDW2(55, J),
                                      JISYFDW2(56, J), JISYFDW2(57, J), JISYFDW2(58, J), JISYFDW2(59, J), JISYFDW2(60, J), JISYFDW2(61, J), JISYFDW2(62, J), JISYFDW2(63, J),
                                      JISYFDW2(64, J), JISYFDW2(65, J), JISYFDW2(66, J), JISYFDW2(67, J), JISYFDW2(68, J), JISYFDW2(69, J), JISYFDW2(70, J), JISYFDW2(71, J),
                                      JISYFDW2(72, J), JISYFDW2(73, J), JISYFDW2(74, J), JISYFDW2(75, J), JISYFDW2(76, J), JISYFDW2(77, J), JISYFDW2(78, J), JISYFDW2(79, J),
                                      JISYFDW2(80, J), JISYFDW2(81, J), JISYFDW2(82, J), JISYFDW2(83, J), JISYFDW2(84, J), JISYFDW2(85, J), JISYFDW2(86, J), JISYFDW2(87, J)}
                            ' Fetches the record-04 data for the same year, prefecture and
                            ' insurer, passing J + 1 as the last argument. Both lookups run for
                            ' each slot and column. Record 04 is read only by slots 23 and 24, and
                            ' record 09 only by slots 22 to 24.
                            w04F = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, J) & " AND TCD=" & JISYFDW2(1, J) & " AND HCD=" & JISYFDW2(2, J), J + 1)
                            w09F = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0801F AND REC=09 AND NENDO=" & JISYFDW2(0, J) & " AND TCD=" & JISYFDW2(1, J) & " AND HCD=" & JISYFDW2(2, J), J + 1)
                            ' Picks element 0 of the slot's block: w03F((i - 16) * 10) for slots
                            ' 16 to 22, w04F(0) for slot 23 and w04F(10) for slot 24. For example,
                            ' slot 20 gives w03F(40), which is row 48. The final " " branch cannot
                            ' be reached inside the 16-to-24 loop.
                            wHKBN = If(WKKEY = 16, w03F(0),
                                 If(WKKEY = 17, w03F(10),
                                 If(WKKEY = 18, w03F(20),
                                 If(WKKEY = 19, w03F(30),
                                 If(WKKEY = 20, w03F(40),
                                 If(WKKEY = 21, w03F(50),
                                 If(WKKEY = 22, w03F(60),
                                 If(WKKEY = 23, w04F(0),
                                 If(WKKEY = 24, w04F(10), " ")))))))))

                            ' Each text value below goes through Replace, which doubles single
                            ' quotes so the value stays inside its SQL string literal.
                            JISH09 = ""
                            JISH09 = JISH09 & "UPDATE JISY09F11"
                            JISH09 = JISH09 & "   SET "
                            ' NENDO receives the quoted text form of the parsed date, not the
                            ' two-digit year from row 0.
                            JISH09 = JISH09 & "NENDO = '" & wTargetNendo & "'" '集計年度
                            JISH09 = JISH09 & ",TUKI = null" '集計月
                            ' TCD and HCD are written as numbers padded to two and three digits;
                            ' inside CHKKEY the prefecture keeps its raw form and HCD has three
                            ' digits.
                            JISH09 = JISH09 & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00") '都道府県コード
                            JISH09 = JISH09 & ",HCD = " & Val(JISYFDW2(2, J)).ToString("000") '保険者コード
                            ' DIV stores the slot number as a bare integer, the same number that
                            ' ends CHKKEY.
                            JISH09 = JISH09 & ",DIV = " & i '連番
                            JISH09 = JISH09 & ",CHKKEY = '" & Replace(CtlData1, "'", "''") & "'"
                            ' J0001 repeats the wHKBN choice but trims it, so a blank code is
                            ' stored as an empty string.
                            JISH09 = JISH09 & ",J0001 = '" & Replace(If(WKKEY = 16, w03F(0),
                                                 If(WKKEY = 17, w03F(10),
                                                 If(WKKEY = 18, w03F(20),
                                                 If(WKKEY = 19, w03F(30),
                                                 If(WKKEY = 20, w03F(40),
                                                 If(WKKEY = 21, w03F(50),
                                                 If(WKKEY = 22, w03F(60),
                                                 If(WKKEY = 23, w04F(0),
                                                 If(WKKEY = 24, w04F(10), " "))))))))).Trim, "'", "''") & "'"
                            ' The business code is split into two-character parts at positions 0,
                            ' 2 and 4 of the untrimmed value. For example, "010203" gives "01",
                            ' "02" and "03". A non-blank code shorter than six characters gives
                            ' shorter or empty parts.
                            JISH09 = JISH09 & ",J0002 = '" & Replace(If(wHKBN.Trim <> "", Mid(wHKBN, 1, 2).Trim, ""), "'", "''") & "'"
                            JISH09 = JISH09 & ",J0003 = '" & Replace(If(wHKBN.Trim <> "", Mid(wHKBN, 3, 2).Trim, ""), "'", "''") & "'"
                            JISH09 = JISH09 & ",J0004 = '" & Replace(If(wHKBN.Trim <> "", Mid(wHKBN, 5, 2).Trim, ""), "'", "''") & "'"

                            ' wNENDO is always eight characters at this point, so only a blank
                            ' business code sends J0010 to the empty branch. VB's And evaluates
                            ' both sides.
                            If wNENDO.Trim <> "" And wHKBN.Trim <> "" Then
                                ' J0010 takes the 中名称 that Refer returns from 附表事業名 for this year
                                ' text, 区分 2 and the trimmed code. The code is escaped inside the
                                ' filter, and the returned name is escaped again before it is
                                ' embedded.
                                JISH09 = JISH09 & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wTargetNendo & "' AND 区分=2 AND CD='" & Replace(wHKBN.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                JISH09 = JISH09 & ",J0010 = ''"
                            End If

                            ' J0011 to J0019 take elements 1 to 9 of the same block as numbers
                            ' through Val, which turns blank or non-numeric text into 0. For
                            ' example, slot 23 takes w04F(1) to w04F(9).
                            JISH09 = JISH09 & ",J0011 = " & (If(WKKEY = 16, Val(w03F(1)),
                                                 If(WKKEY = 17, Val(w03F(11)),
                                                 If(WKKEY = 18, Val(w03F(21)),
                                                 If(WKKEY = 19, Val(w03F(31)),
                                                 If(WKKEY = 20, Val(w03F(41)),
                                                 If(WKKEY = 21, Val(w03F(51)),
                                                 If(WKKEY = 22, Val(w03F(61)),
                                                 If(WKKEY = 23, Val(w04F(1)),
                                                 If(WKKEY = 24, Val(w04F(11)), 0))))))))))
                            JISH09 = JISH09 & ",J0012 = " & (If(WKKEY = 16, Val(w03F(2)),
                                                 If(WKKEY = 17, Val(w03F(12)),
                                                 If(WKKEY = 18, Val(w03F(22)),
                                                 If(WKKEY = 19, Val(w03F(32)),
                                                 If(WKKEY = 20, Val(w03F(42)),
                                                 If(WKKEY = 21, Val(w03F(52)),
                                                 If(WKKEY = 22, Val(w03F(62)),
                                                 If(WKKEY = 23, Val(w04F(2)),
                                                 If(WKKEY = 24, Val(w04F(12)), 0))))))))))
                            JISH09 = JISH09 & ",J0013 = " & (If(WKKEY = 16, Val(w03F(3)),
                                                 If(WKKEY = 17, Val(w03F(13)),
                                                 If(WKKEY = 18, Val(w03F(23)),
                                                 If(WKKEY = 19, Val(w03F(33)),
                                                 If(WKKEY = 20, Val(w03F(43)),
                                                 If(WKKEY = 21, Val(w03F(53)),
                                                 If(WKKEY = 22, Val(w03F(63)),
                                                 If(WKKEY = 23, Val(w04F(3)),
                                                 If(WKKEY = 24, Val(w04F(13)), 0))))))))))
                            JISH09 = JISH09 & ",J0014 = " & (If(WKKEY = 16, Val(w03F(4)),
                                                 If(WKKEY = 17, Val(w03F(14)),
                                                 If(WKKEY = 18, Val(w03F(24)),
                                                 If(WKKEY = 19, Val(w03F(34)),
                                                 If(WKKEY = 20, Val(w03F(44)),
                                                 If(WKKEY = 21, Val(w03F(54)),
                                                 If(WKKEY = 22, Val(w03F(64)),
                                                 If(WKKEY = 23, Val(w04F(4)),
                                                 If(WKKEY = 24, Val(w04F(14)), 0))))))))))
                            JISH09 = JISH09 & ",J0015 = " & (If(WKKEY = 16, Val(w03F(5)),
                                                 If(WKKEY = 17, Val(w03F(15)),
                                                 If(WKKEY = 18, Val(w03F(25)),
                                                 If(WKKEY = 19, Val(w03F(35)),
                                                 If(WKKEY = 20, Val(w03F(45)),
                                                 If(WKKEY = 21, Val(w03F(55)),
                                                 If(WKKEY = 22, Val(w03F(65)),
                                                 If(WKKEY = 23, Val(w04F(5)),
                                                 If(WKKEY = 24, Val(w04F(15)), 0))))))))))
                            JISH09 = JISH09 & ",J0016 = " & (If(WKKEY = 16, Val(w03F(6)),
                                                 If(WKKEY = 17, Val(w03F(16)),
                                                 If(WKKEY = 18, Val(w03F(26)),
                                                 If(WKKEY = 19, Val(w03F(36)),
                                                 If(WKKEY = 20, Val(w03F(46)),
                                                 If(WKKEY = 21, Val(w03F(56)),
                                                 If(WKKEY = 22, Val(w03F(66)),
                                                 If(WKKEY = 23, Val(w04F(6)),
                                                 If(WKKEY = 24, Val(w04F(16)), 0))))))))))
                            ' Only J0017 is scaled, divided by 100000: a stored "250000" is
                            ' written as 2.5, and a blank value is written as 0.
                            JISH09 = JISH09 & ",J0017 = " & (If(WKKEY = 16, Val(w03F(7)) / 100000,
                                                 If(WKKEY = 17, Val(w03F(17)) / 100000,
                                                 If(WKKEY = 18, Val(w03F(27)) / 100000,
                                                 If(WKKEY = 19, Val(w03F(37)) / 100000,
                                                 If(WKKEY = 20, Val(w03F(47)) / 100000,
                                                 If(WKKEY = 21, Val(w03F(57)) / 100000,
                                                 If(WKKEY = 22, Val(w03F(67)) / 100000,
                                                 If(WKKEY = 23, Val(w04F(7)) / 100000,
                                                 If(WKKEY = 24, Val(w04F(17)) / 100000, 0))))))))))
                            JISH09 = JISH09 & ",J0018 = " & (If(WKKEY = 16, Val(w03F(8)),
                                                 If(WKKEY = 17, Val(w03F(18)),
                                                 If(WKKEY = 18, Val(w03F(28)),
                                                 If(WKKEY = 19, Val(w03F(38)),
                                                 If(WKKEY = 20, Val(w03F(48)),
                                                 If(WKKEY = 21, Val(w03F(58)),
                                                 If(WKKEY = 22, Val(w03F(68)),
                                                 If(WKKEY = 23, Val(w04F(8)),
                                                 If(WKKEY = 24, Val(w04F(18)), 0))))))))))
                            JISH09 = JISH09 & ",J0019 = " & (If(WKKEY = 16, Val(w03F(9)),
                                                 If(WKKEY = 17, Val(w03F(19)),
                                                 If(WKKEY = 18, Val(w03F(29)),
                                                 If(WKKEY = 19, Val(w03F(39)),
                                                 If(WKKEY = 20, Val(w03F(49)),
                                                 If(WKKEY = 21, Val(w03F(59)),
                                                 If(WKKEY = 22, Val(w03F(69)),
                                                 If(WKKEY = 23, Val(w04F(9)),
                                                 If(WKKEY = 24, Val(w04F(19)), 0))))))))))
                            ' The input flag comes from record 09 only for slot 22 (element 3),
                            ' slot 23 (element 4) and slot 24 (element 5). Slots 16 to 21 write 0.
                            JISH09 = JISH09 & ",入力フラグ = " & (If(WKKEY = 22, Val(w09F(3)),
                                                 If(WKKEY = 23, Val(w09F(4)),
                                                 If(WKKEY = 24, Val(w09F(5)), 0))))
                            ' SEL is reset to 0 on every row this method writes, whether updated
                            ' or inserted.
                            JISH09 = JISH09 & ",SEL = 0"
                            ' CDATE gets today's date as quoted text. The time part is midnight
                            ' because Today is used.
                            JISH09 = JISH09 & ",CDATE = '" & System.DateTime.Today & "'"
                            JISH09 = JISH09 & " WHERE "
                            ' The UPDATE matches rows by CHKKEY alone. If two qualifying columns
                            ' produce the same key, the later column's values remain, because
                            ' columns are processed in rising index order.
                            JISH09 = JISH09 & "CHKKEY = '" & Replace(CtlData1, "'", "''") & "'"
                            ' The result of ExecuteSql5 is converted to an integer and treated as
                            ' a count of affected rows. Zero or less means no row carried this key
                            ' yet, so the same values are inserted instead.
                            If CInt(dbj.ExecuteSql5(JISH09)) <= 0 Then
                                JISH09 = ""
                                ' The column list and the values list below each have 23 entries
                                ' in the same order. Adding a field to the SET clause above needs
                                ' a matching entry in both lists here.
                                JISH09 = JISH09 & "Insert Into JISY09F11"
                                JISH09 = JISH09 & "  ("
                                JISH09 = JISH09 & "NENDO"
                                JISH09 = JISH09 & ",TUKI"
                                JISH09 = JISH09 & ",TCD"
                                JISH09 = JISH09 & ",HCD"
                                JISH09 = JISH09 & ",DIV"
                                JISH09 = JISH09 & ",CHKKEY"
                                JISH09 = JISH09 & ",J0001"
                                JISH09 = JISH09 & ",J0002"
                                JISH09 = JISH09 & ",J0003"
                                JISH09 = JISH09 & ",J0004"
                                JISH09 = JISH09 & ",J0010"
                                JISH09 = JISH09 & ",J0011"
                                JISH09 = JISH09 & ",J0012"
                                JISH09 = JISH09 & ",J0013"
                                JISH09 = JISH09 & ",J0014"
                                JISH09 = JISH09 & ",J0015"
                                JISH09 = JISH09 & ",J0016"
                                JISH09 = JISH09 & ",J0017"
                                JISH09 = JISH09 & ",J0018"
                                JISH09 = JISH09 & ",J0019"
                                JISH09 = JISH09 & ",入力フラグ"
                                JISH09 = JISH09 & ",SEL"
                                JISH09 = JISH09 & ",CDATE"
                                JISH09 = JISH09 & ") Values  ("
                                ' The values mirror the SET clause: year text, null month, padded
                                ' prefecture and insurer codes, slot number and key, in that
                                ' order.
                                JISH09 = JISH09 & " '" & wTargetNendo & "'" '集計年度
                                JISH09 = JISH09 & ", null" '集計月
                                JISH09 = JISH09 & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00") '都道府県コード
                                JISH09 = JISH09 & "," & Val(JISYFDW2(2, J)).ToString("000") '保険者コード
                                JISH09 = JISH09 & "," & i '連番
                                JISH09 = JISH09 & ",'" & Replace(CtlData1, "'", "''") & "'"
                                ' Stores the trimmed business code and then its three
                                ' two-character parts, built the same way as J0001 to J0004 in the
                                ' UPDATE.
                                JISH09 = JISH09 & ", '" & Replace(If(WKKEY = 16, w03F(0),
                                                  If(WKKEY = 17, w03F(10),
                                                  If(WKKEY = 18, w03F(20),
                                                  If(WKKEY = 19, w03F(30),
                                                  If(WKKEY = 20, w03F(40),
                                                  If(WKKEY = 21, w03F(50),
                                                  If(WKKEY = 22, w03F(60),
                                                  If(WKKEY = 23, w04F(0),
                                                  If(WKKEY = 24, w04F(10), " "))))))))).trim(), "'", "''") & "'"
                                JISH09 = JISH09 & ",'" & Replace(If(wHKBN.Trim <> "", Mid(wHKBN, 1, 2).Trim, ""), "'", "''") & "'"
                                JISH09 = JISH09 & ",'" & Replace(If(wHKBN.Trim <> "", Mid(wHKBN, 3, 2).Trim, ""), "'", "''") & "'"
                                JISH09 = JISH09 & ",'" & Replace(If(wHKBN.Trim <> "", Mid(wHKBN, 5, 2).Trim, ""), "'", "''") & "'"

                                ' Uses the same condition and lookup as J0010 in the UPDATE, so an
                                ' inserted row and an updated row get the same name.
                                If wNENDO.Trim <> "" And wHKBN.Trim <> "" Then
                                    JISH09 = JISH09 & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wTargetNendo & "' AND 区分=2 AND CD='" & Replace(wHKBN.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    JISH09 = JISH09 & ",''"
                                End If

                                ' The numeric values of block elements 1 to 9 follow, with element
                                ' 7 divided by 100000 as for J0017.
                                JISH09 = JISH09 & "," & (If(WKKEY = 16, Val(w03F(1)),
                                                  If(WKKEY = 17, Val(w03F(11)),
                                                  If(WKKEY = 18, Val(w03F(21)),
                                                  If(WKKEY = 19, Val(w03F(31)),
                                                  If(WKKEY = 20, Val(w03F(41)),
                                                  If(WKKEY = 21, Val(w03F(51)),
                                                  If(WKKEY = 22, Val(w03F(61)),
                                                  If(WKKEY = 23, Val(w04F(1)),
                                                  If(WKKEY = 24, Val(w04F(11)), 0))))))))))
                                JISH09 = JISH09 & "," & (If(WKKEY = 16, Val(w03F(2)),
                                                  If(WKKEY = 17, Val(w03F(12)),
                                                  If(WKKEY = 18, Val(w03F(22)),
                                                  If(WKKEY = 19, Val(w03F(32)),
                                                  If(WKKEY = 20, Val(w03F(42)),
                                                  If(WKKEY = 21, Val(w03F(52)),
                                                  If(WKKEY = 22, Val(w03F(62)),
                                                  If(WKKEY = 23, Val(w04F(2)),
                                                  If(WKKEY = 24, Val(w04F(12)), 0))))))))))
                                JISH09 = JISH09 & "," & (If(WKKEY = 16, Val(w03F(3)),
                                                  If(WKKEY = 17, Val(w03F(13)),
                                                  If(WKKEY = 18, Val(w03F(23)),
                                                  If(WKKEY = 19, Val(w03F(33)),
                                                  If(WKKEY = 20, Val(w03F(43)),
                                                  If(WKKEY = 21, Val(w03F(53)),
                                                  If(WKKEY = 22, Val(w03F(63)),
                                                  If(WKKEY = 23, Val(w04F(3)),
                                                  If(WKKEY = 24, Val(w04F(13)), 0))))))))))
                                JISH09 = JISH09 & "," & (If(WKKEY = 16, Val(w03F(4)),
                                                  If(WKKEY = 17, Val(w03F(14)),
                                                  If(WKKEY = 18, Val(w03F(24)),
                                                  If(WKKEY = 19, Val(w03F(34)),
                                                  If(WKKEY = 20, Val(w03F(44)),
                                                  If(WKKEY = 21, Val(w03F(54)),
                                                  If(WKKEY = 22, Val(w03F(64)),
                                                  If(WKKEY = 23, Val(w04F(4)),
                                                  If(WKKEY = 24, Val(w04F(14)), 0))))))))))
                                JISH09 = JISH09 & "," & (If(WKKEY = 16, Val(w03F(5)),
                                                  If(WKKEY = 17, Val(w03F(15)),
                                                  If(WKKEY = 18, Val(w03F(25)),
                                                  If(WKKEY = 19, Val(w03F(35)),
                                                  If(WKKEY = 20, Val(w03F(45)),
                                                  If(WKKEY = 21, Val(w03F(55)),
                                                  If(WKKEY = 22, Val(w03F(65)),
                                                  If(WKKEY = 23, Val(w04F(5)),
                                                  If(WKKEY = 24, Val(w04F(15)), 0))))))))))
                                JISH09 = JISH09 & "," & (If(WKKEY = 16, Val(w03F(6)),
                                                  If(WKKEY = 17, Val(w03F(16)),
                                                  If(WKKEY = 18, Val(w03F(26)),
                                                  If(WKKEY = 19, Val(w03F(36)),
                                                  If(WKKEY = 20, Val(w03F(46)),
                                                  If(WKKEY = 21, Val(w03F(56)),
                                                  If(WKKEY = 22, Val(w03F(66)),
                                                  If(WKKEY = 23, Val(w04F(6)),
                                                  If(WKKEY = 24, Val(w04F(16)), 0))))))))))
                                JISH09 = JISH09 & "," & (If(WKKEY = 16, Val(w03F(7)) / 100000,
                                                  If(WKKEY = 17, Val(w03F(17)) / 100000,
                                                  If(WKKEY = 18, Val(w03F(27)) / 100000,
                                                  If(WKKEY = 19, Val(w03F(37)) / 100000,
                                                  If(WKKEY = 20, Val(w03F(47)) / 100000,
                                                  If(WKKEY = 21, Val(w03F(57)) / 100000,
                                                  If(WKKEY = 22, Val(w03F(67)) / 100000,
                                                  If(WKKEY = 23, Val(w04F(7)) / 100000,
                                                  If(WKKEY = 24, Val(w04F(17)) / 100000, 0))))))))))
                                JISH09 = JISH09 & "," & (If(WKKEY = 16, Val(w03F(8)),
                                                  If(WKKEY = 17, Val(w03F(18)),
                                                  If(WKKEY = 18, Val(w03F(28)),
                                                  If(WKKEY = 19, Val(w03F(38)),
                                                  If(WKKEY = 20, Val(w03F(48)),
                                                  If(WKKEY = 21, Val(w03F(58)),
                                                  If(WKKEY = 22, Val(w03F(68)),
                                                  If(WKKEY = 23, Val(w04F(8)),
                                                  If(WKKEY = 24, Val(w04F(18)), 0))))))))))
                                JISH09 = JISH09 & "," & (If(WKKEY = 16, Val(w03F(9)),
                                                  If(WKKEY = 17, Val(w03F(19)),
                                                  If(WKKEY = 18, Val(w03F(29)),
                                                  If(WKKEY = 19, Val(w03F(39)),
                                                  If(WKKEY = 20, Val(w03F(49)),
                                                  If(WKKEY = 21, Val(w03F(59)),
                                                  If(WKKEY = 22, Val(w03F(69)),
                                                  If(WKKEY = 23, Val(w04F(9)),
                                                  If(WKKEY = 24, Val(w04F(19)), 0))))))))))
                                ' The input flag comes from record 09, chosen the same way as in
                                ' the UPDATE: elements 3, 4 and 5 for slots 22, 23 and 24, and 0
                                ' otherwise.
                                JISH09 = JISH09 & "," & (If(WKKEY = 22, Val(w09F(3)),
                                                  If(WKKEY = 23, Val(w09F(4)),
                                                  If(WKKEY = 24, Val(w09F(5)), 0))))
                                ' A new row gets SEL 0 and today's date, matching what the UPDATE
                                ' writes.
                                JISH09 = JISH09 & "," & "0"
                                JISH09 = JISH09 & ", '" & System.DateTime.Today & "'"
                                JISH09 = JISH09 & ")"
                                If CInt(dbj.ExecuteSql5(JISH09)) <= 0 Then
                                End If
                            End If
                        End If
                    End If
                    '2015.11.11 END
                Next
            Next

        Catch ex As Exception
            ' A failure from parsing, the lookups or the SQL is rethrown with the method name
            ' prefixed and the original kept as the inner exception. This method issues no
            ' rollback, so rows written before the failure remain as they are.
            Throw New Exception("DJIY0801F12 " & ex.Message, ex)
        End Try

        ' Reached only when both loops finish without an exception, even if no column qualified
        ' and nothing was written.
        DJIY0801F12 = True
    End Function

End Class
