' Copies records from the two-dimensional string array JISYFDW2 into table JISY07031, one row per
' record whose column 7 is "Y06031Z" and whose year falls between the two bounds the caller
' passes. Each kept record gets a key built from its year, the prefecture number, the three-digit
' insurer code and the fixed division 2. Two six-digit dates are turned into eight-digit dates
' using offsets read once before the loop. A record is written only when ワーク有 accepts its insurer
' code for the prefecture. The code first tries an UPDATE matched on that key and falls back to an
' INSERT with the same values when ExecuteSql5 returns zero or less. Nine grade codes, each
' followed by six numeric rows, plus five trailing counts fill the remaining columns, and the
' first failing record rethrows an error carrying the function name.
Imports System.Web

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 福祉事務所 2006・10 事業開始時点の障害の状況DB化(2015年度以降)
    ''' </summary>
    ''' <returns></returns>
    Public Function DJIY06031Z11(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The function's result starts as False. The only path that returns False is the early
        ' exit below, because an error inside the Try is rethrown rather than returned.
        DJIY06031Z11 = False
        ' Everything from here to the end of the loop runs under one handler. The first record
        ' that fails stops the run, and later records are never read.
        Try
            ' JISYFDW2 is indexed as (field, record). With no data the function returns False
            ' without touching the database.
            If JISYFDW2 Is Nothing Then
                DJIY06031Z11 = False
                Exit Function
            End If

            ' One buffer is reused for every statement. It is cleared before each UPDATE and again
            ' before each INSERT, so text from an earlier record or statement is never carried
            ' into the next one.
            Dim wSQL As String = ""
            '==================================================
            '作成年度取得
            '==================================================
            Dim WK和暦変換変数 As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変換変数", ""))
            ' Both offsets are read once, before the loop, and hold for every record. If either
            ' lookup returns text that does not parse as an integer, Convert.ToInt32 throws and
            ' the run ends through the Catch before any row is written.
            Dim WK和暦変数 As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変数年", ""))
            ' SAKUNEN holds one of the two offsets as text. It is read only when a date is
            ' present, and in exactly that case it has just been assigned, so its empty starting
            ' value never enters a sum.
            Dim SAKUNEN As String = ""

            '==================================================
            '利用者別特定記録データ(KDB004)　１世帯総数分繰り返し
            '==================================================
            For i = 0 To JISYFDW2.GetLength(1) - 1

                ' The first missing or empty year ends the scan. Records after it are never read.
                If JISYFDW2(0, i) Is Nothing Then Exit For
                If JISYFDW2(0, i) = "" Then Exit For


                ' Row 0 holds a year counted from 2000, so "18" becomes "20180101". The record is
                ' always dated January 1 of that year.
                Dim wob As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"                                  '２行目と３行目
                ' Assigning the parsed Date to a String stores its text in the current culture's
                ' date format. That text is what the range test, the name lookups and the NENDO
                ' column receive.
                Dim NENDO As String = DateTime.Parse((wob.Substring(0, 4) & "/" & wob.Substring(4, 2) & "/" & wob.Substring(6, 2)))       '処理年度

                '処理年度が開始年度から終了年度までを対象とする
                If JISYFDW2(7, i) = "Y06031Z" And (NENDO >= g開始年度 And NENDO <= g終了年度) Then
                    ' Reaching this point needs column 7 to equal Y06031Z and NENDO to lie between
                    ' the two bounds. Both range tests compare text, not dates, so the bounds are
                    ' expected in the same text format NENDO takes. TCD enters the key as given,
                    ' with no padding. For year 2018, TCD "13" and insurer "5" the key is "2018" &
                    ' "000000" & "13" & "005" & "02", that is "20180000001300502".
                    Dim TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                   '都道府県番号
                    ' DIV is also written as the literal 2 in both the UPDATE and the INSERT. All
                    ' three must change together, or the stored DIV will no longer match the key.
                    Dim DIV As String = "2"                               '障害種別
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    Dim CHKKEY As String = DateTime.Parse(NENDO).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(DIV).ToString("00")

                    '全身障害発生年月日、その他障害発生年月日等発生年月日をワーク日付(西暦６桁)から厚労省出力日付(西暦８桁)に転換
                    Dim ZSDATE As String = If(Len(JISYFDW2(8, i)) >= 6, JISYFDW2(8, i).Substring(0, 6), "")
                    ' ZSDATE, just above, is the first six characters of row 8 when that row has
                    ' at least six. Len of Nothing is 0, so a missing or shorter value gives ""
                    ' and the record has no first date.
                    Dim F0021DATE As String = ""
                    ' A value of six spaces passes this test and picks an offset. The trimmed
                    ' blank check below still turns it into no date.
                    If ZSDATE <> "" Then
                        ' The first two digits choose the offset: 20 and above use 和暦西暦変換変数, below
                        ' 20 use 和暦西暦変数. SAKUNEN is shared by both dates and kept between records,
                        ' so it must be set again before each use.
                        If Val(ZSDATE.Substring(0, 2)) >= 20 Then
                            ' Example for "300415": Val("30") is 30, which is 20 or more, so this
                            ' branch picks 和暦西暦変換変数.
                            SAKUNEN = WK和暦変換変数
                        Else
                            ' Example for "150415": Val("15") is 15, below 20, so 和暦西暦変数 is used
                            ' instead.
                            SAKUNEN = WK和暦変数
                        End If
                    End If
                    ' Val of the six-digit yymmdd is yy * 10000 + mmdd, and the offset times 10000
                    ' is added to the year part only. For "300415" the result is (offset + 30) *
                    ' 10000 + 415, padded to eight digits. Blank or "000000" means no date and
                    ' gives "".
                    F0021DATE = If(ZSDATE.Trim = "" Or ZSDATE.Trim = "000000", "", (Val(SAKUNEN) * 10000 + Val(ZSDATE)).ToString("00000000"))
                    ' An impossible month or day throws here instead of being stored. The parsed
                    ' date is turned back into text in the current culture's format before it is
                    ' quoted into the SQL.
                    Dim J0012 As String = If(ZSDATE.Trim = "" Or ZSDATE.Trim = "000000", "", DateTime.Parse((F0021DATE.Substring(0, 4) & "/" & F0021DATE.Substring(4, 2) & "/" & F0021DATE.Substring(6, 2))))

                    ' The second date comes from row 9 and follows the same rules as the first. It
                    ' takes the first six characters, gives "" when the row is shorter or missing,
                    ' and uses the 20 threshold to choose the offset.
                    Dim ZKDATE As String = If(Len(JISYFDW2(9, i)) >= 6, JISYFDW2(9, i).Substring(0, 6), "")
                    Dim F0032DATE As String = ""
                    ' SAKUNEN is overwritten here whatever the first date chose, so the second
                    ' date never depends on the first.
                    If ZKDATE <> "" Then
                        If Val(ZKDATE.Substring(0, 2)) >= 20 Then
                            SAKUNEN = WK和暦変換変数
                        Else
                            SAKUNEN = WK和暦変数
                        End If
                    End If

                    ' The arithmetic matches the first date. For "050301", Val gives 50301, so the
                    ' result is (offset + 5) * 10000 + 301, padded to eight digits. Blank or
                    ' "000000" gives "".
                    F0032DATE = If(ZKDATE.Trim = "" Or ZKDATE.Trim = "000000", "", (Val(SAKUNEN) * 10000 + Val(ZKDATE)).ToString("00000000"))
                    ' As with J0012, an impossible month or day makes DateTime.Parse throw and
                    ' ends the run. When stored in the String, the parsed date becomes text in the
                    ' current culture's format.
                    Dim J0021 As String = If(ZKDATE.Trim = "" Or ZKDATE.Trim = "000000", "", DateTime.Parse((F0032DATE.Substring(0, 4) & "/" & F0032DATE.Substring(4, 2) & "/" & F0032DATE.Substring(6, 2))))

                    ' Nothing is written for this record unless this check returns True. It tests
                    ' column 2 against 保険者マスタ, limited to this prefecture and SEL=1.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then
                        '全身の級、その他障害等級１～３
                        Dim ZSKYUU As String = JISYFDW2(10, i)
                        ' The nine grade codes sit seven rows apart, from row 10 to row 66, and
                        ' six numeric rows follow each code. Group k (0 to 8) therefore uses rows
                        ' 10 + 7k to 16 + 7k, and its columns end in the two digits k + 1. A code
                        ' row that is Nothing makes the Trim calls below throw, which ends the run
                        ' through the Catch.
                        Dim T1KYUU As String = JISYFDW2(17, i)
                        Dim T2KYUU As String = JISYFDW2(24, i)
                        Dim T3KYUU As String = JISYFDW2(31, i)
                        Dim T4KYUU As String = JISYFDW2(38, i)
                        Dim T5KYUU As String = JISYFDW2(45, i)
                        Dim T6KYUU As String = JISYFDW2(52, i)
                        Dim T7KYUU As String = JISYFDW2(59, i)
                        Dim T8KYUU As String = JISYFDW2(66, i)

                        '対象者データをDB化する時
                        wSQL = ""
                        ' The record is written as an update first. The same data is inserted only
                        ' if the update reports no row changed, so a rerun over the same years
                        ' refreshes existing rows instead of adding more.
                        wSQL += "UPDATE JISY07031"
                        wSQL += "   SET "
                        ' NENDO is quoted as plain text without EscapeQuote. It is date text
                        ' produced by DateTime.Parse, so the database has to accept that culture's
                        ' date format.
                        wSQL += "NENDO = '" & NENDO & "'"
                        ' TUKI is always NULL, because the row covers the whole year.
                        wSQL += ",TUKI = null"
                        ' The prefecture number is written unquoted and unchanged, so it must be
                        ' numeric text for the statement to parse.
                        wSQL += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Padded to three digits and left unquoted, so it goes in as the numeric
                        ' literal, for example 005.
                        wSQL += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        wSQL += ",DIV = " & "2"
                        ' CHKKEY is set to the same value the WHERE clause matches, so an update
                        ' leaves the stored key as it was.
                        wSQL += ",CHKKEY = '" & EscapeQuote(CHKKEY) & "'"
                        ' Uses the same blank or "000000" rule as the date above, so a missing
                        ' date is stored as NULL, not as an empty string.
                        wSQL += ",J0012 = " & (If(ZSDATE.Trim = "" Or ZSDATE = "000000", "NULL", "'" & J0012 & "'"))
                        ' The second date is written under the same NULL rule as the first.
                        wSQL += ",J0021 = " & (If(ZKDATE.Trim = "" Or ZKDATE = "000000", "NULL", "'" & J0021 & "'"))

                        ' The whole grade code is stored as well as its three two-character parts.
                        wSQL += ",J200101 = '" & EscapeQuote(JISYFDW2(10, i)) & "'"
                        ' A grade code that is not blank is split into three two-character parts,
                        ' so "010203" stores "01", "02" and "03". A shorter code gives shorter or
                        ' empty parts.
                        wSQL += ",J200201 = '" & EscapeQuote(If(ZSKYUU.Trim <> "", Mid(ZSKYUU, 1, 2), "")) & "'"
                        ' Mid returns "" when the start position lies past the end of the code, so
                        ' a four-character code gives an empty third part.
                        wSQL += ",J200301 = '" & EscapeQuote(If(ZSKYUU.Trim <> "", Mid(ZSKYUU, 3, 2), "")) & "'"
                        wSQL += ",J200401 = '" & EscapeQuote(If(ZSKYUU.Trim <> "", Mid(ZSKYUU, 5, 2), "")) & "'"
                        If wob.Trim <> "" And ZSKYUU.Trim <> "" Then
                            ' wob always holds eight characters, so only the grade code decides
                            ' whether the name is looked up. A blank code stores an empty name.
                            wSQL += ",J204001 = '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(ZSKYUU.Trim) & "'")) & "'"
                        Else
                            ' With no code, the name column is set to an empty string, not NULL.
                            wSQL += ",J204001 = ''"
                        End If
                        ' Each numeric row is written unquoted through Val. Val reads leading
                        ' digits and stops at the first character it cannot use, so "12ab" stores
                        ' 12.
                        wSQL += ",J204101 = " & Val(JISYFDW2(11, i))        '身体障害者手帳交付
                        wSQL += ",J204201 = " & Val(JISYFDW2(12, i))        '療育手帳所持者
                        ' The value is divided by 100000 as a Double, so "250000" is written as
                        ' 2.5. Val turns blank or non-numeric text into 0, so such columns store
                        ' 0, not NULL.
                        wSQL += ",J204401 = " & Val(JISYFDW2(13, i)) / 100000
                        wSQL += ",J204501 = " & Val(JISYFDW2(14, i))        'その他の手帳を所持
                        wSQL += ",J204701 = " & Val(JISYFDW2(15, i))        '精神障害者保健福祉手帳
                        wSQL += ",J204801 = " & Val(JISYFDW2(16, i))        '特殊疾病に対する特別児童扶養手当の支給

                        ' Group two takes its code from row 17 and its numbers from rows 18 to 23,
                        ' and stores them in the columns ending 02. T1KYUU was read from the same
                        ' row 17, so the whole code and its parts always agree.
                        wSQL += ",J200102 = '" & EscapeQuote(JISYFDW2(17, i)) & "'"
                        wSQL += ",J200202 = '" & EscapeQuote(If(T1KYUU.Trim <> "", Mid(T1KYUU, 1, 2), "")) & "'"
                        wSQL += ",J200302 = '" & EscapeQuote(If(T1KYUU.Trim <> "", Mid(T1KYUU, 3, 2), "")) & "'"
                        wSQL += ",J200402 = '" & EscapeQuote(If(T1KYUU.Trim <> "", Mid(T1KYUU, 5, 2), "")) & "'"
                        ' The rule from group one applies: only a blank code skips the name
                        ' lookup.
                        If wob.Trim <> "" And T1KYUU.Trim <> "" Then
                            ' The name lookup uses the year text, 区分=2 and the trimmed code.
                            ' Whatever Refer returns is quote-doubled and stored, and the same
                            ' lookup runs again when the INSERT is built.
                            wSQL += ",J204002 = '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T1KYUU.Trim) & "'")) & "'"
                        Else
                            wSQL += ",J204002 = ''"
                        End If
                        wSQL += ",J204102 = " & Val(JISYFDW2(18, i))        '身体障害者手帳交付
                        wSQL += ",J204202 = " & Val(JISYFDW2(19, i))        '療育手帳所持者
                        ' As in group one, the amount is divided by 100000 and turned into text in
                        ' the current culture's number format.
                        wSQL += ",J204402 = " & Val(JISYFDW2(20, i)) / 100000
                        wSQL += ",J204502 = " & Val(JISYFDW2(21, i))        'その他の手帳を所持
                        wSQL += ",J204702 = " & Val(JISYFDW2(22, i))        '精神障害者保健福祉手帳
                        wSQL += ",J204802 = " & Val(JISYFDW2(23, i))        '特殊疾病に対する特別児童扶養手当の支給

                        ' Group three takes its code from row 24 (T2KYUU) and its numbers from
                        ' rows 25 to 30, and fills the columns ending 03.
                        wSQL += ",J200103 = '" & EscapeQuote(JISYFDW2(24, i)) & "'"
                        wSQL += ",J200203 = '" & EscapeQuote(If(T2KYUU.Trim <> "", Mid(T2KYUU, 1, 2), "")) & "'"
                        wSQL += ",J200303 = '" & EscapeQuote(If(T2KYUU.Trim <> "", Mid(T2KYUU, 3, 2), "")) & "'"
                        wSQL += ",J200403 = '" & EscapeQuote(If(T2KYUU.Trim <> "", Mid(T2KYUU, 5, 2), "")) & "'"
                        If wob.Trim <> "" And T2KYUU.Trim <> "" Then
                            wSQL += ",J204003 = '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T2KYUU.Trim) & "'")) & "'"
                        Else
                            wSQL += ",J204003 = ''"
                        End If
                        wSQL += ",J204103 = " & Val(JISYFDW2(25, i))        '身体障害者手帳交付
                        wSQL += ",J204203 = " & Val(JISYFDW2(26, i))        '療育手帳所持者
                        wSQL += ",J204403 = " & Val(JISYFDW2(27, i)) / 100000
                        wSQL += ",J204503 = " & Val(JISYFDW2(28, i))        'その他の手帳を所持
                        wSQL += ",J204703 = " & Val(JISYFDW2(29, i))        '精神障害者保健福祉手帳
                        wSQL += ",J204803 = " & Val(JISYFDW2(30, i))        '特殊疾病に対する特別児童扶養手当の支給

                        ' Group four takes its code from row 31 (T3KYUU) and its numbers from rows
                        ' 32 to 37, and fills the columns ending 04.
                        wSQL += ",J200104 = '" & EscapeQuote(JISYFDW2(31, i)) & "'"
                        wSQL += ",J200204 = '" & EscapeQuote(If(T3KYUU.Trim <> "", Mid(T3KYUU, 1, 2), "")) & "'"
                        wSQL += ",J200304 = '" & EscapeQuote(If(T3KYUU.Trim <> "", Mid(T3KYUU, 3, 2), "")) & "'"
                        wSQL += ",J200404 = '" & EscapeQuote(If(T3KYUU.Trim <> "", Mid(T3KYUU, 5, 2), "")) & "'"
                        If wob.Trim <> "" And T3KYUU.Trim <> "" Then
                            wSQL += ",J204004 = '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T3KYUU.Trim) & "'")) & "'"
                        Else
                            wSQL += ",J204004 = ''"
                        End If
                        wSQL += ",J204104 = " & Val(JISYFDW2(32, i))        '身体障害者手帳交付
                        wSQL += ",J204204 = " & Val(JISYFDW2(33, i))        '療育手帳所持者
                        wSQL += ",J204404 = " & Val(JISYFDW2(34, i)) / 100000
                        wSQL += ",J204504 = " & Val(JISYFDW2(35, i))        'その他の手帳を所持
                        wSQL += ",J204704 = " & Val(JISYFDW2(36, i))        '精神障害者保健福祉手帳
                        wSQL += ",J204804 = " & Val(JISYFDW2(37, i))        '特殊疾病に対する特別児童扶養手当の支給


                        ' Group five takes its code from row 38 (T4KYUU) and its numbers from rows
                        ' 39 to 44, and fills the columns ending 05.
                        wSQL += ",J200105 = '" & EscapeQuote(JISYFDW2(38, i)) & "'"
                        wSQL += ",J200205 = '" & EscapeQuote(If(T4KYUU.Trim <> "", Mid(T4KYUU, 1, 2), "")) & "'"
                        wSQL += ",J200305 = '" & EscapeQuote(If(T4KYUU.Trim <> "", Mid(T4KYUU, 3, 2), "")) & "'"
                        wSQL += ",J200405 = '" & EscapeQuote(If(T4KYUU.Trim <> "", Mid(T4KYUU, 5, 2), "")) & "'"
                        If wob.Trim <> "" And T4KYUU.Trim <> "" Then
                            wSQL += ",J204005 = '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T4KYUU.Trim) & "'")) & "'"
                        Else
                            wSQL += ",J204005 = ''"
                        End If
                        wSQL += ",J204105 = " & Val(JISYFDW2(39, i))        '身体障害者手帳交付
                        wSQL += ",J204205 = " & Val(JISYFDW2(40, i))        '療育手帳所持者
                        wSQL += ",J204405 = " & Val(JISYFDW2(41, i)) / 100000
                        wSQL += ",J204505 = " & Val(JISYFDW2(42, i))        'その他の手帳を所持
                        wSQL += ",J204705 = " & Val(JISYFDW2(43, i))        '精神障害者保健福祉手帳
                        wSQL += ",J204805 = " & Val(JISYFDW2(44, i))        '特殊疾病に対する特別児童扶養手当の支給

                        ' Group six takes its code from row 45 (T5KYUU) and its numbers from rows
                        ' 46 to 51, and fills the columns ending 06.
                        wSQL += ",J200106 = '" & EscapeQuote(JISYFDW2(45, i)) & "'"
                        wSQL += ",J200206 = '" & EscapeQuote(If(T5KYUU.Trim <> "", Mid(T5KYUU, 1, 2), "")) & "'"
                        wSQL += ",J200306 = '" & EscapeQuote(If(T5KYUU.Trim <> "", Mid(T5KYUU, 3, 2), "")) & "'"
                        wSQL += ",J200406 = '" & EscapeQuote(If(T5KYUU.Trim <> "", Mid(T5KYUU, 5, 2), "")) & "'"
                        If wob.Trim <> "" And T5KYUU.Trim <> "" Then
                            wSQL += ",J204006 = '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T5KYUU.Trim) & "'")) & "'"
                        Else
                            wSQL += ",J204006 = ''"
                        End If
                        wSQL += ",J204106 = " & Val(JISYFDW2(46, i))        '身体障害者手帳交付
                        wSQL += ",J204206 = " & Val(JISYFDW2(47, i))        '療育手帳所持者
                        wSQL += ",J204406 = " & Val(JISYFDW2(48, i)) / 100000
                        wSQL += ",J204506 = " & Val(JISYFDW2(49, i))        'その他の手帳を所持
                        wSQL += ",J204706 = " & Val(JISYFDW2(50, i))        '精神障害者保健福祉手帳
                        wSQL += ",J204806 = " & Val(JISYFDW2(51, i))        '特殊疾病に対する特別児童扶養手当の支給

                        ' Group seven takes its code from row 52 (T6KYUU) and its numbers from
                        ' rows 53 to 58, and fills the columns ending 07.
                        wSQL += ",J200107 = '" & EscapeQuote(JISYFDW2(52, i)) & "'"
                        wSQL += ",J200207 = '" & EscapeQuote(If(T6KYUU.Trim <> "", Mid(T6KYUU, 1, 2), "")) & "'"
                        wSQL += ",J200307 = '" & EscapeQuote(If(T6KYUU.Trim <> "", Mid(T6KYUU, 3, 2), "")) & "'"
                        wSQL += ",J200407 = '" & EscapeQuote(If(T6KYUU.Trim <> "", Mid(T6KYUU, 5, 2), "")) & "'"
                        If wob.Trim <> "" And T6KYUU.Trim <> "" Then
                            wSQL += ",J204007 = '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T6KYUU.Trim) & "'")) & "'"
                        Else
                            wSQL += ",J204007 = ''"
                        End If
                        wSQL += ",J204107 = " & Val(JISYFDW2(53, i))        '身体障害者手帳交付
                        wSQL += ",J204207 = " & Val(JISYFDW2(54, i))        '療育手帳所持者
                        wSQL += ",J204407 = " & Val(JISYFDW2(55, i)) / 100000
                        wSQL += ",J204507 = " & Val(JISYFDW2(56, i))        'その他の手帳を所持
                        wSQL += ",J204707 = " & Val(JISYFDW2(57, i))        '精神障害者保健福祉手帳
                        wSQL += ",J204807 = " & Val(JISYFDW2(58, i))        '特殊疾病に対する特別児童扶養手当の支給

                        ' Group eight takes its code from row 59 (T7KYUU) and its numbers from
                        ' rows 60 to 65, and fills the columns ending 08.
                        wSQL += ",J200108 = '" & EscapeQuote(JISYFDW2(59, i)) & "'"
                        wSQL += ",J200208 = '" & EscapeQuote(If(T7KYUU.Trim <> "", Mid(T7KYUU, 1, 2), "")) & "'"
                        wSQL += ",J200308 = '" & EscapeQuote(If(T7KYUU.Trim <> "", Mid(T7KYUU, 3, 2), "")) & "'"
                        wSQL += ",J200408 = '" & EscapeQuote(If(T7KYUU.Trim <> "", Mid(T7KYUU, 5, 2), "")) & "'"
                        If wob.Trim <> "" And T7KYUU.Trim <> "" Then
                            wSQL += ",J204008 = '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T7KYUU.Trim) & "'")) & "'"
                        Else
                            wSQL += ",J204008 = ''"
                        End If
                        wSQL += ",J204108 = " & Val(JISYFDW2(60, i))        '身体障害者手帳交付
                        wSQL += ",J204208 = " & Val(JISYFDW2(61, i))        '療育手帳所持者
                        wSQL += ",J204408 = " & Val(JISYFDW2(62, i)) / 100000
                        wSQL += ",J204508 = " & Val(JISYFDW2(63, i))        'その他の手帳を所持
                        wSQL += ",J204708 = " & Val(JISYFDW2(64, i))        '精神障害者保健福祉手帳
                        wSQL += ",J204808 = " & Val(JISYFDW2(65, i))        '特殊疾病に対する特別児童扶養手当の支給

                        ' Group nine takes its code from row 66 (T8KYUU) and its numbers from rows
                        ' 67 to 72, and fills the columns ending 09. Its last number row is 72.
                        wSQL += ",J200109 = '" & EscapeQuote(JISYFDW2(66, i)) & "'"
                        wSQL += ",J200209 = '" & EscapeQuote(If(T8KYUU.Trim <> "", Mid(T8KYUU, 1, 2), "")) & "'"
                        wSQL += ",J200309 = '" & EscapeQuote(If(T8KYUU.Trim <> "", Mid(T8KYUU, 3, 2), "")) & "'"
                        wSQL += ",J200409 = '" & EscapeQuote(If(T8KYUU.Trim <> "", Mid(T8KYUU, 5, 2), "")) & "'"
                        If wob.Trim <> "" And T8KYUU.Trim <> "" Then
                            wSQL += ",J204009 = '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T8KYUU.Trim) & "'")) & "'"
                        Else
                            wSQL += ",J204009 = ''"
                        End If
                        wSQL += ",J204109 = " & Val(JISYFDW2(67, i))        '身体障害者手帳交付
                        wSQL += ",J204209 = " & Val(JISYFDW2(68, i))        '療育手帳所持者
                        wSQL += ",J204409 = " & Val(JISYFDW2(69, i)) / 100000
                        wSQL += ",J204509 = " & Val(JISYFDW2(70, i))        'その他の手帳を所持
                        wSQL += ",J204709 = " & Val(JISYFDW2(71, i))        '精神障害者保健福祉手帳
                        wSQL += ",J204809 = " & Val(JISYFDW2(72, i))        '特殊疾病に対する特別児童扶養手当の支給

                        ' Rows 73 to 77 follow the nine groups and hold counts, written through
                        ' Val like the other numbers. They fill J2201, J2202, J2205, J2207 and
                        ' J2208 in that order.
                        wSQL += ",J2201 = " & Val(JISYFDW2(73, i))        '親族等による成年後見（申立あり）の件数
                        wSQL += ",J2202 = " & Val(JISYFDW2(74, i))        '親族等による成年後見（申立なし）の件数
                        wSQL += ",J2205 = " & Val(JISYFDW2(75, i))        '市区町村長による成年後見（申立あり）の件数

                        wSQL += ",J2207 = " & Val(JISYFDW2(76, i))        '施設入所者数
                        wSQL += ",J2208 = " & Val(JISYFDW2(77, i))        '精神科病院入院患者数

                        ' Every update or insert sets SEL back to 0.
                        wSQL += ",SEL = 0"
                        ' Today's date goes in as quoted text in the current culture's format.
                        wSQL += ",CDATE = '" & Date.Today & "'"
                        ' Only CHKKEY selects the rows. Two records in one run with the same year,
                        ' prefecture and insurer write to the same row, and the later record's
                        ' values remain.
                        wSQL += " WHERE "
                        ' The key is quote-doubled here as in the SET list, so both places carry
                        ' the same text.
                        wSQL += "CHKKEY = '" & EscapeQuote(CHKKEY) & "'"


                        ' A result of zero or less is taken to mean no row had this CHKKEY, and
                        ' the record is then inserted instead. Every row matching the key has all
                        ' listed columns overwritten.
                        If dbj.ExecuteSql5(wSQL) <= 0 Then

                            ' This is reached only when the update returned zero or less. The
                            ' buffer is cleared so the INSERT is built from scratch.
                            wSQL = ""
                            ' The column list, the Values list below and the SET list above must
                            ' stay in the same order. A column added to one of them has to be
                            ' added to all three.
                            wSQL += "Insert Into JISY07031"
                            wSQL += "  ("
                            ' The column list names 114 columns: eight key and date columns,
                            ' eleven for each of the nine grade groups, five counts, then SEL and
                            ' CDATE.
                            wSQL += "NENDO"
                            wSQL += ",TUKI"
                            wSQL += ",TCD"
                            wSQL += ",HCD"
                            wSQL += ",DIV"
                            wSQL += ",CHKKEY"
                            wSQL += ",J0012"
                            wSQL += ",J0021"
                            wSQL += ",J200101"
                            wSQL += ",J200201"
                            wSQL += ",J200301"
                            wSQL += ",J200401"
                            wSQL += ",J204001"
                            wSQL += ",J204101"
                            wSQL += ",J204201"
                            wSQL += ",J204401"
                            wSQL += ",J204501"
                            wSQL += ",J204701"
                            wSQL += ",J204801"
                            wSQL += ",J200102"
                            wSQL += ",J200202"
                            wSQL += ",J200302"
                            wSQL += ",J200402"
                            wSQL += ",J204002"
                            wSQL += ",J204102"
                            wSQL += ",J204202"
                            wSQL += ",J204402"
                            wSQL += ",J204502"
                            wSQL += ",J204702"
                            wSQL += ",J204802"
                            wSQL += ",J200103"
                            wSQL += ",J200203"
                            wSQL += ",J200303"
                            wSQL += ",J200403"
                            wSQL += ",J204003"
                            wSQL += ",J204103"
                            wSQL += ",J204203"
                            wSQL += ",J204403"
                            wSQL += ",J204503"
                            wSQL += ",J204703"
                            wSQL += ",J204803"
                            wSQL += ",J200104"
                            wSQL += ",J200204"
                            wSQL += ",J200304"
                            wSQL += ",J200404"
                            wSQL += ",J204004"
                            wSQL += ",J204104"
                            wSQL += ",J204204"
                            wSQL += ",J204404"
                            wSQL += ",J204504"
                            wSQL += ",J204704"
                            wSQL += ",J204804"
                            wSQL += ",J200105"
                            wSQL += ",J200205"
                            wSQL += ",J200305"
                            wSQL += ",J200405"
                            wSQL += ",J204005"
                            wSQL += ",J204105"
                            wSQL += ",J204205"
                            wSQL += ",J204405"
                            wSQL += ",J204505"
                            wSQL += ",J204705"
                            wSQL += ",J204805"
                            wSQL += ",J200106"
                            wSQL += ",J200206"
                            wSQL += ",J200306"
                            wSQL += ",J200406"
                            wSQL += ",J204006"
                            wSQL += ",J204106"
                            wSQL += ",J204206"
                            wSQL += ",J204406"
                            wSQL += ",J204506"
                            wSQL += ",J204706"
                            wSQL += ",J204806"
                            wSQL += ",J200107"
                            wSQL += ",J200207"
                            wSQL += ",J200307"
                            wSQL += ",J200407"
                            wSQL += ",J204007"
                            wSQL += ",J204107"
                            wSQL += ",J204207"
                            wSQL += ",J204407"
                            wSQL += ",J204507"
                            wSQL += ",J204707"
                            wSQL += ",J204807"
                            wSQL += ",J200108"
                            wSQL += ",J200208"
                            wSQL += ",J200308"
                            wSQL += ",J200408"
                            wSQL += ",J204008"
                            wSQL += ",J204108"
                            wSQL += ",J204208"
                            wSQL += ",J204408"
                            wSQL += ",J204508"
                            wSQL += ",J204708"
                            wSQL += ",J204808"
                            wSQL += ",J200109"
                            wSQL += ",J200209"
                            wSQL += ",J200309"
                            wSQL += ",J200409"
                            wSQL += ",J204009"
                            wSQL += ",J204109"
                            wSQL += ",J204209"
                            wSQL += ",J204409"
                            wSQL += ",J204509"
                            wSQL += ",J204709"
                            wSQL += ",J204809"
                            wSQL += ",J2201"
                            wSQL += ",J2202"
                            wSQL += ",J2205"
                            wSQL += ",J2207"
                            wSQL += ",J2208"
                            wSQL += ",SEL"
                            wSQL += ",CDATE"
                            wSQL += ") Values  ("
                            ' From here each value is written exactly as in the SET list above, in
                            ' the same order as the column names.
                            wSQL += " '" & NENDO & "'"
                            ' TUKI is NULL here too.
                            wSQL += ", " & "null"
                            wSQL += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            wSQL += "," & Val(JISYFDW2(2, i)).ToString("000")
                            wSQL += "," & "2"
                            wSQL += ",'" & EscapeQuote(CHKKEY) & "'"
                            ' Dates follow the same NULL rule as in the update.
                            wSQL += "," & (If(ZSDATE.Trim = "" Or ZSDATE = "000000", "NULL", "'" & J0012 & "'"))
                            wSQL += "," & (If(ZKDATE.Trim = "" Or ZKDATE = "000000", "NULL", "'" & J0021 & "'"))

                            ' Group one values come from rows 10 to 16, in the order J200101 to
                            ' J204801.
                            wSQL += ", '" & EscapeQuote(JISYFDW2(10, i)) & "'"
                            wSQL += ",'" & EscapeQuote(If(ZSKYUU.Trim <> "", Mid(ZSKYUU, 1, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(ZSKYUU.Trim <> "", Mid(ZSKYUU, 3, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(ZSKYUU.Trim <> "", Mid(ZSKYUU, 5, 2), "")) & "'"
                            If wob.Trim <> "" And ZSKYUU.Trim <> "" Then
                                wSQL += ", '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(ZSKYUU.Trim) & "'")) & "'"
                            Else
                                wSQL += "," & "''"
                            End If
                            ' Numbers are again written through Val, and the amount in row 13 is
                            ' divided by 100000.
                            wSQL += "," & Val(JISYFDW2(11, i))        '身体障害者手帳交付
                            wSQL += "," & Val(JISYFDW2(12, i))        '療育手帳所持者
                            wSQL += "," & Val(JISYFDW2(13, i)) / 100000
                            wSQL += "," & Val(JISYFDW2(14, i))        'その他の手帳を所持
                            wSQL += "," & Val(JISYFDW2(15, i))        '精神障害者保健福祉手帳
                            wSQL += "," & Val(JISYFDW2(16, i))        '特殊疾病に対する特別児童扶養手当の支給

                            ' Group two values come from rows 17 to 23.
                            wSQL += ", '" & EscapeQuote(JISYFDW2(17, i)) & "'"
                            wSQL += ",'" & EscapeQuote(If(T1KYUU.Trim <> "", Mid(T1KYUU, 1, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T1KYUU.Trim <> "", Mid(T1KYUU, 3, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T1KYUU.Trim <> "", Mid(T1KYUU, 5, 2), "")) & "'"
                            If wob.Trim <> "" And T1KYUU.Trim <> "" Then
                                wSQL += ", '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T1KYUU.Trim) & "'")) & "'"
                            Else
                                wSQL += "," & "''"
                            End If
                            wSQL += "," & Val(JISYFDW2(18, i))        '身体障害者手帳交付
                            wSQL += "," & Val(JISYFDW2(19, i))        '療育手帳所持者
                            wSQL += "," & Val(JISYFDW2(20, i)) / 100000
                            wSQL += "," & Val(JISYFDW2(21, i))        'その他の手帳を所持
                            wSQL += "," & Val(JISYFDW2(22, i))        '精神障害者保健福祉手帳
                            wSQL += "," & Val(JISYFDW2(23, i))        '特殊疾病に対する特別児童扶養手当の支給

                            ' Group three values come from rows 24 to 30.
                            wSQL += ", '" & EscapeQuote(JISYFDW2(24, i)) & "'"
                            wSQL += ",'" & EscapeQuote(If(T2KYUU.Trim <> "", Mid(T2KYUU, 1, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T2KYUU.Trim <> "", Mid(T2KYUU, 3, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T2KYUU.Trim <> "", Mid(T2KYUU, 5, 2), "")) & "'"
                            If wob.Trim <> "" And T2KYUU.Trim <> "" Then
                                wSQL += ", '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T2KYUU.Trim) & "'")) & "'"
                            Else
                                wSQL += "," & "''"
                            End If
                            wSQL += "," & Val(JISYFDW2(25, i))        '身体障害者手帳交付
                            wSQL += "," & Val(JISYFDW2(26, i))        '療育手帳所持者
                            wSQL += "," & Val(JISYFDW2(27, i)) / 100000
                            wSQL += "," & Val(JISYFDW2(28, i))        'その他の手帳を所持
                            wSQL += "," & Val(JISYFDW2(29, i))        '精神障害者保健福祉手帳
                            wSQL += "," & Val(JISYFDW2(30, i))        '特殊疾病に対する特別児童扶養手当の支給

                            ' Group four values come from rows 31 to 37.
                            wSQL += ", '" & EscapeQuote(JISYFDW2(31, i)) & "'"
                            wSQL += ",'" & EscapeQuote(If(T3KYUU.Trim <> "", Mid(T3KYUU, 1, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T3KYUU.Trim <> "", Mid(T3KYUU, 3, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T3KYUU.Trim <> "", Mid(T3KYUU, 5, 2), "")) & "'"
                            If wob.Trim <> "" And T3KYUU.Trim <> "" Then
                                wSQL += ", '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T3KYUU.Trim) & "'")) & "'"
                            Else
                                wSQL += "," & "''"
                            End If
                            wSQL += "," & Val(JISYFDW2(32, i))        '身体障害者手帳交付
                            wSQL += "," & Val(JISYFDW2(33, i))        '療育手帳所持者
                            wSQL += "," & Val(JISYFDW2(34, i)) / 100000
                            wSQL += "," & Val(JISYFDW2(35, i))        'その他の手帳を所持
                            wSQL += "," & Val(JISYFDW2(36, i))        '精神障害者保健福祉手帳
                            wSQL += "," & Val(JISYFDW2(37, i))        '特殊疾病に対する特別児童扶養手当の支給


                            ' Group five values come from rows 38 to 44.
                            wSQL += ", '" & EscapeQuote(JISYFDW2(38, i)) & "'"
                            wSQL += ",'" & EscapeQuote(If(T4KYUU.Trim <> "", Mid(T4KYUU, 1, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T4KYUU.Trim <> "", Mid(T4KYUU, 3, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T4KYUU.Trim <> "", Mid(T4KYUU, 5, 2), "")) & "'"
                            If wob.Trim <> "" And T4KYUU.Trim <> "" Then
                                wSQL += ", '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T4KYUU.Trim) & "'")) & "'"
                            Else
                                wSQL += "," & "''"
                            End If
                            wSQL += "," & Val(JISYFDW2(39, i))        '身体障害者手帳交付
                            wSQL += "," & Val(JISYFDW2(40, i))        '療育手帳所持者
                            wSQL += "," & Val(JISYFDW2(41, i)) / 100000
                            wSQL += "," & Val(JISYFDW2(42, i))        'その他の手帳を所持
                            wSQL += "," & Val(JISYFDW2(43, i))        '精神障害者保健福祉手帳
                            wSQL += "," & Val(JISYFDW2(44, i))        '特殊疾病に対する特別児童扶養手当の支給

                            ' Group six values come from rows 45 to 51.
                            wSQL += ", '" & EscapeQuote(JISYFDW2(45, i)) & "'"
                            wSQL += ",'" & EscapeQuote(If(T5KYUU.Trim <> "", Mid(T5KYUU, 1, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T5KYUU.Trim <> "", Mid(T5KYUU, 3, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T5KYUU.Trim <> "", Mid(T5KYUU, 5, 2), "")) & "'"
                            If wob.Trim <> "" And T5KYUU.Trim <> "" Then
                                wSQL += ", '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T5KYUU.Trim) & "'")) & "'"
                            Else
                                wSQL += "," & "''"
                            End If
                            wSQL += "," & Val(JISYFDW2(46, i))        '身体障害者手帳交付
                            wSQL += "," & Val(JISYFDW2(47, i))        '療育手帳所持者
                            wSQL += "," & Val(JISYFDW2(48, i)) / 100000
                            wSQL += "," & Val(JISYFDW2(49, i))        'その他の手帳を所持
                            wSQL += "," & Val(JISYFDW2(50, i))        '精神障害者保健福祉手帳
                            wSQL += "," & Val(JISYFDW2(51, i))        '特殊疾病に対する特別児童扶養手当の支給

                            ' Group seven values come from rows 52 to 58.
                            wSQL += ", '" & EscapeQuote(JISYFDW2(52, i)) & "'"
                            wSQL += ",'" & EscapeQuote(If(T6KYUU.Trim <> "", Mid(T6KYUU, 1, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T6KYUU.Trim <> "", Mid(T6KYUU, 3, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T6KYUU.Trim <> "", Mid(T6KYUU, 5, 2), "")) & "'"
                            If wob.Trim <> "" And T6KYUU.Trim <> "" Then
                                wSQL += ", '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T6KYUU.Trim) & "'")) & "'"
                            Else
                                wSQL += "," & "''"
                            End If
                            wSQL += "," & Val(JISYFDW2(53, i))        '身体障害者手帳交付
                            wSQL += "," & Val(JISYFDW2(54, i))        '療育手帳所持者
                            wSQL += "," & Val(JISYFDW2(55, i)) / 100000
                            wSQL += "," & Val(JISYFDW2(56, i))        'その他の手帳を所持
                            wSQL += "," & Val(JISYFDW2(57, i))        '精神障害者保健福祉手帳
                            wSQL += "," & Val(JISYFDW2(58, i))        '特殊疾病に対する特別児童扶養手当の支給

                            ' Group eight values come from rows 59 to 65.
                            wSQL += ", '" & EscapeQuote(JISYFDW2(59, i)) & "'"
                            wSQL += ",'" & EscapeQuote(If(T7KYUU.Trim <> "", Mid(T7KYUU, 1, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T7KYUU.Trim <> "", Mid(T7KYUU, 3, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T7KYUU.Trim <> "", Mid(T7KYUU, 5, 2), "")) & "'"
                            If wob.Trim <> "" And T7KYUU.Trim <> "" Then
                                wSQL += ", '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T7KYUU.Trim) & "'")) & "'"
                            Else
                                wSQL += "," & "''"
                            End If
                            wSQL += "," & Val(JISYFDW2(60, i))        '身体障害者手帳交付
                            wSQL += "," & Val(JISYFDW2(61, i))        '療育手帳所持者
                            wSQL += "," & Val(JISYFDW2(62, i)) / 100000
                            wSQL += "," & Val(JISYFDW2(63, i))        'その他の手帳を所持
                            wSQL += "," & Val(JISYFDW2(64, i))        '精神障害者保健福祉手帳
                            wSQL += "," & Val(JISYFDW2(65, i))        '特殊疾病に対する特別児童扶養手当の支給

                            ' Group nine values come from rows 66 to 72.
                            wSQL += ", '" & EscapeQuote(JISYFDW2(66, i)) & "'"
                            wSQL += ",'" & EscapeQuote(If(T8KYUU.Trim <> "", Mid(T8KYUU, 1, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T8KYUU.Trim <> "", Mid(T8KYUU, 3, 2), "")) & "'"
                            wSQL += ",'" & EscapeQuote(If(T8KYUU.Trim <> "", Mid(T8KYUU, 5, 2), "")) & "'"
                            If wob.Trim <> "" And T8KYUU.Trim <> "" Then
                                wSQL += ", '" & EscapeQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & EscapeQuote(T8KYUU.Trim) & "'")) & "'"
                            Else
                                wSQL += "," & "''"
                            End If
                            wSQL += "," & Val(JISYFDW2(67, i))        '身体障害者手帳交付
                            wSQL += "," & Val(JISYFDW2(68, i))        '療育手帳所持者
                            wSQL += "," & Val(JISYFDW2(69, i)) / 100000
                            wSQL += "," & Val(JISYFDW2(70, i))        'その他の手帳を所持
                            wSQL += "," & Val(JISYFDW2(71, i))        '精神障害者保健福祉手帳
                            wSQL += "," & Val(JISYFDW2(72, i))        '特殊疾病に対する特別児童扶養手当の支給

                            ' The five count rows, 73 to 77, match J2201 through J2208 in the
                            ' column list.
                            wSQL += "," & Val(JISYFDW2(73, i))        '親族等による成年後見（申立あり）の件数
                            wSQL += "," & Val(JISYFDW2(74, i))        '親族等による成年後見（申立なし）の件数
                            wSQL += "," & Val(JISYFDW2(75, i))        '市区町村長による成年後見（申立あり）の件数

                            wSQL += "," & Val(JISYFDW2(76, i))        '施設入所者数
                            wSQL += "," & Val(JISYFDW2(77, i))        '精神科病院入院患者数

                            ' SEL is 0, as in the update.
                            wSQL += "," & "0"
                            ' CDATE gets today's date, quoted in the current culture's format.
                            wSQL += ", '" & Date.Today & "'"
                            ' This closes the value list, whose item count must equal the 114
                            ' column names.
                            wSQL += ")"


                            ' The result of the insert is not checked.
                            dbj.ExecuteSql5(wSQL)

                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The new exception carries the function name and keeps the original as its inner
            ' exception. Rows written for earlier records are not undone here.
            Throw New Exception("DJIY06031Z11 " & ex.Message, ex)
        End Try


        ' True is returned whenever the loop ends without an exception, even if no record was in
        ' range.
        DJIY06031Z11 = True
    End Function

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a SQL string literal; "a'b" becomes
    ''' "a''b". Nothing becomes "".
    ''' </summary>
    Private Shared Function EscapeQuote(value As String) As String
        If value Is Nothing Then Return ""
        ' Only the single quote is changed; every other character passes through as given.
        Return value.Replace("'", "''")
    End Function


End Class
