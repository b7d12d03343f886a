' Copies Y07032F detail data held in the shared two-dimensional array JISYFDW2 into table
' JISY08F111, one row per year, insurer code (HCD) and category 19 to 36, limited to the requested
' year range. DJIY07032F12 runs categories in its outer loop and array columns in its inner loop.
' For each qualifying column it takes the record-type 05 fields from the column itself and fetches
' the REC 06, 07 and 08 fields through ワーク参照1. It then picks the nine-field block that belongs to
' the current category. Each row is written as an UPDATE keyed on CHKKEY, with an INSERT only when
' the UPDATE returns zero or less, so a rerun overwrites rows instead of adding them. Code, key
' and name text is passed through EscapeSqlText before it is spliced into SQL.
Option Explicit On
Option Strict Off

Imports Microsoft.Reporting.WebForms

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False without touching the database when JISYFDW2 is Nothing, returns True after
    ''' every category and column has been processed, and otherwise throws. The year bounds are
    ''' compared as strings with the year text built for each column. The third argument supplies
    ''' both the TCD column and the prefecture part of CHKKEY.
    ''' </summary>
    Public Function DJIY07032F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays False unless the loops finish without an exception.
        Dim rtn As Boolean = False
        Dim SQL As String = ""
        ' Column index into the second dimension of JISYFDW2; each column is one source record,
        ' and row 0 holds its two-digit year.
        Dim cnt As Integer
        ' Category number 19 to 36; it is also written to the DIV column and is the last two
        ' digits of CHKKEY.
        Dim div As Integer
        Dim ret As Integer
        ' Eight-digit yyyyMMdd text that is always January 1 of the record's year.
        Dim 年度K As String
        ' Declared as String, so the parsed date is converted to text under Option Strict Off, and
        ' that text is what gets stored in NENDO and compared with the bounds.
        Dim 年度 As String
        ' g1 holds the 80 record-type 05 values from rows 8 to 87 of the current column, and g2 to
        ' g4 hold the REC 06, 07 and 08 values; each is read in blocks of nine fields per
        ' category.
        Dim g1() As String
        Dim g2() As String
        Dim g3() As String
        Dim g4() As String
        ' Category kept as text. Comparisons such as 種別 = 19 work only because Option Strict Off
        ' converts it to a number.
        Dim 種別 As String
        Dim chkkey As String
        Dim w市町村周期 As String
        ' Business code of the current category's block; its first six characters are split into
        ' J0002 to J0004.
        Dim w事業CD As String

        Try
            ' Without the work array there is nothing to copy, so the method reports False instead
            ' of throwing.
            If JISYFDW2 Is Nothing Then
                rtn = False
                Exit Function
            End If

            SQL = ""
            ' Because categories form the outer loop, every column is scanned 18 times, and its
            ' lookups and string building run again on each pass.
            For div = 19 To 36
                'レコードタイプ
                For cnt = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column with an empty year ends the scan for this category, so
                    ' columns after a gap are never read. The year is the two-digit value plus
                    ' 2000, for example "23" becomes 2023, then "20230101", and then January 1,
                    ' 2023.
                    If JISYFDW2(0, cnt) Is Nothing OrElse JISYFDW2(0, cnt) = "" Then
                        Exit For
                    End If
                    年度K = (Val(JISYFDW2(0, cnt)) + 2000).ToString("0000") & "0101"
                    年度 = DateTime.Parse(年度K.Substring(0, 4) & "/" & 年度K.Substring(4, 2) & "/" & 年度K.Substring(6, 2))
                    ' A column qualifies only when row 7 holds the form id Y07032F, row 3 holds
                    ' record type 05, and its year text falls inside the bounds under string
                    ' comparison. The bounds must therefore use the same text form as 年度. `And`
                    ' does not short-circuit, so all of these tests are always evaluated.
                    If JISYFDW2(7, cnt) = "Y07032F" And JISYFDW2(3, cnt) = "05" And 年度 >= g開始年度 And 年度 <= g終了年度 Then
                        ' The prefecture in the key comes from the argument, not from the column's
                        ' own TCD in row 1. The column's TCD is used only in the ワーク参照1 filters.
                        w市町村周期 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        種別 = CStr(div)
                        ' CHKKEY is the match key for update-or-insert. For example, year 2023,
                        ' prefecture "13", HCD "101" and category 21 give "20230000001310121". The
                        ' insurer code goes into the key as three digits, so "5" and "005" give the
                        ' same key.
                        chkkey = DateTime.Parse(年度).ToString("yyyy") & "000000" & w市町村周期 & Val(JISYFDW2(2, cnt)).ToString("000") & Integer.Parse(種別).ToString("00")
                        ' Rows are built only when ワーク有 returns True for this column's HCD against
                        ' 保険者マスタ with SEL=1. The three ワーク参照1 calls that follow use the same
                        ' NENDO, TCD and HCD and differ only in REC 06, 07 or 08, with cnt + 1 as
                        ' their last argument.
                        If ワーク有(JISYFDW2(2, cnt), "保険者マスタ", "HCD", "SEL=1") Then
                            'レコードタイプ　1　＝＞　個別ダイジェスト
                            g1 = New String() {JISYFDW2(8, cnt), JISYFDW2(9, cnt), JISYFDW2(10, cnt), JISYFDW2(11, cnt), JISYFDW2(12, cnt), _
                                               JISYFDW2(13, cnt), JISYFDW2(14, cnt), JISYFDW2(15, cnt), JISYFDW2(16, cnt), JISYFDW2(17, cnt), _
                                               JISYFDW2(18, cnt), JISYFDW2(19, cnt), JISYFDW2(20, cnt), JISYFDW2(21, cnt), JISYFDW2(22, cnt), _
                                               JISYFDW2(23, cnt), JISYFDW2(24, cnt), JISYFDW2(25, cnt), JISYFDW2(26, cnt), JISYFDW2(27, cnt), _
                                               JISYFDW2(28, cnt), JISYFDW2(29, cnt), JISYFDW2(30, cnt), JISYFDW2(31, cnt), JISYFDW2(32, cnt), _
                                               JISYFDW2(33, cnt), JISYFDW2(34, cnt), JISYFDW2(35, cnt), JISYFDW2(36, cnt), JISYFDW2(37, cnt), _
                                               JISYFDW2(38, cnt), JISYFDW2(39, cnt), JISYFDW2(40, cnt), JISYFDW2(41, cnt), JISYFDW2(42, cnt), _
                                               JISYFDW2(43, cnt), JISYFDW2(44, cnt), JISYFDW2(45, cnt), JISYFDW2(46, cnt), JISYFDW2(47, cnt), _
                                               JISYFDW2(48, cnt), JISYFDW2(49, cnt), JISYFDW2(50, cnt), JISYFDW2(51, cnt), JISYFDW2(52, cnt), _
                                               JISYFDW2(53, cnt), JISYFDW2(54, cnt), JISYFDW2(55, cnt), JISYFDW2(56, cnt), JISYFDW2(57, cnt), _
                                               JISYFDW2(58, cnt), JISYFDW2(59, cnt), JISYFDW2(60, cnt), JISYFDW2(61, cnt), JISYFDW2(62, cnt), _
                                               JISYFDW2(63, cnt), JISYFDW2(64, cnt), JISYFDW2(65, cnt), JISYFDW2(66, cnt), JISYFDW2(67, cnt), _
                                               JISYFDW2(68, cnt), JISYFDW2(69, cnt), JISYFDW2(70, cnt), JISYFDW2(71, cnt), JISYFDW2(72, cnt), _
                                               JISYFDW2(73, cnt), JISYFDW2(74, cnt), JISYFDW2(75, cnt), JISYFDW2(76, cnt), JISYFDW2(77, cnt), _
                                               JISYFDW2(78, cnt), JISYFDW2(79, cnt), JISYFDW2(80, cnt), JISYFDW2(81, cnt), JISYFDW2(82, cnt), _
                                               JISYFDW2(83, cnt), JISYFDW2(84, cnt), JISYFDW2(85, cnt), JISYFDW2(86, cnt), JISYFDW2(87, cnt)}
                            'レコードタイプ　2　＝＞　個別ダイジェスト
                            g2 = ワーク参照1("JISYFDW2", "DATA[]", _
                                           "様式=Y07032F AND REC=06" _
                                           & " AND NENDO=" & JISYFDW2(0, cnt) _
                                           & " AND TCD=" & JISYFDW2(1, cnt) _
                                           & " AND HCD=" & JISYFDW2(2, cnt), _
                                           cnt + 1)
                            'レコードタイプ　3　＝＞　個別ダイジェスト
                            g3 = ワーク参照1("JISYFDW2", "DATA[]", _
                                       "様式=Y07032F AND REC=07" _
                                       & " AND NENDO=" & JISYFDW2(0, cnt) _
                                       & " AND TCD=" & JISYFDW2(1, cnt) _
                                       & " AND HCD=" & JISYFDW2(2, cnt), _
                                           cnt + 1)
                            'レコードタイプ　4　＝＞　個別ダイジェスト
                            g4 = ワーク参照1("JISYFDW2", "DATA[]", _
                                       "様式=Y07032F AND REC=08" _
                                       & " AND NENDO=" & JISYFDW2(0, cnt) _
                                       & " AND TCD=" & JISYFDW2(1, cnt) _
                                       & " AND HCD=" & JISYFDW2(2, cnt), _
                                           cnt + 1)
                            ' Categories 19 to 25 read g1 at offsets 0, 9, ... 54, categories 26
                            ' and 27 read g2 at 0 and 9, categories 28 to 34 read g3 at 0 to 54,
                            ' and categories 35 and 36 read g4 at 0 and 9. The block's first field
                            ' is the business code. For example, category 21 takes g1(18), and its
                            ' numeric fields are g1(19) to g1(26). The final " " default is never
                            ' reached, because div stays between 19 and 36.
                            w事業CD = If(種別 = 19, g1(0), If(種別 = 20, g1(9), If(種別 = 21, g1(18), If(種別 = 22, g1(27), If(種別 = 23, g1(36), _
                                      If(種別 = 24, g1(45), If(種別 = 25, g1(54), If(種別 = 26, g2(0), If(種別 = 27, g2(9), If(種別 = 28, g3(0), _
                                      If(種別 = 29, g3(9), If(種別 = 30, g3(18), If(種別 = 31, g3(27), If(種別 = 32, g3(36), If(種別 = 33, g3(45), _
                                      If(種別 = 34, g3(54), If(種別 = 35, g4(0), If(種別 = 36, g4(9), " "))))))))))))))))))
                            '種別毎クリア
                            SQL = ""
                            ' The UPDATE rewrites every column of the row matching CHKKEY,
                            ' including the key's own parts, so a rerun replaces the earlier
                            ' values completely.
                            SQL = SQL & "UPDATE JISY08F111"
                            SQL = SQL & "   SET "
                            SQL = SQL & "NENDO = '" & 年度 & "'"
                            ' TUKI is always cleared to null for these annual rows.
                            SQL = SQL & ",TUKI = null"
                            ' Val drops leading zeros, so the argument "01" stores TCD 1 while
                            ' CHKKEY keeps "01".
                            SQL = SQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD goes out as unquoted three-digit text, so "5" and "005" both
                            ' produce 005.
                            SQL = SQL & ",HCD = " & Val(JISYFDW2(2, cnt)).ToString("000")
                            SQL = SQL & ",DIV = " & 種別
                            SQL = SQL & ",CHKKEY = '" & EscapeSqlText(chkkey) & "'"
                            ' J0001 repeats the business-code selection of w事業CD, trimmed; it is
                            ' empty when the block's code is blank.
                            SQL = SQL & ",J0001 = '" & EscapeSqlText(If(種別 = 19, g1(0), If(種別 = 20, g1(9), If(種別 = 21, g1(18), If(種別 = 22, g1(27), If(種別 = 23, g1(36), _
                                                       If(種別 = 24, g1(45), If(種別 = 25, g1(54), If(種別 = 26, g2(0), If(種別 = 27, g2(9), If(種別 = 28, g3(0), _
                                                       If(種別 = 29, g3(9), If(種別 = 30, g3(18), If(種別 = 31, g3(27), If(種別 = 32, g3(36), If(種別 = 33, g3(45), _
                                                       If(種別 = 34, g3(54), If(種別 = 35, g4(0), If(種別 = 36, g4(9), " ")))))))))))))))))).Trim) & "'"
                            ' J0002 to J0004 are the two-character slices at positions 0, 2 and 4,
                            ' for example "123456" gives "12", "34" and "56". A non-blank code
                            ' shorter than six characters makes Substring throw, and the Catch
                            ' below rethrows that error.
                            SQL = SQL & ",J0002 = '" & EscapeSqlText(If(w事業CD.Trim <> "", w事業CD.Substring(0, 2).Trim, "")) & "'"
                            SQL = SQL & ",J0003 = '" & EscapeSqlText(If(w事業CD.Trim <> "", w事業CD.Substring(2, 2).Trim, "")) & "'"
                            SQL = SQL & ",J0004 = '" & EscapeSqlText(If(w事業CD.Trim <> "", w事業CD.Substring(4, 2).Trim, "")) & "'"
                            ' 年度K is always at least eight characters, so in practice the name
                            ' lookup depends only on whether a business code is present. The name
                            ' is the 中名称 found in 附表事業名 for this NENDO, 区分=2 and the trimmed code.
                            If 年度K.Trim <> "" And w事業CD.Trim <> "" Then
                                SQL = SQL & ",J0010 = '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & EscapeSqlText(w事業CD.Trim) & "'")) & "'"
                            Else
                                ' A blank business code stores an empty name rather than calling
                                ' Refer.
                                SQL = SQL & ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take block offsets +1 to +5, for example g1(19) to
                            ' g1(23) for category 21. Val turns blank or non-numeric text into 0.
                            SQL = SQL & ",J0011 = " & If(種別 = 19, Val(g1(1)), If(種別 = 20, Val(g1(10)), If(種別 = 21, Val(g1(19)), If(種別 = 22, Val(g1(28)), If(種別 = 23, Val(g1(37)), _
                                                      If(種別 = 24, Val(g1(46)), If(種別 = 25, Val(g1(55)), If(種別 = 26, Val(g2(1)), If(種別 = 27, Val(g2(10)), If(種別 = 28, Val(g3(1)), _
                                                      If(種別 = 29, Val(g3(10)), If(種別 = 30, Val(g3(19)), If(種別 = 31, Val(g3(28)), If(種別 = 32, Val(g3(37)), If(種別 = 33, Val(g3(46)), _
                                                      If(種別 = 34, Val(g3(55)), If(種別 = 35, Val(g4(1)), If(種別 = 36, Val(g4(10)), 0))))))))))))))))))
                            SQL = SQL & ",J0012 = " & If(種別 = 19, Val(g1(2)), If(種別 = 20, Val(g1(11)), If(種別 = 21, Val(g1(20)), If(種別 = 22, Val(g1(29)), If(種別 = 23, Val(g1(38)), _
                                                      If(種別 = 24, Val(g1(47)), If(種別 = 25, Val(g1(56)), If(種別 = 26, Val(g2(2)), If(種別 = 27, Val(g2(11)), If(種別 = 28, Val(g3(2)), _
                                                      If(種別 = 29, Val(g3(11)), If(種別 = 30, Val(g3(20)), If(種別 = 31, Val(g3(29)), If(種別 = 32, Val(g3(38)), If(種別 = 33, Val(g3(47)), _
                                                      If(種別 = 34, Val(g3(56)), If(種別 = 35, Val(g4(2)), If(種別 = 36, Val(g4(11)), 0))))))))))))))))))
                            SQL = SQL & ",J0013 = " & If(種別 = 19, Val(g1(3)), If(種別 = 20, Val(g1(12)), If(種別 = 21, Val(g1(21)), If(種別 = 22, Val(g1(30)), If(種別 = 23, Val(g1(39)), _
                                                      If(種別 = 24, Val(g1(48)), If(種別 = 25, Val(g1(57)), If(種別 = 26, Val(g2(3)), If(種別 = 27, Val(g2(12)), If(種別 = 28, Val(g3(3)), _
                                                      If(種別 = 29, Val(g3(12)), If(種別 = 30, Val(g3(21)), If(種別 = 31, Val(g3(30)), If(種別 = 32, Val(g3(39)), If(種別 = 33, Val(g3(48)), _
                                                      If(種別 = 34, Val(g3(57)), If(種別 = 35, Val(g4(3)), If(種別 = 36, Val(g4(12)), 0))))))))))))))))))
                            SQL = SQL & ",J0014 = " & If(種別 = 19, Val(g1(4)), If(種別 = 20, Val(g1(13)), If(種別 = 21, Val(g1(22)), If(種別 = 22, Val(g1(31)), If(種別 = 23, Val(g1(40)), _
                                                      If(種別 = 24, Val(g1(49)), If(種別 = 25, Val(g1(58)), If(種別 = 26, Val(g2(4)), If(種別 = 27, Val(g2(13)), If(種別 = 28, Val(g3(4)), _
                                                      If(種別 = 29, Val(g3(13)), If(種別 = 30, Val(g3(22)), If(種別 = 31, Val(g3(31)), If(種別 = 32, Val(g3(40)), If(種別 = 33, Val(g3(49)), _
                                                      If(種別 = 34, Val(g3(58)), If(種別 = 35, Val(g4(4)), If(種別 = 36, Val(g4(13)), 0))))))))))))))))))
                            ' Offset +5 is the last plain value before the scaled J0017. Offset +6
                            ' is never mapped to J0016.
                            SQL = SQL & ",J0015 = " & If(種別 = 19, Val(g1(5)), If(種別 = 20, Val(g1(14)), If(種別 = 21, Val(g1(23)), If(種別 = 22, Val(g1(32)), If(種別 = 23, Val(g1(41)), _
                                                      If(種別 = 24, Val(g1(50)), If(種別 = 25, Val(g1(59)), If(種別 = 26, Val(g2(5)), If(種別 = 27, Val(g2(14)), If(種別 = 28, Val(g3(5)), _
                                                      If(種別 = 29, Val(g3(14)), If(種別 = 30, Val(g3(23)), If(種別 = 31, Val(g3(32)), If(種別 = 32, Val(g3(41)), If(種別 = 33, Val(g3(50)), _
                                                      If(種別 = 34, Val(g3(59)), If(種別 = 35, Val(g4(5)), If(種別 = 36, Val(g4(14)), 0))))))))))))))))))
                            ' J0016 is always written as 0 and is not read from the source.
                            SQL = SQL & ",J0016 = 0"
                            ' Offset +6 is divided by 100000, so the text "150000" is stored as
                            ' 1.5 and a blank field as 0.
                            SQL = SQL & ",J0017 = " & If(種別 = 19, Val(g1(6)) / 100000, If(種別 = 20, Val(g1(15)) / 100000, If(種別 = 21, Val(g1(24)) / 100000, If(種別 = 22, Val(g1(33)) / 100000, If(種別 = 23, Val(g1(42)) / 100000, _
                                                      If(種別 = 24, Val(g1(51)) / 100000, If(種別 = 25, Val(g1(60)) / 100000, If(種別 = 26, Val(g2(6)) / 100000, If(種別 = 27, Val(g2(15)) / 100000, If(種別 = 28, Val(g3(6)) / 100000, _
                                                      If(種別 = 29, Val(g3(15)) / 100000, If(種別 = 30, Val(g3(24)) / 100000, If(種別 = 31, Val(g3(33)) / 100000, If(種別 = 32, Val(g3(42)) / 100000, If(種別 = 33, Val(g3(51)) / 100000, _
                                                      If(種別 = 34, Val(g3(60)) / 100000, If(種別 = 35, Val(g4(6)) / 100000, If(種別 = 36, Val(g4(15)) / 100000, 0))))))))))))))))))
                            ' J0018 and J0019 take offsets +7 and +8, which complete the
                            ' nine-field block.
                            SQL = SQL & ",J0018 = " & If(種別 = 19, Val(g1(7)), If(種別 = 20, Val(g1(16)), If(種別 = 21, Val(g1(25)), If(種別 = 22, Val(g1(34)), If(種別 = 23, Val(g1(43)), _
                                                      If(種別 = 24, Val(g1(52)), If(種別 = 25, Val(g1(61)), If(種別 = 26, Val(g2(7)), If(種別 = 27, Val(g2(16)), If(種別 = 28, Val(g3(7)), _
                                                      If(種別 = 29, Val(g3(16)), If(種別 = 30, Val(g3(25)), If(種別 = 31, Val(g3(34)), If(種別 = 32, Val(g3(43)), If(種別 = 33, Val(g3(52)), _
                                                      If(種別 = 34, Val(g3(61)), If(種別 = 35, Val(g4(7)), If(種別 = 36, Val(g4(16)), 0))))))))))))))))))
                            SQL = SQL & ",J0019 = " & If(種別 = 19, Val(g1(8)), If(種別 = 20, Val(g1(17)), If(種別 = 21, Val(g1(26)), If(種別 = 22, Val(g1(35)), If(種別 = 23, Val(g1(44)), _
                                                      If(種別 = 24, Val(g1(53)), If(種別 = 25, Val(g1(62)), If(種別 = 26, Val(g2(8)), If(種別 = 27, Val(g2(17)), If(種別 = 28, Val(g3(8)), _
                                                      If(種別 = 29, Val(g3(17)), If(種別 = 30, Val(g3(26)), If(種別 = 31, Val(g3(35)), If(種別 = 32, Val(g3(44)), If(種別 = 33, Val(g3(53)), _
                                                      If(種別 = 34, Val(g3(62)), If(種別 = 35, Val(g4(8)), If(種別 = 36, Val(g4(17)), 0))))))))))))))))))
                            ' Each write resets SEL to 0, whatever the row held before.
                            SQL = SQL & ",SEL = 0"
                            ' CDATE is today's date converted to text and quoted.
                            SQL = SQL & ",CDATE = '" & Date.Today & "'"
                            SQL = SQL & " WHERE "
                            ' The match uses CHKKEY only. Two columns that give the same year, HCD
                            ' and category overwrite each other, and the later column wins.
                            SQL = SQL & "CHKKEY = '" & EscapeSqlText(chkkey) & "'"
                            ' A result of zero or less from ExecuteSql5 is taken to mean no row
                            ' matched, and only then is the row inserted.
                            If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                                '種別毎インサート
                                SQL = ""
                                ' The column list must stay in the same order as the VALUES clause
                                ' built below. Both follow the UPDATE's SET order.
                                SQL = SQL & "Insert Into JISY08F111"
                                SQL = SQL & "  ("
                                SQL = SQL & "NENDO"
                                SQL = SQL & ",TUKI"
                                SQL = SQL & ",TCD"
                                SQL = SQL & ",HCD"
                                SQL = SQL & ",DIV"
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
                                SQL = SQL & ") Values " & " ("
                                ' NENDO gets the same year text as in the UPDATE.
                                SQL = SQL & " '" & 年度 & "'"
                                SQL = SQL & ", " & "null"
                                ' TCD and HCD are formatted exactly as in the UPDATE, so a later
                                ' UPDATE finds this row through its CHKKEY.
                                SQL = SQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                SQL = SQL & "," & Val(JISYFDW2(2, cnt)).ToString("000")
                                SQL = SQL & "," & 種別
                                SQL = SQL & ",'" & EscapeSqlText(chkkey) & "'"
                                ' J0001 uses the same trimmed business-code selection as the
                                ' UPDATE.
                                SQL = SQL & ", '" & EscapeSqlText(If(種別 = 19, g1(0), If(種別 = 20, g1(9), If(種別 = 21, g1(18), If(種別 = 22, g1(27), If(種別 = 23, g1(36), _
                                                    If(種別 = 24, g1(45), If(種別 = 25, g1(54), If(種別 = 26, g2(0), If(種別 = 27, g2(9), If(種別 = 28, g3(0), _
                                                    If(種別 = 29, g3(9), If(種別 = 30, g3(18), If(種別 = 31, g3(27), If(種別 = 32, g3(36), If(種別 = 33, g3(45), _
                                                    If(種別 = 34, g3(54), If(種別 = 35, g4(0), If(種別 = 36, g4(9), " ")))))))))))))))))).Trim) & "'"
                                ' These slices have the same six-character requirement as the
                                ' UPDATE branch.
                                SQL = SQL & ",'" & EscapeSqlText(If(w事業CD.Trim <> "", w事業CD.Substring(0, 2).Trim, "")) & "'"
                                SQL = SQL & ",'" & EscapeSqlText(If(w事業CD.Trim <> "", w事業CD.Substring(2, 2).Trim, "")) & "'"
                                SQL = SQL & ",'" & EscapeSqlText(If(w事業CD.Trim <> "", w事業CD.Substring(4, 2).Trim, "")) & "'"
                                ' The name lookup matches the UPDATE branch, so an inserted row
                                ' and an updated row carry the same J0010.
                                If 年度K.Trim <> "" And w事業CD.Trim <> "" Then
                                    SQL = SQL & ", '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & EscapeSqlText(w事業CD.Trim) & "'")) & "'"
                                Else
                                    SQL = SQL & ",''"
                                End If
                                ' The VALUES entries for J0011 to J0015 use the same block offsets
                                ' +1 to +5 as the UPDATE.
                                SQL = SQL & "," & If(種別 = 19, Val(g1(1)), If(種別 = 20, Val(g1(10)), If(種別 = 21, Val(g1(19)), If(種別 = 22, Val(g1(28)), If(種別 = 23, Val(g1(37)), _
                                                  If(種別 = 24, Val(g1(46)), If(種別 = 25, Val(g1(55)), If(種別 = 26, Val(g2(1)), If(種別 = 27, Val(g2(10)), If(種別 = 28, Val(g3(1)), _
                                                  If(種別 = 29, Val(g3(10)), If(種別 = 30, Val(g3(19)), If(種別 = 31, Val(g3(28)), If(種別 = 32, Val(g3(37)), If(種別 = 33, Val(g3(46)), _
                                                  If(種別 = 34, Val(g3(55)), If(種別 = 35, Val(g4(1)), If(種別 = 36, Val(g4(10)), 0))))))))))))))))))
                                SQL = SQL & "," & If(種別 = 19, Val(g1(2)), If(種別 = 20, Val(g1(11)), If(種別 = 21, Val(g1(20)), If(種別 = 22, Val(g1(29)), If(種別 = 23, Val(g1(38)), _
                                                  If(種別 = 24, Val(g1(47)), If(種別 = 25, Val(g1(56)), If(種別 = 26, Val(g2(2)), If(種別 = 27, Val(g2(11)), If(種別 = 28, Val(g3(2)), _
                                                  If(種別 = 29, Val(g3(11)), If(種別 = 30, Val(g3(20)), If(種別 = 31, Val(g3(29)), If(種別 = 32, Val(g3(38)), If(種別 = 33, Val(g3(47)), _
                                                  If(種別 = 34, Val(g3(56)), If(種別 = 35, Val(g4(2)), If(種別 = 36, Val(g4(11)), 0))))))))))))))))))
                                SQL = SQL & "," & If(種別 = 19, Val(g1(3)), If(種別 = 20, Val(g1(12)), If(種別 = 21, Val(g1(21)), If(種別 = 22, Val(g1(30)), If(種別 = 23, Val(g1(39)), _
                                                  If(種別 = 24, Val(g1(48)), If(種別 = 25, Val(g1(57)), If(種別 = 26, Val(g2(3)), If(種別 = 27, Val(g2(12)), If(種別 = 28, Val(g3(3)), _
                                                  If(種別 = 29, Val(g3(12)), If(種別 = 30, Val(g3(21)), If(種別 = 31, Val(g3(30)), If(種別 = 32, Val(g3(39)), If(種別 = 33, Val(g3(48)), _
                                                  If(種別 = 34, Val(g3(57)), If(種別 = 35, Val(g4(3)), If(種別 = 36, Val(g4(12)), 0))))))))))))))))))
                                SQL = SQL & "," & If(種別 = 19, Val(g1(4)), If(種別 = 20, Val(g1(13)), If(種別 = 21, Val(g1(22)), If(種別 = 22, Val(g1(31)), If(種別 = 23, Val(g1(40)), _
                                                  If(種別 = 24, Val(g1(49)), If(種別 = 25, Val(g1(58)), If(種別 = 26, Val(g2(4)), If(種別 = 27, Val(g2(13)), If(種別 = 28, Val(g3(4)), _
                                                  If(種別 = 29, Val(g3(13)), If(種別 = 30, Val(g3(22)), If(種別 = 31, Val(g3(31)), If(種別 = 32, Val(g3(40)), If(種別 = 33, Val(g3(49)), _
                                                  If(種別 = 34, Val(g3(58)), If(種別 = 35, Val(g4(4)), If(種別 = 36, Val(g4(13)), 0))))))))))))))))))
                                SQL = SQL & "," & If(種別 = 19, Val(g1(5)), If(種別 = 20, Val(g1(14)), If(種別 = 21, Val(g1(23)), If(種別 = 22, Val(g1(32)), If(種別 = 23, Val(g1(41)), _
                                                  If(種別 = 24, Val(g1(50)), If(種別 = 25, Val(g1(59)), If(種別 = 26, Val(g2(5)), If(種別 = 27, Val(g2(14)), If(種別 = 28, Val(g3(5)), _
                                                  If(種別 = 29, Val(g3(14)), If(種別 = 30, Val(g3(23)), If(種別 = 31, Val(g3(32)), If(種別 = 32, Val(g3(41)), If(種別 = 33, Val(g3(50)), _
                                                  If(種別 = 34, Val(g3(59)), If(種別 = 35, Val(g4(5)), If(種別 = 36, Val(g4(14)), 0))))))))))))))))))
                                ' Fixed 0 for J0016, matching the UPDATE.
                                SQL = SQL & "," & "0"
                                ' J0017 is scaled by 100000 here as well.
                                SQL = SQL & "," & If(種別 = 19, Val(g1(6)) / 100000, If(種別 = 20, Val(g1(15)) / 100000, If(種別 = 21, Val(g1(24)) / 100000, If(種別 = 22, Val(g1(33)) / 100000, If(種別 = 23, Val(g1(42)) / 100000, _
                                                  If(種別 = 24, Val(g1(51)) / 100000, If(種別 = 25, Val(g1(60)) / 100000, If(種別 = 26, Val(g2(6)) / 100000, If(種別 = 27, Val(g2(15)) / 100000, If(種別 = 28, Val(g3(6)) / 100000, _
                                                  If(種別 = 29, Val(g3(15)) / 100000, If(種別 = 30, Val(g3(24)) / 100000, If(種別 = 31, Val(g3(33)) / 100000, If(種別 = 32, Val(g3(42)) / 100000, If(種別 = 33, Val(g3(51)) / 100000, _
                                                  If(種別 = 34, Val(g3(60)) / 100000, If(種別 = 35, Val(g4(6)) / 100000, If(種別 = 36, Val(g4(15)) / 100000, 0))))))))))))))))))
                                SQL = SQL & "," & If(種別 = 19, Val(g1(7)), If(種別 = 20, Val(g1(16)), If(種別 = 21, Val(g1(25)), If(種別 = 22, Val(g1(34)), If(種別 = 23, Val(g1(43)), _
                                                  If(種別 = 24, Val(g1(52)), If(種別 = 25, Val(g1(61)), If(種別 = 26, Val(g2(7)), If(種別 = 27, Val(g2(16)), If(種別 = 28, Val(g3(7)), _
                                                  If(種別 = 29, Val(g3(16)), If(種別 = 30, Val(g3(25)), If(種別 = 31, Val(g3(34)), If(種別 = 32, Val(g3(43)), If(種別 = 33, Val(g3(52)), _
                                                  If(種別 = 34, Val(g3(61)), If(種別 = 35, Val(g4(7)), If(種別 = 36, Val(g4(16)), 0))))))))))))))))))
                                SQL = SQL & "," & If(種別 = 19, Val(g1(8)), If(種別 = 20, Val(g1(17)), If(種別 = 21, Val(g1(26)), If(種別 = 22, Val(g1(35)), If(種別 = 23, Val(g1(44)), _
                                                  If(種別 = 24, Val(g1(53)), If(種別 = 25, Val(g1(62)), If(種別 = 26, Val(g2(8)), If(種別 = 27, Val(g2(17)), If(種別 = 28, Val(g3(8)), _
                                                  If(種別 = 29, Val(g3(17)), If(種別 = 30, Val(g3(26)), If(種別 = 31, Val(g3(35)), If(種別 = 32, Val(g3(44)), If(種別 = 33, Val(g3(53)), _
                                                  If(種別 = 34, Val(g3(62)), If(種別 = 35, Val(g4(8)), If(種別 = 36, Val(g4(17)), 0))))))))))))))))))
                                ' Fixed 0 for SEL, so new rows start in the same state as updated
                                ' ones.
                                SQL = SQL & "," & "0"
                                ' Fills CDATE with today's date text, in the same form as the
                                ' UPDATE.
                                SQL = SQL & ", '" & Date.Today & "'"
                                SQL = SQL & ")"
                                ' The INSERT's result is stored in ret, and processing moves on to
                                ' the next column whatever that value is.
                                ret = dbj.ExecuteSql5(SQL)
                            End If
                        End If
                    End If
                Next cnt
            Next div

        Catch ex As Exception
            ' Rethrows with the method name prefixed and the original exception kept as
            ' InnerException. Rows already written before the failure stay written.
            Throw New Exception("DJIY07032F12 " & ex.Message, ex)
        End Try
        ' Reached only after both loops complete; a column that does not qualify is skipped, not
        ' treated as a failure.
        rtn = True
        Return rtn
    End Function

    ''' <summary>
    ''' Makes a value safe to place between single quotes in the SQL built above.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As Object) As String
        ' Nothing and DBNull become an empty string, so a missing lookup result stores '' rather
        ' than causing an error.
        If value Is Nothing OrElse IsDBNull(value) Then
            Return ""
        End If
        ' Any other value is converted with CStr, and each single quote is doubled, so a'b becomes
        ' a''b.
        Return CStr(value).Replace("'", "''")
    End Function
End Class
