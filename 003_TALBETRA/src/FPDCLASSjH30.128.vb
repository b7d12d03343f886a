' Copies the Y07021F program rows held in the two-dimensional work array JISYFDW2 into table
' JISY08F221, writing one table row per qualifying array column for each of the slots 31 to 45. A
' column qualifies through its form id, a record code, a year range and an insurer check. Each
' slot's nine fields come from the column's own data cells or from the REC 08 and REC 09 work
' records fetched by ワーク参照1. For each slot an UPDATE keyed on a built CHKKEY runs first, and an
' INSERT with the same values follows when that UPDATE returns zero or less. SqlQuoteText doubles
' single quotes in the text values placed inside quoted SQL literals.
Imports System.Data.SqlClient
Imports System.Web.UI

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 事業施設一覧表(様式-7の2)
    ''' </summary>
    Public Function DJIY07021F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Holds one statement at a time: the UPDATE for the current slot, then, only when needed,
        ' the INSERT that replaces it. It is reset to an empty string before each build, so no
        ' text from the previous statement carries over into the next one.
        Dim strSQL As String

        ' The column's year as a yyyymmdd string, always fixed to January 1. It is rebuilt for
        ' each column before strNENDO is derived from it, and it is tested again before the J0010
        ' lookup.
        Dim wymd As String     '処理月
        ' Always the caller's prefecture code, not the column's own TCD cell. CHKKEY is therefore
        ' built from the parameter, while the REC 08 and REC 09 lookups match on the array's row 1
        ' value.
        Dim strTCODE As String '都道府県ｺｰﾄﾞ
        ' Holds the slot number 31 to 45 as text. The later tests such as strHCODE = 31 compare a
        ' String with an Integer, so Visual Basic converts the text back to a number before
        ' comparing.
        Dim strHCODE As String '保険者ｺｰﾄﾞ
        ' The key that identifies one output row. The UPDATE matches on it and the INSERT writes
        ' it, so both statements must receive exactly the same text for a later run to find the
        ' row again.
        Dim strCHK As String '一意キー
        Dim intRet As Integer

        ' The result stays False only when the work array is missing. A failure never returns
        ' False, because the Catch below rethrows every exception.
        DJIY07021F13 = False

        ' Any failure inside the loops goes to the Catch below. This includes a non-blank name
        ' code shorter than six characters in Substring, an unparsable date text, or an error
        ' raised by the database calls.
        Try
            ' With no work array there is nothing to copy, so the function returns False without
            ' touching the table. An array that exists but has no matching column still ends with
            ' True.
            If JISYFDW2 Is Nothing Then
                DJIY07021F13 = False
                Exit Function
            End If
            '処理年月セット
            strSQL = ""
            ' The outer loop runs over the fifteen slots 31 to 45. Each slot becomes DIV and
            ' selects which nine-cell group of a column is written, so one qualifying column can
            ' produce up to fifteen table rows. Because the slot loop is on the outside, the whole
            ' array is rescanned, and ワーク参照1 and ワーク有 are called again, for every slot.
            For intCNT As Integer = 31 To 45
                ' Each column of JISYFDW2 is one record. Row 0 holds a year offset, row 1 the TCD
                ' used in the work lookups, row 2 the insurer code, row 3 a record code and row 7
                ' the form id. Rows 8 to 87 hold the eighty data cells copied into bufY07021
                ' below.
                For intI1 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column with a missing or empty year cell ends the scan for this
                    ' slot, so columns after such a gap are never read. The same cut-off applies
                    ' again on each pass of the slot loop.
                    If JISYFDW2(0, intI1) Is Nothing OrElse JISYFDW2(0, intI1) = "" Then
                        Exit For
                    End If
                    ' Val reads the year cell as a number and adds 2000, so "25" gives 2025 and
                    ' wymd becomes "20250101". A cell that Val cannot read gives 0, so wymd
                    ' becomes "20000101".
                    wymd = (Val(JISYFDW2(0, intI1)) + CLng(2000)).ToString("0000") & "0101"
                    ' The eight digits are rebuilt as yyyy/MM/dd, parsed into a Date and turned
                    ' back into text by CStr, so strNENDO is the Date's default string form for
                    ' January 1 of that year. That same text is compared with the year parameters,
                    ' written to NENDO, reparsed for the CHKKEY year and used in the J0010 lookup,
                    ' so all of these must agree on its form.
                    Dim strNENDO As String = CStr(Date.Parse(wymd.Substring(0, 4) & "/" & wymd.Substring(4, 2) & "/" & wymd.Substring(6, 2)))
                    ' Only columns with form id Y07021F and record code 07 whose year text lies
                    ' between the two parameters, inclusive, are written. The range test compares
                    ' strings, not dates, so the parameters must be in the same text form that
                    ' CStr gives for a Date.
                    If JISYFDW2(7, intI1) = "Y07021F" And JISYFDW2(3, intI1) = "07" And strNENDO >= g開始年度 And strNENDO <= g終了年度 Then
                        '都道府県ｺｰﾄﾞ
                        strTCODE = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        '保健者ｺｰﾄﾞ
                        strHCODE = intCNT
                        '一意キー
                        strCHK = Date.Parse(strNENDO).ToString("yyyy") & "000000" & strTCODE & Val(JISYFDW2(2, intI1)).ToString("000") & Integer.Parse(strHCODE).ToString("00")
                        ' CHKKEY is built from the year, six zeros, the prefecture code, the
                        ' insurer cell as three digits, and the two-digit slot. For example, year
                        ' 2025, prefecture "13", insurer "123" and slot 31 give
                        ' "20250000001312331". Only insurers for which ワーク有 returns True against
                        ' 保険者マスタ HCD with SEL=1 are written; the others are skipped for every
                        ' slot.
                        If ワーク有(JISYFDW2(2, intI1), "保険者マスタ", "HCD", "SEL=1") = True Then
                            'データ編集-----------------------------------------------------------------------------------------------------------------
                            Dim bufY07021 As String() = {JISYFDW2(8, intI1), JISYFDW2(9, intI1), JISYFDW2(10, intI1), JISYFDW2(11, intI1), JISYFDW2(12, intI1),
                                                         JISYFDW2(13, intI1), JISYFDW2(14, intI1), JISYFDW2(15, intI1), JISYFDW2(16, intI1), JISYFDW2(17, intI1),
                                                         JISYFDW2(18, intI1), JISYFDW2(19, intI1), JISYFDW2(20, intI1), JISYFDW2(21, intI1), JISYFDW2(22, intI1),
                                                         JISYFDW2(23, intI1), JISYFDW2(24, intI1), JISYFDW2(25, intI1), JISYFDW2(26, intI1), JISYFDW2(27, intI1),
                                                         JISYFDW2(28, intI1), JISYFDW2(29, intI1), JISYFDW2(30, intI1), JISYFDW2(31, intI1), JISYFDW2(32, intI1),
                                                         JISYFDW2(33, intI1), JISYFDW2(34, intI1), JISYFDW2(35, intI1), JISYFDW2(36, intI1), JISYFDW2(37, intI1),
                                                         JISYFDW2(38, intI1), JISYFDW2(39, intI1), JISYFDW2(40, intI1), JISYFDW2(41, intI1), JISYFDW2(42, intI1),
                                                         JISYFDW2(43, intI1), JISYFDW2(44, intI1), JISYFDW2(45, intI1), JISYFDW2(46, intI1), JISYFDW2(47, intI1),
                                                         JISYFDW2(48, intI1), JISYFDW2(49, intI1), JISYFDW2(50, intI1), JISYFDW2(51, intI1), JISYFDW2(52, intI1),
                                                         JISYFDW2(53, intI1), JISYFDW2(54, intI1), JISYFDW2(55, intI1), JISYFDW2(56, intI1), JISYFDW2(57, intI1),
                                                         JISYFDW2(58, intI1), JISYFDW2(59, intI1), JISYFDW2(60, intI1), JISYFDW2(61, intI1), JISYFDW2(62, intI1),
                                                         JISYFDW2(63, intI1), JISYFDW2(64, intI1), JISYFDW2(65, intI1), JISYFDW2(66, intI1), JISYFDW2(67, intI1),
                                                         JISYFDW2(68, intI1), JISYFDW2(69, intI1), JISYFDW2(70, intI1), JISYFDW2(71, intI1), JISYFDW2(72, intI1),
                                                         JISYFDW2(73, intI1), JISYFDW2(74, intI1), JISYFDW2(75, intI1), JISYFDW2(76, intI1), JISYFDW2(77, intI1),
                                                         JISYFDW2(78, intI1), JISYFDW2(79, intI1), JISYFDW2(80, intI1), JISYFDW2(81, intI1), JISYFDW2(82, intI1),
                                                         JISYFDW2(83, intI1), JISYFDW2(84, intI1), JISYFDW2(85, intI1), JISYFDW2(86, intI1), JISYFDW2(87, intI1)}
                            ' Fetches the REC 08 record with the same year cell, TCD and insurer
                            ' as this column through ワーク参照1, passing intI1 + 1 as its last
                            ' argument. Its cells supply slots 38 to 44. The If operator evaluates
                            ' only the branch it chooses, so buf08 is indexed only for those
                            ' slots.
                            Dim buf08 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07021F" & " AND REC=08 AND NENDO=" & JISYFDW2(0, intI1) & " AND TCD=" & JISYFDW2(1, intI1) & " AND HCD=" & JISYFDW2(2, intI1), intI1 + 1)
                            ' The same lookup for REC 09. Its cells 0 to 8 are read only for slot
                            ' 45, for the same reason.
                            Dim buf09 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07021F" & " AND REC=09 AND NENDO=" & JISYFDW2(0, intI1) & " AND TCD=" & JISYFDW2(1, intI1) & " AND HCD=" & JISYFDW2(2, intI1), intI1 + 1)
                            ' Each slot owns a nine-cell group: a name code at the start of the
                            ' group and eight values after it. Slots 31 to 37 read bufY07021 from
                            ' (slot − 31) × 9, slots 38 to 44 read buf08 from (slot − 38) × 9, and
                            ' slot 45 reads buf09 from 0. For example, slot 40 takes buf08(18) as
                            ' its name and buf08(19) to buf08(26) as its values. A slot outside 31
                            ' to 45 would give a single space.
                            Dim bufJigyouName As String = If(strHCODE = 31, bufY07021(0),
                                                             If(strHCODE = 32, bufY07021(9),
                                                                If(strHCODE = 33, bufY07021(18),
                                                                   If(strHCODE = 34, bufY07021(27),
                                                                      If(strHCODE = 35, bufY07021(36),
                                                                         If(strHCODE = 36, bufY07021(45),
                                                                            If(strHCODE = 37, bufY07021(54),
                                                                               If(strHCODE = 38, buf08(0),
                                                                                  If(strHCODE = 39, buf08(9),
                                                                                     If(strHCODE = 40, buf08(18),
                                                                                        If(strHCODE = 41, buf08(27),
                                                                                           If(strHCODE = 42, buf08(36),
                                                                                              If(strHCODE = 43, buf08(45),
                                                                                                 If(strHCODE = 44, buf08(54),
                                                                                                    If(strHCODE = 45, buf09(0),
                                                                                                       " ")))))))))))))))
                            '-------------------------------------------------------------------------------------------------------------------------
                            strSQL = ""
                            ' The UPDATE sets every column of the row. J0001 is the trimmed name
                            ' code, and J0002, J0003 and J0004 are its characters 0–1, 2–3 and
                            ' 4–5, each trimmed, so "ABCDEF" gives "AB", "CD" and "EF". Substring
                            ' works on the untrimmed code, so a non-blank code shorter than six
                            ' characters raises an exception. A blank code gives three empty
                            ' strings.
                            strSQL = strSQL & "UPDATE JISY08F221"
                            strSQL = strSQL & "   SET "
                            ' NENDO is the same year text that passed the range filter, written as
                            ' a quoted string.
                            strSQL = strSQL & "NENDO = '" & strNENDO & "'"
                            ' TUKI is written as null for every row this method produces.
                            strSQL = strSQL & ",TUKI = " & "null"
                            ' The prefecture parameter is placed without quotes, so it must be
                            ' text that SQL reads as a number.
                            strSQL = strSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is the insurer cell read by Val and padded to three digits, so
                            ' "7" is written as 007. The same padded value forms the insurer part
                            ' of CHKKEY.
                            strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, intI1)).ToString("000")
                            ' DIV is the slot number 31 to 45, which tells apart the fifteen rows
                            ' that can come from one column.
                            strSQL = strSQL & ",DIV = " & intCNT
                            ' CHKKEY is set to the same value used in the WHERE clause, so an
                            ' UPDATE never changes the key of the row it hits.
                            strSQL = strSQL & ",CHKKEY = '" & SqlQuoteText(strCHK) & "'"
                            'J0001 保健事業内容の対象年齢
                            strSQL = strSQL & ",J0001 = '" & SqlQuoteText(bufJigyouName.Trim()) & "'"
                            'J0002 保健事業種類ｺｰﾄﾞ
                            strSQL = strSQL & ",J0002 = '" & SqlQuoteText(If(bufJigyouName.Trim() <> "", bufJigyouName.Substring(0, 2).Trim(), "")) & "'"
                            'J0003 保健事業内容ｺｰﾄﾞ
                            strSQL = strSQL & ",J0003 = '" & SqlQuoteText(If(bufJigyouName.Trim() <> "", bufJigyouName.Substring(2, 2).Trim(), "")) & "'"
                            'J0004 保健事業内容類型ｺｰﾄﾞ
                            strSQL = strSQL & ",J0004 = '" & SqlQuoteText(If(bufJigyouName.Trim() <> "", bufJigyouName.Substring(4, 2).Trim(), "")) & "'"
                            'J0010 保健事業名
                            If wymd.Trim() <> "" And bufJigyouName.Trim() <> "" Then
                                ' J0010 is the 中名称 that Refer returns from 附表事業名 for this year
                                ' text, 区分 2 and the trimmed name code, quoted through
                                ' SqlQuoteText. The numeric columns that follow take the slot's
                                ' group offsets 1 to 8 as J0011 to J0015 and J0017 to J0019. J0016
                                ' is fixed to 0, and J0017 is divided by 100000, so a cell of
                                ' "12345" is written as 0.12345. Cells that Val cannot read are
                                ' written as 0.
                                strSQL = strSQL & ",J0010 = '" & SqlQuoteText(CStr(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlQuoteText(bufJigyouName.Trim()) & "'"))) & "'"
                            Else
                                ' With a blank name code, J0010 is written as an empty string and
                                ' no lookup is made.
                                strSQL = strSQL & ",J0010 = ''"
                            End If
                            'J0011 対象者数(40～64歳)
                            strSQL = strSQL & ",J0011 = " & If(strHCODE = 31, Val(bufY07021(1)),
                                                               If(strHCODE = 32, Val(bufY07021(10)),
                                                                  If(strHCODE = 33, Val(bufY07021(19)),
                                                                     If(strHCODE = 34, Val(bufY07021(28)),
                                                                        If(strHCODE = 35, Val(bufY07021(37)),
                                                                           If(strHCODE = 36, Val(bufY07021(46)),
                                                                              If(strHCODE = 37, Val(bufY07021(55)),
                                                                                 If(strHCODE = 38, Val(buf08(1)),
                                                                                    If(strHCODE = 39, Val(buf08(10)),
                                                                                       If(strHCODE = 40, Val(buf08(19)),
                                                                                          If(strHCODE = 41, Val(buf08(28)),
                                                                                             If(strHCODE = 42, Val(buf08(37)),
                                                                                                If(strHCODE = 43, Val(buf08(46)),
                                                                                                   If(strHCODE = 44, Val(buf08(55)),
                                                                                                      If(strHCODE = 45, Val(buf09(1)),
                                                                                                         0)))))))))))))))
                            'J0012 対象者数(65～74歳)
                            strSQL = strSQL & ",J0012 = " & If(strHCODE = 31, Val(bufY07021(2)),
                                                               If(strHCODE = 32, Val(bufY07021(11)),
                                                                  If(strHCODE = 33, Val(bufY07021(20)),
                                                                     If(strHCODE = 34, Val(bufY07021(29)),
                                                                        If(strHCODE = 35, Val(bufY07021(38)),
                                                                           If(strHCODE = 36, Val(bufY07021(47)),
                                                                              If(strHCODE = 37, Val(bufY07021(56)),
                                                                                 If(strHCODE = 38, Val(buf08(2)),
                                                                                    If(strHCODE = 39, Val(buf08(11)),
                                                                                       If(strHCODE = 40, Val(buf08(20)),
                                                                                          If(strHCODE = 41, Val(buf08(29)),
                                                                                             If(strHCODE = 42, Val(buf08(38)),
                                                                                                If(strHCODE = 43, Val(buf08(47)),
                                                                                                   If(strHCODE = 44, Val(buf08(56)),
                                                                                                      If(strHCODE = 45, Val(buf09(2)),
                                                                                                         0)))))))))))))))
                            'J0013 対象者数(2年間で受診すべき人数)
                            strSQL = strSQL & ",J0013 = " & If(strHCODE = 31, Val(bufY07021(3)),
                                                               If(strHCODE = 32, Val(bufY07021(12)),
                                                                  If(strHCODE = 33, Val(bufY07021(21)),
                                                                     If(strHCODE = 34, Val(bufY07021(30)),
                                                                        If(strHCODE = 35, Val(bufY07021(39)),
                                                                           If(strHCODE = 36, Val(bufY07021(48)),
                                                                              If(strHCODE = 37, Val(bufY07021(57)),
                                                                                 If(strHCODE = 38, Val(buf08(3)),
                                                                                    If(strHCODE = 39, Val(buf08(12)),
                                                                                       If(strHCODE = 40, Val(buf08(21)),
                                                                                          If(strHCODE = 41, Val(buf08(30)),
                                                                                             If(strHCODE = 42, Val(buf08(39)),
                                                                                                If(strHCODE = 43, Val(buf08(48)),
                                                                                                   If(strHCODE = 44, Val(buf08(57)),
                                                                                                      If(strHCODE = 45, Val(buf09(3)),
                                                                                                         0)))))))))))))))
                            'J0014 　　　五年間で受診すべき人数
                            strSQL = strSQL & ",J0014 = " & If(strHCODE = 31, Val(bufY07021(4)),
                                                               If(strHCODE = 32, Val(bufY07021(13)),
                                                                  If(strHCODE = 33, Val(bufY07021(22)),
                                                                     If(strHCODE = 34, Val(bufY07021(31)),
                                                                        If(strHCODE = 35, Val(bufY07021(40)),
                                                                           If(strHCODE = 36, Val(bufY07021(49)),
                                                                              If(strHCODE = 37, Val(bufY07021(58)),
                                                                                 If(strHCODE = 38, Val(buf08(4)),
                                                                                    If(strHCODE = 39, Val(buf08(13)),
                                                                                       If(strHCODE = 40, Val(buf08(22)),
                                                                                          If(strHCODE = 41, Val(buf08(31)),
                                                                                             If(strHCODE = 42, Val(buf08(40)),
                                                                                                If(strHCODE = 43, Val(buf08(49)),
                                                                                                   If(strHCODE = 44, Val(buf08(58)),
                                                                                                      If(strHCODE = 45, Val(buf09(4)),
                                                                                                         0)))))))))))))))
                            'J0015 該当者数
                            strSQL = strSQL & ",J0015 = " & If(strHCODE = 31, Val(bufY07021(5)),
                                                               If(strHCODE = 32, Val(bufY07021(14)),
                                                                  If(strHCODE = 33, Val(bufY07021(23)),
                                                                     If(strHCODE = 34, Val(bufY07021(32)),
                                                                        If(strHCODE = 35, Val(bufY07021(41)),
                                                                           If(strHCODE = 36, Val(bufY07021(50)),
                                                                              If(strHCODE = 37, Val(bufY07021(59)),
                                                                                 If(strHCODE = 38, Val(buf08(5)),
                                                                                    If(strHCODE = 39, Val(buf08(14)),
                                                                                       If(strHCODE = 40, Val(buf08(23)),
                                                                                          If(strHCODE = 41, Val(buf08(32)),
                                                                                             If(strHCODE = 42, Val(buf08(41)),
                                                                                                If(strHCODE = 43, Val(buf08(50)),
                                                                                                   If(strHCODE = 44, Val(buf08(59)),
                                                                                                      If(strHCODE = 45, Val(buf09(5)),
                                                                                                         0)))))))))))))))
                            'J0016 初回面接指導
                            strSQL = strSQL & ",J0016 = " & "0"
                            'J0017 有所見該当率(％)
                            strSQL = strSQL & ",J0017 = " & If(strHCODE = 31, Val(bufY07021(6)) / 100000,
                                                               If(strHCODE = 32, Val(bufY07021(15)) / 100000,
                                                                  If(strHCODE = 33, Val(bufY07021(24)) / 100000,
                                                                     If(strHCODE = 34, Val(bufY07021(33)) / 100000,
                                                                        If(strHCODE = 35, Val(bufY07021(42)) / 100000,
                                                                           If(strHCODE = 36, Val(bufY07021(51)) / 100000,
                                                                              If(strHCODE = 37, Val(bufY07021(60)) / 100000,
                                                                                 If(strHCODE = 38, Val(buf08(6)) / 100000,
                                                                                    If(strHCODE = 39, Val(buf08(15)) / 100000,
                                                                                       If(strHCODE = 40, Val(buf08(24)) / 100000,
                                                                                          If(strHCODE = 41, Val(buf08(33)) / 100000,
                                                                                             If(strHCODE = 42, Val(buf08(42)) / 100000,
                                                                                                If(strHCODE = 43, Val(buf08(51)) / 100000,
                                                                                                   If(strHCODE = 44, Val(buf08(60)) / 100000,
                                                                                                      If(strHCODE = 45, Val(buf09(6)) / 100000,
                                                                                                         0)))))))))))))))
                            'J0018 終了者数
                            strSQL = strSQL & ",J0018 = " & If(strHCODE = 31, Val(bufY07021(7)),
                                                               If(strHCODE = 32, Val(bufY07021(16)),
                                                                  If(strHCODE = 33, Val(bufY07021(25)),
                                                                     If(strHCODE = 34, Val(bufY07021(34)),
                                                                        If(strHCODE = 35, Val(bufY07021(43)),
                                                                           If(strHCODE = 36, Val(bufY07021(52)),
                                                                              If(strHCODE = 37, Val(bufY07021(61)),
                                                                                 If(strHCODE = 38, Val(buf08(7)),
                                                                                    If(strHCODE = 39, Val(buf08(16)),
                                                                                       If(strHCODE = 40, Val(buf08(25)),
                                                                                          If(strHCODE = 41, Val(buf08(34)),
                                                                                             If(strHCODE = 42, Val(buf08(43)),
                                                                                                If(strHCODE = 43, Val(buf08(52)),
                                                                                                   If(strHCODE = 44, Val(buf08(61)),
                                                                                                      If(strHCODE = 45, Val(buf09(7)),
                                                                                                         0)))))))))))))))
                            'J0019 　　　うち終了者の目標達成者数
                            strSQL = strSQL & ",J0019 = " & If(strHCODE = 31, Val(bufY07021(8)),
                                                               If(strHCODE = 32, Val(bufY07021(17)),
                                                                  If(strHCODE = 33, Val(bufY07021(26)),
                                                                     If(strHCODE = 34, Val(bufY07021(35)),
                                                                        If(strHCODE = 35, Val(bufY07021(44)),
                                                                           If(strHCODE = 36, Val(bufY07021(53)),
                                                                              If(strHCODE = 37, Val(bufY07021(62)),
                                                                                 If(strHCODE = 38, Val(buf08(8)),
                                                                                    If(strHCODE = 39, Val(buf08(17)),
                                                                                       If(strHCODE = 40, Val(buf08(26)),
                                                                                          If(strHCODE = 41, Val(buf08(35)),
                                                                                             If(strHCODE = 42, Val(buf08(44)),
                                                                                                If(strHCODE = 43, Val(buf08(53)),
                                                                                                   If(strHCODE = 44, Val(buf08(62)),
                                                                                                      If(strHCODE = 45, Val(buf09(8)),
                                                                                                         0)))))))))))))))
                            '-------------------------------------------------------------------------------------------------------------------------
                            strSQL = strSQL & ",SEL = 0"
                            ' CDATE is today's date in the default text form of Date, quoted. SEL
                            ' is reset to 0 on every write, matching the value the INSERT uses.
                            strSQL = strSQL & ",CDATE = '" & Date.Today & "'"
                            ' The row is matched only by CHKKEY. A later run for the same year,
                            ' prefecture, insurer and slot therefore overwrites the row instead of
                            ' adding another.
                            strSQL = strSQL & " WHERE "
                            strSQL = strSQL & "CHKKEY = '" & SqlQuoteText(strCHK) & "'"

                            ' The UPDATE result is converted with CInt. A value of zero or less is
                            ' taken to mean that no row has this key, and the INSERT below is
                            ' built instead. When the key exists, the slot is finished after the
                            ' UPDATE.
                            If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                                strSQL = ""
                                ' The INSERT repeats the UPDATE's values in the order of its
                                ' column list. Any change to one of the two statements has to be
                                ' made in the other as well, or the two paths write different data
                                ' for the same key.
                                strSQL = strSQL & "Insert Into " & "JISY08F221"
                                strSQL = strSQL & "  ("
                                ' The column order here must match the order of the values
                                ' appended after Values, one for one.
                                strSQL = strSQL & "NENDO"
                                strSQL = strSQL & ",TUKI"
                                strSQL = strSQL & ",TCD"
                                strSQL = strSQL & ",HCD"
                                strSQL = strSQL & ",DIV"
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

                                ' The values follow in the column order above: year text, null
                                ' month, prefecture, padded insurer, slot, key, the J columns,
                                ' then SEL and CDATE.
                                strSQL = strSQL & ") Values  ("
                                ' The year text is quoted, exactly as in the UPDATE.
                                strSQL = strSQL & " '" & strNENDO & "'"
                                ' TUKI is null, as in the UPDATE.
                                strSQL = strSQL & ", null"
                                ' The prefecture parameter is placed unquoted, as in the UPDATE.
                                strSQL = strSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                ' The insurer is padded to three digits, matching the HCD part of
                                ' CHKKEY.
                                strSQL = strSQL & "," & Val(JISYFDW2(2, intI1)).ToString("000")
                                ' The slot number is stored as DIV.
                                strSQL = strSQL & "," & intCNT
                                ' The key is quoted through SqlQuoteText, like the WHERE clause,
                                ' so the UPDATE on a later run finds this row.
                                strSQL = strSQL & ",'" & SqlQuoteText(strCHK) & "'"

                                'J0001 保健事業内容の対象年齢
                                strSQL = strSQL & ", '" & SqlQuoteText(bufJigyouName.Trim()) & "'"
                                'J0002 保健事業種類ｺｰﾄﾞ
                                strSQL = strSQL & ",'" & SqlQuoteText(If(bufJigyouName.Trim() <> "", bufJigyouName.Substring(0, 2).Trim(), "")) & "'"
                                'J0003 保健事業内容ｺｰﾄﾞ
                                strSQL = strSQL & ",'" & SqlQuoteText(If(bufJigyouName.Trim() <> "", bufJigyouName.Substring(2, 2).Trim(), "")) & "'"
                                'J0004 保健事業内容類型ｺｰﾄﾞ
                                strSQL = strSQL & ",'" & SqlQuoteText(If(bufJigyouName.Trim() <> "", bufJigyouName.Substring(4, 2).Trim(), "")) & "'"
                                'J0010 保健事業名
                                If wymd.Trim() <> "" And bufJigyouName.Trim() <> "" Then
                                    ' This is the same lookup as in the UPDATE, with the code
                                    ' trimmed before matching.
                                    strSQL = strSQL & ", '" & SqlQuoteText(CStr(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlQuoteText(bufJigyouName.Trim()) & "'"))) & "'"
                                Else
                                    ' A blank name code leaves J0010 empty, as in the UPDATE.
                                    strSQL = strSQL & ",''"
                                End If
                                'J0011 対象者数(40～64歳)
                                strSQL = strSQL & "," & If(strHCODE = 31, Val(bufY07021(1)),
                                                           If(strHCODE = 32, Val(bufY07021(10)),
                                                              If(strHCODE = 33, Val(bufY07021(19)),
                                                                 If(strHCODE = 34, Val(bufY07021(28)),
                                                                    If(strHCODE = 35, Val(bufY07021(37)),
                                                                       If(strHCODE = 36, Val(bufY07021(46)),
                                                                          If(strHCODE = 37, Val(bufY07021(55)),
                                                                             If(strHCODE = 38, Val(buf08(1)),
                                                                                If(strHCODE = 39, Val(buf08(10)),
                                                                                   If(strHCODE = 40, Val(buf08(19)),
                                                                                      If(strHCODE = 41, Val(buf08(28)),
                                                                                         If(strHCODE = 42, Val(buf08(37)),
                                                                                            If(strHCODE = 43, Val(buf08(46)),
                                                                                               If(strHCODE = 44, Val(buf08(55)),
                                                                                                  If(strHCODE = 45, Val(buf09(1)),
                                                                                                   0)))))))))))))))
                                'J0012 対象者数(65～74歳)
                                strSQL = strSQL & "," & If(strHCODE = 31, Val(bufY07021(2)),
                                                           If(strHCODE = 32, Val(bufY07021(11)),
                                                              If(strHCODE = 33, Val(bufY07021(20)),
                                                                 If(strHCODE = 34, Val(bufY07021(29)),
                                                                    If(strHCODE = 35, Val(bufY07021(38)),
                                                                       If(strHCODE = 36, Val(bufY07021(47)),
                                                                          If(strHCODE = 37, Val(bufY07021(56)),
                                                                             If(strHCODE = 38, Val(buf08(2)),
                                                                                If(strHCODE = 39, Val(buf08(11)),
                                                                                   If(strHCODE = 40, Val(buf08(20)),
                                                                                      If(strHCODE = 41, Val(buf08(29)),
                                                                                         If(strHCODE = 42, Val(buf08(38)),
                                                                                            If(strHCODE = 43, Val(buf08(47)),
                                                                                               If(strHCODE = 44, Val(buf08(56)),
                                                                                                  If(strHCODE = 45, Val(buf09(2)),
                                                                                                   0)))))))))))))))
                                'J0013 対象者数(2年間で受診すべき人数)
                                strSQL = strSQL & "," & If(strHCODE = 31, Val(bufY07021(3)),
                                                           If(strHCODE = 32, Val(bufY07021(12)),
                                                              If(strHCODE = 33, Val(bufY07021(21)),
                                                                 If(strHCODE = 34, Val(bufY07021(30)),
                                                                    If(strHCODE = 35, Val(bufY07021(39)),
                                                                       If(strHCODE = 36, Val(bufY07021(48)),
                                                                          If(strHCODE = 37, Val(bufY07021(57)),
                                                                             If(strHCODE = 38, Val(buf08(3)),
                                                                                If(strHCODE = 39, Val(buf08(12)),
                                                                                   If(strHCODE = 40, Val(buf08(21)),
                                                                                      If(strHCODE = 41, Val(buf08(30)),
                                                                                         If(strHCODE = 42, Val(buf08(39)),
                                                                                            If(strHCODE = 43, Val(buf08(48)),
                                                                                               If(strHCODE = 44, Val(buf08(57)),
                                                                                                  If(strHCODE = 45, Val(buf09(3)),
                                                                                                   0)))))))))))))))
                                'J0014 　　　五年間で受診すべき人数
                                strSQL = strSQL & "," & If(strHCODE = 31, Val(bufY07021(4)),
                                                           If(strHCODE = 32, Val(bufY07021(13)),
                                                              If(strHCODE = 33, Val(bufY07021(22)),
                                                                 If(strHCODE = 34, Val(bufY07021(31)),
                                                                    If(strHCODE = 35, Val(bufY07021(40)),
                                                                       If(strHCODE = 36, Val(bufY07021(49)),
                                                                          If(strHCODE = 37, Val(bufY07021(58)),
                                                                             If(strHCODE = 38, Val(buf08(4)),
                                                                                If(strHCODE = 39, Val(buf08(13)),
                                                                                   If(strHCODE = 40, Val(buf08(22)),
                                                                                      If(strHCODE = 41, Val(buf08(31)),
                                                                                         If(strHCODE = 42, Val(buf08(40)),
                                                                                            If(strHCODE = 43, Val(buf08(49)),
                                                                                               If(strHCODE = 44, Val(buf08(58)),
                                                                                                  If(strHCODE = 45, Val(buf09(4)),
                                                                                                   0)))))))))))))))
                                'J0015 該当者数
                                strSQL = strSQL & "," & If(strHCODE = 31, Val(bufY07021(5)),
                                                           If(strHCODE = 32, Val(bufY07021(14)),
                                                              If(strHCODE = 33, Val(bufY07021(23)),
                                                                 If(strHCODE = 34, Val(bufY07021(32)),
                                                                    If(strHCODE = 35, Val(bufY07021(41)),
                                                                       If(strHCODE = 36, Val(bufY07021(50)),
                                                                          If(strHCODE = 37, Val(bufY07021(59)),
                                                                             If(strHCODE = 38, Val(buf08(5)),
                                                                                If(strHCODE = 39, Val(buf08(14)),
                                                                                   If(strHCODE = 40, Val(buf08(23)),
                                                                                      If(strHCODE = 41, Val(buf08(32)),
                                                                                         If(strHCODE = 42, Val(buf08(41)),
                                                                                            If(strHCODE = 43, Val(buf08(50)),
                                                                                               If(strHCODE = 44, Val(buf08(59)),
                                                                                                  If(strHCODE = 45, Val(buf09(5)),
                                                                                                   0)))))))))))))))
                                'J0016 初回面接指導
                                strSQL = strSQL & "," & "0"
                                'J0017 有所見該当率(％)
                                strSQL = strSQL & "," & If(strHCODE = 31, Val(bufY07021(6)) / 100000,
                                                           If(strHCODE = 32, Val(bufY07021(15)) / 100000,
                                                              If(strHCODE = 33, Val(bufY07021(24)) / 100000,
                                                                 If(strHCODE = 34, Val(bufY07021(33)) / 100000,
                                                                    If(strHCODE = 35, Val(bufY07021(42)) / 100000,
                                                                       If(strHCODE = 36, Val(bufY07021(51)) / 100000,
                                                                          If(strHCODE = 37, Val(bufY07021(60)) / 100000,
                                                                             If(strHCODE = 38, Val(buf08(6)) / 100000,
                                                                                If(strHCODE = 39, Val(buf08(15)) / 100000,
                                                                                   If(strHCODE = 40, Val(buf08(24)) / 100000,
                                                                                      If(strHCODE = 41, Val(buf08(33)) / 100000,
                                                                                         If(strHCODE = 42, Val(buf08(42)) / 100000,
                                                                                            If(strHCODE = 43, Val(buf08(51)) / 100000,
                                                                                               If(strHCODE = 44, Val(buf08(60)) / 100000,
                                                                                                  If(strHCODE = 45, Val(buf09(6)) / 100000,
                                                                                                   0)))))))))))))))
                                'J0018 終了者数
                                strSQL = strSQL & "," & If(strHCODE = 31, Val(bufY07021(7)),
                                                           If(strHCODE = 32, Val(bufY07021(16)),
                                                              If(strHCODE = 33, Val(bufY07021(25)),
                                                                 If(strHCODE = 34, Val(bufY07021(34)),
                                                                    If(strHCODE = 35, Val(bufY07021(43)),
                                                                       If(strHCODE = 36, Val(bufY07021(52)),
                                                                          If(strHCODE = 37, Val(bufY07021(61)),
                                                                             If(strHCODE = 38, Val(buf08(7)),
                                                                                If(strHCODE = 39, Val(buf08(16)),
                                                                                   If(strHCODE = 40, Val(buf08(25)),
                                                                                      If(strHCODE = 41, Val(buf08(34)),
                                                                                         If(strHCODE = 42, Val(buf08(43)),
                                                                                            If(strHCODE = 43, Val(buf08(52)),
                                                                                               If(strHCODE = 44, Val(buf08(61)),
                                                                                                  If(strHCODE = 45, Val(buf09(7)),
                                                                                                   0)))))))))))))))
                                'J0019 　　　うち終了者の目標達成者数
                                strSQL = strSQL & "," & If(strHCODE = 31, Val(bufY07021(8)),
                                                           If(strHCODE = 32, Val(bufY07021(17)),
                                                              If(strHCODE = 33, Val(bufY07021(26)),
                                                                 If(strHCODE = 34, Val(bufY07021(35)),
                                                                    If(strHCODE = 35, Val(bufY07021(44)),
                                                                       If(strHCODE = 36, Val(bufY07021(53)),
                                                                          If(strHCODE = 37, Val(bufY07021(62)),
                                                                             If(strHCODE = 38, Val(buf08(8)),
                                                                                If(strHCODE = 39, Val(buf08(17)),
                                                                                   If(strHCODE = 40, Val(buf08(26)),
                                                                                      If(strHCODE = 41, Val(buf08(35)),
                                                                                         If(strHCODE = 42, Val(buf08(44)),
                                                                                            If(strHCODE = 43, Val(buf08(53)),
                                                                                               If(strHCODE = 44, Val(buf08(62)),
                                                                                                  If(strHCODE = 45, Val(buf09(8)),
                                                                                                   0)))))))))))))))

                                ' SEL is inserted as 0, the same value the UPDATE sets.
                                strSQL = strSQL & ",0"
                                ' CDATE is today's date in the default Date text form, quoted as
                                ' in the UPDATE.
                                strSQL = strSQL & ", '" & Date.Today & "'"
                                ' Closes the Values list. Its twenty-two items must line up with
                                ' the twenty-two columns named above.
                                strSQL = strSQL & ")"

                                ' The INSERT's result goes into intRet. If the call throws, the
                                ' Catch below wraps the exception.
                                intRet = dbj.ExecuteSql5(strSQL)

                            End If
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' The exception is rethrown with the method name in front of its message and the
            ' original kept as InnerException. A caller therefore sees an exception for any
            ' failure, never a False result.
            Throw New Exception("DJIY07021F13 " & ex.Message, ex)
        End Try

        ' Reached only when both loops finish without an exception, even if no column matched and
        ' nothing was written.
        DJIY07021F13 = True
    End Function

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal; the caller adds the surrounding quotes
    ''' itself.
    ''' </summary>
    Private Shared Function SqlQuoteText(ByVal value As String) As String
        ' Nothing is turned into an empty string, which the caller then writes as ''.
        If value Is Nothing Then
            Return ""
        End If
        ' Replace doubles every single quote, so "a'b" becomes "a''b" and the literal still ends
        ' at the caller's closing quote.
        Return value.Replace("'", "''")
    End Function

End Class
