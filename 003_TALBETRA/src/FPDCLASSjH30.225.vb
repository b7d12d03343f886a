' Turns records held in the two-dimensional array JISYFDW2 into rows of the JISY09F21B table, one
' row for each record and each division 31 to 39. A record is used only if its form is Y08021FZ,
' its record type is 05, its year falls inside the given range and its HCD passes ワーク有 against
' 保険者マスタ. Divisions 31 to 37 take a nine-field group from the record's own columns 8 to 87.
' Divisions 38 and 39 take it from the matching record 06 returned by ワーク参照1. Each row is written
' with an UPDATE keyed on CHKKEY, followed by an INSERT when the update reports no row, both
' through dbj.ExecuteSql5.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The two year bounds are compared as text against the year string built below, so callers
    ''' must pass them in the same date text form for the range test to hold. The prefecture number
    ''' is written unquoted into TCD and pasted into CHKKEY as given.
    ''' </summary>
    Public Function DJIY08021FZ13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False only when JISYFDW2 is Nothing. Any exception is rethrown instead
        ' of returned, so a normal return always yields True.
        DJIY08021FZ13 = False
        Dim strSQL As String

        Try
            ' Exit Function inside the Try skips the final True assignment, so an unfilled work
            ' array is reported as False rather than raising an error.
            If JISYFDW2 Is Nothing Then
                DJIY08021FZ13 = False
                Exit Function
            End If

            strSQL = ""

            ' The division loop is the outer loop. Every qualifying record is therefore revisited
            ' nine times, and rows are written division by division, for example all DIV 31 rows
            ' before any DIV 32 row.
            For KAI As Integer = 31 To 39


                ' Each index of the second dimension is one record, and the first index selects a
                ' field within it: field 0 is the year, 1 is TCD, 2 is HCD, 3 is the record type,
                ' 7 is the form, and 8 onward is data.
                For I As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first record whose year field is Nothing or empty ends the scan, so any
                    ' records stored after a gap are never read.
                    If (JISYFDW2(0, I) Is Nothing) OrElse (JISYFDW2(0, I) = "") Then Exit For


                    ' The stored year is a two-digit offset from 2000 and becomes January 1 of
                    ' that year. For example, "15" gives 2015, which is written as "20150101".
                    ' Because this string is always non-empty, the later 年度.Trim test depends only
                    ' on the project-name value.
                    Dim 年度 As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                    ' The yyyy/MM/dd text is parsed into a date and then implicitly converted to a
                    ' String. Its layout therefore follows the current culture's date format, and
                    ' that same text is used for the range test, for NENDO and for the Refer
                    ' filter.
                    Dim str年度 As String = DateTime.Parse(年度.Substring(0, 4) & "/" & 年度.Substring(4, 2) & "/" & 年度.Substring(6, 2))

                    ' All four conditions are evaluated because And does not short-circuit. The
                    ' year test is a string comparison, not a date comparison.
                    If JISYFDW2(7, I) = "Y08021FZ" And JISYFDW2(3, I) = "05" And
                        str年度 >= g開始年度 And str年度 <= g終了年度 Then

                        Dim str都道府県 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Dim strDIV As String = CStr(KAI)
                        ' CHKKEY is built as the four-digit year, six zeros, the prefecture
                        ' number, the three-digit HCD and the two-digit division. For example,
                        ' year 2015, prefecture "13", HCD "7" and DIV 31 give "20150000001300731".
                        ' This key is what the UPDATE matches on, so it decides whether a row is
                        ' replaced or inserted.
                        Dim strCHKKEY As String = DateTime.Parse(str年度).ToString("yyyy") & "000000" & str都道府県 & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(strDIV).ToString("00")

                        ' Records whose HCD fails this ワーク有 check against 保険者マスタ with SEL=1 are
                        ' skipped for this division and produce no SQL.
                        If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") = True Then

                            ' The 80 data fields 8 to 87 are copied into a zero-based array.
                            ' Division 31+k reads its nine-field group starting at index 9k: index
                            ' 9k is the name or code, and indexes 9k+1 to 9k+8 are the numeric
                            ' values.
                            Dim strWKDATA() As String = {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I), JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I), JISYFDW2(27, I), JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I), JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I), JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I), JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I), JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I), JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}


                            ' The record 06 with the same year, TCD and HCD is fetched for every
                            ' division, although only divisions 38 and 39 read it. Its fields 0 to
                            ' 8 serve DIV 38 and fields 9 to 17 serve DIV 39, using the same
                            ' nine-field layout.
                            Dim ワーク() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y08021FZ AND " & "REC=06 AND " & "NENDO=" & JISYFDW2(0, I) & " AND " & "TCD=" & JISYFDW2(1, I) & " AND " & "HCD=" & JISYFDW2(2, I), I + 1)
                            ' This converts the division text back to an integer for the If
                            ' chains. Every chain falls back to a blank or 0 for values outside 31
                            ' to 39, which the loop never produces.
                            Dim no As Integer = strDIV
                            Dim str検診７ As String
                            ' The name or code is picked at group offset 0. For example, DIV 33
                            ' reads strWKDATA(18), which is record field 26, and DIV 39 reads
                            ' ワーク(9).
                            Dim str事業名 As String = If(no=31 ,strWKDATA(0),
                                           If(no=32 ,strWKDATA(9),
                                            If(no=33 ,strWKDATA(18),
                                             If(no=34 ,strWKDATA(27),
                                              If(no=35 ,strWKDATA(36),
                                               If(no=36 ,strWKDATA(45),
                                                If(no=37 ,strWKDATA(54),
                                                 If(no=38 ,ワーク(0),
                                                  If(no=39,ワーク(9)," ")))))))))
                            ' The same value serves both as the project name and as the source of
                            ' the three two-character code parts split out below.
                            str検診７ = str事業名
                            ' The buffer is reset for each record and division, so each UPDATE
                            ' contains only this row's statement.
                            strSQL = ""
                            strSQL = strSQL & "UPDATE JISY09F21B"
                            strSQL = strSQL & "   SET "
                            ' NENDO receives the culture-formatted date text, not the two-digit
                            ' year stored in the record.
                            strSQL = strSQL & "NENDO = '" & str年度 & "'"
                            strSQL = strSQL & ",TUKI = null"
                            ' TCD comes from the argument rather than from the record's own TCD
                            ' field. Every row written by one call therefore carries the same
                            ' prefecture.
                            strSQL = strSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                            strSQL = strSQL & ",DIV = " & strDIV
                            ' DIVY7 maps divisions in the bands 1–6, 16–21, 31–36 and 46–51 to
                            ' DIV+9, and all others to DIV−6. Within this loop, DIV 31 to 36
                            ' become 40 to 45, and DIV 37 to 39 become 31 to 33. Because strDIV is
                            ' text, the comparisons and the addition rely on implicit numeric
                            ' conversion.
                            strSQL = strSQL & ",DIVY7 = " & If(((strDIV >= 1 And strDIV <= 6) Or (strDIV >= 16 And strDIV <= 21) Or (strDIV >= 31 And strDIV <= 36) Or (strDIV >= 46 And strDIV <= 51)), strDIV + 9, strDIV - 6)
                            ' Text values pass through SqlStr before being placed in quotes.
                            ' Numeric columns are appended directly.
                            strSQL = strSQL & ",CHKKEY = '" & SqlStr(strCHKKEY) & "'"
                            strSQL = strSQL & ",J0001 = '" & SqlStr(str事業名.Trim) & "'"
                            ' The code is split into characters 1–2, 3–4 and 5–6, each trimmed.
                            ' For example, "AB0102" gives "AB", "01" and "02". A blank code gives
                            ' three empty strings instead of calling Mid.
                            strSQL = strSQL & ",J0002 = '" & SqlStr(If(str検診７.Trim <> "", Mid(str検診７, 1, 2).Trim, "")) & "'"
                            strSQL = strSQL & ",J0003 = '" & SqlStr(If(str検診７.Trim <> "", Mid(str検診７, 3, 2).Trim, "")) & "'"
                            strSQL = strSQL & ",J0004 = '" & SqlStr(If(str検診７.Trim <> "", Mid(str検診７, 5, 2).Trim, "")) & "'"
                            ' J0010 is looked up only for a non-blank code. It takes the 中名称 of
                            ' the 附表事業名 entry for this year with 区分=2, and otherwise stays empty.
                            If 年度.Trim <> "" And str検診７.Trim <> "" Then
                                strSQL = strSQL & ",J0010 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & str年度 & "' AND 区分=2 AND CD='" & SqlStr(str検診７.Trim) & "'")) & "'"
                            Else
                                strSQL = strSQL & ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take group offsets 1 to 5 through Val, which turns
                            ' non-numeric text into 0. For example, DIV 33 reads strWKDATA(19)
                            ' through strWKDATA(23).
                            strSQL = strSQL & ",J0011 = " & If(no=31 ,Val(strWKDATA(1)),
                                                           If(no=32 ,Val(strWKDATA(10)),
                                                            If(no=33 ,Val(strWKDATA(19)),
                                                             If(no=34 ,Val(strWKDATA(28)),
                                                              If(no=35 ,Val(strWKDATA(37)),
                                                               If(no=36 ,Val(strWKDATA(46)),
                                                                If(no=37 ,Val(strWKDATA(55)),
                                                                 If(no=38 ,Val(ワーク(1)),
                                                                  If(no=39,Val(ワーク(10)),0)))))))))
                            strSQL = strSQL & ",J0012 = " & If(no=31 ,Val(strWKDATA(2)),
                                                           If(no=32 ,Val(strWKDATA(11)),
                                                            If(no=33 ,Val(strWKDATA(20)),
                                                             If(no=34 ,Val(strWKDATA(29)),
                                                              If(no=35 ,Val(strWKDATA(38)),
                                                               If(no=36 ,Val(strWKDATA(47)),
                                                                If(no=37 ,Val(strWKDATA(56)),
                                                                 If(no=38 ,Val(ワーク(2)),
                                                                  If(no=39,Val(ワーク(11)),0)))))))))
                            strSQL = strSQL & ",J0013 = " & If(no=31 ,Val(strWKDATA(3)),
                                                           If(no=32 ,Val(strWKDATA(12)),
                                                            If(no=33 ,Val(strWKDATA(21)),
                                                             If(no=34 ,Val(strWKDATA(30)),
                                                              If(no=35 ,Val(strWKDATA(39)),
                                                               If(no=36 ,Val(strWKDATA(48)),
                                                                If(no=37 ,Val(strWKDATA(57)),
                                                                 If(no=38 ,Val(ワーク(3)),
                                                                  If(no=39,Val(ワーク(12)),0)))))))))
                            strSQL = strSQL & ",J0014 = " & If(no=31 ,Val(strWKDATA(4)),
                                                           If(no=32 ,Val(strWKDATA(13)),
                                                            If(no=33 ,Val(strWKDATA(22)),
                                                             If(no=34 ,Val(strWKDATA(31)),
                                                              If(no=35 ,Val(strWKDATA(40)),
                                                               If(no=36 ,Val(strWKDATA(49)),
                                                                If(no=37 ,Val(strWKDATA(58)),
                                                                 If(no=38 ,Val(ワーク(4)),
                                                                  If(no=39,Val(ワーク(13)),0)))))))))
                            strSQL = strSQL & ",J0015 = " & If(no=31 ,Val(strWKDATA(5)),
                                                           If(no=32 ,Val(strWKDATA(14)),
                                                            If(no=33 ,Val(strWKDATA(23)),
                                                             If(no=34 ,Val(strWKDATA(32)),
                                                              If(no=35 ,Val(strWKDATA(41)),
                                                               If(no=36 ,Val(strWKDATA(50)),
                                                                If(no=37 ,Val(strWKDATA(59)),
                                                                 If(no=38 ,Val(ワーク(5)),
                                                                  If(no=39,Val(ワーク(14)),0)))))))))
                            ' J0016 has no source field and is always written as 0.
                            strSQL = strSQL & ",J0016 = " & 0
                            ' Offset 6 is scaled down by 100000 before storage. For example,
                            ' "1234567" is stored as 12.34567.
                            strSQL = strSQL & ",J0017 = " & If(no=31 ,Val(strWKDATA(6)) / 100000,
                                                           If(no=32 ,Val(strWKDATA(15)) / 100000,
                                                            If(no=33 ,Val(strWKDATA(24)) / 100000,
                                                             If(no=34 ,Val(strWKDATA(33)) / 100000,
                                                              If(no=35 ,Val(strWKDATA(42)) / 100000,
                                                               If(no=36 ,Val(strWKDATA(51)) / 100000,
                                                                If(no=37 ,Val(strWKDATA(60)) / 100000,
                                                                 If(no=38 ,Val(ワーク(6)) / 100000,
                                                                  If(no=39,Val(ワーク(15)) / 100000,0)))))))))
                            ' J0018 takes group offset 7 with no scaling. For example, DIV 34
                            ' reads strWKDATA(34) and DIV 38 reads ワーク(7).
                            strSQL = strSQL & ",J0018 = " & If(no=31 ,Val(strWKDATA(7)),
                                                           If(no=32 ,Val(strWKDATA(16)),
                                                            If(no=33 ,Val(strWKDATA(25)),
                                                             If(no=34 ,Val(strWKDATA(34)),
                                                              If(no=35 ,Val(strWKDATA(43)),
                                                               If(no=36 ,Val(strWKDATA(52)),
                                                                If(no=37 ,Val(strWKDATA(61)),
                                                                 If(no=38 ,Val(ワーク(7)),
                                                                  If(no=39,Val(ワーク(16)),0)))))))))
                            ' J0019 takes group offset 8, the last field of each nine-field group.
                            ' For example, DIV 37 reads strWKDATA(62) and DIV 39 reads ワーク(17).
                            strSQL = strSQL & ",J0019 = " & If(no=31 ,Val(strWKDATA(8)),
                                                           If(no=32 ,Val(strWKDATA(17)),
                                                            If(no=33 ,Val(strWKDATA(26)),
                                                             If(no=34 ,Val(strWKDATA(35)),
                                                              If(no=35 ,Val(strWKDATA(44)),
                                                               If(no=36 ,Val(strWKDATA(53)),
                                                                If(no=37 ,Val(strWKDATA(62)),
                                                                 If(no=38 ,Val(ワーク(8)),
                                                                  If(no=39,Val(ワーク(17)),0)))))))))
                            ' SEL is cleared to 0 on every write, in both the UPDATE and the
                            ' INSERT.
                            strSQL = strSQL & ",SEL = " & 0
                            ' CDATE is today's date, converted to text in the current culture's
                            ' format.
                            strSQL = strSQL & ",CDATE = '" & Date.Today() & "'"
                            strSQL = strSQL & " WHERE "
                            strSQL = strSQL & "CHKKEY = '" & SqlStr(strCHKKEY) & "'"
                            ' The INSERT is attempted only when the UPDATE reports a result of
                            ' zero or less, so an existing CHKKEY row is overwritten rather than
                            ' duplicated.
                            If (dbj.ExecuteSql5(strSQL) <= 0) Then
                                strSQL = ""
                                ' The INSERT repeats the UPDATE's column values in the same order.
                                ' Any change to one column's expression must be mirrored in both
                                ' statements.
                                strSQL = strSQL & "Insert Into JISY09F21B"
                                strSQL = strSQL & "  ("
                                strSQL = strSQL & "NENDO"
                                strSQL = strSQL & ",TUKI"
                                strSQL = strSQL & ",TCD"
                                strSQL = strSQL & ",HCD"
                                strSQL = strSQL & ",DIV"
                                strSQL = strSQL & ",DIVY7"
                                strSQL = strSQL & ",CHKKEY"
                                strSQL = strSQL & ",J0001"
                                strSQL = strSQL & ",J0002"
                                strSQL = strSQL & ",J0003"
                                strSQL = strSQL & ",J0004"
                                strSQL = strSQL & ",J0010"
                                strSQL = strSQL & ",J0011"
                                strSQL = strSQL & ",J0012"
                                strSQL = strSQL & ",J0013"
                                strSQL = strSQL & ",J0014"
                                strSQL = strSQL & ",J0015"
                                strSQL = strSQL & ",J0016"
                                strSQL = strSQL & ",J0017"
                                strSQL = strSQL & ",J0018"
                                strSQL = strSQL & ",J0019"
                                strSQL = strSQL & ",SEL"
                                strSQL = strSQL & ",CDATE"
                                strSQL = strSQL & ") Values  ("
                                ' The values follow the column list above in order: NENDO, a null
                                ' TUKI, then TCD, HCD, DIV and DIVY7 unquoted.
                                strSQL = strSQL & " '" & str年度 & "'"
                                strSQL = strSQL & ", null"
                                strSQL = strSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                strSQL = strSQL & "," & Val(JISYFDW2(2, I)).ToString("000")
                                strSQL = strSQL & "," & strDIV
                                ' This uses the same DIVY7 mapping as the UPDATE. For example, DIV
                                ' 38 gives 32 here as well.
                                strSQL = strSQL & "," & If(((strDIV >= 1 And strDIV <= 6) Or (strDIV >= 16 And strDIV <= 21) Or (strDIV >= 31 And strDIV <= 36) Or (strDIV >= 46 And strDIV <= 51)), strDIV + 9, strDIV - 6)
                                strSQL = strSQL & ",'" & SqlStr(strCHKKEY) & "'"
                                strSQL = strSQL & ", '" & SqlStr(str事業名.Trim) & "'"
                                strSQL = strSQL & ",'" & SqlStr(If(str検診７.Trim <> "", Mid(str検診７, 1, 2).Trim, "")) & "'"
                                strSQL = strSQL & ",'" & SqlStr(If(str検診７.Trim <> "", Mid(str検診７, 3, 2).Trim, "")) & "'"
                                strSQL = strSQL & ",'" & SqlStr(If(str検診７.Trim <> "", Mid(str検診７, 5, 2).Trim, "")) & "'"
                                If 年度.Trim <> "" And str検診７.Trim <> "" Then
                                    strSQL = strSQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & str年度 & "' AND 区分=2 AND CD='" & SqlStr(str検診７.Trim) & "'")) & "'"
                                Else
                                    strSQL = strSQL & ",''"
                                End If
                                ' These five values fill J0011 to J0015 from group offsets 1 to 5,
                                ' exactly matching the UPDATE branch.
                                strSQL = strSQL & "," & If(no=31 ,Val(strWKDATA(1)),
                                                       If(no=32 ,Val(strWKDATA(10)),
                                                        If(no=33 ,Val(strWKDATA(19)),
                                                         If(no=34 ,Val(strWKDATA(28)),
                                                          If(no=35 ,Val(strWKDATA(37)),
                                                           If(no=36 ,Val(strWKDATA(46)),
                                                            If(no=37 ,Val(strWKDATA(55)),
                                                             If(no=38 ,Val(ワーク(1)),
                                                              If(no=39,Val(ワーク(10)),0)))))))))
                                strSQL = strSQL & "," & If(no=31 ,Val(strWKDATA(2)),
                                                       If(no=32 ,Val(strWKDATA(11)),
                                                        If(no=33 ,Val(strWKDATA(20)),
                                                         If(no=34 ,Val(strWKDATA(29)),
                                                          If(no=35 ,Val(strWKDATA(38)),
                                                           If(no=36 ,Val(strWKDATA(47)),
                                                            If(no=37 ,Val(strWKDATA(56)),
                                                             If(no=38 ,Val(ワーク(2)),
                                                              If(no=39,Val(ワーク(11)),0)))))))))
                                strSQL = strSQL & "," & If(no=31 ,Val(strWKDATA(3)),
                                                       If(no=32 ,Val(strWKDATA(12)),
                                                        If(no=33 ,Val(strWKDATA(21)),
                                                         If(no=34 ,Val(strWKDATA(30)),
                                                          If(no=35 ,Val(strWKDATA(39)),
                                                           If(no=36 ,Val(strWKDATA(48)),
                                                            If(no=37 ,Val(strWKDATA(57)),
                                                             If(no=38 ,Val(ワーク(3)),
                                                              If(no=39,Val(ワーク(12)),0)))))))))
                                strSQL = strSQL & "," & If(no=31 ,Val(strWKDATA(4)),
                                                       If(no=32 ,Val(strWKDATA(13)),
                                                        If(no=33 ,Val(strWKDATA(22)),
                                                         If(no=34 ,Val(strWKDATA(31)),
                                                          If(no=35 ,Val(strWKDATA(40)),
                                                           If(no=36 ,Val(strWKDATA(49)),
                                                            If(no=37 ,Val(strWKDATA(58)),
                                                             If(no=38 ,Val(ワーク(4)),
                                                              If(no=39,Val(ワーク(13)),0)))))))))
                                strSQL = strSQL & "," & If(no=31 ,Val(strWKDATA(5)),
                                                       If(no=32 ,Val(strWKDATA(14)),
                                                        If(no=33 ,Val(strWKDATA(23)),
                                                         If(no=34 ,Val(strWKDATA(32)),
                                                          If(no=35 ,Val(strWKDATA(41)),
                                                           If(no=36 ,Val(strWKDATA(50)),
                                                            If(no=37 ,Val(strWKDATA(59)),
                                                             If(no=38 ,Val(ワーク(5)),
                                                              If(no=39,Val(ワーク(14)),0)))))))))
                                ' This is the constant 0 for J0016.
                                strSQL = strSQL & "," & 0
                                ' This fills J0017 with offset 6 divided by 100000, matching the
                                ' UPDATE.
                                strSQL = strSQL & "," & If(no=31 ,Val(strWKDATA(6)) / 100000,
                                                       If(no=32 ,Val(strWKDATA(15)) / 100000,
                                                        If(no=33 ,Val(strWKDATA(24)) / 100000,
                                                         If(no=34 ,Val(strWKDATA(33)) / 100000,
                                                          If(no=35 ,Val(strWKDATA(42)) / 100000,
                                                           If(no=36 ,Val(strWKDATA(51)) / 100000,
                                                            If(no=37 ,Val(strWKDATA(60)) / 100000,
                                                             If(no=38 ,Val(ワーク(6)) / 100000,
                                                              If(no=39,Val(ワーク(15)) / 100000,0)))))))))
                                strSQL = strSQL & "," & If(no=31 ,Val(strWKDATA(7)),
                                                       If(no=32 ,Val(strWKDATA(16)),
                                                        If(no=33 ,Val(strWKDATA(25)),
                                                         If(no=34 ,Val(strWKDATA(34)),
                                                          If(no=35 ,Val(strWKDATA(43)),
                                                           If(no=36 ,Val(strWKDATA(52)),
                                                            If(no=37 ,Val(strWKDATA(61)),
                                                             If(no=38 ,Val(ワーク(7)),
                                                              If(no=39,Val(ワーク(16)),0)))))))))
                                strSQL = strSQL & "," & If(no=31 ,Val(strWKDATA(8)),
                                                       If(no=32 ,Val(strWKDATA(17)),
                                                        If(no=33 ,Val(strWKDATA(26)),
                                                         If(no=34 ,Val(strWKDATA(35)),
                                                          If(no=35 ,Val(strWKDATA(44)),
                                                           If(no=36 ,Val(strWKDATA(53)),
                                                            If(no=37 ,Val(strWKDATA(62)),
                                                             If(no=38 ,Val(ワーク(8)),
                                                              If(no=39,Val(ワーク(17)),0)))))))))
                                ' These last two values are SEL = 0 and today's date for CDATE.
                                strSQL = strSQL & "," & 0
                                strSQL = strSQL & ", '" & Date.Today() & "'"
                                strSQL = strSQL & ")"
                                ' The INSERT's result is not checked, so a failed insert is not
                                ' reflected in the return value unless it throws.
                                dbj.ExecuteSql5(strSQL)
                            End If
                        End If
                    End If
                Next I
            Next KAI
        Catch ex As System.Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. A failure partway through leaves the rows already written in place.
            Throw New System.Exception("DJIY08021FZ13 " & ex.Message, ex)
        End Try
        ' This is reached only after every division and record has been processed without an
        ' exception.
        DJIY08021FZ13 = True
    End Function

End Class
