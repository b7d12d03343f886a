' Copies per-year tables from the in-memory work grid JISYFDW2 into the table JISY08F31D, writing
' one row per year, prefecture, insurer and item number 19 to 36. For each item, the method walks
' the grid's columns and keeps those whose form is Y07034F, whose record is 05 and whose year is
' in range. It takes the item's group of nine values either from that column or from the REC 06,
' 07 or 08 columns found through ワーク参照1. Each row is written by an UPDATE on a composite key; when
' that changes nothing, the same values are INSERTed. QuoteSqlText escapes the text values placed
' in both statements.
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 指定した都道府県の障害老人自立度別の市町村数を作成します。(B-009-700-12)
    ''' </summary>
    ''' <param name="g開始年度">年度</param>
    ''' <param name="g終了年度">年度</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <returns>True:作成完了 False:作成未完了</returns>
    Public Function DJIY07034F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False unless the whole loop finishes. A failure inside the Try is
        ' rethrown rather than returned, so a caller sees either True or an exception once the
        ' grid exists.
        DJIY07034F12 = False

        Try

            ' With no grid there is nothing to read, so the method returns False before any SQL is
            ' built.
            If JISYFDW2 Is Nothing = True Then
                DJIY07034F12 = False
                Exit Function
            End If

            ' This one buffer holds the UPDATE and then, when needed, the INSERT. It is reset
            ' before each statement.
            Dim SQLCmd As String = ""

            '<<項番：19>>
            '介護給付_要支援
            '　01.都道府県の現在の人口
            '　02.市町村数
            '　03.認定者数
            '　04.Ⅰ市町村数
            '　05.Ⅱ市町村数
            '　06.Ⅱａ市町村数
            '　07.Ⅱｂ市町村数
            '　08.Ⅲ市町村数
            '　09.Ⅳ市町村数
            '　10.Ｍ市町村数


            For tIdx As Integer = 19 To 36

                ' The outer loop runs over items and this loop runs over columns, so every
                ' matching column is visited once per item. Each visit makes its own row.
                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' Scanning stops at the first column whose row 0 is empty or Nothing. Any
                    ' columns after a gap are never read, so the data must run from column 0
                    ' without gaps.
                    If JISYFDW2(0, i) Is Nothing = True OrElse JISYFDW2(0, i) = "" Then
                        Exit For
                    End If

                    ' Row 0 holds a year offset from 2000. For example "23" gives 23 + 2000 =
                    ' 2023, so the result is "20230101". A non-numeric value gives Val 0 and so
                    ' "20000101". A full year such as "2023" would give "40230101".
                    Dim W作成年月日 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                    ' The parsed Date is stored in a String, so W年度 holds the date's text form.
                    ' That text is written to NENDO, used in the lookups and compared with the
                    ' arguments.
                    Dim W年度 As String = Date.Parse(W作成年月日.Substring(0, 4) & "/" & W作成年月日.Substring(4, 2) & "/" & W作成年月日.Substring(6, 2))
                    ' Only form Y07034F with record 05 is processed here. The range test compares
                    ' strings, not dates, so the start and end arguments must be given in the same
                    ' text form as W年度.
                    If JISYFDW2(7, i) = "Y07034F" And JISYFDW2(3, i) = "05" And W年度 >= g開始年度 And W年度 <= g終了年度 Then

                        ' The prefecture comes from the argument, not from row 1 of the column.
                        ' The follow-up lookups for WB, WC and WD still match row 1 of column i.
                        Dim W都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' W項番 is the item number as text, for example "19". It is compared with
                        ' integers in the If chains and placed unquoted into DIV.
                        Dim W項番 As String = tIdx
                        ' Example: year 2023, prefecture "13", HCD "101", item 19 gives
                        ' "20230000001310119". The insurer code goes into the key as three digits,
                        ' so "5" and "005" give the same key.
                        Dim wKEY As String = Date.Parse(W年度).ToString("yyyy") & "000000" & W都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(W項番).ToString("00")

                        ' A column is written only when ワーク有 returns True for its HCD value
                        ' against 保険者マスタ with the condition SEL=1. Otherwise it is skipped for
                        ' this item.
                        If ワーク有(JISYFDW2(2, i),
                                "保険者マスタ", "HCD", "SEL=1") = True Then

                            ' WA holds rows 8 to 87 of column i, so WA(k) is row k + 8. Items 19
                            ' to 25 each read a block of nine from it, starting at offsets 0, 9,
                            ' 18, 27, 36, 45 and 54.
                            Dim WA() As String = {JISYFDW2(8, i),
                                                  JISYFDW2(9, i),
                                                  JISYFDW2(10, i),
                                                  JISYFDW2(11, i),
                                                  JISYFDW2(12, i),
                                                  JISYFDW2(13, i),
                                                  JISYFDW2(14, i),
                                                  JISYFDW2(15, i),
                                                  JISYFDW2(16, i),
                                                  JISYFDW2(17, i),
                                                  JISYFDW2(18, i),
                                                  JISYFDW2(19, i),
                                                  JISYFDW2(20, i),
                                                  JISYFDW2(21, i),
                                                  JISYFDW2(22, i),
                                                  JISYFDW2(23, i),
                                                  JISYFDW2(24, i),
                                                  JISYFDW2(25, i),
                                                  JISYFDW2(26, i),
                                                  JISYFDW2(27, i),
                                                  JISYFDW2(28, i),
                                                  JISYFDW2(29, i),
                                                  JISYFDW2(30, i),
                                                  JISYFDW2(31, i),
                                                  JISYFDW2(32, i),
                                                  JISYFDW2(33, i),
                                                  JISYFDW2(34, i),
                                                  JISYFDW2(35, i),
                                                  JISYFDW2(36, i),
                                                  JISYFDW2(37, i),
                                                  JISYFDW2(38, i),
                                                  JISYFDW2(39, i),
                                                  JISYFDW2(40, i),
                                                  JISYFDW2(41, i),
                                                  JISYFDW2(42, i),
                                                  JISYFDW2(43, i),
                                                  JISYFDW2(44, i),
                                                  JISYFDW2(45, i),
                                                  JISYFDW2(46, i),
                                                  JISYFDW2(47, i),
                                                  JISYFDW2(48, i),
                                                  JISYFDW2(49, i),
                                                  JISYFDW2(50, i),
                                                  JISYFDW2(51, i),
                                                  JISYFDW2(52, i),
                                                  JISYFDW2(53, i),
                                                  JISYFDW2(54, i),
                                                  JISYFDW2(55, i),
                                                  JISYFDW2(56, i),
                                                  JISYFDW2(57, i),
                                                  JISYFDW2(58, i),
                                                  JISYFDW2(59, i),
                                                  JISYFDW2(60, i),
                                                  JISYFDW2(61, i),
                                                  JISYFDW2(62, i),
                                                  JISYFDW2(63, i),
                                                  JISYFDW2(64, i),
                                                  JISYFDW2(65, i),
                                                  JISYFDW2(66, i),
                                                  JISYFDW2(67, i),
                                                  JISYFDW2(68, i),
                                                  JISYFDW2(69, i),
                                                  JISYFDW2(70, i),
                                                  JISYFDW2(71, i),
                                                  JISYFDW2(72, i),
                                                  JISYFDW2(73, i),
                                                  JISYFDW2(74, i),
                                                  JISYFDW2(75, i),
                                                  JISYFDW2(76, i),
                                                  JISYFDW2(77, i),
                                                  JISYFDW2(78, i),
                                                  JISYFDW2(79, i),
                                                  JISYFDW2(80, i),
                                                  JISYFDW2(81, i),
                                                  JISYFDW2(82, i),
                                                  JISYFDW2(83, i),
                                                  JISYFDW2(84, i),
                                                  JISYFDW2(85, i),
                                                  JISYFDW2(86, i),
                                                  JISYFDW2(87, i)}

                            '02の１行目
                            Dim WB() As String =
                                ワーク参照1("JISYFDW2", "DATA[]",
                                            "様式=Y07034F AND " &
                                            "REC=06 AND " &
                                            "NENDO=" + JISYFDW2(0, i) + " AND " &
                                            "TCD=" + JISYFDW2(1, i) + " AND " &
                                            "HCD=" + JISYFDW2(2, i),
                                            i + 1)

                            '03の１行目
                            Dim WC() As String =
                                ワーク参照1("JISYFDW2", "DATA[]",
                                            "様式=Y07034F AND " &
                                            "REC=07 AND " &
                                            "NENDO=" + JISYFDW2(0, i) + " AND " &
                                            "TCD=" + JISYFDW2(1, i) + " AND " &
                                            "HCD=" + JISYFDW2(2, i),
                                            i + 1)

                            '04の１行目
                            Dim WD() As String =
                                ワーク参照1("JISYFDW2", "DATA[]",
                                            "様式=Y07034F AND " &
                                            "REC=08 AND " &
                                            "NENDO=" + JISYFDW2(0, i) + " AND " &
                                            "TCD=" + JISYFDW2(1, i) + " AND " &
                                            "HCD=" + JISYFDW2(2, i),
                                            i + 1)

                            ' Each item maps to a nine-value block. Items 19 to 25 use WA, 26 and
                            ' 27 use WB, 28 to 34 use WC, and 35 and 36 use WD. Within a block,
                            ' offset 0 is the code, offsets 1 to 5 go to J0011 to J0015, offset 6
                            ' goes to J0017, and offsets 7 and 8 go to J0018 and J0019. For
                            ' example, item 27 reads the code from WB(9) and its numbers from
                            ' WB(10) to WB(17).
                            Dim W事業名 As String =
                                    If(W項番 = 19, WA(0),
                                    If(W項番 = 20, WA(9),
                                    If(W項番 = 21, WA(18),
                                    If(W項番 = 22, WA(27),
                                    If(W項番 = 23, WA(36),
                                    If(W項番 = 24, WA(45),
                                    If(W項番 = 25, WA(54),
                                    If(W項番 = 26, WB(0),
                                    If(W項番 = 27, WB(9),
                                    If(W項番 = 28, WC(0),
                                    If(W項番 = 29, WC(9),
                                    If(W項番 = 30, WC(18),
                                    If(W項番 = 31, WC(27),
                                    If(W項番 = 32, WC(36),
                                    If(W項番 = 33, WC(45),
                                    If(W項番 = 34, WC(54),
                                    If(W項番 = 35, WD(0),
                                    If(W項番 = 36, WD(9), " "))))))))))))))))))

                            'UPDATE JISY08F31D 実績台帳   Prefix:J0

                            SQLCmd = ""
                            ' The UPDATE is tried first and finds its row only by CHKKEY. The SET
                            ' list also rewrites NENDO, TCD, HCD and DIV, so a matched row ends up
                            ' with exactly the values an INSERT would give.
                            SQLCmd += "UPDATE JISY08F31D"
                            SQLCmd += "   SET "
                            ' The year text is placed inside quotes without QuoteSqlText. It comes
                            ' from a parsed Date, not straight from the grid.
                            SQLCmd += "NENDO = " + "'" + W年度 + "'"
                            SQLCmd += ",TUKI = " + "null"
                            ' TCD stores the numeric value of the argument, for example "013"
                            ' becomes 13. The key at CHKKEY embeds the argument's text unchanged.
                            SQLCmd += ",TCD = " + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                            ' HCD is written as a zero-padded number without quotes, for example
                            ' "5" becomes 005. This matches the three-digit part of the key.
                            SQLCmd += ",HCD = " + Val(JISYFDW2(2, i)).ToString("000")
                            SQLCmd += ",DIV = " + W項番
                            ' CHKKEY gets the same escaped key as the WHERE clause, so the row can
                            ' still be found by it afterwards.
                            SQLCmd += ",CHKKEY = " + "'" + QuoteSqlText(wKEY) + "'"
                            ' J0001 is the trimmed block code. It is chosen by the same
                            ' item-to-offset mapping as W事業名.
                            SQLCmd += ",J0001 = " + "'" + QuoteSqlText(If(W項番 = 19, WA(0), If(W項番 = 20, WA(9), If(W項番 = 21, WA(18), If(W項番 = 22, WA(27), If(W項番 = 23, WA(36), If(W項番 = 24, WA(45), If(W項番 = 25, WA(54), If(W項番 = 26, WB(0), If(W項番 = 27, WB(9), If(W項番 = 28, WC(0), If(W項番 = 29, WC(9), If(W項番 = 30, WC(18), If(W項番 = 31, WC(27), If(W項番 = 32, WC(36), If(W項番 = 33, WC(45), If(W項番 = 34, WC(54), If(W項番 = 35, WD(0), If(W項番 = 36, WD(9), " ")))))))))))))))))).Trim) + "'"
                            ' The code is cut into three 2-character parts, e.g. "123456" gives
                            ' "12", "34", "56". Cutting uses the untrimmed value, so a non-blank
                            ' code shorter than 6 characters gives shorter or empty parts.
                            SQLCmd += ",J0002 = " + "'" + QuoteSqlText(If(W事業名.Trim <> "", Mid(W事業名, 1, 2).Trim, "")) + "'"
                            SQLCmd += ",J0003 = " + "'" + QuoteSqlText(If(W事業名.Trim <> "", Mid(W事業名, 3, 2).Trim, "")) + "'"
                            SQLCmd += ",J0004 = " + "'" + QuoteSqlText(If(W事業名.Trim <> "", Mid(W事業名, 5, 2).Trim, "")) + "'"
                            ' W作成年月日 always ends with "0101" and is never blank, so only a blank
                            ' code sends J0010 to the empty branch.
                            If W作成年月日.Trim <> "" And W事業名.Trim <> "" Then
                                ' The UPDATE passes the trimmed code to this lookup, as the
                                ' INSERT does.
                                SQLCmd += ",J0010 = " + "'" + QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" + W年度 + "' AND 区分=2 AND CD='" + QuoteSqlText(W事業名.Trim) + "'")) + "'"
                            Else
                                ' With no code there is nothing to look up, so the name is stored
                                ' as an empty string.
                                SQLCmd += ",J0010 = ''"
                            End If
                            ' Each count goes through Val, so blank or non-numeric text becomes 0,
                            ' and "12abc" becomes 12. The values are written without quotes.
                            SQLCmd += ",J0011 = " & If(W項番 = 19, Val(WA(1)), If(W項番 = 20, Val(WA(10)), If(W項番 = 21, Val(WA(19)), If(W項番 = 22, Val(WA(28)), If(W項番 = 23, Val(WA(37)), If(W項番 = 24, Val(WA(46)), If(W項番 = 25, Val(WA(55)), If(W項番 = 26, Val(WB(1)), If(W項番 = 27, Val(WB(10)), If(W項番 = 28, Val(WC(1)), If(W項番 = 29, Val(WC(10)), If(W項番 = 30, Val(WC(19)), If(W項番 = 31, Val(WC(28)), If(W項番 = 32, Val(WC(37)), If(W項番 = 33, Val(WC(46)), If(W項番 = 34, Val(WC(55)), If(W項番 = 35, Val(WD(1)), If(W項番 = 36, Val(WD(10)), 0))))))))))))))))))
                            SQLCmd += ",J0012 = " & If(W項番 = 19, Val(WA(2)), If(W項番 = 20, Val(WA(11)), If(W項番 = 21, Val(WA(20)), If(W項番 = 22, Val(WA(29)), If(W項番 = 23, Val(WA(38)), If(W項番 = 24, Val(WA(47)), If(W項番 = 25, Val(WA(56)), If(W項番 = 26, Val(WB(2)), If(W項番 = 27, Val(WB(11)), If(W項番 = 28, Val(WC(2)), If(W項番 = 29, Val(WC(11)), If(W項番 = 30, Val(WC(20)), If(W項番 = 31, Val(WC(29)), If(W項番 = 32, Val(WC(38)), If(W項番 = 33, Val(WC(47)), If(W項番 = 34, Val(WC(56)), If(W項番 = 35, Val(WD(2)), If(W項番 = 36, Val(WD(11)), 0))))))))))))))))))
                            SQLCmd += ",J0013 = " & If(W項番 = 19, Val(WA(3)), If(W項番 = 20, Val(WA(12)), If(W項番 = 21, Val(WA(21)), If(W項番 = 22, Val(WA(30)), If(W項番 = 23, Val(WA(39)), If(W項番 = 24, Val(WA(48)), If(W項番 = 25, Val(WA(57)), If(W項番 = 26, Val(WB(3)), If(W項番 = 27, Val(WB(12)), If(W項番 = 28, Val(WC(3)), If(W項番 = 29, Val(WC(12)), If(W項番 = 30, Val(WC(21)), If(W項番 = 31, Val(WC(30)), If(W項番 = 32, Val(WC(39)), If(W項番 = 33, Val(WC(48)), If(W項番 = 34, Val(WC(57)), If(W項番 = 35, Val(WD(3)), If(W項番 = 36, Val(WD(12)), 0))))))))))))))))))
                            SQLCmd += ",J0014 = " & If(W項番 = 19, Val(WA(4)), If(W項番 = 20, Val(WA(13)), If(W項番 = 21, Val(WA(22)), If(W項番 = 22, Val(WA(31)), If(W項番 = 23, Val(WA(40)), If(W項番 = 24, Val(WA(49)), If(W項番 = 25, Val(WA(58)), If(W項番 = 26, Val(WB(4)), If(W項番 = 27, Val(WB(13)), If(W項番 = 28, Val(WC(4)), If(W項番 = 29, Val(WC(13)), If(W項番 = 30, Val(WC(22)), If(W項番 = 31, Val(WC(31)), If(W項番 = 32, Val(WC(40)), If(W項番 = 33, Val(WC(49)), If(W項番 = 34, Val(WC(58)), If(W項番 = 35, Val(WD(4)), If(W項番 = 36, Val(WD(13)), 0))))))))))))))))))
                            SQLCmd += ",J0015 = " & If(W項番 = 19, Val(WA(5)), If(W項番 = 20, Val(WA(14)), If(W項番 = 21, Val(WA(23)), If(W項番 = 22, Val(WA(32)), If(W項番 = 23, Val(WA(41)), If(W項番 = 24, Val(WA(50)), If(W項番 = 25, Val(WA(59)), If(W項番 = 26, Val(WB(5)), If(W項番 = 27, Val(WB(14)), If(W項番 = 28, Val(WC(5)), If(W項番 = 29, Val(WC(14)), If(W項番 = 30, Val(WC(23)), If(W項番 = 31, Val(WC(32)), If(W項番 = 32, Val(WC(41)), If(W項番 = 33, Val(WC(50)), If(W項番 = 34, Val(WC(59)), If(W項番 = 35, Val(WD(5)), If(W項番 = 36, Val(WD(14)), 0))))))))))))))))))
                            ' J0016 is always written as 0 here, whatever the grid holds.
                            SQLCmd += ",J0016 = " + "0"
                            ' Offset 6 is divided by 100000, so "1234567" is written as 12.34567
                            ' and a blank is written as 0.
                            SQLCmd += ",J0017 = " & If(W項番 = 19, Val(WA(6)) / 100000, If(W項番 = 20, Val(WA(15)) / 100000, If(W項番 = 21, Val(WA(24)) / 100000, If(W項番 = 22, Val(WA(33)) / 100000, If(W項番 = 23, Val(WA(42)) / 100000, If(W項番 = 24, Val(WA(51)) / 100000, If(W項番 = 25, Val(WA(60)) / 100000, If(W項番 = 26, Val(WB(6)) / 100000, If(W項番 = 27, Val(WB(15)) / 100000, If(W項番 = 28, Val(WC(6)) / 100000, If(W項番 = 29, Val(WC(15)) / 100000, If(W項番 = 30, Val(WC(24)) / 100000, If(W項番 = 31, Val(WC(33)) / 100000, If(W項番 = 32, Val(WC(42)) / 100000, If(W項番 = 33, Val(WC(51)) / 100000, If(W項番 = 34, Val(WC(60)) / 100000, If(W項番 = 35, Val(WD(6)) / 100000, If(W項番 = 36, Val(WD(15)) / 100000, 0))))))))))))))))))
                            ' Offsets 7 and 8 of the block fill J0018 and J0019 in the same way as
                            ' J0011 to J0015.
                            SQLCmd += ",J0018 = " & If(W項番 = 19, Val(WA(7)), If(W項番 = 20, Val(WA(16)), If(W項番 = 21, Val(WA(25)), If(W項番 = 22, Val(WA(34)), If(W項番 = 23, Val(WA(43)), If(W項番 = 24, Val(WA(52)), If(W項番 = 25, Val(WA(61)), If(W項番 = 26, Val(WB(7)), If(W項番 = 27, Val(WB(16)), If(W項番 = 28, Val(WC(7)), If(W項番 = 29, Val(WC(16)), If(W項番 = 30, Val(WC(25)), If(W項番 = 31, Val(WC(34)), If(W項番 = 32, Val(WC(43)), If(W項番 = 33, Val(WC(52)), If(W項番 = 34, Val(WC(61)), If(W項番 = 35, Val(WD(7)), If(W項番 = 36, Val(WD(16)), 0))))))))))))))))))
                            SQLCmd += ",J0019 = " & If(W項番 = 19, Val(WA(8)), If(W項番 = 20, Val(WA(17)), If(W項番 = 21, Val(WA(26)), If(W項番 = 22, Val(WA(35)), If(W項番 = 23, Val(WA(44)), If(W項番 = 24, Val(WA(53)), If(W項番 = 25, Val(WA(62)), If(W項番 = 26, Val(WB(8)), If(W項番 = 27, Val(WB(17)), If(W項番 = 28, Val(WC(8)), If(W項番 = 29, Val(WC(17)), If(W項番 = 30, Val(WC(26)), If(W項番 = 31, Val(WC(35)), If(W項番 = 32, Val(WC(44)), If(W項番 = 33, Val(WC(53)), If(W項番 = 34, Val(WC(62)), If(W項番 = 35, Val(WD(8)), If(W項番 = 36, Val(WD(17)), 0))))))))))))))))))
                            ' Each upsert resets SEL to 0.
                            SQLCmd += ",SEL = " + "0"
                            ' CDATE gets today's date in the Date type's default text form,
                            ' quoted.
                            SQLCmd += ",CDATE = " + "'" & Date.Today & "'"
                            SQLCmd += " WHERE "
                            ' Only the key identifies the row, so at most one row per year,
                            ' prefecture, insurer and item is expected.
                            SQLCmd += "CHKKEY = " + "'" + QuoteSqlText(wKEY) + "'"

                            ' The statement's result is converted with CInt. Zero or less is taken
                            ' to mean no row matched the key, and the row is then inserted.
                            If CInt(dbj.ExecuteSql5(SQLCmd)) <= 0 Then

                                SQLCmd = ""
                                ' The column list follows the same order as the UPDATE's SET list,
                                ' so each value below lines up by position.
                                SQLCmd += "Insert Into JISY08F31D"
                                SQLCmd += "  ("
                                SQLCmd += "NENDO"
                                SQLCmd += ",TUKI"
                                SQLCmd += ",TCD"
                                SQLCmd += ",HCD"
                                SQLCmd += ",DIV"
                                SQLCmd += ",CHKKEY"
                                SQLCmd += ",J0001"
                                SQLCmd += ",J0002"
                                SQLCmd += ",J0003"
                                SQLCmd += ",J0004"
                                SQLCmd += ",J0010"
                                SQLCmd += ",J0011"
                                SQLCmd += ",J0012"
                                SQLCmd += ",J0013"
                                SQLCmd += ",J0014"
                                SQLCmd += ",J0015"
                                SQLCmd += ",J0016"
                                SQLCmd += ",J0017"
                                SQLCmd += ",J0018"
                                SQLCmd += ",J0019"
                                SQLCmd += ",SEL"
                                SQLCmd += ",CDATE"
                                SQLCmd += ") Values  ("
                                SQLCmd += " '" + W年度 + "'"
                                SQLCmd += ", null"
                                SQLCmd += "," + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                                SQLCmd += "," + Val(JISYFDW2(2, i)).ToString("000")
                                SQLCmd += "," + W項番
                                SQLCmd += ",'" + QuoteSqlText(wKEY) + "'"
                                ' This is the same trimmed block code as J0001 in the UPDATE.
                                SQLCmd += ", '" + QuoteSqlText(If(W項番 = 19, WA(0), If(W項番 = 20, WA(9), If(W項番 = 21, WA(18), If(W項番 = 22, WA(27), If(W項番 = 23, WA(36), If(W項番 = 24, WA(45), If(W項番 = 25, WA(54), If(W項番 = 26, WB(0), If(W項番 = 27, WB(9), If(W項番 = 28, WC(0), If(W項番 = 29, WC(9), If(W項番 = 30, WC(18), If(W項番 = 31, WC(27), If(W項番 = 32, WC(36), If(W項番 = 33, WC(45), If(W項番 = 34, WC(54), If(W項番 = 35, WD(0), If(W項番 = 36, WD(9), " ")))))))))))))))))).Trim) + "'"
                                SQLCmd += ",'" + QuoteSqlText(If(W事業名.Trim <> "", Mid(W事業名, 1, 2).Trim, "")) + "'"
                                SQLCmd += ",'" + QuoteSqlText(If(W事業名.Trim <> "", Mid(W事業名, 3, 2).Trim, "")) + "'"
                                SQLCmd += ",'" + QuoteSqlText(If(W事業名.Trim <> "", Mid(W事業名, 5, 2).Trim, "")) + "'"
                                If W作成年月日.Trim <> "" And W事業名.Trim <> "" Then
                                    ' This value list repeats the SET expressions of the UPDATE.
                                    ' A change to one path must be made in the other.
                                    SQLCmd += ", '" + QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" + W年度 + "' AND 区分=2 AND CD='" + QuoteSqlText(W事業名.Trim) + "'")) + "'"
                                Else
                                    ' A blank code gives an empty name, as in the UPDATE.
                                    SQLCmd += ",''"
                                End If
                                '11
                                SQLCmd += "," & If(W項番 = 19, Val(WA(1)), If(W項番 = 20, Val(WA(10)), If(W項番 = 21, Val(WA(19)), If(W項番 = 22, Val(WA(28)), If(W項番 = 23, Val(WA(37)), If(W項番 = 24, Val(WA(46)), If(W項番 = 25, Val(WA(55)), If(W項番 = 26, Val(WB(1)), If(W項番 = 27, Val(WB(10)), If(W項番 = 28, Val(WC(1)), If(W項番 = 29, Val(WC(10)), If(W項番 = 30, Val(WC(19)), If(W項番 = 31, Val(WC(28)), If(W項番 = 32, Val(WC(37)), If(W項番 = 33, Val(WC(46)), If(W項番 = 34, Val(WC(55)), If(W項番 = 35, Val(WD(1)), If(W項番 = 36, Val(WD(10)), 0))))))))))))))))))
                                '12
                                SQLCmd += "," & If(W項番 = 19, Val(WA(2)), If(W項番 = 20, Val(WA(11)), If(W項番 = 21, Val(WA(20)), If(W項番 = 22, Val(WA(29)), If(W項番 = 23, Val(WA(38)), If(W項番 = 24, Val(WA(47)), If(W項番 = 25, Val(WA(56)), If(W項番 = 26, Val(WB(2)), If(W項番 = 27, Val(WB(11)), If(W項番 = 28, Val(WC(2)), If(W項番 = 29, Val(WC(11)), If(W項番 = 30, Val(WC(20)), If(W項番 = 31, Val(WC(29)), If(W項番 = 32, Val(WC(38)), If(W項番 = 33, Val(WC(47)), If(W項番 = 34, Val(WC(56)), If(W項番 = 35, Val(WD(2)), If(W項番 = 36, Val(WD(11)), 0))))))))))))))))))
                                ' J0013 to J0015 use offsets 3, 4 and 5 of the block.
                                SQLCmd += "," & If(W項番 = 19, Val(WA(3)), If(W項番 = 20, Val(WA(12)), If(W項番 = 21, Val(WA(21)), If(W項番 = 22, Val(WA(30)), If(W項番 = 23, Val(WA(39)), If(W項番 = 24, Val(WA(48)), If(W項番 = 25, Val(WA(57)), If(W項番 = 26, Val(WB(3)), If(W項番 = 27, Val(WB(12)), If(W項番 = 28, Val(WC(3)), If(W項番 = 29, Val(WC(12)), If(W項番 = 30, Val(WC(21)), If(W項番 = 31, Val(WC(30)), If(W項番 = 32, Val(WC(39)), If(W項番 = 33, Val(WC(48)), If(W項番 = 34, Val(WC(57)), If(W項番 = 35, Val(WD(3)), If(W項番 = 36, Val(WD(12)), 0))))))))))))))))))
                                SQLCmd += "," & If(W項番 = 19, Val(WA(4)), If(W項番 = 20, Val(WA(13)), If(W項番 = 21, Val(WA(22)), If(W項番 = 22, Val(WA(31)), If(W項番 = 23, Val(WA(40)), If(W項番 = 24, Val(WA(49)), If(W項番 = 25, Val(WA(58)), If(W項番 = 26, Val(WB(4)), If(W項番 = 27, Val(WB(13)), If(W項番 = 28, Val(WC(4)), If(W項番 = 29, Val(WC(13)), If(W項番 = 30, Val(WC(22)), If(W項番 = 31, Val(WC(31)), If(W項番 = 32, Val(WC(40)), If(W項番 = 33, Val(WC(49)), If(W項番 = 34, Val(WC(58)), If(W項番 = 35, Val(WD(4)), If(W項番 = 36, Val(WD(13)), 0))))))))))))))))))
                                SQLCmd += "," & If(W項番 = 19, Val(WA(5)), If(W項番 = 20, Val(WA(14)), If(W項番 = 21, Val(WA(23)), If(W項番 = 22, Val(WA(32)), If(W項番 = 23, Val(WA(41)), If(W項番 = 24, Val(WA(50)), If(W項番 = 25, Val(WA(59)), If(W項番 = 26, Val(WB(5)), If(W項番 = 27, Val(WB(14)), If(W項番 = 28, Val(WC(5)), If(W項番 = 29, Val(WC(14)), If(W項番 = 30, Val(WC(23)), If(W項番 = 31, Val(WC(32)), If(W項番 = 32, Val(WC(41)), If(W項番 = 33, Val(WC(50)), If(W項番 = 34, Val(WC(59)), If(W項番 = 35, Val(WD(5)), If(W項番 = 36, Val(WD(14)), 0))))))))))))))))))
                                ' This is J0016, which is always 0.
                                SQLCmd += "," + "0"
                                ' This is J0017, the offset 6 value divided by 100000.
                                SQLCmd += "," & If(W項番 = 19, Val(WA(6)) / 100000, If(W項番 = 20, Val(WA(15)) / 100000, If(W項番 = 21, Val(WA(24)) / 100000, If(W項番 = 22, Val(WA(33)) / 100000, If(W項番 = 23, Val(WA(42)) / 100000, If(W項番 = 24, Val(WA(51)) / 100000, If(W項番 = 25, Val(WA(60)) / 100000, If(W項番 = 26, Val(WB(6)) / 100000, If(W項番 = 27, Val(WB(15)) / 100000, If(W項番 = 28, Val(WC(6)) / 100000, If(W項番 = 29, Val(WC(15)) / 100000, If(W項番 = 30, Val(WC(24)) / 100000, If(W項番 = 31, Val(WC(33)) / 100000, If(W項番 = 32, Val(WC(42)) / 100000, If(W項番 = 33, Val(WC(51)) / 100000, If(W項番 = 34, Val(WC(60)) / 100000, If(W項番 = 35, Val(WD(6)) / 100000, If(W項番 = 36, Val(WD(15)) / 100000, 0))))))))))))))))))
                                SQLCmd += "," & If(W項番 = 19, Val(WA(7)), If(W項番 = 20, Val(WA(16)), If(W項番 = 21, Val(WA(25)), If(W項番 = 22, Val(WA(34)), If(W項番 = 23, Val(WA(43)), If(W項番 = 24, Val(WA(52)), If(W項番 = 25, Val(WA(61)), If(W項番 = 26, Val(WB(7)), If(W項番 = 27, Val(WB(16)), If(W項番 = 28, Val(WC(7)), If(W項番 = 29, Val(WC(16)), If(W項番 = 30, Val(WC(25)), If(W項番 = 31, Val(WC(34)), If(W項番 = 32, Val(WC(43)), If(W項番 = 33, Val(WC(52)), If(W項番 = 34, Val(WC(61)), If(W項番 = 35, Val(WD(7)), If(W項番 = 36, Val(WD(16)), 0))))))))))))))))))
                                SQLCmd += "," & If(W項番 = 19, Val(WA(8)), If(W項番 = 20, Val(WA(17)), If(W項番 = 21, Val(WA(26)), If(W項番 = 22, Val(WA(35)), If(W項番 = 23, Val(WA(44)), If(W項番 = 24, Val(WA(53)), If(W項番 = 25, Val(WA(62)), If(W項番 = 26, Val(WB(8)), If(W項番 = 27, Val(WB(17)), If(W項番 = 28, Val(WC(8)), If(W項番 = 29, Val(WC(17)), If(W項番 = 30, Val(WC(26)), If(W項番 = 31, Val(WC(35)), If(W項番 = 32, Val(WC(44)), If(W項番 = 33, Val(WC(53)), If(W項番 = 34, Val(WC(62)), If(W項番 = 35, Val(WD(8)), If(W項番 = 36, Val(WD(17)), 0))))))))))))))))))
                                ' This is SEL, written as 0 as in the UPDATE.
                                SQLCmd += "," + "0"
                                ' This is CDATE, today's date as text.
                                SQLCmd += ", '" & Date.Today & "'"
                                SQLCmd += ")"

                                ' The INSERT's result is not checked. Any failure shows up only as
                                ' an exception caught below.
                                dbj.ExecuteSql5(SQLCmd)
                            End If

                        End If

                    End If

                Next

            Next

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner one. Statements already run are not undone by this method.
            Throw New Exception("DJIY07034F12 " + ex.Message, ex)
        End Try

        ' True is returned after every item has been processed, including the case where no column
        ' matched the filter.
        DJIY07034F12 = True

    End Function

    ''' <summary>
    ''' Makes text safe to put inside single-quoted SQL literals by doubling each quote, so a'b
    ''' becomes a''b.
    ''' </summary>
    Private Shared Function QuoteSqlText(ByVal value As String) As String
        ' Nothing becomes an empty string, so a missing value is written as '' instead of failing.
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

End Class
