' Copies yearly cost figures from the in-memory table JISYFDW2 into the database table JISY07012,
' writing one database row per selected source row. The driving rows have record kind 03, match
' the requested style, fall inside the year range and pass the ワーク有 check against 保険者マスタ. For each
' driving row, companion records of kinds 04, 07, 08, 11 and 12 are fetched as whole arrays with
' ワーク参照1, and single fields of kinds 01, 02, 05, 06, 09 and 10 with ワーク参照2, all matched on the
' same style, year, TCD and HCD. Business codes are split into two-character parts, and their
' names are resolved through Refer. Each row is written by an UPDATE keyed on a composite CHKKEY,
' followed by an INSERT of the same values when the update reports no affected rows.
Option Explicit On

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Scans JISYFDW2 row by row and upserts a JISY07012 record for each qualifying row. Returns
    ''' False when JISYFDW2 is Nothing and True when the scan ends normally. Any exception,
    ''' including an index past the end of a lookup array, is rethrown wrapped with the method name.
    ''' g開始年度 and g終了年度 are compared as text against the rebuilt year date. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes into
    ''' the key, the TCD column and the master filter. gDIV goes into the key and the DIV column.
    ''' </summary>
    Public Function DJIY06011112(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, g様式 As String, gDIV As Integer) As Boolean
        ' Only assigned True after the loop finishes without an exception, so it is True for an
        ' empty scan as well as a full one.
        Dim rtn As Boolean = False
        ' One buffer is reused per row, first for the UPDATE and then, if needed, reset and reused
        ' for the INSERT; each use starts from an empty string so no text carries over between
        ' rows.
        Dim sql As String = ""

        Try
            ' Leaving here before rtn is touched returns the Boolean default, False, and no
            ' database work is done; callers can tell "no table loaded" apart from "table
            ' scanned".
            If JISYFDW2 Is Nothing Then Exit Function
            ' Holds the eight-character yyyyMMdd form of the current row's year; declared outside
            ' the loop and overwritten at the start of every row.
            Dim W年度 As String = ""
            '個表データ
            For I = 0 To JISYFDW2.GetLength(1) - 1
                ' The first row whose year cell is Nothing or empty ends the whole scan, not just
                ' that row, so any filled rows stored after a gap are never processed.
                If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then
                    Exit For
                End If
                ' The year cell holds a two-digit offset from 2000 that Val turns into a number.
                ' For example, "3" or "03" gives 2003, formatted "2003", and then "0101" is
                ' appended to make "20030101". Text that Val cannot read as a number becomes 0,
                ' giving "20000101".
                W年度 = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                ' Rebuilds the yyyyMMdd text as "2003/01/01" for Date.Parse. Assigning the
                ' resulting Date to a String uses VB's Date-to-String conversion. For a midnight
                ' value, that conversion keeps only the date in the current culture's short date
                ' format. That text is what goes into NENDO, CHKKEY and every Refer filter.
                Dim nendo As String = Date.Parse(W年度.Substring(0, 4) & "/" & W年度.Substring(4, 2) & "/" & W年度.Substring(6, 2))
                ' Only rows of record kind "03" in field 3 whose style in field 7 equals g様式 drive
                ' a write; other record kinds are read later only as companions of a kind-03 row.
                If JISYFDW2(7, I) = g様式 And JISYFDW2(3, I) = "03" Then
                    ' Both sides are strings, so this is a text comparison. The bounds passed in
                    ' must be written in the same date format that nendo takes for the range test
                    ' to order years correctly.
                    If nendo >= g開始年度 And nendo <= g終了年度 Then
                        ' The prefecture number from the caller is copied unchanged into the key.
                        ' Field 1 of the row is not used here, so the key always carries the
                        ' caller's value even if the row's own TCD differs.
                        Dim gﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = ""
                        gﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The key is the four-digit year, six zeros, the prefecture number, a
                        ' three-digit HCD and a two-digit DIV. For example, 2003 with prefecture
                        ' "13", HCD "5" and DIV 1 gives "2003"+"000000"+"13"+"005"+"01" =
                        ' "20030000001300501". A DIV of 100 or more widens the key.
                        Dim chkkey As String = Date.Parse(nendo).ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ & Val(JISYFDW2(2, I)).ToString("000") & gDIV.ToString("00")

                        ' In fields 10 to 37 the kind-03 row repeats a four-field group seven
                        ' times: a business code followed by three amounts. The codes sit at 10,
                        ' 14, 18, 22, 26, 30 and 34; these four are read before the master check
                        ' and the other three after it.
                        Dim w地域特定政策事業コード_２２ As String = JISYFDW2(10, I)
                        Dim w地域特定政策事業コード_２３ As String = JISYFDW2(14, I)
                        Dim w地域特定政策事業コード_２４ As String = JISYFDW2(18, I)
                        Dim w地域特定政策事業コード_２５ As String = JISYFDW2(22, I)


                        ' The rest of the work happens only when ワーク有 returns True for this row's
                        ' raw HCD against 保険者マスタ, filtered by the caller's prefecture number and
                        ' SEL=1. A row that fails the check is skipped without any write.
                        If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then

                            ' The last three codes of the kind-03 group, at fields 26, 30 and 34,
                            ' complete the seven slots whose parts and names are written below.
                            Dim w地域特定政策事業コード_２６ As String = JISYFDW2(26, I)
                            Dim w地域特定政策事業コード_２７ As String = JISYFDW2(30, I)
                            Dim w地域特定政策事業コード_２８ As String = JISYFDW2(34, I)

                            ' Fetches the kind-04 companion row as a string array. The filter
                            ' matches the same style and the row's own year, TCD and HCD fields,
                            ' and I + 1 is the current row's position counted from 1. All indexes
                            ' from 0 to 37 are read below, so the array must hold at least 38
                            ' entries.
                            Dim 予防 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=04 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            ' The kind-04 array repeats the same four-field group from index 2:
                            ' codes at 2, 6, 10, 14, 18, 22 and 26, each followed by three
                            ' amounts. This mirrors the layout of the kind-03 row shifted down to
                            ' start at 2.
                            Dim w地域特定政策事業コード_２９ As String = 予防(2)
                            Dim w地域特定政策事業コード_３０ As String = 予防(6)
                            Dim w地域特定政策事業コード_３１ As String = 予防(10)
                            Dim w地域特定政策事業コード_３２ As String = 予防(14)
                            Dim w地域特定政策事業コード_３３ As String = 予防(18)
                            Dim w地域特定政策事業コード_３４ As String = 予防(22)
                            Dim w地域特定政策事業コード_３５ As String = 予防(26)

                            ' Kind-07 companion row. Indexes 0 to 15 feed paired columns, 16 feeds
                            ' a total further down and 17 to 20 feed four more columns, so at
                            ' least 21 entries are needed.
                            Dim 介護予防 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=07 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            ' Kind-08 companion row. It uses indexes 0 to 23: pairs at 0 to 15, 16
                            ' and 21 as totals, and 17 to 20 and 22 to 23 as separate columns, so
                            ' at least 24 entries are needed.
                            Dim 要支援者向け予防 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=08 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            ' Kind-11 companion row, laid out like the kind-07 row with indexes 0
                            ' to 20. Index 16 is kept for a total near the end of the statement.
                            Dim 再掲新予防 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=11 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            ' Kind-12 companion row, laid out like the kind-08 row with indexes 0
                            ' to 23. Indexes 16 and 21 are kept for totals near the end of the
                            ' statement.
                            Dim 再掲介護予防 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=12 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)

                            ' The UPDATE sets every column, including the key columns NENDO, TCD,
                            ' HCD and DIV. A rerun over the same year therefore overwrites the
                            ' whole stored row rather than merging with old values.
                            sql = ""
                            sql += "UPDATE JISY07012"
                            sql += "   SET "
                            ' NENDO receives the culture-formatted date text built above, quoted,
                            ' not the raw yyyyMMdd form.
                            sql += "NENDO" & " = '" & nendo & "'"
                            ' TUKI is always written as SQL null, because these figures are stored
                            ' per year and not per month.
                            sql += "," & "TUKI" & " = " & "null"
                            ' The caller's prefecture number is placed unquoted, so it must be
                            ' numeric text for the statement to parse.
                            sql += "," & "TCD" & " = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is the row's field 2 read by Val and formatted to three digits.
                            ' For example, "5" becomes "005" and "12.7" rounds to "013". The text
                            ' is placed without quotes.
                            sql += "," & "HCD" & " = " & Val(JISYFDW2(2, I)).ToString("000")
                            sql += "," & "DIV" & " = " & gDIV
                            ' CHKKEY is set to the same value the WHERE clause matches, so the key
                            ' of an updated row never changes.
                            sql += "," & "CHKKEY" & " = '" & EscapeSqlLiteral(chkkey) & "'"
                            ' Val returns 0 for blank or non-numeric text and stops at the first
                            ' character it cannot read. For example, "1,200" yields 1, so amounts
                            ' must be stored without separators.
                            sql += "," & "J3021" & " = " & Val(JISYFDW2(8, I))       '　③-２認知症施策推進事業費（２１）
                            sql += "," & "J3031" & " = " & Val(JISYFDW2(9, I))       '　③-２再掲認知症施策推進事業費（２２）
                            '　③-３認知症施策推進総合事業費
                            sql += "," & "J300101" & " = '" & EscapeSqlLiteral(JISYFDW2(10, I)) & "'"
                            ' The code is split by position with Mid. For example, "123456" gives
                            ' "12", "34" and "56", while "1234" gives "12", "34" and "" because
                            ' Mid returns an empty string past the end. A blank or all-space code
                            ' writes three empty strings.
                            sql += "," & "J300201" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２２.Trim <> "", Mid(w地域特定政策事業コード_２２, 1, 2), "")) & "'"
                            sql += "," & "J300301" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２２.Trim <> "", Mid(w地域特定政策事業コード_２２, 3, 2), "")) & "'"
                            sql += "," & "J300401" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２２.Trim <> "", Mid(w地域特定政策事業コード_２２, 5, 2), "")) & "'"
                            ' When the code is not blank, its name is fetched by Refer from the
                            ' 中名称 field of 附表事業名. The lookup is restricted to the same NENDO text,
                            ' category 区分=2 and the trimmed code. A blank code stores an empty
                            ' name without any lookup.
                            If W年度.Trim <> "" And w地域特定政策事業コード_２２.Trim <> "" Then
                                sql += "," & "J304001" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２２.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J304001" & " = ''"
                            End If
                            ' Each slot's three amounts follow its name. The first and third are
                            ' written as read, while the middle one is scaled down as shown next.
                            sql += "," & "J304101" & " = " & Val(JISYFDW2(11, I))
                            ' The middle amount of each slot is divided by 100000 before writing.
                            ' For example, "250000" becomes 2.5 and "0" stays 0, so the column
                            ' holds the value in units one hundred thousand times larger than the
                            ' source.
                            sql += "," & "J304401" & " = " & Val(JISYFDW2(12, I)) / 100000
                            sql += "," & "J304501" & " = " & Val(JISYFDW2(13, I))
                            ' Slot 2 of the kind-03 group repeats the same pattern four fields
                            ' later: the code in field 14, amounts in 15 to 17, and columns ending
                            ' in 02.
                            sql += "," & "J300102" & " = '" & EscapeSqlLiteral(JISYFDW2(14, I)) & "'"
                            sql += "," & "J300202" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２３.Trim <> "", Mid(w地域特定政策事業コード_２３, 1, 2), "")) & "'"
                            sql += "," & "J300302" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２３.Trim <> "", Mid(w地域特定政策事業コード_２３, 3, 2), "")) & "'"
                            sql += "," & "J300402" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２３.Trim <> "", Mid(w地域特定政策事業コード_２３, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_２３.Trim <> "" Then
                                sql += "," & "J304002" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２３.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J304002" & " = ''"
                            End If
                            sql += "," & "J304102" & " = " & Val(JISYFDW2(15, I))
                            sql += "," & "J304402" & " = " & Val(JISYFDW2(16, I)) / 100000
                            sql += "," & "J304502" & " = " & Val(JISYFDW2(17, I))
                            ' Slot 3 uses field 18 for the code and 19 to 21 for the amounts. The
                            ' two-digit suffix of every J30xxxx column counts the slot, here 03.
                            sql += "," & "J300103" & " = '" & EscapeSqlLiteral(JISYFDW2(18, I)) & "'"
                            sql += "," & "J300203" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２４.Trim <> "", Mid(w地域特定政策事業コード_２４, 1, 2), "")) & "'"
                            sql += "," & "J300303" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２４.Trim <> "", Mid(w地域特定政策事業コード_２４, 3, 2), "")) & "'"
                            sql += "," & "J300403" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２４.Trim <> "", Mid(w地域特定政策事業コード_２４, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_２４.Trim <> "" Then
                                sql += "," & "J304003" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２４.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J304003" & " = ''"
                            End If
                            sql += "," & "J304103" & " = " & Val(JISYFDW2(19, I))
                            sql += "," & "J304403" & " = " & Val(JISYFDW2(20, I)) / 100000
                            sql += "," & "J304503" & " = " & Val(JISYFDW2(21, I))
                            ' Slot 4 uses field 22 for the code and 23 to 25 for the amounts. Its
                            ' code was read before the master check, like slots 1 to 3.
                            sql += "," & "J300104" & " = '" & EscapeSqlLiteral(JISYFDW2(22, I)) & "'"
                            sql += "," & "J300204" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２５.Trim <> "", Mid(w地域特定政策事業コード_２５, 1, 2), "")) & "'"
                            sql += "," & "J300304" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２５.Trim <> "", Mid(w地域特定政策事業コード_２５, 3, 2), "")) & "'"
                            sql += "," & "J300404" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２５.Trim <> "", Mid(w地域特定政策事業コード_２５, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_２５.Trim <> "" Then
                                sql += "," & "J304004" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２５.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J304004" & " = ''"
                            End If
                            sql += "," & "J304104" & " = " & Val(JISYFDW2(23, I))
                            sql += "," & "J304404" & " = " & Val(JISYFDW2(24, I)) / 100000
                            sql += "," & "J304504" & " = " & Val(JISYFDW2(25, I))
                            ' Slot 5 uses field 26 for the code and 27 to 29 for the amounts. Its
                            ' code variable exists only inside the master-check block, which is
                            ' why slots 5 to 7 can be built only there.
                            sql += "," & "J300105" & " = '" & EscapeSqlLiteral(JISYFDW2(26, I)) & "'"
                            sql += "," & "J300205" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２６.Trim <> "", Mid(w地域特定政策事業コード_２６, 1, 2), "")) & "'"
                            sql += "," & "J300305" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２６.Trim <> "", Mid(w地域特定政策事業コード_２６, 3, 2), "")) & "'"
                            sql += "," & "J300405" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２６.Trim <> "", Mid(w地域特定政策事業コード_２６, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_２６.Trim <> "" Then
                                sql += "," & "J304005" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２６.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J304005" & " = ''"
                            End If
                            sql += "," & "J304105" & " = " & Val(JISYFDW2(27, I))
                            sql += "," & "J304405" & " = " & Val(JISYFDW2(28, I)) / 100000
                            sql += "," & "J304505" & " = " & Val(JISYFDW2(29, I))
                            ' Slot 6 uses field 30 for the code and 31 to 33 for the amounts.
                            sql += "," & "J300106" & " = '" & EscapeSqlLiteral(JISYFDW2(30, I)) & "'"
                            sql += "," & "J300206" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２７.Trim <> "", Mid(w地域特定政策事業コード_２７, 1, 2), "")) & "'"
                            sql += "," & "J300306" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２７.Trim <> "", Mid(w地域特定政策事業コード_２７, 3, 2), "")) & "'"
                            sql += "," & "J300406" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２７.Trim <> "", Mid(w地域特定政策事業コード_２７, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_２７.Trim <> "" Then
                                sql += "," & "J304006" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２７.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J304006" & " = ''"
                            End If
                            sql += "," & "J304106" & " = " & Val(JISYFDW2(31, I))
                            sql += "," & "J304406" & " = " & Val(JISYFDW2(32, I)) / 100000
                            sql += "," & "J304506" & " = " & Val(JISYFDW2(33, I))
                            ' Slot 7 uses field 34 for the code and 35 to 37 for the amounts.
                            ' Field 38 is skipped here and written later to J3191.
                            sql += "," & "J300107" & " = '" & EscapeSqlLiteral(JISYFDW2(34, I)) & "'"
                            sql += "," & "J300207" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２８.Trim <> "", Mid(w地域特定政策事業コード_２８, 1, 2), "")) & "'"
                            sql += "," & "J300307" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２８.Trim <> "", Mid(w地域特定政策事業コード_２８, 3, 2), "")) & "'"
                            sql += "," & "J300407" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２８.Trim <> "", Mid(w地域特定政策事業コード_２８, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_２８.Trim <> "" Then
                                sql += "," & "J304007" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２８.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J304007" & " = ''"
                            End If
                            sql += "," & "J304107" & " = " & Val(JISYFDW2(35, I))
                            sql += "," & "J304407" & " = " & Val(JISYFDW2(36, I)) / 100000
                            sql += "," & "J304507" & " = " & Val(JISYFDW2(37, I))

                            ' Fields 39 to 42 of the kind-03 row go straight to four numeric
                            ' columns with no code handling.
                            sql += "," & "J3201" & " = " & Val(JISYFDW2(39, I))      '  ④-１後期高齢者医療給付費分担金（特別対策）（２７）
                            sql += "," & "J3205" & " = " & Val(JISYFDW2(40, I))      '              〃              （２８）
                            sql += "," & "J3211" & " = " & Val(JISYFDW2(41, I))      '              〃              （２９）
                            sql += "," & "J3215" & " = " & Val(JISYFDW2(42, I))      '              〃              （３０）
                            ' The first two entries of the kind-04 array are plain amounts and
                            ' come before its coded slots.
                            sql += "," & "J4021" & " = " & Val(予防(0))     '　　-２介護予防事業費（介護予防ケアマネジメント以外）（３１）
                            sql += "," & "J4031" & " = " & Val(予防(1))     '　　-２介護予防事業費（介護予防ケアマネジメント再掲）（３２）
                            '　　-３地域特定政策事業費（在宅生活継続支援事業（３３～３５，３８～４０，４３～４５））（３３～３５）
                            sql += "," & "J400101" & " = '" & EscapeSqlLiteral(予防(2)) & "'"
                            sql += "," & "J400201" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２９.Trim <> "", Mid(w地域特定政策事業コード_２９, 1, 2), "")) & "'"
                            sql += "," & "J400301" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２９.Trim <> "", Mid(w地域特定政策事業コード_２９, 3, 2), "")) & "'"
                            sql += "," & "J400401" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_２９.Trim <> "", Mid(w地域特定政策事業コード_２９, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_２９.Trim <> "" Then
                                sql += "," & "J404001" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２９.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J404001" & " = ''"
                            End If
                            ' The kind-04 amounts follow the kind-03 pattern: the first and third
                            ' are written as read and the middle one is divided by 100000. For
                            ' example, 予防(4) = "100000" stores 1.
                            sql += "," & "J404101" & " = " & Val(予防(3))
                            sql += "," & "J404401" & " = " & Val(予防(4)) / 100000
                            sql += "," & "J404501" & " = " & Val(予防(5))
                            ' Slot 2 of the kind-04 group uses 予防(6) for the code and 7 to 9 for
                            ' the amounts, writing columns ending in 02.
                            sql += "," & "J400102" & " = '" & EscapeSqlLiteral(予防(6)) & "'"
                            sql += "," & "J400202" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３０.Trim <> "", Mid(w地域特定政策事業コード_３０, 1, 2), "")) & "'"
                            sql += "," & "J400302" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３０.Trim <> "", Mid(w地域特定政策事業コード_３０, 3, 2), "")) & "'"
                            sql += "," & "J400402" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３０.Trim <> "", Mid(w地域特定政策事業コード_３０, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_３０.Trim <> "" Then
                                sql += "," & "J404002" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３０.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J404002" & " = ''"
                            End If
                            sql += "," & "J404102" & " = " & Val(予防(7))
                            sql += "," & "J404402" & " = " & Val(予防(8)) / 100000
                            sql += "," & "J404502" & " = " & Val(予防(9))
                            ' Slot 3 uses 予防(10) for the code and 11 to 13 for the amounts.
                            sql += "," & "J400103" & " = '" & EscapeSqlLiteral(予防(10)) & "'"
                            sql += "," & "J400203" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３１.Trim <> "", Mid(w地域特定政策事業コード_３１, 1, 2), "")) & "'"
                            sql += "," & "J400303" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３１.Trim <> "", Mid(w地域特定政策事業コード_３１, 3, 2), "")) & "'"
                            sql += "," & "J400403" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３１.Trim <> "", Mid(w地域特定政策事業コード_３１, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_３１.Trim <> "" Then
                                sql += "," & "J404003" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３１.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J404003" & " = ''"
                            End If
                            sql += "," & "J404103" & " = " & Val(予防(11))
                            sql += "," & "J404403" & " = " & Val(予防(12)) / 100000
                            sql += "," & "J404503" & " = " & Val(予防(13))
                            ' Slot 4 uses 予防(14) for the code and 15 to 17 for the amounts.
                            sql += "," & "J400104" & " = '" & EscapeSqlLiteral(予防(14)) & "'"
                            sql += "," & "J400204" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３２.Trim <> "", Mid(w地域特定政策事業コード_３２, 1, 2), "")) & "'"
                            sql += "," & "J400304" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３２.Trim <> "", Mid(w地域特定政策事業コード_３２, 3, 2), "")) & "'"
                            sql += "," & "J400404" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３２.Trim <> "", Mid(w地域特定政策事業コード_３２, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_３２.Trim <> "" Then
                                sql += "," & "J404004" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３２.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J404004" & " = ''"
                            End If
                            sql += "," & "J404104" & " = " & Val(予防(15))
                            sql += "," & "J404404" & " = " & Val(予防(16)) / 100000
                            sql += "," & "J404504" & " = " & Val(予防(17))
                            ' Slot 5 uses 予防(18) for the code and 19 to 21 for the amounts.
                            sql += "," & "J400105" & " = '" & EscapeSqlLiteral(予防(18)) & "'"
                            sql += "," & "J400205" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３３.Trim <> "", Mid(w地域特定政策事業コード_３３, 1, 2), "")) & "'"
                            sql += "," & "J400305" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３３.Trim <> "", Mid(w地域特定政策事業コード_３３, 3, 2), "")) & "'"
                            sql += "," & "J400405" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３３.Trim <> "", Mid(w地域特定政策事業コード_３３, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_３３.Trim <> "" Then
                                sql += "," & "J404005" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３３.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J404005" & " = ''"
                            End If
                            sql += "," & "J404105" & " = " & Val(予防(19))
                            sql += "," & "J404405" & " = " & Val(予防(20)) / 100000
                            sql += "," & "J404505" & " = " & Val(予防(21))
                            ' Slot 6 uses 予防(22) for the code and 23 to 25 for the amounts.
                            sql += "," & "J400106" & " = '" & EscapeSqlLiteral(予防(22)) & "'"
                            sql += "," & "J400206" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３４.Trim <> "", Mid(w地域特定政策事業コード_３４, 1, 2), "")) & "'"
                            sql += "," & "J400306" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３４.Trim <> "", Mid(w地域特定政策事業コード_３４, 3, 2), "")) & "'"
                            sql += "," & "J400406" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３４.Trim <> "", Mid(w地域特定政策事業コード_３４, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_３４.Trim <> "" Then
                                sql += "," & "J404006" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３４.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J404006" & " = ''"
                            End If
                            sql += "," & "J404106" & " = " & Val(予防(23))
                            sql += "," & "J404406" & " = " & Val(予防(24)) / 100000
                            sql += "," & "J404506" & " = " & Val(予防(25))
                            ' Slot 7 uses 予防(26) for the code and 27 to 29 for the amounts. Index
                            ' 30 is not written here and goes to J4191 further down.
                            sql += "," & "J400107" & " = '" & EscapeSqlLiteral(予防(26)) & "'"
                            sql += "," & "J400207" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３５.Trim <> "", Mid(w地域特定政策事業コード_３５, 1, 2), "")) & "'"
                            sql += "," & "J400307" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３５.Trim <> "", Mid(w地域特定政策事業コード_３５, 3, 2), "")) & "'"
                            sql += "," & "J400407" & " = '" & EscapeSqlLiteral(If(w地域特定政策事業コード_３５.Trim <> "", Mid(w地域特定政策事業コード_３５, 5, 2), "")) & "'"
                            If W年度.Trim <> "" And w地域特定政策事業コード_３５.Trim <> "" Then
                                sql += "," & "J404007" & " = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３５.Trim) & "'")) & "'"
                            Else
                                sql += "," & "J404007" & " = ''"
                            End If
                            sql += "," & "J404107" & " = " & Val(予防(27))
                            sql += "," & "J404407" & " = " & Val(予防(28)) / 100000
                            sql += "," & "J404507" & " = " & Val(予防(29))

                            '　　-３地域特定政策事業費（認知症総合支援事業（３４）再掲（３５～３７））
                            sql += "," & "J4201" & " = " & Val(予防(31))    '　　　〃　地域特定政策事業（一般施策予防推進事業（調剤報酬適正化分）（３５）再掲）
                            sql += "," & "J4205" & " = " & Val(予防(32))    '　　　〃　　　　　（３６）再掲）
                            sql += "," & "J4211" & " = " & Val(予防(33))    '　　　〃　　　　　（３７）再掲）
                            sql += "," & "J4215" & " = " & Val(予防(34))    '　　　〃　　　　　（３８）再掲）
                            ' The last two kind-04 entries, indexes 36 and 37, go to J5211 and
                            ' J5215, so the kind-04 array must hold at least 38 entries.
                            sql += "," & "J5211" & " = " & Val(予防(36))    '　　　〃　高齢者住宅等安心確保事業（調剤報酬適正化分）（３５）再掲）
                            sql += "," & "J5215" & " = " & Val(予防(37))    '　　　〃　　　　　（４０）再掲）
                            ' The kind-07 array is written in order: indexes 0 and 1 go to J3321
                            ' and J3331, then 2 to 15 alternate between the J3341xx and J3345xx
                            ' columns of seven items.
                            sql += "," & "J3321" & " = " & Val(介護予防(0))    '　　　〃　一般施策予防推進事業（４１）再掲）
                            sql += "," & "J3331" & " = " & Val(介護予防(1))    '　　　〃　　　　　（４２）
                            '     包括的支援事業
                            sql += "," & "J334101" & " = " & Val(介護予防(2))    '　　　１）総合相談支援業務費（４３）再掲
                            sql += "," & "J334501" & " = " & Val(介護予防(3))    '　　　〃　（４７）再掲
                            sql += "," & "J334102" & " = " & Val(介護予防(4))    '　　　２）権利擁護業務費（４４）再掲
                            sql += "," & "J334502" & " = " & Val(介護予防(5))    '　　　〃　（４８）再掲
                            sql += "," & "J334103" & " = " & Val(介護予防(6))    '　　　３）包括的・継続的ケアマネジメント支援業務費（４５）再掲
                            sql += "," & "J334503" & " = " & Val(介護予防(7))    '　　　〃　（４９）再掲
                            sql += "," & "J334104" & " = " & Val(介護予防(8))    '　　　４）在宅医療・介護連携推進事業費（４６）再掲
                            sql += "," & "J334504" & " = " & Val(介護予防(9))    '　　　〃　（５０）再掲
                            sql += "," & "J334105" & " = " & Val(介護予防(10))    '　　　５）生活支援体制整備事業費（５１）再掲
                            sql += "," & "J334505" & " = " & Val(介護予防(11))    '　　　〃　（５５）再掲
                            sql += "," & "J334106" & " = " & Val(介護予防(12))    '　　　６）認知症総合支援事業費（５２）再掲
                            sql += "," & "J334506" & " = " & Val(介護予防(13))    '　　　〃　（５６）再掲
                            sql += "," & "J334107" & " = " & Val(介護予防(14))    '　　　７）地域ケア会議推進事業費（５３）
                            sql += "," & "J334507" & " = " & Val(介護予防(15))    '　　　　　　　　　　　　　　　　　　　　　（５７）（再掲）
                            ' Kind-07 index 16 is skipped here and written to J3491. Indexes 17 to
                            ' 20 go to J3501 to J3515.
                            sql += "," & "J3501" & " = " & Val(介護予防(17))   '　　　８）地域包括支援センター機能強化推進事業費（６２）
                            sql += "," & "J3505" & " = " & Val(介護予防(18))   '　　　９）市町村機能強化推進事業費（６３）
                            sql += "," & "J3511" & " = " & Val(介護予防(19))   '　　　10）地域包括支援センター補助事業費（６４）
                            sql += "," & "J3515" & " = " & Val(介護予防(20))   '　　　11）生活支援体制整備事業補助費（６５）
                            ' The kind-08 array follows the same order into the J43 columns:
                            ' indexes 0 and 1 first, then 2 to 15 alternating between J4341xx and
                            ' J4345xx.
                            sql += "," & "J4321" & " = " & Val(要支援者向け予防(0))    '　　　〃　一般施策予防推進事業（４７）再掲）
                            sql += "," & "J4331" & " = " & Val(要支援者向け予防(1))    '　　　　　　　　　　　　　　　　　（４８）
                            '     包括的支援事業
                            sql += "," & "J434101" & " = " & Val(要支援者向け予防(2))    '　　　１）介護予防支援に要する費用（４９）再掲
                            sql += "," & "J434501" & " = " & Val(要支援者向け予防(3))    '　　　〃　（＊＊）再掲
                            sql += "," & "J434102" & " = " & Val(要支援者向け予防(4))    '　　　２）一般介護予防事業に要する費用（５０）再掲
                            sql += "," & "J434502" & " = " & Val(要支援者向け予防(5))    '　　　〃　（＊＊）再掲
                            sql += "," & "J434103" & " = " & Val(要支援者向け予防(6))    '　　　３）総合相談支援業務費（５１）再掲
                            sql += "," & "J434503" & " = " & Val(要支援者向け予防(7))    '　　　〃　（＊＊）再掲
                            sql += "," & "J434104" & " = " & Val(要支援者向け予防(8))    '　　　４）権利擁護業務費（５２）再掲
                            sql += "," & "J434504" & " = " & Val(要支援者向け予防(9))    '　　　〃　（＊＊）再掲
                            sql += "," & "J434105" & " = " & Val(要支援者向け予防(10))    '　　　５）包括的・継続的ケアマネジメント支援業務費（５３）再掲
                            sql += "," & "J434505" & " = " & Val(要支援者向け予防(11))    '　　　〃　（＊＊）再掲
                            sql += "," & "J434106" & " = " & Val(要支援者向け予防(12))    '　　　６）在宅医療・介護連携推進事業費（５４）再掲
                            sql += "," & "J434506" & " = " & Val(要支援者向け予防(13))    '　　　〃　（＊＊）再掲
                            sql += "," & "J434107" & " = " & Val(要支援者向け予防(14))    '　　　７）生活支援体制整備事業費（５５）再掲
                            sql += "," & "J434507" & " = " & Val(要支援者向け予防(15))    '　　　〃　（＊＊）再掲
                            ' Kind-08 index 16 is written later to J4491. Indexes 17 to 20 go here
                            ' to J4501 to J4515.
                            sql += "," & "J4501" & " = " & Val(要支援者向け予防(17))   '　　　８）地域包括支援センター機能強化推進事業費（６１）
                            sql += "," & "J4505" & " = " & Val(要支援者向け予防(18))   '　　　９）市町村機能強化推進事業費（６２）
                            sql += "," & "J4511" & " = " & Val(要支援者向け予防(19))   '　　　10）地域包括支援センター補助事業費（６３）
                            sql += "," & "J4515" & " = " & Val(要支援者向け予防(20))   '　　　11）生活支援体制整備事業補助費（６４）
                            ' Kind-08 index 21 is written later to J5491, and indexes 22 and 23 go
                            ' here to J5511 and J5515.
                            sql += "," & "J5511" & " = " & Val(要支援者向け予防(22))    '　　　〃　高齢者住宅等安心確保事業（調剤報酬適正化分）（６６）再掲
                            sql += "," & "J5515" & " = " & Val(要支援者向け予防(23))    '　　　　　　　　　　　　　　　　　　　　　　　　　　（６７）再掲
                            ' The kind-11 array fills the J36 columns the same way the kind-07
                            ' array fills the J33 columns: 0 and 1, then the alternating pairs
                            ' from 2 to 15.
                            sql += "," & "J3621" & " = " & Val(再掲新予防(0))   '　　　⑥再掲　一般施策予防推進事業（６７）
                            sql += "," & "J3631" & " = " & Val(再掲新予防(1))   '　　　　　　　　　　　　　　　（６８）
                            ' （包括的支援事業）
                            sql += "," & "J364101" & " = " & Val(再掲新予防(2))    '　　　１）総合相談支援業務費（６９）再掲
                            sql += "," & "J364501" & " = " & Val(再掲新予防(3))    '　　　〃　（７３）再掲
                            sql += "," & "J364102" & " = " & Val(再掲新予防(4))    '　　　２）権利擁護業務費（７０）再掲
                            sql += "," & "J364502" & " = " & Val(再掲新予防(5))    '　　　〃　（７４）再掲
                            sql += "," & "J364103" & " = " & Val(再掲新予防(6))    '　　　３）包括的・継続的ケアマネジメント支援業務費（７１）再掲
                            sql += "," & "J364503" & " = " & Val(再掲新予防(7))    '　　　〃　（７５）再掲
                            sql += "," & "J364104" & " = " & Val(再掲新予防(8))    '　　　４）在宅医療・介護連携推進事業費（７２）再掲
                            sql += "," & "J364504" & " = " & Val(再掲新予防(9))    '　　　〃　（７６）再掲
                            sql += "," & "J364105" & " = " & Val(再掲新予防(10))    '　　　５）生活支援体制整備事業費（７７）再掲
                            sql += "," & "J364505" & " = " & Val(再掲新予防(11))    '　　　〃　（８１）再掲
                            sql += "," & "J364106" & " = " & Val(再掲新予防(12))    '　　　６）認知症総合支援事業費（７８）再掲
                            sql += "," & "J364506" & " = " & Val(再掲新予防(13))    '　　　〃　（８２）再掲
                            sql += "," & "J364107" & " = " & Val(再掲新予防(14))    '　　　７）地域ケア会議推進事業費（７９）
                            sql += "," & "J364507" & " = " & Val(再掲新予防(15))    '　　　（再掲　介護予防・日常生活支援総合事業に要する費用（８３）内数
                            ' Kind-11 index 16 goes to J3791 further down. Indexes 17 to 20 go
                            ' here to J3801 to J3815.
                            sql += "," & "J3801" & " = " & Val(再掲新予防(17))   '　　　８）地域包括支援センター機能強化推進事業費（８８）
                            sql += "," & "J3805" & " = " & Val(再掲新予防(18))   '　　　９）市町村機能強化推進事業費（８９）
                            sql += "," & "J3811" & " = " & Val(再掲新予防(19))   '　　　10）地域包括支援センター補助事業費（９０）
                            sql += "," & "J3815" & " = " & Val(再掲新予防(20))   '　　　11）生活支援体制整備事業補助費（９１）
                            ' The kind-12 array fills the J46 columns in the kind-08 layout: 0 and
                            ' 1, then the alternating pairs from 2 to 15.
                            sql += "," & "J4621" & " = " & Val(再掲介護予防(0))   '　　　〃　一般施策予防推進事業（９２）
                            sql += "," & "J4631" & " = " & Val(再掲介護予防(1))   '　　　　　　　　　　　　　　　　　（９３）
                            ' （包括的支援事業）
                            sql += "," & "J464101" & " = " & Val(再掲介護予防(2))    '　　　１）介護予防支援に要する費用（９４）再掲
                            sql += "," & "J464501" & " = " & Val(再掲介護予防(3))    '　　　〃　（＊＊）再掲
                            sql += "," & "J464102" & " = " & Val(再掲介護予防(4))    '　　　２）一般介護予防事業に要する費用（９５）再掲
                            sql += "," & "J464502" & " = " & Val(再掲介護予防(5))    '　　　〃　（＊＊）再掲
                            sql += "," & "J464103" & " = " & Val(再掲介護予防(6))    '　　　３）総合相談支援業務費（９６）再掲
                            sql += "," & "J464503" & " = " & Val(再掲介護予防(7))    '　　　〃　（＊＊）再掲
                            sql += "," & "J464104" & " = " & Val(再掲介護予防(8))    '　　　４）権利擁護業務費（９７）再掲
                            sql += "," & "J464504" & " = " & Val(再掲介護予防(9))    '　　　〃　（＊＊）再掲
                            sql += "," & "J464105" & " = " & Val(再掲介護予防(10))    '　　　５）包括的・継続的ケアマネジメント支援業務費（９８）再掲
                            sql += "," & "J464505" & " = " & Val(再掲介護予防(11))    '　　　〃　（＊＊）再掲
                            sql += "," & "J464106" & " = " & Val(再掲介護予防(12))    '　　　６）在宅医療・介護連携推進事業費（９９）再掲
                            sql += "," & "J464506" & " = " & Val(再掲介護予防(13))    '　　　〃　（＊＊）再掲
                            sql += "," & "J464107" & " = " & Val(再掲介護予防(14))    '　　　７）生活支援体制整備事業費（１００）再掲
                            sql += "," & "J464507" & " = " & Val(再掲介護予防(15))    '　　　〃　（＊＊）再掲
                            ' Kind-12 indexes 17 to 20 go to J4801 to J4815. Indexes 16 and 21 are
                            ' written later to J4791 and J5791.
                            sql += "," & "J4801" & " = " & Val(再掲介護予防(17))   '　　　８）地域包括支援センター機能強化推進事業費（１０６）
                            sql += "," & "J4805" & " = " & Val(再掲介護予防(18))   '　　　９）市町村機能強化推進事業費（１０７）
                            sql += "," & "J4811" & " = " & Val(再掲介護予防(19))   '　　　10）地域包括支援センター補助事業費（１０８）
                            sql += "," & "J4815" & " = " & Val(再掲介護予防(20))   '　　　11）生活支援体制整備事業補助費（１０９）
                            ' Kind-12 indexes 22 and 23 go to J5811 and J5815, so that array must
                            ' hold at least 24 entries.
                            sql += "," & "J5811" & " = " & Val(再掲介護予防(22))    '　　　〃　高齢者住宅等安心確保事業（調剤報酬適正化分）（１１１）再掲
                            sql += "," & "J5815" & " = " & Val(再掲介護予防(23))    '　　　　　　　　　　　　　　　　　　　　　　　　　　　　　（１１２）再掲
                            '   （再掲）
                            sql += "," & "J1191" & " = " & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=" & g様式 & " AND REC=01 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))         '　③－１介護予防・日常生活支援総合事業に要する費用（但し（３１）を除く）（８３）
                            sql += "," & "J2191" & " = " & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))         '　　　のうち職員給付費（８４）
                            ' Field 38 of the kind-03 row, skipped by the slot layout, is written
                            ' here as its own total.
                            sql += "," & "J3191" & " = " & Val(JISYFDW2(38, I))       '　④介護予防・日常生活支援総合事業に要する費用（但し（３５）を除く）（８５）
                            ' Kind-04 indexes 30 and 35, skipped above, supply the J4191 and J5191
                            ' totals.
                            sql += "," & "J4191" & " = " & Val(予防(30))       '　⑥介護予防・日常生活支援総合事業に要する費用（但し（９３）を除く）（１００）
                            sql += "," & "J5191" & " = " & Val(予防(35))       '　⑦介護予防・日常生活支援総合事業に要する費用（但し（＊＊）を除く)（＊＊)
                            ' DATA21 of the kind-05 and kind-06 records is read as a single value
                            ' each.
                            sql += "," & "J1491" & " = " & Val(ワーク参照2("JISYFDW2", "DATA21", "様式=" & g様式 & " AND REC=05 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))      '　　　　　　　　　　　（再掲）（３４）のうち、（３５）
                            sql += "," & "J2491" & " = " & Val(ワーク参照2("JISYFDW2", "DATA21", "様式=" & g様式 & " AND REC=06 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))      '　　　　　　　　　　　　　　　　　　　（再掲）（３５）
                            ' The index-16 entries held back from the kind-07 and kind-08 arrays,
                            ' and kind-08 index 21, fill these totals.
                            sql += "," & "J3491" & " = " & Val(介護予防(16))      '　　　　　　　　　　　　　　　　　　　（再掲）（３４）
                            sql += "," & "J4491" & " = " & Val(要支援者向け予防(16))      '　 　　  　　 　　  　　   （再掲）（３４）
                            sql += "," & "J5491" & " = " & Val(要支援者向け予防(21))      '　⑦うち（＊＊）     　（再掲）（＊＊)
                            ' DATA21 of the kind-09 and kind-10 records, followed by the held-back
                            ' index-16 entries of kinds 11 and 12 and kind-12 index 21.
                            sql += "," & "J1791" & " = " & Val(ワーク参照2("JISYFDW2", "DATA21", "様式=" & g様式 & " AND REC=09 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))       '　　　　　　　　　　　　　　　　　（再掲）（７１）
                            sql += "," & "J2791" & " = " & Val(ワーク参照2("JISYFDW2", "DATA21", "様式=" & g様式 & " AND REC=10 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))       '　　　　　　　　　　　　　　　　　　　　　　　（再掲）（７２）
                            sql += "," & "J3791" & " = " & Val(再掲新予防(16))       '　　　　　　　　　　　　　　　　　　　　　（再掲）（７７）
                            sql += "," & "J4791" & " = " & Val(再掲介護予防(16))     '　　　　　　　　　　　　　　　　　　　　　（再掲）（９４）
                            sql += "," & "J5791" & " = " & Val(再掲介護予防(21))     '　　　　　　　　　　　　　　　　　　　　　（再掲）（*＊）

                            ' Every written row gets SEL reset to 0, whether it was updated or
                            ' inserted.
                            sql += "," & "SEL" & " = " & "0"
                            ' CDATE receives today's date converted to text in the current culture
                            ' and quoted.
                            sql += "," & "CDATE" & " = " & "'" & Date.Today & "'"

                            ' The row is matched only by CHKKEY, so two source rows that build the
                            ' same key write to the same database row, and the later one wins.
                            sql += " WHERE "
                            sql += "CHKKEY" & " = '" & EscapeSqlLiteral(chkkey) & "'"

                            ' The returned number decides the next step: a positive value means
                            ' the UPDATE matched a stored row.
                            Dim d As Integer = dbj.ExecuteSql5(sql)

                            ' Zero or a negative result is taken as "no row for this key yet", and
                            ' the same values are inserted instead. Each accepted source row thus
                            ' ends with either the update or this insert.
                            If d <= 0 Then
                                sql = ""
                                ' The column list must stay in exactly the same order as the
                                ' VALUES list below. Adding, removing or moving a column in one
                                ' list without the other shifts every later value into the wrong
                                ' column.
                                sql += "Insert Into JISY07012"
                                sql += "  ("
                                sql += "NENDO"
                                sql += ",TUKI"
                                sql += ",TCD"
                                sql += ",HCD"
                                sql += ",DIV"
                                sql += ",CHKKEY"
                                sql += ",J3021"
                                sql += ",J3031"
                                sql += ",J300101"
                                sql += ",J300201"
                                sql += ",J300301"
                                sql += ",J300401"
                                sql += ",J304001"
                                sql += ",J304101"
                                sql += ",J304401"
                                sql += ",J304501"
                                sql += ",J300102"
                                sql += ",J300202"
                                sql += ",J300302"
                                sql += ",J300402"
                                sql += ",J304002"
                                sql += ",J304102"
                                sql += ",J304402"
                                sql += ",J304502"
                                sql += ",J300103"
                                sql += ",J300203"
                                sql += ",J300303"
                                sql += ",J300403"
                                sql += ",J304003"
                                sql += ",J304103"
                                sql += ",J304403"
                                sql += ",J304503"
                                sql += ",J300104"
                                sql += ",J300204"
                                sql += ",J300304"
                                sql += ",J300404"
                                sql += ",J304004"
                                sql += ",J304104"
                                sql += ",J304404"
                                sql += ",J304504"
                                sql += ",J300105"
                                sql += ",J300205"
                                sql += ",J300305"
                                sql += ",J300405"
                                sql += ",J304005"
                                sql += ",J304105"
                                sql += ",J304405"
                                sql += ",J304505"
                                sql += ",J300106"
                                sql += ",J300206"
                                sql += ",J300306"
                                sql += ",J300406"
                                sql += ",J304006"
                                sql += ",J304106"
                                sql += ",J304406"
                                sql += ",J304506"
                                sql += ",J300107"
                                sql += ",J300207"
                                sql += ",J300307"
                                sql += ",J300407"
                                sql += ",J304007"
                                sql += ",J304107"
                                sql += ",J304407"
                                sql += ",J304507"

                                ' This continues the order used in the UPDATE: the four kind-03
                                ' extra amounts, then the kind-04 leading amounts and its seven
                                ' coded slots.
                                sql += ",J3201"
                                sql += ",J3205"
                                sql += ",J3211"
                                sql += ",J3215"
                                sql += ",J4021"
                                sql += ",J4031"
                                sql += ",J400101"
                                sql += ",J400201"
                                sql += ",J400301"
                                sql += ",J400401"
                                sql += ",J404001"
                                sql += ",J404101"
                                sql += ",J404401"
                                sql += ",J404501"
                                sql += ",J400102"
                                sql += ",J400202"
                                sql += ",J400302"
                                sql += ",J400402"
                                sql += ",J404002"
                                sql += ",J404102"
                                sql += ",J404402"
                                sql += ",J404502"
                                sql += ",J400103"
                                sql += ",J400203"
                                sql += ",J400303"
                                sql += ",J400403"
                                sql += ",J404003"
                                sql += ",J404103"
                                sql += ",J404403"
                                sql += ",J404503"
                                sql += ",J400104"
                                sql += ",J400204"
                                sql += ",J400304"
                                sql += ",J400404"
                                sql += ",J404004"
                                sql += ",J404104"
                                sql += ",J404404"
                                sql += ",J404504"
                                sql += ",J400105"
                                sql += ",J400205"
                                sql += ",J400305"
                                sql += ",J400405"
                                sql += ",J404005"
                                sql += ",J404105"
                                sql += ",J404405"
                                sql += ",J404505"
                                sql += ",J400106"
                                sql += ",J400206"
                                sql += ",J400306"
                                sql += ",J400406"
                                sql += ",J404006"
                                sql += ",J404106"
                                sql += ",J404406"
                                sql += ",J404506"
                                sql += ",J400107"
                                sql += ",J400207"
                                sql += ",J400307"
                                sql += ",J400407"
                                sql += ",J404007"
                                sql += ",J404107"
                                sql += ",J404407"
                                sql += ",J404507"
                                ' This section lists the kind-04 tail, then the kind-07, kind-08,
                                ' kind-11 and kind-12 blocks, in the same sequence as the SET
                                ' clause.
                                sql += ",J4201"
                                sql += ",J4205"
                                sql += ",J4211"
                                sql += ",J4215"
                                sql += ",J5211"
                                sql += ",J5215"
                                sql += ",J3321"
                                sql += ",J3331"
                                sql += ",J334101"
                                sql += ",J334501"
                                sql += ",J334102"
                                sql += ",J334502"
                                sql += ",J334103"
                                sql += ",J334503"
                                sql += ",J334104"
                                sql += ",J334504"
                                sql += ",J334105"
                                sql += ",J334505"
                                sql += ",J334106"
                                sql += ",J334506"
                                sql += ",J334107"
                                sql += ",J334507"
                                sql += ",J3501"
                                sql += ",J3505"
                                sql += ",J3511"
                                sql += ",J3515"
                                sql += ",J4321"
                                sql += ",J4331"
                                sql += ",J434101"
                                sql += ",J434501"
                                sql += ",J434102"
                                sql += ",J434502"
                                sql += ",J434103"
                                sql += ",J434503"
                                sql += ",J434104"
                                sql += ",J434504"
                                sql += ",J434105"
                                sql += ",J434505"
                                sql += ",J434106"
                                sql += ",J434506"
                                sql += ",J434107"
                                sql += ",J434507"
                                sql += ",J4501"
                                sql += ",J4505"
                                sql += ",J4511"
                                sql += ",J4515"
                                sql += ",J5511"
                                sql += ",J5515"
                                sql += ",J3621"
                                sql += ",J3631"
                                sql += ",J364101"
                                sql += ",J364501"
                                sql += ",J364102"
                                sql += ",J364502"
                                sql += ",J364103"
                                sql += ",J364503"
                                sql += ",J364104"
                                sql += ",J364504"
                                sql += ",J364105"
                                sql += ",J364505"
                                sql += ",J364106"
                                sql += ",J364506"
                                sql += ",J364107"
                                sql += ",J364507"
                                sql += ",J3801"
                                sql += ",J3805"
                                sql += ",J3811"
                                sql += ",J3815"
                                sql += ",J4621"
                                sql += ",J4631"
                                sql += ",J464101"
                                sql += ",J464501"
                                sql += ",J464102"
                                sql += ",J464502"
                                sql += ",J464103"
                                sql += ",J464503"
                                sql += ",J464104"
                                sql += ",J464504"
                                sql += ",J464105"
                                sql += ",J464505"
                                sql += ",J464106"
                                sql += ",J464506"
                                sql += ",J464107"
                                sql += ",J464507"
                                sql += ",J4801"
                                sql += ",J4805"
                                sql += ",J4811"
                                sql += ",J4815"
                                sql += ",J5811"
                                sql += ",J5815"
                                ' The totals come last, in the same sequence as their SET
                                ' assignments, and each is matched positionally to a value near
                                ' the end of the VALUES list.
                                sql += ",J1191"
                                sql += ",J2191"
                                sql += ",J3191"
                                sql += ",J4191"
                                sql += ",J5191"
                                sql += ",J1491"
                                sql += ",J2491"
                                sql += ",J3491"
                                sql += ",J4491"
                                sql += ",J5491"
                                sql += ",J1791"
                                sql += ",J2791"
                                sql += ",J3791"
                                sql += ",J4791"
                                sql += ",J5791"
                                ' SEL and CDATE close the list and pair with the literal 0 and
                                ' today's date at the end of the values.
                                sql += ",SEL"
                                sql += ",CDATE"
                                ' From here on each appended value must line up with the column at
                                ' the same position in the list above.
                                sql += ") Values  ("
                                ' NENDO, TUKI, TCD, HCD, DIV and CHKKEY are written with the same
                                ' text the UPDATE used, so an inserted row can be found by the
                                ' next run's WHERE clause.
                                sql += " '" & nendo & "'"
                                sql += ", null"
                                sql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                sql += "," & Val(JISYFDW2(2, I)).ToString("000")
                                sql += "," & gDIV
                                ' The escaped key here must equal the one in the UPDATE's WHERE
                                ' clause, or a second run would insert again instead of updating.
                                sql += ",'" & EscapeSqlLiteral(chkkey) & "'"
                                sql += "," & Val(JISYFDW2(8, I))       '①－２介護保険事業費（２１）
                                sql += "," & Val(JISYFDW2(9, I))       '　　　〃　　　　（２２）
                                '①－４地域特定政策事業費（４２，４３，４６，４７，５０，５１，５４，５５，５８，５９）
                                sql += ", '" & EscapeSqlLiteral(JISYFDW2(10, I)) & "'"             '①－４地域特定政策事業コード（４２）
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２２.Trim <> "", Mid(w地域特定政策事業コード_２２, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２２.Trim <> "", Mid(w地域特定政策事業コード_２２, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２２.Trim <> "", Mid(w地域特定政策事業コード_２２, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_２２.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２２.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                ' The amounts keep the same scaling as in the UPDATE, including
                                ' division by 100000 for the middle amount, so both paths store
                                ' equal values.
                                sql += "," & Val(JISYFDW2(11, I))
                                sql += "," & Val(JISYFDW2(12, I)) / 100000
                                sql += "," & Val(JISYFDW2(13, I))
                                ' Slot 2 values come from field 14 for the code and 15 to 17 for
                                ' the amounts.
                                sql += ", '" & EscapeSqlLiteral(JISYFDW2(14, I)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２３.Trim <> "", Mid(w地域特定政策事業コード_２３, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２３.Trim <> "", Mid(w地域特定政策事業コード_２３, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２３.Trim <> "", Mid(w地域特定政策事業コード_２３, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_２３.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２３.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(JISYFDW2(15, I))
                                sql += "," & Val(JISYFDW2(16, I)) / 100000
                                sql += "," & Val(JISYFDW2(17, I))
                                ' Slot 3 values come from field 18 for the code and 19 to 21 for
                                ' the amounts.
                                sql += ", '" & EscapeSqlLiteral(JISYFDW2(18, I)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２４.Trim <> "", Mid(w地域特定政策事業コード_２４, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２４.Trim <> "", Mid(w地域特定政策事業コード_２４, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２４.Trim <> "", Mid(w地域特定政策事業コード_２４, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_２４.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２４.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(JISYFDW2(19, I))
                                sql += "," & Val(JISYFDW2(20, I)) / 100000
                                sql += "," & Val(JISYFDW2(21, I))
                                ' Slot 4 values come from field 22 for the code and 23 to 25 for
                                ' the amounts.
                                sql += ", '" & EscapeSqlLiteral(JISYFDW2(22, I)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２５.Trim <> "", Mid(w地域特定政策事業コード_２５, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２５.Trim <> "", Mid(w地域特定政策事業コード_２５, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２５.Trim <> "", Mid(w地域特定政策事業コード_２５, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_２５.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２５.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(JISYFDW2(23, I))
                                sql += "," & Val(JISYFDW2(24, I)) / 100000
                                sql += "," & Val(JISYFDW2(25, I))
                                ' Slot 5 values come from field 26 for the code and 27 to 29 for
                                ' the amounts.
                                sql += ", '" & EscapeSqlLiteral(JISYFDW2(26, I)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２６.Trim <> "", Mid(w地域特定政策事業コード_２６, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２６.Trim <> "", Mid(w地域特定政策事業コード_２６, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２６.Trim <> "", Mid(w地域特定政策事業コード_２６, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_２６.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２６.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(JISYFDW2(27, I))
                                sql += "," & Val(JISYFDW2(28, I)) / 100000
                                sql += "," & Val(JISYFDW2(29, I))
                                ' Slot 6 values come from field 30 for the code and 31 to 33 for
                                ' the amounts.
                                sql += ", '" & EscapeSqlLiteral(JISYFDW2(30, I)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２７.Trim <> "", Mid(w地域特定政策事業コード_２７, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２７.Trim <> "", Mid(w地域特定政策事業コード_２７, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２７.Trim <> "", Mid(w地域特定政策事業コード_２７, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_２７.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２７.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(JISYFDW2(31, I))
                                sql += "," & Val(JISYFDW2(32, I)) / 100000
                                sql += "," & Val(JISYFDW2(33, I))
                                ' Slot 7 values come from field 34 for the code and 35 to 37 for
                                ' the amounts.
                                sql += ", '" & EscapeSqlLiteral(JISYFDW2(34, I)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２８.Trim <> "", Mid(w地域特定政策事業コード_２８, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２８.Trim <> "", Mid(w地域特定政策事業コード_２８, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２８.Trim <> "", Mid(w地域特定政策事業コード_２８, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_２８.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２８.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(JISYFDW2(35, I))
                                sql += "," & Val(JISYFDW2(36, I)) / 100000
                                sql += "," & Val(JISYFDW2(37, I))

                                ' Fields 39 to 42 again, matching J3201 to J3215 in the column
                                ' list.
                                sql += "," & Val(JISYFDW2(39, I))      '  ④-１後期高齢者医療給付費分担金（特別対策）（２７）
                                sql += "," & Val(JISYFDW2(40, I))      '              〃              （２８）
                                sql += "," & Val(JISYFDW2(41, I))      '              〃              （２９）
                                sql += "," & Val(JISYFDW2(42, I))      '              〃              （３０）
                                ' The kind-04 array values follow in the same index order as the
                                ' UPDATE: 0 and 1, then slots starting at 2, 6, 10, 14, 18, 22 and
                                ' 26.
                                sql += "," & Val(予防(0))     '　　-２介護予防事業費（介護予防ケアマネジメント以外）（３１）
                                sql += "," & Val(予防(1))     '　　-２介護予防事業費（介護予防ケアマネジメント再掲）（３２）
                                '　　-３地域特定政策事業費（在宅生活継続支援事業（３３～３５，３８～４０，４３～４５））（３３～３５）
                                sql += ", '" & EscapeSqlLiteral(予防(2)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２９.Trim <> "", Mid(w地域特定政策事業コード_２９, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２９.Trim <> "", Mid(w地域特定政策事業コード_２９, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_２９.Trim <> "", Mid(w地域特定政策事業コード_２９, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_２９.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_２９.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(予防(3))
                                sql += "," & Val(予防(4)) / 100000
                                sql += "," & Val(予防(5))
                                sql += ", '" & EscapeSqlLiteral(予防(6)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３０.Trim <> "", Mid(w地域特定政策事業コード_３０, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３０.Trim <> "", Mid(w地域特定政策事業コード_３０, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３０.Trim <> "", Mid(w地域特定政策事業コード_３０, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_３０.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３０.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(予防(7))
                                sql += "," & Val(予防(8)) / 100000
                                sql += "," & Val(予防(9))
                                sql += ", '" & EscapeSqlLiteral(予防(10)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３１.Trim <> "", Mid(w地域特定政策事業コード_３１, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３１.Trim <> "", Mid(w地域特定政策事業コード_３１, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３１.Trim <> "", Mid(w地域特定政策事業コード_３１, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_３１.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３１.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(予防(11))
                                sql += "," & Val(予防(12)) / 100000
                                sql += "," & Val(予防(13))
                                sql += ", '" & EscapeSqlLiteral(予防(14)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３２.Trim <> "", Mid(w地域特定政策事業コード_３２, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３２.Trim <> "", Mid(w地域特定政策事業コード_３２, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３２.Trim <> "", Mid(w地域特定政策事業コード_３２, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_３２.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３２.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(予防(15))
                                sql += "," & Val(予防(16)) / 100000
                                sql += "," & Val(予防(17))
                                sql += ", '" & EscapeSqlLiteral(予防(18)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３３.Trim <> "", Mid(w地域特定政策事業コード_３３, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３３.Trim <> "", Mid(w地域特定政策事業コード_３３, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３３.Trim <> "", Mid(w地域特定政策事業コード_３３, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_３３.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３３.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(予防(19))
                                sql += "," & Val(予防(20)) / 100000
                                sql += "," & Val(予防(21))
                                sql += ", '" & EscapeSqlLiteral(予防(22)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３４.Trim <> "", Mid(w地域特定政策事業コード_３４, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３４.Trim <> "", Mid(w地域特定政策事業コード_３４, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３４.Trim <> "", Mid(w地域特定政策事業コード_３４, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_３４.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３４.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(予防(23))
                                sql += "," & Val(予防(24)) / 100000
                                sql += "," & Val(予防(25))
                                sql += ", '" & EscapeSqlLiteral(予防(26)) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３５.Trim <> "", Mid(w地域特定政策事業コード_３５, 1, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３５.Trim <> "", Mid(w地域特定政策事業コード_３５, 3, 2), "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(w地域特定政策事業コード_３５.Trim <> "", Mid(w地域特定政策事業コード_３５, 5, 2), "")) & "'"
                                If W年度.Trim <> "" And w地域特定政策事業コード_３５.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(w地域特定政策事業コード_３５.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                sql += "," & Val(予防(27))
                                sql += "," & Val(予防(28)) / 100000
                                sql += "," & Val(予防(29))

                                ' Kind-04 indexes 31 to 34, 36 and 37 follow here, as in the
                                ' UPDATE.
                                sql += "," & Val(予防(31))    '　　　〃　地域特定政策事業（一般施策予防推進事業（調剤報酬適正化分）（３５）再掲）
                                sql += "," & Val(予防(32))    '　　　〃　　　　　（３６）再掲）
                                sql += "," & Val(予防(33))    '　　　〃　　　　　（３７）再掲）
                                sql += "," & Val(予防(34))    '　　　〃　　　　　（３８）再掲）
                                sql += "," & Val(予防(36))    '　　　〃　高齢者住宅等安心確保事業（調剤報酬適正化分）（３５）再掲）
                                sql += "," & Val(予防(37))    '　　　〃　　　　　（４０）再掲）
                                ' The kind-07 values are 0 to 15 and then 17 to 20. Index 16 is
                                ' held back for the totals.
                                sql += "," & Val(介護予防(0))    '　　　〃　一般施策予防推進事業（４１）再掲）
                                sql += "," & Val(介護予防(1))    '　　　〃　　　　　（４２）
                                '     包括的支援事業
                                sql += "," & Val(介護予防(2))    '　　　１）総合相談支援業務費（４３）再掲
                                sql += "," & Val(介護予防(3))    '　　　〃　（４７）再掲
                                sql += "," & Val(介護予防(4))    '　　　２）権利擁護業務費（４４）再掲
                                sql += "," & Val(介護予防(5))    '　　　〃　（４８）再掲
                                sql += "," & Val(介護予防(6))    '　　　３）包括的・継続的ケアマネジメント支援業務費（４５）再掲
                                sql += "," & Val(介護予防(7))    '　　　〃　（４９）再掲
                                sql += "," & Val(介護予防(8))    '　　　４）在宅医療・介護連携推進事業費（４６）再掲
                                sql += "," & Val(介護予防(9))    '　　　〃　（５０）再掲
                                sql += "," & Val(介護予防(10))    '　　　５）生活支援体制整備事業費（５１）再掲
                                sql += "," & Val(介護予防(11))    '　　　〃　（５５）再掲
                                sql += "," & Val(介護予防(12))    '　　　６）認知症総合支援事業費（５２）再掲
                                sql += "," & Val(介護予防(13))    '　　　〃　（５６）再掲
                                sql += "," & Val(介護予防(14))    '　　　７）地域ケア会議推進事業費（５３）
                                sql += "," & Val(介護予防(15))    '　　　　　　　　　　　　　　　　　　　　　（５７）（再掲）
                                sql += "," & Val(介護予防(17))   '　　　８）地域包括支援センター機能強化推進事業費（６２）
                                sql += "," & Val(介護予防(18))   '　　　９）市町村機能強化推進事業費（６３）
                                sql += "," & Val(介護予防(19))   '　　　10）地域包括支援センター補助事業費（６４）
                                sql += "," & Val(介護予防(20))   '　　　11）生活支援体制整備事業補助費（６５）
                                ' The kind-08 values are 0 to 15, 17 to 20, 22 and 23. Indexes 16
                                ' and 21 are held back for the totals.
                                sql += "," & Val(要支援者向け予防(0))    '　　　〃　一般施策予防推進事業（４７）再掲）
                                sql += "," & Val(要支援者向け予防(1))    '　　　　　　　　　　　　　　　　　（４８）
                                '     包括的支援事業
                                sql += "," & Val(要支援者向け予防(2))    '　　　１）介護予防支援に要する費用（４９）再掲
                                sql += "," & Val(要支援者向け予防(3))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(要支援者向け予防(4))    '　　　２）一般介護予防事業に要する費用（５０）再掲
                                sql += "," & Val(要支援者向け予防(5))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(要支援者向け予防(6))    '　　　３）総合相談支援業務費（５１）再掲
                                sql += "," & Val(要支援者向け予防(7))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(要支援者向け予防(8))    '　　　４）権利擁護業務費（５２）再掲
                                sql += "," & Val(要支援者向け予防(9))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(要支援者向け予防(10))    '　　　５）包括的・継続的ケアマネジメント支援業務費（５３）再掲
                                sql += "," & Val(要支援者向け予防(11))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(要支援者向け予防(12))    '　　　６）在宅医療・介護連携推進事業費（５４）再掲
                                sql += "," & Val(要支援者向け予防(13))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(要支援者向け予防(14))    '　　　７）生活支援体制整備事業費（５５）再掲
                                sql += "," & Val(要支援者向け予防(15))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(要支援者向け予防(17))   '　　　８）地域包括支援センター機能強化推進事業費（６１）
                                sql += "," & Val(要支援者向け予防(18))   '　　　９）市町村機能強化推進事業費（６２）
                                sql += "," & Val(要支援者向け予防(19))   '　　　10）地域包括支援センター補助事業費（６３）
                                sql += "," & Val(要支援者向け予防(20))   '　　　11）生活支援体制整備事業補助費（６４）
                                sql += "," & Val(要支援者向け予防(22))    '　　　〃　高齢者住宅等安心確保事業（調剤報酬適正化分）（６６）再掲
                                sql += "," & Val(要支援者向け予防(23))    '　　　　　　　　　　　　　　　　　　　　　　　　　　（６７）再掲
                                ' The kind-11 values are 0 to 15 and then 17 to 20.
                                sql += "," & Val(再掲新予防(0))   '　　　⑥再掲　一般施策予防推進事業（６７）
                                sql += "," & Val(再掲新予防(1))   '　　　　　　　　　　　　　　　（６８）
                                ' （包括的支援事業）
                                sql += "," & Val(再掲新予防(2))    '　　　１）総合相談支援業務費（６９）再掲
                                sql += "," & Val(再掲新予防(3))    '　　　〃　（７３）再掲
                                sql += "," & Val(再掲新予防(4))    '　　　２）権利擁護業務費（７０）再掲
                                sql += "," & Val(再掲新予防(5))    '　　　〃　（７４）再掲
                                sql += "," & Val(再掲新予防(6))    '　　　３）包括的・継続的ケアマネジメント支援業務費（７１）再掲
                                sql += "," & Val(再掲新予防(7))    '　　　〃　（７５）再掲
                                sql += "," & Val(再掲新予防(8))    '　　　４）在宅医療・介護連携推進事業費（７２）再掲
                                sql += "," & Val(再掲新予防(9))    '　　　〃　（７６）再掲
                                sql += "," & Val(再掲新予防(10))    '　　　５）生活支援体制整備事業費（７７）再掲
                                sql += "," & Val(再掲新予防(11))    '　　　〃　（８１）再掲
                                sql += "," & Val(再掲新予防(12))    '　　　６）認知症総合支援事業費（７８）再掲
                                sql += "," & Val(再掲新予防(13))    '　　　〃　（８２）再掲
                                sql += "," & Val(再掲新予防(14))    '　　　７）地域ケア会議推進事業費（７９）
                                sql += "," & Val(再掲新予防(15))    '　　　（再掲　介護予防・日常生活支援総合事業に要する費用（８３）内数
                                sql += "," & Val(再掲新予防(17))   '　　　８）地域包括支援センター機能強化推進事業費（８８）
                                sql += "," & Val(再掲新予防(18))   '　　　９）市町村機能強化推進事業費（８９）
                                sql += "," & Val(再掲新予防(19))   '　　　10）地域包括支援センター補助事業費（９０）
                                sql += "," & Val(再掲新予防(20))   '　　　11）生活支援体制整備事業補助費（９１）
                                ' The kind-12 values are 0 to 15, 17 to 20, 22 and 23.
                                sql += "," & Val(再掲介護予防(0))   '　　　〃　一般施策予防推進事業（９２）
                                sql += "," & Val(再掲介護予防(1))   '　　　　　　　　　　　　　　　　　（９３）
                                ' （包括的支援事業）
                                sql += "," & Val(再掲介護予防(2))    '　　　１）介護予防支援に要する費用（９４）再掲
                                sql += "," & Val(再掲介護予防(3))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(再掲介護予防(4))    '　　　２）一般介護予防事業に要する費用（９５）再掲
                                sql += "," & Val(再掲介護予防(5))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(再掲介護予防(6))    '　　　３）総合相談支援業務費（９６）再掲
                                sql += "," & Val(再掲介護予防(7))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(再掲介護予防(8))    '　　　４）権利擁護業務費（９７）再掲
                                sql += "," & Val(再掲介護予防(9))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(再掲介護予防(10))    '　　　５）包括的・継続的ケアマネジメント支援業務費（９８）再掲
                                sql += "," & Val(再掲介護予防(11))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(再掲介護予防(12))    '　　　６）在宅医療・介護連携推進事業費（９９）再掲
                                sql += "," & Val(再掲介護予防(13))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(再掲介護予防(14))    '　　　７）生活支援体制整備事業費（１００）再掲
                                sql += "," & Val(再掲介護予防(15))    '　　　〃　（＊＊）再掲
                                sql += "," & Val(再掲介護予防(17))   '　　　８）地域包括支援センター機能強化推進事業費（１０６）
                                sql += "," & Val(再掲介護予防(18))   '　　　９）市町村機能強化推進事業費（１０７）
                                sql += "," & Val(再掲介護予防(19))   '　　　10）地域包括支援センター補助事業費（１０８）
                                sql += "," & Val(再掲介護予防(20))   '　　　11）生活支援体制整備事業補助費（１０９）
                                sql += "," & Val(再掲介護予防(22))    '　　　〃　高齢者住宅等安心確保事業（調剤報酬適正化分）（１１１）再掲
                                sql += "," & Val(再掲介護予防(23))    '　　　　　　　　　　　　　　　　　　　　　　　　　　　　　（１１２）再掲

                                ' The single-field lookups run again here rather than reusing the
                                ' UPDATE's results, with the same filters, so both paths read the
                                ' same records.
                                sql += "," & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=" & g様式 & " AND REC=01 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))         '　③－１介護予防・日常生活支援総合事業に要する費用（但し（３１）を除く）（８３）
                                sql += "," & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))         '　　　のうち職員給付費（８４）
                                sql += "," & Val(JISYFDW2(38, I))       '　④介護予防・日常生活支援総合事業に要する費用（但し（３５）を除く）（８５）
                                sql += "," & Val(予防(30))       '　⑥介護予防・日常生活支援総合事業に要する費用（但し（９３）を除く）（１００）
                                sql += "," & Val(予防(35))       '　⑦介護予防・日常生活支援総合事業に要する費用（但し（＊＊）を除く)（＊＊)
                                sql += "," & Val(ワーク参照2("JISYFDW2", "DATA21", "様式=" & g様式 & " AND REC=05 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))      '　　　　　　　　　　　（再掲）（３４）のうち、（３５）
                                sql += "," & Val(ワーク参照2("JISYFDW2", "DATA21", "様式=" & g様式 & " AND REC=06 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))      '　　　　　　　　　　　　　　　　　　　（再掲）（３５）
                                sql += "," & Val(介護予防(16))      '　　　　　　　　　　　　　　　　　　　（再掲）（３４）
                                sql += "," & Val(要支援者向け予防(16))      '　 　　  　　 　　  　　   （再掲）（３４）
                                sql += "," & Val(要支援者向け予防(21))      '　⑦うち（＊＊）     　（再掲）（＊＊)
                                sql += "," & Val(ワーク参照2("JISYFDW2", "DATA21", "様式=" & g様式 & " AND REC=09 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))       '　　　　　　　　　　　　　　　　　（再掲）（７１）
                                sql += "," & Val(ワーク参照2("JISYFDW2", "DATA21", "様式=" & g様式 & " AND REC=10 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))       '　　　　　　　　　　　　　　　　　　　　　　　（再掲）（７２）
                                sql += "," & Val(再掲新予防(16))       '　　　　　　　　　　　　　　　　　　　　　（再掲）（７７）
                                sql += "," & Val(再掲介護予防(16))     '　　　　　　　　　　　　　　　　　　　　　（再掲）（９４）
                                sql += "," & Val(再掲介護予防(21))     '　　　　　　　　　　　　　　　　　　　　　（再掲）（*＊）

                                ' SEL is 0 for new rows, as on the update path.
                                sql += "," & "0"
                                ' Today's date as text closes the values for CDATE.
                                sql += ", '" & Date.Today & "'"
                                sql += ")"

                                ' The insert's result count overwrites d and is not tested
                                ' further, and the loop goes on to the next source row.
                                d = dbj.ExecuteSql5(sql)

                            End If

                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure, whether a missing lookup entry, a Nothing code reaching Trim, a parse
            ' error or a database error, stops the whole scan. Rows written before the failure
            ' stay written, and the error is rethrown with the method name prefixed and the
            ' original exception kept as its inner exception.
            Throw New Exception("DJIY06011112 " & ex.Message, ex)
        End Try
        ' Reached only after the loop finishes without an exception, including when every row was
        ' filtered out.
        rtn = True
Exit_P:

        ' The result is False only on the early exit for a missing table; every other outcome is
        ' True or an exception.
        Return rtn
    End Function

End Class
