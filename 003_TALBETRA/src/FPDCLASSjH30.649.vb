' Builds fixed-layout output rows for one prefecture and a span of years. A header query selects
' qualifying insurer rows. For each one, two child queries fetch the companion rows with the same
' year, prefecture and insurer. Each header row plus its child values becomes one new column of
' the class-level JISYFDW array, counted by OUTCNT, so repeated calls append rather than
' overwrite. Numeric fields are written as a sign character followed by twelve zero-padded digits,
' and NumericLiteral6 checks the caller's prefecture and insurer numbers before they are spliced
' into SQL text.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    '出力件数

    ''' <summary>
    ''' 実施データ出力
    ''' </summary>
    Public Function DJOY07035F02(ByVal g開始年度 As String _
                                , ByVal g終了年度 As String _
                                , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                                , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' datardr walks the header rows while datardr2 is reopened for each child query, so both
        ' readers are open at the same time; both are disposed in the Finally block.
        Dim datardr As OdbcDataReader = Nothing
        Dim datardr2 As OdbcDataReader = Nothing
        ' strSELECT first holds the header query and is later overwritten by each child query;
        ' overwriting it does not touch the header reader, which was executed before the loop
        ' starts.
        Dim strSELECT As String = ""
        Dim strWHERE As String = ""

        '****************************
        '*    ヘッダーレコード取得    *
        '****************************
        strSELECT = "Select "
        ' Year, prefecture and insurer code of each header row are the keys the child queries
        ' match on, and they also feed the first output fields.
        strSELECT = strSELECT & " tb1.NENDO As tb1_NENDO"
        strSELECT = strSELECT & ", tb1.TCD As tb1_TCD"
        strSELECT = strSELECT & ", tb1.HCD As tb1_HCD"
        '24002,24012-24019
        strSELECT = strSELECT & ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0019 are read straight from the header row and become JISYFDW fields 77 to 85,
        ' while J0001 becomes the padded text in field 47.
        strSELECT = strSELECT & ", tb1.J0011 As tb1_J0011"
        strSELECT = strSELECT & ", tb1.J0012 As tb1_J0012"
        strSELECT = strSELECT & ", tb1.J0013 As tb1_J0013"
        strSELECT = strSELECT & ", tb1.J0014 As tb1_J0014"
        strSELECT = strSELECT & ", tb1.J0015 As tb1_J0015"
        strSELECT = strSELECT & ", tb1.J0016 As tb1_J0016"
        strSELECT = strSELECT & ", tb1.J0017 As tb1_J0017"
        strSELECT = strSELECT & ", tb1.J0018 As tb1_J0018"
        strSELECT = strSELECT & ", tb1.J0019 As tb1_J0019"
        strSELECT = strSELECT & ", tb1.NENDO  As tb1_NENDO "
        strSELECT = strSELECT & ", tb1.TCD  As tb1_TCD "
        strSELECT = strSELECT & ", tb1.HCD  As tb1_HCD "
        strSELECT = strSELECT & " from JISY08F31A As tb1 "
        ' An empty insurer number selects every qualifying insurer in the prefecture, and any
        ' other value restricts the query to that one insurer code; apart from that condition both
        ' branches apply the same filters.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Years are inlined as quoted literals with each apostrophe doubled, and BETWEEN
            ' includes both end years. A row must have DIV 8, exist in 保険者マスタ, have J_FPD equal to
            ' 1 in 報告マスタ, and have an HCD outside '901' to '914'. A missing 報告マスタ row makes the
            ' subquery NULL, so that row is dropped.
            strWHERE = " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & NumericLiteral6(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & " and " _
                & "  tb1.DIV=8 and " _
                & "  EXISTS" _
                & "(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " _
                & "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " _
                & "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " _
                & "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' NumericLiteral6 throws on text that is not an integer, and its trimmed result is
            ' inlined unquoted, e.g. " 13 " becomes 13. Because this runs before the Try block,
            ' such an exception reaches the caller without the method-name prefix added in Catch.
            strWHERE = " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & NumericLiteral6(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & "  and " _
                & "  tb1.HCD=" & NumericLiteral6(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                & "  and " _
                & "  tb1.DIV=8 and " _
                & "  EXISTS" _
                & "(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " _
                & "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " _
                & "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " _
                & "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        strSELECT = strSELECT & strWHERE
        ' The Catch rethrows, so callers get either True or an exception, never this False.
        DJOY07035F02 = False
        Try

            ' dbj.ExecuteSql2 supplies the header reader, whose rows are consumed once, in order.
            datardr = dbj.ExecuteSql2(strSELECT)

            If datardr.HasRows Then

                ' Each header row produces exactly one output row, whether or not the child
                ' queries find anything.
                Do Until datardr.Read = False

                    '****************************
                    '*    ボディーレコード取得    *
                    '****************************
                    Dim teikei1(10) As String
                    ' The listed slots start as "0", so when the child row is missing or a column
                    ' is NULL those fields are formatted as zero below.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        teikei1(k) = "0"
                    Next
                    ' All eight slots, one per column read from JISY08F32A below, start as "0".
                    Dim teikei2(8) As String
                    For k As Integer = 0 To 7
                        teikei2(k) = "0"
                    Next

                    ' NENDO is converted to Date so the child queries can compare it as a
                    ' yyyy/MM/dd literal, e.g. 2023-04-01 becomes '2023/04/01'.
                    Dim mytime As Date = datardr.Item("tb1_NENDO")

                    '２：大腿骨骨折

                    strSELECT = ""
                    ' The first child query reads the same table as the header but with DIV 9
                    ' (written 1+8), giving the second set of values for the same year, prefecture
                    ' and insurer.
                    strSELECT = strSELECT & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSELECT = strSELECT & " FROM JISY08F31A As t1"

                    ' TCD and HCD come from the current header row and are inlined unquoted, as in
                    ' the header filter.
                    strSELECT = strSELECT & " WHERE " _
                        & " t1.NENDO='" & mytime.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & datardr.Item("tb1_TCD") _
                        & " AND t1.HCD=" & datardr.Item("tb1_HCD")
                    strSELECT = strSELECT & " AND t1.DIV=1+8"
                    ' datardr2 is shared by both child queries and by every loop pass, so the
                    ' previous reader is disposed before each new one is opened.
                    If datardr2 IsNot Nothing Then datardr2.Dispose()
                    datardr2 = dbj.ExecuteSql2(strSELECT)

                    ' When the child query returns no rows, the teikei slots keep their start values.
                    If datardr2.HasRows AndAlso datardr2.Read() Then
                        ' Only the first child row is used, and a NULL column leaves its slot at
                        ' the preset value.
                        If Not IsDBNull(datardr2.Item("t1_J0001")) Then teikei1(0) = datardr2.Item("t1_J0001")
                        If Not IsDBNull(datardr2.Item("t1_J0011")) Then teikei1(1) = datardr2.Item("t1_J0011")
                        If Not IsDBNull(datardr2.Item("t1_J0012")) Then teikei1(2) = datardr2.Item("t1_J0012")
                        If Not IsDBNull(datardr2.Item("t1_J0013")) Then teikei1(3) = datardr2.Item("t1_J0013")
                        If Not IsDBNull(datardr2.Item("t1_J0014")) Then teikei1(4) = datardr2.Item("t1_J0014")
                        If Not IsDBNull(datardr2.Item("t1_J0015")) Then teikei1(5) = datardr2.Item("t1_J0015")
                        If Not IsDBNull(datardr2.Item("t1_J0016")) Then teikei1(6) = datardr2.Item("t1_J0016")
                        If Not IsDBNull(datardr2.Item("t1_J0017")) Then teikei1(7) = datardr2.Item("t1_J0017")
                        If Not IsDBNull(datardr2.Item("t1_J0018")) Then teikei1(8) = datardr2.Item("t1_J0018")
                        If Not IsDBNull(datardr2.Item("t1_J0019")) Then teikei1(9) = datardr2.Item("t1_J0019")
                    End If

                    '３：薬物依存症
                    strSELECT = ""
                    ' The second child query reads JISY08F32A with no DIV condition; its eight
                    ' columns skip J1507 and fill teikei2 in order.
                    strSELECT = strSELECT & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    strSELECT = strSELECT & " FROM JISY08F32A As t1"

                    strSELECT = strSELECT & " WHERE " _
                        & " t1.NENDO='" & mytime.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & datardr.Item("tb1_TCD") _
                        & " AND t1.HCD=" & datardr.Item("tb1_HCD")
                    If datardr2 IsNot Nothing Then datardr2.Dispose()
                    datardr2 = dbj.ExecuteSql2(strSELECT)

                    ' As above, only the first matching row counts, and NULL columns keep "0".
                    If datardr2.HasRows AndAlso datardr2.Read() Then
                        If Not IsDBNull(datardr2.Item("t1_J1501")) Then teikei2(0) = datardr2.Item("t1_J1501")
                        If Not IsDBNull(datardr2.Item("t1_J1502")) Then teikei2(1) = datardr2.Item("t1_J1502")
                        If Not IsDBNull(datardr2.Item("t1_J1503")) Then teikei2(2) = datardr2.Item("t1_J1503")
                        If Not IsDBNull(datardr2.Item("t1_J1504")) Then teikei2(3) = datardr2.Item("t1_J1504")
                        If Not IsDBNull(datardr2.Item("t1_J1505")) Then teikei2(4) = datardr2.Item("t1_J1505")
                        If Not IsDBNull(datardr2.Item("t1_J1506")) Then teikei2(5) = datardr2.Item("t1_J1506")
                        If Not IsDBNull(datardr2.Item("t1_J1508")) Then teikei2(6) = datardr2.Item("t1_J1508")
                        If Not IsDBNull(datardr2.Item("t1_J1509")) Then teikei2(7) = datardr2.Item("t1_J1509")
                    End If

                    ' The A values feed field 48 and fields 86 to 94, and the B values feed fields
                    ' 95 to 102.
                    Dim A1 As String = teikei1(0)
                    Dim A2 As String = teikei1(1)
                    Dim A3 As String = teikei1(2)
                    Dim A4 As String = teikei1(3)
                    Dim A5 As String = teikei1(4)
                    Dim A6 As String = teikei1(5)
                    Dim A7 As String = teikei1(6)
                    Dim A8 As String = teikei1(7)
                    Dim A9 As String = teikei1(8)
                    Dim A10 As String = teikei1(9)

                    Dim B1 As String = teikei2(0)
                    Dim B2 As String = teikei2(1)
                    Dim B3 As String = teikei2(2)
                    Dim B4 As String = teikei2(3)
                    Dim B5 As String = teikei2(4)
                    Dim B6 As String = teikei2(5)
                    Dim B7 As String = teikei2(6)
                    Dim B8 As String = teikei2(7)

                    ' OUTCNT and JISYFDW belong to the class, so rows from earlier calls stay.
                    ' ReDim Preserve can grow only the last dimension, which is why each row is a
                    ' column: the field index is fixed at 0 to 200 and the second index is the row
                    ' number.
                    OUTCNT = OUTCNT + 1
                    ' For a NENDO of 2023-04-01, TCD 7 and HCD 12, the header fields come out as
                    ' "23", "07" and "012". Field 3 is fixed "02" and field 4 is today's date as
                    ' yyMMdd. Field 5 is the DIV looked up in 保険者マスタ through Refer2, with at least
                    ' one digit, and field 6 is 84 spaces. Fields 47 and 48 are right-padded with
                    ' spaces to 10 as measured by modString.LenB, and longer text is kept whole.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '01 西暦年号
                    JISYFDW(0, OUTCNT) = Date.Parse(datardr.Item("tb1_NENDO")).ToString("yy")
                    '02 都道府県識別
                    JISYFDW(1, OUTCNT) = Val(datardr.Item("tb1_TCD")).ToString("00")
                    '03 保険者識別
                    JISYFDW(2, OUTCNT) = Val(datardr.Item("tb1_HCD")).ToString("000")
                    '04 財政コード
                    JISYFDW(3, OUTCNT) = "02"
                    '05 作成年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '06 保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & datardr.Item("tb1_HCD") & " and TCD=" & datardr.Item("tb1_TCD"))).ToString("0")
                    '07 空白
                    JISYFDW(6, OUTCNT) = "".PadLeft(84)

                    '48 保険者番号
                    '48 保険者名
                    JISYFDW(47, OUTCNT) = If(modString.LenB(datardr.Item("tb1_J0001")) < 10, datardr.Item("tb1_J0001") & "".PadLeft(10 - modString.LenB(datardr.Item("tb1_J0001"))), datardr.Item("tb1_J0001"))

                    '62 薬物依存症患者数(男)
                    JISYFDW(77, OUTCNT) = If(datardr.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0011"))).ToString("000000000000"))
                    '63 薬物依存症患者数(女)
                    JISYFDW(78, OUTCNT) = If(datardr.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0012"))).ToString("000000000000"))
                    '64 被扶養者数(男)
                    JISYFDW(79, OUTCNT) = If(datardr.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0013"))).ToString("000000000000"))
                    '65 被扶養者数(女)
                    JISYFDW(80, OUTCNT) = If(datardr.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0014"))).ToString("000000000000"))
                    '66 薬物依存症患者で医療機関への入院患者数(男)
                    JISYFDW(81, OUTCNT) = If(datardr.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0015"))).ToString("000000000000"))
                    '67 薬物依存症患者で医療機関への入院患者数(女)
                    JISYFDW(82, OUTCNT) = If(datardr.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0016"))).ToString("000000000000"))
                    '68 薬物依存症患者で医療機関への入院延日数(男)
                    JISYFDW(83, OUTCNT) = If(datardr.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    '69 薬物依存症患者で医療機関への入院延日数(女)
                    JISYFDW(84, OUTCNT) = If(datardr.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0018"))).ToString("000000000000"))
                    '70 入院料等の決定点数（薬物依存症）
                    JISYFDW(85, OUTCNT) = If(datardr.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(datardr.Item("tb1_J0019"))).ToString("000000000000"))
                    '71 境界性パーソナリティー障害入院患者数(男)
                    JISYFDW(48, OUTCNT) = If(LenB(A1) < 10, A1 & "".PadLeft(10 - LenB(A1)), A1)
                    ' Each numeric field is a sign character plus twelve zero-padded digits: 45
                    ' gives "0000000000045" and -45 gives "-000000000045". The >= 0 test converts
                    ' the value to a number, so non-numeric text raises an exception that Catch
                    ' rewraps. J0017 and A8 are first multiplied by 100000, so 1.5 becomes
                    ' "0000000150000".
                    JISYFDW(86, OUTCNT) = If(A2 >= 0, "0" & Math.Abs(Decimal.Parse(A2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A2)).ToString("000000000000"))
                    '72 境界性パーソナリティー障害入院患者数(女)
                    JISYFDW(87, OUTCNT) = If(A3 >= 0, "0" & Math.Abs(Decimal.Parse(A3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A3)).ToString("000000000000"))
                    '73 統合失調症入院患者数(男)
                    JISYFDW(88, OUTCNT) = If(A4 >= 0, "0" & Math.Abs(Decimal.Parse(A4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A4)).ToString("000000000000"))
                    '74 統合失調症入院患者数(女)
                    JISYFDW(89, OUTCNT) = If(A5 >= 0, "0" & Math.Abs(Decimal.Parse(A5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A5)).ToString("000000000000"))
                    '75 その他入院患者数(男)
                    JISYFDW(90, OUTCNT) = If(A6 >= 0, "0" & Math.Abs(Decimal.Parse(A6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A6)).ToString("000000000000"))
                    '76 その他入院患者数(女)
                    JISYFDW(91, OUTCNT) = If(A7 >= 0, "0" & Math.Abs(Decimal.Parse(A7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A7)).ToString("000000000000"))
                    '77 延入院日数(男)
                    JISYFDW(92, OUTCNT) = If(A8 >= 0, "0" & Math.Abs(Decimal.Parse(A8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A8 * 100000)).ToString("000000000000"))
                    '78 延入院日数(女)
                    JISYFDW(93, OUTCNT) = If(A9 >= 0, "0" & Math.Abs(Decimal.Parse(A9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A9)).ToString("000000000000"))
                    '79 入院料等の決定点数
                    JISYFDW(94, OUTCNT) = If(A10 >= 0, "0" & Math.Abs(Decimal.Parse(A10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A10)).ToString("000000000000"))
                    '80 大腿骨骨折を除く骨折
                    '大腿骨骨折を除く骨折(一括払い)
                    JISYFDW(95, OUTCNT) = If(B1 >= 0, "0" & Math.Abs(Decimal.Parse(B1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B1)).ToString("000000000000"))
                    '大腿骨骨折を除く骨折(出来高払い分)
                    JISYFDW(96, OUTCNT) = If(B2 >= 0, "0" & Math.Abs(Decimal.Parse(B2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B2)).ToString("000000000000"))
                    '薬物依存者症
                    '薬物依存者症(一括払い)
                    JISYFDW(97, OUTCNT) = If(B3 >= 0, "0" & Math.Abs(Decimal.Parse(B3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B3)).ToString("000000000000"))
                    '薬物依存者症(出来高払い分)
                    JISYFDW(98, OUTCNT) = If(B4 >= 0, "0" & Math.Abs(Decimal.Parse(B4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B4)).ToString("000000000000"))
                    '境界性パーソナリティー障害
                    '境界性パーソナリティー障害(一括払い)
                    JISYFDW(99, OUTCNT) = If(B5 >= 0, "0" & Math.Abs(Decimal.Parse(B5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B5)).ToString("000000000000"))
                    '境界性パーソナリティー障害(出来高払い分)
                    JISYFDW(100, OUTCNT) = If(B6 >= 0, "0" & Math.Abs(Decimal.Parse(B6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B6)).ToString("000000000000"))
                    '統合失調症
                    '統合失調症(一括払い)
                    JISYFDW(101, OUTCNT) = If(B7 >= 0, "0" & Math.Abs(Decimal.Parse(B7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B7)).ToString("000000000000"))
                    '統合失調症(出来高払い分)
                    JISYFDW(102, OUTCNT) = If(B8 >= 0, "0" & Math.Abs(Decimal.Parse(B8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B8)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception

            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException; rows already appended to JISYFDW before the failure stay there.
            Throw New Exception("DJOY07035F02 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, and either reader may still be Nothing if the
            ' failure came before it was opened.
            If datardr2 IsNot Nothing Then datardr2.Dispose()
            If (datardr Is Nothing) = False Then datardr.Dispose()
        End Try

        ' Reached only when every header row was processed; zero header rows still return True
        ' with OUTCNT unchanged.
        DJOY07035F02 = True

    End Function

    ''' <summary>
    ''' Long.Parse serves only as a check: it throws FormatException on empty or non-integer text
    ''' and OverflowException outside the Long range, and its result is discarded.
    ''' </summary>
    Private Shared Function NumericLiteral6(ByVal value As String) As String
        Long.Parse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture)
        ' The Integer style accepts surrounding spaces and a leading sign, so the text is returned
        ' trimmed but otherwise as given, e.g. " +13 " returns "+13".
        Return value.Trim()
    End Function

End Class
