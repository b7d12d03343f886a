' Copies Y06001 rows from the in-memory string table JISYFDW2 into the database table JISY07001,
' with one UPDATE-or-INSERT for each accepted row. For each 01 record whose converted year lies in
' the requested range and whose insurer passes ワーク有, the method fetches the 02, 03, 04 and 05
' records that share its year, field 1 and field 2 through ワーク参照1. It merges all five records into
' one set of column values. Era dates become calendar dates through two offsets read once with
' Refer2, and every start code gets a name through Refer. The statement first tries an UPDATE
' matched on a computed CHKKEY and builds the INSERT only when dbj.ExecuteSql5 reports that no row
' changed.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True after the table has been scanned, and False without any work when JISYFDW2 is
    ''' Nothing; every other failure is rethrown rather than reported as False. g開始年度 and g終了年度 are
    ''' compared as strings against the text form of each row's year, so they must use that same
    ''' layout for the range to follow calendar order. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is pasted without quotes into
    ''' the ワーク有 filter and the TCD column, and it also forms part of CHKKEY, so it must be a plain
    ''' code with no quotes or spaces.
    ''' </summary>
    Public Function DJIY0600111(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Result only becomes True after the loop finishes normally. Any error inside the Try
        ' leaves through the rethrow in the Catch, so a caller never receives False for a table
        ' that was only partly written.
        Dim Result As Boolean = False
        Try
            ' JISYFDW2 is the two-dimensional string table shared by this class. Without it there
            ' is nothing to read, so the method returns before it reads the Refer2 settings or
            ' touches the database.
            If JISYFDW2 Is Nothing Then
                Result = False
                Exit Function
            End If
            ' SQL is reused for both statements of every row. It is cleared before the UPDATE is
            ' built and cleared again before the INSERT, so no text from an earlier row or
            ' statement can leak into the next one.
            Dim SQL As String = ""

            '-- 初期処理
            Dim wkInt As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変換変数", ""))
            ' wkInt2 is the offset chosen for two-digit era years below 20. Both offsets are read
            ' once per call and are shared by every row and by both date fields of a row.
            Dim wkInt2 As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変数年", ""))
            ' wkWareki holds the chosen offset as text. It is overwritten while each date field is
            ' decoded, so the J0012 and J0019 dates of one row can use different offsets, and the
            ' last value carries over into the next row.
            Dim wkWareki As String = ""

            '-- 取り込み行数分、JISY07001ワークに格納
            For wRenban As Integer = 0 To JISYFDW2.GetLength(1) - 1
                '-- 年度が存在しない時は、終了
                If JISYFDW2(0, wRenban) Is Nothing OrElse JISYFDW2(0, wRenban) = "" Then Exit For

                '-- 年度の西暦への変換
                Dim wNendoW As String = (Val(JISYFDW2(0, wRenban)) + 2000).ToString("0000") & "0101"
                ' The eight digits are split into year, month and day and parsed as a Date, and
                ' the Date is then stored in a String. wNendo therefore holds the date text in the
                ' current culture's format. That same text goes into the range test, the NENDO
                ' column and every Refer filter, and it is parsed again to build CHKKEY.
                Dim wNendo As String = Date.Parse(wNendoW.Substring(0, 4) & "/" & wNendoW.Substring(4, 2) & "/" & wNendoW.Substring(6, 2))

                '-- 様式が「Y06001」で、かつ、IPACレコードが「01」で、かつ、取込条件の[■取り込む年度、■ダブリ時の処置]を満たすもの
                If JISYFDW2(7, wRenban) = "Y06001" And JISYFDW2(3, wRenban) = "01" And wNendo >= g開始年度 And wNendo <= g終了年度 Then
                    ' The prefecture code comes from the argument, not from field 1 of the row.
                    ' Every row written by one call therefore gets the same TCD, while the ワーク参照1
                    ' filters below match on field 1.
                    Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' wHCD is a fixed '00' that only supplies the last two characters of CHKKEY;
                    ' the DIV column receives the literal 00 directly.
                    Dim wHCD As String = "00"
                    ' CHKKEY joins the four-digit year, six zeros, the prefecture code, field 2
                    ' padded to three digits and the two-character wHCD. Example: year 2018,
                    ' prefecture '13' and field 2 '5' give '2018' & '000000' & '13' & '005' & '00'
                    ' = '20180000001300500'. The UPDATE finds its row by this key alone, so
                    ' changing the key layout stops existing rows from matching and makes every
                    ' later write an INSERT.
                    Dim wCHKKEY As String = Date.Parse(wNendo).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, wRenban)).ToString("000") & Integer.Parse(wHCD).ToString("00")

                    '-- 手入力データ項目の場合、現在処理年度の和暦を確定する
                    Dim wJ0012 As String = JISYFDW2(9, wRenban).Substring(0, 2) & JISYFDW2(10, wRenban).Substring(0, 2) & JISYFDW2(11, wRenban).Substring(0, 2)
                    ' The first two digits, the era year, choose the offset. A value of 20 or more
                    ' takes wkInt; anything lower, including 00 and non-numeric text that Val
                    ' reads as 0, takes wkInt2.
                    If wJ0012 <> "" Then
                        '-- 年月（「昭和」と「平成」で異なる）
                        If Val(wJ0012.Substring(0, 2)) >= 20 Then
                            ' Assigning the Integer to the String stores its decimal text; Val
                            ' turns it back into a number when the eight-digit date is built.
                            wkWareki = wkInt
                        Else
                            ' The wkInt2 branch also runs for a blank or '000000' date. The offset
                            ' it stores is then unused for this field, but it stays in wkWareki
                            ' for later fields and rows.
                            wkWareki = wkInt2
                        End If
                    End If
                    '-- 和暦を西暦に変換
                    Dim J0012 As String = If(wJ0012.Trim = "" Or wJ0012.Trim = "000000", "", (Val(wkWareki) * 10000 + Val(wJ0012)).ToString("00000000"))
                    ' The eight digits are split as yyyy/MM/dd and parsed again. Date.Parse throws
                    ' when month or day is not a real date, for example a month part of '13',
                    ' which stops the import. The parsed date is kept as text and later quoted
                    ' into the SQL unchanged.
                    Dim J0012_DATE As String = If(wJ0012.Trim = "" Or wJ0012.Trim = "000000", "", Date.Parse(J0012.Substring(0, 4) & "/" & J0012.Substring(4, 2) & "/" & J0012.Substring(6, 2)))
                    '-- 手入力データ項目の場合、現在処理年度の和暦を確定する
                    Dim wJ0019 As String = JISYFDW2(16, wRenban).Substring(0, 2) & JISYFDW2(17, wRenban).Substring(0, 2) & JISYFDW2(18, wRenban).Substring(0, 2)
                    ' The offset is chosen again from this date's own era year and replaces the
                    ' one picked for J0012. The J0012 text was already built, so it keeps its own
                    ' offset.
                    If wJ0019 <> "" Then
                        '-- 年月（「昭和」と「平成」で異なる）
                        If Val(wJ0019.Substring(0, 2)) >= 20 Then
                            wkWareki = wkInt
                        Else
                            wkWareki = wkInt2
                        End If
                    End If
                    '-- 和暦を西暦に変換
                    Dim J0019 As String = If(wJ0019.Trim = "" Or wJ0019.Trim = "000000", "", (Val(wkWareki) * 10000 + Val(wJ0019)).ToString("00000000"))
                    ' The blank test trims first, so a date made only of spaces also counts as
                    ' missing and skips Date.Parse.
                    Dim J0019_DATE As String = If(wJ0019.Trim = "" Or wJ0019.Trim = "000000", "", Date.Parse(J0019.Substring(0, 4) & "/" & J0019.Substring(4, 2) & "/" & J0019.Substring(6, 2)))

                    '-- 開始月
                    Dim J100101 As String = JISYFDW2(25, wRenban)
                    Dim J100102 As String = JISYFDW2(32, wRenban)
                    Dim J100103 As String = JISYFDW2(39, wRenban)
                    Dim J100104 As String = JISYFDW2(46, wRenban)
                    Dim J100105 As String = JISYFDW2(53, wRenban)
                    Dim J100106 As String = JISYFDW2(60, wRenban)
                    Dim J100107 As String = JISYFDW2(67, wRenban)
                    Dim J100108 As String = JISYFDW2(74, wRenban)
                    Dim J100109 As String = JISYFDW2(81, wRenban)

                    '-- 保険者マスタ参照
                    If ワーク有(JISYFDW2(2, wRenban), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                        '-- 附表事業名トラン
                        Dim wJ2011() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06001 AND REC=02 AND NENDO=" & JISYFDW2(0, wRenban) & " AND TCD=" & JISYFDW2(1, wRenban) & " AND HCD=" & JISYFDW2(2, wRenban), wRenban + 1)
                        ' The 02 record repeats the seven-field group layout from position 0. Its
                        ' six start codes sit at 0, 7, 14, 21, 28 and 35, each followed by six
                        ' numbers, and they fill groups 10 to 15 of the J10 columns.
                        Dim J100110 As String = wJ2011(0)
                        Dim J100111 As String = wJ2011(7)
                        Dim J100112 As String = wJ2011(14)
                        Dim J100113 As String = wJ2011(21)
                        Dim J100114 As String = wJ2011(28)
                        Dim J100115 As String = wJ2011(35)
                        ' The 03 record opens with two single values at positions 0 and 1. Its
                        ' nine groups therefore start at position 2 and repeat every seven places
                        ' (2, 9, ..., 58), and they fill groups 01 to 09 of the J20 columns.
                        Dim wJ2012() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06001 AND REC=03 AND NENDO=" & JISYFDW2(0, wRenban) & " AND TCD=" & JISYFDW2(1, wRenban) & " AND HCD=" & JISYFDW2(2, wRenban), wRenban + 1)
                        Dim J200101 As String = wJ2012(2)
                        Dim J200102 As String = wJ2012(9)
                        Dim J200103 As String = wJ2012(16)
                        Dim J200104 As String = wJ2012(23)
                        Dim J200105 As String = wJ2012(30)
                        Dim J200106 As String = wJ2012(37)
                        Dim J200107 As String = wJ2012(44)
                        Dim J200108 As String = wJ2012(51)
                        Dim J200109 As String = wJ2012(58)
                        ' The 04 record has no leading values, so, as in the 02 record, its six
                        ' groups start at 0, 7, ..., 35. They fill groups 10 to 15 of the J20
                        ' columns.
                        Dim wJ2013() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06001 AND REC=04 AND NENDO=" & JISYFDW2(0, wRenban) & " AND TCD=" & JISYFDW2(1, wRenban) & " AND HCD=" & JISYFDW2(2, wRenban), wRenban + 1)
                        Dim J200110 As String = wJ2013(0)
                        Dim J200111 As String = wJ2013(7)
                        Dim J200112 As String = wJ2013(14)
                        Dim J200113 As String = wJ2013(21)
                        Dim J200114 As String = wJ2013(28)
                        Dim J200115 As String = wJ2013(35)

                        ' The 05 record is read only at positions 0 to 10, which map one for one
                        ' onto the eleven J22 columns.
                        Dim wJ2014() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06001 AND REC=05 AND NENDO=" & JISYFDW2(0, wRenban) & " AND TCD=" & JISYFDW2(1, wRenban) & " AND HCD=" & JISYFDW2(2, wRenban), wRenban + 1)

                        '-- JISYFDW2（65歳以上にかかる介護保険料）データをJISY07001（介護保険料算定状況）に書く。
                        SQL = ""
                        ' The UPDATE sets every column from this row, including NENDO, HCD and
                        ' CHKKEY, and matches on CHKKEY only. The SET list and the two INSERT
                        ' lists below must name the same columns with the same value expressions.
                        ' A column added here also has to be added to both INSERT lists at
                        ' matching positions.
                        SQL += "UPDATE JISY07001"
                        SQL += "   SET "
                        ' NENDO receives the quoted Date text built above, the same text used in
                        ' the Refer filters.
                        SQL += "NENDO = '" & wNendo & "'"
                        ' TUKI is set to null on this path, so rows written here carry no month.
                        SQL += ",TUKI = null"
                        ' TCD, HCD and DIV are written without quotes, so the database reads them
                        ' as numeric literals. The three-digit padding of HCD therefore only
                        ' matters inside CHKKEY, where it is quoted text.
                        SQL += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        SQL += ",HCD = " & Val(JISYFDW2(2, wRenban)).ToString("000")
                        SQL += ",DIV = " & "00"
                        '-- マスタ検索キー
                        SQL += ",CHKKEY = '" & wCHKKEY & "'"
                        '-- ユーザーズマニュアル　P31～P37、QA
                        SQL += ",J0011 = " & Val(JISYFDW2(8, wRenban))
                        ' The J0012 column is NULL when the joined era digits are blank or
                        ' '000000'; otherwise it is the parsed date text in quotes.
                        SQL += ",J0012 = " & If(wJ0012.Trim = "" Or wJ0012 = "000000", "NULL", "'" & J0012_DATE & "'")
                        ' Val reads the leading number of a field and gives 0 for empty or
                        ' non-numeric text, so numeric columns always receive a number and never
                        ' an empty SQL value.
                        SQL += ",J0015 = " & Val(JISYFDW2(12, wRenban))
                        SQL += ",J0019 = " & If(wJ0019.Trim = "" Or wJ0019 = "000000", "NULL", "'" & J0019_DATE & "'")
                        SQL += ",J0022 = " & Val(JISYFDW2(19, wRenban))

                        '-- 第１号被保険者数計
                        SQL += ",J1021 = " & Val(JISYFDW2(23, wRenban))
                        '-- 第２号被保険者数計
                        SQL += ",J1031 = " & Val(JISYFDW2(24, wRenban))
                        '-- 開始月
                        SQL += ",J100101 = '" & Replace(JISYFDW2(25, wRenban), "'", "''") & "'"
                        ' The start code is split into three two-character parts for the J1002,
                        ' J1003 and J1004 columns of the same group. Example: code '123456' gives
                        ' '12', '34' and '56'. Mid returns shorter or empty parts for a shorter
                        ' code, and a blank code writes empty strings to all three.
                        SQL += ",J100201 = '" & If(J100101.Trim <> "", Mid(J100101, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100301 = '" & If(J100101.Trim <> "", Mid(J100101, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100401 = '" & If(J100101.Trim <> "", Mid(J100101, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100101.Trim <> "" Then
                            ' The name is looked up by year, 区分=2 and the trimmed start code.
                            ' Single quotes are doubled in the filter and in the returned name, so
                            ' neither can close the SQL string early. The same lookup runs again
                            ' for the INSERT, so a row that falls back to INSERT makes two lookups
                            ' per group.
                            SQL += ",J104001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            ' A blank start code skips the lookup and stores an empty name rather
                            ' than NULL.
                            SQL += ",J104001 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104101 = " & Val(JISYFDW2(26, wRenban))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104201 = " & Val(JISYFDW2(27, wRenban))
                        '-- 平均収入額
                        SQL += ",J104401 = " & Val(JISYFDW2(28, wRenban)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104501 = " & Val(JISYFDW2(29, wRenban))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104701 = " & Val(JISYFDW2(30, wRenban))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104801 = " & Val(JISYFDW2(31, wRenban))
                        '-- 開始月
                        SQL += ",J100102 = '" & Replace(JISYFDW2(32, wRenban), "'", "''") & "'"
                        ' Group 02 takes its start code from field 32 and its six numbers from
                        ' fields 33 to 38, in the same order as group 01.
                        SQL += ",J100202 = '" & If(J100102.Trim <> "", Mid(J100102, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100302 = '" & If(J100102.Trim <> "", Mid(J100102, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100402 = '" & If(J100102.Trim <> "", Mid(J100102, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100102.Trim <> "" Then
                            ' This lookup repeats group 01's filter with group 02's code. Each
                            ' group resolves its own name, so two groups that share a code get the
                            ' same text.
                            SQL += ",J104002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104002 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104102 = " & Val(JISYFDW2(33, wRenban))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104202 = " & Val(JISYFDW2(34, wRenban))
                        '-- 平均収入額
                        SQL += ",J104402 = " & Val(JISYFDW2(35, wRenban)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104502 = " & Val(JISYFDW2(36, wRenban))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104702 = " & Val(JISYFDW2(37, wRenban))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104802 = " & Val(JISYFDW2(38, wRenban))
                        '-- 開始月
                        SQL += ",J100103 = '" & Replace(JISYFDW2(39, wRenban), "'", "''") & "'"
                        ' Group 03 uses the start code in field 39 and the numbers in fields 40 to
                        ' 45.
                        SQL += ",J100203 = '" & If(J100103.Trim <> "", Mid(J100103, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100303 = '" & If(J100103.Trim <> "", Mid(J100103, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100403 = '" & If(J100103.Trim <> "", Mid(J100103, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100103.Trim <> "" Then
                            SQL += ",J104003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104003 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104103 = " & Val(JISYFDW2(40, wRenban))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104203 = " & Val(JISYFDW2(41, wRenban))
                        '-- 平均収入額
                        SQL += ",J104403 = " & Val(JISYFDW2(42, wRenban)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104503 = " & Val(JISYFDW2(43, wRenban))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104703 = " & Val(JISYFDW2(44, wRenban))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104803 = " & Val(JISYFDW2(45, wRenban))
                        '-- 開始月
                        SQL += ",J100104 = '" & Replace(JISYFDW2(46, wRenban), "'", "''") & "'"
                        ' Group 04 uses the start code in field 46 and the numbers in fields 47 to
                        ' 52.
                        SQL += ",J100204 = '" & If(J100104.Trim <> "", Mid(J100104, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100304 = '" & If(J100104.Trim <> "", Mid(J100104, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100404 = '" & If(J100104.Trim <> "", Mid(J100104, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100104.Trim <> "" Then
                            SQL += ",J104004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104004 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104104 = " & Val(JISYFDW2(47, wRenban))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104204 = " & Val(JISYFDW2(48, wRenban))
                        '-- 平均収入額
                        SQL += ",J104404 = " & Val(JISYFDW2(49, wRenban)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104504 = " & Val(JISYFDW2(50, wRenban))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104704 = " & Val(JISYFDW2(51, wRenban))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104804 = " & Val(JISYFDW2(52, wRenban))
                        '-- 開始月
                        SQL += ",J100105 = '" & Replace(JISYFDW2(53, wRenban), "'", "''") & "'"
                        ' Group 05 uses the start code in field 53 and the numbers in fields 54 to
                        ' 59.
                        SQL += ",J100205 = '" & If(J100105.Trim <> "", Mid(J100105, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100305 = '" & If(J100105.Trim <> "", Mid(J100105, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100405 = '" & If(J100105.Trim <> "", Mid(J100105, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100105.Trim <> "" Then
                            SQL += ",J104005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104005 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104105 = " & Val(JISYFDW2(54, wRenban))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104205 = " & Val(JISYFDW2(55, wRenban))
                        '-- 平均収入額
                        SQL += ",J104405 = " & Val(JISYFDW2(56, wRenban)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104505 = " & Val(JISYFDW2(57, wRenban))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104705 = " & Val(JISYFDW2(58, wRenban))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104805 = " & Val(JISYFDW2(59, wRenban))
                        '-- 開始月
                        SQL += ",J100106 = '" & Replace(JISYFDW2(60, wRenban), "'", "''") & "'"
                        ' Group 06 uses the start code in field 60 and the numbers in fields 61 to
                        ' 66.
                        SQL += ",J100206 = '" & If(J100106.Trim <> "", Mid(J100106, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100306 = '" & If(J100106.Trim <> "", Mid(J100106, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100406 = '" & If(J100106.Trim <> "", Mid(J100106, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100106.Trim <> "" Then
                            SQL += ",J104006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104006 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104106 = " & Val(JISYFDW2(61, wRenban))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104206 = " & Val(JISYFDW2(62, wRenban))
                        '-- 平均収入額
                        SQL += ",J104406 = " & Val(JISYFDW2(63, wRenban)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104506 = " & Val(JISYFDW2(64, wRenban))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104706 = " & Val(JISYFDW2(65, wRenban))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104806 = " & Val(JISYFDW2(66, wRenban))
                        '-- 開始月
                        SQL += ",J100107 = '" & Replace(JISYFDW2(67, wRenban), "'", "''") & "'"
                        ' Group 07 uses the start code in field 67 and the numbers in fields 68 to
                        ' 73.
                        SQL += ",J100207 = '" & If(J100107.Trim <> "", Mid(J100107, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100307 = '" & If(J100107.Trim <> "", Mid(J100107, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100407 = '" & If(J100107.Trim <> "", Mid(J100107, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100107.Trim <> "" Then
                            SQL += ",J104007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104007 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104107 = " & Val(JISYFDW2(68, wRenban))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104207 = " & Val(JISYFDW2(69, wRenban))
                        '-- 平均収入額
                        SQL += ",J104407 = " & Val(JISYFDW2(70, wRenban)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104507 = " & Val(JISYFDW2(71, wRenban))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104707 = " & Val(JISYFDW2(72, wRenban))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104807 = " & Val(JISYFDW2(73, wRenban))
                        '-- 開始月
                        SQL += ",J100108 = '" & Replace(JISYFDW2(74, wRenban), "'", "''") & "'"
                        ' Group 08 uses the start code in field 74 and the numbers in fields 75 to
                        ' 80.
                        SQL += ",J100208 = '" & If(J100108.Trim <> "", Mid(J100108, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100308 = '" & If(J100108.Trim <> "", Mid(J100108, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100408 = '" & If(J100108.Trim <> "", Mid(J100108, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100108.Trim <> "" Then
                            SQL += ",J104008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104008 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104108 = " & Val(JISYFDW2(75, wRenban))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104208 = " & Val(JISYFDW2(76, wRenban))
                        '-- 平均収入額
                        SQL += ",J104408 = " & Val(JISYFDW2(77, wRenban)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104508 = " & Val(JISYFDW2(78, wRenban))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104708 = " & Val(JISYFDW2(79, wRenban))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104808 = " & Val(JISYFDW2(80, wRenban))
                        '-- 開始月
                        SQL += ",J100109 = '" & Replace(JISYFDW2(81, wRenban), "'", "''") & "'"
                        ' Group 09 uses the start code in field 81 and the numbers in fields 82 to
                        ' 87; field 87 is the last field read from the 01 record.
                        SQL += ",J100209 = '" & If(J100109.Trim <> "", Mid(J100109, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100309 = '" & If(J100109.Trim <> "", Mid(J100109, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100409 = '" & If(J100109.Trim <> "", Mid(J100109, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100109.Trim <> "" Then
                            SQL += ",J104009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104009 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104109 = " & Val(JISYFDW2(82, wRenban))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104209 = " & Val(JISYFDW2(83, wRenban))
                        '-- 平均収入額
                        SQL += ",J104409 = " & Val(JISYFDW2(84, wRenban)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104509 = " & Val(JISYFDW2(85, wRenban))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104709 = " & Val(JISYFDW2(86, wRenban))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104809 = " & Val(JISYFDW2(87, wRenban))

                        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                        '-- Y06001_02データ（ALL）
                        '-- 開始月
                        SQL += ",J100110 = '" & Replace(wJ2011(0), "'", "''") & "'"
                        ' From here on the groups come from the 02 record in wJ2011. Group 10 uses
                        ' position 0 as its start code and positions 1 to 6 as its numbers, with
                        ' the same six-column order as the 01 groups.
                        SQL += ",J100210 = '" & If(J100110.Trim <> "", Mid(J100110, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100310 = '" & If(J100110.Trim <> "", Mid(J100110, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100410 = '" & If(J100110.Trim <> "", Mid(J100110, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100110.Trim <> "" Then
                            SQL += ",J104010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100110.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104010 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104110 = " & Val(wJ2011(1))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104210 = " & Val(wJ2011(2))
                        '-- 平均収入額
                        SQL += ",J104410 = " & Val(wJ2011(3)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104510 = " & Val(wJ2011(4))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104710 = " & Val(wJ2011(5))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104810 = " & Val(wJ2011(6))
                        '-- 開始月
                        SQL += ",J100111 = '" & Replace(wJ2011(7), "'", "''") & "'"
                        ' Group 11 uses position 7 of the 02 record as its start code and
                        ' positions 8 to 13 as its numbers.
                        SQL += ",J100211 = '" & If(J100111.Trim <> "", Mid(J100111, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100311 = '" & If(J100111.Trim <> "", Mid(J100111, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100411 = '" & If(J100111.Trim <> "", Mid(J100111, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100111.Trim <> "" Then
                            SQL += ",J104011 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100111.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104011 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104111 = " & Val(wJ2011(8))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104211 = " & Val(wJ2011(9))
                        '-- 平均収入額
                        SQL += ",J104411 = " & Val(wJ2011(10)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104511 = " & Val(wJ2011(11))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104711 = " & Val(wJ2011(12))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104811 = " & Val(wJ2011(13))
                        '-- 開始月
                        SQL += ",J100112 = '" & Replace(wJ2011(14), "'", "''") & "'"
                        ' Group 12 uses position 14 as its start code and positions 15 to 20 as
                        ' its numbers.
                        SQL += ",J100212 = '" & If(J100112.Trim <> "", Mid(J100112, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100312 = '" & If(J100112.Trim <> "", Mid(J100112, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100412 = '" & If(J100112.Trim <> "", Mid(J100112, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100112.Trim <> "" Then
                            SQL += ",J104012 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100112.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104012 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104112 = " & Val(wJ2011(15))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104212 = " & Val(wJ2011(16))
                        '-- 平均収入額
                        SQL += ",J104412 = " & Val(wJ2011(17)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104512 = " & Val(wJ2011(18))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104712 = " & Val(wJ2011(19))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104812 = " & Val(wJ2011(20))
                        '-- 開始月
                        SQL += ",J100113 = '" & Replace(wJ2011(21), "'", "''") & "'"
                        ' Group 13 uses position 21 as its start code and positions 22 to 27 as
                        ' its numbers.
                        SQL += ",J100213 = '" & If(J100113.Trim <> "", Mid(J100113, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100313 = '" & If(J100113.Trim <> "", Mid(J100113, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100413 = '" & If(J100113.Trim <> "", Mid(J100113, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100113.Trim <> "" Then
                            SQL += ",J104013 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100113.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104013 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104113 = " & Val(wJ2011(22))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104213 = " & Val(wJ2011(23))
                        '-- 平均収入額
                        SQL += ",J104413 = " & Val(wJ2011(24)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104513 = " & Val(wJ2011(25))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104713 = " & Val(wJ2011(26))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104813 = " & Val(wJ2011(27))
                        '-- 開始月
                        SQL += ",J100114 = '" & Replace(wJ2011(28), "'", "''") & "'"
                        ' Group 14 uses position 28 as its start code and positions 29 to 34 as
                        ' its numbers.
                        SQL += ",J100214 = '" & If(J100114.Trim <> "", Mid(J100114, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100314 = '" & If(J100114.Trim <> "", Mid(J100114, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100414 = '" & If(J100114.Trim <> "", Mid(J100114, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100114.Trim <> "" Then
                            SQL += ",J104014 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100114.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104014 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104114 = " & Val(wJ2011(29))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104214 = " & Val(wJ2011(30))
                        '-- 平均収入額
                        SQL += ",J104414 = " & Val(wJ2011(31)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104514 = " & Val(wJ2011(32))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104714 = " & Val(wJ2011(33))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104814 = " & Val(wJ2011(34))
                        '-- 開始月
                        SQL += ",J100115 = '" & Replace(wJ2011(35), "'", "''") & "'"
                        ' Group 15 uses position 35 as its start code and positions 36 to 41 as
                        ' its numbers, the last group taken from the 02 record.
                        SQL += ",J100215 = '" & If(J100115.Trim <> "", Mid(J100115, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100315 = '" & If(J100115.Trim <> "", Mid(J100115, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J100415 = '" & If(J100115.Trim <> "", Mid(J100115, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J100115.Trim <> "" Then
                            SQL += ",J104015 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100115.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J104015 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J104115 = " & Val(wJ2011(36))
                        '-- 一般被保険者数(65歳から74歳)
                        SQL += ",J104215 = " & Val(wJ2011(37))
                        '-- 平均収入額
                        SQL += ",J104415 = " & Val(wJ2011(38)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J104515 = " & Val(wJ2011(39))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J104715 = " & Val(wJ2011(40))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J104815 = " & Val(wJ2011(41))

                        ' The eleven J12 columns take positions 43 to 53 of the 02 record in
                        ' order, so J1201 is position 43 and J1221 is position 53. Their column
                        ' suffixes skip numbers, so the position, not the suffix, decides which
                        ' value lands where.
                        SQL += ",J1201 = " & Val(wJ2011(43))
                        SQL += ",J1202 = " & Val(wJ2011(44))
                        SQL += ",J1205 = " & Val(wJ2011(45))
                        SQL += ",J1207 = " & Val(wJ2011(46))
                        SQL += ",J1208 = " & Val(wJ2011(47))
                        SQL += ",J1211 = " & Val(wJ2011(48))
                        SQL += ",J1212 = " & Val(wJ2011(49))
                        SQL += ",J1215 = " & Val(wJ2011(50))
                        SQL += ",J1217 = " & Val(wJ2011(51))
                        SQL += ",J1218 = " & Val(wJ2011(52))
                        SQL += ",J1221 = " & Val(wJ2011(53))

                        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                        '-- Y06001_03データ（Ⅰ)
                        '-- 対象者数
                        SQL += ",J2021 = " & Val(wJ2012(0))
                        '-- 所得額
                        SQL += ",J2031 = " & Val(wJ2012(1))
                        '-- 開始月
                        SQL += ",J200101 = '" & Replace(wJ2012(2), "'", "''") & "'"
                        ' Group 01 of the J20 columns uses position 2 of the 03 record as its
                        ' start code and positions 3 to 8 as its numbers. It splits and names the
                        ' code the same way as the J10 groups.
                        SQL += ",J200201 = '" & If(J200101.Trim <> "", Mid(J200101, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200301 = '" & If(J200101.Trim <> "", Mid(J200101, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200401 = '" & If(J200101.Trim <> "", Mid(J200101, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200101.Trim <> "" Then
                            SQL += ",J204001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204001 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204101 = " & Val(wJ2012(3))
                        '-- 対象者数
                        SQL += ",J204201 = " & Val(wJ2012(4))
                        '-- 所得額
                        SQL += ",J204401 = " & Val(wJ2012(5)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204501 = " & Val(wJ2012(6))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204701 = " & Val(wJ2012(7))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204801 = " & Val(wJ2012(8))
                        '-- 開始月
                        SQL += ",J200102 = '" & Replace(wJ2012(9), "'", "''") & "'"
                        ' J20 group 02 uses position 9 as its start code and positions 10 to 15 as
                        ' its numbers.
                        SQL += ",J200202 = '" & If(J200102.Trim <> "", Mid(J200102, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200302 = '" & If(J200102.Trim <> "", Mid(J200102, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200402 = '" & If(J200102.Trim <> "", Mid(J200102, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200102.Trim <> "" Then
                            SQL += ",J204002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204002 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204102 = " & Val(wJ2012(10))
                        '-- 対象者数
                        SQL += ",J204202 = " & Val(wJ2012(11))
                        '-- 所得額
                        SQL += ",J204402 = " & Val(wJ2012(12)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204502 = " & Val(wJ2012(13))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204702 = " & Val(wJ2012(14))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204802 = " & Val(wJ2012(15))
                        '-- 開始月
                        SQL += ",J200103 = '" & Replace(wJ2012(16), "'", "''") & "'"
                        ' J20 group 03 uses position 16 as its start code and positions 17 to 22
                        ' as its numbers.
                        SQL += ",J200203 = '" & If(J200103.Trim <> "", Mid(J200103, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200303 = '" & If(J200103.Trim <> "", Mid(J200103, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200403 = '" & If(J200103.Trim <> "", Mid(J200103, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200103.Trim <> "" Then
                            SQL += ",J204003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204003 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204103 = " & Val(wJ2012(17))
                        '-- 対象者数
                        SQL += ",J204203 = " & Val(wJ2012(18))
                        '-- 所得額
                        SQL += ",J204403 = " & Val(wJ2012(19)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204503 = " & Val(wJ2012(20))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204703 = " & Val(wJ2012(21))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204803 = " & Val(wJ2012(22))
                        '-- 開始月
                        SQL += ",J200104 = '" & Replace(wJ2012(23), "'", "''") & "'"
                        ' J20 group 04 uses position 23 as its start code and positions 24 to 29
                        ' as its numbers.
                        SQL += ",J200204 = '" & If(J200104.Trim <> "", Mid(J200104, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200304 = '" & If(J200104.Trim <> "", Mid(J200104, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200404 = '" & If(J200104.Trim <> "", Mid(J200104, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200104.Trim <> "" Then
                            SQL += ",J204004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204004 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204104 = " & Val(wJ2012(24))
                        '-- 対象者数
                        SQL += ",J204204 = " & Val(wJ2012(25))
                        '-- 所得額
                        SQL += ",J204404 = " & Val(wJ2012(26)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204504 = " & Val(wJ2012(27))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204704 = " & Val(wJ2012(28))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204804 = " & Val(wJ2012(29))
                        '-- 開始月
                        SQL += ",J200105 = '" & Replace(wJ2012(30), "'", "''") & "'"
                        ' J20 group 05 uses position 30 as its start code and positions 31 to 36
                        ' as its numbers.
                        SQL += ",J200205 = '" & If(J200105.Trim <> "", Mid(J200105, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200305 = '" & If(J200105.Trim <> "", Mid(J200105, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200405 = '" & If(J200105.Trim <> "", Mid(J200105, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200105.Trim <> "" Then
                            SQL += ",J204005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204005 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204105 = " & Val(wJ2012(31))
                        '-- 対象者数
                        SQL += ",J204205 = " & Val(wJ2012(32))
                        '-- 所得額
                        SQL += ",J204405 = " & Val(wJ2012(33)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204505 = " & Val(wJ2012(34))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204705 = " & Val(wJ2012(35))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204805 = " & Val(wJ2012(36))
                        '-- 開始月
                        SQL += ",J200106 = '" & Replace(wJ2012(37), "'", "''") & "'"
                        ' J20 group 06 uses position 37 as its start code and positions 38 to 43
                        ' as its numbers.
                        SQL += ",J200206 = '" & If(J200106.Trim <> "", Mid(J200106, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200306 = '" & If(J200106.Trim <> "", Mid(J200106, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200406 = '" & If(J200106.Trim <> "", Mid(J200106, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200106.Trim <> "" Then
                            SQL += ",J204006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204006 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204106 = " & Val(wJ2012(38))
                        '-- 対象者数
                        SQL += ",J204206 = " & Val(wJ2012(39))
                        '-- 所得額
                        SQL += ",J204406 = " & Val(wJ2012(40)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204506 = " & Val(wJ2012(41))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204706 = " & Val(wJ2012(42))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204806 = " & Val(wJ2012(43))
                        '-- 開始月
                        SQL += ",J200107 = '" & Replace(wJ2012(44), "'", "''") & "'"
                        ' J20 group 07 uses position 44 as its start code and positions 45 to 50
                        ' as its numbers.
                        SQL += ",J200207 = '" & If(J200107.Trim <> "", Mid(J200107, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200307 = '" & If(J200107.Trim <> "", Mid(J200107, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200407 = '" & If(J200107.Trim <> "", Mid(J200107, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200107.Trim <> "" Then
                            SQL += ",J204007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204007 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204107 = " & Val(wJ2012(45))
                        '-- 対象者数
                        SQL += ",J204207 = " & Val(wJ2012(46))
                        '-- 所得額
                        SQL += ",J204407 = " & Val(wJ2012(47)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204507 = " & Val(wJ2012(48))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204707 = " & Val(wJ2012(49))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204807 = " & Val(wJ2012(50))
                        '-- 開始月
                        SQL += ",J200108 = '" & Replace(wJ2012(51), "'", "''") & "'"
                        ' J20 group 08 uses position 51 as its start code and positions 52 to 57
                        ' as its numbers.
                        SQL += ",J200208 = '" & If(J200108.Trim <> "", Mid(J200108, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200308 = '" & If(J200108.Trim <> "", Mid(J200108, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200408 = '" & If(J200108.Trim <> "", Mid(J200108, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200108.Trim <> "" Then
                            SQL += ",J204008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204008 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204108 = " & Val(wJ2012(52))
                        '-- 対象者数
                        SQL += ",J204208 = " & Val(wJ2012(53))
                        '-- 所得額
                        SQL += ",J204408 = " & Val(wJ2012(54)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204508 = " & Val(wJ2012(55))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204708 = " & Val(wJ2012(56))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204808 = " & Val(wJ2012(57))
                        '-- 開始月
                        SQL += ",J200109 = '" & Replace(wJ2012(58), "'", "''") & "'"
                        ' J20 group 09 uses position 58 as its start code and positions 59 to 64
                        ' as its numbers, the last values read from the 03 record.
                        SQL += ",J200209 = '" & If(J200109.Trim <> "", Mid(J200109, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200309 = '" & If(J200109.Trim <> "", Mid(J200109, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200409 = '" & If(J200109.Trim <> "", Mid(J200109, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200109.Trim <> "" Then
                            SQL += ",J204009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204009 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204109 = " & Val(wJ2012(59))
                        '-- 対象者数
                        SQL += ",J204209 = " & Val(wJ2012(60))
                        '-- 所得額
                        SQL += ",J204409 = " & Val(wJ2012(61)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204509 = " & Val(wJ2012(62))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204709 = " & Val(wJ2012(63))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204809 = " & Val(wJ2012(64))

                        '-- Y06001_04データ
                        '-- 開始月
                        SQL += ",J200110 = '" & Replace(wJ2013(0), "'", "''") & "'"
                        ' J20 groups 10 to 15 come from the 04 record in wJ2013. Group 10 uses
                        ' position 0 as its start code and positions 1 to 6 as its numbers.
                        SQL += ",J200210 = '" & If(J200110.Trim <> "", Mid(J200110, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200310 = '" & If(J200110.Trim <> "", Mid(J200110, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200410 = '" & If(J200110.Trim <> "", Mid(J200110, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200110.Trim <> "" Then
                            SQL += ",J204010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200110.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204010 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204110 = " & Val(wJ2013(1))
                        '-- 対象者数
                        SQL += ",J204210 = " & Val(wJ2013(2))
                        '-- 所得額
                        SQL += ",J204410 = " & Val(wJ2013(3)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204510 = " & Val(wJ2013(4))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204710 = " & Val(wJ2013(5))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204810 = " & Val(wJ2013(6))
                        '-- 開始月
                        SQL += ",J200111 = '" & Replace(wJ2013(7), "'", "''") & "'"
                        ' J20 group 11 uses position 7 of the 04 record as its start code and
                        ' positions 8 to 13 as its numbers.
                        SQL += ",J200211 = '" & If(J200111.Trim <> "", Mid(J200111, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200311 = '" & If(J200111.Trim <> "", Mid(J200111, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200411 = '" & If(J200111.Trim <> "", Mid(J200111, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200111.Trim <> "" Then
                            SQL += ",J204011 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200111.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204011 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204111 = " & Val(wJ2013(8))
                        '-- 対象者数
                        SQL += ",J204211 = " & Val(wJ2013(9))
                        '-- 所得額
                        SQL += ",J204411 = " & Val(wJ2013(10)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204511 = " & Val(wJ2013(11))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204711 = " & Val(wJ2013(12))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204811 = " & Val(wJ2013(13))
                        '-- 開始月
                        SQL += ",J200112 = '" & Replace(wJ2013(14), "'", "''") & "'"
                        ' J20 group 12 uses position 14 as its start code and positions 15 to 20
                        ' as its numbers.
                        SQL += ",J200212 = '" & If(J200112.Trim <> "", Mid(J200112, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200312 = '" & If(J200112.Trim <> "", Mid(J200112, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200412 = '" & If(J200112.Trim <> "", Mid(J200112, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200112.Trim <> "" Then
                            SQL += ",J204012 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200112.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204012 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204112 = " & Val(wJ2013(15))
                        '-- 対象者数
                        SQL += ",J204212 = " & Val(wJ2013(16))
                        '-- 所得額
                        SQL += ",J204412 = " & Val(wJ2013(17)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204512 = " & Val(wJ2013(18))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204712 = " & Val(wJ2013(19))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204812 = " & Val(wJ2013(20))
                        '-- 開始月
                        SQL += ",J200113 = '" & Replace(wJ2013(21), "'", "''") & "'"
                        ' J20 group 13 uses position 21 as its start code and positions 22 to 27
                        ' as its numbers.
                        SQL += ",J200213 = '" & If(J200113.Trim <> "", Mid(J200113, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200313 = '" & If(J200113.Trim <> "", Mid(J200113, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200413 = '" & If(J200113.Trim <> "", Mid(J200113, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200113.Trim <> "" Then
                            SQL += ",J204013 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200113.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204013 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204113 = " & Val(wJ2013(22))
                        '-- 対象者数
                        SQL += ",J204213 = " & Val(wJ2013(23))
                        '-- 所得額
                        SQL += ",J204413 = " & Val(wJ2013(24)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204513 = " & Val(wJ2013(25))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204713 = " & Val(wJ2013(26))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204813 = " & Val(wJ2013(27))
                        '-- 開始月
                        SQL += ",J200114 = '" & Replace(wJ2013(28), "'", "''") & "'"
                        ' J20 group 14 uses position 28 as its start code and positions 29 to 34
                        ' as its numbers.
                        SQL += ",J200214 = '" & If(J200114.Trim <> "", Mid(J200114, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200314 = '" & If(J200114.Trim <> "", Mid(J200114, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200414 = '" & If(J200114.Trim <> "", Mid(J200114, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200114.Trim <> "" Then
                            SQL += ",J204014 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200114.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204014 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204114 = " & Val(wJ2013(29))
                        '-- 対象者数
                        SQL += ",J204214 = " & Val(wJ2013(30))
                        '-- 所得額
                        SQL += ",J204414 = " & Val(wJ2013(31)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204514 = " & Val(wJ2013(32))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204714 = " & Val(wJ2013(33))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204814 = " & Val(wJ2013(34))
                        '-- 開始月
                        SQL += ",J200115 = '" & Replace(wJ2013(35), "'", "''") & "'"
                        ' J20 group 15 uses position 35 as its start code and positions 36 to 41
                        ' as its numbers.
                        SQL += ",J200215 = '" & If(J200115.Trim <> "", Mid(J200115, 1, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200315 = '" & If(J200115.Trim <> "", Mid(J200115, 3, 2).Replace("'", "''"), "") & "'"
                        SQL += ",J200415 = '" & If(J200115.Trim <> "", Mid(J200115, 5, 2).Replace("'", "''"), "") & "'"
                        '-- 介護保険事業名
                        If wNendoW.Trim <> "" And J200115.Trim <> "" Then
                            SQL += ",J204015 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200115.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL += ",J204015 = ''"
                        End If
                        '-- 保険者数
                        SQL += ",J204115 = " & Val(wJ2013(36))
                        '-- 対象者数
                        SQL += ",J204215 = " & Val(wJ2013(37))
                        '-- 所得額
                        SQL += ",J204415 = " & Val(wJ2013(38)) / 100000
                        '-- 5段階の対象者数 第１段階
                        SQL += ",J204515 = " & Val(wJ2013(39))
                        '-- 5段階の対象者数 第２段階
                        SQL += ",J204715 = " & Val(wJ2013(40))
                        '-- 5段階の対象者数 第３段階
                        SQL += ",J204815 = " & Val(wJ2013(41))
                        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

                        '-- Y06001_05データ
                        SQL += ",J2201 = " & Val(wJ2014(0))
                        ' The J22 columns pair with positions 0 to 10 of the 05 record in order.
                        ' Like the J12 columns, their suffixes skip numbers, so a new column must
                        ' go at the right position in all three lists.
                        SQL += ",J2202 = " & Val(wJ2014(1))
                        SQL += ",J2205 = " & Val(wJ2014(2))
                        SQL += ",J2207 = " & Val(wJ2014(3))
                        SQL += ",J2208 = " & Val(wJ2014(4))
                        SQL += ",J2211 = " & Val(wJ2014(5))
                        SQL += ",J2212 = " & Val(wJ2014(6))
                        SQL += ",J2215 = " & Val(wJ2014(7))
                        SQL += ",J2217 = " & Val(wJ2014(8))
                        SQL += ",J2218 = " & Val(wJ2014(9))
                        SQL += ",J2221 = " & Val(wJ2014(10))

                        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

                        '-- 更新チェック区分
                        SQL += ",SEL = " & "0"
                        '-- 作成日付
                        SQL += ",CDATE = '" & Date.Today & "'"

                        ' The WHERE clause is appended only after the whole SET list is built, so
                        ' every column assignment above has to end before this point.
                        SQL += " WHERE "
                        ' Only CHKKEY identifies the target row. Two import rows with the same
                        ' year, prefecture code and insurer number produce the same key, so the
                        ' later row overwrites the earlier one.
                        SQL += "CHKKEY = '" & wCHKKEY & "'"

                        ' The count of changed rows decides between the two paths. If several
                        ' stored rows share the key, all of them are updated and no INSERT
                        ' follows.
                        Dim iRecordCount As Integer = dbj.ExecuteSql5(SQL)
                        ' A count of zero or less is taken to mean that no row has this key yet,
                        ' so the same values are inserted as a new row.
                        If iRecordCount <= 0 Then
                            ' The UPDATE text is discarded here. Its value expressions are rebuilt
                            ' below, and the name lookups run again.
                            SQL = ""
                            SQL += "Insert Into JISY07001"
                            SQL += "  ("
                            ' The column list starts with the key columns NENDO, TUKI, TCD, HCD,
                            ' DIV and CHKKEY, then follows the same column order as the SET
                            ' clause. The value list below must keep exactly this order.
                            SQL += "NENDO"
                            SQL += ",TUKI"
                            SQL += ",TCD"
                            SQL += ",HCD"
                            SQL += ",DIV"
                            SQL += ",CHKKEY"

                            ' J0011 to J1031 come from the fixed head of the 01 record: field 8,
                            ' fields 9 to 11 as a date, field 12, fields 16 to 18 as a date, and
                            ' fields 19, 23 and 24.
                            SQL += ",J0011"
                            SQL += ",J0012"
                            SQL += ",J0015"
                            SQL += ",J0019"
                            SQL += ",J0022"
                            SQL += ",J1021"
                            SQL += ",J1031"
                            ' Each group takes eleven columns in this order: start code J1001, its
                            ' parts J1002, J1003 and J1004, name J1040, then J1041, J1042, J1044,
                            ' J1045, J1047 and J1048. The last two digits of each column give the
                            ' group number.
                            SQL += ",J100101"
                            SQL += ",J100201"
                            SQL += ",J100301"
                            SQL += ",J100401"
                            SQL += ",J104001"
                            SQL += ",J104101"
                            SQL += ",J104201"
                            SQL += ",J104401"
                            SQL += ",J104501"
                            SQL += ",J104701"
                            SQL += ",J104801"
                            SQL += ",J100102"
                            SQL += ",J100202"
                            SQL += ",J100302"
                            SQL += ",J100402"
                            SQL += ",J104002"
                            SQL += ",J104102"
                            SQL += ",J104202"
                            SQL += ",J104402"
                            SQL += ",J104502"
                            SQL += ",J104702"
                            SQL += ",J104802"
                            SQL += ",J100103"
                            SQL += ",J100203"
                            SQL += ",J100303"
                            SQL += ",J100403"
                            SQL += ",J104003"
                            SQL += ",J104103"
                            SQL += ",J104203"
                            SQL += ",J104403"
                            SQL += ",J104503"
                            SQL += ",J104703"
                            SQL += ",J104803"
                            SQL += ",J100104"
                            SQL += ",J100204"
                            SQL += ",J100304"
                            SQL += ",J100404"
                            SQL += ",J104004"
                            SQL += ",J104104"
                            SQL += ",J104204"
                            SQL += ",J104404"
                            SQL += ",J104504"
                            SQL += ",J104704"
                            SQL += ",J104804"
                            SQL += ",J100105"
                            SQL += ",J100205"
                            SQL += ",J100305"
                            SQL += ",J100405"
                            SQL += ",J104005"
                            SQL += ",J104105"
                            SQL += ",J104205"
                            SQL += ",J104405"
                            SQL += ",J104505"
                            SQL += ",J104705"
                            SQL += ",J104805"
                            SQL += ",J100106"
                            SQL += ",J100206"
                            SQL += ",J100306"
                            SQL += ",J100406"
                            SQL += ",J104006"
                            SQL += ",J104106"
                            SQL += ",J104206"
                            SQL += ",J104406"
                            SQL += ",J104506"
                            SQL += ",J104706"
                            SQL += ",J104806"
                            SQL += ",J100107"
                            SQL += ",J100207"
                            SQL += ",J100307"
                            SQL += ",J100407"
                            SQL += ",J104007"
                            SQL += ",J104107"
                            SQL += ",J104207"
                            SQL += ",J104407"
                            SQL += ",J104507"
                            SQL += ",J104707"
                            SQL += ",J104807"
                            SQL += ",J100108"
                            SQL += ",J100208"
                            SQL += ",J100308"
                            SQL += ",J100408"
                            SQL += ",J104008"
                            SQL += ",J104108"
                            SQL += ",J104208"
                            SQL += ",J104408"
                            SQL += ",J104508"
                            SQL += ",J104708"
                            SQL += ",J104808"
                            SQL += ",J100109"
                            SQL += ",J100209"
                            SQL += ",J100309"
                            SQL += ",J100409"
                            SQL += ",J104009"
                            SQL += ",J104109"
                            SQL += ",J104209"
                            SQL += ",J104409"
                            SQL += ",J104509"
                            SQL += ",J104709"
                            SQL += ",J104809"

                            ' J10 groups 10 to 15 are filled from the 02 record.
                            SQL += ",J100110"
                            SQL += ",J100210"
                            SQL += ",J100310"
                            SQL += ",J100410"
                            SQL += ",J104010"
                            SQL += ",J104110"
                            SQL += ",J104210"
                            SQL += ",J104410"
                            SQL += ",J104510"
                            SQL += ",J104710"
                            SQL += ",J104810"
                            SQL += ",J100111"
                            SQL += ",J100211"
                            SQL += ",J100311"
                            SQL += ",J100411"
                            SQL += ",J104011"
                            SQL += ",J104111"
                            SQL += ",J104211"
                            SQL += ",J104411"
                            SQL += ",J104511"
                            SQL += ",J104711"
                            SQL += ",J104811"
                            SQL += ",J100112"
                            SQL += ",J100212"
                            SQL += ",J100312"
                            SQL += ",J100412"
                            SQL += ",J104012"
                            SQL += ",J104112"
                            SQL += ",J104212"
                            SQL += ",J104412"
                            SQL += ",J104512"
                            SQL += ",J104712"
                            SQL += ",J104812"
                            SQL += ",J100113"
                            SQL += ",J100213"
                            SQL += ",J100313"
                            SQL += ",J100413"
                            SQL += ",J104013"
                            SQL += ",J104113"
                            SQL += ",J104213"
                            SQL += ",J104413"
                            SQL += ",J104513"
                            SQL += ",J104713"
                            SQL += ",J104813"
                            SQL += ",J100114"
                            SQL += ",J100214"
                            SQL += ",J100314"
                            SQL += ",J100414"
                            SQL += ",J104014"
                            SQL += ",J104114"
                            SQL += ",J104214"
                            SQL += ",J104414"
                            SQL += ",J104514"
                            SQL += ",J104714"
                            SQL += ",J104814"
                            SQL += ",J100115"
                            SQL += ",J100215"
                            SQL += ",J100315"
                            SQL += ",J100415"
                            SQL += ",J104015"
                            SQL += ",J104115"
                            SQL += ",J104215"
                            SQL += ",J104415"
                            SQL += ",J104515"
                            SQL += ",J104715"
                            SQL += ",J104815"

                            ' The J12 columns from positions 43 to 53 of the 02 record come
                            ' between the J10 and J20 blocks, matching their place in the SET
                            ' clause.
                            SQL += ",J1201"
                            SQL += ",J1202"
                            SQL += ",J1205"
                            SQL += ",J1207"
                            SQL += ",J1208"
                            SQL += ",J1211"
                            SQL += ",J1212"
                            SQL += ",J1215"
                            SQL += ",J1217"
                            SQL += ",J1218"
                            SQL += ",J1221"

                            ' J2021 and J2031 come from positions 0 and 1 of the 03 record. After
                            ' them come J20 groups 01 to 09, with the same eleven-column pattern
                            ' as the J10 groups.
                            SQL += ",J2021"
                            SQL += ",J2031"
                            SQL += ",J200101"
                            SQL += ",J200201"
                            SQL += ",J200301"
                            SQL += ",J200401"
                            SQL += ",J204001"
                            SQL += ",J204101"
                            SQL += ",J204201"
                            SQL += ",J204401"
                            SQL += ",J204501"
                            SQL += ",J204701"
                            SQL += ",J204801"
                            SQL += ",J200102"
                            SQL += ",J200202"
                            SQL += ",J200302"
                            SQL += ",J200402"
                            SQL += ",J204002"
                            SQL += ",J204102"
                            SQL += ",J204202"
                            SQL += ",J204402"
                            SQL += ",J204502"
                            SQL += ",J204702"
                            SQL += ",J204802"
                            SQL += ",J200103"
                            SQL += ",J200203"
                            SQL += ",J200303"
                            SQL += ",J200403"
                            SQL += ",J204003"
                            SQL += ",J204103"
                            SQL += ",J204203"
                            SQL += ",J204403"
                            SQL += ",J204503"
                            SQL += ",J204703"
                            SQL += ",J204803"
                            SQL += ",J200104"
                            SQL += ",J200204"
                            SQL += ",J200304"
                            SQL += ",J200404"
                            SQL += ",J204004"
                            SQL += ",J204104"
                            SQL += ",J204204"
                            SQL += ",J204404"
                            SQL += ",J204504"
                            SQL += ",J204704"
                            SQL += ",J204804"
                            SQL += ",J200105"
                            SQL += ",J200205"
                            SQL += ",J200305"
                            SQL += ",J200405"
                            SQL += ",J204005"
                            SQL += ",J204105"
                            SQL += ",J204205"
                            SQL += ",J204405"
                            SQL += ",J204505"
                            SQL += ",J204705"
                            SQL += ",J204805"
                            SQL += ",J200106"
                            SQL += ",J200206"
                            SQL += ",J200306"
                            SQL += ",J200406"
                            SQL += ",J204006"
                            SQL += ",J204106"
                            SQL += ",J204206"
                            SQL += ",J204406"
                            SQL += ",J204506"
                            SQL += ",J204706"
                            SQL += ",J204806"
                            SQL += ",J200107"
                            SQL += ",J200207"
                            SQL += ",J200307"
                            SQL += ",J200407"
                            SQL += ",J204007"
                            SQL += ",J204107"
                            SQL += ",J204207"
                            SQL += ",J204407"
                            SQL += ",J204507"
                            SQL += ",J204707"
                            SQL += ",J204807"
                            SQL += ",J200108"
                            SQL += ",J200208"
                            SQL += ",J200308"
                            SQL += ",J200408"
                            SQL += ",J204008"
                            SQL += ",J204108"
                            SQL += ",J204208"
                            SQL += ",J204408"
                            SQL += ",J204508"
                            SQL += ",J204708"
                            SQL += ",J204808"
                            SQL += ",J200109"
                            SQL += ",J200209"
                            SQL += ",J200309"
                            SQL += ",J200409"
                            SQL += ",J204009"
                            SQL += ",J204109"
                            SQL += ",J204209"
                            SQL += ",J204409"
                            SQL += ",J204509"
                            SQL += ",J204709"
                            SQL += ",J204809"

                            ' J20 groups 10 to 15 are filled from the 04 record.
                            SQL += ",J200110"
                            SQL += ",J200210"
                            SQL += ",J200310"
                            SQL += ",J200410"
                            SQL += ",J204010"
                            SQL += ",J204110"
                            SQL += ",J204210"
                            SQL += ",J204410"
                            SQL += ",J204510"
                            SQL += ",J204710"
                            SQL += ",J204810"
                            SQL += ",J200111"
                            SQL += ",J200211"
                            SQL += ",J200311"
                            SQL += ",J200411"
                            SQL += ",J204011"
                            SQL += ",J204111"
                            SQL += ",J204211"
                            SQL += ",J204411"
                            SQL += ",J204511"
                            SQL += ",J204711"
                            SQL += ",J204811"
                            SQL += ",J200112"
                            SQL += ",J200212"
                            SQL += ",J200312"
                            SQL += ",J200412"
                            SQL += ",J204012"
                            SQL += ",J204112"
                            SQL += ",J204212"
                            SQL += ",J204412"
                            SQL += ",J204512"
                            SQL += ",J204712"
                            SQL += ",J204812"
                            SQL += ",J200113"
                            SQL += ",J200213"
                            SQL += ",J200313"
                            SQL += ",J200413"
                            SQL += ",J204013"
                            SQL += ",J204113"
                            SQL += ",J204213"
                            SQL += ",J204413"
                            SQL += ",J204513"
                            SQL += ",J204713"
                            SQL += ",J204813"
                            SQL += ",J200114"
                            SQL += ",J200214"
                            SQL += ",J200314"
                            SQL += ",J200414"
                            SQL += ",J204014"
                            SQL += ",J204114"
                            SQL += ",J204214"
                            SQL += ",J204414"
                            SQL += ",J204514"
                            SQL += ",J204714"
                            SQL += ",J204814"
                            SQL += ",J200115"
                            SQL += ",J200215"
                            SQL += ",J200315"
                            SQL += ",J200415"
                            SQL += ",J204015"
                            SQL += ",J204115"
                            SQL += ",J204215"
                            SQL += ",J204415"
                            SQL += ",J204515"
                            SQL += ",J204715"
                            SQL += ",J204815"

                            ' The J22 columns come from positions 0 to 10 of the 05 record.
                            SQL += ",J2201"
                            SQL += ",J2202"
                            SQL += ",J2205"
                            SQL += ",J2207"
                            SQL += ",J2208"
                            SQL += ",J2211"
                            SQL += ",J2212"
                            SQL += ",J2215"
                            SQL += ",J2217"
                            SQL += ",J2218"
                            SQL += ",J2221"

                            ' SEL and CDATE close both lists; both paths write SEL as 0 and CDATE
                            ' as today's date.
                            SQL += ",SEL"
                            SQL += ",CDATE"
                            ' An INSERT pairs values with columns by position only. A missing,
                            ' extra or swapped value below shifts every later column, or makes the
                            ' column and value counts differ so that the statement fails.
                            SQL += ") Values  ("

                            ' NENDO is the same quoted Date text used in the UPDATE.
                            SQL += " '" & wNendo & "'"
                            ' TUKI is null, as on the UPDATE path.
                            SQL += ", " & "null"
                            ' TCD is the argument, unquoted, as in the SET clause.
                            SQL += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is field 2 read by Val and padded, but it is written unquoted.
                            SQL += "," & Val(JISYFDW2(2, wRenban)).ToString("000")
                            ' DIV is the literal 00.
                            SQL += "," & "00"
                            ' CHKKEY is quoted so the stored key text keeps its leading zeros and
                            ' can be matched by later UPDATEs.
                            SQL += ",'" & wCHKKEY & "'"

                            ' From here each value lines up with the column list one for one,
                            ' starting with field 8 for J0011.
                            SQL += "," & Val(JISYFDW2(8, wRenban))
                            ' J0012 uses the same NULL-or-date rule as the SET clause.
                            SQL += "," & If(wJ0012.Trim = "" Or wJ0012 = "000000", "NULL", "'" & J0012_DATE & "'")
                            SQL += "," & Val(JISYFDW2(12, wRenban))
                            ' J0019 uses the same NULL-or-date rule with the second era date.
                            SQL += "," & If(wJ0019.Trim = "" Or wJ0019 = "000000", "NULL", "'" & J0019_DATE & "'")
                            SQL += "," & Val(JISYFDW2(19, wRenban))
                            SQL += "," & Val(JISYFDW2(23, wRenban))
                            SQL += "," & Val(JISYFDW2(24, wRenban))
                            ' Group 01 of the INSERT uses the start code in field 25, with the
                            ' same expressions as the SET clause. An INSERT and an UPDATE of the
                            ' same data therefore store identical values.
                            SQL += ", '" & Replace(JISYFDW2(25, wRenban), "'", "''") & "'"
                            ' This part and the next two follow the J1002, J1003 and J1004 order
                            ' of the column list.
                            SQL += ",'" & If(J100101.Trim <> "", Mid(J100101, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100101.Trim <> "", Mid(J100101, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100101.Trim <> "", Mid(J100101, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100101.Trim <> "" Then
                                ' This lookup repeats the UPDATE path's lookup because the UPDATE
                                ' text was discarded.
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' The empty name keeps the value count aligned with the J1040
                                ' column even when no lookup runs.
                                SQL += ",''"
                            End If
                            ' Fields 26 to 31 supply J104101, J104201, J104401, J104501, J104701
                            ' and J104801 in that order.
                            SQL += "," & Val(JISYFDW2(26, wRenban))
                            SQL += "," & Val(JISYFDW2(27, wRenban))
                            ' The amount is divided by 100000 before it is stored. Example:
                            ' '12345678' becomes 123.45678, and '500000' becomes 5, so the column
                            ' holds the amount in units of 100000.
                            SQL += "," & Val(JISYFDW2(28, wRenban)) / 100000
                            SQL += "," & Val(JISYFDW2(29, wRenban))
                            SQL += "," & Val(JISYFDW2(30, wRenban))
                            SQL += "," & Val(JISYFDW2(31, wRenban))
                            SQL += ", '" & Replace(JISYFDW2(32, wRenban), "'", "''") & "'"
                            SQL += ",'" & If(J100102.Trim <> "", Mid(J100102, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100102.Trim <> "", Mid(J100102, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100102.Trim <> "", Mid(J100102, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100102.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 02 values come from fields 33 to 38, in the same column order
                            ' as group 01.
                            SQL += "," & Val(JISYFDW2(33, wRenban))
                            SQL += "," & Val(JISYFDW2(34, wRenban))
                            SQL += "," & Val(JISYFDW2(35, wRenban)) / 100000
                            SQL += "," & Val(JISYFDW2(36, wRenban))
                            SQL += "," & Val(JISYFDW2(37, wRenban))
                            SQL += "," & Val(JISYFDW2(38, wRenban))
                            SQL += ", '" & Replace(JISYFDW2(39, wRenban), "'", "''") & "'"
                            SQL += ",'" & If(J100103.Trim <> "", Mid(J100103, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100103.Trim <> "", Mid(J100103, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100103.Trim <> "", Mid(J100103, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100103.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 03 values come from fields 40 to 45.
                            SQL += "," & Val(JISYFDW2(40, wRenban))
                            SQL += "," & Val(JISYFDW2(41, wRenban))
                            SQL += "," & Val(JISYFDW2(42, wRenban)) / 100000
                            SQL += "," & Val(JISYFDW2(43, wRenban))
                            SQL += "," & Val(JISYFDW2(44, wRenban))
                            SQL += "," & Val(JISYFDW2(45, wRenban))
                            SQL += ", '" & Replace(JISYFDW2(46, wRenban), "'", "''") & "'"
                            SQL += ",'" & If(J100104.Trim <> "", Mid(J100104, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100104.Trim <> "", Mid(J100104, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100104.Trim <> "", Mid(J100104, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100104.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 04 values come from fields 47 to 52.
                            SQL += "," & Val(JISYFDW2(47, wRenban))
                            SQL += "," & Val(JISYFDW2(48, wRenban))
                            SQL += "," & Val(JISYFDW2(49, wRenban)) / 100000
                            SQL += "," & Val(JISYFDW2(50, wRenban))
                            SQL += "," & Val(JISYFDW2(51, wRenban))
                            SQL += "," & Val(JISYFDW2(52, wRenban))
                            SQL += ", '" & Replace(JISYFDW2(53, wRenban), "'", "''") & "'"
                            SQL += ",'" & If(J100105.Trim <> "", Mid(J100105, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100105.Trim <> "", Mid(J100105, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100105.Trim <> "", Mid(J100105, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100105.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 05 values come from fields 54 to 59.
                            SQL += "," & Val(JISYFDW2(54, wRenban))
                            SQL += "," & Val(JISYFDW2(55, wRenban))
                            SQL += "," & Val(JISYFDW2(56, wRenban)) / 100000
                            SQL += "," & Val(JISYFDW2(57, wRenban))
                            SQL += "," & Val(JISYFDW2(58, wRenban))
                            SQL += "," & Val(JISYFDW2(59, wRenban))
                            SQL += ", '" & Replace(JISYFDW2(60, wRenban), "'", "''") & "'"
                            SQL += ",'" & If(J100106.Trim <> "", Mid(J100106, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100106.Trim <> "", Mid(J100106, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100106.Trim <> "", Mid(J100106, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100106.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 06 values come from fields 61 to 66.
                            SQL += "," & Val(JISYFDW2(61, wRenban))
                            SQL += "," & Val(JISYFDW2(62, wRenban))
                            SQL += "," & Val(JISYFDW2(63, wRenban)) / 100000
                            SQL += "," & Val(JISYFDW2(64, wRenban))
                            SQL += "," & Val(JISYFDW2(65, wRenban))
                            SQL += "," & Val(JISYFDW2(66, wRenban))
                            SQL += ", '" & Replace(JISYFDW2(67, wRenban), "'", "''") & "'"
                            SQL += ",'" & If(J100107.Trim <> "", Mid(J100107, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100107.Trim <> "", Mid(J100107, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100107.Trim <> "", Mid(J100107, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100107.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 07 values come from fields 68 to 73.
                            SQL += "," & Val(JISYFDW2(68, wRenban))
                            SQL += "," & Val(JISYFDW2(69, wRenban))
                            SQL += "," & Val(JISYFDW2(70, wRenban)) / 100000
                            SQL += "," & Val(JISYFDW2(71, wRenban))
                            SQL += "," & Val(JISYFDW2(72, wRenban))
                            SQL += "," & Val(JISYFDW2(73, wRenban))
                            SQL += ", '" & Replace(JISYFDW2(74, wRenban), "'", "''") & "'"
                            SQL += ",'" & If(J100108.Trim <> "", Mid(J100108, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100108.Trim <> "", Mid(J100108, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100108.Trim <> "", Mid(J100108, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100108.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 08 values come from fields 75 to 80.
                            SQL += "," & Val(JISYFDW2(75, wRenban))
                            SQL += "," & Val(JISYFDW2(76, wRenban))
                            SQL += "," & Val(JISYFDW2(77, wRenban)) / 100000
                            SQL += "," & Val(JISYFDW2(78, wRenban))
                            SQL += "," & Val(JISYFDW2(79, wRenban))
                            SQL += "," & Val(JISYFDW2(80, wRenban))
                            SQL += ", '" & Replace(JISYFDW2(81, wRenban), "'", "''") & "'"
                            SQL += ",'" & If(J100109.Trim <> "", Mid(J100109, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100109.Trim <> "", Mid(J100109, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100109.Trim <> "", Mid(J100109, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100109.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 09 values come from fields 82 to 87, which closes the values
                            ' taken from the 01 record.
                            SQL += "," & Val(JISYFDW2(82, wRenban))
                            SQL += "," & Val(JISYFDW2(83, wRenban))
                            SQL += "," & Val(JISYFDW2(84, wRenban)) / 100000
                            SQL += "," & Val(JISYFDW2(85, wRenban))
                            SQL += "," & Val(JISYFDW2(86, wRenban))
                            SQL += "," & Val(JISYFDW2(87, wRenban))

                            '-- Y06001_02データ（ALL）
                            SQL += ", '" & Replace(wJ2011(0), "'", "''") & "'"
                            ' Group 10 splits J100110, the copy of position 0 of the 02 record,
                            ' into the same three parts as on the UPDATE path.
                            SQL += ",'" & If(J100110.Trim <> "", Mid(J100110, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100110.Trim <> "", Mid(J100110, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100110.Trim <> "", Mid(J100110, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100110.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100110.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 10 numbers come from positions 1 to 6 of the 02 record.
                            SQL += "," & Val(wJ2011(1))
                            SQL += "," & Val(wJ2011(2))
                            SQL += "," & Val(wJ2011(3)) / 100000
                            SQL += "," & Val(wJ2011(4))
                            SQL += "," & Val(wJ2011(5))
                            SQL += "," & Val(wJ2011(6))
                            SQL += ", '" & Replace(wJ2011(7), "'", "''") & "'"
                            SQL += ",'" & If(J100111.Trim <> "", Mid(J100111, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100111.Trim <> "", Mid(J100111, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100111.Trim <> "", Mid(J100111, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100111.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100111.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 11 numbers come from positions 8 to 13.
                            SQL += "," & Val(wJ2011(8))
                            SQL += "," & Val(wJ2011(9))
                            SQL += "," & Val(wJ2011(10)) / 100000
                            SQL += "," & Val(wJ2011(11))
                            SQL += "," & Val(wJ2011(12))
                            SQL += "," & Val(wJ2011(13))
                            SQL += ", '" & Replace(wJ2011(14), "'", "''") & "'"
                            SQL += ",'" & If(J100112.Trim <> "", Mid(J100112, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100112.Trim <> "", Mid(J100112, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100112.Trim <> "", Mid(J100112, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100112.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100112.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 12 numbers come from positions 15 to 20.
                            SQL += "," & Val(wJ2011(15))
                            SQL += "," & Val(wJ2011(16))
                            SQL += "," & Val(wJ2011(17)) / 100000
                            SQL += "," & Val(wJ2011(18))
                            SQL += "," & Val(wJ2011(19))
                            SQL += "," & Val(wJ2011(20))
                            SQL += ", '" & Replace(wJ2011(21), "'", "''") & "'"
                            SQL += ",'" & If(J100113.Trim <> "", Mid(J100113, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100113.Trim <> "", Mid(J100113, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100113.Trim <> "", Mid(J100113, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100113.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100113.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 13 numbers come from positions 22 to 27.
                            SQL += "," & Val(wJ2011(22))
                            SQL += "," & Val(wJ2011(23))
                            SQL += "," & Val(wJ2011(24)) / 100000
                            SQL += "," & Val(wJ2011(25))
                            SQL += "," & Val(wJ2011(26))
                            SQL += "," & Val(wJ2011(27))
                            SQL += ", '" & Replace(wJ2011(28), "'", "''") & "'"
                            SQL += ",'" & If(J100114.Trim <> "", Mid(J100114, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100114.Trim <> "", Mid(J100114, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100114.Trim <> "", Mid(J100114, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100114.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100114.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 14 numbers come from positions 29 to 34.
                            SQL += "," & Val(wJ2011(29))
                            SQL += "," & Val(wJ2011(30))
                            SQL += "," & Val(wJ2011(31)) / 100000
                            SQL += "," & Val(wJ2011(32))
                            SQL += "," & Val(wJ2011(33))
                            SQL += "," & Val(wJ2011(34))
                            SQL += ", '" & Replace(wJ2011(35), "'", "''") & "'"
                            SQL += ",'" & If(J100115.Trim <> "", Mid(J100115, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100115.Trim <> "", Mid(J100115, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J100115.Trim <> "", Mid(J100115, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J100115.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J100115.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' Group 15 numbers come from positions 36 to 41.
                            SQL += "," & Val(wJ2011(36))
                            SQL += "," & Val(wJ2011(37))
                            SQL += "," & Val(wJ2011(38)) / 100000
                            SQL += "," & Val(wJ2011(39))
                            SQL += "," & Val(wJ2011(40))
                            SQL += "," & Val(wJ2011(41))

                            ' The J12 values come from positions 43 to 53 and must stay in the
                            ' same order as J1201 to J1221 in the column list.
                            SQL += "," & Val(wJ2011(43))
                            SQL += "," & Val(wJ2011(44))
                            SQL += "," & Val(wJ2011(45))
                            SQL += "," & Val(wJ2011(46))
                            SQL += "," & Val(wJ2011(47))
                            SQL += "," & Val(wJ2011(48))
                            SQL += "," & Val(wJ2011(49))
                            SQL += "," & Val(wJ2011(50))
                            SQL += "," & Val(wJ2011(51))
                            SQL += "," & Val(wJ2011(52))
                            SQL += "," & Val(wJ2011(53))

                            '-- Y06001_03データ（Ⅰ)
                            SQL += "," & Val(wJ2012(0))
                            ' Position 1 of the 03 record fills J2031; position 0, just above,
                            ' fills J2021.
                            SQL += "," & Val(wJ2012(1))
                            ' J20 group 01 takes its start code from position 2 of the 03 record.
                            SQL += ", '" & Replace(wJ2012(2), "'", "''") & "'"
                            SQL += ",'" & If(J200101.Trim <> "", Mid(J200101, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200101.Trim <> "", Mid(J200101, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200101.Trim <> "", Mid(J200101, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200101.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 01 numbers come from positions 3 to 8.
                            SQL += "," & Val(wJ2012(3))
                            SQL += "," & Val(wJ2012(4))
                            SQL += "," & Val(wJ2012(5)) / 100000
                            SQL += "," & Val(wJ2012(6))
                            SQL += "," & Val(wJ2012(7))
                            SQL += "," & Val(wJ2012(8))
                            SQL += ", '" & Replace(wJ2012(9), "'", "''") & "'"
                            SQL += ",'" & If(J200102.Trim <> "", Mid(J200102, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200102.Trim <> "", Mid(J200102, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200102.Trim <> "", Mid(J200102, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200102.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 02 numbers come from positions 10 to 15.
                            SQL += "," & Val(wJ2012(10))
                            SQL += "," & Val(wJ2012(11))
                            SQL += "," & Val(wJ2012(12)) / 100000
                            SQL += "," & Val(wJ2012(13))
                            SQL += "," & Val(wJ2012(14))
                            SQL += "," & Val(wJ2012(15))
                            SQL += ", '" & Replace(wJ2012(16), "'", "''") & "'"
                            SQL += ",'" & If(J200103.Trim <> "", Mid(J200103, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200103.Trim <> "", Mid(J200103, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200103.Trim <> "", Mid(J200103, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200103.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 03 numbers come from positions 17 to 22.
                            SQL += "," & Val(wJ2012(17))
                            SQL += "," & Val(wJ2012(18))
                            SQL += "," & Val(wJ2012(19)) / 100000
                            SQL += "," & Val(wJ2012(20))
                            SQL += "," & Val(wJ2012(21))
                            SQL += "," & Val(wJ2012(22))
                            SQL += ", '" & Replace(wJ2012(23), "'", "''") & "'"
                            SQL += ",'" & If(J200104.Trim <> "", Mid(J200104, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200104.Trim <> "", Mid(J200104, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200104.Trim <> "", Mid(J200104, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200104.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 04 numbers come from positions 24 to 29.
                            SQL += "," & Val(wJ2012(24))
                            SQL += "," & Val(wJ2012(25))
                            SQL += "," & Val(wJ2012(26)) / 100000
                            SQL += "," & Val(wJ2012(27))
                            SQL += "," & Val(wJ2012(28))
                            SQL += "," & Val(wJ2012(29))
                            SQL += ", '" & Replace(wJ2012(30), "'", "''") & "'"
                            SQL += ",'" & If(J200105.Trim <> "", Mid(J200105, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200105.Trim <> "", Mid(J200105, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200105.Trim <> "", Mid(J200105, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200105.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 05 numbers come from positions 31 to 36.
                            SQL += "," & Val(wJ2012(31))
                            SQL += "," & Val(wJ2012(32))
                            SQL += "," & Val(wJ2012(33)) / 100000
                            SQL += "," & Val(wJ2012(34))
                            SQL += "," & Val(wJ2012(35))
                            SQL += "," & Val(wJ2012(36))
                            SQL += ", '" & Replace(wJ2012(37), "'", "''") & "'"
                            SQL += ",'" & If(J200106.Trim <> "", Mid(J200106, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200106.Trim <> "", Mid(J200106, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200106.Trim <> "", Mid(J200106, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200106.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 06 numbers come from positions 38 to 43.
                            SQL += "," & Val(wJ2012(38))
                            SQL += "," & Val(wJ2012(39))
                            SQL += "," & Val(wJ2012(40)) / 100000
                            SQL += "," & Val(wJ2012(41))
                            SQL += "," & Val(wJ2012(42))
                            SQL += "," & Val(wJ2012(43))
                            SQL += ", '" & Replace(wJ2012(44), "'", "''") & "'"
                            SQL += ",'" & If(J200107.Trim <> "", Mid(J200107, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200107.Trim <> "", Mid(J200107, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200107.Trim <> "", Mid(J200107, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200107.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 07 numbers come from positions 45 to 50.
                            SQL += "," & Val(wJ2012(45))
                            SQL += "," & Val(wJ2012(46))
                            SQL += "," & Val(wJ2012(47)) / 100000
                            SQL += "," & Val(wJ2012(48))
                            SQL += "," & Val(wJ2012(49))
                            SQL += "," & Val(wJ2012(50))
                            SQL += ", '" & Replace(wJ2012(51), "'", "''") & "'"
                            SQL += ",'" & If(J200108.Trim <> "", Mid(J200108, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200108.Trim <> "", Mid(J200108, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200108.Trim <> "", Mid(J200108, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200108.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 08 numbers come from positions 52 to 57.
                            SQL += "," & Val(wJ2012(52))
                            SQL += "," & Val(wJ2012(53))
                            SQL += "," & Val(wJ2012(54)) / 100000
                            SQL += "," & Val(wJ2012(55))
                            SQL += "," & Val(wJ2012(56))
                            SQL += "," & Val(wJ2012(57))
                            SQL += ", '" & Replace(wJ2012(58), "'", "''") & "'"
                            SQL += ",'" & If(J200109.Trim <> "", Mid(J200109, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200109.Trim <> "", Mid(J200109, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200109.Trim <> "", Mid(J200109, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200109.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 09 numbers come from positions 59 to 64.
                            SQL += "," & Val(wJ2012(59))
                            SQL += "," & Val(wJ2012(60))
                            SQL += "," & Val(wJ2012(61)) / 100000
                            SQL += "," & Val(wJ2012(62))
                            SQL += "," & Val(wJ2012(63))
                            SQL += "," & Val(wJ2012(64))

                            '-- Y06001_04データ
                            SQL += ", '" & Replace(wJ2013(0), "'", "''") & "'"
                            ' J20 group 10 splits the code from position 0 of the 04 record.
                            SQL += ",'" & If(J200110.Trim <> "", Mid(J200110, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200110.Trim <> "", Mid(J200110, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200110.Trim <> "", Mid(J200110, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200110.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200110.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 10 numbers come from positions 1 to 6 of the 04 record.
                            SQL += "," & Val(wJ2013(1))
                            SQL += "," & Val(wJ2013(2))
                            SQL += "," & Val(wJ2013(3)) / 100000
                            SQL += "," & Val(wJ2013(4))
                            SQL += "," & Val(wJ2013(5))
                            SQL += "," & Val(wJ2013(6))
                            SQL += ", '" & Replace(wJ2013(7), "'", "''") & "'"
                            SQL += ",'" & If(J200111.Trim <> "", Mid(J200111, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200111.Trim <> "", Mid(J200111, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200111.Trim <> "", Mid(J200111, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200111.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200111.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 11 numbers come from positions 8 to 13.
                            SQL += "," & Val(wJ2013(8))
                            SQL += "," & Val(wJ2013(9))
                            SQL += "," & Val(wJ2013(10)) / 100000
                            SQL += "," & Val(wJ2013(11))
                            SQL += "," & Val(wJ2013(12))
                            SQL += "," & Val(wJ2013(13))
                            SQL += ", '" & Replace(wJ2013(14), "'", "''") & "'"
                            SQL += ",'" & If(J200112.Trim <> "", Mid(J200112, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200112.Trim <> "", Mid(J200112, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200112.Trim <> "", Mid(J200112, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200112.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200112.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 12 numbers come from positions 15 to 20.
                            SQL += "," & Val(wJ2013(15))
                            SQL += "," & Val(wJ2013(16))
                            SQL += "," & Val(wJ2013(17)) / 100000
                            SQL += "," & Val(wJ2013(18))
                            SQL += "," & Val(wJ2013(19))
                            SQL += "," & Val(wJ2013(20))
                            SQL += ", '" & Replace(wJ2013(21), "'", "''") & "'"
                            SQL += ",'" & If(J200113.Trim <> "", Mid(J200113, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200113.Trim <> "", Mid(J200113, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200113.Trim <> "", Mid(J200113, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200113.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200113.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 13 numbers come from positions 22 to 27.
                            SQL += "," & Val(wJ2013(22))
                            SQL += "," & Val(wJ2013(23))
                            SQL += "," & Val(wJ2013(24)) / 100000
                            SQL += "," & Val(wJ2013(25))
                            SQL += "," & Val(wJ2013(26))
                            SQL += "," & Val(wJ2013(27))
                            SQL += ", '" & Replace(wJ2013(28), "'", "''") & "'"
                            SQL += ",'" & If(J200114.Trim <> "", Mid(J200114, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200114.Trim <> "", Mid(J200114, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200114.Trim <> "", Mid(J200114, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200114.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200114.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 14 numbers come from positions 29 to 34.
                            SQL += "," & Val(wJ2013(29))
                            SQL += "," & Val(wJ2013(30))
                            SQL += "," & Val(wJ2013(31)) / 100000
                            SQL += "," & Val(wJ2013(32))
                            SQL += "," & Val(wJ2013(33))
                            SQL += "," & Val(wJ2013(34))
                            SQL += ", '" & Replace(wJ2013(35), "'", "''") & "'"
                            SQL += ",'" & If(J200115.Trim <> "", Mid(J200115, 1, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200115.Trim <> "", Mid(J200115, 3, 2).Replace("'", "''"), "") & "'"
                            SQL += ",'" & If(J200115.Trim <> "", Mid(J200115, 5, 2).Replace("'", "''"), "") & "'"
                            '-- 介護保険事業名
                            If wNendoW.Trim <> "" And J200115.Trim <> "" Then
                                SQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNendo & "' AND 区分=2 AND CD='" & J200115.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL += ",''"
                            End If
                            ' J20 group 15 numbers come from positions 36 to 41.
                            SQL += "," & Val(wJ2013(36))
                            SQL += "," & Val(wJ2013(37))
                            SQL += "," & Val(wJ2013(38)) / 100000
                            SQL += "," & Val(wJ2013(39))
                            SQL += "," & Val(wJ2013(40))
                            SQL += "," & Val(wJ2013(41))

                            '-- Y06001_05データ
                            SQL += "," & Val(wJ2014(0))
                            ' J2202 to J2221 take positions 1 to 10 of the 05 record in order.
                            SQL += "," & Val(wJ2014(1))
                            SQL += "," & Val(wJ2014(2))
                            SQL += "," & Val(wJ2014(3))
                            SQL += "," & Val(wJ2014(4))
                            SQL += "," & Val(wJ2014(5))
                            SQL += "," & Val(wJ2014(6))
                            SQL += "," & Val(wJ2014(7))
                            SQL += "," & Val(wJ2014(8))
                            SQL += "," & Val(wJ2014(9))
                            SQL += "," & Val(wJ2014(10))

                            ' SEL is 0, matching the UPDATE path.
                            SQL += "," & "0"
                            ' Date.Today has no time part, so only the date text is concatenated
                            ' into the statement.
                            SQL += ", '" & Date.Today & "'"
                            ' This parenthesis closes the value list, which must end with as many
                            ' entries as the column list above.
                            SQL += ")"

                            ' After the INSERT the loop moves on to the next row, so each accepted
                            ' row issues exactly one UPDATE and at most one INSERT.
                            Dim iRecordCount2 As Integer = dbj.ExecuteSql5(SQL)
                        End If
                    End If
                End If
            Next wRenban
        Catch ex As Exception
            ' The message gains the method name, and the original exception is kept as
            ' InnerException. This method issues no rollback, so rows written before the failing
            ' row stay as they were written.
            Throw New Exception("DJIY0600111 " & ex.Message, ex)
        End Try

        ' This line is reached whenever the loop ends normally, including when no row passed the
        ' filters, so True means the table was scanned, not that any row was written.
        Result = True
Exit_Function:
        ' The early exit for a missing table leaves through Exit Function and so yields the
        ' function's default False; this Return hands back True.
        Return Result
    End Function

End Class
