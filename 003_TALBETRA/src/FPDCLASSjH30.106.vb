' Copies the Y07015 records held in the in-memory work array JISYFDW2 into table JISY082, one row
' per year and insurer code. A record is used only when its kind-01 row's year, turned into a
' January 1 date, lies between the caller's bounds and its insurer code passes the ワーク有 check. The
' record's other parts, kinds 02, 03 and 04, are fetched from the same work table through ワーク参照1.
' They are merged with the kind-01 row's own fields into one set of column values. Each record is
' written as an UPDATE keyed on CHKKEY, and as an INSERT when the update changes no row, both
' through dbj.ExecuteSql5.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' DJIY07015 保険者番号集計
    ''' </summary>
    ''' <returns>実行結果</returns>
    Public Function DJIY07015(ByVal g開始年度 As String,
                              ByVal g終了年度 As String,
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False unless the loop finishes. In the shown code the only early False
        ' comes from a missing JISYFDW2, because every exception is rethrown rather than turned
        ' into False.
        DJIY07015 = False
        ' Everything from the array check to the last write sits inside one Try, so a failure on
        ' any row also stops all rows after it.
        Try
            ' JISYFDW2 is a two-dimensional array indexed as (field, row). With no array there is
            ' nothing to copy, so the method reports False without touching JISY082.
            If JISYFDW2 Is Nothing Then
                DJIY07015 = False
                Exit Function
            End If
            ' One buffer holds each statement in turn. It is cleared before the UPDATE and again
            ' before the INSERT, so text from an earlier row or statement never carries into the
            ' next one.
            Dim wSQL As String = ""

            ' Rows run along the second dimension, so GetLength(1) is the row count. The first
            ' dimension must reach at least field 87, or the copy below raises an index error that
            ' ends the run.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' A row whose field 0 is Nothing or empty marks the end of the data. The loop
                ' stops there, and filled rows after it are never read.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                ' Copies fields 8 onward of the current row, so wDATA(k) holds field k + 8. The
                ' statements below pick from it by position; for example wDATA(0) is field 8 and
                ' goes to J0001.
                Dim wDATA() As String = {
                JISYFDW2(08, i), JISYFDW2(09, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i),
                JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i),
                JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i),
                JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i),
                JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i),
                JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i),
                JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), JISYFDW2(48, i), JISYFDW2(49, i),
                JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i),
                JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i),
                JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i),
                JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i),
                JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i),
                JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i),
                JISYFDW2(86, i), JISYFDW2(87, i)
                }
                ' Field 0 is a year counted from 2000, so "18" gives 2018 and the text "20180101".
                ' Val reads leading digits only, so a non-numeric field gives 0 and the text
                ' "20000101".
                Dim wZENNENDO As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                ' The text is parsed to a DateTime and stored back into a String, so wNJIPD holds
                ' the date in the current culture's default date-to-string form. The range test,
                ' NENDO and the key's year all start from this string.
                Dim wNJIPD As String = DateTime.Parse(wZENNENDO.Substring(0, 4) + "/" + wZENNENDO.Substring(4, 2) + "/" + wZENNENDO.Substring(6, 2))

                ' Only the kind-01 row of a Y07015 record starts the work; kinds 02 to 04 are
                ' fetched below by query. The bounds are compared as strings and include both
                ' ends. That ordering follows dates only when the caller passes the bounds in the
                ' same fixed-width text form as wNJIPD. Because every row's date is January 1, a
                ' year is included when its January 1 string falls inside the range.
                If JISYFDW2(7, i) = "Y07015" And
                JISYFDW2(3, i) = "01" And
                wNJIPD >= g開始年度 And
                wNJIPD <= g終了年度 Then
                    ' The prefecture comes from the caller, not from the row's field 1. Every
                    ' record in one call is therefore written under the same prefecture, even
                    ' though the lookups below filter on field 1.
                    Dim wﾄﾄﾞｳﾌｹﾝ As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '都道府県取得
                    ' The division is fixed at "00". It is parsed and reformatted for the key and
                    ' appended as-is for DIV, so both places receive 00.
                    Dim wHKDIV As String = "00"     '保険者区分指定
                    ' The key is year + "000000" + prefecture + insurer code + division. For 2018,
                    ' prefecture "13" and code "001" it is "20180000001300100". The insurer code
                    ' goes in as three digits, so "5" and "005" give the same key.
                    Dim wCHKKEY As String = DateTime.Parse(wNJIPD).ToString("yyyy") + "000000" + wﾄﾄﾞｳﾌｹﾝ + Val(JISYFDW2(2, i)).ToString("000") + Integer.Parse(wHKDIV).ToString("00")

                    ' A row is written only when ワーク有 returns True for its insurer code with
                    ' "保険者マスタ", "HCD" and "SEL=1". Rows that fail this check are skipped without
                    ' changing the method's result.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=" & 1) Then
                        '二件目以降のレコードの取得
                        Dim wDATA2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07015" & " AND REC=" & "02" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' Fetches the kind-03 part the same way. Its elements 0 to 38 fill J0131
                        ' through J0193, so it must have at least 39 entries.
                        Dim wDATA3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07015" & " AND REC=" & "03" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The kind-04 part supplies one string whose first ten characters are the
                        ' input flags. With fewer than ten characters, Substring throws, and the
                        ' Catch turns that into an exception for the caller.
                        Dim wFLGDATA() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07015" & " AND REC=" & "04" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' An UPDATE keyed on CHKKEY is tried first, and an INSERT only when it
                        ' changes no row, so rerunning the same data replaces values instead of
                        ' adding rows. This SET list, the INSERT column list and its VALUES list
                        ' must change together and stay in the same order.
                        wSQL = ""
                        wSQL = wSQL & "UPDATE JISY082"
                        wSQL = wSQL & "   SET "     '更新内容
                        ' NENDO receives the January 1 date string, quoted, in the same text form
                        ' used for the range test.
                        wSQL = wSQL & "NENDO = '" & wNJIPD & "'"
                        ' TUKI is null for every row written here, matching the null in the
                        ' INSERT.
                        wSQL = wSQL & ",TUKI = null"
                        ' TCD is written as a number: Val("13") writes 13 and Val("01") writes 1.
                        ' The key, by contrast, keeps the prefecture text exactly as passed.
                        wSQL = wSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is the insurer code padded to three digits and written unquoted, so
                        ' field "5" appears as 005 in the SQL text.
                        wSQL = wSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        wSQL = wSQL & ",DIV = 00"
                        ' Doubling any single quote keeps the key a single SQL string literal.
                        wSQL = wSQL & ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' J0001 is divided by 100,000,000 before writing, so "250000000" becomes
                        ' 2.5 and an empty field becomes 0. Only J0193 is scaled the same way;
                        ' every other value goes in as Val returns it.
                        wSQL = wSQL & ",J0001 = " & Val(wDATA(0)) / 100000000
                        ' Each following wDATA element maps to the next column in order. The
                        ' column suffixes skip numbers, so the index cannot be computed from the
                        ' name and the pairing is purely positional. Val turns blank text into 0
                        ' and stops at the first non-numeric character, so "12a" becomes 12.
                        wSQL = wSQL & ",J0011 = " & Val(wDATA(1))
                        wSQL = wSQL & ",J0012 = " & Val(wDATA(2))
                        wSQL = wSQL & ",J0013 = " & Val(wDATA(3))
                        wSQL = wSQL & ",J0015 = " & Val(wDATA(4))
                        wSQL = wSQL & ",J0016 = " & Val(wDATA(5))
                        wSQL = wSQL & ",J0017 = " & Val(wDATA(6))
                        wSQL = wSQL & ",J0018 = " & Val(wDATA(7))
                        wSQL = wSQL & ",J0019 = " & Val(wDATA(8))
                        wSQL = wSQL & ",J0021 = " & Val(wDATA(9))
                        wSQL = wSQL & ",J0022 = " & Val(wDATA(10))
                        wSQL = wSQL & ",J0023 = " & Val(wDATA(11))
                        wSQL = wSQL & ",J0025 = " & Val(wDATA(12))
                        wSQL = wSQL & ",J0026 = " & Val(wDATA(13))
                        wSQL = wSQL & ",J0027 = " & Val(wDATA(14))
                        wSQL = wSQL & ",J0028 = " & Val(wDATA(15))
                        wSQL = wSQL & ",J0029 = " & Val(wDATA(16))
                        wSQL = wSQL & ",J0031 = " & Val(wDATA(17))
                        wSQL = wSQL & ",J0032 = " & Val(wDATA(18))
                        wSQL = wSQL & ",J0033 = " & Val(wDATA(19))
                        wSQL = wSQL & ",J0035 = " & Val(wDATA(20))
                        wSQL = wSQL & ",J0036 = " & Val(wDATA(21))
                        wSQL = wSQL & ",J0037 = " & Val(wDATA(22))
                        wSQL = wSQL & ",J0038 = " & Val(wDATA(23))
                        wSQL = wSQL & ",J0039 = " & Val(wDATA(24))
                        wSQL = wSQL & ",J0041 = " & Val(wDATA(25))
                        wSQL = wSQL & ",J0042 = " & Val(wDATA(26))
                        wSQL = wSQL & ",J0043 = " & Val(wDATA(27))
                        wSQL = wSQL & ",J0045 = " & Val(wDATA(28))
                        wSQL = wSQL & ",J0046 = " & Val(wDATA(29))
                        wSQL = wSQL & ",J0047 = " & Val(wDATA(30))
                        wSQL = wSQL & ",J0048 = " & Val(wDATA(31))
                        wSQL = wSQL & ",J0049 = " & Val(wDATA(32))
                        wSQL = wSQL & ",J0051 = " & Val(wDATA(33))
                        wSQL = wSQL & ",J0052 = " & Val(wDATA(34))
                        wSQL = wSQL & ",J0053 = " & Val(wDATA(35))
                        wSQL = wSQL & ",J0055 = " & Val(wDATA(36))
                        wSQL = wSQL & ",J0056 = " & Val(wDATA(37))
                        wSQL = wSQL & ",J0057 = " & Val(wDATA(38))
                        wSQL = wSQL & ",J0058 = " & Val(wDATA(39))
                        wSQL = wSQL & ",J0059 = " & Val(wDATA(40))
                        wSQL = wSQL & ",J0061 = " & Val(wDATA(41))
                        wSQL = wSQL & ",J0062 = " & Val(wDATA(42))

                        ' The kind-02 part fills J0071 to J0122 in order from its elements 0 to
                        ' 36. This mapping is also positional over non-consecutive suffixes.
                        wSQL = wSQL & ",J0071 = " & Val(wDATA2(0))
                        wSQL = wSQL & ",J0072 = " & Val(wDATA2(1))
                        wSQL = wSQL & ",J0073 = " & Val(wDATA2(2))
                        wSQL = wSQL & ",J0075 = " & Val(wDATA2(3))
                        wSQL = wSQL & ",J0076 = " & Val(wDATA2(4))
                        wSQL = wSQL & ",J0078 = " & Val(wDATA2(5))
                        wSQL = wSQL & ",J0079 = " & Val(wDATA2(6))
                        wSQL = wSQL & ",J0081 = " & Val(wDATA2(7))
                        wSQL = wSQL & ",J0082 = " & Val(wDATA2(8))
                        wSQL = wSQL & ",J0083 = " & Val(wDATA2(9))
                        wSQL = wSQL & ",J0085 = " & Val(wDATA2(10))
                        wSQL = wSQL & ",J0086 = " & Val(wDATA2(11))
                        wSQL = wSQL & ",J0088 = " & Val(wDATA2(12))
                        wSQL = wSQL & ",J0089 = " & Val(wDATA2(13))
                        wSQL = wSQL & ",J0091 = " & Val(wDATA2(14))
                        wSQL = wSQL & ",J0092 = " & Val(wDATA2(15))
                        wSQL = wSQL & ",J0093 = " & Val(wDATA2(16))
                        wSQL = wSQL & ",J0095 = " & Val(wDATA2(17))
                        wSQL = wSQL & ",J0096 = " & Val(wDATA2(18))
                        wSQL = wSQL & ",J0098 = " & Val(wDATA2(19))
                        wSQL = wSQL & ",J0099 = " & Val(wDATA2(20))
                        wSQL = wSQL & ",J0101 = " & Val(wDATA2(21))
                        wSQL = wSQL & ",J0102 = " & Val(wDATA2(22))
                        wSQL = wSQL & ",J0103 = " & Val(wDATA2(23))
                        wSQL = wSQL & ",J0105 = " & Val(wDATA2(24))
                        wSQL = wSQL & ",J0106 = " & Val(wDATA2(25))
                        wSQL = wSQL & ",J0108 = " & Val(wDATA2(26))
                        wSQL = wSQL & ",J0109 = " & Val(wDATA2(27))
                        wSQL = wSQL & ",J0111 = " & Val(wDATA2(28))
                        wSQL = wSQL & ",J0112 = " & Val(wDATA2(29))
                        wSQL = wSQL & ",J0113 = " & Val(wDATA2(30))
                        wSQL = wSQL & ",J0115 = " & Val(wDATA2(31))
                        wSQL = wSQL & ",J0116 = " & Val(wDATA2(32))
                        wSQL = wSQL & ",J0118 = " & Val(wDATA2(33))
                        wSQL = wSQL & ",J0119 = " & Val(wDATA2(34))
                        wSQL = wSQL & ",J0121 = " & Val(wDATA2(35))
                        wSQL = wSQL & ",J0122 = " & Val(wDATA2(36))

                        ' The kind-03 part fills J0131 to J0193 in order from its elements 0 to
                        ' 38.
                        wSQL = wSQL & ",J0131 = " & Val(wDATA3(0))
                        wSQL = wSQL & ",J0132 = " & Val(wDATA3(1))
                        wSQL = wSQL & ",J0133 = " & Val(wDATA3(2))
                        wSQL = wSQL & ",J0135 = " & Val(wDATA3(3))
                        wSQL = wSQL & ",J0136 = " & Val(wDATA3(4))
                        wSQL = wSQL & ",J0137 = " & Val(wDATA3(5))
                        wSQL = wSQL & ",J0138 = " & Val(wDATA3(6))
                        wSQL = wSQL & ",J0139 = " & Val(wDATA3(7))
                        wSQL = wSQL & ",J0141 = " & Val(wDATA3(8))
                        wSQL = wSQL & ",J0142 = " & Val(wDATA3(9))
                        wSQL = wSQL & ",J0143 = " & Val(wDATA3(10))
                        wSQL = wSQL & ",J0145 = " & Val(wDATA3(11))
                        wSQL = wSQL & ",J0146 = " & Val(wDATA3(12))
                        wSQL = wSQL & ",J0147 = " & Val(wDATA3(13))
                        wSQL = wSQL & ",J0148 = " & Val(wDATA3(14))
                        wSQL = wSQL & ",J0149 = " & Val(wDATA3(15))
                        wSQL = wSQL & ",J0151 = " & Val(wDATA3(16))
                        wSQL = wSQL & ",J0152 = " & Val(wDATA3(17))
                        wSQL = wSQL & ",J0161 = " & Val(wDATA3(18))
                        wSQL = wSQL & ",J0162 = " & Val(wDATA3(19))
                        wSQL = wSQL & ",J0163 = " & Val(wDATA3(20))
                        wSQL = wSQL & ",J0165 = " & Val(wDATA3(21))
                        wSQL = wSQL & ",J0166 = " & Val(wDATA3(22))
                        wSQL = wSQL & ",J0167 = " & Val(wDATA3(23))
                        wSQL = wSQL & ",J0168 = " & Val(wDATA3(24))
                        wSQL = wSQL & ",J0169 = " & Val(wDATA3(25))
                        wSQL = wSQL & ",J0171 = " & Val(wDATA3(26))
                        wSQL = wSQL & ",J0172 = " & Val(wDATA3(27))
                        wSQL = wSQL & ",J0173 = " & Val(wDATA3(28))
                        wSQL = wSQL & ",J0175 = " & Val(wDATA3(29))
                        wSQL = wSQL & ",J0176 = " & Val(wDATA3(30))
                        wSQL = wSQL & ",J0177 = " & Val(wDATA3(31))
                        wSQL = wSQL & ",J0178 = " & Val(wDATA3(32))
                        wSQL = wSQL & ",J0179 = " & Val(wDATA3(33))
                        wSQL = wSQL & ",J0181 = " & Val(wDATA3(34))
                        wSQL = wSQL & ",J0182 = " & Val(wDATA3(35))
                        wSQL = wSQL & ",J0191 = " & Val(wDATA3(36))
                        wSQL = wSQL & ",J0192 = " & Val(wDATA3(37))
                        ' The last kind-03 value gets the same 100,000,000 scaling as J0001, so
                        ' "50000000" becomes 0.5.
                        wSQL = wSQL & ",J0193 = " & Val(wDATA3(38)) / 100000000

                        ' Each of the first ten characters of the flag string becomes one flag
                        ' column. "1010000000" writes 1, 0, 1 and then zeros; a space or a letter
                        ' gives 0, because Val finds no digit.
                        wSQL = wSQL & ",入力フラグ01 = " & Val(wFLGDATA(0).Substring(0, 1))
                        wSQL = wSQL & ",入力フラグ02 = " & Val(wFLGDATA(0).Substring(1, 1))
                        wSQL = wSQL & ",入力フラグ03 = " & Val(wFLGDATA(0).Substring(2, 1))
                        wSQL = wSQL & ",入力フラグ04 = " & Val(wFLGDATA(0).Substring(3, 1))
                        wSQL = wSQL & ",入力フラグ05 = " & Val(wFLGDATA(0).Substring(4, 1))
                        wSQL = wSQL & ",入力フラグ06 = " & Val(wFLGDATA(0).Substring(5, 1))
                        wSQL = wSQL & ",入力フラグ07 = " & Val(wFLGDATA(0).Substring(6, 1))
                        wSQL = wSQL & ",入力フラグ08 = " & Val(wFLGDATA(0).Substring(7, 1))
                        wSQL = wSQL & ",入力フラグ09 = " & Val(wFLGDATA(0).Substring(8, 1))
                        wSQL = wSQL & ",入力フラグ10 = " & Val(wFLGDATA(0).Substring(9, 1))

                        ' SEL is set to 0 on every write, by both the UPDATE and the INSERT.
                        wSQL = wSQL & ",SEL = 0"
                        ' CDATE gets today's date as quoted text. Today has no time part, so the
                        ' text holds only the date, in the current culture's form.
                        wSQL = wSQL & ",CDATE = '" & DateTime.Today & "'"

                        wSQL = wSQL & " WHERE "
                        ' Matching on CHKKEY alone means the year, prefecture, insurer code and
                        ' division inside the key decide which row is replaced. If several rows
                        ' share the key, all of them are updated.
                        wSQL = wSQL & "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' A result of 0 or less is taken to mean no row matched, and the same
                        ' values are then inserted as a new row.
                        If dbj.ExecuteSql5(wSQL) <= 0 Then
                            wSQL = ""
                            ' The column names below must list the same columns, in the same
                            ' order, as the VALUES part that follows.
                            wSQL = wSQL & "Insert Into JISY082"
                            wSQL = wSQL & "  ("
                            wSQL = wSQL & "NENDO"
                            wSQL = wSQL & ",TUKI"
                            wSQL = wSQL & ",TCD"
                            wSQL = wSQL & ",HCD"
                            wSQL = wSQL & ",DIV"
                            wSQL = wSQL & ",CHKKEY"

                            wSQL = wSQL & ",J0001"
                            wSQL = wSQL & ",J0011"
                            wSQL = wSQL & ",J0012"
                            wSQL = wSQL & ",J0013"
                            wSQL = wSQL & ",J0015"
                            wSQL = wSQL & ",J0016"
                            wSQL = wSQL & ",J0017"
                            wSQL = wSQL & ",J0018"
                            wSQL = wSQL & ",J0019"
                            wSQL = wSQL & ",J0021"
                            wSQL = wSQL & ",J0022"
                            wSQL = wSQL & ",J0023"
                            wSQL = wSQL & ",J0025"
                            wSQL = wSQL & ",J0026"
                            wSQL = wSQL & ",J0027"
                            wSQL = wSQL & ",J0028"
                            wSQL = wSQL & ",J0029"
                            wSQL = wSQL & ",J0031"
                            wSQL = wSQL & ",J0032"
                            wSQL = wSQL & ",J0033"
                            wSQL = wSQL & ",J0035"
                            wSQL = wSQL & ",J0036"
                            wSQL = wSQL & ",J0037"
                            wSQL = wSQL & ",J0038"
                            wSQL = wSQL & ",J0039"
                            wSQL = wSQL & ",J0041"
                            wSQL = wSQL & ",J0042"
                            wSQL = wSQL & ",J0043"
                            wSQL = wSQL & ",J0045"
                            wSQL = wSQL & ",J0046"
                            wSQL = wSQL & ",J0047"
                            wSQL = wSQL & ",J0048"
                            wSQL = wSQL & ",J0049"
                            wSQL = wSQL & ",J0051"
                            wSQL = wSQL & ",J0052"
                            wSQL = wSQL & ",J0053"
                            wSQL = wSQL & ",J0055"
                            wSQL = wSQL & ",J0056"
                            wSQL = wSQL & ",J0057"
                            wSQL = wSQL & ",J0058"
                            wSQL = wSQL & ",J0059"
                            wSQL = wSQL & ",J0061"
                            wSQL = wSQL & ",J0062"

                            wSQL = wSQL & ",J0071"
                            wSQL = wSQL & ",J0072"
                            wSQL = wSQL & ",J0073"
                            wSQL = wSQL & ",J0075"
                            wSQL = wSQL & ",J0076"
                            wSQL = wSQL & ",J0078"
                            wSQL = wSQL & ",J0079"
                            wSQL = wSQL & ",J0081"
                            wSQL = wSQL & ",J0082"
                            wSQL = wSQL & ",J0083"
                            wSQL = wSQL & ",J0085"
                            wSQL = wSQL & ",J0086"
                            wSQL = wSQL & ",J0088"
                            wSQL = wSQL & ",J0089"
                            wSQL = wSQL & ",J0091"
                            wSQL = wSQL & ",J0092"
                            wSQL = wSQL & ",J0093"
                            wSQL = wSQL & ",J0095"
                            wSQL = wSQL & ",J0096"
                            wSQL = wSQL & ",J0098"
                            wSQL = wSQL & ",J0099"
                            wSQL = wSQL & ",J0101"
                            wSQL = wSQL & ",J0102"
                            wSQL = wSQL & ",J0103"
                            wSQL = wSQL & ",J0105"
                            wSQL = wSQL & ",J0106"
                            wSQL = wSQL & ",J0108"
                            wSQL = wSQL & ",J0109"
                            wSQL = wSQL & ",J0111"
                            wSQL = wSQL & ",J0112"
                            wSQL = wSQL & ",J0113"
                            wSQL = wSQL & ",J0115"
                            wSQL = wSQL & ",J0116"
                            wSQL = wSQL & ",J0118"
                            wSQL = wSQL & ",J0119"
                            wSQL = wSQL & ",J0121"
                            wSQL = wSQL & ",J0122"

                            wSQL = wSQL & ",J0131"
                            wSQL = wSQL & ",J0132"
                            wSQL = wSQL & ",J0133"
                            wSQL = wSQL & ",J0135"
                            wSQL = wSQL & ",J0136"
                            wSQL = wSQL & ",J0137"
                            wSQL = wSQL & ",J0138"
                            wSQL = wSQL & ",J0139"
                            wSQL = wSQL & ",J0141"
                            wSQL = wSQL & ",J0142"
                            wSQL = wSQL & ",J0143"
                            wSQL = wSQL & ",J0145"
                            wSQL = wSQL & ",J0146"
                            wSQL = wSQL & ",J0147"
                            wSQL = wSQL & ",J0148"
                            wSQL = wSQL & ",J0149"
                            wSQL = wSQL & ",J0151"
                            wSQL = wSQL & ",J0152"
                            wSQL = wSQL & ",J0161"
                            wSQL = wSQL & ",J0162"
                            wSQL = wSQL & ",J0163"
                            wSQL = wSQL & ",J0165"
                            wSQL = wSQL & ",J0166"
                            wSQL = wSQL & ",J0167"
                            wSQL = wSQL & ",J0168"
                            wSQL = wSQL & ",J0169"
                            wSQL = wSQL & ",J0171"
                            wSQL = wSQL & ",J0172"
                            wSQL = wSQL & ",J0173"
                            wSQL = wSQL & ",J0175"
                            wSQL = wSQL & ",J0176"
                            wSQL = wSQL & ",J0177"
                            wSQL = wSQL & ",J0178"
                            wSQL = wSQL & ",J0179"
                            wSQL = wSQL & ",J0181"
                            wSQL = wSQL & ",J0182"
                            wSQL = wSQL & ",J0191"
                            wSQL = wSQL & ",J0192"
                            wSQL = wSQL & ",J0193"

                            wSQL = wSQL & ",入力フラグ01"
                            wSQL = wSQL & ",入力フラグ02"
                            wSQL = wSQL & ",入力フラグ03"
                            wSQL = wSQL & ",入力フラグ04"
                            wSQL = wSQL & ",入力フラグ05"
                            wSQL = wSQL & ",入力フラグ06"
                            wSQL = wSQL & ",入力フラグ07"
                            wSQL = wSQL & ",入力フラグ08"
                            wSQL = wSQL & ",入力フラグ09"
                            wSQL = wSQL & ",入力フラグ10"

                            wSQL = wSQL & ",SEL"
                            wSQL = wSQL & ",CDATE"

                            ' Values follow the column list one for one. Each is built exactly as
                            ' in the UPDATE, so an inserted row holds what an update would have
                            ' written.
                            wSQL = wSQL & ") Values  ("
                            ' NENDO is the quoted January 1 date string, and TUKI right after it
                            ' is null, as in the UPDATE.
                            wSQL = wSQL & " '" & wNJIPD & "'"
                            wSQL = wSQL & ", " & "null"
                            wSQL = wSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            wSQL = wSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            ' wHKDIV is appended unquoted, so DIV receives 00 just as the UPDATE
                            ' writes it.
                            wSQL = wSQL & "," & wHKDIV
                            wSQL = wSQL & ",'" & wCHKKEY.Replace("'", "''") & "'"

                            ' This value is scaled by 100,000,000 as in the UPDATE. The values
                            ' after it are not scaled until the last kind-03 value.
                            wSQL = wSQL & "," & Val(wDATA(0)) / 100000000
                            wSQL = wSQL & "," & Val(wDATA(1))
                            wSQL = wSQL & "," & Val(wDATA(2))
                            wSQL = wSQL & "," & Val(wDATA(3))
                            wSQL = wSQL & "," & Val(wDATA(4))
                            wSQL = wSQL & "," & Val(wDATA(5))
                            wSQL = wSQL & "," & Val(wDATA(6))
                            wSQL = wSQL & "," & Val(wDATA(7))
                            wSQL = wSQL & "," & Val(wDATA(8))
                            wSQL = wSQL & "," & Val(wDATA(9))
                            wSQL = wSQL & "," & Val(wDATA(10))
                            wSQL = wSQL & "," & Val(wDATA(11))
                            wSQL = wSQL & "," & Val(wDATA(12))
                            wSQL = wSQL & "," & Val(wDATA(13))
                            wSQL = wSQL & "," & Val(wDATA(14))
                            wSQL = wSQL & "," & Val(wDATA(15))
                            wSQL = wSQL & "," & Val(wDATA(16))
                            wSQL = wSQL & "," & Val(wDATA(17))
                            wSQL = wSQL & "," & Val(wDATA(18))
                            wSQL = wSQL & "," & Val(wDATA(19))
                            wSQL = wSQL & "," & Val(wDATA(20))
                            wSQL = wSQL & "," & Val(wDATA(21))
                            wSQL = wSQL & "," & Val(wDATA(22))
                            wSQL = wSQL & "," & Val(wDATA(23))
                            wSQL = wSQL & "," & Val(wDATA(24))
                            wSQL = wSQL & "," & Val(wDATA(25))
                            wSQL = wSQL & "," & Val(wDATA(26))
                            wSQL = wSQL & "," & Val(wDATA(27))
                            wSQL = wSQL & "," & Val(wDATA(28))
                            wSQL = wSQL & "," & Val(wDATA(29))
                            wSQL = wSQL & "," & Val(wDATA(30))
                            wSQL = wSQL & "," & Val(wDATA(31))
                            wSQL = wSQL & "," & Val(wDATA(32))
                            wSQL = wSQL & "," & Val(wDATA(33))
                            wSQL = wSQL & "," & Val(wDATA(34))
                            wSQL = wSQL & "," & Val(wDATA(35))
                            wSQL = wSQL & "," & Val(wDATA(36))
                            wSQL = wSQL & "," & Val(wDATA(37))
                            wSQL = wSQL & "," & Val(wDATA(38))
                            wSQL = wSQL & "," & Val(wDATA(39))
                            wSQL = wSQL & "," & Val(wDATA(40))
                            wSQL = wSQL & "," & Val(wDATA(41))
                            wSQL = wSQL & "," & Val(wDATA(42))

                            wSQL = wSQL & "," & Val(wDATA2(0))
                            wSQL = wSQL & "," & Val(wDATA2(1))
                            wSQL = wSQL & "," & Val(wDATA2(2))
                            wSQL = wSQL & "," & Val(wDATA2(3))
                            wSQL = wSQL & "," & Val(wDATA2(4))
                            wSQL = wSQL & "," & Val(wDATA2(5))
                            wSQL = wSQL & "," & Val(wDATA2(6))
                            wSQL = wSQL & "," & Val(wDATA2(7))
                            wSQL = wSQL & "," & Val(wDATA2(8))
                            wSQL = wSQL & "," & Val(wDATA2(9))
                            wSQL = wSQL & "," & Val(wDATA2(10))
                            wSQL = wSQL & "," & Val(wDATA2(11))
                            wSQL = wSQL & "," & Val(wDATA2(12))
                            wSQL = wSQL & "," & Val(wDATA2(13))
                            wSQL = wSQL & "," & Val(wDATA2(14))
                            wSQL = wSQL & "," & Val(wDATA2(15))
                            wSQL = wSQL & "," & Val(wDATA2(16))
                            wSQL = wSQL & "," & Val(wDATA2(17))
                            wSQL = wSQL & "," & Val(wDATA2(18))
                            wSQL = wSQL & "," & Val(wDATA2(19))
                            wSQL = wSQL & "," & Val(wDATA2(20))
                            wSQL = wSQL & "," & Val(wDATA2(21))
                            wSQL = wSQL & "," & Val(wDATA2(22))
                            wSQL = wSQL & "," & Val(wDATA2(23))
                            wSQL = wSQL & "," & Val(wDATA2(24))
                            wSQL = wSQL & "," & Val(wDATA2(25))
                            wSQL = wSQL & "," & Val(wDATA2(26))
                            wSQL = wSQL & "," & Val(wDATA2(27))
                            wSQL = wSQL & "," & Val(wDATA2(28))
                            wSQL = wSQL & "," & Val(wDATA2(29))
                            wSQL = wSQL & "," & Val(wDATA2(30))
                            wSQL = wSQL & "," & Val(wDATA2(31))
                            wSQL = wSQL & "," & Val(wDATA2(32))
                            wSQL = wSQL & "," & Val(wDATA2(33))
                            wSQL = wSQL & "," & Val(wDATA2(34))
                            wSQL = wSQL & "," & Val(wDATA2(35))
                            wSQL = wSQL & "," & Val(wDATA2(36))

                            wSQL = wSQL & "," & Val(wDATA3(0))
                            wSQL = wSQL & "," & Val(wDATA3(1))
                            wSQL = wSQL & "," & Val(wDATA3(2))
                            wSQL = wSQL & "," & Val(wDATA3(3))
                            wSQL = wSQL & "," & Val(wDATA3(4))
                            wSQL = wSQL & "," & Val(wDATA3(5))
                            wSQL = wSQL & "," & Val(wDATA3(6))
                            wSQL = wSQL & "," & Val(wDATA3(7))
                            wSQL = wSQL & "," & Val(wDATA3(8))
                            wSQL = wSQL & "," & Val(wDATA3(9))
                            wSQL = wSQL & "," & Val(wDATA3(10))
                            wSQL = wSQL & "," & Val(wDATA3(11))
                            wSQL = wSQL & "," & Val(wDATA3(12))
                            wSQL = wSQL & "," & Val(wDATA3(13))
                            wSQL = wSQL & "," & Val(wDATA3(14))
                            wSQL = wSQL & "," & Val(wDATA3(15))
                            wSQL = wSQL & "," & Val(wDATA3(16))
                            wSQL = wSQL & "," & Val(wDATA3(17))
                            wSQL = wSQL & "," & Val(wDATA3(18))
                            wSQL = wSQL & "," & Val(wDATA3(19))
                            wSQL = wSQL & "," & Val(wDATA3(20))
                            wSQL = wSQL & "," & Val(wDATA3(21))
                            wSQL = wSQL & "," & Val(wDATA3(22))
                            wSQL = wSQL & "," & Val(wDATA3(23))
                            wSQL = wSQL & "," & Val(wDATA3(24))
                            wSQL = wSQL & "," & Val(wDATA3(25))
                            wSQL = wSQL & "," & Val(wDATA3(26))
                            wSQL = wSQL & "," & Val(wDATA3(27))
                            wSQL = wSQL & "," & Val(wDATA3(28))
                            wSQL = wSQL & "," & Val(wDATA3(29))
                            wSQL = wSQL & "," & Val(wDATA3(30))
                            wSQL = wSQL & "," & Val(wDATA3(31))
                            wSQL = wSQL & "," & Val(wDATA3(32))
                            wSQL = wSQL & "," & Val(wDATA3(33))
                            wSQL = wSQL & "," & Val(wDATA3(34))
                            wSQL = wSQL & "," & Val(wDATA3(35))
                            wSQL = wSQL & "," & Val(wDATA3(36))
                            wSQL = wSQL & "," & Val(wDATA3(37))
                            ' The last kind-03 value gets the same scaling as J0193 in the UPDATE.
                            wSQL = wSQL & "," & Val(wDATA3(38)) / 100000000

                            ' Flags 01 to 10 come from the first ten characters of the kind-04
                            ' string, as in the UPDATE.
                            wSQL = wSQL & "," & Val(wFLGDATA(0).Substring(0, 1))
                            wSQL = wSQL & "," & Val(wFLGDATA(0).Substring(1, 1))
                            wSQL = wSQL & "," & Val(wFLGDATA(0).Substring(2, 1))
                            wSQL = wSQL & "," & Val(wFLGDATA(0).Substring(3, 1))
                            wSQL = wSQL & "," & Val(wFLGDATA(0).Substring(4, 1))
                            wSQL = wSQL & "," & Val(wFLGDATA(0).Substring(5, 1))
                            wSQL = wSQL & "," & Val(wFLGDATA(0).Substring(6, 1))
                            wSQL = wSQL & "," & Val(wFLGDATA(0).Substring(7, 1))
                            wSQL = wSQL & "," & Val(wFLGDATA(0).Substring(8, 1))
                            wSQL = wSQL & "," & Val(wFLGDATA(0).Substring(9, 1))

                            ' SEL starts at 0 for a new row, the same value the UPDATE sets.
                            wSQL = wSQL & "," & "0"

                            ' CDATE is today's date as quoted text, in the same form the UPDATE
                            ' writes.
                            wSQL = wSQL & ", " & "'" & DateTime.Today & "'"

                            wSQL = wSQL & ")"
                            If dbj.ExecuteSql5(wSQL) <= 0 Then
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure is rethrown with the method name prepended and the original exception
            ' kept as InnerException. This covers a short lookup array, a short flag string or a
            ' failed date parse. The caller therefore gets an exception rather than False, and
            ' this method does not undo rows written before the failure.
            Throw New Exception("DJIY07015 " & ex.Message, ex)
        End Try
        ' True is returned once the rows up to the first blank field 0 have been examined without
        ' an exception, whether or not any of them was written.
        DJIY07015 = True
    End Function



End Class
