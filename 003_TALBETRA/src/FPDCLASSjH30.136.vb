' Copies records from the two-dimensional array JISYFDW2 into the database table JISY08K7,
' updating a row when one exists and inserting it otherwise. DJIY070221 walks JISYFDW2 record by
' record and keeps a record only when its form code matches, its field 3 is "01" and its year lies
' in the given range. Records whose HCD value fails the ワーク有 check are skipped. For each kept
' record it fetches two companion value arrays through ワーク参照1 and builds one UPDATE keyed by KBN
' and CHKKEY. When the update's result is zero or less, it sends an INSERT carrying the same
' values. JISYFDW2 must be filled before the call.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing, and True once the loop finishes; every other
    ''' failure surfaces as an exception instead of a return value. g開始年度 and g終了年度 are compared as
    ''' text against the year string built for each record, so they must use that same date text
    ''' layout. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is written unquoted into the SQL and also heads the key. g様式 selects
    ''' records and companion rows, and g区分 goes to KBN and the WHERE clause.
    ''' </summary>
    Public Function DJIY070221(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean

        ' Default result. The value actually returned is decided only by the Return at the Nothing
        ' check and the final assignment after the Try, because the Catch always rethrows.
        DJIY070221 = False

        Try

            ' Holds each SQL statement while it is built; it is cleared before each UPDATE and
            ' before each INSERT, so no text leaks from one record to the next.
            Dim s As String

            ' With no array there is nothing to copy, so the method reports False without sending
            ' anything to the database.
            If JISYFDW2 Is Nothing Then
                Return False
            End If

            s = ""
            ' JISYFDW2 is indexed as (field, record): the second dimension runs over records and
            ' the first over one record's fields, of which indices 0 to 87 are read here.
            ' GetLength(1) is the record capacity, not the number of filled records; the checks
            ' below find the real end.
            For I As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' Records are expected to be packed from index 0. The first slot whose field 0 is
                ' Nothing or empty ends the whole loop, so a filled record placed after such a gap
                ' is never processed.
                If JISYFDW2(0, I) Is Nothing Then Exit For
                ' An empty field 0 is treated the same as Nothing: both mean the end of the data
                ' rather than a record to skip.
                If JISYFDW2(0, I) = "" Then Exit For

                ' Copies fields 8 to 87 of the current record so that JISY07K3(k) holds field k +
                ' 8; for example JISY07K3(0) is field 8 and JISY07K3(43) is field 51. The J
                ' columns below read from this array by index.
                Dim JISY07K3() As String = {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I),
                                            JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I), JISYFDW2(27, I),
                                            JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I),
                                            JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I),
                                            JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I),
                                            JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I),
                                            JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I),
                                            JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}

                ' Field 0 holds a year without its century: Val reads its leading digits and 2000
                ' is added. Example: "21" gives 2021; an entry Val cannot read gives 0, which
                ' becomes 2000.
                Dim MM As Double = Val(JISYFDW2(0, I)) + 2000
                ' Formats the year as four digits and appends "0101", giving yyyyMMdd text: 2021
                ' becomes "20210101". A year above 9999 would produce more than four digits, the
                ' slices below would then build an invalid date, and the parse would throw.
                Dim MMM As String = MM.ToString("0000") & "0101"
                ' The text is sliced back into "yyyy/MM/dd", parsed, and the resulting DateTime is
                ' converted implicitly to String. NENDO is therefore January 1 of that year in the
                ' current culture's short date form, with no time part because the time is
                ' midnight. This text is what gets compared, keyed and stored below.
                Dim NENDO As String = DateTime.Parse(MMM.Substring(0, 4) & "/" & MMM.Substring(4, 2) & "/" & MMM.Substring(6, 2))

                ' All four tests use And, so every one is evaluated. The year bounds are inclusive
                ' text comparisons, which order correctly only when NENDO and both bounds share
                ' the same fixed-width layout. A record failing any test falls through to Next
                ' with no database work.
                If JISYFDW2(7, I) = g様式 And JISYFDW2(3, I) = "01" And NENDO >= g開始年度 And NENDO <= g終了年度 Then      '介護予防サービス

                    ' Ws_1 to Ws_3 feed the key and the WHERE clause, while the SET and VALUES
                    ' lists read the parameters directly; both paths carry the same values.
                    Dim Ws_1 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Ws_2 is fixed at "00", the same value written to DIV. Integer.Parse and
                    ' ToString("00") only turn it back into two digits.
                    Dim Ws_2 As String = "00"
                    Dim Ws_3 As String = g区分

                    '開始年月日
                    Dim ﾃﾞｰﾀ開始Ymd As String = DateTime.Parse(NENDO).ToString("yyyy")
                    ' The year text plus six zeros gives a ten-character prefix; for 2021 it is
                    ' "2021000000".
                    Dim o0101ID_Key As String = ﾃﾞｰﾀ開始Ymd & "000000"
                    ' Joins the prefecture number, HCD padded to three digits and the two-digit
                    ' DIV. Example: Ws_1 "13" and field 2 "5" give "13" & "005" & "00" =
                    ' "1300500". Ws_1 is not padded, so keys line up only while the prefecture
                    ' number always arrives with the same width.
                    Dim WW01 As String = Ws_1 & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(Ws_2).ToString("00")
                    ' CHKKEY joins both parts; the worked values give "20210000001300500".
                    ' Together with KBN it picks the target row, so a second kept record with the
                    ' same year, prefecture and HCD overwrites the row from the first instead of
                    ' adding one.
                    Dim CHKKEY As String = o0101ID_Key & WW01

                    '親テーブル（保険者）があるか確認
                    If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") Then

                    Else
                        ' The jump lands on the label just before Next and acts like Continue For:
                        ' nothing is sent to the database for this record, and the loop moves on
                        ' to the next index.
                        GoTo Label_DJIY070221_J
                    End If

                    ' STR and PR receive companion values for the same 様式, year, TCD and HCD. STR
                    ' supplies J0071 to J0123 and PR supplies J0131 to J0193.
                    Dim STR As String()
                    Dim PR As String()
                    ' The filter is built from the record's own fields, so it matches on the raw
                    ' year text in field 0 rather than on NENDO, and on field 1 as TCD rather than
                    ' on gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The last argument is I + 1, the index just after the
                    ' current record. STR needs at least 38 entries (0 to 37); a shorter or
                    ' Nothing result makes the indexing below throw, and the Catch wraps that
                    ' error.
                    STR = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                    ' Same filter with REC=03. PR needs at least 39 entries (0 to 38), or the
                    ' indexing below throws.
                    PR = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)

                    ' The UPDATE is tried first, so an existing row for this KBN and CHKKEY is
                    ' overwritten in place; the INSERT is sent only when the update reports
                    ' nothing changed.
                    s = ""
                    s = s & "UPDATE JISY08K7"
                    s = s & "   SET "
                    ' NENDO is written as the quoted date text built above, so the database must
                    ' accept the current culture's short date form.
                    s = s & "NENDO = '" & NENDO & "'"                                                                                       '02.
                    ' TUKI is set to null on every update and inserted as null, so rows written
                    ' here carry no month.
                    s = s & ",TUKI = null"
                    ' Unquoted, so the prefecture number goes in as a bare literal and must be
                    ' numeric text for the statement to parse.
                    s = s & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Val then ToString("000") pads the value to three digits, e.g. "5" to "005".
                    ' As a bare literal this is the number 5, while CHKKEY keeps the padded text.
                    s = s & ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                    ' DIV is the literal 00, matching the "00" placed in CHKKEY through Ws_2.
                    s = s & ",DIV = " & "00"
                    ' KBN is set to the same value the WHERE clause matches on, so an update never
                    ' moves a row to another KBN.
                    s = s & ",KBN = '" & g区分 & "'"
                    ' CHKKEY is likewise rewritten with the value used to find the row, keeping
                    ' the key stable across runs.
                    s = s & ",CHKKEY = '" & CHKKEY & "'"
                    ' Each J column receives Val of its source text, so an empty or non-numeric
                    ' entry becomes 0 and text such as "12ab" becomes 12. This first value is also
                    ' divided by 100000000: "123456789" becomes 1.23456789. The resulting Double
                    ' is turned into SQL text by concatenation, which uses the current culture's
                    ' number format.
                    s = s & ",J0001 = " & Val(JISY07K3(0)) / 100000000                                                                      '08.区分ｺｰﾄﾞ1
                    ' Through J0063, JISY07K3(k) goes to the next J column in order. The suffixes
                    ' skip numbers ending in 0 or 4 (J0014, J0020, J0024 and so on), so a column
                    ' name cannot be computed from the array index.
                    s = s & ",J0011 = " & Val(JISY07K3(1))                                                                                  '09.被保険者氏名
                    s = s & ",J0012 = " & Val(JISY07K3(2))                                                                                  '10.生年月日年
                    s = s & ",J0013 = " & Val(JISY07K3(3))                                                                                  '11.生年月日月
                    s = s & ",J0015 = " & Val(JISY07K3(4))                                                                                  '12.生年月日日
                    s = s & ",J0016 = " & Val(JISY07K3(5))                                                                                  '13.被保険者氏名コード
                    s = s & ",J0017 = " & Val(JISY07K3(6))                                                                                  '14.性別
                    s = s & ",J0018 = " & Val(JISY07K3(7))                                                                                  '15.要介護状態区分コード(1)
                    s = s & ",J0019 = " & Val(JISY07K3(8))                                                                                  '16.事業対象者該当チェック日数
                    s = s & ",J0021 = " & Val(JISY07K3(9))                                                                                  '17.事業対象者非該当チェック日数
                    s = s & ",J0022 = " & Val(JISY07K3(10))                                                                                 '18.要支援状態区分コード(1)
                    s = s & ",J0023 = " & Val(JISY07K3(11))                                                                                 '19.開始年月日１
                    s = s & ",J0025 = " & Val(JISY07K3(12))                                                                                 '20.開始区分
                    s = s & ",J0026 = " & Val(JISY07K3(13))                                                                                 '21.終了年月日1
                    s = s & ",J0027 = " & Val(JISY07K3(14))                                                                                 '22.終了区分
                    s = s & ",J0028 = " & Val(JISY07K3(15))                                                                                 '23.開始年月日2
                    s = s & ",J0029 = " & Val(JISY07K3(16))                                                                                 '24.開始区分
                    s = s & ",J0031 = " & Val(JISY07K3(17))                                                                                 '25.終了年月日2
                    s = s & ",J0032 = " & Val(JISY07K3(18))                                                                                 '26.終了区分
                    s = s & ",J0033 = " & Val(JISY07K3(19))                                                                                 '27.開始年月日3
                    s = s & ",J0035 = " & Val(JISY07K3(20))                                                                                 '28.開始区分
                    s = s & ",J0036 = " & Val(JISY07K3(21))                                                                                 '29.終了年月日3
                    s = s & ",J0037 = " & Val(JISY07K3(22))                                                                                 '30.終了区分
                    s = s & ",J0038 = " & Val(JISY07K3(23))                                                                                 '31.開始年月日4
                    s = s & ",J0039 = " & Val(JISY07K3(24))                                                                                 '32.開始区分
                    s = s & ",J0041 = " & Val(JISY07K3(25))                                                                                 '33.終了年月日4
                    s = s & ",J0042 = " & Val(JISY07K3(26))                                                                                 '34.終了区分
                    s = s & ",J0043 = " & Val(JISY07K3(27))                                                                                 '35.要介護度1
                    s = s & ",J0045 = " & Val(JISY07K3(28))                                                                                 '36.認定有効期間開始
                    s = s & ",J0046 = " & Val(JISY07K3(29))                                                                                 '37.認定有効期間終了

                    ' The same one-to-one mapping continues: JISY07K3(30) to (37) go to J0047
                    ' through J0056.
                    s = s & ",J0047 = " & Val(JISY07K3(30))                                                                                 '38.KEY
                    s = s & ",J0048 = " & Val(JISY07K3(31))                                                                                 '39.年度
                    s = s & ",J0049 = " & Val(JISY07K3(32))                                                                                 '40.月
                    s = s & ",J0051 = " & Val(JISY07K3(33))                                                                                 '41.保険者ＣＤ
                    s = s & ",J0052 = " & Val(JISY07K3(34))                                                                                 '42.事業所ＣＤ
                    s = s & ",J0053 = " & Val(JISY07K3(35))                                                                                 '43.証記載保険者番号
                    s = s & ",J0055 = " & Val(JISY07K3(36))                                                                                 '44.被保険者番号
                    s = s & ",J0056 = " & Val(JISY07K3(37))                                                                                 '45.被共済組合員番号

                    ' JISY07K3(38) to (43), the last values taken from the record itself, go to
                    ' J0057 through J0063. Every later J column comes from STR or PR.
                    s = s & ",J0057 = " & Val(JISY07K3(38))                                                                                 '46.基本サービス計画作成料算定年月
                    s = s & ",J0058 = " & Val(JISY07K3(39))                                                                                 '47.初回加算算定年月
                    s = s & ",J0059 = " & Val(JISY07K3(40))                                                                                 '48.短期集中算定年月
                    s = s & ",J0061 = " & Val(JISY07K3(41))                                                                                 '49.退院日
                    s = s & ",J0062 = " & Val(JISY07K3(42))                                                                                 '50.要支援への変更者算定年月
                    s = s & ",J0063 = " & Val(JISY07K3(43))                                                                                 '51.要支援への変更者算定事由
                    ' STR(0) to STR(37) fill J0071 through J0123 in order, with the same skipped
                    ' suffixes, so STR(3) lands in J0075.
                    s = s & ",J0071 = " & Val(STR(0))                                                                                       '52.成功体験加算
                    s = s & ",J0072 = " & Val(STR(1))                                                                                       '53.成功体験評価対象期間
                    s = s & ",J0073 = " & Val(STR(2))                                                                                       '54.利用者基準維持向上加算
                    s = s & ",J0075 = " & Val(STR(3))                                                                                       '55.単一サ－ビス
                    s = s & ",J0076 = " & Val(STR(4))                                                                                       '56.  '57.単一サ－ビス内容提供表
                    s = s & ",J0078 = " & Val(STR(5))                                                                                       '58.
                    s = s & ",J0079 = " & Val(STR(6))                                                                                       '59.  '60.
                    s = s & ",J0081 = " & Val(STR(7))                                                                                       '61.複数サ－ビス
                    s = s & ",J0082 = " & Val(STR(8))                                                                                       '62.  '63.複数サ－ビス内容提供表
                    s = s & ",J0083 = " & Val(STR(9))                                                                                       '64.
                    s = s & ",J0085 = " & Val(STR(10))                                                                                      '65.  '66.訪問・通所
                    s = s & ",J0086 = " & Val(STR(11))                                                                                      '67.理由
                    s = s & ",J0088 = " & Val(STR(12))                                                                                      '68.該当月  '69.訪問・通所
                    s = s & ",J0089 = " & Val(STR(13))                                                                                      '70.理由
                    s = s & ",J0091 = " & Val(STR(14))                                                                                      '71.該当月  '72.総合事業
                    s = s & ",J0092 = " & Val(STR(15))                                                                                      '73.理由
                    s = s & ",J0093 = " & Val(STR(16))                                                                                      '74.該当月  '75.総合事業
                    s = s & ",J0095 = " & Val(STR(17))                                                                                      '76.単一サ－ビス
                    s = s & ",J0096 = " & Val(STR(18))                                                                                      '77.  '78.他福祉用具貸与
                    s = s & ",J0098 = " & Val(STR(19))                                                                                      '79.理由
                    s = s & ",J0099 = " & Val(STR(20))                                                                                      '80.該当月  '81.総合事業
                    s = s & ",J0101 = " & Val(STR(21))                                                                                      '82.単一サ－ビス
                    s = s & ",J0102 = " & Val(STR(22))                                                                                      '83.  '84.他福祉用具貸与
                    s = s & ",J0103 = " & Val(STR(23))                                                                                      '85.理由
                    s = s & ",J0105 = " & Val(STR(24))                                                                                      '86.該当月  '87.総合事業
                    s = s & ",J0106 = " & Val(STR(25))                                                                                      '88.単一サ－ビス
                    s = s & ",J0108 = " & Val(STR(26))                                                                                      '89.  '90.事業対象(ケ)
                    s = s & ",J0109 = " & Val(STR(27))                                                                                      '91.
                    s = s & ",J0111 = " & Val(STR(28))                                                                                      '92.  '93.事業対象(介護予防ケア
                    s = s & ",J0112 = " & Val(STR(29))                                                                                      '94.
                    s = s & ",J0113 = " & Val(STR(30))                                                                                      '95.  '96.
                    s = s & ",J0115 = " & Val(STR(31))                                                                                      '97.
                    s = s & ",J0116 = " & Val(STR(32))                                                                                      '98.利用者同意の有無
                    s = s & ",J0118 = " & Val(STR(33))                                                                                      '99.
                    s = s & ",J0119 = " & Val(STR(34))                                                                                      '100.
                    s = s & ",J0121 = " & Val(STR(35))                                                                                      '101.利用者負担率
                    s = s & ",J0122 = " & Val(STR(36))                                                                                      '102.
                    s = s & ",J0123 = " & Val(STR(37))                                                                                      '103.
                    ' PR(0) to PR(38) fill J0131 through J0193. The numbering jumps at J0161 and
                    ' J0191, so PR(18) goes to J0161 and PR(36) to J0191.
                    s = s & ",J0131 = " & Val(PR(0))                                                                                        '104.居宅サービス計画作成（有効
                    s = s & ",J0132 = " & Val(PR(1))                                                                                        '105.居宅サービス計画作成（無効
                    s = s & ",J0133 = " & Val(PR(2))                                                                                        '106.
                    s = s & ",J0135 = " & Val(PR(3))                                                                                        '107.
                    s = s & ",J0136 = " & Val(PR(4))                                                                                        '108.
                    s = s & ",J0137 = " & Val(PR(5))                                                                                        '109.
                    s = s & ",J0138 = " & Val(PR(6))                                                                                        '110.
                    s = s & ",J0139 = " & Val(PR(7))                                                                                        '111.
                    s = s & ",J0141 = " & Val(PR(8))                                                                                        '112.
                    s = s & ",J0142 = " & Val(PR(9))                                                                                        '113.
                    s = s & ",J0143 = " & Val(PR(10))                                                                                       '114.
                    s = s & ",J0145 = " & Val(PR(11))                                                                                       '115.
                    s = s & ",J0146 = " & Val(PR(12))                                                                                       '116.
                    s = s & ",J0147 = " & Val(PR(13))                                                                                       '117.
                    s = s & ",J0148 = " & Val(PR(14))                                                                                       '118.
                    s = s & ",J0149 = " & Val(PR(15))                                                                                       '119.
                    s = s & ",J0151 = " & Val(PR(16))                                                                                       '120.
                    s = s & ",J0152 = " & Val(PR(17))                                                                                       '121.
                    s = s & ",J0161 = " & Val(PR(18))                                                                                       '122.総合事業第１号事（有効
                    s = s & ",J0162 = " & Val(PR(19))                                                                                       '123.総合事業第１号事（無効
                    s = s & ",J0163 = " & Val(PR(20))                                                                                       '124.
                    s = s & ",J0165 = " & Val(PR(21))                                                                                       '125.
                    s = s & ",J0166 = " & Val(PR(22))                                                                                       '126.
                    s = s & ",J0167 = " & Val(PR(23))                                                                                       '127.
                    s = s & ",J0168 = " & Val(PR(24))                                                                                       '128.
                    s = s & ",J0169 = " & Val(PR(25))                                                                                       '129.
                    s = s & ",J0171 = " & Val(PR(26))                                                                                       '130.
                    s = s & ",J0172 = " & Val(PR(27))                                                                                       '131.
                    s = s & ",J0173 = " & Val(PR(28))                                                                                       '132.
                    s = s & ",J0175 = " & Val(PR(29))                                                                                       '133.
                    s = s & ",J0176 = " & Val(PR(30))                                                                                       '134.
                    s = s & ",J0177 = " & Val(PR(31))                                                                                       '135.
                    s = s & ",J0178 = " & Val(PR(32))                                                                                       '136.
                    s = s & ",J0179 = " & Val(PR(33))                                                                                       '137.
                    s = s & ",J0181 = " & Val(PR(34))                                                                                       '138.
                    s = s & ",J0182 = " & Val(PR(35))                                                                                       '139.
                    s = s & ",J0191 = " & Val(PR(36))                                                                                       '140.
                    s = s & ",J0192 = " & Val(PR(37))                                                                                       '141.
                    ' Like J0001, the last PR value is divided by 100000000, so "250000000"
                    ' becomes 2.5. The INSERT branch applies the same division, so both places
                    ' have to agree.
                    s = s & ",J0193 = " & Val(PR(38)) / 100000000                                                                           '142.
                    ' SEL is reset to 0 on every update, the same value the INSERT writes for a
                    ' new row.
                    s = s & ",SEL = 0"
                    ' CDATE takes today's date as quoted text in the current culture's short date
                    ' form, so a row shows the date of the latest run that touched it.
                    s = s & ",CDATE = '" & Date.Today & "'"
                    ' Only KBN and CHKKEY select the row. NENDO, TCD, HCD and DIV are not in the
                    ' condition because CHKKEY already embeds the year, prefecture number, HCD and
                    ' DIV.
                    s = s & " WHERE "
                    s = s & "KBN = '" & Ws_3 & "'"
                    s = s & " AND CHKKEY = '" & CHKKEY & "'"
                    ' The result of ExecuteSql5 is converted with CInt; zero or less leads to the
                    ' INSERT with identical values. A result CInt cannot convert throws, and the
                    ' Catch wraps that error.
                    If CInt(dbj.ExecuteSql5(s)) <= 0 Then

                        ' The INSERT names every column the UPDATE sets. This column list and the
                        ' VALUES list below are matched purely by position, so adding, removing or
                        ' reordering a column means changing the SET list, this list and the
                        ' VALUES list together.
                        s = ""
                        s = s & "Insert Into JISY08K7"
                        s = s & "  ("
                        ' Key columns come first (NENDO to CHKKEY), then J0001 and the other J
                        ' columns in ascending order, then SEL and CDATE.
                        s = s & "NENDO"
                        s = s & ",TUKI"
                        s = s & ",TCD"
                        s = s & ",HCD"
                        s = s & ",DIV"
                        s = s & ",KBN"
                        s = s & ",CHKKEY"
                        s = s & ",J0001"
                        s = s & ",J0011"
                        s = s & ",J0012"
                        s = s & ",J0013"
                        s = s & ",J0015"
                        s = s & ",J0016"
                        s = s & ",J0017"
                        s = s & ",J0018"
                        s = s & ",J0019"
                        s = s & ",J0021"
                        s = s & ",J0022"
                        s = s & ",J0023"
                        s = s & ",J0025"
                        s = s & ",J0026"
                        s = s & ",J0027"
                        s = s & ",J0028"
                        s = s & ",J0029"
                        s = s & ",J0031"
                        s = s & ",J0032"
                        s = s & ",J0033"
                        s = s & ",J0035"
                        s = s & ",J0036"
                        s = s & ",J0037"
                        s = s & ",J0038"
                        s = s & ",J0039"
                        s = s & ",J0041"
                        s = s & ",J0042"
                        s = s & ",J0043"
                        s = s & ",J0045"
                        s = s & ",J0046"
                        s = s & ",J0047"
                        s = s & ",J0048"
                        s = s & ",J0049"
                        s = s & ",J0051"
                        s = s & ",J0052"
                        s = s & ",J0053"
                        s = s & ",J0055"
                        s = s & ",J0056"
                        s = s & ",J0057"
                        s = s & ",J0058"
                        s = s & ",J0059"
                        s = s & ",J0061"
                        s = s & ",J0062"
                        s = s & ",J0063"
                        ' From J0071 on, the columns pair with the STR values in the VALUES list.
                        s = s & ",J0071"
                        s = s & ",J0072"
                        s = s & ",J0073"
                        s = s & ",J0075"
                        s = s & ",J0076"
                        s = s & ",J0078"
                        s = s & ",J0079"
                        s = s & ",J0081"
                        s = s & ",J0082"
                        s = s & ",J0083"
                        s = s & ",J0085"
                        s = s & ",J0086"
                        s = s & ",J0088"
                        s = s & ",J0089"
                        s = s & ",J0091"
                        s = s & ",J0092"
                        s = s & ",J0093"
                        s = s & ",J0095"
                        s = s & ",J0096"
                        s = s & ",J0098"
                        s = s & ",J0099"
                        s = s & ",J0101"
                        s = s & ",J0102"
                        s = s & ",J0103"
                        s = s & ",J0105"
                        s = s & ",J0106"
                        s = s & ",J0108"
                        s = s & ",J0109"
                        s = s & ",J0111"
                        s = s & ",J0112"
                        s = s & ",J0113"
                        s = s & ",J0115"
                        s = s & ",J0116"
                        s = s & ",J0118"
                        s = s & ",J0119"
                        s = s & ",J0121"
                        s = s & ",J0122"
                        s = s & ",J0123"
                        ' From J0131 on, the columns pair with the PR values.
                        s = s & ",J0131"
                        s = s & ",J0132"
                        s = s & ",J0133"
                        s = s & ",J0135"
                        s = s & ",J0136"
                        s = s & ",J0137"
                        s = s & ",J0138"
                        s = s & ",J0139"
                        s = s & ",J0141"
                        s = s & ",J0142"
                        s = s & ",J0143"
                        s = s & ",J0145"
                        s = s & ",J0146"
                        s = s & ",J0147"
                        s = s & ",J0148"
                        s = s & ",J0149"
                        s = s & ",J0151"
                        s = s & ",J0152"
                        s = s & ",J0161"
                        s = s & ",J0162"
                        s = s & ",J0163"
                        s = s & ",J0165"
                        s = s & ",J0166"
                        s = s & ",J0167"
                        s = s & ",J0168"
                        s = s & ",J0169"
                        s = s & ",J0171"
                        s = s & ",J0172"
                        s = s & ",J0173"
                        s = s & ",J0175"
                        s = s & ",J0176"
                        s = s & ",J0177"
                        s = s & ",J0178"
                        s = s & ",J0179"
                        s = s & ",J0181"
                        s = s & ",J0182"
                        s = s & ",J0191"
                        s = s & ",J0192"
                        s = s & ",J0193"
                        ' SEL and CDATE close the list and pair with the literal 0 and today's
                        ' date at the end of VALUES.
                        s = s & ",SEL"
                        s = s & ",CDATE"
                        ' From here on, each appended value is matched by position with the column
                        ' list above.
                        s = s & ") Values  ("
                        ' Same quoted NENDO text as in the UPDATE.
                        s = s & " '" & NENDO & "'"                                                                                          '02.
                        ' Null for TUKI, as in the UPDATE.
                        s = s & ", null"
                        ' Unquoted prefecture number, as in the SET clause.
                        s = s & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                                                                                     '04.
                        ' HCD padded to three digits and sent as a bare numeric literal, as in the
                        ' SET clause.
                        s = s & "," & Val(JISYFDW2(2, I)).ToString("000")                                                                   '05.
                        s = s & "," & "00"                                                                                                  '06.
                        ' KBN and CHKKEY are the exact values the WHERE clause searched for. A
                        ' later run over the same record therefore finds this row through the
                        ' UPDATE instead of inserting it again.
                        s = s & ", '" & g区分 & "'"                                                                                         '07.
                        s = s & ",'" & CHKKEY & "'"                                                                                         '70.
                        ' Same division as in the SET clause, so an inserted row and an updated
                        ' row hold the same J0001 for the same input.
                        s = s & "," & Val(JISY07K3(0)) / 100000000                                                                          '08.区分ｺｰﾄﾞ1
                        ' JISY07K3(1) to (43) follow, one per column, matching J0011 to J0063.
                        s = s & "," & Val(JISY07K3(1))                                                                                      '09.被保険者氏名
                        s = s & "," & Val(JISY07K3(2))                                                                                      '10.生年月日年
                        s = s & "," & Val(JISY07K3(3))                                                                                      '11.生年月日月
                        s = s & "," & Val(JISY07K3(4))                                                                                      '12.生年月日日
                        s = s & "," & Val(JISY07K3(5))                                                                                      '13.被保険者氏名コード
                        s = s & "," & Val(JISY07K3(6))                                                                                      '14.性別
                        s = s & "," & Val(JISY07K3(7))                                                                                      '15.要介護状態区分コード(1)
                        s = s & "," & Val(JISY07K3(8))                                                                                      '16.事業対象者該当チェック日数
                        s = s & "," & Val(JISY07K3(9))                                                                                      '17.事業対象者非該当チェック日数
                        s = s & "," & Val(JISY07K3(10))                                                                                     '18.要支援状態区分コード(1)
                        s = s & "," & Val(JISY07K3(11))                                                                                     '19.開始年月日１
                        s = s & "," & Val(JISY07K3(12))                                                                                     '20.開始区分
                        s = s & "," & Val(JISY07K3(13))                                                                                     '21.終了年月日1
                        s = s & "," & Val(JISY07K3(14))                                                                                     '22.終了区分
                        s = s & "," & Val(JISY07K3(15))                                                                                     '23.開始年月日2
                        s = s & "," & Val(JISY07K3(16))                                                                                     '24.開始区分
                        s = s & "," & Val(JISY07K3(17))                                                                                     '25.終了年月日2
                        s = s & "," & Val(JISY07K3(18))                                                                                     '26.終了区分
                        s = s & "," & Val(JISY07K3(19))                                                                                     '27.開始年月日3
                        s = s & "," & Val(JISY07K3(20))                                                                                     '28.開始区分
                        s = s & "," & Val(JISY07K3(21))                                                                                     '29.終了年月日3
                        s = s & "," & Val(JISY07K3(22))                                                                                     '30.終了区分
                        s = s & "," & Val(JISY07K3(23))                                                                                     '31.開始年月日4
                        s = s & "," & Val(JISY07K3(24))                                                                                     '32.開始区分
                        s = s & "," & Val(JISY07K3(25))                                                                                     '33.終了年月日4
                        s = s & "," & Val(JISY07K3(26))                                                                                     '34.終了区分
                        s = s & "," & Val(JISY07K3(27))                                                                                     '35.要介護度1
                        s = s & "," & Val(JISY07K3(28))                                                                                     '36.認定有効期間開始
                        s = s & "," & Val(JISY07K3(29))                                                                                     '37.認定有効期間終了

                        s = s & "," & Val(JISY07K3(30))                                                                                     '38.KEY
                        s = s & "," & Val(JISY07K3(31))                                                                                     '39.年度
                        s = s & "," & Val(JISY07K3(32))                                                                                     '40.月
                        s = s & "," & Val(JISY07K3(33))                                                                                     '41.保険者ＣＤ
                        s = s & "," & Val(JISY07K3(34))                                                                                     '42.事業所ＣＤ
                        s = s & "," & Val(JISY07K3(35))                                                                                     '43.証記載保険者番号
                        s = s & "," & Val(JISY07K3(36))                                                                                     '44.被保険者番号
                        s = s & "," & Val(JISY07K3(37))                                                                                     '45.被共済組合員番号

                        s = s & "," & Val(JISY07K3(38))                                                                                     '46.基本サービス計画作成料算定年月
                        s = s & "," & Val(JISY07K3(39))                                                                                     '47.初回加算算定年月
                        s = s & "," & Val(JISY07K3(40))                                                                                     '48.短期集中算定年月
                        s = s & "," & Val(JISY07K3(41))                                                                                     '49.退院日
                        s = s & "," & Val(JISY07K3(42))                                                                                     '50.要支援への変更者算定年月
                        s = s & "," & Val(JISY07K3(43))                                                                                     '51.要支援への変更者算定事由
                        ' STR values in the same order as in the SET clause.
                        s = s & "," & Val(STR(0))                                                                                           '52.成功体験加算
                        s = s & "," & Val(STR(1))                                                                                           '53.成功体験評価対象期間
                        s = s & "," & Val(STR(2))                                                                                           '54.利用者基準維持向上加算
                        s = s & "," & Val(STR(3))                                                                                           '55.単一サ－ビス
                        s = s & "," & Val(STR(4))                                                                                           '56.  '57.単一サ－ビス内容提供表
                        s = s & "," & Val(STR(5))                                                                                           '58.
                        s = s & "," & Val(STR(6))                                                                                           '59.  '60.
                        s = s & "," & Val(STR(7))                                                                                           '61.複数サ－ビス
                        s = s & "," & Val(STR(8))                                                                                           '62.  '63.複数サ－ビス内容提供表
                        s = s & "," & Val(STR(9))                                                                                           '64.
                        s = s & "," & Val(STR(10))                                                                                          '65.  '66.訪問・通所
                        s = s & "," & Val(STR(11))                                                                                          '67.理由
                        s = s & "," & Val(STR(12))                                                                                          '68.該当月  '69.訪問・通所
                        s = s & "," & Val(STR(13))                                                                                          '70.理由
                        s = s & "," & Val(STR(14))                                                                                          '71.該当月  '72.総合事業
                        s = s & "," & Val(STR(15))                                                                                          '73.理由
                        s = s & "," & Val(STR(16))                                                                                          '74.該当月  '75.総合事業
                        s = s & "," & Val(STR(17))                                                                                          '76.単一サ－ビス
                        s = s & "," & Val(STR(18))                                                                                          '77.  '78.他福祉用具貸与
                        s = s & "," & Val(STR(19))                                                                                          '79.理由
                        s = s & "," & Val(STR(20))                                                                                          '80.該当月  '81.総合事業
                        s = s & "," & Val(STR(21))                                                                                          '82.単一サ－ビス
                        s = s & "," & Val(STR(22))                                                                                          '83.  '84.他福祉用具貸与
                        s = s & "," & Val(STR(23))                                                                                          '85.理由
                        s = s & "," & Val(STR(24))                                                                                          '86.該当月  '87.総合事業
                        s = s & "," & Val(STR(25))                                                                                          '88.単一サ－ビス
                        s = s & "," & Val(STR(26))                                                                                          '89.  '90.事業対象(ケ)
                        s = s & "," & Val(STR(27))                                                                                          '91.
                        s = s & "," & Val(STR(28))                                                                                          '92.  '93.事業対象(介護予防ケア
                        s = s & "," & Val(STR(29))                                                                                          '94.
                        s = s & "," & Val(STR(30))                                                                                          '95.  '96.
                        s = s & "," & Val(STR(31))                                                                                          '97.
                        s = s & "," & Val(STR(32))                                                                                          '98.利用者同意の有無
                        s = s & "," & Val(STR(33))                                                                                          '99.
                        s = s & "," & Val(STR(34))                                                                                          '100.
                        s = s & "," & Val(STR(35))                                                                                          '101.利用者負担率
                        s = s & "," & Val(STR(36))                                                                                          '102.
                        s = s & "," & Val(STR(37))                                                                                          '103.
                        ' PR values in the same order; any change of index here has to be mirrored
                        ' in the SET clause above.
                        s = s & "," & Val(PR(0))                                                                                            '104.居宅サービス計画作成（有効
                        s = s & "," & Val(PR(1))                                                                                            '105.居宅サービス計画作成（無効
                        s = s & "," & Val(PR(2))                                                                                            '106.
                        s = s & "," & Val(PR(3))                                                                                            '107.
                        s = s & "," & Val(PR(4))                                                                                            '108.
                        s = s & "," & Val(PR(5))                                                                                            '109.
                        s = s & "," & Val(PR(6))                                                                                            '110.
                        s = s & "," & Val(PR(7))                                                                                            '111.
                        s = s & "," & Val(PR(8))                                                                                            '112.
                        s = s & "," & Val(PR(9))                                                                                            '113.
                        s = s & "," & Val(PR(10))                                                                                           '114.
                        s = s & "," & Val(PR(11))                                                                                           '115.
                        s = s & "," & Val(PR(12))                                                                                           '116.
                        s = s & "," & Val(PR(13))                                                                                           '117.
                        s = s & "," & Val(PR(14))                                                                                           '118.
                        s = s & "," & Val(PR(15))                                                                                           '119.
                        s = s & "," & Val(PR(16))                                                                                           '120.
                        s = s & "," & Val(PR(17))                                                                                           '121.
                        s = s & "," & Val(PR(18))                                                                                           '122.総合事業第１号事（有効
                        s = s & "," & Val(PR(19))                                                                                           '123.総合事業第１号事（無効
                        s = s & "," & Val(PR(20))                                                                                           '124.
                        s = s & "," & Val(PR(21))                                                                                           '125.
                        s = s & "," & Val(PR(22))                                                                                           '126.
                        s = s & "," & Val(PR(23))                                                                                           '127.
                        s = s & "," & Val(PR(24))                                                                                           '128.
                        s = s & "," & Val(PR(25))                                                                                           '129.
                        s = s & "," & Val(PR(26))                                                                                           '130.
                        s = s & "," & Val(PR(27))                                                                                           '131.
                        s = s & "," & Val(PR(28))                                                                                           '132.
                        s = s & "," & Val(PR(29))                                                                                           '133.
                        s = s & "," & Val(PR(30))                                                                                           '134.
                        s = s & "," & Val(PR(31))                                                                                           '135.
                        s = s & "," & Val(PR(32))                                                                                           '136.
                        s = s & "," & Val(PR(33))                                                                                           '137.
                        s = s & "," & Val(PR(34))                                                                                           '138.
                        s = s & "," & Val(PR(35))                                                                                           '139.
                        s = s & "," & Val(PR(36))                                                                                           '140.
                        s = s & "," & Val(PR(37))                                                                                           '141.
                        ' Same division of PR(38) as for J0193 in the UPDATE.
                        s = s & "," & Val(PR(38)) / 100000000                                                                               '142.
                        ' SEL starts at 0, as the UPDATE sets it.
                        s = s & "," & "0"
                        ' CDATE is today's date text, quoted, as in the UPDATE.
                        s = s & ", '" & Date.Today & "'"
                        ' Closes VALUES. The number of values must equal the number of names in
                        ' the column list, or the database rejects the statement.
                        s = s & ")"
                        If CInt(dbj.ExecuteSql5(s)) <= 0 Then
                        End If
                    End If

                Else
                End If

                '2009/05/09 追加－－－－－－－
Label_DJIY070221_J:
                '2009/05/09 追加---------------  ここまで
            Next

        Catch ex As Exception

            ' Any failure on any record ends the whole run. The message is prefixed with the
            ' method name and g区分, and the original exception is kept as InnerException. Records
            ' handled before the failure have already been sent, because each statement goes to
            ' the database as soon as it is built.
            Throw New Exception("DJIY070221(" & g区分 & ") " & ex.Message, ex)

        End Try

        ' Reached only when the loop ends without an exception, whether or not any record matched.
        ' True therefore means no error occurred, not that any rows were written.
        DJIY070221 = True

    End Function

End Class
