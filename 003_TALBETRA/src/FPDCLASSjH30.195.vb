' Copies category figures from the shared two-dimensional work array JISYFDW2 into table
' JISY08KF741, one row per KBN and CHKKEY value. The outer loop runs the categories 19 to 36. For
' each category, the inner loop scans the array's columns. For each column of record type "05"
' inside the year range, it collects that column's values and the matching record 06, 07 and 08
' columns through ワーク参照1, then picks the nine-value block that belongs to the current category. It
' writes that block with an UPDATE keyed on KBN and CHKKEY and falls back to an INSERT of the same
' values when the update reports no row. JISYFDW2 must be filled before the call, and the code
' relies on dbj, ワーク有, ワーク参照1 and Refer to reach the database and the work data.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every category from 19 to 36 has been handled for every matching column.
    ''' Returns False only when JISYFDW2 is Nothing, and throws on any error. g開始年度 and g終了年度 bound
    ''' the year and are compared as text with a Date converted to String, so they must use the same
    ''' text form. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes into TCD as a number and into CHKKEY as passed. g様式 selects
    ''' columns by row 7 and also filters the companion records. g区分 is stored in KBN and is half of
    ''' the row match.
    ''' </summary>
    Public Function DJIY070411F12(ByVal g開始年度 As String,
                                  ByVal g終了年度 As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal g様式 As String,
                                  ByVal g区分 As String) As Boolean
        ' The return value starts False, so leaving through the Nothing check below keeps False.
        ' Only reaching the final assignment after both loops sets True.
        DJIY070411F12 = False
        Try
            '*** 該当データ無し ***
            If JISYFDW2 Is Nothing Then
                ' With no work array there is no data to copy, so the function returns False
                ' before any SQL is built or run.
                DJIY070411F12 = False
                Exit Function
            End If
            '***********************
            Dim SQL As String = ""
            ' dBUNYA runs over the category numbers 19 to 36 in the outer loop. Each matching
            ' column of JISYFDW2 is therefore scanned and written once per category, giving 18
            ' passes over the whole array, each writing at most one row per column.
            Dim dBUNYA As Integer
            ''' <summary>
            ''' 分野設定 循環
            ''' </summary>
            ''' <remarks></remarks>
            For dBUNYA = 19 To 36
                ''' <summary>
                ''' 保険者設定 循環
                ''' </summary>
                ''' <remarks></remarks>
                For ip As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' Row 0 of each column holds the year. The first column whose year cell is
                    ' Nothing or empty ends the scan for this category, so columns after a gap are
                    ' never read.
                    If JISYFDW2(0, ip) Is Nothing = True OrElse JISYFDW2(0, ip) = "" Then Exit For
                    ' dTmp becomes yyyyMMdd text for January 1 of the column's year, and dｗ年度
                    ' holds that date converted back to a String.
                    Dim dTmp As String
                    Dim dｗ年度 As String
                    ' Row 0 holds the year as an offset from 2000. "21" gives 21 + 2000 = 2021,
                    ' formatted "2021", then "20210101". Val reads only leading digits, so a
                    ' non-numeric cell gives year 2000.
                    dTmp = (Val(JISYFDW2(0, ip)) + 2000).ToString("0000") & "0101"
                    ' The yyyyMMdd text is split into "2021/01/01" and parsed. Assigning the Date
                    ' to a String stores it in the current culture's date text. That same text is
                    ' compared with the range, written to NENDO and passed to Refer, so all three
                    ' see one consistent form.
                    dｗ年度 = DateTime.Parse(dTmp.Substring(0, 4) & "/" & dTmp.Substring(4, 2) & "/" & dTmp.Substring(6, 2))
                    ' A column is used only when row 7 equals g様式, row 3 is the record type "05"
                    ' and its date text lies between g開始年度 and g終了年度 inclusive. Every operand is a
                    ' String, so the range test is a text comparison, not a date comparison.
                    ' Columns failing any condition are skipped for this category.
                    If JISYFDW2(7, ip) = g様式 And JISYFDW2(3, ip) = "05" And dｗ年度 >= g開始年度 And dｗ年度 <= g終了年度 Then
                        '取得
                        Dim dﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                        Dim dDIV As String
                        Dim d区分 As String
                        Dim d実施年月日 As String
                        Dim dCHKKEY As String
                        Dim dDT1 As String()
                        Dim dDT2 As String()
                        Dim dDt3 As String()
                        Dim dDt4 As String()
                        ' ww holds the code text taken from offset 0 of the current category's
                        ' block.
                        Dim ww As String


                        ' d区分 is used only in the WHERE clause, while the SET list and the INSERT
                        ' use g区分 directly; both carry the same value. dDIV holds the loop
                        ' category as text, "19" to "36", and the If chains below compare it with
                        ' numbers.
                        dﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        dDIV = dBUNYA
                        d区分 = g区分
                        ' The date text is parsed again only to take its four-digit year, which is
                        ' padded with six zeros, e.g. "2021000000". This forms the leading part of
                        ' CHKKEY.
                        d実施年月日 = DateTime.Parse(dｗ年度).ToString("yyyy") & "000000"
                        ' This is the row key for the update. It joins the year text, the
                        ' prefecture code as passed, the HCD from row 2 as three digits, and the
                        ' category as two digits. For year 2021, prefecture "13", HCD "001" and
                        ' category 19, the key is "20210000001300119". The HCD part is padded like
                        ' the HCD column, so "1" and "001" give the same key.
                        dCHKKEY = d実施年月日 + dﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & Val(JISYFDW2(2, ip)).ToString("000") & Integer.Parse(dDIV).ToString("00")
                        ''***共通変換***''
                        If ワーク有(JISYFDW2(2, ip), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' Writing happens only when ワーク有 returns True for this column's HCD
                            ' with these arguments; otherwise the column is skipped for this
                            ' category. dDIT1 takes rows 8 to 87 of the record-05 column, so
                            ' dDT1(k) is JISYFDW2(8 + k, ip). Categories 19 to 25 each own a
                            ' nine-value block starting at 9 × (category − 19). Within a block,
                            ' offset 0 is the code, offsets 1 to 5 feed J0011 to J0015, offset 6
                            ' feeds J0017, offset 7 feeds J0018 and offset 8 feeds J0019. Category
                            ' 21, for example, reads dDT1(18) to dDT1(26), which are rows 26 to
                            ' 34.
                            dDT1 = New String() {JISYFDW2(8, ip),
                                     JISYFDW2(9, ip),
                                     JISYFDW2(10, ip),
                                     JISYFDW2(11, ip),
                                     JISYFDW2(12, ip),
                                     JISYFDW2(13, ip),
                                     JISYFDW2(14, ip),
                                     JISYFDW2(15, ip),
                                     JISYFDW2(16, ip),
                                     JISYFDW2(17, ip),
                                     JISYFDW2(18, ip),
                                     JISYFDW2(19, ip),
                                     JISYFDW2(20, ip),
                                     JISYFDW2(21, ip),
                                     JISYFDW2(22, ip),
                                     JISYFDW2(23, ip),
                                     JISYFDW2(24, ip),
                                     JISYFDW2(25, ip),
                                     JISYFDW2(26, ip),
                                     JISYFDW2(27, ip),
                                     JISYFDW2(28, ip),
                                     JISYFDW2(29, ip),
                                     JISYFDW2(30, ip),
                                     JISYFDW2(31, ip),
                                     JISYFDW2(32, ip),
                                     JISYFDW2(33, ip),
                                     JISYFDW2(34, ip),
                                     JISYFDW2(35, ip),
                                     JISYFDW2(36, ip),
                                     JISYFDW2(37, ip),
                                     JISYFDW2(38, ip),
                                     JISYFDW2(39, ip),
                                     JISYFDW2(40, ip),
                                     JISYFDW2(41, ip),
                                     JISYFDW2(42, ip),
                                     JISYFDW2(43, ip),
                                     JISYFDW2(44, ip),
                                     JISYFDW2(45, ip),
                                     JISYFDW2(46, ip),
                                     JISYFDW2(47, ip),
                                     JISYFDW2(48, ip),
                                     JISYFDW2(49, ip),
                                     JISYFDW2(50, ip),
                                     JISYFDW2(51, ip),
                                     JISYFDW2(52, ip),
                                     JISYFDW2(53, ip),
                                     JISYFDW2(54, ip),
                                     JISYFDW2(55, ip),
                                     JISYFDW2(56, ip),
                                     JISYFDW2(57, ip),
                                     JISYFDW2(58, ip),
                                     JISYFDW2(59, ip),
                                     JISYFDW2(60, ip),
                                     JISYFDW2(61, ip),
                                     JISYFDW2(62, ip),
                                     JISYFDW2(63, ip),
                                     JISYFDW2(64, ip),
                                     JISYFDW2(65, ip),
                                     JISYFDW2(66, ip),
                                     JISYFDW2(67, ip),
                                     JISYFDW2(68, ip),
                                     JISYFDW2(69, ip),
                                     JISYFDW2(70, ip),
                                     JISYFDW2(71, ip),
                                     JISYFDW2(72, ip),
                                     JISYFDW2(73, ip),
                                     JISYFDW2(74, ip),
                                     JISYFDW2(75, ip),
                                     JISYFDW2(76, ip),
                                     JISYFDW2(77, ip),
                                     JISYFDW2(78, ip),
                                     JISYFDW2(79, ip),
                                     JISYFDW2(80, ip),
                                     JISYFDW2(81, ip),
                                     JISYFDW2(82, ip),
                                     JISYFDW2(83, ip),
                                     JISYFDW2(84, ip),
                                     JISYFDW2(85, ip),
                                     JISYFDW2(86, ip),
                                     JISYFDW2(87, ip)}
                            ' dDT2 is the record-06 companion of this column, found by ワーク参照1
                            ' using the same 様式, year offset, TCD and HCD, with ip + 1 passed as
                            ' the last argument. The filter values are pasted in exactly as they
                            ' appear in the array, without quotes. Categories 26 and 27 read their
                            ' nine-value blocks from dDT2 at offsets 0 and 9.
                            dDT2 = ワーク参照1("JISYFDW2",
                                                "DATA[]",
                                                 "様式=" & g様式 & _
                                                 " AND REC=06" & _
                                                 " AND NENDO=" & JISYFDW2(0, ip) & _
                                                 " AND TCD=" & JISYFDW2(1, ip) & _
                                                 " AND HCD=" & JISYFDW2(2, ip),
                                                ip + 1
                                            )
                            ' dDt3 is the record-07 companion, found the same way. Categories 28
                            ' to 34 read it in blocks at offsets 0, 9, 18, 27, 36, 45 and 54, the
                            ' same layout as dDT1.
                            dDt3 = ワーク参照1("JISYFDW2",
                                               "DATA[]",
                                                "様式=" & g様式 & _
                                                " AND REC=07" & _
                                                " AND NENDO=" & JISYFDW2(0, ip) & _
                                                " AND TCD=" & JISYFDW2(1, ip) & _
                                                " AND HCD=" & JISYFDW2(2, ip),
                                               ip + 1
                                            )
                            ' dDt4 is the record-08 companion. Categories 35 and 36 read it at
                            ' offsets 0 and 9.
                            dDt4 = ワーク参照1("JISYFDW2",
                                                "DATA[]",
                                                 "様式=" & g様式 & _
                                                 " AND REC=08" & _
                                                 " AND NENDO=" & JISYFDW2(0, ip) & _
                                                 " AND TCD=" & JISYFDW2(1, ip) & _
                                                 " AND HCD=" & JISYFDW2(2, ip),
                                                ip + 1
                                            )
                            ' ww is the code at offset 0 of the current category's block; category
                            ' 27 gives dDT2(9) and category 30 gives dDt3(18). The If operator
                            ' evaluates only the chosen branch, so a companion array is indexed
                            ' only for the categories that use it. A Nothing or short dDT2
                            ' therefore affects only categories 26 and 27. The category always
                            ' lies in 19 to 36, so the single-space fallback is not reached from
                            ' this loop.
                            ww = If(dDIV = 19, dDT1(0),
                                      If(dDIV = 20, dDT1(9),
                                         If(dDIV = 21, dDT1(18),
                                            If(dDIV = 22, dDT1(27),
                                               If(dDIV = 23, dDT1(36),
                                                  If(dDIV = 24, dDT1(45),
                                                     If(dDIV = 25, dDT1(54),
                                                        If(dDIV = 26, dDT2(0),
                                                           If(dDIV = 27, dDT2(9),
                                                              If(dDIV = 28, dDt3(0),
                                                                 If(dDIV = 29, dDt3(9),
                                                                    If(dDIV = 30, dDt3(18),
                                                                       If(dDIV = 31, dDt3(27),
                                                                          If(dDIV = 32, dDt3(36),
                                                                             If(dDIV = 33, dDt3(45),
                                                                                If(dDIV = 34, dDt3(54),
                                                                                   If(dDIV = 35, dDt4(0),
                                                                                      If(dDIV = 36, dDt4(9),
                                                                                              " "
                                                                                         ))))))))))))))))))

                            ' The update is tried first. Its WHERE clause matches only KBN and
                            ' CHKKEY, and the SET list rewrites every column, key columns
                            ' included, with the same values the insert below would use.
                            SQL = ""
                            SQL = SQL & "UPDATE JISY08KF741"
                            SQL = SQL & "   SET "
                            ' NENDO receives the converted date text, quoted, which is the same
                            ' text used in the range test.
                            SQL = SQL & "NENDO = '" & dｗ年度 & "'"
                            ' TUKI is always cleared, because these rows are yearly.
                            SQL = SQL & ",TUKI = null"
                            ' TCD is written as Val of the prefecture code, so "13" and "013" both
                            ' give 13. CHKKEY, by contrast, uses the code exactly as passed.
                            SQL = SQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is the number in row 2 padded to three digits and written
                            ' unquoted; "1" gives 001, matching the HCD part of CHKKEY.
                            SQL = SQL & ",HCD = " & (Val(JISYFDW2(2, ip))).ToString("000")
                            ' DIV is the category number, 19 to 36, written unquoted.
                            SQL = SQL & ",DIV = " & dDIV
                            ' Single quotes are doubled in each text value so they stay inside the
                            ' SQL literal. The same treatment applies to CHKKEY, J0001 to J0004
                            ' and J0010.
                            SQL = SQL & ",KBN = '" & Replace(g区分, "'", "''") & "'"
                            SQL = SQL & ",CHKKEY = '" & Replace(dCHKKEY, "'", "''") & "'"
                            ' J0001 stores the whole trimmed code, and the next three columns
                            ' split it into two-character levels.
                            SQL = SQL & ",J0001 = '" & Replace(ww.Trim, "'", "''") & "'"
                            ' The three two-character levels are cut from the untrimmed code, so a
                            ' non-blank ww shorter than six characters gives shorter or empty
                            ' levels. "010203" gives "01", "02" and "03". A blank code stores
                            ' empty levels.
                            SQL = SQL & ",J0002 = '" & Replace(If(ww.Trim <> "", Mid(ww, 1, 2).Trim, ""), "'", "''") & "'"  '第１階層
                            SQL = SQL & ",J0003 = '" & Replace(If(ww.Trim <> "", Mid(ww, 3, 2).Trim, ""), "'", "''") & "'"  '第２階層
                            SQL = SQL & ",J0004 = '" & Replace(If(ww.Trim <> "", Mid(ww, 5, 2).Trim, ""), "'", "''") & "'"  '第３階層
                            ''中分類名称
                            If dTmp.Trim <> "" And ww.Trim <> "" Then

                                ' J0010 gets the middle name from 附表事業名, looked up by Refer for
                                ' the same date text, 区分 2 and the trimmed code, with quotes
                                ' doubled in the result. dTmp always ends in "0101", so the
                                ' condition depends only on ww being non-blank.
                                SQL = SQL & ",J0010 = " & _
                                "'" & Replace(Refer("附表事業名",
                                             "中名称",
                                             "NENDO='" & dｗ年度 & "' " &
                                             "AND 区分=2 " & _
                                             "AND CD='" & Replace(ww.Trim, "'", "''") & "'"
                                             ), "'", "''") & "'"
                            Else
                                ' A blank code stores an empty name without calling Refer.
                                SQL = SQL & ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take offsets 1 to 5 of the category's block through
                            ' Val, which reads a leading number and gives 0 for non-numeric or
                            ' empty text. For category 20, J0011 is Val(dDT1(10)), i.e. row 18 of
                            ' the column; "125" gives 125 and "" gives 0. The numbers are written
                            ' unquoted.
                            SQL = SQL & ",J0011 = " & If(dDIV = 19, Val(dDT1(1)),
                                      If(dDIV = 20, Val(dDT1(10)),
                                         If(dDIV = 21, Val(dDT1(19)),
                                            If(dDIV = 22, Val(dDT1(28)),
                                               If(dDIV = 23, Val(dDT1(37)),
                                                  If(dDIV = 24, Val(dDT1(46)),
                                                     If(dDIV = 25, Val(dDT1(55)),
                                                        If(dDIV = 26, Val(dDT2(1)),
                                                           If(dDIV = 27, Val(dDT2(10)),
                                                              If(dDIV = 28, Val(dDt3(1)),
                                                                 If(dDIV = 29, Val(dDt3(10)),
                                                                    If(dDIV = 30, Val(dDt3(19)),
                                                                       If(dDIV = 31, Val(dDt3(28)),
                                                                          If(dDIV = 32, Val(dDt3(37)),
                                                                             If(dDIV = 33, Val(dDt3(46)),
                                                                                If(dDIV = 34, Val(dDt3(55)),
                                                                                   If(dDIV = 35, Val(dDt4(1)),
                                                                                      If(dDIV = 36, Val(dDt4(10)),
                                                                                              0
                                                                                         ))))))))))))))))))
                            ' J0012 comes from offset 2: category 19 reads dDT1(2) and category 34
                            ' reads dDt3(56).
                            SQL = SQL & ",J0012 = " & If(dDIV = 19, Val(dDT1(2)),
                                      If(dDIV = 20, Val(dDT1(11)),
                                         If(dDIV = 21, Val(dDT1(20)),
                                            If(dDIV = 22, Val(dDT1(29)),
                                               If(dDIV = 23, Val(dDT1(38)),
                                                  If(dDIV = 24, Val(dDT1(47)),
                                                     If(dDIV = 25, Val(dDT1(56)),
                                                        If(dDIV = 26, Val(dDT2(2)),
                                                           If(dDIV = 27, Val(dDT2(11)),
                                                              If(dDIV = 28, Val(dDt3(2)),
                                                                 If(dDIV = 29, Val(dDt3(11)),
                                                                    If(dDIV = 30, Val(dDt3(20)),
                                                                       If(dDIV = 31, Val(dDt3(29)),
                                                                          If(dDIV = 32, Val(dDt3(38)),
                                                                             If(dDIV = 33, Val(dDt3(47)),
                                                                                If(dDIV = 34, Val(dDt3(56)),
                                                                                   If(dDIV = 35, Val(dDt4(2)),
                                                                                      If(dDIV = 36, Val(dDt4(11)),
                                                                                              0
                                                                                         ))))))))))))))))))
                            ' J0013 comes from offset 3 of the block; category 26 reads dDT2(3).
                            SQL = SQL & ",J0013 = " & If(dDIV = 19, Val(dDT1(3)),
                                      If(dDIV = 20, Val(dDT1(12)),
                                         If(dDIV = 21, Val(dDT1(21)),
                                            If(dDIV = 22, Val(dDT1(30)),
                                               If(dDIV = 23, Val(dDT1(39)),
                                                  If(dDIV = 24, Val(dDT1(48)),
                                                     If(dDIV = 25, Val(dDT1(57)),
                                                        If(dDIV = 26, Val(dDT2(3)),
                                                           If(dDIV = 27, Val(dDT2(12)),
                                                              If(dDIV = 28, Val(dDt3(3)),
                                                                 If(dDIV = 29, Val(dDt3(12)),
                                                                    If(dDIV = 30, Val(dDt3(21)),
                                                                       If(dDIV = 31, Val(dDt3(30)),
                                                                          If(dDIV = 32, Val(dDt3(39)),
                                                                             If(dDIV = 33, Val(dDt3(48)),
                                                                                If(dDIV = 34, Val(dDt3(57)),
                                                                                   If(dDIV = 35, Val(dDt4(3)),
                                                                                      If(dDIV = 36, Val(dDt4(12)),
                                                                                              0
                                                                                         ))))))))))))))))))
                            ' J0014 comes from offset 4 of the block; category 36 reads dDt4(13).
                            SQL = SQL & ",J0014 = " & If(dDIV = 19, Val(dDT1(4)),
                                      If(dDIV = 20, Val(dDT1(13)),
                                         If(dDIV = 21, Val(dDT1(22)),
                                            If(dDIV = 22, Val(dDT1(31)),
                                               If(dDIV = 23, Val(dDT1(40)),
                                                  If(dDIV = 24, Val(dDT1(49)),
                                                     If(dDIV = 25, Val(dDT1(58)),
                                                        If(dDIV = 26, Val(dDT2(4)),
                                                           If(dDIV = 27, Val(dDT2(13)),
                                                              If(dDIV = 28, Val(dDt3(4)),
                                                                 If(dDIV = 29, Val(dDt3(13)),
                                                                    If(dDIV = 30, Val(dDt3(22)),
                                                                       If(dDIV = 31, Val(dDt3(31)),
                                                                          If(dDIV = 32, Val(dDt3(40)),
                                                                             If(dDIV = 33, Val(dDt3(49)),
                                                                                If(dDIV = 34, Val(dDt3(58)),
                                                                                   If(dDIV = 35, Val(dDt4(4)),
                                                                                      If(dDIV = 36, Val(dDt4(13)),
                                                                                              0
                                                                                         ))))))))))))))))))
                            ' J0015 comes from offset 5 of the block, the last of the five plain
                            ' counts.
                            SQL = SQL & ",J0015 = " & If(dDIV = 19, Val(dDT1(5)),
                                      If(dDIV = 20, Val(dDT1(14)),
                                         If(dDIV = 21, Val(dDT1(23)),
                                            If(dDIV = 22, Val(dDT1(32)),
                                               If(dDIV = 23, Val(dDT1(41)),
                                                  If(dDIV = 24, Val(dDT1(50)),
                                                     If(dDIV = 25, Val(dDT1(59)),
                                                        If(dDIV = 26, Val(dDT2(5)),
                                                           If(dDIV = 27, Val(dDT2(14)),
                                                              If(dDIV = 28, Val(dDt3(5)),
                                                                 If(dDIV = 29, Val(dDt3(14)),
                                                                    If(dDIV = 30, Val(dDt3(23)),
                                                                       If(dDIV = 31, Val(dDt3(32)),
                                                                          If(dDIV = 32, Val(dDt3(41)),
                                                                             If(dDIV = 33, Val(dDt3(50)),
                                                                                If(dDIV = 34, Val(dDt3(59)),
                                                                                   If(dDIV = 35, Val(dDt4(5)),
                                                                                      If(dDIV = 36, Val(dDt4(14)),
                                                                                              0
                                                                                         ))))))))))))))))))

                            ' J0016 is always 0; no source value feeds it.
                            SQL = SQL & ",J0016 = 0"
                            ' J0017 is offset 6 divided by 100000, so a stored integer becomes a
                            ' value with five decimal places: "1234567" gives 12.34567 and "50000"
                            ' gives 0.5. The Double becomes text through concatenation, which uses
                            ' the current culture's number format.
                            SQL = SQL & ",J0017 = " & If(dDIV = 19, Val(dDT1(6)) / 100000,
                                      If(dDIV = 20, Val(dDT1(15)) / 100000,
                                         If(dDIV = 21, Val(dDT1(24)) / 100000,
                                            If(dDIV = 22, Val(dDT1(33)) / 100000,
                                               If(dDIV = 23, Val(dDT1(42)) / 100000,
                                                  If(dDIV = 24, Val(dDT1(51)) / 100000,
                                                     If(dDIV = 25, Val(dDT1(60)) / 100000,
                                                        If(dDIV = 26, Val(dDT2(6)) / 100000,
                                                           If(dDIV = 27, Val(dDT2(15)) / 100000,
                                                              If(dDIV = 28, Val(dDt3(6)) / 100000,
                                                                 If(dDIV = 29, Val(dDt3(15)) / 100000,
                                                                    If(dDIV = 30, Val(dDt3(24)) / 100000,
                                                                       If(dDIV = 31, Val(dDt3(33)) / 100000,
                                                                          If(dDIV = 32, Val(dDt3(42)) / 100000,
                                                                             If(dDIV = 33, Val(dDt3(51)) / 100000,
                                                                                If(dDIV = 34, Val(dDt3(60)) / 100000,
                                                                                   If(dDIV = 35, Val(dDt4(6)) / 100000,
                                                                                      If(dDIV = 36, Val(dDt4(15)) / 100000,
                                                                                              0
                                                                                         ))))))))))))))))))
                            ' J0018 comes from offset 7 of the block; category 22 reads dDT1(34).
                            SQL = SQL & ",J0018 = " & If(dDIV = 19, Val(dDT1(7)),
                                      If(dDIV = 20, Val(dDT1(16)),
                                         If(dDIV = 21, Val(dDT1(25)),
                                            If(dDIV = 22, Val(dDT1(34)),
                                               If(dDIV = 23, Val(dDT1(43)),
                                                  If(dDIV = 24, Val(dDT1(52)),
                                                     If(dDIV = 25, Val(dDT1(61)),
                                                        If(dDIV = 26, Val(dDT2(7)),
                                                           If(dDIV = 27, Val(dDT2(16)),
                                                              If(dDIV = 28, Val(dDt3(7)),
                                                                 If(dDIV = 29, Val(dDt3(16)),
                                                                    If(dDIV = 30, Val(dDt3(25)),
                                                                       If(dDIV = 31, Val(dDt3(34)),
                                                                          If(dDIV = 32, Val(dDt3(43)),
                                                                             If(dDIV = 33, Val(dDt3(52)),
                                                                                If(dDIV = 34, Val(dDt3(61)),
                                                                                   If(dDIV = 35, Val(dDt4(7)),
                                                                                      If(dDIV = 36, Val(dDt4(16)),
                                                                                              0
                                                                                         ))))))))))))))))))
                            ' J0019 comes from offset 8, the last of the nine values in each
                            ' category's block.
                            SQL = SQL & ",J0019 = " & If(dDIV = 19, Val(dDT1(8)),
                                      If(dDIV = 20, Val(dDT1(17)),
                                         If(dDIV = 21, Val(dDT1(26)),
                                            If(dDIV = 22, Val(dDT1(35)),
                                               If(dDIV = 23, Val(dDT1(44)),
                                                  If(dDIV = 24, Val(dDT1(53)),
                                                     If(dDIV = 25, Val(dDT1(62)),
                                                        If(dDIV = 26, Val(dDT2(8)),
                                                           If(dDIV = 27, Val(dDT2(17)),
                                                              If(dDIV = 28, Val(dDt3(8)),
                                                                 If(dDIV = 29, Val(dDt3(17)),
                                                                    If(dDIV = 30, Val(dDt3(26)),
                                                                       If(dDIV = 31, Val(dDt3(35)),
                                                                          If(dDIV = 32, Val(dDt3(44)),
                                                                             If(dDIV = 33, Val(dDt3(53)),
                                                                                If(dDIV = 34, Val(dDt3(62)),
                                                                                   If(dDIV = 35, Val(dDt4(8)),
                                                                                      If(dDIV = 36, Val(dDt4(17)),
                                                                                              0
                                                                                         ))))))))))))))))))

                            ' SEL is reset to 0 on every write.
                            SQL = SQL & ",SEL = 0"
                            ' CDATE is today's date in the current culture's text form, quoted.
                            SQL = SQL & ",CDATE = '" & Date.Today & "'"
                            SQL = SQL & " WHERE "
                            SQL = SQL & "KBN = '" & Replace(d区分, "'", "''") & "'"
                            SQL = SQL & " AND CHKKEY = '" & Replace(dCHKKEY, "'", "''") & "'"
                            ' The update's result is converted with CInt. Zero or less is taken to
                            ' mean no row matched, and the same values are then inserted. A
                            ' positive result skips the insert, so running again for the same KBN
                            ' and CHKKEY rewrites the existing row instead of adding one.
                            If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                                SQL = ""
                                ' The column list and the VALUES list below must stay in the same
                                ' order: NENDO, TUKI, TCD, HCD, DIV, KBN, CHKKEY, J0001 to J0004,
                                ' J0010 to J0019, SEL, CDATE.
                                SQL = SQL & "Insert Into JISY08KF741"
                                SQL = SQL & "  ("
                                SQL = SQL & "NENDO"
                                SQL = SQL & ",TUKI"
                                SQL = SQL & ",TCD"
                                SQL = SQL & ",HCD"
                                SQL = SQL & ",DIV"
                                SQL = SQL & ",KBN"
                                SQL = SQL & ",CHKKEY"
                                SQL = SQL & ",J0001"
                                SQL = SQL & ",J0002"
                                SQL = SQL & ",J0003"
                                SQL = SQL & ",J0004"
                                SQL = SQL & ",J0010"
                                SQL = SQL & ",J0011"
                                SQL = SQL & ",J0012"
                                SQL = SQL & ",J0013"
                                SQL = SQL & ",J0014"
                                SQL = SQL & ",J0015"
                                SQL = SQL & ",J0016"
                                SQL = SQL & ",J0017"
                                SQL = SQL & ",J0018"
                                SQL = SQL & ",J0019"
                                SQL = SQL & ",SEL"
                                SQL = SQL & ",CDATE"
                                SQL = SQL & ") Values  ("
                                ' Each value matches its SET counterpart in the update: the date
                                ' text, null for TUKI, the numeric TCD, the three-digit HCD and
                                ' the category.
                                SQL = SQL & " '" & dｗ年度 & "'"
                                SQL = SQL & ", null"
                                SQL = SQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                SQL = SQL & "," & (Val(JISYFDW2(2, ip))).ToString("000")
                                SQL = SQL & "," & dDIV
                                SQL = SQL & ", '" & Replace(g区分, "'", "''") & "'"
                                SQL = SQL & ",'" & Replace(dCHKKEY, "'", "''") & "'"
                                ' The code and its three levels are built exactly as in the
                                ' update.
                                SQL = SQL & ", '" & Replace(ww.Trim, "'", "''") & "'"
                                SQL = SQL & ",'" & Replace(If(ww.Trim <> "", Mid(ww, 1, 2).Trim, ""), "'", "''") & "'"  '第１階層
                                SQL = SQL & ",'" & Replace(If(ww.Trim <> "", Mid(ww, 3, 2).Trim, ""), "'", "''") & "'"  '第２階層
                                SQL = SQL & ",'" & Replace(If(ww.Trim <> "", Mid(ww, 5, 2).Trim, ""), "'", "''") & "'"  '第３階層
                                ' This is the same name lookup as for the update; a blank code
                                ' inserts an empty name.
                                If dTmp.Trim <> "" And ww.Trim <> "" Then

                                    SQL = SQL & ", '" & _
                                    Replace(Refer("附表事業名",
                                             "中名称",
                                            "NENDO='" & dｗ年度 & "' " & _
                                            "AND 区分=2 " & _
                                            "AND CD='" & Replace(ww.Trim, "'", "''") & "'"), "'", "''") & "'"

                                Else
                                    SQL = SQL & ",''"
                                End If
                                ' J0011 to J0015 reuse the update's offsets 1 to 5. Any change to
                                ' a mapping has to be made in both statements, or updated and
                                ' inserted rows will differ.
                                SQL = SQL & "," & If(dDIV = 19, Val(dDT1(1)),
                                      If(dDIV = 20, Val(dDT1(10)),
                                         If(dDIV = 21, Val(dDT1(19)),
                                            If(dDIV = 22, Val(dDT1(28)),
                                               If(dDIV = 23, Val(dDT1(37)),
                                                  If(dDIV = 24, Val(dDT1(46)),
                                                     If(dDIV = 25, Val(dDT1(55)),
                                                        If(dDIV = 26, Val(dDT2(1)),
                                                           If(dDIV = 27, Val(dDT2(10)),
                                                              If(dDIV = 28, Val(dDt3(1)),
                                                                 If(dDIV = 29, Val(dDt3(10)),
                                                                    If(dDIV = 30, Val(dDt3(19)),
                                                                       If(dDIV = 31, Val(dDt3(28)),
                                                                          If(dDIV = 32, Val(dDt3(37)),
                                                                             If(dDIV = 33, Val(dDt3(46)),
                                                                                If(dDIV = 34, Val(dDt3(55)),
                                                                                   If(dDIV = 35, Val(dDt4(1)),
                                                                                      If(dDIV = 36, Val(dDt4(10)),
                                                                                              0
                                                                                         ))))))))))))))))))
                                SQL = SQL & "," & If(dDIV = 19, Val(dDT1(2)),
                                      If(dDIV = 20, Val(dDT1(11)),
                                         If(dDIV = 21, Val(dDT1(20)),
                                            If(dDIV = 22, Val(dDT1(29)),
                                               If(dDIV = 23, Val(dDT1(38)),
                                                  If(dDIV = 24, Val(dDT1(47)),
                                                     If(dDIV = 25, Val(dDT1(56)),
                                                        If(dDIV = 26, Val(dDT2(2)),
                                                           If(dDIV = 27, Val(dDT2(11)),
                                                              If(dDIV = 28, Val(dDt3(2)),
                                                                 If(dDIV = 29, Val(dDt3(11)),
                                                                    If(dDIV = 30, Val(dDt3(20)),
                                                                       If(dDIV = 31, Val(dDt3(29)),
                                                                          If(dDIV = 32, Val(dDt3(38)),
                                                                             If(dDIV = 33, Val(dDt3(47)),
                                                                                If(dDIV = 34, Val(dDt3(56)),
                                                                                   If(dDIV = 35, Val(dDt4(2)),
                                                                                      If(dDIV = 36, Val(dDt4(11)),
                                                                                              0
                                                                                         ))))))))))))))))))
                                SQL = SQL & "," & If(dDIV = 19, Val(dDT1(3)),
                                      If(dDIV = 20, Val(dDT1(12)),
                                         If(dDIV = 21, Val(dDT1(21)),
                                            If(dDIV = 22, Val(dDT1(30)),
                                               If(dDIV = 23, Val(dDT1(39)),
                                                  If(dDIV = 24, Val(dDT1(48)),
                                                     If(dDIV = 25, Val(dDT1(57)),
                                                        If(dDIV = 26, Val(dDT2(3)),
                                                           If(dDIV = 27, Val(dDT2(12)),
                                                              If(dDIV = 28, Val(dDt3(3)),
                                                                 If(dDIV = 29, Val(dDt3(12)),
                                                                    If(dDIV = 30, Val(dDt3(21)),
                                                                       If(dDIV = 31, Val(dDt3(30)),
                                                                          If(dDIV = 32, Val(dDt3(39)),
                                                                             If(dDIV = 33, Val(dDt3(48)),
                                                                                If(dDIV = 34, Val(dDt3(57)),
                                                                                   If(dDIV = 35, Val(dDt4(3)),
                                                                                      If(dDIV = 36, Val(dDt4(12)),
                                                                                              0
                                                                                         ))))))))))))))))))
                                SQL = SQL & "," & If(dDIV = 19, Val(dDT1(4)),
                                      If(dDIV = 20, Val(dDT1(13)),
                                         If(dDIV = 21, Val(dDT1(22)),
                                            If(dDIV = 22, Val(dDT1(31)),
                                               If(dDIV = 23, Val(dDT1(40)),
                                                  If(dDIV = 24, Val(dDT1(49)),
                                                     If(dDIV = 25, Val(dDT1(58)),
                                                        If(dDIV = 26, Val(dDT2(4)),
                                                           If(dDIV = 27, Val(dDT2(13)),
                                                              If(dDIV = 28, Val(dDt3(4)),
                                                                 If(dDIV = 29, Val(dDt3(13)),
                                                                    If(dDIV = 30, Val(dDt3(22)),
                                                                       If(dDIV = 31, Val(dDt3(31)),
                                                                          If(dDIV = 32, Val(dDt3(40)),
                                                                             If(dDIV = 33, Val(dDt3(49)),
                                                                                If(dDIV = 34, Val(dDt3(58)),
                                                                                   If(dDIV = 35, Val(dDt4(4)),
                                                                                      If(dDIV = 36, Val(dDt4(13)),
                                                                                              0
                                                                                         ))))))))))))))))))
                                SQL = SQL & "," & If(dDIV = 19, Val(dDT1(5)),
                                      If(dDIV = 20, Val(dDT1(14)),
                                         If(dDIV = 21, Val(dDT1(23)),
                                            If(dDIV = 22, Val(dDT1(32)),
                                               If(dDIV = 23, Val(dDT1(41)),
                                                  If(dDIV = 24, Val(dDT1(50)),
                                                     If(dDIV = 25, Val(dDT1(59)),
                                                        If(dDIV = 26, Val(dDT2(5)),
                                                           If(dDIV = 27, Val(dDT2(14)),
                                                              If(dDIV = 28, Val(dDt3(5)),
                                                                 If(dDIV = 29, Val(dDt3(14)),
                                                                    If(dDIV = 30, Val(dDt3(23)),
                                                                       If(dDIV = 31, Val(dDt3(32)),
                                                                          If(dDIV = 32, Val(dDt3(41)),
                                                                             If(dDIV = 33, Val(dDt3(50)),
                                                                                If(dDIV = 34, Val(dDt3(59)),
                                                                                   If(dDIV = 35, Val(dDt4(5)),
                                                                                      If(dDIV = 36, Val(dDt4(14)),
                                                                                              0
                                                                                         ))))))))))))))))))
                                ' J0016 is inserted as 0, as in the update.
                                SQL = SQL & "," & "0"
                                ' J0017 is offset 6 over 100000, as in the update.
                                SQL = SQL & "," & If(dDIV = 19, Val(dDT1(6)) / 100000,
                                      If(dDIV = 20, Val(dDT1(15)) / 100000,
                                         If(dDIV = 21, Val(dDT1(24)) / 100000,
                                            If(dDIV = 22, Val(dDT1(33)) / 100000,
                                               If(dDIV = 23, Val(dDT1(42)) / 100000,
                                                  If(dDIV = 24, Val(dDT1(51)) / 100000,
                                                     If(dDIV = 25, Val(dDT1(60)) / 100000,
                                                        If(dDIV = 26, Val(dDT2(6)) / 100000,
                                                           If(dDIV = 27, Val(dDT2(15)) / 100000,
                                                              If(dDIV = 28, Val(dDt3(6)) / 100000,
                                                                 If(dDIV = 29, Val(dDt3(15)) / 100000,
                                                                    If(dDIV = 30, Val(dDt3(24)) / 100000,
                                                                       If(dDIV = 31, Val(dDt3(33)) / 100000,
                                                                          If(dDIV = 32, Val(dDt3(42)) / 100000,
                                                                             If(dDIV = 33, Val(dDt3(51)) / 100000,
                                                                                If(dDIV = 34, Val(dDt3(60)) / 100000,
                                                                                   If(dDIV = 35, Val(dDt4(6)) / 100000,
                                                                                      If(dDIV = 36, Val(dDt4(15)) / 100000,
                                                                                              0
                                                                                         ))))))))))))))))))
                                ' J0018 comes from offset 7 of the block.
                                SQL = SQL & "," & If(dDIV = 19, Val(dDT1(7)),
                                      If(dDIV = 20, Val(dDT1(16)),
                                         If(dDIV = 21, Val(dDT1(25)),
                                            If(dDIV = 22, Val(dDT1(34)),
                                               If(dDIV = 23, Val(dDT1(43)),
                                                  If(dDIV = 24, Val(dDT1(52)),
                                                     If(dDIV = 25, Val(dDT1(61)),
                                                        If(dDIV = 26, Val(dDT2(7)),
                                                           If(dDIV = 27, Val(dDT2(16)),
                                                              If(dDIV = 28, Val(dDt3(7)),
                                                                 If(dDIV = 29, Val(dDt3(16)),
                                                                    If(dDIV = 30, Val(dDt3(25)),
                                                                       If(dDIV = 31, Val(dDt3(34)),
                                                                          If(dDIV = 32, Val(dDt3(43)),
                                                                             If(dDIV = 33, Val(dDt3(52)),
                                                                                If(dDIV = 34, Val(dDt3(61)),
                                                                                   If(dDIV = 35, Val(dDt4(7)),
                                                                                      If(dDIV = 36, Val(dDt4(16)),
                                                                                              0
                                                                                         ))))))))))))))))))
                                ' J0019 comes from offset 8 of the block.
                                SQL = SQL & "," & If(dDIV = 19, Val(dDT1(8)),
                                      If(dDIV = 20, Val(dDT1(17)),
                                         If(dDIV = 21, Val(dDT1(26)),
                                            If(dDIV = 22, Val(dDT1(35)),
                                               If(dDIV = 23, Val(dDT1(44)),
                                                  If(dDIV = 24, Val(dDT1(53)),
                                                     If(dDIV = 25, Val(dDT1(62)),
                                                        If(dDIV = 26, Val(dDT2(8)),
                                                           If(dDIV = 27, Val(dDT2(17)),
                                                              If(dDIV = 28, Val(dDt3(8)),
                                                                 If(dDIV = 29, Val(dDt3(17)),
                                                                    If(dDIV = 30, Val(dDt3(26)),
                                                                       If(dDIV = 31, Val(dDt3(35)),
                                                                          If(dDIV = 32, Val(dDt3(44)),
                                                                             If(dDIV = 33, Val(dDt3(53)),
                                                                                If(dDIV = 34, Val(dDt3(62)),
                                                                                   If(dDIV = 35, Val(dDt4(8)),
                                                                                      If(dDIV = 36, Val(dDt4(17)),
                                                                                              0
                                                                                         ))))))))))))))))))
                                ' SEL starts at 0.
                                SQL = SQL & "," & "0"
                                ' CDATE is today's date text, quoted.
                                SQL = SQL & ", '" & Date.Today & "'"
                                SQL = SQL & ")"
                                ' The insert's result is read but leads to no action, and the loop
                                ' moves on to the next column.
                                If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                                End If
                            End If
                        End If
                    End If
                Next ip
            Next dBUNYA

        Catch ex As Exception
            ' Any failure, including a short array, ends the whole run. The
            ' message is prefixed with the function name and g区分, and the original is kept as the
            ' inner exception.
            Throw New Exception("DJIY070411F12(" & g区分 & ") " & ex.Message, ex)
        End Try
        ' This line is reached only after both loops finish without an exception.
        DJIY070411F12 = True
    End Function

End Class
