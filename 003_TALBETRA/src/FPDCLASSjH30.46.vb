' Copies the records of one form from the two-dimensional string array JISYFDW2 into table
' JISY07002B, writing one table row per composite key. DJIY0600612 walks the array's second
' dimension, which holds the records. It keeps each record whose form id is Y06006, whose column 3
' is 03 and whose year falls in the caller's range. For each kept record it builds a CHKKEY string
' and merges in a companion record fetched with ワーク参照1, plus two single values from ワーク参照2. It
' also looks up names through Refer and runs an UPDATE on that key through dbj. When the UPDATE
' result is zero or less it runs an INSERT with the same values. JISYFDW2 and dbj are shared state
' and must both be set before the call.
Imports System.Web
Imports System.Data.SqlClient
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The two range parameters are compared as strings against the string form of a parsed date,
    ''' so callers must pass them in that same text form. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes unquoted into SQL as
    ''' TCD and verbatim into the key. The function returns False only when JISYFDW2 is Nothing and
    ''' True once every record has been visited. Any other failure is thrown rather than returned.
    ''' </summary>
    Function DJIY0600612(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Preset to False so that the early exit at EXITTRY returns False without further work.
        DJIY0600612 = False

        Try
            ' With no array there is nothing to copy. Jumping to EXITTRY skips the final
            ' assignment to True, so the caller can tell this case apart from a completed run.
            If JISYFDW2 Is Nothing Then
                DJIY0600612 = False
                GoTo EXITTRY
            End If

            ' FIL_NO holds the SQL text and is cleared before each statement is built. CHKkey is
            ' recomputed for every matching record and then shared by the UPDATE's WHERE clause
            ' and the INSERT.
            Dim FIL_NO As String = ""
            Dim CHKkey As String = ""
            ' WW_NENDO is the eight-character yyyy0101 text built from the record's year column.
            ' Its only other use is the non-blank guards before each Refer call, and it is never
            ' blank there.
            Dim WW_NENDO As String
            ' These nine hold the code cells of the record's nine slots. Slots 1 to 4 are read for
            ' every matching record and slots 5 to 9 only after the ワーク有 check. Every read of any
            ' of them happens inside that check, so none is used unassigned.
            Dim WW_J300101 As String
            Dim WW_J300102 As String
            Dim WW_J300103 As String
            Dim WW_J300104 As String
            Dim WW_J300105 As String
            Dim WW_J300106 As String
            Dim WW_J300107 As String
            Dim WW_J300108 As String
            Dim WW_J300109 As String
            ' These hold the nine slot codes of the companion record, taken from WW_DATA04
            ' positions 2, 6, 10 and so on up to 34.
            Dim WW_J400101 As String
            Dim WW_J400102 As String
            Dim WW_J400103 As String
            Dim WW_J400104 As String
            Dim WW_J400105 As String
            Dim WW_J400106 As String
            Dim WW_J400107 As String
            Dim WW_J400108 As String
            Dim WW_J400109 As String

            ' The first index of JISYFDW2 selects a field and the second selects a record, so
            ' GetLength(1) is the record count. Any record that gets written has its fields read
            ' up to index 50, so the first dimension must be at least 51 long.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The loop ends at the first record with an empty or Nothing year field. Records
                ' after such a gap are never visited, even if they hold data.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                ' The year field holds a two-digit year offset from 2000. For example, "23" gives
                ' Val 23, plus 2000 is 2023, formatted as "2023" and followed by "0101", giving
                ' "20230101". A non-numeric field makes Val return 0, which gives "20000101".
                WW_NENDO = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The yyyy0101 text is reshaped to yyyy/01/01 and parsed. Assigning the resulting
                ' Date to a String converts it with the current culture, and that converted text
                ' is what the range test, NENDO column and Refer filters all use. Because month
                ' and day are always 01, the range test effectively compares years.
                Dim WW_NENDOym As String = DateTime.Parse(WW_NENDO.Substring(0, 4) & "/" & WW_NENDO.Substring(4, 2) & "/" & WW_NENDO.Substring(6, 2))

                ' A record qualifies only when field 7 is exactly Y06006, field 3 is exactly 03,
                ' and its year text lies between the two parameters inclusive. And, unlike
                ' AndAlso, evaluates all four comparisons.
                If JISYFDW2(7, i) = "Y06006" And
                        JISYFDW2(3, i) = "03" And
                        WW_NENDOym >= g開始年度 And
                        WW_NENDOym <= g終了年度 Then

                    ' The division part of the key is fixed. Integer.Parse("00").ToString("00")
                    ' just yields "00" again, so every key ends in two zeros.
                    Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim wDIV As String = "00"
                    ' The key is the 4-digit year, six zeros, the prefecture text exactly as
                    ' passed, the HCD field padded to at least three digits, then "00". For
                    ' example, year 2023, prefecture "13" and HCD "5" give "2023000000" & "13" &
                    ' "005" & "00" = "20230000001300500". Because the prefecture is not padded,
                    ' "13" and "013" produce different keys. An HCD of "1234" stays four digits,
                    ' since ToString("000") only pads.
                    CHKkey = DateTime.Parse(WW_NENDOym).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wDIV).ToString("00")

                    ' The nine slots of this record sit four fields apart, starting at field 10.
                    ' Each code field is followed by three numeric fields, so slot 1 uses fields
                    ' 10 to 13 and slot 4 uses fields 22 to 25.
                    WW_J300101 = JISYFDW2(10, i)
                    WW_J300102 = JISYFDW2(14, i)
                    WW_J300103 = JISYFDW2(18, i)
                    WW_J300104 = JISYFDW2(22, i)

                    ' The record is written only when ワーク有 returns True for its HCD field against
                    ' the filter built from the prefecture parameter and SEL=1. Otherwise nothing
                    ' is written for it, and the four codes just read are simply overwritten by
                    ' the next matching record.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then
                        ' The stride of four continues from here, so slots 5 to 9 start at fields
                        ' 26, 30, 34, 38 and 42.
                        WW_J300105 = JISYFDW2(26, i)
                        WW_J300106 = JISYFDW2(30, i)
                        WW_J300107 = JISYFDW2(34, i)
                        WW_J300108 = JISYFDW2(38, i)
                        WW_J300109 = JISYFDW2(42, i)
                        ' WW_DATA04 receives the companion record's fields. The reads below reach
                        ' index 45, so it must hold at least 46 elements. A shorter array raises
                        ' an index error, which the Catch wraps and rethrows, ending the run.
                        Dim WW_DATA04() As String

                        ' The filter is built from the record's own raw year, TCD and HCD fields,
                        ' not from the padded or converted forms used in the key. The position
                        ' argument passed is i + 1.
                        WW_DATA04 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06006 AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The companion record follows the same slot layout shifted to start at
                        ' index 2 instead of 10. Slot n's code is at 2 + 4 × (n − 1), so slot 9 is
                        ' at 34, and its three numbers follow.
                        WW_J400101 = WW_DATA04(2)
                        WW_J400102 = WW_DATA04(6)
                        WW_J400103 = WW_DATA04(10)
                        WW_J400104 = WW_DATA04(14)
                        WW_J400105 = WW_DATA04(18)
                        WW_J400106 = WW_DATA04(22)
                        WW_J400107 = WW_DATA04(26)
                        WW_J400108 = WW_DATA04(30)
                        WW_J400109 = WW_DATA04(34)

                        '更新
                        FIL_NO = ""
                        ' The UPDATE is tried first. Only if it reports no affected row does the
                        ' INSERT below run, so an existing key is refreshed in place rather than
                        ' duplicated.
                        FIL_NO &= "UPDATE JISY07002B"
                        FIL_NO &= "   SET "
                        ' This writes the culture-formatted date text from the year conversion,
                        ' quoted as a string literal.
                        FIL_NO &= "NENDO = '" & WW_NENDOym & "'"
                        ' TUKI is always cleared. Only yearly records are written here.
                        FIL_NO &= ",TUKI = null"
                        ' The prefecture parameter is spliced without quotes, so it must already
                        ' be valid SQL literal text.
                        FIL_NO &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The HCD column is written the same way as the HCD part of CHKkey: Val of
                        ' the field, padded to three digits.
                        FIL_NO &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is always the literal 00, matching the "00" that ends every key.
                        FIL_NO &= ",DIV = 00"
                        ' CHKKEY is rewritten with the same value that the WHERE clause matches,
                        ' so a successful UPDATE leaves it unchanged.
                        FIL_NO &= ",CHKKEY = '" & CHKkey & "'"
                        ' Val reads leading digits and returns 0 for blank or non-numeric text, so
                        ' empty numeric fields are stored as 0 instead of raising an error.
                        FIL_NO &= ",J3021 = " & Val(JISYFDW2(8, i))
                        FIL_NO &= ",J3031 = " & Val(JISYFDW2(9, i))
                        ' Each single quote is doubled so that a quote inside the code cannot end
                        ' the SQL string literal early.
                        FIL_NO &= ",J300101 = '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                        ' Each slot code is cut into three two-character pieces. For example,
                        ' "010203" gives "01", "02" and "03". A blank or whitespace-only code
                        ' gives three empty pieces.
                        FIL_NO &= ",J300201 = '" & If(WW_J300101.Trim <> "", Mid(WW_J300101, 1, 2).Replace("'", "''"), "") & "'"
                        ' Mid returns an empty string when the start position lies past the end. A
                        ' four-character code such as "0102" therefore gives "01", "02" and "".
                        FIL_NO &= ",J300301 = '" & If(WW_J300101.Trim <> "", Mid(WW_J300101, 3, 2).Replace("'", "''"), "") & "'"
                        ' Only the first six characters are used. For "0102030", this third piece
                        ' is "03" and the seventh character is ignored.
                        FIL_NO &= ",J300401 = '" & If(WW_J300101.Trim <> "", Mid(WW_J300101, 5, 2).Replace("'", "''"), "") & "'"
                        ' WW_NENDO always ends in "0101" and is never blank, so in practice only
                        ' the code decides whether Refer is called. A blank code stores an empty
                        ' name.
                        If WW_NENDO.Trim <> "" And WW_J300101.Trim <> "" Then
                            ' Refer is given the table 附表事業名, the column 中名称, and a filter on the
                            ' converted year, 区分=2 and the trimmed code. The pieces above use the
                            ' untrimmed code, so " 0102" splits into " 0", "10" and "2" but is
                            ' looked up here as "0102". Quotes in the returned name are doubled
                            ' before splicing.
                            FIL_NO &= ",J304001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J304001 = ''"
                        End If
                        ' The three numeric fields after each code field are copied through Val.
                        ' Only the middle one of the three is rescaled.
                        FIL_NO &= ",J304101 = " & Val(JISYFDW2(11, i))
                        ' The second numeric field is divided by 100000. For example, "1234567"
                        ' becomes 12.34567 and "50000" becomes 0.5. The result is a Double and
                        ' goes into the SQL as its text form.
                        FIL_NO &= ",J304401 = " & Val(JISYFDW2(12, i)) / 100000
                        ' The third numeric field of the slot is copied unscaled.
                        FIL_NO &= ",J304501 = " & Val(JISYFDW2(13, i))
                        ' Slot 2 starts at field 14, which is 10 + 4, and uses fields 14 to 17 in
                        ' the same pattern as slot 1.
                        FIL_NO &= ",J300102 = '" & Replace(JISYFDW2(14, i), "'", "''") & "'"
                        FIL_NO &= ",J300202 = '" & If(WW_J300102.Trim <> "", Mid(WW_J300102, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300302 = '" & If(WW_J300102.Trim <> "", Mid(WW_J300102, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300402 = '" & If(WW_J300102.Trim <> "", Mid(WW_J300102, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J300102.Trim <> "" Then
                            FIL_NO &= ",J304002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J304002 = ''"
                        End If
                        FIL_NO &= ",J304102 = " & Val(JISYFDW2(15, i))
                        FIL_NO &= ",J304402 = " & Val(JISYFDW2(16, i)) / 100000
                        FIL_NO &= ",J304502 = " & Val(JISYFDW2(17, i))
                        ' Slot 3 uses fields 18 to 21.
                        FIL_NO &= ",J300103 = '" & Replace(JISYFDW2(18, i), "'", "''") & "'"
                        FIL_NO &= ",J300203 = '" & If(WW_J300103.Trim <> "", Mid(WW_J300103, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300303 = '" & If(WW_J300103.Trim <> "", Mid(WW_J300103, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300403 = '" & If(WW_J300103.Trim <> "", Mid(WW_J300103, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J300103.Trim <> "" Then
                            FIL_NO &= ",J304003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J304003 = ''"
                        End If
                        FIL_NO &= ",J304103 = " & Val(JISYFDW2(19, i))
                        FIL_NO &= ",J304403 = " & Val(JISYFDW2(20, i)) / 100000
                        FIL_NO &= ",J304503 = " & Val(JISYFDW2(21, i))
                        ' Slot 4 uses fields 22 to 25. It is the last slot whose code was read
                        ' before the ワーク有 check.
                        FIL_NO &= ",J300104 = '" & Replace(JISYFDW2(22, i), "'", "''") & "'"
                        FIL_NO &= ",J300204 = '" & If(WW_J300104.Trim <> "", Mid(WW_J300104, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300304 = '" & If(WW_J300104.Trim <> "", Mid(WW_J300104, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300404 = '" & If(WW_J300104.Trim <> "", Mid(WW_J300104, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J300104.Trim <> "" Then
                            FIL_NO &= ",J304004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J304004 = ''"
                        End If
                        FIL_NO &= ",J304104 = " & Val(JISYFDW2(23, i))
                        FIL_NO &= ",J304404 = " & Val(JISYFDW2(24, i)) / 100000
                        FIL_NO &= ",J304504 = " & Val(JISYFDW2(25, i))
                        ' Slot 5 uses fields 26 to 29. Its code was read inside the ワーク有 branch,
                        ' as were the codes of slots 6 to 9.
                        FIL_NO &= ",J300105 = '" & Replace(JISYFDW2(26, i), "'", "''") & "'"
                        FIL_NO &= ",J300205 = '" & If(WW_J300105.Trim <> "", Mid(WW_J300105, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300305 = '" & If(WW_J300105.Trim <> "", Mid(WW_J300105, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300405 = '" & If(WW_J300105.Trim <> "", Mid(WW_J300105, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J300105.Trim <> "" Then
                            FIL_NO &= ",J304005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J304005 = ''"
                        End If
                        FIL_NO &= ",J304105 = " & Val(JISYFDW2(27, i))
                        FIL_NO &= ",J304405 = " & Val(JISYFDW2(28, i)) / 100000
                        FIL_NO &= ",J304505 = " & Val(JISYFDW2(29, i))
                        ' Slot 6 uses fields 30 to 33.
                        FIL_NO &= ",J300106 = '" & Replace(JISYFDW2(30, i), "'", "''") & "'"
                        FIL_NO &= ",J300206 = '" & If(WW_J300106.Trim <> "", Mid(WW_J300106, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300306 = '" & If(WW_J300106.Trim <> "", Mid(WW_J300106, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300406 = '" & If(WW_J300106.Trim <> "", Mid(WW_J300106, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J300106.Trim <> "" Then
                            FIL_NO &= ",J304006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J304006 = ''"
                        End If
                        FIL_NO &= ",J304106 = " & Val(JISYFDW2(31, i))
                        FIL_NO &= ",J304406 = " & Val(JISYFDW2(32, i)) / 100000
                        FIL_NO &= ",J304506 = " & Val(JISYFDW2(33, i))
                        ' Slot 7 uses fields 34 to 37.
                        FIL_NO &= ",J300107 = '" & Replace(JISYFDW2(34, i), "'", "''") & "'"
                        FIL_NO &= ",J300207 = '" & If(WW_J300107.Trim <> "", Mid(WW_J300107, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300307 = '" & If(WW_J300107.Trim <> "", Mid(WW_J300107, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300407 = '" & If(WW_J300107.Trim <> "", Mid(WW_J300107, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J300107.Trim <> "" Then
                            FIL_NO &= ",J304007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J304007 = ''"
                        End If
                        FIL_NO &= ",J304107 = " & Val(JISYFDW2(35, i))
                        FIL_NO &= ",J304407 = " & Val(JISYFDW2(36, i)) / 100000
                        FIL_NO &= ",J304507 = " & Val(JISYFDW2(37, i))
                        ' Slot 8 uses fields 38 to 41.
                        FIL_NO &= ",J300108 = '" & Replace(JISYFDW2(38, i), "'", "''") & "'"
                        FIL_NO &= ",J300208 = '" & If(WW_J300108.Trim <> "", Mid(WW_J300108, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300308 = '" & If(WW_J300108.Trim <> "", Mid(WW_J300108, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300408 = '" & If(WW_J300108.Trim <> "", Mid(WW_J300108, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J300108.Trim <> "" Then
                            FIL_NO &= ",J304008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J304008 = ''"
                        End If
                        FIL_NO &= ",J304108 = " & Val(JISYFDW2(39, i))
                        FIL_NO &= ",J304408 = " & Val(JISYFDW2(40, i)) / 100000
                        FIL_NO &= ",J304508 = " & Val(JISYFDW2(41, i))
                        ' Slot 9 uses fields 42 to 45, which ends the nine-slot block of this
                        ' record.
                        FIL_NO &= ",J300109 = '" & Replace(JISYFDW2(42, i), "'", "''") & "'"
                        FIL_NO &= ",J300209 = '" & If(WW_J300109.Trim <> "", Mid(WW_J300109, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300309 = '" & If(WW_J300109.Trim <> "", Mid(WW_J300109, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J300409 = '" & If(WW_J300109.Trim <> "", Mid(WW_J300109, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J300109.Trim <> "" Then
                            FIL_NO &= ",J304009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J304009 = ''"
                        End If
                        FIL_NO &= ",J304109 = " & Val(JISYFDW2(43, i))
                        FIL_NO &= ",J304409 = " & Val(JISYFDW2(44, i)) / 100000
                        FIL_NO &= ",J304509 = " & Val(JISYFDW2(45, i))
                        ' Fields 47 to 50 follow the slot block. Field 46 is skipped here and
                        ' written later as J3191, so this order must stay in step with the INSERT
                        ' below.
                        FIL_NO &= ",J3201 = " & Val(JISYFDW2(47, i))
                        FIL_NO &= ",J3205 = " & Val(JISYFDW2(48, i))
                        FIL_NO &= ",J3211 = " & Val(JISYFDW2(49, i))
                        FIL_NO &= ",J3215 = " & Val(JISYFDW2(50, i))

                        ' The companion record's first two values come before its slot block, in
                        ' the same way that fields 8 and 9 precede the slots of this record.
                        FIL_NO &= ",J4021 = " & Val(WW_DATA04(0))
                        FIL_NO &= ",J4031 = " & Val(WW_DATA04(1))
                        ' This is companion slot 1: code at index 2 and numbers at 3, 4 and 5. It
                        ' uses the same splitting, name lookup and scaling as this record's slots.
                        FIL_NO &= ",J400101 = '" & Replace(WW_DATA04(2), "'", "''") & "'"
                        FIL_NO &= ",J400201 = '" & If(WW_J400101.Trim <> "", Mid(WW_J400101, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400301 = '" & If(WW_J400101.Trim <> "", Mid(WW_J400101, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400401 = '" & If(WW_J400101.Trim <> "", Mid(WW_J400101, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J400101.Trim <> "" Then
                            FIL_NO &= ",J404001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J404001 = ''"
                        End If
                        FIL_NO &= ",J404101 = " & Val(WW_DATA04(3))
                        ' The middle number of each companion slot is scaled by 1/100000 in the
                        ' same way as in this record's slots.
                        FIL_NO &= ",J404401 = " & Val(WW_DATA04(4)) / 100000
                        FIL_NO &= ",J404501 = " & Val(WW_DATA04(5))
                        FIL_NO &= ",J400102 = '" & Replace(WW_DATA04(6), "'", "''") & "'"
                        FIL_NO &= ",J400202 = '" & If(WW_J400102.Trim <> "", Mid(WW_J400102, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400302 = '" & If(WW_J400102.Trim <> "", Mid(WW_J400102, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400402 = '" & If(WW_J400102.Trim <> "", Mid(WW_J400102, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J400102.Trim <> "" Then
                            FIL_NO &= ",J404002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J404002 = ''"
                        End If
                        FIL_NO &= ",J404102 = " & Val(WW_DATA04(7))
                        FIL_NO &= ",J404402 = " & Val(WW_DATA04(8)) / 100000
                        FIL_NO &= ",J404502 = " & Val(WW_DATA04(9))
                        ' Companion slot 3 uses indexes 10 to 13.
                        FIL_NO &= ",J400103 = '" & Replace(WW_DATA04(10), "'", "''") & "'"
                        FIL_NO &= ",J400203 = '" & If(WW_J400103.Trim <> "", Mid(WW_J400103, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400303 = '" & If(WW_J400103.Trim <> "", Mid(WW_J400103, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400403 = '" & If(WW_J400103.Trim <> "", Mid(WW_J400103, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J400103.Trim <> "" Then
                            FIL_NO &= ",J404003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J404003 = ''"
                        End If
                        FIL_NO &= ",J404103 = " & Val(WW_DATA04(11))
                        FIL_NO &= ",J404403 = " & Val(WW_DATA04(12)) / 100000
                        FIL_NO &= ",J404503 = " & Val(WW_DATA04(13))
                        FIL_NO &= ",J400104 = '" & Replace(WW_DATA04(14), "'", "''") & "'"
                        FIL_NO &= ",J400204 = '" & If(WW_J400104.Trim <> "", Mid(WW_J400104, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400304 = '" & If(WW_J400104.Trim <> "", Mid(WW_J400104, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400404 = '" & If(WW_J400104.Trim <> "", Mid(WW_J400104, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J400104.Trim <> "" Then
                            FIL_NO &= ",J404004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J404004 = ''"
                        End If
                        FIL_NO &= ",J404104 = " & Val(WW_DATA04(15))
                        FIL_NO &= ",J404404 = " & Val(WW_DATA04(16)) / 100000
                        FIL_NO &= ",J404504 = " & Val(WW_DATA04(17))
                        ' Companion slot 5 uses indexes 18 to 21.
                        FIL_NO &= ",J400105 = '" & Replace(WW_DATA04(18), "'", "''") & "'"
                        FIL_NO &= ",J400205 = '" & If(WW_J400105.Trim <> "", Mid(WW_J400105, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400305 = '" & If(WW_J400105.Trim <> "", Mid(WW_J400105, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400405 = '" & If(WW_J400105.Trim <> "", Mid(WW_J400105, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J400105.Trim <> "" Then
                            FIL_NO &= ",J404005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J404005 = ''"
                        End If
                        FIL_NO &= ",J404105 = " & Val(WW_DATA04(19))
                        FIL_NO &= ",J404405 = " & Val(WW_DATA04(20)) / 100000
                        FIL_NO &= ",J404505 = " & Val(WW_DATA04(21))
                        FIL_NO &= ",J400106 = '" & Replace(WW_DATA04(22), "'", "''") & "'"
                        FIL_NO &= ",J400206 = '" & If(WW_J400106.Trim <> "", Mid(WW_J400106, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400306 = '" & If(WW_J400106.Trim <> "", Mid(WW_J400106, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400406 = '" & If(WW_J400106.Trim <> "", Mid(WW_J400106, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J400106.Trim <> "" Then
                            FIL_NO &= ",J404006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J404006 = ''"
                        End If
                        FIL_NO &= ",J404106 = " & Val(WW_DATA04(23))
                        FIL_NO &= ",J404406 = " & Val(WW_DATA04(24)) / 100000
                        FIL_NO &= ",J404506 = " & Val(WW_DATA04(25))
                        ' Companion slot 7 uses indexes 26 to 29.
                        FIL_NO &= ",J400107 = '" & Replace(WW_DATA04(26), "'", "''") & "'"
                        FIL_NO &= ",J400207 = '" & If(WW_J400107.Trim <> "", Mid(WW_J400107, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400307 = '" & If(WW_J400107.Trim <> "", Mid(WW_J400107, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400407 = '" & If(WW_J400107.Trim <> "", Mid(WW_J400107, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J400107.Trim <> "" Then
                            FIL_NO &= ",J404007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J404007 = ''"
                        End If
                        FIL_NO &= ",J404107 = " & Val(WW_DATA04(27))
                        FIL_NO &= ",J404407 = " & Val(WW_DATA04(28)) / 100000
                        FIL_NO &= ",J404507 = " & Val(WW_DATA04(29))
                        FIL_NO &= ",J400108 = '" & Replace(WW_DATA04(30), "'", "''") & "'"
                        FIL_NO &= ",J400208 = '" & If(WW_J400108.Trim <> "", Mid(WW_J400108, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400308 = '" & If(WW_J400108.Trim <> "", Mid(WW_J400108, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400408 = '" & If(WW_J400108.Trim <> "", Mid(WW_J400108, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J400108.Trim <> "" Then
                            FIL_NO &= ",J404008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J404008 = ''"
                        End If
                        FIL_NO &= ",J404108 = " & Val(WW_DATA04(31))
                        FIL_NO &= ",J404408 = " & Val(WW_DATA04(32)) / 100000
                        FIL_NO &= ",J404508 = " & Val(WW_DATA04(33))
                        ' Companion slot 9 uses indexes 34 to 37, the last of the nine.
                        FIL_NO &= ",J400109 = '" & Replace(WW_DATA04(34), "'", "''") & "'"
                        FIL_NO &= ",J400209 = '" & If(WW_J400109.Trim <> "", Mid(WW_J400109, 1, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400309 = '" & If(WW_J400109.Trim <> "", Mid(WW_J400109, 3, 2).Replace("'", "''"), "") & "'"
                        FIL_NO &= ",J400409 = '" & If(WW_J400109.Trim <> "", Mid(WW_J400109, 5, 2).Replace("'", "''"), "") & "'"
                        If WW_NENDO.Trim <> "" And WW_J400109.Trim <> "" Then
                            FIL_NO &= ",J404009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            FIL_NO &= ",J404009 = ''"
                        End If
                        FIL_NO &= ",J404109 = " & Val(WW_DATA04(35))
                        FIL_NO &= ",J404409 = " & Val(WW_DATA04(36)) / 100000
                        FIL_NO &= ",J404509 = " & Val(WW_DATA04(37))
                        ' Indexes 39 to 42 follow the slot block. Index 38 is written further down
                        ' as J4191, mirroring how field 46 of this record is handled.
                        FIL_NO &= ",J4201 = " & Val(WW_DATA04(39))
                        FIL_NO &= ",J4205 = " & Val(WW_DATA04(40))
                        FIL_NO &= ",J4211 = " & Val(WW_DATA04(41))
                        FIL_NO &= ",J4215 = " & Val(WW_DATA04(42))

                        ' A single value is fetched from the REC=01 record with the same raw year,
                        ' TCD and HCD fields. The position argument passed is 1. Val turns a blank
                        ' or non-numeric result into 0.
                        FIL_NO &= ",J1191 = " & Val(ワーク参照2("JISYFDW2", "DATA63", "様式=Y06006 AND REC=01 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                        ' This is the same kind of lookup, taking DATA39 from the REC=02 record.
                        FIL_NO &= ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06006 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                        ' Field 46, set aside earlier, is written here.
                        FIL_NO &= ",J3191 = " & Val(JISYFDW2(46, i))
                        ' Index 38 of the companion record, set aside earlier, is written here.
                        FIL_NO &= ",J4191 = " & Val(WW_DATA04(38))
                        ' Indexes 43 to 45 are the last values read from the companion record.
                        ' They set the three J5 columns.
                        FIL_NO &= ",J5191 = " & Val(WW_DATA04(43))
                        FIL_NO &= ",J5211 = " & Val(WW_DATA04(44))
                        FIL_NO &= ",J5215 = " & Val(WW_DATA04(45))
                        ' Every written row has SEL reset to 0, whatever its previous value.
                        FIL_NO &= ",SEL = 0"
                        ' Today's date is concatenated as culture-formatted text without a time
                        ' part and quoted as a string.
                        FIL_NO &= ",CDATE = '" & Date.Today & "'"
                        ' The match is on CHKKEY alone. If several rows share the key, all of them
                        ' receive the same values.
                        FIL_NO &= " WHERE "
                        FIL_NO &= "CHKKEY = '" & CHKkey & "'"

                        ' CInt converts the result of ExecuteSql5. A result of zero or less is
                        ' taken to mean that no row holds this key, which sends control to the
                        ' INSERT. Any positive result means the row already existed and nothing
                        ' else is written. A result that cannot be converted throws and ends the
                        ' run.
                        If CInt(dbj.ExecuteSql5(FIL_NO)) <= 0 Then

                            '追加
                            FIL_NO = ""
                            ' The INSERT names its columns explicitly. Every column added to this
                            ' list needs a value at the same position in the Values list below, or
                            ' the values shift into the wrong columns.
                            FIL_NO &= "Insert Into JISY07002B"
                            FIL_NO &= "  ("
                            ' The six key and identity columns come first, in the same order as
                            ' their values at the top of the Values list.
                            FIL_NO &= "NENDO"
                            FIL_NO &= ",TUKI"
                            FIL_NO &= ",TCD"
                            FIL_NO &= ",HCD"
                            FIL_NO &= ",DIV"
                            FIL_NO &= ",CHKKEY"
                            FIL_NO &= ",J3021"
                            FIL_NO &= ",J3031"
                            FIL_NO &= ",J300101"
                            FIL_NO &= ",J300201"
                            FIL_NO &= ",J300301"
                            FIL_NO &= ",J300401"
                            FIL_NO &= ",J304001"
                            FIL_NO &= ",J304101"
                            FIL_NO &= ",J304401"
                            FIL_NO &= ",J304501"
                            FIL_NO &= ",J300102"
                            FIL_NO &= ",J300202"
                            FIL_NO &= ",J300302"
                            FIL_NO &= ",J300402"
                            FIL_NO &= ",J304002"
                            FIL_NO &= ",J304102"
                            FIL_NO &= ",J304402"
                            FIL_NO &= ",J304502"
                            FIL_NO &= ",J300103"
                            FIL_NO &= ",J300203"
                            FIL_NO &= ",J300303"
                            FIL_NO &= ",J300403"
                            FIL_NO &= ",J304003"
                            FIL_NO &= ",J304103"
                            FIL_NO &= ",J304403"
                            FIL_NO &= ",J304503"
                            FIL_NO &= ",J300104"
                            FIL_NO &= ",J300204"
                            FIL_NO &= ",J300304"
                            FIL_NO &= ",J300404"
                            FIL_NO &= ",J304004"
                            FIL_NO &= ",J304104"
                            FIL_NO &= ",J304404"
                            FIL_NO &= ",J304504"
                            FIL_NO &= ",J300105"
                            FIL_NO &= ",J300205"
                            FIL_NO &= ",J300305"
                            FIL_NO &= ",J300405"
                            FIL_NO &= ",J304005"
                            FIL_NO &= ",J304105"
                            FIL_NO &= ",J304405"
                            FIL_NO &= ",J304505"
                            FIL_NO &= ",J300106"
                            FIL_NO &= ",J300206"
                            FIL_NO &= ",J300306"
                            FIL_NO &= ",J300406"
                            FIL_NO &= ",J304006"
                            FIL_NO &= ",J304106"
                            FIL_NO &= ",J304406"
                            FIL_NO &= ",J304506"
                            FIL_NO &= ",J300107"
                            FIL_NO &= ",J300207"
                            FIL_NO &= ",J300307"
                            FIL_NO &= ",J300407"
                            FIL_NO &= ",J304007"
                            FIL_NO &= ",J304107"
                            FIL_NO &= ",J304407"
                            FIL_NO &= ",J304507"
                            FIL_NO &= ",J300108"
                            FIL_NO &= ",J300208"
                            FIL_NO &= ",J300308"
                            FIL_NO &= ",J300408"
                            FIL_NO &= ",J304008"
                            FIL_NO &= ",J304108"
                            FIL_NO &= ",J304408"
                            FIL_NO &= ",J304508"
                            FIL_NO &= ",J300109"
                            FIL_NO &= ",J300209"
                            FIL_NO &= ",J300309"
                            FIL_NO &= ",J300409"
                            FIL_NO &= ",J304009"
                            FIL_NO &= ",J304109"
                            FIL_NO &= ",J304409"
                            FIL_NO &= ",J304509"
                            FIL_NO &= ",J3201"
                            FIL_NO &= ",J3205"
                            FIL_NO &= ",J3211"
                            FIL_NO &= ",J3215"

                            ' The companion block of the column list starts here. It matches the
                            ' J4 assignments in the UPDATE.
                            FIL_NO &= ",J4021"
                            FIL_NO &= ",J4031"
                            FIL_NO &= ",J400101"
                            FIL_NO &= ",J400201"
                            FIL_NO &= ",J400301"
                            FIL_NO &= ",J400401"
                            FIL_NO &= ",J404001"
                            FIL_NO &= ",J404101"
                            FIL_NO &= ",J404401"
                            FIL_NO &= ",J404501"
                            FIL_NO &= ",J400102"
                            FIL_NO &= ",J400202"
                            FIL_NO &= ",J400302"
                            FIL_NO &= ",J400402"
                            FIL_NO &= ",J404002"
                            FIL_NO &= ",J404102"
                            FIL_NO &= ",J404402"
                            FIL_NO &= ",J404502"
                            FIL_NO &= ",J400103"
                            FIL_NO &= ",J400203"
                            FIL_NO &= ",J400303"
                            FIL_NO &= ",J400403"
                            FIL_NO &= ",J404003"
                            FIL_NO &= ",J404103"
                            FIL_NO &= ",J404403"
                            FIL_NO &= ",J404503"
                            FIL_NO &= ",J400104"
                            FIL_NO &= ",J400204"
                            FIL_NO &= ",J400304"
                            FIL_NO &= ",J400404"
                            FIL_NO &= ",J404004"
                            FIL_NO &= ",J404104"
                            FIL_NO &= ",J404404"
                            FIL_NO &= ",J404504"
                            FIL_NO &= ",J400105"
                            FIL_NO &= ",J400205"
                            FIL_NO &= ",J400305"
                            FIL_NO &= ",J400405"
                            FIL_NO &= ",J404005"
                            FIL_NO &= ",J404105"
                            FIL_NO &= ",J404405"
                            FIL_NO &= ",J404505"
                            FIL_NO &= ",J400106"
                            FIL_NO &= ",J400206"
                            FIL_NO &= ",J400306"
                            FIL_NO &= ",J400406"
                            FIL_NO &= ",J404006"
                            FIL_NO &= ",J404106"
                            FIL_NO &= ",J404406"
                            FIL_NO &= ",J404506"
                            FIL_NO &= ",J400107"
                            FIL_NO &= ",J400207"
                            FIL_NO &= ",J400307"
                            FIL_NO &= ",J400407"
                            FIL_NO &= ",J404007"
                            FIL_NO &= ",J404107"
                            FIL_NO &= ",J404407"
                            FIL_NO &= ",J404507"
                            FIL_NO &= ",J400108"
                            FIL_NO &= ",J400208"
                            FIL_NO &= ",J400308"
                            FIL_NO &= ",J400408"
                            FIL_NO &= ",J404008"
                            FIL_NO &= ",J404108"
                            FIL_NO &= ",J404408"
                            FIL_NO &= ",J404508"
                            FIL_NO &= ",J400109"
                            FIL_NO &= ",J400209"
                            FIL_NO &= ",J400309"
                            FIL_NO &= ",J400409"
                            FIL_NO &= ",J404009"
                            FIL_NO &= ",J404109"
                            FIL_NO &= ",J404409"
                            FIL_NO &= ",J404509"
                            FIL_NO &= ",J4201"
                            FIL_NO &= ",J4205"
                            FIL_NO &= ",J4211"
                            FIL_NO &= ",J4215"
                            ' The seven trailing columns are listed in the order J1191, J2191,
                            ' J3191, J4191, J5191, J5211, J5215. The values below follow that same
                            ' order.
                            FIL_NO &= ",J1191"
                            FIL_NO &= ",J2191"
                            FIL_NO &= ",J3191"
                            FIL_NO &= ",J4191"
                            FIL_NO &= ",J5191"
                            FIL_NO &= ",J5211"
                            FIL_NO &= ",J5215"
                            ' SEL and CDATE close the list, matching the last two values.
                            FIL_NO &= ",SEL"
                            FIL_NO &= ",CDATE"
                            ' The values from here on must line up one-to-one with the column list
                            ' above.
                            FIL_NO &= ") Values  ("
                            ' This is the same quoted date text as the UPDATE's NENDO.
                            FIL_NO &= " '" & WW_NENDOym & "'"
                            ' The null is positional and corresponds to TUKI.
                            FIL_NO &= ", null"
                            ' The prefecture goes in unquoted, exactly as in the UPDATE.
                            FIL_NO &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is padded to three digits, matching the HCD part of CHKkey.
                            FIL_NO &= "," & Val(JISYFDW2(2, i)).ToString("000")
                            FIL_NO &= "," & "00"
                            ' The stored key equals the UPDATE's WHERE value, so a later run over
                            ' the same record takes the UPDATE path.
                            FIL_NO &= ",'" & CHKkey & "'"
                            ' Fields 8 and 9 go into J3021 and J3031 through Val, so blank fields
                            ' become 0.
                            FIL_NO &= "," & Val(JISYFDW2(8, i))
                            FIL_NO &= "," & Val(JISYFDW2(9, i))
                            ' The slot 1 code is stored with its quotes doubled, followed by its
                            ' three pieces.
                            FIL_NO &= ", '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                            ' The pieces are computed again rather than reused from the UPDATE
                            ' text. They give the same result, because WW_J300101 has not changed.
                            FIL_NO &= ",'" & If(WW_J300101.Trim <> "", Mid(WW_J300101, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300101.Trim <> "", Mid(WW_J300101, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300101.Trim <> "", Mid(WW_J300101, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J300101.Trim <> "" Then
                                ' Refer is called a second time with the same arguments as in the
                                ' UPDATE, so each non-blank code costs two lookups on the INSERT
                                ' path.
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(JISYFDW2(11, i))
                            ' The middle number is scaled by 1/100000, as in the UPDATE.
                            FIL_NO &= "," & Val(JISYFDW2(12, i)) / 100000
                            FIL_NO &= "," & Val(JISYFDW2(13, i))
                            ' Slot 2 of this record, fields 14 to 17.
                            FIL_NO &= ", '" & Replace(JISYFDW2(14, i), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J300102.Trim <> "", Mid(WW_J300102, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300102.Trim <> "", Mid(WW_J300102, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300102.Trim <> "", Mid(WW_J300102, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J300102.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(JISYFDW2(15, i))
                            FIL_NO &= "," & Val(JISYFDW2(16, i)) / 100000
                            FIL_NO &= "," & Val(JISYFDW2(17, i))
                            FIL_NO &= ", '" & Replace(JISYFDW2(18, i), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J300103.Trim <> "", Mid(WW_J300103, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300103.Trim <> "", Mid(WW_J300103, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300103.Trim <> "", Mid(WW_J300103, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J300103.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(JISYFDW2(19, i))
                            FIL_NO &= "," & Val(JISYFDW2(20, i)) / 100000
                            FIL_NO &= "," & Val(JISYFDW2(21, i))
                            FIL_NO &= ", '" & Replace(JISYFDW2(22, i), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J300104.Trim <> "", Mid(WW_J300104, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300104.Trim <> "", Mid(WW_J300104, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300104.Trim <> "", Mid(WW_J300104, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J300104.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(JISYFDW2(23, i))
                            FIL_NO &= "," & Val(JISYFDW2(24, i)) / 100000
                            FIL_NO &= "," & Val(JISYFDW2(25, i))
                            ' Slot 5 of this record, fields 26 to 29.
                            FIL_NO &= ", '" & Replace(JISYFDW2(26, i), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J300105.Trim <> "", Mid(WW_J300105, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300105.Trim <> "", Mid(WW_J300105, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300105.Trim <> "", Mid(WW_J300105, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J300105.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(JISYFDW2(27, i))
                            FIL_NO &= "," & Val(JISYFDW2(28, i)) / 100000
                            FIL_NO &= "," & Val(JISYFDW2(29, i))
                            FIL_NO &= ", '" & Replace(JISYFDW2(30, i), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J300106.Trim <> "", Mid(WW_J300106, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300106.Trim <> "", Mid(WW_J300106, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300106.Trim <> "", Mid(WW_J300106, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J300106.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(JISYFDW2(31, i))
                            FIL_NO &= "," & Val(JISYFDW2(32, i)) / 100000
                            FIL_NO &= "," & Val(JISYFDW2(33, i))
                            FIL_NO &= ", '" & Replace(JISYFDW2(34, i), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J300107.Trim <> "", Mid(WW_J300107, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300107.Trim <> "", Mid(WW_J300107, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300107.Trim <> "", Mid(WW_J300107, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J300107.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(JISYFDW2(35, i))
                            FIL_NO &= "," & Val(JISYFDW2(36, i)) / 100000
                            FIL_NO &= "," & Val(JISYFDW2(37, i))
                            FIL_NO &= ", '" & Replace(JISYFDW2(38, i), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J300108.Trim <> "", Mid(WW_J300108, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300108.Trim <> "", Mid(WW_J300108, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300108.Trim <> "", Mid(WW_J300108, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J300108.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(JISYFDW2(39, i))
                            FIL_NO &= "," & Val(JISYFDW2(40, i)) / 100000
                            FIL_NO &= "," & Val(JISYFDW2(41, i))
                            ' Slot 9 of this record, fields 42 to 45.
                            FIL_NO &= ", '" & Replace(JISYFDW2(42, i), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J300109.Trim <> "", Mid(WW_J300109, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300109.Trim <> "", Mid(WW_J300109, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J300109.Trim <> "", Mid(WW_J300109, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J300109.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J300109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(JISYFDW2(43, i))
                            FIL_NO &= "," & Val(JISYFDW2(44, i)) / 100000
                            FIL_NO &= "," & Val(JISYFDW2(45, i))
                            ' Fields 47 to 50 map to J3201, J3205, J3211 and J3215. Field 46 waits
                            ' for J3191 near the end of the list.
                            FIL_NO &= "," & Val(JISYFDW2(47, i))
                            FIL_NO &= "," & Val(JISYFDW2(48, i))
                            FIL_NO &= "," & Val(JISYFDW2(49, i))
                            FIL_NO &= "," & Val(JISYFDW2(50, i))

                            ' The companion values start here, matching J4021 and J4031.
                            FIL_NO &= "," & Val(WW_DATA04(0))
                            FIL_NO &= "," & Val(WW_DATA04(1))
                            ' Companion slot 1 is index 2, with its numbers at 3, 4 and 5.
                            FIL_NO &= ", '" & Replace(WW_DATA04(2), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J400101.Trim <> "", Mid(WW_J400101, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400101.Trim <> "", Mid(WW_J400101, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400101.Trim <> "", Mid(WW_J400101, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J400101.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(WW_DATA04(3))
                            ' The companion middle number is scaled by 1/100000, as in the UPDATE.
                            FIL_NO &= "," & Val(WW_DATA04(4)) / 100000
                            FIL_NO &= "," & Val(WW_DATA04(5))
                            FIL_NO &= ", '" & Replace(WW_DATA04(6), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J400102.Trim <> "", Mid(WW_J400102, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400102.Trim <> "", Mid(WW_J400102, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400102.Trim <> "", Mid(WW_J400102, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J400102.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(WW_DATA04(7))
                            FIL_NO &= "," & Val(WW_DATA04(8)) / 100000
                            FIL_NO &= "," & Val(WW_DATA04(9))
                            FIL_NO &= ", '" & Replace(WW_DATA04(10), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J400103.Trim <> "", Mid(WW_J400103, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400103.Trim <> "", Mid(WW_J400103, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400103.Trim <> "", Mid(WW_J400103, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J400103.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(WW_DATA04(11))
                            FIL_NO &= "," & Val(WW_DATA04(12)) / 100000
                            FIL_NO &= "," & Val(WW_DATA04(13))
                            FIL_NO &= ", '" & Replace(WW_DATA04(14), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J400104.Trim <> "", Mid(WW_J400104, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400104.Trim <> "", Mid(WW_J400104, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400104.Trim <> "", Mid(WW_J400104, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J400104.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(WW_DATA04(15))
                            FIL_NO &= "," & Val(WW_DATA04(16)) / 100000
                            FIL_NO &= "," & Val(WW_DATA04(17))
                            ' Companion slot 5, indexes 18 to 21.
                            FIL_NO &= ", '" & Replace(WW_DATA04(18), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J400105.Trim <> "", Mid(WW_J400105, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400105.Trim <> "", Mid(WW_J400105, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400105.Trim <> "", Mid(WW_J400105, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J400105.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(WW_DATA04(19))
                            FIL_NO &= "," & Val(WW_DATA04(20)) / 100000
                            FIL_NO &= "," & Val(WW_DATA04(21))
                            FIL_NO &= ", '" & Replace(WW_DATA04(22), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J400106.Trim <> "", Mid(WW_J400106, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400106.Trim <> "", Mid(WW_J400106, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400106.Trim <> "", Mid(WW_J400106, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J400106.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(WW_DATA04(23))
                            FIL_NO &= "," & Val(WW_DATA04(24)) / 100000
                            FIL_NO &= "," & Val(WW_DATA04(25))
                            FIL_NO &= ", '" & Replace(WW_DATA04(26), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J400107.Trim <> "", Mid(WW_J400107, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400107.Trim <> "", Mid(WW_J400107, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400107.Trim <> "", Mid(WW_J400107, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J400107.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(WW_DATA04(27))
                            FIL_NO &= "," & Val(WW_DATA04(28)) / 100000
                            FIL_NO &= "," & Val(WW_DATA04(29))
                            FIL_NO &= ", '" & Replace(WW_DATA04(30), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J400108.Trim <> "", Mid(WW_J400108, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400108.Trim <> "", Mid(WW_J400108, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400108.Trim <> "", Mid(WW_J400108, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J400108.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(WW_DATA04(31))
                            FIL_NO &= "," & Val(WW_DATA04(32)) / 100000
                            FIL_NO &= "," & Val(WW_DATA04(33))
                            ' Companion slot 9, indexes 34 to 37.
                            FIL_NO &= ", '" & Replace(WW_DATA04(34), "'", "''") & "'"
                            FIL_NO &= ",'" & If(WW_J400109.Trim <> "", Mid(WW_J400109, 1, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400109.Trim <> "", Mid(WW_J400109, 3, 2).Replace("'", "''"), "") & "'"
                            FIL_NO &= ",'" & If(WW_J400109.Trim <> "", Mid(WW_J400109, 5, 2).Replace("'", "''"), "") & "'"
                            If WW_NENDO.Trim <> "" And WW_J400109.Trim <> "" Then
                                FIL_NO &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WW_NENDOym & "' AND 区分=2 AND CD='" & WW_J400109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                FIL_NO &= ",''"
                            End If
                            FIL_NO &= "," & Val(WW_DATA04(35))
                            FIL_NO &= "," & Val(WW_DATA04(36)) / 100000
                            FIL_NO &= "," & Val(WW_DATA04(37))

                            ' Indexes 39 to 42 go to J4201 through J4215. Index 38 is deferred to
                            ' the J4191 position.
                            FIL_NO &= "," & Val(WW_DATA04(39))
                            FIL_NO &= "," & Val(WW_DATA04(40))
                            FIL_NO &= "," & Val(WW_DATA04(41))
                            FIL_NO &= "," & Val(WW_DATA04(42))

                            ' The REC=01 and REC=02 lookups are repeated rather than reused from
                            ' the UPDATE, so each costs a second call on this path.
                            FIL_NO &= "," & Val(ワーク参照2("JISYFDW2", "DATA63", "様式=Y06006 AND REC=01 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                            FIL_NO &= "," & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06006 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                            ' Field 46 goes to J3191, then index 38 goes to J4191.
                            FIL_NO &= "," & Val(JISYFDW2(46, i))
                            FIL_NO &= "," & Val(WW_DATA04(38))
                            FIL_NO &= "," & Val(WW_DATA04(43))
                            FIL_NO &= "," & Val(WW_DATA04(44))
                            FIL_NO &= "," & Val(WW_DATA04(45))
                            ' SEL is inserted as 0, matching the UPDATE path.
                            FIL_NO &= "," & "0"
                            ' CDATE is today's date as culture-formatted text, the same value the
                            ' UPDATE would have written.
                            FIL_NO &= ", '" & Date.Today & "'"
                            ' This closes the Values list. Its count must equal the column count
                            ' above.
                            FIL_NO &= ")"

                            ' The loop continues whatever count the INSERT returns. Only an
                            ' exception interrupts the pass over the remaining records.
                            Dim WW_CNT As Integer = dbj.ExecuteSql5(FIL_NO)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception. Records after the failing one are not processed in this call.
            Throw New Exception("DJIY0600612 " & ex.Message, ex)
        End Try

        ' This is reached only after the loop ends normally, either past the last record or at the
        ' first empty year field.
        DJIY0600612 = True
' This is the target of the early exit when JISYFDW2 is Nothing. The return value stays False
' there.
EXITTRY:
    End Function

End Class
