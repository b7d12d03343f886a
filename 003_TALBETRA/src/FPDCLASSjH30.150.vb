' Copies Y07025 records from the shared two-dimensional string array JISYFDW2 into table JISY0822,
' one row per record that passes the form, record-type, year and insurer checks. DJIY07025 walks
' the array's second dimension until it meets a record with an empty field 0. For each record it
' derives a January 1 date and a CHKKEY, then gathers three sets of values: fields 8 onward of the
' record itself, plus two arrays that ワーク参照1 returns for the matching REC=02 and REC=03 records.
' Each row is first written as an UPDATE keyed on CHKKEY. It is inserted only when that update
' reports no row, so a rerun over the same years rewrites rows instead of adding new ones.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    '請求地本体保険者別集計(Y07025)
    Function DJIY07025(
            ByVal g開始年度 As String,
            ByVal g終了年度 As String,
            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Receives the value ExecuteSql5 returns for the INSERT; the UPDATE's result is tested
        ' inline in the If instead of being stored.
        Dim WRECH As Integer
        ' Holds the SQL text being built. It is reset to empty before each UPDATE and again before
        ' each INSERT, so text from one statement or record never carries into the next.
        Dim TSTRING As String

        ' Stays "00" in this method. It is parsed with Int32.Parse and reformatted to two digits
        ' as the last part of CHK_Key, so a value such as "7" would appear in the key as "07".
        Dim TJ_JYU As String        '集計区分 00
        ' Copied from the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ argument and placed into CHK_Key without padding, so its
        ' length shifts every later position in the key.
        Dim TJ_TCD As String        '都道府県コード 

        ' The result stays False only on the early exit below. Once the Try block finishes, the
        ' function returns True, and any exception is rethrown instead of being turned into False.
        DJIY07025 = False

        Try
            ' JISYFDW2 is class-level state filled elsewhere and must be loaded before this call;
            ' when it is Nothing, the function reports False without sending any SQL.
            If JISYFDW2 Is Nothing Then
                ' Exit Function returns the False already assigned above.
                DJIY07025 = False
                Exit Function
            End If

            TSTRING = ""
            ' The first index of JISYFDW2 selects a field and the second selects a record, so the
            ' loop runs over records. If GetLength(1) is 0, the body never runs and the function
            ' still returns True.
            For R1CNT As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' An empty or missing field 0 marks the end of the used records. The loop stops
                ' there, so records placed after the first blank one are never read, even if they
                ' hold data.
                If JISYFDW2(0, R1CNT) Is Nothing OrElse JISYFDW2(0, R1CNT) = "" Then
                    ' Exit For leaves only the loop, so the function still ends by returning True.
                    Exit For
                End If

                '請求地本体保険者別集計
                Dim T_datas04() As String = {
                    JISYFDW2(8, R1CNT), JISYFDW2(9, R1CNT), JISYFDW2(10, R1CNT), JISYFDW2(11, R1CNT), JISYFDW2(12, R1CNT),
                    JISYFDW2(13, R1CNT), JISYFDW2(14, R1CNT), JISYFDW2(15, R1CNT), JISYFDW2(16, R1CNT), JISYFDW2(17, R1CNT),
                    JISYFDW2(18, R1CNT), JISYFDW2(19, R1CNT), JISYFDW2(20, R1CNT), JISYFDW2(21, R1CNT), JISYFDW2(22, R1CNT),
                    JISYFDW2(23, R1CNT), JISYFDW2(24, R1CNT), JISYFDW2(25, R1CNT), JISYFDW2(26, R1CNT), JISYFDW2(27, R1CNT),
                    JISYFDW2(28, R1CNT), JISYFDW2(29, R1CNT), JISYFDW2(30, R1CNT), JISYFDW2(31, R1CNT), JISYFDW2(32, R1CNT),
                    JISYFDW2(33, R1CNT), JISYFDW2(34, R1CNT), JISYFDW2(35, R1CNT), JISYFDW2(36, R1CNT), JISYFDW2(37, R1CNT),
                    JISYFDW2(38, R1CNT), JISYFDW2(39, R1CNT), JISYFDW2(40, R1CNT), JISYFDW2(41, R1CNT), JISYFDW2(42, R1CNT),
                    JISYFDW2(43, R1CNT), JISYFDW2(44, R1CNT), JISYFDW2(45, R1CNT), JISYFDW2(46, R1CNT), JISYFDW2(47, R1CNT),
                    JISYFDW2(48, R1CNT), JISYFDW2(49, R1CNT), JISYFDW2(50, R1CNT), JISYFDW2(51, R1CNT), JISYFDW2(52, R1CNT),
                    JISYFDW2(53, R1CNT), JISYFDW2(54, R1CNT), JISYFDW2(55, R1CNT), JISYFDW2(56, R1CNT), JISYFDW2(57, R1CNT),
                    JISYFDW2(58, R1CNT), JISYFDW2(59, R1CNT), JISYFDW2(60, R1CNT), JISYFDW2(61, R1CNT), JISYFDW2(62, R1CNT),
                    JISYFDW2(63, R1CNT), JISYFDW2(64, R1CNT), JISYFDW2(65, R1CNT), JISYFDW2(66, R1CNT), JISYFDW2(67, R1CNT),
                    JISYFDW2(68, R1CNT), JISYFDW2(69, R1CNT), JISYFDW2(70, R1CNT), JISYFDW2(71, R1CNT), JISYFDW2(72, R1CNT),
                    JISYFDW2(73, R1CNT), JISYFDW2(74, R1CNT), JISYFDW2(75, R1CNT), JISYFDW2(76, R1CNT), JISYFDW2(77, R1CNT),
                    JISYFDW2(78, R1CNT), JISYFDW2(79, R1CNT), JISYFDW2(80, R1CNT), JISYFDW2(81, R1CNT), JISYFDW2(82, R1CNT),
                    JISYFDW2(83, R1CNT), JISYFDW2(84, R1CNT), JISYFDW2(85, R1CNT), JISYFDW2(86, R1CNT), JISYFDW2(87, R1CNT)}

                ' Field 0 is read as a year offset from 2000 and turned into a January 1 date
                ' string. For field 0 = "21", Val gives 21, adding 2000 gives 2021, and the text
                ' becomes "20210101". A fractional field such as "21.5" gives 2021.5, which the
                ' "0000" format rounds to "2022". A non-numeric field such as "ab" gives 0 and so
                ' "20000101".
                Dim TDATE_age_s As String = ((Val(JISYFDW2(0, R1CNT)) + 2000).ToString("0000")) & "0101"
                ' The eight digits are split into "2021/01/01" and parsed. Because TDATE is
                ' declared As String and Option Strict is Off, the parsed Date is converted back
                ' to text in the current culture's date format; VB leaves out the time because it
                ' is midnight. That text is what gets compared, stored in NENDO and parsed again
                ' for CHK_Key.
                Dim TDATE As String = Date.Parse(TDATE_age_s.Substring(0, 4) + "/" + TDATE_age_s.Substring(4, 2) + "/" + TDATE_age_s.Substring(6, 2))

                ' Only records whose field 7 is "Y07025" and whose field 3 is "01" are written.
                ' The year bounds are compared as strings, not as dates, so g開始年度 and g終了年度 must
                ' use the same text format TDATE takes in the current culture for the range to
                ' select correctly. And evaluates every comparison, even after one is False.
                If JISYFDW2(7, R1CNT) = "Y07025" _
                                And JISYFDW2(3, R1CNT) = "01" _
                                And TDATE >= g開始年度 _
                                And TDATE <= g終了年度 Then

                    'CHECK KEY
                    TJ_TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The same literal 00 is written to DIV below, so the key's last two digits
                    ' and DIV agree for every row this method writes.
                    TJ_JYU = "00"
                    ' The key joins the four-digit year, six zeros, the prefecture argument, field
                    ' 2 as a three-digit number and "00". For year 2021, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = "13" and
                    ' field 2 = "5", it is "2021" & "000000" & "13" & "005" & "00" =
                    ' "20210000001300500". The "000" format rounds a fractional Val result and
                    ' does not cut longer numbers, so "1234" stays "1234".
                    Dim CHK_Key = Date.Parse(TDATE).ToString("yyyy") & "000000" & TJ_TCD & Val(JISYFDW2(2, R1CNT)).ToString("000") & Int32.Parse(TJ_JYU).ToString("00")

                    ' A record is written only when ワーク有 returns True for its field 2 with
                    ' "保険者マスタ", "HCD" and "SEL=1"; otherwise it is skipped and any existing row is
                    ' left untouched. The two lookups that follow ask for the REC=02 and REC=03
                    ' records of form Y07025 that have this record's NENDO, TCD and HCD, passing
                    ' R1CNT + 1 as the last argument. Their results are indexed up to DDT_age(36)
                    ' and DDT_Rui(38) with no length check.
                    If ワーク有(JISYFDW2(2, R1CNT), "保険者マスタ", "HCD", "SEL=1") = True Then
                        '11月基準日
                        Dim DDT_age As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07025 AND REC=02 AND NENDO=" & JISYFDW2(0, R1CNT) & " AND TCD=" & JISYFDW2(1, R1CNT) & " AND HCD=" & JISYFDW2(2, R1CNT), R1CNT + 1)
                        '累計
                        Dim DDT_Rui As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07025 AND REC=03 AND NENDO=" & JISYFDW2(0, R1CNT) & " AND TCD=" & JISYFDW2(1, R1CNT) & " AND HCD=" & JISYFDW2(2, R1CNT), R1CNT + 1)

                        ' The UPDATE assigns every column the INSERT below would supply, so either
                        ' path leaves the same values for a given record. The key ignores field 1,
                        ' so two records with the same year and field 2 but different field 1
                        ' share a key, and the later record's values replace the earlier one's in
                        ' the same run.
                        TSTRING = ""
                        TSTRING = TSTRING & "UPDATE JISY0822"
                        TSTRING = TSTRING & "   SET "
                        ' NENDO receives TDATE's culture-formatted date text in quotes, not the
                        ' year digits, so the stored text depends on the culture in effect when
                        ' this runs.
                        TSTRING = TSTRING & "NENDO = '" & TDATE & "'"                                      '年度
                        ' TUKI is set to SQL NULL on every update and inserted as NULL as well, so
                        ' these rows never carry a month value from this method.
                        TSTRING = TSTRING & ",TUKI = null"                                                 '
                        ' TCD comes from the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ argument and is written unquoted, so
                        ' it must be text SQL reads as a literal, such as digits. The two lookups
                        ' above matched on field 1 of the record instead, so the stored TCD and
                        ' the matched TCD can differ.
                        TSTRING = TSTRING & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                                   '都道府県番号
                        ' HCD is field 2 formatted to three digits, the same text used inside
                        ' CHK_Key. Unlike CHKKEY, it is written without quotes.
                        TSTRING = TSTRING & ",HCD = " & Val(JISYFDW2(2, R1CNT)).ToString("000")            '保険者番号

                        ' DIV is the unquoted literal 00, matching TJ_JYU, which forms the last
                        ' two digits of CHK_Key.
                        TSTRING = TSTRING & ",DIV = " & "00"                                               '

                        ' CHKKEY is set to the same key the WHERE clause matches on, so this
                        ' assignment leaves the value unchanged. J0001 on the next line divides
                        ' field 8 by 100000000, so "250000000" is stored as 2.5. All other J
                        ' columns except J0193 keep Val's raw value.
                        TSTRING = TSTRING & ",CHKKEY = '" & CHK_Key & "'"                                  'PRIMARY KEY2

                        '保険者集計
                        '決定支払額
                        TSTRING = TSTRING & ",J0001 = " & Val(T_datas04(0)) / 100000000                          '費用額
                        ' T_datas04(i) holds field i + 8 of the current record, so T_datas04(1) is
                        ' field 9. Each value passes through Val: a blank field becomes 0, spaces
                        ' are skipped, and parsing stops at the first character that cannot be
                        ' part of a number. So "1,234" becomes 1 and "12 34" becomes 1234.
                        TSTRING = TSTRING & ",J0011 = " & Val(T_datas04(1))                                      '療養の給付/費用の額/件数
                        TSTRING = TSTRING & ",J0012 = " & Val(T_datas04(2))                                      '療養の給付/費用の額/日数
                        ' J0011 to J0013 take T_datas04(1) to (3), fields 9 to 11. The J numbers
                        ' skip values such as J0014 and J0020, so a column's number does not give
                        ' its array index, and each pairing has to be read line by line.
                        TSTRING = TSTRING & ",J0013 = " & Val(T_datas04(3))                                      '療養の給付/費用の額/金額
                        TSTRING = TSTRING & ",J0015 = " & Val(T_datas04(4))                                      '　　　　　〃　/一部負担金/一部負担金/件数
                        TSTRING = TSTRING & ",J0016 = " & Val(T_datas04(5))                                      '　　　　　〃　/一部負担金/一部負担金/日数
                        TSTRING = TSTRING & ",J0017 = " & Val(T_datas04(6))                                      '　　　　　〃　/一部負担金/一部負担金/金額
                        TSTRING = TSTRING & ",J0018 = " & Val(T_datas04(7))                                      '　　　　　〃　／給付額／件数
                        TSTRING = TSTRING & ",J0019 = " & Val(T_datas04(8))                                      '　　　　　〃　／給付額／金額
                        ' Each block of three columns followed by five keeps the T_datas04 indices
                        ' consecutive across the gaps in J numbers: J0021 is T_datas04(9), field
                        ' 17.
                        TSTRING = TSTRING & ",J0021 = " & Val(T_datas04(9))                                      '療養費/費用の額/件数
                        TSTRING = TSTRING & ",J0022 = " & Val(T_datas04(10))                                      '療養費/費用の額/日数
                        TSTRING = TSTRING & ",J0023 = " & Val(T_datas04(11))                                      '療養費/費用の額/金額
                        TSTRING = TSTRING & ",J0025 = " & Val(T_datas04(12))                                      '　　　　　〃　/一部負担金/一部負担金/件数
                        TSTRING = TSTRING & ",J0026 = " & Val(T_datas04(13))                                      '　　　　　〃　/一部負担金/一部負担金/日数
                        TSTRING = TSTRING & ",J0027 = " & Val(T_datas04(14))                                      '　　　　　〃　/一部負担金/一部負担金/金額
                        TSTRING = TSTRING & ",J0028 = " & Val(T_datas04(15))                                      '　　　　　〃　／給付額／件数
                        TSTRING = TSTRING & ",J0029 = " & Val(T_datas04(16))                                      '　　　　　〃　／給付額／金額
                        ' J0031 reads T_datas04(17), field 25. The INSERT value list repeats this
                        ' index sequence exactly, so adding or removing a column here means
                        ' editing the same position in the INSERT's column list and value list
                        ' too.
                        TSTRING = TSTRING & ",J0031 = " & Val(T_datas04(17))                                      '訪問看護療養費/費用の額/件数
                        TSTRING = TSTRING & ",J0032 = " & Val(T_datas04(18))                                      '訪問看護療養費/費用の額/日数
                        TSTRING = TSTRING & ",J0033 = " & Val(T_datas04(19))                                      '訪問看護療養費/費用の額/金額
                        TSTRING = TSTRING & ",J0035 = " & Val(T_datas04(20))                                      '　　　　　〃　/一部負担金/一部負担金/件数
                        TSTRING = TSTRING & ",J0036 = " & Val(T_datas04(21))                                      '　　　　　〃　/一部負担金/一部負担金/日数
                        TSTRING = TSTRING & ",J0037 = " & Val(T_datas04(22))                                      '　　　　　〃　/一部負担金/一部負担金/金額
                        TSTRING = TSTRING & ",J0038 = " & Val(T_datas04(23))                                      '　　　　　〃　／給付額／件数
                        TSTRING = TSTRING & ",J0039 = " & Val(T_datas04(24))                                      '　　　　　〃　／給付額／金額
                        ' J0041 to J0043 take the consecutive indices 25 to 27, fields 33 to 35,
                        ' even though the labels put them in two different groups.
                        TSTRING = TSTRING & ",J0041 = " & Val(T_datas04(25))                                      '移送費/費用の額/件数
                        TSTRING = TSTRING & ",J0042 = " & Val(T_datas04(26))                                      '　〃　／給付額／金額
                        TSTRING = TSTRING & ",J0043 = " & Val(T_datas04(27))                                      '高額療養費/給付額/件数
                        TSTRING = TSTRING & ",J0045 = " & Val(T_datas04(28))                                      '　　　　　〃　/負担額区分一般/件数
                        TSTRING = TSTRING & ",J0046 = " & Val(T_datas04(29))                                      '　　　　　〃　/負担額区分一般/日数
                        TSTRING = TSTRING & ",J0047 = " & Val(T_datas04(30))                                      '　　　　　〃　／給付額／金額
                        TSTRING = TSTRING & ",J0048 = " & Val(T_datas04(31))                                      '　　　　　〃　/負担額区分７０歳以上/件数
                        TSTRING = TSTRING & ",J0049 = " & Val(T_datas04(32))                                      '　　　　　〃　／給付額／金額
                        TSTRING = TSTRING & ",J0051 = " & Val(T_datas04(33))                                      '食事療養費/費用の額/件数
                        TSTRING = TSTRING & ",J0052 = " & Val(T_datas04(34))                                      '　　　　　〃　／給付額／金額
                        TSTRING = TSTRING & ",J0053 = " & Val(T_datas04(35))                                      '生活療養費/費用の額/件数
                        TSTRING = TSTRING & ",J0055 = " & Val(T_datas04(36))                                      '　　　　　〃　/標準負担額、一部負担額／件数
                        TSTRING = TSTRING & ",J0056 = " & Val(T_datas04(37))                                      '　　　　　〃　／給付額／金額
                        TSTRING = TSTRING & ",J0057 = " & Val(T_datas04(38))                                      '移送費/代理受領額/件数
                        ' J0058 and J0059 read T_datas04(39) and (40), fields 47 and 48. As with
                        ' every value here, a field holding text such as "-" becomes 0 through Val
                        ' instead of raising an error.
                        TSTRING = TSTRING & ",J0058 = " & Val(T_datas04(39))                                      '<介護レセプト分>/日数
                        TSTRING = TSTRING & ",J0059 = " & Val(T_datas04(40))                                      '人数
                        TSTRING = TSTRING & ",J0061 = " & Val(T_datas04(41))                                      '<介護レセプト分>　／給付額／件数
                        ' J0062, from T_datas04(42) (field 50), is the last value taken from the
                        ' record itself; from the next column on, values come from the two lookup
                        ' arrays.
                        TSTRING = TSTRING & ",J0062 = " & Val(T_datas04(42))                                      '<介護レセプト分>　／給付額／金額
                        ' J0071 onward take DDT_age, the REC=02 lookup result, in order:
                        ' DDT_age(k) feeds the k-th column from J0071 through J0122, 37 columns in
                        ' all, so DDT_age(36) lands in J0122. A result with fewer than 37 elements
                        ' raises IndexOutOfRangeException, which the Catch block rethrows.
                        TSTRING = TSTRING & ",J0071 = " & Val(DDT_age(0))                                      '受診延日数
                        TSTRING = TSTRING & ",J0072 = " & Val(DDT_age(1))                                      '特別利用額の合計
                        TSTRING = TSTRING & ",J0073 = " & Val(DDT_age(2))                                      '本人負担額の合計額
                        TSTRING = TSTRING & ",J0075 = " & Val(DDT_age(3))                                      '特別利用費の合計額
                        TSTRING = TSTRING & ",J0076 = " & Val(DDT_age(4))                                      '特別利用額の合計
                        TSTRING = TSTRING & ",J0078 = " & Val(DDT_age(5))                                      '特定負担額の合計額
                        TSTRING = TSTRING & ",J0079 = " & Val(DDT_age(6))                                      '特別利用額の合計
                        ' J0081 reads DDT_age(7): it is the eighth column of this block because
                        ' J0074 and J0077 are not written.
                        TSTRING = TSTRING & ",J0081 = " & Val(DDT_age(7))                                      '償還払い対象分/費用の額/件数
                        TSTRING = TSTRING & ",J0082 = " & Val(DDT_age(8))                                      '　　　　　〃　／給付額／件数
                        TSTRING = TSTRING & ",J0083 = " & Val(DDT_age(9))                                      '療養病床入院時医療食事標準負担費用額特別療養費等／費用の額／件数
                        TSTRING = TSTRING & ",J0085 = " & Val(DDT_age(10))                                      '　　　　　　　　　　　　　　　　　　　　　　〃　／一部負担金	／件数
                        TSTRING = TSTRING & ",J0086 = " & Val(DDT_age(11))                                      '　　　　　　　　　　　　　　　　　　　　　　〃　／給付額	／件数
                        TSTRING = TSTRING & ",J0088 = " & Val(DDT_age(12))                                      '食事療養費標準負担額（93条分）／費用の額／件数
                        TSTRING = TSTRING & ",J0089 = " & Val(DDT_age(13))                                      '　　　　　　　　　　　　　　　　　　　　　　〃　　／給付額／件数
                        TSTRING = TSTRING & ",J0091 = " & Val(DDT_age(14))                                      '高額介護合算療養費等／費用額／件数
                        TSTRING = TSTRING & ",J0092 = " & Val(DDT_age(15))                                      '　　　　　　　　　〃　　／一部負担金等／件数
                        TSTRING = TSTRING & ",J0093 = " & Val(DDT_age(16))                                      '　　　　　　　　　〃　　／支給額／件数
                        TSTRING = TSTRING & ",J0095 = " & Val(DDT_age(17))                                      '現金給付等の額／金額／件数
                        TSTRING = TSTRING & ",J0096 = " & Val(DDT_age(18))                                      '　　　　　　　　　　〃　　／日数
                        TSTRING = TSTRING & ",J0098 = " & Val(DDT_age(19))                                      'B 療養費等の支給額／金額／件数
                        TSTRING = TSTRING & ",J0099 = " & Val(DDT_age(20))                                      '　　　　　　　　　　　　　　〃　／日数
                        TSTRING = TSTRING & ",J0101 = " & Val(DDT_age(21))                                      '特別療養費の額／費用の額／件数
                        TSTRING = TSTRING & ",J0102 = " & Val(DDT_age(22))                                      '　　　　　　〃　／一部負担金等／件数
                        TSTRING = TSTRING & ",J0103 = " & Val(DDT_age(23))                                      '　　　　　　〃　／支給額／件数
                        TSTRING = TSTRING & ",J0105 = " & Val(DDT_age(24))                                      '移送費／給付額／金額/件数
                        TSTRING = TSTRING & ",J0106 = " & Val(DDT_age(25))                                      '　　　　　　　　〃　／給付額支給額㋕／件数
                        TSTRING = TSTRING & ",J0108 = " & Val(DDT_age(26))                                      '基準該当療養費／費用額／件数
                        TSTRING = TSTRING & ",J0109 = " & Val(DDT_age(27))                                      '　　　　　　　　〃　／一部負担金等／件数
                        TSTRING = TSTRING & ",J0111 = " & Val(DDT_age(28))                                      'グループ家庭健康管理／費用額／件数
                        TSTRING = TSTRING & ",J0112 = " & Val(DDT_age(29))                                      '　　　　　　　　　　　／一部負担金等／件数
                        TSTRING = TSTRING & ",J0113 = " & Val(DDT_age(30))                                      '　　　　　　　　　　　／支給額／件数
                        TSTRING = TSTRING & ",J0115 = " & Val(DDT_age(31))                                      '訪問看護療養費／費用額／件数
                        TSTRING = TSTRING & ",J0116 = " & Val(DDT_age(32))                                      '　　　　　　　〃　／一部負担金等／件数
                        TSTRING = TSTRING & ",J0118 = " & Val(DDT_age(33))                                      '家族移送費／費用額／件数
                        TSTRING = TSTRING & ",J0119 = " & Val(DDT_age(34))                                      '　　　　〃　／一部負担金等／件数
                        TSTRING = TSTRING & ",J0121 = " & Val(DDT_age(35))                                      '　　　　〃　／支給額／件数
                        TSTRING = TSTRING & ",J0122 = " & Val(DDT_age(36))                                      '　　　　〃　／日数
                        ' J0131 through J0193 take DDT_Rui, the REC=03 lookup result, 39 columns
                        ' for DDT_Rui(0) to DDT_Rui(38). An array shorter than 39 elements fails
                        ' at the first missing index, after statements for earlier records have
                        ' already run.
                        TSTRING = TSTRING & ",J0131 = " & Val(DDT_Rui(0))                                      '介護予防療養費／費用額	／件数	
                        TSTRING = TSTRING & ",J0132 = " & Val(DDT_Rui(1))                                      '　　　　〃　／一部負担金等／件数
                        TSTRING = TSTRING & ",J0133 = " & Val(DDT_Rui(2))                                      '　　　　〃　／支給額／件数

                        TSTRING = TSTRING & ",J0135 = " & Val(DDT_Rui(3))                                      '指定訪問介護療養費／費用額	／件数
                        TSTRING = TSTRING & ",J0136 = " & Val(DDT_Rui(4))                                      '　　　　〃　／一部負担金等／件数
                        TSTRING = TSTRING & ",J0137 = " & Val(DDT_Rui(5))                                      '　　　　〃　／支給額／件数
                        TSTRING = TSTRING & ",J0138 = " & Val(DDT_Rui(6))                                      '認知症対応型共同生活介護療養費／費用額／件数
                        TSTRING = TSTRING & ",J0139 = " & Val(DDT_Rui(7))                                      '　　　　　　　〃　／一部負担金等／件数
                        TSTRING = TSTRING & ",J0141 = " & Val(DDT_Rui(8))                                      '　　　　　　　〃　／支給額	／件数
                        TSTRING = TSTRING & ",J0142 = " & Val(DDT_Rui(9))                                      '介護保険収容施設等療養費／費用額	／件数
                        TSTRING = TSTRING & ",J0143 = " & Val(DDT_Rui(10))                                      '　　　　　　　　　〃　／一部負担額／件数
                        TSTRING = TSTRING & ",J0145 = " & Val(DDT_Rui(11))                                      '介護予防認知症対応型共同生活介護療養費契約分／費用額／件数
                        TSTRING = TSTRING & ",J0146 = " & Val(DDT_Rui(12))                                      '　　　　　　　　　　　　　　　　　　　　　　　〃　／一部負担金等／件数
                        TSTRING = TSTRING & ",J0147 = " & Val(DDT_Rui(13))                                      '　　　　　　　　　　　　　　　　　　　　　　　〃　／支給額／件数
                        TSTRING = TSTRING & ",J0148 = " & Val(DDT_Rui(14))                                      '介護予防介護保険収容施設等療養費契約分／費用額／件数
                        TSTRING = TSTRING & ",J0149 = " & Val(DDT_Rui(15))                                      '　　　　　　　　　　　　　　　　　　　　/一部負担額／件数 	
                        TSTRING = TSTRING & ",J0151 = " & Val(DDT_Rui(16))                                      '訪問看護療養費／介護給付費契約分／費用額／件数	
                        TSTRING = TSTRING & ",J0152 = " & Val(DDT_Rui(17))                                      '　　　　〃　　／介護給付費等／支給額／件数
                        ' The J numbers jump from J0152 to J0161, but DDT_Rui stays consecutive,
                        ' so J0161 is DDT_Rui(18).
                        TSTRING = TSTRING & ",J0161 = " & Val(DDT_Rui(18))                                      '情報提供料	／件数
                        TSTRING = TSTRING & ",J0162 = " & Val(DDT_Rui(19))                                      '療養移送費（２）／費用額／件数
                        TSTRING = TSTRING & ",J0163 = " & Val(DDT_Rui(20))                                      '診断書作成料／件数
                        TSTRING = TSTRING & ",J0165 = " & Val(DDT_Rui(21))                                      '審査支払／診療費情報等提供／件数
                        TSTRING = TSTRING & ",J0166 = " & Val(DDT_Rui(22))                                      '　　　　／還付金額／件数
                        TSTRING = TSTRING & ",J0167 = " & Val(DDT_Rui(23))                                      '審査支払／調剤情報提供／件数
                        TSTRING = TSTRING & ",J0168 = " & Val(DDT_Rui(24))                                      '　　　　　〃　／還付金額／件数
                        TSTRING = TSTRING & ",J0169 = " & Val(DDT_Rui(25))                                      '算定額（２）総決定額／件数
                        TSTRING = TSTRING & ",J0171 = " & Val(DDT_Rui(26))                                      '海外療養費／費用額／件数
                        TSTRING = TSTRING & ",J0172 = " & Val(DDT_Rui(27))                                      '　　　　　　　〃　／一部負担金等／件数
                        TSTRING = TSTRING & ",J0173 = " & Val(DDT_Rui(28))                                      '　　　　　　　〃　／支給額／件数
                        TSTRING = TSTRING & ",J0175 = " & Val(DDT_Rui(29))                                      '（２）後医療給付喪失者負担額／一部負担金等／件数
                        TSTRING = TSTRING & ",J0176 = " & Val(DDT_Rui(30))                                      '　　　　　　〃　／食事負担額／件数
                        ' J0177 takes DDT_Rui(31) as given. Nothing in this method adds values
                        ' together, so any total must already be present in the lookup data.
                        TSTRING = TSTRING & ",J0177 = " & Val(DDT_Rui(31))                                      '合計
                        TSTRING = TSTRING & ",J0178 = " & Val(DDT_Rui(32))                                      '療養の給付（５－９）		／費用額	／件数
                        TSTRING = TSTRING & ",J0179 = " & Val(DDT_Rui(33))                                      '　　　　　〃　　　　		／一部負担金等	／件数
                        TSTRING = TSTRING & ",J0181 = " & Val(DDT_Rui(34))                                      '　　　　　〃　		／支給額	／件数
                        TSTRING = TSTRING & ",J0182 = " & Val(DDT_Rui(35))                                      '療養費（５－９）	／費用額	／件数
                        TSTRING = TSTRING & ",J0191 = " & Val(DDT_Rui(36))                                      '　〃	／一部負担金等	／件数
                        TSTRING = TSTRING & ",J0192 = " & Val(DDT_Rui(37))                                      '　　　〃	／支給額	／件数
                        ' J0193 is scaled like J0001 by dividing DDT_Rui(38) by 100000000:
                        ' "150000000" becomes 1.5, and "1234" becomes 1.234E-05. The Double is
                        ' appended in its default string form, which uses exponent notation for
                        ' such small or very large results.
                        TSTRING = TSTRING & ",J0193 = " & Val(DDT_Rui(38)) / 100000000                      '　　　〃		／日数

                        ' SEL is set to 0 on every write, whether the row ends up updated here or
                        ' inserted below.
                        TSTRING = TSTRING & ",SEL = 0"
                        ' CDATE gets Date.Today converted to text in the current culture's short
                        ' date format and quoted. The time is midnight, so VB's conversion leaves
                        ' it out.
                        TSTRING = TSTRING & ",CDATE = '" & Date.Today & "'"

                        ' Matching only on CHKKEY means the UPDATE rewrites every row that already
                        ' holds this key, including NENDO, TCD and HCD. If several rows share the
                        ' key, all of them receive the same values.
                        TSTRING = TSTRING & " WHERE "
                        TSTRING = TSTRING & "CHKKEY = '" & CHK_Key & "'"

                        '更新
                        If CInt(dbj.ExecuteSql5(TSTRING)) <= 0 Then
                            ' Reached when ExecuteSql5's result, converted with CInt, is zero or
                            ' less, which the code takes to mean that no row carried the key. The
                            ' INSERT text is then built from scratch.
                            TSTRING = ""
                            ' The INSERT writes the same 127 columns as the UPDATE: six key
                            ' columns, 119 J columns (43 from the record, 37 from DDT_age and 39
                            ' from DDT_Rui), then SEL and CDATE.
                            TSTRING = TSTRING & "Insert Into JISY0822"
                            TSTRING = TSTRING & "  ("
                            ' Column names and values are paired only by position, so this column
                            ' list up to CDATE and the value list after Values must keep the same
                            ' order and the same count.
                            TSTRING = TSTRING & "NENDO"                                        'HOKENJ  V2.2
                            TSTRING = TSTRING & ",TUKI"                                        'HOKENJ  V2.2
                            TSTRING = TSTRING & ",TCD"                                         'HOKENJ  V2.2
                            TSTRING = TSTRING & ",HCD"                                         'HOKENJ  V2.2
                            TSTRING = TSTRING & ",DIV"                                         'HOKENJ  V2.2
                            TSTRING = TSTRING & ",CHKKEY"                                      'HOKENJ  V2.2
                            '保険者集計
                            TSTRING = TSTRING & ",J0001"                    '決定額/総数/件数
                            TSTRING = TSTRING & ",J0011"                    '療養の給付/費用の額/件数
                            TSTRING = TSTRING & ",J0012"                    '　　　　/　〃　　　　/日数
                            TSTRING = TSTRING & ",J0013"                    '　　　　/　〃　　　　/金額
                            TSTRING = TSTRING & ",J0015"                    '　　　　/　〃　/一部負担金/一部負担金/件数
                            TSTRING = TSTRING & ",J0016"                    '　　　　/　〃　/一部負担金/一部負担金/日数
                            TSTRING = TSTRING & ",J0017"                    '　　　　/　〃　/一部負担金/一部負担金/金額
                            TSTRING = TSTRING & ",J0018"                    '　　　　/　〃　/給付額/件数
                            TSTRING = TSTRING & ",J0019"                    '　　　　/　〃　/給付額/金額
                            TSTRING = TSTRING & ",J0021"                    '療養費/費用の額/件数
                            TSTRING = TSTRING & ",J0022"                    '　　　　/　〃　　/日数
                            TSTRING = TSTRING & ",J0023"                    '　　　　/　〃　　/金額
                            TSTRING = TSTRING & ",J0025"                    '　　　　/　〃　/一部負担金/一部負担金/件数
                            TSTRING = TSTRING & ",J0026"                    '　　　　/　〃　/一部負担金/一部負担金/日数
                            TSTRING = TSTRING & ",J0027"                    '　　　　/　〃　/一部負担金/一部負担金/金額
                            TSTRING = TSTRING & ",J0028"                    '　　　　/　〃　/給付額/件数
                            TSTRING = TSTRING & ",J0029"                    '　　　　/　〃　/給付額/金額
                            TSTRING = TSTRING & ",J0031"                    '訪問看護療養費/費用の額/件数
                            TSTRING = TSTRING & ",J0032"                    '　　　　　　　　/　〃　　　/日数
                            TSTRING = TSTRING & ",J0033"                    '　　　　　　　　/　〃　　　/金額
                            TSTRING = TSTRING & ",J0035"                    '　　　　　　　　/　〃　/一部負担金/一部負担金/件数
                            TSTRING = TSTRING & ",J0036"                    '　　　　　　　　/　〃　/一部負担金/一部負担金/日数
                            TSTRING = TSTRING & ",J0037"                    '　　　　　　　　/　〃　/一部負担金/一部負担金/金額
                            TSTRING = TSTRING & ",J0038"                    '　　　　　　　　/　〃　/給付額/件数
                            TSTRING = TSTRING & ",J0039"                    '　　　　　　　　/　〃　/給付額/金額
                            TSTRING = TSTRING & ",J0041"                    '移送費/費用の額/件数
                            TSTRING = TSTRING & ",J0042"                    '　〃　/給付額/金額
                            TSTRING = TSTRING & ",J0043"                    '高額療養費/給付額/件数
                            TSTRING = TSTRING & ",J0045"                    '　　　　　〃　/負担額区分一般/件数
                            TSTRING = TSTRING & ",J0046"                    '　　　　　〃　/負担額区分一般/日数
                            TSTRING = TSTRING & ",J0047"                    '　　　　　〃　/負担額区分一般/金額
                            TSTRING = TSTRING & ",J0048"                    '　　　　　〃　/負担額区分70歳～/件数
                            TSTRING = TSTRING & ",J0049"                    '　　　　　〃　/負担額区分70歳～/金額
                            TSTRING = TSTRING & ",J0051"                    '食事療養費/費用の額/件数
                            TSTRING = TSTRING & ",J0052"                    '　　　　　〃　/給付額/金額
                            TSTRING = TSTRING & ",J0053"                    '生活療養費/費用の額/件数
                            TSTRING = TSTRING & ",J0055"                    '　　　　　〃　/標準負担額、一部負担額/件数
                            TSTRING = TSTRING & ",J0056"                    '　　　　　〃　/給付額/金額
                            TSTRING = TSTRING & ",J0057"                    '移送費/代理受領額/件数
                            TSTRING = TSTRING & ",J0058"                    '<介護レセプト分>　/日数
                            TSTRING = TSTRING & ",J0059"                    '<介護レセプト分>　/人数
                            TSTRING = TSTRING & ",J0061"                    '<介護レセプト分>　/給付額/件数
                            TSTRING = TSTRING & ",J0062"                    '<介護レセプト分>　/給付額/金額
                            '11月分立替金内書き
                            TSTRING = TSTRING & ",J0071"                    '受診延日数　
                            TSTRING = TSTRING & ",J0072"                    '特別利用額の合計額
                            TSTRING = TSTRING & ",J0073"                    '本人負担額の合計額
                            TSTRING = TSTRING & ",J0075"                    '入院医療食事費の合計額
                            TSTRING = TSTRING & ",J0076"                    '特別利用額の合計額
                            TSTRING = TSTRING & ",J0078"                    '特定負担額の合計額
                            TSTRING = TSTRING & ",J0079"                    '特別利用額の合計額
                            TSTRING = TSTRING & ",J0081"                    '償還払い対象分/費用の額/件数
                            TSTRING = TSTRING & ",J0082"                    '　　　　/　〃　/給付額/件数
                            TSTRING = TSTRING & ",J0083"                    '療養病床入院時医療食事標準負担費用額特別療養費等／費用の額／件数
                            TSTRING = TSTRING & ",J0085"                    '　　　　　　　　　　　　　　　　　　　　　　　/　〃　／一部負担金	／件数
                            TSTRING = TSTRING & ",J0086"                    '　　　　　　　　　　　　　　　　　　　　　　　/　〃　／給付額	／件数
                            TSTRING = TSTRING & ",J0088"                    '食事療養費標準負担額（93条分）／費用の額／件数
                            TSTRING = TSTRING & ",J0089"                    '　　　　　　　　　　　　　　　　　　　　　　〃　／給付額／件数
                            TSTRING = TSTRING & ",J0091"                    '高額介護合算療養費等／費用額／件数
                            TSTRING = TSTRING & ",J0092"                    '　　　　　　　　　　　　　〃　／一部負担金等／件数
                            TSTRING = TSTRING & ",J0093"                    '　　　　　　　　　　　　　〃　／支給額／件数
                            TSTRING = TSTRING & ",J0095"                    '現金給付等の額／金額	／件数
                            TSTRING = TSTRING & ",J0096"                    '　　　　　　　　　　　　　/　〃		／日数
                            TSTRING = TSTRING & ",J0098"                    'B 療養費等の支給額／金額	／件数
                            TSTRING = TSTRING & ",J0099"                    '　　　　　　　　　　　　　/　〃		／日数
                            TSTRING = TSTRING & ",J0101"                    '特別療養費の額／費用の額／件数
                            TSTRING = TSTRING & ",J0102"                    '　　　　　　　　　/一部負担金等／件数
                            TSTRING = TSTRING & ",J0103"                    '　　　　　　　　　/支給額／件数
                            TSTRING = TSTRING & ",J0105"                    '移送費／給付額／金額
                            TSTRING = TSTRING & ",J0106"                    '　　　　　　　　　／支給額㋕／件数
                            TSTRING = TSTRING & ",J0108"                    '基準該当療養費／費用額／件数
                            TSTRING = TSTRING & ",J0109"                    '　　　　　　　　　　　／一部負担金等／件数
                            TSTRING = TSTRING & ",J0111"                    'グループ家庭健康管理／費用額／件数
                            TSTRING = TSTRING & ",J0112"                    '　　　　　　　　　　　／一部負担金等／件数
                            TSTRING = TSTRING & ",J0113"                    '　　　　　　　　　　　／支給額／件数
                            TSTRING = TSTRING & ",J0115"                    '訪問看護療養費／費用額／件数
                            TSTRING = TSTRING & ",J0116"                    '　　　　　　　／一部負担金等／件数
                            TSTRING = TSTRING & ",J0118"                    '家族移送費／費用額／件数
                            TSTRING = TSTRING & ",J0119"                    '　　　　　　　／一部負担金等／件数
                            TSTRING = TSTRING & ",J0121"                    '　　　　　　　／支給額／件数
                            TSTRING = TSTRING & ",J0122"                    '　　　　　　　／日数
                            '累計
                            TSTRING = TSTRING & ",J0131"                    '介護予防療養費／費用額	／件数	
                            TSTRING = TSTRING & ",J0132"                    '　　　　　〃					／一部負担金等／件数
                            TSTRING = TSTRING & ",J0133"                    '　　　　　〃					／支給額／件数
                            TSTRING = TSTRING & ",J0135"                    '指定訪問介護療養費／費用額	／件数
                            TSTRING = TSTRING & ",J0136"                    '　　　　　〃					／一部負担金等／件数
                            TSTRING = TSTRING & ",J0137"                    '　　　　　〃					／支給額／件数
                            TSTRING = TSTRING & ",J0138"                    '認知症対応型共同生活介護療養費／費用額／件数
                            TSTRING = TSTRING & ",J0139"                    '　　　　　　　　　　　　〃	／一部負担金等／件数
                            TSTRING = TSTRING & ",J0141"                    '　　　　　　　　　　　　〃	／支給額	件数
                            TSTRING = TSTRING & ",J0142"                    '介護保険収容施設等療養費／費用額	／件数
                            TSTRING = TSTRING & ",J0143"                    '　　　　　　　　　　　　　　　　／一部負担額／件数
                            TSTRING = TSTRING & ",J0145"                    '介護予防認知症対応型共同生活介護療養費契約分／費用額／件数
                            TSTRING = TSTRING & ",J0146"                    '　　　　　　　　　　　　　　　　　　　　　　　　〃／一部負担金等／件数
                            TSTRING = TSTRING & ",J0147"                    '　　　　　　　　　　　　　　　　　　　　　　　　〃／支給額／件数
                            TSTRING = TSTRING & ",J0148"                    '介護予防介護保険収容施設等療養費契約分／費用額／件数
                            TSTRING = TSTRING & ",J0149"                    '　　　　　　　　　　　　　　　　　　　　/一部負担額／件数 	
                            TSTRING = TSTRING & ",J0151"                    '訪問看護療養費／介護給付費契約分／費用額／件数	
                            TSTRING = TSTRING & ",J0152"                    '　　　　〃　　／介護給付費等／支給額／件数
                            TSTRING = TSTRING & ",J0161"                    '情報提供料	／件数
                            TSTRING = TSTRING & ",J0162"                    '療養移送費（２）／費用額／件数
                            TSTRING = TSTRING & ",J0163"                    '診断書作成料／件数
                            TSTRING = TSTRING & ",J0165"                    '審査支払／診療費情報等提供／件数
                            TSTRING = TSTRING & ",J0166"                    '　　　　／還付金額／件数
                            TSTRING = TSTRING & ",J0167"                    '審査支払／調剤情報提供／件数
                            TSTRING = TSTRING & ",J0168"                    '　　　　　〃　／還付金額／件数
                            TSTRING = TSTRING & ",J0169"                    '算定額（２）総決定額／件数
                            TSTRING = TSTRING & ",J0171"                    '海外療養費／費用額／件数
                            TSTRING = TSTRING & ",J0172"                    '　　　　　　　〃	／一部負担金等／件数
                            TSTRING = TSTRING & ",J0173"                    '　　　　　　　〃	／支給額／件数
                            TSTRING = TSTRING & ",J0175"                    '（２後期）医療給付喪失者負担額／一部負担金等／件数
                            TSTRING = TSTRING & ",J0176"                    '　　　　　　　　　　　〃					／食事負担額／件数
                            TSTRING = TSTRING & ",J0177"                    '(R3.4改正用）合計
                            TSTRING = TSTRING & ",J0178"                    '療養の給付（５－９）			／費用額	／件数
                            TSTRING = TSTRING & ",J0179"                    '　　　　　〃　　　　			／一部負担金等	／件数
                            TSTRING = TSTRING & ",J0181"                    '　　　　　〃　　　　			／支給額	／件数
                            TSTRING = TSTRING & ",J0182"                    '療養費（５－９）			／費用額	／件数
                            TSTRING = TSTRING & ",J0191"                    '　〃　　			／一部負担金等	／件数
                            TSTRING = TSTRING & ",J0192"                    '　　　〃　　			／支給額	／件数
                            TSTRING = TSTRING & ",J0193"                    '　　　〃			／日数
                            '
                            TSTRING = TSTRING & ",SEL"
                            ' CDATE closes the column list, matching the Date.Today value appended
                            ' last; SEL just before it matches the "0" appended second to last.
                            TSTRING = TSTRING & ",CDATE"
                            ' From here each value is appended in the order of the column list
                            ' above, each after a comma except the first.
                            TSTRING = TSTRING & ") Values  ("
                            ' NENDO is TDATE in quotes, the same culture-formatted date text the
                            ' UPDATE writes. For 2021 under a culture that formats dates as
                            ' yyyy/MM/dd, it is '2021/01/01'.
                            TSTRING = TSTRING & " '" & TDATE & "'"                               'NENDO HOKENJ  V2.2
                            ' The keyword null is left unquoted, so TUKI receives SQL NULL rather
                            ' than the text "null".
                            TSTRING = TSTRING & ", null"                                     'TUKI  HOKENJ  V2.2
                            ' TCD from the argument and HCD as a three-digit number follow,
                            ' unquoted as in the UPDATE, so both statements send the same
                            ' literals.
                            TSTRING = TSTRING & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ           'TCD  HOKENJ  V2.2
                            TSTRING = TSTRING & "," & Val(JISYFDW2(2, R1CNT)).ToString("000")           ' HCDHOKENJ  V2.2
                            ' DIV is the unquoted literal 00, paired with the trailing "00" of
                            ' CHK_Key.
                            TSTRING = TSTRING & "," & "00"                                   'DIV  HOKENJ  V2.2
                            ' CHKKEY is quoted, so the key's leading digits and its full length
                            ' are kept as text. Later runs find this row through this value.
                            TSTRING = TSTRING & ",'" & CHK_Key & "'"                            'CHKKEY  HOKENJ  V2.2
                            ' J0001's value is divided by 100000000 exactly as in the UPDATE:
                            ' field 8 = "250000000" gives 2.5.
                            TSTRING = TSTRING & "," & Val(T_datas04(0)) / 100000000      '費用額
                            TSTRING = TSTRING & "," & Val(T_datas04(1))                     '療養の給付/費用の額/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(2))                     '療養の給付/費用の額/日数
                            TSTRING = TSTRING & "," & Val(T_datas04(3))                     '　　　　　　　　/　〃　/金額
                            TSTRING = TSTRING & "," & Val(T_datas04(4))                     '　　　　　　　　/　〃	/一部負担金	            	/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(5))                     '　　　　　　　　/　〃	/一部負担金	            	/日数
                            TSTRING = TSTRING & "," & Val(T_datas04(6))                     '　　　　　　　　/　〃	/一部負担金	            	/金額
                            TSTRING = TSTRING & "," & Val(T_datas04(7))                     '　　　　　　　　/　〃	/給付額		            	/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(8))                     '　　　　　　　　/　〃	/給付額		            	/金額
                            TSTRING = TSTRING & "," & Val(T_datas04(9))                     '療養費/費用の額/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(10))                     '　　　/　〃　　/日数
                            TSTRING = TSTRING & "," & Val(T_datas04(11))                     '　　　/　〃　　/金額
                            TSTRING = TSTRING & "," & Val(T_datas04(12))                     '　　　/　〃	/一部負担金	            	/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(13))                     '　　　/　〃	/一部負担金	            	/日数
                            TSTRING = TSTRING & "," & Val(T_datas04(14))                     '　　　/　〃	/一部負担金	            	/金額
                            TSTRING = TSTRING & "," & Val(T_datas04(15))                     '　　　/　〃	/給付額		            	/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(16))                     '　　　/　〃	/給付額		            	/金額
                            '訪問看護療養費
                            TSTRING = TSTRING & "," & Val(T_datas04(17))                     '訪問看護療養費/費用の額/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(18))                     '　　　　　　　　/　　　　　/日数
                            TSTRING = TSTRING & "," & Val(T_datas04(19))                     '　　　　　　　　/　　　　　/金額
                            TSTRING = TSTRING & "," & Val(T_datas04(20))                     '　　　　　　　　　　　　　/一部負担金	            	/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(21))                     '　　　　　　　　　　　　　/一部負担金	            	/日数
                            TSTRING = TSTRING & "," & Val(T_datas04(22))                     '　　　　　　　　　　　　　/一部負担金	            	/金額
                            TSTRING = TSTRING & "," & Val(T_datas04(23))                     '　　　　　　　　　　　　　/給付額		            	/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(24))                     '　　　　　　　　　　　　　/給付額		            	/金額
                            '移送費・高額
                            TSTRING = TSTRING & "," & Val(T_datas04(25))                     '移送費		/費用額/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(26))                     '		/給付額/金額
                            TSTRING = TSTRING & "," & Val(T_datas04(27))                     '高額療養費	/給付額/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(28))                     '		/負担額区分一般	/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(29))                     '		/負担額区分一般	/日数
                            TSTRING = TSTRING & "," & Val(T_datas04(30))                     '		/負担額区分一般	/金額
                            TSTRING = TSTRING & "," & Val(T_datas04(31))                     '		/負担額区分70歳～	/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(32))                     '		/負担額区分70歳～	/金額
                            '食事療養/生活療養
                            TSTRING = TSTRING & "," & Val(T_datas04(33))                     '食事療養	/費用額/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(34))                     '		/給付額/金額
                            TSTRING = TSTRING & "," & Val(T_datas04(35))                     '生活療養 	/費用額/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(36))                     '			/標準負担額一部負担額	/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(37))                     '			/給付額		/金額
                            '介護レセ
                            TSTRING = TSTRING & "," & Val(T_datas04(38))                     '移送費	/代理受領額		/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(39))                     '<介護レセプト分>/日数
                            TSTRING = TSTRING & "," & Val(T_datas04(40))                     '<介護レセプト分>/人数
                            TSTRING = TSTRING & "," & Val(T_datas04(41))                     '<介護レセプト分>/給付額/件数
                            TSTRING = TSTRING & "," & Val(T_datas04(42))                     '<介護レセプト分>/給付額/金額
                            '
                            TSTRING = TSTRING & "," & Val(DDT_age(0))                     '受診延日数　
                            TSTRING = TSTRING & "," & Val(DDT_age(1))                     '特別利用額の合計額
                            TSTRING = TSTRING & "," & Val(DDT_age(2))                     '本人負担額の合計額
                            TSTRING = TSTRING & "," & Val(DDT_age(3))                     '入院医療食事費の合計額
                            TSTRING = TSTRING & "," & Val(DDT_age(4))                     '特別利用額の合計額
                            TSTRING = TSTRING & "," & Val(DDT_age(5))                     '特定負担額の合計額
                            TSTRING = TSTRING & "," & Val(DDT_age(6))                     '特別利用額の合計額
                            TSTRING = TSTRING & "," & Val(DDT_age(7))                     '償還払対象分/費用の額/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(8))                     '　　　　/　〃	/給付額/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(9))                     '療養病床入院時医療食事標準負担費用額特別療養費等／費用の額／件数
                            TSTRING = TSTRING & "," & Val(DDT_age(10))                     '　　　　　　　　　　　　　　　　　　　　　　　/　〃	／一部負担金	／件数
                            TSTRING = TSTRING & "," & Val(DDT_age(11))                     '　　　　　　　　　　　　　　　　　　　　　　　/　〃	／給付額	／件数
                            TSTRING = TSTRING & "," & Val(DDT_age(12))                     '食事療養費標準負担額（93条分）／費用の額／件数
                            TSTRING = TSTRING & "," & Val(DDT_age(13))                     '　　　　　　　　　　　　　　　　　　　　　　〃　　／給付額／件数
                            TSTRING = TSTRING & "," & Val(DDT_age(14))                     '高額介護合算療養費等／費用額／件数
                            TSTRING = TSTRING & "," & Val(DDT_age(15))                     '　　　　　　　　　〃　　／一部負担金等／件数
                            TSTRING = TSTRING & "," & Val(DDT_age(16))                     '　　　　　　　　　〃　　／支給額／件数
                            TSTRING = TSTRING & "," & Val(DDT_age(17))                     '現金給付等の額／金額	／件数
                            TSTRING = TSTRING & "," & Val(DDT_age(18))                     '　　　　　　　　　　　/　〃		／日数
                            '
                            TSTRING = TSTRING & "," & Val(DDT_age(19))                     'B 療養費等の支給額／金額	／件数
                            TSTRING = TSTRING & "," & Val(DDT_age(20))                     '　　　　　　　　　　　　　/　〃		／日数
                            '
                            TSTRING = TSTRING & "," & Val(DDT_age(21))                     '特別療養費の額/費用の額/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(22))                     '　　　　　　/一部負担金等/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(23))                     '　　　　　　/支給額/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(24))                     '移送費	/給付額	/金額
                            TSTRING = TSTRING & "," & Val(DDT_age(25))                     '     	/支給額㋕	/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(26))                     '基準該当療養費	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(27))                     '		/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(28))                     'グループ家庭健康管理	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(29))                     '			/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(30))                     '			/支給額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(31))                     '訪問看護療養費	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(32))                     '		/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(33))                     '家族移送費	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(34))                     '			/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(35))                     '			/支給額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_age(36))                     '			/日数
                            '累計
                            TSTRING = TSTRING & "," & Val(DDT_Rui(0))                     '介護予防療養費	/費用額	/件数	
                            TSTRING = TSTRING & "," & Val(DDT_Rui(1))                     '		/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(2))                     '		/支給額	/件数

                            TSTRING = TSTRING & "," & Val(DDT_Rui(3))                     '指定訪問介護療養費	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(4))                     '			/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(5))                     '			/支給額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(6))                     '認知症対応型共同生活介護療養費	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(7))                     '				/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(8))                     '				/支給額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(9))                     '介護保険収容施設等療養費	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(10))                     '					/一部負担額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(11))                     '介護予防認知症対応型共同生活介護療養費契約分	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(12))                     '				/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(13))                     '				/支給額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(14))                     '介護予防介護保険収容施設等療養費契約分	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(15))                     '					/一部負担額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(16))                     '訪問看護療養費	/介護給付費契約分	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(17))                     '		/介護給付費等	/支給額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(18))                     '情報提供料		/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(19))                     '療養移送費（２）	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(20))                     '診断書作成料		/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(21))                     '審査支払	/診療費情報等提供	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(22))                     '		/還付金額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(23))                     '審査支払	/調剤情報提供	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(24))                     '		/〃	/還付金額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(25))                     '算定額（２）	/総決定額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(26))                     '海外療養費	/費用額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(27))                     '			　　〃	/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(28))                     '			　　〃	/支給額	/件数


                            ' DDT_Rui(29) to (31) go to J0175 to J0177 unchanged, with no adding
                            ' up, as in the UPDATE.
                            TSTRING = TSTRING & "," & Val(DDT_Rui(29))                     '（２）後医療給付喪失者負担額/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(30))                     '				　　　　　　　　　　〃		/食事負担額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(31))                     '(R3.4改正用）合計
                            TSTRING = TSTRING & "," & Val(DDT_Rui(32))                     '療養の給付（５－９）		/費用額	/件数

                            TSTRING = TSTRING & "," & Val(DDT_Rui(33))                     '　　　　　〃　　　　			/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(34))                     '　　　　　〃　　　　			/支給額	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(35))                     '療養費（５－９）		/費用額	/件数

                            TSTRING = TSTRING & "," & Val(DDT_Rui(36))                     '　〃	/一部負担金等	/件数
                            TSTRING = TSTRING & "," & Val(DDT_Rui(37))                     '　　　〃			/支給額	/件数
                            ' J0193's value is divided by 100000000 here as in the UPDATE, so both
                            ' paths store the same number for the same input.
                            TSTRING = TSTRING & "," & Val(DDT_Rui(38)) / 100000000      '　　　〃			/日数
                            '
                            TSTRING = TSTRING & "," & "0"
                            ' CDATE is today's date as culture-formatted text in quotes, with no
                            ' time part because the time is midnight.
                            TSTRING = TSTRING & ", '" & Date.Today & "'"
                            ' The completed statement is then run through ExecuteSql5 and its
                            ' result stored in WRECH. If ExecuteSql5 throws, the Catch below wraps
                            ' the exception.
                            TSTRING = TSTRING & ")"

                            '追加
                            WRECH = dbj.ExecuteSql5(TSTRING)
                        End If
                    End If

                End If
            Next R1CNT

        Catch ex As Exception
            ' Any failure in the loop, such as a date that will not parse, an index past a lookup
            ' array's end or a database error, is rethrown with "DJIY07025 " in front of the
            ' message and the original kept as InnerException. Statements already run for earlier
            ' records stay in place, since this method opens no transaction.
            Throw New Exception("DJIY07025 " & ex.Message, ex)
        End Try

        ' Reached only after the loop ends normally, either at the first blank field 0 or after
        ' the last record.
        DJIY07025 = True

    End Function

End Class
