' Reads yearly totals for one prefecture, and optionally one insurer, from two joined tables and
' writes each result row as one column of fixed-width text fields in the shared array JISYFDW.
' DJOK2211 builds the SQL from its four arguments and runs it through dbj.ExecuteSql2. For each
' row it fills header fields 0 to 6 and numeric fields 77 to 144. The shared counter OUTCNT is
' reset to -1 and ends as the index of the last filled column, so a caller reads OUTCNT + 1 rows.
' Every call rebuilds both JISYFDW and OUTCNT, so the caller must use their contents before the
' next call.
Imports TALBETRA.CmnMod
Imports TALBETRA.FPDCmnMod

Partial Public Class FPDCLASSjH30
    '★集計年度
    '★都道府県（第１表ＪＩＳコード）
    '★保険者（第２表ＪＩＳコード）
    '★月（第３表12で固定）
    '★出力年月日（出力年月日）
    '★帳票作成者区分（第５表コード）
    '☆医科入院件数
    '☆医科入院費用点数
    '☆医科入院費用金額
    '☆医科入院食事回数
    '☆医科入院対象者数
    '☆医科入院食事金額
    '☆医科入院院日数
    '☆医科入院一部負担金
    '☆医科入院療養費
    '☆医科入院移送費
    '☆歯科入院件数
    '☆歯科入院費用点数
    '☆歯科入院費用金額
    '☆歯科入院食事回数
    '☆歯科入院対象者数
    '☆歯科入院食事金額
    '☆歯科入院院日数
    '☆歯科入院一部負担金
    '☆歯科入院療養費
    '☆歯科入院移送費
    '☆医科時間外件数
    '☆医科時間外費用点数
    '☆医科時間外費用金額
    '☆医科休日件数
    '☆医科休日費用点数
    '☆医科休日費用金額
    '☆医科深夜件数
    '☆医科深夜費用点数
    '☆医科深夜費用金額
    '☆歯科時間外件数
    '☆歯科時間外費用点数
    '☆歯科時間外費用金額
    '☆歯科休日件数
    '☆歯科休日費用点数
    '☆歯科休日費用金額
    '☆歯科深夜件数
    '☆歯科深夜費用点数
    '☆歯科深夜費用金額
    '☆総食事回数
    '☆総食事金額
    '☆総院日数
    '★該当項目（"00"）項目区分

    '(JISKT22,JISKT222)
    Function DJOK2211(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader starts as Nothing so that the Finally block can tell whether there is
        ' anything to dispose when ExecuteSql2 throws before a reader is returned.
        Dim RS As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' Starting at -1 means the increment inside the loop gives the first row index 0. When the
        ' query returns no rows, OUTCNT stays at -1, which tells the caller there are zero rows.
        OUTCNT = -1
        ' ReDim without Preserve discards the data left by the previous call. The first dimension
        ' is fixed at 201 field slots (0 to 200), and rows grow along the second dimension,
        ' because ReDim Preserve can only change the last dimension of an array.
        ReDim JISYFDW(200, 0)

        ' Each selected column is aliased with its table prefix. The loop reads values by these
        ' alias names, so the order of the select list does not matter, but every alias read below
        ' must appear here.
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0021 As tb1_J0021"
        strSQL &= ", tb1.J0023 As tb1_J0023"
        strSQL &= ", tb1.J0024 As tb1_J0024"
        strSQL &= ", tb1.J0027 As tb1_J0027"
        strSQL &= ", tb1.J0031 As tb1_J0031"
        strSQL &= ", tb1.J0032 As tb1_J0032"
        strSQL &= ", tb1.J0033 As tb1_J0033"
        strSQL &= ", tb1.J0034 As tb1_J0034"
        strSQL &= ", tb1.J0037 As tb1_J0037"
        strSQL &= ", tb1.J0041 As tb1_J0041"
        strSQL &= ", tb1.J0042 As tb1_J0042"
        strSQL &= ", tb1.J0043 As tb1_J0043"
        strSQL &= ", tb1.J0044 As tb1_J0044"
        strSQL &= ", tb1.J0047 As tb1_J0047"
        strSQL &= ", tb1.J0051 As tb1_J0051"
        strSQL &= ", tb1.J0052 As tb1_J0052"
        strSQL &= ", tb1.J0053 As tb1_J0053"
        strSQL &= ", tb1.J0054 As tb1_J0054"
        strSQL &= ", tb1.J0057 As tb1_J0057"
        strSQL &= ", tb1.J0071 As tb1_J0071"
        strSQL &= ", tb1.J0072 As tb1_J0072"
        strSQL &= ", tb1.J0073 As tb1_J0073"
        strSQL &= ", tb1.J0074 As tb1_J0074"
        strSQL &= ", tb1.J0077 As tb1_J0077"
        strSQL &= ", tb1.J0081 As tb1_J0081"
        strSQL &= ", tb1.J0082 As tb1_J0082"
        strSQL &= ", tb1.J0083 As tb1_J0083"
        strSQL &= ", tb1.J0084 As tb1_J0084"
        strSQL &= ", tb1.J0087 As tb1_J0087"
        strSQL &= ", tb1.J0301 As tb1_J0301"
        strSQL &= ", tb1.J0302 As tb1_J0302"
        strSQL &= ", tb1.J0303 As tb1_J0303"
        strSQL &= ", tb1.J0304 As tb1_J0304"
        strSQL &= ", tb1.J0307 As tb1_J0307"
        ' The remaining columns come from JISKT222. They feed output fields 116 to 144.
        strSQL &= ", tb2.J0311 As tb2_J0311"
        strSQL &= ", tb2.J0312 As tb2_J0312"
        strSQL &= ", tb2.J0313 As tb2_J0313"
        strSQL &= ", tb2.J0314 As tb2_J0314"
        strSQL &= ", tb2.J0317 As tb2_J0317"
        strSQL &= ", tb2.J0321 As tb2_J0321"
        strSQL &= ", tb2.J0322 As tb2_J0322"
        strSQL &= ", tb2.J0323 As tb2_J0323"
        strSQL &= ", tb2.J0324 As tb2_J0324"
        strSQL &= ", tb2.J0327 As tb2_J0327"
        strSQL &= ", tb2.J0331 As tb2_J0331"
        strSQL &= ", tb2.J0333 As tb2_J0333"
        strSQL &= ", tb2.J0334 As tb2_J0334"
        strSQL &= ", tb2.J0337 As tb2_J0337"
        strSQL &= ", tb2.J0361 As tb2_J0361"
        strSQL &= ", tb2.J0362 As tb2_J0362"
        strSQL &= ", tb2.J0363 As tb2_J0363"
        strSQL &= ", tb2.J0364 As tb2_J0364"
        strSQL &= ", tb2.J0367 As tb2_J0367"
        strSQL &= ", tb2.J0381 As tb2_J0381"
        strSQL &= ", tb2.J0382 As tb2_J0382"
        strSQL &= ", tb2.J0383 As tb2_J0383"
        strSQL &= ", tb2.J0384 As tb2_J0384"
        strSQL &= ", tb2.J0387 As tb2_J0387"
        strSQL &= ", tb2.J0391 As tb2_J0391"
        strSQL &= ", tb2.J0392 As tb2_J0392"
        strSQL &= ", tb2.J0393 As tb2_J0393"
        strSQL &= ", tb2.J0394 As tb2_J0394"
        strSQL &= ", tb2.J0397 As tb2_J0397"

        ' This is an inner join on prefecture, insurer and year. A JISKT22 row with no JISKT222
        ' row for the same three keys produces no output row.
        strSQL &= " from JISKT22 As tb1 "
        strSQL &= " inner join JISKT222 As tb2 "
        strSQL &= "On tb1.TCD =  tb2.TCD "
        strSQL &= "And tb1.HCD =  tb2.HCD "
        strSQL &= "And tb1.NENDO =  tb2.NENDO"
        ' An empty insurer argument selects every insurer in the prefecture. Any other value
        ' restricts the result to that one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are embedded as quoted strings, with any single quote doubled. The
            ' prefecture goes through Val, so only its leading numeric part reaches the SQL: "13"
            ' becomes 13 and an empty string becomes 0. The EXISTS clause keeps only insurers that
            ' appear in 保険者マスタ.
            strSQL &= " where  " & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD)  "
            ' Insurer codes 901 through 914 are excluded in this branch and in the single-insurer
            ' branch.
            strSQL &= "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the all-insurers branch, plus an equality test on the insurer
            ' code after Val, so "007" is sent as 7.
            strSQL &= " where  " & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   " & "tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD)  "
            strSQL &= "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If


        ' Because the Catch block rethrows, the only way this function returns is by reaching the
        ' final True assignment. Any failure reaches the caller as an exception, not as a False
        ' result.
        DJOK2211 = False
        Try
            ' The SQL runs through dbj.ExecuteSql2, which hands back a data reader that is read
            ' forward only, one row at a time.
            RS = dbj.ExecuteSql2(strSQL)

            ' With no rows the loop is skipped, JISYFDW keeps its single empty column 0, and
            ' OUTCNT remains -1.
            If RS.HasRows Then

                ' The loop continues until Read returns False. Each pass produces exactly one
                ' output column.
                Do Until Not RS.Read
                    Dim nendo As Date = CDate(RS.Item("tb1_NENDO"))
                    ' The counter is incremented before the resize, so the new column index equals
                    ' OUTCNT. ReDim Preserve copies the existing contents into an array one column
                    ' wider for every row read.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO must parse as a date, and only its two-digit year is kept. For
                    ' example, a value of 2018-04-01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS.Item("tb1_NENDO")).ToString("yy")            '集計年度
                    ' The prefecture code is padded to two digits, so 1 becomes "01".
                    JISYFDW(1, OUTCNT) = Val(RS.Item("tb1_TCD")).ToString("00")                '都道府県
                    ' The insurer code is padded to three digits, so 7 becomes "007".
                    JISYFDW(2, OUTCNT) = Val(RS.Item("tb1_HCD")).ToString("000")               '保険者
                    ' The month field is the constant "01" for every row, whatever year range was
                    ' requested.
                    JISYFDW(3, OUTCNT) = "01"                                           '月
                    ' This field is the run date in yyMMdd form, not a value from the data.
                    ' Running the same query on a different day changes it.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")            '出力年月日
                    ' Refer2 looks up DIV in 保険者マスタ for this row's insurer and prefecture, with
                    ' the raw column values inserted into the filter. The result goes through Val
                    ' and is formatted as a single digit, so 3 becomes "3".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS.Item("tb1_HCD") & " and TCD=" & RS.Item("tb1_TCD"))).ToString("0")           '帳票作成者区分
                    ' Field 6 is a block of 84 spaces. This method never assigns fields 7 to 76 or
                    ' 145 to 200.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Each numeric field is written in sign-magnitude form: "0" for zero or
                    ' positive, "-" for negative, followed by the absolute value padded to at
                    ' least 12 digits. For example, 1234 becomes "0000000001234" and -56 becomes
                    ' "-000000000056". An absolute value of 10^12 or more has more than 12 digits,
                    ' which makes the field longer than 13 characters. The pattern continues field
                    ' by field through index 144.
                    JISYFDW(77, OUTCNT) = If(RS.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0011"))).ToString("000000000000"))      '医科入院件数
                    JISYFDW(78, OUTCNT) = If(RS.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0012"))).ToString("000000000000"))      '医科入院費用点数
                    JISYFDW(79, OUTCNT) = If(RS.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0013"))).ToString("000000000000"))      '医科入院費用金額
                    JISYFDW(80, OUTCNT) = If(RS.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0014"))).ToString("000000000000"))      '医科入院食事回数
                    JISYFDW(81, OUTCNT) = If(RS.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0017"))).ToString("000000000000"))      '医科入院対象者数
                    JISYFDW(82, OUTCNT) = If(RS.Item("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0021"))).ToString("000000000000"))      '医科入院食事金額
                    JISYFDW(83, OUTCNT) = If(RS.Item("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0023"))).ToString("000000000000"))      '医科入院院日数
                    JISYFDW(84, OUTCNT) = If(RS.Item("tb1_J0024") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0024"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0024"))).ToString("000000000000"))      '医科入院一部負担金
                    JISYFDW(85, OUTCNT) = If(RS.Item("tb1_J0027") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0027"))).ToString("000000000000"))      '医科入院療養費
                    ' Fields 77 to 115 take the JISKT22 columns in the same order as they appear
                    ' in the select list, from J0011 through J0307.
                    JISYFDW(86, OUTCNT) = If(RS.Item("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0031"))).ToString("000000000000"))      '医科入院移送費
                    JISYFDW(87, OUTCNT) = If(RS.Item("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0032"))).ToString("000000000000"))      '歯科入院件数
                    JISYFDW(88, OUTCNT) = If(RS.Item("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0033"))).ToString("000000000000"))      '歯科入院費用点数
                    JISYFDW(89, OUTCNT) = If(RS.Item("tb1_J0034") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0034"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0034"))).ToString("000000000000"))      '歯科入院費用金額
                    JISYFDW(90, OUTCNT) = If(RS.Item("tb1_J0037") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0037"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0037"))).ToString("000000000000"))      '歯科入院食事回数
                    JISYFDW(91, OUTCNT) = If(RS.Item("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0041"))).ToString("000000000000"))      '歯科入院対象者数
                    JISYFDW(92, OUTCNT) = If(RS.Item("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0042"))).ToString("000000000000"))      '歯科入院食事金額
                    JISYFDW(93, OUTCNT) = If(RS.Item("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0043"))).ToString("000000000000"))      '歯科入院院日数
                    JISYFDW(94, OUTCNT) = If(RS.Item("tb1_J0044") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0044"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0044"))).ToString("000000000000"))      '歯科入院一部負担金
                    JISYFDW(95, OUTCNT) = If(RS.Item("tb1_J0047") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0047"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0047"))).ToString("000000000000"))      '歯科入院療養費
                    JISYFDW(96, OUTCNT) = If(RS.Item("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0051"))).ToString("000000000000"))      '歯科入院移送費
                    JISYFDW(97, OUTCNT) = If(RS.Item("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0052"))).ToString("000000000000"))      '医科時間外件数
                    JISYFDW(98, OUTCNT) = If(RS.Item("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0053"))).ToString("000000000000"))      '医科時間外費用点数
                    JISYFDW(99, OUTCNT) = If(RS.Item("tb1_J0054") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0054"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0054"))).ToString("000000000000"))      '医科時間外費用金額
                    JISYFDW(100, OUTCNT) = If(RS.Item("tb1_J0057") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0057"))).ToString("000000000000"))      '医科休日件数
                    JISYFDW(101, OUTCNT) = If(RS.Item("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0071"))).ToString("000000000000"))      '医科休日費用点数
                    JISYFDW(102, OUTCNT) = If(RS.Item("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0072"))).ToString("000000000000"))      '医科休日費用金額
                    JISYFDW(103, OUTCNT) = If(RS.Item("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0073"))).ToString("000000000000"))      '医科深夜件数
                    JISYFDW(104, OUTCNT) = If(RS.Item("tb1_J0074") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0074"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0074"))).ToString("000000000000"))      '医科深夜費用点数
                    JISYFDW(105, OUTCNT) = If(RS.Item("tb1_J0077") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0077"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0077"))).ToString("000000000000"))      '医科深夜費用金額
                    JISYFDW(106, OUTCNT) = If(RS.Item("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0081"))).ToString("000000000000"))      '歯科時間外件数
                    JISYFDW(107, OUTCNT) = If(RS.Item("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0082"))).ToString("000000000000"))      '歯科時間外費用点数
                    JISYFDW(108, OUTCNT) = If(RS.Item("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0083"))).ToString("000000000000"))      '歯科時間外費用金額
                    JISYFDW(109, OUTCNT) = If(RS.Item("tb1_J0084") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0084"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0084"))).ToString("000000000000"))      '歯科休日件数
                    JISYFDW(110, OUTCNT) = If(RS.Item("tb1_J0087") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0087"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0087"))).ToString("000000000000"))      '歯科休日費用点数
                    JISYFDW(111, OUTCNT) = If(RS.Item("tb1_J0301") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0301"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0301"))).ToString("000000000000"))      '歯科休日費用金額
                    JISYFDW(112, OUTCNT) = If(RS.Item("tb1_J0302") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0302"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0302"))).ToString("000000000000"))      '歯科深夜件数
                    JISYFDW(113, OUTCNT) = If(RS.Item("tb1_J0303") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0303"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0303"))).ToString("000000000000"))      '歯科深夜費用点数
                    JISYFDW(114, OUTCNT) = If(RS.Item("tb1_J0304") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0304"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0304"))).ToString("000000000000"))      '歯科深夜費用金額
                    JISYFDW(115, OUTCNT) = If(RS.Item("tb1_J0307") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0307"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J0307"))).ToString("000000000000"))      '総食事回数
                    ' Fields 116 to 144 take the JISKT222 columns in select-list order, from J0311
                    ' through J0397. The format is unchanged.
                    JISYFDW(116, OUTCNT) = If(RS.Item("tb2_J0311") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0311"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0311"))).ToString("000000000000"))      '総食事金額
                    JISYFDW(117, OUTCNT) = If(RS.Item("tb2_J0312") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0312"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0312"))).ToString("000000000000"))      '総院日数
                    ' Fields 118 to 144 carry no label in the code but use the same 13-character
                    ' sign-magnitude format.
                    JISYFDW(118, OUTCNT) = If(RS.Item("tb2_J0313") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0313"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0313"))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(RS.Item("tb2_J0314") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0314"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0314"))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(RS.Item("tb2_J0317") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0317"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0317"))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(RS.Item("tb2_J0321") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0321"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0321"))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(RS.Item("tb2_J0322") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0322"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0322"))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(RS.Item("tb2_J0323") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0323"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0323"))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(RS.Item("tb2_J0324") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0324"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0324"))).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(RS.Item("tb2_J0327") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0327"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0327"))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(RS.Item("tb2_J0331") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0331"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0331"))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(RS.Item("tb2_J0333") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0333"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0333"))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(RS.Item("tb2_J0334") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0334"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0334"))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(RS.Item("tb2_J0337") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0337"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0337"))).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(RS.Item("tb2_J0361") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0361"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0361"))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(RS.Item("tb2_J0362") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0362"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0362"))).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(RS.Item("tb2_J0363") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0363"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0363"))).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(RS.Item("tb2_J0364") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0364"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0364"))).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(RS.Item("tb2_J0367") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0367"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0367"))).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(RS.Item("tb2_J0381") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0381"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0381"))).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(RS.Item("tb2_J0382") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0382"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0382"))).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(RS.Item("tb2_J0383") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0383"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0383"))).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(RS.Item("tb2_J0384") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0384"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0384"))).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(RS.Item("tb2_J0387") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0387"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0387"))).ToString("000000000000"))
                    JISYFDW(140, OUTCNT) = If(RS.Item("tb2_J0391") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0391"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0391"))).ToString("000000000000"))
                    JISYFDW(141, OUTCNT) = If(RS.Item("tb2_J0392") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0392"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0392"))).ToString("000000000000"))
                    JISYFDW(142, OUTCNT) = If(RS.Item("tb2_J0393") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0393"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0393"))).ToString("000000000000"))
                    JISYFDW(143, OUTCNT) = If(RS.Item("tb2_J0394") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0394"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0394"))).ToString("000000000000"))
                    ' Field 144 is the last numeric field written. It takes J0397, the final
                    ' column in the select list.
                    JISYFDW(144, OUTCNT) = If(RS.Item("tb2_J0397") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0397"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb2_J0397"))).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed to the message. The original
            ' exception is kept as the InnerException.
            Throw New Exception("DJOK2211 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw. The Nothing check covers
            ' the case where ExecuteSql2 failed before a reader existed.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        '正常終了
        DJOK2211 = True
    End Function

End Class
