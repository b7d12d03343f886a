' Copies 事業費補助金等 rows from the JISYFDW2 work array into table JISY08F121Z, making one target row
' per qualifying source row and per DIV value from 31 to 45. A source row qualifies when it is
' form Y07011FZ, record 07, falls inside the requested year range and passes ワーク有 for its insurer.
' For each such row the code takes the row's own columns 8 to 87 plus the matching record 08 and
' 09 rows fetched through ワーク参照1, and picks the nine-field block that belongs to the current DIV.
' Each block gives a code, five yearly amounts, a rate and two more amounts. These are written
' with an UPDATE keyed on CHKKEY, or with an INSERT when the update reports no matching row.
' JISYFDW2 must be filled before the call, and any exception is rethrown with the function name
' prefixed.
Partial Public Class FPDCLASSjH30

    '事業費補助金等の額
    Public Function DJIY07011FZ13(ByVal g開始年度 As String,
                              ByVal g終了年度 As String,
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False when JISYFDW2 is Nothing. A run that finds no qualifying rows
        ' still ends with True.
        DJIY07011FZ13 = False

        Try
            If JISYFDW2 Is Nothing Then
                Exit Function
            End If

            Dim sql As String = ""
            Dim wNENDO As String
            Dim wTCD As String
            Dim chkKEY As String
            Dim wDIV As String
            Dim DAll() As String
            Dim DAll2() As String
            Dim DAll3() As String
            Dim p9001 As String
            Dim New_NENDO As String

            ' The outer loop makes 15 passes, one per DIV from 31 to 45, and the inner loop
            ' rescans every row on each pass. So each qualifying source row produces up to 15
            ' target rows, one per DIV.
            For div As Integer = 31 To 45 '回数'
                ' Rows live in the second dimension and columns in the first, so JISYFDW2(c, row)
                ' is column c of a row.
                For row As Integer = 0 To JISYFDW2.GetLength(1) - 1 '行数（データをDATA()の行数分、処理をループ）　0から始まり行数が0～の値に対して－１が必要'
                    ' The first row whose column 0 (the year) is Nothing or empty ends the scan
                    ' for this DIV. Rows after a blank year are never processed, even if they hold
                    ' data.
                    If JISYFDW2(0, row) Is Nothing OrElse JISYFDW2(0, row) = "" Then
                        Exit For
                    End If

                    ' Column 0 holds a year offset from 2000. For example, "21" gives 2021, which
                    ' is formatted as "20210101". Val turns non-numeric text into 0, which gives
                    ' "20000101".
                    wNENDO = (Val(JISYFDW2(0, row)) + 2000).ToString("0000") & "0101"
                    ' The value is round-tripped through DateTime, so New_NENDO becomes the
                    ' current culture's default date-time text for January 1 of that year. This
                    ' text is what gets compared with the range bounds and written to NENDO.
                    New_NENDO = CStr(DateTime.Parse(wNENDO.Substring(0, 4) & "/" & wNENDO.Substring(4, 2) & "/" & wNENDO.Substring(6, 2)))
                    ' The year check is a string comparison. g開始年度 and g終了年度 must therefore be in
                    ' the same text format as New_NENDO for the range to select the intended
                    ' years.
                    If JISYFDW2(7, row) = "Y07011FZ" And JISYFDW2(3, row) = "07" And New_NENDO >= g開始年度 And New_NENDO <= g終了年度 Then
                        wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' wDIV holds DIV as text. The selection expressions below compare it with
                        ' numbers such as 31, relying on VB's implicit conversion.
                        wDIV = CStr(div)
                        ' The key is a four-digit year, six zeros, the prefecture code from the
                        ' parameter, a three-digit insurer and a two-digit DIV. For example, year
                        ' 2021, prefecture "13", column 2 "5" and DIV 31 give "20210000001300531".
                        ' Two source rows with the same year and insurer map to the same key per
                        ' DIV, so the later one overwrites the earlier.
                        chkKEY = DateTime.Parse(New_NENDO).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, row)).ToString("000") & Integer.Parse(wDIV).ToString("00")
                        '保険者マスタ（ワーク）作成------------------------------------------------------------------
                        If ワーク有(JISYFDW2(2, row), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' DAll holds columns 8 to 87 of the record 07 row, which is 80 values
                            ' at indexes 0 to 79. DIV 31 to 37 read it in blocks of nine starting
                            ' at (DIV − 31) × 9. For example, DIV 33 uses DAll(18) through
                            ' DAll(26), and the highest index read is 62.
                            DAll = New String() {JISYFDW2(8, row), JISYFDW2(9, row), JISYFDW2(10, row), JISYFDW2(11, row), JISYFDW2(12, row), JISYFDW2(13, row), JISYFDW2(14, row), JISYFDW2(15, row), JISYFDW2(16, row), JISYFDW2(17, row), JISYFDW2(18, row), JISYFDW2(19, row), JISYFDW2(20, row), JISYFDW2(21, row), JISYFDW2(22, row), JISYFDW2(23, row), JISYFDW2(24, row), JISYFDW2(25, row), JISYFDW2(26, row), JISYFDW2(27, row), JISYFDW2(28, row), JISYFDW2(29, row), JISYFDW2(30, row), JISYFDW2(31, row), JISYFDW2(32, row), JISYFDW2(33, row), JISYFDW2(34, row), JISYFDW2(35, row), JISYFDW2(36, row), JISYFDW2(37, row), JISYFDW2(38, row), JISYFDW2(39, row), JISYFDW2(40, row), JISYFDW2(41, row), JISYFDW2(42, row), JISYFDW2(43, row), JISYFDW2(44, row), JISYFDW2(45, row), JISYFDW2(46, row), JISYFDW2(47, row), JISYFDW2(48, row), JISYFDW2(49, row), JISYFDW2(50, row), JISYFDW2(51, row), JISYFDW2(52, row), JISYFDW2(53, row), JISYFDW2(54, row), JISYFDW2(55, row), JISYFDW2(56, row), JISYFDW2(57, row), JISYFDW2(58, row), JISYFDW2(59, row), JISYFDW2(60, row), JISYFDW2(61, row), JISYFDW2(62, row), JISYFDW2(63, row), JISYFDW2(64, row), JISYFDW2(65, row), JISYFDW2(66, row), JISYFDW2(67, row), JISYFDW2(68, row), JISYFDW2(69, row), JISYFDW2(70, row), JISYFDW2(71, row), JISYFDW2(72, row), JISYFDW2(73, row), JISYFDW2(74, row), JISYFDW2(75, row), JISYFDW2(76, row), JISYFDW2(77, row), JISYFDW2(78, row), JISYFDW2(79, row), JISYFDW2(80, row), JISYFDW2(81, row), JISYFDW2(82, row), JISYFDW2(83, row), JISYFDW2(84, row), JISYFDW2(85, row), JISYFDW2(86, row), JISYFDW2(87, row)}
                            ' Record 08 supplies DIV 38 to 44, with each block starting at (DIV −
                            ' 38) × 9; for example, DIV 40 uses DAll2(18) to DAll2(26). The lookup
                            ' uses this row's NENDO, its TCD from column 1 (not the parameter) and
                            ' its HCD. The returned array needs at least 63 entries, or indexing
                            ' throws and ends the whole run.
                            DAll2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011FZ AND REC=08 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)
                            ' Record 09, matched the same way, supplies only DIV 45, using
                            ' DAll3(0) through DAll3(8).
                            DAll3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011FZ AND REC=09 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)
                            '事業コード
                            p9001 = CStr(If(wDIV = 31, DAll(0), If(wDIV = 32, DAll(9), If(wDIV = 33, DAll(18), If(wDIV = 34, DAll(27), If(wDIV = 35, DAll(36), If(wDIV = 36, DAll(45), If(wDIV = 37, DAll(54), If(wDIV = 38, DAll2(0), If(wDIV = 39, DAll2(9), If(wDIV = 40, DAll2(18), If(wDIV = 41, DAll2(27), If(wDIV = 42, DAll2(36), If(wDIV = 43, DAll2(45), If(wDIV = 44, DAll2(54), If(wDIV = 45, DAll3(0), " "))))))))))))))))

                            '（主キー) -----------------------------------------
                            sql = ""
                            ' Within the chosen block, field 0 is the business code (J0001, and
                            ' split into J0002 to J0004), and fields 1 to 5 fill J0011 to J0015.
                            ' Field 6 is divided by 100000 into J0017, so 50000 becomes 0.5.
                            ' Fields 7 and 8 fill J0018 and J0019, and J0016, J0161 and SEL are
                            ' always 0. Numeric fields pass through Val, so blank text becomes 0.
                            sql += "UPDATE JISY08F121Z"
                            sql += "   SET "
                            ' NENDO is written as the quoted, culture-formatted date text, and
                            ' TUKI is cleared to null.
                            sql += "NENDO = '" & New_NENDO & "'"          '年度
                            sql += ",TUKI = null"                              '月
                            ' The prefecture comes from the parameter and is embedded unquoted, so
                            ' it has to be numeric text.
                            sql += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ      '都道府県
                            sql += ",HCD = " & Val(JISYFDW2(2, row)).ToString("000")      '保険者
                            sql += ",DIV = " & div      '回数
                            ' After the key, the code in p9001 is split into two-character parts
                            ' of the untrimmed value. For example, "010203" gives J0002 "01",
                            ' J0003 "02" and J0004 "03", while a blank code writes three empty
                            ' strings. Single quotes in text values are doubled so they stay
                            ' inside the SQL literals.
                            sql += ",CHKKEY = '" & chkKEY & "'"          '主キー
                            'ここまで
                            '（主キー) -----------------------------------------

                            '事業コード
                            sql += ",J0001 = '" & CStr(If(wDIV = 31, DAll(0), If(wDIV = 32, DAll(9), If(wDIV = 33, DAll(18), If(wDIV = 34, DAll(27), If(wDIV = 35, DAll(36), If(wDIV = 36, DAll(45), If(wDIV = 37, DAll(54), If(wDIV = 38, DAll2(0), If(wDIV = 39, DAll2(9), If(wDIV = 40, DAll2(18), If(wDIV = 41, DAll2(27), If(wDIV = 42, DAll2(36), If(wDIV = 43, DAll2(45), If(wDIV = 44, DAll2(54), If(wDIV = 45, DAll3(0), " ")))))))))))))))).Trim.Replace("'", "''") & "'"

                            '主要事業コード
                            sql += ",J0002 = '" & If(p9001.Trim <> "", Mid(p9001, 1, 2).Trim.Replace("'", "''"), "") & "'"

                            '主要事業コード
                            sql += ",J0003 = '" & If(p9001.Trim <> "", Mid(p9001, 3, 2).Trim.Replace("'", "''"), "") & "'"

                            '細分
                            sql += ",J0004 = '" & If(p9001.Trim <> "", Mid(p9001, 5, 2).Trim.Replace("'", "''"), "") & "'"

                            '事業名称
                            If wNENDO.Trim <> "" And p9001.Trim <> "" Then
                                ' The name is a Refer lookup of 中名称 in 附表事業名 for the same NENDO
                                ' text, 区分=2 and the trimmed code. Quotes are doubled in both the
                                ' code sent and the name returned.
                                sql += ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & New_NENDO & "' AND 区分=2 AND CD='" & p9001.Trim.Replace("'", "''") & "'"), "'", "''") & "'"

                            Else
                                ' Without a code there is no name lookup, and J0010 is set to an
                                ' empty string.
                                sql += ",J0010 = ''"
                            End If

                            '８年前支出額
                            sql += ",J0011 = " & CStr(If(wDIV = 31, Val(DAll(1)), If(wDIV = 32, Val(DAll(10)), If(wDIV = 33, Val(DAll(19)), If(wDIV = 34, Val(DAll(28)), If(wDIV = 35, Val(DAll(37)), If(wDIV = 36, Val(DAll(46)), If(wDIV = 37, Val(DAll(55)), If(wDIV = 38, Val(DAll2(1)), If(wDIV = 39, Val(DAll2(10)), If(wDIV = 40, Val(DAll2(19)), If(wDIV = 41, Val(DAll2(28)), If(wDIV = 42, Val(DAll2(37)), If(wDIV = 43, Val(DAll2(46)), If(wDIV = 44, Val(DAll2(55)), If(wDIV = 45, Val(DAll3(1)), CDbl(0)))))))))))))))))

                            '７年前支出額
                            sql += ",J0012 = " & CStr(If(wDIV = 31, Val(DAll(2)), If(wDIV = 32, Val(DAll(11)), If(wDIV = 33, Val(DAll(20)), If(wDIV = 34, Val(DAll(29)), If(wDIV = 35, Val(DAll(38)), If(wDIV = 36, Val(DAll(47)), If(wDIV = 37, Val(DAll(56)), If(wDIV = 38, Val(DAll2(2)), If(wDIV = 39, Val(DAll2(11)), If(wDIV = 40, Val(DAll2(20)), If(wDIV = 41, Val(DAll2(29)), If(wDIV = 42, Val(DAll2(38)), If(wDIV = 43, Val(DAll2(47)), If(wDIV = 44, Val(DAll2(56)), If(wDIV = 45, Val(DAll3(2)), CDbl(0)))))))))))))))))

                            '６年前支出額
                            sql += ",J0013 = " & CStr(If(wDIV = 31, Val(DAll(3)), If(wDIV = 32, Val(DAll(12)), If(wDIV = 33, Val(DAll(21)), If(wDIV = 34, Val(DAll(30)), If(wDIV = 35, Val(DAll(39)), If(wDIV = 36, Val(DAll(48)), If(wDIV = 37, Val(DAll(57)), If(wDIV = 38, Val(DAll2(3)), If(wDIV = 39, Val(DAll2(12)), If(wDIV = 40, Val(DAll2(21)), If(wDIV = 41, Val(DAll2(30)), If(wDIV = 42, Val(DAll2(39)), If(wDIV = 43, Val(DAll2(48)), If(wDIV = 44, Val(DAll2(57)), If(wDIV = 45, Val(DAll3(3)), CDbl(0)))))))))))))))))

                            '５年前支出額
                            sql += ",J0014 = " & CStr(If(wDIV = 31, Val(DAll(4)), If(wDIV = 32, Val(DAll(13)), If(wDIV = 33, Val(DAll(22)), If(wDIV = 34, Val(DAll(31)), If(wDIV = 35, Val(DAll(40)), If(wDIV = 36, Val(DAll(49)), If(wDIV = 37, Val(DAll(58)), If(wDIV = 38, Val(DAll2(4)), If(wDIV = 39, Val(DAll2(13)), If(wDIV = 40, Val(DAll2(22)), If(wDIV = 41, Val(DAll2(31)), If(wDIV = 42, Val(DAll2(40)), If(wDIV = 43, Val(DAll2(49)), If(wDIV = 44, Val(DAll2(58)), If(wDIV = 45, Val(DAll3(4)), CDbl(0)))))))))))))))))

                            '４年前支出額
                            sql += ",J0015 = " & CStr(If(wDIV = 31, Val(DAll(5)), If(wDIV = 32, Val(DAll(14)), If(wDIV = 33, Val(DAll(23)), If(wDIV = 34, Val(DAll(32)), If(wDIV = 35, Val(DAll(41)), If(wDIV = 36, Val(DAll(50)), If(wDIV = 37, Val(DAll(59)), If(wDIV = 38, Val(DAll2(5)), If(wDIV = 39, Val(DAll2(14)), If(wDIV = 40, Val(DAll2(23)), If(wDIV = 41, Val(DAll2(32)), If(wDIV = 42, Val(DAll2(41)), If(wDIV = 43, Val(DAll2(50)), If(wDIV = 44, Val(DAll2(59)), If(wDIV = 45, Val(DAll3(5)), CDbl(0)))))))))))))))))

                            '対前年伸率
                            sql += ",J0016 = 0"

                            '負担率
                            sql += ",J0017 = " & CStr(If(wDIV = 31, Val(DAll(6)) / 100000, If(wDIV = 32, Val(DAll(15)) / 100000, If(wDIV = 33, Val(DAll(24)) / 100000, If(wDIV = 34, Val(DAll(33)) / 100000, If(wDIV = 35, Val(DAll(42)) / 100000, If(wDIV = 36, Val(DAll(51)) / 100000, If(wDIV = 37, Val(DAll(60)) / 100000, If(wDIV = 38, Val(DAll2(6)) / 100000, If(wDIV = 39, Val(DAll2(15)) / 100000, If(wDIV = 40, Val(DAll2(24)) / 100000, If(wDIV = 41, Val(DAll2(33)) / 100000, If(wDIV = 42, Val(DAll2(42)) / 100000, If(wDIV = 43, Val(DAll2(51)) / 100000, If(wDIV = 44, Val(DAll2(60)) / 100000, If(wDIV = 45, Val(DAll3(6)) / 100000, CDbl(0)))))))))))))))))

                            '国+都道府県
                            sql += ",J0018 = " & CStr(If(wDIV = 31, Val(DAll(7)), If(wDIV = 32, Val(DAll(16)), If(wDIV = 33, Val(DAll(25)), If(wDIV = 34, Val(DAll(34)), If(wDIV = 35, Val(DAll(43)), If(wDIV = 36, Val(DAll(52)), If(wDIV = 37, Val(DAll(61)), If(wDIV = 38, Val(DAll2(7)), If(wDIV = 39, Val(DAll2(16)), If(wDIV = 40, Val(DAll2(25)), If(wDIV = 41, Val(DAll2(34)), If(wDIV = 42, Val(DAll2(43)), If(wDIV = 43, Val(DAll2(52)), If(wDIV = 44, Val(DAll2(61)), If(wDIV = 45, Val(DAll3(7)), CDbl(0)))))))))))))))))

                            '交付額
                            sql += ",J0019 = " & CStr(If(wDIV = 31, Val(DAll(8)), If(wDIV = 32, Val(DAll(17)), If(wDIV = 33, Val(DAll(26)), If(wDIV = 34, Val(DAll(35)), If(wDIV = 35, Val(DAll(44)), If(wDIV = 36, Val(DAll(53)), If(wDIV = 37, Val(DAll(62)), If(wDIV = 38, Val(DAll2(8)), If(wDIV = 39, Val(DAll2(17)), If(wDIV = 40, Val(DAll2(26)), If(wDIV = 41, Val(DAll2(35)), If(wDIV = 42, Val(DAll2(44)), If(wDIV = 43, Val(DAll2(53)), If(wDIV = 44, Val(DAll2(62)), If(wDIV = 45, Val(DAll3(8)), CDbl(0)))))))))))))))))

                            'データの発生場所
                            sql += ",J0161 = 0"

                            '重複連番
                            sql += ",SEL = 0"

                            '作成日付
                            sql += ",CDATE = '" & Date.Today & "'"

                            ' CDATE is Date.Today as text in the current culture. The UPDATE
                            ' matches only on CHKKEY, so every listed column on an existing row is
                            ' overwritten, including NENDO and DIV.
                            sql += " WHERE "

                            '主キーコード
                            sql += "CHKKEY = '" & chkKEY & "'"

                            ' The result of ExecuteSql5 is converted with CInt, and zero or less
                            ' is taken to mean no row matched. Only then is the row inserted,
                            ' which gives one update-or-insert per key.
                            If CInt(dbj.ExecuteSql5(sql)) <= 0 Then

                                sql = ""
                                ' The INSERT names the same 23 columns in the same order as the
                                ' UPDATE sets them, and the values below follow that order. Adding
                                ' a column means changing the UPDATE, this list and the value list
                                ' together.
                                sql += "Insert Into JISY08F121Z"
                                sql += "  ("
                                sql += "NENDO"      '年度
                                sql += ",TUKI"
                                sql += ",TCD"   '都道府県
                                sql += ",HCD"      '保険者
                                sql += ",DIV"
                                sql += ",CHKKEY"
                                sql += ",J0001"
                                sql += ",J0002"
                                sql += ",J0003"
                                sql += ",J0004"
                                sql += ",J0010"
                                sql += ",J0011"
                                sql += ",J0012"
                                sql += ",J0013"
                                sql += ",J0014"
                                sql += ",J0015"
                                sql += ",J0016"
                                sql += ",J0017"
                                sql += ",J0018"
                                sql += ",J0019"
                                sql += ",J0161"
                                sql += ",SEL"
                                sql += ",CDATE"
                                sql += ") Values  ("
                                ' The values repeat the UPDATE's expressions: the NENDO text, a
                                ' null TUKI, the parameter prefecture, the three-digit insurer,
                                ' DIV and the same CHKKEY. A later run therefore finds this row
                                ' through its key.
                                sql += " '" & New_NENDO & "'"
                                sql += ", null"
                                sql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '都道府県
                                sql += "," & Val(JISYFDW2(2, row)).ToString("000")    '保険者
                                sql += "," & div
                                sql += ",'" & chkKEY & "'"
                                sql += ", '" & CStr(If(wDIV = 31, DAll(0), If(wDIV = 32, DAll(9), If(wDIV = 33, DAll(18), If(wDIV = 34, DAll(27), If(wDIV = 35, DAll(36), If(wDIV = 36, DAll(45), If(wDIV = 37, DAll(54), If(wDIV = 38, DAll2(0), If(wDIV = 39, DAll2(9), If(wDIV = 40, DAll2(18), If(wDIV = 41, DAll2(27), If(wDIV = 42, DAll2(36), If(wDIV = 43, DAll2(45), If(wDIV = 44, DAll2(54), If(wDIV = 45, DAll3(0), " ")))))))))))))))).Trim.Replace("'", "''") & "'"

                                '主要事業コード
                                sql += ",'" & If(p9001.Trim <> "", Mid(p9001, 1, 2).Trim.Replace("'", "''"), "") & "'"

                                '主要事業コード
                                sql += ",'" & If(p9001.Trim <> "", Mid(p9001, 3, 2).Trim.Replace("'", "''"), "") & "'"

                                '細分
                                sql += ",'" & If(p9001.Trim <> "", Mid(p9001, 5, 2).Trim.Replace("'", "''"), "") & "'"

                                '事業名称
                                If wNENDO.Trim <> "" And p9001.Trim <> "" Then
                                    ' This is the same name lookup as in the UPDATE, with quotes
                                    ' doubled the same way.
                                    sql += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & New_NENDO & "' AND 区分=2 AND CD='" & p9001.Trim.Replace("'", "''") & "'"), "'", "''") & "'"

                                Else
                                    sql += ",''"
                                End If

                                '８年前支出額
                                sql += "," & CStr(If(wDIV = 31, Val(DAll(1)), If(wDIV = 32, Val(DAll(10)), If(wDIV = 33, Val(DAll(19)), If(wDIV = 34, Val(DAll(28)), If(wDIV = 35, Val(DAll(37)), If(wDIV = 36, Val(DAll(46)), If(wDIV = 37, Val(DAll(55)), If(wDIV = 38, Val(DAll2(1)), If(wDIV = 39, Val(DAll2(10)), If(wDIV = 40, Val(DAll2(19)), If(wDIV = 41, Val(DAll2(28)), If(wDIV = 42, Val(DAll2(37)), If(wDIV = 43, Val(DAll2(46)), If(wDIV = 44, Val(DAll2(55)), If(wDIV = 45, Val(DAll3(1)), CDbl(0)))))))))))))))))

                                '７年前支出額
                                sql += "," & CStr(If(wDIV = 31, Val(DAll(2)), If(wDIV = 32, Val(DAll(11)), If(wDIV = 33, Val(DAll(20)), If(wDIV = 34, Val(DAll(29)), If(wDIV = 35, Val(DAll(38)), If(wDIV = 36, Val(DAll(47)), If(wDIV = 37, Val(DAll(56)), If(wDIV = 38, Val(DAll2(2)), If(wDIV = 39, Val(DAll2(11)), If(wDIV = 40, Val(DAll2(20)), If(wDIV = 41, Val(DAll2(29)), If(wDIV = 42, Val(DAll2(38)), If(wDIV = 43, Val(DAll2(47)), If(wDIV = 44, Val(DAll2(56)), If(wDIV = 45, Val(DAll3(2)), CDbl(0)))))))))))))))))

                                '６年前支出額
                                sql += "," & CStr(If(wDIV = 31, Val(DAll(3)), If(wDIV = 32, Val(DAll(12)), If(wDIV = 33, Val(DAll(21)), If(wDIV = 34, Val(DAll(30)), If(wDIV = 35, Val(DAll(39)), If(wDIV = 36, Val(DAll(48)), If(wDIV = 37, Val(DAll(57)), If(wDIV = 38, Val(DAll2(3)), If(wDIV = 39, Val(DAll2(12)), If(wDIV = 40, Val(DAll2(21)), If(wDIV = 41, Val(DAll2(30)), If(wDIV = 42, Val(DAll2(39)), If(wDIV = 43, Val(DAll2(48)), If(wDIV = 44, Val(DAll2(57)), If(wDIV = 45, Val(DAll3(3)), CDbl(0)))))))))))))))))

                                '５年前支出額
                                sql += "," & CStr(If(wDIV = 31, Val(DAll(4)), If(wDIV = 32, Val(DAll(13)), If(wDIV = 33, Val(DAll(22)), If(wDIV = 34, Val(DAll(31)), If(wDIV = 35, Val(DAll(40)), If(wDIV = 36, Val(DAll(49)), If(wDIV = 37, Val(DAll(58)), If(wDIV = 38, Val(DAll2(4)), If(wDIV = 39, Val(DAll2(13)), If(wDIV = 40, Val(DAll2(22)), If(wDIV = 41, Val(DAll2(31)), If(wDIV = 42, Val(DAll2(40)), If(wDIV = 43, Val(DAll2(49)), If(wDIV = 44, Val(DAll2(58)), If(wDIV = 45, Val(DAll3(4)), CDbl(0)))))))))))))))))

                                '４年前支出額
                                sql += "," & CStr(If(wDIV = 31, Val(DAll(5)), If(wDIV = 32, Val(DAll(14)), If(wDIV = 33, Val(DAll(23)), If(wDIV = 34, Val(DAll(32)), If(wDIV = 35, Val(DAll(41)), If(wDIV = 36, Val(DAll(50)), If(wDIV = 37, Val(DAll(59)), If(wDIV = 38, Val(DAll2(5)), If(wDIV = 39, Val(DAll2(14)), If(wDIV = 40, Val(DAll2(23)), If(wDIV = 41, Val(DAll2(32)), If(wDIV = 42, Val(DAll2(41)), If(wDIV = 43, Val(DAll2(50)), If(wDIV = 44, Val(DAll2(59)), If(wDIV = 45, Val(DAll3(5)), CDbl(0)))))))))))))))))

                                '対前年伸率
                                sql += "," & "0"

                                '負担率
                                sql += "," & CStr(If(wDIV = 31, Val(DAll(6)) / 100000, If(wDIV = 32, Val(DAll(15)) / 100000, If(wDIV = 33, Val(DAll(24)) / 100000, If(wDIV = 34, Val(DAll(33)) / 100000, If(wDIV = 35, Val(DAll(42)) / 100000, If(wDIV = 36, Val(DAll(51)) / 100000, If(wDIV = 37, Val(DAll(60)) / 100000, If(wDIV = 38, Val(DAll2(6)) / 100000, If(wDIV = 39, Val(DAll2(15)) / 100000, If(wDIV = 40, Val(DAll2(24)) / 100000, If(wDIV = 41, Val(DAll2(33)) / 100000, If(wDIV = 42, Val(DAll2(42)) / 100000, If(wDIV = 43, Val(DAll2(51)) / 100000, If(wDIV = 44, Val(DAll2(60)) / 100000, If(wDIV = 45, Val(DAll3(6)) / 100000, CDbl(0)))))))))))))))))

                                '国+都道府県
                                sql += "," & CStr(If(wDIV = 31, Val(DAll(7)), If(wDIV = 32, Val(DAll(16)), If(wDIV = 33, Val(DAll(25)), If(wDIV = 34, Val(DAll(34)), If(wDIV = 35, Val(DAll(43)), If(wDIV = 36, Val(DAll(52)), If(wDIV = 37, Val(DAll(61)), If(wDIV = 38, Val(DAll2(7)), If(wDIV = 39, Val(DAll2(16)), If(wDIV = 40, Val(DAll2(25)), If(wDIV = 41, Val(DAll2(34)), If(wDIV = 42, Val(DAll2(43)), If(wDIV = 43, Val(DAll2(52)), If(wDIV = 44, Val(DAll2(61)), If(wDIV = 45, Val(DAll3(7)), CDbl(0)))))))))))))))))

                                '交付額
                                sql += "," & CStr(If(wDIV = 31, Val(DAll(8)), If(wDIV = 32, Val(DAll(17)), If(wDIV = 33, Val(DAll(26)), If(wDIV = 34, Val(DAll(35)), If(wDIV = 35, Val(DAll(44)), If(wDIV = 36, Val(DAll(53)), If(wDIV = 37, Val(DAll(62)), If(wDIV = 38, Val(DAll2(8)), If(wDIV = 39, Val(DAll2(17)), If(wDIV = 40, Val(DAll2(26)), If(wDIV = 41, Val(DAll2(35)), If(wDIV = 42, Val(DAll2(44)), If(wDIV = 43, Val(DAll2(53)), If(wDIV = 44, Val(DAll2(62)), If(wDIV = 45, Val(DAll3(8)), CDbl(0)))))))))))))))))

                                'データの発生場所
                                sql += "," & "0"

                                '重複連番
                                sql += "," & "0"

                                '作成日付
                                sql += ", '" & Date.Today & "'"

                                sql += ")"

                                ' The insert's result leads to no further action, and the loop
                                ' moves on to the next row either way.
                                If CInt(dbj.ExecuteSql5(sql)) > 0 Then

                                End If

                            Else
                                '更新
                            End If
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' Any error stops all remaining rows and DIV passes. Examples are an unparsable year
            ' in column 0, a short DAll2 or DAll3 array, or a database error. The new message
            ' gains the function name, and the original exception is kept as the inner one.
            Throw New Exception("DJIY07011FZ13 " & ex.Message, ex)
        End Try

        ' This line is reached only when both loops finish without an exception.
        DJIY07011FZ13 = True

    End Function


End Class
