' Copies Y07011F survey values, held column by column in the class-level string array JISYFDW2,
' into table JISY08F121 through the class-level dbj object. DJIY07011F13 loops over division codes
' 31 to 45 and, for each one, over every filled column whose form is Y07011F, whose row 3 is "07"
' and whose year falls in the given range. For each division it takes one group of nine values,
' either from the column's rows 8 to 87 or from the REC=08 or REC=09 record fetched through
' ワーク参照1. It updates the row by CHKKEY and inserts one only when the update finds none.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    '*****　JIS介護状況等調査(Y07011F) - 03_事業所数および事業所従事者数（年度）　データセット
    Public Function DJIY07011F13(ByVal g開始年度 As String _
                               , ByVal g終了年度 As String _
                               , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                                ) As Boolean

        ' Column index into the second dimension of JISYFDW2. Each ワーク参照1 call also receives it,
        ' plus one.
        Dim i As Integer                     '数値評価

        'Y07011F => 03_事業所数および事業所従事者数（年度）

        Dim wTCD As String
        ' Lookup key for JISY08F121. The UPDATE matches on this text alone, and the INSERT stores
        ' the same text, so later runs find the row again only through an identical key.
        Dim wCHKKEY As String
        ' Text form of the loop's DIV. The nested If chains compare it with integer literals, so
        ' the string is converted to a number for each test. The If operator evaluates only the
        ' branch it picks, so array slots for other divisions are never touched.
        Dim wDIV As String

        ' Values of the REC=08 record for the current column. Its nine-value groups start at 0, 9,
        ' 18, 27, 36, 45 and 54 and feed divisions 38 to 44, so the array must reach index 62 when
        ' those divisions run.
        Dim w処遇開始年月() As String
        ' Values of the REC=09 record. Only indexes 0 to 8 are read, and only for division 45.
        Dim w処遇終了年月() As String
        ' Values of the REC=13 record. Only indexes 6, 7 and 8 are read, for 入力フラグ, and which
        ' divisions read them depends on the HCD range.
        Dim w処遇状況() As String

        ' Any failure inside the loops leaves through the Catch and stops the whole run, whether
        ' it is an unparsable year, an index past the end of a fetched array or a database error.
        ' Rows written in earlier iterations stay written, because nothing here reverses them.
        Try
            'JIS登録マスタのデータ数分処理
            If JISYFDW2 Is Nothing Then
                ' A missing array is the only case that returns False. An array with no filled
                ' columns still runs through the loops without writing anything and returns True.
                Return False
            End If

            ' Holds one statement at a time. It is cleared before the UPDATE and again before the
            ' INSERT, so text from one statement never leaks into the other.
            Dim sSQLs As String = ""

            ' Division is the outer loop, so every column is scanned fifteen times. A matching
            ' column can therefore yield up to fifteen table rows, each with its own DIV and its
            ' own CHKKEY.
            For DIV As Integer = 31 To 45
                ' Each column is one record. Row 0 holds a year offset from 2000, rows 1 and 2 are
                ' used as TCD and HCD in the lookups, rows 3 and 7 are filters, and rows 8 to 87
                ' carry the values.
                For i = 0 To JISYFDW2.GetLength(1) - 1
                    ' The scan stops at the first column whose row 0 is Nothing or empty. Columns
                    ' after such a gap are never read for this division, even if they are filled.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                    'JISマスタ、介護状況の対象のものを絞る
                    Dim wNENDO3 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                    ' Row 0 "30" gives wNENDO3 "20300101", which is parsed as 2030/01/01. Because
                    ' wNENDO4 is declared String, the parsed date is stored back as
                    ' culture-formatted date text. That text is what the range test, the NENDO
                    ' column and the Refer filter use.
                    Dim wNENDO4 As String = Date.Parse(wNENDO3.Substring(0, 4) + "/" + wNENDO3.Substring(4, 2) + "/" + wNENDO3.Substring(6, 2))

                    ' All three operands are strings, so the range test compares date text, not
                    ' dates. The bounds must use the same text format as wNENDO4 for text order to
                    ' match calendar order. VB And evaluates all three conditions; it does not
                    ' short-circuit.
                    If JISYFDW2(7, i) = "Y07011F" And (JISYFDW2(3, i) = "07") And (wNENDO4 >= g開始年度 And wNENDO4 <= g終了年度) Then

                        ' The prefecture code from the caller goes into the key and the TCD
                        ' column, not the column's own row 1. Every row written by one call
                        ' therefore carries the same TCD.
                        wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The key below is the year, six zeros, the prefecture code as given, HCD
                        ' as three digits, then DIV as two digits. For example, 2030, "13", "101"
                        ' and 31 give "20300000001310131". TCD enters the key unpadded, unlike the
                        ' padded TCD column. Existing rows are found only through this exact text.
                        wDIV = DIV
                        'JIS介護状況のＫｅｙ
                        wCHKKEY = Date.Parse(wNENDO4).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wDIV).ToString("00")

                        ' Writing happens only when ワーク有 returns True for this column's HCD,
                        ' checked against 保険者マスタ with SEL=1. Otherwise the column is skipped for
                        ' this division, and no lookups run.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then

                            ' Copies rows 8 to 87 into an 80-element array, so Y07011F_DATA(k) is
                            ' row k+8. Divisions 31 to 37 read nine-value groups from it at base
                            ' (DIV-31)*9. For example, DIV 33 reads indexes 18 to 26, which are
                            ' rows 26 to 34 of the column.
                            Dim Y07011F_DATA() As String = {JISYFDW2(8, i),
                                JISYFDW2(9, i),
                                JISYFDW2(10, i),
                                JISYFDW2(11, i),
                                JISYFDW2(12, i),
                                JISYFDW2(13, i),
                                JISYFDW2(14, i),
                                JISYFDW2(15, i),
                                JISYFDW2(16, i),
                                JISYFDW2(17, i),
                                JISYFDW2(18, i),
                                JISYFDW2(19, i),
                                JISYFDW2(20, i),
                                JISYFDW2(21, i),
                                JISYFDW2(22, i),
                                JISYFDW2(23, i),
                                JISYFDW2(24, i),
                                JISYFDW2(25, i),
                                JISYFDW2(26, i),
                                JISYFDW2(27, i),
                                JISYFDW2(28, i),
                                JISYFDW2(29, i),
                                JISYFDW2(30, i),
                                JISYFDW2(31, i),
                                JISYFDW2(32, i),
                                JISYFDW2(33, i),
                                JISYFDW2(34, i),
                                JISYFDW2(35, i),
                                JISYFDW2(36, i),
                                JISYFDW2(37, i),
                                JISYFDW2(38, i),
                                JISYFDW2(39, i),
                                JISYFDW2(40, i),
                                JISYFDW2(41, i),
                                JISYFDW2(42, i),
                                JISYFDW2(43, i),
                                JISYFDW2(44, i),
                                JISYFDW2(45, i),
                                JISYFDW2(46, i),
                                JISYFDW2(47, i),
                                JISYFDW2(48, i),
                                JISYFDW2(49, i),
                                JISYFDW2(50, i),
                                JISYFDW2(51, i),
                                JISYFDW2(52, i),
                                JISYFDW2(53, i),
                                JISYFDW2(54, i),
                                JISYFDW2(55, i),
                                JISYFDW2(56, i),
                                JISYFDW2(57, i),
                                JISYFDW2(58, i),
                                JISYFDW2(59, i),
                                JISYFDW2(60, i),
                                JISYFDW2(61, i),
                                JISYFDW2(62, i),
                                JISYFDW2(63, i),
                                JISYFDW2(64, i),
                                JISYFDW2(65, i),
                                JISYFDW2(66, i),
                                JISYFDW2(67, i),
                                JISYFDW2(68, i),
                                JISYFDW2(69, i),
                                JISYFDW2(70, i),
                                JISYFDW2(71, i),
                                JISYFDW2(72, i),
                                JISYFDW2(73, i),
                                JISYFDW2(74, i),
                                JISYFDW2(75, i),
                                JISYFDW2(76, i),
                                JISYFDW2(77, i),
                                JISYFDW2(78, i),
                                JISYFDW2(79, i),
                                JISYFDW2(80, i),
                                JISYFDW2(81, i),
                                JISYFDW2(82, i),
                                JISYFDW2(83, i),
                                JISYFDW2(84, i),
                                JISYFDW2(85, i),
                                JISYFDW2(86, i),
                                JISYFDW2(87, i)
                            }

                            ' Fetches the REC=08 record for the same year, TCD and HCD as this
                            ' column, with the cell text placed unquoted in the filter. All three
                            ' lookups run for every matching division, even though divisions 31 to
                            ' 37 read neither the REC=08 nor the REC=09 result.
                            w処遇開始年月 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' REC=09 record under the same filter. Only division 45 reads it, and
                            ' only at indexes 0 to 8.
                            w処遇終了年月 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=09 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' REC=13 record under the same filter. It feeds only 入力フラグ.
                            w処遇状況 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=13 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                            ' The selected code value, kept untrimmed. J0002 to J0004 are cut from
                            ' it, and J0010 is looked up by its trimmed form.
                            Dim w処遇終了月 As String

                            ' Picks offset 0 of the division's nine-value group. Divisions 31-37
                            ' use base (DIV-31)*9 in Y07011F_DATA, 38-44 use base (DIV-38)*9 in
                            ' the REC=08 array, and 45 uses index 0 of REC=09. For example, DIV 40
                            ' gives REC=08 index 18. Any other DIV would give a single space.
                            w処遇終了月 = If(wDIV = 31, Y07011F_DATA(0),
                                If(wDIV = 32, Y07011F_DATA(9),
                                If(wDIV = 33, Y07011F_DATA(18),
                                If(wDIV = 34, Y07011F_DATA(27),
                                If(wDIV = 35, Y07011F_DATA(36),
                                If(wDIV = 36, Y07011F_DATA(45),
                                If(wDIV = 37, Y07011F_DATA(54),
                                If(wDIV = 38, w処遇開始年月(0),
                                If(wDIV = 39, w処遇開始年月(9),
                                If(wDIV = 40, w処遇開始年月(18),
                                If(wDIV = 41, w処遇開始年月(27),
                                If(wDIV = 42, w処遇開始年月(36),
                                If(wDIV = 43, w処遇開始年月(45),
                                If(wDIV = 44, w処遇開始年月(54),
                                If(wDIV = 45, w処遇終了年月(0),
                                " "
                            )))))))))))))))

                            'JIS介護状況へのデータセット
                            sSQLs = ""
                            ' The UPDATE runs first. When a row with this CHKKEY exists, every
                            ' listed column is overwritten, including NENDO, TCD, HCD and DIV,
                            ' which come from the same inputs as the key.
                            sSQLs = sSQLs & "UPDATE JISY08F121"
                            sSQLs = sSQLs & "   SET "
                            ' NENDO receives the culture-formatted date text of wNENDO4 as a
                            ' quoted literal. It is not passed through QuoteSqlText.
                            sSQLs = sSQLs & "NENDO = '" & wNENDO4 & "'"
                            ' TUKI is always null for these yearly rows, in the UPDATE and the
                            ' INSERT alike.
                            sSQLs = sSQLs & ",TUKI = null"
                            ' TCD is written as unquoted number text padded to two digits, so "1"
                            ' becomes 01. The key keeps the caller's text unpadded.
                            sSQLs = sSQLs & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            ' HCD is padded to three digits, so "5" becomes 005. Val reads only
                            ' the leading numeric part of the cell, so "5a" also gives 005.
                            sSQLs = sSQLs & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            ' DIV is the loop integer, 31 to 45, written unquoted.
                            sSQLs = sSQLs & ",DIV = " & DIV
                            ' The key written here is the same one the WHERE clause matches.
                            sSQLs = sSQLs & ",CHKKEY = '" & QuoteSqlText(wCHKKEY) & "'"

                            '年間行事予定(P2)36-38
                            sSQLs = sSQLs & ",J0001 = '" & QuoteSqlText(If(wDIV = 31, Y07011F_DATA(0),
                                If(wDIV = 32, Y07011F_DATA(9),
                                If(wDIV = 33, Y07011F_DATA(18),
                                If(wDIV = 34, Y07011F_DATA(27),
                                If(wDIV = 35, Y07011F_DATA(36),
                                If(wDIV = 36, Y07011F_DATA(45),
                                If(wDIV = 37, Y07011F_DATA(54),
                                If(wDIV = 38, w処遇開始年月(0),
                                If(wDIV = 39, w処遇開始年月(9),
                                If(wDIV = 40, w処遇開始年月(18),
                                If(wDIV = 41, w処遇開始年月(27),
                                If(wDIV = 42, w処遇開始年月(36),
                                If(wDIV = 43, w処遇開始年月(45),
                                If(wDIV = 44, w処遇開始年月(54),
                                If(wDIV = 45, w処遇終了年月(0),
                                " "
                            ))))))))))))))).Trim) & "'"

                            ' A non-blank code is cut into three two-character pieces for
                            ' J0002-J0004, so "123456" gives "12", "34" and "56". A shorter
                            ' code gives shorter or empty pieces.
                            sSQLs = sSQLs & ",J0002 = '" & QuoteSqlText(If(w処遇終了月.Trim <> "", Mid(w処遇終了月, 1, 2).Trim, "")) & "'"
                            sSQLs = sSQLs & ",J0003 = '" & QuoteSqlText(If(w処遇終了月.Trim <> "", Mid(w処遇終了月, 3, 2).Trim, "")) & "'"
                            sSQLs = sSQLs & ",J0004 = '" & QuoteSqlText(If(w処遇終了月.Trim <> "", Mid(w処遇終了月, 5, 2).Trim, "")) & "'"

                            ' wNENDO3 always has eight characters at this point. Whether J0010 is
                            ' looked up therefore depends only on the selected code being
                            ' non-blank; a blank code stores an empty string.
                            If wNENDO3.Trim <> "" And w処遇終了月.Trim <> "" Then
                                ' J0010 takes 中名称 from 附表事業名 for the same NENDO text, 区分=2 and the
                                ' trimmed code. The lookup result is quoted before it joins the
                                ' statement.
                                sSQLs = sSQLs & ",J0010 = '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & wNENDO4 & "' AND 区分=2 AND CD='" & QuoteSqlText(w処遇終了月.Trim) & "'")) & "'"
                            Else
                                ' A blank code stores an empty string in J0010, not null.
                                sSQLs = sSQLs & ",J0010 = ''"
                            End If

                            '常勤職員(P.10)
                            sSQLs = sSQLs & ",J0011 = " & If(wDIV = 31, Val(Y07011F_DATA(1)),
                                If(wDIV = 32, Val(Y07011F_DATA(10)),
                                If(wDIV = 33, Val(Y07011F_DATA(19)),
                                If(wDIV = 34, Val(Y07011F_DATA(28)),
                                If(wDIV = 35, Val(Y07011F_DATA(37)),
                                If(wDIV = 36, Val(Y07011F_DATA(46)),
                                If(wDIV = 37, Val(Y07011F_DATA(55)),
                                If(wDIV = 38, Val(w処遇開始年月(1)),
                                If(wDIV = 39, Val(w処遇開始年月(10)),
                                If(wDIV = 40, Val(w処遇開始年月(19)),
                                If(wDIV = 41, Val(w処遇開始年月(28)),
                                If(wDIV = 42, Val(w処遇開始年月(37)),
                                If(wDIV = 43, Val(w処遇開始年月(46)),
                                If(wDIV = 44, Val(w処遇開始年月(55)),
                                If(wDIV = 45, Val(w処遇終了年月(1)),
                                0.0
                            )))))))))))))))

                            ' J0011 above uses group offset 1 and J0012 uses offset 2. For
                            ' example, DIV 33 reads Y07011F_DATA(20) and DIV 45 reads REC=09 index
                            ' 2. Val turns blank or non-numeric text into 0, and the number enters
                            ' the SQL unquoted.
                            sSQLs = sSQLs & ",J0012 = " & If(wDIV = 31, Val(Y07011F_DATA(2)),
                                If(wDIV = 32, Val(Y07011F_DATA(11)),
                                If(wDIV = 33, Val(Y07011F_DATA(20)),
                                If(wDIV = 34, Val(Y07011F_DATA(29)),
                                If(wDIV = 35, Val(Y07011F_DATA(38)),
                                If(wDIV = 36, Val(Y07011F_DATA(47)),
                                If(wDIV = 37, Val(Y07011F_DATA(56)),
                                If(wDIV = 38, Val(w処遇開始年月(2)),
                                If(wDIV = 39, Val(w処遇開始年月(11)),
                                If(wDIV = 40, Val(w処遇開始年月(20)),
                                If(wDIV = 41, Val(w処遇開始年月(29)),
                                If(wDIV = 42, Val(w処遇開始年月(38)),
                                If(wDIV = 43, Val(w処遇開始年月(47)),
                                If(wDIV = 44, Val(w処遇開始年月(56)),
                                If(wDIV = 45, Val(w処遇終了年月(2)),
                                0.0
                            )))))))))))))))

                            ' J0013 uses offset 3. For example, DIV 36 reads Y07011F_DATA(48) and
                            ' DIV 42 reads REC=08 index 39.
                            sSQLs = sSQLs & ",J0013 = " & If(wDIV = 31, Val(Y07011F_DATA(3)),
                                If(wDIV = 32, Val(Y07011F_DATA(12)),
                                If(wDIV = 33, Val(Y07011F_DATA(21)),
                                If(wDIV = 34, Val(Y07011F_DATA(30)),
                                If(wDIV = 35, Val(Y07011F_DATA(39)),
                                If(wDIV = 36, Val(Y07011F_DATA(48)),
                                If(wDIV = 37, Val(Y07011F_DATA(57)),
                                If(wDIV = 38, Val(w処遇開始年月(3)),
                                If(wDIV = 39, Val(w処遇開始年月(12)),
                                If(wDIV = 40, Val(w処遇開始年月(21)),
                                If(wDIV = 41, Val(w処遇開始年月(30)),
                                If(wDIV = 42, Val(w処遇開始年月(39)),
                                If(wDIV = 43, Val(w処遇開始年月(48)),
                                If(wDIV = 44, Val(w処遇開始年月(57)),
                                If(wDIV = 45, Val(w処遇終了年月(3)),
                                0.0
                            )))))))))))))))

                            ' J0014 uses offset 4. For example, DIV 31 reads Y07011F_DATA(4), row
                            ' 12 of the column, and DIV 44 reads REC=08 index 58.
                            sSQLs = sSQLs & ",J0014 = " & If(wDIV = 31, Val(Y07011F_DATA(4)),
                                If(wDIV = 32, Val(Y07011F_DATA(13)),
                                If(wDIV = 33, Val(Y07011F_DATA(22)),
                                If(wDIV = 34, Val(Y07011F_DATA(31)),
                                If(wDIV = 35, Val(Y07011F_DATA(40)),
                                If(wDIV = 36, Val(Y07011F_DATA(49)),
                                If(wDIV = 37, Val(Y07011F_DATA(58)),
                                If(wDIV = 38, Val(w処遇開始年月(4)),
                                If(wDIV = 39, Val(w処遇開始年月(13)),
                                If(wDIV = 40, Val(w処遇開始年月(22)),
                                If(wDIV = 41, Val(w処遇開始年月(31)),
                                If(wDIV = 42, Val(w処遇開始年月(40)),
                                If(wDIV = 43, Val(w処遇開始年月(49)),
                                If(wDIV = 44, Val(w処遇開始年月(58)),
                                If(wDIV = 45, Val(w処遇終了年月(4)),
                                0.0
                            )))))))))))))))

                            ' J0015 uses offset 5, the last of five consecutive numeric columns.
                            ' After it, offsets 6, 7 and 8 go to J0017, J0018 and J0019, while
                            ' J0016 reads nothing and is written as 0.
                            sSQLs = sSQLs & ",J0015 = " & If(wDIV = 31, Val(Y07011F_DATA(5)),
                                If(wDIV = 32, Val(Y07011F_DATA(14)),
                                If(wDIV = 33, Val(Y07011F_DATA(23)),
                                If(wDIV = 34, Val(Y07011F_DATA(32)),
                                If(wDIV = 35, Val(Y07011F_DATA(41)),
                                If(wDIV = 36, Val(Y07011F_DATA(50)),
                                If(wDIV = 37, Val(Y07011F_DATA(59)),
                                If(wDIV = 38, Val(w処遇開始年月(5)),
                                If(wDIV = 39, Val(w処遇開始年月(14)),
                                If(wDIV = 40, Val(w処遇開始年月(23)),
                                If(wDIV = 41, Val(w処遇開始年月(32)),
                                If(wDIV = 42, Val(w処遇開始年月(41)),
                                If(wDIV = 43, Val(w処遇開始年月(50)),
                                If(wDIV = 44, Val(w処遇開始年月(59)),
                                If(wDIV = 45, Val(w処遇終了年月(5)),
                                0.0
                            )))))))))))))))


                            '■削除　常勤職員(手当による処遇)のデータ事業所数(P.11)
                            sSQLs = sSQLs & ",J0016 = 0"


                            '平均勤続年数(P.11) J0017
                            sSQLs = sSQLs & ",J0017 = " & If(wDIV = 31, Val(Y07011F_DATA(6)) / 100000,
                                If(wDIV = 32, Val(Y07011F_DATA(15)) / 100000,
                                If(wDIV = 33, Val(Y07011F_DATA(24)) / 100000,
                                If(wDIV = 34, Val(Y07011F_DATA(33)) / 100000,
                                If(wDIV = 35, Val(Y07011F_DATA(42)) / 100000,
                                If(wDIV = 36, Val(Y07011F_DATA(51)) / 100000,
                                If(wDIV = 37, Val(Y07011F_DATA(60)) / 100000,
                                If(wDIV = 38, Val(w処遇開始年月(6)) / 100000,
                                If(wDIV = 39, Val(w処遇開始年月(15)) / 100000,
                                If(wDIV = 40, Val(w処遇開始年月(24)) / 100000,
                                If(wDIV = 41, Val(w処遇開始年月(33)) / 100000,
                                If(wDIV = 42, Val(w処遇開始年月(42)) / 100000,
                                If(wDIV = 43, Val(w処遇開始年月(51)) / 100000,
                                If(wDIV = 44, Val(w処遇開始年月(60)) / 100000,
                                If(wDIV = 45, Val(w処遇終了年月(6)) / 100000,
                                0
                            )))))))))))))))


                            '非常勤のデータ
                            '非常勤職員(P.12)
                            sSQLs = sSQLs & ",J0018 = " & If(wDIV = 31, Val(Y07011F_DATA(7)),
                                If(wDIV = 32, Val(Y07011F_DATA(16)),
                                If(wDIV = 33, Val(Y07011F_DATA(25)),
                                If(wDIV = 34, Val(Y07011F_DATA(34)),
                                If(wDIV = 35, Val(Y07011F_DATA(43)),
                                If(wDIV = 36, Val(Y07011F_DATA(52)),
                                If(wDIV = 37, Val(Y07011F_DATA(61)),
                                If(wDIV = 38, Val(w処遇開始年月(7)),
                                If(wDIV = 39, Val(w処遇開始年月(16)),
                                If(wDIV = 40, Val(w処遇開始年月(25)),
                                If(wDIV = 41, Val(w処遇開始年月(34)),
                                If(wDIV = 42, Val(w処遇開始年月(43)),
                                If(wDIV = 43, Val(w処遇開始年月(52)),
                                If(wDIV = 44, Val(w処遇開始年月(61)),
                                If(wDIV = 45, Val(w処遇終了年月(7)),
                                0.0
                            )))))))))))))))

                            '非常勤職員(手当による処遇)
                            sSQLs = sSQLs & ",J0019 = " & If(wDIV = 31, Val(Y07011F_DATA(8)),
                                If(wDIV = 32, Val(Y07011F_DATA(17)),
                                If(wDIV = 33, Val(Y07011F_DATA(26)),
                                If(wDIV = 34, Val(Y07011F_DATA(35)),
                                If(wDIV = 35, Val(Y07011F_DATA(44)),
                                If(wDIV = 36, Val(Y07011F_DATA(53)),
                                If(wDIV = 37, Val(Y07011F_DATA(62)),
                                If(wDIV = 38, Val(w処遇開始年月(8)),
                                If(wDIV = 39, Val(w処遇開始年月(17)),
                                If(wDIV = 40, Val(w処遇開始年月(26)),
                                If(wDIV = 41, Val(w処遇開始年月(35)),
                                If(wDIV = 42, Val(w処遇開始年月(44)),
                                If(wDIV = 43, Val(w処遇開始年月(53)),
                                If(wDIV = 44, Val(w処遇開始年月(62)),
                                If(wDIV = 45, Val(w処遇終了年月(8)),
                                0.0
                            )))))))))))))))

                            ' J0161 is always 0 here. Before it, J0017 divides its value by
                            ' 100000, so a stored "250000" becomes 2.5. J0018 and J0019 take
                            ' offsets 7 and 8 unchanged, so DIV 45 reads REC=09 indexes 7 and 8.
                            sSQLs = sSQLs & ",J0161 = 0"

                            ' 入力フラグ comes from the REC=13 values at indexes 6, 7 and 8. HCD 1-299
                            ' uses them for DIV 43-45, and HCD 300-887 uses them for DIV 37-39.
                            ' Every other division in either range, and an HCD outside both
                            ' ranges, gets 0.
                            sSQLs = sSQLs & ",入力フラグ = "
                            '入力フラグだけ特別・・・
                            If Val(JISYFDW2(2, i)) >= 1 And Val(JISYFDW2(2, i)) <= 299 Then
                                ' Val turns a blank REC=13 value into 0, so a missing flag writes
                                ' the same 0 as a division outside the three.
                                sSQLs = sSQLs & If(wDIV = 43, Val(w処遇状況(6)),
                                If(wDIV = 44, Val(w処遇状況(7)),
                                If(wDIV = 45, Val(w処遇状況(8)),
                                0.0
                                )))
                            ElseIf Val(JISYFDW2(2, i)) >= 300 And Val(JISYFDW2(2, i)) <= 887 Then
                                ' The same three REC=13 indexes are shifted to DIV 37 to 39. For
                                ' example, HCD 450 with DIV 38 writes Val of index 7.
                                sSQLs = sSQLs & If(wDIV = 37, Val(w処遇状況(6)),
                                If(wDIV = 38, Val(w処遇状況(7)),
                                If(wDIV = 39, Val(w処遇状況(8)),
                                0.0
                                )))
                            Else
                                ' Here the literal "0" is appended directly instead of a computed
                                ' number.
                                sSQLs = sSQLs & "0"
                            End If


                            ' Every UPDATE sets SEL to 0.
                            sSQLs = sSQLs & ",SEL = 0"
                            ' CDATE is today's date as culture-dependent text. Date.Today is
                            ' midnight, and VB's conversion of a midnight date to text leaves out
                            ' the time.
                            sSQLs = sSQLs & ",CDATE = '" & Date.Today & "'"
                            sSQLs = sSQLs & " WHERE "
                            ' Matching is on CHKKEY only. Two columns that produce the same key
                            ' share one row, and the later write replaces the earlier values.
                            sSQLs = sSQLs & "CHKKEY = '" & QuoteSqlText(wCHKKEY) & "'"
                            ' Only a result of zero or less from the UPDATE leads to an INSERT. A
                            ' positive result ends this division for the column.
                            If dbj.ExecuteSql5(sSQLs) <= 0 Then

                                ' Insert path. The column list and the values list must stay in
                                ' the same order, 24 entries each, because values are matched by
                                ' position.
                                sSQLs = ""
                                sSQLs = sSQLs & "Insert Into JISY08F121"
                                sSQLs = sSQLs & "  ("
                                sSQLs = sSQLs & "NENDO"
                                sSQLs = sSQLs & ",TUKI"
                                sSQLs = sSQLs & ",TCD"
                                sSQLs = sSQLs & ",HCD"
                                sSQLs = sSQLs & ",DIV"
                                sSQLs = sSQLs & ",CHKKEY"

                                '年間行事予定(P2)36-38
                                sSQLs = sSQLs & ",J0001"
                                sSQLs = sSQLs & ",J0002"
                                sSQLs = sSQLs & ",J0003"
                                sSQLs = sSQLs & ",J0004"
                                ' J0010 follows J0004 directly. J0005 to J0009 are written by
                                ' neither statement here.
                                sSQLs = sSQLs & ",J0010"

                                '常勤職員(P.10)
                                sSQLs = sSQLs & ",J0011"
                                sSQLs = sSQLs & ",J0012"
                                sSQLs = sSQLs & ",J0013"
                                sSQLs = sSQLs & ",J0014"
                                ' J0011 to J0015 are the five numbers taken from group offsets 1
                                ' to 5.
                                sSQLs = sSQLs & ",J0015"

                                '常勤職員(手当による処遇)(P.11)
                                sSQLs = sSQLs & ",J0016"

                                '平均勤続年数(P.11)
                                sSQLs = sSQLs & ",J0017"

                                '非常勤職員(P.12)
                                sSQLs = sSQLs & ",J0018"
                                ' J0018 and J0019 take group offsets 7 and 8.
                                sSQLs = sSQLs & ",J0019"

                                '■削除　非常勤職員(手当による処遇)
                                sSQLs = sSQLs & ",J0161"

                                ' 入力フラグ is the 22nd column. Its value is the number appended right
                                ' after the bare comma further down.
                                sSQLs = sSQLs & ",入力フラグ"

                                ' SEL and CDATE close the list. Their values are the final "0" and
                                ' today's date.
                                sSQLs = sSQLs & ",SEL"
                                sSQLs = sSQLs & ",CDATE"
                                ' Values follow in the same order as the column list above.
                                sSQLs = sSQLs & ") Values  ("
                                ' Same NENDO text as the UPDATE, quoted but not passed through
                                ' QuoteSqlText.
                                sSQLs = sSQLs & " '" & wNENDO4 & "'"
                                ' TUKI is null, as in the UPDATE.
                                sSQLs = sSQLs & ", null"
                                ' TCD is padded to two digits, as in the UPDATE.
                                sSQLs = sSQLs & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                                ' HCD is padded to three digits, as in the UPDATE.
                                sSQLs = sSQLs & "," & Val(JISYFDW2(2, i)).ToString("000")
                                sSQLs = sSQLs & "," & DIV
                                ' The key is stored exactly as the UPDATE's WHERE clause matches
                                ' it. This is what lets the next run update this row instead of
                                ' inserting another.
                                sSQLs = sSQLs & ",'" & QuoteSqlText(wCHKKEY) & "'"

                                '年間行事予定(P2)36-38
                                sSQLs = sSQLs & ", '" & QuoteSqlText(If(wDIV = 31, Y07011F_DATA(0),
                                    If(wDIV = 32, Y07011F_DATA(9),
                                    If(wDIV = 33, Y07011F_DATA(18),
                                    If(wDIV = 34, Y07011F_DATA(27),
                                    If(wDIV = 35, Y07011F_DATA(36),
                                    If(wDIV = 36, Y07011F_DATA(45),
                                    If(wDIV = 37, Y07011F_DATA(54),
                                    If(wDIV = 38, w処遇開始年月(0),
                                    If(wDIV = 39, w処遇開始年月(9),
                                    If(wDIV = 40, w処遇開始年月(18),
                                    If(wDIV = 41, w処遇開始年月(27),
                                    If(wDIV = 42, w処遇開始年月(36),
                                    If(wDIV = 43, w処遇開始年月(45),
                                    If(wDIV = 44, w処遇開始年月(54),
                                    If(wDIV = 45, w処遇終了年月(0),
                                    " "
                                ))))))))))))))).Trim) & "'"

                                ' J0002 to J0004 reuse the UPDATE's two-character slicing, so both
                                ' paths store identical pieces.
                                sSQLs = sSQLs & ",'" & QuoteSqlText(If(w処遇終了月.Trim <> "", Mid(w処遇終了月, 1, 2).Trim, "")) & "'"
                                sSQLs = sSQLs & ",'" & QuoteSqlText(If(w処遇終了月.Trim <> "", Mid(w処遇終了月, 3, 2).Trim, "")) & "'"
                                sSQLs = sSQLs & ",'" & QuoteSqlText(If(w処遇終了月.Trim <> "", Mid(w処遇終了月, 5, 2).Trim, "")) & "'"

                                ' Same condition and lookup as the UPDATE path, so a new row gets
                                ' the same J0010 as an updated one.
                                If wNENDO3.Trim <> "" And w処遇終了月.Trim <> "" Then
                                    sSQLs = sSQLs & ", '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & wNENDO4 & "' AND 区分=2 AND CD='" & QuoteSqlText(w処遇終了月.Trim) & "'")) & "'"

                                Else
                                    ' A blank code stores an empty string in J0010, not null.
                                    sSQLs = sSQLs & ",''"
                                End If

                                '常勤職員(P.10)
                                sSQLs = sSQLs & "," & If(wDIV = 31, Val(Y07011F_DATA(1)),
                                    If(wDIV = 32, Val(Y07011F_DATA(10)),
                                    If(wDIV = 33, Val(Y07011F_DATA(19)),
                                    If(wDIV = 34, Val(Y07011F_DATA(28)),
                                    If(wDIV = 35, Val(Y07011F_DATA(37)),
                                    If(wDIV = 36, Val(Y07011F_DATA(46)),
                                    If(wDIV = 37, Val(Y07011F_DATA(55)),
                                    If(wDIV = 38, Val(w処遇開始年月(1)),
                                    If(wDIV = 39, Val(w処遇開始年月(10)),
                                    If(wDIV = 40, Val(w処遇開始年月(19)),
                                    If(wDIV = 41, Val(w処遇開始年月(28)),
                                    If(wDIV = 42, Val(w処遇開始年月(37)),
                                    If(wDIV = 43, Val(w処遇開始年月(46)),
                                    If(wDIV = 44, Val(w処遇開始年月(55)),
                                    If(wDIV = 45, Val(w処遇終了年月(1)),
                                    0.0
                                )))))))))))))))
                                ' Value for J0012, at group offset 2. Offsets and sources mirror
                                ' the UPDATE branch one for one, so a change to one chain must
                                ' also be made to its twin.
                                sSQLs = sSQLs & "," & If(wDIV = 31, Val(Y07011F_DATA(2)),
                                    If(wDIV = 32, Val(Y07011F_DATA(11)),
                                    If(wDIV = 33, Val(Y07011F_DATA(20)),
                                    If(wDIV = 34, Val(Y07011F_DATA(29)),
                                    If(wDIV = 35, Val(Y07011F_DATA(38)),
                                    If(wDIV = 36, Val(Y07011F_DATA(47)),
                                    If(wDIV = 37, Val(Y07011F_DATA(56)),
                                    If(wDIV = 38, Val(w処遇開始年月(2)),
                                    If(wDIV = 39, Val(w処遇開始年月(11)),
                                    If(wDIV = 40, Val(w処遇開始年月(20)),
                                    If(wDIV = 41, Val(w処遇開始年月(29)),
                                    If(wDIV = 42, Val(w処遇開始年月(38)),
                                    If(wDIV = 43, Val(w処遇開始年月(47)),
                                    If(wDIV = 44, Val(w処遇開始年月(56)),
                                    If(wDIV = 45, Val(w処遇終了年月(2)),
                                    0.0
                                )))))))))))))))

                                ' Value for J0013, at group offset 3. For example, DIV 39 reads
                                ' REC=08 index 12.
                                sSQLs = sSQLs & "," & If(wDIV = 31, Val(Y07011F_DATA(3)),
                                    If(wDIV = 32, Val(Y07011F_DATA(12)),
                                    If(wDIV = 33, Val(Y07011F_DATA(21)),
                                    If(wDIV = 34, Val(Y07011F_DATA(30)),
                                    If(wDIV = 35, Val(Y07011F_DATA(39)),
                                    If(wDIV = 36, Val(Y07011F_DATA(48)),
                                    If(wDIV = 37, Val(Y07011F_DATA(57)),
                                    If(wDIV = 38, Val(w処遇開始年月(3)),
                                    If(wDIV = 39, Val(w処遇開始年月(12)),
                                    If(wDIV = 40, Val(w処遇開始年月(21)),
                                    If(wDIV = 41, Val(w処遇開始年月(30)),
                                    If(wDIV = 42, Val(w処遇開始年月(39)),
                                    If(wDIV = 43, Val(w処遇開始年月(48)),
                                    If(wDIV = 44, Val(w処遇開始年月(57)),
                                    If(wDIV = 45, Val(w処遇終了年月(3)),
                                    0.0
                                )))))))))))))))

                                ' Value for J0014, at group offset 4. For example, DIV 35 reads
                                ' Y07011F_DATA(40), which is row 48 of the column.
                                sSQLs = sSQLs & "," & If(wDIV = 31, Val(Y07011F_DATA(4)),
                                    If(wDIV = 32, Val(Y07011F_DATA(13)),
                                    If(wDIV = 33, Val(Y07011F_DATA(22)),
                                    If(wDIV = 34, Val(Y07011F_DATA(31)),
                                    If(wDIV = 35, Val(Y07011F_DATA(40)),
                                    If(wDIV = 36, Val(Y07011F_DATA(49)),
                                    If(wDIV = 37, Val(Y07011F_DATA(58)),
                                    If(wDIV = 38, Val(w処遇開始年月(4)),
                                    If(wDIV = 39, Val(w処遇開始年月(13)),
                                    If(wDIV = 40, Val(w処遇開始年月(22)),
                                    If(wDIV = 41, Val(w処遇開始年月(31)),
                                    If(wDIV = 42, Val(w処遇開始年月(40)),
                                    If(wDIV = 43, Val(w処遇開始年月(49)),
                                    If(wDIV = 44, Val(w処遇開始年月(58)),
                                    If(wDIV = 45, Val(w処遇終了年月(4)),
                                    0.0
                                )))))))))))))))


                                ' Value for J0015, at group offset 5.
                                sSQLs = sSQLs & "," & If(wDIV = 31, Val(Y07011F_DATA(5)),
                                    If(wDIV = 32, Val(Y07011F_DATA(14)),
                                    If(wDIV = 33, Val(Y07011F_DATA(23)),
                                    If(wDIV = 34, Val(Y07011F_DATA(32)),
                                    If(wDIV = 35, Val(Y07011F_DATA(41)),
                                    If(wDIV = 36, Val(Y07011F_DATA(50)),
                                    If(wDIV = 37, Val(Y07011F_DATA(59)),
                                    If(wDIV = 38, Val(w処遇開始年月(5)),
                                    If(wDIV = 39, Val(w処遇開始年月(14)),
                                    If(wDIV = 40, Val(w処遇開始年月(23)),
                                    If(wDIV = 41, Val(w処遇開始年月(32)),
                                    If(wDIV = 42, Val(w処遇開始年月(41)),
                                    If(wDIV = 43, Val(w処遇開始年月(50)),
                                    If(wDIV = 44, Val(w処遇開始年月(59)),
                                    If(wDIV = 45, Val(w処遇終了年月(5)),
                                    0.0
                                )))))))))))))))


                                '■削除　常勤職員(手当による処遇)のデータ事業所数(P.11)
                                sSQLs = sSQLs & "," & "0"

                                '平均勤続年数(P.11) J0017
                                sSQLs = sSQLs & "," & If(wDIV = 31, Val(Y07011F_DATA(6)) / 100000,
                                    If(wDIV = 32, Val(Y07011F_DATA(15)) / 100000,
                                    If(wDIV = 33, Val(Y07011F_DATA(24)) / 100000,
                                    If(wDIV = 34, Val(Y07011F_DATA(33)) / 100000,
                                    If(wDIV = 35, Val(Y07011F_DATA(42)) / 100000,
                                    If(wDIV = 36, Val(Y07011F_DATA(51)) / 100000,
                                    If(wDIV = 37, Val(Y07011F_DATA(60)) / 100000,
                                    If(wDIV = 38, Val(w処遇開始年月(6)) / 100000,
                                    If(wDIV = 39, Val(w処遇開始年月(15)) / 100000,
                                    If(wDIV = 40, Val(w処遇開始年月(24)) / 100000,
                                    If(wDIV = 41, Val(w処遇開始年月(33)) / 100000,
                                    If(wDIV = 42, Val(w処遇開始年月(42)) / 100000,
                                    If(wDIV = 43, Val(w処遇開始年月(51)) / 100000,
                                    If(wDIV = 44, Val(w処遇開始年月(60)) / 100000,
                                    If(wDIV = 45, Val(w処遇終了年月(6)) / 100000,
                                    0
                                )))))))))))))))


                                '非常勤のデータ
                                '非常勤職員(P.12)
                                sSQLs = sSQLs & "," & If(wDIV = 31, Val(Y07011F_DATA(7)),
                                    If(wDIV = 32, Val(Y07011F_DATA(16)),
                                    If(wDIV = 33, Val(Y07011F_DATA(25)),
                                    If(wDIV = 34, Val(Y07011F_DATA(34)),
                                    If(wDIV = 35, Val(Y07011F_DATA(43)),
                                    If(wDIV = 36, Val(Y07011F_DATA(52)),
                                    If(wDIV = 37, Val(Y07011F_DATA(61)),
                                    If(wDIV = 38, Val(w処遇開始年月(7)),
                                    If(wDIV = 39, Val(w処遇開始年月(16)),
                                    If(wDIV = 40, Val(w処遇開始年月(25)),
                                    If(wDIV = 41, Val(w処遇開始年月(34)),
                                    If(wDIV = 42, Val(w処遇開始年月(43)),
                                    If(wDIV = 43, Val(w処遇開始年月(52)),
                                    If(wDIV = 44, Val(w処遇開始年月(61)),
                                    If(wDIV = 45, Val(w処遇終了年月(7)),
                                    0.0
                                )))))))))))))))
                                '非常勤職員(手当による処遇)
                                sSQLs = sSQLs & "," & If(wDIV = 31, Val(Y07011F_DATA(8)),
                                    If(wDIV = 32, Val(Y07011F_DATA(17)),
                                    If(wDIV = 33, Val(Y07011F_DATA(26)),
                                    If(wDIV = 34, Val(Y07011F_DATA(35)),
                                    If(wDIV = 35, Val(Y07011F_DATA(44)),
                                    If(wDIV = 36, Val(Y07011F_DATA(53)),
                                    If(wDIV = 37, Val(Y07011F_DATA(62)),
                                    If(wDIV = 38, Val(w処遇開始年月(8)),
                                    If(wDIV = 39, Val(w処遇開始年月(17)),
                                    If(wDIV = 40, Val(w処遇開始年月(26)),
                                    If(wDIV = 41, Val(w処遇開始年月(35)),
                                    If(wDIV = 42, Val(w処遇開始年月(44)),
                                    If(wDIV = 43, Val(w処遇開始年月(53)),
                                    If(wDIV = 44, Val(w処遇開始年月(62)),
                                    If(wDIV = 45, Val(w処遇終了年月(8)),
                                    0.0
                                )))))))))))))))

                                ' Value for J0161, always 0.
                                sSQLs = sSQLs & "," & "0"

                                ' Appends only the separator. The 入力フラグ number chosen below
                                ' follows it directly, without quotes.
                                sSQLs = sSQLs & "," & "" & ""
                                '入力フラグだけ特別・・・
                                If Val(JISYFDW2(2, i)) >= 1 And Val(JISYFDW2(2, i)) <= 299 Then
                                    ' HCD 1-299 takes REC=13 indexes 6, 7 and 8 for DIV 43, 44 and
                                    ' 45, matching the UPDATE.
                                    sSQLs = sSQLs & If(wDIV = 43, Val(w処遇状況(6)),
                                    If(wDIV = 44, Val(w処遇状況(7)),
                                    If(wDIV = 45, Val(w処遇状況(8)),
                                    0.0
                                    )))
                                ElseIf Val(JISYFDW2(2, i)) >= 300 And Val(JISYFDW2(2, i)) <= 887 Then
                                    ' HCD 300-887 takes the same three indexes for DIV 37, 38 and
                                    ' 39.
                                    sSQLs = sSQLs & If(wDIV = 37, Val(w処遇状況(6)),
                                    If(wDIV = 38, Val(w処遇状況(7)),
                                    If(wDIV = 39, Val(w処遇状況(8)),
                                    0.0
                                    )))
                                Else
                                    ' An HCD outside both ranges, including 0 from a blank or
                                    ' non-numeric cell, writes 0.
                                    sSQLs = sSQLs & "0"
                                End If

                                ' Value for SEL, 0 as in the UPDATE.
                                sSQLs = sSQLs & "," & "0"


                                ' Value for CDATE, the same date text the UPDATE writes.
                                sSQLs = sSQLs & ", '" & Date.Today & "'"
                                ' Closes the values list.
                                sSQLs = sSQLs & ")"
                                ' The INSERT's return value is not checked. Only an exception
                                ' stops the run.
                                dbj.ExecuteSql5(sSQLs)

                            End If

                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' Wraps any failure with the method name and keeps the original exception as the inner
            ' exception. The whole run stops at the first error.
            Throw New Exception("DJIY07011F13" & " " & ex.Message, ex)
        End Try

        ' True means the loops finished, even when no column matched and nothing was written.
        Return True
    End Function

End Class
