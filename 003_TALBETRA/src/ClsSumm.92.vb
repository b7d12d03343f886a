' Folds figures from JISY0812A into the HCD 999 rows of JB06011 for the year in gﾈﾝﾄﾞ and the TCD
' in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then recomputes that row's combined and total columns. An outer reader lists
' one pair for each JISY0812A row (HCD 1 to 299, flagged by 報告マスタ.J_ADD = 1) joined to that HCD
' 999 row. For each pair, a second reader loads the current JB06011 row by PKSEQ. J0021 then
' decides which column group receives the additions, and an UPDATE writes the row back. Because
' each pass rereads the row, several matching JISY0812A rows add up in turn.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports TALBETRA.ClsComFnc
Imports TALBETRA.ClsComLogFnc


Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once every pair has been processed, including when there are none. Any failure
    ''' is rethrown, so the caller never receives False.
    ''' </summary>
    Public Function JB61集35() As Boolean
        Dim Odr1 As OdbcDataReader = Nothing
        Dim Odr2 As OdbcDataReader = Nothing
        Dim SQL As String
        Dim rtn As Boolean = False

        ' The outer query returns only the target row's key plus the JISY0812A source values. The
        ' row's own columns are read fresh for each pair, because an earlier pass may have changed
        ' them.
        SQL = "select "
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"
        SQL &= ",tb2.J0021 as tb2_J0021"
        SQL &= ",tb2.J0018 as tb2_J0018"
        SQL &= ",tb2.J0019 as tb2_J0019"
        SQL &= ",tb2.J0017 as tb2_J0017"
        SQL &= ",tb2.J0025 as tb2_J0025"
        SQL &= ",tb2.J0028 as tb2_J0028"
        SQL &= ",tb2.J0038 as tb2_J0038"
        SQL &= ",tb2.J0048 as tb2_J0048"
        SQL &= ",tb2.J0049 as tb2_J0049"
        SQL &= ",tb2.J0047 as tb2_J0047"
        SQL &= ",tb2.J0058 as tb2_J0058"
        SQL &= ",tb2.J0059 as tb2_J0059"
        SQL &= ",tb2.J0057 as tb2_J0057"
        SQL &= ",tb2.J0039 as tb2_J0039"
        SQL &= ",tb2.J0037 as tb2_J0037"


        SQL &= " from JB06011 as tb1"
        SQL &= " inner join JISY0812A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"

        ' gﾈﾝﾄﾞ is quoted as text, while TCD and HCD are compared as numbers, so 001 and 299 mean
        ' 1 and 299. The subquery expects at most one 報告マスタ row per TCD and HCD. If none exists,
        ' the comparison is not true and that JISY0812A row is skipped.
        SQL &= " " & " where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & " " _
        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999 " _
        & "and  tb1.NENDO = tb2.NENDO " _
        & " and  tb1.TCD = tb2.TCD " _
        & " and  tb2.HCD between 001 and 299 " _
        & " and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD " _
        & " and  HCD = tb2.HCD)  = 1"

        Try
            Odr1 = db.ExecuteSql2(SQL)
            ' With no rows, nothing is updated and the method still returns True.
            If Odr1.HasRows Then
                While Odr1.Read()
                    ' Reloading the row by PKSEQ inside the loop lets the additions from the
                    ' previous pair be included. Using values from the outer reader instead would
                    ' make each pair overwrite the last.
                    SQL = "select "
                    SQL &= " tb1.NENDO as tb1_NENDO"
                    SQL &= ",tb1.TCD as tb1_TCD"
                    SQL &= ",tb1.HCD as tb1_HCD"
                    SQL &= ",tb1.DIV as tb1_DIV"
                    SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
                    SQL &= ",tb1.JB0011 as tb1_JB0011"
                    SQL &= ",tb1.JB0012 as tb1_JB0012"
                    SQL &= ",tb1.JB0013 as tb1_JB0013"
                    SQL &= ",tb1.JB0021 as tb1_JB0021"
                    SQL &= ",tb1.JB0022 as tb1_JB0022"
                    SQL &= ",tb1.JB0023 as tb1_JB0023"
                    SQL &= ",tb1.JB0024 as tb1_JB0024"
                    SQL &= ",tb1.JB0025 as tb1_JB0025"
                    SQL &= ",tb1.JB0026 as tb1_JB0026"
                    SQL &= ",tb1.JB0028 as tb1_JB0028"
                    SQL &= ",tb1.JB0031 as tb1_JB0031"
                    SQL &= ",tb1.JB0032 as tb1_JB0032"
                    SQL &= ",tb1.JB0033 as tb1_JB0033"
                    SQL &= ",tb1.JB0034 as tb1_JB0034"
                    SQL &= ",tb1.JB0035 as tb1_JB0035"
                    SQL &= ",tb1.JB0036 as tb1_JB0036"
                    SQL &= ",tb1.JB0038 as tb1_JB0038"
                    SQL &= ",tb1.JB0043 as tb1_JB0043"
                    SQL &= ",tb1.JB0044 as tb1_JB0044"
                    SQL &= ",tb1.JB0045 as tb1_JB0045"
                    SQL &= ",tb1.JB0046 as tb1_JB0046"
                    SQL &= ",tb1.JB0047 as tb1_JB0047"
                    SQL &= ",tb1.JB0048 as tb1_JB0048"
                    SQL &= ",tb1.JB0051 as tb1_JB0051"
                    SQL &= ",tb1.JB0052 as tb1_JB0052"
                    SQL &= ",tb1.JB0053 as tb1_JB0053"
                    SQL &= ",tb1.JB0054 as tb1_JB0054"
                    SQL &= ",tb1.JB0055 as tb1_JB0055"
                    SQL &= ",tb1.JB0056 as tb1_JB0056"
                    SQL &= ",tb1.JB0057 as tb1_JB0057"
                    SQL &= ",tb1.JB0058 as tb1_JB0058"
                    SQL &= ",tb1.JB0061 as tb1_JB0061"
                    SQL &= ",tb1.JB0062 as tb1_JB0062"
                    SQL &= ",tb1.JB0063 as tb1_JB0063"
                    SQL &= ",tb1.JB0064 as tb1_JB0064"
                    SQL &= ",tb1.JB0065 as tb1_JB0065"
                    SQL &= ",tb1.JB0066 as tb1_JB0066"
                    SQL &= ",tb1.JB0067 as tb1_JB0067"
                    SQL &= ",tb1.JB0068 as tb1_JB0068"
                    SQL &= ",tb1.JB0071 as tb1_JB0071"
                    SQL &= ",tb1.JB0072 as tb1_JB0072"
                    SQL &= ",tb1.JB0073 as tb1_JB0073"
                    SQL &= ",tb1.JB0081 as tb1_JB0081"
                    SQL &= ",tb1.JB0082 as tb1_JB0082"
                    SQL &= ",tb1.JB0083 as tb1_JB0083"
                    SQL &= ",tb1.JB0091 as tb1_JB0091"
                    SQL &= ",tb1.JB0092 as tb1_JB0092"
                    SQL &= ",tb1.JB0093 as tb1_JB0093"

                    SQL &= " from JB06011 as tb1"
                    SQL += " where PKSEQ = " & Odr1("tb1_PKSEQ") & ";"
                    Odr2 = db.ExecuteSql2(SQL)
                    ' The result of Read is not checked. If no row has this PKSEQ, the first
                    ' column access throws and the whole method fails through the Catch.
                    Odr2.Read()
                    ' J0021 chooses the target group. When it is zero, J0018, J0019 and J0017 go
                    ' into JB0011 to JB0013, and J0048, J0049, J0047, J0058, J0059 and J0057 go
                    ' into JB0043 to JB0048. Otherwise those values go into JB0021 to JB0023 and
                    ' JB0053 to JB0058. Example: with J0021 = 0, JB0011 = 10 and J0018 = 3, JB0011
                    ' becomes 13 and JB0021 is left as is.
                    Dim JB0021拡充 As Decimal = CDec(Odr1("tb2_J0021"))
                    ' IIf is an ordinary function, so both the sum and the plain column value are
                    ' evaluated before one is chosen. The reader values are Object, so the
                    ' addition is resolved at run time before CDec converts the result.
                    Dim 定期制小計_受講者数 As Decimal = CDec(IIf(JB0021拡充 = 0, (Odr2("tb1_JB0011") + Odr1("tb2_J0018")), Odr2("tb1_JB0011")))
                    Dim 定期制小計_正規生 As Decimal = CDec(IIf(JB0021拡充 = 0, (Odr2("tb1_JB0012") + Odr1("tb2_J0019")), Odr2("tb1_JB0012")))
                    Dim 定期制小計_科目履修生 As Decimal = CDec(IIf(JB0021拡充 = 0, (Odr2("tb1_JB0013") + Odr1("tb2_J0017")), Odr2("tb1_JB0013")))
                    Dim 非定期制小計_受講者数 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0021") + Odr1("tb2_J0018"), Odr2("tb1_JB0021")))
                    Dim 非定期制小計_正規生 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0022") + Odr1("tb2_J0019"), Odr2("tb1_JB0022")))
                    Dim 非定期制小計_科目履修生 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0023") + Odr1("tb2_J0017"), Odr2("tb1_JB0023")))
                    ' JB0024 receives the difference of two source fields rather than a single
                    ' field. Example: JB0024 = 5, J0021 = 8 and J0025 = 2 give 11. This only
                    ' happens when J0021 is nonzero, so the added amount is never 8 - 2 with J0021
                    ' zero.
                    Dim 非定期制小計_履修延べ人数 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0024") + (Odr1("tb2_J0021") - Odr1("tb2_J0025")), Odr2("tb1_JB0024")))
                    ' JB0025 is never adjusted. It is only copied into JB0035 below.
                    Dim 非定期制小計_授業延べ時間数 As Decimal = CDec(Odr2("tb1_JB0025"))
                    Dim 非定期制小計_うち私費外国人 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0026") + Odr1("tb2_J0028"), Odr2("tb1_JB0026")))
                    Dim 非定期制小計_教員数 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0028") + Odr1("tb2_J0038"), Odr2("tb1_JB0028")))
                    ' These six values belong to the zero branch. The nonzero branch below draws
                    ' on the same six JISY0812A fields but adds them into JB0053 to JB0058
                    ' instead.
                    Dim 民間付置研究所の戦後経営_利潤率 As Decimal = CDec(IIf(JB0021拡充 = 0, Odr2("tb1_JB0043") + Odr1("tb2_J0048"), Odr2("tb1_JB0043")))
                    Dim 民間付置研究所の戦後経営_劣等処遇 As Decimal = CDec(IIf(JB0021拡充 = 0, Odr2("tb1_JB0044") + Odr1("tb2_J0049"), Odr2("tb1_JB0044")))
                    Dim 民間付置研究所の戦後経営_特許権 As Decimal = CDec(IIf(JB0021拡充 = 0, Odr2("tb1_JB0045") + Odr1("tb2_J0047"), Odr2("tb1_JB0045")))
                    Dim 上記の内訳_医療人 As Decimal = CDec(IIf(JB0021拡充 = 0, Odr2("tb1_JB0046") + Odr1("tb2_J0058"), Odr2("tb1_JB0046")))
                    Dim 上記の内訳_株価 As Decimal = CDec(IIf(JB0021拡充 = 0, Odr2("tb1_JB0047") + Odr1("tb2_J0059"), Odr2("tb1_JB0047")))
                    Dim 上記の内訳_関西国際空港 As Decimal = CDec(IIf(JB0021拡充 = 0, Odr2("tb1_JB0048") + Odr1("tb2_J0057"), Odr2("tb1_JB0048")))
                    ' J0039 and J0037 are used only here, feeding JB0051 and JB0052 when J0021 is
                    ' nonzero. In the zero branch they contribute nothing.
                    Dim 非定期制小計_大学等総長_利潤率 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0051") + Odr1("tb2_J0039"), Odr2("tb1_JB0051")))
                    Dim 非定期制小計_大学等総長_劣等処遇 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0052") + Odr1("tb2_J0037"), Odr2("tb1_JB0052")))
                    Dim 非定期制小計_大学等総長以外の者_利潤率 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0053") + Odr1("tb2_J0048"), Odr2("tb1_JB0053")))
                    Dim 非定期制小計_大学等総長以外の者_劣等処遇 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0054") + Odr1("tb2_J0049"), Odr2("tb1_JB0054")))
                    Dim 非定期制小計_大学等総長以外の者_特許権 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0055") + Odr1("tb2_J0047"), Odr2("tb1_JB0055")))
                    Dim 非定期制小計_大学等総長以外の者_医療人 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0056") + Odr1("tb2_J0058"), Odr2("tb1_JB0056")))
                    Dim 非定期制小計_大学等総長以外の者_株価 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0057") + Odr1("tb2_J0059"), Odr2("tb1_JB0057")))
                    Dim 非定期制小計_大学等総長以外の者_関西国際空港 As Decimal = CDec(IIf(JB0021拡充 <> 0, Odr2("tb1_JB0058") + Odr1("tb2_J0057"), Odr2("tb1_JB0058")))
                    ' Each regular-side total sums the subtotal with the matching JB0043 to JB0045
                    ' value and the matching JB0046 to JB0048 value. Example: 13 + 4 + 2 gives 19
                    ' for 受講者数.
                    Dim 定期制合計_受講者数 As Decimal = 定期制小計_受講者数 + 民間付置研究所の戦後経営_利潤率 + 上記の内訳_医療人
                    Dim 定期制合計_正規生 As Decimal = 定期制小計_正規生 + 民間付置研究所の戦後経営_劣等処遇 + 上記の内訳_株価
                    Dim 定期制合計_科目履修生 As Decimal = 定期制小計_科目履修生 + 民間付置研究所の戦後経営_特許権 + 上記の内訳_関西国際空港
                    ' The non-regular 受講者数 total has five terms, including うち私費外国人 and 教員数. The
                    ' other two totals have four terms each, one of them the 大学等総長 value.
                    Dim 非定期制合計_受講者数 As Decimal = 非定期制小計_受講者数 + 非定期制小計_うち私費外国人 + 非定期制小計_教員数 + 非定期制小計_大学等総長以外の者_利潤率 + 非定期制小計_大学等総長以外の者_医療人
                    Dim 非定期制合計_正規生 As Decimal = 非定期制小計_正規生 + 非定期制小計_大学等総長_利潤率 + 非定期制小計_大学等総長以外の者_劣等処遇 + 非定期制小計_大学等総長以外の者_株価
                    Dim 非定期制合計_科目履修生 As Decimal = 非定期制小計_科目履修生 + 非定期制小計_大学等総長_劣等処遇 + 非定期制小計_大学等総長以外の者_特許権 + 非定期制小計_大学等総長以外の者_関西国際空港
                    Dim SQL4 As String
                    ' The SET values for the raw columns repeat the IIf expressions rather than
                    ' reusing the Decimal variables above. Any change to one formula must be made
                    ' in both places, or the stored columns and the derived totals will disagree.
                    SQL4 = "UPDATE JB06011 SET "
                    SQL4 &= " JB0011 =  " & IIf(JB0021拡充 = 0, (Odr2("tb1_JB0011") + Odr1("tb2_J0018")), Odr2("tb1_JB0011"))
                    SQL4 &= "," & "JB0012 =  " & IIf(JB0021拡充 = 0, (Odr2("tb1_JB0012") + Odr1("tb2_J0019")), Odr2("tb1_JB0012"))
                    SQL4 &= "," & "JB0013 =  " & IIf(JB0021拡充 = 0, (Odr2("tb1_JB0013") + Odr1("tb2_J0017")), Odr2("tb1_JB0013"))
                    SQL4 &= "," & "JB0021 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0021") + Odr1("tb2_J0018")), Odr2("tb1_JB0021"))
                    SQL4 &= "," & "JB0022 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0022") + Odr1("tb2_J0019")), Odr2("tb1_JB0022"))
                    SQL4 &= "," & "JB0023 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0023") + Odr1("tb2_J0017")), Odr2("tb1_JB0023"))
                    SQL4 &= "," & "JB0024 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0024") + (Odr1("tb2_J0021") - Odr1("tb2_J0025"))), Odr2("tb1_JB0024"))
                    SQL4 &= "," & "JB0026 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0026") + Odr1("tb2_J0028")), Odr2("tb1_JB0026"))
                    SQL4 &= "," & "JB0028 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0028") + Odr1("tb2_J0038")), Odr2("tb1_JB0028"))
                    ' JB0031 to JB0033 add the regular and non-regular subtotals. Example: 13
                    ' regular plus 7 non-regular 受講者数 gives JB0031 = 20.
                    SQL4 &= ",JB0031 =  " & (定期制小計_受講者数 + 非定期制小計_受講者数)
                    SQL4 &= ",JB0032 =  " & (定期制小計_正規生 + 非定期制小計_正規生)
                    SQL4 &= ",JB0033 =  " & (定期制小計_科目履修生 + 非定期制小計_科目履修生)
                    ' JB0034 to JB0038 copy the adjusted JB0024, the unchanged JB0025, and the
                    ' adjusted JB0026 and JB0028.
                    SQL4 &= ",JB0034 =  " & 非定期制小計_履修延べ人数
                    SQL4 &= ",JB0035 =  " & 非定期制小計_授業延べ時間数
                    SQL4 &= ",JB0036 =  " & 非定期制小計_うち私費外国人
                    SQL4 &= ",JB0038 =  " & 非定期制小計_教員数
                    SQL4 &= "," & "JB0043 =  " & IIf(JB0021拡充 = 0, (Odr2("tb1_JB0043") + Odr1("tb2_J0048")), Odr2("tb1_JB0043"))
                    SQL4 &= "," & "JB0044 =  " & IIf(JB0021拡充 = 0, (Odr2("tb1_JB0044") + Odr1("tb2_J0049")), Odr2("tb1_JB0044"))
                    SQL4 &= "," & "JB0045 =  " & IIf(JB0021拡充 = 0, (Odr2("tb1_JB0045") + Odr1("tb2_J0047")), Odr2("tb1_JB0045"))
                    SQL4 &= "," & "JB0046 =  " & IIf(JB0021拡充 = 0, (Odr2("tb1_JB0046") + Odr1("tb2_J0058")), Odr2("tb1_JB0046"))
                    SQL4 &= "," & "JB0047 =  " & IIf(JB0021拡充 = 0, (Odr2("tb1_JB0047") + Odr1("tb2_J0059")), Odr2("tb1_JB0047"))
                    SQL4 &= "," & "JB0048 =  " & IIf(JB0021拡充 = 0, (Odr2("tb1_JB0048") + Odr1("tb2_J0057")), Odr2("tb1_JB0048"))
                    SQL4 &= "," & "JB0051 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0051") + Odr1("tb2_J0039")), Odr2("tb1_JB0051"))
                    SQL4 &= "," & "JB0052 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0052") + Odr1("tb2_J0037")), Odr2("tb1_JB0052"))
                    SQL4 &= "," & "JB0053 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0053") + Odr1("tb2_J0048")), Odr2("tb1_JB0053"))
                    SQL4 &= "," & "JB0054 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0054") + Odr1("tb2_J0049")), Odr2("tb1_JB0054"))
                    SQL4 &= "," & "JB0055 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0055") + Odr1("tb2_J0047")), Odr2("tb1_JB0055"))
                    SQL4 &= "," & "JB0056 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0056") + Odr1("tb2_J0058")), Odr2("tb1_JB0056"))
                    SQL4 &= "," & "JB0057 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0057") + Odr1("tb2_J0059")), Odr2("tb1_JB0057"))
                    SQL4 &= "," & "JB0058 =  " & IIf(JB0021拡充 <> 0, (Odr2("tb1_JB0058") + Odr1("tb2_J0057")), Odr2("tb1_JB0058"))
                    ' JB0061 and JB0062 take only the 大学等総長 figures. The regular side has no
                    ' counterpart for them.
                    SQL4 &= ",JB0061 =  " & 非定期制小計_大学等総長_利潤率
                    SQL4 &= ",JB0062 =  " & 非定期制小計_大学等総長_劣等処遇
                    ' JB0063 to JB0068 pair each regular-side JB0043 to JB0048 value with its
                    ' non-regular JB0053 to JB0058 counterpart. Example: 4 + 1 gives JB0063 = 5.
                    SQL4 &= ",JB0063 =  " & (民間付置研究所の戦後経営_利潤率 + 非定期制小計_大学等総長以外の者_利潤率)
                    SQL4 &= ",JB0064 =  " & (民間付置研究所の戦後経営_劣等処遇 + 非定期制小計_大学等総長以外の者_劣等処遇)
                    SQL4 &= ",JB0065 =  " & (民間付置研究所の戦後経営_特許権 + 非定期制小計_大学等総長以外の者_特許権)
                    SQL4 &= ",JB0066 =  " & (上記の内訳_医療人 + 非定期制小計_大学等総長以外の者_医療人)
                    SQL4 &= ",JB0067 =  " & (上記の内訳_株価 + 非定期制小計_大学等総長以外の者_株価)
                    SQL4 &= ",JB0068 =  " & (上記の内訳_関西国際空港 + 非定期制小計_大学等総長以外の者_関西国際空港)

                    ' JB0071 to JB0073 store the same sums as the 定期制合計 variables, written out
                    ' again instead of reused.
                    SQL4 &= ",JB0071 =  " & (定期制小計_受講者数 + 民間付置研究所の戦後経営_利潤率 + 上記の内訳_医療人)
                    SQL4 &= ",JB0072 =  " & (定期制小計_正規生 + 民間付置研究所の戦後経営_劣等処遇 + 上記の内訳_株価)
                    SQL4 &= ",JB0073 =  " & (定期制小計_科目履修生 + 民間付置研究所の戦後経営_特許権 + 上記の内訳_関西国際空港)
                    ' JB0081 to JB0083 store the same sums as the 非定期制合計 variables, with the same
                    ' term counts.
                    SQL4 &= ",JB0081 =  " & (非定期制小計_受講者数 + 非定期制小計_うち私費外国人 + 非定期制小計_教員数 + 非定期制小計_大学等総長以外の者_利潤率 + 非定期制小計_大学等総長以外の者_医療人)
                    SQL4 &= ",JB0082 =  " & (非定期制小計_正規生 + 非定期制小計_大学等総長_利潤率 + 非定期制小計_大学等総長以外の者_劣等処遇 + 非定期制小計_大学等総長以外の者_株価)
                    SQL4 &= ",JB0083 =  " & (非定期制小計_科目履修生 + 非定期制小計_大学等総長_劣等処遇 + 非定期制小計_大学等総長以外の者_特許権 + 非定期制小計_大学等総長以外の者_関西国際空港)

                    ' The grand totals add the regular and non-regular totals. Example: 19 + 12
                    ' gives JB0091 = 31.
                    SQL4 &= ",JB0091 =  " & (定期制合計_受講者数 + 非定期制合計_受講者数)
                    SQL4 &= ",JB0092 =  " & (定期制合計_正規生 + 非定期制合計_正規生)
                    SQL4 &= ",JB0093 =  " & (定期制合計_科目履修生 + 非定期制合計_科目履修生)

                    ' The UPDATE targets the same PKSEQ that was just read, so the next pass for
                    ' this row starts from these values.
                    SQL4 += " where PKSEQ = " & Odr1("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQL4)
                    ' The inner reader is disposed on every pass, before the next one opens a new
                    ' reader.
                    Odr2.Dispose()
                End While
            End If
            rtn = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Updates already executed for earlier pairs are not undone here.
            Throw New Exception("JB61集35 " & ex.Message, ex)
        Finally
            ' The Finally block disposes both readers on success and on failure. Odr2 may already
            ' have been disposed by the last loop pass.
            If Odr2 IsNot Nothing Then
                Odr2.Dispose()
            End If
            If Odr1 IsNot Nothing Then
                Odr1.Dispose()
            End If
        End Try
        Return rtn
    End Function

End Class
