' Loads a fixed-width Shift-JIS text file into the shared two-dimensional string array JISYFDW2,
' then writes selected rows of that array to table JISY09F22A. In the array the second dimension
' indexes rows and the first indexes up to 201 text fields. DJIY0802F01 must run first: it appends
' one row for each line whose code at characters 7–8 is "01", and it restores the array if parsing
' fails. DJIY08022F15 then walks the rows in order and stops at the first row whose year field is
' empty. For each row that passes its form, code and year-range tests, it builds a check key and
' fetches four further record sets through ワーク参照1. It writes the row with an UPDATE on that key
' and falls back to an INSERT when the update reports no rows affected.
Option Strict Off
Option Explicit On
Imports System
Imports System.IO
Imports System.Math
Imports Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing; otherwise it returns True once the loop ends,
    ''' whether or not any row was written. Any exception from parsing, lookup or SQL is rethrown,
    ''' so callers see a throw rather than False. g開始年度 and g終了年度 are compared as text against the
    ''' converted year. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is written as TCD and into the key for every row, in place of
    ''' the row's own field 1.
    ''' </summary>
    Public Function DJIY08022F15(ByVal g開始年度 As String _
                           , ByVal g終了年度 As String _
                           , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY08022F15 = False
        Try

            If JISYFDW2 Is Nothing Then
                DJIY08022F15 = False
                Exit Function
            End If
            Dim sSQL As String
            sSQL = ""
            ' GetLength(1) is the row count, so each i is one loaded line; the field index always
            ' comes first in JISYFDW2(field, row).
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first row with an empty year field ends the scan, so no row after it is
                ' written. A loaded line whose first two characters are blank, or are only
                ' stripped punctuation, therefore stops the scan as well.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                '対象年度
                Dim 年度 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The two-digit year is offset by 2000, so "27" gives "20270101", parsed as 1
                ' January 2027. Assigning the Date to a String under Option Strict Off converts it
                ' as CStr does, in the current culture's date form. The range test below compares
                ' those strings as text, not as dates, so the two year parameters must use that
                ' same form.
                Dim sNENDO As String = DateTime.Parse(年度.Substring(0, 4) & "/" & 年度.Substring(4, 2) & "/" & 年度.Substring(6, 2))

                ' Rows failing any of the four tests are skipped silently. Field 3 holds the same
                ' two characters at offset 7 that DJIY0802F01 filters on when loading.
                If JISYFDW2(7, i) = "Y08022F" And JISYFDW2(3, i) = "01" And sNENDO >= g開始年度 And sNENDO <= g終了年度 Then

                    Dim ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Fixed at "00", so the last two digits of every key this method builds are
                    ' 00.
                    Dim ﾒｲｻｲ番号 As String = "00"

                    'キーの作成'2015/07/09
                    Dim sKEY As String
                    ' The key is the four-digit year, six zeros, the prefecture number, the
                    ' insurer code as three digits, and "00". Example: 2027, "13", "123"
                    ' gives "20270000001312300". The insurer code is zero-padded as HCD below is.
                    sKEY = System.DateTime.Parse(sNENDO).ToString("yyyy") _
                         & "000000" _
                         & ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                         & Val(JISYFDW2(2, i)).ToString("000") _
                         & Integer.Parse(ﾒｲｻｲ番号).ToString("00")

                    '変数へ'2015/07/16
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then

                        '事業概要（年度別データ）
                        Dim hs02 As String()
                        ' Each lookup filters the JISYFDW2 work data by form, record number, and
                        ' this row's year, prefecture and insurer fields, passing i + 1 as the
                        ' last argument. The arrays are indexed directly below: hs02 and hs04 need
                        ' at least 8 entries, and hs06 and hs08 at least 7. A Nothing or shorter
                        ' result throws and is rethrown by the Catch.
                        hs02 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08022F AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        '国保運営協議会等の開催状況
                        Dim hs04 As String()
                        ' Record 04 feeds the J25xx columns from indexes 0 to 7.
                        hs04 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08022F AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        '実施率向上施策の状況
                        Dim hs06 As String()
                        ' Record 06 feeds the J35xx columns from indexes 0 to 6.
                        hs06 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08022F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        '医療費適正化施策の取組状況
                        Dim hs08 As String()
                        ' Record 08 feeds the J45xx columns from indexes 0 to 6.
                        hs08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08022F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The UPDATE is tried first and matched on CHKKEY. A key already in the
                        ' table therefore has all its values replaced, CDATE included, instead of
                        ' gaining a duplicate row.
                        sSQL = ""
                        sSQL = sSQL & "UPDATE JISY09F22A"
                        sSQL = sSQL & "   SET "
                        ' NENDO takes the culture-formatted date text, not the four-digit year
                        ' used in the key.
                        sSQL = sSQL & "NENDO = '" & sNENDO & "'"                                '年度:
                        sSQL = sSQL & ",TUKI = null"                                            '月:
                        sSQL = sSQL & ",TCD = " & ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                               '都道府県番号:
                        ' HCD is zero-padded to three digits as in the key and written without
                        ' quotes, so insurer "5" becomes 005.
                        sSQL = sSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")           '保険者番号:
                        sSQL = sSQL & ",DIV = " & "00"                                          '票識別番号:
                        ' CHKKEY is set to the same value the WHERE clause matches, so the update
                        ' never changes a row's key.
                        sSQL = sSQL & ",CHKKEY = '" & sKEY & "'"                                'チェックキー:

                        '国保運営協議会等
                        sSQL = sSQL & ",J0151 = " & Val(JISYFDW2(78, i)) / 100000000            '国民健康保険の健康づくり対策に関する担当課:
                        '事業概要:
                        sSQL = sSQL & ",J1501 = " & Val(hs02(0))                                '①特定健康診査等の実施率向上策及び地域包括支援に資するデータの分析の実施:
                        ' Val turns each text entry into a number from its leading digits. "12abc"
                        ' becomes 12, and empty or non-numeric text becomes 0, so these columns
                        ' never receive text.
                        sSQL = sSQL & ",J1502 = " & Val(hs02(1))                                '②国保ヘルスアップ事業等におけるハイリスク者に対する効果的な保健指導の実施:
                        sSQL = sSQL & ",J1503 = " & Val(hs02(2))                                '③保険者努力支援制度における保健事業（ＫＰＩ）:
                        sSQL = sSQL & ",J1504 = " & Val(hs02(3))                                '④がん検診受診率向上等の取組（がん検診要精検者の要精検者受診率向上に向けた意識啓発・委託等）:
                        sSQL = sSQL & ",J1505 = " & Val(hs02(4))                                '⑤生活習慣病予防のための普及啓発イベント等:
                        sSQL = sSQL & ",J1506 = " & Val(hs02(5))                                '事業概要その他(66字以内):
                        sSQL = sSQL & ",J1508 = " & Val(hs02(6))                                '事業への関わり方:
                        sSQL = sSQL & ",J1509 = " & Val(hs02(7))                                '関与の程度に応じた記載:
                        sSQL = sSQL & ",J2501 = " & Val(hs04(0))                                '国民健康保険運営協議会等における審議:
                        sSQL = sSQL & ",J2502 = " & Val(hs04(1))                                '保健事業の実施計画(データヘルス計画)、実施結果の報告:
                        sSQL = sSQL & ",J2503 = " & Val(hs04(2))                                '特定健康診査等実施計画の実施結果の報告:
                        sSQL = sSQL & ",J2504 = " & Val(hs04(3))                                '都道府県における医療費適正化計画の実施状況の公表:
                        sSQL = sSQL & ",J2505 = " & Val(hs04(4))                                '都道府県運営協議会の場で意見聴取、公表:
                        sSQL = sSQL & ",J2506 = " & Val(hs04(5))                                '実施状況その他(199字以内):
                        sSQL = sSQL & ",J2508 = " & Val(hs04(6))                                '運営協議会等の開催状況等への関わり方:
                        sSQL = sSQL & ",J2509 = " & Val(hs04(7))                                '関与の程度に応じた記載:
                        sSQL = sSQL & ",J3501 = " & Val(hs06(0))                                '特定健康診査等の周知:
                        sSQL = sSQL & ",J3502 = " & Val(hs06(1))                                'がん検診との同時実施:
                        sSQL = sSQL & ",J3503 = " & Val(hs06(2))                                '個別受診奨励:
                        sSQL = sSQL & ",J3504 = " & Val(hs06(3))                                '受診者の利便性の向上:
                        sSQL = sSQL & ",J3505 = " & Val(hs06(4))                                '実施率向上に向けた取組の備考（66字以内）:
                        sSQL = sSQL & ",J3508 = " & Val(hs06(5))                                '実施率向上施策への関わり方:
                        sSQL = sSQL & ",J3509 = " & Val(hs06(6))                                '関与の程度に応じた記載:
                        sSQL = sSQL & ",J4501 = " & Val(hs08(0))                                '特定健診等の実施推進による特定保健指導実施率の向上:
                        sSQL = sSQL & ",J4502 = " & Val(hs08(1))                                '特定健診・特定保健指導のその他の医療費適正化（６６字）:
                        sSQL = sSQL & ",J4503 = " & Val(hs08(2))                                '後発医薬品の使用:
                        sSQL = sSQL & ",J4504 = " & Val(hs08(3))                                'その他の対策（６６字）:
                        sSQL = sSQL & ",J4505 = " & Val(hs08(4))                                '保険者による備考（１９９字）:
                        sSQL = sSQL & ",J4508 = " & Val(hs08(5))                                '医療費適正化施策への関わり方:
                        sSQL = sSQL & ",J4509 = " & Val(hs08(6))                                '関与の程度に応じた記載:
                        ' SEL is reset to 0 on every write, by both the update and the insert.
                        sSQL = sSQL & ",SEL = " & "0"                                           '作表フラグ:
                        ' The date is concatenated as text inside quotes, so the stored form
                        ' follows the current culture's date format, as NENDO does.
                        sSQL = sSQL & ",CDATE = '" & Date.Today & "'"                           '作成日付:
                        sSQL = sSQL & " WHERE "
                        sSQL = sSQL & "CHKKEY = '" & sKEY & "'"                                 'チェックキー:

                        'SQL実行
                        If dbj.ExecuteSql5(sSQL) <= 0 Then

                            ' This branch runs when ExecuteSql5 returns zero or less for the
                            ' UPDATE, which is taken to mean no row has the key yet. The INSERT
                            ' then adds that row. The column list and the VALUES list must stay
                            ' the same length and order. Any column added here also belongs in the
                            ' UPDATE above, or updates and inserts will write different columns.
                            sSQL = ""
                            sSQL = sSQL & "Insert Into JISY09F22A"
                            sSQL = sSQL & "  ("
                            sSQL = sSQL & "NENDO"       '年度:
                            sSQL = sSQL & ",TUKI"       '月:
                            sSQL = sSQL & ",TCD"        '都道府県番号:
                            sSQL = sSQL & ",HCD"        '保険者番号:
                            sSQL = sSQL & ",DIV"        '票識別番号:
                            sSQL = sSQL & ",CHKKEY"     'チェックキー:
                            sSQL = sSQL & ",J0151"      '国民健康保険の健康づくり対策に関する担当課:
                            sSQL = sSQL & ",J1501"      '➀特定健康診査等の実施率向上策及び地域包括支援に資するデータの分析の実施:
                            sSQL = sSQL & ",J1502"      '②国保ヘルスアップ事業等におけるハイリスク者に対する効果的な保健指導の実施:
                            sSQL = sSQL & ",J1503"      '③保険者努力支援制度における保健事業（ＫＰＩ）:
                            sSQL = sSQL & ",J1504"      '④がん検診受診率向上等の取組（がん検診要精検者の要精検者受診率向上に向けた意識啓発・委託等）:
                            sSQL = sSQL & ",J1505"      '⑤生活習慣病予防のための普及啓発イベント等:
                            sSQL = sSQL & ",J1506"      '事業概要その他(66字以内):
                            sSQL = sSQL & ",J1508"      '事業への関わり方:
                            sSQL = sSQL & ",J1509"      '関与の程度に応じた記載:
                            sSQL = sSQL & ",J2501"      '国民健康保険運営協議会等における審議:
                            sSQL = sSQL & ",J2502"      '保健事業の実施計画(データヘルス計画)、実施結果の報告:
                            sSQL = sSQL & ",J2503"      '特定健康診査等実施計画の実施結果の報告:
                            sSQL = sSQL & ",J2504"      '都道府県における医療費適正化計画の実施状況の公表:
                            sSQL = sSQL & ",J2505"      '都道府県運営協議会の場で意見聴取、公表:
                            sSQL = sSQL & ",J2506"      '実施状況その他(199字以内):
                            sSQL = sSQL & ",J2508"      '運営協議会等の開催状況等への関わり方:
                            sSQL = sSQL & ",J2509"      '関与の程度に応じた記載:
                            sSQL = sSQL & ",J3501"      '特定健康診査等の周知:
                            sSQL = sSQL & ",J3502"      'がん検診との同時実施:
                            sSQL = sSQL & ",J3503"      '個別受診奨励:
                            sSQL = sSQL & ",J3504"      '受診者の利便性の向上:
                            sSQL = sSQL & ",J3505"      '実施率向上に向けた取組の備考（66字以内）:
                            sSQL = sSQL & ",J3508"      '実施率向上施策への関わり方:
                            sSQL = sSQL & ",J3509"      '関与の程度に応じた記載:
                            sSQL = sSQL & ",J4501"      '特定健診等の実施推進による特定保健指導実施率の向上:
                            sSQL = sSQL & ",J4502"      '特定健診・特定保健指導のその他の医療費適正化（６６字）:
                            sSQL = sSQL & ",J4503"      '後発医薬品の使用:
                            sSQL = sSQL & ",J4504"      'その他の対策（６６字）:
                            sSQL = sSQL & ",J4505"      '保険者による備考（１９９字）:
                            sSQL = sSQL & ",J4508"      '医療費適正化施策への関わり方:
                            sSQL = sSQL & ",J4509"      '関与の程度に応じた記載:
                            sSQL = sSQL & ",SEL"        '作表フラグ:
                            sSQL = sSQL & ",CDATE"      '作成日付:
                            sSQL = sSQL & ") Values  ("

                            ' Values follow the column list exactly: NENDO as quoted text, TUKI as
                            ' null, then TCD, HCD and DIV unquoted.
                            sSQL = sSQL & " '" & sNENDO & "'"
                            sSQL = sSQL & ", null"
                            sSQL = sSQL & "," & ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sSQL = sSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            sSQL = sSQL & "," & "00"                                                '票識別番号

                            sSQL = sSQL & ",'" & sKEY & "'"                                         'チェックキー
                            ' Field 78 is divided by 100000000, so "250000000" stores 2.5. An
                            ' empty field gives 0, because Val returns 0.
                            sSQL = sSQL & "," & Val(JISYFDW2(78, i)) / 100000000                    '国民健康保険の健康づくり対策に関する担当課:
                            sSQL = sSQL & "," & Val(hs02(0))                                        '➀特定健康診査等の実施率向上策及び地域包括支援に資するデータの分析の実施:
                            sSQL = sSQL & "," & Val(hs02(1))                                        '②国保ヘルスアップ事業等におけるハイリスク者に対する効果的な保健指導の実施:
                            sSQL = sSQL & "," & Val(hs02(2))                                        '③保険者努力支援制度における保健事業（ＫＰＩ）:
                            sSQL = sSQL & "," & Val(hs02(3))                                        '④がん検診受診率向上等の取組（がん検診要精検者の要精検者受診率向上に向けた意識啓発・委託等）:
                            sSQL = sSQL & "," & Val(hs02(4))                                        '⑤生活習慣病予防のための普及啓発イベント等:
                            sSQL = sSQL & "," & Val(hs02(5))                                        '事業概要その他(66字以内):
                            sSQL = sSQL & "," & Val(hs02(6))                                        '事業への関わり方:
                            sSQL = sSQL & "," & Val(hs02(7))                                        '関与の程度に応じた記載:
                            sSQL = sSQL & "," & Val(hs04(0))                                        '国民健康保険運営協議会等における審議:
                            sSQL = sSQL & "," & Val(hs04(1))                                        '保健事業の実施計画(データヘルス計画)、実施結果の報告:
                            sSQL = sSQL & "," & Val(hs04(2))                                        '特定健康診査等実施計画の実施結果の報告:
                            sSQL = sSQL & "," & Val(hs04(3))                                        '都道府県における医療費適正化計画の実施状況の公表:
                            sSQL = sSQL & "," & Val(hs04(4))                                        '都道府県運営協議会の場で意見聴取、公表:
                            sSQL = sSQL & "," & Val(hs04(5))                                        '実施状況その他(199字以内):
                            sSQL = sSQL & "," & Val(hs04(6))                                        '運営協議会等の開催状況等への関わり方:
                            sSQL = sSQL & "," & Val(hs04(7))                                        '関与の程度に応じた記載:
                            sSQL = sSQL & "," & Val(hs06(0))                                        '特定健康診査等の周知:
                            sSQL = sSQL & "," & Val(hs06(1))                                        'がん検診との同時実施:
                            sSQL = sSQL & "," & Val(hs06(2))                                        '個別受診奨励:
                            sSQL = sSQL & "," & Val(hs06(3))                                        '受診者の利便性の向上:
                            sSQL = sSQL & "," & Val(hs06(4))                                        '実施率向上に向けた取組の備考（66字以内）:
                            sSQL = sSQL & "," & Val(hs06(5))                                        '実施率向上施策への関わり方:
                            sSQL = sSQL & "," & Val(hs06(6))                                        '関与の程度に応じた記載:
                            sSQL = sSQL & "," & Val(hs08(0))                                        '特定健診等の実施推進による特定保健指導実施率の向上:
                            sSQL = sSQL & "," & Val(hs08(1))                                        '特定健診・特定保健指導のその他の医療費適正化（６６字）:
                            sSQL = sSQL & "," & Val(hs08(2))                                        '後発医薬品の使用:
                            sSQL = sSQL & "," & Val(hs08(3))                                        'その他の対策（６６字）:
                            sSQL = sSQL & "," & Val(hs08(4))                                        '保険者による備考（１９９字）:
                            sSQL = sSQL & "," & Val(hs08(5))                                        '医療費適正化施策への関わり方:
                            sSQL = sSQL & "," & Val(hs08(6))                                        '関与の程度に応じた記載:
                            ' SEL 0 and today's date, matching the UPDATE so both paths leave the
                            ' row in the same state.
                            sSQL = sSQL & "," & "0"
                            sSQL = sSQL & ", '" & Date.Today & "'"
                            sSQL = sSQL & ")"

                            'SQL実行
                            Dim iRet As Integer = dbj.ExecuteSql5(sSQL)

                        End If

                    End If

                End If

            Next

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name so the caller can tell where it came from.
            Throw New Exception("DJIY08022F15 " & ex.Message, ex)
        End Try
        DJIY08022F15 = True
    End Function

    ''' <summary>
    ''' Returns False when the file does not exist or any step throws. Returns True when the file
    ''' has no "01" lines, or when at least one line was stored. Exceptions are not rethrown;
    ''' failure shows only through the return value, after JISYFDW2 has been put back as it was.
    ''' </summary>
    Public Function DJIY0802F01(ByVal gFILE As String) As Boolean
        DJIY0802F01 = False
        ' Set only after the array has been allocated or grown. A throw during the counting loop
        ' leaves it at -2, and the Catch then leaves JISYFDW2 untouched.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            '国民健康保険団体連合会提供データを[JISYFDW2]へ取込み
            '引数：ファイル名称
            If File.Exists(gFILE) = False Then
                DJIY0802F01 = False
                Exit Function
            End If
            '①ファイルから読込み
            Dim sQ() As String = Nothing        '読込んだCSV行
            Dim sR As String = ""               '1行読込み
            Dim sEnc As System.Text.Encoding
            sEnc = System.Text.Encoding.GetEncoding(932)
            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim sRW As New IO.StreamReader(gFILE, sEnc)
            ' The whole file is read into memory and the reader closed before any parsing. Lines
            ' separated only by LF stay joined in one element, because the split below looks for
            ' CR LF.
            Dim sCsv As String = sRW.ReadToEnd()
            Dim iCnt As Integer = 0
            Dim iIns As Integer = -1
            sRW.Close()
            ' Lines are split on CR LF; the empty element left by a trailing line break is skipped
            ' when counting and when storing.
            sQ = Split(sCsv, vbNewLine)
            Dim iY As Integer = 0   '連合会提供データを証明区分でカット。01のデータ数を数える
            ' Counting and the storing loop both skip blank lines. Each non-blank line needs at
            ' least 9 characters here, or the Substring throws and the load returns False.
            For i = LBound(sQ) To UBound(sQ)
                ' Concatenating with "" treats a Nothing element as blank too.
                If ("" & sQ(i)) <> "" Then
                    '証明区分
                    Dim iSYO As String = sQ(i).Substring(7, 2)
                    ' Only lines whose characters 7 and 8 are "01" are counted. The storing loop
                    ' applies the same test, so it fills exactly iY new rows.
                    If iSYO = "01" Then iY += 1
                End If
            Next
            '読み込んだCSVデータをデータセットに追加する為の配列を拡張する
            If iY = 0 Then
                ' No "01" lines means success with JISYFDW2 unchanged and nothing allocated.
                DJIY0802F01 = True
                Exit Function
            End If

            If JISYFDW2 Is Nothing Then
                ' Fields 0 to 200 form the first dimension and rows the second, because ReDim
                ' Preserve can resize only the last dimension when rows are appended.
                ReDim JISYFDW2(200, iY - 1)
                wKEEP = -1
                iCnt = 0
            Else
                iCnt = JISYFDW2.GetLength(1)
                ' Example: 5 existing rows and iY = 3 give bounds (200, 7). The new lines go to
                ' rows 5, 6 and 7, and wKEEP becomes 5 for rollback.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + iY)
                wKEEP = iCnt
            End If

            For i = LBound(sQ) To UBound(sQ)
                '初期処理
                If ("" & sQ(i)) = "" Then Continue For
                '②1行読込み
                sR = sQ(i)
                '③該当行の処理
                '証明区分が01の場合リストに追加
                If sR.Substring(7, 2) = "01" Then
                    ' iIns starts at -1, so the first stored line lands at row iCnt, just past the
                    ' rows kept from earlier calls. Every field is cleared first, so any field not
                    ' assigned below reads "" rather than Nothing.
                    iIns = iIns + 1  '追加する行インデックス
                    '配列の拡張した空いている行から値を格納する
                    For j = 0 To JISYFDW2.GetLength(0) - 1
                        '配列初期化
                        JISYFDW2(j, iIns + iCnt) = ""
                    Next
                    ' Padding runs after the "01" test and before slicing; every offset below
                    ' assumes the padded line.
                    sR = PadNameField(sR, sEnc)
                    ' Layout of the first seven fields: year 0–1, prefecture 2–3, insurer 4–6,
                    ' code 7–8, then 9–14, 15 and the 84 characters 16–99. After trailing spaces
                    ' are trimmed, these fields also lose commas, single quotes, semicolons and
                    ' double quotes. Fields 0 to 2 are later concatenated into the ワーク参照1 filters,
                    ' while fields 8 onward are only trimmed.
                    JISYFDW2(0, iIns + iCnt) = sR.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, iIns + iCnt) = sR.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, iIns + iCnt) = sR.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, iIns + iCnt) = sR.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, iIns + iCnt) = sR.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, iIns + iCnt) = sR.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(6, iIns + iCnt) = sR.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Each certified line must be at least 1002 characters (989 + 13). A shorter
                    ' line throws, the load returns False, and JISYFDW2 is put back as it was
                    ' before the call.
                    JISYFDW2(78, iIns + iCnt) = sR.Substring(100, 13).TrimEnd '連合会名
                    ' From offset 113 the line repeats a block made of one 10-character field and
                    ' nine 13-character fields, 127 characters in all. Thus 113 + 127 = 240 starts
                    ' the next block, and seven blocks fill indexes 8 to 77 and end at offset
                    ' 1002.
                    JISYFDW2(8, iIns + iCnt) = sR.Substring(113, 10).TrimEnd
                    JISYFDW2(9, iIns + iCnt) = sR.Substring(123, 13).TrimEnd
                    JISYFDW2(10, iIns + iCnt) = sR.Substring(136, 13).TrimEnd
                    JISYFDW2(11, iIns + iCnt) = sR.Substring(149, 13).TrimEnd
                    JISYFDW2(12, iIns + iCnt) = sR.Substring(162, 13).TrimEnd
                    JISYFDW2(13, iIns + iCnt) = sR.Substring(175, 13).TrimEnd
                    JISYFDW2(14, iIns + iCnt) = sR.Substring(188, 13).TrimEnd
                    JISYFDW2(15, iIns + iCnt) = sR.Substring(201, 13).TrimEnd
                    JISYFDW2(16, iIns + iCnt) = sR.Substring(214, 13).TrimEnd
                    JISYFDW2(17, iIns + iCnt) = sR.Substring(227, 13).TrimEnd
                    ' Second block: 240 = 113 + 127; index 18 is its 10-character field.
                    JISYFDW2(18, iIns + iCnt) = sR.Substring(240, 10).TrimEnd
                    JISYFDW2(19, iIns + iCnt) = sR.Substring(250, 13).TrimEnd
                    JISYFDW2(20, iIns + iCnt) = sR.Substring(263, 13).TrimEnd
                    JISYFDW2(21, iIns + iCnt) = sR.Substring(276, 13).TrimEnd
                    JISYFDW2(22, iIns + iCnt) = sR.Substring(289, 13).TrimEnd
                    JISYFDW2(23, iIns + iCnt) = sR.Substring(302, 13).TrimEnd
                    JISYFDW2(24, iIns + iCnt) = sR.Substring(315, 13).TrimEnd
                    JISYFDW2(25, iIns + iCnt) = sR.Substring(328, 13).TrimEnd
                    JISYFDW2(26, iIns + iCnt) = sR.Substring(341, 13).TrimEnd
                    JISYFDW2(27, iIns + iCnt) = sR.Substring(354, 13).TrimEnd
                    ' Third block at 367, fourth at 494, fifth at 621, sixth at 748 and seventh at
                    ' 875, each opening with a 10-character field.
                    JISYFDW2(28, iIns + iCnt) = sR.Substring(367, 10).TrimEnd
                    JISYFDW2(29, iIns + iCnt) = sR.Substring(377, 13).TrimEnd
                    JISYFDW2(30, iIns + iCnt) = sR.Substring(390, 13).TrimEnd
                    JISYFDW2(31, iIns + iCnt) = sR.Substring(403, 13).TrimEnd
                    JISYFDW2(32, iIns + iCnt) = sR.Substring(416, 13).TrimEnd
                    JISYFDW2(33, iIns + iCnt) = sR.Substring(429, 13).TrimEnd
                    JISYFDW2(34, iIns + iCnt) = sR.Substring(442, 13).TrimEnd
                    JISYFDW2(35, iIns + iCnt) = sR.Substring(455, 13).TrimEnd
                    JISYFDW2(36, iIns + iCnt) = sR.Substring(468, 13).TrimEnd
                    JISYFDW2(37, iIns + iCnt) = sR.Substring(481, 13).TrimEnd
                    JISYFDW2(38, iIns + iCnt) = sR.Substring(494, 10).TrimEnd
                    JISYFDW2(39, iIns + iCnt) = sR.Substring(504, 13).TrimEnd
                    JISYFDW2(40, iIns + iCnt) = sR.Substring(517, 13).TrimEnd
                    JISYFDW2(41, iIns + iCnt) = sR.Substring(530, 13).TrimEnd
                    JISYFDW2(42, iIns + iCnt) = sR.Substring(543, 13).TrimEnd
                    JISYFDW2(43, iIns + iCnt) = sR.Substring(556, 13).TrimEnd
                    JISYFDW2(44, iIns + iCnt) = sR.Substring(569, 13).TrimEnd
                    JISYFDW2(45, iIns + iCnt) = sR.Substring(582, 13).TrimEnd
                    JISYFDW2(46, iIns + iCnt) = sR.Substring(595, 13).TrimEnd
                    JISYFDW2(47, iIns + iCnt) = sR.Substring(608, 13).TrimEnd
                    JISYFDW2(48, iIns + iCnt) = sR.Substring(621, 10).TrimEnd
                    JISYFDW2(49, iIns + iCnt) = sR.Substring(631, 13).TrimEnd
                    JISYFDW2(50, iIns + iCnt) = sR.Substring(644, 13).TrimEnd
                    JISYFDW2(51, iIns + iCnt) = sR.Substring(657, 13).TrimEnd
                    JISYFDW2(52, iIns + iCnt) = sR.Substring(670, 13).TrimEnd
                    JISYFDW2(53, iIns + iCnt) = sR.Substring(683, 13).TrimEnd
                    JISYFDW2(54, iIns + iCnt) = sR.Substring(696, 13).TrimEnd
                    JISYFDW2(55, iIns + iCnt) = sR.Substring(709, 13).TrimEnd
                    JISYFDW2(56, iIns + iCnt) = sR.Substring(722, 13).TrimEnd
                    JISYFDW2(57, iIns + iCnt) = sR.Substring(735, 13).TrimEnd
                    JISYFDW2(58, iIns + iCnt) = sR.Substring(748, 10).TrimEnd
                    JISYFDW2(59, iIns + iCnt) = sR.Substring(758, 13).TrimEnd
                    JISYFDW2(60, iIns + iCnt) = sR.Substring(771, 13).TrimEnd
                    JISYFDW2(61, iIns + iCnt) = sR.Substring(784, 13).TrimEnd
                    JISYFDW2(62, iIns + iCnt) = sR.Substring(797, 13).TrimEnd
                    JISYFDW2(63, iIns + iCnt) = sR.Substring(810, 13).TrimEnd
                    JISYFDW2(64, iIns + iCnt) = sR.Substring(823, 13).TrimEnd
                    JISYFDW2(65, iIns + iCnt) = sR.Substring(836, 13).TrimEnd
                    JISYFDW2(66, iIns + iCnt) = sR.Substring(849, 13).TrimEnd
                    JISYFDW2(67, iIns + iCnt) = sR.Substring(862, 13).TrimEnd
                    JISYFDW2(68, iIns + iCnt) = sR.Substring(875, 10).TrimEnd
                    JISYFDW2(69, iIns + iCnt) = sR.Substring(885, 13).TrimEnd
                    JISYFDW2(70, iIns + iCnt) = sR.Substring(898, 13).TrimEnd
                    JISYFDW2(71, iIns + iCnt) = sR.Substring(911, 13).TrimEnd
                    JISYFDW2(72, iIns + iCnt) = sR.Substring(924, 13).TrimEnd
                    JISYFDW2(73, iIns + iCnt) = sR.Substring(937, 13).TrimEnd
                    JISYFDW2(74, iIns + iCnt) = sR.Substring(950, 13).TrimEnd
                    JISYFDW2(75, iIns + iCnt) = sR.Substring(963, 13).TrimEnd
                    JISYFDW2(76, iIns + iCnt) = sR.Substring(976, 13).TrimEnd
                    JISYFDW2(77, iIns + iCnt) = sR.Substring(989, 13).TrimEnd

                End If

            Next
            ' If lines were counted but none stored, the result stays False even though the array
            ' has grown.
            If iIns >= 0 Then DJIY0802F01 = True

        Catch ex As Exception
            '取込み失敗
            If wKEEP = -1 Then
                ' The array was created by this call, so it is dropped entirely, and a later call
                ' starts fresh.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Shrinks back to the wKEEP rows present before the call, discarding every
                ' appended row, including rows already filled. The earlier rows' values are
                ' preserved.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' The failure is swallowed here; the exception itself goes no further than this
            ' method.
            DJIY0802F01 = False
        Finally
        End Try
    End Function
End Class
