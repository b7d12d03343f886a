' Transfers benefit figures held in the two-dimensional string array JISYFDW2 into table
' JISY08KF721, for the given form, prefecture, category and year range. DJIY070211F14 runs one
' pass per table number from 46 to 60 over the array rows. For each qualifying row it picks that
' table's nine-value block from the row's REC 10 data, or from the companion REC 11 and REC 12
' rows fetched with ワーク参照1. It writes the block with an UPDATE keyed on KBN and CHKKEY and falls
' back to an INSERT when nothing matched. SqlText prepares every quoted text value for those
' statements.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' JISY08KF721に追加登録(08表)
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <param name="g様式"></param>
    ''' <param name="g区分"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DJIY070211F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        ' False is returned only when JISYFDW2 is Nothing; any other failure is rethrown from the
        ' Catch, so a caller never receives False after rows have started to be written.
        DJIY070211F14 = False

        Try

            ' With no loaded data there is nothing to write, so the function leaves with its False
            ' result before any SQL runs.
            If JISYFDW2 Is Nothing Then Exit Function

            Dim wseSQL As String = ""

            ' Each of the 15 table numbers is a separate pass over all array rows, so one
            ' qualifying source row can be written up to 15 times, once per DIV value.
            For wtbl As Integer = 46 To 60 '給付ﾃﾞｰﾀ

                '年度
                For wx As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' Rows are read in order until the first whose field 0 is Nothing or empty;
                    ' anything after that gap is never processed in this pass.
                    If JISYFDW2(0, wx) Is Nothing OrElse JISYFDW2(0, wx) = "" Then Exit For

                    ' Field 0 holds a year offset from 2000; e.g. "30" gives 2030 and the text
                    ' "20300101", which is always the first of January.
                    Dim w和暦年月 As String = (Val(JISYFDW2(0, wx)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is stored back into a String, so w年月 carries the date's text
                    ' form; that text is what the range test, the NENDO column, CHKKEY and the
                    ' 附表事業名 lookup all use.
                    Dim w年月 As String = Date.Parse(w和暦年月.Substring(0, 4) & "/" & w和暦年月.Substring(4, 2) & "/" & w和暦年月.Substring(6, 2))

                    ' Only rows whose field 7 equals the requested form and whose field 3 is "10"
                    ' drive a write. The year bounds are compared as text against w年月, so g開始年度
                    ' and g終了年度 must be in the same date text format to select the intended years.
                    If JISYFDW2(7, wx) = g様式 And JISYFDW2(3, wx) = "10" And w年月 >= g開始年度 And w年月 <= g終了年度 Then

                        Dim wﾄﾄﾞｳﾌｹﾝ As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' w表 is the table number as text. The If chains below compare it with 46
                        ' to 60 to pick the source block, and a number outside that range would
                        ' give a blank code and zero amounts.
                        Dim w表 As String = wtbl
                        Dim w区分 As String = g区分
                        ' The key joins the four-digit year, six zeros, the prefecture code, the
                        ' three-digit insurer code and the two-digit table number; e.g. 2030,
                        ' "13", 5 and 46 give "20300000001300546".
                        Dim wCHKKEY As String = Date.Parse(w年月).ToString("yyyy") & "000000" & wﾄﾄﾞｳﾌｹﾝ & Val(JISYFDW2(2, wx)).ToString("000") & Int32.Parse(w表).ToString("00")

                        ' Rows are skipped unless ワーク有 returns True for the field-2 code against
                        ' 保険者マスタ with the SEL=1 condition.
                        If ワーク有(JISYFDW2(2, wx), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' Fields 8 to 87 of the REC 10 row become an 80-value array. Tables 46
                            ' to 52 each use a nine-value block of it, starting at offsets 0, 9,
                            ' 18, 27, 36, 45 and 54.
                            Dim w行0() As String = New String() {JISYFDW2(8, wx), JISYFDW2(9, wx), JISYFDW2(10, wx), JISYFDW2(11, wx), JISYFDW2(12, wx), JISYFDW2(13, wx), JISYFDW2(14, wx), JISYFDW2(15, wx), JISYFDW2(16, wx), JISYFDW2(17, wx), JISYFDW2(18, wx), JISYFDW2(19, wx), JISYFDW2(20, wx), JISYFDW2(21, wx), JISYFDW2(22, wx), JISYFDW2(23, wx), JISYFDW2(24, wx), JISYFDW2(25, wx), JISYFDW2(26, wx), JISYFDW2(27, wx), JISYFDW2(28, wx), JISYFDW2(29, wx), JISYFDW2(30, wx), JISYFDW2(31, wx), JISYFDW2(32, wx), JISYFDW2(33, wx), JISYFDW2(34, wx), JISYFDW2(35, wx), JISYFDW2(36, wx), JISYFDW2(37, wx), JISYFDW2(38, wx), JISYFDW2(39, wx), JISYFDW2(40, wx), JISYFDW2(41, wx), JISYFDW2(42, wx), JISYFDW2(43, wx), JISYFDW2(44, wx), JISYFDW2(45, wx), JISYFDW2(46, wx), JISYFDW2(47, wx), JISYFDW2(48, wx), JISYFDW2(49, wx), JISYFDW2(50, wx), JISYFDW2(51, wx), JISYFDW2(52, wx), JISYFDW2(53, wx), JISYFDW2(54, wx), JISYFDW2(55, wx), JISYFDW2(56, wx), JISYFDW2(57, wx), JISYFDW2(58, wx), JISYFDW2(59, wx), JISYFDW2(60, wx), JISYFDW2(61, wx), JISYFDW2(62, wx), JISYFDW2(63, wx), JISYFDW2(64, wx), JISYFDW2(65, wx), JISYFDW2(66, wx), JISYFDW2(67, wx), JISYFDW2(68, wx), JISYFDW2(69, wx), JISYFDW2(70, wx), JISYFDW2(71, wx), JISYFDW2(72, wx), JISYFDW2(73, wx), JISYFDW2(74, wx), JISYFDW2(75, wx), JISYFDW2(76, wx), JISYFDW2(77, wx), JISYFDW2(78, wx), JISYFDW2(79, wx), JISYFDW2(80, wx), JISYFDW2(81, wx), JISYFDW2(82, wx), JISYFDW2(83, wx), JISYFDW2(84, wx), JISYFDW2(85, wx), JISYFDW2(86, wx), JISYFDW2(87, wx)}
                            ' The REC 11 row with the same form, NENDO, TCD and HCD supplies the
                            ' blocks for tables 53 to 59 at the same offsets; wx + 1 is passed as
                            ' the lookup's last argument.
                            Dim w行1() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=11 AND NENDO=" & JISYFDW2(0, wx) & " AND TCD=" & JISYFDW2(1, wx) & " AND HCD=" & JISYFDW2(2, wx), wx + 1)
                            ' The REC 12 row supplies only table 60, from its first block at
                            ' offset 0.
                            Dim w行2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=12 AND NENDO=" & JISYFDW2(0, wx) & " AND TCD=" & JISYFDW2(1, wx) & " AND HCD=" & JISYFDW2(2, wx), wx + 1)
                            '集計帳票項目コード
                            Dim w項目コード As String = If(w表 = 46, w行0(0), If(w表 = 47, w行0(9), If(w表 = 48, w行0(18), If(w表 = 49, w行0(27), If(w表 = 50, w行0(36), If(w表 = 51, w行0(45), If(w表 = 52, w行0(54), _
                                      If(w表 = 53, w行1(0), If(w表 = 54, w行1(9), If(w表 = 55, w行1(18), If(w表 = 56, w行1(27), If(w表 = 57, w行1(36), If(w表 = 58, w行1(45), If(w表 = 59, w行1(54), _
                                      If(w表 = 60, w行2(0), " ")))))))))))))))

                            ' Within a block, offset 0 is the item code, offsets 1 to 5 fill J0011
                            ' to J0015, offset 6 fills J0017, and offsets 7 and 8 fill J0018 and
                            ' J0019. For example, table 49 reads its code from w行0(27), which is
                            ' field 35 of the row, and J0011 from w行0(28).
                            wseSQL = ""
                            ' UPDATE
                            wseSQL &= "UPDATE JISY08KF721"
                            wseSQL &= "   SET "
                            wseSQL &= "NENDO = '" & w年月 & "'"
                            wseSQL &= ",TUKI = null"
                            ' TCD and DIV are appended without quotes. HCD is formatted to three
                            ' digits, e.g. 5 as 005, the same text used inside CHKKEY.
                            wseSQL &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            wseSQL &= ",HCD = " & Val(JISYFDW2(2, wx)).ToString("000")
                            wseSQL &= ",DIV = " & wtbl
                            wseSQL &= ",KBN = '" & SqlText(g区分) & "'"
                            wseSQL &= ",CHKKEY = '" & SqlText(wCHKKEY) & "'"
                            ' J0001 stores the block's item code trimmed, using the same selection
                            ' as w項目コード, so it is blank when no table matched.
                            wseSQL &= ",J0001 = '" & SqlText(If(w表 = 46, w行0(0), If(w表 = 47, w行0(9), If(w表 = 48, w行0(18), If(w表 = 49, w行0(27), If(w表 = 50, w行0(36), If(w表 = 51, w行0(45), If(w表 = 52, w行0(54), _
                                      If(w表 = 53, w行1(0), If(w表 = 54, w行1(9), If(w表 = 55, w行1(18), If(w表 = 56, w行1(27), If(w表 = 57, w行1(36), If(w表 = 58, w行1(45), If(w表 = 59, w行1(54), _
                                      If(w表 = 60, w行2(0), " "))))))))))))))).Trim) & "'"
                            ' J0002 to J0004 split the code into two-character pieces at positions
                            ' 0, 2 and 4; e.g. "010203" gives "01", "02" and "03". A non-blank
                            ' code shorter than six characters makes Substring throw, which ends
                            ' the whole run through the Catch.
                            wseSQL &= ",J0002 = '" & SqlText(If(w項目コード.Trim <> "", w項目コード.Substring(0, 2).Trim, "")) & "'"
                            wseSQL &= ",J0003 = '" & SqlText(If(w項目コード.Trim <> "", w項目コード.Substring(2, 2).Trim, "")) & "'"
                            wseSQL &= ",J0004 = '" & SqlText(If(w項目コード.Trim <> "", w項目コード.Substring(4, 2).Trim, "")) & "'"
                            ' The item name is looked up only when the code is non-blank;
                            ' otherwise J0010 is set to empty text.
                            If w和暦年月.Trim <> "" And w項目コード.Trim <> "" Then
                                ' Refer reads 中名称 from 附表事業名 using the same NENDO text, 区分=2 and
                                ' the trimmed code as CD.
                                wseSQL &= ",J0010 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年月 & "' AND 区分=2 AND CD='" & SqlText(w項目コード.Trim) & "'")) & "'"
                            Else
                                wseSQL &= ",J0010 = ''"
                            End If
                            ' Val turns each source text into a number and gives 0 for blank or
                            ' non-numeric text, so missing amounts are written as zero rather than
                            ' failing.
                            wseSQL &= ",J0011 = " & If(w表 = 46, Val(w行0(1)), If(w表 = 47, Val(w行0(10)), If(w表 = 48, Val(w行0(19)), If(w表 = 49, Val(w行0(28)), If(w表 = 50, Val(w行0(37)), If(w表 = 51, Val(w行0(46)), If(w表 = 52, Val(w行0(55)), _
                                    If(w表 = 53, Val(w行1(1)), If(w表 = 54, Val(w行1(10)), If(w表 = 55, Val(w行1(19)), If(w表 = 56, Val(w行1(28)), If(w表 = 57, Val(w行1(37)), If(w表 = 58, Val(w行1(46)), If(w表 = 59, Val(w行1(55)), _
                                    If(w表 = 60, Val(w行2(1)), 0)))))))))))))))
                            wseSQL &= ",J0012 = " & If(w表 = 46, Val(w行0(2)), If(w表 = 47, Val(w行0(11)), If(w表 = 48, Val(w行0(20)), If(w表 = 49, Val(w行0(29)), If(w表 = 50, Val(w行0(38)), If(w表 = 51, Val(w行0(47)), If(w表 = 52, Val(w行0(56)), _
                                    If(w表 = 53, Val(w行1(2)), If(w表 = 54, Val(w行1(11)), If(w表 = 55, Val(w行1(20)), If(w表 = 56, Val(w行1(29)), If(w表 = 57, Val(w行1(38)), If(w表 = 58, Val(w行1(47)), If(w表 = 59, Val(w行1(56)), _
                                    If(w表 = 60, Val(w行2(2)), 0)))))))))))))))
                            wseSQL &= ",J0013 = " & If(w表 = 46, Val(w行0(3)), If(w表 = 47, Val(w行0(12)), If(w表 = 48, Val(w行0(21)), If(w表 = 49, Val(w行0(30)), If(w表 = 50, Val(w行0(39)), If(w表 = 51, Val(w行0(48)), If(w表 = 52, Val(w行0(57)), _
                                    If(w表 = 53, Val(w行1(3)), If(w表 = 54, Val(w行1(12)), If(w表 = 55, Val(w行1(21)), If(w表 = 56, Val(w行1(30)), If(w表 = 57, Val(w行1(39)), If(w表 = 58, Val(w行1(48)), If(w表 = 59, Val(w行1(57)), _
                                    If(w表 = 60, Val(w行2(3)), 0)))))))))))))))
                            wseSQL &= ",J0014 = " & If(w表 = 46, Val(w行0(4)), If(w表 = 47, Val(w行0(13)), If(w表 = 48, Val(w行0(22)), If(w表 = 49, Val(w行0(31)), If(w表 = 50, Val(w行0(40)), If(w表 = 51, Val(w行0(49)), If(w表 = 52, Val(w行0(58)), _
                                    If(w表 = 53, Val(w行1(4)), If(w表 = 54, Val(w行1(13)), If(w表 = 55, Val(w行1(22)), If(w表 = 56, Val(w行1(31)), If(w表 = 57, Val(w行1(40)), If(w表 = 58, Val(w行1(49)), If(w表 = 59, Val(w行1(58)), _
                                    If(w表 = 60, Val(w行2(4)), 0)))))))))))))))
                            wseSQL &= ",J0015 = " & If(w表 = 46, Val(w行0(5)), If(w表 = 47, Val(w行0(14)), If(w表 = 48, Val(w行0(23)), If(w表 = 49, Val(w行0(32)), If(w表 = 50, Val(w行0(41)), If(w表 = 51, Val(w行0(50)), If(w表 = 52, Val(w行0(59)), _
                                    If(w表 = 53, Val(w行1(5)), If(w表 = 54, Val(w行1(14)), If(w表 = 55, Val(w行1(23)), If(w表 = 56, Val(w行1(32)), If(w表 = 57, Val(w行1(41)), If(w表 = 58, Val(w行1(50)), If(w表 = 59, Val(w行1(59)), _
                                    If(w表 = 60, Val(w行2(5)), 0)))))))))))))))
                            ' J0016 has no source field in the block and is set to 0 on every
                            ' update.
                            wseSQL &= ",J0016 = 0"
                            ' Offset 6 is divided by 100000 before it is stored; e.g. a source
                            ' value of 1250000 is written as 12.5.
                            wseSQL &= ",J0017 = " & If(w表 = 46, Val(w行0(6)) / 100000, If(w表 = 47, Val(w行0(15)) / 100000, If(w表 = 48, Val(w行0(24)) / 100000, If(w表 = 49, Val(w行0(33)) / 100000, If(w表 = 50, Val(w行0(42)) / 100000, If(w表 = 51, Val(w行0(51)) / 100000, If(w表 = 52, Val(w行0(60)) / 100000, _
                                    If(w表 = 53, Val(w行1(6)) / 100000, If(w表 = 54, Val(w行1(15)) / 100000, If(w表 = 55, Val(w行1(24)) / 100000, If(w表 = 56, Val(w行1(33)) / 100000, If(w表 = 57, Val(w行1(42)) / 100000, If(w表 = 58, Val(w行1(51)) / 100000, If(w表 = 59, Val(w行1(60)) / 100000, _
                                    If(w表 = 60, Val(w行2(6)) / 100000, 0)))))))))))))))
                            wseSQL &= ",J0018 = " & If(w表 = 46, Val(w行0(7)), If(w表 = 47, Val(w行0(16)), If(w表 = 48, Val(w行0(25)), If(w表 = 49, Val(w行0(34)), If(w表 = 50, Val(w行0(43)), If(w表 = 51, Val(w行0(52)), If(w表 = 52, Val(w行0(61)), _
                                    If(w表 = 53, Val(w行1(7)), If(w表 = 54, Val(w行1(16)), If(w表 = 55, Val(w行1(25)), If(w表 = 56, Val(w行1(34)), If(w表 = 57, Val(w行1(43)), If(w表 = 58, Val(w行1(52)), If(w表 = 59, Val(w行1(61)), _
                                    If(w表 = 60, Val(w行2(7)), 0)))))))))))))))
                            wseSQL &= ",J0019 = " & If(w表 = 46, Val(w行0(8)), If(w表 = 47, Val(w行0(17)), If(w表 = 48, Val(w行0(26)), If(w表 = 49, Val(w行0(35)), If(w表 = 50, Val(w行0(44)), If(w表 = 51, Val(w行0(53)), If(w表 = 52, Val(w行0(62)), _
                                    If(w表 = 53, Val(w行1(8)), If(w表 = 54, Val(w行1(17)), If(w表 = 55, Val(w行1(26)), If(w表 = 56, Val(w行1(35)), If(w表 = 57, Val(w行1(44)), If(w表 = 58, Val(w行1(53)), If(w表 = 59, Val(w行1(62)), _
                                    If(w表 = 60, Val(w行2(8)), 0)))))))))))))))
                            ' SEL is reset to 0 and CDATE is set to today's date on every write,
                            ' whether the row ends up updated or inserted.
                            wseSQL &= ",SEL = 0"
                            wseSQL &= ",CDATE = '" & Date.Today & "'"
                            ' KBN plus CHKKEY identify the target row. Because CHKKEY already
                            ' holds the year, prefecture, insurer code and table number, each such
                            ' combination maps to one key per category.
                            wseSQL &= " WHERE "
                            wseSQL &= "KBN = '" & SqlText(w区分) & "'"
                            wseSQL &= " AND CHKKEY = '" & SqlText(wCHKKEY) & "'"

                            ' A result of zero or less from ExecuteSql5 is taken to mean that no
                            ' row matched the key, and the same values are then inserted. The
                            ' column list here and the value list below must stay in the same
                            ' order.
                            If CInt(dbj.ExecuteSql5(wseSQL)) <= 0 Then
                                wseSQL = ""
                                ' INSERT
                                wseSQL &= "Insert Into JISY08KF721"
                                wseSQL &= "  ("
                                wseSQL &= "NENDO"
                                wseSQL &= ",TUKI"
                                wseSQL &= ",TCD"
                                wseSQL &= ",HCD"
                                wseSQL &= ",DIV"
                                wseSQL &= ",KBN"
                                wseSQL &= ",CHKKEY"
                                wseSQL &= ",J0001"
                                wseSQL &= ",J0002"
                                wseSQL &= ",J0003"
                                wseSQL &= ",J0004"
                                wseSQL &= ",J0010"
                                wseSQL &= ",J0011"
                                wseSQL &= ",J0012"
                                wseSQL &= ",J0013"
                                wseSQL &= ",J0014"
                                wseSQL &= ",J0015"
                                wseSQL &= ",J0016"
                                wseSQL &= ",J0017"
                                wseSQL &= ",J0018"
                                wseSQL &= ",J0019"
                                wseSQL &= ",SEL"
                                wseSQL &= ",CDATE"
                                ' The VALUES part repeats the UPDATE's expressions, so a change to
                                ' any field's source must be made in both statements to keep
                                ' updated and inserted rows alike.
                                wseSQL &= ") Values  ("
                                wseSQL &= " '" & w年月 & "'"
                                wseSQL &= ", null"
                                wseSQL &= ("," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                wseSQL &= ("," & Val(JISYFDW2(2, wx)).ToString("000"))
                                wseSQL &= ("," & wtbl)
                                wseSQL &= (", '" & SqlText(g区分) & "'")
                                wseSQL &= (",'" & SqlText(wCHKKEY) & "'")
                                wseSQL &= (", '" & SqlText(If(w表 = 46, w行0(0), If(w表 = 47, w行0(9), If(w表 = 48, w行0(18), If(w表 = 49, w行0(27), If(w表 = 50, w行0(36), If(w表 = 51, w行0(45), If(w表 = 52, w行0(54), _
                                          If(w表 = 53, w行1(0), If(w表 = 54, w行1(9), If(w表 = 55, w行1(18), If(w表 = 56, w行1(27), If(w表 = 57, w行1(36), If(w表 = 58, w行1(45), If(w表 = 59, w行1(54), _
                                          If(w表 = 60, w行2(0), " "))))))))))))))).Trim) & "'")
                                wseSQL &= (",'" & SqlText(If(w項目コード.Trim <> "", w項目コード.Substring(0, 2).Trim, "")) & "'")
                                wseSQL &= (",'" & SqlText(If(w項目コード.Trim <> "", w項目コード.Substring(2, 2).Trim, "")) & "'")
                                wseSQL &= (",'" & SqlText(If(w項目コード.Trim <> "", w項目コード.Substring(4, 2).Trim, "")) & "'")
                                If w和暦年月.Trim <> "" And w項目コード.Trim <> "" Then
                                    wseSQL &= (", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年月 & "' AND 区分=2 AND CD='" & SqlText(w項目コード.Trim) & "'")) & "'")
                                Else
                                    wseSQL &= (",''")
                                End If
                                wseSQL &= ("," & If(w表 = 46, Val(w行0(1)), If(w表 = 47, Val(w行0(10)), If(w表 = 48, Val(w行0(19)), If(w表 = 49, Val(w行0(28)), If(w表 = 50, Val(w行0(37)), If(w表 = 51, Val(w行0(46)), If(w表 = 52, Val(w行0(55)), _
                                      If(w表 = 53, Val(w行1(1)), If(w表 = 54, Val(w行1(10)), If(w表 = 55, Val(w行1(19)), If(w表 = 56, Val(w行1(28)), If(w表 = 57, Val(w行1(37)), If(w表 = 58, Val(w行1(46)), If(w表 = 59, Val(w行1(55)), _
                                      If(w表 = 60, Val(w行2(1)), 0))))))))))))))))
                                wseSQL &= ("," & If(w表 = 46, Val(w行0(2)), If(w表 = 47, Val(w行0(11)), If(w表 = 48, Val(w行0(20)), If(w表 = 49, Val(w行0(29)), If(w表 = 50, Val(w行0(38)), If(w表 = 51, Val(w行0(47)), If(w表 = 52, Val(w行0(56)), _
                                      If(w表 = 53, Val(w行1(2)), If(w表 = 54, Val(w行1(11)), If(w表 = 55, Val(w行1(20)), If(w表 = 56, Val(w行1(29)), If(w表 = 57, Val(w行1(38)), If(w表 = 58, Val(w行1(47)), If(w表 = 59, Val(w行1(56)), _
                                      If(w表 = 60, Val(w行2(2)), 0))))))))))))))))
                                wseSQL &= ("," & If(w表 = 46, Val(w行0(3)), If(w表 = 47, Val(w行0(12)), If(w表 = 48, Val(w行0(21)), If(w表 = 49, Val(w行0(30)), If(w表 = 50, Val(w行0(39)), If(w表 = 51, Val(w行0(48)), If(w表 = 52, Val(w行0(57)), _
                                      If(w表 = 53, Val(w行1(3)), If(w表 = 54, Val(w行1(12)), If(w表 = 55, Val(w行1(21)), If(w表 = 56, Val(w行1(30)), If(w表 = 57, Val(w行1(39)), If(w表 = 58, Val(w行1(48)), If(w表 = 59, Val(w行1(57)), _
                                      If(w表 = 60, Val(w行2(3)), 0))))))))))))))))
                                wseSQL &= ("," & If(w表 = 46, Val(w行0(4)), If(w表 = 47, Val(w行0(13)), If(w表 = 48, Val(w行0(22)), If(w表 = 49, Val(w行0(31)), If(w表 = 50, Val(w行0(40)), If(w表 = 51, Val(w行0(49)), If(w表 = 52, Val(w行0(58)), _
                                      If(w表 = 53, Val(w行1(4)), If(w表 = 54, Val(w行1(13)), If(w表 = 55, Val(w行1(22)), If(w表 = 56, Val(w行1(31)), If(w表 = 57, Val(w行1(40)), If(w表 = 58, Val(w行1(49)), If(w表 = 59, Val(w行1(58)), _
                                      If(w表 = 60, Val(w行2(4)), 0))))))))))))))))
                                wseSQL &= ("," & If(w表 = 46, Val(w行0(5)), If(w表 = 47, Val(w行0(14)), If(w表 = 48, Val(w行0(23)), If(w表 = 49, Val(w行0(32)), If(w表 = 50, Val(w行0(41)), If(w表 = 51, Val(w行0(50)), If(w表 = 52, Val(w行0(59)), _
                                      If(w表 = 53, Val(w行1(5)), If(w表 = 54, Val(w行1(14)), If(w表 = 55, Val(w行1(23)), If(w表 = 56, Val(w行1(32)), If(w表 = 57, Val(w行1(41)), If(w表 = 58, Val(w行1(50)), If(w表 = 59, Val(w行1(59)), _
                                      If(w表 = 60, Val(w行2(5)), 0))))))))))))))))
                                ' This 0 is J0016, matching the fixed value in the UPDATE.
                                wseSQL &= (",0")
                                wseSQL &= ("," & If(w表 = 46, Val(w行0(6)) / 100000, If(w表 = 47, Val(w行0(15)) / 100000, If(w表 = 48, Val(w行0(24)) / 100000, If(w表 = 49, Val(w行0(33)) / 100000, If(w表 = 50, Val(w行0(42)) / 100000, If(w表 = 51, Val(w行0(51)) / 100000, If(w表 = 52, Val(w行0(60)) / 100000, _
                                      If(w表 = 53, Val(w行1(6)) / 100000, If(w表 = 54, Val(w行1(15)) / 100000, If(w表 = 55, Val(w行1(24)) / 100000, If(w表 = 56, Val(w行1(33)) / 100000, If(w表 = 57, Val(w行1(42)) / 100000, If(w表 = 58, Val(w行1(51)) / 100000, If(w表 = 59, Val(w行1(60)) / 100000, _
                                      If(w表 = 60, Val(w行2(6)) / 100000, 0))))))))))))))))
                                wseSQL &= ("," & If(w表 = 46, Val(w行0(7)), If(w表 = 47, Val(w行0(16)), If(w表 = 48, Val(w行0(25)), If(w表 = 49, Val(w行0(34)), If(w表 = 50, Val(w行0(43)), If(w表 = 51, Val(w行0(52)), If(w表 = 52, Val(w行0(61)), _
                                      If(w表 = 53, Val(w行1(7)), If(w表 = 54, Val(w行1(16)), If(w表 = 55, Val(w行1(25)), If(w表 = 56, Val(w行1(34)), If(w表 = 57, Val(w行1(43)), If(w表 = 58, Val(w行1(52)), If(w表 = 59, Val(w行1(61)), _
                                      If(w表 = 60, Val(w行2(7)), 0))))))))))))))))
                                wseSQL &= ("," & If(w表 = 46, Val(w行0(8)), If(w表 = 47, Val(w行0(17)), If(w表 = 48, Val(w行0(26)), If(w表 = 49, Val(w行0(35)), If(w表 = 50, Val(w行0(44)), If(w表 = 51, Val(w行0(53)), If(w表 = 52, Val(w行0(62)), _
                                      If(w表 = 53, Val(w行1(8)), If(w表 = 54, Val(w行1(17)), If(w表 = 55, Val(w行1(26)), If(w表 = 56, Val(w行1(35)), If(w表 = 57, Val(w行1(44)), If(w表 = 58, Val(w行1(53)), If(w表 = 59, Val(w行1(62)), _
                                      If(w表 = 60, Val(w行2(8)), 0))))))))))))))))
                                ' This 0 is SEL, followed by today's date for CDATE.
                                wseSQL &= (",0")
                                wseSQL &= (", '" & Date.Today & "'")
                                wseSQL &= ")"
                                ' The INSERT runs without its result being examined; only an
                                ' exception from ExecuteSql5 stops the loops.
                                dbj.ExecuteSql5(wseSQL)
                            End If

                        End If
                    End If
                Next

            Next

        Catch ex As Exception
            ' Any exception is rethrown with the function name and category prefixed to the
            ' message, keeping the original as the inner exception.
            Throw New Exception("DJIY070211F14(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' True is set only after every table pass and row has been processed without an exception.
        DJIY070211F14 = True
    End Function

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling each single quote, e.g. it's
    ''' becomes it''s; Nothing becomes empty text.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

End Class
