' Copies business-code blocks out of the two-dimensional work table JISYFDW2 into table
' JISY08F41A. For each slot number 1 to 18, it writes one row for every JISYFDW2 row of form
' Y07045F with record type 01 whose year falls in the requested range and whose insurer passes the
' ワーク有 check. Slots 1 to 7 read the row's own fields, while slots 8 to 18 read the matching record
' 02, 03 and 04 arrays returned by ワーク参照1. Each write is an UPDATE matched on CHKKEY, followed by
' an INSERT when ExecuteSql5 returns zero or less, so a second run rewrites rows instead of adding
' them. JISYFDW2 must be filled before the call, because a Nothing table makes the method return
' False without writing anything.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 本票抽出(事業ごと) Y07045F
    ''' </summary>
    Public Function DJIY07045F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Holds one SQL statement at a time, and is rebuilt from an empty string before each
        ' UPDATE and each INSERT.
        Dim wSQL As String
        ' Holds the slot number as text, such as "3". The If chains compare it with integers,
        ' which Option Strict Off allows by converting the text to a number at each comparison.
        Dim wTukiNo As String
        Dim wKey As String
        ' wNENDO is the eight-digit January 1 text of the row's year. wSR is that date after
        ' implicit conversion to String. wHCD carries the prefecture parameter unchanged into the
        ' key.
        Dim wHCD As String, wNENDO As String, wSR As String


        ' The result stays False unless both loops finish. An exception skips the final True
        ' assignment because the Catch rethrows it.
        DJIY07045F11 = False

        Try

            ' A missing work table is the only case that returns False instead of throwing, and
            ' nothing is written to JISY08F41A in that case.
            If JISYFDW2 Is Nothing Then
                DJIY07045F11 = False
                Exit Function
            End If

            wSQL = ""

            ' The slot loop is outside the row loop, so the whole table is scanned 18 times. Every
            ' qualifying row is written for slot 1 before any row is written for slot 2.
            For III As Integer = 1 To 18

                ' The first index selects a field and the second selects a row, so GetLength(1) is
                ' the number of rows.
                For II As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' The first row whose year field is Nothing or empty ends the scan for this
                    ' slot. Rows after it are never read, even if they hold data.
                    If JISYFDW2(0, II) Is Nothing OrElse JISYFDW2(0, II) = "" Then
                        Exit For
                    End If

                    ' Columns 8 to 95 of the row (88 fields) are copied to indexes 0 to 87. They
                    ' form blocks of ten fields per slot: field 0 of a block is the business code,
                    ' and fields 1 to 9 feed J0011 to J0019. Slots 1 to 7 use the blocks that
                    ' start at 0, 10, 20 and so on up to 60.
                    Dim jGyouData(87) As String
                    jGyouData(0) = JISYFDW2(8, II)
                    jGyouData(1) = JISYFDW2(9, II)
                    jGyouData(2) = JISYFDW2(10, II)
                    jGyouData(3) = JISYFDW2(11, II)
                    jGyouData(4) = JISYFDW2(12, II)
                    jGyouData(5) = JISYFDW2(13, II)
                    jGyouData(6) = JISYFDW2(14, II)
                    jGyouData(7) = JISYFDW2(15, II)
                    jGyouData(8) = JISYFDW2(16, II)
                    jGyouData(9) = JISYFDW2(17, II)
                    jGyouData(10) = JISYFDW2(18, II)
                    jGyouData(11) = JISYFDW2(19, II)
                    jGyouData(12) = JISYFDW2(20, II)
                    jGyouData(13) = JISYFDW2(21, II)
                    jGyouData(14) = JISYFDW2(22, II)
                    jGyouData(15) = JISYFDW2(23, II)
                    jGyouData(16) = JISYFDW2(24, II)
                    jGyouData(17) = JISYFDW2(25, II)
                    jGyouData(18) = JISYFDW2(26, II)
                    jGyouData(19) = JISYFDW2(27, II)
                    jGyouData(20) = JISYFDW2(28, II)
                    jGyouData(21) = JISYFDW2(29, II)
                    jGyouData(22) = JISYFDW2(30, II)
                    jGyouData(23) = JISYFDW2(31, II)
                    jGyouData(24) = JISYFDW2(32, II)
                    jGyouData(25) = JISYFDW2(33, II)
                    jGyouData(26) = JISYFDW2(34, II)
                    jGyouData(27) = JISYFDW2(35, II)
                    jGyouData(28) = JISYFDW2(36, II)
                    jGyouData(29) = JISYFDW2(37, II)
                    jGyouData(30) = JISYFDW2(38, II)
                    jGyouData(31) = JISYFDW2(39, II)
                    jGyouData(32) = JISYFDW2(40, II)
                    jGyouData(33) = JISYFDW2(41, II)
                    jGyouData(34) = JISYFDW2(42, II)
                    jGyouData(35) = JISYFDW2(43, II)
                    jGyouData(36) = JISYFDW2(44, II)
                    jGyouData(37) = JISYFDW2(45, II)
                    jGyouData(38) = JISYFDW2(46, II)
                    jGyouData(39) = JISYFDW2(47, II)
                    jGyouData(40) = JISYFDW2(48, II)
                    jGyouData(41) = JISYFDW2(49, II)
                    jGyouData(42) = JISYFDW2(50, II)
                    jGyouData(43) = JISYFDW2(51, II)
                    jGyouData(44) = JISYFDW2(52, II)
                    jGyouData(45) = JISYFDW2(53, II)
                    jGyouData(46) = JISYFDW2(54, II)
                    jGyouData(47) = JISYFDW2(55, II)
                    jGyouData(48) = JISYFDW2(56, II)
                    jGyouData(49) = JISYFDW2(57, II)
                    jGyouData(50) = JISYFDW2(58, II)
                    jGyouData(51) = JISYFDW2(59, II)
                    jGyouData(52) = JISYFDW2(60, II)
                    jGyouData(53) = JISYFDW2(61, II)
                    jGyouData(54) = JISYFDW2(62, II)
                    jGyouData(55) = JISYFDW2(63, II)
                    jGyouData(56) = JISYFDW2(64, II)
                    jGyouData(57) = JISYFDW2(65, II)
                    jGyouData(58) = JISYFDW2(66, II)
                    jGyouData(59) = JISYFDW2(67, II)
                    jGyouData(60) = JISYFDW2(68, II)
                    jGyouData(61) = JISYFDW2(69, II)
                    jGyouData(62) = JISYFDW2(70, II)
                    jGyouData(63) = JISYFDW2(71, II)
                    jGyouData(64) = JISYFDW2(72, II)
                    jGyouData(65) = JISYFDW2(73, II)
                    jGyouData(66) = JISYFDW2(74, II)
                    jGyouData(67) = JISYFDW2(75, II)
                    jGyouData(68) = JISYFDW2(76, II)
                    jGyouData(69) = JISYFDW2(77, II)
                    jGyouData(70) = JISYFDW2(78, II)
                    jGyouData(71) = JISYFDW2(79, II)
                    jGyouData(72) = JISYFDW2(80, II)
                    jGyouData(73) = JISYFDW2(81, II)
                    jGyouData(74) = JISYFDW2(82, II)
                    jGyouData(75) = JISYFDW2(83, II)
                    jGyouData(76) = JISYFDW2(84, II)
                    jGyouData(77) = JISYFDW2(85, II)
                    jGyouData(78) = JISYFDW2(86, II)
                    jGyouData(79) = JISYFDW2(87, II)
                    jGyouData(80) = JISYFDW2(88, II)
                    jGyouData(81) = JISYFDW2(89, II)
                    jGyouData(82) = JISYFDW2(90, II)
                    jGyouData(83) = JISYFDW2(91, II)
                    jGyouData(84) = JISYFDW2(92, II)
                    jGyouData(85) = JISYFDW2(93, II)
                    jGyouData(86) = JISYFDW2(94, II)
                    jGyouData(87) = JISYFDW2(95, II)

                    ' Column 0 holds a year counted from 2000, so "30" gives 2030 and "20300101".
                    ' Val reads only leading digits, so non-numeric text becomes 0 and gives
                    ' "20000101".
                    wNENDO = (Val(JISYFDW2(0, II)) + 2000).ToString("0000") & "0101"
                    ' The eight digits are split with slashes into year, month and day and parsed.
                    ' Assigning the resulting Date to the String wSR converts it with the current
                    ' culture's short date format. That text is what gets compared, put into the
                    ' key, stored as NENDO and used in the name lookup.
                    wSR = Date.Parse(wNENDO.Substring(0, 4) & "/" & wNENDO.Substring(4, 2) & "/" & wNENDO.Substring(6, 2))

                    ' The range test compares strings, not dates. g開始年度 and g終了年度 must therefore
                    ' be in the same format the Date-to-String conversion produces, or rows are
                    ' picked by text order. Only record type 01 rows of form Y07045F start a
                    ' write; the data for records 02 to 04 is fetched below.
                    If JISYFDW2(7, II) = "Y07045F" And
                        JISYFDW2(3, II) = "01" And
                        wSR >= g開始年度 And
                        wSR <= g終了年度 Then


                        ' The key is built from the year of wSR, six zeros, the prefecture
                        ' parameter exactly as passed, the insurer code and the slot, but not from
                        ' column 1. Two record-01 rows with the same year and insurer code
                        ' therefore share a key for each slot, and the later row overwrites the
                        ' earlier one. A parameter such as "013" goes into the key unpadded as
                        ' given, while the TCD column receives 13.
                        wHCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Assigning the Integer to a String turns slot 3 into "3". The key pads it
                        ' back to "03" through Integer.Parse.
                        wTukiNo = III
                        ' For year 2030, prefecture "13", HCD "005" and slot 3 it is
                        ' "20300000001300503". The insurer code goes into the key as three digits,
                        ' so "5" and "005" give the same key.
                        wKey = Date.Parse(wSR).ToString("yyyy") & "000000" & wHCD & Val(JISYFDW2(2, II)).ToString("000") & Integer.Parse(wTukiNo).ToString("00")

                        ' The row is written only when ワーク有 returns True for its insurer code
                        ' against 保険者マスタ with SEL=1. Otherwise any existing JISY08F41A row with
                        ' this key is left untouched for this slot.
                        If ワーク有(JISYFDW2(2, II), "保険者マスタ", "HCD", "SEL=1") Then

                            Dim wDATA() As String
                            Dim wDATAA() As String
                            Dim wDATAB() As String
                            Dim JJJ As String

                            ' Fetches the record 02 array for the same year, TCD and insurer,
                            ' passing II + 1. Slots 8 and 9 read its blocks at 0 and 10, so it
                            ' must hold at least 20 fields. All three lookups run on every pass,
                            ' slots 1 to 7 included.
                            wDATA = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045F AND REC=02 AND NENDO=" & JISYFDW2(0, II) & " AND TCD=" & JISYFDW2(1, II) & " AND HCD=" & JISYFDW2(2, II), II + 1)
                            ' The record 03 array feeds slots 10 to 16 from the blocks at 0
                            ' through 60, so it must hold at least 70 fields.
                            wDATAA = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045F AND REC=03 AND NENDO=" & JISYFDW2(0, II) & " AND TCD=" & JISYFDW2(1, II) & " AND HCD=" & JISYFDW2(2, II), II + 1)
                            ' The record 04 array feeds slots 17 and 18 from the blocks at 0 and
                            ' 10, so it needs at least 20 fields. Because If evaluates only the
                            ' chosen branch, an array that is too short throws only when its own
                            ' slot is reached.
                            wDATAB = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045F AND REC=04 AND NENDO=" & JISYFDW2(0, II) & " AND TCD=" & JISYFDW2(1, II) & " AND HCD=" & JISYFDW2(2, II), II + 1)

                            ' JJJ is the untrimmed business code of the block this slot selects.
                            ' Slot 3 reads jGyouData(20), slot 9 reads wDATA(10) and slot 12 reads
                            ' wDATAA(20). The " " fallback applies only outside 1 to 18, which the
                            ' loop never produces.
                            JJJ = If(wTukiNo = 1, jGyouData(0), If(wTukiNo = 2, jGyouData(10), If(wTukiNo = 3, jGyouData(20), If(wTukiNo = 4, jGyouData(30), If(wTukiNo = 5, jGyouData(40), If(wTukiNo = 6, jGyouData(50), If(wTukiNo = 7, jGyouData(60), If(wTukiNo = 8, wDATA(0), If(wTukiNo = 9, wDATA(10), If(wTukiNo = 10, wDATAA(0), If(wTukiNo = 11, wDATAA(10), If(wTukiNo = 12, wDATAA(20), If(wTukiNo = 13, wDATAA(30), If(wTukiNo = 14, wDATAA(40), If(wTukiNo = 15, wDATAA(50), If(wTukiNo = 16, wDATAA(60), If(wTukiNo = 17, wDATAB(0), If(wTukiNo = 18, wDATAB(10), " "))))))))))))))))))

                            ' The UPDATE rewrites every column this method fills, including CHKKEY
                            ' itself. A matched row therefore ends up with exactly the values an
                            ' INSERT would give it.
                            wSQL = ""
                            wSQL = wSQL & "UPDATE JISY08F41A"
                            wSQL = wSQL & "   SET "
                            wSQL = wSQL & "NENDO = '" & wSR & "'"
                            wSQL = wSQL & ",TUKI = null"
                            ' TCD comes from the prefecture parameter, not from column 1 of the
                            ' row, and Val drops any leading zeros.
                            wSQL = wSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is written as unquoted three-digit text, so code "5" appears as
                            ' 005.
                            wSQL = wSQL & ",HCD = " & Val(JISYFDW2(2, II)).ToString("000")
                            ' DIV holds the slot number, which also forms the last two digits of
                            ' CHKKEY.
                            wSQL = wSQL & ",DIV = " & wTukiNo
                            wSQL = wSQL & ",CHKKEY = '" & Replace(wKey, "'", "''") & "'"
                            ' J0001 makes the same selection as JJJ, trimmed, with any single
                            ' quotes doubled.
                            wSQL = wSQL & ",J0001 = '" & Replace((If(wTukiNo = 1, jGyouData(0), If(wTukiNo = 2, jGyouData(10), If(wTukiNo = 3, jGyouData(20), If(wTukiNo = 4, jGyouData(30), If(wTukiNo = 5, jGyouData(40), If(wTukiNo = 6, jGyouData(50), If(wTukiNo = 7, jGyouData(60), If(wTukiNo = 8, wDATA(0), If(wTukiNo = 9, wDATA(10), If(wTukiNo = 10, wDATAA(0), If(wTukiNo = 11, wDATAA(10), If(wTukiNo = 12, wDATAA(20), If(wTukiNo = 13, wDATAA(30), If(wTukiNo = 14, wDATAA(40), If(wTukiNo = 15, wDATAA(50), If(wTukiNo = 16, wDATAA(60), If(wTukiNo = 17, wDATAB(0), If(wTukiNo = 18, wDATAB(10), " "))))))))))))))))))).Trim, "'", "''") & "'"

                            ' J0002 to J0004 are two-character pieces of the untrimmed code at
                            ' positions 0, 2 and 4, so "010203" gives "01", "02" and "03". A
                            ' non-blank code shorter than six characters gives shorter or empty
                            ' pieces.
                            wSQL = wSQL & ",J0002 = '" & Replace(If(JJJ.Trim <> "", Mid(JJJ, 1, 2).Trim, ""), "'", "''") & "'"
                            wSQL = wSQL & ",J0003 = '" & Replace(If(JJJ.Trim <> "", Mid(JJJ, 3, 2).Trim, ""), "'", "''") & "'"
                            wSQL = wSQL & ",J0004 = '" & Replace(If(JJJ.Trim <> "", Mid(JJJ, 5, 2).Trim, ""), "'", "''") & "'"

                            ' wNENDO always has eight characters at this point, so only a blank
                            ' code leads to an empty J0010.
                            If wNENDO.Trim <> "" And JJJ.Trim <> "" Then
                                ' J0010 is the 中名称 value that Refer returns from 附表事業名 for the
                                ' same NENDO text, 区分 2 and the trimmed code. Its quotes are
                                ' doubled before the value is embedded.
                                wSQL = wSQL & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wSR & "' AND 区分=2 AND CD='" & Replace(JJJ.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                wSQL = wSQL & ",J0010 = ''"
                            End If

                            ' J0011 to J0019 take fields 1 to 9 of the selected block, so slot 5
                            ' reads jGyouData(41) to jGyouData(49). Val turns empty or non-numeric
                            ' text into 0, so each of these columns always receives a number.
                            wSQL = wSQL & ",J0011 = " & (If(wTukiNo = 1, Val(jGyouData(1)), If(wTukiNo = 2, Val(jGyouData(11)), If(wTukiNo = 3, Val(jGyouData(21)), If(wTukiNo = 4, Val(jGyouData(31)), If(wTukiNo = 5, Val(jGyouData(41)), If(wTukiNo = 6, Val(jGyouData(51)), If(wTukiNo = 7, Val(jGyouData(61)), If(wTukiNo = 8, Val(wDATA(1)), If(wTukiNo = 9, Val(wDATA(11)), If(wTukiNo = 10, Val(wDATAA(1)), If(wTukiNo = 11, Val(wDATAA(11)), If(wTukiNo = 12, Val(wDATAA(21)), If(wTukiNo = 13, Val(wDATAA(31)), If(wTukiNo = 14, Val(wDATAA(41)), If(wTukiNo = 15, Val(wDATAA(51)), If(wTukiNo = 16, Val(wDATAA(61)), If(wTukiNo = 17, Val(wDATAB(1)), If(wTukiNo = 18, Val(wDATAB(11)), 0)))))))))))))))))))
                            wSQL = wSQL & ",J0012 = " & (If(wTukiNo = 1, Val(jGyouData(2)), If(wTukiNo = 2, Val(jGyouData(12)), If(wTukiNo = 3, Val(jGyouData(22)), If(wTukiNo = 4, Val(jGyouData(32)), If(wTukiNo = 5, Val(jGyouData(42)), If(wTukiNo = 6, Val(jGyouData(52)), If(wTukiNo = 7, Val(jGyouData(62)), If(wTukiNo = 8, Val(wDATA(2)), If(wTukiNo = 9, Val(wDATA(12)), If(wTukiNo = 10, Val(wDATAA(2)), If(wTukiNo = 11, Val(wDATAA(12)), If(wTukiNo = 12, Val(wDATAA(22)), If(wTukiNo = 13, Val(wDATAA(32)), If(wTukiNo = 14, Val(wDATAA(42)), If(wTukiNo = 15, Val(wDATAA(52)), If(wTukiNo = 16, Val(wDATAA(62)), If(wTukiNo = 17, Val(wDATAB(2)), If(wTukiNo = 18, Val(wDATAB(12)), 0)))))))))))))))))))
                            wSQL = wSQL & ",J0013 = " & (If(wTukiNo = 1, Val(jGyouData(3)), If(wTukiNo = 2, Val(jGyouData(13)), If(wTukiNo = 3, Val(jGyouData(23)), If(wTukiNo = 4, Val(jGyouData(33)), If(wTukiNo = 5, Val(jGyouData(43)), If(wTukiNo = 6, Val(jGyouData(53)), If(wTukiNo = 7, Val(jGyouData(63)), If(wTukiNo = 8, Val(wDATA(3)), If(wTukiNo = 9, Val(wDATA(13)), If(wTukiNo = 10, Val(wDATAA(3)), If(wTukiNo = 11, Val(wDATAA(13)), If(wTukiNo = 12, Val(wDATAA(23)), If(wTukiNo = 13, Val(wDATAA(33)), If(wTukiNo = 14, Val(wDATAA(43)), If(wTukiNo = 15, Val(wDATAA(53)), If(wTukiNo = 16, Val(wDATAA(63)), If(wTukiNo = 17, Val(wDATAB(3)), If(wTukiNo = 18, Val(wDATAB(13)), 0)))))))))))))))))))
                            wSQL = wSQL & ",J0014 = " & (If(wTukiNo = 1, Val(jGyouData(4)), If(wTukiNo = 2, Val(jGyouData(14)), If(wTukiNo = 3, Val(jGyouData(24)), If(wTukiNo = 4, Val(jGyouData(34)), If(wTukiNo = 5, Val(jGyouData(44)), If(wTukiNo = 6, Val(jGyouData(54)), If(wTukiNo = 7, Val(jGyouData(64)), If(wTukiNo = 8, Val(wDATA(4)), If(wTukiNo = 9, Val(wDATA(14)), If(wTukiNo = 10, Val(wDATAA(4)), If(wTukiNo = 11, Val(wDATAA(14)), If(wTukiNo = 12, Val(wDATAA(24)), If(wTukiNo = 13, Val(wDATAA(34)), If(wTukiNo = 14, Val(wDATAA(44)), If(wTukiNo = 15, Val(wDATAA(54)), If(wTukiNo = 16, Val(wDATAA(64)), If(wTukiNo = 17, Val(wDATAB(4)), If(wTukiNo = 18, Val(wDATAB(14)), 0)))))))))))))))))))
                            wSQL = wSQL & ",J0015 = " & (If(wTukiNo = 1, Val(jGyouData(5)), If(wTukiNo = 2, Val(jGyouData(15)), If(wTukiNo = 3, Val(jGyouData(25)), If(wTukiNo = 4, Val(jGyouData(35)), If(wTukiNo = 5, Val(jGyouData(45)), If(wTukiNo = 6, Val(jGyouData(55)), If(wTukiNo = 7, Val(jGyouData(65)), If(wTukiNo = 8, Val(wDATA(5)), If(wTukiNo = 9, Val(wDATA(15)), If(wTukiNo = 10, Val(wDATAA(5)), If(wTukiNo = 11, Val(wDATAA(15)), If(wTukiNo = 12, Val(wDATAA(25)), If(wTukiNo = 13, Val(wDATAA(35)), If(wTukiNo = 14, Val(wDATAA(45)), If(wTukiNo = 15, Val(wDATAA(55)), If(wTukiNo = 16, Val(wDATAA(65)), If(wTukiNo = 17, Val(wDATAB(5)), If(wTukiNo = 18, Val(wDATAB(15)), 0)))))))))))))))))))
                            wSQL = wSQL & ",J0016 = " & (If(wTukiNo = 1, Val(jGyouData(6)), If(wTukiNo = 2, Val(jGyouData(16)), If(wTukiNo = 3, Val(jGyouData(26)), If(wTukiNo = 4, Val(jGyouData(36)), If(wTukiNo = 5, Val(jGyouData(46)), If(wTukiNo = 6, Val(jGyouData(56)), If(wTukiNo = 7, Val(jGyouData(66)), If(wTukiNo = 8, Val(wDATA(6)), If(wTukiNo = 9, Val(wDATA(16)), If(wTukiNo = 10, Val(wDATAA(6)), If(wTukiNo = 11, Val(wDATAA(16)), If(wTukiNo = 12, Val(wDATAA(26)), If(wTukiNo = 13, Val(wDATAA(36)), If(wTukiNo = 14, Val(wDATAA(46)), If(wTukiNo = 15, Val(wDATAA(56)), If(wTukiNo = 16, Val(wDATAA(66)), If(wTukiNo = 17, Val(wDATAB(6)), If(wTukiNo = 18, Val(wDATAB(16)), 0)))))))))))))))))))
                            ' J0017 is the only field divided by 100000. Field "1234567" is
                            ' written as 12.34567, and "50000" becomes 0.5.
                            wSQL = wSQL & ",J0017 = " & (If(wTukiNo = 1, Val(jGyouData(7)) / 100000, If(wTukiNo = 2, Val(jGyouData(17)) / 100000, If(wTukiNo = 3, Val(jGyouData(27)) / 100000, If(wTukiNo = 4, Val(jGyouData(37)) / 100000, If(wTukiNo = 5, Val(jGyouData(47)) / 100000, If(wTukiNo = 6, Val(jGyouData(57)) / 100000, If(wTukiNo = 7, Val(jGyouData(67)) / 100000, If(wTukiNo = 8, Val(wDATA(7)) / 100000, If(wTukiNo = 9, Val(wDATA(17)) / 100000, If(wTukiNo = 10, Val(wDATAA(7)) / 100000, If(wTukiNo = 11, Val(wDATAA(17)) / 100000, If(wTukiNo = 12, Val(wDATAA(27)) / 100000, If(wTukiNo = 13, Val(wDATAA(37)) / 100000, If(wTukiNo = 14, Val(wDATAA(47)) / 100000, If(wTukiNo = 15, Val(wDATAA(57)) / 100000, If(wTukiNo = 16, Val(wDATAA(67)) / 100000, If(wTukiNo = 17, Val(wDATAB(7)) / 100000, If(wTukiNo = 18, Val(wDATAB(17)) / 100000, 0)))))))))))))))))))
                            wSQL = wSQL & ",J0018 = " & (If(wTukiNo = 1, Val(jGyouData(8)), If(wTukiNo = 2, Val(jGyouData(18)), If(wTukiNo = 3, Val(jGyouData(28)), If(wTukiNo = 4, Val(jGyouData(38)), If(wTukiNo = 5, Val(jGyouData(48)), If(wTukiNo = 6, Val(jGyouData(58)), If(wTukiNo = 7, Val(jGyouData(68)), If(wTukiNo = 8, Val(wDATA(8)), If(wTukiNo = 9, Val(wDATA(18)), If(wTukiNo = 10, Val(wDATAA(8)), If(wTukiNo = 11, Val(wDATAA(18)), If(wTukiNo = 12, Val(wDATAA(28)), If(wTukiNo = 13, Val(wDATAA(38)), If(wTukiNo = 14, Val(wDATAA(48)), If(wTukiNo = 15, Val(wDATAA(58)), If(wTukiNo = 16, Val(wDATAA(68)), If(wTukiNo = 17, Val(wDATAB(8)), If(wTukiNo = 18, Val(wDATAB(18)), 0)))))))))))))))))))
                            wSQL = wSQL & ",J0019 = " & (If(wTukiNo = 1, Val(jGyouData(9)), If(wTukiNo = 2, Val(jGyouData(19)), If(wTukiNo = 3, Val(jGyouData(29)), If(wTukiNo = 4, Val(jGyouData(39)), If(wTukiNo = 5, Val(jGyouData(49)), If(wTukiNo = 6, Val(jGyouData(59)), If(wTukiNo = 7, Val(jGyouData(69)), If(wTukiNo = 8, Val(wDATA(9)), If(wTukiNo = 9, Val(wDATA(19)), If(wTukiNo = 10, Val(wDATAA(9)), If(wTukiNo = 11, Val(wDATAA(19)), If(wTukiNo = 12, Val(wDATAA(29)), If(wTukiNo = 13, Val(wDATAA(39)), If(wTukiNo = 14, Val(wDATAA(49)), If(wTukiNo = 15, Val(wDATAA(59)), If(wTukiNo = 16, Val(wDATAA(69)), If(wTukiNo = 17, Val(wDATAB(9)), If(wTukiNo = 18, Val(wDATAB(19)), 0)))))))))))))))))))
                            ' Each write resets SEL to 0 and stamps CDATE with today's date.
                            ' Date.Today has no time part, so the text holds only the short date.
                            wSQL = wSQL & ",SEL = 0"
                            wSQL = wSQL & ",CDATE = '" & Date.Today & "'"
                            ' Only CHKKEY selects the row. The NENDO, TCD and HCD values already
                            ' stored play no part in the match.
                            wSQL = wSQL & " WHERE "
                            wSQL = wSQL & "CHKKEY = '" & Replace(wKey, "'", "''") & "'"

                            ' If ExecuteSql5 returns zero or less for the UPDATE, the INSERT below
                            ' writes the same values as a new row. A positive result skips the
                            ' INSERT.
                            If CInt(dbj.ExecuteSql5(wSQL)) <= 0 Then
                                wSQL = ""
                                ' The column list must stay in step with the values list that
                                ' follows. Each value repeats the matching UPDATE expression in
                                ' the same order.
                                wSQL = wSQL & "Insert Into JISY08F41A"
                                wSQL = wSQL & "  ("
                                wSQL = wSQL & "NENDO"
                                wSQL = wSQL & ",TUKI"
                                wSQL = wSQL & ",TCD"
                                wSQL = wSQL & ",HCD"
                                wSQL = wSQL & ",DIV"
                                wSQL = wSQL & ",CHKKEY"
                                wSQL = wSQL & ",J0001"
                                wSQL = wSQL & ",J0002"
                                wSQL = wSQL & ",J0003"
                                wSQL = wSQL & ",J0004"
                                wSQL = wSQL & ",J0010"
                                wSQL = wSQL & ",J0011"
                                wSQL = wSQL & ",J0012"
                                wSQL = wSQL & ",J0013"
                                wSQL = wSQL & ",J0014"
                                wSQL = wSQL & ",J0015"
                                wSQL = wSQL & ",J0016"
                                wSQL = wSQL & ",J0017"
                                wSQL = wSQL & ",J0018"
                                wSQL = wSQL & ",J0019"
                                wSQL = wSQL & ",SEL"
                                wSQL = wSQL & ",CDATE"
                                wSQL = wSQL & ") Values "
                                wSQL = wSQL & " ("
                                ' NENDO uses the same wSR text as the key and the UPDATE, and TUKI
                                ' is again null.
                                wSQL = wSQL & " '" & wSR & "'"
                                wSQL = wSQL & ", null"
                                ' TCD, HCD and DIV are formed exactly as in the UPDATE.
                                wSQL = wSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                wSQL = wSQL & "," & Val(JISYFDW2(2, II)).ToString("000")
                                wSQL = wSQL & "," & wTukiNo
                                wSQL = wSQL & ",'" & Replace(wKey, "'", "''") & "'"
                                ' J0001 to J0004 repeat the UPDATE's trimmed code and its three
                                ' two-character pieces.
                                wSQL = wSQL & ", '" & Replace((If(wTukiNo = 1, jGyouData(0), If(wTukiNo = 2, jGyouData(10), If(wTukiNo = 3, jGyouData(20), If(wTukiNo = 4, jGyouData(30), If(wTukiNo = 5, jGyouData(40), If(wTukiNo = 6, jGyouData(50), If(wTukiNo = 7, jGyouData(60), If(wTukiNo = 8, wDATA(0), If(wTukiNo = 9, wDATA(10), If(wTukiNo = 10, wDATAA(0), If(wTukiNo = 11, wDATAA(10), If(wTukiNo = 12, wDATAA(20), If(wTukiNo = 13, wDATAA(30), If(wTukiNo = 14, wDATAA(40), If(wTukiNo = 15, wDATAA(50), If(wTukiNo = 16, wDATAA(60), If(wTukiNo = 17, wDATAB(0), If(wTukiNo = 18, wDATAB(10), " "))))))))))))))))))).Trim, "'", "''") & "'"
                                wSQL = wSQL & ",'" & Replace(If(JJJ.Trim <> "", Mid(JJJ, 1, 2).Trim, ""), "'", "''") & "'"
                                wSQL = wSQL & ",'" & Replace(If(JJJ.Trim <> "", Mid(JJJ, 3, 2).Trim, ""), "'", "''") & "'"
                                wSQL = wSQL & ",'" & Replace(If(JJJ.Trim <> "", Mid(JJJ, 5, 2).Trim, ""), "'", "''") & "'"

                                If wNENDO.Trim <> "" And JJJ.Trim <> "" Then
                                    ' Here the code is trimmed before the lookup, as in the
                                    ' UPDATE path.
                                    wSQL = wSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wSR & "' AND 区分=2 AND CD='" & Replace(JJJ.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    wSQL = wSQL & ",''"
                                End If

                                ' J0011 to J0019 repeat the UPDATE's selections from the same
                                ' block, and J0017 is again divided by 100000.
                                wSQL = wSQL & "," & (If(wTukiNo = 1, Val(jGyouData(1)), If(wTukiNo = 2, Val(jGyouData(11)), If(wTukiNo = 3, Val(jGyouData(21)), If(wTukiNo = 4, Val(jGyouData(31)), If(wTukiNo = 5, Val(jGyouData(41)), If(wTukiNo = 6, Val(jGyouData(51)), If(wTukiNo = 7, Val(jGyouData(61)), If(wTukiNo = 8, Val(wDATA(1)), If(wTukiNo = 9, Val(wDATA(11)), If(wTukiNo = 10, Val(wDATAA(1)), If(wTukiNo = 11, Val(wDATAA(11)), If(wTukiNo = 12, Val(wDATAA(21)), If(wTukiNo = 13, Val(wDATAA(31)), If(wTukiNo = 14, Val(wDATAA(41)), If(wTukiNo = 15, Val(wDATAA(51)), If(wTukiNo = 16, Val(wDATAA(61)), If(wTukiNo = 17, Val(wDATAB(1)), If(wTukiNo = 18, Val(wDATAB(11)), 0)))))))))))))))))))
                                wSQL = wSQL & "," & (If(wTukiNo = 1, Val(jGyouData(2)), If(wTukiNo = 2, Val(jGyouData(12)), If(wTukiNo = 3, Val(jGyouData(22)), If(wTukiNo = 4, Val(jGyouData(32)), If(wTukiNo = 5, Val(jGyouData(42)), If(wTukiNo = 6, Val(jGyouData(52)), If(wTukiNo = 7, Val(jGyouData(62)), If(wTukiNo = 8, Val(wDATA(2)), If(wTukiNo = 9, Val(wDATA(12)), If(wTukiNo = 10, Val(wDATAA(2)), If(wTukiNo = 11, Val(wDATAA(12)), If(wTukiNo = 12, Val(wDATAA(22)), If(wTukiNo = 13, Val(wDATAA(32)), If(wTukiNo = 14, Val(wDATAA(42)), If(wTukiNo = 15, Val(wDATAA(52)), If(wTukiNo = 16, Val(wDATAA(62)), If(wTukiNo = 17, Val(wDATAB(2)), If(wTukiNo = 18, Val(wDATAB(12)), 0)))))))))))))))))))
                                wSQL = wSQL & "," & (If(wTukiNo = 1, Val(jGyouData(3)), If(wTukiNo = 2, Val(jGyouData(13)), If(wTukiNo = 3, Val(jGyouData(23)), If(wTukiNo = 4, Val(jGyouData(33)), If(wTukiNo = 5, Val(jGyouData(43)), If(wTukiNo = 6, Val(jGyouData(53)), If(wTukiNo = 7, Val(jGyouData(63)), If(wTukiNo = 8, Val(wDATA(3)), If(wTukiNo = 9, Val(wDATA(13)), If(wTukiNo = 10, Val(wDATAA(3)), If(wTukiNo = 11, Val(wDATAA(13)), If(wTukiNo = 12, Val(wDATAA(23)), If(wTukiNo = 13, Val(wDATAA(33)), If(wTukiNo = 14, Val(wDATAA(43)), If(wTukiNo = 15, Val(wDATAA(53)), If(wTukiNo = 16, Val(wDATAA(63)), If(wTukiNo = 17, Val(wDATAB(3)), If(wTukiNo = 18, Val(wDATAB(13)), 0)))))))))))))))))))
                                wSQL = wSQL & "," & (If(wTukiNo = 1, Val(jGyouData(4)), If(wTukiNo = 2, Val(jGyouData(14)), If(wTukiNo = 3, Val(jGyouData(24)), If(wTukiNo = 4, Val(jGyouData(34)), If(wTukiNo = 5, Val(jGyouData(44)), If(wTukiNo = 6, Val(jGyouData(54)), If(wTukiNo = 7, Val(jGyouData(64)), If(wTukiNo = 8, Val(wDATA(4)), If(wTukiNo = 9, Val(wDATA(14)), If(wTukiNo = 10, Val(wDATAA(4)), If(wTukiNo = 11, Val(wDATAA(14)), If(wTukiNo = 12, Val(wDATAA(24)), If(wTukiNo = 13, Val(wDATAA(34)), If(wTukiNo = 14, Val(wDATAA(44)), If(wTukiNo = 15, Val(wDATAA(54)), If(wTukiNo = 16, Val(wDATAA(64)), If(wTukiNo = 17, Val(wDATAB(4)), If(wTukiNo = 18, Val(wDATAB(14)), 0)))))))))))))))))))
                                wSQL = wSQL & "," & (If(wTukiNo = 1, Val(jGyouData(5)), If(wTukiNo = 2, Val(jGyouData(15)), If(wTukiNo = 3, Val(jGyouData(25)), If(wTukiNo = 4, Val(jGyouData(35)), If(wTukiNo = 5, Val(jGyouData(45)), If(wTukiNo = 6, Val(jGyouData(55)), If(wTukiNo = 7, Val(jGyouData(65)), If(wTukiNo = 8, Val(wDATA(5)), If(wTukiNo = 9, Val(wDATA(15)), If(wTukiNo = 10, Val(wDATAA(5)), If(wTukiNo = 11, Val(wDATAA(15)), If(wTukiNo = 12, Val(wDATAA(25)), If(wTukiNo = 13, Val(wDATAA(35)), If(wTukiNo = 14, Val(wDATAA(45)), If(wTukiNo = 15, Val(wDATAA(55)), If(wTukiNo = 16, Val(wDATAA(65)), If(wTukiNo = 17, Val(wDATAB(5)), If(wTukiNo = 18, Val(wDATAB(15)), 0)))))))))))))))))))
                                wSQL = wSQL & "," & (If(wTukiNo = 1, Val(jGyouData(6)), If(wTukiNo = 2, Val(jGyouData(16)), If(wTukiNo = 3, Val(jGyouData(26)), If(wTukiNo = 4, Val(jGyouData(36)), If(wTukiNo = 5, Val(jGyouData(46)), If(wTukiNo = 6, Val(jGyouData(56)), If(wTukiNo = 7, Val(jGyouData(66)), If(wTukiNo = 8, Val(wDATA(6)), If(wTukiNo = 9, Val(wDATA(16)), If(wTukiNo = 10, Val(wDATAA(6)), If(wTukiNo = 11, Val(wDATAA(16)), If(wTukiNo = 12, Val(wDATAA(26)), If(wTukiNo = 13, Val(wDATAA(36)), If(wTukiNo = 14, Val(wDATAA(46)), If(wTukiNo = 15, Val(wDATAA(56)), If(wTukiNo = 16, Val(wDATAA(66)), If(wTukiNo = 17, Val(wDATAB(6)), If(wTukiNo = 18, Val(wDATAB(16)), 0)))))))))))))))))))
                                wSQL = wSQL & "," & (If(wTukiNo = 1, Val(jGyouData(7)) / 100000, If(wTukiNo = 2, Val(jGyouData(17)) / 100000, If(wTukiNo = 3, Val(jGyouData(27)) / 100000, If(wTukiNo = 4, Val(jGyouData(37)) / 100000, If(wTukiNo = 5, Val(jGyouData(47)) / 100000, If(wTukiNo = 6, Val(jGyouData(57)) / 100000, If(wTukiNo = 7, Val(jGyouData(67)) / 100000, If(wTukiNo = 8, Val(wDATA(7)) / 100000, If(wTukiNo = 9, Val(wDATA(17)) / 100000, If(wTukiNo = 10, Val(wDATAA(7)) / 100000, If(wTukiNo = 11, Val(wDATAA(17)) / 100000, If(wTukiNo = 12, Val(wDATAA(27)) / 100000, If(wTukiNo = 13, Val(wDATAA(37)) / 100000, If(wTukiNo = 14, Val(wDATAA(47)) / 100000, If(wTukiNo = 15, Val(wDATAA(57)) / 100000, If(wTukiNo = 16, Val(wDATAA(67)) / 100000, If(wTukiNo = 17, Val(wDATAB(7)) / 100000, If(wTukiNo = 18, Val(wDATAB(17)) / 100000, 0)))))))))))))))))))
                                wSQL = wSQL & "," & (If(wTukiNo = 1, Val(jGyouData(8)), If(wTukiNo = 2, Val(jGyouData(18)), If(wTukiNo = 3, Val(jGyouData(28)), If(wTukiNo = 4, Val(jGyouData(38)), If(wTukiNo = 5, Val(jGyouData(48)), If(wTukiNo = 6, Val(jGyouData(58)), If(wTukiNo = 7, Val(jGyouData(68)), If(wTukiNo = 8, Val(wDATA(8)), If(wTukiNo = 9, Val(wDATA(18)), If(wTukiNo = 10, Val(wDATAA(8)), If(wTukiNo = 11, Val(wDATAA(18)), If(wTukiNo = 12, Val(wDATAA(28)), If(wTukiNo = 13, Val(wDATAA(38)), If(wTukiNo = 14, Val(wDATAA(48)), If(wTukiNo = 15, Val(wDATAA(58)), If(wTukiNo = 16, Val(wDATAA(68)), If(wTukiNo = 17, Val(wDATAB(8)), If(wTukiNo = 18, Val(wDATAB(18)), 0)))))))))))))))))))
                                wSQL = wSQL & "," & (If(wTukiNo = 1, Val(jGyouData(9)), If(wTukiNo = 2, Val(jGyouData(19)), If(wTukiNo = 3, Val(jGyouData(29)), If(wTukiNo = 4, Val(jGyouData(39)), If(wTukiNo = 5, Val(jGyouData(49)), If(wTukiNo = 6, Val(jGyouData(59)), If(wTukiNo = 7, Val(jGyouData(69)), If(wTukiNo = 8, Val(wDATA(9)), If(wTukiNo = 9, Val(wDATA(19)), If(wTukiNo = 10, Val(wDATAA(9)), If(wTukiNo = 11, Val(wDATAA(19)), If(wTukiNo = 12, Val(wDATAA(29)), If(wTukiNo = 13, Val(wDATAA(39)), If(wTukiNo = 14, Val(wDATAA(49)), If(wTukiNo = 15, Val(wDATAA(59)), If(wTukiNo = 16, Val(wDATAA(69)), If(wTukiNo = 17, Val(wDATAB(9)), If(wTukiNo = 18, Val(wDATAB(19)), 0)))))))))))))))))))
                                ' SEL 0 and today's date match what the UPDATE path would have
                                ' set.
                                wSQL = wSQL & "," & "0"
                                wSQL = wSQL & ", '" & Date.Today & "'"
                                wSQL = wSQL & ")"
                                ' After the INSERT, the row loop continues with the next row for
                                ' this slot.
                                dbj.ExecuteSql5(wSQL)
                            End If

                        End If
                    End If
                Next
            Next


        Catch ex As Exception
            ' Any failure, including a short lookup array, is rethrown with the
            ' method name prefixed and the original kept as InnerException. This method opens no
            ' transaction, so rows written before the failure remain.
            Throw New Exception("DJIY07045F11 " & ex.Message, ex)
        End Try

        ' Reached only when all 18 passes finish without an exception, including passes where no
        ' row qualified and nothing was written.
        DJIY07045F11 = True

    End Function


End Class
