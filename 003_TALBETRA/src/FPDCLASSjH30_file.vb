' Copies form Y07024F figures from the in-memory work array JISYFDW2 into table JISY08F21E,
' writing up to 18 rows per matching work row. For each of 18 passes the method scans the work
' rows up to the first blank one and keeps those that are form Y07024F, REC 01, inside the given
' year range, and whose insurer code ワーク有 accepts. The pass number picks one block of ten fields:
' passes 1 to 7 read the row's own columns, and passes 8 to 18 read the REC 02, 03 and 04 rows
' that ワーク参照1 returns for the same year, prefecture and insurer. Each output row is found by
' CHKKEY, which is built from the year, the prefecture number, the insurer code and the pass
' number. An UPDATE on that key runs first, and the INSERT runs only when dbj.ExecuteSql5 reports
' no row changed. JISYFDW2 and dbj must be ready before the call, and every failure is rethrown
' wrapped.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 新様式データを作成する（Y07024F保健に総合事業）
    ''' </summary>
    Public Function DJIY07024F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' False stays the result if the function leaves early; True is set only after both loops
        ' finish without an exception.
        DJIY07024F11 = False

        ' Each UPDATE and INSERT is sent as its own statement, and nothing in this method undoes
        ' them, so rows written before an exception stay in the table when the Catch rethrows.
        Try
            ' Without the work table nothing is written and False is returned, without an
            ' exception.
            If JISYFDW2 Is Nothing Then
                DJIY07024F11 = False
                Exit Function
            End If
            ' One buffer holds the UPDATE text and is then rebuilt for the INSERT. Values are
            ' pasted straight into the SQL text: text columns go through SqlText and are quoted,
            ' and numeric columns are written bare.
            Dim sql As String = ""
            ' The outer pass number runs from 1 to 18. It chooses which ten-field block is
            ' written, becomes DIV, and gives the last two digits of CHKKEY, so one qualifying
            ' work row can give up to 18 table rows with DIV 1 to 18.
            Dim intI As Integer
            ' Index into the second dimension of JISYFDW2, one work row per value. The next index,
            ' intI2 + 1, is also the last argument passed to ワーク参照1.
            Dim intI2 As Integer
            ' strBuf takes 80 fields, columns 8 to 87 of the work row, so the first dimension of
            ' JISYFDW2 must reach index 87.
            Dim strBuf(79) As String

            '計上している年数分カウントする
            For intI = 1 To 18
                '【ワーク内の事業を繰り返し検索する（事業指標総数は最大250を想定）】
                For intI2 = 0 To JISYFDW2.GetLength(1) - 1

                    ' The scan stops at the first row whose column 0 is Nothing or empty; rows
                    ' after it are never read.
                    If JISYFDW2(0, intI2) Is Nothing Then Exit For
                    ' The test for Nothing comes before this one, so a Nothing cell ends the scan
                    ' before it is compared with an empty string.
                    If JISYFDW2(0, intI2) = "" Then Exit For

                    'ワーク配列に格納
                    strBuf(0) = JISYFDW2(8, intI2)
                    ' The copied fields form blocks of ten. Pass n (1 to 7) reads strBuf((n-1)*10)
                    ' to strBuf((n-1)*10+9); for example, pass 3 reads strBuf(20) to strBuf(29),
                    ' which are work columns 28 to 37. Offset 0 of a block is the unit code, and
                    ' offsets 1 to 9 go to J0011 to J0019.
                    strBuf(1) = JISYFDW2(9, intI2)
                    strBuf(2) = JISYFDW2(10, intI2)
                    strBuf(3) = JISYFDW2(11, intI2)
                    strBuf(4) = JISYFDW2(12, intI2)
                    strBuf(5) = JISYFDW2(13, intI2)
                    strBuf(6) = JISYFDW2(14, intI2)
                    strBuf(7) = JISYFDW2(15, intI2)
                    strBuf(8) = JISYFDW2(16, intI2)
                    strBuf(9) = JISYFDW2(17, intI2)
                    strBuf(10) = JISYFDW2(18, intI2)
                    strBuf(11) = JISYFDW2(19, intI2)
                    strBuf(12) = JISYFDW2(20, intI2)
                    strBuf(13) = JISYFDW2(21, intI2)
                    strBuf(14) = JISYFDW2(22, intI2)
                    strBuf(15) = JISYFDW2(23, intI2)
                    strBuf(16) = JISYFDW2(24, intI2)
                    strBuf(17) = JISYFDW2(25, intI2)
                    strBuf(18) = JISYFDW2(26, intI2)
                    strBuf(19) = JISYFDW2(27, intI2)
                    strBuf(20) = JISYFDW2(28, intI2)
                    strBuf(21) = JISYFDW2(29, intI2)
                    strBuf(22) = JISYFDW2(30, intI2)
                    strBuf(23) = JISYFDW2(31, intI2)
                    strBuf(24) = JISYFDW2(32, intI2)
                    strBuf(25) = JISYFDW2(33, intI2)
                    strBuf(26) = JISYFDW2(34, intI2)
                    strBuf(27) = JISYFDW2(35, intI2)
                    strBuf(28) = JISYFDW2(36, intI2)
                    strBuf(29) = JISYFDW2(37, intI2)
                    strBuf(30) = JISYFDW2(38, intI2)
                    strBuf(31) = JISYFDW2(39, intI2)
                    strBuf(32) = JISYFDW2(40, intI2)
                    strBuf(33) = JISYFDW2(41, intI2)
                    strBuf(34) = JISYFDW2(42, intI2)
                    strBuf(35) = JISYFDW2(43, intI2)
                    strBuf(36) = JISYFDW2(44, intI2)
                    strBuf(37) = JISYFDW2(45, intI2)
                    strBuf(38) = JISYFDW2(46, intI2)
                    strBuf(39) = JISYFDW2(47, intI2)
                    strBuf(40) = JISYFDW2(48, intI2)
                    strBuf(41) = JISYFDW2(49, intI2)
                    strBuf(42) = JISYFDW2(50, intI2)
                    strBuf(43) = JISYFDW2(51, intI2)
                    strBuf(44) = JISYFDW2(52, intI2)
                    strBuf(45) = JISYFDW2(53, intI2)
                    strBuf(46) = JISYFDW2(54, intI2)
                    strBuf(47) = JISYFDW2(55, intI2)
                    strBuf(48) = JISYFDW2(56, intI2)
                    strBuf(49) = JISYFDW2(57, intI2)
                    strBuf(50) = JISYFDW2(58, intI2)
                    strBuf(51) = JISYFDW2(59, intI2)
                    strBuf(52) = JISYFDW2(60, intI2)
                    strBuf(53) = JISYFDW2(61, intI2)
                    strBuf(54) = JISYFDW2(62, intI2)
                    strBuf(55) = JISYFDW2(63, intI2)
                    strBuf(56) = JISYFDW2(64, intI2)
                    strBuf(57) = JISYFDW2(65, intI2)
                    strBuf(58) = JISYFDW2(66, intI2)
                    strBuf(59) = JISYFDW2(67, intI2)
                    strBuf(60) = JISYFDW2(68, intI2)
                    strBuf(61) = JISYFDW2(69, intI2)
                    strBuf(62) = JISYFDW2(70, intI2)
                    strBuf(63) = JISYFDW2(71, intI2)
                    strBuf(64) = JISYFDW2(72, intI2)
                    strBuf(65) = JISYFDW2(73, intI2)
                    strBuf(66) = JISYFDW2(74, intI2)
                    strBuf(67) = JISYFDW2(75, intI2)
                    strBuf(68) = JISYFDW2(76, intI2)
                    strBuf(69) = JISYFDW2(77, intI2)
                    strBuf(70) = JISYFDW2(78, intI2)
                    strBuf(71) = JISYFDW2(79, intI2)
                    strBuf(72) = JISYFDW2(80, intI2)
                    strBuf(73) = JISYFDW2(81, intI2)
                    strBuf(74) = JISYFDW2(82, intI2)
                    strBuf(75) = JISYFDW2(83, intI2)
                    strBuf(76) = JISYFDW2(84, intI2)
                    strBuf(77) = JISYFDW2(85, intI2)
                    strBuf(78) = JISYFDW2(86, intI2)
                    ' The whole copy runs for every work row on every pass, before the form, REC
                    ' and year filter below, so strBuf always holds the current row.
                    strBuf(79) = JISYFDW2(87, intI2)


                    '作成対象の様式？
                    Dim strNENDO As String = (Val(JISYFDW2(0, intI2)) + 2000).ToString("0000") & "0101"
                    ' dd_key is a String, so the parsed Date is turned back into text using the
                    ' current culture; that text is what NENDO receives and what the range test
                    ' and the name lookup compare against.
                    Dim dd_key As String = Date.Parse(strNENDO.Substring(0, 4) & "/" & strNENDO.Substring(4, 2) & "/" & strNENDO.Substring(6, 2))
                    ' dd_dantai keeps the prefecture number exactly as passed and is used only
                    ' inside CHKKEY. The TCD column instead receives the parsed, zero-free value.
                    Dim dd_dantai, dd_recno, dd_jigyosyono, dd_grs1 As String
                    ' These arrays hold the REC 02, 03 and 04 rows. Passes 8 and 9 read the first
                    ' array at blocks 0 and 10, passes 10 to 16 read the second at blocks 0 to 60,
                    ' and passes 17 and 18 read the third at blocks 0 and 10.
                    Dim dd_tokubetukey1, dd_tokubetukey2, dd_tokubetukey3 As String()
                    ' Only REC 01 rows of form Y07024F are written. dd_key and both bounds are
                    ' compared as strings, not dates, so the bounds must be in the same text form
                    ' that dd_key gets from the current culture, or the range test follows
                    ' character order instead of date order.
                    If JISYFDW2(7, intI2) = "Y07024F" And JISYFDW2(3, intI2) = "01" And dd_key >= g開始年度 And dd_key <= g終了年度 Then
                        '作成対象が年度の範囲内
                        dd_dantai = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The pass number is kept as text. In the If chains below, each comparison
                        ' such as dd_jigyosyono = 3 converts the text to a number, so "3" matches
                        ' 3. Because the number always lies between 1 and 18, one of the 18
                        ' branches is always taken.
                        dd_jigyosyono = CStr(intI)  '事業所指標の行数(枝番)
                        ' Worked example: column 0 "18" gives strNENDO "20180101" and the year
                        ' 2018. With prefecture "13", insurer "7" and pass 3, the key is "2018" &
                        ' "000000" & "13" & "007" & "03" = "20180000001300703". The prefecture
                        ' part is not padded, and an insurer code above 999 gives more than three
                        ' digits, so the key length varies.
                        dd_recno = Date.Parse(dd_key).ToString("yyyy") & "000000" & dd_dantai & Val(JISYFDW2(2, intI2)).ToString("000") & Integer.Parse(dd_jigyosyono).ToString("00")

                        '保険者マスタにデータがなければ読み込まない
                        If ワーク有(JISYFDW2(2, intI2), "保険者マスタ", "HCD", "SEL=1") = True Then

                            '特別集計に見出しとデータがある場合はワークデータで上書きする
                            dd_tokubetukey1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07024F AND REC=02 AND NENDO=" & JISYFDW2(0, intI2) & " AND TCD=" & JISYFDW2(1, intI2) & " AND HCD=" & JISYFDW2(2, intI2), intI2 + 1)
                            ' The three lookups differ only in REC (02, 03, 04). They share
                            ' columns 0 to 2 of the current row as NENDO, TCD and HCD, and they
                            ' run on every pass, whichever pass it is.
                            dd_tokubetukey2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07024F AND REC=03 AND NENDO=" & JISYFDW2(0, intI2) & " AND TCD=" & JISYFDW2(1, intI2) & " AND HCD=" & JISYFDW2(2, intI2), intI2 + 1)
                            ' VB's If operator evaluates only the chosen branch. On passes 1 to 7
                            ' the three arrays are therefore never indexed. On passes 8 to 18 an
                            ' array that is Nothing or too short throws, and the run ends through
                            ' the Catch.
                            dd_tokubetukey3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07024F AND REC=04 AND NENDO=" & JISYFDW2(0, intI2) & " AND TCD=" & JISYFDW2(1, intI2) & " AND HCD=" & JISYFDW2(2, intI2), intI2 + 1)

                            '単位をコードに変換
                            dd_grs1 = If(dd_jigyosyono = 1, strBuf(0),
                                        If(dd_jigyosyono = 2, strBuf(10),
                                        If(dd_jigyosyono = 3, strBuf(20),
                                        If(dd_jigyosyono = 4, strBuf(30),
                                        If(dd_jigyosyono = 5, strBuf(40),
                                        If(dd_jigyosyono = 6, strBuf(50),
                                        If(dd_jigyosyono = 7, strBuf(60),
                                        If(dd_jigyosyono = 8, dd_tokubetukey1(0),
                                        If(dd_jigyosyono = 9, dd_tokubetukey1(10),
                                        If(dd_jigyosyono = 10, dd_tokubetukey2(0),
                                        If(dd_jigyosyono = 11, dd_tokubetukey2(10),
                                        If(dd_jigyosyono = 12, dd_tokubetukey2(20),
                                        If(dd_jigyosyono = 13, dd_tokubetukey2(30),
                                        If(dd_jigyosyono = 14, dd_tokubetukey2(40),
                                        If(dd_jigyosyono = 15, dd_tokubetukey2(50),
                                        If(dd_jigyosyono = 16, dd_tokubetukey2(60),
                                        If(dd_jigyosyono = 17, dd_tokubetukey3(0),
                                        If(dd_jigyosyono = 18, dd_tokubetukey3(10), " "))))))))))))))))))

                            ' Building starts from an empty string so that no text from the
                            ' previous row's UPDATE or INSERT is carried over.
                            sql = ""
                            ' The UPDATE and the INSERT below target the same table and must name
                            ' the same set of columns.
                            sql = sql & "UPDATE JISY08F21E"
                            sql = sql & "   SET "
                            ' NENDO gets the culture-formatted date text in quotes, the same text
                            ' used for the range test and for the J0010 name lookup.
                            sql = sql & "NENDO = '" & dd_key & "'"          'NENDO    年度
                            ' TUKI is always cleared to null; this form carries no month.
                            sql = sql & ",TUKI = null"                                                          'TUKI     月
                            ' Integer.Parse drops leading zeros, so "01" is written as 1; a
                            ' non-numeric prefecture number throws and ends the run. CHKKEY keeps
                            ' the value as passed.
                            sql = sql & ",TCD = " & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()                  'TCD      都道府県コード
                            ' HCD is padded to three digits, so "7" is written as 007, as in
                            ' CHKKEY.
                            sql = sql & ",HCD = " & Val(JISYFDW2(2, intI2)).ToString("000")                     'HCD      保険者コード
                            ' DIV repeats the pass number that also ends CHKKEY, so pass 3 writes
                            ' DIV = 3 and a key ending in 03.
                            sql = sql & ",DIV = " & CStr(intI)                                                  'DIV      '年度行数
                            ' The key built earlier from the year, prefecture, insurer and pass
                            ' number is used both here and in the WHERE clause, so the UPDATE
                            ' rewrites its own key with the same value.
                            sql = sql & ",CHKKEY = '" & SqlText(dd_recno) & "'"                                 'CHKKEY   ｷｰ
                            ' If the selected unit code cell is Nothing, the call to .Trim throws
                            ' and the run ends through the Catch. A blank code is written as an
                            ' empty string.
                            sql = sql & ",J0001 = '" & SqlText(dd_grs1.Trim) & "'"                              'dJ0001   単位(コード)
                            ' The unit code is split into three 2-character parts at positions 0,
                            ' 2 and 4 of the untrimmed value. A non-blank code shorter than six
                            ' characters gives shorter or empty parts.
                            sql = sql & ",J0002 = '" & SqlText(If(dd_grs1.Trim <> "", Mid(dd_grs1, 1, 2).Trim, "")) & "'"               'dJ0002   "単位1桁目"
                            ' Example: the code "AB12CD" gives "AB", "12" and "CD". The code "AB1"
                            ' gives "AB", "1" and an empty string, because Mid returns an empty
                            ' string when it starts past the end.
                            sql = sql & ",J0003 = '" & SqlText(If(dd_grs1.Trim <> "", Mid(dd_grs1, 3, 2).Trim, "")) & "'"               'dJ0003   "単位2桁目"
                            ' The third part comes from characters 5 and 6 only, so anything past
                            ' six characters is left out of J0002 to J0004 but is still kept whole
                            ' in J0001.
                            sql = sql & ",J0004 = '" & SqlText(If(dd_grs1.Trim <> "", Mid(dd_grs1, 5, 2).Trim, "")) & "'"               'dJ0004   "単位3桁目"

                            '単位(略称)
                            If strNENDO.Trim <> "" And dd_grs1.Trim <> "" Then
                                ' The unit name is looked up with the same date text as NENDO and
                                ' the trimmed unit code, and whatever Refer returns is escaped and
                                ' written. strNENDO always ends in "0101", so only a blank unit
                                ' code sends control to the other branch.
                                sql = sql & ",J0010 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & dd_key & "' AND 区分=2 AND CD='" & SqlText(dd_grs1.Trim) & "'")) & "'"                                   'dJ0010   単位名称
                            Else
                                ' A blank unit code gets an empty name, and no lookup is made.
                                sql = sql & ",J0010 = ''"
                            End If

                            ' The same block layout applies as for dd_grs1: offset +1 goes to
                            ' J0011 and so on up to +9 for J0019. Val turns a blank or non-numeric
                            ' field into 0. These nine expressions are repeated in the INSERT
                            ' below and must change together.
                            sql = sql & ",J0011 = " & If(dd_jigyosyono = 1, Val(strBuf(1)), If(dd_jigyosyono = 2, Val(strBuf(11)), If(dd_jigyosyono = 3, Val(strBuf(21)), If(dd_jigyosyono = 4, Val(strBuf(31)), If(dd_jigyosyono = 5, Val(strBuf(41)), If(dd_jigyosyono = 6, Val(strBuf(51)), If(dd_jigyosyono = 7, Val(strBuf(61)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(1)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(11)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(1)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(11)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(21)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(31)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(41)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(51)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(61)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(1)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(11)), 0))))))))))))))))))        'dJ0011   対象者開始年
                            ' Example for J0012: pass 1 reads strBuf(2), pass 8 reads
                            ' dd_tokubetukey1(2) and pass 9 reads dd_tokubetukey1(12). Val reads
                            ' leading digits and stops at the first character it cannot use, so
                            ' "12a" becomes 12.
                            sql = sql & ",J0012 = " & If(dd_jigyosyono = 1, Val(strBuf(2)), If(dd_jigyosyono = 2, Val(strBuf(12)), If(dd_jigyosyono = 3, Val(strBuf(22)), If(dd_jigyosyono = 4, Val(strBuf(32)), If(dd_jigyosyono = 5, Val(strBuf(42)), If(dd_jigyosyono = 6, Val(strBuf(52)), If(dd_jigyosyono = 7, Val(strBuf(62)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(2)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(12)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(2)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(12)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(22)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(32)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(42)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(52)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(62)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(2)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(12)), 0))))))))))))))))))       'dJ0012   対象者終了年
                            sql = sql & ",J0013 = " & If(dd_jigyosyono = 1, Val(strBuf(3)), If(dd_jigyosyono = 2, Val(strBuf(13)), If(dd_jigyosyono = 3, Val(strBuf(23)), If(dd_jigyosyono = 4, Val(strBuf(33)), If(dd_jigyosyono = 5, Val(strBuf(43)), If(dd_jigyosyono = 6, Val(strBuf(53)), If(dd_jigyosyono = 7, Val(strBuf(63)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(3)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(13)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(3)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(13)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(23)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(33)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(43)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(53)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(63)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(3)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(13)), 0))))))))))))))))))        'dJ0013   職員数Ⅰ
                            sql = sql & ",J0014 = " & If(dd_jigyosyono = 1, Val(strBuf(4)), If(dd_jigyosyono = 2, Val(strBuf(14)), If(dd_jigyosyono = 3, Val(strBuf(24)), If(dd_jigyosyono = 4, Val(strBuf(34)), If(dd_jigyosyono = 5, Val(strBuf(44)), If(dd_jigyosyono = 6, Val(strBuf(54)), If(dd_jigyosyono = 7, Val(strBuf(64)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(4)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(14)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(4)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(14)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(24)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(34)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(44)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(54)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(64)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(4)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(14)), 0))))))))))))))))))        'dJ0014   職員数Ⅱ
                            ' Offset 5 of the selected block; pass 12, for example, reads
                            ' dd_tokubetukey2(25).
                            sql = sql & ",J0015 = " & If(dd_jigyosyono = 1, Val(strBuf(5)), If(dd_jigyosyono = 2, Val(strBuf(15)), If(dd_jigyosyono = 3, Val(strBuf(25)), If(dd_jigyosyono = 4, Val(strBuf(35)), If(dd_jigyosyono = 5, Val(strBuf(45)), If(dd_jigyosyono = 6, Val(strBuf(55)), If(dd_jigyosyono = 7, Val(strBuf(65)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(5)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(15)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(5)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(15)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(25)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(35)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(45)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(55)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(65)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(5)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(15)), 0))))))))))))))))))        'dJ0015   延人数
                            sql = sql & ",J0016 = " & If(dd_jigyosyono = 1, Val(strBuf(6)), If(dd_jigyosyono = 2, Val(strBuf(16)), If(dd_jigyosyono = 3, Val(strBuf(26)), If(dd_jigyosyono = 4, Val(strBuf(36)), If(dd_jigyosyono = 5, Val(strBuf(46)), If(dd_jigyosyono = 6, Val(strBuf(56)), If(dd_jigyosyono = 7, Val(strBuf(66)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(6)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(16)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(6)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(16)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(26)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(36)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(46)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(56)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(66)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(6)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(16)), 0))))))))))))))))))        'dJ0016   活動実績Ⅰ(団体数)
                            ' J0017 is stored as the work value divided by 100000; for example
                            ' 1234567 is written as 12.34567.
                            sql = sql & ",J0017 = " & If(dd_jigyosyono = 1, Val(strBuf(7)) / 100000, If(dd_jigyosyono = 2, Val(strBuf(17)) / 100000, If(dd_jigyosyono = 3, Val(strBuf(27)) / 100000, If(dd_jigyosyono = 4, Val(strBuf(37)) / 100000, If(dd_jigyosyono = 5, Val(strBuf(47)) / 100000, If(dd_jigyosyono = 6, Val(strBuf(57)) / 100000, If(dd_jigyosyono = 7, Val(strBuf(67)) / 100000, If(dd_jigyosyono = 8, Val(dd_tokubetukey1(7)) / 100000, If(dd_jigyosyono = 9, Val(dd_tokubetukey1(17)) / 100000, If(dd_jigyosyono = 10, Val(dd_tokubetukey2(7)) / 100000, If(dd_jigyosyono = 11, Val(dd_tokubetukey2(17)) / 100000, If(dd_jigyosyono = 12, Val(dd_tokubetukey2(27)) / 100000, If(dd_jigyosyono = 13, Val(dd_tokubetukey2(37)) / 100000, If(dd_jigyosyono = 14, Val(dd_tokubetukey2(47)) / 100000, If(dd_jigyosyono = 15, Val(dd_tokubetukey2(57)) / 100000, If(dd_jigyosyono = 16, Val(dd_tokubetukey2(67)) / 100000, If(dd_jigyosyono = 17, Val(dd_tokubetukey3(7)) / 100000, If(dd_jigyosyono = 18, Val(dd_tokubetukey3(17)) / 100000, 0))))))))))))))))))        'dJ0017   活動実績Ⅱ(実施人数)
                            ' Offset 8 of the selected block; pass 17, for example, reads
                            ' dd_tokubetukey3(8).
                            sql = sql & ",J0018 = " & If(dd_jigyosyono = 1, Val(strBuf(8)), If(dd_jigyosyono = 2, Val(strBuf(18)), If(dd_jigyosyono = 3, Val(strBuf(28)), If(dd_jigyosyono = 4, Val(strBuf(38)), If(dd_jigyosyono = 5, Val(strBuf(48)), If(dd_jigyosyono = 6, Val(strBuf(58)), If(dd_jigyosyono = 7, Val(strBuf(68)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(8)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(18)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(8)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(18)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(28)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(38)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(48)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(58)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(68)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(8)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(18)), 0))))))))))))))))))        'dJ0018   実施状況(実施機関数)
                            ' Offset 9 is the last field of each block; pass 7 reads strBuf(69),
                            ' the highest strBuf index any pass uses.
                            sql = sql & ",J0019 = " & If(dd_jigyosyono = 1, Val(strBuf(9)), If(dd_jigyosyono = 2, Val(strBuf(19)), If(dd_jigyosyono = 3, Val(strBuf(29)), If(dd_jigyosyono = 4, Val(strBuf(39)), If(dd_jigyosyono = 5, Val(strBuf(49)), If(dd_jigyosyono = 6, Val(strBuf(59)), If(dd_jigyosyono = 7, Val(strBuf(69)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(9)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(19)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(9)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(19)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(29)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(39)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(49)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(59)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(69)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(9)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(19)), 0))))))))))))))))))        'dJ0019   実施状況(会議実施数)
                            '１代表
                            sql = sql & ",SEL = 0"
                            ' Date.Today is written as text in the current culture, in the same
                            ' way as NENDO.
                            sql = sql & ",CDATE = '" & Date.Today & "'"
                            ' The WHERE clause matches on the key alone, so an existing row whose
                            ' other columns differ is still overwritten.
                            sql = sql & " WHERE "
                            ' CHKKEY alone identifies the row, so NENDO, TCD, HCD and DIV are
                            ' rewritten along with the figures.
                            sql = sql & "CHKKEY = '" & SqlText(dd_recno) & "'"

                            ' A result of zero or less from the UPDATE is taken to mean no row has
                            ' this CHKKEY yet, and only then is a row inserted with the same
                            ' values.
                            If dbj.ExecuteSql5(sql) <= 0 Then
                                ' Control reaches here only when the UPDATE reported no changed
                                ' row. The buffer is rebuilt for the INSERT.
                                sql = ""
                                ' The INSERT lists the same columns as the UPDATE's SET; the
                                ' Values part below must follow this column order exactly.
                                sql = sql & "Insert Into JISY08F21E"
                                ' The column list below and the Values list further down pair up
                                ' by position: NENDO, TUKI, TCD, HCD, DIV, CHKKEY, J0001 to J0004,
                                ' J0010, J0011 to J0019, SEL and CDATE.
                                sql = sql & "  ("
                                sql = sql & "NENDO"          'NENDO    年度
                                sql = sql & ",TUKI"          'TUKI     月
                                sql = sql & ",TCD"           'TCD      都道府県コード
                                sql = sql & ",HCD"           'HCD      保険者コード
                                sql = sql & ",DIV"           'DIV      '年度行数
                                sql = sql & ",CHKKEY"        'CHKKEY   ｷｰ
                                sql = sql & ",J0001"         'dJ0001   単位(コード)
                                sql = sql & ",J0002"         'dJ0002   "単位1桁目"
                                sql = sql & ",J0003"         'dJ0003   "単位2桁目"
                                sql = sql & ",J0004"         'dJ0004   "単位3桁目"
                                sql = sql & ",J0010"         'dJ0010   単位名称
                                sql = sql & ",J0011"        'dJ0011   対象者開始年
                                sql = sql & ",J0012"        'dJ0012   対象者終了年
                                sql = sql & ",J0013"        'dJ0013   職員数Ⅰ
                                sql = sql & ",J0014"        'dJ0014   職員数Ⅱ
                                sql = sql & ",J0015"        'dJ0015   延人数
                                sql = sql & ",J0016"        'dJ0016   活動実績Ⅰ(団体数)
                                sql = sql & ",J0017"        'dJ0017   活動実績Ⅱ(実施人数)
                                sql = sql & ",J0018"        'dJ0018   実施状況(実施機関数)
                                sql = sql & ",J0019"        'dJ0019   実施状況(会議実施数)
                                sql = sql & ",SEL"           '１代表
                                sql = sql & ",CDATE"         '作成日
                                sql = sql & ") Values  ("
                                ' The first value is the same quoted date text as the UPDATE's
                                ' NENDO.
                                sql = sql & " '" & dd_key & "'"                                                     'NENDO    年度
                                sql = sql & ", null"                                                                'TUKI     月
                                ' The prefecture number is parsed again here, so a non-numeric
                                ' value would already have thrown while the UPDATE was being
                                ' built.
                                sql = sql & "," & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()                          'TCD      都道府県コード
                                ' The insurer code is padded to three digits here, as in the
                                ' UPDATE.
                                sql = sql & "," & Val(JISYFDW2(2, intI2)).ToString("000")                           'HCD      保険者コード
                                ' DIV is the pass number, as in the UPDATE.
                                sql = sql & "," & CStr(intI)                                                        'DIV      '年度行数
                                sql = sql & ",'" & SqlText(dd_recno) & "'"                                          'CHKKEY   ｷｰ
                                ' This repeats the dd_grs1 selection and writes it trimmed, the
                                ' same value the UPDATE puts in J0001.
                                sql = sql & ", '" & SqlText(If(dd_jigyosyono = 1, strBuf(0), If(dd_jigyosyono = 2, strBuf(10), If(dd_jigyosyono = 3, strBuf(20), If(dd_jigyosyono = 4, strBuf(30), If(dd_jigyosyono = 5, strBuf(40), If(dd_jigyosyono = 6, strBuf(50), If(dd_jigyosyono = 7, strBuf(60), If(dd_jigyosyono = 8, dd_tokubetukey1(0), If(dd_jigyosyono = 9, dd_tokubetukey1(10), If(dd_jigyosyono = 10, dd_tokubetukey2(0), If(dd_jigyosyono = 11, dd_tokubetukey2(10), If(dd_jigyosyono = 12, dd_tokubetukey2(20), If(dd_jigyosyono = 13, dd_tokubetukey2(30), If(dd_jigyosyono = 14, dd_tokubetukey2(40), If(dd_jigyosyono = 15, dd_tokubetukey2(50), If(dd_jigyosyono = 16, dd_tokubetukey2(60), If(dd_jigyosyono = 17, dd_tokubetukey3(0), If(dd_jigyosyono = 18, dd_tokubetukey3(10), " ")))))))))))))))))).Trim) & "'"        'dJ0001   単位(コード)
                                ' From here the INSERT reuses the dd_grs1 chosen before the
                                ' UPDATE, so J0002 to J0004 split the same untrimmed value.
                                sql = sql & ",'" & SqlText(If(dd_grs1.Trim <> "", Mid(dd_grs1, 1, 2).Trim, "")) & "'"               'dJ0002   "単位1桁目"
                                sql = sql & ",'" & SqlText(If(dd_grs1.Trim <> "", Mid(dd_grs1, 3, 2).Trim, "")) & "'"               'dJ0003   "単位2桁目"
                                sql = sql & ",'" & SqlText(If(dd_grs1.Trim <> "", Mid(dd_grs1, 5, 2).Trim, "")) & "'"               'dJ0004   "単位3桁目"

                                '単位略称
                                If strNENDO.Trim <> "" And dd_grs1.Trim <> "" Then
                                    ' This is the same lookup as the UPDATE's J0010 and is run a
                                    ' second time; a blank code again gives an empty string
                                    ' instead.
                                    sql = sql & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & dd_key & "' AND 区分=2 AND CD='" & SqlText(dd_grs1.Trim) & "'")) & "'"  'dJ0010   単位名称
                                Else
                                    sql = sql & ",''"                                                           'dJ0010   単位名称
                                End If

                                ' From here to J0019 the expressions must keep the same
                                ' pass-to-index mapping as their UPDATE counterparts. Otherwise a
                                ' newly inserted row and an updated row would hold different
                                ' figures for the same key.
                                sql = sql & "," & If(dd_jigyosyono = 1, Val(strBuf(1)), If(dd_jigyosyono = 2, Val(strBuf(11)), If(dd_jigyosyono = 3, Val(strBuf(21)), If(dd_jigyosyono = 4, Val(strBuf(31)), If(dd_jigyosyono = 5, Val(strBuf(41)), If(dd_jigyosyono = 6, Val(strBuf(51)), If(dd_jigyosyono = 7, Val(strBuf(61)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(1)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(11)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(1)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(11)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(21)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(31)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(41)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(51)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(61)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(1)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(11)), 0))))))))))))))))))   'dJ0011   対象者開始年
                                sql = sql & "," & If(dd_jigyosyono = 1, Val(strBuf(2)), If(dd_jigyosyono = 2, Val(strBuf(12)), If(dd_jigyosyono = 3, Val(strBuf(22)), If(dd_jigyosyono = 4, Val(strBuf(32)), If(dd_jigyosyono = 5, Val(strBuf(42)), If(dd_jigyosyono = 6, Val(strBuf(52)), If(dd_jigyosyono = 7, Val(strBuf(62)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(2)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(12)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(2)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(12)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(22)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(32)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(42)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(52)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(62)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(2)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(12)), 0))))))))))))))))))  'dJ0012   対象者終了年
                                sql = sql & "," & If(dd_jigyosyono = 1, Val(strBuf(3)), If(dd_jigyosyono = 2, Val(strBuf(13)), If(dd_jigyosyono = 3, Val(strBuf(23)), If(dd_jigyosyono = 4, Val(strBuf(33)), If(dd_jigyosyono = 5, Val(strBuf(43)), If(dd_jigyosyono = 6, Val(strBuf(53)), If(dd_jigyosyono = 7, Val(strBuf(63)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(3)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(13)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(3)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(13)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(23)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(33)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(43)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(53)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(63)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(3)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(13)), 0))))))))))))))))))  'dJ0013   職員数Ⅰ
                                sql = sql & "," & If(dd_jigyosyono = 1, Val(strBuf(4)), If(dd_jigyosyono = 2, Val(strBuf(14)), If(dd_jigyosyono = 3, Val(strBuf(24)), If(dd_jigyosyono = 4, Val(strBuf(34)), If(dd_jigyosyono = 5, Val(strBuf(44)), If(dd_jigyosyono = 6, Val(strBuf(54)), If(dd_jigyosyono = 7, Val(strBuf(64)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(4)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(14)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(4)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(14)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(24)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(34)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(44)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(54)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(64)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(4)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(14)), 0))))))))))))))))))  'dJ0014   職員数Ⅱ
                                sql = sql & "," & If(dd_jigyosyono = 1, Val(strBuf(5)), If(dd_jigyosyono = 2, Val(strBuf(15)), If(dd_jigyosyono = 3, Val(strBuf(25)), If(dd_jigyosyono = 4, Val(strBuf(35)), If(dd_jigyosyono = 5, Val(strBuf(45)), If(dd_jigyosyono = 6, Val(strBuf(55)), If(dd_jigyosyono = 7, Val(strBuf(65)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(5)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(15)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(5)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(15)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(25)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(35)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(45)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(55)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(65)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(5)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(15)), 0))))))))))))))))))   'dJ0015   延人数
                                ' Offset 6 of the selected block, as for the UPDATE's J0016.
                                sql = sql & "," & If(dd_jigyosyono = 1, Val(strBuf(6)), If(dd_jigyosyono = 2, Val(strBuf(16)), If(dd_jigyosyono = 3, Val(strBuf(26)), If(dd_jigyosyono = 4, Val(strBuf(36)), If(dd_jigyosyono = 5, Val(strBuf(46)), If(dd_jigyosyono = 6, Val(strBuf(56)), If(dd_jigyosyono = 7, Val(strBuf(66)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(6)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(16)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(6)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(16)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(26)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(36)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(46)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(56)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(66)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(6)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(16)), 0))))))))))))))))))   'dJ0016   活動実績Ⅰ(団体数)
                                ' The same divide by 100000 as in the UPDATE; for example 250000
                                ' becomes 2.5.
                                sql = sql & "," & If(dd_jigyosyono = 1, Val(strBuf(7)) / 100000, If(dd_jigyosyono = 2, Val(strBuf(17)) / 100000, If(dd_jigyosyono = 3, Val(strBuf(27)) / 100000, If(dd_jigyosyono = 4, Val(strBuf(37)) / 100000, If(dd_jigyosyono = 5, Val(strBuf(47)) / 100000, If(dd_jigyosyono = 6, Val(strBuf(57)) / 100000, If(dd_jigyosyono = 7, Val(strBuf(67)) / 100000, If(dd_jigyosyono = 8, Val(dd_tokubetukey1(7)) / 100000, If(dd_jigyosyono = 9, Val(dd_tokubetukey1(17)) / 100000, If(dd_jigyosyono = 10, Val(dd_tokubetukey2(7)) / 100000, If(dd_jigyosyono = 11, Val(dd_tokubetukey2(17)) / 100000, If(dd_jigyosyono = 12, Val(dd_tokubetukey2(27)) / 100000, If(dd_jigyosyono = 13, Val(dd_tokubetukey2(37)) / 100000, If(dd_jigyosyono = 14, Val(dd_tokubetukey2(47)) / 100000, If(dd_jigyosyono = 15, Val(dd_tokubetukey2(57)) / 100000, If(dd_jigyosyono = 16, Val(dd_tokubetukey2(67)) / 100000, If(dd_jigyosyono = 17, Val(dd_tokubetukey3(7)) / 100000, If(dd_jigyosyono = 18, Val(dd_tokubetukey3(17)) / 100000, 0))))))))))))))))))   'dJ0017   活動実績Ⅱ(実施人数)
                                ' Offset 8 of the selected block, as for the UPDATE's J0018.
                                sql = sql & "," & If(dd_jigyosyono = 1, Val(strBuf(8)), If(dd_jigyosyono = 2, Val(strBuf(18)), If(dd_jigyosyono = 3, Val(strBuf(28)), If(dd_jigyosyono = 4, Val(strBuf(38)), If(dd_jigyosyono = 5, Val(strBuf(48)), If(dd_jigyosyono = 6, Val(strBuf(58)), If(dd_jigyosyono = 7, Val(strBuf(68)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(8)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(18)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(8)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(18)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(28)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(38)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(48)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(58)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(68)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(8)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(18)), 0))))))))))))))))))   'dJ0018   実施状況(実施機関数)
                                sql = sql & "," & If(dd_jigyosyono = 1, Val(strBuf(9)), If(dd_jigyosyono = 2, Val(strBuf(19)), If(dd_jigyosyono = 3, Val(strBuf(29)), If(dd_jigyosyono = 4, Val(strBuf(39)), If(dd_jigyosyono = 5, Val(strBuf(49)), If(dd_jigyosyono = 6, Val(strBuf(59)), If(dd_jigyosyono = 7, Val(strBuf(69)), If(dd_jigyosyono = 8, Val(dd_tokubetukey1(9)), If(dd_jigyosyono = 9, Val(dd_tokubetukey1(19)), If(dd_jigyosyono = 10, Val(dd_tokubetukey2(9)), If(dd_jigyosyono = 11, Val(dd_tokubetukey2(19)), If(dd_jigyosyono = 12, Val(dd_tokubetukey2(29)), If(dd_jigyosyono = 13, Val(dd_tokubetukey2(39)), If(dd_jigyosyono = 14, Val(dd_tokubetukey2(49)), If(dd_jigyosyono = 15, Val(dd_tokubetukey2(59)), If(dd_jigyosyono = 16, Val(dd_tokubetukey2(69)), If(dd_jigyosyono = 17, Val(dd_tokubetukey3(9)), If(dd_jigyosyono = 18, Val(dd_tokubetukey3(19)), 0))))))))))))))))))    'dJ0019   実施状況(会議実施数)
                                '１代表
                                sql = sql & "," & "0"
                                ' The creation date is the same culture-formatted text of today's
                                ' date that the UPDATE writes.
                                sql = sql & ", '" & Date.Today & "'"         '作成日
                                ' Closing the Values list completes the INSERT; its values must
                                ' still number 22, matching the column list.
                                sql = sql & ")"
                                ' Whatever the INSERT returns, the scan goes on with the next work
                                ' row; only an exception stops the run.
                                If dbj.ExecuteSql5(sql) > 0 Then
                                Else
                                End If
                            End If
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' Every failure, including a non-numeric prefecture number, is
            ' rethrown with the method name in front and the original kept as InnerException.
            Throw New Exception("DJIY07024F11 " & ex.Message, ex)
        End Try

        ' The Catch always throws, so this line is reached only after all 18 passes finish. A run
        ' in which no work row matches the filter still returns True.
        DJIY07024F11 = True

    End Function

End Class
