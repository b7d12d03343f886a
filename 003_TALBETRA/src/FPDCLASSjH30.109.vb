' Copies facility figures for children with disabilities from the two-dimensional work array
' JISYFDW2 into table JISY08F11A, one row per year, insurer code and division from 31 to 45.
' DJIY07015F13 walks the array's columns and keeps those whose form and record fields match and
' whose year falls in the caller's range. For each kept column it takes a nine-field block, either
' from the column itself or from related REC 08 and 09 records fetched through ワーク参照1. It writes
' that block with an UPDATE keyed on CHKKEY, and runs an INSERT only when the UPDATE changed
' nothing. QuoteSqlText escapes the text values concatenated into that SQL.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 障害児施設状況(JISY07015F)
    ''' </summary>
    Public Function DJIY07015F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Returns False only when JISYFDW2 is Nothing, and True once both loops finish; an
        ' exception is never turned into False but rethrown wrapped.
        DJIY07015F13 = False
        ' Both the loops and the SQL run inside the Try, so a failure at any column stops the
        ' remaining divisions and columns and is reported with the method name.
        Try
            ' With no work array there is nothing to copy, so the method returns False before any
            ' SQL is built.
            If JISYFDW2 Is Nothing Then
                DJIY07015F13 = False
                Exit Function
            End If
            Dim sqlﾜｰｸ As String = ""
            Dim 区分 As Integer = 31
            ' Each division from 31 to 45 re-scans every column, so a matching column yields up to
            ' fifteen rows, told apart only by DIV and the last two digits of CHKKEY.
            For 区分 = 31 To 45
                ' Columns run along the second dimension: row 0 holds a year counted from 2000,
                ' row 1 the TCD, row 2 the HCD, row 7 the form id, and rows 8 to 87 the data
                ' values.
                For pI = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first empty year cell ends the scan, so columns after a gap are never
                    ' read.
                    If JISYFDW2(0, pI) Is Nothing OrElse JISYFDW2(0, pI) = "" Then Exit For
                    ' Example: a year cell of "21" gives Val 21 + 2000 = 2021, formatted "2021"
                    ' and suffixed with "0101" to make "20210101".
                    Dim w対象年度 As String = (Val(JISYFDW2(0, pI)) + 2000).ToString("0000") & "0101"
                    ' The value is reformatted as "yyyy/MM/dd" for parsing, then CStr renders the
                    ' date in the current culture. The range test below is therefore a string
                    ' comparison, and the caller's bounds must use that same rendering. The same
                    ' string is stored in NENDO and used in the 附表事業名 lookup.
                    Dim 対象年度 As String = CStr(DateTime.Parse(w対象年度.Substring(0, 4) & "/" & w対象年度.Substring(4, 2) & "/" & w対象年度.Substring(6, 2)))
                    ' Only columns of form Y07015F whose row 3 is "07" act as sources; REC 08, 09
                    ' and 13 data is reached only through ワーク参照1 from such a column.
                    If JISYFDW2(7, pI) = "Y07015F" And
                        JISYFDW2(3, pI) = "07" And
                        対象年度 >= g開始年度 And
                        対象年度 <= g終了年度 Then
                        ' 保険者番号 holds the caller's gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which is also written to TCD;
                        ' the column's own code comes from row 2.
                        Dim 保険者番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' 区分8 is the division as a string; comparisons such as 区分8 = 31 convert it
                        ' back to a number, so "31" matches 31.
                        Dim 区分8 As String = 区分
                        ' Example: year 2021, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ "13", row 2 "5" and division 31 give
                        ' "2021" & "000000" & "13" & "005" & "31" = "20210000001300531". The key
                        ' is the only WHERE condition, so two matching columns with the same year
                        ' and code write the same row, and the later column wins.
                        Dim CHKKEY = DateTime.Parse(対象年度).ToString("yyyy") & "000000" & 保険者番号 & Val(JISYFDW2(2, pI)).ToString("000") & Integer.Parse(区分8).ToString("00")
                        ' A column is copied only when ワーク有 returns True for its row-2 code
                        ' against 保険者マスタ, HCD and SEL=1; otherwise nothing is written for it in
                        ' this division.
                        If ワーク有(JISYFDW2(2, pI), "保険者マスタ", "HCD", "SEL=1") Then
                            ' w空 holds the column's data rows 8 to 87 as indices 0 to 79;
                            ' divisions 31 to 37 read nine-field blocks starting at 0, 9, 18, 27,
                            ' 36, 45 and 54.
                            Dim w空(79) As String
                            ' The mapping is w空(n) = row n + 8, so w空(9), the first field of
                            ' division 32, is row 17.
                            w空(0) = JISYFDW2(8, pI)
                            w空(1) = JISYFDW2(9, pI)
                            w空(2) = JISYFDW2(10, pI)
                            w空(3) = JISYFDW2(11, pI)
                            w空(4) = JISYFDW2(12, pI)
                            w空(5) = JISYFDW2(13, pI)
                            w空(6) = JISYFDW2(14, pI)
                            w空(7) = JISYFDW2(15, pI)
                            w空(8) = JISYFDW2(16, pI)
                            w空(9) = JISYFDW2(17, pI)
                            w空(10) = JISYFDW2(18, pI)
                            w空(11) = JISYFDW2(19, pI)
                            w空(12) = JISYFDW2(20, pI)
                            w空(13) = JISYFDW2(21, pI)
                            w空(14) = JISYFDW2(22, pI)
                            w空(15) = JISYFDW2(23, pI)
                            w空(16) = JISYFDW2(24, pI)
                            w空(17) = JISYFDW2(25, pI)
                            w空(18) = JISYFDW2(26, pI)
                            w空(19) = JISYFDW2(27, pI)
                            w空(20) = JISYFDW2(28, pI)
                            w空(21) = JISYFDW2(29, pI)
                            w空(22) = JISYFDW2(30, pI)
                            w空(23) = JISYFDW2(31, pI)
                            w空(24) = JISYFDW2(32, pI)
                            w空(25) = JISYFDW2(33, pI)
                            w空(26) = JISYFDW2(34, pI)
                            w空(27) = JISYFDW2(35, pI)
                            w空(28) = JISYFDW2(36, pI)
                            w空(29) = JISYFDW2(37, pI)
                            w空(30) = JISYFDW2(38, pI)
                            w空(31) = JISYFDW2(39, pI)
                            w空(32) = JISYFDW2(40, pI)
                            w空(33) = JISYFDW2(41, pI)
                            w空(34) = JISYFDW2(42, pI)
                            w空(35) = JISYFDW2(43, pI)
                            w空(36) = JISYFDW2(44, pI)
                            w空(37) = JISYFDW2(45, pI)
                            w空(38) = JISYFDW2(46, pI)
                            w空(39) = JISYFDW2(47, pI)
                            w空(40) = JISYFDW2(48, pI)
                            w空(41) = JISYFDW2(49, pI)
                            w空(42) = JISYFDW2(50, pI)
                            w空(43) = JISYFDW2(51, pI)
                            w空(44) = JISYFDW2(52, pI)
                            w空(45) = JISYFDW2(53, pI)
                            w空(46) = JISYFDW2(54, pI)
                            w空(47) = JISYFDW2(55, pI)
                            w空(48) = JISYFDW2(56, pI)
                            w空(49) = JISYFDW2(57, pI)
                            w空(50) = JISYFDW2(58, pI)
                            w空(51) = JISYFDW2(59, pI)
                            w空(52) = JISYFDW2(60, pI)
                            w空(53) = JISYFDW2(61, pI)
                            w空(54) = JISYFDW2(62, pI)
                            w空(55) = JISYFDW2(63, pI)
                            w空(56) = JISYFDW2(64, pI)
                            w空(57) = JISYFDW2(65, pI)
                            w空(58) = JISYFDW2(66, pI)
                            w空(59) = JISYFDW2(67, pI)
                            w空(60) = JISYFDW2(68, pI)
                            w空(61) = JISYFDW2(69, pI)
                            w空(62) = JISYFDW2(70, pI)
                            w空(63) = JISYFDW2(71, pI)
                            w空(64) = JISYFDW2(72, pI)
                            w空(65) = JISYFDW2(73, pI)
                            w空(66) = JISYFDW2(74, pI)
                            w空(67) = JISYFDW2(75, pI)
                            w空(68) = JISYFDW2(76, pI)
                            w空(69) = JISYFDW2(77, pI)
                            w空(70) = JISYFDW2(78, pI)
                            w空(71) = JISYFDW2(79, pI)
                            w空(72) = JISYFDW2(80, pI)
                            w空(73) = JISYFDW2(81, pI)
                            w空(74) = JISYFDW2(82, pI)
                            w空(75) = JISYFDW2(83, pI)
                            w空(76) = JISYFDW2(84, pI)
                            w空(77) = JISYFDW2(85, pI)
                            w空(78) = JISYFDW2(86, pI)
                            w空(79) = JISYFDW2(87, pI)
                            Dim w08(8) As String
                            ' Fetches the REC 08 record for the same NENDO, TCD and HCD, with pI +
                            ' 1 as the last argument. Divisions 38 to 44 read their blocks from it
                            ' at offsets 0, 9 and so on up to 54, so the returned array must hold
                            ' at least 63 elements.
                            w08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07015F AND REC=" & "08" & " AND NENDO=" & JISYFDW2(0, pI) & " AND TCD=" & JISYFDW2(1, pI) & " AND HCD=" & JISYFDW2(2, pI), pI + 1)
                            Dim w09(8) As String
                            ' The REC 09 record supplies only division 45, from indices 0 to 8.
                            w09 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07015F AND REC=" & "09" & " AND NENDO=" & JISYFDW2(0, pI) & " AND TCD=" & JISYFDW2(1, pI) & " AND HCD=" & JISYFDW2(2, pI), pI + 1)
                            Dim w13(8) As String
                            ' The REC 13 record supplies only 入力フラグ, from indices 6, 7 and 8 for
                            ' divisions 43, 44 and 45.
                            w13 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07015F AND REC=" & "13" & " AND NENDO=" & JISYFDW2(0, pI) & " AND TCD=" & JISYFDW2(1, pI) & " AND HCD=" & JISYFDW2(2, pI), pI + 1)

                            ' Picks the block's first field for this division. The offset is 9 ×
                            ' (division − 31) in w空 for 31 to 37, 9 × (division − 38) in w08 for
                            ' 38 to 44, and index 0 of w09 for 45; for example, division 40 gives
                            ' w08(18). The " " fallback is not reached, because the loop stays
                            ' within 31 to 45. The fields below use offsets 1 to 8 of the same
                            ' block.
                            Dim 入所施設障害児 As String = If(区分8 = 31, w空(0), If(区分8 = 32, w空(9), If(区分8 = 33, w空(18), If(区分8 = 34, w空(27), If(区分8 = 35, w空(36), If(区分8 = 36, w空(45), If(区分8 = 37, w空(54), If(区分8 = 38, w08(0), If(区分8 = 39, w08(9), If(区分8 = 40, w08(18), If(区分8 = 41, w08(27), If(区分8 = 42, w08(36), If(区分8 = 43, w08(45), If(区分8 = 44, w08(54), If(区分8 = 45, w09(0), " ")))))))))))))))
                            ' The statement is rebuilt for each column and division.
                            sqlﾜｰｸ = ""
                            sqlﾜｰｸ = sqlﾜｰｸ & "UPDATE JISY08F11A"
                            sqlﾜｰｸ = sqlﾜｰｸ & "   SET "
                            ' NENDO stores the culture-rendered date string from 対象年度, not the raw
                            ' year cell; TUKI is always null.
                            sqlﾜｰｸ = sqlﾜｰｸ & "NENDO = '" & 対象年度 & "'"
                            sqlﾜｰｸ = sqlﾜｰｸ & ",TUKI = null"
                            sqlﾜｰｸ = sqlﾜｰｸ & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is written as three zero-padded digits, so a row-2 value of "5"
                            ' becomes 005.
                            sqlﾜｰｸ = sqlﾜｰｸ & ",HCD = " & (Val(JISYFDW2(2, pI))).ToString("000")
                            ' DIV is the loop division, the same number that ends CHKKEY.
                            sqlﾜｰｸ = sqlﾜｰｸ & ",DIV = " & 区分
                            ' CHKKEY is written back unchanged, so the SET never moves the row to
                            ' another key.
                            sqlﾜｰｸ = sqlﾜｰｸ & ",CHKKEY = '" & QuoteSqlText(CHKKEY) & "'"
                            ' J0001 is the whole first field, trimmed, chosen the same way as
                            ' 入所施設障害児.
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0001 = '" & QuoteSqlText(If(区分8 = 31, w空(0), If(区分8 = 32, w空(9), If(区分8 = 33, w空(18), If(区分8 = 34, w空(27), If(区分8 = 35, w空(36), If(区分8 = 36, w空(45), If(区分8 = 37, w空(54), If(区分8 = 38, w08(0), If(区分8 = 39, w08(9), If(区分8 = 40, w08(18), If(区分8 = 41, w08(27), If(区分8 = 42, w08(36), If(区分8 = 43, w08(45), If(区分8 = 44, w08(54), If(区分8 = 45, w09(0), " "))))))))))))))).Trim) & "'"
                            ' J0002 to J0004 split the untrimmed field into two-character parts at
                            ' positions 0, 2 and 4, each trimmed; "123456" gives "12", "34" and
                            ' "56". A non-blank field needs at least six characters, or Substring
                            ' throws and the Catch rethrows. A blank field stores empty strings.
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0002 = '" & QuoteSqlText(If(入所施設障害児.Trim <> "", 入所施設障害児.Substring(0, 2).Trim, "")) & "'"
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0003 = '" & QuoteSqlText(If(入所施設障害児.Trim <> "", 入所施設障害児.Substring(2, 2).Trim, "")) & "'"
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0004 = '" & QuoteSqlText(If(入所施設障害児.Trim <> "", 入所施設障害児.Substring(4, 2).Trim, "")) & "'"
                            ' w対象年度 always has eight characters, so in practice the lookup depends
                            ' only on whether the first field is non-blank.
                            If w対象年度.Trim <> "" And 入所施設障害児.Trim <> "" Then
                                ' J0010 is the 中名称 that Refer returns from 附表事業名 for this NENDO,
                                ' 区分 2 and the trimmed first field.
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0010 = '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & 対象年度 & "' AND 区分=2 AND CD='" & QuoteSqlText(入所施設障害児.Trim) & "'")) & "'"
                            Else
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take offsets 1 to 5 of the block through Val.
                            ' Non-numeric text becomes 0, and reading stops at the first character
                            ' Val cannot parse, so "12ab" gives 12.
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0011 = " & CStr(If(区分8 = 31, Val(w空(1)), If(区分8 = 32, Val(w空(10)), If(区分8 = 33, Val(w空(19)), If(区分8 = 34, Val(w空(28)), If(区分8 = 35, Val(w空(37)), If(区分8 = 36, Val(w空(46)), If(区分8 = 37, Val(w空(55)), If(区分8 = 38, Val(w08(1)), If(区分8 = 39, Val(w08(10)), If(区分8 = 40, Val(w08(19)), If(区分8 = 41, Val(w08(28)), If(区分8 = 42, Val(w08(37)), If(区分8 = 43, Val(w08(46)), If(区分8 = 44, Val(w08(55)), If(区分8 = 45, Val(w09(1)), 0))))))))))))))))
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0012 = " & CStr(If(区分8 = 31, Val(w空(2)), If(区分8 = 32, Val(w空(11)), If(区分8 = 33, Val(w空(20)), If(区分8 = 34, Val(w空(29)), If(区分8 = 35, Val(w空(38)), If(区分8 = 36, Val(w空(47)), If(区分8 = 37, Val(w空(56)), If(区分8 = 38, Val(w08(2)), If(区分8 = 39, Val(w08(11)), If(区分8 = 40, Val(w08(20)), If(区分8 = 41, Val(w08(29)), If(区分8 = 42, Val(w08(38)), If(区分8 = 43, Val(w08(47)), If(区分8 = 44, Val(w08(56)), If(区分8 = 45, Val(w09(2)), 0))))))))))))))))
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0013 = " & CStr(If(区分8 = 31, Val(w空(3)), If(区分8 = 32, Val(w空(12)), If(区分8 = 33, Val(w空(21)), If(区分8 = 34, Val(w空(30)), If(区分8 = 35, Val(w空(39)), If(区分8 = 36, Val(w空(48)), If(区分8 = 37, Val(w空(57)), If(区分8 = 38, Val(w08(3)), If(区分8 = 39, Val(w08(12)), If(区分8 = 40, Val(w08(21)), If(区分8 = 41, Val(w08(30)), If(区分8 = 42, Val(w08(39)), If(区分8 = 43, Val(w08(48)), If(区分8 = 44, Val(w08(57)), If(区分8 = 45, Val(w09(3)), 0))))))))))))))))
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0014 = " & CStr(If(区分8 = 31, Val(w空(4)), If(区分8 = 32, Val(w空(13)), If(区分8 = 33, Val(w空(22)), If(区分8 = 34, Val(w空(31)), If(区分8 = 35, Val(w空(40)), If(区分8 = 36, Val(w空(49)), If(区分8 = 37, Val(w空(58)), If(区分8 = 38, Val(w08(4)), If(区分8 = 39, Val(w08(13)), If(区分8 = 40, Val(w08(22)), If(区分8 = 41, Val(w08(31)), If(区分8 = 42, Val(w08(40)), If(区分8 = 43, Val(w08(49)), If(区分8 = 44, Val(w08(58)), If(区分8 = 45, Val(w09(4)), 0))))))))))))))))
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0015 = " & CStr(If(区分8 = 31, Val(w空(5)), If(区分8 = 32, Val(w空(14)), If(区分8 = 33, Val(w空(23)), If(区分8 = 34, Val(w空(32)), If(区分8 = 35, Val(w空(41)), If(区分8 = 36, Val(w空(50)), If(区分8 = 37, Val(w空(59)), If(区分8 = 38, Val(w08(5)), If(区分8 = 39, Val(w08(14)), If(区分8 = 40, Val(w08(23)), If(区分8 = 41, Val(w08(32)), If(区分8 = 42, Val(w08(41)), If(区分8 = 43, Val(w08(50)), If(区分8 = 44, Val(w08(59)), If(区分8 = 45, Val(w09(5)), 0))))))))))))))))
                            ' J0016 has no source field and is always stored as 0.
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0016 = " & 0
                            ' J0017 is offset 6 divided by 100000, so "250000" becomes 2.5.
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0017 = " & CStr(If(区分8 = 31, Val(w空(6)) / 100000, If(区分8 = 32, Val(w空(15)) / 100000, If(区分8 = 33, Val(w空(24)) / 100000, If(区分8 = 34, Val(w空(33)) / 100000, If(区分8 = 35, Val(w空(42)) / 100000, If(区分8 = 36, Val(w空(51)) / 100000, If(区分8 = 37, Val(w空(60)) / 100000, If(区分8 = 38, Val(w08(6)) / 100000, If(区分8 = 39, Val(w08(15)) / 100000, If(区分8 = 40, Val(w08(24)) / 100000, If(区分8 = 41, Val(w08(33)) / 100000, If(区分8 = 42, Val(w08(42)) / 100000, If(区分8 = 43, Val(w08(51)) / 100000, If(区分8 = 44, Val(w08(60)) / 100000, If(区分8 = 45, Val(w09(6)) / 100000, 0))))))))))))))))
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0018 = " & CStr(If(区分8 = 31, Val(w空(7)), If(区分8 = 32, Val(w空(16)), If(区分8 = 33, Val(w空(25)), If(区分8 = 34, Val(w空(34)), If(区分8 = 35, Val(w空(43)), If(区分8 = 36, Val(w空(52)), If(区分8 = 37, Val(w空(61)), If(区分8 = 38, Val(w08(7)), If(区分8 = 39, Val(w08(16)), If(区分8 = 40, Val(w08(25)), If(区分8 = 41, Val(w08(34)), If(区分8 = 42, Val(w08(43)), If(区分8 = 43, Val(w08(52)), If(区分8 = 44, Val(w08(61)), If(区分8 = 45, Val(w09(7)), 0))))))))))))))))
                            ' J0019 takes offset 8 unchanged, as J0018 takes offset 7. The 入力フラグ
                            ' that follows comes from the REC 13 record for divisions 43 to 45
                            ' only, and is 0 for all other divisions.
                            sqlﾜｰｸ = sqlﾜｰｸ & ",J0019 = " & CStr(If(区分8 = 31, Val(w空(8)), If(区分8 = 32, Val(w空(17)), If(区分8 = 33, Val(w空(26)), If(区分8 = 34, Val(w空(35)), If(区分8 = 35, Val(w空(44)), If(区分8 = 36, Val(w空(53)), If(区分8 = 37, Val(w空(62)), If(区分8 = 38, Val(w08(8)), If(区分8 = 39, Val(w08(17)), If(区分8 = 40, Val(w08(26)), If(区分8 = 41, Val(w08(35)), If(区分8 = 42, Val(w08(44)), If(区分8 = 43, Val(w08(53)), If(区分8 = 44, Val(w08(62)), If(区分8 = 45, Val(w09(8)), 0))))))))))))))))
                            '入力フラグ
                            sqlﾜｰｸ = sqlﾜｰｸ & ",入力フラグ = " & CStr(If(区分8 = 43, Val(w13(6)), If(区分8 = 44, Val(w13(7)), If(区分8 = 45, Val(w13(8)), 0))))
                            ' Each write resets SEL to 0 and sets CDATE to today's date as CStr
                            ' renders it in the current culture.
                            sqlﾜｰｸ = sqlﾜｰｸ & ",SEL = 0"
                            sqlﾜｰｸ = sqlﾜｰｸ & ",CDATE = '" & CStr(DateTime.Today) & "'"
                            sqlﾜｰｸ = sqlﾜｰｸ & " WHERE "
                            ' Matching on CHKKEY alone limits the UPDATE to the single row for
                            ' this year, code and division.
                            sqlﾜｰｸ = sqlﾜｰｸ & "CHKKEY = '" & QuoteSqlText(CHKKEY) & "'"
                            ' When ExecuteSql5's result converts to zero or less, the key is
                            ' treated as absent and the same values are inserted instead.
                            If CInt(dbj.ExecuteSql5(sqlﾜｰｸ)) <= 0 Then
                                sqlﾜｰｸ = ""
                                ' The INSERT column list follows the same order as the UPDATE's
                                ' SET, and its values must stay aligned with it; a field added to
                                ' one statement has to be added to the other.
                                sqlﾜｰｸ = sqlﾜｰｸ & "Insert Into JISY08F11A"
                                sqlﾜｰｸ = sqlﾜｰｸ & "  ("
                                sqlﾜｰｸ = sqlﾜｰｸ & "NENDO"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",TUKI"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",TCD"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",HCD"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",DIV"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",CHKKEY"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0001"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0002"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0003"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0004"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0010"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0011"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0012"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0013"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0014"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0015"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0016"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0017"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0018"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",J0019"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",入力フラグ"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",SEL"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",CDATE"
                                sqlﾜｰｸ = sqlﾜｰｸ & ") Values  ("
                                ' Leading values mirror the UPDATE: the NENDO date string, a null
                                ' TUKI, TCD, three-digit HCD, DIV and the escaped key.
                                sqlﾜｰｸ = sqlﾜｰｸ & " '" & 対象年度 & "'"
                                sqlﾜｰｸ = sqlﾜｰｸ & ", null"
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & (Val(JISYFDW2(2, pI))).ToString("000")
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & 区分
                                sqlﾜｰｸ = sqlﾜｰｸ & ",'" & QuoteSqlText(CHKKEY) & "'"
                                ' Uses the same first-field selection, trim and two-character
                                ' split as the UPDATE, with the same six-character requirement.
                                sqlﾜｰｸ = sqlﾜｰｸ & ", '" & QuoteSqlText(If(区分8 = 31, w空(0), If(区分8 = 32, w空(9), If(区分8 = 33, w空(18), If(区分8 = 34, w空(27), If(区分8 = 35, w空(36), If(区分8 = 36, w空(45), If(区分8 = 37, w空(54), If(区分8 = 38, w08(0), If(区分8 = 39, w08(9), If(区分8 = 40, w08(18), If(区分8 = 41, w08(27), If(区分8 = 42, w08(36), If(区分8 = 43, w08(45), If(区分8 = 44, w08(54), If(区分8 = 45, w09(0), " "))))))))))))))).Trim) & "'"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",'" & QuoteSqlText(If(入所施設障害児.Trim <> "", 入所施設障害児.Substring(0, 2).Trim, "")) & "'"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",'" & QuoteSqlText(If(入所施設障害児.Trim <> "", 入所施設障害児.Substring(2, 2).Trim, "")) & "'"
                                sqlﾜｰｸ = sqlﾜｰｸ & ",'" & QuoteSqlText(If(入所施設障害児.Trim <> "", 入所施設障害児.Substring(4, 2).Trim, "")) & "'"
                                ' Uses the same 附表事業名 lookup as J0010 in the UPDATE, or an empty
                                ' string when the first field is blank.
                                If w対象年度.Trim <> "" And 入所施設障害児.Trim <> "" Then
                                    sqlﾜｰｸ = sqlﾜｰｸ & ", '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & 対象年度 & "' AND 区分=2 AND CD='" & QuoteSqlText(入所施設障害児.Trim) & "'")) & "'"
                                Else
                                    sqlﾜｰｸ = sqlﾜｰｸ & ",''"
                                End If
                                ' These five values are J0011 to J0015, from offsets 1 to 5
                                ' through Val.
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & CStr(If(区分8 = 31, Val(w空(1)), If(区分8 = 32, Val(w空(10)), If(区分8 = 33, Val(w空(19)), If(区分8 = 34, Val(w空(28)), If(区分8 = 35, Val(w空(37)), If(区分8 = 36, Val(w空(46)), If(区分8 = 37, Val(w空(55)), If(区分8 = 38, Val(w08(1)), If(区分8 = 39, Val(w08(10)), If(区分8 = 40, Val(w08(19)), If(区分8 = 41, Val(w08(28)), If(区分8 = 42, Val(w08(37)), If(区分8 = 43, Val(w08(46)), If(区分8 = 44, Val(w08(55)), If(区分8 = 45, Val(w09(1)), 0))))))))))))))))
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & CStr(If(区分8 = 31, Val(w空(2)), If(区分8 = 32, Val(w空(11)), If(区分8 = 33, Val(w空(20)), If(区分8 = 34, Val(w空(29)), If(区分8 = 35, Val(w空(38)), If(区分8 = 36, Val(w空(47)), If(区分8 = 37, Val(w空(56)), If(区分8 = 38, Val(w08(2)), If(区分8 = 39, Val(w08(11)), If(区分8 = 40, Val(w08(20)), If(区分8 = 41, Val(w08(29)), If(区分8 = 42, Val(w08(38)), If(区分8 = 43, Val(w08(47)), If(区分8 = 44, Val(w08(56)), If(区分8 = 45, Val(w09(2)), 0))))))))))))))))
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & CStr(If(区分8 = 31, Val(w空(3)), If(区分8 = 32, Val(w空(12)), If(区分8 = 33, Val(w空(21)), If(区分8 = 34, Val(w空(30)), If(区分8 = 35, Val(w空(39)), If(区分8 = 36, Val(w空(48)), If(区分8 = 37, Val(w空(57)), If(区分8 = 38, Val(w08(3)), If(区分8 = 39, Val(w08(12)), If(区分8 = 40, Val(w08(21)), If(区分8 = 41, Val(w08(30)), If(区分8 = 42, Val(w08(39)), If(区分8 = 43, Val(w08(48)), If(区分8 = 44, Val(w08(57)), If(区分8 = 45, Val(w09(3)), 0))))))))))))))))
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & CStr(If(区分8 = 31, Val(w空(4)), If(区分8 = 32, Val(w空(13)), If(区分8 = 33, Val(w空(22)), If(区分8 = 34, Val(w空(31)), If(区分8 = 35, Val(w空(40)), If(区分8 = 36, Val(w空(49)), If(区分8 = 37, Val(w空(58)), If(区分8 = 38, Val(w08(4)), If(区分8 = 39, Val(w08(13)), If(区分8 = 40, Val(w08(22)), If(区分8 = 41, Val(w08(31)), If(区分8 = 42, Val(w08(40)), If(区分8 = 43, Val(w08(49)), If(区分8 = 44, Val(w08(58)), If(区分8 = 45, Val(w09(4)), 0))))))))))))))))
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & CStr(If(区分8 = 31, Val(w空(5)), If(区分8 = 32, Val(w空(14)), If(区分8 = 33, Val(w空(23)), If(区分8 = 34, Val(w空(32)), If(区分8 = 35, Val(w空(41)), If(区分8 = 36, Val(w空(50)), If(区分8 = 37, Val(w空(59)), If(区分8 = 38, Val(w08(5)), If(区分8 = 39, Val(w08(14)), If(区分8 = 40, Val(w08(23)), If(区分8 = 41, Val(w08(32)), If(区分8 = 42, Val(w08(41)), If(区分8 = 43, Val(w08(50)), If(区分8 = 44, Val(w08(59)), If(区分8 = 45, Val(w09(5)), 0))))))))))))))))
                                ' This fixed 0 is J0016.
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & "0"
                                ' J0017 is scaled by 1/100000, then J0018 and J0019 follow from
                                ' offsets 7 and 8.
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & CStr(If(区分8 = 31, Val(w空(6)) / 100000, If(区分8 = 32, Val(w空(15)) / 100000, If(区分8 = 33, Val(w空(24)) / 100000, If(区分8 = 34, Val(w空(33)) / 100000, If(区分8 = 35, Val(w空(42)) / 100000, If(区分8 = 36, Val(w空(51)) / 100000, If(区分8 = 37, Val(w空(60)) / 100000, If(区分8 = 38, Val(w08(6)) / 100000, If(区分8 = 39, Val(w08(15)) / 100000, If(区分8 = 40, Val(w08(24)) / 100000, If(区分8 = 41, Val(w08(33)) / 100000, If(区分8 = 42, Val(w08(42)) / 100000, If(区分8 = 43, Val(w08(51)) / 100000, If(区分8 = 44, Val(w08(60)) / 100000, If(区分8 = 45, Val(w09(6)) / 100000, 0))))))))))))))))
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & CStr(If(区分8 = 31, Val(w空(7)), If(区分8 = 32, Val(w空(16)), If(区分8 = 33, Val(w空(25)), If(区分8 = 34, Val(w空(34)), If(区分8 = 35, Val(w空(43)), If(区分8 = 36, Val(w空(52)), If(区分8 = 37, Val(w空(61)), If(区分8 = 38, Val(w08(7)), If(区分8 = 39, Val(w08(16)), If(区分8 = 40, Val(w08(25)), If(区分8 = 41, Val(w08(34)), If(区分8 = 42, Val(w08(43)), If(区分8 = 43, Val(w08(52)), If(区分8 = 44, Val(w08(61)), If(区分8 = 45, Val(w09(7)), 0))))))))))))))))
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & CStr(If(区分8 = 31, Val(w空(8)), If(区分8 = 32, Val(w空(17)), If(区分8 = 33, Val(w空(26)), If(区分8 = 34, Val(w空(35)), If(区分8 = 35, Val(w空(44)), If(区分8 = 36, Val(w空(53)), If(区分8 = 37, Val(w空(62)), If(区分8 = 38, Val(w08(8)), If(区分8 = 39, Val(w08(17)), If(区分8 = 40, Val(w08(26)), If(区分8 = 41, Val(w08(35)), If(区分8 = 42, Val(w08(44)), If(区分8 = 43, Val(w08(53)), If(区分8 = 44, Val(w08(62)), If(区分8 = 45, Val(w09(8)), 0))))))))))))))))
                                '入力フラグ
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & CStr(If(区分8 = 43, Val(w13(6)), If(区分8 = 44, Val(w13(7)), If(区分8 = 45, Val(w13(8)), 0))))
                                ' SEL starts at 0, and CDATE is today's culture-rendered date, as
                                ' in the UPDATE.
                                sqlﾜｰｸ = sqlﾜｰｸ & "," & "0"
                                sqlﾜｰｸ = sqlﾜｰｸ & ", '" & CStr(DateTime.Today) & "'"
                                sqlﾜｰｸ = sqlﾜｰｸ & ")"
                                If CInt(dbj.ExecuteSql5(sqlﾜｰｸ)) <= 0 Then
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException.
            Throw New Exception("DJIY07015F13 " & ex.Message, ex)
        End Try
        ' Reached only when both loops complete without an exception.
        DJIY07015F13 = True
    End Function

    ''' <summary>
    ''' Prepares text for single-quoted SQL literals by doubling each apostrophe, so "a'b" becomes
    ''' "a''b". Convert.ToString turns Nothing into an empty string, so a missing value is written
    ''' as ''.
    ''' </summary>
    Private Shared Function QuoteSqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class
