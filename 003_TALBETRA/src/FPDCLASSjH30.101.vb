' Copies the Y07013F report rows held in the class-level work array JISYFDW2 into the table
' JISY08F11C, writing one record for each qualifying row and each DIV from 1 to 15. DJIY07013F11
' walks the rows once for every DIV and keeps rows of record type 01 whose year falls in the given
' range and whose column 2 passes the ワーク有 check. For each such row it fetches the REC=02, REC=03
' and REC=13 rows of the same year, TCD and HCD through ワーク参照1. It then picks the ten-item block
' for the current DIV from the row itself or from one of those lookups. The values go into an
' UPDATE keyed on CHKKEY, and an INSERT with the same values runs when the UPDATE reports no
' affected row. JISYFDW2 must be filled and dbj must be ready before the call, because the method
' reads and writes only through them.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 事業計画額及び実績額報告書（Ｙ０７０１３Ｆ）取り込み中間テーブルより事業計画額及び実績額報告書取り込みテーブルに設定する
    ''' </summary>
    Public Function DJIY07013F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Runs once per call over the whole work array. For every DIV from 1 to 15 and every
        ' qualifying row, it writes one JISY08F11C record, updating it by CHKKEY or inserting it.
        ' It returns False only when JISYFDW2 is Nothing and True once both loops finish, even if
        ' no row matched. Any other failure is raised as an exception instead of returning False.
        Dim RtnSts As Boolean
        RtnSts = False

        ' Every exception raised inside this block, whether from date parsing, array indexing, the
        ' lookups or either database call, reaches the Catch below and is rethrown. Exit Function
        ' inside the block leaves without passing through the Catch.
        Try

            '==========================================================================
            ' 事業計画額及び実績額報告書 を取り込む
            '==========================================================================
            ' Ｙ０７０１３Ｆ だけを計上する
            '==========================================================================

            If JISYFDW2 Is Nothing = True Then
                ' No work data was loaded, so the report table is not touched.
                RtnSts = False
                ' The function returns its own implicit value here, not RtnSts. Nothing has been
                ' assigned to DJIY07013F11 at this point, so the caller receives the Boolean
                ' default, False.
                Exit Function
            End If

            ' One string holds the whole statement. It is emptied and rebuilt before the UPDATE
            ' and again before the INSERT, so nothing from an earlier record or from the UPDATE
            ' carries over.
            Dim strSQL As String

            ' Assigned from the REC=02 lookup only for rows that pass the year, type and ワーク有
            ' checks. Its blocks of ten serve DIVs 8-14, so DIV 11 reads items 30-39 and DIV 8
            ' reads items 0-9.
            Dim strTokuteishisetu() As String    '特養

            ' The DIV loop is the outer loop. All rows are written for DIV 1 before any row is
            ' written for DIV 2, and the same value goes into the DIV column and the last two
            ' digits of CHKKEY.
            Dim intDiv As Integer   ' DIV  1〜15の事業区分

            ' Holds the count returned by the UPDATE. Only that count decides whether the INSERT
            ' is built and run.
            Dim intRec As Integer

            ' Rebuilt from columns 8-87 for every row the scan reaches, before the row is
            ' filtered. Rows that are later skipped still need those columns to exist, or the
            ' indexing throws.
            Dim strKaigoKyufuhi() As String       '＊介護給付費計  ☆Y07013F11
            ' Assigned from the REC=03 lookup. Only DIV 15 reads it, through items 0-9.
            Dim strHokenkyufu() As String    '＊　保険者種別ごと介護保険給付費  ☆Y07013F12
            ' Assigned from the REC=13 lookup. Only items 0, 1 and 2 are read, for DIVs 13, 14 and
            ' 15 in that order.
            Dim strNyuryokuFlg() As String

            ' The key is built by joining text, so its length depends on the prefecture parameter.
            ' That parameter is inserted as given, with no padding. A prefecture of "1" therefore
            ' gives a 16-character key, while "01" gives 17 characters, and the two never match
            ' each other.
            Dim FieldY07013F11C As String
            ' Holds the untrimmed code for the current DIV. J0002-J0004 are cut from it and it
            ' decides whether J0010 is looked up, while J0001 is written from a trimmed copy.
            Dim strJigyouBangou As String
            ' Used only inside CHKKEY. The TCD column takes Val of the same parameter instead, so
            ' "13" is written as 13 in TCD but kept as the text "13" in the key.
            Dim strTodouhuken As String
            ' Integer.Parse(strDiv) in the key always succeeds, because strDiv only ever takes the
            ' text of intDiv, which runs from 1 to 15.
            Dim strDiv As String

            ' The full row scan is repeated for each DIV. Each qualifying row can therefore
            ' produce up to fifteen records, one per DIV, and the three lookups run again on every
            ' pass.
            For intDiv = 1 To 15

                ' The array is indexed as (column, row), so dimension 1 counts rows. The upper
                ' bound is evaluated once when the loop starts. An array with no rows writes
                ' nothing, and the method still returns True.
                For intRow As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' Only a blank column 0 ends the scan. A non-numeric year does not: it
                    ' continues and Val later turns it into 0.
                    Select Case JISYFDW2(0, intRow)
                        Case Is = Nothing
                            ' Exit For leaves the row loop, because Select Case is not a loop. The
                            ' first row with a blank year therefore ends the scan for this DIV,
                            ' and rows after it are never read. The next DIV starts again from row
                            ' 0.
                            Exit For
                        ' A value made only of spaces, such as " ", matches neither case. It goes
                        ' on, Val reads it as 0, and the row is dated "2000/01/01" and then judged
                        ' against the range like any other row.
                        Case Is = ""
                            Exit For
                    End Select

                    ' Columns 8 to 87 become indices 0 to 79, so every work row must have at least
                    ' 88 columns. Only indices 0-69 are read, by DIVs 1-7. For example, DIV 3
                    ' reads indices 20-29, which are columns 28-37.
                    strKaigoKyufuhi = {JISYFDW2(8, intRow), JISYFDW2(9, intRow), JISYFDW2(10, intRow), JISYFDW2(11, intRow), JISYFDW2(12, intRow), JISYFDW2(13, intRow), JISYFDW2(14, intRow), JISYFDW2(15, intRow), JISYFDW2(16, intRow), JISYFDW2(17, intRow), JISYFDW2(18, intRow),
                     JISYFDW2(19, intRow), JISYFDW2(20, intRow), JISYFDW2(21, intRow), JISYFDW2(22, intRow), JISYFDW2(23, intRow), JISYFDW2(24, intRow), JISYFDW2(25, intRow), JISYFDW2(26, intRow), JISYFDW2(27, intRow), JISYFDW2(28, intRow), JISYFDW2(29, intRow),
                     JISYFDW2(30, intRow), JISYFDW2(31, intRow), JISYFDW2(32, intRow), JISYFDW2(33, intRow), JISYFDW2(34, intRow), JISYFDW2(35, intRow), JISYFDW2(36, intRow), JISYFDW2(37, intRow), JISYFDW2(38, intRow), JISYFDW2(39, intRow), JISYFDW2(40, intRow),
                     JISYFDW2(41, intRow), JISYFDW2(42, intRow), JISYFDW2(43, intRow), JISYFDW2(44, intRow), JISYFDW2(45, intRow), JISYFDW2(46, intRow), JISYFDW2(47, intRow), JISYFDW2(48, intRow), JISYFDW2(49, intRow), JISYFDW2(50, intRow), JISYFDW2(51, intRow),
                     JISYFDW2(52, intRow), JISYFDW2(53, intRow), JISYFDW2(54, intRow), JISYFDW2(55, intRow), JISYFDW2(56, intRow), JISYFDW2(57, intRow), JISYFDW2(58, intRow), JISYFDW2(59, intRow), JISYFDW2(60, intRow), JISYFDW2(61, intRow), JISYFDW2(62, intRow),
                     JISYFDW2(63, intRow), JISYFDW2(64, intRow), JISYFDW2(65, intRow), JISYFDW2(66, intRow), JISYFDW2(67, intRow), JISYFDW2(68, intRow), JISYFDW2(69, intRow), JISYFDW2(70, intRow), JISYFDW2(71, intRow), JISYFDW2(72, intRow), JISYFDW2(73, intRow),
                     JISYFDW2(74, intRow), JISYFDW2(75, intRow), JISYFDW2(76, intRow), JISYFDW2(77, intRow), JISYFDW2(78, intRow), JISYFDW2(79, intRow), JISYFDW2(80, intRow), JISYFDW2(81, intRow), JISYFDW2(82, intRow), JISYFDW2(83, intRow), JISYFDW2(84, intRow),
                     JISYFDW2(85, intRow), JISYFDW2(86, intRow), JISYFDW2(87, intRow)}

                    ' Always eight digits or more, ending in "0101". Every row is therefore keyed
                    ' to 1 January of its year.
                    Dim dateNendo As String       '年度キーのデータ
                    ' Holds the slashed form "yyyy/MM/dd", which Date.Parse reads regardless of
                    ' the culture's date order.
                    Dim TmpNendo As String        '退避した年度
                    Dim strDate As String

                    ' Column 0 holds the year as an offset from 2000, so "18" gives "20180101" and
                    ' then "2018/01/01". Val reads only the leading digits, so "18x" is still
                    ' taken as 18.
                    dateNendo = (Val(JISYFDW2(0, intRow)) + 2000).ToString("0000") & "0101"   '年度キー

                    ' The fixed positions assume an eight-character dateNendo. Column 0 of "8000"
                    ' gives 10000 and "100000101", which cuts to "1000/00/01". Date.Parse then
                    ' throws on month 00, and the Catch wraps the error. A negative offset such as
                    ' "-5" gives "19950101" and parses normally.
                    TmpNendo = (dateNendo.Substring(0, 4) & "/" & dateNendo.Substring(4, 2) & "/" & dateNendo.Substring(6, 2))
                    ' Date.Parse yields a Date, but it is stored in a String. strDate therefore
                    ' holds the current culture's text form of the date, and that text is what is
                    ' compared with the range, written to NENDO, reparsed for the key and passed
                    ' to the name lookup.
                    strDate = Date.Parse(TmpNendo)

                    ' Both sides of the range test are strings, so it orders by text. g開始年度 and
                    ' g終了年度 must be in the same text form as strDate for this to follow date
                    ' order. Only rows of form Y07013F with record type "01" start a record. The
                    ' other record types of the same year, prefecture and insurer are read through
                    ' the lookups below.
                    If (JISYFDW2(7, intRow) = "Y07013F") And (JISYFDW2(3, intRow) = "01") And (strDate >= g開始年度) And (strDate <= g終了年度) Then

                        ' Every qualifying row gets the same value, because it comes from the
                        ' parameter and not from the row.
                        strTodouhuken = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' strDiv holds the DIV as text. The comparisons such as strDiv = 1 convert
                        ' it back to a number.
                        strDiv = intDiv
                        ' For example, a 2018 row with prefecture "13", column 2 "001" and DIV 5
                        ' gives "20180000001300105". The insurer code goes into the key as three
                        ' digits, so "5" and "005" give the same key.
                        FieldY07013F11C = Date.Parse(strDate).ToString("yyyy") & "000000" & strTodouhuken & Val(JISYFDW2(2, intRow)).ToString("000") & Integer.Parse(strDiv).ToString("00")

                        '保険者マスタにあり
                        If ワーク有(JISYFDW2(2, intRow), "保険者マスタ", "HCD", "SEL=1") Then

                            '--2018/03/16 R02改正から 2-3 認知症高齢者の日常生活自立度別要介護者数
                            strTokuteishisetu = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013F AND REC=02 AND NENDO=" & JISYFDW2(0, intRow) & " AND TCD=" & JISYFDW2(1, intRow) & " AND HCD=" & JISYFDW2(2, intRow), intRow + 1)

                            '--2-1 保険者種別ごと介護保険給付費
                            strHokenkyufu = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013F AND REC=03 AND NENDO=" & JISYFDW2(0, intRow) & " AND TCD=" & JISYFDW2(1, intRow) & " AND HCD=" & JISYFDW2(2, intRow), intRow + 1)

                            '入力フラグ
                            strNyuryokuFlg = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013F AND REC=13 AND NENDO=" & JISYFDW2(0, intRow) & " AND TCD=" & JISYFDW2(1, intRow) & " AND HCD=" & JISYFDW2(2, intRow), intRow + 1)

                            ' Before this point, rows whose column 2 fails the ワーク有 check against
                            ' 保険者マスタ with SEL=1 are skipped for every DIV. The REC=02, REC=03 and
                            ' REC=13 lookups search from the row after the current one. They match
                            ' on TCD from column 1, while the record written uses the prefecture
                            ' parameter. The If operator evaluates only the chosen branch, so each
                            ' array is indexed only for its own DIVs. DIVs 1-7 take ten items from
                            ' (d-1)*10 of strKaigoKyufuhi. DIVs 8-14 take ten items from (d-8)*10
                            ' of strTokuteishisetu, which therefore needs at least 70 items for
                            ' DIV 14. DIV 15 takes items 0-9 of strHokenkyufu. Item 0 of each
                            ' block is the code, and items 1-9 feed J0011-J0019. The " " fallback
                            ' applies only outside 1-15 and leaves the code blank.
                            strJigyouBangou = If(strDiv = 1, strKaigoKyufuhi(0),
                                    If(strDiv = 2, strKaigoKyufuhi(10),
                                    If(strDiv = 3, strKaigoKyufuhi(20),
                                    If(strDiv = 4, strKaigoKyufuhi(30),
                                    If(strDiv = 5, strKaigoKyufuhi(40),
                                    If(strDiv = 6, strKaigoKyufuhi(50),
                                    If(strDiv = 7, strKaigoKyufuhi(60),
                                    If(strDiv = 8, strTokuteishisetu(0),
                                    If(strDiv = 9, strTokuteishisetu(10),
                                    If(strDiv = 10, strTokuteishisetu(20),
                                    If(strDiv = 11, strTokuteishisetu(30),
                                    If(strDiv = 12, strTokuteishisetu(40),
                                    If(strDiv = 13, strTokuteishisetu(50),
                                    If(strDiv = 14, strTokuteishisetu(60),
                                    If(strDiv = 15, strHokenkyufu(0),
                                    " ")))))))))))))))

                            ' Emptied before the UPDATE is built, so text from the previous
                            ' record's INSERT is not carried into it.
                            strSQL = ""
                            strSQL = strSQL & "UPDATE JISY08F11C"
                            strSQL = strSQL & "   SET "
                            ' The value is the culture-formatted date text in quotes. The INSERT
                            ' writes the same text, so NENDO matches whichever path ran.
                            strSQL = strSQL & "NENDO = '" & strDate & "'"
                            ' TUKI is always written as null for this report, on update and on
                            ' insert alike.
                            strSQL = strSQL & ",TUKI = null"
                            ' TCD comes from the prefecture parameter, not from column 1 of the
                            ' work row.
                            strSQL = strSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is padded to three digits, so "7" becomes 007, and it is joined
                            ' without quotes.
                            strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, intRow)).ToString("000")
                            ' Written from intDiv as a bare number, while the key holds the same
                            ' DIV as two padded digits, for example 5 and "05".
                            strSQL = strSQL & ",DIV = " & intDiv
                            ' CHKKEY is rewritten with the value it is matched on, so the key of
                            ' an existing row never changes.
                            strSQL = strSQL & ",CHKKEY = '" & FieldY07013F11C.Replace("'", "''") & "'"

                            ' The chain chooses the same item as strJigyouBangou, but trims it
                            ' before writing. If the chosen item is Nothing, the Trim call raises
                            ' NullReferenceException, which the Catch wraps.
                            strSQL = strSQL & ",J0001 = '" & If(strDiv = 1, strKaigoKyufuhi(0),
                                    If(strDiv = 2, strKaigoKyufuhi(10),
                                    If(strDiv = 3, strKaigoKyufuhi(20),
                                    If(strDiv = 4, strKaigoKyufuhi(30),
                                    If(strDiv = 5, strKaigoKyufuhi(40),
                                    If(strDiv = 6, strKaigoKyufuhi(50),
                                    If(strDiv = 7, strKaigoKyufuhi(60),
                                    If(strDiv = 8, strTokuteishisetu(0),
                                    If(strDiv = 9, strTokuteishisetu(10),
                                    If(strDiv = 10, strTokuteishisetu(20),
                                    If(strDiv = 11, strTokuteishisetu(30),
                                    If(strDiv = 12, strTokuteishisetu(40),
                                    If(strDiv = 13, strTokuteishisetu(50),
                                    If(strDiv = 14, strTokuteishisetu(60),
                                    If(strDiv = 15, strHokenkyufu(0),
                                    " "))))))))))))))).Trim().Replace("'", "''") & "'"

                            ' J0002 to J0004 are the first six characters of the code split into
                            ' pairs, so "110203" gives "11", "02" and "03". A non-blank code
                            ' shorter than six characters makes Substring throw
                            ' ArgumentOutOfRangeException, which the Catch rethrows with the
                            ' method name.
                            strSQL = strSQL & ",J0002 = '" & If(strJigyouBangou.Trim() <> "", strJigyouBangou.Substring(0, 2).Trim(), "").Replace("'", "''") & "'"
                            ' The pairs are cut from the untrimmed code and trimmed only
                            ' afterwards. A leading space shifts them: "  110203" gives J0002 "",
                            ' J0003 "11" and J0004 "02", while J0001 holds "110203".
                            strSQL = strSQL & ",J0003 = '" & If(strJigyouBangou.Trim() <> "", strJigyouBangou.Substring(2, 2).Trim(), "").Replace("'", "''") & "'"
                            ' Characters after the sixth are not split out. "11020399" gives J0004
                            ' "03", and the trailing "99" appears only in J0001.
                            strSQL = strSQL & ",J0004 = '" & If(strJigyouBangou.Trim() <> "", strJigyouBangou.Substring(4, 2).Trim(), "").Replace("'", "''") & "'"

                            ' dateNendo is always non-blank here because it is built with "0101".
                            ' Only the code decides whether the name is looked up. A blank code
                            ' writes an empty J0010.
                            If dateNendo.Trim() <> "" And strJigyouBangou.Trim() <> "" Then
                                ' The name is looked up for the same NENDO text with 区分=2. Quotes
                                ' are doubled both in the lookup key and in the returned name.
                                strSQL = strSQL & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & strDate & "' AND 区分=2 AND CD='" & strJigyouBangou.Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' The name column is written as an empty string, not as null, when
                                ' the code is blank.
                                strSQL = strSQL & ",J0010 = ''"
                            End If

                            ' Item 1 of the chosen block goes into J0011. Val returns a Double and
                            ' stops at the first character it cannot read, so "1,234" becomes 1,
                            ' while spaces inside the digits are skipped, so "12 345" becomes
                            ' 12345. The value is joined without quotes.
                            strSQL = strSQL & ",J0011 = " & If(strDiv = 1, Val(strKaigoKyufuhi(1)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(11)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(21)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(31)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(41)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(51)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(61)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(1)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(11)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(21)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(31)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(41)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(51)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(61)),
                                                               If(strDiv = 15, Val(strHokenkyufu(1)),
                                                               0)))))))))))))))

                            ' Item 2 of the block goes into J0012. For example, DIV 9 reads
                            ' strTokuteishisetu(12) and DIV 1 reads strKaigoKyufuhi(2), which is
                            ' column 10 of the work row.
                            strSQL = strSQL & ",J0012 = " & If(strDiv = 1, Val(strKaigoKyufuhi(2)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(12)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(22)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(32)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(42)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(52)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(62)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(2)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(12)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(22)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(32)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(42)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(52)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(62)),
                                                               If(strDiv = 15, Val(strHokenkyufu(2)),
                                                               0)))))))))))))))

                            ' Item 3 of the block goes into J0013. DIV 4 reads
                            ' strKaigoKyufuhi(33), which is column 41 of the work row.
                            strSQL = strSQL & ",J0013 = " & If(strDiv = 1, Val(strKaigoKyufuhi(3)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(13)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(23)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(33)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(43)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(53)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(63)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(3)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(13)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(23)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(33)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(43)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(53)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(63)),
                                                               If(strDiv = 15, Val(strHokenkyufu(3)),
                                                               0)))))))))))))))

                            ' Item 4 of the block goes into J0014. DIV 15 reads strHokenkyufu(4),
                            ' and DIV 12 reads strTokuteishisetu(44).
                            strSQL = strSQL & ",J0014 = " & If(strDiv = 1, Val(strKaigoKyufuhi(4)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(14)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(24)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(34)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(44)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(54)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(64)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(4)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(14)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(24)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(34)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(44)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(54)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(64)),
                                                               If(strDiv = 15, Val(strHokenkyufu(4)),
                                                               0)))))))))))))))

                            ' Item 5 of the block goes into J0015. DIV 7 reads
                            ' strKaigoKyufuhi(65), which is column 73 of the work row.
                            strSQL = strSQL & ",J0015 = " & If(strDiv = 1, Val(strKaigoKyufuhi(5)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(15)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(25)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(35)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(45)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(55)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(65)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(5)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(15)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(25)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(35)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(45)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(55)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(65)),
                                                               If(strDiv = 15, Val(strHokenkyufu(5)),
                                                               0)))))))))))))))

                            ' Item 6 of the block goes into J0016. DIV 14 reads
                            ' strTokuteishisetu(66), and DIV 2 reads strKaigoKyufuhi(16).
                            strSQL = strSQL & ",J0016 = " & If(strDiv = 1, Val(strKaigoKyufuhi(6)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(16)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(26)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(36)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(46)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(56)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(66)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(6)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(16)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(26)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(36)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(46)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(56)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(66)),
                                                               If(strDiv = 15, Val(strHokenkyufu(6)),
                                                               0)))))))))))))))

                            ' J0017 is the source value divided by 100000, so "1234567" is stored
                            ' as 12.34567. The Double is joined into the SQL through the current
                            ' culture's number format, and the same applies to J0011 through
                            ' J0019. Val turns a blank or non-numeric source into 0.
                            strSQL = strSQL & ",J0017 = " & If(strDiv = 1, Val(strKaigoKyufuhi(7)) / 100000,
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(17)) / 100000,
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(27)) / 100000,
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(37)) / 100000,
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(47)) / 100000,
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(57)) / 100000,
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(67)) / 100000,
                                                               If(strDiv = 8, Val(strTokuteishisetu(7)) / 100000,
                                                               If(strDiv = 9, Val(strTokuteishisetu(17)) / 100000,
                                                               If(strDiv = 10, Val(strTokuteishisetu(27)) / 100000,
                                                               If(strDiv = 11, Val(strTokuteishisetu(37)) / 100000,
                                                               If(strDiv = 12, Val(strTokuteishisetu(47)) / 100000,
                                                               If(strDiv = 13, Val(strTokuteishisetu(57)) / 100000,
                                                               If(strDiv = 14, Val(strTokuteishisetu(67)) / 100000,
                                                               If(strDiv = 15, Val(strHokenkyufu(7)) / 100000,
                                                               0)))))))))))))))

                            ' Item 8 of the block goes into J0018 unscaled, unlike J0017 just
                            ' above. "500" is stored as 500.
                            strSQL = strSQL & ",J0018 = " & If(strDiv = 1, Val(strKaigoKyufuhi(8)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(18)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(28)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(38)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(48)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(58)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(68)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(8)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(18)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(28)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(38)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(48)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(58)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(68)),
                                                               If(strDiv = 15, Val(strHokenkyufu(8)),
                                                               0)))))))))))))))

                            ' Item 9, the last item of each block, goes into J0019. DIV 14 reads
                            ' strTokuteishisetu(69), the highest index any lookup array must
                            ' supply, and DIV 7 reads strKaigoKyufuhi(69), which is column 77.
                            strSQL = strSQL & ",J0019 = " & If(strDiv = 1, Val(strKaigoKyufuhi(9)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(19)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(29)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(39)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(49)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(59)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(69)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(9)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(19)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(29)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(39)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(49)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(59)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(69)),
                                                               If(strDiv = 15, Val(strHokenkyufu(9)),
                                                               0)))))))))))))))

                            ' Only DIVs 13, 14 and 15 carry an input flag, taken from items 0, 1
                            ' and 2 of the REC=13 row. Every other DIV writes 0.
                            strSQL = strSQL & ",入力フラグ = " & If(strDiv = 13, Val(strNyuryokuFlg(0)),
                                                               If(strDiv = 14, Val(strNyuryokuFlg(1)),
                                                               If(strDiv = 15, Val(strNyuryokuFlg(2)),
                                                               0)))

                            ' SEL is reset to 0 on every write, whether the row is updated or
                            ' inserted.
                            strSQL = strSQL & ",SEL = 0"
                            ' CDATE is today's date in the current culture's text form.
                            strSQL = strSQL & ",CDATE = '" & CDate(Date.Today) & "'"

                            ' The WHERE clause tests CHKKEY alone, so NENDO, TCD, HCD and DIV are
                            ' not matched directly; they are only encoded in the key.
                            strSQL = strSQL & " WHERE "
                            ' Every row that carries this key is overwritten. If two rows share
                            ' it, both are updated, the count is above zero and no INSERT follows.
                            strSQL = strSQL & "CHKKEY = '" & FieldY07013F11C.Replace("'", "''") & "'"

                            ' The UPDATE is tried first, matched on CHKKEY. A result of zero or
                            ' less is taken to mean no row carries this key, and the same values
                            ' are then inserted. Any change to a field must be made in both the
                            ' UPDATE and the INSERT so that a record looks the same whichever path
                            ' wrote it.
                            intRec = dbj.ExecuteSql5(strSQL)
                            ' Only a count of zero or less leads to the INSERT. The INSERT then
                            ' carries the same key and the same derived values as the UPDATE did.
                            If intRec <= 0 Then
                                ' The UPDATE text is discarded here, and the INSERT is built from
                                ' the start.
                                strSQL = ""
                                strSQL = strSQL & "Insert Into JISY08F11C"
                                strSQL = strSQL & "  ("
                                strSQL = strSQL & "NENDO"
                                ' TUKI is listed so that the null written in the values stays in
                                ' the same position as in the UPDATE.
                                strSQL = strSQL & ",TUKI"
                                strSQL = strSQL & ",TCD"
                                strSQL = strSQL & ",HCD"
                                strSQL = strSQL & ",DIV"
                                ' CHKKEY must be in the column list, or a later run could not find
                                ' the inserted row by its key and would insert it again.
                                strSQL = strSQL & ",CHKKEY"
                                strSQL = strSQL & ",J0001"
                                strSQL = strSQL & ",J0002"
                                strSQL = strSQL & ",J0003"
                                strSQL = strSQL & ",J0004"
                                ' J0010 holds the looked-up name, matching the J0010 written by
                                ' the UPDATE.
                                strSQL = strSQL & ",J0010"
                                strSQL = strSQL & ",J0011"
                                strSQL = strSQL & ",J0012"
                                strSQL = strSQL & ",J0013"
                                strSQL = strSQL & ",J0014"
                                strSQL = strSQL & ",J0015"
                                strSQL = strSQL & ",J0016"
                                ' J0017 receives the scaled value, divided by 100000 in the values
                                ' below.
                                strSQL = strSQL & ",J0017"
                                strSQL = strSQL & ",J0018"
                                strSQL = strSQL & ",J0019"
                                ' 入力フラグ takes the DIV 13-15 flag value, or 0 for the other DIVs,
                                ' in the values below.
                                strSQL = strSQL & ",入力フラグ"
                                ' SEL is listed so that a new row starts with 0, the same as an
                                ' updated one.
                                strSQL = strSQL & ",SEL"
                                ' CDATE is last in the list and is matched by today's date at the
                                ' end of the values.
                                strSQL = strSQL & ",CDATE"
                                ' The values below must stay in the same order as the column list
                                ' above.
                                strSQL = strSQL & ") Values  ("
                                ' NENDO is written as the same date text used by the UPDATE.
                                strSQL = strSQL & " '" & strDate & "'"
                                ' null for TUKI, as in the UPDATE.
                                strSQL = strSQL & ", null"
                                ' Val of the prefecture parameter, as in the UPDATE. "13" gives
                                ' 13, and an empty parameter gives 0.
                                strSQL = strSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                ' HCD written as the three-digit text of Val of column 2,
                                ' unquoted. "7" gives 007.
                                strSQL = strSQL & "," & Val(JISYFDW2(2, intRow)).ToString("000")
                                ' DIV written as the bare loop number.
                                strSQL = strSQL & "," & intDiv
                                ' The key used on insert is the same one the failed UPDATE matched
                                ' on, so a rerun finds and updates this row.
                                strSQL = strSQL & ",'" & FieldY07013F11C.Replace("'", "''") & "'"

                                ' The code is trimmed and its quotes doubled, the same as J0001 in
                                ' the UPDATE.
                                strSQL = strSQL & ", '" & If(strDiv = 1, strKaigoKyufuhi(0),
                                    If(strDiv = 2, strKaigoKyufuhi(10),
                                    If(strDiv = 3, strKaigoKyufuhi(20),
                                    If(strDiv = 4, strKaigoKyufuhi(30),
                                    If(strDiv = 5, strKaigoKyufuhi(40),
                                    If(strDiv = 6, strKaigoKyufuhi(50),
                                    If(strDiv = 7, strKaigoKyufuhi(60),
                                    If(strDiv = 8, strTokuteishisetu(0),
                                    If(strDiv = 9, strTokuteishisetu(10),
                                    If(strDiv = 10, strTokuteishisetu(20),
                                    If(strDiv = 11, strTokuteishisetu(30),
                                    If(strDiv = 12, strTokuteishisetu(40),
                                    If(strDiv = 13, strTokuteishisetu(50),
                                    If(strDiv = 14, strTokuteishisetu(60),
                                    If(strDiv = 15, strHokenkyufu(0),
                                    " "))))))))))))))).Trim().Replace("'", "''") & "'"

                                ' Value for J0002: the first pair of the untrimmed code, trimmed,
                                ' or "" when the code is blank.
                                strSQL = strSQL & ",'" & If(strJigyouBangou.Trim() <> "", strJigyouBangou.Substring(0, 2).Trim(), "").Replace("'", "''") & "'"
                                ' Value for J0003: the second pair, cut at position 2.
                                strSQL = strSQL & ",'" & If(strJigyouBangou.Trim() <> "", strJigyouBangou.Substring(2, 2).Trim(), "").Replace("'", "''") & "'"
                                ' Value for J0004: the third pair, cut at position 4. Like the
                                ' UPDATE, this needs a non-blank code of at least six characters.
                                strSQL = strSQL & ",'" & If(strJigyouBangou.Trim() <> "", strJigyouBangou.Substring(4, 2).Trim(), "").Replace("'", "''") & "'"

                                ' The same condition as in the UPDATE, so both paths agree on
                                ' whether a name is written.
                                If dateNendo.Trim() <> "" And strJigyouBangou.Trim() <> "" Then
                                    ' Refer is called again with the same arguments. On the insert
                                    ' path the name is therefore looked up twice for one record,
                                    ' once while the UPDATE was built and once here.
                                    strSQL = strSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & strDate & "' AND 区分=2 AND CD='" & strJigyouBangou.Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    ' Empty name value for J0010 when the code is blank.
                                    strSQL = strSQL & ",''"
                                End If

                                ' Value for J0011: item 1 of the DIV's block, read through Val.
                                strSQL = strSQL & "," & If(strDiv = 1, Val(strKaigoKyufuhi(1)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(11)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(21)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(31)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(41)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(51)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(61)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(1)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(11)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(21)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(31)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(41)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(51)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(61)),
                                                               If(strDiv = 15, Val(strHokenkyufu(1)),
                                                               0)))))))))))))))

                                ' Value for J0012: item 2 of the DIV's block.
                                strSQL = strSQL & "," & If(strDiv = 1, Val(strKaigoKyufuhi(2)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(12)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(22)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(32)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(42)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(52)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(62)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(2)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(12)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(22)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(32)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(42)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(52)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(62)),
                                                               If(strDiv = 15, Val(strHokenkyufu(2)),
                                                               0)))))))))))))))

                                ' Value for J0013: item 3 of the DIV's block.
                                strSQL = strSQL & "," & If(strDiv = 1, Val(strKaigoKyufuhi(3)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(13)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(23)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(33)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(43)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(53)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(63)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(3)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(13)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(23)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(33)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(43)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(53)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(63)),
                                                               If(strDiv = 15, Val(strHokenkyufu(3)),
                                                               0)))))))))))))))

                                ' Value for J0014: item 4 of the DIV's block.
                                strSQL = strSQL & "," & If(strDiv = 1, Val(strKaigoKyufuhi(4)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(14)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(24)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(34)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(44)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(54)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(64)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(4)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(14)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(24)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(34)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(44)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(54)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(64)),
                                                               If(strDiv = 15, Val(strHokenkyufu(4)),
                                                               0)))))))))))))))

                                ' Value for J0015: item 5 of the DIV's block.
                                strSQL = strSQL & "," & If(strDiv = 1, Val(strKaigoKyufuhi(5)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(15)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(25)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(35)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(45)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(55)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(65)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(5)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(15)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(25)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(35)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(45)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(55)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(65)),
                                                               If(strDiv = 15, Val(strHokenkyufu(5)),
                                                               0)))))))))))))))

                                ' Value for J0016: item 6 of the DIV's block.
                                strSQL = strSQL & "," & If(strDiv = 1, Val(strKaigoKyufuhi(6)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(16)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(26)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(36)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(46)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(56)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(66)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(6)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(16)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(26)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(36)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(46)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(56)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(66)),
                                                               If(strDiv = 15, Val(strHokenkyufu(6)),
                                                               0)))))))))))))))

                                ' Value for J0017: item 7 divided by 100000, the same scaling as
                                ' in the UPDATE. "250000" is stored as 2.5.
                                strSQL = strSQL & "," & If(strDiv = 1, Val(strKaigoKyufuhi(7)) / 100000,
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(17)) / 100000,
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(27)) / 100000,
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(37)) / 100000,
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(47)) / 100000,
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(57)) / 100000,
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(67)) / 100000,
                                                               If(strDiv = 8, Val(strTokuteishisetu(7)) / 100000,
                                                               If(strDiv = 9, Val(strTokuteishisetu(17)) / 100000,
                                                               If(strDiv = 10, Val(strTokuteishisetu(27)) / 100000,
                                                               If(strDiv = 11, Val(strTokuteishisetu(37)) / 100000,
                                                               If(strDiv = 12, Val(strTokuteishisetu(47)) / 100000,
                                                               If(strDiv = 13, Val(strTokuteishisetu(57)) / 100000,
                                                               If(strDiv = 14, Val(strTokuteishisetu(67)) / 100000,
                                                               If(strDiv = 15, Val(strHokenkyufu(7)) / 100000,
                                                               0)))))))))))))))

                                ' Value for J0018: item 8, unscaled.
                                strSQL = strSQL & "," & If(strDiv = 1, Val(strKaigoKyufuhi(8)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(18)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(28)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(38)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(48)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(58)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(68)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(8)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(18)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(28)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(38)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(48)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(58)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(68)),
                                                               If(strDiv = 15, Val(strHokenkyufu(8)),
                                                               0)))))))))))))))

                                ' Value for J0019: item 9, the last item of the block.
                                strSQL = strSQL & "," & If(strDiv = 1, Val(strKaigoKyufuhi(9)),
                                                               If(strDiv = 2, Val(strKaigoKyufuhi(19)),
                                                               If(strDiv = 3, Val(strKaigoKyufuhi(29)),
                                                               If(strDiv = 4, Val(strKaigoKyufuhi(39)),
                                                               If(strDiv = 5, Val(strKaigoKyufuhi(49)),
                                                               If(strDiv = 6, Val(strKaigoKyufuhi(59)),
                                                               If(strDiv = 7, Val(strKaigoKyufuhi(69)),
                                                               If(strDiv = 8, Val(strTokuteishisetu(9)),
                                                               If(strDiv = 9, Val(strTokuteishisetu(19)),
                                                               If(strDiv = 10, Val(strTokuteishisetu(29)),
                                                               If(strDiv = 11, Val(strTokuteishisetu(39)),
                                                               If(strDiv = 12, Val(strTokuteishisetu(49)),
                                                               If(strDiv = 13, Val(strTokuteishisetu(59)),
                                                               If(strDiv = 14, Val(strTokuteishisetu(69)),
                                                               If(strDiv = 15, Val(strHokenkyufu(9)),
                                                               0)))))))))))))))

                                ' The same flag rule as in the UPDATE: DIVs 13-15 only, and 0
                                ' otherwise.
                                strSQL = strSQL & "," & If(strDiv = 13, Val(strNyuryokuFlg(0)),
                                                             If(strDiv = 14, Val(strNyuryokuFlg(1)),
                                                             If(strDiv = 15, Val(strNyuryokuFlg(2)),
                                                               0)))

                                ' SEL value 0, matching the UPDATE path.
                                strSQL = strSQL & "," & "0"         'SEL
                                ' CDATE value, today's date in the same text form the UPDATE
                                ' writes.
                                strSQL = strSQL & ", '" & CDate(Date.Today) & "'"
                                ' Closes the value list, which must hold as many entries as the
                                ' column list above it.
                                strSQL = strSQL & ")"
                                ' The INSERT runs through the same call as the UPDATE. Its count
                                ' is stored, but no branch reads it, and the loop goes on to the
                                ' next row.
                                intRec = dbj.ExecuteSql5(strSQL)
                            End If

                        End If  '保険者マスタ存在確認

                    End If  'Y07013F

                Next

            Next


        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Statements already executed for earlier rows or DIVs are not undone
            ' by this method.
            Throw New Exception("DJIY07013F11 " & ex.Message, ex)
        End Try

        ' Reached only after both loops complete without an exception.
        RtnSts = True   '復帰情報

        ' True here means both loops finished. It says nothing about how many records, if any,
        ' were written.
        Return RtnSts

    End Function


End Class
