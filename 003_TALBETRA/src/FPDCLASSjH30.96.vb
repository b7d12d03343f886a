' Fills the table JISY08F121Z from the work array JISYFDW2, writing one row per insurer code (HCD)
' and division number 16 to 30 for each year in the requested range. For each REC 04 row of form
' Y07011FZ whose HCD passes the ワーク有 check, it fetches the REC 05 and REC 06 records with the same
' year, TCD and HCD. It then picks out the ten-value block that belongs to the current division.
' The values go out as an UPDATE matched on CHKKEY, and an INSERT follows when the UPDATE reports
' no affected row. 引用符二重化 prepares each text value for a single-quoted SQL literal, and the method
' name is prefixed to any error before it is rethrown.
Imports System.Data.OleDb
Partial Public Class FPDCLASSjH30
#Region "帳票オブジェクト（ＪＩＳＹ０８Ｆ１２１Ｚ用 介護保険事業状況報告（市・広域）月報）"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    '''     帳票オブジェクトセット(JISY08F121Z12)メイン</summary>
    ''' ----------------------------------------------------------------------------

    Public Function DJIY07011FZ12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' RTN stays False unless both loops run to the end. The early exit for a missing work
        ' array is therefore the only way to get False, and every other failure reaches the caller
        ' as the exception thrown from the Catch.
        Dim RTN As Boolean
        RTN = False
        ' Any exception inside the loops ends the whole run at the current division and row and
        ' lands in the Catch. This includes index errors from the fixed offsets into w, w2 and w3,
        ' date parsing errors and errors raised by dbj.
        Try
            ' With no work array, nothing is read or written and the caller gets False.
            If JISYFDW2 Is Nothing Then Return RTN
            Dim ﾜｰｸSQL, w市町村NO, w事業所区分, w事業名 As String
            For I As Integer = 16 To 30
                ' JISYFDW2 is indexed as (column, row), so dimension 1 counts rows. The columns
                ' read here are 0 year, 1 TCD, 2 HCD, 3 record number, 7 form id, and 8 to 87 data
                ' values.
                For W1 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' A row whose year column is Nothing or empty marks the end of the data. Exit
                    ' For leaves only the W1 loop, so the scan starts again at row 0 for the next
                    ' division, and rows after the first blank one are never read.
                    If JISYFDW2(0, W1) Is Nothing OrElse JISYFDW2(0, W1) = "" Then
                        Exit For
                    End If
                    '年度を和暦から西暦にする。
                    Dim w西暦年月日 As String = (Val(JISYFDW2(0, W1)) + 2000).ToString("0000") & "0101"
                    '年度を西暦にする。
                    Dim w年度 As String = DateTime.Parse(w西暦年月日.Substring(0, 4) & "/" & w西暦年月日.Substring(4, 2) & "/" & w西暦年月日.Substring(6, 2))

                    ' w西暦年月日 adds 2000 to the year column, so "18" becomes "20180101". w年度 holds
                    ' the text a String receives when the parsed Date is assigned to it, so its
                    ' form follows the current culture. The range test compares that text with
                    ' g開始年度 and g終了年度 as strings, so the bounds must be passed in that same text
                    ' form. Only REC "04" rows of form Y07011FZ pass; they anchor the REC 05 and
                    ' 06 lookups below. For the key, DateTime.Parse(w年度).ToString("yyyy") turns
                    ' the year back into four digits, such as "2018".
                    If JISYFDW2(7, W1) = "Y07011FZ" And JISYFDW2(3, W1) = "04" And
                            w年度 >= g開始年度 And w年度 <= g終了年度 Then
                        '該当都道府県コード
                        w市町村NO = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        '該当事業所区分
                        w事業所区分 = I
                        'チェックキー(和暦年度＋年月日＋都道府県コード＋実施主体番号（市町村番号）＋区分番号）
                        Dim w実施機関名 As String = DateTime.Parse(w年度).ToString("yyyy") & "000000" & w市町村NO & Val(JISYFDW2(2, W1)).ToString("000") & Integer.Parse(w事業所区分).ToString("00")
                        ' ワーク有 receives the row's HCD, the table 保険者マスタ, the column HCD and the
                        ' condition SEL=1. Only when it returns True is anything fetched or
                        ' written for this row and division; otherwise the row is skipped without
                        ' any message.
                        If ワーク有(JISYFDW2(2, W1), "保険者マスタ", "HCD", "SEL=1") Then
                            'DATA1
                            Dim w() As String = {JISYFDW2(8, W1), JISYFDW2(9, W1), JISYFDW2(10, W1), JISYFDW2(11, W1), JISYFDW2(12, W1), JISYFDW2(13, W1), JISYFDW2(14, W1),
                                JISYFDW2(15, W1), JISYFDW2(16, W1), JISYFDW2(17, W1), JISYFDW2(18, W1), JISYFDW2(19, W1), JISYFDW2(20, W1), JISYFDW2(21, W1),
                                JISYFDW2(22, W1), JISYFDW2(23, W1), JISYFDW2(24, W1), JISYFDW2(25, W1), JISYFDW2(26, W1), JISYFDW2(27, W1), JISYFDW2(28, W1),
                                JISYFDW2(29, W1), JISYFDW2(30, W1), JISYFDW2(31, W1), JISYFDW2(32, W1), JISYFDW2(33, W1), JISYFDW2(34, W1), JISYFDW2(35, W1),
                                JISYFDW2(36, W1), JISYFDW2(37, W1), JISYFDW2(38, W1), JISYFDW2(39, W1), JISYFDW2(40, W1), JISYFDW2(41, W1), JISYFDW2(42, W1),
                                JISYFDW2(43, W1), JISYFDW2(44, W1), JISYFDW2(45, W1), JISYFDW2(46, W1), JISYFDW2(47, W1), JISYFDW2(48, W1), JISYFDW2(49, W1),
                                JISYFDW2(50, W1), JISYFDW2(51, W1), JISYFDW2(52, W1), JISYFDW2(53, W1), JISYFDW2(54, W1), JISYFDW2(55, W1), JISYFDW2(56, W1),
                                JISYFDW2(57, W1), JISYFDW2(58, W1), JISYFDW2(59, W1), JISYFDW2(60, W1), JISYFDW2(61, W1), JISYFDW2(62, W1), JISYFDW2(63, W1),
                                JISYFDW2(64, W1), JISYFDW2(65, W1), JISYFDW2(66, W1), JISYFDW2(67, W1), JISYFDW2(68, W1), JISYFDW2(69, W1), JISYFDW2(70, W1),
                                JISYFDW2(71, W1), JISYFDW2(72, W1), JISYFDW2(73, W1), JISYFDW2(74, W1), JISYFDW2(75, W1), JISYFDW2(76, W1), JISYFDW2(77, W1),
                                JISYFDW2(78, W1), JISYFDW2(79, W1), JISYFDW2(80, W1), JISYFDW2(81, W1), JISYFDW2(82, W1), JISYFDW2(83, W1), JISYFDW2(84, W1),
                                JISYFDW2(85, W1), JISYFDW2(86, W1), JISYFDW2(87, W1)}

                            ' w above holds the 80 data columns, 8 to 87, of the REC 04 row in
                            ' blocks of ten. Division 16 uses w(0) to w(9), division 17 uses w(10)
                            ' to w(19), and so on up to division 22 with w(60) to w(69). The call
                            ' here asks ワーク参照1 for the DATA columns of the REC 05 record with the
                            ' same NENDO, TCD and HCD, passing W1 + 1. Divisions 23 to 29 read
                            ' their blocks from it the same way, 23 from w2(0) and 29 from w2(60),
                            ' so the result must hold at least 70 entries.
                            Dim w2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011FZ AND REC=05 AND NENDO=" & JISYFDW2(0, W1) & " AND TCD=" & JISYFDW2(1, W1) & " AND HCD=" & JISYFDW2(2, W1), W1 + 1)

                            ' w3 comes from the REC 06 record with the same keys. Division 30
                            ' reads its block from w3(0) to w3(9). Every division reads its J0161
                            ' value from w3(10 + I - 16), so division 16 uses w3(10) and division
                            ' 30 uses w3(24), and the result must hold at least 25 entries. Both
                            ' w2 and w3 are fetched again on each pass of I.
                            Dim w3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011FZ AND REC=06 AND NENDO=" & JISYFDW2(0, W1) & " AND TCD=" & JISYFDW2(1, W1) & " AND HCD=" & JISYFDW2(2, W1), W1 + 1)

                            ' w事業名 is offset 0 of the division's block, and any division outside
                            ' 16 to 30 gets a single space. The same nested If picks every column
                            ' below. Offset 0, trimmed, goes to J0001, and offsets 1 to 9 pass
                            ' through Val into J0011 to J0019, with empty or non-numeric text
                            ' becoming 0. J0002 to J0004 are two-character Mid slices of w事業名, so
                            ' "123456" gives "12", "34" and "56". A blank name leaves those three
                            ' and J0010 empty. Otherwise J0010 is the 中名称 that Refer returns from
                            ' 附表事業名 for this NENDO, 区分 2 and the trimmed name.
                            w事業名 = If(w事業所区分 = 16, w(0), If(w事業所区分 = 17, w(10), If(w事業所区分 = 18, w(20), If(w事業所区分 = 19, w(30), If(w事業所区分 = 20, w(40), If(w事業所区分 = 21, w(50), If(w事業所区分 = 22, w(60),
                                If(w事業所区分 = 23, w2(0), If(w事業所区分 = 24, w2(10), If(w事業所区分 = 25, w2(20), If(w事業所区分 = 26, w2(30), If(w事業所区分 = 27, w2(40), If(w事業所区分 = 28, w2(50), If(w事業所区分 = 29, w2(60),
                                If(w事業所区分 = 30, w3(0), " ")))))))))))))))

                            'ここからセット
                            'セット
                            ﾜｰｸSQL = ""
                            ﾜｰｸSQL = ﾜｰｸSQL & "UPDATE JISY08F121Z"
                            ﾜｰｸSQL = ﾜｰｸSQL & "   SET "
                            ﾜｰｸSQL = ﾜｰｸSQL & "NENDO = '" & w年度 & "'"
                            ﾜｰｸSQL = ﾜｰｸSQL & ",TUKI = null"
                            ﾜｰｸSQL = ﾜｰｸSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ﾜｰｸSQL = ﾜｰｸSQL & ",HCD = " & Val(JISYFDW2(2, W1)).ToString("000")
                            ﾜｰｸSQL = ﾜｰｸSQL & ",DIV = " & I
                            ﾜｰｸSQL = ﾜｰｸSQL & ",CHKKEY = '" & 引用符二重化(w実施機関名) & "'"
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0001 = '" & 引用符二重化(If(w事業所区分 = 16, w(0), If(w事業所区分 = 17, w(10), If(w事業所区分 = 18, w(20), If(w事業所区分 = 19, w(30), If(w事業所区分 = 20, w(40), If(w事業所区分 = 21, w(50), If(w事業所区分 = 22, w(60),
                                If(w事業所区分 = 23, w2(0), If(w事業所区分 = 24, w2(10), If(w事業所区分 = 25, w2(20), If(w事業所区分 = 26, w2(30), If(w事業所区分 = 27, w2(40), If(w事業所区分 = 28, w2(50), If(w事業所区分 = 29, w2(60),
                                If(w事業所区分 = 30, w3(0), " "))))))))))))))).Trim) & "'"
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0002 = '" & 引用符二重化(If(w事業名.Trim <> "", Mid(w事業名, 1, 2).Trim, "")) & "'"
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0003 = '" & 引用符二重化(If(w事業名.Trim <> "", Mid(w事業名, 3, 2).Trim, "")) & "'"
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0004 = '" & 引用符二重化(If(w事業名.Trim <> "", Mid(w事業名, 5, 2).Trim, "")) & "'"

                            '介護保険事業状況報告（市・広域）表10（附表）
                            If w西暦年月日.Trim <> "" And w事業名.Trim <> "" Then
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0010 = '" & 引用符二重化(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" &
                                                                   引用符二重化(w事業名.Trim) & "'")) & "'"
                            Else
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0010 = ''"
                            End If

                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0011 = " & If(w事業所区分 = 16, Val(w(1)), If(w事業所区分 = 17, Val(w(11)), If(w事業所区分 = 18, Val(w(21)), If(w事業所区分 = 19, Val(w(31)), If(w事業所区分 = 20, Val(w(41)), If(w事業所区分 = 21, Val(w(51)), If(w事業所区分 = 22, Val(w(61)),
                                If(w事業所区分 = 23, Val(w2(1)), If(w事業所区分 = 24, Val(w2(11)), If(w事業所区分 = 25, Val(w2(21)), If(w事業所区分 = 26, Val(w2(31)), If(w事業所区分 = 27, Val(w2(41)), If(w事業所区分 = 28, Val(w2(51)), If(w事業所区分 = 29, Val(w2(61)),
                                If(w事業所区分 = 30, Val(w3(1)), 0)))))))))))))))
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0012 = " & If(w事業所区分 = 16, Val(w(2)), If(w事業所区分 = 17, Val(w(12)), If(w事業所区分 = 18, Val(w(22)), If(w事業所区分 = 19, Val(w(32)), If(w事業所区分 = 20, Val(w(42)), If(w事業所区分 = 21, Val(w(52)), If(w事業所区分 = 22, Val(w(62)),
                                If(w事業所区分 = 23, Val(w2(2)), If(w事業所区分 = 24, Val(w2(12)), If(w事業所区分 = 25, Val(w2(22)), If(w事業所区分 = 26, Val(w2(32)), If(w事業所区分 = 27, Val(w2(42)), If(w事業所区分 = 28, Val(w2(52)), If(w事業所区分 = 29, Val(w2(62)),
                                If(w事業所区分 = 30, Val(w3(2)), 0)))))))))))))))
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0013 = " & If(w事業所区分 = 16, Val(w(3)), If(w事業所区分 = 17, Val(w(13)), If(w事業所区分 = 18, Val(w(23)), If(w事業所区分 = 19, Val(w(33)), If(w事業所区分 = 20, Val(w(43)), If(w事業所区分 = 21, Val(w(53)), If(w事業所区分 = 22, Val(w(63)),
                                If(w事業所区分 = 23, Val(w2(3)), If(w事業所区分 = 24, Val(w2(13)), If(w事業所区分 = 25, Val(w2(23)), If(w事業所区分 = 26, Val(w2(33)), If(w事業所区分 = 27, Val(w2(43)), If(w事業所区分 = 28, Val(w2(53)), If(w事業所区分 = 29, Val(w2(63)),
                                If(w事業所区分 = 30, Val(w3(3)), 0)))))))))))))))
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0014 = " & If(w事業所区分 = 16, Val(w(4)), If(w事業所区分 = 17, Val(w(14)), If(w事業所区分 = 18, Val(w(24)), If(w事業所区分 = 19, Val(w(34)), If(w事業所区分 = 20, Val(w(44)), If(w事業所区分 = 21, Val(w(54)), If(w事業所区分 = 22, Val(w(64)),
                                If(w事業所区分 = 23, Val(w2(4)), If(w事業所区分 = 24, Val(w2(14)), If(w事業所区分 = 25, Val(w2(24)), If(w事業所区分 = 26, Val(w2(34)), If(w事業所区分 = 27, Val(w2(44)), If(w事業所区分 = 28, Val(w2(54)), If(w事業所区分 = 29, Val(w2(64)),
                                If(w事業所区分 = 30, Val(w3(4)), 0)))))))))))))))
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0015 = " & If(w事業所区分 = 16, Val(w(5)), If(w事業所区分 = 17, Val(w(15)), If(w事業所区分 = 18, Val(w(25)), If(w事業所区分 = 19, Val(w(35)), If(w事業所区分 = 20, Val(w(45)), If(w事業所区分 = 21, Val(w(55)), If(w事業所区分 = 22, Val(w(65)),
                                If(w事業所区分 = 23, Val(w2(5)), If(w事業所区分 = 24, Val(w2(15)), If(w事業所区分 = 25, Val(w2(25)), If(w事業所区分 = 26, Val(w2(35)), If(w事業所区分 = 27, Val(w2(45)), If(w事業所区分 = 28, Val(w2(55)), If(w事業所区分 = 29, Val(w2(65)),
                                If(w事業所区分 = 30, Val(w3(5)), 0)))))))))))))))
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0016 = " & If(w事業所区分 = 16, Val(w(6)), If(w事業所区分 = 17, Val(w(16)), If(w事業所区分 = 18, Val(w(26)), If(w事業所区分 = 19, Val(w(36)), If(w事業所区分 = 20, Val(w(46)), If(w事業所区分 = 21, Val(w(56)), If(w事業所区分 = 22, Val(w(66)),
                                If(w事業所区分 = 23, Val(w2(6)), If(w事業所区分 = 24, Val(w2(16)), If(w事業所区分 = 25, Val(w2(26)), If(w事業所区分 = 26, Val(w2(36)), If(w事業所区分 = 27, Val(w2(46)), If(w事業所区分 = 28, Val(w2(56)), If(w事業所区分 = 29, Val(w2(66)),
                                If(w事業所区分 = 30, Val(w3(6)), 0)))))))))))))))
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0017 = " & If(w事業所区分 = 16, Val(w(7)) / 100000, If(w事業所区分 = 17, Val(w(17)) / 100000, If(w事業所区分 = 18, Val(w(27)) / 100000, If(w事業所区分 = 19, Val(w(37)) / 100000, If(w事業所区分 = 20, Val(w(47)) / 100000, If(w事業所区分 = 21, Val(w(57)) / 100000, If(w事業所区分 = 22, Val(w(67)) / 100000,
                                If(w事業所区分 = 23, Val(w2(7)) / 100000, If(w事業所区分 = 24, Val(w2(17)) / 100000, If(w事業所区分 = 25, Val(w2(27)) / 100000, If(w事業所区分 = 26, Val(w2(37)) / 100000, If(w事業所区分 = 27, Val(w2(47)) / 100000, If(w事業所区分 = 28, Val(w2(57)) / 100000, If(w事業所区分 = 29, Val(w2(67)) / 100000,
                                If(w事業所区分 = 30, Val(w3(7)) / 100000, 0)))))))))))))))
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0018 = " & If(w事業所区分 = 16, Val(w(8)), If(w事業所区分 = 17, Val(w(18)), If(w事業所区分 = 18, Val(w(28)), If(w事業所区分 = 19, Val(w(38)), If(w事業所区分 = 20, Val(w(48)), If(w事業所区分 = 21, Val(w(58)), If(w事業所区分 = 22, Val(w(68)),
                                If(w事業所区分 = 23, Val(w2(8)), If(w事業所区分 = 24, Val(w2(18)), If(w事業所区分 = 25, Val(w2(28)), If(w事業所区分 = 26, Val(w2(38)), If(w事業所区分 = 27, Val(w2(48)), If(w事業所区分 = 28, Val(w2(58)), If(w事業所区分 = 29, Val(w2(68)),
                                If(w事業所区分 = 30, Val(w3(8)), 0)))))))))))))))
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0019 = " & If(w事業所区分 = 16, Val(w(9)), If(w事業所区分 = 17, Val(w(19)), If(w事業所区分 = 18, Val(w(29)), If(w事業所区分 = 19, Val(w(39)), If(w事業所区分 = 20, Val(w(49)), If(w事業所区分 = 21, Val(w(59)), If(w事業所区分 = 22, Val(w(69)),
                                If(w事業所区分 = 23, Val(w2(9)), If(w事業所区分 = 24, Val(w2(19)), If(w事業所区分 = 25, Val(w2(29)), If(w事業所区分 = 26, Val(w2(39)), If(w事業所区分 = 27, Val(w2(49)), If(w事業所区分 = 28, Val(w2(59)), If(w事業所区分 = 29, Val(w2(69)),
                                If(w事業所区分 = 30, Val(w3(9)), 0)))))))))))))))
                            'F
                            ﾜｰｸSQL = ﾜｰｸSQL & ",J0161 = " & If(w事業所区分 = 16, Val(w3(10)), If(w事業所区分 = 17, Val(w3(11)), If(w事業所区分 = 18, Val(w3(12)), If(w事業所区分 = 19, Val(w3(13)), If(w事業所区分 = 20, Val(w3(14)), If(w事業所区分 = 21, Val(w3(15)), If(w事業所区分 = 22, Val(w3(16)),
                                If(w事業所区分 = 23, Val(w3(17)), If(w事業所区分 = 24, Val(w3(18)), If(w事業所区分 = 25, Val(w3(19)), If(w事業所区分 = 26, Val(w3(20)), If(w事業所区分 = 27, Val(w3(21)), If(w事業所区分 = 28, Val(w3(22)), If(w事業所区分 = 29, Val(w3(23)),
                                If(w事業所区分 = 30, Val(w3(24)), 0)))))))))))))))
                            ﾜｰｸSQL = ﾜｰｸSQL & ",SEL = 0"
                            ﾜｰｸSQL = ﾜｰｸSQL & ",CDATE = '" & Date.Today & "'"
                            '更新
                            ﾜｰｸSQL = ﾜｰｸSQL & " WHERE "
                            ﾜｰｸSQL = ﾜｰｸSQL & "CHKKEY = '" & 引用符二重化(w実施機関名) & "'"

                            ' The UPDATE matches on CHKKEY alone, so CHKKEY decides whether a
                            ' rerun overwrites a row or adds one. The key is the year, then
                            ' "000000", then TCD, then HCD as three digits, then DIV as two
                            ' digits. For example, 2018, TCD 13, HCD 101 and DIV 16 give
                            ' "20180000001310116". "1" and "001" make the same key. A result of 0
                            ' or less is taken to mean that no row exists, and the INSERT
                            ' follows. Its column list and value list must stay in the same
                            ' order. The values must also match the SET clause: TUKI null, SEL 0,
                            ' CDATE today, and J0017 as the raw figure divided by 100000
                            ' (12345678 becomes 123.45678).
                            If CInt(dbj.ExecuteSql5(ﾜｰｸSQL)) <= 0 Then
                                ﾜｰｸSQL = ""
                                ﾜｰｸSQL = ﾜｰｸSQL & "Insert Into JISY08F121Z"
                                ﾜｰｸSQL = ﾜｰｸSQL & "  ("
                                ﾜｰｸSQL = ﾜｰｸSQL & "NENDO"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",TUKI"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",TCD"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",HCD"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",DIV"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",CHKKEY"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0001"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0002"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0003"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0004"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0010"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0011"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0012"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0013"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0014"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0015"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0016"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0017"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0018"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0019"
                                'F
                                ﾜｰｸSQL = ﾜｰｸSQL & ",J0161"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",SEL"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",CDATE"
                                ﾜｰｸSQL = ﾜｰｸSQL & ") Values  ("
                                ﾜｰｸSQL = ﾜｰｸSQL & " '" & w年度 & "'"
                                ﾜｰｸSQL = ﾜｰｸSQL & ", null"
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & Val(JISYFDW2(2, W1)).ToString("000")
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & I
                                ﾜｰｸSQL = ﾜｰｸSQL & ",'" & 引用符二重化(w実施機関名) & "'"
                                ﾜｰｸSQL = ﾜｰｸSQL & ", '" & 引用符二重化(If(w事業所区分 = 16, w(0), If(w事業所区分 = 17, w(10), If(w事業所区分 = 18, w(20), If(w事業所区分 = 19, w(30), If(w事業所区分 = 20, w(40), If(w事業所区分 = 21, w(50), If(w事業所区分 = 22, w(60),
                                If(w事業所区分 = 23, w2(0), If(w事業所区分 = 24, w2(10), If(w事業所区分 = 25, w2(20), If(w事業所区分 = 26, w2(30), If(w事業所区分 = 27, w2(40), If(w事業所区分 = 28, w2(50), If(w事業所区分 = 29, w2(60),
                                If(w事業所区分 = 30, w3(0), " "))))))))))))))).Trim) & "'"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",'" & 引用符二重化(If(w事業名.Trim <> "", Mid(w事業名, 1, 2).Trim, "")) & "'"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",'" & 引用符二重化(If(w事業名.Trim <> "", Mid(w事業名, 3, 2).Trim, "")) & "'"
                                ﾜｰｸSQL = ﾜｰｸSQL & ",'" & 引用符二重化(If(w事業名.Trim <> "", Mid(w事業名, 5, 2).Trim, "")) & "'"

                                '介護保険事業状況報告（市・広域）表10（附表）
                                If w西暦年月日.Trim <> "" And w事業名.Trim <> "" Then
                                    ﾜｰｸSQL = ﾜｰｸSQL & ", '" & 引用符二重化(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" &
                                                                    引用符二重化(w事業名.Trim) & "'")) & "'"
                                Else
                                    ﾜｰｸSQL = ﾜｰｸSQL & ",''"
                                End If

                                ﾜｰｸSQL = ﾜｰｸSQL & "," & If(w事業所区分 = 16, Val(w(1)), If(w事業所区分 = 17, Val(w(11)), If(w事業所区分 = 18, Val(w(21)), If(w事業所区分 = 19, Val(w(31)), If(w事業所区分 = 20, Val(w(41)), If(w事業所区分 = 21, Val(w(51)), If(w事業所区分 = 22, Val(w(61)),
                                If(w事業所区分 = 23, Val(w2(1)), If(w事業所区分 = 24, Val(w2(11)), If(w事業所区分 = 25, Val(w2(21)), If(w事業所区分 = 26, Val(w2(31)), If(w事業所区分 = 27, Val(w2(41)), If(w事業所区分 = 28, Val(w2(51)), If(w事業所区分 = 29, Val(w2(61)),
                                If(w事業所区分 = 30, Val(w3(1)), 0)))))))))))))))
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & If(w事業所区分 = 16, Val(w(2)), If(w事業所区分 = 17, Val(w(12)), If(w事業所区分 = 18, Val(w(22)), If(w事業所区分 = 19, Val(w(32)), If(w事業所区分 = 20, Val(w(42)), If(w事業所区分 = 21, Val(w(52)), If(w事業所区分 = 22, Val(w(62)),
                                If(w事業所区分 = 23, Val(w2(2)), If(w事業所区分 = 24, Val(w2(12)), If(w事業所区分 = 25, Val(w2(22)), If(w事業所区分 = 26, Val(w2(32)), If(w事業所区分 = 27, Val(w2(42)), If(w事業所区分 = 28, Val(w2(52)), If(w事業所区分 = 29, Val(w2(62)),
                                If(w事業所区分 = 30, Val(w3(2)), 0)))))))))))))))
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & If(w事業所区分 = 16, Val(w(3)), If(w事業所区分 = 17, Val(w(13)), If(w事業所区分 = 18, Val(w(23)), If(w事業所区分 = 19, Val(w(33)), If(w事業所区分 = 20, Val(w(43)), If(w事業所区分 = 21, Val(w(53)), If(w事業所区分 = 22, Val(w(63)),
                                If(w事業所区分 = 23, Val(w2(3)), If(w事業所区分 = 24, Val(w2(13)), If(w事業所区分 = 25, Val(w2(23)), If(w事業所区分 = 26, Val(w2(33)), If(w事業所区分 = 27, Val(w2(43)), If(w事業所区分 = 28, Val(w2(53)), If(w事業所区分 = 29, Val(w2(63)),
                                If(w事業所区分 = 30, Val(w3(3)), 0)))))))))))))))
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & If(w事業所区分 = 16, Val(w(4)), If(w事業所区分 = 17, Val(w(14)), If(w事業所区分 = 18, Val(w(24)), If(w事業所区分 = 19, Val(w(34)), If(w事業所区分 = 20, Val(w(44)), If(w事業所区分 = 21, Val(w(54)), If(w事業所区分 = 22, Val(w(64)),
                                If(w事業所区分 = 23, Val(w2(4)), If(w事業所区分 = 24, Val(w2(14)), If(w事業所区分 = 25, Val(w2(24)), If(w事業所区分 = 26, Val(w2(34)), If(w事業所区分 = 27, Val(w2(44)), If(w事業所区分 = 28, Val(w2(54)), If(w事業所区分 = 29, Val(w2(64)),
                                If(w事業所区分 = 30, Val(w3(4)), 0)))))))))))))))
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & If(w事業所区分 = 16, Val(w(5)), If(w事業所区分 = 17, Val(w(15)), If(w事業所区分 = 18, Val(w(25)), If(w事業所区分 = 19, Val(w(35)), If(w事業所区分 = 20, Val(w(45)), If(w事業所区分 = 21, Val(w(55)), If(w事業所区分 = 22, Val(w(65)),
                                If(w事業所区分 = 23, Val(w2(5)), If(w事業所区分 = 24, Val(w2(15)), If(w事業所区分 = 25, Val(w2(25)), If(w事業所区分 = 26, Val(w2(35)), If(w事業所区分 = 27, Val(w2(45)), If(w事業所区分 = 28, Val(w2(55)), If(w事業所区分 = 29, Val(w2(65)),
                                If(w事業所区分 = 30, Val(w3(5)), 0)))))))))))))))
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & If(w事業所区分 = 16, Val(w(6)), If(w事業所区分 = 17, Val(w(16)), If(w事業所区分 = 18, Val(w(26)), If(w事業所区分 = 19, Val(w(36)), If(w事業所区分 = 20, Val(w(46)), If(w事業所区分 = 21, Val(w(56)), If(w事業所区分 = 22, Val(w(66)),
                                If(w事業所区分 = 23, Val(w2(6)), If(w事業所区分 = 24, Val(w2(16)), If(w事業所区分 = 25, Val(w2(26)), If(w事業所区分 = 26, Val(w2(36)), If(w事業所区分 = 27, Val(w2(46)), If(w事業所区分 = 28, Val(w2(56)), If(w事業所区分 = 29, Val(w2(66)),
                                If(w事業所区分 = 30, Val(w3(6)), 0)))))))))))))))
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & If(w事業所区分 = 16, Val(w(7)) / 100000, If(w事業所区分 = 17, Val(w(17)) / 100000, If(w事業所区分 = 18, Val(w(27)) / 100000, If(w事業所区分 = 19, Val(w(37)) / 100000, If(w事業所区分 = 20, Val(w(47)) / 100000, If(w事業所区分 = 21, Val(w(57)) / 100000, If(w事業所区分 = 22, Val(w(67)) / 100000,
                                If(w事業所区分 = 23, Val(w2(7)) / 100000, If(w事業所区分 = 24, Val(w2(17)) / 100000, If(w事業所区分 = 25, Val(w2(27)) / 100000, If(w事業所区分 = 26, Val(w2(37)) / 100000, If(w事業所区分 = 27, Val(w2(47)) / 100000, If(w事業所区分 = 28, Val(w2(57)) / 100000, If(w事業所区分 = 29, Val(w2(67)) / 100000,
                                If(w事業所区分 = 30, Val(w3(7)) / 100000, 0)))))))))))))))
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & If(w事業所区分 = 16, Val(w(8)), If(w事業所区分 = 17, Val(w(18)), If(w事業所区分 = 18, Val(w(28)), If(w事業所区分 = 19, Val(w(38)), If(w事業所区分 = 20, Val(w(48)), If(w事業所区分 = 21, Val(w(58)), If(w事業所区分 = 22, Val(w(68)),
                                If(w事業所区分 = 23, Val(w2(8)), If(w事業所区分 = 24, Val(w2(18)), If(w事業所区分 = 25, Val(w2(28)), If(w事業所区分 = 26, Val(w2(38)), If(w事業所区分 = 27, Val(w2(48)), If(w事業所区分 = 28, Val(w2(58)), If(w事業所区分 = 29, Val(w2(68)),
                                If(w事業所区分 = 30, Val(w3(8)), 0)))))))))))))))
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & If(w事業所区分 = 16, Val(w(9)), If(w事業所区分 = 17, Val(w(19)), If(w事業所区分 = 18, Val(w(29)), If(w事業所区分 = 19, Val(w(39)), If(w事業所区分 = 20, Val(w(49)), If(w事業所区分 = 21, Val(w(59)), If(w事業所区分 = 22, Val(w(69)),
                                If(w事業所区分 = 23, Val(w2(9)), If(w事業所区分 = 24, Val(w2(19)), If(w事業所区分 = 25, Val(w2(29)), If(w事業所区分 = 26, Val(w2(39)), If(w事業所区分 = 27, Val(w2(49)), If(w事業所区分 = 28, Val(w2(59)), If(w事業所区分 = 29, Val(w2(69)),
                                If(w事業所区分 = 30, Val(w3(9)), 0)))))))))))))))
                                'F
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & If(w事業所区分 = 16, Val(w3(10)), If(w事業所区分 = 17, Val(w3(11)), If(w事業所区分 = 18, Val(w3(12)), If(w事業所区分 = 19, Val(w3(13)), If(w事業所区分 = 20, Val(w3(14)), If(w事業所区分 = 21, Val(w3(15)), If(w事業所区分 = 22, Val(w3(16)),
                                If(w事業所区分 = 23, Val(w3(17)), If(w事業所区分 = 24, Val(w3(18)), If(w事業所区分 = 25, Val(w3(19)), If(w事業所区分 = 26, Val(w3(20)), If(w事業所区分 = 27, Val(w3(21)), If(w事業所区分 = 28, Val(w3(22)), If(w事業所区分 = 29, Val(w3(23)),
                                If(w事業所区分 = 30, Val(w3(24)), 0)))))))))))))))
                                ﾜｰｸSQL = ﾜｰｸSQL & "," & "0"
                                ﾜｰｸSQL = ﾜｰｸSQL & ", '" & Date.Today & "'"
                                ﾜｰｸSQL = ﾜｰｸSQL & ")"
                                '挿入
                                If CInt(dbj.ExecuteSql5(ﾜｰｸSQL)) <= 0 Then
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so the caller can tell which report step failed and still reach the
            ' underlying error.
            Throw New Exception("DJIY07011FZ12 " & ex.Message, ex)
        End Try

        ' This line is reached only after both loops complete. A run in which no row matched the
        ' form, record or year, or in which every ワーク有 check failed, also returns True, so True
        ' does not mean that any row was written.
        RTN = True
        Return RTN
    End Function

    ''' <summary>
    ''' Turns any value into text for a single-quoted SQL literal. Convert.ToString gives an empty
    ''' string for Nothing, and each apostrophe is doubled, so a'b becomes a''b. It is applied to
    ''' CHKKEY, J0001 to J0004, J0010 and the name inside the Refer condition. The year text, TCD
    ''' and the numbers from Val are concatenated without it.
    ''' </summary>
    Private Shared Function 引用符二重化(ByVal 値 As Object) As String
        Return Convert.ToString(値).Replace("'", "''")
    End Function
#End Region
End Class
