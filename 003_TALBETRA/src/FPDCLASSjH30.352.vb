' Builds fixed-width export rows for one prefecture, and for either one insurer or every eligible
' insurer, over a range of years. DJOY06011102 runs a main query on JISY07011. For each row it
' runs a second query on JISY07012 to fetch J2191, then formats the values into fixed positions of
' the shared two-dimensional array JISYFDW, one column per row, counted by the shared OUTCNT.
' Neither shared value is reset here, so rows accumulate across calls. DigitCodeLiteral checks the
' prefecture and insurer codes before they are spliced into the SQL text without quotes.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when querying and formatting finish. Every exception inside the Try is
    ''' rethrown, so a caller never receives False. The same gDIV value filters both the main query
    ''' and the per-row JISY07012 query. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every qualifying insurer of
    ''' the prefecture instead of one.
    ''' </summary>
    Public Function DJOY06011102(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal gDIV As Integer) As Boolean
        Dim r As OdbcDataReader = Nothing
        ' Child reader for the per-row J2191 lookup; it is reused for each parent row and disposed
        ' in Finally.
        Dim r2 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim p_sql As String = ""
        ' //事業年度の制御を入れる（2008/04/21）
        SQL = "Select "
        ' The reader below looks columns up by these tb1_ alias names, so renaming an alias here
        ' requires the matching r(...) lookup to change as well.
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J2021 As tb1_J2021"
        SQL = SQL & ", tb1.J2031 As tb1_J2031"
        SQL = SQL & ", tb1.J200101 As tb1_J200101"
        SQL = SQL & ", tb1.J204101 As tb1_J204101"
        SQL = SQL & ", tb1.J204401 As tb1_J204401"
        SQL = SQL & ", tb1.J204501 As tb1_J204501"
        SQL = SQL & ", tb1.J200102 As tb1_J200102"
        SQL = SQL & ", tb1.J204102 As tb1_J204102"
        SQL = SQL & ", tb1.J204402 As tb1_J204402"
        SQL = SQL & ", tb1.J204502 As tb1_J204502"
        SQL = SQL & ", tb1.J200103 As tb1_J200103"
        SQL = SQL & ", tb1.J204103 As tb1_J204103"
        SQL = SQL & ", tb1.J204403 As tb1_J204403"
        SQL = SQL & ", tb1.J204503 As tb1_J204503"
        SQL = SQL & ", tb1.J200104 As tb1_J200104"
        SQL = SQL & ", tb1.J204104 As tb1_J204104"
        SQL = SQL & ", tb1.J204404 As tb1_J204404"
        SQL = SQL & ", tb1.J204504 As tb1_J204504"
        SQL = SQL & ", tb1.J200105 As tb1_J200105"
        SQL = SQL & ", tb1.J204105 As tb1_J204105"
        SQL = SQL & ", tb1.J204405 As tb1_J204405"
        SQL = SQL & ", tb1.J204505 As tb1_J204505"
        SQL = SQL & ", tb1.J200106 As tb1_J200106"
        SQL = SQL & ", tb1.J204106 As tb1_J204106"
        SQL = SQL & ", tb1.J204406 As tb1_J204406"
        SQL = SQL & ", tb1.J204506 As tb1_J204506"
        SQL = SQL & ", tb1.J200107 As tb1_J200107"
        SQL = SQL & ", tb1.J204107 As tb1_J204107"
        SQL = SQL & ", tb1.J204407 As tb1_J204407"
        SQL = SQL & ", tb1.J204507 As tb1_J204507"
        SQL = SQL & ", tb1.J200108 As tb1_J200108"
        SQL = SQL & ", tb1.J204108 As tb1_J204108"
        SQL = SQL & ", tb1.J204408 As tb1_J204408"
        SQL = SQL & ", tb1.J204508 As tb1_J204508"
        SQL = SQL & ", tb1.J200109 As tb1_J200109"
        SQL = SQL & ", tb1.J204109 As tb1_J204109"
        SQL = SQL & ", tb1.J204409 As tb1_J204409"
        SQL = SQL & ", tb1.J204509 As tb1_J204509"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        ' These four columns feed the last four output fields, at indexes 107 to 110.
        SQL = SQL & ", tb1.J2201 As tb1_J2201"
        SQL = SQL & ", tb1.J2205 As tb1_J2205"
        SQL = SQL & ", tb1.J2211 As tb1_J2211"
        SQL = SQL & ", tb1.J2215 As tb1_J2215"
        SQL = SQL & " from JISY07011 As tb1 "

        ' Both branches share the same remaining conditions. The insurer must exist in 保険者マスタ, its
        ' 報告マスタ J_FPD must equal 1, HCD values '901' to '914' are excluded, and DIV must equal
        ' gDIV.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are quoted with each ' doubled. The prefecture code goes through
            ' DigitCodeLiteral and is spliced unquoted, and gDIV is appended as an integer.
            ' DigitCodeLiteral runs before the Try, so its ArgumentException reaches the caller
            ' without the method-name prefix. An insurer with no 報告マスタ row makes the subquery
            ' yield NULL, so by SQL comparison rules that row is excluded.
            SQL = SQL & " where " &
                      " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                      "  and   tb1.TCD=" & DigitCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                      "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                      " and   (select J_FPD from 報告マスタ" &
                      " where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and" &
                      " tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and" &
                      " tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and" &
                      " tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" &
                      " tb1.HCD<>'913' and tb1.HCD<>'914')" &
                      "   and   tb1.DIV=" & gDIV
        Else
            ' Same conditions as the empty-insurer branch, plus tb1.HCD equal to the checked
            ' insurer code.
            SQL = SQL & " where " &
                      " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                      "  and   tb1.TCD=" & DigitCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   " &
                      "tb1.HCD=" & DigitCodeLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                      "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                      " and   (select J_FPD from 報告マスタ" &
                      " where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and" &
                      " tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and" &
                      " tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and" &
                      " tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" &
                      " tb1.HCD<>'913' and tb1.HCD<>'914')" &
                      "   and   tb1.DIV=" & gDIV
        End If

        ' Set before the Try, but the Catch always rethrows, so the True at the end is the only
        ' value ever returned.
        DJOY06011102 = False
        Try
            ' The reader returned here is disposed in Finally whether or not formatting succeeds.
            r = dbj.ExecuteSql2(SQL)

            ' With no matching rows, neither OUTCNT nor JISYFDW changes and the method still
            ' returns True.
            If r.HasRows = True Then
                While r.Read
                    ' The year is read as a Date only so that it can be rebuilt as a literal for
                    ' the child query.
                    Dim NENDO_v As Date = r("tb1_NENDO")
                    p_sql = ""
                    p_sql = p_sql & "SELECT t1.J2191 As t1_J2191"
                    p_sql = p_sql & " FROM " & "JISY07012" & " As t1"
                    ' In a .NET custom date format, / is the current culture's date separator. TCD
                    ' and HCD come from the parent row and are inserted unquoted, exactly as the
                    ' reader returns them.
                    p_sql = p_sql & " WHERE  t1.NENDO='" & (NENDO_v.ToString("yyyy/MM/dd")) & "' AND t1.TCD=" & r("tb1_TCD")
                    p_sql = p_sql & " AND t1.HCD=" & r("tb1_HCD")
                    p_sql = p_sql & " AND t1.DIV=" & gDIV

                    ' Only one child reader is open at a time. The previous row's r2 is disposed
                    ' before the next query, and the last one is disposed in Finally.
                    If r2 IsNot Nothing Then r2.Dispose()
                    r2 = dbj.ExecuteSql2(p_sql)

                    ' Only element 0 is used. It stays "0" when there is no matching row or
                    ' J2191 is DB null.
                    Dim wkJ2190(1) As String
                    wkJ2190(0) = "0"
                    ' Only the first matching child row is read; any further rows for the same key
                    ' are ignored.
                    If (r2.HasRows = True) AndAlso r2.Read Then
                        If IsDBNull(r2("t1_J2191")) = False Then
                            wkJ2190(0) = r2("t1_J2191")
                        End If
                    End If

                    ' J2190v is a String. The later test J2190v >= 0 compiles only because Option
                    ' Strict is Off, which converts the text to a number at run time; the default
                    ' "0" therefore formats as zero.
                    Dim J2190v As String = wkJ2190(0)

                    ' OUTCNT is incremented before use, so a counter starting at 0 writes the
                    ' first row into column 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can change only the last dimension, so the first bound must
                    ' stay 200 wherever JISYFDW is resized. Each row grows the array by one column
                    ' and keeps the earlier ones.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the two-digit year is kept; a NENDO whose year is 2019 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(r("tb1_NENDO")).ToString("yy") 'データ区分
                    ' Val followed by "00" zero-pads the code, so a TCD of 1 becomes "01".
                    JISYFDW(1, OUTCNT) = Val(r("tb1_TCD")).ToString("00")
                    ' Pads to three digits, so an HCD of 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(r("tb1_HCD")).ToString("000")  '市町村コード
                    JISYFDW(3, OUTCNT) = "02"       'ファイル識別コード
                    ' Stamped with the run day in yyMMdd form rather than with data from the
                    ' record, so the same data exported on different days differs in this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")   '更新日
                    ' Looked up by HCD and TCD. Format "0" gives at least one digit
                    ' with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & r("tb1_HCD") & " and TCD=" & r("tb1_TCD"))).ToString("0") '平成　昭和区分及び年度
                    ' The fields below follow three patterns. Amounts write "0" or "-", then the
                    ' absolute value padded to 12 digits, so 1234 becomes "0000000001234" and
                    ' -1234 becomes "-000000001234". A value with more than 12 digits is not cut
                    ' and widens the field. Counts, the J2044xx columns, are multiplied by 100000
                    ' and always start with "0", so 3 becomes "0000000300000" and 0.5 becomes
                    ' "0000000050000". Names, the J2001xx columns, get spaces appended up to a
                    ' LenB of 10 and are left as they are when already 10 or longer.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)       '空　サービスは改行

                    '1    市町村事業費	W-1	J2021
                    JISYFDW(77, OUTCNT) = If(r("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J2021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J2021"))).ToString("000000000000"))
                    '2    　　　保険者負担額　　（事業分)	W-1.1	J2031
                    JISYFDW(78, OUTCNT) = If(r("tb1_J2031") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J2031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J2031"))).ToString("000000000000"))
                    '3     　　 　予防事業①　　項目名	W-2.1.1.1	J200101
                    JISYFDW(47, OUTCNT) = If(LenB(r("tb1_J200101")) < 10, r("tb1_J200101") & New String(" ", 10 - LenB(r("tb1_J200101"))), r("tb1_J200101"))
                    '4     	 　　　　 対象事業費総事業費	W-2.1.1.2	J204101
                    JISYFDW(79, OUTCNT) = If(r("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204101"))).ToString("000000000000"))
                    '5     	 　　　　 　　　 人数	W-2.1.1.3	J204401
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(r("tb1_J204401") * 100000)).ToString("000000000000").ToString
                    '6     	 　　　　 国庫負担額（保険者の負担除く）　（事業分）	W-2.1.1.4	J204501
                    JISYFDW(81, OUTCNT) = If(r("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204501"))).ToString("000000000000"))
                    '7     　 　予防事業②　　項目名	W-2.1.2.1	J200102
                    JISYFDW(48, OUTCNT) = If(LenB(r("tb1_J200102")) < 10, r("tb1_J200102") & New String(" ", 10 - LenB(r("tb1_J200102"))), r("tb1_J200102"))
                    '8     	 　　　　 対象事業費総事業費	W-2.1.2.2	J204102
                    JISYFDW(82, OUTCNT) = If(r("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204102"))).ToString("000000000000"))
                    '9     	 　　　　 　　　 人数	W-2.1.2.3	J204402
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(r("tb1_J204402") * 100000)).ToString("000000000000").ToString
                    '10    	 　　　　 国庫負担額（保険者の負担除く）　（事業分）	W-2.1.2.4	J204502
                    JISYFDW(84, OUTCNT) = If(r("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204502"))).ToString("000000000000"))

                    '11    　 　予防事業③　　項目名	W-2.1.3.1	J200103
                    JISYFDW(49, OUTCNT) = If(LenB(r("tb1_J200103")) < 10, r("tb1_J200103") & New String(" ", 10 - LenB(r("tb1_J200103"))), r("tb1_J200103"))
                    '12    	 　　　　 対象事業費総事業費	W-2.1.3.2	J204103
                    JISYFDW(85, OUTCNT) = If(r("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204103"))).ToString("000000000000"))
                    '13    	 　　　　 　　　 人数	W-2.1.3.3	J204403
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(r("tb1_J204403") * 100000)).ToString("000000000000").ToString
                    '14    	 　　　　 国庫負担額（保険者の負担除く）　（事業分）	W-2.1.3.4	J204503
                    JISYFDW(87, OUTCNT) = If(r("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204503"))).ToString("000000000000"))

                    '15    　 　予防事業④　　項目名	W-2.1.4.1	J200104
                    JISYFDW(50, OUTCNT) = If(LenB(r("tb1_J200104")) < 10, r("tb1_J200104") & New String(" ", 10 - LenB(r("tb1_J200104"))), r("tb1_J200104"))
                    '16    	 　　　　 対象事業費総事業費	W-2.1.4.2	J204104
                    JISYFDW(88, OUTCNT) = If(r("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204104"))).ToString("000000000000"))
                    '17    	 　　　　 　　　 人数	W-2.1.4.3	J204404
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(r("tb1_J204404") * 100000)).ToString("000000000000").ToString
                    '18    	 　　　　 国庫負担額（保険者の負担除く）　（事業分）	W-2.1.4.4	J204504
                    JISYFDW(90, OUTCNT) = If(r("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204504"))).ToString("000000000000"))

                    '19    　 　予防事業⑤　　項目名	W-2.1.5.1	J200105
                    JISYFDW(51, OUTCNT) = If(LenB(r("tb1_J200105")) < 10, r("tb1_J200105") & New String(" ", 10 - LenB(r("tb1_J200105"))), r("tb1_J200105"))
                    '20    	 　　　　 対象事業費総事業費	W-2.1.5.2	J204105
                    JISYFDW(91, OUTCNT) = If(r("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204105"))).ToString("000000000000"))
                    '21    	 　　　　 　　　 人数	W-2.1.5.3	J204405
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(r("tb1_J204405") * 100000)).ToString("000000000000").ToString
                    '22    	 　　　　 国庫負担額（保険者の負担除く）　（事業分）	W-2.1.5.4	J204505
                    JISYFDW(93, OUTCNT) = If(r("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204505"))).ToString("000000000000"))

                    '23    　 　予防事業⑥　　項目名	W-2.1.6.1	J200106
                    JISYFDW(52, OUTCNT) = If(LenB(r("tb1_J200106")) < 10, r("tb1_J200106") & New String(" ", 10 - LenB(r("tb1_J200106"))), r("tb1_J200106"))
                    '24    	 　　　　 対象事業費総事業費	W-2.1.6.2	J204106
                    JISYFDW(94, OUTCNT) = If(r("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204106"))).ToString("000000000000"))
                    '25    	 　　　　 　　　 人数	W-2.1.6.3	J204406
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(r("tb1_J204406") * 100000)).ToString("000000000000").ToString
                    '26    	 　　　　 国庫負担額（保険者の負担除く）　（事業分）	W-2.1.6.4	J204506
                    JISYFDW(96, OUTCNT) = If(r("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204506"))).ToString("000000000000"))

                    '27    　 　予防事業⑦　　項目名	W-2.1.7.1	J200107
                    JISYFDW(53, OUTCNT) = If(LenB(r("tb1_J200107")) < 10, r("tb1_J200107") & New String(" ", 10 - LenB(r("tb1_J200107"))), r("tb1_J200107"))
                    '28    	 　　　　 対象事業費総事業費	W-2.1.7.2	J204107
                    JISYFDW(97, OUTCNT) = If(r("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204107"))).ToString("000000000000"))
                    '29    	 　　　　 　　　 人数	W-2.1.7.3	J204407
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(r("tb1_J204407") * 100000)).ToString("000000000000").ToString
                    '30    	 　　　　 国庫負担額（保険者の負担除く）　（事業分）	W-2.1.7.4	J204507
                    JISYFDW(99, OUTCNT) = If(r("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204507"))).ToString("000000000000"))

                    '31    　 　予防事業⑧　　項目名	W-2.1.8.1	J200108
                    JISYFDW(54, OUTCNT) = If(LenB(r("tb1_J200108")) < 10, r("tb1_J200108") & New String(" ", 10 - LenB(r("tb1_J200108"))), r("tb1_J200108"))
                    '32    	 　　　　 対象事業費総事業費	W-2.1.8.2	J204108
                    JISYFDW(100, OUTCNT) = If(r("tb1_J204108") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204108"))).ToString("000000000000"))
                    '33    	 　　　　 　　　 人数	W-2.1.8.3	J204408
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(r("tb1_J204408") * 100000)).ToString("000000000000").ToString
                    '34    	 　　　　 国庫負担額（保険者の負担除く）　（事業分）	W-2.1.8.4	J204508
                    JISYFDW(102, OUTCNT) = If(r("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204508"))).ToString("000000000000"))

                    '35    　 　予防事業⑨　　項目名	W-2.1.9.1	J200109
                    JISYFDW(55, OUTCNT) = If(LenB(r("tb1_J200109")) < 10, r("tb1_J200109") & New String(" ", 10 - LenB(r("tb1_J200109"))), r("tb1_J200109"))
                    '36    	 　　　　 対象事業費総事業費	W-2.1.9.2	J204109
                    JISYFDW(103, OUTCNT) = If(r("tb1_J204109") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204109"))).ToString("000000000000"))
                    '37    	 　　　　 　　　 人数	W-2.1.9.3	J204409
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(r("tb1_J204409") * 100000)).ToString("000000000000").ToString
                    '38    	 　　　　 国庫負担額（保険者の負担除く）　（事業分）	W-2.1.9.4	J204509
                    JISYFDW(105, OUTCNT) = If(r("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J204509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J204509"))).ToString("000000000000"))

                    '45     その他	W-2.2		J2191
                    JISYFDW(106, OUTCNT) = If(J2190v >= 0, "0" & Math.Abs(Decimal.Parse(J2190v)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2190v)).ToString("000000000000"))
                    '46    繰越金	W-3.1	J2201
                    JISYFDW(107, OUTCNT) = If(r("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J2201"))).ToString("000000000000"))
                    '47　　繰入金	W-3.2	J2205
                    JISYFDW(108, OUTCNT) = If(r("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J2205"))).ToString("000000000000"))
                    '48　　基金繰入(借入)金	W-3.3	J2211
                    JISYFDW(109, OUTCNT) = If(r("tb1_J2211") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J2211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J2211"))).ToString("000000000000"))
                    '49　　介護予防特定高齢者施策負担金	W-3.4	J2215
                    JISYFDW(110, OUTCNT) = If(r("tb1_J2215") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J2215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J2215"))).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' Wraps any failure, including a formatting error in a single field, with the method
            ' name and keeps the original as InnerException. Columns already appended to JISYFDW
            ' for earlier rows stay in place, and OUTCNT stays advanced.
            Throw New Exception("DJOY06011102 " & ex.Message, ex)
        Finally
            ' Disposes the child reader left open by the last loop pass. It is still Nothing when
            ' the main query returned no rows.
            If r2 IsNot Nothing Then r2.Dispose()
            '終了処理
            If r IsNot Nothing Then r.Dispose()
        End Try

        ' Reached only when no exception escaped the Try.
        DJOY06011102 = True
    End Function

    ''' <summary>
    ''' Returns the trimmed code only when it has at least one character and every character is an
    ''' ASCII digit 0 to 9; otherwise it throws ArgumentException. The result is spliced into SQL
    ''' without quotes, so this check is what keeps it a bare numeric literal.
    ''' </summary>
    Private Shared Function DigitCodeLiteral(ByVal value As String) As String
        ' Nothing becomes an empty string, so null and blank input both fail the length check.
        ' Surrounding spaces are removed, so " 12 " yields "12".
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then
            Throw New ArgumentException("Code must consist of digits.")
        End If
        For Each c As Char In s
            ' Compares character codes, so full-width digits such as ０ fall outside the range and
            ' are rejected, as are signs, spaces inside the code and decimal points.
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("Code must consist of digits.")
            End If
        Next
        ' Leading zeros are kept, so "007" is returned as "007" and the database sees the literal
        ' 007.
        Return s
    End Function

End Class
