' Reads yearly figures from two tables joined on year, prefecture code and insurer code, and turns
' each matching row into one record of zero-padded text fields in the shared array JISYFDW.
' DJOK2214 first builds the SQL text from its four string arguments, then runs it through
' dbj.ExecuteSql2 and walks the reader. Each row raises the shared counter OUTCNT and fills that
' record's header slots 0 to 6 and amount slots 77 to 134. OUTCNT is never reset here, so
' successive calls append records after whatever earlier calls left in the array.
Option Explicit On

Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Data.Odbc
Imports System.Net.Mail
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True whenever it finishes without an exception, including when the query matches no
    ''' rows. Every failure inside the Try surfaces as an exception rather than as False.
    ''' </summary>
    Public Function DJOK2214(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing    'データセット
        Dim strSQL As String = "" 'SQL文
        Dim dt As DateTime = Nothing
        Dim result As Boolean = False
        ' Columns are aliased with a tb1_ or tb2_ prefix so the reader can tell the two tables'
        ' values apart by name; the loop below looks them up by these aliases.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO" '年度
        strSQL += ", tb1.TCD As tb1_TCD" '都道府県コード
        strSQL += ", tb1.HCD As tb1_HCD" '保険者コード
        ' The 29 JISKT225 amount columns listed from here in order land in JISYFDW slots 77 to
        ' 105, so adding or moving a column means shifting the matching slot numbers below.
        strSQL += ", tb1.J2001 As tb1_J2001" '1
        strSQL += ", tb1.J2002 As tb1_J2002" '2
        strSQL += ", tb1.J2003 As tb1_J2003" '3
        strSQL += ", tb1.J2004 As tb1_J2004" '4
        strSQL += ", tb1.J2007 As tb1_J2007" 'A
        strSQL += ", tb1.J2011 As tb1_J2011" '5
        strSQL += ", tb1.J2012 As tb1_J2012" '6
        strSQL += ", tb1.J2013 As tb1_J2013" '7
        strSQL += ", tb1.J2014 As tb1_J2014" '8
        strSQL += ", tb1.J2017 As tb1_J2017" '9
        strSQL += ", tb1.J2021 As tb1_J2021" '10
        strSQL += ", tb1.J2023 As tb1_J2023" '11
        strSQL += ", tb1.J2024 As tb1_J2024" '12
        strSQL += ", tb1.J2027 As tb1_J2027" 'B
        strSQL += ", tb1.J2051 As tb1_J2051" '13
        strSQL += ", tb1.J2052 As tb1_J2052" '14
        strSQL += ", tb1.J2053 As tb1_J2053" '15
        strSQL += ", tb1.J2054 As tb1_J2054" 'C
        strSQL += ", tb1.J2057 As tb1_J2057" '16
        strSQL += ", tb1.J2071 As tb1_J2071" '17
        strSQL += ", tb1.J2072 As tb1_J2072" '18
        strSQL += ", tb1.J2073 As tb1_J2073" '19
        strSQL += ", tb1.J2074 As tb1_J2074" '20
        strSQL += ", tb1.J2077 As tb1_J2077" '21
        strSQL += ", tb1.J2081 As tb1_J2081" '22
        strSQL += ", tb1.J2082 As tb1_J2082" '23
        strSQL += ", tb1.J2083 As tb1_J2083" '24
        strSQL += ", tb1.J2084 As tb1_J2084" 'D
        strSQL += ", tb1.J2087 As tb1_J2087" '25
        ' The 29 JISKT222 amount columns listed from here in order land in slots 106 to 134,
        ' directly after the JISKT225 block.
        strSQL += ", tb2.J3001 As tb2_J3001" '1
        strSQL += ", tb2.J3002 As tb2_J3002" '2
        strSQL += ", tb2.J3003 As tb2_J3003" '3
        strSQL += ", tb2.J3004 As tb2_J3004" '4
        strSQL += ", tb2.J3007 As tb2_J3007" 'A
        strSQL += ", tb2.J3011 As tb2_J3011" '5
        strSQL += ", tb2.J3012 As tb2_J3012" '6
        strSQL += ", tb2.J3013 As tb2_J3013" '7
        strSQL += ", tb2.J3014 As tb2_J3014" '8
        strSQL += ", tb2.J3017 As tb2_J3017" '9
        strSQL += ", tb2.J3021 As tb2_J3021" '10
        strSQL += ", tb2.J3023 As tb2_J3023" '11
        strSQL += ", tb2.J3024 As tb2_J3024" '12
        strSQL += ", tb2.J3027 As tb2_J3027" 'B
        strSQL += ", tb2.J3051 As tb2_J3051" '13
        strSQL += ", tb2.J3052 As tb2_J3052" '14
        strSQL += ", tb2.J3053 As tb2_J3053" '15
        strSQL += ", tb2.J3054 As tb2_J3054" 'C
        strSQL += ", tb2.J3057 As tb2_J3057" '16
        strSQL += ", tb2.J3071 As tb2_J3071" '17
        strSQL += ", tb2.J3072 As tb2_J3072" '18
        strSQL += ", tb2.J3073 As tb2_J3073" '19
        strSQL += ", tb2.J3074 As tb2_J3074" '20
        strSQL += ", tb2.J3077 As tb2_J3077" '21
        strSQL += ", tb2.J3081 As tb2_J3081" '22
        strSQL += ", tb2.J3082 As tb2_J3082" '23
        strSQL += ", tb2.J3083 As tb2_J3083" '24
        strSQL += ", tb2.J3084 As tb2_J3084" 'D
        strSQL += ", tb2.J3087 As tb2_J3087" '25
        strSQL += " from JISKT225 As tb1 "
        ' The inner join keeps only year, prefecture and insurer combinations present in both
        ' tables; a row missing from either table produces no record.
        strSQL += " inner join JISKT222 As tb2 On tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD And tb1.NENDO =  tb2.NENDO"
        ' An empty insurer code selects every insurer of the prefecture; otherwise only the one
        ' given insurer is read.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' BETWEEN includes both the start and end year, and doubling single quotes keeps each
            ' year value inside its string literal. The prefecture code goes through Long.Parse,
            ' so "05" is written as 5, and a non-numeric or empty code throws a FormatException
            ' here, before the Try, so it is not wrapped by the handler below. EXISTS keeps only
            ' insurers found in 保険者マスタ, matched on HCD alone, and the codes 901 to 914 are always
            ' left out.
            strSQL += " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " & _
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, plus an insurer code that also passes through
            ' Long.Parse, so "012" becomes 12 and a non-numeric code throws before the Try.
            strSQL += " where " & _
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
            "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
            "  and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
            " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " & _
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        Try
            RS = dbj.ExecuteSql2(strSQL)
            ' With no rows the loop is skipped, nothing is added to JISYFDW and OUTCNT stays
            ' unchanged.
            If RS.HasRows = True Then
                Do Until RS.Read() = False
                    dt = CDate(RS("tb1_NENDO"))
                    ' The counter is raised before it is used, so if it starts at 0 the first
                    ' record lands at index 1 and OUTCNT always ends as the index of the last
                    ' record written.
                    OUTCNT += 1
                    ' ReDim Preserve may only change the last bound, so each record keeps slots 0
                    ' to 200 while the record count grows by one per row; earlier records keep
                    ' their values.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Slot 0 holds the last two digits of the year parsed from NENDO, for example
                    ' a date in 2019 gives "19".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(RS("tb1_NENDO")).ToString("yy")
                    ' Val makes the prefecture code numeric before padding to two digits, so "7"
                    ' becomes "07".
                    JISYFDW(1, OUTCNT) = Val(RS("tb1_TCD")).ToString("00")
                    ' The insurer code is padded to three digits, so "12" becomes "012".
                    JISYFDW(2, OUTCNT) = Val(RS("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "04"
                    ' Slot 4 is the run date rather than anything from the row, for example 1
                    ' April 2024 gives "240401".
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Refer2 looks up DIV in 保険者マスタ for this row's insurer and prefecture. Val
                    ' turns the result into a number, so a result that does not start with digits
                    ' gives 0, and the "0" format writes at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a filler of 84 spaces. Slots 7 to 76 and 135 to 200 are not
                    ' written by this method.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Each amount becomes a sign character followed by the absolute value padded
                    ' to 12 digits, 13 characters in all: 1234 gives "0000000001234", -56 gives
                    ' "-000000000056" and 0 gives "0000000000000". The format has no decimal
                    ' places, so fractions are not written, and a value of 13 or more digits makes
                    ' the field longer than 13 characters. A value that cannot be compared or
                    ' parsed as a number throws inside the Try.
                    JISYFDW(77, OUTCNT) = If(RS("tb1_J2001") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2001"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2001"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(RS("tb1_J2002") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2002"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2002"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RS("tb1_J2003") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2003"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2003"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RS("tb1_J2004") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2004"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2004"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS("tb1_J2007") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2007"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2007"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(RS("tb1_J2011") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2011"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(RS("tb1_J2012") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2012"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(RS("tb1_J2013") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2013"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(RS("tb1_J2014") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2014"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(RS("tb1_J2017") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2017"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(RS("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2021"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(RS("tb1_J2023") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2023"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(RS("tb1_J2024") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2024"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2024"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(RS("tb1_J2027") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2027"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(RS("tb1_J2051") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2051"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(RS("tb1_J2052") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2052"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(RS("tb1_J2053") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2053"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(RS("tb1_J2054") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2054"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2054"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(RS("tb1_J2057") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2057"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(RS("tb1_J2071") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2071"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(RS("tb1_J2072") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2072"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(RS("tb1_J2073") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2073"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(RS("tb1_J2074") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2074"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2074"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(RS("tb1_J2077") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2077"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2077"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(RS("tb1_J2081") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2081"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(RS("tb1_J2082") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2082"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(RS("tb1_J2083") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2083"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(RS("tb1_J2084") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2084"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2084"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(RS("tb1_J2087") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2087"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J2087"))).ToString("000000000000"))
                    ' From here the same signed 13-character layout is applied to the JISKT222
                    ' amounts, slot 106 onward.
                    JISYFDW(106, OUTCNT) = If(RS("tb2_J3001") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3001"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3001"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(RS("tb2_J3002") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3002"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3002"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(RS("tb2_J3003") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3003"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3003"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(RS("tb2_J3004") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3004"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3004"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(RS("tb2_J3007") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3007"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3007"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(RS("tb2_J3011") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3011"))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(RS("tb2_J3012") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3012"))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(RS("tb2_J3013") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3013"))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(RS("tb2_J3014") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3014"))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(RS("tb2_J3017") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3017"))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(RS("tb2_J3021") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3021"))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(RS("tb2_J3023") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3023"))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(RS("tb2_J3024") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3024"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3024"))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(RS("tb2_J3027") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3027"))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(RS("tb2_J3051") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3051"))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(RS("tb2_J3052") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3052"))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(RS("tb2_J3053") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3053"))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(RS("tb2_J3054") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3054"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3054"))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(RS("tb2_J3057") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3057"))).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(RS("tb2_J3071") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3071"))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(RS("tb2_J3072") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3072"))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(RS("tb2_J3073") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3073"))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(RS("tb2_J3074") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3074"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3074"))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(RS("tb2_J3077") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3077"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3077"))).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(RS("tb2_J3081") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3081"))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(RS("tb2_J3082") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3082"))).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(RS("tb2_J3083") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3083"))).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(RS("tb2_J3084") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3084"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3084"))).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(RS("tb2_J3087") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb2_J3087"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb2_J3087"))).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one, so callers can tell which step failed. Records appended before the
            ' failing row stay in JISYFDW, and OUTCNT keeps its raised value.
            Throw New Exception("DJOK2214 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the normal and the exception path. RS is still
            ' Nothing only if ExecuteSql2 threw before returning.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try
        ' This is reached only when no exception occurred, so True here means all selected rows
        ' were appended, zero rows included.
        result = True
        Return result
    End Function

End Class
