' Copies form Y06031 rows from the shared array JISYFDW2 into table JISY07031. A row is merged
' with its REC 02, 03 and 04 companion records, fetched through ワーク参照1, when three tests pass: its
' field 7 is "Y06031", its field 3 is "01" and its year lies in the given range. Its insurer must
' also be found by ワーク有 in 保険者マスタ for the given prefecture. The merged values go first into an
' UPDATE keyed on a built CHKKEY and, when ExecuteSql5 reports no changed rows, into an INSERT
' with the same columns in the same order. JISYFDW2 must be filled before the call, and exceptions
' are rethrown with the method name in front.
Partial Public Class FPDCLASSjH30

    ''2020/05/12 133860 様式に年度をキーに追加
    Public Function DJIY0603111(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY0603111 = False
        ' The setting reads, the date parsing and every database call sit inside this Try, so any
        ' failure anywhere in the scan ends it and reaches the caller as one wrapped exception
        ' instead of a False result.
        Try
            ' JISYFDW2 is indexed as (field, row): the first dimension picks the field and the
            ' second the row, so GetLength(1) below is the row count. Returning False here is the
            ' only non-exception failure result; an array that exists but holds no usable rows
            ' still ends with True.
            If JISYFDW2 Is Nothing Then
                Return False
            End If

            ' strSQL is reused for both statements of every row: it is cleared before the UPDATE
            ' is built and again before the INSERT, so no text carries over from one statement or
            ' row to the next.
            Dim strSQL As String = ""
            ' Both offsets are read once, before any row is looked at, and added later to the
            ' two-digit prefix of each six-digit date. Convert.ToInt32 turns Nothing into 0, while
            ' text that is not an integer throws and ends the run through the Catch before
            ' anything is written.
            Dim w和暦西暦変換変数 As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変換変数", ""))
            ' This second offset is used for date prefixes below 20 and the first one for prefixes
            ' of 20 and above; the choice is made separately for each date field of each row in
            ' the date handling below.
            Dim w和暦西暦変数年 As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変数年", ""))
            '和暦変換結果  
            Dim w和暦 As String = ""

            ' Rows are visited in array order. Because the UPDATE matches on CHKKEY alone, a later
            ' row that builds the same key overwrites what an earlier row wrote in this same run,
            ' so the last matching row wins.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1            'データ件数分ループ
                ' The first row whose field 0 is Nothing or empty ends the scan: rows after it are
                ' never read even if they hold data, so the filled rows must be packed at the
                ' front of the second dimension.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' Field 0 is read as a year counted from 2000: "19" gives 2019 and "20190101". Val
                ' reads leading digits only, so "19a" also gives 2019 and non-numeric text gives
                ' 0, that is "20000101". Month and day are fixed at 01, so the value is never
                ' blank.
                Dim 生年月日 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' Date.Parse turns "2019/01/01" into a Date, and assigning it to a String stores
                ' the Date's text in the current culture rather than the slash input. That text is
                ' compared with the range, written to NENDO and used in every 附表事業名 lookup, so all
                ' of them depend on the same format.
                Dim w年度 As String = Date.Parse(生年月日.Substring(0, 4) & "/" & 生年月日.Substring(4, 2) & "/" & 生年月日.Substring(6, 2))
                ' The range test compares strings, not dates, so g開始年度 and g終了年度 must be given in
                ' the same text form as w年度; both ends are inclusive. A row failing any of the
                ' three tests is skipped with no query and no write.
                If JISYFDW2(7, i) = "Y06031" And
                               JISYFDW2(3, i) = "01" And
                              w年度 >= g開始年度 And w年度 <= g終了年度 Then             ''年度

                    ' The prefecture written to TCD and built into CHKKEY comes from the parameter
                    ' for every row; the row's own field 1 is used only in the conditions that
                    ' fetch the REC 02, 03 and 04 companion records.
                    Dim wﾄﾄﾞｳﾌｹﾝ As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                             ''道府県
                    '保険者は抽出時にセットされている
                    Dim w全年度 As String = "00"                                      ''全年度
                    ' Year 2019, prefecture "13" and insurer "001" give "2019000000" & "13" & "001"
                    ' & "00" = "20190000001300100". Date.Parse(w年度) reads back the culture text made
                    ' at 25, so it needs the same culture. The insurer code goes into the key as
                    ' three digits, so "5" and "005" give the same key.
                    Dim wCHKKEY As String = Date.Parse(w年度).ToString("yyyy") & "000000" & wﾄﾄﾞｳﾌｹﾝ & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(w全年度).ToString("00")


                    ' Fields 9 and 14 shorter than six characters, or Nothing, count as blank.
                    ' Only the first six characters are used: a two-digit prefix followed by four
                    ' digits that become the month and day.
                    Dim wbuff0012 As String = If(Len(JISYFDW2(9, i)) >= 6, JISYFDW2(9, i).Substring(0, 6), "")                    '追加年月日
                    ' A date field shorter than six characters leaves the buffer empty and skips
                    ' the offset choice; w和暦 then keeps the value set by an earlier date or row,
                    ' which has no effect because an empty buffer also makes the converted date
                    ' blank.
                    If wbuff0012 <> "" Then
                        ' The first two characters choose the offset: "19xxxx" takes 和暦西暦変数年,
                        ' while "20xxxx" or any higher prefix takes 和暦西暦変換変数. Non-digit prefixes
                        ' give 0 through Val and so take the lower branch.
                        If Val(wbuff0012.Substring(0, 2)) >= 20 Then
                            w和暦 = w和暦西暦変換変数
                        Else
                            w和暦 = w和暦西暦変数年
                        End If
                    End If
                    ' The offset is added to the year part: with offset S, "300415" gives S×10000
                    ' + 300415 = (S+30)×10000 + 415, so the year is S+30, the month 04 and the day
                    ' 15. "00000000" pads the sum to eight digits; a blank or "000000" buffer
                    ' gives an empty string instead.
                    Dim wSQL0012 As String = If(wbuff0012.Trim = "" Or wbuff0012.Trim = "000000", "", (Val(w和暦) * 10000 + Val(wbuff0012)).ToString("00000000"))
                    ' The eight digits are cut into year, month and day and parsed. An impossible
                    ' date such as month 13 throws FormatException, which ends the whole scan
                    ' through the Catch. The parsed Date is stored as culture text and later
                    ' quoted into the SQL.
                    Dim wSQL0012s As String = If(wbuff0012.Trim = "" Or wbuff0012.Trim = "000000", "", Date.Parse(wSQL0012.Substring(0, 4) & "/" & wSQL0012.Substring(4, 2) & "/" & wSQL0012.Substring(6, 2)))
                    ' Field 14 goes through the same steps as field 9. The offset is chosen again
                    ' from this field's own prefix, so the two dates of one row can use different
                    ' offsets.
                    Dim wbuff0021 As String = If(Len(JISYFDW2(14, i)) >= 6, JISYFDW2(14, i).Substring(0, 6), "")                    '有効年月日
                    ' As for field 9, an empty buffer leaves w和暦 untouched, and the blank check
                    ' below keeps the stale value from reaching the SQL.
                    If wbuff0021 <> "" Then
                        ' Prefix 20 or above selects 和暦西暦変換変数; anything below, including a
                        ' non-numeric prefix, selects 和暦西暦変数年.
                        If Val(wbuff0021.Substring(0, 2)) >= 20 Then
                            w和暦 = w和暦西暦変換変数
                        Else
                            w和暦 = w和暦西暦変数年
                        End If
                    End If
                    ' Same arithmetic as for field 9: with offset S, "051231" gives (S+5)×10000 +
                    ' 1231, so year S+5, month 12, day 31, padded to eight digits.
                    Dim wSQL0021 As String = If(wbuff0021.Trim = "" Or wbuff0021.Trim = "000000", "", (Val(w和暦) * 10000 + Val(wbuff0021)).ToString("00000000"))
                    ' A value such as "300230" passes the blank and all-zero checks but names a
                    ' day that does not exist, so Date.Parse throws and no further rows are
                    ' processed.
                    Dim wSQL0021s As String = If(wbuff0021.Trim = "" Or wbuff0021.Trim = "000000", "", Date.Parse(wSQL0021.Substring(0, 4) & "/" & wSQL0021.Substring(4, 2) & "/" & wSQL0021.Substring(6, 2)))

                    ' The nine codes for groups 11 to 19 sit seven fields apart, at 19, 26, 33 and
                    ' so on up to 75, and each is followed by its six numeric fields. A Nothing
                    ' code makes the .Trim tests in the statement building throw
                    ' NullReferenceException, so blank codes must arrive as empty strings.
                    Dim w中分類1101 As String = JISYFDW2(19, i)                                   '中分類1101
                    ' These copies are used for the two-character pieces and the name lookups; the
                    ' raw code columns read JISYFDW2 directly, so the copy and the raw column
                    ' always hold the same text.
                    Dim w中分類1201 As String = JISYFDW2(26, i)                                   '中分類1201
                    Dim w中分類1301 As String = JISYFDW2(33, i)                                   '中分類1301
                    Dim w中分類1401 As String = JISYFDW2(40, i)                                   '中分類1401
                    Dim w中分類1501 As String = JISYFDW2(47, i)                                   '中分類1501
                    Dim w中分類1601 As String = JISYFDW2(54, i)                                   '中分類1601
                    Dim w中分類1701 As String = JISYFDW2(61, i)                                   '中分類1701
                    Dim w中分類1801 As String = JISYFDW2(68, i)                                   '中分類1801
                    Dim w中分類1901 As String = JISYFDW2(75, i)                                   '中分類1901

                    ' ワーク有 gets the raw insurer text, 保険者マスタ, HCD and a condition made from the
                    ' prefecture parameter and SEL=1. Only when it returns True is anything
                    ' fetched or written for the row, so insurers it does not find are skipped
                    ' without an error.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        ' The REC=02 companion is matched on the row's raw field 0 text (such as
                        ' "19", not the four-digit year), field 1 and field 2, with i + 1 passed
                        ' as the last argument. Its indices 0 to 11 feed the J12 and J20 totals
                        ' and the rest feed eight seven-value groups.
                        Dim wb全年度() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06031 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The eight codes for groups 20 to 27 are at indices 12, 19, 26 and so on
                        ' up to 61, seven apart like the row fields; each code is followed by its
                        ' six values at the next six indices.
                        Dim w中分類2001 As String = wb全年度(12)        '中分類2001
                        Dim w中分類2101 As String = wb全年度(19)        '中分類2101
                        Dim w中分類2201 As String = wb全年度(26)        '中分類2201
                        Dim w中分類2301 As String = wb全年度(33)        '中分類2301
                        Dim w中分類2401 As String = wb全年度(40)        '中分類2401
                        Dim w中分類2501 As String = wb全年度(47)        '中分類2501
                        Dim w中分類2601 As String = wb全年度(54)        '中分類2601
                        ' Index 61 is the last code in the REC=02 array, and its values at 62 to
                        ' 67 are the highest indices read, so a shorter array throws
                        ' IndexOutOfRangeException and ends the run; a Nothing result throws
                        ' NullReferenceException.
                        Dim w中分類2701 As String = wb全年度(61)        '中分類2701

                        ' The REC=03 companion, matched the same way, supplies the ninth J20
                        ' group: element 0 is its code and elements 1 to 6 its values, so the
                        ' array must have at least seven elements.
                        Dim w小分類2001() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06031 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' w任意入力主保険者名 is element 0 of the REC=03 array, the same value written to
                        ' J200109. Below it is split and looked up exactly like the other codes,
                        ' so a non-blank one shorter than six characters gives shorter or empty parts.
                        Dim w任意入力主保険者名 As String = w小分類2001(0)        '任意入力主保険者名
                        ' The REC=04 companion gives ten values, elements 0 to 9, written in order
                        ' to J2201 through J2218; the column numbers skip values but the indices
                        ' do not.
                        Dim w都道府県内保険者別() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06031 AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The UPDATE rewrites every column of the matched row, including NENDO,
                        ' TCD, HCD and CHKKEY itself, so the stored row reflects the latest source
                        ' row with that key and keeps nothing from earlier writes.
                        strSQL = ""
                        strSQL += "UPDATE JISY07031"
                        strSQL += "   SET "
                        ' NENDO gets the quoted culture text of the Date built from field 0, and
                        ' TUKI is set to null on every write of this form.
                        strSQL += "NENDO = '" & w年度 & "'"                                                                             ''年度
                        strSQL += ",TUKI = null"                                                                                        ''月
                        ' TCD and HCD are unquoted, so the statement carries them as numeric
                        ' literals, not text; the parameter therefore has to be plain digits, or
                        ' the SQL fails and the run ends.
                        strSQL += ",TCD = " & wﾄﾄﾞｳﾌｹﾝ                                                                                  ''道府県
                        ' Val("5").ToString("000") gives "005"; padding makes "5" and "005" write
                        ' the same insurer value.
                        strSQL += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")                                                       ''保険者
                        ' DIV is set to the literal 00, which matches the "00" tail built into
                        ' CHKKEY.
                        strSQL += ",DIV = 00"                                                                                           ''データ区分
                        ' CHKKEY is both assigned here and used in the WHERE clause, so the UPDATE
                        ' finds the row by the same key it writes back; SqlText is applied before
                        ' quoting, as for the other text columns.
                        strSQL += ",CHKKEY = '" & SqlText(wCHKKEY) & "'"                                                                         ''照合用キー
                        ' Numeric fields go through Val, so a blank or Nothing field is stored as
                        ' 0 rather than NULL, "1,200" is stored as 1 because Val stops at the
                        ' comma, and " 1 2" is stored as 12 because Val skips spaces.
                        strSQL += ",J0011 = " & Val(JISYFDW2(8, i))                                                                    ''（01）処理年度（初年度）
                        ' An empty or all-zero added date becomes SQL NULL; any other date is the
                        ' quoted culture text from wSQL0012s. Because the buffer is exactly six
                        ' characters, the untrimmed "000000" test here is equivalent to the
                        ' trimmed one used when the date was built.
                        strSQL += ",J0012 = " & If(wbuff0012.Trim = "" Or wbuff0012 = "000000", "NULL", "'" & wSQL0012s & "'")                         ''（01）追加年月日
                        strSQL += ",J0015 = " & Val(JISYFDW2(10, i))                                                                   ''（01-2）処理年度（最終年度）
                        strSQL += ",J0019 = " & Val(JISYFDW2(12, i))                                                                   ''（02）備蓄状況
                        strSQL += ",J0020 = " & Val(JISYFDW2(13, i))                                                                   ''（02-2）備蓄有効数
                        ' The valid-until date follows the same rule as the added date: blank or
                        ' "000000" in field 14 gives NULL, anything else the quoted culture text
                        ' from wSQL0021s.
                        strSQL += ",J0021 = " & If(wbuff0021.Trim = "" Or wbuff0021 = "000000", "NULL", "'" & wSQL0021s & "'")                         ''（02）備蓄有効年月日
                        strSQL += ",J0024 = " & Val(JISYFDW2(15, i))                                                                   ''（04）登録人員
                        strSQL += ",J1021 = " & Val(JISYFDW2(17, i))                                                                   ''（10）経費総額
                        strSQL += ",J1031 = " & Val(JISYFDW2(18, i))                                                                   ''（10-2）ＩＣＴ活用割合
                        ' Group 11 reads field 19 as its code and fields 20 to 25 as its values.
                        ' The raw code goes to J100101 untrimmed, while the name lookup trims it,
                        ' so leading spaces shift the pieces below but do not change the looked-up
                        ' name.
                        strSQL += ",J100101 = '" & SqlText(JISYFDW2(19, i)) & "'"                                                                    ''（11）中分類1101分類コード(連番)1
                        ' A code that is not blank is split into two-character parts, and
                        ' shorter text gives shorter or empty parts. "010203" is split into "01",
                        ' "02" and "03".
                        strSQL += ",J100201 = '" & SqlText(If(w中分類1101.Trim <> "", Mid(w中分類1101, 1, 2), "")) & "'"                         ''（11）中分類1101分類コード(小分類)2
                        ' Mid counts from 1, so the pieces start at characters 1, 3 and 5; a code
                        ' longer than six characters loses its seventh character onward in the
                        ' piece columns but keeps it in the raw column and in the lookup key.
                        strSQL += ",J100301 = '" & SqlText(If(w中分類1101.Trim <> "", Mid(w中分類1101, 3, 2), "")) & "'"                         ''（11）中分類1101分類コード(食事の種類)3
                        strSQL += ",J100401 = '" & SqlText(If(w中分類1101.Trim <> "", Mid(w中分類1101, 5, 2), "")) & "'"                         ''（11）中分類1101分類コード(技法)4
                        ' 生年月日 was built as eight characters and is never blank, so this test
                        ' depends on the code alone; a blank code skips the 附表事業名 query instead of
                        ' searching with an empty CD.
                        If 生年月日.Trim <> "" And w中分類1101.Trim <> "" Then
                            ' The name is read from 附表事業名 with NENDO equal to the culture text of
                            ' w年度, 区分=2 and the trimmed code; whatever Refer returns is passed
                            ' through SqlText and quoted, so a code absent from the table does not
                            ' stop the write.
                            strSQL += ",J104001 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1101.Trim) & "'")) & "'"
                        Else
                            ' A blank code stores an empty string in the name column, not NULL,
                            ' matching the empty pieces written above it.
                            strSQL += ",J104001 = ''"
                        End If                                                                           ''（11）中分類事業名称1
                        ' Fields 20 to 25 fill the six value columns in this order; columns J1043
                        ' and J1046 of the group are not part of the statement, so their stored
                        ' contents are left as the table has them.
                        strSQL += ",J104101 = " & Val(JISYFDW2(20, i))                                                                 ''（11）中分類対象機関数1
                        strSQL += ",J104201 = " & Val(JISYFDW2(21, i))                                                                 ''（11）中分類補助対象経費1
                        ' Only the base amount is scaled: Val gives a Double, and dividing by
                        ' 100000 turns "2500000" into 25 and "1234567" into 12.34567, written
                        ' without rounding; a blank field gives 0.
                        strSQL += ",J104401 = " & Val(JISYFDW2(22, i)) / 100000                                                                 ''（11）中分類補助金交付基準額1
                        strSQL += ",J104501 = " & Val(JISYFDW2(23, i))                                                                 ''（11）中分類補助率分子1
                        strSQL += ",J104701 = " & Val(JISYFDW2(24, i))                                                                 ''（11）中分類補助金額1
                        strSQL += ",J104801 = " & Val(JISYFDW2(25, i))                                                                 ''（11）中分類都道府県補助額1
                        ' Group 12 repeats the layout seven fields further on: code in field 26,
                        ' values in fields 27 to 32, with field 29 as the one divided by 100000.
                        strSQL += ",J100102 = '" & SqlText(JISYFDW2(26, i)) & "'"                                                                    ''（12）中分類1201分類コード(連番)1
                        strSQL += ",J100202 = '" & SqlText(If(w中分類1201.Trim <> "", Mid(w中分類1201, 1, 2), "")) & "'"                         ''（12）中分類1201分類コード(小分類)2
                        strSQL += ",J100302 = '" & SqlText(If(w中分類1201.Trim <> "", Mid(w中分類1201, 3, 2), "")) & "'"                         ''（12）中分類1201分類コード(食事の種類)3
                        strSQL += ",J100402 = '" & SqlText(If(w中分類1201.Trim <> "", Mid(w中分類1201, 5, 2), "")) & "'"                         ''（12）中分類1201分類コード(技法)4
                        ' Like group 11, the name is only queried when field 26 has non-blank
                        ' text; the trimmed code is the CD and w年度 the NENDO.
                        If 生年月日.Trim <> "" And w中分類1201.Trim <> "" Then
                            strSQL += ",J104002 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1201.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J104002 = ''"
                        End If                                                                           ''（12）中分類事業名称1
                        strSQL += ",J104102 = " & Val(JISYFDW2(27, i))                                                                 ''（12）中分類対象機関数2
                        strSQL += ",J104202 = " & Val(JISYFDW2(28, i))                                                                 ''（12）中分類補助対象経費2
                        strSQL += ",J104402 = " & Val(JISYFDW2(29, i)) / 100000                                                                 ''（12）中分類補助金交付基準額2
                        strSQL += ",J104502 = " & Val(JISYFDW2(30, i))                                                                 ''（12）中分類補助率分子2
                        strSQL += ",J104702 = " & Val(JISYFDW2(31, i))                                                                 ''（12）中分類補助金額2
                        strSQL += ",J104802 = " & Val(JISYFDW2(32, i))                                                                 ''（12）中分類都道府県補助額2
                        ' Group 13 takes field 33 as its code and fields 34 to 39 as its values;
                        ' field 36 is scaled, so "750000" is stored as 7.5.
                        strSQL += ",J100103 = '" & SqlText(JISYFDW2(33, i)) & "'"                                                                    ''（13）中分類1301分類コード(連番)1
                        strSQL += ",J100203 = '" & SqlText(If(w中分類1301.Trim <> "", Mid(w中分類1301, 1, 2), "")) & "'"                         ''（13）中分類1301分類コード(小分類)2
                        strSQL += ",J100303 = '" & SqlText(If(w中分類1301.Trim <> "", Mid(w中分類1301, 3, 2), "")) & "'"                         ''（13）中分類1301分類コード(食事の種類)3
                        strSQL += ",J100403 = '" & SqlText(If(w中分類1301.Trim <> "", Mid(w中分類1301, 5, 2), "")) & "'"                         ''（13）中分類1301分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類1301.Trim <> "" Then
                            strSQL += ",J104003 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1301.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J104003 = ''"
                        End If                                                                           ''（13）中分類事業名称1
                        strSQL += ",J104103 = " & Val(JISYFDW2(34, i))                                                                 ''（13）中分類対象機関数3
                        strSQL += ",J104203 = " & Val(JISYFDW2(35, i))                                                                 ''（13）中分類補助対象経費3
                        strSQL += ",J104403 = " & Val(JISYFDW2(36, i)) / 100000                                                                 ''（13）中分類補助金交付基準額3
                        strSQL += ",J104503 = " & Val(JISYFDW2(37, i))                                                                 ''（13）中分類補助率分子3
                        strSQL += ",J104703 = " & Val(JISYFDW2(38, i))                                                                 ''（13）中分類補助金額3
                        strSQL += ",J104803 = " & Val(JISYFDW2(39, i))                                                                 ''（13）中分類都道府県補助額3
                        ' Group 14 uses field 40 as its code and fields 41 to 46 as values, with
                        ' field 43 scaled. If field 40 is Nothing, the .Trim test for the pieces
                        ' throws and the run ends.
                        strSQL += ",J100104 = '" & SqlText(JISYFDW2(40, i)) & "'"                                                                    ''（14）中分類1401分類コード(連番)1
                        strSQL += ",J100204 = '" & SqlText(If(w中分類1401.Trim <> "", Mid(w中分類1401, 1, 2), "")) & "'"                         ''（14）中分類1401分類コード(小分類)2
                        strSQL += ",J100304 = '" & SqlText(If(w中分類1401.Trim <> "", Mid(w中分類1401, 3, 2), "")) & "'"                         ''（14）中分類1401分類コード(食事の種類)3
                        strSQL += ",J100404 = '" & SqlText(If(w中分類1401.Trim <> "", Mid(w中分類1401, 5, 2), "")) & "'"                         ''（14）中分類1401分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類1401.Trim <> "" Then
                            strSQL += ",J104004 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1401.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J104004 = ''"
                        End If                                                                           ''（14）中分類事業名称1
                        strSQL += ",J104104 = " & Val(JISYFDW2(41, i))                                                                 ''（14）中分類対象機関数4
                        strSQL += ",J104204 = " & Val(JISYFDW2(42, i))                                                                 ''（14）中分類補助対象経費4
                        strSQL += ",J104404 = " & Val(JISYFDW2(43, i)) / 100000                                                                 ''（14）中分類補助金交付基準額4
                        strSQL += ",J104504 = " & Val(JISYFDW2(44, i))                                                                 ''（14）中分類補助率分子4
                        strSQL += ",J104704 = " & Val(JISYFDW2(45, i))                                                                 ''（14）中分類補助金額4
                        strSQL += ",J104804 = " & Val(JISYFDW2(46, i))                                                                 ''（14）中分類都道府県補助額4
                        ' Group 15: code in field 47, values in 48 to 53, field 50 scaled, so
                        ' "500000" is stored as 5.
                        strSQL += ",J100105 = '" & SqlText(JISYFDW2(47, i)) & "'"                                                                    ''（15）中分類1501分類コード(連番)1
                        strSQL += ",J100205 = '" & SqlText(If(w中分類1501.Trim <> "", Mid(w中分類1501, 1, 2), "")) & "'"                         ''（15）中分類1501分類コード(小分類)2
                        strSQL += ",J100305 = '" & SqlText(If(w中分類1501.Trim <> "", Mid(w中分類1501, 3, 2), "")) & "'"                         ''（15）中分類1501分類コード(食事の種類)3
                        strSQL += ",J100405 = '" & SqlText(If(w中分類1501.Trim <> "", Mid(w中分類1501, 5, 2), "")) & "'"                         ''（15）中分類1501分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類1501.Trim <> "" Then
                            strSQL += ",J104005 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1501.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J104005 = ''"
                        End If                                                                           ''（15）中分類事業名称1
                        strSQL += ",J104105 = " & Val(JISYFDW2(48, i))                                                                 ''（15）中分類対象機関数5
                        strSQL += ",J104205 = " & Val(JISYFDW2(49, i))                                                                 ''（15）中分類補助対象経費5
                        strSQL += ",J104405 = " & Val(JISYFDW2(50, i)) / 100000                                                                 ''（15）中分類補助金交付基準額5
                        strSQL += ",J104505 = " & Val(JISYFDW2(51, i))                                                                 ''（15）中分類補助率分子5
                        strSQL += ",J104705 = " & Val(JISYFDW2(52, i))                                                                 ''（15）中分類補助金額5
                        strSQL += ",J104805 = " & Val(JISYFDW2(53, i))                                                                 ''（15）中分類都道府県補助額5
                        ' Group 16: code in field 54, values in 55 to 60, field 57 scaled. A
                        ' four-character code such as "0703" gives the pieces "07", "03" and an
                        ' empty third piece.
                        strSQL += ",J100106 = '" & SqlText(JISYFDW2(54, i)) & "'"                                                                    ''（16）中分類1601分類コード(連番)1
                        strSQL += ",J100206 = '" & SqlText(If(w中分類1601.Trim <> "", Mid(w中分類1601, 1, 2), "")) & "'"                         ''（16）中分類1601分類コード(小分類)2
                        strSQL += ",J100306 = '" & SqlText(If(w中分類1601.Trim <> "", Mid(w中分類1601, 3, 2), "")) & "'"                         ''（16）中分類1601分類コード(食事の種類)3
                        strSQL += ",J100406 = '" & SqlText(If(w中分類1601.Trim <> "", Mid(w中分類1601, 5, 2), "")) & "'"                         ''（16）中分類1601分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類1601.Trim <> "" Then
                            strSQL += ",J104006 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1601.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J104006 = ''"
                        End If                                                                           ''（16）中分類事業名称1
                        strSQL += ",J104106 = " & Val(JISYFDW2(55, i))                                                                 ''（16）中分類対象機関数6
                        strSQL += ",J104206 = " & Val(JISYFDW2(56, i))                                                                 ''（16）中分類補助対象経費6
                        strSQL += ",J104406 = " & Val(JISYFDW2(57, i)) / 100000                                                                 ''（16）中分類補助金交付基準額6
                        strSQL += ",J104506 = " & Val(JISYFDW2(58, i))                                                                 ''（16）中分類補助率分子6
                        strSQL += ",J104706 = " & Val(JISYFDW2(59, i))                                                                 ''（16）中分類補助金額6
                        strSQL += ",J104806 = " & Val(JISYFDW2(60, i))                                                                 ''（16）中分類都道府県補助額6
                        ' Group 17: code in field 61, values in 62 to 67, field 64 divided by
                        ' 100000 before it is written.
                        strSQL += ",J100107 = '" & SqlText(JISYFDW2(61, i)) & "'"                                                                    ''（17）中分類1701分類コード(連番)1
                        strSQL += ",J100207 = '" & SqlText(If(w中分類1701.Trim <> "", Mid(w中分類1701, 1, 2), "")) & "'"                         ''（17）中分類1701分類コード(小分類)2
                        strSQL += ",J100307 = '" & SqlText(If(w中分類1701.Trim <> "", Mid(w中分類1701, 3, 2), "")) & "'"                         ''（17）中分類1701分類コード(食事の種類)3
                        strSQL += ",J100407 = '" & SqlText(If(w中分類1701.Trim <> "", Mid(w中分類1701, 5, 2), "")) & "'"                         ''（17）中分類1701分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類1701.Trim <> "" Then
                            strSQL += ",J104007 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1701.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J104007 = ''"
                        End If                                                                           ''（17）中分類事業名称1
                        strSQL += ",J104107 = " & Val(JISYFDW2(62, i))                                                                 ''（17）中分類対象機関数7
                        strSQL += ",J104207 = " & Val(JISYFDW2(63, i))                                                                 ''（17）中分類補助対象経費7
                        strSQL += ",J104407 = " & Val(JISYFDW2(64, i)) / 100000                                                                 ''（17）中分類補助金交付基準額7
                        strSQL += ",J104507 = " & Val(JISYFDW2(65, i))                                                                 ''（17）中分類補助率分子7
                        strSQL += ",J104707 = " & Val(JISYFDW2(66, i))                                                                 ''（17）中分類補助金額7
                        strSQL += ",J104807 = " & Val(JISYFDW2(67, i))                                                                 ''（17）中分類都道府県補助額7
                        ' Group 18: code in field 68, values in 69 to 74, field 71 scaled.
                        strSQL += ",J100108 = '" & SqlText(JISYFDW2(68, i)) & "'"                                                                    ''（18）中分類1801分類コード(連番)1
                        strSQL += ",J100208 = '" & SqlText(If(w中分類1801.Trim <> "", Mid(w中分類1801, 1, 2), "")) & "'"                         ''（18）中分類1801分類コード(小分類)2
                        strSQL += ",J100308 = '" & SqlText(If(w中分類1801.Trim <> "", Mid(w中分類1801, 3, 2), "")) & "'"                         ''（18）中分類1801分類コード(食事の種類)3
                        strSQL += ",J100408 = '" & SqlText(If(w中分類1801.Trim <> "", Mid(w中分類1801, 5, 2), "")) & "'"                         ''（18）中分類1801分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類1801.Trim <> "" Then
                            strSQL += ",J104008 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1801.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J104008 = ''"
                        End If                                                                           ''（18）中分類事業名称1
                        strSQL += ",J104108 = " & Val(JISYFDW2(69, i))                                                                 ''（18）中分類対象機関数8
                        strSQL += ",J104208 = " & Val(JISYFDW2(70, i))                                                                 ''（18）中分類補助対象経費8
                        strSQL += ",J104408 = " & Val(JISYFDW2(71, i)) / 100000                                                                 ''（18）中分類補助金交付基準額8
                        strSQL += ",J104508 = " & Val(JISYFDW2(72, i))                                                                 ''（18）中分類補助率分子8
                        strSQL += ",J104708 = " & Val(JISYFDW2(73, i))                                                                 ''（18）中分類補助金額8
                        strSQL += ",J104808 = " & Val(JISYFDW2(74, i))                                                                 ''（18）中分類都道府県補助額8
                        ' Group 19 is the last group read from the row: code in field 75, values
                        ' in 76 to 81, field 78 scaled.
                        strSQL += ",J100109 = '" & SqlText(JISYFDW2(75, i)) & "'"                                                                    ''（19）中分類1901分類コード(連番)1
                        strSQL += ",J100209 = '" & SqlText(If(w中分類1901.Trim <> "", Mid(w中分類1901, 1, 2), "")) & "'"                         ''（19）中分類1901分類コード(小分類)2
                        strSQL += ",J100309 = '" & SqlText(If(w中分類1901.Trim <> "", Mid(w中分類1901, 3, 2), "")) & "'"                         ''（19）中分類1901分類コード(食事の種類)3
                        strSQL += ",J100409 = '" & SqlText(If(w中分類1901.Trim <> "", Mid(w中分類1901, 5, 2), "")) & "'"                         ''（19）中分類1901分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類1901.Trim <> "" Then
                            strSQL += ",J104009 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1901.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J104009 = ''"
                        End If                            ''（19）中分類事業名称1

                        ' Fields 76 to 81 are the highest row fields read, so JISYFDW2 needs at
                        ' least 82 entries in its first dimension or this access throws and ends
                        ' the run.
                        strSQL += ",J104109 = " & Val(JISYFDW2(76, i))                                                                 ''（19）中分類対象機関数9
                        strSQL += ",J104209 = " & Val(JISYFDW2(77, i))                                                                 ''（19）中分類補助対象経費9
                        strSQL += ",J104409 = " & Val(JISYFDW2(78, i)) / 100000                                                                 ''（19）中分類補助金交付基準額9
                        strSQL += ",J104509 = " & Val(JISYFDW2(79, i))                                                                 ''（19）中分類補助率分子9
                        strSQL += ",J104709 = " & Val(JISYFDW2(80, i))                                                                 ''（19）中分類補助金額9
                        strSQL += ",J104809 = " & Val(JISYFDW2(81, i))                                                                 ''（19）中分類都道府県補助額9
                        ' From here the values come from the REC=02 companion, not from the row:
                        ' indices 0 to 11 fill J1201 through J2031 in order, each through Val, so
                        ' blanks become 0.
                        strSQL += ",J1201 = " & Val(wb全年度(0))                                    ''（12-0）備蓄倉庫数
                        strSQL += ",J1202 = " & Val(wb全年度(1))                                    ''（12-0）食料
                        strSQL += ",J1205 = " & Val(wb全年度(2))                                    ''（12-0）飲料水
                        strSQL += ",J1207 = " & Val(wb全年度(3))                                    ''（12-0）哺乳瓶
                        strSQL += ",J1208 = " & Val(wb全年度(4))                                    ''（12-0）副食
                        strSQL += ",J1211 = " & Val(wb全年度(5))                                    ''（12-0）毛布
                        strSQL += ",J1212 = " & Val(wb全年度(6))                                    ''（12-0）トイレットペーパー
                        strSQL += ",J1215 = " & Val(wb全年度(7))                                    ''（12-0）簡易トイレ
                        strSQL += ",J1217 = " & Val(wb全年度(8))                                    ''（12-0）乳幼児用おむつ
                        strSQL += ",J1218 = " & Val(wb全年度(9))                                    ''（12-0）マスク
                        ' Indices 10 and 11 finish the twelve leading values; the code groups in
                        ' this array begin directly after them at index 12.
                        strSQL += ",J2021 = " & Val(wb全年度(10))                                    ''（20）その他食料
                        strSQL += ",J2031 = " & Val(wb全年度(11))                                    ''（20-2）その他食料
                        ' The J20 block repeats the J10 layout with REC=02 as its source: group 20
                        ' has its code at index 12 and values at 13 to 18, with index 15 scaled.
                        strSQL += ",J200101 = '" & SqlText(wb全年度(12)) & "'"                                            ''（20）中分類2001分類コード(連番)1
                        strSQL += ",J200201 = '" & SqlText(If(w中分類2001.Trim <> "", Mid(w中分類2001, 1, 2), "")) & "'"                        ''（20）中分類2001分類コード(小分類)2
                        strSQL += ",J200301 = '" & SqlText(If(w中分類2001.Trim <> "", Mid(w中分類2001, 3, 2), "")) & "'"                        ''（20）中分類2001分類コード(食事の種類)3
                        strSQL += ",J200401 = '" & SqlText(If(w中分類2001.Trim <> "", Mid(w中分類2001, 5, 2), "")) & "'"                        ''（20）中分類2001分類コード(技法)4
                        ' The name lookup uses the same 附表事業名 table, year text and 区分=2 as the J10
                        ' codes, so a code gets the same name whichever block it appears in.
                        If 生年月日.Trim <> "" And w中分類2001.Trim <> "" Then
                            strSQL += ",J204001 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2001.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J204001 = ''"
                        End If                                                                           ''（20）中分類事業名称1

                        ' Indices 13 to 18 map to the six value columns; index 15 is divided by
                        ' 100000, so "100000" is stored as 1.
                        strSQL += ",J204101 = " & Val(wb全年度(13))                                    ''（20）中分類対象機関数1
                        strSQL += ",J204201 = " & Val(wb全年度(14))                                    ''（20）中分類補助対象経費1
                        strSQL += ",J204401 = " & Val(wb全年度(15)) / 100000                                    ''（20）中分類補助金交付基準額1
                        strSQL += ",J204501 = " & Val(wb全年度(16))                                    ''（20）中分類補助率分子1
                        strSQL += ",J204701 = " & Val(wb全年度(17))                                    ''（20）中分類補助金額1
                        strSQL += ",J204801 = " & Val(wb全年度(18))                                    ''（20）中分類都道府県補助額1
                        ' Group 21 takes its code from index 19 and its values from 20 to 25,
                        ' index 22 scaled.
                        strSQL += ",J200102 = '" & SqlText(wb全年度(19)) & "'"                                            ''（21）中分類2101分類コード(連番)1
                        strSQL += ",J200202 = '" & SqlText(If(w中分類2101.Trim <> "", Mid(w中分類2101, 1, 2), "")) & "'"                        ''（21）中分類2101分類コード(小分類)2
                        strSQL += ",J200302 = '" & SqlText(If(w中分類2101.Trim <> "", Mid(w中分類2101, 3, 2), "")) & "'"                        ''（21）中分類2101分類コード(食事の種類)3
                        strSQL += ",J200402 = '" & SqlText(If(w中分類2101.Trim <> "", Mid(w中分類2101, 5, 2), "")) & "'"                        ''（21）中分類2101分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類2101.Trim <> "" Then
                            strSQL += ",J204002 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2101.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J204002 = ''"
                        End If                                                                           ''（21）中分類事業名称1

                        strSQL += ",J204102 = " & Val(wb全年度(20))                                                                 ''（21）中分類対象機関数2
                        strSQL += ",J204202 = " & Val(wb全年度(21))                                                                 ''（21）中分類補助対象経費2
                        strSQL += ",J204402 = " & Val(wb全年度(22)) / 100000                                                                 ''（21）中分類補助金交付基準額2
                        strSQL += ",J204502 = " & Val(wb全年度(23))                                                                 ''（21）中分類補助率分子2
                        strSQL += ",J204702 = " & Val(wb全年度(24))                                                                 ''（21）中分類補助金額2
                        strSQL += ",J204802 = " & Val(wb全年度(25))                                                                 ''（21）中分類都道府県補助額2
                        ' Group 22: code at index 26, values 27 to 32, index 29 scaled.
                        strSQL += ",J200103 = '" & SqlText(wb全年度(26)) & "'"                                            ''（22）中分類2201分類コード(連番)1
                        strSQL += ",J200203 = '" & SqlText(If(w中分類2201.Trim <> "", Mid(w中分類2201, 1, 2), "")) & "'"                        ''（22）中分類2201分類コード(小分類)2
                        strSQL += ",J200303 = '" & SqlText(If(w中分類2201.Trim <> "", Mid(w中分類2201, 3, 2), "")) & "'"                        ''（22）中分類2201分類コード(食事の種類)3
                        strSQL += ",J200403 = '" & SqlText(If(w中分類2201.Trim <> "", Mid(w中分類2201, 5, 2), "")) & "'"                        ''（22）中分類2201分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類2201.Trim <> "" Then
                            strSQL += ",J204003 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2201.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J204003 = ''"
                        End If                                                                           ''（22）中分類事業名称1

                        strSQL += ",J204103 = " & Val(wb全年度(27))                                                                 ''（22）中分類対象機関数3
                        strSQL += ",J204203 = " & Val(wb全年度(28))                                                                 ''（22）中分類補助対象経費3
                        strSQL += ",J204403 = " & Val(wb全年度(29)) / 100000                                                                 ''（22）中分類補助金交付基準額3
                        strSQL += ",J204503 = " & Val(wb全年度(30))                                                                 ''（22）中分類補助率分子3
                        strSQL += ",J204703 = " & Val(wb全年度(31))                                                                 ''（22）中分類補助金額3
                        strSQL += ",J204803 = " & Val(wb全年度(32))                                                                 ''（22）中分類都道府県補助額3
                        ' Group 23: code at index 33, values 34 to 39, index 36 scaled.
                        strSQL += ",J200104 = '" & SqlText(wb全年度(33)) & "'"                                            ''（23）中分類2301分類コード(連番)1
                        strSQL += ",J200204 = '" & SqlText(If(w中分類2301.Trim <> "", Mid(w中分類2301, 1, 2), "")) & "'"                        ''（23）中分類2301分類コード(小分類)2
                        strSQL += ",J200304 = '" & SqlText(If(w中分類2301.Trim <> "", Mid(w中分類2301, 3, 2), "")) & "'"                        ''（23）中分類2301分類コード(食事の種類)3
                        strSQL += ",J200404 = '" & SqlText(If(w中分類2301.Trim <> "", Mid(w中分類2301, 5, 2), "")) & "'"                        ''（23）中分類2301分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類2301.Trim <> "" Then
                            strSQL += ",J204004 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2301.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J204004 = ''"
                        End If                                                                           ''（23）中分類事業名称1

                        strSQL += ",J204104 = " & Val(wb全年度(34))                                                                 ''（23）中分類対象機関数4
                        strSQL += ",J204204 = " & Val(wb全年度(35))                                                                 ''（23）中分類補助対象経費4
                        strSQL += ",J204404 = " & Val(wb全年度(36)) / 100000                                                                 ''（23）中分類補助金交付基準額4
                        strSQL += ",J204504 = " & Val(wb全年度(37))                                                                 ''（23）中分類補助率分子4
                        strSQL += ",J204704 = " & Val(wb全年度(38))                                                                 ''（23）中分類補助金額4
                        strSQL += ",J204804 = " & Val(wb全年度(39))                                                                 ''（23）中分類都道府県補助額4
                        ' Group 24: code at index 40, values 41 to 46, index 43 scaled.
                        strSQL += ",J200105 = '" & SqlText(wb全年度(40)) & "'"                                            ''（24）中分類2401分類コード(連番)1
                        strSQL += ",J200205 = '" & SqlText(If(w中分類2401.Trim <> "", Mid(w中分類2401, 1, 2), "")) & "'"                        ''（24）中分類2401分類コード(小分類)2
                        strSQL += ",J200305 = '" & SqlText(If(w中分類2401.Trim <> "", Mid(w中分類2401, 3, 2), "")) & "'"                        ''（24）中分類2401分類コード(食事の種類)3
                        strSQL += ",J200405 = '" & SqlText(If(w中分類2401.Trim <> "", Mid(w中分類2401, 5, 2), "")) & "'"                        ''（24）中分類2401分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類2401.Trim <> "" Then
                            strSQL += ",J204005 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2401.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J204005 = ''"
                        End If                                                                           ''（24）中分類事業名称1

                        strSQL += ",J204105 = " & Val(wb全年度(41))                                                                 ''（24）中分類対象機関数5
                        strSQL += ",J204205 = " & Val(wb全年度(42))                                                                 ''（24）中分類補助対象経費5
                        strSQL += ",J204405 = " & Val(wb全年度(43)) / 100000                                                                 ''（24）中分類補助金交付基準額5
                        strSQL += ",J204505 = " & Val(wb全年度(44))                                                                 ''（24）中分類補助率分子5
                        strSQL += ",J204705 = " & Val(wb全年度(45))                                                                 ''（24）中分類補助金額5
                        strSQL += ",J204805 = " & Val(wb全年度(46))                                                                 ''（24）中分類都道府県補助額5
                        ' Group 25: code at index 47, values 48 to 53, index 50 scaled.
                        strSQL += ",J200106 = '" & SqlText(wb全年度(47)) & "'"                                            ''（25）中分類2501分類コード(連番)1
                        strSQL += ",J200206 = '" & SqlText(If(w中分類2501.Trim <> "", Mid(w中分類2501, 1, 2), "")) & "'"                        ''（25）中分類2501分類コード(小分類)2
                        strSQL += ",J200306 = '" & SqlText(If(w中分類2501.Trim <> "", Mid(w中分類2501, 3, 2), "")) & "'"                        ''（25）中分類2501分類コード(食事の種類)3
                        strSQL += ",J200406 = '" & SqlText(If(w中分類2501.Trim <> "", Mid(w中分類2501, 5, 2), "")) & "'"                        ''（25）中分類2501分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類2501.Trim <> "" Then
                            strSQL += ",J204006 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2501.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J204006 = ''"
                        End If                                                                           ''（25）中分類事業名称1

                        strSQL += ",J204106 = " & Val(wb全年度(48))                                                                 ''（25）中分類対象機関数6
                        strSQL += ",J204206 = " & Val(wb全年度(49))                                                                 ''（25）中分類補助対象経費6
                        strSQL += ",J204406 = " & Val(wb全年度(50)) / 100000                                                                 ''（25）中分類補助金交付基準額6
                        strSQL += ",J204506 = " & Val(wb全年度(51))                                                                 ''（25）中分類補助率分子6
                        strSQL += ",J204706 = " & Val(wb全年度(52))                                                                 ''（25）中分類補助金額6
                        strSQL += ",J204806 = " & Val(wb全年度(53))                                                                 ''（25）中分類都道府県補助額6
                        ' Group 26: code at index 54, values 55 to 60, index 57 scaled.
                        strSQL += ",J200107 = '" & SqlText(wb全年度(54)) & "'"                                            ''（26）中分類2601分類コード(連番)1
                        strSQL += ",J200207 = '" & SqlText(If(w中分類2601.Trim <> "", Mid(w中分類2601, 1, 2), "")) & "'"                        ''（26）中分類2601分類コード(小分類)2
                        strSQL += ",J200307 = '" & SqlText(If(w中分類2601.Trim <> "", Mid(w中分類2601, 3, 2), "")) & "'"                        ''（26）中分類2601分類コード(食事の種類)3
                        strSQL += ",J200407 = '" & SqlText(If(w中分類2601.Trim <> "", Mid(w中分類2601, 5, 2), "")) & "'"                        ''（26）中分類2601分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類2601.Trim <> "" Then
                            strSQL += ",J204007 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2601.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J204007 = ''"
                        End If                                                                           ''（26）中分類事業名称1

                        strSQL += ",J204107 = " & Val(wb全年度(55))                                                                 ''（26）中分類対象機関数7
                        strSQL += ",J204207 = " & Val(wb全年度(56))                                                                 ''（26）中分類補助対象経費7
                        strSQL += ",J204407 = " & Val(wb全年度(57)) / 100000                                                                 ''（26）中分類補助金交付基準額7
                        strSQL += ",J204507 = " & Val(wb全年度(58))                                                                 ''（26）中分類補助率分子7
                        strSQL += ",J204707 = " & Val(wb全年度(59))                                                                 ''（26）中分類補助金額7
                        strSQL += ",J204807 = " & Val(wb全年度(60))                                                                 ''（26）中分類都道府県補助額7
                        ' Group 27 is the last one fed by REC=02: code at index 61, values 62 to
                        ' 67, index 64 scaled.
                        strSQL += ",J200108 = '" & SqlText(wb全年度(61)) & "'"                                            ''（27）中分類2701分類コード(連番)1
                        strSQL += ",J200208 = '" & SqlText(If(w中分類2701.Trim <> "", Mid(w中分類2701, 1, 2), "")) & "'"                        ''（27）中分類2701分類コード(小分類)2
                        strSQL += ",J200308 = '" & SqlText(If(w中分類2701.Trim <> "", Mid(w中分類2701, 3, 2), "")) & "'"                        ''（27）中分類2701分類コード(食事の種類)3
                        strSQL += ",J200408 = '" & SqlText(If(w中分類2701.Trim <> "", Mid(w中分類2701, 5, 2), "")) & "'"                        ''（27）中分類2701分類コード(技法)4
                        If 生年月日.Trim <> "" And w中分類2701.Trim <> "" Then
                            strSQL += ",J204008 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2701.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J204008 = ''"
                        End If                                                                           ''（27）中分類事業名称1

                        strSQL += ",J204108 = " & Val(wb全年度(62))                                                                 ''（27）中分類対象機関数8
                        strSQL += ",J204208 = " & Val(wb全年度(63))                                                                 ''（27）中分類補助対象経費8
                        strSQL += ",J204408 = " & Val(wb全年度(64)) / 100000                                                                 ''（27）中分類補助金交付基準額8
                        strSQL += ",J204508 = " & Val(wb全年度(65))                                                                 ''（27）中分類補助率分子8
                        strSQL += ",J204708 = " & Val(wb全年度(66))                                                                 ''（27）中分類補助金額8
                        strSQL += ",J204808 = " & Val(wb全年度(67))                                                                 ''（27）中分類都道府県補助額8
                        ' Unlike the other J20 groups, this ninth group takes nothing from REC=02:
                        ' its code and its six values come from the REC=03 array, so REC=03 feeds
                        ' only the columns from J200109 to J204809.
                        strSQL += ",J200109 = '" & SqlText(w小分類2001(0)) & "'"                                            ''（27）中分類1901分類コード(連番)1
                        strSQL += ",J200209 = '" & SqlText(If(w任意入力主保険者名.Trim <> "", Mid(w任意入力主保険者名, 1, 2), "")) & "'"        ''（27）中分類1901分類コード(小分類)2
                        strSQL += ",J200309 = '" & SqlText(If(w任意入力主保険者名.Trim <> "", Mid(w任意入力主保険者名, 3, 2), "")) & "'"        ''（27）中分類1901分類コード(食事の種類)3
                        strSQL += ",J200409 = '" & SqlText(If(w任意入力主保険者名.Trim <> "", Mid(w任意入力主保険者名, 5, 2), "")) & "'"        ''（27）中分類1901分類コード(技法)4
                        If 生年月日.Trim <> "" And w任意入力主保険者名.Trim <> "" Then
                            strSQL += ",J204009 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w任意入力主保険者名.Trim) & "'")) & "'"
                        Else
                            strSQL += ",J204009 = ''"
                        End If                                                                           ''（27）中分類事業名称1

                        ' Elements 1 to 6 of the REC=03 array fill the six value columns; element
                        ' 3 is scaled, so "3000000" is stored as 30.
                        strSQL += ",J204109 = " & Val(w小分類2001(1))                                                                 ''（27）中分類対象機関数9
                        strSQL += ",J204209 = " & Val(w小分類2001(2))                                                                 ''（27）中分類補助対象経費9
                        strSQL += ",J204409 = " & Val(w小分類2001(3)) / 100000                                                                 ''（27）中分類補助金交付基準額9
                        strSQL += ",J204509 = " & Val(w小分類2001(4))                                                                 ''（27）中分類補助率分子9
                        strSQL += ",J204709 = " & Val(w小分類2001(5))                                                                 ''（27）中分類補助金額9
                        strSQL += ",J204809 = " & Val(w小分類2001(6))                                                                 ''（27）中分類都道府県補助額9
                        ' Each REC=04 value goes through Val, so blank entries store 0; unlike the
                        ' base amounts, none of these ten values is scaled.
                        strSQL += ",J2201 = " & Val(w都道府県内保険者別(0))
                        strSQL += ",J2202 = " & Val(w都道府県内保険者別(1))
                        strSQL += ",J2205 = " & Val(w都道府県内保険者別(2))
                        strSQL += ",J2207 = " & Val(w都道府県内保険者別(3))
                        strSQL += ",J2208 = " & Val(w都道府県内保険者別(4))
                        strSQL += ",J2211 = " & Val(w都道府県内保険者別(5))
                        strSQL += ",J2212 = " & Val(w都道府県内保険者別(6))
                        strSQL += ",J2215 = " & Val(w都道府県内保険者別(7))
                        strSQL += ",J2217 = " & Val(w都道府県内保険者別(8))
                        strSQL += ",J2218 = " & Val(w都道府県内保険者別(9))

                        ' SEL is reset to 0 whenever this method writes the row, so any selection
                        ' flag held in JISY07031 is cleared by a rewrite.
                        strSQL += ",SEL = 0"
                        ' Date.Today is quoted as culture text; because its time is midnight, VB's
                        ' Date-to-String conversion writes the date alone.
                        strSQL += ",CDATE = '" & Date.Today & "'"
                        strSQL += " WHERE "
                        ' The WHERE clause uses the same SqlText-processed key as the SET clause,
                        ' so the UPDATE touches only rows already carrying this key and leaves the
                        ' key as it was.
                        strSQL += "CHKKEY = '" & SqlText(wCHKKEY) & "'"           ''照合用キー
                        ' The result is treated as a count of changed rows: zero or less means no
                        ' row has this key yet, so the INSERT below creates it. On later runs the
                        ' same key is updated instead of inserted again, as long as the key is
                        ' built the same way.
                        If dbj.ExecuteSql5(strSQL) <= 0 Then             ''INSERT
                            ' Clearing strSQL keeps the UPDATE text out of the INSERT statement
                            ' built next.
                            strSQL = ""
                            ' The column list and the Values list must stay in the same order, one
                            ' for one; adding or moving a column means changing the SET clause,
                            ' this list and the Values list together.
                            strSQL += "Insert Into JISY07031"
                            strSQL += "  ("
                            strSQL += "NENDO"                            ''年度
                            strSQL += ",TUKI"                            ''月
                            strSQL += ",TCD"                             ''道府県
                            strSQL += ",HCD"                             ''保険者
                            strSQL += ",DIV"                             ''データ区分
                            strSQL += ",CHKKEY"                          ''照合用キー
                            strSQL += ",J0011"                           ''（01）処理年度（初年度）
                            strSQL += ",J0012"                           ''（01）追加年月日
                            strSQL += ",J0015"                           ''（01-2）処理年度（最終年度）
                            strSQL += ",J0019"                           ''（02）備蓄状況
                            strSQL += ",J0020"                           ''（02-2）備蓄有効数
                            strSQL += ",J0021"                           ''（02）備蓄有効年月日
                            strSQL += ",J0024"                           ''（04）登録人員
                            strSQL += ",J1021"                           ''（10）経費総額
                            strSQL += ",J1031"                           ''（10-2）ＩＣＴ活用割合
                            ' Each group is listed as raw code, three pieces, name, then its six
                            ' values, the same order in which the Values list appends them.
                            strSQL += ",J100101"                                    ''（11）中分類1101分類コード(連番)1
                            strSQL += ",J100201"                        ''（11）中分類1101分類コード(小分類)2
                            strSQL += ",J100301"                        ''（11）中分類1101分類コード(食事の種類)3
                            strSQL += ",J100401"                        ''（11）中分類1101分類コード(技法)4
                            strSQL += ",J104001"                                           ''（11）中分類事業名称1
                            strSQL += ",J104101"                           ''（11）中分類対象機関数1
                            strSQL += ",J104201"                           ''（11）中分類補助対象経費1
                            strSQL += ",J104401"                           ''（11）中分類補助金交付基準額1
                            strSQL += ",J104501"                           ''（11）中分類補助率分子1
                            strSQL += ",J104701"                           ''（11）中分類補助金額1
                            strSQL += ",J104801"                           ''（11）中分類都道府県補助額1
                            strSQL += ",J100102"                                    ''（12）中分類1201分類コード(連番)1
                            strSQL += ",J100202"                        ''（12）中分類1201分類コード(小分類)2
                            strSQL += ",J100302"                        ''（12）中分類1201分類コード(食事の種類)3
                            strSQL += ",J100402"                        ''（12）中分類1201分類コード(技法)4
                            strSQL += ",J104002"                                           ''（12）中分類事業名称1
                            strSQL += ",J104102"                           ''（12）中分類対象機関数2
                            strSQL += ",J104202"                           ''（12）中分類補助対象経費2
                            strSQL += ",J104402"                           ''（12）中分類補助金交付基準額2
                            strSQL += ",J104502"                           ''（12）中分類補助率分子2
                            strSQL += ",J104702"                           ''（12）中分類補助金額2
                            strSQL += ",J104802"                           ''（12）中分類都道府県補助額2
                            strSQL += ",J100103"                                    ''（13）中分類1301分類コード(連番)1
                            strSQL += ",J100203"                        ''（13）中分類1301分類コード(小分類)2
                            strSQL += ",J100303"                        ''（13）中分類1301分類コード(食事の種類)3
                            strSQL += ",J100403"                        ''（13）中分類1301分類コード(技法)4
                            strSQL += ",J104003"                                           ''（13）中分類事業名称1
                            strSQL += ",J104103"                           ''（13）中分類対象機関数3
                            strSQL += ",J104203"                           ''（13）中分類補助対象経費3
                            strSQL += ",J104403"                           ''（13）中分類補助金交付基準額3
                            strSQL += ",J104503"                           ''（13）中分類補助率分子3
                            strSQL += ",J104703"                           ''（13）中分類補助金額3
                            strSQL += ",J104803"                           ''（13）中分類都道府県補助額3
                            strSQL += ",J100104"                                    ''（14）中分類1401分類コード(連番)1
                            strSQL += ",J100204"                        ''（14）中分類1401分類コード(小分類)2
                            strSQL += ",J100304"                        ''（14）中分類1401分類コード(食事の種類)3
                            strSQL += ",J100404"                        ''（14）中分類1401分類コード(技法)4
                            strSQL += ",J104004"                                           ''（14）中分類事業名称1
                            strSQL += ",J104104"                           ''（14）中分類対象機関数4
                            strSQL += ",J104204"                           ''（14）中分類補助対象経費4
                            strSQL += ",J104404"                           ''（14）中分類補助金交付基準額4
                            strSQL += ",J104504"                           ''（14）中分類補助率分子4
                            strSQL += ",J104704"                           ''（14）中分類補助金額4
                            strSQL += ",J104804"                           ''（14）中分類都道府県補助額4
                            strSQL += ",J100105"                                    ''（15）中分類1501分類コード(連番)1
                            strSQL += ",J100205"                        ''（15）中分類1501分類コード(小分類)2
                            strSQL += ",J100305"                        ''（15）中分類1501分類コード(食事の種類)3
                            strSQL += ",J100405"                        ''（15）中分類1501分類コード(技法)4
                            strSQL += ",J104005"                                           ''（15）中分類事業名称1
                            strSQL += ",J104105"                           ''（15）中分類対象機関数5
                            strSQL += ",J104205"                           ''（15）中分類補助対象経費5
                            strSQL += ",J104405"                           ''（15）中分類補助金交付基準額5
                            strSQL += ",J104505"                           ''（15）中分類補助率分子5
                            strSQL += ",J104705"                           ''（15）中分類補助金額5
                            strSQL += ",J104805"                           ''（15）中分類都道府県補助額5
                            strSQL += ",J100106"                                    ''（16）中分類1601分類コード(連番)1
                            strSQL += ",J100206"                        ''（16）中分類1601分類コード(小分類)2
                            strSQL += ",J100306"                        ''（16）中分類1601分類コード(食事の種類)3
                            strSQL += ",J100406"                        ''（16）中分類1601分類コード(技法)4
                            strSQL += ",J104006"                                           ''（16）中分類事業名称1
                            strSQL += ",J104106"                           ''（16）中分類対象機関数6
                            strSQL += ",J104206"                           ''（16）中分類補助対象経費6
                            strSQL += ",J104406"                           ''（16）中分類補助金交付基準額6
                            strSQL += ",J104506"                           ''（16）中分類補助率分子6
                            strSQL += ",J104706"                           ''（16）中分類補助金額6
                            strSQL += ",J104806"                           ''（16）中分類都道府県補助額6
                            strSQL += ",J100107"                                    ''（17）中分類1701分類コード(連番)1
                            strSQL += ",J100207"                        ''（17）中分類1701分類コード(小分類)2
                            strSQL += ",J100307"                        ''（17）中分類1701分類コード(食事の種類)3
                            strSQL += ",J100407"                        ''（17）中分類1701分類コード(技法)4
                            strSQL += ",J104007"                                           ''（17）中分類事業名称1
                            strSQL += ",J104107"                           ''（17）中分類対象機関数7
                            strSQL += ",J104207"                           ''（17）中分類補助対象経費7
                            strSQL += ",J104407"                           ''（17）中分類補助金交付基準額7
                            strSQL += ",J104507"                           ''（17）中分類補助率分子7
                            strSQL += ",J104707"                           ''（17）中分類補助金額7
                            strSQL += ",J104807"                           ''（17）中分類都道府県補助額7
                            strSQL += ",J100108"                                    ''（18）中分類1801分類コード(連番)1
                            strSQL += ",J100208"                        ''（18）中分類1801分類コード(小分類)2
                            strSQL += ",J100308"                        ''（18）中分類1801分類コード(食事の種類)3
                            strSQL += ",J100408"                        ''（18）中分類1801分類コード(技法)4
                            strSQL += ",J104008"                                           ''（18）中分類事業名称1
                            strSQL += ",J104108"                           ''（18）中分類対象機関数8
                            strSQL += ",J104208"                           ''（18）中分類補助対象経費8
                            strSQL += ",J104408"                           ''（18）中分類補助金交付基準額8
                            strSQL += ",J104508"                           ''（18）中分類補助率分子8
                            strSQL += ",J104708"                           ''（18）中分類補助金額8
                            strSQL += ",J104808"                           ''（18）中分類都道府県補助額8
                            strSQL += ",J100109"                                    ''（19）中分類1901分類コード(連番)1
                            strSQL += ",J100209"                       ''（19）中分類1901分類コード(小分類)2
                            strSQL += ",J100309"                       ''（19）中分類1901分類コード(食事の種類)3
                            strSQL += ",J100409"                       ''（19）中分類1901分類コード(技法)4
                            strSQL += ",J104009"                                          ''（19）中分類事業名称1
                            strSQL += ",J104109"                           ''（19）中分類対象機関数9
                            strSQL += ",J104209"                           ''（19）中分類補助対象経費9
                            strSQL += ",J104409"                           ''（19）中分類補助金交付基準額9
                            strSQL += ",J104509"                           ''（19）中分類補助率分子9
                            strSQL += ",J104709"                           ''（19）中分類補助金額9
                            strSQL += ",J104809"                           ''（19）中分類都道府県補助額9
                            ' The twelve totals from REC=02 come after the nine J10 groups, in the
                            ' same order as their indices 0 to 11 in the Values list.
                            strSQL += ",J1201"                        ''（12-0）備蓄倉庫数
                            strSQL += ",J1202"                        ''（12-0）食料
                            strSQL += ",J1205"                        ''（12-0）飲料水
                            strSQL += ",J1207"                        ''（12-0）哺乳瓶
                            strSQL += ",J1208"                        ''（12-0）副食
                            strSQL += ",J1211"                        ''（12-0）毛布
                            strSQL += ",J1212"                        ''（12-0）トイレットペーパー
                            strSQL += ",J1215"                        ''（12-0）簡易トイレ
                            strSQL += ",J1217"                        ''（12-0）乳幼児用おむつ
                            strSQL += ",J1218"                        ''（12-0）マスク
                            strSQL += ",J2021"                        ''（20）その他食料
                            strSQL += ",J2031"                        ''（20-2）その他食料
                            ' The eight J20 groups fed by REC=02 follow, then the ninth fed by
                            ' REC=03, then the ten J22 values from REC=04.
                            strSQL += ",J200101"                      ''（20）中分類2001分類コード(連番)1
                            strSQL += ",J200201"                      ''（20）中分類2001分類コード(小分類)2
                            strSQL += ",J200301"                      ''（20）中分類2001分類コード(食事の種類)3
                            strSQL += ",J200401"                      ''（20）中分類2001分類コード(技法)4
                            strSQL += ",J204001"                                           ''（20）中分類事業名称1
                            strSQL += ",J204101"                           ''（20）中分類対象機関数1
                            strSQL += ",J204201"                           ''（20）中分類補助対象経費1
                            strSQL += ",J204401"                           ''（20）中分類補助金交付基準額1
                            strSQL += ",J204501"                           ''（20）中分類補助率分子1
                            strSQL += ",J204701"                           ''（20）中分類補助金額1
                            strSQL += ",J204801"                           ''（20）中分類都道府県補助額1
                            strSQL += ",J200102"                      ''（21）中分類2101分類コード(連番)1
                            strSQL += ",J200202"                      ''（21）中分類2101分類コード(小分類)2
                            strSQL += ",J200302"                      ''（21）中分類2101分類コード(食事の種類)3
                            strSQL += ",J200402"                      ''（21）中分類2101分類コード(技法)4
                            strSQL += ",J204002"                                           ''（21）中分類事業名称1
                            strSQL += ",J204102"                           ''（21）中分類対象機関数2
                            strSQL += ",J204202"                           ''（21）中分類補助対象経費2
                            strSQL += ",J204402"                           ''（21）中分類補助金交付基準額2
                            strSQL += ",J204502"                           ''（21）中分類補助率分子2
                            strSQL += ",J204702"                           ''（21）中分類補助金額2
                            strSQL += ",J204802"                           ''（21）中分類都道府県補助額2
                            strSQL += ",J200103"                      ''（22）中分類2201分類コード(連番)1
                            strSQL += ",J200203"                      ''（22）中分類2201分類コード(小分類)2
                            strSQL += ",J200303"                      ''（22）中分類2201分類コード(食事の種類)3
                            strSQL += ",J200403"                      ''（22）中分類2201分類コード(技法)4
                            strSQL += ",J204003"                                           ''（22）中分類事業名称1
                            strSQL += ",J204103"                           ''（22）中分類対象機関数3
                            strSQL += ",J204203"                           ''（22）中分類補助対象経費3
                            strSQL += ",J204403"                           ''（22）中分類補助金交付基準額3
                            strSQL += ",J204503"                           ''（22）中分類補助率分子3
                            strSQL += ",J204703"                           ''（22）中分類補助金額3
                            strSQL += ",J204803"                           ''（22）中分類都道府県補助額3
                            strSQL += ",J200104"                      ''（23）中分類2301分類コード(連番)1
                            strSQL += ",J200204"                      ''（23）中分類2301分類コード(小分類)2
                            strSQL += ",J200304"                      ''（23）中分類2301分類コード(食事の種類)3
                            strSQL += ",J200404"                      ''（23）中分類2301分類コード(技法)4
                            strSQL += ",J204004"                                           ''（23）中分類事業名称1
                            strSQL += ",J204104"                           ''（23）中分類対象機関数4
                            strSQL += ",J204204"                           ''（23）中分類補助対象経費4
                            strSQL += ",J204404"                           ''（23）中分類補助金交付基準額4
                            strSQL += ",J204504"                           ''（23）中分類補助率分子4
                            strSQL += ",J204704"                           ''（23）中分類補助金額4
                            strSQL += ",J204804"                           ''（23）中分類都道府県補助額4
                            strSQL += ",J200105"                      ''（24）中分類2401分類コード(連番)1
                            strSQL += ",J200205"                      ''（24）中分類2401分類コード(小分類)2
                            strSQL += ",J200305"                      ''（24）中分類2401分類コード(食事の種類)3
                            strSQL += ",J200405"                      ''（24）中分類2401分類コード(技法)4
                            strSQL += ",J204005"                                           ''（24）中分類事業名称1
                            strSQL += ",J204105"                           ''（24）中分類対象機関数5
                            strSQL += ",J204205"                           ''（24）中分類補助対象経費5
                            strSQL += ",J204405"                           ''（24）中分類補助金交付基準額5
                            strSQL += ",J204505"                           ''（24）中分類補助率分子5
                            strSQL += ",J204705"                           ''（24）中分類補助金額5
                            strSQL += ",J204805"                           ''（24）中分類都道府県補助額5
                            strSQL += ",J200106"                      ''（25）中分類2501分類コード(連番)1
                            strSQL += ",J200206"                      ''（25）中分類2501分類コード(小分類)2
                            strSQL += ",J200306"                      ''（25）中分類2501分類コード(食事の種類)3
                            strSQL += ",J200406"                      ''（25）中分類2501分類コード(技法)4
                            strSQL += ",J204006"                                           ''（25）中分類事業名称1
                            strSQL += ",J204106"                           ''（25）中分類対象機関数6
                            strSQL += ",J204206"                           ''（25）中分類補助対象経費6
                            strSQL += ",J204406"                           ''（25）中分類補助金交付基準額6
                            strSQL += ",J204506"                           ''（25）中分類補助率分子6
                            strSQL += ",J204706"                           ''（25）中分類補助金額6
                            strSQL += ",J204806"                           ''（25）中分類都道府県補助額6
                            strSQL += ",J200107"                      ''（26）中分類2601分類コード(連番)1
                            strSQL += ",J200207"                      ''（26）中分類2601分類コード(小分類)2
                            strSQL += ",J200307"                      ''（26）中分類2601分類コード(食事の種類)3
                            strSQL += ",J200407"                      ''（26）中分類2601分類コード(技法)4
                            strSQL += ",J204007"                                           ''（26）中分類事業名称1
                            strSQL += ",J204107"                           ''（26）中分類対象機関数7
                            strSQL += ",J204207"                           ''（26）中分類補助対象経費7
                            strSQL += ",J204407"                           ''（26）中分類補助金交付基準額7
                            strSQL += ",J204507"                           ''（26）中分類補助率分子7
                            strSQL += ",J204707"                           ''（26）中分類補助金額7
                            strSQL += ",J204807"                           ''（26）中分類都道府県補助額7
                            strSQL += ",J200108"                      ''（27）中分類2701分類コード(連番)1
                            strSQL += ",J200208"                      ''（27）中分類2701分類コード(小分類)2
                            strSQL += ",J200308"                      ''（27）中分類2701分類コード(食事の種類)3
                            strSQL += ",J200408"                      ''（27）中分類2701分類コード(技法)4
                            strSQL += ",J204008"                                          ''（27）中分類事業名称1
                            strSQL += ",J204108"                          ''（27）中分類対象機関数8
                            strSQL += ",J204208"                          ''（27）中分類補助対象経費8
                            strSQL += ",J204408"                          ''（27）中分類補助金交付基準額8
                            strSQL += ",J204508"                          ''（27）中分類補助率分子8
                            strSQL += ",J204708"                          ''（27）中分類補助金額8
                            strSQL += ",J204808"                          ''（27）中分類都道府県補助額8
                            ' These seven columns receive the REC=03 code, its pieces, its
                            ' looked-up name and its six values.
                            strSQL += ",J200109"                      ''（27）中分類1901分類コード(連番)1
                            strSQL += ",J200209"                            ''（27）中分類1901分類コード(小分類)2
                            strSQL += ",J200309"                            ''（27）中分類1901分類コード(食事の種類)3
                            strSQL += ",J200409"                            ''（27）中分類1901分類コード(技法)4
                            strSQL += ",J204009"                                          ''（27）中分類事業名称1
                            strSQL += ",J204109"                          ''（27）中分類対象機関数9
                            strSQL += ",J204209"                          ''（27）中分類補助対象経費9
                            strSQL += ",J204409"                          ''（27）中分類補助金交付基準額9
                            strSQL += ",J204509"                          ''（27）中分類補助率分子9
                            strSQL += ",J204709"                          ''（27）中分類補助金額9
                            strSQL += ",J204809"                          ''（27）中分類都道府県補助額9
                            ' The J22 columns take REC=04 elements 0 to 9 in this order.
                            strSQL += ",J2201"
                            strSQL += ",J2202"
                            strSQL += ",J2205"
                            strSQL += ",J2207"
                            strSQL += ",J2208"
                            strSQL += ",J2211"
                            strSQL += ",J2212"
                            strSQL += ",J2215"
                            strSQL += ",J2217"
                            strSQL += ",J2218"
                            ' SEL and CDATE close the list and are the last two values appended.
                            strSQL += ",SEL"                             ''SELECT
                            strSQL += ",CDATE"                           ''登録日付
                            ' From here each appended value belongs to the column at the same
                            ' position in the list above; every value after the first starts with
                            ' a comma, so one missing or extra value shifts every later column.
                            strSQL += ") Values  ("
                            ' The values repeat the expressions of the SET clause, so an inserted
                            ' row holds exactly what the UPDATE would have written for the same
                            ' source row.
                            strSQL += " '" & w年度 & "'"                                                                ''年度
                            ' TUKI is null in the inserted row, as in the UPDATE.
                            strSQL += ", null"                                                                      ''月
                            ' The prefecture parameter is appended unquoted, as in the SET clause.
                            strSQL += "," & wﾄﾄﾞｳﾌｹﾝ                                                                  ''道府県
                            ' HCD is padded to three digits but unquoted, so it is a numeric
                            ' literal here; CHKKEY keeps the padding as text.
                            strSQL += "," & Val(JISYFDW2(2, i)).ToString("000")                                       ''保険者
                            ' The data division value 00 matches the "00" ending of the key.
                            strSQL += "," & "00"                                                                     ''データ区分
                            ' The key is written here so that the next run's UPDATE can find this
                            ' row.
                            strSQL += ",'" & SqlText(wCHKKEY) & "'"                                                          ''照合用キー
                            ' Val turns blank fields into 0 here just as in the UPDATE.
                            strSQL += "," & Val(JISYFDW2(8, i))                                                      ''（01）処理年度（初年度）
                            ' Blank or "000000" gives NULL; any other value is the quoted culture
                            ' date text.
                            strSQL += "," & If(wbuff0012.Trim = "" Or wbuff0012 = "000000", "NULL", "'" & wSQL0012s & "'")                          ''（01）追加年月日
                            strSQL += "," & Val(JISYFDW2(10, i))                                                     ''（01-2）処理年度（最終年度）
                            strSQL += "," & Val(JISYFDW2(12, i))                                                     ''（02）備蓄状況
                            strSQL += "," & Val(JISYFDW2(13, i))                                                     ''（02-2）備蓄有効数
                            ' Field 14's date follows the same NULL-or-text rule.
                            strSQL += "," & If(wbuff0021.Trim = "" Or wbuff0021 = "000000", "NULL", "'" & wSQL0021s & "'")                          ''（02）備蓄有効年月日
                            strSQL += "," & Val(JISYFDW2(15, i))                                                     ''（04）登録人員
                            strSQL += "," & Val(JISYFDW2(17, i))                                                     ''（10）経費総額
                            strSQL += "," & Val(JISYFDW2(18, i))                                                     ''（10-2）ＩＣＴ活用割合
                            ' Group 11 values start here: raw field 19, then its three pieces, its
                            ' name and fields 20 to 25; the space before the quote only adds
                            ' whitespace to the SQL text.
                            strSQL += ", '" & SqlText(JISYFDW2(19, i)) & "'"                                                      ''（11）中分類1101分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類1101.Trim <> "", Mid(w中分類1101, 1, 2), "")) & "'"                          ''（11）中分類1101分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類1101.Trim <> "", Mid(w中分類1101, 3, 2), "")) & "'"                          ''（11）中分類1101分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類1101.Trim <> "", Mid(w中分類1101, 5, 2), "")) & "'"                          ''（11）中分類1101分類コード(技法)4
                            ' The 附表事業名 query runs again for the INSERT, so a row that needs an
                            ' INSERT queries each non-blank code twice.
                            If 生年月日.Trim <> "" And w中分類1101.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1101.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                                             ''（11）中分類事業名称1
                            ' Fields 20 to 25 in column order, as in the UPDATE.
                            strSQL += "," & Val(JISYFDW2(20, i))                                                     ''（11）中分類対象機関数1
                            strSQL += "," & Val(JISYFDW2(21, i))                                                     ''（11）中分類補助対象経費1
                            ' Scaled by 100000, so "2500000" becomes 25 here too.
                            strSQL += "," & Val(JISYFDW2(22, i)) / 100000                                                     ''（11）中分類補助金交付基準額1
                            strSQL += "," & Val(JISYFDW2(23, i))                                                     ''（11）中分類補助率分子1
                            strSQL += "," & Val(JISYFDW2(24, i))                                                     ''（11）中分類補助金額1
                            strSQL += "," & Val(JISYFDW2(25, i))                                                     ''（11）中分類都道府県補助額1
                            ' Group 12 values: field 26 as code, fields 27 to 32 as values, field
                            ' 29 scaled.
                            strSQL += ", '" & SqlText(JISYFDW2(26, i)) & "'"                                                      ''（12）中分類1201分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類1201.Trim <> "", Mid(w中分類1201, 1, 2), "")) & "'"                          ''（12）中分類1201分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類1201.Trim <> "", Mid(w中分類1201, 3, 2), "")) & "'"                          ''（12）中分類1201分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類1201.Trim <> "", Mid(w中分類1201, 5, 2), "")) & "'"                          ''（12）中分類1201分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類1201.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1201.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                                             ''（12）中分類事業名称1
                            strSQL += "," & Val(JISYFDW2(27, i))                                                     ''（12）中分類対象機関数2
                            strSQL += "," & Val(JISYFDW2(28, i))                                                     ''（12）中分類補助対象経費2
                            strSQL += "," & Val(JISYFDW2(29, i)) / 100000                                                     ''（12）中分類補助金交付基準額2
                            strSQL += "," & Val(JISYFDW2(30, i))                                                     ''（12）中分類補助率分子2
                            strSQL += "," & Val(JISYFDW2(31, i))                                                     ''（12）中分類補助金額2
                            strSQL += "," & Val(JISYFDW2(32, i))                                                     ''（12）中分類都道府県補助額2
                            ' Group 13 values: field 33 as code, 34 to 39 as values, field 36
                            ' scaled.
                            strSQL += ", '" & SqlText(JISYFDW2(33, i)) & "'"                                                      ''（13）中分類1301分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類1301.Trim <> "", Mid(w中分類1301, 1, 2), "")) & "'"                          ''（13）中分類1301分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類1301.Trim <> "", Mid(w中分類1301, 3, 2), "")) & "'"                          ''（13）中分類1301分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類1301.Trim <> "", Mid(w中分類1301, 5, 2), "")) & "'"                          ''（13）中分類1301分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類1301.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1301.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                                             ''（13）中分類事業名称1
                            strSQL += "," & Val(JISYFDW2(34, i))                                                     ''（13）中分類対象機関数3
                            strSQL += "," & Val(JISYFDW2(35, i))                                                     ''（13）中分類補助対象経費3
                            strSQL += "," & Val(JISYFDW2(36, i)) / 100000                                                     ''（13）中分類補助金交付基準額3
                            strSQL += "," & Val(JISYFDW2(37, i))                                                     ''（13）中分類補助率分子3
                            strSQL += "," & Val(JISYFDW2(38, i))                                                     ''（13）中分類補助金額3
                            strSQL += "," & Val(JISYFDW2(39, i))                                                     ''（13）中分類都道府県補助額3
                            ' Group 14 values: field 40 as code, 41 to 46 as values, field 43
                            ' scaled.
                            strSQL += ", '" & SqlText(JISYFDW2(40, i)) & "'"                                                      ''（14）中分類1401分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類1401.Trim <> "", Mid(w中分類1401, 1, 2), "")) & "'"                          ''（14）中分類1401分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類1401.Trim <> "", Mid(w中分類1401, 3, 2), "")) & "'"                          ''（14）中分類1401分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類1401.Trim <> "", Mid(w中分類1401, 5, 2), "")) & "'"                          ''（14）中分類1401分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類1401.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1401.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                                             ''（14）中分類事業名称1
                            strSQL += "," & Val(JISYFDW2(41, i))                                                     ''（14）中分類対象機関数4
                            strSQL += "," & Val(JISYFDW2(42, i))                                                     ''（14）中分類補助対象経費4
                            strSQL += "," & Val(JISYFDW2(43, i)) / 100000                                                     ''（14）中分類補助金交付基準額4
                            strSQL += "," & Val(JISYFDW2(44, i))                                                     ''（14）中分類補助率分子4
                            strSQL += "," & Val(JISYFDW2(45, i))                                                     ''（14）中分類補助金額4
                            strSQL += "," & Val(JISYFDW2(46, i))                                                     ''（14）中分類都道府県補助額4
                            ' Group 15 values: field 47 as code, 48 to 53 as values, field 50
                            ' scaled.
                            strSQL += ", '" & SqlText(JISYFDW2(47, i)) & "'"                                                      ''（15）中分類1501分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類1501.Trim <> "", Mid(w中分類1501, 1, 2), "")) & "'"                          ''（15）中分類1501分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類1501.Trim <> "", Mid(w中分類1501, 3, 2), "")) & "'"                          ''（15）中分類1501分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類1501.Trim <> "", Mid(w中分類1501, 5, 2), "")) & "'"                          ''（15）中分類1501分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類1501.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1501.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                                             ''（15）中分類事業名称1
                            strSQL += "," & Val(JISYFDW2(48, i))                                                     ''（15）中分類対象機関数5
                            strSQL += "," & Val(JISYFDW2(49, i))                                                     ''（15）中分類補助対象経費5
                            strSQL += "," & Val(JISYFDW2(50, i)) / 100000                                                     ''（15）中分類補助金交付基準額5
                            strSQL += "," & Val(JISYFDW2(51, i))                                                     ''（15）中分類補助率分子5
                            strSQL += "," & Val(JISYFDW2(52, i))                                                     ''（15）中分類補助金額5
                            strSQL += "," & Val(JISYFDW2(53, i))                                                     ''（15）中分類都道府県補助額5
                            ' Group 16 values: field 54 as code, 55 to 60 as values, field 57
                            ' scaled.
                            strSQL += ", '" & SqlText(JISYFDW2(54, i)) & "'"                                                      ''（16）中分類1601分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類1601.Trim <> "", Mid(w中分類1601, 1, 2), "")) & "'"                          ''（16）中分類1601分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類1601.Trim <> "", Mid(w中分類1601, 3, 2), "")) & "'"                          ''（16）中分類1601分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類1601.Trim <> "", Mid(w中分類1601, 5, 2), "")) & "'"                          ''（16）中分類1601分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類1601.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1601.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                                             ''（16）中分類事業名称1
                            strSQL += "," & Val(JISYFDW2(55, i))                                                     ''（16）中分類対象機関数6
                            strSQL += "," & Val(JISYFDW2(56, i))                                                     ''（16）中分類補助対象経費6
                            strSQL += "," & Val(JISYFDW2(57, i)) / 100000                                                     ''（16）中分類補助金交付基準額6
                            strSQL += "," & Val(JISYFDW2(58, i))                                                     ''（16）中分類補助率分子6
                            strSQL += "," & Val(JISYFDW2(59, i))                                                     ''（16）中分類補助金額6
                            strSQL += "," & Val(JISYFDW2(60, i))                                                     ''（16）中分類都道府県補助額6
                            ' Group 17 values: field 61 as code, 62 to 67 as values, field 64
                            ' scaled.
                            strSQL += ", '" & SqlText(JISYFDW2(61, i)) & "'"                                                      ''（17）中分類1701分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類1701.Trim <> "", Mid(w中分類1701, 1, 2), "")) & "'"                          ''（17）中分類1701分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類1701.Trim <> "", Mid(w中分類1701, 3, 2), "")) & "'"                          ''（17）中分類1701分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類1701.Trim <> "", Mid(w中分類1701, 5, 2), "")) & "'"                          ''（17）中分類1701分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類1701.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1701.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                                             ''（17）中分類事業名称1
                            strSQL += "," & Val(JISYFDW2(62, i))                                                     ''（17）中分類対象機関数7
                            strSQL += "," & Val(JISYFDW2(63, i))                                                     ''（17）中分類補助対象経費7
                            strSQL += "," & Val(JISYFDW2(64, i)) / 100000                                                     ''（17）中分類補助金交付基準額7
                            strSQL += "," & Val(JISYFDW2(65, i))                                                     ''（17）中分類補助率分子7
                            strSQL += "," & Val(JISYFDW2(66, i))                                                     ''（17）中分類補助金額7
                            strSQL += "," & Val(JISYFDW2(67, i))                                                     ''（17）中分類都道府県補助額7
                            ' Group 18 values: field 68 as code, 69 to 74 as values, field 71
                            ' scaled.
                            strSQL += ", '" & SqlText(JISYFDW2(68, i)) & "'"                                                      ''（18）中分類1801分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類1801.Trim <> "", Mid(w中分類1801, 1, 2), "")) & "'"                          ''（18）中分類1801分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類1801.Trim <> "", Mid(w中分類1801, 3, 2), "")) & "'"                          ''（18）中分類1801分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類1801.Trim <> "", Mid(w中分類1801, 5, 2), "")) & "'"                          ''（18）中分類1801分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類1801.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1801.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                                             ''（18）中分類事業名称1
                            strSQL += "," & Val(JISYFDW2(69, i))                                                     ''（18）中分類対象機関数8
                            strSQL += "," & Val(JISYFDW2(70, i))                                                     ''（18）中分類補助対象経費8
                            strSQL += "," & Val(JISYFDW2(71, i)) / 100000                                                     ''（18）中分類補助金交付基準額8
                            strSQL += "," & Val(JISYFDW2(72, i))                                                     ''（18）中分類補助率分子8
                            strSQL += "," & Val(JISYFDW2(73, i))                                                     ''（18）中分類補助金額8
                            strSQL += "," & Val(JISYFDW2(74, i))                                                     ''（18）中分類都道府県補助額8
                            ' Group 19 values: field 75 as code, with the last row fields
                            ' following.
                            strSQL += ", '" & SqlText(JISYFDW2(75, i)) & "'"                                                      ''（19）中分類1901分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類1901.Trim <> "", Mid(w中分類1901, 1, 2), "")) & "'"                          ''（19）中分類1901分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類1901.Trim <> "", Mid(w中分類1901, 3, 2), "")) & "'"                          ''（19）中分類1901分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類1901.Trim <> "", Mid(w中分類1901, 5, 2), "")) & "'"                          ''（19）中分類1901分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類1901.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類1901.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                   ''（19）中分類事業名称1

                            ' Fields 76 to 81 end the values taken from the row; field 78 is the
                            ' scaled one.
                            strSQL += "," & Val(JISYFDW2(76, i))                     ''（19）中分類対象機関数9
                            strSQL += "," & Val(JISYFDW2(77, i))                     ''（19）中分類補助対象経費9
                            strSQL += "," & Val(JISYFDW2(78, i)) / 100000                     ''（19）中分類補助金交付基準額9
                            strSQL += "," & Val(JISYFDW2(79, i))                     ''（19）中分類補助率分子9
                            strSQL += "," & Val(JISYFDW2(80, i))                     ''（19）中分類補助金額9
                            strSQL += "," & Val(JISYFDW2(81, i))                     ''（19）中分類都道府県補助額9
                            ' REC=02 indices 0 to 11, in the order of the J1201 to J2031 columns.
                            strSQL += "," & Val(wb全年度(0))                      ''（12-0）備蓄倉庫数
                            strSQL += "," & Val(wb全年度(1))                      ''（12-0）食料
                            strSQL += "," & Val(wb全年度(2))                      ''（12-0）飲料水
                            strSQL += "," & Val(wb全年度(3))                      ''（12-0）哺乳瓶
                            strSQL += "," & Val(wb全年度(4))                      ''（12-0）副食
                            strSQL += "," & Val(wb全年度(5))                      ''（12-0）毛布
                            strSQL += "," & Val(wb全年度(6))                      ''（12-0）トイレットペーパー
                            strSQL += "," & Val(wb全年度(7))                      ''（12-0）簡易トイレ
                            strSQL += "," & Val(wb全年度(8))                      ''（12-0）乳幼児用おむつ
                            strSQL += "," & Val(wb全年度(9))                      ''（12-0）マスク
                            strSQL += "," & Val(wb全年度(10))                       ''（20）その他食料
                            strSQL += "," & Val(wb全年度(11))                      ''（20-2）その他食料
                            ' Group 20 values from REC=02: code at index 12, values 13 to 18,
                            ' index 15 scaled.
                            strSQL += ", '" & SqlText(wb全年度(12)) & "'"                      ''（20）中分類2001分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類2001.Trim <> "", Mid(w中分類2001, 1, 2), "")) & "'"                     ''（20）中分類2001分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類2001.Trim <> "", Mid(w中分類2001, 3, 2), "")) & "'"                     ''（20）中分類2001分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類2001.Trim <> "", Mid(w中分類2001, 5, 2), "")) & "'"                     ''（20）中分類2001分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類2001.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2001.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                ''（20）中分類事業名称1

                            strSQL += "," & Val(wb全年度(13))                      ''（20）中分類対象機関数1
                            strSQL += "," & Val(wb全年度(14))                      ''（20）中分類補助対象経費1
                            strSQL += "," & Val(wb全年度(15)) / 100000                      ''（20）中分類補助金交付基準額1
                            strSQL += "," & Val(wb全年度(16))                      ''（20）中分類補助率分子1
                            strSQL += "," & Val(wb全年度(17))                      ''（20）中分類補助金額1
                            strSQL += "," & Val(wb全年度(18))                      ''（20）中分類都道府県補助額1
                            ' Group 21: REC=02 index 19 as code, 20 to 25 as values, index 22
                            ' scaled.
                            strSQL += ", '" & SqlText(wb全年度(19)) & "'"                      ''（21）中分類2101分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類2101.Trim <> "", Mid(w中分類2101, 1, 2), "")) & "'"                     ''（21）中分類2101分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類2101.Trim <> "", Mid(w中分類2101, 3, 2), "")) & "'"                     ''（21）中分類2101分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類2101.Trim <> "", Mid(w中分類2101, 5, 2), "")) & "'"                     ''（21）中分類2101分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類2101.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2101.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                ''（21）中分類事業名称1

                            strSQL += "," & Val(wb全年度(20))                      ''（21）中分類対象機関数2
                            strSQL += "," & Val(wb全年度(21))                      ''（21）中分類補助対象経費2
                            strSQL += "," & Val(wb全年度(22)) / 100000                      ''（21）中分類補助金交付基準額2
                            strSQL += "," & Val(wb全年度(23))                      ''（21）中分類補助率分子2
                            strSQL += "," & Val(wb全年度(24))                      ''（21）中分類補助金額2
                            strSQL += "," & Val(wb全年度(25))                      ''（21）中分類都道府県補助額2
                            ' Group 22: index 26 as code, 27 to 32 as values, index 29 scaled.
                            strSQL += ", '" & SqlText(wb全年度(26)) & "'"                      ''（22）中分類2201分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類2201.Trim <> "", Mid(w中分類2201, 1, 2), "")) & "'"                     ''（22）中分類2201分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類2201.Trim <> "", Mid(w中分類2201, 3, 2), "")) & "'"                     ''（22）中分類2201分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類2201.Trim <> "", Mid(w中分類2201, 5, 2), "")) & "'"                     ''（22）中分類2201分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類2201.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2201.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                ''（22）中分類事業名称1

                            strSQL += "," & Val(wb全年度(27))                      ''（22）中分類対象機関数3
                            strSQL += "," & Val(wb全年度(28))                      ''（22）中分類補助対象経費3
                            strSQL += "," & Val(wb全年度(29)) / 100000                      ''（22）中分類補助金交付基準額3
                            strSQL += "," & Val(wb全年度(30))                      ''（22）中分類補助率分子3
                            strSQL += "," & Val(wb全年度(31))                      ''（22）中分類補助金額3
                            strSQL += "," & Val(wb全年度(32))                      ''（22）中分類都道府県補助額3
                            ' Group 23: index 33 as code, 34 to 39 as values, index 36 scaled.
                            strSQL += ", '" & SqlText(wb全年度(33)) & "'"                      ''（23）中分類2301分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類2301.Trim <> "", Mid(w中分類2301, 1, 2), "")) & "'"                     ''（23）中分類2301分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類2301.Trim <> "", Mid(w中分類2301, 3, 2), "")) & "'"                     ''（23）中分類2301分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類2301.Trim <> "", Mid(w中分類2301, 5, 2), "")) & "'"                     ''（23）中分類2301分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類2301.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2301.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                ''（23）中分類事業名称1

                            strSQL += "," & Val(wb全年度(34))                      ''（23）中分類対象機関数4
                            strSQL += "," & Val(wb全年度(35))                      ''（23）中分類補助対象経費4
                            strSQL += "," & Val(wb全年度(36)) / 100000                      ''（23）中分類補助金交付基準額4
                            strSQL += "," & Val(wb全年度(37))                      ''（23）中分類補助率分子4
                            strSQL += "," & Val(wb全年度(38))                      ''（23）中分類補助金額4
                            strSQL += "," & Val(wb全年度(39))                      ''（23）中分類都道府県補助額4
                            ' Group 24: index 40 as code, 41 to 46 as values, index 43 scaled.
                            strSQL += ", '" & SqlText(wb全年度(40)) & "'"                      ''（24）中分類2401分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類2401.Trim <> "", Mid(w中分類2401, 1, 2), "")) & "'"                     ''（24）中分類2401分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類2401.Trim <> "", Mid(w中分類2401, 3, 2), "")) & "'"                     ''（24）中分類2401分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類2401.Trim <> "", Mid(w中分類2401, 5, 2), "")) & "'"                     ''（24）中分類2401分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類2401.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2401.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                ''（24）中分類事業名称1

                            strSQL += "," & Val(wb全年度(41))                      ''（24）中分類対象機関数5
                            strSQL += "," & Val(wb全年度(42))                      ''（24）中分類補助対象経費5
                            strSQL += "," & Val(wb全年度(43)) / 100000                      ''（24）中分類補助金交付基準額5
                            strSQL += "," & Val(wb全年度(44))                      ''（24）中分類補助率分子5
                            strSQL += "," & Val(wb全年度(45))                      ''（24）中分類補助金額5
                            strSQL += "," & Val(wb全年度(46))                      ''（24）中分類都道府県補助額5
                            ' Group 25: index 47 as code, 48 to 53 as values, index 50 scaled.
                            strSQL += ", '" & SqlText(wb全年度(47)) & "'"                      ''（25）中分類2501分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類2501.Trim <> "", Mid(w中分類2501, 1, 2), "")) & "'"                     ''（25）中分類2501分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類2501.Trim <> "", Mid(w中分類2501, 3, 2), "")) & "'"                     ''（25）中分類2501分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類2501.Trim <> "", Mid(w中分類2501, 5, 2), "")) & "'"                     ''（25）中分類2501分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類2501.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2501.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                ''（25）中分類事業名称1

                            strSQL += "," & Val(wb全年度(48))                      ''（25）中分類対象機関数6
                            strSQL += "," & Val(wb全年度(49))                      ''（25）中分類補助対象経費6
                            strSQL += "," & Val(wb全年度(50)) / 100000                      ''（25）中分類補助金交付基準額6
                            strSQL += "," & Val(wb全年度(51))                      ''（25）中分類補助率分子6
                            strSQL += "," & Val(wb全年度(52))                      ''（25）中分類補助金額6
                            strSQL += "," & Val(wb全年度(53))                      ''（25）中分類都道府県補助額6
                            ' Group 26: index 54 as code, 55 to 60 as values, index 57 scaled.
                            strSQL += ", '" & SqlText(wb全年度(54)) & "'"                      ''（26）中分類2601分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類2601.Trim <> "", Mid(w中分類2601, 1, 2), "")) & "'"                     ''（26）中分類2601分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類2601.Trim <> "", Mid(w中分類2601, 3, 2), "")) & "'"                     ''（26）中分類2601分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類2601.Trim <> "", Mid(w中分類2601, 5, 2), "")) & "'"                     ''（26）中分類2601分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類2601.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2601.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                ''（26）中分類事業名称1

                            strSQL += "," & Val(wb全年度(55))                      ''（26）中分類対象機関数7
                            strSQL += "," & Val(wb全年度(56))                      ''（26）中分類補助対象経費7
                            strSQL += "," & Val(wb全年度(57)) / 100000                      ''（26）中分類補助金交付基準額7
                            strSQL += "," & Val(wb全年度(58))                      ''（26）中分類補助率分子7
                            strSQL += "," & Val(wb全年度(59))                      ''（26）中分類補助金額7
                            strSQL += "," & Val(wb全年度(60))                      ''（26）中分類都道府県補助額7
                            ' Group 27: index 61 as code, 62 to 67 as values, index 64 scaled.
                            strSQL += ", '" & SqlText(wb全年度(61)) & "'"                      ''（27）中分類2701分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w中分類2701.Trim <> "", Mid(w中分類2701, 1, 2), "")) & "'"                     ''（27）中分類2701分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w中分類2701.Trim <> "", Mid(w中分類2701, 3, 2), "")) & "'"                     ''（27）中分類2701分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w中分類2701.Trim <> "", Mid(w中分類2701, 5, 2), "")) & "'"                     ''（27）中分類2701分類コード(技法)4
                            If 生年月日.Trim <> "" And w中分類2701.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w中分類2701.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                ''（27）中分類事業名称1

                            strSQL += "," & Val(wb全年度(62))                      ''（27）中分類対象機関数8
                            strSQL += "," & Val(wb全年度(63))                      ''（27）中分類補助対象経費8
                            strSQL += "," & Val(wb全年度(64)) / 100000                      ''（27）中分類補助金交付基準額8
                            strSQL += "," & Val(wb全年度(65))                      ''（27）中分類補助率分子8
                            strSQL += "," & Val(wb全年度(66))                      ''（27）中分類補助金額8
                            strSQL += "," & Val(wb全年度(67))                      ''（27）中分類都道府県補助額8
                            ' The ninth J20 group again takes REC=03 element 0 as its raw code,
                            ' with pieces and name from the same text.
                            strSQL += ", '" & SqlText(w小分類2001(0)) & "'"                     ''（27）中分類1901分類コード(連番)1
                            strSQL += ",'" & SqlText(If(w任意入力主保険者名.Trim <> "", Mid(w任意入力主保険者名, 1, 2), "")) & "'"                 ''（27）中分類1901分類コード(小分類)2
                            strSQL += ",'" & SqlText(If(w任意入力主保険者名.Trim <> "", Mid(w任意入力主保険者名, 3, 2), "")) & "'"                 ''（27）中分類1901分類コード(食事の種類)3
                            strSQL += ",'" & SqlText(If(w任意入力主保険者名.Trim <> "", Mid(w任意入力主保険者名, 5, 2), "")) & "'"                 ''（27）中分類1901分類コード(技法)4
                            If 生年月日.Trim <> "" And w任意入力主保険者名.Trim <> "" Then
                                strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & SqlText(w任意入力主保険者名.Trim) & "'")) & "'"
                            Else
                                strSQL += ",''"
                            End If                                                ''（27）中分類事業名称1

                            ' REC=03 elements 1 to 6, with element 3 divided by 100000.
                            strSQL += "," & Val(w小分類2001(1))                      ''（27）中分類対象機関数9
                            strSQL += "," & Val(w小分類2001(2))                      ''（27）中分類補助対象経費9
                            strSQL += "," & Val(w小分類2001(3)) / 100000                      ''（27）中分類補助金交付基準額9
                            strSQL += "," & Val(w小分類2001(4))                      ''（27）中分類補助率分子9
                            strSQL += "," & Val(w小分類2001(5))                      ''（27）中分類補助金額9
                            strSQL += "," & Val(w小分類2001(6))                      ''（27）中分類都道府県補助額9
                            ' REC=04 elements 0 to 9, unscaled, in J22 column order.
                            strSQL += "," & Val(w都道府県内保険者別(0))
                            strSQL += "," & Val(w都道府県内保険者別(1))
                            strSQL += "," & Val(w都道府県内保険者別(2))
                            strSQL += "," & Val(w都道府県内保険者別(3))
                            strSQL += "," & Val(w都道府県内保険者別(4))
                            strSQL += "," & Val(w都道府県内保険者別(5))
                            strSQL += "," & Val(w都道府県内保険者別(6))
                            strSQL += "," & Val(w都道府県内保険者別(7))
                            strSQL += "," & Val(w都道府県内保険者別(8))
                            strSQL += "," & Val(w都道府県内保険者別(9))

                            ' SEL starts at 0 in a new row, the same value a rewrite sets.
                            strSQL += "," & "0"                          ''SELECT
                            ' The insert date is today's date as culture text, like the UPDATE's
                            ' CDATE.
                            strSQL += ", '" & Date.Today & "'"           ''登録日付
                            strSQL += ")"
                            ' Whatever this call returns, the loop then moves to the next row;
                            ' only an exception stops the scan early.
                            dbj.ExecuteSql5(strSQL)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure, whether a bad setting, an impossible date, a short companion array or a
            ' database error, stops the remaining rows and surfaces as one exception whose message
            ' starts with the method name and whose InnerException is the original. Rows written
            ' before the failure are not undone by this method.
            Throw New Exception("DJIY0603111 " & ex.Message, ex)
        End Try
        ' Reached when the scan ends, at the first blank field 0 or after the last row; True does
        ' not mean that any row matched or was written.
        Return True
    End Function

End Class
