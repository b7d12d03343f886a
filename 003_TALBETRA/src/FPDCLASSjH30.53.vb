' Copies the work array JISYFDW2 into table JISY07012, making one record per qualifying row with
' an update-then-insert keyed on CHKKEY. The method walks the array's rows and keeps those whose
' column 7 is Y06011 and column 3 is 03, and whose derived year falls in the caller's range. Each
' kept row must also pass a ワーク有 check against 保険者マスタ. The row's own columns feed the J3 fields, a
' ワーク参照1 lookup of the matching REC=04 record feeds the J4 and J5 fields, and two ワーク参照2 lookups
' supply J1191 and J2191. Refer supplies a 中名称 from 附表事業名 for each non-blank code, and JISYFDW2
' and dbj are class state that must be set before the call.
Imports System.Data.SqlClient
Imports System.Math
Imports TALBETRA.CmnCls

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False without touching the database when JISYFDW2 is Nothing, returns True once the
    ''' loop finishes, and throws a wrapped exception on any failure. g開始年度 and g終了年度 bound the year
    ''' as text and are compared as strings. They must therefore use the same text format a Date
    ''' gets when converted to String here. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes as given, without padding or
    ''' quoting, into TCD, CHKKEY and the 保険者マスタ filter.
    ''' </summary>
    Public Function DJIY0601112(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '事業主が負担すべき認定こども園等の利用に要する費用の額の徴収（返戻金相殺）
        'Y06011
        Dim rtn As Boolean = False
        ' Any exception from parsing, array indexing, the lookups or SQL execution ends the whole
        ' run at the current row. Statements already executed for earlier rows have run by then,
        ' and nothing in this method undoes them.
        Try
            ' Exit Function skips the Return at the end, so the caller receives the function's
            ' default value, False, rather than reading rtn.
            If JISYFDW2 Is Nothing Then
                rtn = False
                Exit Function
            End If

            ' One buffer is reused for every statement. It is cleared before each UPDATE and again
            ' before each INSERT, so text from a previous row or statement does not carry over.
            Dim SQL As String = ""
            ' The array is indexed (column, row): dimension 1 counts rows and dimension 0 holds a
            ' row's fields, so JISYFDW2(k, i) is field k of row i. Columns 0 through 42 of each
            ' kept row are read, so dimension 0 must hold at least 43 entries.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1  ' 行　(保険者)
                ' The first row whose column 0 is Nothing or empty ends the scan. Rows after that
                ' gap are never examined even if they hold data, so the array is expected to be
                ' filled from row 0 without gaps.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                ' Column 0 holds the year minus 2000 and becomes an eight-character yyyyMMdd
                ' string for 1 January. For example, "23" gives Val 23, then 2023, then
                ' "20230101". A non-numeric cell gives Val 0 and so "20000101", which means NENDO
                ' is never empty.
                Dim NENDO As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' DateTime.Parse needs the slashed form built from the substrings. Assigning the
                ' Date to a String converts it with the current culture's short date format
                ' because the time is midnight; under a Japanese culture "20230101" becomes
                ' "2023/01/01". This text is what gets range-checked, written to NENDO and placed
                ' in every 附表事業名 filter.
                Dim g年度 As String = DateTime.Parse(NENDO.Substring(0, 4) & "/" & NENDO.Substring(4, 2) & "/" & NENDO.Substring(6, 2))
                ' The three conditions are joined with And, so all of them are evaluated for each
                ' row. The year test is a string comparison, not a date comparison: with bounds
                ' "2022/01/01" and "2024/01/01", "2023/01/01" passes and "2025/01/01" fails. It
                ' orders correctly only while the bounds and g年度 share the same fixed-width
                ' format.
                If JISYFDW2(7, i) = "Y06011" And JISYFDW2(3, i) = "03" And g年度 >= g開始年度 And g年度 <= g終了年度 Then
                    ' An unpadded copy of the prefecture argument, used only in building CHKKEY.
                    Dim g都道府県コード番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The office code is fixed at "00"; it reaches CHKKEY as two digits and is
                    ' written to DIV as the literal 00.
                    Dim g事業所コード番号 As String = "00"
                    ' CHKKEY is built from the year, six zeros, the prefecture argument, column 2
                    ' padded to three digits and the two-digit office code. For example, year
                    ' "2023/01/01", prefecture "47" and column 2 "19" give "2023" & "000000" &
                    ' "47" & "019" & "00" = "20230000004701900". The prefecture is not padded, so
                    ' a one-character argument yields a shorter key, and a column 2 value above
                    ' 999 makes it longer.
                    Dim CHKKEY As String = DateTime.Parse(g年度).ToString("yyyy") & "000000" & g都道府県コード番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(g事業所コード番号).ToString("00")
                    ' The seven J3 code slots are filled in the order B1, B2, B3, B4, A, B5, B6
                    ' from columns 10, 14, 18, 22, 26, 30 and 34. Each code column is followed by
                    ' three numeric columns belonging to the same slot.
                    Dim A区分 As String
                    Dim B1区分マスタ As String
                    Dim B2区分マスタ As String
                    Dim B3区分マスタ As String
                    Dim B4区分マスタ As String
                    Dim B5区分マスタ As String
                    Dim B6区分マスタ As String

                    ' B1 to B4 are read before the 保険者マスタ check, while A, B5 and B6 are read only
                    ' after it passes. All seven are used only inside that branch.
                    B1区分マスタ = JISYFDW2(10, i)
                    B2区分マスタ = JISYFDW2(14, i)
                    B3区分マスタ = JISYFDW2(18, i)
                    B4区分マスタ = JISYFDW2(22, i)

                    ' A kept row is written only when ワーク有 returns True for column 2 with the
                    ' filter TCD equal to the prefecture argument and SEL=1. Otherwise the row is
                    ' skipped without any message and the loop continues. The filter uses the
                    ' argument, not the row's column 1.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        ' Column 26 fills slot 05 of the J3 block, between B4 (slot 04) and B5
                        ' (slot 06).
                        A区分 = JISYFDW2(26, i)
                        B5区分マスタ = JISYFDW2(30, i)
                        B6区分マスタ = JISYFDW2(34, i)

                        ' 様式=Y06011 AND REC=04 AND NENDO=23 AND TCD=47 AND HCD=019 
                        Dim ary As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06011 AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' ワーク参照1 receives the row's columns 0 to 2 as NENDO, TCD and HCD, with 様式
                        ' Y06011 and REC 04, plus i + 1. ary(0) through ary(37) are read
                        ' afterwards, so the returned array needs at least 38 elements or the
                        ' indexing throws into the Catch. Its seven codes sit at 2, 6, 10, 14, 18,
                        ' 22 and 26, each followed by three numbers, the same stride of four as
                        ' the main row.
                        Dim B1区分の再掲分 As String = ary(2)
                        Dim B2区分の再掲分 As String = ary(6)
                        Dim B3区分 As String = ary(10)
                        Dim B4区分 As String = ary(14)
                        Dim B5区分 As String = ary(18)
                        Dim B6区分 As String = ary(22)
                        Dim C区分 As String = ary(26)

                        ' The UPDATE sets every column the INSERT below supplies, including NENDO,
                        ' TCD, HCD, DIV and CHKKEY, so both paths leave the same content. A column
                        ' added to one statement has to be added to the other.
                        SQL = ""
                        SQL = SQL & "UPDATE JISY07012"
                        SQL = SQL & "   SET "
                        ' NENDO receives the culture-formatted text in g年度, in quotes, not the
                        ' yyyyMMdd string held in the NENDO variable.
                        SQL = SQL & "NENDO = '" & g年度 & "'"
                        SQL = SQL & ",TUKI = null"
                        ' TCD, HCD and DIV are written without quotes, so the SQL text carries
                        ' them as numeric literals. HCD appears as, for example, 019 and DIV as
                        ' 00, while CHKKEY keeps the padded digits as quoted text.
                        SQL = SQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        SQL = SQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        SQL = SQL & ",DIV = 00"
                        ' CHKKEY is set to the same value it is matched on in the WHERE clause, so
                        ' the key never changes through the update.
                        SQL = SQL & ",CHKKEY = '" & SqlStr(CHKKEY) & "'"
                        ' Columns 8 and 9 go to J3021 and J3031 as numbers. Val reads the leading
                        ' numeric part of the text and yields 0 for empty or non-numeric cells, so
                        ' a blank cell becomes 0 rather than NULL.
                        SQL = SQL & ",J3021 = " & Val(JISYFDW2(8, i))
                        SQL = SQL & ",J3031 = " & Val(JISYFDW2(9, i))
                        ' Slot 01 of the J3 block: J300101 stores the raw code from column 10, and
                        ' the next three columns store its characters 1–2, 3–4 and 5–6.
                        SQL = SQL & ",J300101 = '" & SqlStr(JISYFDW2(10, i)) & "'"
                        ' Mid cuts the code into two-character pieces: "010203" gives "01", "02"
                        ' and "03". A four-character "0102" gives "01", "02" and an empty third
                        ' piece, because Mid returns "" past the end. A blank or all-space code
                        ' stores three empty strings. The pieces are taken from the untrimmed
                        ' code, so a leading space shifts them. Trim requires a non-Nothing cell;
                        ' a Nothing cell raises an exception that ends in the Catch.
                        SQL = SQL & ",J300201 = '" & SqlStr(If(B1区分マスタ.Trim <> "", Mid(B1区分マスタ, 1, 2), "")) & "'"
                        SQL = SQL & ",J300301 = '" & SqlStr(If(B1区分マスタ.Trim <> "", Mid(B1区分マスタ, 3, 2), "")) & "'"
                        SQL = SQL & ",J300401 = '" & SqlStr(If(B1区分マスタ.Trim <> "", Mid(B1区分マスタ, 5, 2), "")) & "'"
                        ' NENDO is always eight characters here, so whether the name is looked up
                        ' depends only on the code being non-blank. A blank code stores an empty
                        ' name and issues no lookup.
                        If NENDO.Trim <> "" And B1区分マスタ.Trim <> "" Then
                            ' Refer fetches 中名称 from 附表事業名 for the year text in g年度, 区分=2 and the
                            ' trimmed code, and the result is quoted into J304001. Every slot
                            ' repeats this lookup, giving seven per block and fourteen for the
                            ' UPDATE text.
                            SQL = SQL & ",J304001 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B1区分マスタ.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J304001 = ''"
                        End If
                        ' The three numbers after the code column (11, 12, 13) go to J304101,
                        ' J304401 and J304501.
                        SQL = SQL & ",J304101 = " & Val(JISYFDW2(11, i))
                        ' The middle number of each slot is divided by 100000: a cell of "12345"
                        ' becomes 0.12345 and "100000" becomes 1. The first and third numbers are
                        ' stored unscaled, and the same factor applies to the middle number of
                        ' every slot in both blocks.
                        SQL = SQL & ",J304401 = " & Val(JISYFDW2(12, i)) / 100000
                        SQL = SQL & ",J304501 = " & Val(JISYFDW2(13, i))
                        ' Slot 02 repeats the slot 01 pattern with code column 14 and numbers 15
                        ' to 17.
                        SQL = SQL & ",J300102 = '" & SqlStr(JISYFDW2(14, i)) & "'"
                        SQL = SQL & ",J300202 = '" & SqlStr(If(B2区分マスタ.Trim <> "", Mid(B2区分マスタ, 1, 2), "")) & "'"
                        SQL = SQL & ",J300302 = '" & SqlStr(If(B2区分マスタ.Trim <> "", Mid(B2区分マスタ, 3, 2), "")) & "'"
                        SQL = SQL & ",J300402 = '" & SqlStr(If(B2区分マスタ.Trim <> "", Mid(B2区分マスタ, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And B2区分マスタ.Trim <> "" Then
                            SQL = SQL & ",J304002 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B2区分マスタ.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J304002 = ''"
                        End If
                        SQL = SQL & ",J304102 = " & Val(JISYFDW2(15, i))
                        SQL = SQL & ",J304402 = " & Val(JISYFDW2(16, i)) / 100000
                        SQL = SQL & ",J304502 = " & Val(JISYFDW2(17, i))
                        ' Slot 03: code column 18, numbers 19 to 21.
                        SQL = SQL & ",J300103 = '" & SqlStr(JISYFDW2(18, i)) & "'"
                        SQL = SQL & ",J300203 = '" & SqlStr(If(B3区分マスタ.Trim <> "", Mid(B3区分マスタ, 1, 2), "")) & "'"
                        SQL = SQL & ",J300303 = '" & SqlStr(If(B3区分マスタ.Trim <> "", Mid(B3区分マスタ, 3, 2), "")) & "'"
                        SQL = SQL & ",J300403 = '" & SqlStr(If(B3区分マスタ.Trim <> "", Mid(B3区分マスタ, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And B3区分マスタ.Trim <> "" Then
                            SQL = SQL & ",J304003 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B3区分マスタ.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J304003 = ''"
                        End If
                        SQL = SQL & ",J304103 = " & Val(JISYFDW2(19, i))
                        SQL = SQL & ",J304403 = " & Val(JISYFDW2(20, i)) / 100000
                        SQL = SQL & ",J304503 = " & Val(JISYFDW2(21, i))
                        ' Slot 04: code column 22, numbers 23 to 25.
                        SQL = SQL & ",J300104 = '" & SqlStr(JISYFDW2(22, i)) & "'"
                        SQL = SQL & ",J300204 = '" & SqlStr(If(B4区分マスタ.Trim <> "", Mid(B4区分マスタ, 1, 2), "")) & "'"
                        SQL = SQL & ",J300304 = '" & SqlStr(If(B4区分マスタ.Trim <> "", Mid(B4区分マスタ, 3, 2), "")) & "'"
                        SQL = SQL & ",J300404 = '" & SqlStr(If(B4区分マスタ.Trim <> "", Mid(B4区分マスタ, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And B4区分マスタ.Trim <> "" Then
                            SQL = SQL & ",J304004 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B4区分マスタ.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J304004 = ''"
                        End If
                        SQL = SQL & ",J304104 = " & Val(JISYFDW2(23, i))
                        SQL = SQL & ",J304404 = " & Val(JISYFDW2(24, i)) / 100000
                        SQL = SQL & ",J304504 = " & Val(JISYFDW2(25, i))
                        ' Slot 05 takes its code from A区分 (column 26) and numbers 27 to 29, so the
                        ' A code sits between the B4 and B5 codes in the table.
                        SQL = SQL & ",J300105 = '" & SqlStr(JISYFDW2(26, i)) & "'"
                        SQL = SQL & ",J300205 = '" & SqlStr(If(A区分.Trim <> "", Mid(A区分, 1, 2), "")) & "'"
                        SQL = SQL & ",J300305 = '" & SqlStr(If(A区分.Trim <> "", Mid(A区分, 3, 2), "")) & "'"
                        SQL = SQL & ",J300405 = '" & SqlStr(If(A区分.Trim <> "", Mid(A区分, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And A区分.Trim <> "" Then
                            SQL = SQL & ",J304005 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(A区分.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J304005 = ''"
                        End If
                        SQL = SQL & ",J304105 = " & Val(JISYFDW2(27, i))
                        SQL = SQL & ",J304405 = " & Val(JISYFDW2(28, i)) / 100000
                        SQL = SQL & ",J304505 = " & Val(JISYFDW2(29, i))
                        ' Slot 06: B5 code from column 30, numbers 31 to 33.
                        SQL = SQL & ",J300106 = '" & SqlStr(JISYFDW2(30, i)) & "'"
                        SQL = SQL & ",J300206 = '" & SqlStr(If(B5区分マスタ.Trim <> "", Mid(B5区分マスタ, 1, 2), "")) & "'"
                        SQL = SQL & ",J300306 = '" & SqlStr(If(B5区分マスタ.Trim <> "", Mid(B5区分マスタ, 3, 2), "")) & "'"
                        SQL = SQL & ",J300406 = '" & SqlStr(If(B5区分マスタ.Trim <> "", Mid(B5区分マスタ, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And B5区分マスタ.Trim <> "" Then
                            SQL = SQL & ",J304006 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B5区分マスタ.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J304006 = ''"
                        End If
                        SQL = SQL & ",J304106 = " & Val(JISYFDW2(31, i))
                        SQL = SQL & ",J304406 = " & Val(JISYFDW2(32, i)) / 100000
                        SQL = SQL & ",J304506 = " & Val(JISYFDW2(33, i))
                        ' Slot 07: B6 code from column 34, numbers 35 to 37.
                        SQL = SQL & ",J300107 = '" & SqlStr(JISYFDW2(34, i)) & "'"
                        SQL = SQL & ",J300207 = '" & SqlStr(If(B6区分マスタ.Trim <> "", Mid(B6区分マスタ, 1, 2), "")) & "'"
                        SQL = SQL & ",J300307 = '" & SqlStr(If(B6区分マスタ.Trim <> "", Mid(B6区分マスタ, 3, 2), "")) & "'"
                        SQL = SQL & ",J300407 = '" & SqlStr(If(B6区分マスタ.Trim <> "", Mid(B6区分マスタ, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And B6区分マスタ.Trim <> "" Then
                            SQL = SQL & ",J304007 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B6区分マスタ.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J304007 = ''"
                        End If
                        SQL = SQL & ",J304107 = " & Val(JISYFDW2(35, i))
                        SQL = SQL & ",J304407 = " & Val(JISYFDW2(36, i)) / 100000
                        SQL = SQL & ",J304507 = " & Val(JISYFDW2(37, i))
                        ' Columns 39 to 42 go to J3201, J3205, J3211 and J3215. Column 38, which
                        ' lies between them and the slots, is written later as J3191.
                        SQL = SQL & ",J3201 = " & Val(JISYFDW2(39, i))
                        SQL = SQL & ",J3205 = " & Val(JISYFDW2(40, i))
                        SQL = SQL & ",J3211 = " & Val(JISYFDW2(41, i))
                        SQL = SQL & ",J3215 = " & Val(JISYFDW2(42, i))
                        ' The J4 block repeats the J3 layout using the REC=04 array. ary(0) and
                        ' ary(1) become J4021 and J4031, and each slot's code and three numbers
                        ' follow at stride four.
                        SQL = SQL & ",J4021 = " & Val(ary(0))
                        SQL = SQL & ",J4031 = " & Val(ary(1))
                        ' Slot 01 of the J4 block: code ary(2), numbers ary(3) to ary(5).
                        SQL = SQL & ",J400101 = '" & SqlStr(ary(2)) & "'"
                        SQL = SQL & ",J400201 = '" & SqlStr(If(B1区分の再掲分.Trim <> "", Mid(B1区分の再掲分, 1, 2), "")) & "'"
                        SQL = SQL & ",J400301 = '" & SqlStr(If(B1区分の再掲分.Trim <> "", Mid(B1区分の再掲分, 3, 2), "")) & "'"
                        SQL = SQL & ",J400401 = '" & SqlStr(If(B1区分の再掲分.Trim <> "", Mid(B1区分の再掲分, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And B1区分の再掲分.Trim <> "" Then
                            SQL = SQL & ",J404001 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B1区分の再掲分.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J404001 = ''"
                        End If
                        SQL = SQL & ",J404101 = " & Val(ary(3))
                        SQL = SQL & ",J404401 = " & Val(ary(4)) / 100000
                        SQL = SQL & ",J404501 = " & Val(ary(5))
                        ' Slot 02: code ary(6), numbers ary(7) to ary(9).
                        SQL = SQL & ",J400102 = '" & SqlStr(ary(6)) & "'"
                        SQL = SQL & ",J400202 = '" & SqlStr(If(B2区分の再掲分.Trim <> "", Mid(B2区分の再掲分, 1, 2), "")) & "'"
                        SQL = SQL & ",J400302 = '" & SqlStr(If(B2区分の再掲分.Trim <> "", Mid(B2区分の再掲分, 3, 2), "")) & "'"
                        SQL = SQL & ",J400402 = '" & SqlStr(If(B2区分の再掲分.Trim <> "", Mid(B2区分の再掲分, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And B2区分の再掲分.Trim <> "" Then
                            SQL = SQL & ",J404002 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B2区分の再掲分.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J404002 = ''"
                        End If
                        SQL = SQL & ",J404102 = " & Val(ary(7))
                        SQL = SQL & ",J404402 = " & Val(ary(8)) / 100000
                        SQL = SQL & ",J404502 = " & Val(ary(9))
                        ' Slot 03: code ary(10), numbers ary(11) to ary(13). From here the
                        ' variable names drop the 再掲分 suffix, but the pattern is unchanged.
                        SQL = SQL & ",J400103 = '" & SqlStr(ary(10)) & "'"
                        SQL = SQL & ",J400203 = '" & SqlStr(If(B3区分.Trim <> "", Mid(B3区分, 1, 2), "")) & "'"
                        SQL = SQL & ",J400303 = '" & SqlStr(If(B3区分.Trim <> "", Mid(B3区分, 3, 2), "")) & "'"
                        SQL = SQL & ",J400403 = '" & SqlStr(If(B3区分.Trim <> "", Mid(B3区分, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And B3区分.Trim <> "" Then
                            SQL = SQL & ",J404003 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B3区分.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J404003 = ''"
                        End If
                        SQL = SQL & ",J404103 = " & Val(ary(11))
                        SQL = SQL & ",J404403 = " & Val(ary(12)) / 100000
                        SQL = SQL & ",J404503 = " & Val(ary(13))
                        ' Slot 04: code ary(14), numbers ary(15) to ary(17).
                        SQL = SQL & ",J400104 = '" & SqlStr(ary(14)) & "'"
                        SQL = SQL & ",J400204 = '" & SqlStr(If(B4区分.Trim <> "", Mid(B4区分, 1, 2), "")) & "'"
                        SQL = SQL & ",J400304 = '" & SqlStr(If(B4区分.Trim <> "", Mid(B4区分, 3, 2), "")) & "'"
                        SQL = SQL & ",J400404 = '" & SqlStr(If(B4区分.Trim <> "", Mid(B4区分, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And B4区分.Trim <> "" Then
                            SQL = SQL & ",J404004 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B4区分.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J404004 = ''"
                        End If
                        SQL = SQL & ",J404104 = " & Val(ary(15))
                        SQL = SQL & ",J404404 = " & Val(ary(16)) / 100000
                        SQL = SQL & ",J404504 = " & Val(ary(17))
                        ' Slot 05 of the J4 block holds the B5 code from ary(18), whereas slot 05
                        ' of the J3 block holds the A code. Its numbers are ary(19) to ary(21).
                        SQL = SQL & ",J400105 = '" & SqlStr(ary(18)) & "'"
                        SQL = SQL & ",J400205 = '" & SqlStr(If(B5区分.Trim <> "", Mid(B5区分, 1, 2), "")) & "'"
                        SQL = SQL & ",J400305 = '" & SqlStr(If(B5区分.Trim <> "", Mid(B5区分, 3, 2), "")) & "'"
                        SQL = SQL & ",J400405 = '" & SqlStr(If(B5区分.Trim <> "", Mid(B5区分, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And B5区分.Trim <> "" Then
                            SQL = SQL & ",J404005 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B5区分.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J404005 = ''"
                        End If
                        SQL = SQL & ",J404105 = " & Val(ary(19))
                        SQL = SQL & ",J404405 = " & Val(ary(20)) / 100000
                        SQL = SQL & ",J404505 = " & Val(ary(21))
                        ' Slot 06: B6 code from ary(22), numbers ary(23) to ary(25).
                        SQL = SQL & ",J400106 = '" & SqlStr(ary(22)) & "'"
                        SQL = SQL & ",J400206 = '" & SqlStr(If(B6区分.Trim <> "", Mid(B6区分, 1, 2), "")) & "'"
                        SQL = SQL & ",J400306 = '" & SqlStr(If(B6区分.Trim <> "", Mid(B6区分, 3, 2), "")) & "'"
                        SQL = SQL & ",J400406 = '" & SqlStr(If(B6区分.Trim <> "", Mid(B6区分, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And B6区分.Trim <> "" Then
                            SQL = SQL & ",J404006 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B6区分.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J404006 = ''"
                        End If
                        SQL = SQL & ",J404106 = " & Val(ary(23))
                        SQL = SQL & ",J404406 = " & Val(ary(24)) / 100000
                        SQL = SQL & ",J404506 = " & Val(ary(25))
                        ' Slot 07 takes the C code from ary(26), with numbers ary(27) to ary(29);
                        ' the J3 block has no C code.
                        SQL = SQL & ",J400107 = '" & SqlStr(ary(26)) & "'"
                        SQL = SQL & ",J400207 = '" & SqlStr(If(C区分.Trim <> "", Mid(C区分, 1, 2), "")) & "'"
                        SQL = SQL & ",J400307 = '" & SqlStr(If(C区分.Trim <> "", Mid(C区分, 3, 2), "")) & "'"
                        SQL = SQL & ",J400407 = '" & SqlStr(If(C区分.Trim <> "", Mid(C区分, 5, 2), "")) & "'"
                        If NENDO.Trim <> "" And C区分.Trim <> "" Then
                            SQL = SQL & ",J404007 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(C区分.Trim) & "'")) & "'"
                        Else
                            SQL = SQL & ",J404007 = ''"
                        End If
                        SQL = SQL & ",J404107 = " & Val(ary(27))
                        SQL = SQL & ",J404407 = " & Val(ary(28)) / 100000
                        SQL = SQL & ",J404507 = " & Val(ary(29))
                        ' ary(31) to ary(34) fill J4201 to J4215, and ary(36) and ary(37) fill
                        ' J5211 and J5215. ary(30) and ary(35) are placed later as J4191 and
                        ' J5191.
                        SQL = SQL & ",J4201 = " & Val(ary(31))
                        SQL = SQL & ",J4205 = " & Val(ary(32))
                        SQL = SQL & ",J4211 = " & Val(ary(33))
                        SQL = SQL & ",J4215 = " & Val(ary(34))
                        SQL = SQL & ",J5211 = " & Val(ary(36))
                        SQL = SQL & ",J5215 = " & Val(ary(37))
                        ' J1191 and J2191 each take a single DATA39 value, from the REC=01 and
                        ' REC=02 records that match the row's columns 0 to 2. Val turns an empty
                        ' result into 0.
                        SQL = SQL & ",J1191 = " & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06011 AND REC=01 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                        ' These two lookups are issued again, unchanged, when the INSERT text is
                        ' built.
                        SQL = SQL & ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06011 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                        ' Column 38 goes to J3191, ary(30) to J4191 and ary(35) to J5191.
                        SQL = SQL & ",J3191 = " & Val(JISYFDW2(38, i))
                        SQL = SQL & ",J4191 = " & Val(ary(30))
                        SQL = SQL & ",J5191 = " & Val(ary(35))
                        ' SEL is set to 0 on each write, whether the record is updated or
                        ' inserted.
                        SQL = SQL & ",SEL = 0"
                        ' CDATE is today's date converted to text with the current culture and
                        ' quoted, so the server must accept that date format.
                        SQL = SQL & ",CDATE = '" & Date.Today & "'"
                        ' The record is matched by CHKKEY alone, since the year, prefecture,
                        ' column 2 and office code are all encoded in it.
                        SQL = SQL & " WHERE "
                        SQL = SQL & "CHKKEY = '" & SqlStr(CHKKEY) & "'"
                        ' When the value ExecuteSql5 returns for the UPDATE converts to zero or
                        ' less, the same values are inserted; a positive value skips the INSERT.
                        ' If several rows shared the key, the UPDATE changes all of them and no
                        ' insert follows.
                        If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                            SQL = ""
                            ' The column list and the Values list are positional. Each name below
                            ' must keep the same position as its value in the list that starts
                            ' after ") Values  (".
                            SQL = SQL & "Insert Into JISY07012"
                            SQL = SQL & "  ("
                            SQL = SQL & "NENDO"
                            SQL = SQL & ",TUKI"
                            SQL = SQL & ",TCD"
                            SQL = SQL & ",HCD"
                            SQL = SQL & ",DIV"
                            SQL = SQL & ",CHKKEY"
                            SQL = SQL & ",J3021"
                            SQL = SQL & ",J3031"
                            SQL = SQL & ",J300101"
                            SQL = SQL & ",J300201"
                            SQL = SQL & ",J300301"
                            SQL = SQL & ",J300401"
                            SQL = SQL & ",J304001"
                            SQL = SQL & ",J304101"
                            SQL = SQL & ",J304401"
                            SQL = SQL & ",J304501"
                            SQL = SQL & ",J300102"
                            SQL = SQL & ",J300202"
                            SQL = SQL & ",J300302"
                            SQL = SQL & ",J300402"
                            SQL = SQL & ",J304002"
                            SQL = SQL & ",J304102"
                            SQL = SQL & ",J304402"
                            SQL = SQL & ",J304502"
                            SQL = SQL & ",J300103"
                            SQL = SQL & ",J300203"
                            SQL = SQL & ",J300303"
                            SQL = SQL & ",J300403"
                            SQL = SQL & ",J304003"
                            SQL = SQL & ",J304103"
                            SQL = SQL & ",J304403"
                            SQL = SQL & ",J304503"
                            SQL = SQL & ",J300104"
                            SQL = SQL & ",J300204"
                            SQL = SQL & ",J300304"
                            SQL = SQL & ",J300404"
                            SQL = SQL & ",J304004"
                            SQL = SQL & ",J304104"
                            SQL = SQL & ",J304404"
                            SQL = SQL & ",J304504"
                            SQL = SQL & ",J300105"
                            SQL = SQL & ",J300205"
                            SQL = SQL & ",J300305"
                            SQL = SQL & ",J300405"
                            SQL = SQL & ",J304005"
                            SQL = SQL & ",J304105"
                            SQL = SQL & ",J304405"
                            SQL = SQL & ",J304505"
                            SQL = SQL & ",J300106"
                            SQL = SQL & ",J300206"
                            SQL = SQL & ",J300306"
                            SQL = SQL & ",J300406"
                            SQL = SQL & ",J304006"
                            SQL = SQL & ",J304106"
                            SQL = SQL & ",J304406"
                            SQL = SQL & ",J304506"
                            SQL = SQL & ",J300107"
                            SQL = SQL & ",J300207"
                            SQL = SQL & ",J300307"
                            SQL = SQL & ",J300407"
                            SQL = SQL & ",J304007"
                            SQL = SQL & ",J304107"
                            SQL = SQL & ",J304407"
                            SQL = SQL & ",J304507"
                            SQL = SQL & ",J3201"
                            SQL = SQL & ",J3205"
                            SQL = SQL & ",J3211"
                            SQL = SQL & ",J3215"
                            SQL = SQL & ",J4021"
                            SQL = SQL & ",J4031"
                            SQL = SQL & ",J400101"
                            SQL = SQL & ",J400201"
                            SQL = SQL & ",J400301"
                            SQL = SQL & ",J400401"
                            SQL = SQL & ",J404001"
                            SQL = SQL & ",J404101"
                            SQL = SQL & ",J404401"
                            SQL = SQL & ",J404501"
                            SQL = SQL & ",J400102"
                            SQL = SQL & ",J400202"
                            SQL = SQL & ",J400302"
                            SQL = SQL & ",J400402"
                            SQL = SQL & ",J404002"
                            SQL = SQL & ",J404102"
                            SQL = SQL & ",J404402"
                            SQL = SQL & ",J404502"
                            SQL = SQL & ",J400103"
                            SQL = SQL & ",J400203"
                            SQL = SQL & ",J400303"
                            SQL = SQL & ",J400403"
                            SQL = SQL & ",J404003"
                            SQL = SQL & ",J404103"
                            SQL = SQL & ",J404403"
                            SQL = SQL & ",J404503"
                            SQL = SQL & ",J400104"
                            SQL = SQL & ",J400204"
                            SQL = SQL & ",J400304"
                            SQL = SQL & ",J400404"
                            SQL = SQL & ",J404004"
                            SQL = SQL & ",J404104"
                            SQL = SQL & ",J404404"
                            SQL = SQL & ",J404504"
                            SQL = SQL & ",J400105"
                            SQL = SQL & ",J400205"
                            SQL = SQL & ",J400305"
                            SQL = SQL & ",J400405"
                            SQL = SQL & ",J404005"
                            SQL = SQL & ",J404105"
                            SQL = SQL & ",J404405"
                            SQL = SQL & ",J404505"
                            SQL = SQL & ",J400106"
                            SQL = SQL & ",J400206"
                            SQL = SQL & ",J400306"
                            SQL = SQL & ",J400406"
                            SQL = SQL & ",J404006"
                            SQL = SQL & ",J404106"
                            SQL = SQL & ",J404406"
                            SQL = SQL & ",J404506"
                            SQL = SQL & ",J400107"
                            SQL = SQL & ",J400207"
                            SQL = SQL & ",J400307"
                            SQL = SQL & ",J400407"
                            SQL = SQL & ",J404007"
                            SQL = SQL & ",J404107"
                            SQL = SQL & ",J404407"
                            SQL = SQL & ",J404507"
                            SQL = SQL & ",J4201"
                            SQL = SQL & ",J4205"
                            SQL = SQL & ",J4211"
                            SQL = SQL & ",J4215"
                            SQL = SQL & ",J5211"
                            SQL = SQL & ",J5215"
                            SQL = SQL & ",J1191"
                            SQL = SQL & ",J2191"
                            SQL = SQL & ",J3191"
                            SQL = SQL & ",J4191"
                            SQL = SQL & ",J5191"
                            SQL = SQL & ",SEL"
                            SQL = SQL & ",CDATE"
                            ' Values follow the column order above, and each is computed the same
                            ' way as in the UPDATE, so an inserted record matches one that would
                            ' have been updated.
                            SQL = SQL & ") Values  ("
                            SQL = SQL & " '" & g年度 & "'"
                            SQL = SQL & ", null"
                            ' TCD, HCD and the literal 00 for DIV are unquoted here, as in the
                            ' UPDATE.
                            SQL = SQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SQL = SQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            SQL = SQL & "," & "00"
                            SQL = SQL & ",'" & SqlStr(CHKKEY) & "'"
                            SQL = SQL & "," & Val(JISYFDW2(8, i))
                            SQL = SQL & "," & Val(JISYFDW2(9, i))
                            SQL = SQL & ", '" & SqlStr(JISYFDW2(10, i)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B1区分マスタ.Trim <> "", Mid(B1区分マスタ, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B1区分マスタ.Trim <> "", Mid(B1区分マスタ, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B1区分マスタ.Trim <> "", Mid(B1区分マスタ, 5, 2), "")) & "'"
                            ' The 附表事業名 lookups run again for the INSERT instead of reusing the
                            ' UPDATE's results, so a record that needs inserting costs another
                            ' fourteen Refer calls.
                            If NENDO.Trim <> "" And B1区分マスタ.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B1区分マスタ.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(JISYFDW2(11, i))
                            SQL = SQL & "," & Val(JISYFDW2(12, i)) / 100000
                            SQL = SQL & "," & Val(JISYFDW2(13, i))
                            SQL = SQL & ", '" & SqlStr(JISYFDW2(14, i)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B2区分マスタ.Trim <> "", Mid(B2区分マスタ, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B2区分マスタ.Trim <> "", Mid(B2区分マスタ, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B2区分マスタ.Trim <> "", Mid(B2区分マスタ, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And B2区分マスタ.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B2区分マスタ.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(JISYFDW2(15, i))
                            SQL = SQL & "," & Val(JISYFDW2(16, i)) / 100000
                            SQL = SQL & "," & Val(JISYFDW2(17, i))
                            SQL = SQL & ", '" & SqlStr(JISYFDW2(18, i)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B3区分マスタ.Trim <> "", Mid(B3区分マスタ, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B3区分マスタ.Trim <> "", Mid(B3区分マスタ, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B3区分マスタ.Trim <> "", Mid(B3区分マスタ, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And B3区分マスタ.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B3区分マスタ.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(JISYFDW2(19, i))
                            SQL = SQL & "," & Val(JISYFDW2(20, i)) / 100000
                            SQL = SQL & "," & Val(JISYFDW2(21, i))
                            SQL = SQL & ", '" & SqlStr(JISYFDW2(22, i)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B4区分マスタ.Trim <> "", Mid(B4区分マスタ, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B4区分マスタ.Trim <> "", Mid(B4区分マスタ, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B4区分マスタ.Trim <> "", Mid(B4区分マスタ, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And B4区分マスタ.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B4区分マスタ.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(JISYFDW2(23, i))
                            SQL = SQL & "," & Val(JISYFDW2(24, i)) / 100000
                            SQL = SQL & "," & Val(JISYFDW2(25, i))
                            SQL = SQL & ", '" & SqlStr(JISYFDW2(26, i)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(A区分.Trim <> "", Mid(A区分, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(A区分.Trim <> "", Mid(A区分, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(A区分.Trim <> "", Mid(A区分, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And A区分.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(A区分.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(JISYFDW2(27, i))
                            SQL = SQL & "," & Val(JISYFDW2(28, i)) / 100000
                            SQL = SQL & "," & Val(JISYFDW2(29, i))
                            SQL = SQL & ", '" & SqlStr(JISYFDW2(30, i)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B5区分マスタ.Trim <> "", Mid(B5区分マスタ, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B5区分マスタ.Trim <> "", Mid(B5区分マスタ, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B5区分マスタ.Trim <> "", Mid(B5区分マスタ, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And B5区分マスタ.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B5区分マスタ.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(JISYFDW2(31, i))
                            SQL = SQL & "," & Val(JISYFDW2(32, i)) / 100000
                            SQL = SQL & "," & Val(JISYFDW2(33, i))
                            SQL = SQL & ", '" & SqlStr(JISYFDW2(34, i)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B6区分マスタ.Trim <> "", Mid(B6区分マスタ, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B6区分マスタ.Trim <> "", Mid(B6区分マスタ, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B6区分マスタ.Trim <> "", Mid(B6区分マスタ, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And B6区分マスタ.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B6区分マスタ.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(JISYFDW2(35, i))
                            SQL = SQL & "," & Val(JISYFDW2(36, i)) / 100000
                            SQL = SQL & "," & Val(JISYFDW2(37, i))
                            ' Columns 39 to 42, then ary(0) and ary(1), line up with J3201–J3215
                            ' and J4021, J4031 in the column list.
                            SQL = SQL & "," & Val(JISYFDW2(39, i))
                            SQL = SQL & "," & Val(JISYFDW2(40, i))
                            SQL = SQL & "," & Val(JISYFDW2(41, i))
                            SQL = SQL & "," & Val(JISYFDW2(42, i))
                            SQL = SQL & "," & Val(ary(0))
                            SQL = SQL & "," & Val(ary(1))
                            SQL = SQL & ", '" & SqlStr(ary(2)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B1区分の再掲分.Trim <> "", Mid(B1区分の再掲分, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B1区分の再掲分.Trim <> "", Mid(B1区分の再掲分, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B1区分の再掲分.Trim <> "", Mid(B1区分の再掲分, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And B1区分の再掲分.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B1区分の再掲分.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(ary(3))
                            SQL = SQL & "," & Val(ary(4)) / 100000
                            SQL = SQL & "," & Val(ary(5))
                            SQL = SQL & ", '" & SqlStr(ary(6)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B2区分の再掲分.Trim <> "", Mid(B2区分の再掲分, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B2区分の再掲分.Trim <> "", Mid(B2区分の再掲分, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B2区分の再掲分.Trim <> "", Mid(B2区分の再掲分, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And B2区分の再掲分.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B2区分の再掲分.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(ary(7))
                            SQL = SQL & "," & Val(ary(8)) / 100000
                            SQL = SQL & "," & Val(ary(9))
                            SQL = SQL & ", '" & SqlStr(ary(10)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B3区分.Trim <> "", Mid(B3区分, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B3区分.Trim <> "", Mid(B3区分, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B3区分.Trim <> "", Mid(B3区分, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And B3区分.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B3区分.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(ary(11))
                            SQL = SQL & "," & Val(ary(12)) / 100000
                            SQL = SQL & "," & Val(ary(13))
                            SQL = SQL & ", '" & SqlStr(ary(14)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B4区分.Trim <> "", Mid(B4区分, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B4区分.Trim <> "", Mid(B4区分, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B4区分.Trim <> "", Mid(B4区分, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And B4区分.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B4区分.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(ary(15))
                            SQL = SQL & "," & Val(ary(16)) / 100000
                            SQL = SQL & "," & Val(ary(17))
                            SQL = SQL & ", '" & SqlStr(ary(18)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B5区分.Trim <> "", Mid(B5区分, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B5区分.Trim <> "", Mid(B5区分, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B5区分.Trim <> "", Mid(B5区分, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And B5区分.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B5区分.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(ary(19))
                            SQL = SQL & "," & Val(ary(20)) / 100000
                            SQL = SQL & "," & Val(ary(21))
                            SQL = SQL & ", '" & SqlStr(ary(22)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B6区分.Trim <> "", Mid(B6区分, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B6区分.Trim <> "", Mid(B6区分, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(B6区分.Trim <> "", Mid(B6区分, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And B6区分.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(B6区分.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(ary(23))
                            SQL = SQL & "," & Val(ary(24)) / 100000
                            SQL = SQL & "," & Val(ary(25))
                            SQL = SQL & ", '" & SqlStr(ary(26)) & "'"
                            SQL = SQL & ",'" & SqlStr(If(C区分.Trim <> "", Mid(C区分, 1, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(C区分.Trim <> "", Mid(C区分, 3, 2), "")) & "'"
                            SQL = SQL & ",'" & SqlStr(If(C区分.Trim <> "", Mid(C区分, 5, 2), "")) & "'"
                            If NENDO.Trim <> "" And C区分.Trim <> "" Then
                                SQL = SQL & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlStr(C区分.Trim) & "'")) & "'"
                            Else
                                SQL = SQL & ",''"
                            End If
                            SQL = SQL & "," & Val(ary(27))
                            SQL = SQL & "," & Val(ary(28)) / 100000
                            SQL = SQL & "," & Val(ary(29))
                            ' ary(31)–ary(34), ary(36) and ary(37) line up with J4201–J4215, J5211
                            ' and J5215.
                            SQL = SQL & "," & Val(ary(31))
                            SQL = SQL & "," & Val(ary(32))
                            SQL = SQL & "," & Val(ary(33))
                            SQL = SQL & "," & Val(ary(34))
                            SQL = SQL & "," & Val(ary(36))
                            SQL = SQL & "," & Val(ary(37))
                            ' The REC=01 and REC=02 DATA39 lookups are repeated here for J1191 and
                            ' J2191.
                            SQL = SQL & "," & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06011 AND REC=01 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                            SQL = SQL & "," & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06011 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                            ' Column 38, ary(30) and ary(35) go to J3191, J4191 and J5191.
                            SQL = SQL & "," & Val(JISYFDW2(38, i))
                            SQL = SQL & "," & Val(ary(30))
                            SQL = SQL & "," & Val(ary(35))
                            ' SEL is 0 and CDATE is today's date, as in the UPDATE.
                            SQL = SQL & "," & "0"
                            SQL = SQL & ", '" & Date.Today & "'"
                            SQL = SQL & ")"
                            ' The INSERT's return value is not examined; only an exception from
                            ' ExecuteSql5 stops the run.
                            dbj.ExecuteSql5(SQL)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException, so the caller sees both where the failure happened and its full
            ' cause.
            Throw New Exception("DJIY0601112 " & ex.Message, ex)
        End Try
        ' Reached after the loop, whether it wrote many records or none. True therefore means the
        ' scan completed, not that any row qualified.
        rtn = True
NextData:
        ' The only normal return point; the early exit at the Nothing check bypasses it.
        Return rtn
    End Function

End Class
