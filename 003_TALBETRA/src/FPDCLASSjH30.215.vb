' Copies per-insurer figures from an in-memory work table into the database table JISY09F11,
' writing one record per qualifying insurer row and per category code 31 to 39. The method scans
' the two-dimensional array JISYFDW2, where the first index is the column and the second is the
' row. It picks rows of form Y0801F with record type 05 whose year falls in a given range, and
' builds a composite key CHKKEY for each. Categories 31 to 37 take values from the row's own
' columns 8 to 87, while 38 and 39 take them from a related REC=06 row. Each record is sent as an
' UPDATE on CHKKEY, followed by an INSERT when nothing was updated.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing, and True once every row has been processed; any
    ''' failure comes back as an exception instead. The year bounds are compared as text against the
    ''' parsed year, so they must be in the same text form a DateTime takes when it is assigned to a
    ''' String.
    ''' </summary>
    Public Function DJIY0801F13(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim strSQL As String
        Dim w年度 As String
        Dim w年月 As String

        Try
            '計画単位数取得(年度)
            If JISYFDW2 Is Nothing Then
                Return False
            End If

            strSQL = ""

            Dim fst As Integer
            ' The category loop is the outer one, so the whole array is scanned nine times. A
            ' qualifying row yields up to nine records whose keys differ only in the last two
            ' digits.
            For fst = 31 To 39

                ' GetLength(1) gives the row count, because index 0 selects the column and index 1
                ' selects the row.
                For ix As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' Rows are read only up to the first one with a blank year column; any rows
                    ' after such a gap are never processed.
                    If JISYFDW2(0, ix) Is Nothing OrElse JISYFDW2(0, ix) = "" Then Exit For

                    ' Column 0 holds a year offset from 2000, so "30" becomes "20300101", the
                    ' first of January of that year. The next step parses this as a date and
                    ' stores it back into a String, so w年度 holds the DateTime's text form; that
                    ' text is what gets compared, written to NENDO and used in the name lookup.
                    w年月 = (Val(JISYFDW2(0, ix)) + 2000).ToString("0000") & "0101"

                    '年度(/付)
                    w年度 = DateTime.Parse(w年月.Substring(0, 4) & "/" & w年月.Substring(4, 2) & "/" & w年月.Substring(6, 2))

                    Dim wTCD As String
                    Dim wSUB As String
                    Dim wNENDO As String

                    ' Column 7 must be form Y0801F and column 3 must be record type 05. The year
                    ' test uses string ordering, not date ordering.
                    If JISYFDW2(7, ix) = "Y0801F" And
                        JISYFDW2(3, ix) = "05" And
                        w年度 >= g開始年度 And w年度 <= g終了年度 Then
                        ' The stored TCD comes from the parameter, not from column 1; column 1 is
                        ' used only in the related-row lookups further down. The key takes the
                        ' parameter text unchanged, so "13" puts "13" in the key while TCD gets
                        ' Val("13") = 13; a one-digit value such as "7" would make the key one
                        ' character shorter.
                        wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The Integer is held here as text, and each later test such as wSUB = 31
                        ' converts it back to a number.
                        wSUB = fst
                        ' Key layout is year, six zeros, prefecture, insurer code as imported,
                        ' then the two-digit category. For example, year 2030, prefecture 13,
                        ' insurer 101 and category 31 give 20300000001310131. The insurer code is
                        ' padded to three digits, as the HCD column stores it.
                        wNENDO = Date.Parse(w年度).ToString("yyyy") & "000000"

                        'CHKKEY
                        'w年度(年) + 6桁ゼロ + wTCD + JISYFDW2(2, ix)(HCD) + 00(wSUB)
                        Dim wCHKKEY As String = wNENDO & wTCD & Val(JISYFDW2(2, ix)).ToString("000") & Integer.Parse(wSUB).ToString("00")

                        ' Only rows whose insurer code passes this check with the condition SEL=1
                        ' are written; other rows are skipped silently for every category.
                        If ワーク有(JISYFDW2(2, ix), "保険者マスタ", "HCD", "SEL=1") Then

                            '保険者マスタ
                            Dim w保険者マスタ As String() = {JISYFDW2(8, ix), JISYFDW2(9, ix), JISYFDW2(10, ix), JISYFDW2(11, ix), JISYFDW2(12, ix), JISYFDW2(13, ix), JISYFDW2(14, ix), JISYFDW2(15, ix), JISYFDW2(16, ix), JISYFDW2(17, ix), JISYFDW2(18, ix),
                                                        JISYFDW2(19, ix), JISYFDW2(20, ix), JISYFDW2(21, ix), JISYFDW2(22, ix), JISYFDW2(23, ix), JISYFDW2(24, ix), JISYFDW2(25, ix), JISYFDW2(26, ix), JISYFDW2(27, ix),
                                                        JISYFDW2(28, ix), JISYFDW2(29, ix), JISYFDW2(30, ix), JISYFDW2(31, ix), JISYFDW2(32, ix), JISYFDW2(33, ix), JISYFDW2(34, ix), JISYFDW2(35, ix), JISYFDW2(36, ix),
                                                        JISYFDW2(37, ix), JISYFDW2(38, ix), JISYFDW2(39, ix), JISYFDW2(40, ix), JISYFDW2(41, ix), JISYFDW2(42, ix), JISYFDW2(43, ix), JISYFDW2(44, ix), JISYFDW2(45, ix),
                                                        JISYFDW2(46, ix), JISYFDW2(47, ix), JISYFDW2(48, ix), JISYFDW2(49, ix), JISYFDW2(50, ix), JISYFDW2(51, ix), JISYFDW2(52, ix), JISYFDW2(53, ix), JISYFDW2(54, ix),
                                                        JISYFDW2(55, ix), JISYFDW2(56, ix), JISYFDW2(57, ix), JISYFDW2(58, ix), JISYFDW2(59, ix), JISYFDW2(60, ix), JISYFDW2(61, ix), JISYFDW2(62, ix), JISYFDW2(63, ix),
                                                        JISYFDW2(64, ix), JISYFDW2(65, ix), JISYFDW2(66, ix), JISYFDW2(67, ix), JISYFDW2(68, ix), JISYFDW2(69, ix), JISYFDW2(70, ix), JISYFDW2(71, ix), JISYFDW2(72, ix),
                                                        JISYFDW2(73, ix), JISYFDW2(74, ix), JISYFDW2(75, ix), JISYFDW2(76, ix), JISYFDW2(77, ix), JISYFDW2(78, ix), JISYFDW2(79, ix), JISYFDW2(80, ix), JISYFDW2(81, ix),
                                                        JISYFDW2(82, ix), JISYFDW2(83, ix), JISYFDW2(84, ix), JISYFDW2(85, ix), JISYFDW2(86, ix), JISYFDW2(87, ix)}

                            '附表５
                            Dim wY0301F_02A As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) _
                                                                                             & " AND HCD=" & JISYFDW2(2, ix), ix + 1)

                            ' The REC=09 row, matched on the same NENDO, TCD and HCD, supplies
                            ' only the input flag: indices 6, 7 and 8 for categories 37, 38 and
                            ' 39. The REC=06 row fetched just before supplies all values for 38
                            ' and 39. Both lookups use the raw text of columns 0, 1 and 2, not the
                            ' derived year or the parameter.
                            Dim wY0301F_09A As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0801F AND REC=09 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) _
                                                                                             & " AND HCD=" & JISYFDW2(2, ix), ix + 1)

                            ' The 80 values from columns 8 to 87 form blocks of nine, one per
                            ' category 31 to 37, starting at index 0, 9, and so on up to 54;
                            ' categories 38 and 39 read the REC=06 row at offsets 0 and 9 instead.
                            ' Within a block, offset 0 is the abbreviation, offsets 1 to 5 feed
                            ' J0011 to J0015, 6 feeds J0017, and 7 and 8 feed J0018 and J0019. For
                            ' example, category 33 reads the abbreviation from index 18 and J0011
                            ' from index 19.
                            Dim w事業略称 As String = If(wSUB = 31, w保険者マスタ(0), If(wSUB = 32, w保険者マスタ(9), If(wSUB = 33, w保険者マスタ(18), If(wSUB = 34, w保険者マスタ(27), If(wSUB = 35, w保険者マスタ(36), If(wSUB = 36, w保険者マスタ(45), If(wSUB = 37, w保険者マスタ(54), If(wSUB = 38, wY0301F_02A(0), If(wSUB = 39, wY0301F_02A(9), " ")))))))))

                            strSQL = ""

                            ' The UPDATE sets every column, CHKKEY included, so a rerun for the
                            ' same year, prefecture, insurer and category overwrites the existing
                            ' record instead of adding another.
                            strSQL = strSQL & "UPDATE JISY09F11"
                            strSQL = strSQL & "   SET "
                            ' NENDO stores the DateTime text form of w年度, not a four-digit year.
                            strSQL = strSQL & "NENDO = '" & w年度 & "'"
                            strSQL = strSQL & ",TUKI = null"
                            strSQL = strSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, ix)).ToString("000")
                            strSQL = strSQL & ",DIV = " & fst
                            ' Every quoted text value has its quotes doubled, so an apostrophe
                            ' inside the text stays within a single SQL literal. Numeric values
                            ' are written without quotes.
                            strSQL = strSQL & ",CHKKEY = '" & Replace(wCHKKEY, "'", "''") & "'"


                            strSQL = strSQL & ",J0001 = '" & Replace(If(wSUB = 31, w保険者マスタ(0), If(wSUB = 32, w保険者マスタ(9), If(wSUB = 33, w保険者マスタ(18), If(wSUB = 34, w保険者マスタ(27), If(wSUB = 35, w保険者マスタ(36), If(wSUB = 36, w保険者マスタ(45), If(wSUB = 37, w保険者マスタ(54), If(wSUB = 38, wY0301F_02A(0), If(wSUB = 39, wY0301F_02A(9), " "))))))))).Trim, "'", "''") & "'"
                            ' J0002 to J0004 split the abbreviation into three two-character
                            ' pieces at positions 0, 2 and 4, so "ABCDEF" gives "AB", "CD" and
                            ' "EF". The blank check trims, but the split works on the untrimmed
                            ' value. A non-blank abbreviation shorter than six characters makes
                            ' Substring throw, which ends the whole run through the Catch.
                            strSQL = strSQL & ",J0002 = '" & Replace(If((w事業略称).Trim <> "", w事業略称.Substring(0, 2).Trim, ""), "'", "''") & "'"
                            strSQL = strSQL & ",J0003 = '" & Replace(If((w事業略称).Trim <> "", w事業略称.Substring(2, 2).Trim, ""), "'", "''") & "'"
                            strSQL = strSQL & ",J0004 = '" & Replace(If((w事業略称).Trim <> "", w事業略称.Substring(4, 2).Trim, ""), "'", "''") & "'"
                            ' w年月 is always built from a year, so it is never blank here, and the
                            ' name lookup depends only on the abbreviation being non-blank. The
                            ' lookup matches the same NENDO text and 区分=2, with the trimmed
                            ' abbreviation as CD.
                            If w年月.Trim <> "" And w事業略称.Trim <> "" Then
                                strSQL = strSQL & ",J0010 = '" & Replace(CStr(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & Replace(w事業略称.Trim, "'", "''") & "'")), "'", "''") & "'"
                            Else
                                strSQL = strSQL & ",J0010 = ''"
                            End If
                            strSQL = strSQL & ",J0011 = " & If(wSUB = 31, Val(w保険者マスタ(1)), If(wSUB = 32, Val(w保険者マスタ(10)), If(wSUB = 33, Val(w保険者マスタ(19)), If(wSUB = 34, Val(w保険者マスタ(28)), If(wSUB = 35, Val(w保険者マスタ(37)), If(wSUB = 36, Val(w保険者マスタ(46)), If(wSUB = 37, Val(w保険者マスタ(55)), If(wSUB = 38, Val(wY0301F_02A(1)), If(wSUB = 39, Val(wY0301F_02A(10)), 0)))))))))
                            strSQL = strSQL & ",J0012 = " & If(wSUB = 31, Val(w保険者マスタ(2)), If(wSUB = 32, Val(w保険者マスタ(11)), If(wSUB = 33, Val(w保険者マスタ(20)), If(wSUB = 34, Val(w保険者マスタ(29)), If(wSUB = 35, Val(w保険者マスタ(38)), If(wSUB = 36, Val(w保険者マスタ(47)), If(wSUB = 37, Val(w保険者マスタ(56)), If(wSUB = 38, Val(wY0301F_02A(2)), If(wSUB = 39, Val(wY0301F_02A(11)), 0)))))))))
                            strSQL = strSQL & ",J0013 = " & If(wSUB = 31, Val(w保険者マスタ(3)), If(wSUB = 32, Val(w保険者マスタ(12)), If(wSUB = 33, Val(w保険者マスタ(21)), If(wSUB = 34, Val(w保険者マスタ(30)), If(wSUB = 35, Val(w保険者マスタ(39)), If(wSUB = 36, Val(w保険者マスタ(48)), If(wSUB = 37, Val(w保険者マスタ(57)), If(wSUB = 38, Val(wY0301F_02A(3)), If(wSUB = 39, Val(wY0301F_02A(12)), 0)))))))))
                            strSQL = strSQL & ",J0014 = " & If(wSUB = 31, Val(w保険者マスタ(4)), If(wSUB = 32, Val(w保険者マスタ(13)), If(wSUB = 33, Val(w保険者マスタ(22)), If(wSUB = 34, Val(w保険者マスタ(31)), If(wSUB = 35, Val(w保険者マスタ(40)), If(wSUB = 36, Val(w保険者マスタ(49)), If(wSUB = 37, Val(w保険者マスタ(58)), If(wSUB = 38, Val(wY0301F_02A(4)), If(wSUB = 39, Val(wY0301F_02A(13)), 0)))))))))
                            strSQL = strSQL & ",J0015 = " & If(wSUB = 31, Val(w保険者マスタ(5)), If(wSUB = 32, Val(w保険者マスタ(14)), If(wSUB = 33, Val(w保険者マスタ(23)), If(wSUB = 34, Val(w保険者マスタ(32)), If(wSUB = 35, Val(w保険者マスタ(41)), If(wSUB = 36, Val(w保険者マスタ(50)), If(wSUB = 37, Val(w保険者マスタ(59)), If(wSUB = 38, Val(wY0301F_02A(5)), If(wSUB = 39, Val(wY0301F_02A(14)), 0)))))))))
                            ' J0016 is always written as zero, whatever the source data holds.
                            strSQL = strSQL & ",J0016 = " & "0"
                            ' Offset 6 is divided by 100000 without rounding, so a source value of
                            ' 1234567 is stored as 12.34567.
                            strSQL = strSQL & ",J0017 = " & If(wSUB = 31, Val(w保険者マスタ(6)) / 100000, If(wSUB = 32, Val(w保険者マスタ(15)) / 100000, If(wSUB = 33, Val(w保険者マスタ(24)) / 100000, If(wSUB = 34, Val(w保険者マスタ(33)) / 100000, If(wSUB = 35, Val(w保険者マスタ(42)) / 100000, If(wSUB = 36, Val(w保険者マスタ(51)) / 100000, If(wSUB = 37, Val(w保険者マスタ(60)) / 100000, If(wSUB = 38, Val(wY0301F_02A(6)) / 100000, If(wSUB = 39, Val(wY0301F_02A(15)) / 100000, 0)))))))))
                            strSQL = strSQL & ",J0018 = " & If(wSUB = 31, Val(w保険者マスタ(7)), If(wSUB = 32, Val(w保険者マスタ(16)), If(wSUB = 33, Val(w保険者マスタ(25)), If(wSUB = 34, Val(w保険者マスタ(34)), If(wSUB = 35, Val(w保険者マスタ(43)), If(wSUB = 36, Val(w保険者マスタ(52)), If(wSUB = 37, Val(w保険者マスタ(61)), If(wSUB = 38, Val(wY0301F_02A(7)), If(wSUB = 39, Val(wY0301F_02A(16)), 0)))))))))
                            strSQL = strSQL & ",J0019 = " & If(wSUB = 31, Val(w保険者マスタ(8)), If(wSUB = 32, Val(w保険者マスタ(17)), If(wSUB = 33, Val(w保険者マスタ(26)), If(wSUB = 34, Val(w保険者マスタ(35)), If(wSUB = 35, Val(w保険者マスタ(44)), If(wSUB = 36, Val(w保険者マスタ(53)), If(wSUB = 37, Val(w保険者マスタ(62)), If(wSUB = 38, Val(wY0301F_02A(8)), If(wSUB = 39, Val(wY0301F_02A(17)), 0)))))))))
                            ' Only categories 37 to 39 carry an input flag; categories 31 to 36
                            ' get zero.
                            strSQL = strSQL & ",入力フラグ = " & If(wSUB = 37, Val(wY0301F_09A(6)), If(wSUB = 38, Val(wY0301F_09A(7)), If(wSUB = 39, Val(wY0301F_09A(8)), 0)))
                            ' Every write resets SEL to 0 and sets CDATE to today's date as text.
                            strSQL = strSQL & ",SEL = 0"
                            strSQL = strSQL & ",CDATE = '" & Date.Today & "'"

                            strSQL = strSQL & " WHERE "
                            strSQL = strSQL & "CHKKEY = '" & Replace(wCHKKEY, "'", "''") & "'"
                            ' The result of ExecuteSql5 is read as a count. Zero or less means no
                            ' record had this key, so the same values are inserted instead. The
                            ' INSERT's own result is not checked.
                            If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then

                                strSQL = ""
                                ' The INSERT column list and its values mirror the UPDATE's SET
                                ' clause one for one and in the same order. A column added to one
                                ' statement must be added to the other at the matching position,
                                ' or values will land in the wrong columns.
                                strSQL = strSQL & "Insert Into JISY09F11"
                                strSQL = strSQL & "  ("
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
                                strSQL = strSQL & ",入力フラグ"
                                strSQL = strSQL & ",SEL"
                                strSQL = strSQL & ",CDATE"
                                strSQL = strSQL & ") Values  ("
                                strSQL = strSQL & " '" & w年度 & "'"
                                strSQL = strSQL & ", null"
                                strSQL = strSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                strSQL = strSQL & "," & Val(JISYFDW2(2, ix)).ToString("000")
                                strSQL = strSQL & "," & fst
                                strSQL = strSQL & ",'" & Replace(wCHKKEY, "'", "''") & "'"
                                ' The text values repeat the UPDATE's category selection, trimming
                                ' and quote doubling exactly, so both paths store the same content
                                ' for a given key.
                                strSQL = strSQL & ", '" & Replace((If(wSUB = 31, w保険者マスタ(0), If(wSUB = 32, w保険者マスタ(9), If(wSUB = 33, w保険者マスタ(18), If(wSUB = 34, w保険者マスタ(27), If(wSUB = 35, w保険者マスタ(36), If(wSUB = 36, w保険者マスタ(45), If(wSUB = 37, w保険者マスタ(54), If(wSUB = 38, wY0301F_02A(0), If(wSUB = 39, wY0301F_02A(9), " ")))))))))).Trim, "'", "''") & "'"
                                strSQL = strSQL & ",'" & Replace((If(w事業略称.Trim <> "", w事業略称.Substring(0, 2).Trim, "")), "'", "''") & "'"
                                strSQL = strSQL & ",'" & Replace((If(w事業略称.Trim <> "", w事業略称.Substring(2, 2).Trim, "")), "'", "''") & "'"
                                strSQL = strSQL & ",'" & Replace((If(w事業略称.Trim <> "", w事業略称.Substring(4, 2).Trim, "")), "'", "''") & "'"
                                '附表事業名はクエリから参照

                                If w年月.Trim <> "" And w事業略称.Trim <> "" Then
                                    strSQL = strSQL & ", '" & Replace(CStr(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & Replace(w事業略称.Trim, "'", "''") & "'")), "'", "''") & "'"
                                Else
                                    strSQL = strSQL & ",''"
                                End If

                                ' The numeric values follow the same block offsets as J0011 to
                                ' J0015 in the UPDATE, with zero as the fallback.
                                strSQL = strSQL & "," & If(wSUB = 31, Val(w保険者マスタ(1)), If(wSUB = 32, Val(w保険者マスタ(10)), If(wSUB = 33, Val(w保険者マスタ(19)), If(wSUB = 34, Val(w保険者マスタ(28)), If(wSUB = 35, Val(w保険者マスタ(37)), If(wSUB = 36, Val(w保険者マスタ(46)), If(wSUB = 37, Val(w保険者マスタ(55)), If(wSUB = 38, Val(wY0301F_02A(1)), If(wSUB = 39, Val(wY0301F_02A(10)), 0)))))))))
                                strSQL = strSQL & "," & If(wSUB = 31, Val(w保険者マスタ(2)), If(wSUB = 32, Val(w保険者マスタ(11)), If(wSUB = 33, Val(w保険者マスタ(20)), If(wSUB = 34, Val(w保険者マスタ(29)), If(wSUB = 35, Val(w保険者マスタ(38)), If(wSUB = 36, Val(w保険者マスタ(47)), If(wSUB = 37, Val(w保険者マスタ(56)), If(wSUB = 38, Val(wY0301F_02A(2)), If(wSUB = 39, Val(wY0301F_02A(11)), 0)))))))))
                                strSQL = strSQL & "," & If(wSUB = 31, Val(w保険者マスタ(3)), If(wSUB = 32, Val(w保険者マスタ(12)), If(wSUB = 33, Val(w保険者マスタ(21)), If(wSUB = 34, Val(w保険者マスタ(30)), If(wSUB = 35, Val(w保険者マスタ(39)), If(wSUB = 36, Val(w保険者マスタ(48)), If(wSUB = 37, Val(w保険者マスタ(57)), If(wSUB = 38, Val(wY0301F_02A(3)), If(wSUB = 39, Val(wY0301F_02A(12)), 0)))))))))
                                strSQL = strSQL & "," & If(wSUB = 31, Val(w保険者マスタ(4)), If(wSUB = 32, Val(w保険者マスタ(13)), If(wSUB = 33, Val(w保険者マスタ(22)), If(wSUB = 34, Val(w保険者マスタ(31)), If(wSUB = 35, Val(w保険者マスタ(40)), If(wSUB = 36, Val(w保険者マスタ(49)), If(wSUB = 37, Val(w保険者マスタ(58)), If(wSUB = 38, Val(wY0301F_02A(4)), If(wSUB = 39, Val(wY0301F_02A(13)), 0)))))))))
                                strSQL = strSQL & "," & If(wSUB = 31, Val(w保険者マスタ(5)), If(wSUB = 32, Val(w保険者マスタ(14)), If(wSUB = 33, Val(w保険者マスタ(23)), If(wSUB = 34, Val(w保険者マスタ(32)), If(wSUB = 35, Val(w保険者マスタ(41)), If(wSUB = 36, Val(w保険者マスタ(50)), If(wSUB = 37, Val(w保険者マスタ(59)), If(wSUB = 38, Val(wY0301F_02A(5)), If(wSUB = 39, Val(wY0301F_02A(14)), 0)))))))))
                                strSQL = strSQL & "," & "0"
                                strSQL = strSQL & "," & If(wSUB = 31, Val(w保険者マスタ(6)) / 100000, If(wSUB = 32, Val(w保険者マスタ(15)) / 100000, If(wSUB = 33, Val(w保険者マスタ(24)) / 100000, If(wSUB = 34, Val(w保険者マスタ(33)) / 100000, If(wSUB = 35, Val(w保険者マスタ(42)) / 100000, If(wSUB = 36, Val(w保険者マスタ(51)) / 100000, If(wSUB = 37, Val(w保険者マスタ(60)) / 100000, If(wSUB = 38, Val(wY0301F_02A(6)) / 100000, If(wSUB = 39, Val(wY0301F_02A(15)) / 100000, 0)))))))))   '端数を丸めない
                                strSQL = strSQL & "," & If(wSUB = 31, Val(w保険者マスタ(7)), If(wSUB = 32, Val(w保険者マスタ(16)), If(wSUB = 33, Val(w保険者マスタ(25)), If(wSUB = 34, Val(w保険者マスタ(34)), If(wSUB = 35, Val(w保険者マスタ(43)), If(wSUB = 36, Val(w保険者マスタ(52)), If(wSUB = 37, Val(w保険者マスタ(61)), If(wSUB = 38, Val(wY0301F_02A(7)), If(wSUB = 39, Val(wY0301F_02A(16)), 0)))))))))
                                strSQL = strSQL & "," & If(wSUB = 31, Val(w保険者マスタ(8)), If(wSUB = 32, Val(w保険者マスタ(17)), If(wSUB = 33, Val(w保険者マスタ(26)), If(wSUB = 34, Val(w保険者マスタ(35)), If(wSUB = 35, Val(w保険者マスタ(44)), If(wSUB = 36, Val(w保険者マスタ(53)), If(wSUB = 37, Val(w保険者マスタ(62)), If(wSUB = 38, Val(wY0301F_02A(8)), If(wSUB = 39, Val(wY0301F_02A(17)), 0)))))))))
                                strSQL = strSQL & "," & If(wSUB = 37, Val(wY0301F_09A(6)), If(wSUB = 38, Val(wY0301F_09A(7)), If(wSUB = 39, Val(wY0301F_09A(8)), 0)))
                                ' SEL is inserted as 0, matching what the UPDATE path sets.
                                strSQL = strSQL & "," & "0"
                                strSQL = strSQL & ", '" & Date.Today & "'"
                                strSQL = strSQL & ")"

                                ' This runs only when the UPDATE touched no record, so each key
                                ' ends up with a single record as long as CHKKEY is unique in the
                                ' table.
                                dbj.ExecuteSql5(strSQL)
                            End If
                        End If
                    End If
                Next
            Next

            ' Reached only when every category and row has been processed without an exception.
            DJIY0801F13 = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is added
            ' to the front of the message. Statements that already ran before the failure are not
            ' undone by this method.
            Throw New Exception("DJIY0801F13 " & ex.Message, ex)
        End Try

    End Function
End Class
