' Copies form data from the two-dimensional string array JISYFDW2 into table JISY08KF711, writing
' one target row per matching source row for each DIV value from 16 to 30. For each DIV, the
' method scans rows until it meets a blank column 0. It keeps rows whose form, record type "04"
' and derived year fit the arguments and whose HCD passes ワーク有. It then takes a ten-field block
' either from the row itself or from REC 05 or 06 rows fetched through ワーク参照1. Each target row is
' keyed by KBN and a CHKKEY built from year, prefecture, HCD and DIV. An UPDATE is tried first,
' and an INSERT follows when the UPDATE reports no rows. The method relies on the class's JISYFDW2
' array and dbj connection being set before it is called.
Imports System.Text.Encoding
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 同和基金３様式の吸い出し
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <param name="g様式"></param>
    ''' <param name="g区分"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DJIY070112F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, g区分 As String) As Boolean

        ' The result stays False until the whole DIV loop finishes. Errors never return False;
        ' they are rethrown from the Catch block instead.
        DJIY070112F12 = False

        Try

            ' A Nothing array is the only case that returns False. An allocated array with no rows
            ' skips both loops and returns True.
            If JISYFDW2 Is Nothing Then
                DJIY070112F12 = False
                Exit Function
            End If

            ' ***** 地方公共団体データの読込 *****
            Dim sno As Integer = 0
            ' SQL is rebuilt from an empty string before each statement, so no text carries over
            ' between the UPDATE, the INSERT or later rows.
            Dim SQL As String = ""

            ' The outer loop runs DIV from 16 to 30 inclusive, fifteen passes in all. Each pass
            ' rescans the rows from row 0, so all rows for DIV 16 are written before any row for
            ' DIV 17.
            Dim div As Integer = 16
            Do While div <= 30

                ' The second dimension of JISYFDW2 is the row and the first is the column, so
                ' JISYFDW2(c, sno) reads column c of row sno.
                For sno = 0 To JISYFDW2.GetLength(1) - 1

                    ' The first row whose column 0 is Nothing or empty ends the scan for this DIV.
                    ' Later rows are never read, so filled rows must be contiguous from row 0.
                    If JISYFDW2(0, sno) Is Nothing OrElse JISYFDW2(0, sno) = "" Then
                        Exit For
                    End If

                    Dim 年度 As String
                    ' Column 0 is read as a year offset from 2000; for example, "15" gives 2015
                    ' and "20150101". 年度 is declared String, so the parsed Date is kept as text,
                    ' and the range test below compares that text with the arguments as strings,
                    ' not as dates.
                    Dim 日付 As String = (Val(JISYFDW2(0, sno)) + 2000).ToString("0000") & "0101"
                    年度 = Date.Parse(日付.Substring(0, 4) & "/" & 日付.Substring(4, 2) & "/" & 日付.Substring(6, 2))

                    ' A row is used only when column 7 equals g様式, column 3 is "04", and 年度 lies
                    ' between g開始年度 and g終了年度 inclusive. And is used rather than AndAlso, so all
                    ' four comparisons are evaluated.
                    If JISYFDW2(7, sno) = g様式 And JISYFDW2(3, sno) = "04" And 年度 >= g開始年度 And 年度 <= g終了年度 Then
                        Dim to都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' toDIV holds div as text through implicit conversion, and it is parsed
                        ' back to an integer below for the "00" formatting.
                        Dim toDIV As String = div
                        Dim to区分 As String = g区分
                        ' For example, year 2015, prefecture "13", column 2 "5" and DIV 16 give
                        ' "2015" & "000000" & "13" & "005" & "16" = "20150000001300516". The
                        ' prefecture argument is inserted as given, not padded, so its length
                        ' changes the key length.
                        Dim to社会福祉法人ｺｰﾄﾞ As String = Date.Parse(年度).ToString("yyyy") & "000000" & to都道府県番号 & Val(JISYFDW2(2, sno)).ToString("000") & Integer.Parse(toDIV).ToString("00")

                        'チェック用社会福祉法人が登録されているか
                        If ワーク有(JISYFDW2(2, sno), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' 取得項目(i) is column i + 8, covering columns 8 through 87 (80 entries).
                            ' This method reads indexes 0 to 69, which form the seven ten-field
                            ' blocks used for DIV 16 to 22.
                            Dim 取得項目 As String() = {JISYFDW2(8, sno), JISYFDW2(9, sno), JISYFDW2(10, sno), JISYFDW2(11, sno), JISYFDW2(12, sno), JISYFDW2(13, sno), JISYFDW2(14, sno), JISYFDW2(15, sno), JISYFDW2(16, sno), JISYFDW2(17, sno), JISYFDW2(18, sno), JISYFDW2(19, sno), JISYFDW2(20, sno), JISYFDW2(21, sno), JISYFDW2(22, sno), JISYFDW2(23, sno), JISYFDW2(24, sno), JISYFDW2(25, sno), JISYFDW2(26, sno), JISYFDW2(27, sno), JISYFDW2(28, sno), JISYFDW2(29, sno), JISYFDW2(30, sno), JISYFDW2(31, sno), JISYFDW2(32, sno), JISYFDW2(33, sno), JISYFDW2(34, sno), JISYFDW2(35, sno), JISYFDW2(36, sno), JISYFDW2(37, sno), JISYFDW2(38, sno), JISYFDW2(39, sno), JISYFDW2(40, sno), JISYFDW2(41, sno), JISYFDW2(42, sno), JISYFDW2(43, sno), JISYFDW2(44, sno), JISYFDW2(45, sno), JISYFDW2(46, sno), JISYFDW2(47, sno), JISYFDW2(48, sno), JISYFDW2(49, sno), JISYFDW2(50, sno), JISYFDW2(51, sno), JISYFDW2(52, sno), JISYFDW2(53, sno), JISYFDW2(54, sno), JISYFDW2(55, sno), JISYFDW2(56, sno), JISYFDW2(57, sno), JISYFDW2(58, sno), JISYFDW2(59, sno), JISYFDW2(60, sno), JISYFDW2(61, sno), JISYFDW2(62, sno), JISYFDW2(63, sno), JISYFDW2(64, sno), JISYFDW2(65, sno), JISYFDW2(66, sno), JISYFDW2(67, sno), JISYFDW2(68, sno), JISYFDW2(69, sno), JISYFDW2(70, sno), JISYFDW2(71, sno), JISYFDW2(72, sno), JISYFDW2(73, sno), JISYFDW2(74, sno), JISYFDW2(75, sno), JISYFDW2(76, sno), JISYFDW2(77, sno), JISYFDW2(78, sno), JISYFDW2(79, sno), JISYFDW2(80, sno), JISYFDW2(81, sno), JISYFDW2(82, sno), JISYFDW2(83, sno), JISYFDW2(84, sno), JISYFDW2(85, sno), JISYFDW2(86, sno), JISYFDW2(87, sno)}
                            ' Each lookup builds a filter on 様式, REC, NENDO, TCD and HCD from this
                            ' row's raw column values without quoting, and passes sno + 1. REC 05
                            ' supplies the blocks for DIV 23 to 29, REC 06 the block for DIV 30,
                            ' and REC 13 the 入力フラグ values. All three calls repeat on every DIV
                            ' pass for a matching row.
                            Dim 内容取得5() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=05 AND NENDO=" & JISYFDW2(0, sno) & " AND TCD=" & JISYFDW2(1, sno) & " AND HCD=" & JISYFDW2(2, sno), sno + 1)
                            Dim 内容取得6() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=06 AND NENDO=" & JISYFDW2(0, sno) & " AND TCD=" & JISYFDW2(1, sno) & " AND HCD=" & JISYFDW2(2, sno), sno + 1)
                            Dim 内容取得13() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=13 AND NENDO=" & JISYFDW2(0, sno) & " AND TCD=" & JISYFDW2(1, sno) & " AND HCD=" & JISYFDW2(2, sno), sno + 1)

                            ' Block start: DIV 16 to 22 use 取得項目 at (DIV − 16) × 10, DIV 23 to 29
                            ' use 内容取得5 at (DIV − 23) × 10, and DIV 30 uses 内容取得6 at 0. For
                            ' example, DIV 25 reads 内容取得5(20). Offset 0 of a block is the code
                            ' stored in J0001 and split into J0002 to J0004.
                            Dim 用途 = If(div = 16, 取得項目(0), If(div = 17, 取得項目(10), If(div = 18, 取得項目(20), If(div = 19, 取得項目(30), If(div = 20, 取得項目(40), _
                             If(div = 21, 取得項目(50), If(div = 22, 取得項目(60), If(div = 23, 内容取得5(0), If(div = 24, 内容取得5(10), If(div = 25, 内容取得5(20), _
                             If(div = 26, 内容取得5(30), If(div = 27, 内容取得5(40), If(div = 28, 内容取得5(50), If(div = 29, 内容取得5(60), If(div = 30, 内容取得6(0), " ")))))))))))))))


                            ' The UPDATE sets every column, including KBN and CHKKEY to the same
                            ' values its WHERE matches, so an existing row is fully overwritten
                            ' with exactly what the INSERT would write.
                            SQL = ""
                            SQL = SQL & "UPDATE JISY08KF711"
                            SQL = SQL & "   SET "
                            SQL = SQL & "NENDO = '" & 年度 & "'"
                            SQL = SQL & ",TUKI = null"
                            ' TCD and HCD go in as unquoted literals. HCD's "000" padding produces
                            ' text such as 005.
                            SQL = SQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            SQL = SQL & ",HCD = " & Val(JISYFDW2(2, sno)).ToString("000")
                            SQL = SQL & ",DIV = " & div
                            ' Single quotes in text values are doubled before embedding so that
                            ' each value stays inside its SQL string literal.
                            SQL = SQL & ",KBN = '" & Replace(g区分, "'", "''") & "'"
                            SQL = SQL & ",CHKKEY = '" & Replace(to社会福祉法人ｺｰﾄﾞ, "'", "''") & "'"
                            ' J0001 repeats the 用途 selection and then trims it, so the " "
                            ' fallback would be stored as an empty string.
                            SQL = SQL & ",J0001 = '" & Replace(If(div = 16, 取得項目(0), If(div = 17, 取得項目(10), If(div = 18, 取得項目(20), If(div = 19, 取得項目(30), If(div = 20, 取得項目(40), _
                             If(div = 21, 取得項目(50), If(div = 22, 取得項目(60), If(div = 23, 内容取得5(0), If(div = 24, 内容取得5(10), If(div = 25, 内容取得5(20), _
                             If(div = 26, 内容取得5(30), If(div = 27, 内容取得5(40), If(div = 28, 内容取得5(50), If(div = 29, 内容取得5(60), If(div = 30, 内容取得6(0), " "))))))))))))))).Trim, "'", "''") & "'"
                            ' When 用途 is not blank, it is split into three two-character parts for
                            ' J0002 to J0004. For example, "010203" gives "01", "02" and "03". A
                            ' non-blank 用途 shorter than six characters gives shorter or empty parts.
                            SQL = SQL & ",J0002 = '" & Replace(If(用途.Trim <> "", Mid(用途, 1, 2).Trim, ""), "'", "''") & "'"
                            SQL = SQL & ",J0003 = '" & Replace(If(用途.Trim <> "", Mid(用途, 3, 2).Trim, ""), "'", "''") & "'"
                            SQL = SQL & ",J0004 = '" & Replace(If(用途.Trim <> "", Mid(用途, 5, 2).Trim, ""), "'", "''") & "'"

                            If 日付.Trim <> "" And 用途.Trim <> "" Then
                                ' J0010 is looked up in 附表事業名 by 年度, 区分=2 and the trimmed code,
                                ' and the resulting 中名称 is embedded with quotes doubled. 日付 is
                                ' always eight characters here, so only a blank 用途 leads to the
                                ' empty J0010 branch.
                                SQL = SQL & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & Replace(用途.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL = SQL & ",J0010 = ''"
                            End If

                            ' J0011 to J0019 take offsets 1 to 9 of the same block through Val, so
                            ' text without a leading number becomes 0. For example, DIV 17 reads
                            ' 取得項目(11) through 取得項目(19).
                            SQL = SQL & ",J0011 = " & If(div = 16, Val(取得項目(1)), If(div = 17, Val(取得項目(11)), If(div = 18, Val(取得項目(21)), If(div = 19, Val(取得項目(31)), If(div = 20, Val(取得項目(41)), _
                             If(div = 21, Val(取得項目(51)), If(div = 22, Val(取得項目(61)), If(div = 23, Val(内容取得5(1)), If(div = 24, Val(内容取得5(11)), If(div = 25, Val(内容取得5(21)), _
                             If(div = 26, Val(内容取得5(31)), If(div = 27, Val(内容取得5(41)), If(div = 28, Val(内容取得5(51)), If(div = 29, Val(内容取得5(61)), If(div = 30, Val(内容取得6(1)), 0)))))))))))))))
                            SQL = SQL & ",J0012 = " & If(div = 16, Val(取得項目(2)), If(div = 17, Val(取得項目(12)), If(div = 18, Val(取得項目(22)), If(div = 19, Val(取得項目(32)), If(div = 20, Val(取得項目(42)), _
                             If(div = 21, Val(取得項目(52)), If(div = 22, Val(取得項目(62)), If(div = 23, Val(内容取得5(2)), If(div = 24, Val(内容取得5(12)), If(div = 25, Val(内容取得5(22)), _
                             If(div = 26, Val(内容取得5(32)), If(div = 27, Val(内容取得5(42)), If(div = 28, Val(内容取得5(52)), If(div = 29, Val(内容取得5(62)), If(div = 30, Val(内容取得6(2)), 0)))))))))))))))
                            SQL = SQL & ",J0013 = " & If(div = 16, Val(取得項目(3)), If(div = 17, Val(取得項目(13)), If(div = 18, Val(取得項目(23)), If(div = 19, Val(取得項目(33)), If(div = 20, Val(取得項目(43)), _
                             If(div = 21, Val(取得項目(53)), If(div = 22, Val(取得項目(63)), If(div = 23, Val(内容取得5(3)), If(div = 24, Val(内容取得5(13)), If(div = 25, Val(内容取得5(23)), _
                             If(div = 26, Val(内容取得5(33)), If(div = 27, Val(内容取得5(43)), If(div = 28, Val(内容取得5(53)), If(div = 29, Val(内容取得5(63)), If(div = 30, Val(内容取得6(3)), 0)))))))))))))))
                            SQL = SQL & ",J0014 = " & If(div = 16, Val(取得項目(4)), If(div = 17, Val(取得項目(14)), If(div = 18, Val(取得項目(24)), If(div = 19, Val(取得項目(34)), If(div = 20, Val(取得項目(44)), _
                             If(div = 21, Val(取得項目(54)), If(div = 22, Val(取得項目(64)), If(div = 23, Val(内容取得5(4)), If(div = 24, Val(内容取得5(14)), If(div = 25, Val(内容取得5(24)), _
                             If(div = 26, Val(内容取得5(34)), If(div = 27, Val(内容取得5(44)), If(div = 28, Val(内容取得5(54)), If(div = 29, Val(内容取得5(64)), If(div = 30, Val(内容取得6(4)), 0)))))))))))))))
                            SQL = SQL & ",J0015 = " & If(div = 16, Val(取得項目(5)), If(div = 17, Val(取得項目(15)), If(div = 18, Val(取得項目(25)), If(div = 19, Val(取得項目(35)), If(div = 20, Val(取得項目(45)), _
                             If(div = 21, Val(取得項目(55)), If(div = 22, Val(取得項目(65)), If(div = 23, Val(内容取得5(5)), If(div = 24, Val(内容取得5(15)), If(div = 25, Val(内容取得5(25)), _
                             If(div = 26, Val(内容取得5(35)), If(div = 27, Val(内容取得5(45)), If(div = 28, Val(内容取得5(55)), If(div = 29, Val(内容取得5(65)), If(div = 30, Val(内容取得6(5)), 0)))))))))))))))
                            SQL = SQL & ",J0016 = " & If(div = 16, Val(取得項目(6)), If(div = 17, Val(取得項目(16)), If(div = 18, Val(取得項目(26)), If(div = 19, Val(取得項目(36)), If(div = 20, Val(取得項目(46)), _
                             If(div = 21, Val(取得項目(56)), If(div = 22, Val(取得項目(66)), If(div = 23, Val(内容取得5(6)), If(div = 24, Val(内容取得5(16)), If(div = 25, Val(内容取得5(26)), _
                             If(div = 26, Val(内容取得5(36)), If(div = 27, Val(内容取得5(46)), If(div = 28, Val(内容取得5(56)), If(div = 29, Val(内容取得5(66)), If(div = 30, Val(内容取得6(6)), 0)))))))))))))))
                            ' J0017, at offset 7, is the only scaled value: it is divided by
                            ' 100000 as a Double, so "250000" becomes 2.5. The Double's text form
                            ' is what goes into the SQL.
                            SQL = SQL & ",J0017 = " & If(div = 16, Val(取得項目(7)) / 100000.0, If(div = 17, Val(取得項目(17)) / 100000.0, If(div = 18, Val(取得項目(27)) / 100000.0, If(div = 19, Val(取得項目(37)) / 100000.0, If(div = 20, Val(取得項目(47)) / 100000.0, _
                             If(div = 21, Val(取得項目(57)) / 100000.0, If(div = 22, Val(取得項目(67)) / 100000.0, If(div = 23, Val(内容取得5(7)) / 100000.0, If(div = 24, Val(内容取得5(17)) / 100000.0, If(div = 25, Val(内容取得5(27)) / 100000.0, _
                             If(div = 26, Val(内容取得5(37)) / 100000.0, If(div = 27, Val(内容取得5(47)) / 100000.0, If(div = 28, Val(内容取得5(57)) / 100000.0, If(div = 29, Val(内容取得5(67)) / 100000.0, If(div = 30, Val(内容取得6(7)) / 100000.0, 0)))))))))))))))
                            SQL = SQL & ",J0018 = " & If(div = 16, Val(取得項目(8)), If(div = 17, Val(取得項目(18)), If(div = 18, Val(取得項目(28)), If(div = 19, Val(取得項目(38)), If(div = 20, Val(取得項目(48)), _
                             If(div = 21, Val(取得項目(58)), If(div = 22, Val(取得項目(68)), If(div = 23, Val(内容取得5(8)), If(div = 24, Val(内容取得5(18)), If(div = 25, Val(内容取得5(28)), _
                             If(div = 26, Val(内容取得5(38)), If(div = 27, Val(内容取得5(48)), If(div = 28, Val(内容取得5(58)), If(div = 29, Val(内容取得5(68)), If(div = 30, Val(内容取得6(8)), 0)))))))))))))))
                            SQL = SQL & ",J0019 = " & If(div = 16, Val(取得項目(9)), If(div = 17, Val(取得項目(19)), If(div = 18, Val(取得項目(29)), If(div = 19, Val(取得項目(39)), If(div = 20, Val(取得項目(49)), _
                             If(div = 21, Val(取得項目(59)), If(div = 22, Val(取得項目(69)), If(div = 23, Val(内容取得5(9)), If(div = 24, Val(内容取得5(19)), If(div = 25, Val(内容取得5(29)), _
                             If(div = 26, Val(内容取得5(39)), If(div = 27, Val(内容取得5(49)), If(div = 28, Val(内容取得5(59)), If(div = 29, Val(内容取得5(69)), If(div = 30, Val(内容取得6(9)), 0)))))))))))))))
                            ' 入力フラグ comes from the REC 13 lookup only for DIV 22, 23 and 24, using
                            ' indexes 3, 4 and 5. Every other DIV writes 0.
                            SQL = SQL & ",入力フラグ = " & If(div = 22, Val(内容取得13(3)), If(div = 23, Val(内容取得13(4)), If(div = 24, Val(内容取得13(5)), 0)))
                            ' Every write resets SEL to 0 and sets CDATE to today's date as text.
                            SQL = SQL & ",SEL = 0"
                            SQL = SQL & ",CDATE = '" & Date.Today & "'"
                            ' The WHERE matches on KBN and CHKKEY only. Because CHKKEY encodes
                            ' year, prefecture, HCD and DIV, rerunning for the same range
                            ' overwrites rows rather than duplicating them.
                            SQL = SQL & " WHERE "
                            SQL = SQL & "KBN = '" & Replace(to区分, "'", "''") & "'"
                            SQL = SQL & " AND CHKKEY = '" & Replace(to社会福祉法人ｺｰﾄﾞ, "'", "''") & "'"

                            ' When ExecuteSql5 returns zero or less for the UPDATE, the row is
                            ' inserted instead with identical values.
                            If dbj.ExecuteSql5(SQL) <= 0 Then

                                SQL = ""
                                ' The column order here must match the VALUES order built below,
                                ' one for one. Adding a column means adding it to the UPDATE, to
                                ' this list and to the values.
                                SQL = SQL & "Insert Into JISY08KF711"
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
                                SQL = SQL & ",入力フラグ"
                                SQL = SQL & ",SEL"
                                SQL = SQL & ",CDATE"
                                SQL = SQL & ") Values " & " ("
                                ' Values follow the column list: NENDO, a null TUKI, TCD, HCD,
                                ' DIV, KBN and CHKKEY, then the same block fields as the UPDATE.
                                SQL = SQL & " '" & 年度 & "'"
                                SQL = SQL & ", null"
                                SQL = SQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                SQL = SQL & "," & Val(JISYFDW2(2, sno)).ToString("000")
                                SQL = SQL & "," & div
                                SQL = SQL & ", '" & Replace(g区分, "'", "''") & "'"
                                SQL = SQL & ",'" & Replace(to社会福祉法人ｺｰﾄﾞ, "'", "''") & "'"
                                ' This is the same trimmed code written to J0001 by the UPDATE.
                                SQL = SQL & ", '" & Replace(If(div = 16, 取得項目(0), If(div = 17, 取得項目(10), If(div = 18, 取得項目(20), If(div = 19, 取得項目(30), If(div = 20, 取得項目(40), _
                                 If(div = 21, 取得項目(50), If(div = 22, 取得項目(60), If(div = 23, 内容取得5(0), If(div = 24, 内容取得5(10), If(div = 25, 内容取得5(20), _
                                 If(div = 26, 内容取得5(30), If(div = 27, 内容取得5(40), If(div = 28, 内容取得5(50), If(div = 29, 内容取得5(60), If(div = 30, 内容取得6(0), " "))))))))))))))).Trim, "'", "''") & "'"
                                SQL = SQL & ",'" & Replace(If(用途.Trim <> "", Mid(用途, 1, 2).Trim, ""), "'", "''") & "'"
                                SQL = SQL & ",'" & Replace(If(用途.Trim <> "", Mid(用途, 3, 2).Trim, ""), "'", "''") & "'"
                                SQL = SQL & ",'" & Replace(If(用途.Trim <> "", Mid(用途, 5, 2).Trim, ""), "'", "''") & "'"

                                ' This is the same J0010 lookup as in the UPDATE. Refer runs again
                                ' here, so a row that reaches the INSERT is looked up twice.
                                If 日付.Trim <> "" And 用途.Trim <> "" Then
                                    SQL = SQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & Replace(用途.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    SQL = SQL & ",''"
                                End If

                                SQL = SQL & "," & If(div = 16, Val(取得項目(1)), If(div = 17, Val(取得項目(11)), If(div = 18, Val(取得項目(21)), If(div = 19, Val(取得項目(31)), If(div = 20, Val(取得項目(41)), _
                                 If(div = 21, Val(取得項目(51)), If(div = 22, Val(取得項目(61)), If(div = 23, Val(内容取得5(1)), If(div = 24, Val(内容取得5(11)), If(div = 25, Val(内容取得5(21)), _
                                 If(div = 26, Val(内容取得5(31)), If(div = 27, Val(内容取得5(41)), If(div = 28, Val(内容取得5(51)), If(div = 29, Val(内容取得5(61)), If(div = 30, Val(内容取得6(1)), 0)))))))))))))))
                                SQL = SQL & "," & If(div = 16, Val(取得項目(2)), If(div = 17, Val(取得項目(12)), If(div = 18, Val(取得項目(22)), If(div = 19, Val(取得項目(32)), If(div = 20, Val(取得項目(42)), _
                                 If(div = 21, Val(取得項目(52)), If(div = 22, Val(取得項目(62)), If(div = 23, Val(内容取得5(2)), If(div = 24, Val(内容取得5(12)), If(div = 25, Val(内容取得5(22)), _
                                 If(div = 26, Val(内容取得5(32)), If(div = 27, Val(内容取得5(42)), If(div = 28, Val(内容取得5(52)), If(div = 29, Val(内容取得5(62)), If(div = 30, Val(内容取得6(2)), 0)))))))))))))))
                                SQL = SQL & "," & If(div = 16, Val(取得項目(3)), If(div = 17, Val(取得項目(13)), If(div = 18, Val(取得項目(23)), If(div = 19, Val(取得項目(33)), If(div = 20, Val(取得項目(43)), _
                                 If(div = 21, Val(取得項目(53)), If(div = 22, Val(取得項目(63)), If(div = 23, Val(内容取得5(3)), If(div = 24, Val(内容取得5(13)), If(div = 25, Val(内容取得5(23)), _
                                 If(div = 26, Val(内容取得5(33)), If(div = 27, Val(内容取得5(43)), If(div = 28, Val(内容取得5(53)), If(div = 29, Val(内容取得5(63)), If(div = 30, Val(内容取得6(3)), 0)))))))))))))))
                                SQL = SQL & "," & If(div = 16, Val(取得項目(4)), If(div = 17, Val(取得項目(14)), If(div = 18, Val(取得項目(24)), If(div = 19, Val(取得項目(34)), If(div = 20, Val(取得項目(44)), _
                                 If(div = 21, Val(取得項目(54)), If(div = 22, Val(取得項目(64)), If(div = 23, Val(内容取得5(4)), If(div = 24, Val(内容取得5(14)), If(div = 25, Val(内容取得5(24)), _
                                 If(div = 26, Val(内容取得5(34)), If(div = 27, Val(内容取得5(44)), If(div = 28, Val(内容取得5(54)), If(div = 29, Val(内容取得5(64)), If(div = 30, Val(内容取得6(4)), 0)))))))))))))))
                                SQL = SQL & "," & If(div = 16, Val(取得項目(5)), If(div = 17, Val(取得項目(15)), If(div = 18, Val(取得項目(25)), If(div = 19, Val(取得項目(35)), If(div = 20, Val(取得項目(45)), _
                                 If(div = 21, Val(取得項目(55)), If(div = 22, Val(取得項目(65)), If(div = 23, Val(内容取得5(5)), If(div = 24, Val(内容取得5(15)), If(div = 25, Val(内容取得5(25)), _
                                 If(div = 26, Val(内容取得5(35)), If(div = 27, Val(内容取得5(45)), If(div = 28, Val(内容取得5(55)), If(div = 29, Val(内容取得5(65)), If(div = 30, Val(内容取得6(5)), 0)))))))))))))))
                                SQL = SQL & "," & If(div = 16, Val(取得項目(6)), If(div = 17, Val(取得項目(16)), If(div = 18, Val(取得項目(26)), If(div = 19, Val(取得項目(36)), If(div = 20, Val(取得項目(46)), _
                                 If(div = 21, Val(取得項目(56)), If(div = 22, Val(取得項目(66)), If(div = 23, Val(内容取得5(6)), If(div = 24, Val(内容取得5(16)), If(div = 25, Val(内容取得5(26)), _
                                 If(div = 26, Val(内容取得5(36)), If(div = 27, Val(内容取得5(46)), If(div = 28, Val(内容取得5(56)), If(div = 29, Val(内容取得5(66)), If(div = 30, Val(内容取得6(6)), 0)))))))))))))))
                                ' This uses the same 100000 scaling as the UPDATE, so both paths
                                ' store the same J0017 for a given input.
                                SQL = SQL & "," & If(div = 16, Val(取得項目(7)) / 100000.0, If(div = 17, Val(取得項目(17)) / 100000.0, If(div = 18, Val(取得項目(27)) / 100000.0, If(div = 19, Val(取得項目(37)) / 100000.0, If(div = 20, Val(取得項目(47)) / 100000.0, _
                                 If(div = 21, Val(取得項目(57)) / 100000.0, If(div = 22, Val(取得項目(67)) / 100000.0, If(div = 23, Val(内容取得5(7)) / 100000.0, If(div = 24, Val(内容取得5(17)) / 100000.0, If(div = 25, Val(内容取得5(27)) / 100000.0, _
                                 If(div = 26, Val(内容取得5(37)) / 100000.0, If(div = 27, Val(内容取得5(47)) / 100000.0, If(div = 28, Val(内容取得5(57)) / 100000.0, If(div = 29, Val(内容取得5(67)) / 100000.0, If(div = 30, Val(内容取得6(7)) / 100000.0, 0)))))))))))))))
                                SQL = SQL & "," & If(div = 16, Val(取得項目(8)), If(div = 17, Val(取得項目(18)), If(div = 18, Val(取得項目(28)), If(div = 19, Val(取得項目(38)), If(div = 20, Val(取得項目(48)), _
                                 If(div = 21, Val(取得項目(58)), If(div = 22, Val(取得項目(68)), If(div = 23, Val(内容取得5(8)), If(div = 24, Val(内容取得5(18)), If(div = 25, Val(内容取得5(28)), _
                                 If(div = 26, Val(内容取得5(38)), If(div = 27, Val(内容取得5(48)), If(div = 28, Val(内容取得5(58)), If(div = 29, Val(内容取得5(68)), If(div = 30, Val(内容取得6(8)), 0)))))))))))))))
                                SQL = SQL & "," & If(div = 16, Val(取得項目(9)), If(div = 17, Val(取得項目(19)), If(div = 18, Val(取得項目(29)), If(div = 19, Val(取得項目(39)), If(div = 20, Val(取得項目(49)), _
                                 If(div = 21, Val(取得項目(59)), If(div = 22, Val(取得項目(69)), If(div = 23, Val(内容取得5(9)), If(div = 24, Val(内容取得5(19)), If(div = 25, Val(内容取得5(29)), _
                                 If(div = 26, Val(内容取得5(39)), If(div = 27, Val(内容取得5(49)), If(div = 28, Val(内容取得5(59)), If(div = 29, Val(内容取得5(69)), If(div = 30, Val(内容取得6(9)), 0)))))))))))))))
                                ' 入力フラグ comes next, followed by SEL as 0 and CDATE as today's
                                ' date.
                                SQL = SQL & "," & If(div = 22, Val(内容取得13(3)), If(div = 23, Val(内容取得13(4)), If(div = 24, Val(内容取得13(5)), 0)))
                                SQL = SQL & "," & "0"
                                SQL = SQL & ", '" & Date.Today & "'"
                                SQL = SQL & ")"

                                ' The INSERT's return value is not checked. Any exception
                                ' ExecuteSql5 throws reaches the Catch below.
                                dbj.ExecuteSql5(SQL)


                            End If    '削除UPDATE
                        End If    '2015/5/12　同和基金が登録されている人のデータのみを吸い出す
                    End If    '様式・区分条件一致
                Next sno

                ' The loop ends after the DIV 30 pass.
                div = div + 1
            Loop

        Catch ex As Exception
            ' The rethrown exception's message is prefixed with the method name and g区分, and the
            ' original is kept as the inner exception. Rows written before the failure are not
            ' undone by this method.
            Throw New Exception("DJIY070112F12(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' True is returned only after every DIV pass has completed without an exception.
        DJIY070112F12 = True

    End Function

End Class
