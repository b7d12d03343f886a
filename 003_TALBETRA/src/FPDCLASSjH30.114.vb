' Copies rows of the in-memory work array JISYFDW2 into table JISY08F11B, filtered to a year
' range, writing one record per matching row for each division number from 31 to 45. For each
' division, the method takes a nine-field block, either from the row's own columns 8 to 87 or from
' companion record arrays returned by ワーク参照1, and maps that block onto columns J0001 to J0019.
' Each record is keyed by a composed CHKKEY string. An UPDATE on that key runs first, and an
' INSERT runs only when no row was changed, so running it again overwrites records instead of
' duplicating them. The shared helper SqlStrLit doubles quotes in text placed inside quoted SQL
' literals.
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    '****************************************************************************************
    '　　機能：広域連合参加日データ移送
    '　引って：NON
    '　戻り値：NON
    '****************************************************************************************
    Public Function DJIY07016F13(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Set to False only when the work array is missing. A True result does not show that any
        ' row matched or was written.
        Dim RTN As Boolean
        Dim SQLSTR As String
        Dim ｵｰﾀﾞｰ As Integer
        ' Despite its name, this variable receives the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ argument and is used as the
        ' prefecture part of the key.
        Dim WW_調定年度 As String
        ' Holds the current division number (31–45) as text. Later comparisons such as "= 31"
        ' convert it back to a number to choose the source block.
        Dim WW_調定回数 As String
        ' Receives a Date converted to a string, so its exact format depends on the current
        ' culture. Every range comparison and every SQL use of it sees that same text.
        Dim WW_NENDO As String
        Dim WW_YYYYMMDD As String
        ' Arrays returned by ワーク参照1 for records 08, 09 and 13 that share this row's NENDO, TCD and
        ' HCD. They are only indexed for the divisions that use them.
        Dim Y07016F_08() As String
        Dim Y07016F_09() As String
        Dim Y07016F_13() As String
        ' W_J0001 becomes the CHKKEY that links the UPDATE and the INSERT. W_J0201 is the code
        ' field of the block chosen for the current division.
        Dim W_J0001 As String
        Dim W_J0201 As String

        ' Copy of columns 8 to 87 of the current row, so element i is column i+8. It holds 80
        ' values, enough for seven nine-field blocks (divisions 31–37).
        Dim グループ() As String

        '****************************************************************************************
        RTN = True
        Try
            ' Without the work array there is nothing to copy. The method returns False at once
            ' and touches no table.
            If (JISYFDW2 Is Nothing) Then
                RTN = False
                GoTo DJIY07016F13_EXIT
            End If

            SQLSTR = ""

            'データセット
            For ｵｰﾀﾞｰ = 31 To 45
                ' The outer loop covers the 15 divisions and rescans every row of the work array
                ' for each one. Dimension 0 is the column index and dimension 1 is the row index.
                ' Rows are written in division order: all rows for 31, then all rows for 32, and
                ' so on.
                For L0001 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row whose column 0 is Nothing or empty ends the scan for this
                    ' division. Any rows after it are never read.
                    If (JISYFDW2(0, L0001) Is Nothing) Then Exit For
                    If (JISYFDW2(0, L0001) = "") Then Exit For

                    ' Column 0 holds a two-digit year offset. For example, "25" becomes 2025,
                    ' formatted "0000", giving "20250101". A non-numeric value gives Val 0, which
                    ' yields "20000101".
                    WW_YYYYMMDD = (Val(JISYFDW2(0, L0001)) + 2000).ToString("0000") + "0101"
                    ' The rebuilt date is parsed and stored as text. The year filter then compares
                    ' this text with g開始年度 and g終了年度 as strings, not as numbers.
                    WW_NENDO = Date.Parse(WW_YYYYMMDD.Substring(0, 4) + "/" + WW_YYYYMMDD.Substring(4, 2) + "/" + WW_YYYYMMDD.Substring(6, 2))

                    '========================================================================広域データの年度が開始年度～終了年度の範囲なら

                    If (JISYFDW2(7, L0001) = "Y07016F" And JISYFDW2(3, L0001) = "07") And (WW_NENDO >= g開始年度 And WW_NENDO <= g終了年度) Then
                        ' Reached only for rows whose column 7 is "Y07016F" and column 3 is "07",
                        ' and whose converted year text lies within the inclusive bounds.
                        WW_調定年度 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        WW_調定回数 = ｵｰﾀﾞｰ
                        ' The key is the four-digit year, six zeros, the prefecture code, the HCD
                        ' from column 2 padded to three digits, and the division padded to two
                        ' digits. Example: year 2025, prefecture "13", HCD "5", division 31 gives
                        ' "20250000001300531". Each row therefore gets a distinct key for each
                        ' division.
                        W_J0001 = Date.Parse(WW_NENDO).ToString("yyyy") + "0" + "0" + "0" + "0" + "0" + "0" + WW_調定年度 + Val(JISYFDW2(2, L0001)).ToString("000") + Integer.Parse(WW_調定回数).ToString("00")
                        '保険者から健保数取得
                        If ワーク有(JISYFDW2(2, L0001), "保険者マスタ", "HCD", "SEL=1") = True Then
                            グループ = New String() {JISYFDW2(8, L0001), JISYFDW2(9, L0001), JISYFDW2(10, L0001), JISYFDW2(11, L0001), JISYFDW2(12, L0001), JISYFDW2(13, L0001), JISYFDW2(14, L0001), JISYFDW2(15, L0001), JISYFDW2(16, L0001), JISYFDW2(17, L0001),
                                JISYFDW2(18, L0001), JISYFDW2(19, L0001), JISYFDW2(20, L0001), JISYFDW2(21, L0001), JISYFDW2(22, L0001), JISYFDW2(23, L0001), JISYFDW2(24, L0001), JISYFDW2(25, L0001), JISYFDW2(26, L0001), JISYFDW2(27, L0001),
                                JISYFDW2(28, L0001), JISYFDW2(29, L0001), JISYFDW2(30, L0001), JISYFDW2(31, L0001), JISYFDW2(32, L0001), JISYFDW2(33, L0001), JISYFDW2(34, L0001), JISYFDW2(35, L0001), JISYFDW2(36, L0001), JISYFDW2(37, L0001),
                                JISYFDW2(38, L0001), JISYFDW2(39, L0001), JISYFDW2(40, L0001), JISYFDW2(41, L0001), JISYFDW2(42, L0001), JISYFDW2(43, L0001), JISYFDW2(44, L0001), JISYFDW2(45, L0001), JISYFDW2(46, L0001), JISYFDW2(47, L0001),
                                JISYFDW2(48, L0001), JISYFDW2(49, L0001), JISYFDW2(50, L0001), JISYFDW2(51, L0001), JISYFDW2(52, L0001), JISYFDW2(53, L0001), JISYFDW2(54, L0001), JISYFDW2(55, L0001), JISYFDW2(56, L0001), JISYFDW2(57, L0001),
                                JISYFDW2(58, L0001), JISYFDW2(59, L0001), JISYFDW2(60, L0001), JISYFDW2(61, L0001), JISYFDW2(62, L0001), JISYFDW2(63, L0001), JISYFDW2(64, L0001), JISYFDW2(65, L0001), JISYFDW2(66, L0001), JISYFDW2(67, L0001),
                                JISYFDW2(68, L0001), JISYFDW2(69, L0001), JISYFDW2(70, L0001), JISYFDW2(71, L0001), JISYFDW2(72, L0001), JISYFDW2(73, L0001), JISYFDW2(74, L0001), JISYFDW2(75, L0001), JISYFDW2(76, L0001), JISYFDW2(77, L0001),
                                JISYFDW2(78, L0001), JISYFDW2(79, L0001), JISYFDW2(80, L0001), JISYFDW2(81, L0001), JISYFDW2(82, L0001), JISYFDW2(83, L0001), JISYFDW2(84, L0001), JISYFDW2(85, L0001), JISYFDW2(86, L0001), JISYFDW2(87, L0001)}
                            ' The search starts at the row after the current one (L0001 + 1), with
                            ' the current row's year, TCD and HCD in the filter. All three lookups
                            ' run on every pass even though 09 is only used for division 45 and 13
                            ' only for 43–45.
                            Y07016F_08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=08 AND NENDO=" + JISYFDW2(0, L0001) + " AND TCD=" + JISYFDW2(1, L0001) + " AND HCD=" + JISYFDW2(2, L0001), L0001 + 1)
                            Y07016F_09 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=09 AND NENDO=" + JISYFDW2(0, L0001) + " AND TCD=" + JISYFDW2(1, L0001) + " AND HCD=" + JISYFDW2(2, L0001), L0001 + 1)
                            Y07016F_13 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=13 AND NENDO=" + JISYFDW2(0, L0001) + " AND TCD=" + JISYFDW2(1, L0001) + " AND HCD=" + JISYFDW2(2, L0001), L0001 + 1)
                            ' Picks the code field of the block for this division. Divisions 31–37
                            ' use グループ at base 9×(division−31), 38–44 use Y07016F_08 at base
                            ' 9×(division−38), and 45 uses Y07016F_09 at base 0. Example: division
                            ' 33 gives グループ(18), which is column 26. Because If short-circuits,
                            ' only the chosen array is indexed. The " " fallback cannot occur,
                            ' since the loop covers only 31–45.
                            W_J0201 = If(WW_調定回数 = 31, グループ(0), If(WW_調定回数 = 32, グループ(9), If(WW_調定回数 = 33, グループ(18), If(WW_調定回数 = 34, グループ(27), If(WW_調定回数 = 35, グループ(36), If(WW_調定回数 = 36, グループ(45), If(WW_調定回数 = 37, グループ(54), If(WW_調定回数 = 38, Y07016F_08(0), If(WW_調定回数 = 39, Y07016F_08(9), If(WW_調定回数 = 40, Y07016F_08(18), If(WW_調定回数 = 41, Y07016F_08(27), If(WW_調定回数 = 42, Y07016F_08(36), If(WW_調定回数 = 43, Y07016F_08(45), If(WW_調定回数 = 44, Y07016F_08(54), If(WW_調定回数 = 45, Y07016F_09(0), " ")))))))))))))))
                            SQLSTR = ""

                            ' The UPDATE sets the same columns the INSERT below supplies and
                            ' matches on CHKKEY. This lets a second run refresh an existing
                            ' record.
                            SQLSTR += "UPDATE JISY08F11B"
                            SQLSTR += "   SET "
                            SQLSTR += "NENDO = '" + WW_NENDO + "'"
                            SQLSTR += ",TUKI = null"
                            ' TCD, HCD and DIV are written as unquoted numbers. HCD is reformatted
                            ' to three digits, so a column 2 value of "7" is stored from "007".
                            SQLSTR += ",TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SQLSTR += ",HCD = " + Val(JISYFDW2(2, L0001)).ToString("000")
                            SQLSTR += ",DIV = " + WW_調定回数
                            SQLSTR += ",CHKKEY = '" + SqlStrLit(W_J0001) + "'"
                            ' J0001 holds the trimmed code field of the chosen block, the same
                            ' value as W_J0201 but trimmed.
                            SQLSTR += ",J0001 = '" + SqlStrLit(If(WW_調定回数 = 31, グループ(0), If(WW_調定回数 = 32, グループ(9), If(WW_調定回数 = 33, グループ(18), If(WW_調定回数 = 34, グループ(27), If(WW_調定回数 = 35, グループ(36), If(WW_調定回数 = 36, グループ(45), If(WW_調定回数 = 37, グループ(54), If(WW_調定回数 = 38, Y07016F_08(0), If(WW_調定回数 = 39, Y07016F_08(9), If(WW_調定回数 = 40, Y07016F_08(18), If(WW_調定回数 = 41, Y07016F_08(27), If(WW_調定回数 = 42, Y07016F_08(36), If(WW_調定回数 = 43, Y07016F_08(45), If(WW_調定回数 = 44, Y07016F_08(54), If(WW_調定回数 = 45, Y07016F_09(0), " "))))))))))))))).Trim) + "'"
                            ' The code is split into two-character parts at positions 1, 3 and 5,
                            ' each trimmed. For example, "010203" gives "01", "02" and "03". A
                            ' blank code leaves all three empty.
                            SQLSTR += ",J0002 = '" + SqlStrLit(If(W_J0201.Trim <> "", Mid(W_J0201, 1, 2).Trim, "")) + "'"
                            SQLSTR += ",J0003 = '" + SqlStrLit(If(W_J0201.Trim <> "", Mid(W_J0201, 3, 2).Trim, "")) + "'"
                            SQLSTR += ",J0004 = '" + SqlStrLit(If(W_J0201.Trim <> "", Mid(W_J0201, 5, 2).Trim, "")) + "'"
                            If WW_YYYYMMDD.Trim <> "" And W_J0201.Trim <> "" Then
                                ' WW_YYYYMMDD is never blank here because it is always built as
                                ' eight characters. In practice the lookup of 中名称 in 附表事業名 (区分=2)
                                ' depends only on the code being non-blank.
                                SQLSTR += ",J0010 = '" + SqlStrLit(Refer("附表事業名", "中名称", "NENDO='" + WW_NENDO + "' AND 区分=2 AND CD='" + SqlStrLit(W_J0201.Trim) + "'")) + "'"
                            Else
                                SQLSTR += ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take offsets 1 to 5 of the same nine-field block used
                            ' for the code. For division 33 these are グループ(19) to グループ(23). Val
                            ' turns non-numeric text into 0.
                            SQLSTR += ",J0011 = " & If(WW_調定回数 = 31, Val(グループ(1)), If(WW_調定回数 = 32, Val(グループ(10)), If(WW_調定回数 = 33, Val(グループ(19)), If(WW_調定回数 = 34, Val(グループ(28)), If(WW_調定回数 = 35, Val(グループ(37)), If(WW_調定回数 = 36, Val(グループ(46)), If(WW_調定回数 = 37, Val(グループ(55)), If(WW_調定回数 = 38, Val(Y07016F_08(1)), If(WW_調定回数 = 39, Val(Y07016F_08(10)), If(WW_調定回数 = 40, Val(Y07016F_08(19)), If(WW_調定回数 = 41, Val(Y07016F_08(28)), If(WW_調定回数 = 42, Val(Y07016F_08(37)), If(WW_調定回数 = 43, Val(Y07016F_08(46)), If(WW_調定回数 = 44, Val(Y07016F_08(55)), If(WW_調定回数 = 45, Val(Y07016F_09(1)), 0)))))))))))))))
                            SQLSTR += ",J0012 = " & If(WW_調定回数 = 31, Val(グループ(2)), If(WW_調定回数 = 32, Val(グループ(11)), If(WW_調定回数 = 33, Val(グループ(20)), If(WW_調定回数 = 34, Val(グループ(29)), If(WW_調定回数 = 35, Val(グループ(38)), If(WW_調定回数 = 36, Val(グループ(47)), If(WW_調定回数 = 37, Val(グループ(56)), If(WW_調定回数 = 38, Val(Y07016F_08(2)), If(WW_調定回数 = 39, Val(Y07016F_08(11)), If(WW_調定回数 = 40, Val(Y07016F_08(20)), If(WW_調定回数 = 41, Val(Y07016F_08(29)), If(WW_調定回数 = 42, Val(Y07016F_08(38)), If(WW_調定回数 = 43, Val(Y07016F_08(47)), If(WW_調定回数 = 44, Val(Y07016F_08(56)), If(WW_調定回数 = 45, Val(Y07016F_09(2)), 0)))))))))))))))
                            SQLSTR += ",J0013 = " & If(WW_調定回数 = 31, Val(グループ(3)), If(WW_調定回数 = 32, Val(グループ(12)), If(WW_調定回数 = 33, Val(グループ(21)), If(WW_調定回数 = 34, Val(グループ(30)), If(WW_調定回数 = 35, Val(グループ(39)), If(WW_調定回数 = 36, Val(グループ(48)), If(WW_調定回数 = 37, Val(グループ(57)), If(WW_調定回数 = 38, Val(Y07016F_08(3)), If(WW_調定回数 = 39, Val(Y07016F_08(12)), If(WW_調定回数 = 40, Val(Y07016F_08(21)), If(WW_調定回数 = 41, Val(Y07016F_08(30)), If(WW_調定回数 = 42, Val(Y07016F_08(39)), If(WW_調定回数 = 43, Val(Y07016F_08(48)), If(WW_調定回数 = 44, Val(Y07016F_08(57)), If(WW_調定回数 = 45, Val(Y07016F_09(3)), 0)))))))))))))))
                            SQLSTR += ",J0014 = " & If(WW_調定回数 = 31, Val(グループ(4)), If(WW_調定回数 = 32, Val(グループ(13)), If(WW_調定回数 = 33, Val(グループ(22)), If(WW_調定回数 = 34, Val(グループ(31)), If(WW_調定回数 = 35, Val(グループ(40)), If(WW_調定回数 = 36, Val(グループ(49)), If(WW_調定回数 = 37, Val(グループ(58)), If(WW_調定回数 = 38, Val(Y07016F_08(4)), If(WW_調定回数 = 39, Val(Y07016F_08(13)), If(WW_調定回数 = 40, Val(Y07016F_08(22)), If(WW_調定回数 = 41, Val(Y07016F_08(31)), If(WW_調定回数 = 42, Val(Y07016F_08(40)), If(WW_調定回数 = 43, Val(Y07016F_08(49)), If(WW_調定回数 = 44, Val(Y07016F_08(58)), If(WW_調定回数 = 45, Val(Y07016F_09(4)), 0)))))))))))))))
                            SQLSTR += ",J0015 = " & If(WW_調定回数 = 31, Val(グループ(5)), If(WW_調定回数 = 32, Val(グループ(14)), If(WW_調定回数 = 33, Val(グループ(23)), If(WW_調定回数 = 34, Val(グループ(32)), If(WW_調定回数 = 35, Val(グループ(41)), If(WW_調定回数 = 36, Val(グループ(50)), If(WW_調定回数 = 37, Val(グループ(59)), If(WW_調定回数 = 38, Val(Y07016F_08(5)), If(WW_調定回数 = 39, Val(Y07016F_08(14)), If(WW_調定回数 = 40, Val(Y07016F_08(23)), If(WW_調定回数 = 41, Val(Y07016F_08(32)), If(WW_調定回数 = 42, Val(Y07016F_08(41)), If(WW_調定回数 = 43, Val(Y07016F_08(50)), If(WW_調定回数 = 44, Val(Y07016F_08(59)), If(WW_調定回数 = 45, Val(Y07016F_09(5)), 0)))))))))))))))
                            ' J0016, J0161 and SEL are always written as 0, on both update and
                            ' insert.
                            SQLSTR += ",J0016 = 0"
                            ' Offset 6 is scaled down by 100000. For example, "1234567" is stored
                            ' as 12.34567. The Double is turned into text by &, using the current
                            ' culture's number format.
                            SQLSTR += ",J0017 = " & If(WW_調定回数 = 31, Val(グループ(6)) / 100000, If(WW_調定回数 = 32, Val(グループ(15)) / 100000, If(WW_調定回数 = 33, Val(グループ(24)) / 100000, If(WW_調定回数 = 34, Val(グループ(33)) / 100000, If(WW_調定回数 = 35, Val(グループ(42)) / 100000, If(WW_調定回数 = 36, Val(グループ(51)) / 100000, If(WW_調定回数 = 37, Val(グループ(60)) / 100000, If(WW_調定回数 = 38, Val(Y07016F_08(6)) / 100000, If(WW_調定回数 = 39, Val(Y07016F_08(15)) / 100000, If(WW_調定回数 = 40, Val(Y07016F_08(24)) / 100000, If(WW_調定回数 = 41, Val(Y07016F_08(33)) / 100000, If(WW_調定回数 = 42, Val(Y07016F_08(42)) / 100000, If(WW_調定回数 = 43, Val(Y07016F_08(51)) / 100000, If(WW_調定回数 = 44, Val(Y07016F_08(60)) / 100000, If(WW_調定回数 = 45, Val(Y07016F_09(6)) / 100000, 0)))))))))))))))
                            ' J0018 and J0019 take offsets 7 and 8, which completes the nine-field
                            ' block. For division 45 these are Y07016F_09(7) and Y07016F_09(8).
                            SQLSTR += ",J0018 = " & If(WW_調定回数 = 31, Val(グループ(7)), If(WW_調定回数 = 32, Val(グループ(16)), If(WW_調定回数 = 33, Val(グループ(25)), If(WW_調定回数 = 34, Val(グループ(34)), If(WW_調定回数 = 35, Val(グループ(43)), If(WW_調定回数 = 36, Val(グループ(52)), If(WW_調定回数 = 37, Val(グループ(61)), If(WW_調定回数 = 38, Val(Y07016F_08(7)), If(WW_調定回数 = 39, Val(Y07016F_08(16)), If(WW_調定回数 = 40, Val(Y07016F_08(25)), If(WW_調定回数 = 41, Val(Y07016F_08(34)), If(WW_調定回数 = 42, Val(Y07016F_08(43)), If(WW_調定回数 = 43, Val(Y07016F_08(52)), If(WW_調定回数 = 44, Val(Y07016F_08(61)), If(WW_調定回数 = 45, Val(Y07016F_09(7)), 0)))))))))))))))
                            SQLSTR += ",J0019 = " & If(WW_調定回数 = 31, Val(グループ(8)), If(WW_調定回数 = 32, Val(グループ(17)), If(WW_調定回数 = 33, Val(グループ(26)), If(WW_調定回数 = 34, Val(グループ(35)), If(WW_調定回数 = 35, Val(グループ(44)), If(WW_調定回数 = 36, Val(グループ(53)), If(WW_調定回数 = 37, Val(グループ(62)), If(WW_調定回数 = 38, Val(Y07016F_08(8)), If(WW_調定回数 = 39, Val(Y07016F_08(17)), If(WW_調定回数 = 40, Val(Y07016F_08(26)), If(WW_調定回数 = 41, Val(Y07016F_08(35)), If(WW_調定回数 = 42, Val(Y07016F_08(44)), If(WW_調定回数 = 43, Val(Y07016F_08(53)), If(WW_調定回数 = 44, Val(Y07016F_08(62)), If(WW_調定回数 = 45, Val(Y07016F_09(8)), 0)))))))))))))))
                            SQLSTR += ",J0161 = 0"
                            ' Only divisions 43, 44 and 45 carry an input flag, taken from
                            ' Y07016F_13 elements 6, 7 and 8 respectively. Every other division
                            ' writes 0.
                            SQLSTR += ",入力フラグ = " & If(WW_調定回数 = 43, Val(Y07016F_13(6)), If(WW_調定回数 = 44, Val(Y07016F_13(7)), If(WW_調定回数 = 45, Val(Y07016F_13(8)), 0)))
                            SQLSTR += ",SEL = 0"
                            ' The current date is concatenated as text, so its format follows the
                            ' current culture.
                            SQLSTR += ",CDATE = '" & Date.Today & "'"
                            SQLSTR += " WHERE "
                            ' CHKKEY is the only match condition. If several rows share a key, all
                            ' of them are overwritten with the same values.
                            SQLSTR += "CHKKEY = '" + SqlStrLit(W_J0001) + "'"

                            ' ExecuteSql5 is expected to return the number of rows affected. That
                            ' count decides whether an INSERT is needed.
                            Dim RWW As Integer = dbj.ExecuteSql5(SQLSTR)

                            ' Zero or a negative count means no record with this key exists yet,
                            ' so the same values are inserted instead.
                            If (RWW <= 0) Then

                                SQLSTR = ""

                                'ワークINSERT
                                SQLSTR += "Insert Into JISY08F11B"
                                ' The column list must stay in step with the value list built
                                ' below. Both follow the order of the UPDATE's SET clause.
                                SQLSTR += "  ("
                                SQLSTR += "NENDO"
                                SQLSTR += ",TUKI"
                                SQLSTR += ",TCD"
                                SQLSTR += ",HCD"
                                SQLSTR += ",DIV"
                                SQLSTR += ",CHKKEY"
                                SQLSTR += ",J0001"
                                SQLSTR += ",J0002"
                                SQLSTR += ",J0003"
                                SQLSTR += ",J0004"
                                SQLSTR += ",J0010"
                                SQLSTR += ",J0011"
                                SQLSTR += ",J0012"
                                SQLSTR += ",J0013"
                                SQLSTR += ",J0014"
                                SQLSTR += ",J0015"
                                SQLSTR += ",J0016"
                                SQLSTR += ",J0017"
                                SQLSTR += ",J0018"
                                SQLSTR += ",J0019"
                                SQLSTR += ",J0161"
                                SQLSTR += ",入力フラグ"
                                SQLSTR += ",SEL"
                                SQLSTR += ",CDATE"
                                SQLSTR += ") Values  ("
                                ' TUKI is inserted as null, matching the UPDATE.
                                SQLSTR += " '" + WW_NENDO + "'"
                                SQLSTR += ", null"
                                SQLSTR += "," + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SQLSTR += "," + Val(JISYFDW2(2, L0001)).ToString("000")
                                SQLSTR += "," + WW_調定回数
                                SQLSTR += ",'" + SqlStrLit(W_J0001) + "'"
                                ' Same block selection as the UPDATE's J0001. Any change to the
                                ' mapping must be made in both statements, or updated and inserted
                                ' records will differ.
                                SQLSTR += ", '" + SqlStrLit(If(WW_調定回数 = 31, グループ(0), If(WW_調定回数 = 32, グループ(9), If(WW_調定回数 = 33, グループ(18), If(WW_調定回数 = 34, グループ(27), If(WW_調定回数 = 35, グループ(36), If(WW_調定回数 = 36, グループ(45), If(WW_調定回数 = 37, グループ(54), If(WW_調定回数 = 38, Y07016F_08(0), If(WW_調定回数 = 39, Y07016F_08(9), If(WW_調定回数 = 40, Y07016F_08(18), If(WW_調定回数 = 41, Y07016F_08(27), If(WW_調定回数 = 42, Y07016F_08(36), If(WW_調定回数 = 43, Y07016F_08(45), If(WW_調定回数 = 44, Y07016F_08(54), If(WW_調定回数 = 45, Y07016F_09(0), " "))))))))))))))).Trim) + "'"
                                SQLSTR += ",'" + SqlStrLit(If(W_J0201.Trim <> "", Mid(W_J0201, 1, 2).Trim, "")) + "'"
                                SQLSTR += ",'" + SqlStrLit(If(W_J0201.Trim <> "", Mid(W_J0201, 3, 2).Trim, "")) + "'"
                                SQLSTR += ",'" + SqlStrLit(If(W_J0201.Trim <> "", Mid(W_J0201, 5, 2).Trim, "")) + "'"

                                If WW_YYYYMMDD.Trim <> "" And W_J0201.Trim <> "" Then
                                    ' Same 附表事業名 lookup as the UPDATE, keyed on the converted year
                                    ' text and the trimmed code.
                                    SQLSTR += ", '" + SqlStrLit(Refer("附表事業名", "中名称", "NENDO='" + WW_NENDO + "' AND 区分=2 AND CD='" + SqlStrLit(W_J0201.Trim) + "'")) + "'"
                                Else
                                    SQLSTR += ",''"
                                End If
                                SQLSTR += "," & If(WW_調定回数 = 31, Val(グループ(1)), If(WW_調定回数 = 32, Val(グループ(10)), If(WW_調定回数 = 33, Val(グループ(19)), If(WW_調定回数 = 34, Val(グループ(28)), If(WW_調定回数 = 35, Val(グループ(37)), If(WW_調定回数 = 36, Val(グループ(46)), If(WW_調定回数 = 37, Val(グループ(55)), If(WW_調定回数 = 38, Val(Y07016F_08(1)), If(WW_調定回数 = 39, Val(Y07016F_08(10)), If(WW_調定回数 = 40, Val(Y07016F_08(19)), If(WW_調定回数 = 41, Val(Y07016F_08(28)), If(WW_調定回数 = 42, Val(Y07016F_08(37)), If(WW_調定回数 = 43, Val(Y07016F_08(46)), If(WW_調定回数 = 44, Val(Y07016F_08(55)), If(WW_調定回数 = 45, Val(Y07016F_09(1)), 0)))))))))))))))
                                SQLSTR += "," & If(WW_調定回数 = 31, Val(グループ(2)), If(WW_調定回数 = 32, Val(グループ(11)), If(WW_調定回数 = 33, Val(グループ(20)), If(WW_調定回数 = 34, Val(グループ(29)), If(WW_調定回数 = 35, Val(グループ(38)), If(WW_調定回数 = 36, Val(グループ(47)), If(WW_調定回数 = 37, Val(グループ(56)), If(WW_調定回数 = 38, Val(Y07016F_08(2)), If(WW_調定回数 = 39, Val(Y07016F_08(11)), If(WW_調定回数 = 40, Val(Y07016F_08(20)), If(WW_調定回数 = 41, Val(Y07016F_08(29)), If(WW_調定回数 = 42, Val(Y07016F_08(38)), If(WW_調定回数 = 43, Val(Y07016F_08(47)), If(WW_調定回数 = 44, Val(Y07016F_08(56)), If(WW_調定回数 = 45, Val(Y07016F_09(2)), 0)))))))))))))))
                                SQLSTR += "," & If(WW_調定回数 = 31, Val(グループ(3)), If(WW_調定回数 = 32, Val(グループ(12)), If(WW_調定回数 = 33, Val(グループ(21)), If(WW_調定回数 = 34, Val(グループ(30)), If(WW_調定回数 = 35, Val(グループ(39)), If(WW_調定回数 = 36, Val(グループ(48)), If(WW_調定回数 = 37, Val(グループ(57)), If(WW_調定回数 = 38, Val(Y07016F_08(3)), If(WW_調定回数 = 39, Val(Y07016F_08(12)), If(WW_調定回数 = 40, Val(Y07016F_08(21)), If(WW_調定回数 = 41, Val(Y07016F_08(30)), If(WW_調定回数 = 42, Val(Y07016F_08(39)), If(WW_調定回数 = 43, Val(Y07016F_08(48)), If(WW_調定回数 = 44, Val(Y07016F_08(57)), If(WW_調定回数 = 45, Val(Y07016F_09(3)), 0)))))))))))))))
                                SQLSTR += "," & If(WW_調定回数 = 31, Val(グループ(4)), If(WW_調定回数 = 32, Val(グループ(13)), If(WW_調定回数 = 33, Val(グループ(22)), If(WW_調定回数 = 34, Val(グループ(31)), If(WW_調定回数 = 35, Val(グループ(40)), If(WW_調定回数 = 36, Val(グループ(49)), If(WW_調定回数 = 37, Val(グループ(58)), If(WW_調定回数 = 38, Val(Y07016F_08(4)), If(WW_調定回数 = 39, Val(Y07016F_08(13)), If(WW_調定回数 = 40, Val(Y07016F_08(22)), If(WW_調定回数 = 41, Val(Y07016F_08(31)), If(WW_調定回数 = 42, Val(Y07016F_08(40)), If(WW_調定回数 = 43, Val(Y07016F_08(49)), If(WW_調定回数 = 44, Val(Y07016F_08(58)), If(WW_調定回数 = 45, Val(Y07016F_09(4)), 0)))))))))))))))
                                SQLSTR += "," & If(WW_調定回数 = 31, Val(グループ(5)), If(WW_調定回数 = 32, Val(グループ(14)), If(WW_調定回数 = 33, Val(グループ(23)), If(WW_調定回数 = 34, Val(グループ(32)), If(WW_調定回数 = 35, Val(グループ(41)), If(WW_調定回数 = 36, Val(グループ(50)), If(WW_調定回数 = 37, Val(グループ(59)), If(WW_調定回数 = 38, Val(Y07016F_08(5)), If(WW_調定回数 = 39, Val(Y07016F_08(14)), If(WW_調定回数 = 40, Val(Y07016F_08(23)), If(WW_調定回数 = 41, Val(Y07016F_08(32)), If(WW_調定回数 = 42, Val(Y07016F_08(41)), If(WW_調定回数 = 43, Val(Y07016F_08(50)), If(WW_調定回数 = 44, Val(Y07016F_08(59)), If(WW_調定回数 = 45, Val(Y07016F_09(5)), 0)))))))))))))))
                                SQLSTR += ",0"
                                ' Offset 6 scaled by 100000 again, matching the UPDATE's J0017.
                                SQLSTR += "," & If(WW_調定回数 = 31, Val(グループ(6)) / 100000, If(WW_調定回数 = 32, Val(グループ(15)) / 100000, If(WW_調定回数 = 33, Val(グループ(24)) / 100000, If(WW_調定回数 = 34, Val(グループ(33)) / 100000, If(WW_調定回数 = 35, Val(グループ(42)) / 100000, If(WW_調定回数 = 36, Val(グループ(51)) / 100000, If(WW_調定回数 = 37, Val(グループ(60)) / 100000, If(WW_調定回数 = 38, Val(Y07016F_08(6)) / 100000, If(WW_調定回数 = 39, Val(Y07016F_08(15)) / 100000, If(WW_調定回数 = 40, Val(Y07016F_08(24)) / 100000, If(WW_調定回数 = 41, Val(Y07016F_08(33)) / 100000, If(WW_調定回数 = 42, Val(Y07016F_08(42)) / 100000, If(WW_調定回数 = 43, Val(Y07016F_08(51)) / 100000, If(WW_調定回数 = 44, Val(Y07016F_08(60)) / 100000, If(WW_調定回数 = 45, Val(Y07016F_09(6)) / 100000, 0)))))))))))))))
                                SQLSTR += "," & If(WW_調定回数 = 31, Val(グループ(7)), If(WW_調定回数 = 32, Val(グループ(16)), If(WW_調定回数 = 33, Val(グループ(25)), If(WW_調定回数 = 34, Val(グループ(34)), If(WW_調定回数 = 35, Val(グループ(43)), If(WW_調定回数 = 36, Val(グループ(52)), If(WW_調定回数 = 37, Val(グループ(61)), If(WW_調定回数 = 38, Val(Y07016F_08(7)), If(WW_調定回数 = 39, Val(Y07016F_08(16)), If(WW_調定回数 = 40, Val(Y07016F_08(25)), If(WW_調定回数 = 41, Val(Y07016F_08(34)), If(WW_調定回数 = 42, Val(Y07016F_08(43)), If(WW_調定回数 = 43, Val(Y07016F_08(52)), If(WW_調定回数 = 44, Val(Y07016F_08(61)), If(WW_調定回数 = 45, Val(Y07016F_09(7)), 0)))))))))))))))
                                SQLSTR += "," & If(WW_調定回数 = 31, Val(グループ(8)), If(WW_調定回数 = 32, Val(グループ(17)), If(WW_調定回数 = 33, Val(グループ(26)), If(WW_調定回数 = 34, Val(グループ(35)), If(WW_調定回数 = 35, Val(グループ(44)), If(WW_調定回数 = 36, Val(グループ(53)), If(WW_調定回数 = 37, Val(グループ(62)), If(WW_調定回数 = 38, Val(Y07016F_08(8)), If(WW_調定回数 = 39, Val(Y07016F_08(17)), If(WW_調定回数 = 40, Val(Y07016F_08(26)), If(WW_調定回数 = 41, Val(Y07016F_08(35)), If(WW_調定回数 = 42, Val(Y07016F_08(44)), If(WW_調定回数 = 43, Val(Y07016F_08(53)), If(WW_調定回数 = 44, Val(Y07016F_08(62)), If(WW_調定回数 = 45, Val(Y07016F_09(8)), 0)))))))))))))))
                                SQLSTR += ",0"
                                ' The input flag value, then 0 for SEL, then the current date for
                                ' CDATE.
                                SQLSTR += "," & If(WW_調定回数 = 43, Val(Y07016F_13(6)), If(WW_調定回数 = 44, Val(Y07016F_13(7)), If(WW_調定回数 = 45, Val(Y07016F_13(8)), 0)))
                                SQLSTR += ",0"
                                SQLSTR += ", '" & Date.Today & "'"
                                SQLSTR += ")"

                                ' The result of the insert is assigned but not examined.
                                RWW = dbj.ExecuteSql5(SQLSTR)

                            End If

                        End If

                    End If

                Next

            Next

        Catch ex As Exception
            ' Any failure, including an index past the end of a row or of a fetched array, is
            ' rethrown with the method name prefixed and the original exception kept as the inner
            ' exception. The work done before the failure is not undone here.
            Throw New Exception("DJIY07016F13 " + ex.Message, ex)
        End Try

' Only the missing-array guard jumps here. Normal completion also falls through to this return.
DJIY07016F13_EXIT:
        Return RTN
    End Function

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, and turns
    ''' Nothing into an empty string. For example, "a'b" becomes "a''b".
    ''' </summary>
    Private Shared Function SqlStrLit(value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function

End Class
