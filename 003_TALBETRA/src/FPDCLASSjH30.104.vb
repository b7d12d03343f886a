' Fills the intermediate table JISY08F11C from the in-memory work array JISYFDW2. Only Y07013F
' record-10 entries whose year falls in the given range and whose HCD passes the ワーク有 check are
' used, and each one gets one row per item code 46 to 60. Each item's nine fields come from a
' nine-column block of the row itself (codes 46 to 52) or of its companion REC=11 and REC=12 rows
' fetched through ワーク参照1 (codes 53 to 60), and a REC=13 row supplies the input flag. Every row is
' written as an UPDATE keyed on CHKKEY, followed by an INSERT when the UPDATE reports nothing
' changed, so reruns overwrite rows instead of duplicating them. Text values go through
' QuoteSqlText4 before being spliced into the SQL.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Reporting
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal, e.g. O'Neil
    ''' becomes O''Neil. Nothing is returned unchanged, so callers must not pass Nothing where a
    ''' literal is expected.
    ''' </summary>
    Private Shared Function QuoteSqlText4(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns False without writing anything when JISYFDW2 is Nothing, and True once every item
    ''' code and row has been processed. Any exception is rethrown with the function name prefixed,
    ''' so a failure part-way leaves the rows already written in place.
    ''' </summary>
    Public Function DJIY07013F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '申請書データ⇒中間DBファイル
        '事業所審査室用
        Dim wSQL As String
        ' Holds the date text derived from the row's year and is written into NENDO, so it must
        ' keep the same text form as tTO.
        Dim wNENDO As String
        ' Upsert key built as yyyy, six zeros, TCD, three-digit HCD and two-digit item code, e.g.
        ' year 2025, TCD 13, HCD 5, code 46 gives 20250000001300546.
        Dim wCHKKEY As String
        Dim wTCD As String
        ' Kept as a String, but with Option Strict Off every wDIV = 46 style test below converts
        ' it and compares numerically.
        Dim wDIV As String
        Dim wJ0001_0047 As String
        ' Arrays returned by ワーク参照1 for the REC=11 and REC=12 companion rows of the current entry;
        ' they are refetched for every matching entry and item code.
        Dim JW0012_46() As String
        Dim JW0012_47() As String

        ' Default result, so any path that leaves the function early reports failure.
        DJIY07013F14 = False
        Try
            If JISYFDW2 Is Nothing Then
                DJIY07013F14 = False
                Exit Function
            End If

            wSQL = ""

            ' The item code is the outer loop, so the whole array is scanned once per code (15
            ' passes), and each matching entry is written once per code.
            For iDIV As Integer = 46 To 60

                ' Entries are the second dimension of JISYFDW2; the first dimension indexes the
                ' fields of one entry.
                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first entry with a blank year ends the scan for this item code, so the
                    ' array is treated as filled from the start with no gaps.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                        Exit For        '-----[ EXIT ]
                    End If

                    ' Two-digit year plus 2000, padded to four digits and followed by 0101, e.g.
                    ' 25 gives 20250101.
                    Dim tFROM As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is stored in a String variable, so it is implicitly
                    ' converted back to text; the range test below compares that text, not dates.
                    Dim tTO As String = DateTime.Parse(tFROM.Substring(0, 4) & "/" & tFROM.Substring(4, 2) & "/" & tFROM.Substring(6, 2))

                    ' Picks record-10 entries of form Y07013F. Because tTO is text, g開始年度 and
                    ' g終了年度 must be given in the same date-text format for the string comparison
                    ' to order correctly.
                    If JISYFDW2(7, i) = "Y07013F" And JISYFDW2(3, i) = "10" And
                    tTO >= g開始年度 And tTO <= g終了年度 Then

                        wNENDO = tTO
                        wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        wDIV = iDIV
                        ' Reparses the date text only to pull out the four-digit year; the month
                        ' part of the key is always six zeros because the data has no month.
                        wCHKKEY = DateTime.Parse(wNENDO).ToString("yyyy") & "000000"   '月無しﾃﾞｰﾀ
                        wCHKKEY = wCHKKEY & wTCD                                    'ﾄﾄﾞｳﾌｹﾝ識別番号
                        ' HCD is zero-padded to three digits here and in the HCD column, so keys
                        ' for 5 and 005 match.
                        wCHKKEY = wCHKKEY & Val(JISYFDW2(2, i)).ToString("000")     '保険者
                        wCHKKEY = wCHKKEY & Integer.Parse(wDIV).ToString("00")      '項目CD

                        ' Entries whose HCD fails this ワーク有 check against 保険者マスタ with SEL=1 are
                        ' skipped for every item code.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Copies fields 8 to 87 of the entry, so A46_60(k) is JISYFDW2(8 + k,
                            ' i). Item codes 46 to 52 each use a nine-field block of it, starting
                            ' at 0, 9, 18 and so on up to 54.
                            Dim A46_60() As String = { _
                            JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i) _
                           , JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i) _
                           , JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i) _
                           , JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i) _
                           , JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i) _
                           , JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i) _
                           , JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i) _
                           , JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i) _
                           , JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i) _
                           , JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i) _
                           , JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i) _
                           , JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i) _
                           , JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i) _
                           , JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i) _
                           , JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i) _
                           , JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i) _
                           }

                            ' Companion rows share the entry's NENDO, TCD and HCD; REC=11 feeds
                            ' item codes 53 to 59 and REC=12 feeds code 60, each through the same
                            ' nine-field layout.
                            JW0012_46 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013F AND REC=11 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            JW0012_47 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013F AND REC=12 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            Dim JW0014_53() As String
                            ' The REC=13 row supplies only the input flag, through its positions 9
                            ' to 11.
                            JW0014_53 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013F AND REC=13 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                            ' Start of the current code's block, e.g. code 49 reads A46_60(27),
                            ' code 55 reads JW0012_46(18), code 60 reads JW0012_47(0). The
                            ' trailing " " fallback is never reached because wDIV is always 46 to
                            ' 60.
                            wJ0001_0047 = If(wDIV = 46, A46_60(0), If(wDIV = 47, A46_60(9), If(wDIV = 48, A46_60(18), If(wDIV = 49, A46_60(27), If(wDIV = 50, A46_60(36), If(wDIV = 51, A46_60(45), If(wDIV = 52, A46_60(54),
                                          If(wDIV = 53, JW0012_46(0), If(wDIV = 54, JW0012_46(9), If(wDIV = 55, JW0012_46(18), If(wDIV = 56, JW0012_46(27), If(wDIV = 57, JW0012_46(36), If(wDIV = 58, JW0012_46(45), If(wDIV = 59, JW0012_46(54),
                                          If(wDIV = 60, JW0012_47(0), " ")))))))))))))))

                            ' Clears the text so each UPDATE starts fresh for every entry and item
                            ' code.
                            wSQL = ""
                            wSQL = wSQL & "UPDATE JISY08F11C"
                            wSQL = wSQL & "   SET "
                            wSQL = wSQL & "NENDO = '" & wNENDO & "'"
                            wSQL = wSQL & ",TUKI = null"
                            wSQL = wSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            wSQL = wSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            wSQL = wSQL & ",DIV = " & iDIV
                            wSQL = wSQL & ",CHKKEY = '" & QuoteSqlText4(wCHKKEY) & "'"
                            ' J0001 is the block's first field trimmed, the same value held in
                            ' wJ0001_0047.
                            wSQL = wSQL & ",J0001 = '" & QuoteSqlText4(If(wDIV = 46, A46_60(0), If(wDIV = 47, A46_60(9), If(wDIV = 48, A46_60(18), If(wDIV = 49, A46_60(27), If(wDIV = 50, A46_60(36), If(wDIV = 51, A46_60(45), If(wDIV = 52, A46_60(54),
                                          If(wDIV = 53, JW0012_46(0), If(wDIV = 54, JW0012_46(9), If(wDIV = 55, JW0012_46(18), If(wDIV = 56, JW0012_46(27), If(wDIV = 57, JW0012_46(36), If(wDIV = 58, JW0012_46(45), If(wDIV = 59, JW0012_46(54),
                                          If(wDIV = 60, JW0012_47(0), " "))))))))))))))).Trim) & "'"
                            ' J0002 to J0004 are two-character slices at positions 1, 3 and 5 of
                            ' the code, e.g. 123456 gives 12, 34 and 56; a shorter code yields
                            ' short or empty slices, and a blank code gives empty strings.
                            wSQL = wSQL & ",J0002 = '" & QuoteSqlText4(If(wJ0001_0047.Trim <> "", Mid(wJ0001_0047, 1, 2).Trim, "")) & "'"
                            wSQL = wSQL & ",J0003 = '" & QuoteSqlText4(If(wJ0001_0047.Trim <> "", Mid(wJ0001_0047, 3, 2).Trim, "")) & "'"
                            wSQL = wSQL & ",J0004 = '" & QuoteSqlText4(If(wJ0001_0047.Trim <> "", Mid(wJ0001_0047, 5, 2).Trim, "")) & "'"
                            ' tFROM is always eight characters, so in practice the lookup runs
                            ' only when the code is not blank. J0010 then takes 中名称 from 附表事業名 for
                            ' the same NENDO with 区分=2; otherwise it is written empty.
                            If tFROM.Trim <> "" And wJ0001_0047.Trim <> "" Then
                                wSQL = wSQL & ",J0010 = '" & QuoteSqlText4(Refer("附表事業名", "中名称", "NENDO='" & wNENDO & "' AND 区分=2 AND CD='" & QuoteSqlText4(wJ0001_0047.Trim) & "'")) & "'"
                            Else
                                wSQL = wSQL & ",J0010 = ''"
                            End If
                            ' J0011 to J0015 are fields 1 to 5 of the block as numbers; Val turns
                            ' blank or non-numeric text into 0.
                            wSQL = wSQL & ",J0011 = " & If(wDIV = 46, Val(A46_60(1)), If(wDIV = 47, Val(A46_60(10)), If(wDIV = 48, Val(A46_60(19)), If(wDIV = 49, Val(A46_60(28)), If(wDIV = 50, Val(A46_60(37)), If(wDIV = 51, Val(A46_60(46)), If(wDIV = 52, Val(A46_60(55)),
                                          If(wDIV = 53, Val(JW0012_46(1)), If(wDIV = 54, Val(JW0012_46(10)), If(wDIV = 55, Val(JW0012_46(19)), If(wDIV = 56, Val(JW0012_46(28)), If(wDIV = 57, Val(JW0012_46(37)), If(wDIV = 58, Val(JW0012_46(46)), If(wDIV = 59, Val(JW0012_46(55)),
                                          If(wDIV = 60, Val(JW0012_47(1)), 0)))))))))))))))
                            wSQL = wSQL & ",J0012 = " & If(wDIV = 46, Val(A46_60(2)), If(wDIV = 47, Val(A46_60(11)), If(wDIV = 48, Val(A46_60(20)), If(wDIV = 49, Val(A46_60(29)), If(wDIV = 50, Val(A46_60(38)), If(wDIV = 51, Val(A46_60(47)), If(wDIV = 52, Val(A46_60(56)),
                                          If(wDIV = 53, Val(JW0012_46(2)), If(wDIV = 54, Val(JW0012_46(11)), If(wDIV = 55, Val(JW0012_46(20)), If(wDIV = 56, Val(JW0012_46(29)), If(wDIV = 57, Val(JW0012_46(38)), If(wDIV = 58, Val(JW0012_46(47)), If(wDIV = 59, Val(JW0012_46(56)),
                                          If(wDIV = 60, Val(JW0012_47(2)), 0)))))))))))))))
                            wSQL = wSQL & ",J0013 = " & If(wDIV = 46, Val(A46_60(3)), If(wDIV = 47, Val(A46_60(12)), If(wDIV = 48, Val(A46_60(21)), If(wDIV = 49, Val(A46_60(30)), If(wDIV = 50, Val(A46_60(39)), If(wDIV = 51, Val(A46_60(48)), If(wDIV = 52, Val(A46_60(57)),
                                          If(wDIV = 53, Val(JW0012_46(3)), If(wDIV = 54, Val(JW0012_46(12)), If(wDIV = 55, Val(JW0012_46(21)), If(wDIV = 56, Val(JW0012_46(30)), If(wDIV = 57, Val(JW0012_46(39)), If(wDIV = 58, Val(JW0012_46(48)), If(wDIV = 59, Val(JW0012_46(57)),
                                          If(wDIV = 60, Val(JW0012_47(3)), 0)))))))))))))))
                            wSQL = wSQL & ",J0014 = " & If(wDIV = 46, Val(A46_60(4)), If(wDIV = 47, Val(A46_60(13)), If(wDIV = 48, Val(A46_60(22)), If(wDIV = 49, Val(A46_60(31)), If(wDIV = 50, Val(A46_60(40)), If(wDIV = 51, Val(A46_60(49)), If(wDIV = 52, Val(A46_60(58)),
                                          If(wDIV = 53, Val(JW0012_46(4)), If(wDIV = 54, Val(JW0012_46(13)), If(wDIV = 55, Val(JW0012_46(22)), If(wDIV = 56, Val(JW0012_46(31)), If(wDIV = 57, Val(JW0012_46(40)), If(wDIV = 58, Val(JW0012_46(49)), If(wDIV = 59, Val(JW0012_46(58)),
                                          If(wDIV = 60, Val(JW0012_47(4)), 0)))))))))))))))
                            wSQL = wSQL & ",J0015 = " & If(wDIV = 46, Val(A46_60(5)), If(wDIV = 47, Val(A46_60(14)), If(wDIV = 48, Val(A46_60(23)), If(wDIV = 49, Val(A46_60(32)), If(wDIV = 50, Val(A46_60(41)), If(wDIV = 51, Val(A46_60(50)), If(wDIV = 52, Val(A46_60(59)),
                                          If(wDIV = 53, Val(JW0012_46(5)), If(wDIV = 54, Val(JW0012_46(14)), If(wDIV = 55, Val(JW0012_46(23)), If(wDIV = 56, Val(JW0012_46(32)), If(wDIV = 57, Val(JW0012_46(41)), If(wDIV = 58, Val(JW0012_46(50)), If(wDIV = 59, Val(JW0012_46(59)),
                                          If(wDIV = 60, Val(JW0012_47(5)), 0)))))))))))))))
                            ' J0016 has no source field and is always written as 0.
                            wSQL = wSQL & ",J0016 = 0"
                            ' Field 6 is scaled down by 100000 before storing, e.g. 1234567
                            ' becomes 12.34567.
                            wSQL = wSQL & ",J0017 = " & If(wDIV = 46, Val(A46_60(6)) / 100000, If(wDIV = 47, Val(A46_60(15)) / 100000, If(wDIV = 48, Val(A46_60(24)) / 100000, If(wDIV = 49, Val(A46_60(33)) / 100000, If(wDIV = 50, Val(A46_60(42)) / 100000, If(wDIV = 51, Val(A46_60(51)) / 100000, If(wDIV = 52, Val(A46_60(60)) / 100000,
                                          If(wDIV = 53, Val(JW0012_46(6)) / 100000, If(wDIV = 54, Val(JW0012_46(15)) / 100000, If(wDIV = 55, Val(JW0012_46(24)) / 100000, If(wDIV = 56, Val(JW0012_46(33)) / 100000, If(wDIV = 57, Val(JW0012_46(42)) / 100000, If(wDIV = 58, Val(JW0012_46(51)) / 100000, If(wDIV = 59, Val(JW0012_46(60)) / 100000,
                                          If(wDIV = 60, Val(JW0012_47(6)) / 100000, 0)))))))))))))))
                            ' J0018 and J0019 take fields 7 and 8, the last two of the nine-field
                            ' block.
                            wSQL = wSQL & ",J0018 = " & If(wDIV = 46, Val(A46_60(7)), If(wDIV = 47, Val(A46_60(16)), If(wDIV = 48, Val(A46_60(25)), If(wDIV = 49, Val(A46_60(34)), If(wDIV = 50, Val(A46_60(43)), If(wDIV = 51, Val(A46_60(52)), If(wDIV = 52, Val(A46_60(61)),
                                          If(wDIV = 53, Val(JW0012_46(7)), If(wDIV = 54, Val(JW0012_46(16)), If(wDIV = 55, Val(JW0012_46(25)), If(wDIV = 56, Val(JW0012_46(34)), If(wDIV = 57, Val(JW0012_46(43)), If(wDIV = 58, Val(JW0012_46(52)), If(wDIV = 59, Val(JW0012_46(61)),
                                          If(wDIV = 60, Val(JW0012_47(7)), 0)))))))))))))))
                            wSQL = wSQL & ",J0019 = " & If(wDIV = 46, Val(A46_60(8)), If(wDIV = 47, Val(A46_60(17)), If(wDIV = 48, Val(A46_60(26)), If(wDIV = 49, Val(A46_60(35)), If(wDIV = 50, Val(A46_60(44)), If(wDIV = 51, Val(A46_60(53)), If(wDIV = 52, Val(A46_60(62)),
                                          If(wDIV = 53, Val(JW0012_46(8)), If(wDIV = 54, Val(JW0012_46(17)), If(wDIV = 55, Val(JW0012_46(26)), If(wDIV = 56, Val(JW0012_46(35)), If(wDIV = 57, Val(JW0012_46(44)), If(wDIV = 58, Val(JW0012_46(53)), If(wDIV = 59, Val(JW0012_46(62)),
                                          If(wDIV = 60, Val(JW0012_47(8)), 0)))))))))))))))
                            ' The value for 入力フラグ is appended by exactly one of the three tests
                            ' below, since the two HCD ranges do not overlap and the third test
                            ' covers everything else.
                            wSQL = wSQL & ",入力フラグ = "
                            ' For HCD 1 to 299 the flag comes from REC=13 positions 9, 10 and 11
                            ' for item codes 58, 59 and 60; other codes get 0.
                            If (Val(JISYFDW2(2, i))) >= 1 And (Val(JISYFDW2(2, i))) <= 299 Then
                                wSQL = wSQL & If(wDIV = 58, Val(JW0014_53(9)), If(wDIV = 59, Val(JW0014_53(10)), If(wDIV = 60, Val(JW0014_53(11)), 0)))
                            End If
                            ' For HCD 300 to 887 the same three positions map to item codes 52, 53
                            ' and 54 instead.
                            If (Val(JISYFDW2(2, i))) >= 300 And (Val(JISYFDW2(2, i))) <= 887 Then
                                wSQL = wSQL & If(wDIV = 52, Val(JW0014_53(9)), If(wDIV = 53, Val(JW0014_53(10)), If(wDIV = 54, Val(JW0014_53(11)), 0)))
                            End If
                            ' Any HCD outside both ranges gets 0, which keeps the SQL well formed.
                            If Not ((Val(JISYFDW2(2, i)) >= 1 And Val(JISYFDW2(2, i)) <= 299) Or (Val(JISYFDW2(2, i)) >= 300 And Val(JISYFDW2(2, i)) <= 887)) Then wSQL = wSQL & "0"
                            ' The rows written here are always unselected.
                            wSQL = wSQL & ",SEL = 0"
                            ' Today's date is spliced in as text in the current culture's format.
                            wSQL = wSQL & ",CDATE = '" & DateTime.Today & "'"
                            wSQL = wSQL & " WHERE "
                            wSQL = wSQL & "CHKKEY = '" & QuoteSqlText4(wCHKKEY) & "'"
                            ' Matching on CHKKEY alone, an UPDATE result of zero or less is taken
                            ' to mean no row exists yet, so the INSERT below creates it with the
                            ' same values.
                            If dbj.ExecuteSql5(wSQL) <= 0 Then
                                wSQL = ""
                                ' The column order here must match the value order built below,
                                ' one to one.
                                wSQL = wSQL & "Insert Into JISY08F11C"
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
                                wSQL = wSQL & ",入力フラグ"
                                wSQL = wSQL & ",SEL"
                                wSQL = wSQL & ",CDATE"
                                wSQL = wSQL & ") Values  ("
                                ' NENDO value, in the same date-text form used by the UPDATE.
                                wSQL = wSQL & " '" & wNENDO & "'"
                                ' TUKI is null, the same as in the UPDATE.
                                wSQL = wSQL & ", null"
                                wSQL = wSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                wSQL = wSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                                wSQL = wSQL & "," & iDIV
                                wSQL = wSQL & ",'" & QuoteSqlText4(wCHKKEY) & "'"
                                ' Same J0001 and slice logic as the UPDATE, so a later rerun
                                ' overwrites with identical values.
                                wSQL = wSQL & ", '" & QuoteSqlText4(If(wDIV = 46, A46_60(0), If(wDIV = 47, A46_60(9), If(wDIV = 48, A46_60(18), If(wDIV = 49, A46_60(27), If(wDIV = 50, A46_60(36), If(wDIV = 51, A46_60(45), If(wDIV = 52, A46_60(54),
                                              If(wDIV = 53, JW0012_46(0), If(wDIV = 54, JW0012_46(9), If(wDIV = 55, JW0012_46(18), If(wDIV = 56, JW0012_46(27), If(wDIV = 57, JW0012_46(36), If(wDIV = 58, JW0012_46(45), If(wDIV = 59, JW0012_46(54),
                                              If(wDIV = 60, JW0012_47(0), " "))))))))))))))).Trim) & "'"
                                wSQL = wSQL & ",'" & QuoteSqlText4(If(wJ0001_0047.Trim <> "", Mid(wJ0001_0047, 1, 2).Trim, "")) & "'"
                                wSQL = wSQL & ",'" & QuoteSqlText4(If(wJ0001_0047.Trim <> "", Mid(wJ0001_0047, 3, 2).Trim, "")) & "'"
                                wSQL = wSQL & ",'" & QuoteSqlText4(If(wJ0001_0047.Trim <> "", Mid(wJ0001_0047, 5, 2).Trim, "")) & "'"
                                ' Same J0010 lookup rule as the UPDATE: empty text when the code
                                ' is blank.
                                If tFROM.Trim <> "" And wJ0001_0047.Trim <> "" Then
                                    wSQL = wSQL & ", '" & QuoteSqlText4(Refer("附表事業名", "中名称", "NENDO='" & wNENDO & "' AND 区分=2 AND CD='" & QuoteSqlText4(wJ0001_0047.Trim) & "'")) & "'"
                                Else
                                    wSQL = wSQL & ",''"
                                End If
                                ' Same numeric field mapping as the UPDATE for J0011 to J0015.
                                wSQL = wSQL & "," & If(wDIV = 46, Val(A46_60(1)), If(wDIV = 47, Val(A46_60(10)), If(wDIV = 48, Val(A46_60(19)), If(wDIV = 49, Val(A46_60(28)), If(wDIV = 50, Val(A46_60(37)), If(wDIV = 51, Val(A46_60(46)), If(wDIV = 52, Val(A46_60(55)),
                                              If(wDIV = 53, Val(JW0012_46(1)), If(wDIV = 54, Val(JW0012_46(10)), If(wDIV = 55, Val(JW0012_46(19)), If(wDIV = 56, Val(JW0012_46(28)), If(wDIV = 57, Val(JW0012_46(37)), If(wDIV = 58, Val(JW0012_46(46)), If(wDIV = 59, Val(JW0012_46(55)),
                                              If(wDIV = 60, Val(JW0012_47(1)), 0)))))))))))))))
                                wSQL = wSQL & "," & If(wDIV = 46, Val(A46_60(2)), If(wDIV = 47, Val(A46_60(11)), If(wDIV = 48, Val(A46_60(20)), If(wDIV = 49, Val(A46_60(29)), If(wDIV = 50, Val(A46_60(38)), If(wDIV = 51, Val(A46_60(47)), If(wDIV = 52, Val(A46_60(56)),
                                              If(wDIV = 53, Val(JW0012_46(2)), If(wDIV = 54, Val(JW0012_46(11)), If(wDIV = 55, Val(JW0012_46(20)), If(wDIV = 56, Val(JW0012_46(29)), If(wDIV = 57, Val(JW0012_46(38)), If(wDIV = 58, Val(JW0012_46(47)), If(wDIV = 59, Val(JW0012_46(56)),
                                              If(wDIV = 60, Val(JW0012_47(2)), 0)))))))))))))))
                                wSQL = wSQL & "," & If(wDIV = 46, Val(A46_60(3)), If(wDIV = 47, Val(A46_60(12)), If(wDIV = 48, Val(A46_60(21)), If(wDIV = 49, Val(A46_60(30)), If(wDIV = 50, Val(A46_60(39)), If(wDIV = 51, Val(A46_60(48)), If(wDIV = 52, Val(A46_60(57)),
                                              If(wDIV = 53, Val(JW0012_46(3)), If(wDIV = 54, Val(JW0012_46(12)), If(wDIV = 55, Val(JW0012_46(21)), If(wDIV = 56, Val(JW0012_46(30)), If(wDIV = 57, Val(JW0012_46(39)), If(wDIV = 58, Val(JW0012_46(48)), If(wDIV = 59, Val(JW0012_46(57)),
                                              If(wDIV = 60, Val(JW0012_47(3)), 0)))))))))))))))
                                wSQL = wSQL & "," & If(wDIV = 46, Val(A46_60(4)), If(wDIV = 47, Val(A46_60(13)), If(wDIV = 48, Val(A46_60(22)), If(wDIV = 49, Val(A46_60(31)), If(wDIV = 50, Val(A46_60(40)), If(wDIV = 51, Val(A46_60(49)), If(wDIV = 52, Val(A46_60(58)),
                                              If(wDIV = 53, Val(JW0012_46(4)), If(wDIV = 54, Val(JW0012_46(13)), If(wDIV = 55, Val(JW0012_46(22)), If(wDIV = 56, Val(JW0012_46(31)), If(wDIV = 57, Val(JW0012_46(40)), If(wDIV = 58, Val(JW0012_46(49)), If(wDIV = 59, Val(JW0012_46(58)),
                                              If(wDIV = 60, Val(JW0012_47(4)), 0)))))))))))))))
                                wSQL = wSQL & "," & If(wDIV = 46, Val(A46_60(5)), If(wDIV = 47, Val(A46_60(14)), If(wDIV = 48, Val(A46_60(23)), If(wDIV = 49, Val(A46_60(32)), If(wDIV = 50, Val(A46_60(41)), If(wDIV = 51, Val(A46_60(50)), If(wDIV = 52, Val(A46_60(59)),
                                              If(wDIV = 53, Val(JW0012_46(5)), If(wDIV = 54, Val(JW0012_46(14)), If(wDIV = 55, Val(JW0012_46(23)), If(wDIV = 56, Val(JW0012_46(32)), If(wDIV = 57, Val(JW0012_46(41)), If(wDIV = 58, Val(JW0012_46(50)), If(wDIV = 59, Val(JW0012_46(59)),
                                              If(wDIV = 60, Val(JW0012_47(5)), 0)))))))))))))))
                                ' J0016, always 0.
                                wSQL = wSQL & "," & "0"
                                ' J0017, the same division by 100000 as in the UPDATE.
                                wSQL = wSQL & "," & If(wDIV = 46, Val(A46_60(6)) / 100000, If(wDIV = 47, Val(A46_60(15)) / 100000, If(wDIV = 48, Val(A46_60(24)) / 100000, If(wDIV = 49, Val(A46_60(33)) / 100000, If(wDIV = 50, Val(A46_60(42)) / 100000, If(wDIV = 51, Val(A46_60(51)) / 100000, If(wDIV = 52, Val(A46_60(60)) / 100000,
                                              If(wDIV = 53, Val(JW0012_46(6)) / 100000, If(wDIV = 54, Val(JW0012_46(15)) / 100000, If(wDIV = 55, Val(JW0012_46(24)) / 100000, If(wDIV = 56, Val(JW0012_46(33)) / 100000, If(wDIV = 57, Val(JW0012_46(42)) / 100000, If(wDIV = 58, Val(JW0012_46(51)) / 100000, If(wDIV = 59, Val(JW0012_46(60)) / 100000,
                                              If(wDIV = 60, Val(JW0012_47(6)) / 100000, 0)))))))))))))))
                                wSQL = wSQL & "," & If(wDIV = 46, Val(A46_60(7)), If(wDIV = 47, Val(A46_60(16)), If(wDIV = 48, Val(A46_60(25)), If(wDIV = 49, Val(A46_60(34)), If(wDIV = 50, Val(A46_60(43)), If(wDIV = 51, Val(A46_60(52)), If(wDIV = 52, Val(A46_60(61)),
                                              If(wDIV = 53, Val(JW0012_46(7)), If(wDIV = 54, Val(JW0012_46(16)), If(wDIV = 55, Val(JW0012_46(25)), If(wDIV = 56, Val(JW0012_46(34)), If(wDIV = 57, Val(JW0012_46(43)), If(wDIV = 58, Val(JW0012_46(52)), If(wDIV = 59, Val(JW0012_46(61)),
                                              If(wDIV = 60, Val(JW0012_47(7)), 0)))))))))))))))
                                wSQL = wSQL & "," & If(wDIV = 46, Val(A46_60(8)), If(wDIV = 47, Val(A46_60(17)), If(wDIV = 48, Val(A46_60(26)), If(wDIV = 49, Val(A46_60(35)), If(wDIV = 50, Val(A46_60(44)), If(wDIV = 51, Val(A46_60(53)), If(wDIV = 52, Val(A46_60(62)),
                                              If(wDIV = 53, Val(JW0012_46(8)), If(wDIV = 54, Val(JW0012_46(17)), If(wDIV = 55, Val(JW0012_46(26)), If(wDIV = 56, Val(JW0012_46(35)), If(wDIV = 57, Val(JW0012_46(44)), If(wDIV = 58, Val(JW0012_46(53)), If(wDIV = 59, Val(JW0012_46(62)),
                                              If(wDIV = 60, Val(JW0012_47(8)), 0)))))))))))))))
                                ' The 入力フラグ value follows, chosen by HCD range exactly as in the
                                ' UPDATE.
                                wSQL = wSQL & ","
                                If (Val(JISYFDW2(2, i))) >= 1 And (Val(JISYFDW2(2, i))) <= 299 Then
                                    wSQL = wSQL & If(wDIV = 58, Val(JW0014_53(9)), If(wDIV = 59, Val(JW0014_53(10)), If(wDIV = 60, Val(JW0014_53(11)), 0)))
                                End If
                                If (Val(JISYFDW2(2, i))) >= 300 And (Val(JISYFDW2(2, i))) <= 887 Then
                                    wSQL = wSQL & If(wDIV = 52, Val(JW0014_53(9)), If(wDIV = 53, Val(JW0014_53(10)), If(wDIV = 54, Val(JW0014_53(11)), 0)))
                                End If
                                ' The default of 0 for an HCD outside both ranges.
                                If Not ((Val(JISYFDW2(2, i)) >= 1 And Val(JISYFDW2(2, i)) <= 299) Or (Val(JISYFDW2(2, i)) >= 300 And Val(JISYFDW2(2, i)) <= 887)) Then wSQL = wSQL & "0"
                                ' SEL is written as 0.
                                wSQL = wSQL & "," & "0"
                                wSQL = wSQL & ", '" & DateTime.Today & "'"
                                wSQL = wSQL & ")"
                                ' The INSERT's result is not checked, so a failed insert that does
                                ' not throw goes unreported.
                                dbj.ExecuteSql5(wSQL)
                            End If
                        End If               'If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                    End If                   'If JISYFDW2(7, i) = "Y07013F" And JISYFDW2(3, i) = "10" _
                Next                     'For i As Integer = 0 To JISYFDW2.GetLength(1) - 1 'KEY
            Next                         '   For iDIV As Integer = 46 To 60

        Catch ex As Exception
            ' Keeps the original exception as the inner exception and prefixes the message with
            ' the function name.
            Throw New System.Exception("DJIY07013F14 " & ex.Message, ex)
        End Try

        ' Reached only after both loops finish without an exception.
        DJIY07013F14 = True

    End Function
End Class
