' Copies survey figures from the shared two-dimensional string array JISYFDW2 into table
' JISY08KF731, writing one record per qualifying array column for each DIV value from 19 to 36. A
' column qualifies when its 様式, its field 3 and its year match the arguments and ワーク有 accepts its
' field 2. Each DIV picks one nine-field block, either from the column's own fields 8 onward or
' from three companion arrays fetched through ワーク参照1. Each record is first tried as an UPDATE
' keyed on KBN and CHKKEY, and an INSERT follows when the update reports no rows. The method
' returns True after a full scan, returns False when JISYFDW2 is Nothing, and rethrows any failure
' with the method name and 区分 in front of the message.
Imports System.Web
Imports System.Web.HttpContext
Imports TALBETRA.IO.File
Imports System.Transactions

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' データ移行 給食用食材
    ''' </summary>
    ''' <returns></returns>
    Public Function DJIY070321F12(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, g様式 As String, g区分 As String) As Boolean
        ' The result stays False when the Nothing guard exits early, and becomes True only at the
        ' end, after both loops finish without an exception.
        DJIY070321F12 = False
        Try

            '***************************************************
            '* データ移行 給食用食材
            '***************************************************
            If JISYFDW2 Is Nothing Then Exit Function
            ' w is the SQL text buffer, shared by the UPDATE and the INSERT, and it is cleared
            ' before each statement is built.
            Dim w As String = ""
            Dim DIV As Integer
            Dim NENDO As String
            ' DIV picks the nine-field block for one record: 19 to 25 take seven blocks of the
            ' column itself, 26 to 27 take two blocks of H06, 28 to 34 take seven blocks of H07,
            ' and 35 to 36 take two blocks of H08. Because DIV is the outer loop, the whole array
            ' is scanned once per DIV value, and the companion lookups run again on each pass.
            For DIV = 19 To 36

                ' The second dimension indexes records and the first indexes fields, so reading up
                ' to field 87 needs at least 88 entries in the first dimension.
                For i = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column whose field 0 is Nothing or empty ends the scan, so no
                    ' column after that gap is read.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                    ' Field 0 is a year offset. For example "24" gives 24 + 2000 = 2024, formatted
                    ' "2024", and then "20240101". Non-numeric text has a Val of 0, which gives
                    ' "20000101". Because of the appended "0101", NENDO is never blank.
                    NENDO = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' This parses "2024/01/01" and then converts the Date implicitly to String. VB
                    ' drops a midnight time, so the result is the short date in the current
                    ' culture. That text is written to the NENDO column and used in the Refer
                    ' filter.
                    Dim 調査年度 As String = Date.Parse(NENDO.Substring(0, 4) & "/" & NENDO.Substring(4, 2) & "/" & NENDO.Substring(6, 2))
                    ' The year bounds are compared as strings, so the order is chronological only
                    ' if g開始年度 and g終了年度 use the same text format as 調査年度 and that format sorts by
                    ' date. Field 7 must also equal g様式, and field 3 must be "05".
                    If JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "05" And
                       調査年度 >= g開始年度 And 調査年度 <= g終了年度 Then
                        ' The TCD column and CHKKEY take the prefecture code from the argument,
                        ' not from field 1. CHKKEY uses the code as passed, while TCD pads it to
                        ' two digits.
                        Dim targetコード As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' targetDIV is a String, and it is compared below with integer literals
                        ' through implicit conversion.
                        Dim targetDIV As String = DIV
                        Dim target区分 As String = g区分
                        '各種条件でデータ有無をチェック
                        Dim targetCHKKEY As String = Date.Parse(調査年度).ToString("yyyy") & "000000" & targetコード & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(targetDIV).ToString("00")
                        ' The column is skipped unless ワーク有 returns True for its field 2, checked
                        ' against 保険者マスタ column HCD with the condition SEL=1.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' This copies fields 8 to 87, so index k holds field 8+k. The block
                            ' for DIV 19 uses k 0 to 8, the block for DIV 20 uses k 9 to 17, and
                            ' so on up to DIV 25, which uses k 54 to 62.
                            Dim targetHCD As String() = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}
                            ' The companion arrays are fetched with the same 様式, NENDO, TCD and
                            ' HCD as this column, with REC 06, 07 and 08, and i+1 is passed as the
                            ' last argument. Of these, indexes 0 to 17 of H06, 0 to 62 of H07 and
                            ' 0 to 17 of H08 are used.
                            Dim H06 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            Dim H07 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=07 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            Dim H08 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            '用途コード
                            Dim targetNO As String = If(targetDIV = 19, targetHCD(0), If(targetDIV = 20, targetHCD(9), If(targetDIV = 21, targetHCD(18), If(targetDIV = 22, targetHCD(27), If(targetDIV = 23, targetHCD(36), If(targetDIV = 24, targetHCD(45), If(targetDIV = 25, targetHCD(54), If(targetDIV = 26, H06(0), If(targetDIV = 27, H06(9), If(targetDIV = 28, H07(0), If(targetDIV = 29, H07(9), If(targetDIV = 30, H07(18), If(targetDIV = 31, H07(27), If(targetDIV = 32, H07(36), If(targetDIV = 33, H07(45), If(targetDIV = 34, H07(54), If(targetDIV = 35, H08(0), If(targetDIV = 36, H08(9), " "))))))))))))))))))
                            ' targetNO holds offset 0 of the chosen block. It feeds J0001 to J0004
                            ' and the J0010 lookup.
                            w = ""
                            ''SQL文
                            w = w & "UPDATE JISY08KF731"
                            ' The UPDATE rewrites every column, key columns included, of the row
                            ' matched by KBN and CHKKEY.
                            w = w & "   SET "
                            w = w & "NENDO = '" & 調査年度 & "'"
                            w = w & ",TUKI = null"
                            w = w & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            w = w & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            w = w & ",DIV = " & targetDIV
                            ' Single quotes are doubled so that text containing a quote cannot
                            ' close the literal early.
                            w = w & ",KBN = '" & Replace(target区分, "'", "''") & "'"
                            w = w & ",CHKKEY = '" & Replace(targetCHKKEY, "'", "''") & "'"
                            ' J0001 repeats the targetNO selection, trimmed.
                            w = w & ",J0001 = '" & Replace(If(targetDIV = 19, targetHCD(0), If(targetDIV = 20, targetHCD(9), If(targetDIV = 21, targetHCD(18), If(targetDIV = 22, targetHCD(27), If(targetDIV = 23, targetHCD(36), If(targetDIV = 24, targetHCD(45), If(targetDIV = 25, targetHCD(54), If(targetDIV = 26, H06(0), If(targetDIV = 27, H06(9), If(targetDIV = 28, H07(0), If(targetDIV = 29, H07(9), If(targetDIV = 30, H07(18), If(targetDIV = 31, H07(27), If(targetDIV = 32, H07(36), If(targetDIV = 33, H07(45), If(targetDIV = 34, H07(54), If(targetDIV = 35, H08(0), If(targetDIV = 36, H08(9), " ")))))))))))))))))).Trim(), "'", "''") & "'"
                            ' The code is split into two-character parts, so "010203" gives "01",
                            ' "02" and "03". A non-blank code shorter than six characters makes
                            ' Substring throw, which aborts the whole run through the Catch.
                            w = w & ",J0002 = '" & Replace(If(targetNO.Trim() <> "", targetNO.Substring(0, 2).Trim(), ""), "'", "''") & "'"
                            w = w & ",J0003 = '" & Replace(If(targetNO.Trim() <> "", targetNO.Substring(2, 2).Trim(), ""), "'", "''") & "'"
                            w = w & ",J0004 = '" & Replace(If(targetNO.Trim() <> "", targetNO.Substring(4, 2).Trim(), ""), "'", "''") & "'"
                            ' NENDO is never blank, so only targetNO decides here. A blank code
                            ' writes an empty J0010 without calling Refer.
                            If NENDO.Trim() <> "" And targetNO.Trim() <> "" Then
                                ' J0010 takes Refer's 中名称 for this code from 附表事業名, for the same
                                ' year with 区分=2, with quotes doubled before and after the lookup.
                                w = w & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 調査年度 & "' AND 区分=2 AND CD='" & Replace(targetNO.Trim(), "'", "''") & "'"), "'", "''") & "'"
                            Else
                                w = w & ",J0010 = ''"
                            End If
                            ' J0011 to J0015 come from offsets 1 to 5 of the block. Val turns
                            ' blank or non-numeric text into 0.
                            w = w & ",J0011 = " & If(targetDIV = 19, Val(targetHCD(1)), If(targetDIV = 20, Val(targetHCD(10)), If(targetDIV = 21, Val(targetHCD(19)), If(targetDIV = 22, Val(targetHCD(28)), If(targetDIV = 23, Val(targetHCD(37)), If(targetDIV = 24, Val(targetHCD(46)), If(targetDIV = 25, Val(targetHCD(55)), If(targetDIV = 26, Val(H06(1)), If(targetDIV = 27, Val(H06(10)), If(targetDIV = 28, Val(H07(1)), If(targetDIV = 29, Val(H07(10)), If(targetDIV = 30, Val(H07(19)), If(targetDIV = 31, Val(H07(28)), If(targetDIV = 32, Val(H07(37)), If(targetDIV = 33, Val(H07(46)), If(targetDIV = 34, Val(H07(55)), If(targetDIV = 35, Val(H08(1)), If(targetDIV = 36, Val(H08(10)), 0.0))))))))))))))))))
                            w = w & ",J0012 = " & If(targetDIV = 19, Val(targetHCD(2)), If(targetDIV = 20, Val(targetHCD(11)), If(targetDIV = 21, Val(targetHCD(20)), If(targetDIV = 22, Val(targetHCD(29)), If(targetDIV = 23, Val(targetHCD(38)), If(targetDIV = 24, Val(targetHCD(47)), If(targetDIV = 25, Val(targetHCD(56)), If(targetDIV = 26, Val(H06(2)), If(targetDIV = 27, Val(H06(11)), If(targetDIV = 28, Val(H07(2)), If(targetDIV = 29, Val(H07(11)), If(targetDIV = 30, Val(H07(20)), If(targetDIV = 31, Val(H07(29)), If(targetDIV = 32, Val(H07(38)), If(targetDIV = 33, Val(H07(47)), If(targetDIV = 34, Val(H07(56)), If(targetDIV = 35, Val(H08(2)), If(targetDIV = 36, Val(H08(11)), 0.0))))))))))))))))))
                            w = w & ",J0013 = " & If(targetDIV = 19, Val(targetHCD(3)), If(targetDIV = 20, Val(targetHCD(12)), If(targetDIV = 21, Val(targetHCD(21)), If(targetDIV = 22, Val(targetHCD(30)), If(targetDIV = 23, Val(targetHCD(39)), If(targetDIV = 24, Val(targetHCD(48)), If(targetDIV = 25, Val(targetHCD(57)), If(targetDIV = 26, Val(H06(3)), If(targetDIV = 27, Val(H06(12)), If(targetDIV = 28, Val(H07(3)), If(targetDIV = 29, Val(H07(12)), If(targetDIV = 30, Val(H07(21)), If(targetDIV = 31, Val(H07(30)), If(targetDIV = 32, Val(H07(39)), If(targetDIV = 33, Val(H07(48)), If(targetDIV = 34, Val(H07(57)), If(targetDIV = 35, Val(H08(3)), If(targetDIV = 36, Val(H08(12)), 0.0))))))))))))))))))
                            w = w & ",J0014 = " & If(targetDIV = 19, Val(targetHCD(4)), If(targetDIV = 20, Val(targetHCD(13)), If(targetDIV = 21, Val(targetHCD(22)), If(targetDIV = 22, Val(targetHCD(31)), If(targetDIV = 23, Val(targetHCD(40)), If(targetDIV = 24, Val(targetHCD(49)), If(targetDIV = 25, Val(targetHCD(58)), If(targetDIV = 26, Val(H06(4)), If(targetDIV = 27, Val(H06(13)), If(targetDIV = 28, Val(H07(4)), If(targetDIV = 29, Val(H07(13)), If(targetDIV = 30, Val(H07(22)), If(targetDIV = 31, Val(H07(31)), If(targetDIV = 32, Val(H07(40)), If(targetDIV = 33, Val(H07(49)), If(targetDIV = 34, Val(H07(58)), If(targetDIV = 35, Val(H08(4)), If(targetDIV = 36, Val(H08(13)), 0.0))))))))))))))))))
                            w = w & ",J0015 = " & If(targetDIV = 19, Val(targetHCD(5)), If(targetDIV = 20, Val(targetHCD(14)), If(targetDIV = 21, Val(targetHCD(23)), If(targetDIV = 22, Val(targetHCD(32)), If(targetDIV = 23, Val(targetHCD(41)), If(targetDIV = 24, Val(targetHCD(50)), If(targetDIV = 25, Val(targetHCD(59)), If(targetDIV = 26, Val(H06(5)), If(targetDIV = 27, Val(H06(14)), If(targetDIV = 28, Val(H07(5)), If(targetDIV = 29, Val(H07(14)), If(targetDIV = 30, Val(H07(23)), If(targetDIV = 31, Val(H07(32)), If(targetDIV = 32, Val(H07(41)), If(targetDIV = 33, Val(H07(50)), If(targetDIV = 34, Val(H07(59)), If(targetDIV = 35, Val(H08(5)), If(targetDIV = 36, Val(H08(14)), 0.0))))))))))))))))))
                            ' J0016 is always written as 0 and never read from the source.
                            w = w & ",J0016 = 0"
                            ' J0017 is offset 6 divided by 100000, so "1234567" becomes 12.34567.
                            ' The Double is appended through implicit string conversion.
                            w = w & ",J0017 = " & If(targetDIV = 19, Val(targetHCD(6)) / 100000, If(targetDIV = 20, Val(targetHCD(15)) / 100000, If(targetDIV = 21, Val(targetHCD(24)) / 100000, If(targetDIV = 22, Val(targetHCD(33)) / 100000, If(targetDIV = 23, Val(targetHCD(42)) / 100000, If(targetDIV = 24, Val(targetHCD(51)) / 100000, If(targetDIV = 25, Val(targetHCD(60)) / 100000, If(targetDIV = 26, Val(H06(6)) / 100000, If(targetDIV = 27, Val(H06(15)) / 100000, If(targetDIV = 28, Val(H07(6)) / 100000, If(targetDIV = 29, Val(H07(15)) / 100000, If(targetDIV = 30, Val(H07(24)) / 100000, If(targetDIV = 31, Val(H07(33)) / 100000, If(targetDIV = 32, Val(H07(42)) / 100000, If(targetDIV = 33, Val(H07(51)) / 100000, If(targetDIV = 34, Val(H07(60)) / 100000, If(targetDIV = 35, Val(H08(6)) / 100000, If(targetDIV = 36, Val(H08(15)) / 100000, 0.0))))))))))))))))))
                            ' J0018 and J0019 take offsets 7 and 8, which complete the nine-field
                            ' block.
                            w = w & ",J0018 = " & If(targetDIV = 19, Val(targetHCD(7)), If(targetDIV = 20, Val(targetHCD(16)), If(targetDIV = 21, Val(targetHCD(25)), If(targetDIV = 22, Val(targetHCD(34)), If(targetDIV = 23, Val(targetHCD(43)), If(targetDIV = 24, Val(targetHCD(52)), If(targetDIV = 25, Val(targetHCD(61)), If(targetDIV = 26, Val(H06(7)), If(targetDIV = 27, Val(H06(16)), If(targetDIV = 28, Val(H07(7)), If(targetDIV = 29, Val(H07(16)), If(targetDIV = 30, Val(H07(25)), If(targetDIV = 31, Val(H07(34)), If(targetDIV = 32, Val(H07(43)), If(targetDIV = 33, Val(H07(52)), If(targetDIV = 34, Val(H07(61)), If(targetDIV = 35, Val(H08(7)), If(targetDIV = 36, Val(H08(16)), 0.0))))))))))))))))))
                            w = w & ",J0019 = " & If(targetDIV = 19, Val(targetHCD(8)), If(targetDIV = 20, Val(targetHCD(17)), If(targetDIV = 21, Val(targetHCD(26)), If(targetDIV = 22, Val(targetHCD(35)), If(targetDIV = 23, Val(targetHCD(44)), If(targetDIV = 24, Val(targetHCD(53)), If(targetDIV = 25, Val(targetHCD(62)), If(targetDIV = 26, Val(H06(8)), If(targetDIV = 27, Val(H06(17)), If(targetDIV = 28, Val(H07(8)), If(targetDIV = 29, Val(H07(17)), If(targetDIV = 30, Val(H07(26)), If(targetDIV = 31, Val(H07(35)), If(targetDIV = 32, Val(H07(44)), If(targetDIV = 33, Val(H07(53)), If(targetDIV = 34, Val(H07(62)), If(targetDIV = 35, Val(H08(8)), If(targetDIV = 36, Val(H08(17)), 0.0))))))))))))))))))
                            ' Every record written, whether updated or inserted, has SEL set to 0.
                            w = w & ",SEL = 0"
                            ' Date.Today is converted to text without its midnight time, the same
                            ' way 調査年度 is.
                            w = w & ",CDATE = '" & Date.Today & "'"
                            w = w & " WHERE "
                            w = w & "KBN = '" & Replace(target区分, "'", "''") & "'"
                            w = w & " AND CHKKEY = '" & Replace(targetCHKKEY, "'", "''") & "'"
                            ' A result of zero or less is treated as no existing row, which sends
                            ' control to the INSERT. Because of this update-then-insert order, a
                            ' rerun overwrites records rather than adding duplicates.
                            Dim ret As Integer = dbj.ExecuteSql5(w)
                            If ret <= 0 Then
                                ''SQL文
                                w = ""
                                ' The INSERT column list and its Values list must stay in the same
                                ' order, so any added column needs an entry in both.
                                w = w & "Insert Into JISY08KF731"
                                w = w & "  ("
                                w = w & "NENDO" '1
                                w = w & ",TUKI"   '2
                                w = w & ",TCD"   '3
                                w = w & ",HCD"   '4
                                w = w & ",DIV"   '5
                                w = w & ",KBN"
                                w = w & ",CHKKEY"
                                w = w & ",J0001"
                                w = w & ",J0002"
                                w = w & ",J0003"
                                w = w & ",J0004"
                                w = w & ",J0010"
                                w = w & ",J0011"
                                w = w & ",J0012"
                                w = w & ",J0013"
                                w = w & ",J0014"
                                w = w & ",J0015"
                                w = w & ",J0016"
                                w = w & ",J0017"
                                w = w & ",J0018"
                                w = w & ",J0019"
                                w = w & ",SEL"
                                w = w & ",CDATE"
                                w = w & ") Values  ("
                                ' Each value below mirrors the matching SET expression of the
                                ' UPDATE, one for one.
                                w = w & " '" & 調査年度 & "'"                         '1
                                w = w & ", null"                                    '2
                                w = w & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")                      '3
                                w = w & "," & Val(JISYFDW2(2, i)).ToString("000")              '4
                                w = w & "," & targetDIV                            '5
                                ' g区分 is the same value as target区分, which the UPDATE matched on,
                                ' so the inserted row can be found by a later update.
                                w = w & ", '" & Replace(g区分, "'", "''") & "'"
                                w = w & ",'" & Replace(targetCHKKEY, "'", "''") & "'"
                                w = w & ", '" & Replace(If(targetDIV = 19, targetHCD(0), If(targetDIV = 20, targetHCD(9), If(targetDIV = 21, targetHCD(18), If(targetDIV = 22, targetHCD(27), If(targetDIV = 23, targetHCD(36), If(targetDIV = 24, targetHCD(45), If(targetDIV = 25, targetHCD(54), If(targetDIV = 26, H06(0), If(targetDIV = 27, H06(9), If(targetDIV = 28, H07(0), If(targetDIV = 29, H07(9), If(targetDIV = 30, H07(18), If(targetDIV = 31, H07(27), If(targetDIV = 32, H07(36), If(targetDIV = 33, H07(45), If(targetDIV = 34, H07(54), If(targetDIV = 35, H08(0), If(targetDIV = 36, H08(9), " ")))))))))))))))))).Trim(), "'", "''") & "'"
                                w = w & ",'" & Replace(If(targetNO.Trim() <> "", targetNO.Substring(0, 2).Trim(), ""), "'", "''") & "'"
                                w = w & ",'" & Replace(If(targetNO.Trim() <> "", targetNO.Substring(2, 2).Trim(), ""), "'", "''") & "'"
                                w = w & ",'" & Replace(If(targetNO.Trim() <> "", targetNO.Substring(4, 2).Trim(), ""), "'", "''") & "'"
                                If NENDO.Trim() <> "" And targetNO.Trim() <> "" Then
                                    ' This is the same 附表事業名 lookup as in the UPDATE, so both
                                    ' paths store the same J0010.
                                    w = w & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 調査年度 & "' AND 区分=2 AND CD='" & Replace(targetNO.Trim(), "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    w = w & ",''"
                                End If
                                w = w & "," & If(targetDIV = 19, Val(targetHCD(1)), If(targetDIV = 20, Val(targetHCD(10)), If(targetDIV = 21, Val(targetHCD(19)), If(targetDIV = 22, Val(targetHCD(28)), If(targetDIV = 23, Val(targetHCD(37)), If(targetDIV = 24, Val(targetHCD(46)), If(targetDIV = 25, Val(targetHCD(55)), If(targetDIV = 26, Val(H06(1)), If(targetDIV = 27, Val(H06(10)), If(targetDIV = 28, Val(H07(1)), If(targetDIV = 29, Val(H07(10)), If(targetDIV = 30, Val(H07(19)), If(targetDIV = 31, Val(H07(28)), If(targetDIV = 32, Val(H07(37)), If(targetDIV = 33, Val(H07(46)), If(targetDIV = 34, Val(H07(55)), If(targetDIV = 35, Val(H08(1)), If(targetDIV = 36, Val(H08(10)), 0.0))))))))))))))))))
                                w = w & "," & If(targetDIV = 19, Val(targetHCD(2)), If(targetDIV = 20, Val(targetHCD(11)), If(targetDIV = 21, Val(targetHCD(20)), If(targetDIV = 22, Val(targetHCD(29)), If(targetDIV = 23, Val(targetHCD(38)), If(targetDIV = 24, Val(targetHCD(47)), If(targetDIV = 25, Val(targetHCD(56)), If(targetDIV = 26, Val(H06(2)), If(targetDIV = 27, Val(H06(11)), If(targetDIV = 28, Val(H07(2)), If(targetDIV = 29, Val(H07(11)), If(targetDIV = 30, Val(H07(20)), If(targetDIV = 31, Val(H07(29)), If(targetDIV = 32, Val(H07(38)), If(targetDIV = 33, Val(H07(47)), If(targetDIV = 34, Val(H07(56)), If(targetDIV = 35, Val(H08(2)), If(targetDIV = 36, Val(H08(11)), 0.0))))))))))))))))))
                                w = w & "," & If(targetDIV = 19, Val(targetHCD(3)), If(targetDIV = 20, Val(targetHCD(12)), If(targetDIV = 21, Val(targetHCD(21)), If(targetDIV = 22, Val(targetHCD(30)), If(targetDIV = 23, Val(targetHCD(39)), If(targetDIV = 24, Val(targetHCD(48)), If(targetDIV = 25, Val(targetHCD(57)), If(targetDIV = 26, Val(H06(3)), If(targetDIV = 27, Val(H06(12)), If(targetDIV = 28, Val(H07(3)), If(targetDIV = 29, Val(H07(12)), If(targetDIV = 30, Val(H07(21)), If(targetDIV = 31, Val(H07(30)), If(targetDIV = 32, Val(H07(39)), If(targetDIV = 33, Val(H07(48)), If(targetDIV = 34, Val(H07(57)), If(targetDIV = 35, Val(H08(3)), If(targetDIV = 36, Val(H08(12)), 0.0))))))))))))))))))
                                w = w & "," & If(targetDIV = 19, Val(targetHCD(4)), If(targetDIV = 20, Val(targetHCD(13)), If(targetDIV = 21, Val(targetHCD(22)), If(targetDIV = 22, Val(targetHCD(31)), If(targetDIV = 23, Val(targetHCD(40)), If(targetDIV = 24, Val(targetHCD(49)), If(targetDIV = 25, Val(targetHCD(58)), If(targetDIV = 26, Val(H06(4)), If(targetDIV = 27, Val(H06(13)), If(targetDIV = 28, Val(H07(4)), If(targetDIV = 29, Val(H07(13)), If(targetDIV = 30, Val(H07(22)), If(targetDIV = 31, Val(H07(31)), If(targetDIV = 32, Val(H07(40)), If(targetDIV = 33, Val(H07(49)), If(targetDIV = 34, Val(H07(58)), If(targetDIV = 35, Val(H08(4)), If(targetDIV = 36, Val(H08(13)), 0.0))))))))))))))))))
                                w = w & "," & If(targetDIV = 19, Val(targetHCD(5)), If(targetDIV = 20, Val(targetHCD(14)), If(targetDIV = 21, Val(targetHCD(23)), If(targetDIV = 22, Val(targetHCD(32)), If(targetDIV = 23, Val(targetHCD(41)), If(targetDIV = 24, Val(targetHCD(50)), If(targetDIV = 25, Val(targetHCD(59)), If(targetDIV = 26, Val(H06(5)), If(targetDIV = 27, Val(H06(14)), If(targetDIV = 28, Val(H07(5)), If(targetDIV = 29, Val(H07(14)), If(targetDIV = 30, Val(H07(23)), If(targetDIV = 31, Val(H07(32)), If(targetDIV = 32, Val(H07(41)), If(targetDIV = 33, Val(H07(50)), If(targetDIV = 34, Val(H07(59)), If(targetDIV = 35, Val(H08(5)), If(targetDIV = 36, Val(H08(14)), 0.0))))))))))))))))))
                                ' This is the fixed 0 for J0016, matching the UPDATE.
                                w = w & "," & "0"
                                w = w & "," & If(targetDIV = 19, Val(targetHCD(6)) / 100000, If(targetDIV = 20, Val(targetHCD(15)) / 100000, If(targetDIV = 21, Val(targetHCD(24)) / 100000, If(targetDIV = 22, Val(targetHCD(33)) / 100000, If(targetDIV = 23, Val(targetHCD(42)) / 100000, If(targetDIV = 24, Val(targetHCD(51)) / 100000, If(targetDIV = 25, Val(targetHCD(60)) / 100000, If(targetDIV = 26, Val(H06(6)) / 100000, If(targetDIV = 27, Val(H06(15)) / 100000, If(targetDIV = 28, Val(H07(6)) / 100000, If(targetDIV = 29, Val(H07(15)) / 100000, If(targetDIV = 30, Val(H07(24)) / 100000, If(targetDIV = 31, Val(H07(33)) / 100000, If(targetDIV = 32, Val(H07(42)) / 100000, If(targetDIV = 33, Val(H07(51)) / 100000, If(targetDIV = 34, Val(H07(60)) / 100000, If(targetDIV = 35, Val(H08(6)) / 100000, If(targetDIV = 36, Val(H08(15)) / 100000, 0.0))))))))))))))))))
                                w = w & "," & If(targetDIV = 19, Val(targetHCD(7)), If(targetDIV = 20, Val(targetHCD(16)), If(targetDIV = 21, Val(targetHCD(25)), If(targetDIV = 22, Val(targetHCD(34)), If(targetDIV = 23, Val(targetHCD(43)), If(targetDIV = 24, Val(targetHCD(52)), If(targetDIV = 25, Val(targetHCD(61)), If(targetDIV = 26, Val(H06(7)), If(targetDIV = 27, Val(H06(16)), If(targetDIV = 28, Val(H07(7)), If(targetDIV = 29, Val(H07(16)), If(targetDIV = 30, Val(H07(25)), If(targetDIV = 31, Val(H07(34)), If(targetDIV = 32, Val(H07(43)), If(targetDIV = 33, Val(H07(52)), If(targetDIV = 34, Val(H07(61)), If(targetDIV = 35, Val(H08(7)), If(targetDIV = 36, Val(H08(16)), 0.0))))))))))))))))))
                                w = w & "," & If(targetDIV = 19, Val(targetHCD(8)), If(targetDIV = 20, Val(targetHCD(17)), If(targetDIV = 21, Val(targetHCD(26)), If(targetDIV = 22, Val(targetHCD(35)), If(targetDIV = 23, Val(targetHCD(44)), If(targetDIV = 24, Val(targetHCD(53)), If(targetDIV = 25, Val(targetHCD(62)), If(targetDIV = 26, Val(H06(8)), If(targetDIV = 27, Val(H06(17)), If(targetDIV = 28, Val(H07(8)), If(targetDIV = 29, Val(H07(17)), If(targetDIV = 30, Val(H07(26)), If(targetDIV = 31, Val(H07(35)), If(targetDIV = 32, Val(H07(44)), If(targetDIV = 33, Val(H07(53)), If(targetDIV = 34, Val(H07(62)), If(targetDIV = 35, Val(H08(8)), If(targetDIV = 36, Val(H08(17)), 0.0))))))))))))))))))
                                ' This is the fixed 0 for SEL, matching the UPDATE.
                                w = w & "," & "0"
                                w = w & ", '" & Date.Today & "'"
                                w = w & ")"
                                ' The INSERT result is not checked, so a failure stops the loop
                                ' only if ExecuteSql5 throws.
                                ret = dbj.ExecuteSql5(w)
                            End If

                        End If
                    End If
                Next i
            Next DIV
            ' ----------------------------------------
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name and 区分. Records already written before the failure are not undone
            ' here.
            Throw New Exception("DJIY070321F12(" & g区分 & ") " & ex.Message, ex)
        End Try
        ' This line is reached only when every DIV pass has completed.
        DJIY070321F12 = True
        Exit Function
    End Function
End Class
