' Copies records of form Y06032 from the two-dimensional work array JISYFDW2 into table JISY07031,
' one row per record, keyed by CHKKEY. DJIY0603211 walks the records in order and keeps those with
' record ID 01 whose year text falls in the caller's range. For each kept record it builds the
' key, converts two yymmdd fields to full dates, and pulls a companion REC 02 record through
' ワーク参照1 for more columns. It first runs an UPDATE and, only when that reports no affected rows,
' an INSERT carrying the same values in the same column order. SqlLiteralText2 escapes the text
' values that the SQL wraps in quotes.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False without touching the database when JISYFDW2 is Nothing, and True once the scan
    ''' finishes, even if no record matched; failures are thrown, not returned. g開始年度 and g終了年度 are
    ''' compared as strings against the year text, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ becomes TCD, part of CHKKEY
    ''' and part of the filter passed to ワーク有.
    ''' </summary>
    Public Function DJIY0603211(g開始年度 As String, g終了年度 As String,
                     gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        DJIY0603211 = False

        Try
            ' With no work array there is nothing to copy; this is the only way the function
            ' returns False, since every failure below is rethrown instead.
            If JISYFDW2 Is Nothing Then
                DJIY0603211 = False
                Exit Function
            End If

            Dim sql As String, cnt As Integer
            sql = ""

            Dim w和暦西暦変換変数 As Integer
            Dim w和暦西暦変数年 As Integer
            Dim w年月日 As String
            Dim w年度 As String
            Dim w年度年初 As String
            Dim chkKey As String, w助成認定番号 As String, wDiv As String
            Dim w助成決定額Ｐ As String, w助成決定日付Ｐ As String
            ' Two integers from the WORK変数 settings, used as the year base added to the
            ' two-digit-year dates below; Convert.ToInt32 throws on text that is not an integer,
            ' which ends the run through the Catch.
            w和暦西暦変換変数 = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変換変数", ""))
            w和暦西暦変数年 = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変数年", ""))
            ' Declared outside the loop, so it carries over between records; each date conversion
            ' sets it from its own field before use, and a stale value only survives where the
            ' result is blanked anyway.
            w年度年初 = ""


            ' The second dimension indexes records and the first indexes fields; each record is
            ' read from field 0 up to field 57.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first record with an empty year cell ends the scan, so records after it are
                ' never processed.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                '[年度]　抽出
                w年度 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000")


                ' Val of field 0 plus 2000 gives a four-digit year, e.g. "21" gives 2021 and w年月日
                ' "20210101"; w年月日 is therefore never blank, so the later w年月日.Trim checks depend
                ' only on the code value.
                w年月日 = w年度 & "0101"
                ' Assigning the parsed Date to a String stores its text in the current culture's
                ' format, not the bare year; that text is what the range test compares with the
                ' caller's strings, what NENDO receives and what the 附表事業名 lookups filter on, and
                ' CHKKEY parses it back to get the year.
                w年度 = Date.Parse(w年月日.Substring(0, 4) & "/" & w年月日.Substring(4, 2) & "/" & w年月日.Substring(6, 2))

                '様式、レコードＩＤ、国名コード、年度範囲の指定データを探す
                If JISYFDW2(7, i) = "Y06032" And
                    JISYFDW2(3, i) = "01" And
                    w年度 >= g開始年度 And w年度 <= g終了年度 Then

                    ' TCD comes from the caller, not from field 1 of the record; field 1 is only
                    ' used in the REC 02 lookup.
                    w助成認定番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' DIV is fixed at 1 here; it is written as a column and also forms the last
                    ' two digits of CHKKEY.
                    wDiv = "1"
                    ' Year, six zeros, TCD, HCD padded to three digits and DIV padded to two: year
                    ' 2021, TCD 13 and field 2 of "5" give "20210000001300501". This is the
                    ' UPDATE's only condition, so its layout decides which existing row a record
                    ' overwrites.
                    chkKey = Date.Parse(w年度).ToString("yyyy") & "000000" &
                             w助成認定番号 &
                             Val(JISYFDW2(2, i)).ToString("000") &
                             Integer.Parse(wDiv).ToString("00")

                    ' Field 9 is read as a yymmdd date from its first six characters; a shorter or
                    ' missing cell (Len of Nothing is 0) gives empty.
                    w助成決定日付Ｐ = If(Len(JISYFDW2(9, i)) >= 6, JISYFDW2(9, i).Substring(0, 6), "")
                    If w助成決定日付Ｐ <> "" Then
                        ' The two leading digits choose the base: 20 or more selects 和暦西暦変換変数,
                        ' anything lower selects 和暦西暦変数年.
                        If Val(w助成決定日付Ｐ.Substring(0, 2)) >= 20 Then
                            w年度年初 = w和暦西暦変換変数
                        Else
                            w年度年初 = w和暦西暦変数年
                        End If
                    End If

                    Dim w対象交付決定日付Ｐ As String
                    ' The base is multiplied by 10000 and the six digits added, so the two-digit
                    ' year lands in the year part: a base of 1988 with "030415" gives 19910415.
                    ' Blank or all-zero input yields empty, which later becomes SQL NULL.
                    w対象交付決定日付Ｐ = If(w助成決定日付Ｐ.Trim = "" Or w助成決定日付Ｐ.Trim = "000000", "",
                                         (Val(w年度年初) * 10000 + Val(w助成決定日付Ｐ)).ToString("00000000"))
                    Dim w対象交付決定年月日Ｐ As String
                    ' The If operator evaluates only the chosen branch, so Substring never runs on
                    ' the empty string. Date.Parse rejects an impossible month or day by throwing,
                    ' which ends the run through the Catch; a valid Date is kept as
                    ' culture-formatted text and written quoted into J0012.
                    w対象交付決定年月日Ｐ = If(w助成決定日付Ｐ.Trim = "" Or w助成決定日付Ｐ.Trim = "000000", "",
                                             Date.Parse(w対象交付決定日付Ｐ.Substring(0, 4) & "/" & w対象交付決定日付Ｐ.Substring(4, 2) & "/" & w対象交付決定日付Ｐ.Substring(6, 2)))

                    ' Field 18 goes through the same yymmdd conversion as field 9, its own leading
                    ' digits choosing the base again, and its date feeds J0021.
                    w助成決定額Ｐ = If(Len(JISYFDW2(18, i)) >= 6, JISYFDW2(18, i).Substring(0, 6), "")
                    If w助成決定額Ｐ <> "" Then
                        If Val(w助成決定額Ｐ.Substring(0, 2)) >= 20 Then
                            w年度年初 = w和暦西暦変換変数
                        Else
                            w年度年初 = w和暦西暦変数年
                        End If
                    End If

                    Dim w対象返還決定日付Ｐ As String
                    w対象返還決定日付Ｐ = If(w助成決定額Ｐ.Trim = "" Or w助成決定額Ｐ.Trim = "000000", "",
                                         (Val(w年度年初) * 10000 + Val(w助成決定額Ｐ)).ToString("00000000"))
                    Dim w対象返還決定年月日Ｐ As String
                    w対象返還決定年月日Ｐ = If(w助成決定額Ｐ.Trim = "" Or w助成決定額Ｐ.Trim = "000000", "",
                                             Date.Parse(w対象返還決定日付Ｐ.Substring(0, 4) & "/" & w対象返還決定日付Ｐ.Substring(4, 2) & "/" & w対象返還決定日付Ｐ.Substring(6, 2)))

                    ' Only when ワーク有 returns True for this record's HCD, with the filter of the
                    ' caller's TCD and SEL=1, is anything written; otherwise the record is skipped
                    ' without any message.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        Dim w対象交付金額_付_Ｐ As String
                        Dim w対象交付決定番号_付_Ｐ As String
                        Dim w対象返還年月日_付_Ｐ As String
                        Dim w対象返還額_付_Ｐ As String

                        ' Fields 30, 37, 44 and 51 each open a block of seven fields, a code
                        ' followed by six numbers (31–36, 38–43, 45–50, 52–57), mapped to column
                        ' suffixes 01 through 04.
                        w対象交付金額_付_Ｐ = JISYFDW2(30, i)
                        w対象交付決定番号_付_Ｐ = JISYFDW2(37, i)
                        w対象返還年月日_付_Ｐ = JISYFDW2(44, i)
                        w対象返還額_付_Ｐ = JISYFDW2(51, i)

                        ' Fetches the companion REC 02 record with the same year, TCD and HCD,
                        ' passing i + 1 as the last argument. Indexes up to 31 are read, so a
                        ' shorter array throws and is rethrown by the Catch. Elements 0, 7 and 14
                        ' are codes each followed by six numbers (suffixes 05–07), and 22–31 fill
                        ' the J22xx columns.
                        Dim strArray02031 As String() = ワーク参照1("JISYFDW2", "DATA[]",
                                                "様式=" & "Y06032" & " AND " &
                                                "REC=" & "02" & " AND " &
                                                "NENDO=" & JISYFDW2(0, i) & " AND " &
                                                "TCD=" & JISYFDW2(1, i) & " AND " &
                                                "HCD=" & JISYFDW2(2, i), i + 1)
                        Dim w返還年月日_付１_Ｐ = strArray02031(0)
                        Dim w返還年月日_付２_Ｐ = strArray02031(7)
                        Dim w返還年月日_付３_Ｐ = strArray02031(14)
                        ' The UPDATE is tried first; its SET list and the INSERT below carry the
                        ' same columns and values, so any change to one has to be mirrored in the
                        ' other.
                        sql = ""

                        '追加、削除対応
                        sql &= "UPDATE JISY07031"
                        sql &= "   SET "
                        ' NENDO receives the culture-formatted date text from above, quoted but
                        ' not passed through SqlLiteralText2.
                        sql &= "NENDO = '" & w年度 & "'"
                        ' TUKI is set to null for every record of this form.
                        sql &= ",TUKI = null"
                        ' TCD, HCD and DIV are placed without quotes, so they go into the SQL as
                        ' bare literals.
                        sql &= ",TCD = " & w助成認定番号
                        sql &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        sql &= ",DIV = " & wDiv
                        sql &= ",CHKKEY = '" & SqlLiteralText2(chkKey) & "'"
                        ' Val turns each numeric field into a Double and gives 0 for blank or
                        ' non-numeric text, so the columns built with Val never receive NULL.
                        sql &= ",J0011 = " & Val(JISYFDW2(8, i))
                        ' NULL when the yymmdd field was blank or all zeros, otherwise the
                        ' converted date text in quotes.
                        sql &= ",J0012 = " & If(w助成決定日付Ｐ.Trim = "" Or w助成決定日付Ｐ = "000000", "NULL", "'" & w対象交付決定年月日Ｐ & "'")
                        sql &= ",J0015 = " & Val(JISYFDW2(12, i))
                        sql &= ",J0019 = " & Val(JISYFDW2(16, i))
                        sql &= ",J0020 = " & Val(JISYFDW2(17, i))
                        sql &= ",J0021 = " & If(w助成決定額Ｐ.Trim = "" Or w助成決定額Ｐ = "000000", "NULL", "'" & w対象返還決定年月日Ｐ & "'")
                        sql &= ",J0024 = " & Val(JISYFDW2(21, i))
                        sql &= ",J1212 = " & Val(JISYFDW2(25, i))
                        sql &= ",J1217 = " & Val(JISYFDW2(26, i))
                        sql &= ",J1218 = " & Val(JISYFDW2(27, i))
                        sql &= ",J2021 = " & Val(JISYFDW2(28, i))
                        sql &= ",J2031 = " & Val(JISYFDW2(29, i))

                        ' The first block's code is stored whole and also split by Mid into
                        ' two-character pieces at positions 1, 3 and 5; a blank code gives empty
                        ' pieces, and a code shorter than six characters gives shorter or empty
                        ' pieces.
                        sql &= ",J200101 = '" & SqlLiteralText2(JISYFDW2(30, i)) & "'"
                        sql &= ",J200201 = '" & SqlLiteralText2(If(w対象交付金額_付_Ｐ.Trim <> "", Mid(w対象交付金額_付_Ｐ, 1, 2), "")) & "'"
                        sql &= ",J200301 = '" & SqlLiteralText2(If(w対象交付金額_付_Ｐ.Trim <> "", Mid(w対象交付金額_付_Ｐ, 3, 2), "")) & "'"
                        sql &= ",J200401 = '" & SqlLiteralText2(If(w対象交付金額_付_Ｐ.Trim <> "", Mid(w対象交付金額_付_Ｐ, 5, 2), "")) & "'"
                        ' Looks up 中名称 in 附表事業名 for the same NENDO text, 区分 2 and the trimmed
                        ' code; without a code the column is set to an empty string.
                        If w年月日.Trim <> "" And w対象交付金額_付_Ｐ.Trim <> "" Then
                            sql &= ",J204001 = '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w対象交付金額_付_Ｐ.Trim) & "'")) & "'"
                        Else
                            sql &= ",J204001 = ''"
                        End If
                        sql &= ",J204101 = " & Val(JISYFDW2(31, i))
                        sql &= ",J204201 = " & Val(JISYFDW2(32, i))
                        ' The third number of each block is divided by 100000 before writing, e.g.
                        ' 1234500 becomes 12.345; the Double quotient goes into the SQL as its
                        ' text form.
                        sql &= ",J204401 = " & Val(JISYFDW2(33, i)) / 100000
                        sql &= ",J204501 = " & Val(JISYFDW2(34, i))
                        sql &= ",J204701 = " & Val(JISYFDW2(35, i))
                        sql &= ",J204801 = " & Val(JISYFDW2(36, i))

                        ' Second block, same pattern as the first, from fields 37 to 43 into the
                        ' suffix 02 columns.
                        sql &= ",J200102 = '" & SqlLiteralText2(JISYFDW2(37, i)) & "'"
                        sql &= ",J200202 = '" & SqlLiteralText2(If(w対象交付決定番号_付_Ｐ.Trim <> "", Mid(w対象交付決定番号_付_Ｐ, 1, 2), "")) & "'"
                        sql &= ",J200302 = '" & SqlLiteralText2(If(w対象交付決定番号_付_Ｐ.Trim <> "", Mid(w対象交付決定番号_付_Ｐ, 3, 2), "")) & "'"
                        sql &= ",J200402 = '" & SqlLiteralText2(If(w対象交付決定番号_付_Ｐ.Trim <> "", Mid(w対象交付決定番号_付_Ｐ, 5, 2), "")) & "'"
                        If w年月日.Trim <> "" And w対象交付決定番号_付_Ｐ.Trim <> "" Then
                            sql &= ",J204002 = '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w対象交付決定番号_付_Ｐ.Trim) & "'")) & "'"
                        Else
                            sql &= ",J204002 = ''"
                        End If
                        sql &= ",J204102 = " & Val(JISYFDW2(38, i))
                        sql &= ",J204202 = " & Val(JISYFDW2(39, i))
                        sql &= ",J204402 = " & Val(JISYFDW2(40, i)) / 100000
                        sql &= ",J204502 = " & Val(JISYFDW2(41, i))
                        sql &= ",J204702 = " & Val(JISYFDW2(42, i))
                        sql &= ",J204802 = " & Val(JISYFDW2(43, i))

                        ' Third block, from fields 44 to 50 into the suffix 03 columns.
                        sql &= ",J200103 = '" & SqlLiteralText2(JISYFDW2(44, i)) & "'"
                        sql &= ",J200203 = '" & SqlLiteralText2(If(w対象返還年月日_付_Ｐ.Trim <> "", Mid(w対象返還年月日_付_Ｐ, 1, 2), "")) & "'"
                        sql &= ",J200303 = '" & SqlLiteralText2(If(w対象返還年月日_付_Ｐ.Trim <> "", Mid(w対象返還年月日_付_Ｐ, 3, 2), "")) & "'"
                        sql &= ",J200403 = '" & SqlLiteralText2(If(w対象返還年月日_付_Ｐ.Trim <> "", Mid(w対象返還年月日_付_Ｐ, 5, 2), "")) & "'"
                        If w年月日.Trim <> "" And w対象返還年月日_付_Ｐ.Trim <> "" Then
                            sql &= ",J204003 = '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w対象返還年月日_付_Ｐ.Trim) & "'")) & "'"
                        Else
                            sql &= ",J204003 = ''"
                        End If
                        sql &= ",J204103 = " & Val(JISYFDW2(45, i))
                        sql &= ",J204203 = " & Val(JISYFDW2(46, i))
                        sql &= ",J204403 = " & Val(JISYFDW2(47, i)) / 100000
                        sql &= ",J204503 = " & Val(JISYFDW2(48, i))
                        sql &= ",J204703 = " & Val(JISYFDW2(49, i))
                        sql &= ",J204803 = " & Val(JISYFDW2(50, i))

                        ' Fourth block, from fields 51 to 57 into the suffix 04 columns.
                        sql &= ",J200104 = '" & SqlLiteralText2(JISYFDW2(51, i)) & "'"
                        sql &= ",J200204 = '" & SqlLiteralText2(If(w対象返還額_付_Ｐ.Trim <> "", Mid(w対象返還額_付_Ｐ, 1, 2), "")) & "'"
                        sql &= ",J200304 = '" & SqlLiteralText2(If(w対象返還額_付_Ｐ.Trim <> "", Mid(w対象返還額_付_Ｐ, 3, 2), "")) & "'"
                        sql &= ",J200404 = '" & SqlLiteralText2(If(w対象返還額_付_Ｐ.Trim <> "", Mid(w対象返還額_付_Ｐ, 5, 2), "")) & "'"
                        If w年月日.Trim <> "" And w対象返還額_付_Ｐ.Trim <> "" Then
                            sql &= ",J204004 = '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w対象返還額_付_Ｐ.Trim) & "'")) & "'"
                        Else
                            sql &= ",J204004 = ''"
                        End If
                        sql &= ",J204104 = " & Val(JISYFDW2(52, i))
                        sql &= ",J204204 = " & Val(JISYFDW2(53, i))
                        sql &= ",J204404 = " & Val(JISYFDW2(54, i)) / 100000
                        sql &= ",J204504 = " & Val(JISYFDW2(55, i))
                        sql &= ",J204704 = " & Val(JISYFDW2(56, i))
                        sql &= ",J204804 = " & Val(JISYFDW2(57, i))

                        ' Blocks 05 to 07 come from the REC 02 array instead of JISYFDW2, using
                        ' elements 0–6, 7–13 and 14–20 in the same code-plus-six-numbers pattern.
                        sql &= ",J200105 = '" & SqlLiteralText2(strArray02031(0)) & "'"
                        sql &= ",J200205 = '" & SqlLiteralText2(If(w返還年月日_付１_Ｐ.Trim <> "", Mid(w返還年月日_付１_Ｐ, 1, 2), "")) & "'"
                        sql &= ",J200305 = '" & SqlLiteralText2(If(w返還年月日_付１_Ｐ.Trim <> "", Mid(w返還年月日_付１_Ｐ, 3, 2), "")) & "'"
                        sql &= ",J200405 = '" & SqlLiteralText2(If(w返還年月日_付１_Ｐ.Trim <> "", Mid(w返還年月日_付１_Ｐ, 5, 2), "")) & "'"
                        If w年月日.Trim <> "" And w返還年月日_付１_Ｐ.Trim <> "" Then
                            sql &= ",J204005 = '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w返還年月日_付１_Ｐ.Trim) & "'")) & "'"
                        Else
                            sql &= ",J204005 = ''"
                        End If
                        sql &= ",J204105 = " & Val(strArray02031(1))
                        sql &= ",J204205 = " & Val(strArray02031(2))
                        sql &= ",J204405 = " & Val(strArray02031(3)) / 100000
                        sql &= ",J204505 = " & Val(strArray02031(4))
                        sql &= ",J204705 = " & Val(strArray02031(5))
                        sql &= ",J204805 = " & Val(strArray02031(6))

                        sql &= ",J200106 = '" & SqlLiteralText2(strArray02031(7)) & "'"
                        sql &= ",J200206 = '" & SqlLiteralText2(If(w返還年月日_付２_Ｐ.Trim <> "", Mid(w返還年月日_付２_Ｐ, 1, 2), "")) & "'"
                        sql &= ",J200306 = '" & SqlLiteralText2(If(w返還年月日_付２_Ｐ.Trim <> "", Mid(w返還年月日_付２_Ｐ, 3, 2), "")) & "'"
                        sql &= ",J200406 = '" & SqlLiteralText2(If(w返還年月日_付２_Ｐ.Trim <> "", Mid(w返還年月日_付２_Ｐ, 5, 2), "")) & "'"
                        If w年月日.Trim <> "" And w返還年月日_付２_Ｐ.Trim <> "" Then
                            sql &= ",J204006 = '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w返還年月日_付２_Ｐ.Trim) & "'")) & "'"
                        Else
                            sql &= ",J204006 = ''"
                        End If
                        sql &= ",J204106 = " & Val(strArray02031(8))
                        sql &= ",J204206 = " & Val(strArray02031(9))
                        sql &= ",J204406 = " & Val(strArray02031(10)) / 100000
                        sql &= ",J204506 = " & Val(strArray02031(11))
                        sql &= ",J204706 = " & Val(strArray02031(12))
                        sql &= ",J204806 = " & Val(strArray02031(13))

                        sql &= ",J200107 = '" & SqlLiteralText2(strArray02031(14)) & "'"
                        sql &= ",J200207 = '" & SqlLiteralText2(If(w返還年月日_付３_Ｐ.Trim <> "", Mid(w返還年月日_付３_Ｐ, 1, 2), "")) & "'"
                        sql &= ",J200307 = '" & SqlLiteralText2(If(w返還年月日_付３_Ｐ.Trim <> "", Mid(w返還年月日_付３_Ｐ, 3, 2), "")) & "'"
                        sql &= ",J200407 = '" & SqlLiteralText2(If(w返還年月日_付３_Ｐ.Trim <> "", Mid(w返還年月日_付３_Ｐ, 5, 2), "")) & "'"
                        If w年月日.Trim <> "" And w返還年月日_付３_Ｐ.Trim <> "" Then
                            sql &= ",J204007 = '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w返還年月日_付３_Ｐ.Trim) & "'")) & "'"
                        Else
                            sql &= ",J204007 = ''"
                        End If
                        sql &= ",J204107 = " & Val(strArray02031(15))
                        sql &= ",J204207 = " & Val(strArray02031(16))
                        sql &= ",J204407 = " & Val(strArray02031(17)) / 100000
                        sql &= ",J204507 = " & Val(strArray02031(18))
                        sql &= ",J204707 = " & Val(strArray02031(19))
                        sql &= ",J204807 = " & Val(strArray02031(20))


                        ' Elements 22 to 31 go to J2201 through J2218 in order; element 21 is not
                        ' written.
                        sql &= ",J2201 = " & Val(strArray02031(22))
                        sql &= ",J2202 = " & Val(strArray02031(23))
                        sql &= ",J2205 = " & Val(strArray02031(24))
                        sql &= ",J2207 = " & Val(strArray02031(25))
                        sql &= ",J2208 = " & Val(strArray02031(26))
                        sql &= ",J2211 = " & Val(strArray02031(27))
                        sql &= ",J2212 = " & Val(strArray02031(28))
                        sql &= ",J2215 = " & Val(strArray02031(29))
                        sql &= ",J2217 = " & Val(strArray02031(30))
                        sql &= ",J2218 = " & Val(strArray02031(31))

                        ' SEL is reset to 0 on every record written, by the UPDATE and by the
                        ' INSERT alike.
                        sql &= ",SEL = " & 0
                        ' CDATE gets today's date as culture-formatted text in quotes.
                        sql &= ",CDATE = '" & Date.Today & "'"

                        sql &= " WHERE "
                        ' CHKKEY alone selects the row, so every row holding this key is
                        ' overwritten with the same values.
                        sql &= "CHKKEY = '" & SqlLiteralText2(chkKey) & "'"

                        ' The returned count decides the next step: zero or less is taken to mean
                        ' no row had the key, and an INSERT follows.
                        cnt = dbj.ExecuteSql5(sql)

                        If cnt <= 0 Then

                            sql = ""
                            ' The column list below must line up one-to-one with the Values list
                            ' that follows it; inserting or moving a column means doing the same
                            ' in both lists and in the UPDATE.
                            sql &= "Insert Into JISY07031"
                            sql &= "  ("
                            sql &= "NENDO"
                            sql &= ",TUKI"
                            sql &= ",TCD"
                            sql &= ",HCD"
                            sql &= ",DIV"
                            sql &= ",CHKKEY"
                            sql &= ",J0011"
                            sql &= ",J0012"
                            sql &= ",J0015"
                            sql &= ",J0019"
                            sql &= ",J0020"
                            sql &= ",J0021"
                            sql &= ",J0024"
                            sql &= ",J1212"
                            sql &= ",J1217"
                            sql &= ",J1218"
                            sql &= ",J2021"
                            sql &= ",J2031"
                            sql &= ",J200101"
                            sql &= ",J200201"
                            sql &= ",J200301"
                            sql &= ",J200401"
                            sql &= ",J204001"
                            sql &= ",J204101"
                            sql &= ",J204201"
                            sql &= ",J204401"
                            sql &= ",J204501"
                            sql &= ",J204701"
                            sql &= ",J204801"
                            sql &= ",J200102"
                            sql &= ",J200202"
                            sql &= ",J200302"
                            sql &= ",J200402"
                            sql &= ",J204002"
                            sql &= ",J204102"
                            sql &= ",J204202"
                            sql &= ",J204402"
                            sql &= ",J204502"
                            sql &= ",J204702"
                            sql &= ",J204802"
                            sql &= ",J200103"
                            sql &= ",J200203"
                            sql &= ",J200303"
                            sql &= ",J200403"
                            sql &= ",J204003"
                            sql &= ",J204103"
                            sql &= ",J204203"
                            sql &= ",J204403"
                            sql &= ",J204503"
                            sql &= ",J204703"
                            sql &= ",J204803"
                            sql &= ",J200104"
                            sql &= ",J200204"
                            sql &= ",J200304"
                            sql &= ",J200404"
                            sql &= ",J204004"
                            sql &= ",J204104"
                            sql &= ",J204204"
                            sql &= ",J204404"
                            sql &= ",J204504"
                            sql &= ",J204704"
                            sql &= ",J204804"
                            sql &= ",J200105"
                            sql &= ",J200205"
                            sql &= ",J200305"
                            sql &= ",J200405"
                            sql &= ",J204005"
                            sql &= ",J204105"
                            sql &= ",J204205"
                            sql &= ",J204405"
                            sql &= ",J204505"
                            sql &= ",J204705"
                            sql &= ",J204805"
                            sql &= ",J200106"
                            sql &= ",J200206"
                            sql &= ",J200306"
                            sql &= ",J200406"
                            sql &= ",J204006"
                            sql &= ",J204106"
                            sql &= ",J204206"
                            sql &= ",J204406"
                            sql &= ",J204506"
                            sql &= ",J204706"
                            sql &= ",J204806"
                            sql &= ",J200107"
                            sql &= ",J200207"
                            sql &= ",J200307"
                            sql &= ",J200407"
                            sql &= ",J204007"
                            sql &= ",J204107"
                            sql &= ",J204207"
                            sql &= ",J204407"
                            sql &= ",J204507"
                            sql &= ",J204707"
                            sql &= ",J204807"
                            sql &= ",J2201"
                            sql &= ",J2202"
                            sql &= ",J2205"
                            sql &= ",J2207"
                            sql &= ",J2208"
                            sql &= ",J2211"
                            sql &= ",J2212"
                            sql &= ",J2215"
                            sql &= ",J2217"
                            sql &= ",J2218"
                            sql &= ",SEL"
                            sql &= ",CDATE"
                            sql &= ") Values  ("
                            ' The values repeat the UPDATE's SET expressions in the same order as
                            ' the column list above.
                            sql &= " '" & w年度 & "'"
                            sql &= ", null"
                            sql &= "," & w助成認定番号
                            sql &= "," & Val(JISYFDW2(2, i)).ToString("000")
                            sql &= "," & wDiv
                            sql &= ",'" & SqlLiteralText2(chkKey) & "'"
                            sql &= "," & Val(JISYFDW2(8, i))
                            sql &= "," & If(w助成決定日付Ｐ.Trim = "" Or w助成決定日付Ｐ = "000000", "NULL", "'" & w対象交付決定年月日Ｐ & "'")
                            sql &= "," & Val(JISYFDW2(12, i))
                            sql &= "," & Val(JISYFDW2(16, i))
                            sql &= "," & Val(JISYFDW2(17, i))
                            sql &= "," & If(w助成決定額Ｐ.Trim = "" Or w助成決定額Ｐ = "000000", "NULL", "'" & w対象返還決定年月日Ｐ & "'")
                            sql &= "," & Val(JISYFDW2(21, i))
                            sql &= "," & Val(JISYFDW2(25, i))
                            sql &= "," & Val(JISYFDW2(26, i))
                            sql &= "," & Val(JISYFDW2(27, i))
                            sql &= "," & Val(JISYFDW2(28, i))
                            sql &= "," & Val(JISYFDW2(29, i))

                            sql &= ", '" & SqlLiteralText2(JISYFDW2(30, i)) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象交付金額_付_Ｐ.Trim <> "", Mid(w対象交付金額_付_Ｐ, 1, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象交付金額_付_Ｐ.Trim <> "", Mid(w対象交付金額_付_Ｐ, 3, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象交付金額_付_Ｐ.Trim <> "", Mid(w対象交付金額_付_Ｐ, 5, 2), "")) & "'"
                            If w年月日.Trim <> "" And w対象交付金額_付_Ｐ.Trim <> "" Then
                                sql &= ", '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w対象交付金額_付_Ｐ.Trim) & "'")) & "'"
                            Else
                                sql &= ",''"
                            End If
                            sql &= "," & Val(JISYFDW2(31, i))
                            sql &= "," & Val(JISYFDW2(32, i))
                            sql &= "," & Val(JISYFDW2(33, i)) / 100000
                            sql &= "," & Val(JISYFDW2(34, i))
                            sql &= "," & Val(JISYFDW2(35, i))
                            sql &= "," & Val(JISYFDW2(36, i))

                            sql &= ", '" & SqlLiteralText2(JISYFDW2(37, i)) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象交付決定番号_付_Ｐ.Trim <> "", Mid(w対象交付決定番号_付_Ｐ, 1, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象交付決定番号_付_Ｐ.Trim <> "", Mid(w対象交付決定番号_付_Ｐ, 3, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象交付決定番号_付_Ｐ.Trim <> "", Mid(w対象交付決定番号_付_Ｐ, 5, 2), "")) & "'"
                            If w年月日.Trim <> "" And w対象交付決定番号_付_Ｐ.Trim <> "" Then
                                sql &= ", '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w対象交付決定番号_付_Ｐ.Trim) & "'")) & "'"
                            Else
                                sql &= ",''"
                            End If
                            sql &= "," & Val(JISYFDW2(38, i))
                            sql &= "," & Val(JISYFDW2(39, i))
                            sql &= "," & Val(JISYFDW2(40, i)) / 100000
                            sql &= "," & Val(JISYFDW2(41, i))
                            sql &= "," & Val(JISYFDW2(42, i))
                            sql &= "," & Val(JISYFDW2(43, i))

                            sql &= ", '" & SqlLiteralText2(JISYFDW2(44, i)) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象返還年月日_付_Ｐ.Trim <> "", Mid(w対象返還年月日_付_Ｐ, 1, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象返還年月日_付_Ｐ.Trim <> "", Mid(w対象返還年月日_付_Ｐ, 3, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象返還年月日_付_Ｐ.Trim <> "", Mid(w対象返還年月日_付_Ｐ, 5, 2), "")) & "'"
                            If w年月日.Trim <> "" And w対象返還年月日_付_Ｐ.Trim <> "" Then
                                sql &= ", '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w対象返還年月日_付_Ｐ.Trim) & "'")) & "'"
                            Else
                                sql &= ",''"
                            End If
                            sql &= "," & Val(JISYFDW2(45, i))
                            sql &= "," & Val(JISYFDW2(46, i))
                            sql &= "," & Val(JISYFDW2(47, i)) / 100000
                            sql &= "," & Val(JISYFDW2(48, i))
                            sql &= "," & Val(JISYFDW2(49, i))
                            sql &= "," & Val(JISYFDW2(50, i))

                            sql &= ", '" & SqlLiteralText2(JISYFDW2(51, i)) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象返還額_付_Ｐ.Trim <> "", Mid(w対象返還額_付_Ｐ, 1, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象返還額_付_Ｐ.Trim <> "", Mid(w対象返還額_付_Ｐ, 3, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w対象返還額_付_Ｐ.Trim <> "", Mid(w対象返還額_付_Ｐ, 5, 2), "")) & "'"
                            If w年月日.Trim <> "" And w対象返還額_付_Ｐ.Trim <> "" Then
                                sql &= ", '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w対象返還額_付_Ｐ.Trim) & "'")) & "'"
                            Else
                                sql &= ",''"
                            End If
                            sql &= "," & Val(JISYFDW2(52, i))
                            sql &= "," & Val(JISYFDW2(53, i))
                            sql &= "," & Val(JISYFDW2(54, i)) / 100000
                            sql &= "," & Val(JISYFDW2(55, i))
                            sql &= "," & Val(JISYFDW2(56, i))
                            sql &= "," & Val(JISYFDW2(57, i))

                            sql &= ", '" & SqlLiteralText2(strArray02031(0)) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w返還年月日_付１_Ｐ.Trim <> "", Mid(w返還年月日_付１_Ｐ, 1, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w返還年月日_付１_Ｐ.Trim <> "", Mid(w返還年月日_付１_Ｐ, 3, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w返還年月日_付１_Ｐ.Trim <> "", Mid(w返還年月日_付１_Ｐ, 5, 2), "")) & "'"
                            If w年月日.Trim <> "" And w返還年月日_付１_Ｐ.Trim <> "" Then
                                sql &= ", '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w返還年月日_付１_Ｐ.Trim) & "'")) & "'"
                            Else
                                sql &= ",''"
                            End If
                            sql &= "," & Val(strArray02031(1))
                            sql &= "," & Val(strArray02031(2))
                            sql &= "," & Val(strArray02031(3)) / 100000
                            sql &= "," & Val(strArray02031(4))
                            sql &= "," & Val(strArray02031(5))
                            sql &= "," & Val(strArray02031(6))

                            sql &= ", '" & SqlLiteralText2(strArray02031(7)) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w返還年月日_付２_Ｐ.Trim <> "", Mid(w返還年月日_付２_Ｐ, 1, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w返還年月日_付２_Ｐ.Trim <> "", Mid(w返還年月日_付２_Ｐ, 3, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w返還年月日_付２_Ｐ.Trim <> "", Mid(w返還年月日_付２_Ｐ, 5, 2), "")) & "'"
                            If w年月日.Trim <> "" And w返還年月日_付２_Ｐ.Trim <> "" Then
                                sql &= ", '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w返還年月日_付２_Ｐ.Trim) & "'")) & "'"
                            Else
                                sql &= ",''"
                            End If
                            sql &= "," & Val(strArray02031(8))
                            sql &= "," & Val(strArray02031(9))
                            sql &= "," & Val(strArray02031(10)) / 100000
                            sql &= "," & Val(strArray02031(11))
                            sql &= "," & Val(strArray02031(12))
                            sql &= "," & Val(strArray02031(13))

                            sql &= ", '" & SqlLiteralText2(strArray02031(14)) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w返還年月日_付３_Ｐ.Trim <> "", Mid(w返還年月日_付３_Ｐ, 1, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w返還年月日_付３_Ｐ.Trim <> "", Mid(w返還年月日_付３_Ｐ, 3, 2), "")) & "'"
                            sql &= ",'" & SqlLiteralText2(If(w返還年月日_付３_Ｐ.Trim <> "", Mid(w返還年月日_付３_Ｐ, 5, 2), "")) & "'"
                            If w年月日.Trim <> "" And w返還年月日_付３_Ｐ.Trim <> "" Then
                                sql &= ", '" & SqlLiteralText2(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlLiteralText2(w返還年月日_付３_Ｐ.Trim) & "'")) & "'"
                            Else
                                sql &= ",''"
                            End If
                            sql &= "," & Val(strArray02031(15))
                            sql &= "," & Val(strArray02031(16))
                            sql &= "," & Val(strArray02031(17)) / 100000
                            sql &= "," & Val(strArray02031(18))
                            sql &= "," & Val(strArray02031(19))
                            sql &= "," & Val(strArray02031(20))

                            sql &= "," & Val(strArray02031(22))
                            sql &= "," & Val(strArray02031(23))
                            sql &= "," & Val(strArray02031(24))
                            sql &= "," & Val(strArray02031(25))
                            sql &= "," & Val(strArray02031(26))
                            sql &= "," & Val(strArray02031(27))
                            sql &= "," & Val(strArray02031(28))
                            sql &= "," & Val(strArray02031(29))
                            sql &= "," & Val(strArray02031(30))
                            sql &= "," & Val(strArray02031(31))

                            sql &= "," & 0
                            sql &= ", '" & Date.Today & "'"
                            sql &= ")"

                            ' The INSERT's count is stored but not checked before the loop moves
                            ' on to the next record.
                            cnt = dbj.ExecuteSql5(sql)
                        End If

                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure, such as a bad setting, an impossible date, a short REC 02 array or an
            ' SQL error, stops the loop and is rethrown with the method name prefixed and the
            ' original kept as InnerException.
            Throw New Exception("DJIY0603211 " & ex.Message, ex)
        End Try

        ' Reached only after the scan completes, so True does not mean any record was written.
        DJIY0603211 = True

    End Function

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. it's
    ''' becomes it''s. Nothing is returned as Nothing, which the callers' &amp; treats as an empty
    ''' string, giving '' in the SQL.
    ''' </summary>
    Private Shared Function SqlLiteralText2(value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

End Class
