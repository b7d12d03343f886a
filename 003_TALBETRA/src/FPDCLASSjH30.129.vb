' Copies yearly statistics rows from the two-dimensional work array JISYFDW2 into table
' JISY08F221, writing one record per qualifying insurer row and per classification code 46 to 60.
' For each code and row, the method filters on form, record kind, year range and the insurer
' check. It then gathers nine values for that code, either from the row itself or from the REC 11
' and REC 12 rows that ワーク参照1 returns. Each record is written with an UPDATE keyed on CHKKEY,
' followed by an INSERT when the UPDATE reports nothing changed. Both statements go through the
' shared dbj object, and every quoted text value passes through Y07021F14SqlText.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Web
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' The two bounds are compared as text with the year string built below, so they need the same
    ''' date text format to order correctly. The prefecture number goes into TCD and into CHKKEY.
    ''' The result is False only when JISYFDW2 is Nothing; otherwise the method returns True or
    ''' throws.
    ''' </summary>
    Public Function DJIY07021F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY07021F14 = False
        Try
            ' JISYFDW2 is indexed (column, row). Column 0 holds a year offset, columns 1 and 2
            ' feed the REC 11/12 lookups (2 is the insurer code), 3 is the record kind, 7 is the
            ' form id, and 8 to 87 hold the values.
            If JISYFDW2 Is Nothing Then Return False
            Dim SQLSTRING As String = ""
            '----------------------------------------------
            'INSERTする‥統計年次該当年度のデータ
            For 調査対象中分類コード As Integer = 46 To 60
                ' The row loop sits inside the code loop, so every row is read once per code (15
                ' times). Each pass produces its own DIV value and its own last two key digits.
                For Row As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' A blank year cell ends the row scan for the current code only. Rows after it
                    ' are never read, and the next code starts again at row 0.
                    If JISYFDW2(0, Row) Is Nothing OrElse JISYFDW2(0, Row) = "" Then Exit For 'データ無し
                    ' The cell is an offset from 2000: "18" gives 2018 and "20180101", "5" gives
                    ' "20050101". Non-numeric text gives Val 0 and "20000101".
                    Dim 統計年度 As String = (Val(JISYFDW2(0, Row)) + 2000).ToString("0000") & "0101"
                    ' The parsed Date is stored in a String, so 年度 holds the date as text in the
                    ' current culture's format. That text is written to NENDO, used in the name
                    ' lookup and compared with the bounds.
                    Dim 年度 As String = DateTime.Parse(統計年度.Substring(0, 4) & "/" & 統計年度.Substring(4, 2) & "/" & 統計年度.Substring(6, 2))
                    ' Only rows for form "Y07021F" with record kind "10" start a record. The >=
                    ' and <= here compare strings, not dates.
                    If JISYFDW2(7, Row) = "Y07021F" And JISYFDW2(3, Row) = "10" And
                  年度 >= g開始年度 And 年度 <= g終了年度 Then
                        ' 中分類コード holds the loop number as text; the later tests such as = 46
                        ' convert it back to a number before comparing.
                        Dim 都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Dim 中分類コード As String = 調査対象中分類コード
                        ' For example 2018, "13", "001" and 46 give "20180000001300146". The insurer
                        ' code goes into the key as three digits, so "5" and "005" give the same
                        ' key.
                        Dim CHKKEY As String = DateTime.Parse(年度).ToString("yyyy") & "000000" & 都道府県番号 & Val(JISYFDW2(2, Row)).ToString("000") & Integer.Parse(中分類コード).ToString("00")
                        ' Rows whose insurer code fails the ワーク有 check against 保険者マスタ with SEL=1
                        ' are skipped for every code.
                        If ワーク有(JISYFDW2(2, Row), "保険者マスタ", "HCD", "SEL=1") Then
                            ' work46(k) is column k+8 of the current row, so work46(9) is column
                            ' 17 and work46(62) is column 70.
                            Dim work46() As String = {JISYFDW2(8, Row), JISYFDW2(9, Row), JISYFDW2(10, Row), JISYFDW2(11, Row), JISYFDW2(12, Row), JISYFDW2(13, Row), JISYFDW2(14, Row), JISYFDW2(15, Row), JISYFDW2(16, Row), JISYFDW2(17, Row), JISYFDW2(18, Row), JISYFDW2(19, Row), JISYFDW2(20, Row), JISYFDW2(21, Row), JISYFDW2(22, Row), JISYFDW2(23, Row), JISYFDW2(24, Row), JISYFDW2(25, Row), JISYFDW2(26, Row), JISYFDW2(27, Row), JISYFDW2(28, Row), JISYFDW2(29, Row), JISYFDW2(30, Row), JISYFDW2(31, Row), JISYFDW2(32, Row), JISYFDW2(33, Row), JISYFDW2(34, Row), JISYFDW2(35, Row), JISYFDW2(36, Row), JISYFDW2(37, Row), JISYFDW2(38, Row), JISYFDW2(39, Row), JISYFDW2(40, Row), JISYFDW2(41, Row), JISYFDW2(42, Row), JISYFDW2(43, Row), JISYFDW2(44, Row), JISYFDW2(45, Row), JISYFDW2(46, Row), JISYFDW2(47, Row), JISYFDW2(48, Row), JISYFDW2(49, Row), JISYFDW2(50, Row), JISYFDW2(51, Row), JISYFDW2(52, Row), JISYFDW2(53, Row), JISYFDW2(54, Row), JISYFDW2(55, Row), JISYFDW2(56, Row), JISYFDW2(57, Row), JISYFDW2(58, Row), JISYFDW2(59, Row), JISYFDW2(60, Row), JISYFDW2(61, Row), JISYFDW2(62, Row), JISYFDW2(63, Row), JISYFDW2(64, Row), JISYFDW2(65, Row), JISYFDW2(66, Row), JISYFDW2(67, Row), JISYFDW2(68, Row), JISYFDW2(69, Row), JISYFDW2(70, Row), JISYFDW2(71, Row), JISYFDW2(72, Row), JISYFDW2(73, Row), JISYFDW2(74, Row), JISYFDW2(75, Row), JISYFDW2(76, Row), JISYFDW2(77, Row), JISYFDW2(78, Row), JISYFDW2(79, Row), JISYFDW2(80, Row), JISYFDW2(81, Row), JISYFDW2(82, Row), JISYFDW2(83, Row), JISYFDW2(84, Row), JISYFDW2(85, Row), JISYFDW2(86, Row), JISYFDW2(87, Row)}
                            ' work11 and work12 are the arrays ワーク参照1 returns for the REC 11 and
                            ' REC 12 rows with the same NENDO, TCD and HCD cells as this row, with
                            ' the search starting at Row+1. Both are fetched on every pass,
                            ' whichever array the code selects.
                            Dim work11() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021F AND REC=11 AND NENDO=" & JISYFDW2(0, Row) & " AND TCD=" & JISYFDW2(1, Row) & " AND HCD=" & JISYFDW2(2, Row), Row + 1)
                            Dim work12() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021F AND REC=12 AND NENDO=" & JISYFDW2(0, Row) & " AND TCD=" & JISYFDW2(1, Row) & " AND HCD=" & JISYFDW2(2, Row), Row + 1)
                            ' Each code owns a block of nine values. Codes 46 to 52 start in
                            ' work46 at 9*(code-46), codes 53 to 59 start in work11 at
                            ' 9*(code-53), and code 60 starts at work12(0). For example, 50 starts
                            ' at work46(36) and 55 at work11(18). Position 0 of the block is a
                            ' code string, kept untrimmed here for the Mid splits below.
                            Dim WorkJ0002 As String = If(中分類コード = 46, work46(0), If(中分類コード = 47, work46(9), If(中分類コード = 48, work46(18),
                                                      If(中分類コード = 49, work46(27), If(中分類コード = 50, work46(36), If(中分類コード = 51, work46(45), If(中分類コード = 52, work46(54),
                                                      If(中分類コード = 53, work11(0), If(中分類コード = 54, work11(9), If(中分類コード = 55, work11(18), If(中分類コード = 56, work11(27),
                                                      If(中分類コード = 57, work11(36), If(中分類コード = 58, work11(45), If(中分類コード = 59, work11(54), If(中分類コード = 60, work12(0), " ")))))))))))))))

                            ' The UPDATE rewrites every column of the record whose CHKKEY matches,
                            ' including the key columns themselves.
                            SQLSTRING = ""
                            SQLSTRING &= "UPDATE JISY08F221"
                            SQLSTRING &= "   SET "
                            ' NENDO receives the culture-formatted date text, and TUKI is always
                            ' set to null by this method.
                            SQLSTRING &= "NENDO = '" & 年度 & "'"
                            SQLSTRING &= ",TUKI = null"
                            ' TCD is the numeric value of the prefecture text, so "01" is written
                            ' as 1 while CHKKEY keeps "01". HCD goes in unquoted as three digits,
                            ' so "5" becomes 005.
                            SQLSTRING &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            SQLSTRING &= ",HCD = " & Val(JISYFDW2(2, Row)).ToString("000")
                            SQLSTRING &= ",DIV = " & 調査対象中分類コード
                            SQLSTRING &= ",CHKKEY = '" & Y07021F14SqlText(CHKKEY) & "'"
                            ' J0001 is block position 0 trimmed, chosen by the same code-to-index
                            ' table as WorkJ0002.
                            SQLSTRING &= ",J0001 = '" & Y07021F14SqlText(If(中分類コード = 46, work46(0), If(中分類コード = 47, work46(9), If(中分類コード = 48, work46(18),
                                              If(中分類コード = 49, work46(27), If(中分類コード = 50, work46(36), If(中分類コード = 51, work46(45), If(中分類コード = 52, work46(54),
                                              If(中分類コード = 53, work11(0), If(中分類コード = 54, work11(9), If(中分類コード = 55, work11(18), If(中分類コード = 56, work11(27),
                                              If(中分類コード = 57, work11(36), If(中分類コード = 58, work11(45), If(中分類コード = 59, work11(54), If(中分類コード = 60, work12(0), " "))))))))))))))).Trim) & "'"
                            ' A non-blank code shorter than six characters gives shorter or empty
                            ' parts. "123456" splits into J0002 "12", J0003 "34" and
                            ' J0004 "56".
                            SQLSTRING &= ",J0002 = '" & Y07021F14SqlText(If(WorkJ0002.Trim <> "", Mid(WorkJ0002, 1, 2).Trim, "")) & "'"
                            SQLSTRING &= ",J0003 = '" & Y07021F14SqlText(If(WorkJ0002.Trim <> "", Mid(WorkJ0002, 3, 2).Trim, "")) & "'"
                            SQLSTRING &= ",J0004 = '" & Y07021F14SqlText(If(WorkJ0002.Trim <> "", Mid(WorkJ0002, 5, 2).Trim, "")) & "'"
                            ' J0010 is the 中名称 that Refer returns from 附表事業名 for this NENDO, 区分=2
                            ' and the trimmed code. A blank code writes an empty string and skips
                            ' the lookup.
                            If 統計年度.Trim <> "" And WorkJ0002.Trim <> "" Then SQLSTRING &= ",J0010 = '" & Y07021F14SqlText(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & Y07021F14SqlText(WorkJ0002.Trim) & "'")) & "'" Else SQLSTRING &= ",J0010 = ''"
                            ' J0011 to J0015 take block positions 1 to 5 through Val, so blank or
                            ' non-numeric text becomes 0; for code 47, J0011 is work46(10). The
                            ' Double is turned into SQL text by concatenation, using the current
                            ' culture's number format.
                            SQLSTRING &= ",J0011 = " & If(中分類コード = 46, Val(work46(1)), If(中分類コード = 47, Val(work46(10)), If(中分類コード = 48, Val(work46(19)),
                                                           If(中分類コード = 49, Val(work46(28)), If(中分類コード = 50, Val(work46(37)), If(中分類コード = 51, Val(work46(46)),
                                                           If(中分類コード = 52, Val(work46(55)), If(中分類コード = 53, Val(work11(1)), If(中分類コード = 54, Val(work11(10)), If(中分類コード = 55, Val(work11(19)),
                                                           If(中分類コード = 56, Val(work11(28)), If(中分類コード = 57, Val(work11(37)), If(中分類コード = 58, Val(work11(46)),
                                                           If(中分類コード = 59, Val(work11(55)), If(中分類コード = 60, Val(work12(1)), 0)))))))))))))))
                            SQLSTRING &= ",J0012 = " & If(中分類コード = 46, Val(work46(2)), If(中分類コード = 47, Val(work46(11)), If(中分類コード = 48, Val(work46(20)),
                                                           If(中分類コード = 49, Val(work46(29)), If(中分類コード = 50, Val(work46(38)), If(中分類コード = 51, Val(work46(47)),
                                                           If(中分類コード = 52, Val(work46(56)), If(中分類コード = 53, Val(work11(2)), If(中分類コード = 54, Val(work11(11)), If(中分類コード = 55, Val(work11(20)),
                                                           If(中分類コード = 56, Val(work11(29)), If(中分類コード = 57, Val(work11(38)), If(中分類コード = 58, Val(work11(47)),
                                                           If(中分類コード = 59, Val(work11(56)), If(中分類コード = 60, Val(work12(2)), 0)))))))))))))))
                            SQLSTRING &= ",J0013 = " & If(中分類コード = 46, Val(work46(3)), If(中分類コード = 47, Val(work46(12)), If(中分類コード = 48, Val(work46(21)),
                                                           If(中分類コード = 49, Val(work46(30)), If(中分類コード = 50, Val(work46(39)), If(中分類コード = 51, Val(work46(48)),
                                                           If(中分類コード = 52, Val(work46(57)), If(中分類コード = 53, Val(work11(3)), If(中分類コード = 54, Val(work11(12)), If(中分類コード = 55, Val(work11(21)),
                                                           If(中分類コード = 56, Val(work11(30)), If(中分類コード = 57, Val(work11(39)), If(中分類コード = 58, Val(work11(48)),
                                                           If(中分類コード = 59, Val(work11(57)), If(中分類コード = 60, Val(work12(3)), 0)))))))))))))))
                            SQLSTRING &= ",J0014 = " & If(中分類コード = 46, Val(work46(4)), If(中分類コード = 47, Val(work46(13)), If(中分類コード = 48, Val(work46(22)),
                                                           If(中分類コード = 49, Val(work46(31)), If(中分類コード = 50, Val(work46(40)), If(中分類コード = 51, Val(work46(49)),
                                                           If(中分類コード = 52, Val(work46(58)), If(中分類コード = 53, Val(work11(4)), If(中分類コード = 54, Val(work11(13)), If(中分類コード = 55, Val(work11(22)),
                                                           If(中分類コード = 56, Val(work11(31)), If(中分類コード = 57, Val(work11(40)), If(中分類コード = 58, Val(work11(49)),
                                                           If(中分類コード = 59, Val(work11(58)), If(中分類コード = 60, Val(work12(4)), 0)))))))))))))))
                            SQLSTRING &= ",J0015 = " & If(中分類コード = 46, Val(work46(5)), If(中分類コード = 47, Val(work46(14)), If(中分類コード = 48, Val(work46(23)),
                                                           If(中分類コード = 49, Val(work46(32)), If(中分類コード = 50, Val(work46(41)), If(中分類コード = 51, Val(work46(50)),
                                                           If(中分類コード = 52, Val(work46(59)), If(中分類コード = 53, Val(work11(5)), If(中分類コード = 54, Val(work11(14)), If(中分類コード = 55, Val(work11(23)),
                                                           If(中分類コード = 56, Val(work11(32)), If(中分類コード = 57, Val(work11(41)), If(中分類コード = 58, Val(work11(50)),
                                                           If(中分類コード = 59, Val(work11(59)), If(中分類コード = 60, Val(work12(5)), 0)))))))))))))))
                            ' J0016 is not taken from the work data; this method always writes 0.
                            SQLSTRING &= ",J0016 = 0"
                            ' J0017 is block position 6 scaled down by 100000: "1234567" gives
                            ' 12.34567, and "50000" gives 0.5.
                            SQLSTRING &= ",J0017 = " & If(中分類コード = 46, Val(work46(6)) / 100000, If(中分類コード = 47, Val(work46(15)) / 100000, If(中分類コード = 48, Val(work46(24)) / 100000,
                                                           If(中分類コード = 49, Val(work46(33)) / 100000, If(中分類コード = 50, Val(work46(42)) / 100000, If(中分類コード = 51, Val(work46(51)) / 100000,
                                                           If(中分類コード = 52, Val(work46(60)) / 100000, If(中分類コード = 53, Val(work11(6)) / 100000, If(中分類コード = 54, Val(work11(15)) / 100000, If(中分類コード = 55, Val(work11(24)) / 100000,
                                                           If(中分類コード = 56, Val(work11(33)) / 100000, If(中分類コード = 57, Val(work11(42)) / 100000, If(中分類コード = 58, Val(work11(51)) / 100000,
                                                           If(中分類コード = 59, Val(work11(60)) / 100000, If(中分類コード = 60, Val(work12(6)) / 100000, 0)))))))))))))))
                            ' J0018 and J0019 are block positions 7 and 8, for code 60 work12(7)
                            ' and work12(8).
                            SQLSTRING &= ",J0018 = " & If(中分類コード = 46, Val(work46(7)), If(中分類コード = 47, Val(work46(16)), If(中分類コード = 48, Val(work46(25)),
                                                           If(中分類コード = 49, Val(work46(34)), If(中分類コード = 50, Val(work46(43)), If(中分類コード = 51, Val(work46(52)),
                                                           If(中分類コード = 52, Val(work46(61)), If(中分類コード = 53, Val(work11(7)), If(中分類コード = 54, Val(work11(16)), If(中分類コード = 55, Val(work11(25)),
                                                           If(中分類コード = 56, Val(work11(34)), If(中分類コード = 57, Val(work11(43)), If(中分類コード = 58, Val(work11(52)),
                                                           If(中分類コード = 59, Val(work11(61)), If(中分類コード = 60, Val(work12(7)), 0)))))))))))))))
                            SQLSTRING &= ",J0019 = " & If(中分類コード = 46, Val(work46(8)), If(中分類コード = 47, Val(work46(17)), If(中分類コード = 48, Val(work46(26)),
                                                           If(中分類コード = 49, Val(work46(35)), If(中分類コード = 50, Val(work46(44)), If(中分類コード = 51, Val(work46(53)),
                                                           If(中分類コード = 52, Val(work46(62)), If(中分類コード = 53, Val(work11(8)), If(中分類コード = 54, Val(work11(17)), If(中分類コード = 55, Val(work11(26)),
                                                           If(中分類コード = 56, Val(work11(35)), If(中分類コード = 57, Val(work11(44)), If(中分類コード = 58, Val(work11(53)),
                                                           If(中分類コード = 59, Val(work11(62)), If(中分類コード = 60, Val(work12(8)), 0)))))))))))))))
                            ' SEL is written as 0 and CDATE as today's date text in quotes.
                            SQLSTRING &= ",SEL = 0"
                            SQLSTRING &= ",CDATE = '" & Date.Today & "'"
                            SQLSTRING &= " WHERE "
                            SQLSTRING &= "CHKKEY = '" & Y07021F14SqlText(CHKKEY) & "'"
                            ' The INSERT runs only when the UPDATE's result, converted to an
                            ' integer, is zero or less. It then builds the same values from the
                            ' same expressions.
                            If CInt(dbj.ExecuteSql5(SQLSTRING)) <= 0 Then
                                SQLSTRING = ""
                                SQLSTRING &= "Insert Into JISY08F221"
                                SQLSTRING &= "  ("
                                SQLSTRING &= "NENDO"
                                SQLSTRING &= ",TUKI"
                                SQLSTRING &= ",TCD"
                                SQLSTRING &= ",HCD"
                                SQLSTRING &= ",DIV"
                                SQLSTRING &= ",CHKKEY"
                                SQLSTRING &= ",J0001"
                                SQLSTRING &= ",J0002"
                                SQLSTRING &= ",J0003"
                                SQLSTRING &= ",J0004"
                                SQLSTRING &= ",J0010"
                                SQLSTRING &= ",J0011"
                                SQLSTRING &= ",J0012"
                                SQLSTRING &= ",J0013"
                                SQLSTRING &= ",J0014"
                                SQLSTRING &= ",J0015"
                                SQLSTRING &= ",J0016"
                                SQLSTRING &= ",J0017"
                                SQLSTRING &= ",J0018"
                                SQLSTRING &= ",J0019"
                                SQLSTRING &= ",SEL"
                                SQLSTRING &= ",CDATE"
                                ' The values below must stay in the order of the 22 columns listed
                                ' above. Adding or moving a column means changing both lists
                                ' together.
                                SQLSTRING &= ") Values  ("
                                ' NENDO, TUKI, TCD, HCD and DIV use the same expressions as the
                                ' UPDATE.
                                SQLSTRING &= " '" & 年度 & "'"
                                SQLSTRING &= ", null"
                                SQLSTRING &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                SQLSTRING &= "," & Val(JISYFDW2(2, Row)).ToString("000")
                                SQLSTRING &= "," & 調査対象中分類コード
                                SQLSTRING &= ",'" & Y07021F14SqlText(CHKKEY) & "'"
                                ' Values for J0001 to J0004 follow, built the same way as in the
                                ' UPDATE.
                                SQLSTRING &= ", '" & Y07021F14SqlText(If(中分類コード = 46, work46(0), If(中分類コード = 47, work46(9), If(中分類コード = 48, work46(18),
                                                  If(中分類コード = 49, work46(27), If(中分類コード = 50, work46(36), If(中分類コード = 51, work46(45), If(中分類コード = 52, work46(54),
                                                  If(中分類コード = 53, work11(0), If(中分類コード = 54, work11(9), If(中分類コード = 55, work11(18), If(中分類コード = 56, work11(27),
                                                  If(中分類コード = 57, work11(36), If(中分類コード = 58, work11(45), If(中分類コード = 59, work11(54), If(中分類コード = 60, work12(0), " "))))))))))))))).Trim) & "'"
                                SQLSTRING &= ",'" & Y07021F14SqlText(If(WorkJ0002.Trim <> "", Mid(WorkJ0002, 1, 2).Trim, "")) & "'"
                                SQLSTRING &= ",'" & Y07021F14SqlText(If(WorkJ0002.Trim <> "", Mid(WorkJ0002, 3, 2).Trim, "")) & "'"
                                SQLSTRING &= ",'" & Y07021F14SqlText(If(WorkJ0002.Trim <> "", Mid(WorkJ0002, 5, 2).Trim, "")) & "'"
                                ' The UPDATE trims the code before the name lookup, as the
                                ' INSERT does.
                                If 統計年度.Trim <> "" And WorkJ0002.Trim <> "" Then SQLSTRING &= ", '" & Y07021F14SqlText(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & Y07021F14SqlText(WorkJ0002.Trim) & "'")) & "'" Else SQLSTRING &= ",''"
                                ' J0011 to J0015 follow, from block positions 1 to 5 with the same
                                ' Val conversion as in the UPDATE.
                                SQLSTRING &= "," & If(中分類コード = 46, Val(work46(1)), If(中分類コード = 47, Val(work46(10)), If(中分類コード = 48, Val(work46(19)),
                                                           If(中分類コード = 49, Val(work46(28)), If(中分類コード = 50, Val(work46(37)), If(中分類コード = 51, Val(work46(46)),
                                                           If(中分類コード = 52, Val(work46(55)), If(中分類コード = 53, Val(work11(1)), If(中分類コード = 54, Val(work11(10)), If(中分類コード = 55, Val(work11(19)),
                                                           If(中分類コード = 56, Val(work11(28)), If(中分類コード = 57, Val(work11(37)), If(中分類コード = 58, Val(work11(46)),
                                                           If(中分類コード = 59, Val(work11(55)), If(中分類コード = 60, Val(work12(1)), 0)))))))))))))))
                                SQLSTRING &= "," & If(中分類コード = 46, Val(work46(2)), If(中分類コード = 47, Val(work46(11)), If(中分類コード = 48, Val(work46(20)),
                                                           If(中分類コード = 49, Val(work46(29)), If(中分類コード = 50, Val(work46(38)), If(中分類コード = 51, Val(work46(47)),
                                                           If(中分類コード = 52, Val(work46(56)), If(中分類コード = 53, Val(work11(2)), If(中分類コード = 54, Val(work11(11)), If(中分類コード = 55, Val(work11(20)),
                                                           If(中分類コード = 56, Val(work11(29)), If(中分類コード = 57, Val(work11(38)), If(中分類コード = 58, Val(work11(47)),
                                                           If(中分類コード = 59, Val(work11(56)), If(中分類コード = 60, Val(work12(2)), 0)))))))))))))))
                                SQLSTRING &= "," & If(中分類コード = 46, Val(work46(3)), If(中分類コード = 47, Val(work46(12)), If(中分類コード = 48, Val(work46(21)),
                                                           If(中分類コード = 49, Val(work46(30)), If(中分類コード = 50, Val(work46(39)), If(中分類コード = 51, Val(work46(48)),
                                                           If(中分類コード = 52, Val(work46(57)), If(中分類コード = 53, Val(work11(3)), If(中分類コード = 54, Val(work11(12)), If(中分類コード = 55, Val(work11(21)),
                                                           If(中分類コード = 56, Val(work11(30)), If(中分類コード = 57, Val(work11(39)), If(中分類コード = 58, Val(work11(48)),
                                                           If(中分類コード = 59, Val(work11(57)), If(中分類コード = 60, Val(work12(3)), 0)))))))))))))))
                                SQLSTRING &= "," & If(中分類コード = 46, Val(work46(4)), If(中分類コード = 47, Val(work46(13)), If(中分類コード = 48, Val(work46(22)),
                                                           If(中分類コード = 49, Val(work46(31)), If(中分類コード = 50, Val(work46(40)), If(中分類コード = 51, Val(work46(49)),
                                                           If(中分類コード = 52, Val(work46(58)), If(中分類コード = 53, Val(work11(4)), If(中分類コード = 54, Val(work11(13)), If(中分類コード = 55, Val(work11(22)),
                                                           If(中分類コード = 56, Val(work11(31)), If(中分類コード = 57, Val(work11(40)), If(中分類コード = 58, Val(work11(49)),
                                                           If(中分類コード = 59, Val(work11(58)), If(中分類コード = 60, Val(work12(4)), 0)))))))))))))))
                                SQLSTRING &= "," & If(中分類コード = 46, Val(work46(5)), If(中分類コード = 47, Val(work46(14)), If(中分類コード = 48, Val(work46(23)),
                                                           If(中分類コード = 49, Val(work46(32)), If(中分類コード = 50, Val(work46(41)), If(中分類コード = 51, Val(work46(50)),
                                                           If(中分類コード = 52, Val(work46(59)), If(中分類コード = 53, Val(work11(5)), If(中分類コード = 54, Val(work11(14)), If(中分類コード = 55, Val(work11(23)),
                                                           If(中分類コード = 56, Val(work11(32)), If(中分類コード = 57, Val(work11(41)), If(中分類コード = 58, Val(work11(50)),
                                                           If(中分類コード = 59, Val(work11(59)), If(中分類コード = 60, Val(work12(5)), 0)))))))))))))))
                                ' This literal 0 is J0016.
                                SQLSTRING &= ",0"
                                ' J0017 is block position 6 divided by 100000, followed by J0018
                                ' and J0019 from positions 7 and 8.
                                SQLSTRING &= "," & If(中分類コード = 46, Val(work46(6)) / 100000, If(中分類コード = 47, Val(work46(15)) / 100000, If(中分類コード = 48, Val(work46(24)) / 100000,
                                                           If(中分類コード = 49, Val(work46(33)) / 100000, If(中分類コード = 50, Val(work46(42)) / 100000, If(中分類コード = 51, Val(work46(51)) / 100000,
                                                           If(中分類コード = 52, Val(work46(60)) / 100000, If(中分類コード = 53, Val(work11(6)) / 100000, If(中分類コード = 54, Val(work11(15)) / 100000, If(中分類コード = 55, Val(work11(24)) / 100000,
                                                           If(中分類コード = 56, Val(work11(33)) / 100000, If(中分類コード = 57, Val(work11(42)) / 100000, If(中分類コード = 58, Val(work11(51)) / 100000,
                                                           If(中分類コード = 59, Val(work11(60)) / 100000, If(中分類コード = 60, Val(work12(6)) / 100000, 0)))))))))))))))
                                SQLSTRING &= "," & If(中分類コード = 46, Val(work46(7)), If(中分類コード = 47, Val(work46(16)), If(中分類コード = 48, Val(work46(25)),
                                                           If(中分類コード = 49, Val(work46(34)), If(中分類コード = 50, Val(work46(43)), If(中分類コード = 51, Val(work46(52)),
                                                           If(中分類コード = 52, Val(work46(61)), If(中分類コード = 53, Val(work11(7)), If(中分類コード = 54, Val(work11(16)), If(中分類コード = 55, Val(work11(25)),
                                                           If(中分類コード = 56, Val(work11(34)), If(中分類コード = 57, Val(work11(43)), If(中分類コード = 58, Val(work11(52)),
                                                           If(中分類コード = 59, Val(work11(61)), If(中分類コード = 60, Val(work12(7)), 0)))))))))))))))
                                SQLSTRING &= "," & If(中分類コード = 46, Val(work46(8)), If(中分類コード = 47, Val(work46(17)), If(中分類コード = 48, Val(work46(26)),
                                                           If(中分類コード = 49, Val(work46(35)), If(中分類コード = 50, Val(work46(44)), If(中分類コード = 51, Val(work46(53)),
                                                           If(中分類コード = 52, Val(work46(62)), If(中分類コード = 53, Val(work11(8)), If(中分類コード = 54, Val(work11(17)), If(中分類コード = 55, Val(work11(26)),
                                                           If(中分類コード = 56, Val(work11(35)), If(中分類コード = 57, Val(work11(44)), If(中分類コード = 58, Val(work11(53)),
                                                           If(中分類コード = 59, Val(work11(62)), If(中分類コード = 60, Val(work12(8)), 0)))))))))))))))
                                ' This 0 is SEL, and the next value is CDATE.
                                SQLSTRING &= ",0"
                                SQLSTRING &= ", '" & Date.Today & "'"
                                SQLSTRING &= ")"
                                ' The INSERT's result is not checked.
                                dbj.ExecuteSql5(SQLSTRING)
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' A failure on any code or row stops the whole run. It is rethrown with the method
            ' name prefixed and the original exception kept as the inner exception; statements
            ' already sent through dbj before the failure have been issued.
            Throw New Exception("DJIY07021F14 " & ex.Message, ex)
        End Try
        ' This line is reached only after every code and every row up to the first blank year has
        ' been processed.
        DJIY07021F14 = True
    End Function

    ''' <summary>
    ''' Makes text usable inside a single-quoted SQL literal by doubling each quote, so "A'B"
    ''' becomes "A''B". Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function Y07021F14SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function
End Class
