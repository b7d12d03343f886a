' Copies qualifying columns of the class-level string array JISYFDW2 into table JISY08F211. Each
' qualifying column can produce one upserted row for each DIV value from 28 through 34.
' DJIY08032F14 walks the array seven times and filters each column on rows 0, 3 and 7 and on a
' ワーク有 check. It then picks the nine-field block from rows 8 onward that belongs to the current
' DIV, and tries an UPDATE keyed on a built CHKKEY before falling back to an INSERT.
' EscY08032F14Literal doubles the quotes in the quoted text values it is given. JISYFDW2 must be
' filled before the call, and dbj must be ready to run the statements.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True after all seven passes finish, returns False at once when JISYFDW2 is Nothing,
    ''' and throws on any other failure. g開始年度 and g終了年度 are compared as strings against the date
    ''' text built for each column, so they must use that same textual form for the range test to
    ''' order correctly. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes into CHKKEY and is written unquoted into TCD, so it
    ''' must be text the database reads as a number.
    ''' </summary>
    Function DJIY08032F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Preset so that the early exit through EXITSUB reports False; the only assignment of True
        ' comes after the Try block.
        DJIY08032F14 = False

        Try
            ' With no array there is nothing to copy, and the GoTo jumps past the final True
            ' assignment.
            If JISYFDW2 Is Nothing Then
                DJIY08032F14 = False
                GoTo EXITSUB
            End If

            Dim SQL As String = ""
            ' DIV selects which nine-field block of each column is written. It is also stored in
            ' the DIV column and becomes the last two digits of CHKKEY.
            Dim DIV As Integer = 28
            ' The loop is tested at the bottom, so the body runs for DIV = 28 and repeats while
            ' DIV is 34 or less. Each qualifying column is visited seven times and can yield seven
            ' rows that differ in DIV, CHKKEY and the selected block.
            Do
                Dim I As Integer
                For I = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column whose row 0 is Nothing or empty ends this pass, so columns
                    ' after it are never read in any pass.
                    If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then
                        Exit For
                    End If
                    ' Row 0 is read as a year offset from 2000 and turned into a January 1 date
                    ' string. For example, "23" gives 23 + 2000 = 2023 and wksCD "20230101". Val
                    ' returns 0 for text without leading digits, which gives "20000101".
                    Dim wksCD As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                    ' The parsed DateTime is assigned to a String, so wsk年度 holds the date's text
                    ' under the current culture. That same text is used in the range test and
                    ' written to NENDO.
                    Dim wsk年度 As String = DateTime.Parse(wksCD.Substring(0, 4) + "/" + wksCD.Substring(4, 2) + "/" + wksCD.Substring(6, 2))

                    ' A column is written only when its row 7 is "Y08032F", its row 3 is "07", and
                    ' its date text falls between the two bounds inclusive by string comparison.
                    If JISYFDW2(7, I) = "Y08032F" And JISYFDW2(3, I) = "07" And
                       wsk年度 >= g開始年度 And wsk年度 <= g終了年度 Then
                        Dim WK保険者番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Holds DIV as text, such as "28". Later comparisons with integer literals
                        ' convert it back implicitly, and Integer.Parse pads it to two digits for
                        ' CHKKEY.
                        Dim WK表番号 As String = DIV
                        Dim WKCHKKEY As String
                        ' CHKKEY joins the four-digit year, six zeros, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as given,
                        ' row 2 as three digits and DIV as two digits. For example, year 2023,
                        ' argument "13", row 2 "5" and DIV 28 give "2023000000" & "13" & "005" &
                        ' "28" = "20230000001300528". Its length follows the argument's length.
                        WKCHKKEY = DateTime.Parse(wsk年度).ToString("yyyy") & "000000" & WK保険者番号 & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(WK表番号).ToString("00")

                        ' Proceeds only when ワーク有 returns True for the raw row 2 value with
                        ' 保険者マスタ, HCD and the condition SEL=1.
                        If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") Then
                            ' J(0) through J(79) copy rows 8 through 87, so J(k) is row k + 8.
                            ' Only J(0) through J(62), seven blocks of nine fields, are read
                            ' below.
                            Dim J(79) As String
                            J(0) = JISYFDW2(8, I)
                            J(1) = JISYFDW2(9, I)
                            J(2) = JISYFDW2(10, I)
                            J(3) = JISYFDW2(11, I)
                            J(4) = JISYFDW2(12, I)
                            J(5) = JISYFDW2(13, I)
                            J(6) = JISYFDW2(14, I)
                            J(7) = JISYFDW2(15, I)
                            J(8) = JISYFDW2(16, I)
                            J(9) = JISYFDW2(17, I)
                            J(10) = JISYFDW2(18, I)
                            J(11) = JISYFDW2(19, I)
                            J(12) = JISYFDW2(20, I)
                            J(13) = JISYFDW2(21, I)
                            J(14) = JISYFDW2(22, I)
                            J(15) = JISYFDW2(23, I)
                            J(16) = JISYFDW2(24, I)
                            J(17) = JISYFDW2(25, I)
                            J(18) = JISYFDW2(26, I)
                            J(19) = JISYFDW2(27, I)
                            J(20) = JISYFDW2(28, I)
                            J(21) = JISYFDW2(29, I)
                            J(22) = JISYFDW2(30, I)
                            J(23) = JISYFDW2(31, I)
                            J(24) = JISYFDW2(32, I)
                            J(25) = JISYFDW2(33, I)
                            J(26) = JISYFDW2(34, I)
                            J(27) = JISYFDW2(35, I)
                            J(28) = JISYFDW2(36, I)
                            J(29) = JISYFDW2(37, I)
                            J(30) = JISYFDW2(38, I)
                            J(31) = JISYFDW2(39, I)
                            J(32) = JISYFDW2(40, I)
                            J(33) = JISYFDW2(41, I)
                            J(34) = JISYFDW2(42, I)
                            J(35) = JISYFDW2(43, I)
                            J(36) = JISYFDW2(44, I)
                            J(37) = JISYFDW2(45, I)
                            J(38) = JISYFDW2(46, I)
                            J(39) = JISYFDW2(47, I)
                            J(40) = JISYFDW2(48, I)
                            J(41) = JISYFDW2(49, I)
                            J(42) = JISYFDW2(50, I)
                            J(43) = JISYFDW2(51, I)
                            J(44) = JISYFDW2(52, I)
                            J(45) = JISYFDW2(53, I)
                            J(46) = JISYFDW2(54, I)
                            J(47) = JISYFDW2(55, I)
                            J(48) = JISYFDW2(56, I)
                            J(49) = JISYFDW2(57, I)
                            J(50) = JISYFDW2(58, I)
                            J(51) = JISYFDW2(59, I)
                            J(52) = JISYFDW2(60, I)
                            J(53) = JISYFDW2(61, I)
                            J(54) = JISYFDW2(62, I)
                            J(55) = JISYFDW2(63, I)
                            J(56) = JISYFDW2(64, I)
                            J(57) = JISYFDW2(65, I)
                            J(58) = JISYFDW2(66, I)
                            J(59) = JISYFDW2(67, I)
                            J(60) = JISYFDW2(68, I)
                            J(61) = JISYFDW2(69, I)
                            J(62) = JISYFDW2(70, I)
                            J(63) = JISYFDW2(71, I)
                            J(64) = JISYFDW2(72, I)
                            J(65) = JISYFDW2(73, I)
                            J(66) = JISYFDW2(74, I)
                            J(67) = JISYFDW2(75, I)
                            J(68) = JISYFDW2(76, I)
                            J(69) = JISYFDW2(77, I)
                            J(70) = JISYFDW2(78, I)
                            J(71) = JISYFDW2(79, I)
                            J(72) = JISYFDW2(80, I)
                            J(73) = JISYFDW2(81, I)
                            J(74) = JISYFDW2(82, I)
                            J(75) = JISYFDW2(83, I)
                            J(76) = JISYFDW2(84, I)
                            J(77) = JISYFDW2(85, I)
                            J(78) = JISYFDW2(86, I)
                            J(79) = JISYFDW2(87, I)

                            ' Takes the first field of the current DIV's block, at index (DIV -
                            ' 28) * 9. For example, DIV 30 gives J(18), which is row 26. DIV stays
                            ' within 28 to 34, so the " " fallback is never chosen here, and the
                            ' same holds for the 0 fallbacks below.
                            Dim 市町村番号 As String = If(WK表番号 = 28, J(0), If(WK表番号 = 29, J(9), If(WK表番号 = 30, J(18), If(WK表番号 = 31, J(27),
                                                           If(WK表番号 = 32, J(36), If(WK表番号 = 33, J(45), If(WK表番号 = 34, J(54), " ")))))))

                            ' The UPDATE is tried first, and the INSERT below runs only when the
                            ' UPDATE reports no rows. This keeps one row per CHKKEY as long as
                            ' this method is the only writer of that key.
                            SQL = ""
                            SQL = SQL + "UPDATE JISY08F211"
                            SQL = SQL + "   SET "
                            ' NENDO receives the same date text that passed the range test.
                            SQL = SQL + "NENDO = '" & wsk年度 & "'"
                            SQL = SQL + ",TUKI = null"
                            ' TCD, HCD and DIV are written without quotes, so they go in as
                            ' numeric literals. HCD is row 2 formatted to three digits; for
                            ' example, "5" becomes 005.
                            SQL = SQL + ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SQL = SQL + ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                            SQL = SQL + ",DIV = " & DIV
                            SQL = SQL + ",CHKKEY = '" & EscY08032F14Literal(WKCHKKEY) & "'"
                            ' J0001 holds the trimmed first field. J0002 to J0004 split the
                            ' untrimmed field into two-character pieces at positions 1, 3 and 5;
                            ' for example, "131016" gives "13", "10" and "16". A blank field gives
                            ' empty strings, and a field shorter than six characters gives shorter
                            ' or empty pieces.
                            SQL = SQL + ",J0001 = '" & EscY08032F14Literal(市町村番号.Trim) & "'"
                            SQL = SQL + ",J0002 = '" & EscY08032F14Literal(If(市町村番号.Trim <> "", Mid(市町村番号, 1, 2).Trim, "")) & "'"
                            SQL = SQL + ",J0003 = '" & EscY08032F14Literal(If(市町村番号.Trim <> "", Mid(市町村番号, 3, 2).Trim, "")) & "'"
                            SQL = SQL + ",J0004 = '" & EscY08032F14Literal(If(市町村番号.Trim <> "", Mid(市町村番号, 5, 2).Trim, "")) & "'"
                            ' wksCD always has eight characters here, so in practice the lookup
                            ' depends only on the field being non-blank. Refer is asked for 中名称
                            ' from 附表事業名 with this NENDO text, 区分=2 and the trimmed field as CD,
                            ' and its result has its quotes doubled before being quoted.
                            If wksCD.Trim <> "" And 市町村番号.Trim <> "" Then
                                SQL = SQL + ",J0010 = '" & EscY08032F14Literal(Refer("附表事業名", "中名称", "NENDO='" & wsk年度 & "' AND 区分=2 AND CD='" & EscY08032F14Literal(市町村番号.Trim) & "'")) & "'"
                            Else
                                SQL = SQL + ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take the second through sixth fields of the block, at
                            ' offsets 1 to 5, converted with Val. Text without leading digits
                            ' becomes 0, and only the leading digits are kept; for example, "12ab"
                            ' gives 12.
                            SQL = SQL + ",J0011 = " & If(WK表番号 = 28, Val(J(1)),
                                                           If(WK表番号 = 29, Val(J(10)),
                                                           If(WK表番号 = 30, Val(J(19)),
                                                           If(WK表番号 = 31, Val(J(28)),
                                                           If(WK表番号 = 32, Val(J(37)),
                                                           If(WK表番号 = 33, Val(J(46)),
                                                           If(WK表番号 = 34, Val(J(55)), 0)))))))
                            SQL = SQL + ",J0012 = " & If(WK表番号 = 28, Val(J(2)),
                                                           If(WK表番号 = 29, Val(J(11)),
                                                           If(WK表番号 = 30, Val(J(20)),
                                                           If(WK表番号 = 31, Val(J(29)),
                                                           If(WK表番号 = 32, Val(J(38)),
                                                           If(WK表番号 = 33, Val(J(47)),
                                                           If(WK表番号 = 34, Val(J(56)), 0)))))))
                            SQL = SQL + ",J0013 = " & If(WK表番号 = 28, Val(J(3)),
                                                           If(WK表番号 = 29, Val(J(12)),
                                                           If(WK表番号 = 30, Val(J(21)),
                                                           If(WK表番号 = 31, Val(J(30)),
                                                           If(WK表番号 = 32, Val(J(39)),
                                                           If(WK表番号 = 33, Val(J(48)),
                                                           If(WK表番号 = 34, Val(J(57)), 0)))))))
                            SQL = SQL + ",J0014 = " & If(WK表番号 = 28, Val(J(4)),
                                                           If(WK表番号 = 29, Val(J(13)),
                                                           If(WK表番号 = 30, Val(J(22)),
                                                           If(WK表番号 = 31, Val(J(31)),
                                                           If(WK表番号 = 32, Val(J(40)),
                                                           If(WK表番号 = 33, Val(J(49)),
                                                           If(WK表番号 = 34, Val(J(58)), 0)))))))
                            SQL = SQL + ",J0015 = " & If(WK表番号 = 28, Val(J(5)),
                                                           If(WK表番号 = 29, Val(J(14)),
                                                           If(WK表番号 = 30, Val(J(23)),
                                                           If(WK表番号 = 31, Val(J(32)),
                                                           If(WK表番号 = 32, Val(J(41)),
                                                           If(WK表番号 = 33, Val(J(50)),
                                                           If(WK表番号 = 34, Val(J(59)), 0)))))))
                            ' J0016 is written as 0 no matter which block is selected.
                            SQL = SQL + ",J0016 = 0"
                            ' The seventh field, at offset 6, is divided by 100000; for example,
                            ' "1234567" gives 12.34567. The resulting Double is appended through
                            ' its string conversion.
                            SQL = SQL + ",J0017 = " & If(WK表番号 = 28, Val(J(6)) / 100000,
                                                           If(WK表番号 = 29, Val(J(15)) / 100000,
                                                           If(WK表番号 = 30, Val(J(24)) / 100000,
                                                           If(WK表番号 = 31, Val(J(33)) / 100000,
                                                           If(WK表番号 = 32, Val(J(42)) / 100000,
                                                           If(WK表番号 = 33, Val(J(51)) / 100000,
                                                           If(WK表番号 = 34, Val(J(60)) / 100000, 0)))))))
                            ' J0018 and J0019 take the eighth and ninth fields, at offsets 7 and
                            ' 8, which are the last fields each block contributes.
                            SQL = SQL + ",J0018 = " & If(WK表番号 = 28, Val(J(7)),
                                                           If(WK表番号 = 29, Val(J(16)),
                                                           If(WK表番号 = 30, Val(J(25)),
                                                           If(WK表番号 = 31, Val(J(34)),
                                                           If(WK表番号 = 32, Val(J(43)),
                                                           If(WK表番号 = 33, Val(J(52)),
                                                           If(WK表番号 = 34, Val(J(61)), 0)))))))
                            SQL = SQL + ",J0019 = " & If(WK表番号 = 28, Val(J(8)),
                                                           If(WK表番号 = 29, Val(J(17)),
                                                           If(WK表番号 = 30, Val(J(26)),
                                                           If(WK表番号 = 31, Val(J(35)),
                                                           If(WK表番号 = 32, Val(J(44)),
                                                           If(WK表番号 = 33, Val(J(53)),
                                                           If(WK表番号 = 34, Val(J(62)), 0)))))))
                            ' Every write resets SEL to 0 and stamps CDATE with today's date text.
                            SQL = SQL + ",SEL = 0"
                            SQL = SQL + ",CDATE = '" & DateTime.Today & "'"
                            SQL = SQL + " WHERE "
                            ' Only CHKKEY identifies the row, so NENDO, TCD, HCD and DIV are
                            ' overwritten along with the data fields.
                            SQL = SQL + "CHKKEY = '" & EscY08032F14Literal(WKCHKKEY) & "'"
                            ' The result of ExecuteSql5 is used as an affected-row count. A value
                            ' of zero or less means no row had this CHKKEY, so the same values are
                            ' inserted instead.
                            If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                                SQL = ""
                                ' The column list and the value list must stay in the same order:
                                ' 22 columns, with TUKI null and with J0016 and SEL both 0.
                                SQL = SQL + "Insert Into JISY08F211"
                                SQL = SQL + "  ("
                                SQL = SQL + "NENDO"
                                SQL = SQL + ",TUKI"
                                SQL = SQL + ",TCD"
                                SQL = SQL + ",HCD"
                                SQL = SQL + ",DIV"
                                SQL = SQL + ",CHKKEY"
                                SQL = SQL + ",J0001"
                                SQL = SQL + ",J0002"
                                SQL = SQL + ",J0003"
                                SQL = SQL + ",J0004"
                                SQL = SQL + ",J0010"
                                SQL = SQL + ",J0011"
                                SQL = SQL + ",J0012"
                                SQL = SQL + ",J0013"
                                SQL = SQL + ",J0014"
                                SQL = SQL + ",J0015"
                                SQL = SQL + ",J0016"
                                SQL = SQL + ",J0017"
                                SQL = SQL + ",J0018"
                                SQL = SQL + ",J0019"
                                SQL = SQL + ",SEL"
                                SQL = SQL + ",CDATE"
                                SQL = SQL + ") Values  ("
                                ' Each value mirrors the UPDATE's SET clause, so a change to one
                                ' must also be made to the other, or inserted rows will differ
                                ' from updated ones.
                                SQL = SQL + " '" & wsk年度 & "'"
                                SQL = SQL + ", null"
                                SQL = SQL + "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SQL = SQL + "," & Val(JISYFDW2(2, I)).ToString("000")
                                SQL = SQL + "," & DIV
                                SQL = SQL + ",'" & EscY08032F14Literal(WKCHKKEY) & "'"
                                SQL = SQL + ", '" & EscY08032F14Literal(市町村番号.Trim) & "'"
                                SQL = SQL + ",'" & EscY08032F14Literal(If(市町村番号.Trim <> "", Mid(市町村番号, 1, 2).Trim, "")) & "'"
                                SQL = SQL + ",'" & EscY08032F14Literal(If(市町村番号.Trim <> "", Mid(市町村番号, 3, 2).Trim, "")) & "'"
                                SQL = SQL + ",'" & EscY08032F14Literal(If(市町村番号.Trim <> "", Mid(市町村番号, 5, 2).Trim, "")) & "'"
                                If wksCD.Trim <> "" And 市町村番号.Trim <> "" Then
                                    SQL = SQL + ", '" & EscY08032F14Literal(Refer("附表事業名", "中名称", "NENDO='" & wsk年度 & "' AND 区分=2 AND CD='" & EscY08032F14Literal(市町村番号.Trim) & "'")) & "'"

                                Else
                                    SQL = SQL + ",''"
                                End If
                                ' J0011 through J0015 in order, using the same block offsets 1 to
                                ' 5 as the UPDATE.
                                SQL = SQL + "," & If(WK表番号 = 28, Val(J(1)),
                                                           If(WK表番号 = 29, Val(J(10)),
                                                           If(WK表番号 = 30, Val(J(19)),
                                                           If(WK表番号 = 31, Val(J(28)),
                                                           If(WK表番号 = 32, Val(J(37)),
                                                           If(WK表番号 = 33, Val(J(46)),
                                                           If(WK表番号 = 34, Val(J(55)), 0)))))))
                                SQL = SQL + "," & If(WK表番号 = 28, Val(J(2)),
                                                           If(WK表番号 = 29, Val(J(11)),
                                                           If(WK表番号 = 30, Val(J(20)),
                                                           If(WK表番号 = 31, Val(J(29)),
                                                           If(WK表番号 = 32, Val(J(38)),
                                                           If(WK表番号 = 33, Val(J(47)),
                                                           If(WK表番号 = 34, Val(J(56)), 0)))))))
                                SQL = SQL + "," & If(WK表番号 = 28, Val(J(3)),
                                                           If(WK表番号 = 29, Val(J(12)),
                                                           If(WK表番号 = 30, Val(J(21)),
                                                           If(WK表番号 = 31, Val(J(30)),
                                                           If(WK表番号 = 32, Val(J(39)),
                                                           If(WK表番号 = 33, Val(J(48)),
                                                           If(WK表番号 = 34, Val(J(57)), 0)))))))
                                SQL = SQL + "," & If(WK表番号 = 28, Val(J(4)),
                                                           If(WK表番号 = 29, Val(J(13)),
                                                           If(WK表番号 = 30, Val(J(22)),
                                                           If(WK表番号 = 31, Val(J(31)),
                                                           If(WK表番号 = 32, Val(J(40)),
                                                           If(WK表番号 = 33, Val(J(49)),
                                                           If(WK表番号 = 34, Val(J(58)), 0)))))))
                                SQL = SQL + "," & If(WK表番号 = 28, Val(J(5)),
                                                           If(WK表番号 = 29, Val(J(14)),
                                                           If(WK表番号 = 30, Val(J(23)),
                                                           If(WK表番号 = 31, Val(J(32)),
                                                           If(WK表番号 = 32, Val(J(41)),
                                                           If(WK表番号 = 33, Val(J(50)),
                                                           If(WK表番号 = 34, Val(J(59)), 0)))))))
                                ' J0016, fixed at 0 as in the UPDATE.
                                SQL = SQL + "," & "0"
                                ' J0017, scaled down by 100000 as in the UPDATE.
                                SQL = SQL + "," & If(WK表番号 = 28, Val(J(6)) / 100000,
                                                           If(WK表番号 = 29, Val(J(15)) / 100000,
                                                           If(WK表番号 = 30, Val(J(24)) / 100000,
                                                           If(WK表番号 = 31, Val(J(33)) / 100000,
                                                           If(WK表番号 = 32, Val(J(42)) / 100000,
                                                           If(WK表番号 = 33, Val(J(51)) / 100000,
                                                           If(WK表番号 = 34, Val(J(60)) / 100000, 0)))))))
                                SQL = SQL + "," & If(WK表番号 = 28, Val(J(7)),
                                                           If(WK表番号 = 29, Val(J(16)),
                                                           If(WK表番号 = 30, Val(J(25)),
                                                           If(WK表番号 = 31, Val(J(34)),
                                                           If(WK表番号 = 32, Val(J(43)),
                                                           If(WK表番号 = 33, Val(J(52)),
                                                           If(WK表番号 = 34, Val(J(61)), 0)))))))
                                SQL = SQL + "," & If(WK表番号 = 28, Val(J(8)),
                                                           If(WK表番号 = 29, Val(J(17)),
                                                           If(WK表番号 = 30, Val(J(26)),
                                                           If(WK表番号 = 31, Val(J(35)),
                                                           If(WK表番号 = 32, Val(J(44)),
                                                           If(WK表番号 = 33, Val(J(53)),
                                                           If(WK表番号 = 34, Val(J(62)), 0)))))))
                                ' SEL, matching the UPDATE's reset to 0.
                                SQL = SQL + "," & "0"
                                ' CDATE, today's date text.
                                SQL = SQL + ", '" & DateTime.Today & "'"
                                SQL = SQL + ")"
                                ' Any exception raised by this call reaches the Catch below and
                                ' ends all remaining passes.
                                dbj.ExecuteSql5(SQL)
                            End If
                        End If
                    End If

                Next
                ' Moves to the next block; once DIV passes 34 the loop ends.
                DIV = DIV + 1
            Loop While DIV <= 34
        Catch ex As Exception
            ' Wraps any failure with the method name and keeps the original exception as
            ' InnerException. A failure therefore shows up as an exception, never as a False
            ' return.
            Throw New Exception("DJIY08032F14 " & ex.Message, ex)

        End Try

        ' Reached only when every pass has finished without an exception.
        DJIY08032F14 = True

' Target of the early exit, which skips the True assignment so the result stays False.
EXITSUB:

    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal; for example, O'X
    ''' becomes O''X. Nothing becomes an empty string, so the literal is written as ''.
    ''' </summary>
    Private Shared Function EscY08032F14Literal(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

End Class
