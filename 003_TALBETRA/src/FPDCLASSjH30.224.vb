' Copies ten-value blocks of numbers from the in-memory table JISYFDW2 into table JISY09F21B. Each
' qualifying column produces one database row for each division 16 to 24. A column qualifies when
' it is in the year range, has form Y08021FZ and record 03, and its insurer passes the ワーク有 check.
' Divisions 16 to 22 read the column's own values. Divisions 23 and 24 read the matching record-04
' values returned by ワーク参照1. Each row is written by an UPDATE keyed on CHKKEY, then by an INSERT
' with the same values only when the UPDATE reports no rows, so repeated runs overwrite rather
' than duplicate.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Web.HttpContext

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False without writing anything when JISYFDW2 is Nothing, and True after every
    ''' division and column has been processed; errors are rethrown, not reported through the
    ''' result. g開始年度 and g終了年度 are compared as text with the year text built below, so they must
    ''' use the same text form. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must parse as an integer.
    ''' </summary>
    Public Function DJIY08021FZ12(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result starts as False so that the early exit below reports that nothing was done.
        DJIY08021FZ12 = False

        Try
            If JISYFDW2 Is Nothing Then
                Exit Function
            End If

            ' Reused buffer: it holds the UPDATE text, then is overwritten with the INSERT text
            ' when the UPDATE finds no row.
            Dim wheresql As String = ""

            ' Divisions 16 to 22 take a block from the column's own fields and 23 and 24 take one
            ' from the record-04 lookup, so this range must match the If chains below. A division
            ' outside 16 to 24 would fall through to blank and zero values. Every column is
            ' scanned once per division, nine passes in all.
            For wiDiv = 16 To 24

                ' Columns of the second dimension are records. The first dimension holds fields: 0
                ' year, 1 TCD, 2 HCD, 3 record kind, 7 form and 8 to 87 values, so it needs at
                ' least 88 entries. The scan stops at the first column with an empty year, so
                ' columns after a gap are never read.
                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                        Exit For
                    End If

                    ' The two-digit year in field 0 is offset by 2000 and given January 1. For
                    ' example "29" gives 29 + 2000 = 2029 and WORK年度 "20290101". Val reads only
                    ' leading digits, so a non-numeric field gives 0 and the year 2000.
                    Dim WORK年度 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is assigned to a String, which Option Strict Off allows, so
                    ' 年度 holds the date's short-date text in the current culture. That text is
                    ' used for the range check, NENDO, and the 附表事業名 lookup.
                    Dim 年度 As String = Date.Parse(WORK年度.Substring(0, 4) & "/" & WORK年度.Substring(4, 2) & "/" & WORK年度.Substring(6, 2))

                    ' Only columns with form Y08021FZ and kind "03" are written. The year bounds
                    ' are compared as strings, not as dates.
                    If JISYFDW2(7, i) = "Y08021FZ" And JISYFDW2(3, i) = "03" _
                        And 年度 >= g開始年度 And 年度 <= g終了年度 Then

                        ' The caller's text goes into CHKKEY, while its integer value goes into
                        ' TCD. So "01" and "1" store the same TCD but build different CHKKEY
                        ' values, and would not match each other's rows.
                        Dim w都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Integer.Parse throws on a non-numeric prefecture number, but only once a
                        ' column qualifies. The Catch below rethrows it with the function name in
                        ' front.
                        Dim w都道府県番号値 As Integer = Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' wkDiv is the division as text. The If chain below compares it with
                        ' integers, which Option Strict Off converts back to numbers.
                        Dim wkDiv As String = CStr(wiDiv)
                        ' CHKKEY is the only match key for the update below. For example, 2029 +
                        ' "13" + "001" + row 16 gives "20290000001300116". Changing any part of this
                        ' format makes later runs insert new rows instead of updating the old ones.
                        ' The insurer code goes into the key as three digits, so "5" and "005" give
                        ' the same key.
                        Dim wChkKey As String = Date.Parse(年度).ToString("yyyy") & "000000" & w都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wkDiv).ToString("00")

                        ' Columns whose insurer code fails the ワーク有 check against 保険者マスタ with
                        ' SEL=1 are skipped without any write.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Fields 8 to 87 fill 80 slots, ten per division: division 16 uses 0
                            ' to 9, 17 uses 10 to 19, and so on up to 22 with 60 to 69. Slot 0 of
                            ' each block is the service code, and slots 1 to 9 go to J0011 to
                            ' J0019. Slots 70 to 79 are not read here.
                            Dim WkYFDW As String() = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i) _
                                , JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i) _
                                , JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i) _
                                , JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i) _
                                , JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i) _
                                , JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i) _
                                , JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i) _
                                , JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}

                            Dim WkYGDW As String()
                            ' The record-04 column with the same NENDO, TCD and HCD supplies
                            ' division 23 (slots 0 to 9) and 24 (slots 10 to 19). The If operator
                            ' evaluates only the chosen branch, so this result is indexed only for
                            ' those two divisions and must then have at least 20 entries.
                            WkYGDW = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08021FZ AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                            ' This takes slot 0 of the division's block. Any other division gives
                            ' a single space, which trims to blank and so yields empty J0002 to
                            ' J0004 and J0010.
                            Dim WK給付ｻｰﾋﾞｽの種類及び内容 As String = If(wkDiv = 16, WkYFDW(0), If(wkDiv = 17, WkYFDW(10), If(wkDiv = 18, WkYFDW(20), If(wkDiv = 19, WkYFDW(30), _
                                                                    If(wkDiv = 20, WkYFDW(40), If(wkDiv = 21, WkYFDW(50), If(wkDiv = 22, WkYFDW(60), If(wkDiv = 23, WkYGDW(0), If(wkDiv = 24, WkYGDW(10), " ")))))))))

                            ''明細部
                            wheresql = ""
                            ' Every column of the row is set, so an existing row is overwritten
                            ' completely. These values and the INSERT values below must stay in
                            ' step.
                            wheresql += "UPDATE JISY09F21B"
                            wheresql += "   SET "
                            ' NENDO gets the culture-formatted date text of 年度. CHKKEY's year is
                            ' read back from that same text by Date.Parse.
                            wheresql += "NENDO = '" & 年度 & "'"                                                                                              'ﾃﾞｰﾀ年度
                            wheresql += ",TUKI = null"                                                                                                        '月
                            ' TCD and DIV are written as bare numbers. HCD is also unquoted, so
                            ' the database, not this text, decides whether its leading zeros
                            ' survive.
                            wheresql += ",TCD = " & w都道府県番号値                                                                                           '都道府県
                            ' HCD is padded to three digits, for example "1" becomes "001", as in
                            ' CHKKEY.
                            wheresql += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")                                                                       '保険者
                            wheresql += ",DIV = " & wiDiv                                                                                                     '種類
                            ' DIVY7 maps 16 to 21 to wiDiv + 9 (16 gives 25, 21 gives 30) and
                            ' every other division to wiDiv - 6 (22 gives 16, 24 gives 18). And
                            ' binds tighter than Or, so each pair of bounds forms one range. The
                            ' ranges 1 to 6, 31 to 36 and 46 to 51 never occur in this loop.
                            wheresql += ",DIVY7 = " & If(wiDiv >= 1 And wiDiv <= 6 Or wiDiv >= 16 And wiDiv <= 21 Or wiDiv >= 31 And wiDiv <= 36 Or wiDiv >= 46 _
                                                            And wiDiv <= 51, wiDiv + 9, wiDiv - 6)                                                        '2次元目
                            wheresql += ",CHKKEY = '" & QuoteSqlText3(wChkKey) & "'"                                                                                         'CHKKEY
                            wheresql += ",J0001 = '" & QuoteSqlText3(WK給付ｻｰﾋﾞｽの種類及び内容.Trim) & "'"                                                                    '0001
                            ' The service code is cut into 2-character pieces at offsets 0, 2 and
                            ' 4. A non-blank code shorter than 6 characters gives shorter or empty
                            ' pieces.
                            wheresql += ",J0002 = '" & QuoteSqlText3(If(WK給付ｻｰﾋﾞｽの種類及び内容.Trim <> "", Mid(WK給付ｻｰﾋﾞｽの種類及び内容, 1, 2).Trim, "")) & "'"         'エリア毎に明細の内訳(事業区分)部、0002
                            ' For example "123456" gives J0002 "12", J0003 "34" and J0004 "56".
                            ' Mid works on the untrimmed code, so leading spaces shift the pieces.
                            wheresql += ",J0003 = '" & QuoteSqlText3(If(WK給付ｻｰﾋﾞｽの種類及び内容.Trim <> "", Mid(WK給付ｻｰﾋﾞｽの種類及び内容, 3, 2).Trim, "")) & "'"         'エリア毎に明細の内訳(所管局)部、0003
                            wheresql += ",J0004 = '" & QuoteSqlText3(If(WK給付ｻｰﾋﾞｽの種類及び内容.Trim <> "", Mid(WK給付ｻｰﾋﾞｽの種類及び内容, 5, 2).Trim, "")) & "'"         'エリア毎に明細の内訳(大分類)部、0004
                            ' WORK年度 is always eight characters here, so only a non-blank service
                            ' code decides whether the name is looked up.
                            If WORK年度.Trim <> "" And WK給付ｻｰﾋﾞｽの種類及び内容.Trim <> "" Then
                                ' J0010 is the 中名称 from 附表事業名 for the same 年度 text, 区分=2 and the
                                ' trimmed code. The returned text is escaped again before being
                                ' embedded.
                                wheresql += ",J0010 = '" & QuoteSqlText3(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" _
                                 & QuoteSqlText3(WK給付ｻｰﾋﾞｽの種類及び内容.Trim) & "'")) & "'"                                                                         '0010
                            Else
                                wheresql += ",J0010 = ''"                                                                                                 '0010
                            End If
                            ' J0011 to J0019 take slots 1 to 9 of the chosen block through Val, so
                            ' blank or non-numeric values store 0. A division without a branch
                            ' also stores 0.
                            wheresql += ",J0011 = " & If(wiDiv = 16, Val(WkYFDW(1)), If(wiDiv = 17, Val(WkYFDW(11)), If(wiDiv = 18, Val(WkYFDW(21)), _
                                                            If(wiDiv = 19, Val(WkYFDW(31)), If(wiDiv = 20, Val(WkYFDW(41)), If(wiDiv = 21, Val(WkYFDW(51)), _
                                                            If(wiDiv = 22, Val(WkYFDW(61)), If(wiDiv = 23, Val(WkYGDW(1)), If(wiDiv = 24, Val(WkYGDW(11)), 0)))))))))        '0011 '1:予防給付 // 7:総合事業
                            wheresql += ",J0012 = " & If(wiDiv = 16, Val(WkYFDW(2)), If(wiDiv = 17, Val(WkYFDW(12)), If(wiDiv = 18, Val(WkYFDW(22)), _
                                                            If(wiDiv = 19, Val(WkYFDW(32)), If(wiDiv = 20, Val(WkYFDW(42)), If(wiDiv = 21, Val(WkYFDW(52)), _
                                                            If(wiDiv = 22, Val(WkYFDW(62)), If(wiDiv = 23, Val(WkYGDW(2)), If(wiDiv = 24, Val(WkYGDW(12)), 0)))))))))        '0012 '2:住民票区分 // 8:住民票区分
                            wheresql += ",J0013 = " & If(wiDiv = 16, Val(WkYFDW(3)), If(wiDiv = 17, Val(WkYFDW(13)), If(wiDiv = 18, Val(WkYFDW(23)), _
                                                            If(wiDiv = 19, Val(WkYFDW(33)), If(wiDiv = 20, Val(WkYFDW(43)), If(wiDiv = 21, Val(WkYFDW(53)), _
                                                            If(wiDiv = 22, Val(WkYFDW(63)), If(wiDiv = 23, Val(WkYGDW(3)), If(wiDiv = 24, Val(WkYGDW(13)), 0)))))))))        '0013 '3:(計画事業費[千円])給付費(計画額)[千円]
                            wheresql += ",J0014 = " & If(wiDiv = 16, Val(WkYFDW(4)), If(wiDiv = 17, Val(WkYFDW(14)), If(wiDiv = 18, Val(WkYFDW(24)), _
                                                            If(wiDiv = 19, Val(WkYFDW(34)), If(wiDiv = 20, Val(WkYFDW(44)), If(wiDiv = 21, Val(WkYFDW(54)), _
                                                            If(wiDiv = 22, Val(WkYFDW(64)), If(wiDiv = 23, Val(WkYGDW(4)), If(wiDiv = 24, Val(WkYGDW(14)), 0)))))))))        '0014 '4:(計画事業費[千円])総事業費[千円]
                            wheresql += ",J0015 = " & If(wiDiv = 16, Val(WkYFDW(5)), If(wiDiv = 17, Val(WkYFDW(15)), If(wiDiv = 18, Val(WkYFDW(25)), _
                                                            If(wiDiv = 19, Val(WkYFDW(35)), If(wiDiv = 20, Val(WkYFDW(45)), If(wiDiv = 21, Val(WkYFDW(55)), _
                                                            If(wiDiv = 22, Val(WkYFDW(65)), If(wiDiv = 23, Val(WkYGDW(5)), If(wiDiv = 24, Val(WkYGDW(15)), 0)))))))))        '0015 '5:(計画事業費[千円])地域支援事業費
                            wheresql += ",J0016 = " & If(wiDiv = 16, Val(WkYFDW(6)), If(wiDiv = 17, Val(WkYFDW(16)), If(wiDiv = 18, Val(WkYFDW(26)), _
                                                            If(wiDiv = 19, Val(WkYFDW(36)), If(wiDiv = 20, Val(WkYFDW(46)), If(wiDiv = 21, Val(WkYFDW(56)), _
                                                            If(wiDiv = 22, Val(WkYFDW(66)), If(wiDiv = 23, Val(WkYGDW(6)), If(wiDiv = 24, Val(WkYGDW(16)), 0)))))))))        '0016 '6:(計画事業費[千円])国交付金対象費
                            ' J0017 alone is divided by 100000; for example a stored 250000
                            ' becomes 2.5. The INSERT applies the same scale.
                            wheresql += ",J0017 = " & If(wiDiv = 16, Val(WkYFDW(7)) / 100000, If(wiDiv = 17, Val(WkYFDW(17)) / 100000, If(wiDiv = 18, Val(WkYFDW(27)) / 100000, _
                                                            If(wiDiv = 19, Val(WkYFDW(37)) / 100000, If(wiDiv = 20, Val(WkYFDW(47)) / 100000, If(wiDiv = 21, Val(WkYFDW(57)) / 100000, _
                                                            If(wiDiv = 22, Val(WkYFDW(67)) / 100000, If(wiDiv = 23, Val(WkYGDW(7)) / 100000, If(wiDiv = 24, Val(WkYGDW(17)) / 100000, 0)))))))))        '0017 '7:(計画事業費[千円])連合会負担金
                            wheresql += ",J0018 = " & If(wiDiv = 16, Val(WkYFDW(8)), If(wiDiv = 17, Val(WkYFDW(18)), If(wiDiv = 18, Val(WkYFDW(28)), _
                                                            If(wiDiv = 19, Val(WkYFDW(38)), If(wiDiv = 20, Val(WkYFDW(48)), If(wiDiv = 21, Val(WkYFDW(58)), _
                                                            If(wiDiv = 22, Val(WkYFDW(68)), If(wiDiv = 23, Val(WkYGDW(8)), If(wiDiv = 24, Val(WkYGDW(18)), 0)))))))))        '0018 '8:(計画事業費[千円])利用者負担額
                            wheresql += ",J0019 = " & If(wiDiv = 16, Val(WkYFDW(9)), If(wiDiv = 17, Val(WkYFDW(19)), If(wiDiv = 18, Val(WkYFDW(29)), _
                                                            If(wiDiv = 19, Val(WkYFDW(39)), If(wiDiv = 20, Val(WkYFDW(49)), If(wiDiv = 21, Val(WkYFDW(59)), _
                                                            If(wiDiv = 22, Val(WkYFDW(69)), If(wiDiv = 23, Val(WkYGDW(9)), If(wiDiv = 24, Val(WkYGDW(19)), 0)))))))))        '0019 '9:(計画事業費[千円])事業区分管理額
                            ' Each write clears SEL to 0 and stamps CDATE with today's date as
                            ' text.
                            wheresql += ",SEL = 0"
                            wheresql += ",CDATE = '" & Date.Today & "'"
                            wheresql += " WHERE "
                            ' The row is found by CHKKEY alone, so two columns that build the same
                            ' key in one run write the same row, and the later one wins.
                            wheresql += "CHKKEY = '" & QuoteSqlText3(wChkKey) & "'"
                            ' A result of zero or less is taken as no row having this key, and the
                            ' same values are then inserted. The UPDATE must run first, or each
                            ' run would add another row per key.
                            If CInt(dbj.ExecuteSql5(wheresql)) <= 0 Then
                                '''' 新規登録
                                wheresql = ""
                                ' The column list and the value list follow the same order as the
                                ' UPDATE's SET clause, so a new column must be added to all three.
                                wheresql += "Insert Into JISY09F21B"
                                wheresql += "  ("
                                wheresql += "NENDO"                                 'データ年度
                                wheresql += ",TUKI"                                 '月
                                wheresql += ",TCD"                                  '都道府県
                                wheresql += ",HCD"                                  '保険者
                                wheresql += ",DIV"                                  '種類
                                wheresql += ",DIVY7"                                '2次元目
                                wheresql += ",CHKKEY"                               'CHKKEY
                                wheresql += ",J0001"                                '0001
                                wheresql += ",J0002"                                '0002
                                wheresql += ",J0003"                                '0003
                                wheresql += ",J0004"                                '0004
                                wheresql += ",J0010"                                '0010
                                wheresql += ",J0011"                                '0011
                                wheresql += ",J0012"                                '0012
                                wheresql += ",J0013"                                '0013
                                wheresql += ",J0014"                                '0014
                                wheresql += ",J0015"                                '0015
                                wheresql += ",J0016"                                '0016
                                wheresql += ",J0017"                                '0017
                                wheresql += ",J0018"                                '0018
                                wheresql += ",J0019"                                '0019
                                wheresql += ",SEL"
                                wheresql += ",CDATE"
                                wheresql += ") Values  ("
                                wheresql += " '" & 年度 & "'"                       'ﾃﾞｰﾀ年度
                                wheresql += ", null"                                '月
                                wheresql += "," & w都道府県番号値                   '都道府県
                                wheresql += "," & Val(JISYFDW2(2, i)).ToString("000")  '保険者
                                wheresql += "," & wiDiv                             '種類
                                ' This is the same DIVY7 mapping as in the UPDATE; change both
                                ' together.
                                wheresql += "," & If(wiDiv >= 1 And wiDiv <= 6 Or wiDiv >= 16 And wiDiv <= 21 Or wiDiv >= 31 And wiDiv <= 36 Or wiDiv >= 46 _
                                                            And wiDiv <= 51, wiDiv + 9, wiDiv - 6)                  '2次元目
                                wheresql += ",'" & QuoteSqlText3(wChkKey) & "'"                    'CHKKEY
                                wheresql += ", '" & QuoteSqlText3(WK給付ｻｰﾋﾞｽの種類及び内容.Trim) & "'"                                                                    '0001
                                wheresql += ",'" & QuoteSqlText3(If(WK給付ｻｰﾋﾞｽの種類及び内容.Trim <> "", Mid(WK給付ｻｰﾋﾞｽの種類及び内容, 1, 2).Trim, "")) & "'"         'エリア毎に明細の内訳(事業区分)部、0002
                                wheresql += ",'" & QuoteSqlText3(If(WK給付ｻｰﾋﾞｽの種類及び内容.Trim <> "", Mid(WK給付ｻｰﾋﾞｽの種類及び内容, 3, 2).Trim, "")) & "'"         'エリア毎に明細の内訳(所管局)部、0003
                                wheresql += ",'" & QuoteSqlText3(If(WK給付ｻｰﾋﾞｽの種類及び内容.Trim <> "", Mid(WK給付ｻｰﾋﾞｽの種類及び内容, 5, 2).Trim, "")) & "'"         'エリア毎に明細の内訳(大分類)部、0004
                                If WORK年度.Trim <> "" And WK給付ｻｰﾋﾞｽの種類及び内容.Trim <> "" Then
                                    ' New rows look the name up a second time, because the UPDATE
                                    ' text holding it has been replaced.
                                    wheresql += ", '" & QuoteSqlText3(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" _
                                     & QuoteSqlText3(WK給付ｻｰﾋﾞｽの種類及び内容.Trim) & "'")) & "'"                                                                      '0010
                                Else
                                    wheresql += ",''"                                                                                                 '0010
                                End If
                                wheresql += "," & If(wiDiv = 16, Val(WkYFDW(1)), If(wiDiv = 17, Val(WkYFDW(11)), If(wiDiv = 18, Val(WkYFDW(21)), _
                                                            If(wiDiv = 19, Val(WkYFDW(31)), If(wiDiv = 20, Val(WkYFDW(41)), If(wiDiv = 21, Val(WkYFDW(51)), _
                                                            If(wiDiv = 22, Val(WkYFDW(61)), If(wiDiv = 23, Val(WkYGDW(1)), If(wiDiv = 24, Val(WkYGDW(11)), 0)))))))))        '0011 '1:予防給付 // 7:総合事業
                                wheresql += "," & If(wiDiv = 16, Val(WkYFDW(2)), If(wiDiv = 17, Val(WkYFDW(12)), If(wiDiv = 18, Val(WkYFDW(22)), _
                                                            If(wiDiv = 19, Val(WkYFDW(32)), If(wiDiv = 20, Val(WkYFDW(42)), If(wiDiv = 21, Val(WkYFDW(52)), _
                                                            If(wiDiv = 22, Val(WkYFDW(62)), If(wiDiv = 23, Val(WkYGDW(2)), If(wiDiv = 24, Val(WkYGDW(12)), 0)))))))))        '0012 '2:住民票区分 // 8:住民票区分
                                wheresql += "," & If(wiDiv = 16, Val(WkYFDW(3)), If(wiDiv = 17, Val(WkYFDW(13)), If(wiDiv = 18, Val(WkYFDW(23)), _
                                                            If(wiDiv = 19, Val(WkYFDW(33)), If(wiDiv = 20, Val(WkYFDW(43)), If(wiDiv = 21, Val(WkYFDW(53)), _
                                                            If(wiDiv = 22, Val(WkYFDW(63)), If(wiDiv = 23, Val(WkYGDW(3)), If(wiDiv = 24, Val(WkYGDW(13)), 0)))))))))        '0013 '3:(計画事業費[千円])給付費(計画額)[千円]
                                wheresql += "," & If(wiDiv = 16, Val(WkYFDW(4)), If(wiDiv = 17, Val(WkYFDW(14)), If(wiDiv = 18, Val(WkYFDW(24)), _
                                                            If(wiDiv = 19, Val(WkYFDW(34)), If(wiDiv = 20, Val(WkYFDW(44)), If(wiDiv = 21, Val(WkYFDW(54)), _
                                                            If(wiDiv = 22, Val(WkYFDW(64)), If(wiDiv = 23, Val(WkYGDW(4)), If(wiDiv = 24, Val(WkYGDW(14)), 0)))))))))        '0014 '4:(計画事業費[千円])総事業費[千円]
                                wheresql += "," & If(wiDiv = 16, Val(WkYFDW(5)), If(wiDiv = 17, Val(WkYFDW(15)), If(wiDiv = 18, Val(WkYFDW(25)), _
                                                            If(wiDiv = 19, Val(WkYFDW(35)), If(wiDiv = 20, Val(WkYFDW(45)), If(wiDiv = 21, Val(WkYFDW(55)), _
                                                            If(wiDiv = 22, Val(WkYFDW(65)), If(wiDiv = 23, Val(WkYGDW(5)), If(wiDiv = 24, Val(WkYGDW(15)), 0)))))))))        '0015 '5:(計画事業費[千円])地域支援事業費
                                wheresql += "," & If(wiDiv = 16, Val(WkYFDW(6)), If(wiDiv = 17, Val(WkYFDW(16)), If(wiDiv = 18, Val(WkYFDW(26)), _
                                                            If(wiDiv = 19, Val(WkYFDW(36)), If(wiDiv = 20, Val(WkYFDW(46)), If(wiDiv = 21, Val(WkYFDW(56)), _
                                                            If(wiDiv = 22, Val(WkYFDW(66)), If(wiDiv = 23, Val(WkYGDW(6)), If(wiDiv = 24, Val(WkYGDW(16)), 0)))))))))        '0016 '6:(計画事業費[千円])国交付金対象費
                                wheresql += "," & If(wiDiv = 16, Val(WkYFDW(7)) / 100000, If(wiDiv = 17, Val(WkYFDW(17)) / 100000, If(wiDiv = 18, Val(WkYFDW(27)) / 100000, _
                                                            If(wiDiv = 19, Val(WkYFDW(37)) / 100000, If(wiDiv = 20, Val(WkYFDW(47)) / 100000, If(wiDiv = 21, Val(WkYFDW(57)) / 100000, _
                                                            If(wiDiv = 22, Val(WkYFDW(67)) / 100000, If(wiDiv = 23, Val(WkYGDW(7)) / 100000, If(wiDiv = 24, Val(WkYGDW(17)) / 100000, 0)))))))))        '0017 '7:(計画事業費[千円])連合会負担金
                                wheresql += "," & If(wiDiv = 16, Val(WkYFDW(8)), If(wiDiv = 17, Val(WkYFDW(18)), If(wiDiv = 18, Val(WkYFDW(28)), _
                                                            If(wiDiv = 19, Val(WkYFDW(38)), If(wiDiv = 20, Val(WkYFDW(48)), If(wiDiv = 21, Val(WkYFDW(58)), _
                                                            If(wiDiv = 22, Val(WkYFDW(68)), If(wiDiv = 23, Val(WkYGDW(8)), If(wiDiv = 24, Val(WkYGDW(18)), 0)))))))))        '0018 '8:(計画事業費[千円])利用者負担額
                                wheresql += "," & If(wiDiv = 16, Val(WkYFDW(9)), If(wiDiv = 17, Val(WkYFDW(19)), If(wiDiv = 18, Val(WkYFDW(29)), _
                                                            If(wiDiv = 19, Val(WkYFDW(39)), If(wiDiv = 20, Val(WkYFDW(49)), If(wiDiv = 21, Val(WkYFDW(59)), _
                                                            If(wiDiv = 22, Val(WkYFDW(69)), If(wiDiv = 23, Val(WkYGDW(9)), If(wiDiv = 24, Val(WkYGDW(19)), 0)))))))))        '0019 '9:(計画事業費[千円])事業区分管理額
                                wheresql += "," & 0                                 'SEL
                                wheresql += ", '" & Date.Today & "'"                'CDATE
                                wheresql += ")"
                                Dim wInsCnt As Integer = dbj.ExecuteSql5(wheresql)
                            End If

                        End If
                    End If
                Next i
            Next wiDiv

        Catch ex As Exception
            ' Any error, such as a parse failure or an index past the end of an array, is rethrown
            ' with the function name in front and the original kept as the inner exception. So a
            ' failed write never shows up as a False result.
            Throw New Exception("DJIY08021FZ12 " + ex.Message, ex)
        End Try

        ' This is reached only when every division and column has been processed without an
        ' exception.
        DJIY08021FZ12 = True

    End Function

    ''' <summary>
    ''' Escapes text for embedding between single quotes in the built SQL by doubling each quote;
    ''' for example a'b becomes a''b. Nothing becomes an empty string, so the column receives ''.
    ''' The surrounding quotes are added by the callers, not here.
    ''' </summary>
    Private Shared Function QuoteSqlText3(value As Object) As String
        If value Is Nothing Then
            Return ""
        End If
        Return CStr(value).Replace("'", "''")
    End Function

End Class
