' Copies the Y06021 entries of the shared two-dimensional work array JISYFDW2 into table
' JISY07022, limited to a range of years and tagged with one prefecture number. DJIY0602112 scans
' the array's entries, keeps those with form Y06021 and record 03, and checks each insurer code
' with ワーク有. It then pairs the entry with the matching record 04 from ワーク参照1 and with the DATA39
' values of records 01 and 02 from ワーク参照2. Each result is written by an UPDATE keyed on a composed
' CHKKEY, and by an INSERT with the same values when the UPDATE reports no row. Business codes are
' split into two-character parts and given names through Refer against 附表事業名. JISYFDW2 must be
' filled before the call; otherwise the method returns False and writes nothing.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. Otherwise it returns True once the scan
    ''' finishes, even when no entry matched, and any failure surfaces as an exception rather than
    ''' as False. g開始年度 and g終了年度 bound the year by plain string comparison with the converted year
    ''' text, so they must be written in that same text form. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is pasted unquoted into
    ''' the SQL text, into the ワーク有 filter and into CHKKEY, so it has to be a bare numeric string
    ''' for those statements to parse.
    ''' </summary>
    Public Function DJIY0602112(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starting at False is what the early return below hands back. The value becomes True only
        ' at the very end, after the loop has finished without an exception.
        DJIY0602112 = False

        Try

            ' With no work array there is nothing to copy. Returning False here lets a caller tell
            ' this case apart from a completed scan, which returns True even when no entry
            ' qualified.
            If JISYFDW2 Is Nothing Then

                DJIY0602112 = False
                Return DJIY0602112

            End If

            ' One buffer is reused for the UPDATE and then for the INSERT of each qualifying
            ' entry. It is cleared before each statement is built, so nothing carries over from
            ' the previous entry or from the UPDATE text.
            Dim strSQL2 As String = ""

            Dim i4 As Integer

            ' Fields run along the first dimension and entries along the second, so i4 picks an
            ' entry and JISYFDW2(n, i4) reads its field n. Fields up to index 42 are read, so the
            ' first dimension needs at least 43 elements or the indexing throws and the whole run
            ' aborts through the Catch.
            For i4 = 0 To JISYFDW2.GetLength(1) - 1

                ' The first entry whose field 0 is Nothing or empty ends the scan. Entries placed
                ' after such a gap are never looked at, even if they hold data, so filled entries
                ' have to sit together at the front of the array.
                If JISYFDW2(0, i4) Is Nothing OrElse JISYFDW2(0, i4) = "" Then Exit For

                ' Field 0 is read as a year counted from 2000, followed by January 1. For example
                ' "21" gives 2021 and w開始日 = "20210101". Val reads only leading digits, so a
                ' non-numeric field gives 0 and the year 2000. The result is always at least eight
                ' characters, so every later w開始日.Trim() <> "" test is true and only the code test
                ' in those conditions decides anything.
                Dim w開始日 As String = (Val(JISYFDW2(0, i4)) + 2000).ToString("0000") & "0101"
                ' The yyyyMMdd text is rebuilt with slashes, parsed to a Date, and implicitly
                ' converted back to a String. w年度 therefore holds the date text in the current
                ' culture's format, not a bare year. The same text is used for the range test, for
                ' the NENDO column and in every 附表事業名 lookup.
                Dim w年度 As String = DateTime.Parse(w開始日.Substring(0, 4) & "/" & w開始日.Substring(4, 2) & "/" & w開始日.Substring(6, 2))

                ' Only entries whose field 7 is Y06021 and whose field 3 is 03 are copied, and
                ' only when their year text lies within the bounds. The bounds are compared as
                ' strings, so the order is character by character. If the bounds are written
                ' differently from w年度, the test no longer follows the calendar.
                If JISYFDW2(7, i4) = "Y06021" And _
                    JISYFDW2(3, i4) = "03" And _
                    w年度 >= g開始年度 And _
                    w年度 <= g終了年度 Then

                    ' The key and the TCD column take the prefecture from the parameter. The
                    ' lookups of records 01, 02 and 04 further down filter TCD on the entry's own
                    ' field 1 instead.
                    Dim w都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Integer.Parse("00").ToString("00") is again "00", so the key always ends in
                    ' two zeros. DIV is likewise written as 00 in both statements.
                    Dim w保険者番号 As String = "00"
                    ' The key is the four-digit year, six zeros, the prefecture text unpadded, the
                    ' insurer code from field 2 padded to three digits, and "00". Example: year
                    ' 2021, prefecture "13" and field 2 "5" give "2021"&"000000"&"13"&"005"&"00" =
                    ' "20210000001300500". The prefecture part is not padded, so the key's length
                    ' follows the parameter's length.
                    Dim wCHKKEY As String = DateTime.Parse(w年度).ToString("yyyy") & "000000" & _
                                            w都道府県番号 & _
                                            Val(JISYFDW2(2, i4)).ToString("000") & _
                                            Integer.Parse(w保険者番号).ToString("00")

                    ' The entry carries seven business-code slots at fields 10, 14, 18, 22, 26, 30
                    ' and 34. Each code is followed by three numeric fields, so the slots span
                    ' fields 10 to 37.
                    Dim w事業番号109_01 As String
                    Dim w事業番号109_02 As String
                    Dim w事業番号109_03 As String
                    Dim w事業番号109_04 As String
                    Dim w事業番号109_05 As String
                    Dim w事業番号109_06 As String
                    Dim w事業番号109_07 As String

                    ' Slots 1 to 4 are read before the master check, and slots 5 to 7 only inside
                    ' it. A Nothing field stays Nothing here, and the later .Trim() call on it
                    ' raises an exception. That exception ends the whole run through the Catch.
                    w事業番号109_01 = JISYFDW2(10, i4)
                    w事業番号109_02 = JISYFDW2(14, i4)
                    w事業番号109_03 = JISYFDW2(18, i4)
                    w事業番号109_04 = JISYFDW2(22, i4)

                    ' f receives the fields of the matching record 04. They are read at indices 0
                    ' to 37, so the returned array must hold at least 38 elements. The _14 and _21
                    ' variables take its seven business codes at f(2), f(6), f(10), f(14), f(18),
                    ' f(22) and f(26).
                    Dim f() As String
                    Dim w事業番号109_14_01 As String
                    Dim w事業番号109_14_02 As String
                    Dim w事業番号109_14_03 As String
                    Dim w事業番号109_21_01 As String
                    Dim w事業番号109_21_02 As String
                    Dim w事業番号109_21_03 As String
                    Dim w事業番号109_21_04 As String

                    ' An entry is written only when ワーク有 returns True for its insurer code (field
                    ' 2) against 保険者マスタ, with the filter TCD equal to the prefecture parameter and
                    ' SEL=1. When it returns False, the entry produces no UPDATE, no INSERT and no
                    ' lookups.
                    If ワーク有(JISYFDW2(2, i4), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        ' Slots 5 to 7 are assigned only on this path, and every read of them is
                        ' inside this block.
                        w事業番号109_05 = JISYFDW2(26, i4)
                        w事業番号109_06 = JISYFDW2(30, i4)
                        w事業番号109_07 = JISYFDW2(34, i4)

                        ' The filter asks for form Y06021, REC=04, and the same NENDO, TCD and HCD
                        ' as the current entry. It uses the raw fields 0, 1 and 2 as they stand,
                        ' not the converted year text or the prefecture parameter. How the final
                        ' i4 + 1 argument narrows the search is decided inside ワーク参照1.
                        f = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06021 AND REC=04 AND NENDO=" &
                                                                JISYFDW2(0, i4) & " AND TCD=" &
                                                                JISYFDW2(1, i4) & " AND HCD=" &
                                                                JISYFDW2(2, i4), i4 + 1)

                        ' Record 04 uses the same layout as the current entry: two leading values
                        ' at f(0) and f(1), then seven groups of four from f(2), each made of a
                        ' code and three numbers. That is why the codes sit every fourth index.
                        w事業番号109_14_01 = f(2)
                        w事業番号109_14_02 = f(6)
                        w事業番号109_14_03 = f(10)
                        w事業番号109_21_01 = f(14)
                        w事業番号109_21_02 = f(18)
                        w事業番号109_21_03 = f(22)
                        w事業番号109_21_04 = f(26)

                        ' The UPDATE is tried first. The INSERT below rebuilds the same values
                        ' independently, so any change to a column's source field, split or
                        ' scaling has to be made in both statements or the two paths will store
                        ' different data.
                        strSQL2 = ""
                        strSQL2 = strSQL2 & "UPDATE JISY07022"
                        strSQL2 = strSQL2 & "   SET "
                        ' NENDO gets the culture-formatted date text in quotes, not a four-digit
                        ' year. The CHKKEY year is taken from the same text by parsing it again.
                        strSQL2 = strSQL2 & "NENDO = '" & w年度 & "'"
                        strSQL2 = strSQL2 & ",TUKI = null"
                        ' TCD and HCD are written without quotes. HCD is the insurer code padded
                        ' to three digits, matching the insurer part of CHKKEY.
                        strSQL2 = strSQL2 & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        strSQL2 = strSQL2 & ",HCD = " & Val(JISYFDW2(2, i4)).ToString("000")
                        strSQL2 = strSQL2 & ",DIV = 00"
                        ' CHKKEY is both set and used in the WHERE clause. The UPDATE therefore
                        ' only refreshes the row that already has this key and never moves a row
                        ' to another key.
                        strSQL2 = strSQL2 & ",CHKKEY = '" & SQL文字列値(wCHKKEY) & "'"
                        ' Val turns blank or non-numeric text into 0, so a missing numeric field
                        ' is written as 0 instead of breaking the statement. Fields 8 and 9 feed
                        ' J3021 and J3031.
                        strSQL2 = strSQL2 & ",J3021 = " & Val(JISYFDW2(8, i4))
                        strSQL2 = strSQL2 & ",J3031 = " & Val(JISYFDW2(9, i4))
                        ' J3001nn keeps the whole code as text. J3002nn, J3003nn and J3004nn take
                        ' characters 1–2, 3–4 and 5–6 through the 1-based Mid. For "123456" that
                        ' gives "12", "34" and "56". For "1234" it gives "12", "34" and an empty
                        ' third part, because Mid returns only what remains. A blank code leaves
                        ' all three parts empty.
                        strSQL2 = strSQL2 & ",J300101 = '" & SQL文字列値(JISYFDW2(10, i4)) & "'"
                        strSQL2 = strSQL2 & ",J300201 = '" & SQL文字列値(If(w事業番号109_01.Trim() <> "", Mid(w事業番号109_01, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300301 = '" & SQL文字列値(If(w事業番号109_01.Trim() <> "", Mid(w事業番号109_01, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300401 = '" & SQL文字列値(If(w事業番号109_01.Trim() <> "", Mid(w事業番号109_01, 5, 2), "")) & "'"
                        ' Because w開始日 is never blank, only the code decides whether the name
                        ' lookup runs. The lookup matches the trimmed code, while the parts above
                        ' are cut from the untrimmed value, so leading spaces shift the parts but
                        ' not the lookup.
                        If w開始日.Trim() <> "" And w事業番号109_01.Trim() <> "" Then
                            ' Refer returns 中名称 from 附表事業名 for this year text, 区分=2 and the code.
                            ' The code inside the filter and the returned name both pass through
                            ' SQL文字列値 before being quoted, as every text value in these statements
                            ' does.
                            strSQL2 = strSQL2 & ",J304001 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_01.Trim()) & "'")) & "'"
                        Else
                            ' A blank code stores an empty name without calling Refer, which keeps
                            ' the name column consistent with the empty split parts.
                            strSQL2 = strSQL2 & ",J304001 = ''"
                        End If
                        ' The three numbers after the code go to J3041nn unchanged, J3044nn
                        ' divided by 100000, and J3045nn unchanged. For slot 1 they are fields 11,
                        ' 12 and 13.
                        strSQL2 = strSQL2 & ",J304101 = " & Val(JISYFDW2(11, i4))
                        ' Example: field 12 = "250000" is written as 2.5 and "100000" as 1. The
                        ' quotient is a Double, and string concatenation turns it into text using
                        ' the current culture's number format.
                        strSQL2 = strSQL2 & ",J304401 = " & Val(JISYFDW2(12, i4)) / 100000
                        strSQL2 = strSQL2 & ",J304501 = " & Val(JISYFDW2(13, i4))
                        ' Slot 2 follows the same pattern from field 14: code in 14, then numbers
                        ' in 15, 16 (divided by 100000) and 17, written to the columns ending in
                        ' 02.
                        strSQL2 = strSQL2 & ",J300102 = '" & SQL文字列値(JISYFDW2(14, i4)) & "'"
                        strSQL2 = strSQL2 & ",J300202 = '" & SQL文字列値(If(w事業番号109_02.Trim() <> "", Mid(w事業番号109_02, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300302 = '" & SQL文字列値(If(w事業番号109_02.Trim() <> "", Mid(w事業番号109_02, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300402 = '" & SQL文字列値(If(w事業番号109_02.Trim() <> "", Mid(w事業番号109_02, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_02.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J304002 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_02.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J304002 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J304102 = " & Val(JISYFDW2(15, i4))
                        strSQL2 = strSQL2 & ",J304402 = " & Val(JISYFDW2(16, i4)) / 100000
                        strSQL2 = strSQL2 & ",J304502 = " & Val(JISYFDW2(17, i4))
                        ' Slot 3 uses field 18 for the code and fields 19, 20 and 21 for its
                        ' numbers, written to the columns ending in 03.
                        strSQL2 = strSQL2 & ",J300103 = '" & SQL文字列値(JISYFDW2(18, i4)) & "'"
                        strSQL2 = strSQL2 & ",J300203 = '" & SQL文字列値(If(w事業番号109_03.Trim() <> "", Mid(w事業番号109_03, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300303 = '" & SQL文字列値(If(w事業番号109_03.Trim() <> "", Mid(w事業番号109_03, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300403 = '" & SQL文字列値(If(w事業番号109_03.Trim() <> "", Mid(w事業番号109_03, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_03.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J304003 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_03.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J304003 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J304103 = " & Val(JISYFDW2(19, i4))
                        strSQL2 = strSQL2 & ",J304403 = " & Val(JISYFDW2(20, i4)) / 100000
                        strSQL2 = strSQL2 & ",J304503 = " & Val(JISYFDW2(21, i4))
                        ' Slot 4 uses field 22 for the code and fields 23, 24 and 25 for its
                        ' numbers, written to the columns ending in 04.
                        strSQL2 = strSQL2 & ",J300104 = '" & SQL文字列値(JISYFDW2(22, i4)) & "'"
                        strSQL2 = strSQL2 & ",J300204 = '" & SQL文字列値(If(w事業番号109_04.Trim() <> "", Mid(w事業番号109_04, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300304 = '" & SQL文字列値(If(w事業番号109_04.Trim() <> "", Mid(w事業番号109_04, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300404 = '" & SQL文字列値(If(w事業番号109_04.Trim() <> "", Mid(w事業番号109_04, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_04.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J304004 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_04.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J304004 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J304104 = " & Val(JISYFDW2(23, i4))
                        strSQL2 = strSQL2 & ",J304404 = " & Val(JISYFDW2(24, i4)) / 100000
                        strSQL2 = strSQL2 & ",J304504 = " & Val(JISYFDW2(25, i4))
                        ' Slot 5 uses field 26 for the code and fields 27 to 29 for its numbers.
                        ' Its code variable is assigned only after the master check passes.
                        strSQL2 = strSQL2 & ",J300105 = '" & SQL文字列値(JISYFDW2(26, i4)) & "'"
                        strSQL2 = strSQL2 & ",J300205 = '" & SQL文字列値(If(w事業番号109_05.Trim() <> "", Mid(w事業番号109_05, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300305 = '" & SQL文字列値(If(w事業番号109_05.Trim() <> "", Mid(w事業番号109_05, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300405 = '" & SQL文字列値(If(w事業番号109_05.Trim() <> "", Mid(w事業番号109_05, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_05.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J304005 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_05.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J304005 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J304105 = " & Val(JISYFDW2(27, i4))
                        strSQL2 = strSQL2 & ",J304405 = " & Val(JISYFDW2(28, i4)) / 100000
                        strSQL2 = strSQL2 & ",J304505 = " & Val(JISYFDW2(29, i4))
                        ' Slot 6 uses field 30 for the code and fields 31 to 33 for its numbers,
                        ' written to the columns ending in 06.
                        strSQL2 = strSQL2 & ",J300106 = '" & SQL文字列値(JISYFDW2(30, i4)) & "'"
                        strSQL2 = strSQL2 & ",J300206 = '" & SQL文字列値(If(w事業番号109_06.Trim() <> "", Mid(w事業番号109_06, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300306 = '" & SQL文字列値(If(w事業番号109_06.Trim() <> "", Mid(w事業番号109_06, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300406 = '" & SQL文字列値(If(w事業番号109_06.Trim() <> "", Mid(w事業番号109_06, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_06.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J304006 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_06.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J304006 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J304106 = " & Val(JISYFDW2(31, i4))
                        strSQL2 = strSQL2 & ",J304406 = " & Val(JISYFDW2(32, i4)) / 100000
                        strSQL2 = strSQL2 & ",J304506 = " & Val(JISYFDW2(33, i4))
                        ' Slot 7 uses field 34 for the code and fields 35 to 37 for its numbers.
                        ' It is the last group of four in the entry's layout.
                        strSQL2 = strSQL2 & ",J300107 = '" & SQL文字列値(JISYFDW2(34, i4)) & "'"
                        strSQL2 = strSQL2 & ",J300207 = '" & SQL文字列値(If(w事業番号109_07.Trim() <> "", Mid(w事業番号109_07, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300307 = '" & SQL文字列値(If(w事業番号109_07.Trim() <> "", Mid(w事業番号109_07, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J300407 = '" & SQL文字列値(If(w事業番号109_07.Trim() <> "", Mid(w事業番号109_07, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_07.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J304007 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_07.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J304007 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J304107 = " & Val(JISYFDW2(35, i4))
                        strSQL2 = strSQL2 & ",J304407 = " & Val(JISYFDW2(36, i4)) / 100000
                        strSQL2 = strSQL2 & ",J304507 = " & Val(JISYFDW2(37, i4))
                        ' Fields 39 to 42 go to J3201, J3205, J3211 and J3215. Field 38 is skipped
                        ' here and written later as J3191, so field order and column order do not
                        ' line up one to one.
                        strSQL2 = strSQL2 & ",J3201 = " & Val(JISYFDW2(39, i4))
                        strSQL2 = strSQL2 & ",J3205 = " & Val(JISYFDW2(40, i4))
                        strSQL2 = strSQL2 & ",J3211 = " & Val(JISYFDW2(41, i4))
                        strSQL2 = strSQL2 & ",J3215 = " & Val(JISYFDW2(42, i4))
                        ' From here the J40 columns come from record 04 in f, mirroring the J30
                        ' block. f(0) and f(1) fill J4021 and J4031, and seven groups of four
                        ' follow from f(2).
                        strSQL2 = strSQL2 & ",J4021 = " & Val(f(0))
                        strSQL2 = strSQL2 & ",J4031 = " & Val(f(1))
                        ' As with the entry's own slots, the whole code goes in as text, and the
                        ' _14_01 copy of the same f(2) value is split into three two-character
                        ' parts.
                        strSQL2 = strSQL2 & ",J400101 = '" & SQL文字列値(f(2)) & "'"
                        strSQL2 = strSQL2 & ",J400201 = '" & SQL文字列値(If(w事業番号109_14_01.Trim() <> "", Mid(w事業番号109_14_01, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400301 = '" & SQL文字列値(If(w事業番号109_14_01.Trim() <> "", Mid(w事業番号109_14_01, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400401 = '" & SQL文字列値(If(w事業番号109_14_01.Trim() <> "", Mid(w事業番号109_14_01, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_14_01.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J404001 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_14_01.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J404001 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J404101 = " & Val(f(3))
                        ' The second number of each record 04 group is divided by 100000, like the
                        ' entry's own amounts. So f(4) = "300000" is written as 3.
                        strSQL2 = strSQL2 & ",J404401 = " & Val(f(4)) / 100000
                        strSQL2 = strSQL2 & ",J404501 = " & Val(f(5))
                        strSQL2 = strSQL2 & ",J400102 = '" & SQL文字列値(f(6)) & "'"
                        strSQL2 = strSQL2 & ",J400202 = '" & SQL文字列値(If(w事業番号109_14_02.Trim() <> "", Mid(w事業番号109_14_02, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400302 = '" & SQL文字列値(If(w事業番号109_14_02.Trim() <> "", Mid(w事業番号109_14_02, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400402 = '" & SQL文字列値(If(w事業番号109_14_02.Trim() <> "", Mid(w事業番号109_14_02, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_14_02.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J404002 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_14_02.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J404002 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J404102 = " & Val(f(7))
                        strSQL2 = strSQL2 & ",J404402 = " & Val(f(8)) / 100000
                        strSQL2 = strSQL2 & ",J404502 = " & Val(f(9))
                        ' The third record 04 slot reads its code from f(10) and its numbers from
                        ' f(11), f(12) and f(13).
                        strSQL2 = strSQL2 & ",J400103 = '" & SQL文字列値(f(10)) & "'"
                        strSQL2 = strSQL2 & ",J400203 = '" & SQL文字列値(If(w事業番号109_14_03.Trim() <> "", Mid(w事業番号109_14_03, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400303 = '" & SQL文字列値(If(w事業番号109_14_03.Trim() <> "", Mid(w事業番号109_14_03, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400403 = '" & SQL文字列値(If(w事業番号109_14_03.Trim() <> "", Mid(w事業番号109_14_03, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_14_03.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J404003 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_14_03.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J404003 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J404103 = " & Val(f(11))
                        strSQL2 = strSQL2 & ",J404403 = " & Val(f(12)) / 100000
                        strSQL2 = strSQL2 & ",J404503 = " & Val(f(13))
                        ' Record 04 slots 4 to 7 take the _21 codes at f(14), f(18), f(22) and
                        ' f(26). The column suffixes continue from 04 to 07 whatever the variable
                        ' names say.
                        strSQL2 = strSQL2 & ",J400104 = '" & SQL文字列値(f(14)) & "'"
                        strSQL2 = strSQL2 & ",J400204 = '" & SQL文字列値(If(w事業番号109_21_01.Trim() <> "", Mid(w事業番号109_21_01, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400304 = '" & SQL文字列値(If(w事業番号109_21_01.Trim() <> "", Mid(w事業番号109_21_01, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400404 = '" & SQL文字列値(If(w事業番号109_21_01.Trim() <> "", Mid(w事業番号109_21_01, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_21_01.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J404004 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_21_01.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J404004 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J404104 = " & Val(f(15))
                        strSQL2 = strSQL2 & ",J404404 = " & Val(f(16)) / 100000
                        strSQL2 = strSQL2 & ",J404504 = " & Val(f(17))
                        strSQL2 = strSQL2 & ",J400105 = '" & SQL文字列値(f(18)) & "'"
                        strSQL2 = strSQL2 & ",J400205 = '" & SQL文字列値(If(w事業番号109_21_02.Trim() <> "", Mid(w事業番号109_21_02, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400305 = '" & SQL文字列値(If(w事業番号109_21_02.Trim() <> "", Mid(w事業番号109_21_02, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400405 = '" & SQL文字列値(If(w事業番号109_21_02.Trim() <> "", Mid(w事業番号109_21_02, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_21_02.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J404005 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_21_02.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J404005 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J404105 = " & Val(f(19))
                        strSQL2 = strSQL2 & ",J404405 = " & Val(f(20)) / 100000
                        strSQL2 = strSQL2 & ",J404505 = " & Val(f(21))
                        ' The sixth record 04 slot reads its code from f(22) and its numbers from
                        ' f(23), f(24) and f(25).
                        strSQL2 = strSQL2 & ",J400106 = '" & SQL文字列値(f(22)) & "'"
                        strSQL2 = strSQL2 & ",J400206 = '" & SQL文字列値(If(w事業番号109_21_03.Trim() <> "", Mid(w事業番号109_21_03, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400306 = '" & SQL文字列値(If(w事業番号109_21_03.Trim() <> "", Mid(w事業番号109_21_03, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400406 = '" & SQL文字列値(If(w事業番号109_21_03.Trim() <> "", Mid(w事業番号109_21_03, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_21_03.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J404006 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_21_03.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J404006 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J404106 = " & Val(f(23))
                        strSQL2 = strSQL2 & ",J404406 = " & Val(f(24)) / 100000
                        strSQL2 = strSQL2 & ",J404506 = " & Val(f(25))
                        ' The seventh record 04 slot ends the groups of four. Its code is f(26)
                        ' and its numbers are f(27), f(28) and f(29).
                        strSQL2 = strSQL2 & ",J400107 = '" & SQL文字列値(f(26)) & "'"
                        strSQL2 = strSQL2 & ",J400207 = '" & SQL文字列値(If(w事業番号109_21_04.Trim() <> "", Mid(w事業番号109_21_04, 1, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400307 = '" & SQL文字列値(If(w事業番号109_21_04.Trim() <> "", Mid(w事業番号109_21_04, 3, 2), "")) & "'"
                        strSQL2 = strSQL2 & ",J400407 = '" & SQL文字列値(If(w事業番号109_21_04.Trim() <> "", Mid(w事業番号109_21_04, 5, 2), "")) & "'"
                        If w開始日.Trim() <> "" And w事業番号109_21_04.Trim() <> "" Then
                            strSQL2 = strSQL2 & ",J404007 = '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_21_04.Trim()) & "'")) & "'"
                        Else
                            strSQL2 = strSQL2 & ",J404007 = ''"
                        End If
                        strSQL2 = strSQL2 & ",J404107 = " & Val(f(27))
                        strSQL2 = strSQL2 & ",J404407 = " & Val(f(28)) / 100000
                        strSQL2 = strSQL2 & ",J404507 = " & Val(f(29))
                        ' f(31) to f(34) fill J4201 to J4215, and f(36) and f(37) fill J5211 and
                        ' J5215. f(30) and f(35) are held back for J4191 and J5191 near the end,
                        ' mirroring how field 38 of the entry goes to J3191.
                        strSQL2 = strSQL2 & ",J4201 = " & Val(f(31))
                        strSQL2 = strSQL2 & ",J4205 = " & Val(f(32))
                        strSQL2 = strSQL2 & ",J4211 = " & Val(f(33))
                        strSQL2 = strSQL2 & ",J4215 = " & Val(f(34))
                        strSQL2 = strSQL2 & ",J5211 = " & Val(f(36))
                        strSQL2 = strSQL2 & ",J5215 = " & Val(f(37))
                        ' J1191 and J2191 take only the DATA39 value of records 01 and 02, found
                        ' with the same raw year, prefecture and insurer fields as the record 04
                        ' lookup. No other value of those records is written.
                        strSQL2 = strSQL2 & ",J1191 = " & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06021 AND REC=01 AND NENDO=" &
                                                                         JISYFDW2(0, i4) & " AND TCD=" &
                                                                         JISYFDW2(1, i4) & " AND HCD=" &
                                                                         JISYFDW2(2, i4), 1))
                        strSQL2 = strSQL2 & ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06021 AND REC=02 AND NENDO=" &
                                                                         JISYFDW2(0, i4) & " AND TCD=" &
                                                                         JISYFDW2(1, i4) & " AND HCD=" &
                                                                         JISYFDW2(2, i4), 1))
                        ' J3191, J4191 and J5191 come from the values held back earlier: field 38
                        ' of the entry, f(30) and f(35) of record 04.
                        strSQL2 = strSQL2 & ",J3191 = " & Val(JISYFDW2(38, i4))
                        strSQL2 = strSQL2 & ",J4191 = " & Val(f(30))
                        strSQL2 = strSQL2 & ",J5191 = " & Val(f(35))
                        ' Each written row gets SEL = 0 and today's date as CDATE. The date is
                        ' pasted in quotes as text in the current culture's format.
                        strSQL2 = strSQL2 & ",SEL = 0"
                        strSQL2 = strSQL2 & ",CDATE = '" & Date.Today & "'"
                        ' Only CHKKEY picks the row, so two qualifying entries that produce the
                        ' same key write to the same row, and the later one's values remain.
                        strSQL2 = strSQL2 & " WHERE "
                        strSQL2 = strSQL2 & "CHKKEY = '" & SQL文字列値(wCHKKEY) & "'"

                        ' The INSERT runs only when the UPDATE's result, converted with CInt, is
                        ' zero or less. A result that CInt cannot convert raises an exception,
                        ' which ends the run through the Catch.
                        If CInt(dbj.ExecuteSql5(strSQL2)) <= 0 Then

                            '更新できなかった場合、追加
                            strSQL2 = ""
                            ' Columns and values in this INSERT are matched by position. Adding,
                            ' removing or reordering a column means editing this list, the VALUES
                            ' list below and the UPDATE's SET list together.
                            strSQL2 = strSQL2 & "Insert Into JISY07022"
                            strSQL2 = strSQL2 & "  ("
                            strSQL2 = strSQL2 & "NENDO"
                            strSQL2 = strSQL2 & ",TUKI"
                            strSQL2 = strSQL2 & ",TCD"
                            strSQL2 = strSQL2 & ",HCD"
                            strSQL2 = strSQL2 & ",DIV"
                            strSQL2 = strSQL2 & ",CHKKEY"
                            strSQL2 = strSQL2 & ",J3021"
                            strSQL2 = strSQL2 & ",J3031"
                            strSQL2 = strSQL2 & ",J300101"
                            strSQL2 = strSQL2 & ",J300201"
                            strSQL2 = strSQL2 & ",J300301"
                            strSQL2 = strSQL2 & ",J300401"
                            strSQL2 = strSQL2 & ",J304001"
                            strSQL2 = strSQL2 & ",J304101"
                            strSQL2 = strSQL2 & ",J304401"
                            strSQL2 = strSQL2 & ",J304501"
                            strSQL2 = strSQL2 & ",J300102"
                            strSQL2 = strSQL2 & ",J300202"
                            strSQL2 = strSQL2 & ",J300302"
                            strSQL2 = strSQL2 & ",J300402"
                            strSQL2 = strSQL2 & ",J304002"
                            strSQL2 = strSQL2 & ",J304102"
                            strSQL2 = strSQL2 & ",J304402"
                            strSQL2 = strSQL2 & ",J304502"
                            strSQL2 = strSQL2 & ",J300103"
                            strSQL2 = strSQL2 & ",J300203"
                            strSQL2 = strSQL2 & ",J300303"
                            strSQL2 = strSQL2 & ",J300403"
                            strSQL2 = strSQL2 & ",J304003"
                            strSQL2 = strSQL2 & ",J304103"
                            strSQL2 = strSQL2 & ",J304403"
                            strSQL2 = strSQL2 & ",J304503"
                            strSQL2 = strSQL2 & ",J300104"
                            strSQL2 = strSQL2 & ",J300204"
                            strSQL2 = strSQL2 & ",J300304"
                            strSQL2 = strSQL2 & ",J300404"
                            strSQL2 = strSQL2 & ",J304004"
                            strSQL2 = strSQL2 & ",J304104"
                            strSQL2 = strSQL2 & ",J304404"
                            strSQL2 = strSQL2 & ",J304504"
                            strSQL2 = strSQL2 & ",J300105"
                            strSQL2 = strSQL2 & ",J300205"
                            strSQL2 = strSQL2 & ",J300305"
                            strSQL2 = strSQL2 & ",J300405"
                            strSQL2 = strSQL2 & ",J304005"
                            strSQL2 = strSQL2 & ",J304105"
                            strSQL2 = strSQL2 & ",J304405"
                            strSQL2 = strSQL2 & ",J304505"
                            strSQL2 = strSQL2 & ",J300106"
                            strSQL2 = strSQL2 & ",J300206"
                            strSQL2 = strSQL2 & ",J300306"
                            strSQL2 = strSQL2 & ",J300406"
                            strSQL2 = strSQL2 & ",J304006"
                            strSQL2 = strSQL2 & ",J304106"
                            strSQL2 = strSQL2 & ",J304406"
                            strSQL2 = strSQL2 & ",J304506"
                            strSQL2 = strSQL2 & ",J300107"
                            strSQL2 = strSQL2 & ",J300207"
                            strSQL2 = strSQL2 & ",J300307"
                            strSQL2 = strSQL2 & ",J300407"
                            strSQL2 = strSQL2 & ",J304007"
                            strSQL2 = strSQL2 & ",J304107"
                            strSQL2 = strSQL2 & ",J304407"
                            strSQL2 = strSQL2 & ",J304507"
                            strSQL2 = strSQL2 & ",J3201"
                            strSQL2 = strSQL2 & ",J3205"
                            strSQL2 = strSQL2 & ",J3211"
                            strSQL2 = strSQL2 & ",J3215"
                            strSQL2 = strSQL2 & ",J4021"
                            strSQL2 = strSQL2 & ",J4031"
                            strSQL2 = strSQL2 & ",J400101"
                            strSQL2 = strSQL2 & ",J400201"
                            strSQL2 = strSQL2 & ",J400301"
                            strSQL2 = strSQL2 & ",J400401"
                            strSQL2 = strSQL2 & ",J404001"
                            strSQL2 = strSQL2 & ",J404101"
                            strSQL2 = strSQL2 & ",J404401"
                            strSQL2 = strSQL2 & ",J404501"
                            strSQL2 = strSQL2 & ",J400102"
                            strSQL2 = strSQL2 & ",J400202"
                            strSQL2 = strSQL2 & ",J400302"
                            strSQL2 = strSQL2 & ",J400402"
                            strSQL2 = strSQL2 & ",J404002"
                            strSQL2 = strSQL2 & ",J404102"
                            strSQL2 = strSQL2 & ",J404402"
                            strSQL2 = strSQL2 & ",J404502"
                            strSQL2 = strSQL2 & ",J400103"
                            strSQL2 = strSQL2 & ",J400203"
                            strSQL2 = strSQL2 & ",J400303"
                            strSQL2 = strSQL2 & ",J400403"
                            strSQL2 = strSQL2 & ",J404003"
                            strSQL2 = strSQL2 & ",J404103"
                            strSQL2 = strSQL2 & ",J404403"
                            strSQL2 = strSQL2 & ",J404503"
                            strSQL2 = strSQL2 & ",J400104"
                            strSQL2 = strSQL2 & ",J400204"
                            strSQL2 = strSQL2 & ",J400304"
                            strSQL2 = strSQL2 & ",J400404"
                            strSQL2 = strSQL2 & ",J404004"
                            strSQL2 = strSQL2 & ",J404104"
                            strSQL2 = strSQL2 & ",J404404"
                            strSQL2 = strSQL2 & ",J404504"
                            strSQL2 = strSQL2 & ",J400105"
                            strSQL2 = strSQL2 & ",J400205"
                            strSQL2 = strSQL2 & ",J400305"
                            strSQL2 = strSQL2 & ",J400405"
                            strSQL2 = strSQL2 & ",J404005"
                            strSQL2 = strSQL2 & ",J404105"
                            strSQL2 = strSQL2 & ",J404405"
                            strSQL2 = strSQL2 & ",J404505"
                            strSQL2 = strSQL2 & ",J400106"
                            strSQL2 = strSQL2 & ",J400206"
                            strSQL2 = strSQL2 & ",J400306"
                            strSQL2 = strSQL2 & ",J400406"
                            strSQL2 = strSQL2 & ",J404006"
                            strSQL2 = strSQL2 & ",J404106"
                            strSQL2 = strSQL2 & ",J404406"
                            strSQL2 = strSQL2 & ",J404506"
                            strSQL2 = strSQL2 & ",J400107"
                            strSQL2 = strSQL2 & ",J400207"
                            strSQL2 = strSQL2 & ",J400307"
                            strSQL2 = strSQL2 & ",J400407"
                            strSQL2 = strSQL2 & ",J404007"
                            strSQL2 = strSQL2 & ",J404107"
                            strSQL2 = strSQL2 & ",J404407"
                            strSQL2 = strSQL2 & ",J404507"
                            strSQL2 = strSQL2 & ",J4201"
                            strSQL2 = strSQL2 & ",J4205"
                            strSQL2 = strSQL2 & ",J4211"
                            strSQL2 = strSQL2 & ",J4215"
                            strSQL2 = strSQL2 & ",J5211"
                            strSQL2 = strSQL2 & ",J5215"
                            strSQL2 = strSQL2 & ",J1191"
                            strSQL2 = strSQL2 & ",J2191"
                            strSQL2 = strSQL2 & ",J3191"
                            strSQL2 = strSQL2 & ",J4191"
                            strSQL2 = strSQL2 & ",J5191"
                            strSQL2 = strSQL2 & ",SEL"
                            strSQL2 = strSQL2 & ",CDATE"
                            strSQL2 = strSQL2 & ") Values  ("
                            ' NENDO, TUKI as null, TCD and HCD are written in the same forms the
                            ' UPDATE uses. A later run that builds the same key then matches this
                            ' row.
                            strSQL2 = strSQL2 & " '" & w年度 & "'"
                            strSQL2 = strSQL2 & ", null"
                            strSQL2 = strSQL2 & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(2, i4)).ToString("000")
                            strSQL2 = strSQL2 & "," & "00"
                            ' The inserted CHKKEY is the exact key the UPDATE searched for. A
                            ' repeat run over the same entry updates this row instead of inserting
                            ' a second one.
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(wCHKKEY) & "'"
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(8, i4))
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(9, i4))
                            ' Slot 1 values follow the column order: whole code, three
                            ' two-character parts, looked-up name, then fields 11, 12 divided by
                            ' 100000, and 13.
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(JISYFDW2(10, i4)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_01.Trim() <> "", Mid(w事業番号109_01, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_01.Trim() <> "", Mid(w事業番号109_01, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_01.Trim() <> "", Mid(w事業番号109_01, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_01.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_01.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(11, i4))
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(12, i4)) / 100000
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(13, i4))
                            ' Slot 2 values repeat the slot 1 pattern from field 14, in the same
                            ' order as the J3xxx02 columns listed above.
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(JISYFDW2(14, i4)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_02.Trim() <> "", Mid(w事業番号109_02, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_02.Trim() <> "", Mid(w事業番号109_02, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_02.Trim() <> "", Mid(w事業番号109_02, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_02.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_02.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(15, i4))
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(16, i4)) / 100000
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(17, i4))
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(JISYFDW2(18, i4)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_03.Trim() <> "", Mid(w事業番号109_03, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_03.Trim() <> "", Mid(w事業番号109_03, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_03.Trim() <> "", Mid(w事業番号109_03, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_03.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_03.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(19, i4))
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(20, i4)) / 100000
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(21, i4))
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(JISYFDW2(22, i4)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_04.Trim() <> "", Mid(w事業番号109_04, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_04.Trim() <> "", Mid(w事業番号109_04, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_04.Trim() <> "", Mid(w事業番号109_04, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_04.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_04.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(23, i4))
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(24, i4)) / 100000
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(25, i4))
                            ' Slot 5 values come from field 26 onward. This is the first slot
                            ' whose code was assigned only after the master check.
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(JISYFDW2(26, i4)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_05.Trim() <> "", Mid(w事業番号109_05, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_05.Trim() <> "", Mid(w事業番号109_05, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_05.Trim() <> "", Mid(w事業番号109_05, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_05.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_05.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(27, i4))
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(28, i4)) / 100000
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(29, i4))
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(JISYFDW2(30, i4)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_06.Trim() <> "", Mid(w事業番号109_06, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_06.Trim() <> "", Mid(w事業番号109_06, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_06.Trim() <> "", Mid(w事業番号109_06, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_06.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_06.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(31, i4))
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(32, i4)) / 100000
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(33, i4))
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(JISYFDW2(34, i4)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_07.Trim() <> "", Mid(w事業番号109_07, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_07.Trim() <> "", Mid(w事業番号109_07, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_07.Trim() <> "", Mid(w事業番号109_07, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_07.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_07.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(35, i4))
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(36, i4)) / 100000
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(37, i4))
                            ' Fields 39 to 42, then f(0) and f(1), follow the seventh slot,
                            ' matching J3201 to J3215 and J4021 and J4031 in the column list.
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(39, i4))
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(40, i4))
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(41, i4))
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(42, i4))
                            strSQL2 = strSQL2 & "," & Val(f(0))
                            strSQL2 = strSQL2 & "," & Val(f(1))
                            ' The record 04 slots start here with f(2), each again made of the
                            ' code, three parts, name and three numbers, in the order of the
                            ' J4xxx01 to J4xxx07 columns.
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(f(2)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_14_01.Trim() <> "", Mid(w事業番号109_14_01, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_14_01.Trim() <> "", Mid(w事業番号109_14_01, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_14_01.Trim() <> "", Mid(w事業番号109_14_01, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_14_01.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_14_01.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(f(3))
                            strSQL2 = strSQL2 & "," & Val(f(4)) / 100000
                            strSQL2 = strSQL2 & "," & Val(f(5))
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(f(6)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_14_02.Trim() <> "", Mid(w事業番号109_14_02, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_14_02.Trim() <> "", Mid(w事業番号109_14_02, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_14_02.Trim() <> "", Mid(w事業番号109_14_02, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_14_02.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_14_02.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(f(7))
                            strSQL2 = strSQL2 & "," & Val(f(8)) / 100000
                            strSQL2 = strSQL2 & "," & Val(f(9))
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(f(10)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_14_03.Trim() <> "", Mid(w事業番号109_14_03, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_14_03.Trim() <> "", Mid(w事業番号109_14_03, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_14_03.Trim() <> "", Mid(w事業番号109_14_03, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_14_03.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_14_03.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(f(11))
                            strSQL2 = strSQL2 & "," & Val(f(12)) / 100000
                            strSQL2 = strSQL2 & "," & Val(f(13))
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(f(14)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_01.Trim() <> "", Mid(w事業番号109_21_01, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_01.Trim() <> "", Mid(w事業番号109_21_01, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_01.Trim() <> "", Mid(w事業番号109_21_01, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_21_01.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_21_01.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(f(15))
                            strSQL2 = strSQL2 & "," & Val(f(16)) / 100000
                            strSQL2 = strSQL2 & "," & Val(f(17))
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(f(18)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_02.Trim() <> "", Mid(w事業番号109_21_02, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_02.Trim() <> "", Mid(w事業番号109_21_02, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_02.Trim() <> "", Mid(w事業番号109_21_02, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_21_02.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_21_02.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(f(19))
                            strSQL2 = strSQL2 & "," & Val(f(20)) / 100000
                            strSQL2 = strSQL2 & "," & Val(f(21))
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(f(22)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_03.Trim() <> "", Mid(w事業番号109_21_03, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_03.Trim() <> "", Mid(w事業番号109_21_03, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_03.Trim() <> "", Mid(w事業番号109_21_03, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_21_03.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_21_03.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(f(23))
                            strSQL2 = strSQL2 & "," & Val(f(24)) / 100000
                            strSQL2 = strSQL2 & "," & Val(f(25))
                            strSQL2 = strSQL2 & ", " & "'" & SQL文字列値(f(26)) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_04.Trim() <> "", Mid(w事業番号109_21_04, 1, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_04.Trim() <> "", Mid(w事業番号109_21_04, 3, 2), "")) & "'"
                            strSQL2 = strSQL2 & ",'" & SQL文字列値(If(w事業番号109_21_04.Trim() <> "", Mid(w事業番号109_21_04, 5, 2), "")) & "'"
                            If w開始日.Trim() <> "" And w事業番号109_21_04.Trim() <> "" Then
                                strSQL2 = strSQL2 & ", '" & SQL文字列値(Refer("附表事業名", "中名称",
                                                                       "NENDO='" & w年度 & "' AND " &
                                                                       "区分=2 AND " &
                                                                       "CD='" & SQL文字列値(w事業番号109_21_04.Trim()) & "'")) & "'"
                            Else
                                strSQL2 = strSQL2 & ",''"
                            End If
                            strSQL2 = strSQL2 & "," & Val(f(27))
                            strSQL2 = strSQL2 & "," & Val(f(28)) / 100000
                            strSQL2 = strSQL2 & "," & Val(f(29))
                            ' f(31) to f(34), f(36) and f(37) follow, in the order J4201, J4205,
                            ' J4211, J4215, J5211, J5215 of the column list.
                            strSQL2 = strSQL2 & "," & Val(f(31))
                            strSQL2 = strSQL2 & "," & Val(f(32))
                            strSQL2 = strSQL2 & "," & Val(f(33))
                            strSQL2 = strSQL2 & "," & Val(f(34))
                            strSQL2 = strSQL2 & "," & Val(f(36))
                            strSQL2 = strSQL2 & "," & Val(f(37))
                            ' The DATA39 lookups of records 01 and 02 run again for the INSERT
                            ' instead of reusing the UPDATE's values. If those records can change
                            ' between the two calls, the stored values follow the second reading.
                            strSQL2 = strSQL2 & "," & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06021 AND REC=01 AND NENDO=" &
                                                                      JISYFDW2(0, i4) & " AND TCD=" &
                                                                      JISYFDW2(1, i4) & " AND HCD=" &
                                                                      JISYFDW2(2, i4), 1))
                            strSQL2 = strSQL2 & "," & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06021 AND REC=02 AND NENDO=" &
                                                                      JISYFDW2(0, i4) & " AND TCD=" &
                                                                      JISYFDW2(1, i4) & " AND HCD=" &
                                                                      JISYFDW2(2, i4), 1))
                            ' Field 38, f(30) and f(35) fill J3191, J4191 and J5191, matching the
                            ' order of the column list.
                            strSQL2 = strSQL2 & "," & Val(JISYFDW2(38, i4))
                            strSQL2 = strSQL2 & "," & Val(f(30))
                            strSQL2 = strSQL2 & "," & Val(f(35))
                            ' SEL is 0 and CDATE is today's date text, as in the UPDATE.
                            strSQL2 = strSQL2 & "," & "0"
                            strSQL2 = strSQL2 & ", " & "'" & Date.Today & "'"
                            strSQL2 = strSQL2 & ")"
                            ' The INSERT's result is not checked. The scan moves on to the next
                            ' entry whether or not a row was added.
                            dbj.ExecuteSql5(strSQL2)

                        End If

                    End If

                End If

            Next

        Catch ex As Exception

            ' Any exception, including those from the helpers, the database calls, CInt or a
            ' Nothing code, is rethrown with the method name in front of its message and the
            ' original kept as InnerException. Statements already run for earlier entries are not
            ' undone here.
            Throw New Exception("DJIY0602112 " & ex.Message, ex)

        End Try

        ' This point is reached only when the loop finished without an exception, whether or not
        ' any entry was written.
        DJIY0602112 = True

        Return DJIY0602112

    End Function

End Class
