' Copies qualifying rows of the two-dimensional string table JISYFDW2 into the database table
' JISY08K7, one target row per source row. A source row qualifies when its form matches, its
' record type is "01", its year falls in the given range and its field 2 passes the ワーク有 check
' against 保険者マスタ. Each written row combines fields 8 onward of that row with two value sets
' fetched through ワーク参照1 using REC=02 and REC=03 filters for the same year, TCD and HCD. The write
' is an UPDATE keyed on KBN and CHKKEY, followed by an INSERT only when the UPDATE reports no
' rows. JISYFDW2 must be filled before the call; when it is Nothing, nothing is written and False
' is returned.
Partial Public Class FPDCLASSjH30

#Region "DJIY070311"
    ''' <summary>
    ''' The first two parameters bound the year range, the third becomes TCD and the middle of
    ''' CHKKEY, the fourth selects rows by field 7, and the fifth becomes KBN. The result is True
    ''' once the loop finishes, even when no row matched; False comes only from a missing table. Any
    ''' failure is rethrown as a new exception that carries the method name and division.
    ''' </summary>
    Public Function DJIY070311(
                           ByVal g開始年度 As String,
                           ByVal g終了年度 As String,
                           ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                           ByVal g様式 As String,
                           ByVal g区分 As String
                           ) As Boolean
        ' Stays False only on the early exit for a missing JISYFDW2; every path that runs the loop
        ' to its end sets it to True.
        Dim rtn As Boolean = False
        ' Rebuilt for each qualifying row. The same value is written to the CHKKEY column and used
        ' in the WHERE clause, so UPDATE and INSERT agree on which row they address.
        Dim JCHKKEY As String

        Try
            ' Precondition: JISYFDW2 must already be filled by other code. Without it, the jump
            ' below skips both the loop and the True result.
            If JISYFDW2 Is Nothing Then
                rtn = False
                GoTo Exit_Function
            End If

            ' Holds one SQL statement at a time. It is cleared and rebuilt for the UPDATE, then
            ' cleared again for the INSERT.
            Dim gミーエスキュエル As String = ""

            ' JISYFDW2 is indexed as (field, row), so the second dimension counts rows. Field 0 of
            ' each row is the year offset, field 2 the HCD, field 3 the record type and field 7
            ' the form.
            For ix1 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first row with an empty field 0 ends the scan. Rows after it are never read,
                ' even if they hold data.
                If JISYFDW2(0, ix1) Is Nothing OrElse JISYFDW2(0, ix1) = "" Then
                    Exit For
                End If

                ' ary(k) holds field k + 8 of the current row. Only ary(0) through ary(43), fields
                ' 8 to 51, reach the SQL, mapped in order onto J0001 through J0063.
                Dim ary() As String = New String() _
                  {JISYFDW2(8, ix1), JISYFDW2(9, ix1), JISYFDW2(10, ix1), JISYFDW2(11, ix1), JISYFDW2(12, ix1) _
                 , JISYFDW2(13, ix1), JISYFDW2(14, ix1), JISYFDW2(15, ix1), JISYFDW2(16, ix1), JISYFDW2(17, ix1) _
                 , JISYFDW2(18, ix1), JISYFDW2(19, ix1), JISYFDW2(20, ix1), JISYFDW2(21, ix1), JISYFDW2(22, ix1) _
                 , JISYFDW2(23, ix1), JISYFDW2(24, ix1), JISYFDW2(25, ix1), JISYFDW2(26, ix1), JISYFDW2(27, ix1) _
                 , JISYFDW2(28, ix1), JISYFDW2(29, ix1), JISYFDW2(30, ix1), JISYFDW2(31, ix1), JISYFDW2(32, ix1) _
                 , JISYFDW2(33, ix1), JISYFDW2(34, ix1), JISYFDW2(35, ix1), JISYFDW2(36, ix1), JISYFDW2(37, ix1) _
                 , JISYFDW2(38, ix1), JISYFDW2(39, ix1), JISYFDW2(40, ix1), JISYFDW2(41, ix1), JISYFDW2(42, ix1) _
                 , JISYFDW2(43, ix1), JISYFDW2(44, ix1), JISYFDW2(45, ix1), JISYFDW2(46, ix1), JISYFDW2(47, ix1) _
                 , JISYFDW2(48, ix1), JISYFDW2(49, ix1), JISYFDW2(50, ix1), JISYFDW2(51, ix1), JISYFDW2(52, ix1) _
                 , JISYFDW2(53, ix1), JISYFDW2(54, ix1), JISYFDW2(55, ix1), JISYFDW2(56, ix1), JISYFDW2(57, ix1) _
                 , JISYFDW2(58, ix1), JISYFDW2(59, ix1), JISYFDW2(60, ix1), JISYFDW2(61, ix1), JISYFDW2(62, ix1) _
                 , JISYFDW2(63, ix1), JISYFDW2(64, ix1), JISYFDW2(65, ix1), JISYFDW2(66, ix1), JISYFDW2(67, ix1) _
                 , JISYFDW2(68, ix1), JISYFDW2(69, ix1), JISYFDW2(70, ix1), JISYFDW2(71, ix1), JISYFDW2(72, ix1) _
                 , JISYFDW2(73, ix1), JISYFDW2(74, ix1), JISYFDW2(75, ix1), JISYFDW2(76, ix1), JISYFDW2(77, ix1) _
                 , JISYFDW2(78, ix1), JISYFDW2(79, ix1), JISYFDW2(80, ix1), JISYFDW2(81, ix1), JISYFDW2(82, ix1) _
                 , JISYFDW2(83, ix1), JISYFDW2(84, ix1), JISYFDW2(85, ix1), JISYFDW2(86, ix1), JISYFDW2(87, ix1)}

                ' Field 0 must be a year offset from 2000. For example, "18" gives 18 + 2000 =
                ' 2018, formatted "2018", then "20180101". A full year such as "2018" would give
                ' year 4018.
                Dim 年度 As String = (Val(JISYFDW2(0, ix1)) + 2000).ToString("0000") & "0101"
                ' "20180101" is cut into "2018", "01" and "01" and parsed as "2018/01/01". Because
                ' 対象年度 is a String, the parsed date is turned back into text in the current
                ' culture's short date form. That text is what NENDO receives and what the range
                ' test compares.
                Dim 対象年度 As String = DateTime.Parse(年度.Substring(0, 4) _
                     & "/" & 年度.Substring(4, 2) & "/" & 年度.Substring(6, 2))

                ' The range test compares two Strings, so g開始年度 and g終了年度 must be in the same text
                ' form as 対象年度, or the order is by characters rather than by date. Both bounds are
                ' inclusive. And evaluates all three tests. The record type must be exactly "01";
                ' "1" does not match.
                If JISYFDW2(7, ix1) = g様式 And JISYFDW2(3, ix1) = "01" And 対象年度 >= g開始年度 And 対象年度 <= g終了年度 Then

                    ' The prefecture argument goes into the key unchanged, so its text form must
                    ' match the one used by earlier runs. Otherwise the UPDATE finds no row and a
                    ' second row is inserted.
                    Dim 於_CITY As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Parsed and re-formatted with "00" when the key is built, so the HCD part of
                    ' the key is always two digits.
                    Dim 於_HCD As String = "00"
                    ' Used only in the UPDATE's WHERE clause. KBN is set from g区分 itself, so the
                    ' lookup and the stored value agree.
                    Dim 於_DIV As String = g区分

                    ' For a 2018 date, prefecture "13" and field 2 "005", the key is "2018" &
                    ' "000000" & "13" & "005" & "00" = "20180000001300500". Field 2 enters the key
                    ' padded to three digits, as in the HCD column. So "5" and "005" give the same
                    ' key.
                    JCHKKEY = DateTime.Parse(対象年度).ToString("yyyy") + "000000" + 於_CITY + Val(JISYFDW2(2, ix1)).ToString("000") + Integer.Parse(於_HCD).ToString("00")

                    ' Rows whose field 2 fails this check are skipped without any write or error,
                    ' and the loop moves on to the next row.
                    If ワーク有(JISYFDW2(2, ix1), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' Both lookups use the current row's raw year offset, TCD and HCD as
                        ' filter values, with the form repeated, and pass ix1 + 1, the position
                        ' just after the current row. The result is read at positions 0 to 37 here
                        ' and 0 to 38 for the REC=03 set below.
                        Dim 様式1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, ix1) & " AND TCD=" & JISYFDW2(1, ix1) & " AND HCD=" & JISYFDW2(2, ix1), (ix1 + 1))
                        Dim 様式2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, ix1) & " AND TCD=" & JISYFDW2(1, ix1) & " AND HCD=" & JISYFDW2(2, ix1), (ix1 + 1))

                        ' Cleared so the text from the previous row's statements does not leak
                        ' into this one.
                        gミーエスキュエル = ""
                        ' UPDATE comes first, so re-running the same year range overwrites the row
                        ' already stored for a key instead of adding a duplicate.
                        gミーエスキュエル &= "UPDATE JISY08K7"
                        gミーエスキュエル &= "   SET "
                        ' NENDO gets the culture-formatted date text from above, quoted. TUKI is
                        ' always cleared to null.
                        gミーエスキュエル &= "NENDO = '" & 対象年度 & "'"
                        gミーエスキュエル &= ",TUKI = null"
                        ' TCD and HCD are written without quotes. For field 2 "5", HCD becomes
                        ' 005, the same three-digit form the key uses. DIV is always the literal
                        ' 00.
                        gミーエスキュエル &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        gミーエスキュエル &= ",HCD = " & Val(JISYFDW2(2, ix1)).ToString("000")
                        gミーエスキュエル &= ",DIV = " & "00"
                        ' Quotes inside the division and the key are doubled, so a value such as
                        ' O'X is stored as written instead of ending the literal early.
                        gミーエスキュエル &= ",KBN = '" & Replace(g区分, "'", "''") & "'"
                        gミーエスキュエル &= ",CHKKEY = '" & Replace(JCHKKEY, "'", "''") & "'"

                        ' J0001 is scaled down by 10^8. For example, "250000000" is written as
                        ' 2.5. J0193 gets the same scaling below.
                        gミーエスキュエル &= ",J0001 = " & Val(ary(0)) / (10 ^ 8)
                        ' Val reads only the leading numeric part of a field, so "" becomes 0 and
                        ' "12abc" becomes 12. Malformed fields are written as numbers rather than
                        ' raising an error.
                        gミーエスキュエル &= ",J0011 = " & Val(ary(1))
                        gミーエスキュエル &= ",J0012 = " & Val(ary(2))
                        gミーエスキュエル &= ",J0013 = " & Val(ary(3))
                        gミーエスキュエル &= ",J0015 = " & Val(ary(4))
                        gミーエスキュエル &= ",J0016 = " & Val(ary(5))
                        gミーエスキュエル &= ",J0017 = " & Val(ary(6))
                        gミーエスキュエル &= ",J0018 = " & Val(ary(7))
                        gミーエスキュエル &= ",J0019 = " & Val(ary(8))
                        gミーエスキュエル &= ",J0021 = " & Val(ary(9))
                        gミーエスキュエル &= ",J0022 = " & Val(ary(10))
                        gミーエスキュエル &= ",J0023 = " & Val(ary(11))
                        gミーエスキュエル &= ",J0025 = " & Val(ary(12))
                        gミーエスキュエル &= ",J0026 = " & Val(ary(13))
                        gミーエスキュエル &= ",J0027 = " & Val(ary(14))
                        gミーエスキュエル &= ",J0028 = " & Val(ary(15))
                        gミーエスキュエル &= ",J0029 = " & Val(ary(16))
                        gミーエスキュエル &= ",J0031 = " & Val(ary(17))
                        gミーエスキュエル &= ",J0032 = " & Val(ary(18))
                        gミーエスキュエル &= ",J0033 = " & Val(ary(19))
                        gミーエスキュエル &= ",J0035 = " & Val(ary(20))
                        gミーエスキュエル &= ",J0036 = " & Val(ary(21))
                        gミーエスキュエル &= ",J0037 = " & Val(ary(22))
                        gミーエスキュエル &= ",J0038 = " & Val(ary(23))
                        gミーエスキュエル &= ",J0039 = " & Val(ary(24))
                        gミーエスキュエル &= ",J0041 = " & Val(ary(25))
                        gミーエスキュエル &= ",J0042 = " & Val(ary(26))
                        gミーエスキュエル &= ",J0043 = " & Val(ary(27))
                        gミーエスキュエル &= ",J0045 = " & Val(ary(28))
                        gミーエスキュエル &= ",J0046 = " & Val(ary(29))
                        gミーエスキュエル &= ",J0047 = " & Val(ary(30))
                        gミーエスキュエル &= ",J0048 = " & Val(ary(31))
                        gミーエスキュエル &= ",J0049 = " & Val(ary(32))
                        gミーエスキュエル &= ",J0051 = " & Val(ary(33))
                        gミーエスキュエル &= ",J0052 = " & Val(ary(34))
                        gミーエスキュエル &= ",J0053 = " & Val(ary(35))
                        gミーエスキュエル &= ",J0055 = " & Val(ary(36))
                        gミーエスキュエル &= ",J0056 = " & Val(ary(37))
                        gミーエスキュエル &= ",J0057 = " & Val(ary(38))
                        gミーエスキュエル &= ",J0058 = " & Val(ary(39))
                        gミーエスキュエル &= ",J0059 = " & Val(ary(40))
                        gミーエスキュエル &= ",J0061 = " & Val(ary(41))
                        gミーエスキュエル &= ",J0062 = " & Val(ary(42))
                        gミーエスキュエル &= ",J0063 = " & Val(ary(43))
                        ' The REC=02 values 0 to 37 go onto J0071 to J0123. Column numbers skip
                        ' some values, such as J0074 and J0077, so each index must stay paired
                        ' with its column here and in the INSERT lists.
                        gミーエスキュエル &= ",J0071 = " & Val(様式1(0))
                        gミーエスキュエル &= ",J0072 = " & Val(様式1(1))
                        gミーエスキュエル &= ",J0073 = " & Val(様式1(2))
                        gミーエスキュエル &= ",J0075 = " & Val(様式1(3))
                        gミーエスキュエル &= ",J0076 = " & Val(様式1(4))
                        gミーエスキュエル &= ",J0078 = " & Val(様式1(5))
                        gミーエスキュエル &= ",J0079 = " & Val(様式1(6))
                        gミーエスキュエル &= ",J0081 = " & Val(様式1(7))
                        gミーエスキュエル &= ",J0082 = " & Val(様式1(8))
                        gミーエスキュエル &= ",J0083 = " & Val(様式1(9))
                        gミーエスキュエル &= ",J0085 = " & Val(様式1(10))
                        gミーエスキュエル &= ",J0086 = " & Val(様式1(11))
                        gミーエスキュエル &= ",J0088 = " & Val(様式1(12))
                        gミーエスキュエル &= ",J0089 = " & Val(様式1(13))
                        gミーエスキュエル &= ",J0091 = " & Val(様式1(14))
                        gミーエスキュエル &= ",J0092 = " & Val(様式1(15))
                        gミーエスキュエル &= ",J0093 = " & Val(様式1(16))
                        gミーエスキュエル &= ",J0095 = " & Val(様式1(17))
                        gミーエスキュエル &= ",J0096 = " & Val(様式1(18))
                        gミーエスキュエル &= ",J0098 = " & Val(様式1(19))
                        gミーエスキュエル &= ",J0099 = " & Val(様式1(20))
                        gミーエスキュエル &= ",J0101 = " & Val(様式1(21))
                        gミーエスキュエル &= ",J0102 = " & Val(様式1(22))
                        gミーエスキュエル &= ",J0103 = " & Val(様式1(23))
                        gミーエスキュエル &= ",J0105 = " & Val(様式1(24))
                        gミーエスキュエル &= ",J0106 = " & Val(様式1(25))
                        gミーエスキュエル &= ",J0108 = " & Val(様式1(26))
                        gミーエスキュエル &= ",J0109 = " & Val(様式1(27))
                        gミーエスキュエル &= ",J0111 = " & Val(様式1(28))
                        gミーエスキュエル &= ",J0112 = " & Val(様式1(29))
                        gミーエスキュエル &= ",J0113 = " & Val(様式1(30))
                        gミーエスキュエル &= ",J0115 = " & Val(様式1(31))
                        gミーエスキュエル &= ",J0116 = " & Val(様式1(32))
                        gミーエスキュエル &= ",J0118 = " & Val(様式1(33))
                        gミーエスキュエル &= ",J0119 = " & Val(様式1(34))
                        gミーエスキュエル &= ",J0121 = " & Val(様式1(35))
                        gミーエスキュエル &= ",J0122 = " & Val(様式1(36))
                        gミーエスキュエル &= ",J0123 = " & Val(様式1(37))
                        ' The REC=03 values 0 to 38 go onto J0131 to J0193. J0153 to J0160 and
                        ' J0183 to J0190 do not appear, so positions 17 to 18 and 35 to 36 cross
                        ' those gaps.
                        gミーエスキュエル &= ",J0131 = " & Val(様式2(0))
                        gミーエスキュエル &= ",J0132 = " & Val(様式2(1))
                        gミーエスキュエル &= ",J0133 = " & Val(様式2(2))
                        gミーエスキュエル &= ",J0135 = " & Val(様式2(3))
                        gミーエスキュエル &= ",J0136 = " & Val(様式2(4))
                        gミーエスキュエル &= ",J0137 = " & Val(様式2(5))
                        gミーエスキュエル &= ",J0138 = " & Val(様式2(6))
                        gミーエスキュエル &= ",J0139 = " & Val(様式2(7))
                        gミーエスキュエル &= ",J0141 = " & Val(様式2(8))
                        gミーエスキュエル &= ",J0142 = " & Val(様式2(9))
                        gミーエスキュエル &= ",J0143 = " & Val(様式2(10))
                        gミーエスキュエル &= ",J0145 = " & Val(様式2(11))
                        gミーエスキュエル &= ",J0146 = " & Val(様式2(12))
                        gミーエスキュエル &= ",J0147 = " & Val(様式2(13))
                        gミーエスキュエル &= ",J0148 = " & Val(様式2(14))
                        gミーエスキュエル &= ",J0149 = " & Val(様式2(15))
                        gミーエスキュエル &= ",J0151 = " & Val(様式2(16))
                        gミーエスキュエル &= ",J0152 = " & Val(様式2(17))
                        gミーエスキュエル &= ",J0161 = " & Val(様式2(18))
                        gミーエスキュエル &= ",J0162 = " & Val(様式2(19))
                        gミーエスキュエル &= ",J0163 = " & Val(様式2(20))
                        gミーエスキュエル &= ",J0165 = " & Val(様式2(21))
                        gミーエスキュエル &= ",J0166 = " & Val(様式2(22))
                        gミーエスキュエル &= ",J0167 = " & Val(様式2(23))
                        gミーエスキュエル &= ",J0168 = " & Val(様式2(24))
                        gミーエスキュエル &= ",J0169 = " & Val(様式2(25))
                        gミーエスキュエル &= ",J0171 = " & Val(様式2(26))
                        gミーエスキュエル &= ",J0172 = " & Val(様式2(27))
                        gミーエスキュエル &= ",J0173 = " & Val(様式2(28))
                        gミーエスキュエル &= ",J0175 = " & Val(様式2(29))
                        gミーエスキュエル &= ",J0176 = " & Val(様式2(30))
                        gミーエスキュエル &= ",J0177 = " & Val(様式2(31))
                        gミーエスキュエル &= ",J0178 = " & Val(様式2(32))
                        gミーエスキュエル &= ",J0179 = " & Val(様式2(33))
                        gミーエスキュエル &= ",J0181 = " & Val(様式2(34))
                        gミーエスキュエル &= ",J0182 = " & Val(様式2(35))
                        gミーエスキュエル &= ",J0191 = " & Val(様式2(36))
                        gミーエスキュエル &= ",J0192 = " & Val(様式2(37))
                        ' Same 10^8 scaling as J0001. For example, "100000000" is stored as 1.
                        gミーエスキュエル &= ",J0193 = " & Val(様式2(38)) / (10 ^ 8)
                        ' Every write resets SEL to 0, whether the row was updated or newly
                        ' inserted.
                        gミーエスキュエル &= ",SEL = 0"

                        ' Today's date has no time part, so the quoted text holds only the date,
                        ' in the current culture's format.
                        gミーエスキュエル &= ",CDATE = '" & DateTime.Today & "'"

                        ' The row is found by division and check key alone. CHKKEY already carries
                        ' year, prefecture and HCD, so the pair singles out one target per source
                        ' row of a given year.
                        gミーエスキュエル &= " WHERE "
                        gミーエスキュエル &= "KBN = '" & Replace(於_DIV, "'", "''") & "'"
                        gミーエスキュエル &= " AND CHKKEY = '" & Replace(JCHKKEY, "'", "''") & "'"

                        ' The returned count decides the next step. A positive value means an
                        ' existing row was overwritten and no INSERT is issued.
                        Dim gミーイレコマス2 As Integer = dbj.ExecuteSql5(gミーエスキュエル)

                        ' Zero or less means no row matched the key, so the same values are
                        ' inserted as a new row.
                        If gミーイレコマス2 <= 0 Then
                            gミーエスキュエル = ""
                            ' Columns are listed in the same order as the UPDATE's SET clause. The
                            ' Values list below must follow this order exactly, because values are
                            ' matched to columns only by position.
                            gミーエスキュエル &= "Insert Into JISY08K7"
                            gミーエスキュエル &= "  ("
                            gミーエスキュエル &= "NENDO"
                            gミーエスキュエル &= ",TUKI"
                            gミーエスキュエル &= ",TCD"
                            gミーエスキュエル &= ",HCD"
                            gミーエスキュエル &= ",DIV"
                            gミーエスキュエル &= ",KBN"
                            gミーエスキュエル &= ",CHKKEY"

                            ' Positions J0001 to J0063 here take ary(0) to ary(43), J0071 to J0123
                            ' take REC=02 values 0 to 37, and J0131 to J0193 take REC=03 values 0
                            ' to 38.
                            gミーエスキュエル &= ",J0001"
                            gミーエスキュエル &= ",J0011"
                            gミーエスキュエル &= ",J0012"
                            gミーエスキュエル &= ",J0013"
                            gミーエスキュエル &= ",J0015"
                            gミーエスキュエル &= ",J0016"
                            gミーエスキュエル &= ",J0017"
                            gミーエスキュエル &= ",J0018"
                            gミーエスキュエル &= ",J0019"
                            gミーエスキュエル &= ",J0021"
                            gミーエスキュエル &= ",J0022"
                            gミーエスキュエル &= ",J0023"
                            gミーエスキュエル &= ",J0025"
                            gミーエスキュエル &= ",J0026"
                            gミーエスキュエル &= ",J0027"
                            gミーエスキュエル &= ",J0028"
                            gミーエスキュエル &= ",J0029"
                            gミーエスキュエル &= ",J0031"
                            gミーエスキュエル &= ",J0032"
                            gミーエスキュエル &= ",J0033"
                            gミーエスキュエル &= ",J0035"
                            gミーエスキュエル &= ",J0036"
                            gミーエスキュエル &= ",J0037"
                            gミーエスキュエル &= ",J0038"
                            gミーエスキュエル &= ",J0039"
                            gミーエスキュエル &= ",J0041"
                            gミーエスキュエル &= ",J0042"
                            gミーエスキュエル &= ",J0043"
                            gミーエスキュエル &= ",J0045"
                            gミーエスキュエル &= ",J0046"
                            gミーエスキュエル &= ",J0047"
                            gミーエスキュエル &= ",J0048"
                            gミーエスキュエル &= ",J0049"
                            gミーエスキュエル &= ",J0051"
                            gミーエスキュエル &= ",J0052"
                            gミーエスキュエル &= ",J0053"
                            gミーエスキュエル &= ",J0055"
                            gミーエスキュエル &= ",J0056"
                            gミーエスキュエル &= ",J0057"
                            gミーエスキュエル &= ",J0058"
                            gミーエスキュエル &= ",J0059"
                            gミーエスキュエル &= ",J0061"
                            gミーエスキュエル &= ",J0062"
                            gミーエスキュエル &= ",J0063"
                            gミーエスキュエル &= ",J0071"
                            gミーエスキュエル &= ",J0072"
                            gミーエスキュエル &= ",J0073"
                            gミーエスキュエル &= ",J0075"
                            gミーエスキュエル &= ",J0076"
                            gミーエスキュエル &= ",J0078"
                            gミーエスキュエル &= ",J0079"
                            gミーエスキュエル &= ",J0081"
                            gミーエスキュエル &= ",J0082"
                            gミーエスキュエル &= ",J0083"
                            gミーエスキュエル &= ",J0085"
                            gミーエスキュエル &= ",J0086"
                            gミーエスキュエル &= ",J0088"
                            gミーエスキュエル &= ",J0089"
                            gミーエスキュエル &= ",J0091"
                            gミーエスキュエル &= ",J0092"
                            gミーエスキュエル &= ",J0093"
                            gミーエスキュエル &= ",J0095"
                            gミーエスキュエル &= ",J0096"
                            gミーエスキュエル &= ",J0098"
                            gミーエスキュエル &= ",J0099"
                            gミーエスキュエル &= ",J0101"
                            gミーエスキュエル &= ",J0102"
                            gミーエスキュエル &= ",J0103"
                            gミーエスキュエル &= ",J0105"
                            gミーエスキュエル &= ",J0106"
                            gミーエスキュエル &= ",J0108"
                            gミーエスキュエル &= ",J0109"
                            gミーエスキュエル &= ",J0111"
                            gミーエスキュエル &= ",J0112"
                            gミーエスキュエル &= ",J0113"
                            gミーエスキュエル &= ",J0115"
                            gミーエスキュエル &= ",J0116"
                            gミーエスキュエル &= ",J0118"
                            gミーエスキュエル &= ",J0119"
                            gミーエスキュエル &= ",J0121"
                            gミーエスキュエル &= ",J0122"
                            gミーエスキュエル &= ",J0123"
                            gミーエスキュエル &= ",J0131"
                            gミーエスキュエル &= ",J0132"
                            gミーエスキュエル &= ",J0133"
                            gミーエスキュエル &= ",J0135"
                            gミーエスキュエル &= ",J0136"
                            gミーエスキュエル &= ",J0137"
                            gミーエスキュエル &= ",J0138"
                            gミーエスキュエル &= ",J0139"
                            gミーエスキュエル &= ",J0141"
                            gミーエスキュエル &= ",J0142"
                            gミーエスキュエル &= ",J0143"
                            gミーエスキュエル &= ",J0145"
                            gミーエスキュエル &= ",J0146"
                            gミーエスキュエル &= ",J0147"
                            gミーエスキュエル &= ",J0148"
                            gミーエスキュエル &= ",J0149"
                            gミーエスキュエル &= ",J0151"
                            gミーエスキュエル &= ",J0152"
                            gミーエスキュエル &= ",J0161"
                            gミーエスキュエル &= ",J0162"
                            gミーエスキュエル &= ",J0163"
                            gミーエスキュエル &= ",J0165"
                            gミーエスキュエル &= ",J0166"
                            gミーエスキュエル &= ",J0167"
                            gミーエスキュエル &= ",J0168"
                            gミーエスキュエル &= ",J0169"
                            gミーエスキュエル &= ",J0171"
                            gミーエスキュエル &= ",J0172"
                            gミーエスキュエル &= ",J0173"
                            gミーエスキュエル &= ",J0175"
                            gミーエスキュエル &= ",J0176"
                            gミーエスキュエル &= ",J0177"
                            gミーエスキュエル &= ",J0178"
                            gミーエスキュエル &= ",J0179"
                            gミーエスキュエル &= ",J0181"
                            gミーエスキュエル &= ",J0182"
                            gミーエスキュエル &= ",J0191"
                            gミーエスキュエル &= ",J0192"
                            gミーエスキュエル &= ",J0193"

                            gミーエスキュエル &= ",SEL"
                            gミーエスキュエル &= ",CDATE"

                            ' Values follow the column list one for one. Adding or removing a
                            ' column above without doing the same here shifts every later value
                            ' into the wrong column.
                            gミーエスキュエル &= ") Values  ("
                            ' NENDO gets the same converted date text as in the UPDATE, and TUKI
                            ' again gets null.
                            gミーエスキュエル &= " '" & 対象年度 & "'"
                            gミーエスキュエル &= ", null"
                            ' TCD, HCD and DIV are unquoted, as in the UPDATE. HCD is three digits
                            ' from field 2, and DIV is the literal 00.
                            gミーエスキュエル &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            gミーエスキュエル &= "," & Val(JISYFDW2(2, ix1)).ToString("000")
                            gミーエスキュエル &= "," & "00"
                            gミーエスキュエル &= ", '" & Replace(g区分, "'", "''") & "'"
                            gミーエスキュエル &= ",'" & Replace(JCHKKEY, "'", "''") & "'"

                            ' Same 10^8 scaling as the UPDATE's J0001, so inserted and updated
                            ' rows hold the same value for the same input.
                            gミーエスキュエル &= "," & Val(ary(0)) / (10 ^ 8)
                            gミーエスキュエル &= "," & Val(ary(1))
                            gミーエスキュエル &= "," & Val(ary(2))
                            gミーエスキュエル &= "," & Val(ary(3))
                            gミーエスキュエル &= "," & Val(ary(4))
                            gミーエスキュエル &= "," & Val(ary(5))
                            gミーエスキュエル &= "," & Val(ary(6))
                            gミーエスキュエル &= "," & Val(ary(7))
                            gミーエスキュエル &= "," & Val(ary(8))
                            gミーエスキュエル &= "," & Val(ary(9))
                            gミーエスキュエル &= "," & Val(ary(10))
                            gミーエスキュエル &= "," & Val(ary(11))
                            gミーエスキュエル &= "," & Val(ary(12))
                            gミーエスキュエル &= "," & Val(ary(13))
                            gミーエスキュエル &= "," & Val(ary(14))
                            gミーエスキュエル &= "," & Val(ary(15))
                            gミーエスキュエル &= "," & Val(ary(16))
                            gミーエスキュエル &= "," & Val(ary(17))
                            gミーエスキュエル &= "," & Val(ary(18))
                            gミーエスキュエル &= "," & Val(ary(19))
                            gミーエスキュエル &= "," & Val(ary(20))
                            gミーエスキュエル &= "," & Val(ary(21))
                            gミーエスキュエル &= "," & Val(ary(22))
                            gミーエスキュエル &= "," & Val(ary(23))
                            gミーエスキュエル &= "," & Val(ary(24))
                            gミーエスキュエル &= "," & Val(ary(25))
                            gミーエスキュエル &= "," & Val(ary(26))
                            gミーエスキュエル &= "," & Val(ary(27))
                            gミーエスキュエル &= "," & Val(ary(28))
                            gミーエスキュエル &= "," & Val(ary(29))
                            gミーエスキュエル &= "," & Val(ary(30))
                            gミーエスキュエル &= "," & Val(ary(31))
                            gミーエスキュエル &= "," & Val(ary(32))
                            gミーエスキュエル &= "," & Val(ary(33))
                            gミーエスキュエル &= "," & Val(ary(34))
                            gミーエスキュエル &= "," & Val(ary(35))
                            gミーエスキュエル &= "," & Val(ary(36))
                            gミーエスキュエル &= "," & Val(ary(37))
                            gミーエスキュエル &= "," & Val(ary(38))
                            gミーエスキュエル &= "," & Val(ary(39))
                            gミーエスキュエル &= "," & Val(ary(40))
                            gミーエスキュエル &= "," & Val(ary(41))
                            gミーエスキュエル &= "," & Val(ary(42))
                            gミーエスキュエル &= "," & Val(ary(43))
                            ' REC=02 values 0 to 37, in the same order as columns J0071 to J0123.
                            gミーエスキュエル &= "," & Val(様式1(0))
                            gミーエスキュエル &= "," & Val(様式1(1))
                            gミーエスキュエル &= "," & Val(様式1(2))
                            gミーエスキュエル &= "," & Val(様式1(3))
                            gミーエスキュエル &= "," & Val(様式1(4))
                            gミーエスキュエル &= "," & Val(様式1(5))
                            gミーエスキュエル &= "," & Val(様式1(6))
                            gミーエスキュエル &= "," & Val(様式1(7))
                            gミーエスキュエル &= "," & Val(様式1(8))
                            gミーエスキュエル &= "," & Val(様式1(9))
                            gミーエスキュエル &= "," & Val(様式1(10))
                            gミーエスキュエル &= "," & Val(様式1(11))
                            gミーエスキュエル &= "," & Val(様式1(12))
                            gミーエスキュエル &= "," & Val(様式1(13))
                            gミーエスキュエル &= "," & Val(様式1(14))
                            gミーエスキュエル &= "," & Val(様式1(15))
                            gミーエスキュエル &= "," & Val(様式1(16))
                            gミーエスキュエル &= "," & Val(様式1(17))
                            gミーエスキュエル &= "," & Val(様式1(18))
                            gミーエスキュエル &= "," & Val(様式1(19))
                            gミーエスキュエル &= "," & Val(様式1(20))
                            gミーエスキュエル &= "," & Val(様式1(21))
                            gミーエスキュエル &= "," & Val(様式1(22))
                            gミーエスキュエル &= "," & Val(様式1(23))
                            gミーエスキュエル &= "," & Val(様式1(24))
                            gミーエスキュエル &= "," & Val(様式1(25))
                            gミーエスキュエル &= "," & Val(様式1(26))
                            gミーエスキュエル &= "," & Val(様式1(27))
                            gミーエスキュエル &= "," & Val(様式1(28))
                            gミーエスキュエル &= "," & Val(様式1(29))
                            gミーエスキュエル &= "," & Val(様式1(30))
                            gミーエスキュエル &= "," & Val(様式1(31))
                            gミーエスキュエル &= "," & Val(様式1(32))
                            gミーエスキュエル &= "," & Val(様式1(33))
                            gミーエスキュエル &= "," & Val(様式1(34))
                            gミーエスキュエル &= "," & Val(様式1(35))
                            gミーエスキュエル &= "," & Val(様式1(36))
                            gミーエスキュエル &= "," & Val(様式1(37))
                            ' REC=03 values 0 to 38, in the same order as columns J0131 to J0193.
                            gミーエスキュエル &= "," & Val(様式2(0))
                            gミーエスキュエル &= "," & Val(様式2(1))
                            gミーエスキュエル &= "," & Val(様式2(2))
                            gミーエスキュエル &= "," & Val(様式2(3))
                            gミーエスキュエル &= "," & Val(様式2(4))
                            gミーエスキュエル &= "," & Val(様式2(5))
                            gミーエスキュエル &= "," & Val(様式2(6))
                            gミーエスキュエル &= "," & Val(様式2(7))
                            gミーエスキュエル &= "," & Val(様式2(8))
                            gミーエスキュエル &= "," & Val(様式2(9))
                            gミーエスキュエル &= "," & Val(様式2(10))
                            gミーエスキュエル &= "," & Val(様式2(11))
                            gミーエスキュエル &= "," & Val(様式2(12))
                            gミーエスキュエル &= "," & Val(様式2(13))
                            gミーエスキュエル &= "," & Val(様式2(14))
                            gミーエスキュエル &= "," & Val(様式2(15))
                            gミーエスキュエル &= "," & Val(様式2(16))
                            gミーエスキュエル &= "," & Val(様式2(17))
                            gミーエスキュエル &= "," & Val(様式2(18))
                            gミーエスキュエル &= "," & Val(様式2(19))
                            gミーエスキュエル &= "," & Val(様式2(20))
                            gミーエスキュエル &= "," & Val(様式2(21))
                            gミーエスキュエル &= "," & Val(様式2(22))
                            gミーエスキュエル &= "," & Val(様式2(23))
                            gミーエスキュエル &= "," & Val(様式2(24))
                            gミーエスキュエル &= "," & Val(様式2(25))
                            gミーエスキュエル &= "," & Val(様式2(26))
                            gミーエスキュエル &= "," & Val(様式2(27))
                            gミーエスキュエル &= "," & Val(様式2(28))
                            gミーエスキュエル &= "," & Val(様式2(29))
                            gミーエスキュエル &= "," & Val(様式2(30))
                            gミーエスキュエル &= "," & Val(様式2(31))
                            gミーエスキュエル &= "," & Val(様式2(32))
                            gミーエスキュエル &= "," & Val(様式2(33))
                            gミーエスキュエル &= "," & Val(様式2(34))
                            gミーエスキュエル &= "," & Val(様式2(35))
                            gミーエスキュエル &= "," & Val(様式2(36))
                            gミーエスキュエル &= "," & Val(様式2(37))
                            ' J0193 is scaled by 10^8, the same as in the UPDATE.
                            gミーエスキュエル &= "," & Val(様式2(38)) / (10 ^ 8)

                            ' SEL starts at 0 and CDATE gets today's date, matching what an UPDATE
                            ' would have written.
                            gミーエスキュエル &= "," & "0"
                            gミーエスキュエル &= ", '" & DateTime.Today & "'"
                            gミーエスキュエル &= ")"

                            Dim gミーイレコマス As Integer = dbj.ExecuteSql5(gミーエスキュエル)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Rows written before the failure stay written, because each statement runs on its
            ' own. The division is put in the message, and the original exception is kept as the
            ' inner exception.
            Throw New Exception("DJIY070311(" + g区分 + ") " + ex.Message, ex)
        End Try

        ' Reached after the loop ends, whether by an empty field 0 or the end of the array, and
        ' also when no row qualified.
        rtn = True

' Reached directly only from the missing-table check, which skips setting the result to True.
Exit_Function:
        Return rtn
    End Function
#End Region
End Class
