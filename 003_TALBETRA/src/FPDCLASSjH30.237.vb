' Copies Y08031 figures from the class-level work array JISYFDW2 into table JISY0913 through dbj,
' writing one table row per qualifying header row. The array holds fields on its first dimension
' and rows on its second. A header row is one with form Y08031 and record 01 whose year falls in
' the given range, and its record 02 and 03 companions are fetched with ワーク参照1 and flattened into
' one long column list. Each header row must also pass the ワーク有 check against 保険者マスタ before
' anything is written. Writing is an upsert on CHKKEY: an UPDATE is tried first, and an INSERT
' with identical values follows only when the update touches no row.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Y08031データをサーバDBへ登録する
    ''' </summary>
    ''' <param name="g開始年度">開始年度</param>
    ''' <param name="g終了年度">終了年度</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <returns>True:成功、False:失敗</returns>
    Public Function DJIY08031(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' False stays the result if the work array is missing. The value changes to True only
        ' at the end of the method.
        DJIY08031 = False
        ' Any exception in the loop is rewrapped by the Catch, so the caller sees an exception
        ' rather than False. For example, field 0 "12345" gives year 14345 and WNen "143450101",
        ' so the parse of "1434/50/01" fails on month 50.
        Try
            ' Without the work array nothing is written to the database.
            If JISYFDW2 Is Nothing Then
                ' Exit Function leaves the Try without passing through the Catch, so no exception
                ' reaches the caller and the closing assignment of True is skipped.
                Exit Function
            End If
            ' One SqlTxt is reused for every statement. It is cleared before the UPDATE and again
            ' before the INSERT, so text from an earlier row or statement never carries into the
            ' next.
            Dim SqlTxt As String = ""
            ' GetLength(1) counts rows, because fields sit on dimension 0. An array declared as
            ' (87, 9) has 10 rows, so i runs from 0 to 9. With zero rows the body never runs and
            ' the method returns True without writing anything.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' Processing stops at the first row whose year field is Nothing or empty.
                ' Later rows are never looked at, and the method still returns True.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    'エラー
                    Exit For
                End If

                ' Data32(k) holds field k + 8, so Data32(0) is field 8 and Data32(42) is field
                ' 50. This array is built for every row before any filtering. The first
                ' dimension of JISYFDW2 therefore needs at least 88 entries, or every row
                ' throws.
                Dim Data32() As String = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i),
                                        JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i),
                                        JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i),
                                        JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i),
                                        JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i),
                                        JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i),
                                        JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i),
                                        JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i),
                                        JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i),
                                        JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i),
                                        JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i),
                                        JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i),
                                        JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i),
                                        JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i),
                                        JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i),
                                        JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i),
                                        JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i),
                                        JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i),
                                        JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i),
                                        JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}

                ' Field 0 is a year offset from 2000. "16" becomes 2016 and then "20160101". A
                ' non-numeric field gives Val 0, so the year becomes 2000.
                Dim WNen As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' CStr on a DateTime with no time part gives only the date in the current
                ' culture's short date pattern. Under a yyyy/MM/dd pattern that is
                ' "2016/01/01". The range test below compares strings, not dates, so g開始年度 and
                ' g終了年度 must arrive in this same text form. Ordering is correct only while the
                ' pattern is fixed-width and starts with the year.
                Dim WNendo As String = CStr(System.DateTime.Parse(WNen.Substring(0, 4) & "/" & WNen.Substring(4, 2) & "/" & WNen.Substring(6, 2)))

                '2016.04.11 県番号、保健所番号の取得方法を変更
                If JISYFDW2(7, i) = "Y08031" And JISYFDW2(3, i) = "01" And WNendo >= g開始年度 And WNendo <= g終了年度 Then
                    ' The key and the TCD column both come from the parameter, not from field 1 of
                    ' the row. Two header rows that differ only in field 1, with the same year and
                    ' insurer, get the same key, so the second row's UPDATE overwrites the row
                    ' inserted for the first.
                    Dim WTdfk As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Integer.Parse("00") is 0 and is formatted back as "00", so the key always
                    ' ends in 00. This matches the DIV value written below.
                    Dim WHkjo As String = "00"
                    ' For example, 2016, "13" and "101" give "20160000001310100". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    Dim wChk As String = System.DateTime.Parse(WNendo).ToString("yyyy") & "000000" & WTdfk & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(WHkjo).ToString("00")
                    ' Single quotes are doubled so that the key can sit inside the quoted SQL
                    ' literal. The same escaped text is used in SET, WHERE and the INSERT.
                    Dim wChkLit As String = wChk.Replace("'", "''")
                    ' The prefecture column is written from the parameter, padded to two
                    ' digits, so "1" becomes 01. The key above uses the parameter unpadded.
                    ' Field 1 of the row is used only to find the companion records.
                    Dim wTcdLit As String = Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")

                    '2016.03.11 表示毎保存を行う前にメモリに展開したデータにて保険者マスタをチェックする
                    '2016.04.20 履歴によって削除されている場合は、JISYFDW2より保険者コードを取り出せないのでhcdのままで参照する。
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then

                        ' These are the companion records 02 and 03 for the same year, TCD and
                        ' HCD. w1 must hold at least 37 values for J0071–J0122, and w3 at
                        ' least 39 for J0131–J0193. A shorter or Nothing result throws, and
                        ' the Catch then ends the whole run.
                        Dim w1() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08031 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' Both filters are built from raw field values without quotes. NENDO is
                        ' therefore matched against field 0 as it stands, such as 16, and not
                        ' against the four-digit year in WNendo. The same i + 1 is passed to both
                        ' lookups.
                        Dim w3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08031 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' This block runs only when ワーク有 returned True for field 2. A row that
                        ' fails that check is skipped silently and does not change the result.
                        SqlTxt = ""
                        ' The table and key must stay the same in the UPDATE and the INSERT,
                        ' because the INSERT runs only when this UPDATE finds no row with the key.
                        SqlTxt += "UPDATE JISY0913"
                        SqlTxt += "   SET "
                        ' NENDO is written as the quoted WNendo text, the same culture-formatted
                        ' string used in the range test. Under a yyyy/MM/dd pattern the stored
                        ' value is '2016/01/01'.
                        SqlTxt += "NENDO = '" & WNendo & "'"
                        ' TUKI is set to null, so any month value already on a matched row is
                        ' cleared.
                        SqlTxt += ",TUKI = null"
                        ' wTcdLit goes in without quotes, so the statement carries a bare literal
                        ' such as 13 or 01 rather than a quoted string.
                        SqlTxt += ",TCD = " & wTcdLit
                        ' Field 2 is written as a three-digit number, so "12" becomes 012.
                        SqlTxt += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is always the literal 00, which matches the fixed 00 at the end of
                        ' the key.
                        SqlTxt += ",DIV = " & "00"
                        ' CHKKEY is set to the same escaped text as the WHERE clause, so a matched
                        ' row keeps its key after the update.
                        SqlTxt += ",CHKKEY = '" & wChkLit & "'"

                        ' Val reads only the leading number and ignores what follows, so
                        ' "1,234" becomes 1 and "" or Nothing becomes 0. J0001 and J0193 are
                        ' scaled down by 10^8, so 350000000 is stored as 3.5. CStr uses the
                        ' current culture, so the text is a valid SQL number only where the
                        ' decimal separator is a period.
                        SqlTxt += ",J0001 = " & CStr(Val(Data32(0)) / 100000000)
                        ' Each decade from J0011 to J0059 takes eight Data32 values, skipping ones
                        ' digits 0 and 4, so decade d starts at Data32(8 * (d - 1) + 1). For
                        ' example, J0045 is the fourth entry of decade 4 and takes Data32(28).
                        SqlTxt += ",J0011 = " & CStr(Val(Data32(1)))
                        SqlTxt += ",J0012 = " & CStr(Val(Data32(2)))
                        SqlTxt += ",J0013 = " & CStr(Val(Data32(3)))
                        SqlTxt += ",J0015 = " & CStr(Val(Data32(4)))
                        SqlTxt += ",J0016 = " & CStr(Val(Data32(5)))
                        SqlTxt += ",J0017 = " & CStr(Val(Data32(6)))
                        SqlTxt += ",J0018 = " & CStr(Val(Data32(7)))
                        SqlTxt += ",J0019 = " & CStr(Val(Data32(8)))
                        ' J0021 starts the second decade at Data32(9), which is field 17 of the
                        ' row.
                        SqlTxt += ",J0021 = " & CStr(Val(Data32(9)))
                        SqlTxt += ",J0022 = " & CStr(Val(Data32(10)))
                        SqlTxt += ",J0023 = " & CStr(Val(Data32(11)))
                        SqlTxt += ",J0025 = " & CStr(Val(Data32(12)))
                        SqlTxt += ",J0026 = " & CStr(Val(Data32(13)))
                        SqlTxt += ",J0027 = " & CStr(Val(Data32(14)))
                        SqlTxt += ",J0028 = " & CStr(Val(Data32(15)))
                        SqlTxt += ",J0029 = " & CStr(Val(Data32(16)))
                        ' J0031 starts the third decade at Data32(17).
                        SqlTxt += ",J0031 = " & CStr(Val(Data32(17)))
                        SqlTxt += ",J0032 = " & CStr(Val(Data32(18)))
                        SqlTxt += ",J0033 = " & CStr(Val(Data32(19)))
                        SqlTxt += ",J0035 = " & CStr(Val(Data32(20)))
                        SqlTxt += ",J0036 = " & CStr(Val(Data32(21)))
                        SqlTxt += ",J0037 = " & CStr(Val(Data32(22)))
                        SqlTxt += ",J0038 = " & CStr(Val(Data32(23)))
                        SqlTxt += ",J0039 = " & CStr(Val(Data32(24)))
                        SqlTxt += ",J0041 = " & CStr(Val(Data32(25)))
                        SqlTxt += ",J0042 = " & CStr(Val(Data32(26)))
                        SqlTxt += ",J0043 = " & CStr(Val(Data32(27)))
                        SqlTxt += ",J0045 = " & CStr(Val(Data32(28)))
                        SqlTxt += ",J0046 = " & CStr(Val(Data32(29)))
                        SqlTxt += ",J0047 = " & CStr(Val(Data32(30)))
                        SqlTxt += ",J0048 = " & CStr(Val(Data32(31)))
                        SqlTxt += ",J0049 = " & CStr(Val(Data32(32)))
                        ' J0051 starts the fifth decade at Data32(33), which is field 41 of the
                        ' row.
                        SqlTxt += ",J0051 = " & CStr(Val(Data32(33)))
                        SqlTxt += ",J0052 = " & CStr(Val(Data32(34)))
                        SqlTxt += ",J0053 = " & CStr(Val(Data32(35)))
                        SqlTxt += ",J0055 = " & CStr(Val(Data32(36)))
                        SqlTxt += ",J0056 = " & CStr(Val(Data32(37)))
                        SqlTxt += ",J0057 = " & CStr(Val(Data32(38)))
                        SqlTxt += ",J0058 = " & CStr(Val(Data32(39)))
                        SqlTxt += ",J0059 = " & CStr(Val(Data32(40)))
                        ' J0061 and J0062 are the only columns of the sixth decade, and they take
                        ' Data32(41) and Data32(42).
                        SqlTxt += ",J0061 = " & CStr(Val(Data32(41)))
                        SqlTxt += ",J0062 = " & CStr(Val(Data32(42)))
                        ' The J column numbers skip some values, for example 0074 and 0077.
                        ' The w1 and w3 index order here must match the INSERT value order
                        ' below.
                        SqlTxt += ",J0071 = " & CStr(Val(w1(0)))
                        ' From J0071 to J0119, w1 fills seven columns per decade, skipping ones
                        ' digits 0, 4 and 7, so entry k lands in decade 7 + k \ 7. For example,
                        ' w1(12) is the sixth entry of decade 8, which is J0088.
                        SqlTxt += ",J0072 = " & CStr(Val(w1(1)))
                        SqlTxt += ",J0073 = " & CStr(Val(w1(2)))
                        SqlTxt += ",J0075 = " & CStr(Val(w1(3)))
                        SqlTxt += ",J0076 = " & CStr(Val(w1(4)))
                        SqlTxt += ",J0078 = " & CStr(Val(w1(5)))
                        SqlTxt += ",J0079 = " & CStr(Val(w1(6)))
                        ' J0081 starts decade 8 at w1(7).
                        SqlTxt += ",J0081 = " & CStr(Val(w1(7)))
                        SqlTxt += ",J0082 = " & CStr(Val(w1(8)))
                        SqlTxt += ",J0083 = " & CStr(Val(w1(9)))
                        SqlTxt += ",J0085 = " & CStr(Val(w1(10)))
                        SqlTxt += ",J0086 = " & CStr(Val(w1(11)))
                        SqlTxt += ",J0088 = " & CStr(Val(w1(12)))
                        SqlTxt += ",J0089 = " & CStr(Val(w1(13)))
                        SqlTxt += ",J0091 = " & CStr(Val(w1(14)))
                        SqlTxt += ",J0092 = " & CStr(Val(w1(15)))
                        SqlTxt += ",J0093 = " & CStr(Val(w1(16)))
                        SqlTxt += ",J0095 = " & CStr(Val(w1(17)))
                        SqlTxt += ",J0096 = " & CStr(Val(w1(18)))
                        SqlTxt += ",J0098 = " & CStr(Val(w1(19)))
                        SqlTxt += ",J0099 = " & CStr(Val(w1(20)))
                        ' J0101 starts decade 10 at w1(21).
                        SqlTxt += ",J0101 = " & CStr(Val(w1(21)))
                        SqlTxt += ",J0102 = " & CStr(Val(w1(22)))
                        SqlTxt += ",J0103 = " & CStr(Val(w1(23)))
                        SqlTxt += ",J0105 = " & CStr(Val(w1(24)))
                        SqlTxt += ",J0106 = " & CStr(Val(w1(25)))
                        SqlTxt += ",J0108 = " & CStr(Val(w1(26)))
                        SqlTxt += ",J0109 = " & CStr(Val(w1(27)))
                        SqlTxt += ",J0111 = " & CStr(Val(w1(28)))
                        SqlTxt += ",J0112 = " & CStr(Val(w1(29)))
                        SqlTxt += ",J0113 = " & CStr(Val(w1(30)))
                        SqlTxt += ",J0115 = " & CStr(Val(w1(31)))
                        SqlTxt += ",J0116 = " & CStr(Val(w1(32)))
                        SqlTxt += ",J0118 = " & CStr(Val(w1(33)))
                        SqlTxt += ",J0119 = " & CStr(Val(w1(34)))
                        ' J0121 and J0122 take w1(35) and w1(36). These are the last two of the 37
                        ' values that w1 must hold.
                        SqlTxt += ",J0121 = " & CStr(Val(w1(35)))
                        SqlTxt += ",J0122 = " & CStr(Val(w1(36)))
                        ' w3 goes back to eight columns per decade, skipping only ones digits 0
                        ' and 4, the same pattern as the Data32 block. J0131 to J0139 take w3(0)
                        ' to w3(7).
                        SqlTxt += ",J0131 = " & CStr(Val(w3(0)))
                        SqlTxt += ",J0132 = " & CStr(Val(w3(1)))
                        SqlTxt += ",J0133 = " & CStr(Val(w3(2)))
                        SqlTxt += ",J0135 = " & CStr(Val(w3(3)))
                        SqlTxt += ",J0136 = " & CStr(Val(w3(4)))
                        SqlTxt += ",J0137 = " & CStr(Val(w3(5)))
                        SqlTxt += ",J0138 = " & CStr(Val(w3(6)))
                        SqlTxt += ",J0139 = " & CStr(Val(w3(7)))
                        ' J0141 starts decade 14 at w3(8).
                        SqlTxt += ",J0141 = " & CStr(Val(w3(8)))
                        SqlTxt += ",J0142 = " & CStr(Val(w3(9)))
                        SqlTxt += ",J0143 = " & CStr(Val(w3(10)))
                        SqlTxt += ",J0145 = " & CStr(Val(w3(11)))
                        SqlTxt += ",J0146 = " & CStr(Val(w3(12)))
                        SqlTxt += ",J0147 = " & CStr(Val(w3(13)))
                        SqlTxt += ",J0148 = " & CStr(Val(w3(14)))
                        SqlTxt += ",J0149 = " & CStr(Val(w3(15)))
                        ' Decade 15 holds only J0151 and J0152, which take w3(16) and w3(17). The
                        ' columns then jump straight to J0161.
                        SqlTxt += ",J0151 = " & CStr(Val(w3(16)))
                        SqlTxt += ",J0152 = " & CStr(Val(w3(17)))
                        ' J0161 restarts the eight-per-decade pattern at w3(18).
                        SqlTxt += ",J0161 = " & CStr(Val(w3(18)))
                        SqlTxt += ",J0162 = " & CStr(Val(w3(19)))
                        SqlTxt += ",J0163 = " & CStr(Val(w3(20)))
                        SqlTxt += ",J0165 = " & CStr(Val(w3(21)))
                        SqlTxt += ",J0166 = " & CStr(Val(w3(22)))
                        SqlTxt += ",J0167 = " & CStr(Val(w3(23)))
                        SqlTxt += ",J0168 = " & CStr(Val(w3(24)))
                        SqlTxt += ",J0169 = " & CStr(Val(w3(25)))
                        ' J0171 starts decade 17 at w3(26).
                        SqlTxt += ",J0171 = " & CStr(Val(w3(26)))
                        SqlTxt += ",J0172 = " & CStr(Val(w3(27)))
                        SqlTxt += ",J0173 = " & CStr(Val(w3(28)))
                        SqlTxt += ",J0175 = " & CStr(Val(w3(29)))
                        SqlTxt += ",J0176 = " & CStr(Val(w3(30)))
                        SqlTxt += ",J0177 = " & CStr(Val(w3(31)))
                        SqlTxt += ",J0178 = " & CStr(Val(w3(32)))
                        SqlTxt += ",J0179 = " & CStr(Val(w3(33)))
                        ' Decade 18 again holds only two columns, J0181 and J0182, which take
                        ' w3(34) and w3(35).
                        SqlTxt += ",J0181 = " & CStr(Val(w3(34)))
                        SqlTxt += ",J0182 = " & CStr(Val(w3(35)))
                        ' J0191 to J0193 close the list with w3(36) to w3(38). The highest index
                        ' read, w3(38), sets the minimum length of w3.
                        SqlTxt += ",J0191 = " & CStr(Val(w3(36)))
                        SqlTxt += ",J0192 = " & CStr(Val(w3(37)))
                        SqlTxt += ",J0193 = " & CStr(Val(w3(38)) / 100000000)
                        ' SEL is reset to 0 on every update and insert.
                        SqlTxt += ",SEL = " & "0"
                        ' The date is written as text in the current culture's format, and the
                        ' time part is left out.
                        SqlTxt += ",CDATE = '" & System.DateTime.Today & "'"
                        SqlTxt += " WHERE "
                        ' Only CHKKEY selects the row, so every row carrying this key is
                        ' overwritten. The SET list also rewrites NENDO, TCD, HCD and DIV from
                        ' the current values.
                        SqlTxt += "CHKKEY = '" & wChkLit & "'"

                        ' A result of zero or less is taken to mean no row matched the key,
                        ' and the same values are then inserted as a new row.
                        If dbj.ExecuteSql5(SqlTxt) <= 0 Then
                            ' This is reached only when the UPDATE reported no affected row. The
                            ' INSERT reuses every value computed for the UPDATE, so a row holds
                            ' the same data whichever path wrote it.
                            SqlTxt = ""
                            ' The column list and the value list below must stay in the same
                            ' order and have the same count. A new column must be added to
                            ' both lists and to the UPDATE above.
                            SqlTxt += "Insert Into JISY0913"
                            ' The column list holds 127 names: six key and header columns, 43 from
                            ' Data32, 37 from w1 and 39 from w3, then SEL and CDATE.
                            SqlTxt += "  ("
                            ' NENDO to CHKKEY come first, in the same order as the SET list, and
                            ' are paired with the first six values after Values.
                            SqlTxt += "NENDO"
                            SqlTxt += ",TUKI"
                            SqlTxt += ",TCD"
                            SqlTxt += ",HCD"
                            SqlTxt += ",DIV"
                            SqlTxt += ",CHKKEY"
                            ' J0001 to J0062 are positions 7 to 49 of the list and are paired with
                            ' Data32(0) to Data32(42).
                            SqlTxt += ",J0001"
                            SqlTxt += ",J0011"
                            SqlTxt += ",J0012"
                            SqlTxt += ",J0013"
                            SqlTxt += ",J0015"
                            SqlTxt += ",J0016"
                            SqlTxt += ",J0017"
                            SqlTxt += ",J0018"
                            SqlTxt += ",J0019"
                            SqlTxt += ",J0021"
                            SqlTxt += ",J0022"
                            SqlTxt += ",J0023"
                            SqlTxt += ",J0025"
                            SqlTxt += ",J0026"
                            SqlTxt += ",J0027"
                            SqlTxt += ",J0028"
                            SqlTxt += ",J0029"
                            SqlTxt += ",J0031"
                            SqlTxt += ",J0032"
                            SqlTxt += ",J0033"
                            SqlTxt += ",J0035"
                            SqlTxt += ",J0036"
                            SqlTxt += ",J0037"
                            SqlTxt += ",J0038"
                            SqlTxt += ",J0039"
                            SqlTxt += ",J0041"
                            SqlTxt += ",J0042"
                            SqlTxt += ",J0043"
                            SqlTxt += ",J0045"
                            SqlTxt += ",J0046"
                            SqlTxt += ",J0047"
                            SqlTxt += ",J0048"
                            SqlTxt += ",J0049"
                            SqlTxt += ",J0051"
                            SqlTxt += ",J0052"
                            SqlTxt += ",J0053"
                            SqlTxt += ",J0055"
                            SqlTxt += ",J0056"
                            SqlTxt += ",J0057"
                            SqlTxt += ",J0058"
                            SqlTxt += ",J0059"
                            SqlTxt += ",J0061"
                            SqlTxt += ",J0062"
                            ' J0071 to J0122 are positions 50 to 86 and are paired with w1(0) to
                            ' w1(36).
                            SqlTxt += ",J0071"
                            SqlTxt += ",J0072"
                            SqlTxt += ",J0073"
                            SqlTxt += ",J0075"
                            SqlTxt += ",J0076"
                            SqlTxt += ",J0078"
                            SqlTxt += ",J0079"
                            SqlTxt += ",J0081"
                            SqlTxt += ",J0082"
                            SqlTxt += ",J0083"
                            SqlTxt += ",J0085"
                            SqlTxt += ",J0086"
                            SqlTxt += ",J0088"
                            SqlTxt += ",J0089"
                            SqlTxt += ",J0091"
                            SqlTxt += ",J0092"
                            SqlTxt += ",J0093"
                            SqlTxt += ",J0095"
                            SqlTxt += ",J0096"
                            SqlTxt += ",J0098"
                            SqlTxt += ",J0099"
                            SqlTxt += ",J0101"
                            SqlTxt += ",J0102"
                            SqlTxt += ",J0103"
                            SqlTxt += ",J0105"
                            SqlTxt += ",J0106"
                            SqlTxt += ",J0108"
                            SqlTxt += ",J0109"
                            SqlTxt += ",J0111"
                            SqlTxt += ",J0112"
                            SqlTxt += ",J0113"
                            SqlTxt += ",J0115"
                            SqlTxt += ",J0116"
                            SqlTxt += ",J0118"
                            SqlTxt += ",J0119"
                            SqlTxt += ",J0121"
                            SqlTxt += ",J0122"
                            ' J0131 to J0193 are positions 87 to 125 and are paired with w3(0) to
                            ' w3(38).
                            SqlTxt += ",J0131"
                            SqlTxt += ",J0132"
                            SqlTxt += ",J0133"
                            SqlTxt += ",J0135"
                            SqlTxt += ",J0136"
                            SqlTxt += ",J0137"
                            SqlTxt += ",J0138"
                            SqlTxt += ",J0139"
                            SqlTxt += ",J0141"
                            SqlTxt += ",J0142"
                            SqlTxt += ",J0143"
                            SqlTxt += ",J0145"
                            SqlTxt += ",J0146"
                            SqlTxt += ",J0147"
                            SqlTxt += ",J0148"
                            SqlTxt += ",J0149"
                            SqlTxt += ",J0151"
                            SqlTxt += ",J0152"
                            SqlTxt += ",J0161"
                            SqlTxt += ",J0162"
                            SqlTxt += ",J0163"
                            SqlTxt += ",J0165"
                            SqlTxt += ",J0166"
                            SqlTxt += ",J0167"
                            SqlTxt += ",J0168"
                            SqlTxt += ",J0169"
                            SqlTxt += ",J0171"
                            SqlTxt += ",J0172"
                            SqlTxt += ",J0173"
                            SqlTxt += ",J0175"
                            SqlTxt += ",J0176"
                            SqlTxt += ",J0177"
                            SqlTxt += ",J0178"
                            SqlTxt += ",J0179"
                            SqlTxt += ",J0181"
                            SqlTxt += ",J0182"
                            SqlTxt += ",J0191"
                            SqlTxt += ",J0192"
                            SqlTxt += ",J0193"
                            ' SEL and CDATE are positions 126 and 127, the last two values.
                            SqlTxt += ",SEL"
                            SqlTxt += ",CDATE"
                            ' The values below follow the column list one to one. If one entry
                            ' shifts while the counts still match, every later value is stored
                            ' under the wrong column without any error being raised.
                            SqlTxt += ") Values  ("
                            ' Position 1, NENDO, gets the same quoted WNendo text as the UPDATE.
                            SqlTxt += " '" & WNendo & "'"
                            ' Position 2, TUKI, is inserted as null, as in the UPDATE.
                            SqlTxt += ", null"
                            ' Position 3, TCD, uses the unquoted two-digit parameter value, the
                            ' same literal as in the SET list.
                            SqlTxt += "," & wTcdLit
                            ' Position 4, HCD, uses the same Val-and-format expression as the SET
                            ' list and the key.
                            SqlTxt += "," & Val(JISYFDW2(2, i)).ToString("000")
                            ' Position 5, DIV, is the fixed 00 that also ends the key.
                            SqlTxt += "," & "00"
                            ' Position 6, the key, is quoted and escaped exactly as in the UPDATE
                            ' and its WHERE clause.
                            SqlTxt += ",'" & wChkLit & "'"
                            ' Position 7, J0001, is divided in the same way as in the SET list, so
                            ' both paths store equal values.
                            SqlTxt += "," & CStr(Val(Data32(0)) / 100000000)
                            SqlTxt += "," & CStr(Val(Data32(1)))
                            SqlTxt += "," & CStr(Val(Data32(2)))
                            SqlTxt += "," & CStr(Val(Data32(3)))
                            SqlTxt += "," & CStr(Val(Data32(4)))
                            SqlTxt += "," & CStr(Val(Data32(5)))
                            SqlTxt += "," & CStr(Val(Data32(6)))
                            SqlTxt += "," & CStr(Val(Data32(7)))
                            SqlTxt += "," & CStr(Val(Data32(8)))
                            SqlTxt += "," & CStr(Val(Data32(9)))
                            SqlTxt += "," & CStr(Val(Data32(10)))
                            SqlTxt += "," & CStr(Val(Data32(11)))
                            SqlTxt += "," & CStr(Val(Data32(12)))
                            SqlTxt += "," & CStr(Val(Data32(13)))
                            SqlTxt += "," & CStr(Val(Data32(14)))
                            SqlTxt += "," & CStr(Val(Data32(15)))
                            SqlTxt += "," & CStr(Val(Data32(16)))
                            SqlTxt += "," & CStr(Val(Data32(17)))
                            SqlTxt += "," & CStr(Val(Data32(18)))
                            SqlTxt += "," & CStr(Val(Data32(19)))
                            SqlTxt += "," & CStr(Val(Data32(20)))
                            SqlTxt += "," & CStr(Val(Data32(21)))
                            SqlTxt += "," & CStr(Val(Data32(22)))
                            SqlTxt += "," & CStr(Val(Data32(23)))
                            SqlTxt += "," & CStr(Val(Data32(24)))
                            SqlTxt += "," & CStr(Val(Data32(25)))
                            SqlTxt += "," & CStr(Val(Data32(26)))
                            SqlTxt += "," & CStr(Val(Data32(27)))
                            SqlTxt += "," & CStr(Val(Data32(28)))
                            SqlTxt += "," & CStr(Val(Data32(29)))
                            SqlTxt += "," & CStr(Val(Data32(30)))
                            SqlTxt += "," & CStr(Val(Data32(31)))
                            SqlTxt += "," & CStr(Val(Data32(32)))
                            SqlTxt += "," & CStr(Val(Data32(33)))
                            SqlTxt += "," & CStr(Val(Data32(34)))
                            SqlTxt += "," & CStr(Val(Data32(35)))
                            SqlTxt += "," & CStr(Val(Data32(36)))
                            SqlTxt += "," & CStr(Val(Data32(37)))
                            SqlTxt += "," & CStr(Val(Data32(38)))
                            SqlTxt += "," & CStr(Val(Data32(39)))
                            SqlTxt += "," & CStr(Val(Data32(40)))
                            SqlTxt += "," & CStr(Val(Data32(41)))
                            ' Position 49 is the last Data32 value, Data32(42).
                            SqlTxt += "," & CStr(Val(Data32(42)))
                            ' Position 50 is the first w1 value, matching J0071.
                            SqlTxt += "," & CStr(Val(w1(0)))
                            SqlTxt += "," & CStr(Val(w1(1)))
                            SqlTxt += "," & CStr(Val(w1(2)))
                            SqlTxt += "," & CStr(Val(w1(3)))
                            SqlTxt += "," & CStr(Val(w1(4)))
                            SqlTxt += "," & CStr(Val(w1(5)))
                            SqlTxt += "," & CStr(Val(w1(6)))
                            SqlTxt += "," & CStr(Val(w1(7)))
                            SqlTxt += "," & CStr(Val(w1(8)))
                            SqlTxt += "," & CStr(Val(w1(9)))
                            SqlTxt += "," & CStr(Val(w1(10)))
                            SqlTxt += "," & CStr(Val(w1(11)))
                            SqlTxt += "," & CStr(Val(w1(12)))
                            SqlTxt += "," & CStr(Val(w1(13)))
                            SqlTxt += "," & CStr(Val(w1(14)))
                            SqlTxt += "," & CStr(Val(w1(15)))
                            SqlTxt += "," & CStr(Val(w1(16)))
                            SqlTxt += "," & CStr(Val(w1(17)))
                            SqlTxt += "," & CStr(Val(w1(18)))
                            SqlTxt += "," & CStr(Val(w1(19)))
                            SqlTxt += "," & CStr(Val(w1(20)))
                            SqlTxt += "," & CStr(Val(w1(21)))
                            SqlTxt += "," & CStr(Val(w1(22)))
                            SqlTxt += "," & CStr(Val(w1(23)))
                            SqlTxt += "," & CStr(Val(w1(24)))
                            SqlTxt += "," & CStr(Val(w1(25)))
                            SqlTxt += "," & CStr(Val(w1(26)))
                            SqlTxt += "," & CStr(Val(w1(27)))
                            SqlTxt += "," & CStr(Val(w1(28)))
                            SqlTxt += "," & CStr(Val(w1(29)))
                            SqlTxt += "," & CStr(Val(w1(30)))
                            SqlTxt += "," & CStr(Val(w1(31)))
                            SqlTxt += "," & CStr(Val(w1(32)))
                            SqlTxt += "," & CStr(Val(w1(33)))
                            SqlTxt += "," & CStr(Val(w1(34)))
                            SqlTxt += "," & CStr(Val(w1(35)))
                            SqlTxt += "," & CStr(Val(w1(36)))
                            ' Position 87 is the first w3 value, matching J0131.
                            SqlTxt += "," & CStr(Val(w3(0)))
                            SqlTxt += "," & CStr(Val(w3(1)))
                            SqlTxt += "," & CStr(Val(w3(2)))
                            SqlTxt += "," & CStr(Val(w3(3)))
                            SqlTxt += "," & CStr(Val(w3(4)))
                            SqlTxt += "," & CStr(Val(w3(5)))
                            SqlTxt += "," & CStr(Val(w3(6)))
                            SqlTxt += "," & CStr(Val(w3(7)))
                            SqlTxt += "," & CStr(Val(w3(8)))
                            SqlTxt += "," & CStr(Val(w3(9)))
                            SqlTxt += "," & CStr(Val(w3(10)))
                            SqlTxt += "," & CStr(Val(w3(11)))
                            SqlTxt += "," & CStr(Val(w3(12)))
                            SqlTxt += "," & CStr(Val(w3(13)))
                            SqlTxt += "," & CStr(Val(w3(14)))
                            SqlTxt += "," & CStr(Val(w3(15)))
                            SqlTxt += "," & CStr(Val(w3(16)))
                            SqlTxt += "," & CStr(Val(w3(17)))
                            SqlTxt += "," & CStr(Val(w3(18)))
                            SqlTxt += "," & CStr(Val(w3(19)))
                            SqlTxt += "," & CStr(Val(w3(20)))
                            SqlTxt += "," & CStr(Val(w3(21)))
                            SqlTxt += "," & CStr(Val(w3(22)))
                            SqlTxt += "," & CStr(Val(w3(23)))
                            SqlTxt += "," & CStr(Val(w3(24)))
                            SqlTxt += "," & CStr(Val(w3(25)))
                            SqlTxt += "," & CStr(Val(w3(26)))
                            SqlTxt += "," & CStr(Val(w3(27)))
                            SqlTxt += "," & CStr(Val(w3(28)))
                            SqlTxt += "," & CStr(Val(w3(29)))
                            SqlTxt += "," & CStr(Val(w3(30)))
                            SqlTxt += "," & CStr(Val(w3(31)))
                            SqlTxt += "," & CStr(Val(w3(32)))
                            SqlTxt += "," & CStr(Val(w3(33)))
                            SqlTxt += "," & CStr(Val(w3(34)))
                            SqlTxt += "," & CStr(Val(w3(35)))
                            SqlTxt += "," & CStr(Val(w3(36)))
                            SqlTxt += "," & CStr(Val(w3(37)))
                            ' Position 125, J0193, is divided in the same way as J0001.
                            SqlTxt += "," & CStr(Val(w3(38)) / 100000000)
                            ' Position 126, SEL, is inserted as 0, as in the UPDATE.
                            SqlTxt += "," & "0"
                            ' Position 127, CDATE, reads DateTime.Today again instead of reusing
                            ' the text from the UPDATE. Both are formatted by string concatenation
                            ' in the current culture.
                            SqlTxt += ", '" & System.DateTime.Today & "'"
                            ' This closes the value list after its 127th entry.
                            SqlTxt += ")"
                            ' A failed insert ends the run, and the method returns False.
                            If dbj.ExecuteSql5(SqlTxt) <= 0 Then
                                'エラー
                                Exit Function
                            End If
                        End If
                    End If
                End If
            Next i
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept
            ' as the inner exception. Rows written before the failure are not rolled back
            ' here.
            Throw New Exception("DJIY08031 " & ex.Message, ex)
        End Try
        ' True is reached only when the loop ends without an exception. This includes stopping
        ' early at a blank year and skipping rows that fail the checks.
        DJIY08031 = True
    End Function
End Class
