' Copies yearly figures from the two-dimensional work array JISYFDW2 into the table JISNG for one
' prefecture and a range of years, writing one row per array column. DJIN0G00 walks the columns in
' order until it meets the first blank year cell. It keeps only the columns whose row 7 is "NG"
' and whose derived date text lies between the two bounds, and it writes a column only when ワーク有
' returns True for that column's insurer code. Each kept column is written by an UPDATE keyed on
' CHKKEY, and an INSERT with the same values follows when the UPDATE's result is 0 or less.
' JISYFDW2 and dbj are class-level members that the method reads and uses but does not create, so
' JISYFDW2 must be filled before the call.
Partial Public Class FPDCLASSjH30
    '************************************************************************************************
    '　処理概要　：事業月報（総括票）     
    '　引数　　　：()
    '　戻り値　　：True=成功,False=失敗
    '************************************************************************************************
    Public Function DJIN0G00(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Any exception from date parsing, array access or SQL execution reaches the Catch below,
        ' which rethrows it, so callers see an exception rather than a False result.
        Try
            ' The result stays False only on the early exit below. Every other path either throws
            ' or ends by setting True.
            DJIN0G00 = False

            ' With no array there is nothing to copy, so the method returns False without touching
            ' the database.
            If JISYFDW2 Is Nothing = True Then

                DJIN0G00 = False
                Exit Function

            End If

            ' Holds the CStr text of a full DateTime, not a year and month. That text is used for
            ' the range filter, for the NENDO value and, after parsing again, for the key's year.
            Dim w支払い年月 As String

            ' A single buffer builds the UPDATE and then the INSERT for each column. It is cleared
            ' before each statement is built.
            Dim s処理年度 As String = ""

            '開始年度から終了年度までの間の情報を取得する。
            '①開始年度から終了年度までｶｳﾝﾄ
            '②年度分配列ﾙｰﾌﾟ
            '①
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' Columns are records and rows are fields, and GetLength(1) is the column count.
                ' The first column with a Nothing or empty year cell ends the loop, so filled
                ' columns after a gap are never read.
                If JISYFDW2(0, i) Is Nothing = True OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                '支払年月の取得
                Dim w年月日 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' Row 0 holds a two-digit year. For example, "18" gives Val 18, then 2018, then
                ' "20180101", then a DateTime for 1 January 2018, whose CStr text follows the
                ' current culture and includes a time part. Val reads only leading digits, so a
                ' cell such as "x" gives 0 and the year 2000.
                w支払い年月 = CStr(DateTime.Parse(w年月日.Substring(0, 4) & "/" & w年月日.Substring(4, 2) & "/" & w年月日.Substring(6, 2)))

                '②　指定年度分のみ対象
                If (JISYFDW2(7, i) = "NG" And w支払い年月 >= g開始年度 And w支払い年月 <= g終了年度) Then
                    ' Reached only when row 7 is "NG" and the date text lies within the bounds.
                    ' Because the bounds are compared as strings, not as dates, they must be in
                    ' the same text form that CStr produces. VB's And evaluates all three tests.
                    Dim w都道府県番号 As String
                    Dim w枝番 As String


                    ' The prefecture comes from the argument, not the array, so every row written
                    ' in one call shares it. The key uses the argument text unchanged while TCD
                    ' gets its Val, so "01" gives TCD 1 but "01" in the key.
                    w都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The branch number is fixed. Integer.Parse("00") gives 0, which is formatted
                    ' back to "00", so every key ends in "00" and DIV is always written as the
                    ' literal 00.
                    w枝番 = "00"
                    'ｷｰ
                    Dim w_CHKKEY As String
                    ' For example, 2018, "13" and "001" give "20180000001300100". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    w_CHKKEY = DateTime.Parse(w支払い年月).ToString("yyyy") & "000000" & w都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(w枝番).ToString("00")
                    ' A column is written only when ワーク有 returns True. It is called with the
                    ' insurer value from row 2, the table 保険者マスタ, the column HCD and a condition
                    ' on the numeric prefecture and SEL=1. Columns that fail this check are
                    ' skipped without notice.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " And SEL=1") = True Then

                            ' Trying an UPDATE first means a rerun for the same year, prefecture
                            ' and insurer overwrites the JISNG row with that CHKKEY instead of
                            ' adding a second one.
                            s処理年度 = ""
                            s処理年度 = s処理年度 & "UPDATE JISNG"
                            s処理年度 = s処理年度 & "   SET "
                            ' NENDO receives the whole quoted date text, not only the four-digit
                            ' year.
                            s処理年度 = s処理年度 & "NENDO = '" & w支払い年月 & "'"
                            s処理年度 = s処理年度 & ",TUKI = " & "null"
                            s処理年度 = s処理年度 & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' The insurer is padded to three digits, so "7" becomes 007. It is
                            ' written unquoted, so it reaches the SQL as a number literal.
                            s処理年度 = s処理年度 & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            s処理年度 = s処理年度 & ",DIV = " & "00"
                            ' Single quotes are doubled before the key is embedded in the string
                            ' literal. Only the prefecture part of the key comes from unformatted
                            ' text.
                            s処理年度 = s処理年度 & ",CHKKEY = '" & w_CHKKEY.Replace("'", "''") & "'"

                            ' Rows 8 through 64 map in order onto the 57 columns J0011 to J0135.
                            ' Each value passes through Val, so an empty or non-numeric cell
                            ' becomes 0 and "12.5" stays 12.5. The INSERT below must keep exactly
                            ' this pairing.
                            s処理年度 = s処理年度 & ",J0011 = " & Val(JISYFDW2(8, i))
                            s処理年度 = s処理年度 & ",J0012 = " & Val(JISYFDW2(9, i))
                            s処理年度 = s処理年度 & ",J0013 = " & Val(JISYFDW2(10, i))
                            s処理年度 = s処理年度 & ",J0014 = " & Val(JISYFDW2(11, i))
                            s処理年度 = s処理年度 & ",J0015 = " & Val(JISYFDW2(12, i))
                            s処理年度 = s処理年度 & ",J0021 = " & Val(JISYFDW2(13, i))
                            s処理年度 = s処理年度 & ",J0022 = " & Val(JISYFDW2(14, i))
                            s処理年度 = s処理年度 & ",J0023 = " & Val(JISYFDW2(15, i))
                            s処理年度 = s処理年度 & ",J0024 = " & Val(JISYFDW2(16, i))
                            s処理年度 = s処理年度 & ",J0025 = " & Val(JISYFDW2(17, i))
                            s処理年度 = s処理年度 & ",J0031 = " & Val(JISYFDW2(18, i))
                            s処理年度 = s処理年度 & ",J0032 = " & Val(JISYFDW2(19, i))
                            s処理年度 = s処理年度 & ",J0033 = " & Val(JISYFDW2(20, i))
                            s処理年度 = s処理年度 & ",J0034 = " & Val(JISYFDW2(21, i))
                            s処理年度 = s処理年度 & ",J0035 = " & Val(JISYFDW2(22, i))
                            s処理年度 = s処理年度 & ",J0041 = " & Val(JISYFDW2(23, i))
                            s処理年度 = s処理年度 & ",J0042 = " & Val(JISYFDW2(24, i))
                            s処理年度 = s処理年度 & ",J0043 = " & Val(JISYFDW2(25, i))
                            s処理年度 = s処理年度 & ",J0044 = " & Val(JISYFDW2(26, i))
                            s処理年度 = s処理年度 & ",J0045 = " & Val(JISYFDW2(27, i))
                            s処理年度 = s処理年度 & ",J0051 = " & Val(JISYFDW2(28, i))
                            s処理年度 = s処理年度 & ",J0052 = " & Val(JISYFDW2(29, i))
                            s処理年度 = s処理年度 & ",J0053 = " & Val(JISYFDW2(30, i))
                            s処理年度 = s処理年度 & ",J0054 = " & Val(JISYFDW2(31, i))
                            s処理年度 = s処理年度 & ",J0055 = " & Val(JISYFDW2(32, i))
                            s処理年度 = s処理年度 & ",J0061 = " & Val(JISYFDW2(33, i))
                            s処理年度 = s処理年度 & ",J0062 = " & Val(JISYFDW2(34, i))
                            s処理年度 = s処理年度 & ",J0063 = " & Val(JISYFDW2(35, i))
                            s処理年度 = s処理年度 & ",J0064 = " & Val(JISYFDW2(36, i))
                            s処理年度 = s処理年度 & ",J0065 = " & Val(JISYFDW2(37, i))
                            s処理年度 = s処理年度 & ",J0071 = " & Val(JISYFDW2(38, i))
                            s処理年度 = s処理年度 & ",J0072 = " & Val(JISYFDW2(39, i))
                            s処理年度 = s処理年度 & ",J0073 = " & Val(JISYFDW2(40, i))
                            s処理年度 = s処理年度 & ",J0075 = " & Val(JISYFDW2(41, i))
                            s処理年度 = s処理年度 & ",J0082 = " & Val(JISYFDW2(42, i))
                            s処理年度 = s処理年度 & ",J0083 = " & Val(JISYFDW2(43, i))
                            s処理年度 = s処理年度 & ",J0085 = " & Val(JISYFDW2(44, i))
                            s処理年度 = s処理年度 & ",J0091 = " & Val(JISYFDW2(45, i))
                            s処理年度 = s処理年度 & ",J0092 = " & Val(JISYFDW2(46, i))
                            s処理年度 = s処理年度 & ",J0093 = " & Val(JISYFDW2(47, i))
                            s処理年度 = s処理年度 & ",J0095 = " & Val(JISYFDW2(48, i))
                            s処理年度 = s処理年度 & ",J0101 = " & Val(JISYFDW2(49, i))
                            s処理年度 = s処理年度 & ",J0102 = " & Val(JISYFDW2(50, i))
                            s処理年度 = s処理年度 & ",J0103 = " & Val(JISYFDW2(51, i))
                            s処理年度 = s処理年度 & ",J0105 = " & Val(JISYFDW2(52, i))
                            s処理年度 = s処理年度 & ",J0111 = " & Val(JISYFDW2(53, i))
                            s処理年度 = s処理年度 & ",J0112 = " & Val(JISYFDW2(54, i))
                            s処理年度 = s処理年度 & ",J0113 = " & Val(JISYFDW2(55, i))
                            s処理年度 = s処理年度 & ",J0115 = " & Val(JISYFDW2(56, i))
                            s処理年度 = s処理年度 & ",J0121 = " & Val(JISYFDW2(57, i))
                            s処理年度 = s処理年度 & ",J0122 = " & Val(JISYFDW2(58, i))
                            s処理年度 = s処理年度 & ",J0123 = " & Val(JISYFDW2(59, i))
                            s処理年度 = s処理年度 & ",J0125 = " & Val(JISYFDW2(60, i))
                            s処理年度 = s処理年度 & ",J0131 = " & Val(JISYFDW2(61, i))
                            s処理年度 = s処理年度 & ",J0132 = " & Val(JISYFDW2(62, i))
                            s処理年度 = s処理年度 & ",J0133 = " & Val(JISYFDW2(63, i))
                            s処理年度 = s処理年度 & ",J0135 = " & Val(JISYFDW2(64, i))

                            ' Every write, whether UPDATE or INSERT, resets SEL to 0 and stamps
                            ' CDATE with today's date as quoted culture-formatted text.
                            s処理年度 = s処理年度 & ",SEL = " & "0"
                            s処理年度 = s処理年度 & ",CDATE = '" & Date.Today & "'"

                            ' The match is on CHKKEY alone, so the key must be unique per year,
                            ' prefecture and insurer.
                            s処理年度 = s処理年度 & " WHERE "
                            s処理年度 = s処理年度 & "CHKKEY = '" & w_CHKKEY.Replace("'", "''") & "'"

                            ' The integer result decides, in the test below, whether an insert is
                            ' also needed.
                            Dim rtn As Integer = dbj.ExecuteSql5(s処理年度)

                            ' Any result of 0 or less leads to an INSERT carrying the same values
                            ' as the UPDATE.
                            If rtn <= 0 Then

                                ' The column list has 65 entries in this order: NENDO, TUKI, TCD,
                                ' HCD, DIV, CHKKEY, the 57 J columns, SEL and CDATE. The Values
                                ' list below must follow exactly the same order.
                                s処理年度 = ""
                                s処理年度 = s処理年度 & "Insert Into JISNG"
                                s処理年度 = s処理年度 & "  ("
                                s処理年度 = s処理年度 & "NENDO" & ""
                                s処理年度 = s処理年度 & ",TUKI" & ""
                                s処理年度 = s処理年度 & ",TCD" & ""
                                s処理年度 = s処理年度 & ",HCD" & ""
                                s処理年度 = s処理年度 & ",DIV" & ""
                                s処理年度 = s処理年度 & ",CHKKEY" & ""

                                ' The J columns are listed in the same order as in the UPDATE, so
                                ' each one pairs with the array row used there.
                                s処理年度 = s処理年度 & ",J0011"
                                s処理年度 = s処理年度 & ",J0012"
                                s処理年度 = s処理年度 & ",J0013"
                                s処理年度 = s処理年度 & ",J0014"
                                s処理年度 = s処理年度 & ",J0015"
                                s処理年度 = s処理年度 & ",J0021"
                                s処理年度 = s処理年度 & ",J0022"
                                s処理年度 = s処理年度 & ",J0023"
                                s処理年度 = s処理年度 & ",J0024"
                                s処理年度 = s処理年度 & ",J0025"
                                s処理年度 = s処理年度 & ",J0031"
                                s処理年度 = s処理年度 & ",J0032"
                                s処理年度 = s処理年度 & ",J0033"
                                s処理年度 = s処理年度 & ",J0034"
                                s処理年度 = s処理年度 & ",J0035"
                                s処理年度 = s処理年度 & ",J0041"
                                s処理年度 = s処理年度 & ",J0042"
                                s処理年度 = s処理年度 & ",J0043"
                                s処理年度 = s処理年度 & ",J0044"
                                s処理年度 = s処理年度 & ",J0045"
                                s処理年度 = s処理年度 & ",J0051"
                                s処理年度 = s処理年度 & ",J0052"
                                s処理年度 = s処理年度 & ",J0053"
                                s処理年度 = s処理年度 & ",J0054"
                                s処理年度 = s処理年度 & ",J0055"
                                s処理年度 = s処理年度 & ",J0061"
                                s処理年度 = s処理年度 & ",J0062"
                                s処理年度 = s処理年度 & ",J0063"
                                s処理年度 = s処理年度 & ",J0064"
                                s処理年度 = s処理年度 & ",J0065"
                                s処理年度 = s処理年度 & ",J0071"
                                s処理年度 = s処理年度 & ",J0072"
                                s処理年度 = s処理年度 & ",J0073"
                                s処理年度 = s処理年度 & ",J0075"
                                s処理年度 = s処理年度 & ",J0082"
                                s処理年度 = s処理年度 & ",J0083"
                                s処理年度 = s処理年度 & ",J0085"
                                s処理年度 = s処理年度 & ",J0091"
                                s処理年度 = s処理年度 & ",J0092"
                                s処理年度 = s処理年度 & ",J0093"
                                s処理年度 = s処理年度 & ",J0095"
                                s処理年度 = s処理年度 & ",J0101"
                                s処理年度 = s処理年度 & ",J0102"
                                s処理年度 = s処理年度 & ",J0103"
                                s処理年度 = s処理年度 & ",J0105"
                                s処理年度 = s処理年度 & ",J0111"
                                s処理年度 = s処理年度 & ",J0112"
                                s処理年度 = s処理年度 & ",J0113"
                                s処理年度 = s処理年度 & ",J0115"
                                s処理年度 = s処理年度 & ",J0121"
                                s処理年度 = s処理年度 & ",J0122"
                                s処理年度 = s処理年度 & ",J0123"
                                s処理年度 = s処理年度 & ",J0125"
                                s処理年度 = s処理年度 & ",J0131"
                                s処理年度 = s処理年度 & ",J0132"
                                s処理年度 = s処理年度 & ",J0133"
                                s処理年度 = s処理年度 & ",J0135"

                                s処理年度 = s処理年度 & ",SEL"
                                s処理年度 = s処理年度 & ",CDATE"

                                s処理年度 = s処理年度 & ") Values " & " ("
                                ' The first six values match the UPDATE: the date text, a null
                                ' month, the numeric prefecture, the three-digit insurer, 00 and
                                ' the escaped key.
                                s処理年度 = s処理年度 & " '" & w支払い年月 & "'"
                                s処理年度 = s処理年度 & ", " & "null"
                                s処理年度 = s処理年度 & "," & "" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(2, i)).ToString("000") & ""
                                s処理年度 = s処理年度 & "," & "" & "00" & ""
                                s処理年度 = s処理年度 & ",'" & w_CHKKEY.Replace("'", "''") & "'"

                                ' These values are positional, so row 8 lands in J0011 and row 64
                                ' in J0135. Reordering either list would shift every figure into
                                ' the wrong column.
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(8, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(9, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(10, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(11, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(12, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(13, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(14, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(15, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(16, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(17, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(18, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(19, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(20, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(21, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(22, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(23, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(24, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(25, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(26, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(27, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(28, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(29, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(30, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(31, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(32, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(33, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(34, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(35, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(36, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(37, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(38, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(39, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(40, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(41, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(42, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(43, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(44, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(45, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(46, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(47, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(48, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(49, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(50, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(51, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(52, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(53, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(54, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(55, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(56, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(57, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(58, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(59, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(60, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(61, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(62, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(63, i)) & ""
                                s処理年度 = s処理年度 & "," & "" & Val(JISYFDW2(64, i)) & ""

                                ' SEL and CDATE get the same values here as in the UPDATE, so a
                                ' row looks the same whichever statement wrote it.
                                s処理年度 = s処理年度 & "," & "0" & ""
                                s処理年度 = s処理年度 & ", '" & Date.Today & "'"
                                s処理年度 = s処理年度 & ")"

                                ' Runs only for a column the UPDATE did not reach. The loop then
                                ' moves on to the next column.
                                Dim rtnI As Integer = dbj.ExecuteSql5(s処理年度)

                            End If

                        End If

                    End If

            Next

        Catch ex As Exception
            ' The message gets the method name as a prefix, and the original exception is kept as
            ' InnerException. Statements already run for earlier columns are not undone by this
            ' method.
            Throw New Exception("DJIN0G00 " & ex.Message, ex)
        End Try

        ' Reached when the loop stops at a blank column or at the last column. The result is True
        ' even when no column passed the filter.
        DJIN0G00 = True

    End Function

End Class
