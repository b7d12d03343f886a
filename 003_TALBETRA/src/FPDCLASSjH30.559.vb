' Exports rows of the JISY0923 table as a fixed-width text file in Shift_JIS, with three records
' for each row, numbered 01, 02 and 03. DJOY07024 builds one SELECT that filters by a year range,
' a prefecture number and an optional insurer number. It reads the result row by row. For each row
' it looks up extra values in 保険者マスタ and 基礎率 through Refer and Refer2, then formats every amount
' as a sign character plus twelve digits. The class-level counters OUTCNT and JISCNT are shared
' with the rest of the partial class. OUTCNT is reset on each call, and its total is added to
' JISCNT once the file is settled. If nothing was written, the file is deleted.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Imports System.Text
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the export for NENDO between g開始年度 and g終了年度 into gPATH, overwriting any existing
    ''' file. When gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is empty, every qualifying insurer of the prefecture is included;
    ''' otherwise only that insurer is. The method only returns True. Any failure is raised again as
    ''' an exception whose message starts with "DJOY07024 ", so callers must catch exceptions rather
    ''' than test the result.
    ''' </summary>
    Public Function DJOY07024(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever produced a reader
        ' before disposing it.
        Dim objDR As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim strLine As String = ""
        ' The column list is fixed and must match every objDR("tb1_…") name read in the loop
        ' below. The tb1_ aliases are the keys used there, so renaming an alias here means
        ' renaming its read as well.
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO as tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD as tb1_TCD"
        SQLtxt = SQLtxt & ",tb1.HCD as tb1_HCD"
        SQLtxt = SQLtxt & ",tb1.NENDO  as tb1_NENDO "
        SQLtxt = SQLtxt & ",tb1.J0011 as tb1_J0011"
        SQLtxt = SQLtxt & ",tb1.J0012 as tb1_J0012"
        SQLtxt = SQLtxt & ",tb1.J0013 as tb1_J0013"
        SQLtxt = SQLtxt & ",tb1.J0015 as tb1_J0015"
        SQLtxt = SQLtxt & ",tb1.J0016 as tb1_J0016"
        SQLtxt = SQLtxt & ",tb1.J0017 as tb1_J0017"
        SQLtxt = SQLtxt & ",tb1.J0018 as tb1_J0018"
        SQLtxt = SQLtxt & ",tb1.J0019 as tb1_J0019"
        SQLtxt = SQLtxt & ",tb1.J0021 as tb1_J0021"
        SQLtxt = SQLtxt & ",tb1.J0022 as tb1_J0022"
        SQLtxt = SQLtxt & ",tb1.J0023 as tb1_J0023"
        SQLtxt = SQLtxt & ",tb1.J0025 as tb1_J0025"
        SQLtxt = SQLtxt & ",tb1.J0026 as tb1_J0026"
        SQLtxt = SQLtxt & ",tb1.J0027 as tb1_J0027"
        SQLtxt = SQLtxt & ",tb1.J0028 as tb1_J0028"
        SQLtxt = SQLtxt & ",tb1.J0029 as tb1_J0029"
        SQLtxt = SQLtxt & ",tb1.J0031 as tb1_J0031"
        SQLtxt = SQLtxt & ",tb1.J0032 as tb1_J0032"
        SQLtxt = SQLtxt & ",tb1.J0033 as tb1_J0033"
        SQLtxt = SQLtxt & ",tb1.J0035 as tb1_J0035"
        SQLtxt = SQLtxt & ",tb1.J0036 as tb1_J0036"
        SQLtxt = SQLtxt & ",tb1.J0037 as tb1_J0037"
        SQLtxt = SQLtxt & ",tb1.J0038 as tb1_J0038"
        SQLtxt = SQLtxt & ",tb1.J0039 as tb1_J0039"
        SQLtxt = SQLtxt & ",tb1.J0041 as tb1_J0041"
        SQLtxt = SQLtxt & ",tb1.J0042 as tb1_J0042"
        SQLtxt = SQLtxt & ",tb1.J0043 as tb1_J0043"
        SQLtxt = SQLtxt & ",tb1.J0045 as tb1_J0045"
        SQLtxt = SQLtxt & ",tb1.J0046 as tb1_J0046"
        SQLtxt = SQLtxt & ",tb1.J0047 as tb1_J0047"
        SQLtxt = SQLtxt & ",tb1.J0048 as tb1_J0048"
        SQLtxt = SQLtxt & ",tb1.J0049 as tb1_J0049"
        SQLtxt = SQLtxt & ",tb1.J0051 as tb1_J0051"
        SQLtxt = SQLtxt & ",tb1.J0052 as tb1_J0052"
        SQLtxt = SQLtxt & ",tb1.J0053 as tb1_J0053"
        SQLtxt = SQLtxt & ",tb1.J0055 as tb1_J0055"
        SQLtxt = SQLtxt & ",tb1.J0056 as tb1_J0056"
        SQLtxt = SQLtxt & ",tb1.J0057 as tb1_J0057"
        SQLtxt = SQLtxt & ",tb1.J0058 as tb1_J0058"
        SQLtxt = SQLtxt & ",tb1.J0059 as tb1_J0059"
        SQLtxt = SQLtxt & ",tb1.J0061 as tb1_J0061"
        SQLtxt = SQLtxt & ",tb1.J0062 as tb1_J0062"
        SQLtxt = SQLtxt & ",tb1.J0071 as tb1_J0071"
        SQLtxt = SQLtxt & ",tb1.J0072 as tb1_J0072"
        SQLtxt = SQLtxt & ",tb1.J0073 as tb1_J0073"
        SQLtxt = SQLtxt & ",tb1.J0075 as tb1_J0075"
        SQLtxt = SQLtxt & ",tb1.J0076 as tb1_J0076"
        SQLtxt = SQLtxt & ",tb1.J0078 as tb1_J0078"
        SQLtxt = SQLtxt & ",tb1.J0079 as tb1_J0079"
        SQLtxt = SQLtxt & ",tb1.J0081 as tb1_J0081"
        SQLtxt = SQLtxt & ",tb1.J0082 as tb1_J0082"
        SQLtxt = SQLtxt & ",tb1.J0083 as tb1_J0083"
        SQLtxt = SQLtxt & ",tb1.J0085 as tb1_J0085"
        SQLtxt = SQLtxt & ",tb1.J0086 as tb1_J0086"
        SQLtxt = SQLtxt & ",tb1.J0088 as tb1_J0088"
        SQLtxt = SQLtxt & ",tb1.J0089 as tb1_J0089"
        SQLtxt = SQLtxt & ",tb1.J0091 as tb1_J0091"
        SQLtxt = SQLtxt & ",tb1.J0092 as tb1_J0092"
        SQLtxt = SQLtxt & ",tb1.J0093 as tb1_J0093"
        SQLtxt = SQLtxt & ",tb1.J0095 as tb1_J0095"
        SQLtxt = SQLtxt & ",tb1.J0096 as tb1_J0096"
        SQLtxt = SQLtxt & ",tb1.J0098 as tb1_J0098"
        SQLtxt = SQLtxt & ",tb1.J0099 as tb1_J0099"
        SQLtxt = SQLtxt & ",tb1.J0101 as tb1_J0101"
        SQLtxt = SQLtxt & ",tb1.J0102 as tb1_J0102"
        SQLtxt = SQLtxt & ",tb1.J0103 as tb1_J0103"
        SQLtxt = SQLtxt & ",tb1.J0105 as tb1_J0105"
        SQLtxt = SQLtxt & ",tb1.J0106 as tb1_J0106"
        SQLtxt = SQLtxt & ",tb1.J0108 as tb1_J0108"
        SQLtxt = SQLtxt & ",tb1.J0109 as tb1_J0109"
        SQLtxt = SQLtxt & ",tb1.J0111 as tb1_J0111"
        SQLtxt = SQLtxt & ",tb1.J0112 as tb1_J0112"
        SQLtxt = SQLtxt & ",tb1.J0113 as tb1_J0113"
        SQLtxt = SQLtxt & ",tb1.J0115 as tb1_J0115"
        SQLtxt = SQLtxt & ",tb1.J0116 as tb1_J0116"
        SQLtxt = SQLtxt & ",tb1.J0118 as tb1_J0118"
        SQLtxt = SQLtxt & ",tb1.J0119 as tb1_J0119"
        SQLtxt = SQLtxt & ",tb1.J0121 as tb1_J0121"
        SQLtxt = SQLtxt & ",tb1.J0122 as tb1_J0122"
        SQLtxt = SQLtxt & ",tb1.J0131 as tb1_J0131"
        SQLtxt = SQLtxt & ",tb1.J0132 as tb1_J0132"
        SQLtxt = SQLtxt & ",tb1.J0133 as tb1_J0133"
        SQLtxt = SQLtxt & ",tb1.J0135 as tb1_J0135"
        SQLtxt = SQLtxt & ",tb1.J0136 as tb1_J0136"
        SQLtxt = SQLtxt & ",tb1.J0137 as tb1_J0137"
        SQLtxt = SQLtxt & ",tb1.J0138 as tb1_J0138"
        SQLtxt = SQLtxt & ",tb1.J0139 as tb1_J0139"
        SQLtxt = SQLtxt & ",tb1.J0141 as tb1_J0141"
        SQLtxt = SQLtxt & ",tb1.J0142 as tb1_J0142"
        SQLtxt = SQLtxt & ",tb1.J0143 as tb1_J0143"
        SQLtxt = SQLtxt & ",tb1.J0145 as tb1_J0145"
        SQLtxt = SQLtxt & ",tb1.J0146 as tb1_J0146"
        SQLtxt = SQLtxt & ",tb1.J0147 as tb1_J0147"
        SQLtxt = SQLtxt & ",tb1.J0148 as tb1_J0148"
        SQLtxt = SQLtxt & ",tb1.J0149 as tb1_J0149"
        SQLtxt = SQLtxt & ",tb1.J0151 as tb1_J0151"
        SQLtxt = SQLtxt & ",tb1.J0152 as tb1_J0152"
        SQLtxt = SQLtxt & ",tb1.J0161 as tb1_J0161"
        SQLtxt = SQLtxt & ",tb1.J0162 as tb1_J0162"
        SQLtxt = SQLtxt & ",tb1.J0163 as tb1_J0163"
        SQLtxt = SQLtxt & ",tb1.J0165 as tb1_J0165"
        SQLtxt = SQLtxt & ",tb1.J0166 as tb1_J0166"
        SQLtxt = SQLtxt & ",tb1.J0167 as tb1_J0167"
        SQLtxt = SQLtxt & ",tb1.J0168 as tb1_J0168"
        SQLtxt = SQLtxt & ",tb1.J0169 as tb1_J0169"
        SQLtxt = SQLtxt & ",tb1.J0171 as tb1_J0171"
        SQLtxt = SQLtxt & ",tb1.J0172 as tb1_J0172"
        SQLtxt = SQLtxt & ",tb1.J0173 as tb1_J0173"
        SQLtxt = SQLtxt & ",tb1.J0175 as tb1_J0175"
        SQLtxt = SQLtxt & ",tb1.J0176 as tb1_J0176"
        SQLtxt = SQLtxt & ",tb1.J0177 as tb1_J0177"
        SQLtxt = SQLtxt & ",tb1.J0178 as tb1_J0178"
        SQLtxt = SQLtxt & ",tb1.J0179 as tb1_J0179"
        SQLtxt = SQLtxt & ",tb1.J0181 as tb1_J0181"
        SQLtxt = SQLtxt & ",tb1.J0182 as tb1_J0182"
        SQLtxt = SQLtxt & ",tb1.J0191 as tb1_J0191"
        SQLtxt = SQLtxt & ",tb1.J0192 as tb1_J0192"
        SQLtxt = SQLtxt & ",tb1.J0193 as tb1_J0193"
        ' The WHERE clauses in both branches differ only in the extra HCD equality. A change to
        ' the shared conditions has to be made in both branches.
        SQLtxt = SQLtxt & " from JISY0923 as tb1 "
        ' An empty insurer number selects the prefecture-wide branch. Any other value, even a
        ' non-numeric one, goes to the single-insurer branch, where Val turns it into a number
        ' (Val("abc") is 0).
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are embedded as quoted literals with single quotes doubled, and BETWEEN
            ' includes both ends. TCD is compared to Val of the prefecture string, so "13" and
            ' "013" both give 13. The EXISTS keeps only insurers present in 保険者マスタ. The scalar
            ' subquery keeps only rows whose 報告マスタ J_FPD is 1; a missing 報告マスタ row yields NULL,
            ' which fails the comparison and drops the row. HCD values 901 through 914 are always
            ' excluded.
            SQLtxt = SQLtxt &
            " where " &
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
            "  and  " &
            " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and " &
            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" &
            "  and  " &
            " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & _
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " & _
            "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " & _
            "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
            ""
        Else
            ' Same filter as the other branch, plus tb1.HCD equal to Val of the insurer number.
            ' For example, "012" becomes 12 in the SQL text.
            SQLtxt = SQLtxt &
            " where " &
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
            "  and  " &
            " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and " &
            "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
            " and   " &
            "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" &
            "  and  " &
            " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & _
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " & _
            "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " & _
            "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
            " "
        End If
        ' Output is grouped by prefecture and then insurer. NENDO is not a sort key, so several
        ' years of the same insurer come in whatever order the database returns.
        SQLtxt = SQLtxt & " ORDER BY TCD ASC , HCD ASC "

        ' Declared outside the Try so the Finally block can dispose it even when opening the file
        ' or running the query fails.
        Dim objFile As IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS. Digits, signs and spaces are single bytes in it, so the
            ' character widths of each record below equal its byte widths.
            Dim cEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Reset before anything is written. The Finally block relies on this count being for
            ' this call only, both to decide whether to delete the file and to add to JISCNT.
            OUTCNT = 0
            ' The False argument truncates an existing file. The file is created before the query
            ' runs, so a query that returns no rows still creates it, and the Finally block then
            ' removes it.
            objFile = New IO.StreamWriter(gPATH, False, cEnc) '書き込むファイルが既に存在している場合は、上書きする

            ' The SQL text is passed straight to dbj.ExecuteSql2, and the reader it returns is the
            ' only source of data for the loop.
            objDR = dbj.ExecuteSql2(SQLtxt)
            ' With no rows the loop is skipped, OUTCNT stays 0, and the Finally block deletes the
            ' freshly created file.
            If objDR.HasRows Then

                ' Each database row produces exactly three output lines, record 01, then 02, then
                ' 03. They are all collected in strLine and written in one call.
                While objDR.Read()

                    Dim 年度 As Date = objDR("tb1_NENDO")
                    ' Two-digit year taken from NENDO; for example, a NENDO of 2019-04-01 gives
                    ' "19". This value is reused in the headers of records 02 and 03.
                    Dim strNENDO As String = DateTime.Parse(objDR("tb1_NENDO")).ToString("yy")
                    ' Prefecture number padded to at least two digits; 1 becomes "01". Values of
                    ' 100 or more would widen the field and shift every later column.
                    Dim strTCD As String = Val(objDR("tb1_TCD")).ToString("00")
                    ' This is looked up by HCD and TCD.
                    ' A result of "0" means no old number is recorded.
                    Dim strOLDHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & objDR("tb1_HCD") & " and TCD=" & objDR("tb1_TCD"))
                    ' Normalising "0" to empty lets the IIf below treat "no old number" and an
                    ' empty result the same way.
                    If strOLDHCD = "0" Then
                        strOLDHCD = ""
                    End If
                    ' The old insurer number, when present, replaces HCD in all three headers. The
                    ' SQL filter and both lookups still use the current HCD.
                    Dim strHCD As String = IIf(strOLDHCD = "", objDR("tb1_HCD"), strOLDHCD)
                    ' Pads to three digits, so 5 becomes "005". A value of 1000 or more would
                    ' produce four characters and push every later field one column to the right.
                    strHCD = Val(strHCD).ToString("000")
                    ' Read once per row and reused in records 01, 02 and 03.
                    Dim strSakuseiDate As String = Date.Today.ToString("yyMMdd")
                    ' The DIV value from 保険者マスタ is reduced to a bare integer; 2 becomes "2", and
                    ' an empty result becomes "0" through Val. One character is expected, and a
                    ' two-digit DIV would lengthen the header.
                    Dim strKubun As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objDR("tb1_HCD") & " and TCD=" & objDR("tb1_TCD"))).ToString("0")
                    ' The 率 of 基礎率 for this row's NENDO and 区分コード 09 is multiplied by 100000000,
                    ' and the product is kept as a string. For example, a 率 of 0.25 becomes
                    ' 25000000, which the first amount field of record 01 writes as
                    ' "0000025000000".
                    Dim strセンター拠出基礎率按分額 As String = Refer2("基礎率", "率", "年度='" & objDR("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000
                    ' strLine is cleared for each row, so a row's output never carries text from
                    ' the previous row.
                    strLine = ""
                    ' Record 01 recomputes year, prefecture, insurer and 区分 inline, while records
                    ' 02 and 03 use the variables above; all three use strSakuseiDate. A change to
                    ' any header format has to be made in both places.
                    strLine = strLine & DateTime.Parse(objDR("tb1_NENDO")).ToString("yy") '年度
                    ' Same padding as strTCD, so records 01, 02 and 03 carry identical prefecture
                    ' digits.
                    strLine = strLine & Val(objDR("tb1_TCD")).ToString("00") '都道府県番号
                    ' strHCD is already three digits, so formatting it again leaves it unchanged;
                    ' "005" stays "005".
                    strLine = strLine & Val(strHCD).ToString("000") '保険者番号
                    ' The record type is the only header field that differs between the three
                    ' lines of one row.
                    strLine = strLine & "01" 'レコード区分
                    strLine = strLine & strSakuseiDate '作成日
                    ' This repeats the lookup done for strKubun, so it yields the same digit
                    ' unless 保険者マスタ changes between the two calls.
                    strLine = strLine & Val(Refer2("保険者マスタ", "DIV", "HCD=" & objDR("tb1_HCD") & " and TCD=" & objDR("tb1_TCD"))).ToString("0") '区分
                    ' The header is 2+2+3+2+6+1 = 16 characters, and these 84 spaces bring it to
                    ' 100 characters before the first amount.
                    strLine = strLine & New String(CChar(" "), 84) '予備項目
                    ' Each amount field is 13 characters: "0" for zero or positive values, or "-"
                    ' for negative values, followed by the absolute value padded to twelve digits.
                    ' The custom format has no decimal point, so fractions are rounded to a whole
                    ' number. For example, 1234 becomes "0000000001234" and -1234 becomes
                    ' "-000000001234". A magnitude of 10^12 or more produces more than twelve
                    ' digits.
                    strLine = strLine & If(CDbl(strセンター拠出基礎率按分額) >= 0, "0" & System.Math.Abs(Decimal.Parse(strセンター拠出基礎率按分額)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strセンター拠出基礎率按分額)).ToString("000000000000")) '（2）概算再保険対象額（計（2-2）＋（2-3））
                    ' The same sign-and-twelve-digit pattern repeats for every J column. The
                    ' comparison with 0 and Decimal.Parse both convert the reader value at run
                    ' time, so a value that cannot be read as a number throws and ends the whole
                    ' export through the Catch block.
                    strLine = strLine & If(objDR("tb1_J0011") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0011"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0011"))).ToString("000000000000")) '（2-2）施設分
                    strLine = strLine & If(objDR("tb1_J0012") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0012"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0012"))).ToString("000000000000")) '①入院（定額以上）
                    strLine = strLine & If(objDR("tb1_J0013") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0013"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0013"))).ToString("000000000000")) '　・算定対象医療費
                    strLine = strLine & If(objDR("tb1_J0015") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0015"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0015"))).ToString("000000000000")) '②入院（定額未満）
                    strLine = strLine & If(objDR("tb1_J0016") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0016"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0016"))).ToString("000000000000")) '　　かつ世帯合算
                    strLine = strLine & If(objDR("tb1_J0017") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0017"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0017"))).ToString("000000000000")) '③外来（定額以上）
                    strLine = strLine & If(objDR("tb1_J0018") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0018"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0018"))).ToString("000000000000")) '　・算定対象医療費（制度分）
                    strLine = strLine & If(objDR("tb1_J0019") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0019"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0019"))).ToString("000000000000")) '　・入院時食事療養費等
                    strLine = strLine & If(objDR("tb1_J0021") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0021"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0021"))).ToString("000000000000")) '④入院外200001床未満実入院総日数
                    strLine = strLine & If(objDR("tb1_J0022") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0022"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0022"))).ToString("000000000000")) '　　入院外・精神・真ん中
                    strLine = strLine & If(objDR("tb1_J0023") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0023"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0023"))).ToString("000000000000")) '⑤入院外200001～399床実入院総日数
                    strLine = strLine & If(objDR("tb1_J0025") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0025"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0025"))).ToString("000000000000")) '　　算定対象医療費入院外・精神・真ん中
                    strLine = strLine & If(objDR("tb1_J0026") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0026"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0026"))).ToString("000000000000")) '⑥入院外400床以上実入院総日数
                    strLine = strLine & If(objDR("tb1_J0027") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0027"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0027"))).ToString("000000000000")) '　　算定対象医療費入院外	・精神・右側
                    strLine = strLine & If(objDR("tb1_J0028") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0028"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0028"))).ToString("000000000000")) '⑦入院時生活療養費等
                    strLine = strLine & If(objDR("tb1_J0029") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0029"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0029"))).ToString("000000000000")) '⑧退院時療養費
                    strLine = strLine & If(objDR("tb1_J0031") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0031"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0031"))).ToString("000000000000")) '　　算定対象医療費
                    strLine = strLine & If(objDR("tb1_J0032") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0032"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0032"))).ToString("000000000000")) '⑨費用減額調整額(再掲)
                    strLine = strLine & If(objDR("tb1_J0033") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0033"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0033"))).ToString("000000000000")) '（2-3）再保険対象分（歯科）
                    strLine = strLine & If(objDR("tb1_J0035") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0035"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0035"))).ToString("000000000000")) '（3）概算入院（定額以上）
                    strLine = strLine & If(objDR("tb1_J0036") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0036"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0036"))).ToString("000000000000")) '　・算定対象医療費
                    strLine = strLine & If(objDR("tb1_J0037") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0037"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0037"))).ToString("000000000000")) '　・入院時食事療養費等
                    strLine = strLine & If(objDR("tb1_J0038") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0038"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0038"))).ToString("000000000000")) '（4）概算入院（定額未満）
                    strLine = strLine & If(objDR("tb1_J0039") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0039"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0039"))).ToString("000000000000")) '　・算定対象医療費
                    strLine = strLine & If(objDR("tb1_J0041") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0041"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0041"))).ToString("000000000000")) '（5-1）概算高額医療費（診療報酬明細書）
                    strLine = strLine & If(objDR("tb1_J0042") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0042"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0042"))).ToString("000000000000")) '　・当該年度概算高額医療費（診療報酬明細書分）既収額
                    strLine = strLine & If(objDR("tb1_J0043") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0043"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0043"))).ToString("000000000000")) '（5-2）概算高額医療費（診療療養費）
                    strLine = strLine & If(objDR("tb1_J0045") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0045"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0045"))).ToString("000000000000")) '　・当該年度概算高額医療費（診療療養費分）
                    strLine = strLine & If(objDR("tb1_J0046") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0046"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0046"))).ToString("000000000000")) '（6-1）概算訪問看護療養費
                    strLine = strLine & If(objDR("tb1_J0047") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0047"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0047"))).ToString("000000000000")) '（6-2）概算小規模多機能型居宅療養費
                    strLine = strLine & If(objDR("tb1_J0048") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0048"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0048"))).ToString("000000000000")) '（6-3）概算世帯内合算（２）に対する再保険分
                    strLine = strLine & If(objDR("tb1_J0049") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0049"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0049"))).ToString("000000000000")) '（7）再査定（２（２）に対する再保険）
                    strLine = strLine & If(objDR("tb1_J0051") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0051"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0051"))).ToString("000000000000")) '（8）審査点検再審査（２（２）に対する再保険）
                    strLine = strLine & If(objDR("tb1_J0052") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0052"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0052"))).ToString("000000000000")) '（9）再審査（２－２）に対する再保険
                    strLine = strLine & If(objDR("tb1_J0053") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0053"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0053"))).ToString("000000000000")) '（10）再審査（２－３）に対する再保険
                    strLine = strLine & If(objDR("tb1_J0055") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0055"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0055"))).ToString("000000000000")) '（11）再審査（３）に対する再保険
                    strLine = strLine & If(objDR("tb1_J0056") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0056"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0056"))).ToString("000000000000")) '（12）再審査（４）に対する再保険
                    strLine = strLine & If(objDR("tb1_J0057") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0057"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0057"))).ToString("000000000000")) '（13）再審査（５－１）（診療報酬明細書分）に対する再保険
                    strLine = strLine & If(objDR("tb1_J0058") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0058"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0058"))).ToString("000000000000")) '（14）再審査（５－２）（診療療養費分）に対する再保険
                    strLine = strLine & If(objDR("tb1_J0059") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0059"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0059"))).ToString("000000000000")) '（15）再審査（６）に対する再保険
                    strLine = strLine & If(objDR("tb1_J0061") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0061"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0061"))).ToString("000000000000")) '（16）再審査（非該当）に対する再保険
                    strLine = strLine & If(objDR("tb1_J0062") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0062"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0062"))).ToString("000000000000")) '（17）再審査（２－１）（診療報酬明細書分）に対する再保険
                    ' Record 01 holds 43 amount fields of 13 characters, which is 559 characters.
                    ' Added to the 100-character header and these 365 spaces, the line is 1024
                    ' characters long when every field keeps its nominal width.
                    strLine = strLine & New String(CChar(" "), 365)

                    ' vbNewLine is CR+LF. It ends record 01 and starts record 02 within the same
                    ' strLine buffer.
                    strLine = strLine & vbNewLine
                    strLine = strLine & strNENDO
                    strLine = strLine & strTCD
                    strLine = strLine & strHCD
                    ' Record 02 reuses the header values computed once above. Only the record type
                    ' changes, and the layout matches record 01 column for column.
                    strLine = strLine & "02"
                    strLine = strLine & strSakuseiDate
                    strLine = strLine & strKubun
                    ' Same 84-space pad, so amounts in record 02 also start at character 101.
                    strLine = strLine & New String(CChar(" "), 84) '予備項目
                    ' Record 02 carries 37 amount fields, from J0071 through J0122, in the same
                    ' 13-character signed format used in record 01.
                    strLine = strLine & If(objDR("tb1_J0071") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0071"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0071"))).ToString("000000000000")) '（18）（計1）-（2）＝（19）＋（20）
                    strLine = strLine & If(objDR("tb1_J0072") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0072"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0072"))).ToString("000000000000")) '（19）入院（定額以上）
                    strLine = strLine & If(objDR("tb1_J0073") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0073"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0073"))).ToString("000000000000")) '（20）入院（定額未満）
                    strLine = strLine & If(objDR("tb1_J0075") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0075"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0075"))).ToString("000000000000")) '（21）入院（定額以上）に対する再保険
                    strLine = strLine & If(objDR("tb1_J0076") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0076"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0076"))).ToString("000000000000")) '  　　（20）入院（定額未満）に対する再保険
                    strLine = strLine & If(objDR("tb1_J0078") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0078"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0078"))).ToString("000000000000")) '（22）外来（定額以上）
                    strLine = strLine & If(objDR("tb1_J0079") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0079"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0079"))).ToString("000000000000")) '（23）外来（定額以上）に対する再保険
                    strLine = strLine & If(objDR("tb1_J0081") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0081"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0081"))).ToString("000000000000")) '（24）入院外200001床未満精神・中心
                    strLine = strLine & If(objDR("tb1_J0082") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0082"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0082"))).ToString("000000000000")) '（25）入院外200001～399床精神・中心
                    strLine = strLine & If(objDR("tb1_J0083") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0083"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0083"))).ToString("000000000000")) '（26）入院外400床以上精神・中心
                    strLine = strLine & If(objDR("tb1_J0085") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0085"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0085"))).ToString("000000000000")) '（27）入院時生活療養費等
                    strLine = strLine & If(objDR("tb1_J0086") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0086"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0086"))).ToString("000000000000")) '（28）退院時療養費
                    strLine = strLine & If(objDR("tb1_J0088") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0088"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0088"))).ToString("000000000000")) '（29）（１）高額一般
                    strLine = strLine & If(objDR("tb1_J0089") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0089"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0089"))).ToString("000000000000")) 'うち市町村国保の保険者実施分
                    strLine = strLine & If(objDR("tb1_J0091") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0091"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0091"))).ToString("000000000000")) '  積上額
                    strLine = strLine & If(objDR("tb1_J0092") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0092"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0092"))).ToString("000000000000")) '    理論値
                    strLine = strLine & If(objDR("tb1_J0093") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0093"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0093"))).ToString("000000000000")) '（30）（２-１）診療報酬明細書分
                    strLine = strLine & If(objDR("tb1_J0095") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0095"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0095"))).ToString("000000000000")) '（２-１）審査分
                    strLine = strLine & If(objDR("tb1_J0096") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0096"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0096"))).ToString("000000000000")) '（２-１）過誤調整分
                    strLine = strLine & If(objDR("tb1_J0098") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0098"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0098"))).ToString("000000000000")) '（31）（２-１）診療報酬明細書分に対する再保険
                    strLine = strLine & If(objDR("tb1_J0099") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0099"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0099"))).ToString("000000000000")) '（32）（２-２）診療療養費分
                    strLine = strLine & If(objDR("tb1_J0101") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0101"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0101"))).ToString("000000000000")) '（２-２）－１審査分
                    strLine = strLine & If(objDR("tb1_J0102") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0102"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0102"))).ToString("000000000000")) '（２-２）－２過誤調整分
                    strLine = strLine & If(objDR("tb1_J0103") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0103"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0103"))).ToString("000000000000")) '（33）診療療養費分に対する再保険
                    strLine = strLine & If(objDR("tb1_J0105") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0105"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0105"))).ToString("000000000000")) '（34）再審査一般（（28）（１）に対する）
                    strLine = strLine & If(objDR("tb1_J0106") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0106"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0106"))).ToString("000000000000")) '（35）同再保険
                    strLine = strLine & If(objDR("tb1_J0108") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0108"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0108"))).ToString("000000000000")) '（36）再審査一般（（28）（２-１）診療報酬明細分に対する）
                    strLine = strLine & If(objDR("tb1_J0109") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0109"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0109"))).ToString("000000000000")) '（37）同再保険
                    strLine = strLine & If(objDR("tb1_J0111") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0111"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0111"))).ToString("000000000000")) '（38）再審査一般（（28）（２-２）診療療養費分に対する）審査分
                    strLine = strLine & If(objDR("tb1_J0112") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0112"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0112"))).ToString("000000000000")) '（39）再審査一般（（28）（２-２）診療療養費分に対する）過誤調整分
                    strLine = strLine & If(objDR("tb1_J0113") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0113"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0113"))).ToString("000000000000")) '（40）同再保険
                    strLine = strLine & If(objDR("tb1_J0115") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0115"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0115"))).ToString("000000000000")) '（41）再審査（入院時生活療養費等）（(4)-(6)-(7)）
                    strLine = strLine & If(objDR("tb1_J0116") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0116"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0116"))).ToString("000000000000")) '（42）同再保険
                    strLine = strLine & If(objDR("tb1_J0118") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0118"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0118"))).ToString("000000000000")) '（43）再審査（退院時療養費）（(4)-(6)-(7)）
                    strLine = strLine & If(objDR("tb1_J0119") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0119"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0119"))).ToString("000000000000")) '（44）同再保険
                    strLine = strLine & If(objDR("tb1_J0121") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0121"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0121"))).ToString("000000000000")) '（45）再審査（高額療養費）の再保険計上額（（33）＋（39）＋（45）+(47)）
                    strLine = strLine & If(objDR("tb1_J0122") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0122"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0122"))).ToString("000000000000")) '（46）特約計上額
                    ' 37 fields × 13 = 481 characters. Added to the 100-character header and these
                    ' 443 spaces, record 02 is also 1024 characters long.
                    strLine = strLine & New String(CChar(" "), 443)

                    ' Ends record 02 with CR+LF before record 03 is appended.
                    strLine = strLine & vbNewLine
                    strLine = strLine & strNENDO
                    strLine = strLine & strTCD
                    strLine = strLine & strHCD
                    ' Record type 03. The header fields are shared with record 02, so a mismatch
                    ' between the three records of one row can only come from the 01 header, which
                    ' is computed inline.
                    strLine = strLine & "03"
                    strLine = strLine & strSakuseiDate
                    strLine = strLine & strKubun
                    strLine = strLine & New String(CChar(" "), 84) '予備項目
                    ' Record 03 carries 39 amount fields, from J0131 through J0193, in the same
                    ' 13-character signed format.
                    strLine = strLine & If(objDR("tb1_J0131") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0131"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0131"))).ToString("000000000000")) '（47）財政調整交付金＝（48）－（49）－（50）－（51）
                    strLine = strLine & If(objDR("tb1_J0132") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0132"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0132"))).ToString("000000000000")) '（48）財政調整交付金の額（（98）＋（99）＋（100））
                    strLine = strLine & If(objDR("tb1_J0133") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0133"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0133"))).ToString("000000000000")) '  内訳（マイナスも含む金額で記入）入院時の食事・生活療養標準負担額
                    strLine = strLine & If(objDR("tb1_J0135") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0135"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0135"))).ToString("000000000000")) '  　　　　　　　　　　療養病床入院患者負担額
                    strLine = strLine & If(objDR("tb1_J0136") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0136"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0136"))).ToString("000000000000")) '　　　　　　　　　　高額療養費等分
                    strLine = strLine & If(objDR("tb1_J0137") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0137"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0137"))).ToString("000000000000")) '　　　　　　　　　　出産一時金
                    strLine = strLine & If(objDR("tb1_J0138") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0138"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0138"))).ToString("000000000000")) '　　　　　　　　　　葬祭費
                    strLine = strLine & If(objDR("tb1_J0139") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0139"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0139"))).ToString("000000000000")) '（49）負担金（台帳（29）の10 ％）
                    strLine = strLine & If(objDR("tb1_J0141") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0141"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0141"))).ToString("000000000000")) '（50）概算徴収金（台帳（12）計）
                    strLine = strLine & If(objDR("tb1_J0142") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0142"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0142"))).ToString("000000000000")) '（51）財政安定化基金拠出（交付）金（台帳（44）の額）
                    strLine = strLine & If(objDR("tb1_J0143") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0143"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0143"))).ToString("000000000000")) '（52）
                    strLine = strLine & If(objDR("tb1_J0145") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0145"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0145"))).ToString("000000000000")) '（53）
                    strLine = strLine & If(objDR("tb1_J0146") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0146"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0146"))).ToString("000000000000")) '（54）
                    strLine = strLine & If(objDR("tb1_J0147") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0147"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0147"))).ToString("000000000000")) '（55）
                    strLine = strLine & If(objDR("tb1_J0148") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0148"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0148"))).ToString("000000000000")) '（56）
                    strLine = strLine & If(objDR("tb1_J0149") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0149"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0149"))).ToString("000000000000")) '（57）
                    strLine = strLine & If(objDR("tb1_J0151") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0151"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0151"))).ToString("000000000000")) '（58）
                    strLine = strLine & If(objDR("tb1_J0152") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0152"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0152"))).ToString("000000000000")) '（59）
                    strLine = strLine & If(objDR("tb1_J0161") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0161"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0161"))).ToString("000000000000")) '（60）
                    strLine = strLine & If(objDR("tb1_J0162") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0162"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0162"))).ToString("000000000000")) '（61）
                    strLine = strLine & If(objDR("tb1_J0163") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0163"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0163"))).ToString("000000000000")) '（62）
                    strLine = strLine & If(objDR("tb1_J0165") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0165"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0165"))).ToString("000000000000")) '（63）
                    strLine = strLine & If(objDR("tb1_J0166") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0166"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0166"))).ToString("000000000000")) '（64）
                    strLine = strLine & If(objDR("tb1_J0167") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0167"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0167"))).ToString("000000000000")) '（65）
                    strLine = strLine & If(objDR("tb1_J0168") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0168"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0168"))).ToString("000000000000")) '（66）
                    strLine = strLine & If(objDR("tb1_J0169") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0169"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0169"))).ToString("000000000000")) '（67）
                    strLine = strLine & If(objDR("tb1_J0171") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0171"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0171"))).ToString("000000000000")) '（68）
                    strLine = strLine & If(objDR("tb1_J0172") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0172"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0172"))).ToString("000000000000")) '（69）
                    strLine = strLine & If(objDR("tb1_J0173") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0173"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0173"))).ToString("000000000000")) '（70）
                    strLine = strLine & If(objDR("tb1_J0175") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0175"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0175"))).ToString("000000000000")) '（71）
                    strLine = strLine & If(objDR("tb1_J0176") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0176"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0176"))).ToString("000000000000")) '（72）
                    strLine = strLine & If(objDR("tb1_J0177") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0177"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0177"))).ToString("000000000000")) '（73）
                    strLine = strLine & If(objDR("tb1_J0178") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0178"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0178"))).ToString("000000000000")) '（74）
                    strLine = strLine & If(objDR("tb1_J0179") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0179"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0179"))).ToString("000000000000")) '（75）
                    strLine = strLine & If(objDR("tb1_J0181") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0181"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0181"))).ToString("000000000000")) '（76）
                    strLine = strLine & If(objDR("tb1_J0182") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0182"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0182"))).ToString("000000000000")) '（77）
                    strLine = strLine & If(objDR("tb1_J0191") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0191"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0191"))).ToString("000000000000")) '（79）診療負担金の再保険
                    strLine = strLine & If(objDR("tb1_J0192") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0192"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0192"))).ToString("000000000000")) '（80）国等一部負担金
                    strLine = strLine & If(objDR("tb1_J0193") >= 0, "0" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objDR("tb1_J0193") * 100000000)).ToString("000000000000")) '過年度調整額
                    ' 39 fields × 13 = 507 characters. Added to the 100-character header and these
                    ' 417 spaces, record 03 is 1024 characters long like the other two.
                    strLine = strLine & New String(CChar(" "), 417) '未満総計

                    ' Every row ends with CR+LF, so the file ends with a line break after the last
                    ' 03 record.
                    strLine = strLine & vbNewLine

                    ' The three records of a row go out in one Write call, so a row is written as
                    ' one block of 01, 02 and 03 unless the write itself throws.
                    objFile.Write(strLine)
                    ' Counts database rows, not output lines. Each increment stands for three
                    ' records.
                    OUTCNT = OUTCNT + 1
                End While
            End If

            'ストリームを閉じる
            objFile.Close()

        Catch objError As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception, so callers can see which export failed and why.
            Throw New Exception("DJOY07024 " & objError.Message, objError)
        Finally
            ' The writer must release the file before the deletion below. Calling Dispose after
            ' the earlier Close is harmless.
            If objFile IsNot Nothing Then objFile.Dispose()
            'カウント加算
            If OUTCNT = 0 And File.Exists(gPATH) = True Then
                ' Runs when no rows were written, including when an exception occurred before the
                ' first row. In those cases no empty or header-less file is left behind.
                File.Delete(gPATH)
            Else
                ' Runs whenever at least one row was written, even when a later row failed. The
                ' partial file then stays on disk, and its rows still count toward JISCNT.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, whether the loop completed or not, and only if the
            ' query got far enough to return one.
            If Not objDR Is Nothing Then
                objDR.Dispose()
            End If
        End Try

        ' Reached only when no exception occurred, and the method returns True whether or not any
        ' rows were exported.
        Return True
    End Function

End Class
