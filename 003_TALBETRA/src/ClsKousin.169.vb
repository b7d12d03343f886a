' Recomputes the derived columns of each JISY0923 row for the year gﾈﾝﾄﾞ and TCD gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' then writes them back one row at a time. J07024更 selects the rows, reads their input columns,
' and fetches more figures per row through Refer2 from JISY08F22E and a rate from 基礎率. It turns
' these into differences, 90%-rule amounts, subtotals per group, grand totals and a ratio. It then
' runs one UPDATE per row, keyed by PKSEQ, through db.ExecuteSql. The fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and the helpers db and cm, are used as they stand, so they must be set before
' the call.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Net.Mail
Imports iTextSharp.text.pdf

Partial Public Class ClsKousin '更新用サブルーチン（出力エリアへの格納用）

    ''' <summary>
    ''' gikbn1 = 0 limits the run to the single HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 = 1 takes every HCD
    ''' whose 保険者マスタ row has SEL = 1. Any other value matches no row, and the method still returns
    ''' True. The result is True whenever the method finishes, even with no rows. Any failure is
    ''' thrown rather than returned, so the caller never receives False.
    ''' </summary>
    Public Function J07024更(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so that Finally can dispose it, even when the query itself
        ' throws and it is still Nothing.
        Dim dr As OdbcDataReader = Nothing
        Dim bl As Boolean = False

        ' Every column is aliased with a tb1_ prefix, and the loop reads values only by those
        ' aliases. Renaming an alias here means changing the matching dr(...) lookup below.
        Dim strSQL As String = "select "

        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0018 as tb1_J0018"
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL & ",tb1.J0025 as tb1_J0025"
        strSQL = strSQL & ",tb1.J0026 as tb1_J0026"
        strSQL = strSQL & ",tb1.J0027 as tb1_J0027"
        strSQL = strSQL & ",tb1.J0028 as tb1_J0028"
        strSQL = strSQL & ",tb1.J0029 as tb1_J0029"
        strSQL = strSQL & ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL & ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL & ",tb1.J0035 as tb1_J0035"
        strSQL = strSQL & ",tb1.J0036 as tb1_J0036"
        strSQL = strSQL & ",tb1.J0037 as tb1_J0037"
        strSQL = strSQL & ",tb1.J0038 as tb1_J0038"
        strSQL = strSQL & ",tb1.J0039 as tb1_J0039"
        strSQL = strSQL & ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL & ",tb1.J0043 as tb1_J0043"
        strSQL = strSQL & ",tb1.J0045 as tb1_J0045"
        strSQL = strSQL & ",tb1.J0046 as tb1_J0046"
        strSQL = strSQL & ",tb1.J0047 as tb1_J0047"
        strSQL = strSQL & ",tb1.J0048 as tb1_J0048"
        strSQL = strSQL & ",tb1.J0049 as tb1_J0049"
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL & ",tb1.J0055 as tb1_J0055"
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056"
        strSQL = strSQL & ",tb1.J0057 as tb1_J0057"
        strSQL = strSQL & ",tb1.J0058 as tb1_J0058"
        strSQL = strSQL & ",tb1.J0059 as tb1_J0059"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL & ",tb1.J0075 as tb1_J0075"
        strSQL = strSQL & ",tb1.J0076 as tb1_J0076"
        strSQL = strSQL & ",tb1.J0078 as tb1_J0078"
        strSQL = strSQL & ",tb1.J0079 as tb1_J0079"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL & ",tb1.J0085 as tb1_J0085"
        strSQL = strSQL & ",tb1.J0086 as tb1_J0086"
        strSQL = strSQL & ",tb1.J0088 as tb1_J0088"
        strSQL = strSQL & ",tb1.J0089 as tb1_J0089"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL & ",tb1.J0095 as tb1_J0095"
        strSQL = strSQL & ",tb1.J0096 as tb1_J0096"
        strSQL = strSQL & ",tb1.J0098 as tb1_J0098"
        strSQL = strSQL & ",tb1.J0099 as tb1_J0099"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103"
        strSQL = strSQL & ",tb1.J0105 as tb1_J0105"
        strSQL = strSQL & ",tb1.J0106 as tb1_J0106"
        strSQL = strSQL & ",tb1.J0108 as tb1_J0108"
        strSQL = strSQL & ",tb1.J0109 as tb1_J0109"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL & ",tb1.J0116 as tb1_J0116"
        strSQL = strSQL & ",tb1.J0118 as tb1_J0118"
        strSQL = strSQL & ",tb1.J0119 as tb1_J0119"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0131 as tb1_J0131"
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL & ",tb1.J0133 as tb1_J0133"
        strSQL = strSQL & ",tb1.J0135 as tb1_J0135"
        strSQL = strSQL & ",tb1.J0136 as tb1_J0136"
        strSQL = strSQL & ",tb1.J0137 as tb1_J0137"
        strSQL = strSQL & ",tb1.J0138 as tb1_J0138"
        strSQL = strSQL & ",tb1.J0139 as tb1_J0139"
        strSQL = strSQL & ",tb1.J0141 as tb1_J0141"
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"
        strSQL = strSQL & ",tb1.J0143 as tb1_J0143"
        strSQL = strSQL & ",tb1.J0145 as tb1_J0145"
        strSQL = strSQL & ",tb1.J0146 as tb1_J0146"
        strSQL = strSQL & ",tb1.J0147 as tb1_J0147"
        strSQL = strSQL & ",tb1.J0148 as tb1_J0148"
        strSQL = strSQL & ",tb1.J0149 as tb1_J0149"
        strSQL = strSQL & ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL & ",tb1.J0163 as tb1_J0163"
        strSQL = strSQL & ",tb1.J0165 as tb1_J0165"
        strSQL = strSQL & ",tb1.J0166 as tb1_J0166"
        strSQL = strSQL & ",tb1.J0167 as tb1_J0167"
        strSQL = strSQL & ",tb1.J0168 as tb1_J0168"
        strSQL = strSQL & ",tb1.J0169 as tb1_J0169"
        strSQL = strSQL & ",tb1.J0171 as tb1_J0171"
        strSQL = strSQL & ",tb1.J0172 as tb1_J0172"
        strSQL = strSQL & ",tb1.J0173 as tb1_J0173"
        strSQL = strSQL & ",tb1.J0175 as tb1_J0175"
        strSQL = strSQL & ",tb1.J0176 as tb1_J0176"
        strSQL = strSQL & ",tb1.J0177 as tb1_J0177"
        strSQL = strSQL & ",tb1.J0178 as tb1_J0178"
        strSQL = strSQL & ",tb1.J0179 as tb1_J0179"
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL & ",tb1.J0191 as tb1_J0191"
        strSQL = strSQL & ",tb1.J0192 as tb1_J0192"
        strSQL = strSQL & ",tb1.J0193 as tb1_J0193"
        strSQL = strSQL & " from JISY0923 as tb1"
        ' gikbn1 is written into the SQL as a literal, so "0 = 0" or "1 = 1" picks one branch
        ' inside the query. With gikbn1 = 1, the first branch becomes "... and 1 = 0", which is
        ' always false, so only the SEL test decides. The 保険者マスタ subquery is compared with = 1, so
        ' it is expected to yield one SEL value per TCD and HCD. NENDO is quoted as text, while
        ' TCD and HCD are compared as numbers, so "between 001 and 299" is the range 1 to 299.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and  (" _
                        & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and   " & gikbn1.ToString & " = 0" & ")" _
                        & " or " _
                        & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
                        & " and  HCD = tb1.HCD" _
                        & ")  = 1 " _
                        & " and   " _
                        & gikbn1.ToString & "= 1" _
                        & ")" _
                        & ") " _
                        & " and  tb1.HCD between 001 and 299 "

        Try

            Dim strSQL2 As String

            ' The reader returned here is walked forward once by the loop below and released in
            ' Finally.
            dr = db.ExecuteSql2(strSQL)

            ' With no rows the loop is skipped, nothing is updated and the method still reports
            ' success.
            If dr.HasRows Then

                While dr.Read

                    ' The Date is needed only for the 基礎率 filter, where concatenation turns it
                    ' back into text by implicit conversion. The JISY08F22E filters use the raw
                    ' dr("tb1_NENDO") value instead.
                    Dim w_NENDO As Date = CDate(dr("tb1_NENDO"))

                    ' Each CType needs a value convertible to Decimal. A DBNull in any of these
                    ' columns throws and aborts the whole run at that row.
                    Dim w_J0011 As Decimal = CType(dr("tb1_J0011"), Decimal)
                    Dim w_J0012 As Decimal = CType(dr("tb1_J0012"), Decimal)
                    Dim w_J0015 As Decimal = CType(dr("tb1_J0015"), Decimal)
                    Dim w_J0016 As Decimal = CType(dr("tb1_J0016"), Decimal)
                    Dim w_J0017 As Decimal = CType(dr("tb1_J0017"), Decimal)
                    ' Refer2 filters JISY08F22E on this row's NENDO, TCD and HCD, and Option
                    ' Strict Off lets its result narrow to Decimal implicitly. The local names do
                    ' not match the fields they hold: w_J0024 holds J1508 and w_J0025 holds J1509.
                    ' They are written to columns J0028 and J0029.
                    Dim w_J0024 As Decimal = Refer2("JISY08F22E", "J1508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                             "TCD" & " = " & dr("tb1_TCD") & " And " &
                                             "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim w_J0025 As Decimal = Refer2("JISY08F22E", "J1509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                             "TCD" & " = " & dr("tb1_TCD") & " And " &
                                             "HCD" & " = " & dr("tb1_HCD"), "")

                    Dim w_J0031 As Decimal = CType(dr("tb1_J0031"), Decimal)
                    Dim w_J0032 As Decimal = CType(dr("tb1_J0032"), Decimal)
                    Dim w_J0035 As Decimal = CType(dr("tb1_J0035"), Decimal)
                    Dim w_J0036 As Decimal = CType(dr("tb1_J0036"), Decimal)
                    Dim w_J0037 As Decimal = CType(dr("tb1_J0037"), Decimal)
                    ' Same pattern for the second group: w_J0044 and w_J0045 carry J2508 and
                    ' J2509, which end up in columns J0048 and J0049.
                    Dim w_J0044 As Decimal = Refer2("JISY08F22E", "J2508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                             "TCD" & " = " & dr("tb1_TCD") & " And " &
                                             "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim w_J0045 As Decimal = Refer2("JISY08F22E", "J2509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                             "TCD" & " = " & dr("tb1_TCD") & " And " &
                                             "HCD" & " = " & dr("tb1_HCD"), "")

                    Dim w_J0051 As Decimal = CType(dr("tb1_J0051"), Decimal)
                    Dim w_J0052 As Decimal = CType(dr("tb1_J0052"), Decimal)
                    Dim w_J0055 As Decimal = CType(dr("tb1_J0055"), Decimal)
                    Dim w_J0056 As Decimal = CType(dr("tb1_J0056"), Decimal)
                    Dim w_J0057 As Decimal = CType(dr("tb1_J0057"), Decimal)

                    Dim w_J0071 As Decimal = CType(dr("tb1_J0071"), Decimal)
                    Dim w_J0072 As Decimal = CType(dr("tb1_J0072"), Decimal)
                    Dim w_J0075 As Decimal = CType(dr("tb1_J0075"), Decimal)
                    Dim w_J0076 As Decimal = CType(dr("tb1_J0076"), Decimal)
                    ' w_J0083 and w_J0084 carry J3508 and J3509 into columns J0088 and J0089.
                    ' Column J0083 itself is filled from J3503 in the UPDATE, so the local and the
                    ' column of the same name hold different values.
                    Dim w_J0083 As Decimal = Refer2("JISY08F22E", "J3508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                             "TCD" & " = " & dr("tb1_TCD") & " And " &
                                             "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim w_J0084 As Decimal = Refer2("JISY08F22E", "J3509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                             "TCD" & " = " & dr("tb1_TCD") & " And " &
                                             "HCD" & " = " & dr("tb1_HCD"), "")

                    Dim w_J0091 As Decimal = CType(dr("tb1_J0091"), Decimal)
                    Dim w_J0092 As Decimal = CType(dr("tb1_J0092"), Decimal)
                    Dim w_J0095 As Decimal = CType(dr("tb1_J0095"), Decimal)
                    Dim w_J0096 As Decimal = CType(dr("tb1_J0096"), Decimal)
                    ' w_J0103 and w_J0104 carry J4508 and J4509 into J0108 and J0109. Column J0103
                    ' is filled separately from J4503.
                    Dim w_J0103 As Decimal = Refer2("JISY08F22E", "J4508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                             "TCD" & " = " & dr("tb1_TCD") & " And " &
                                             "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim w_J0104 As Decimal = Refer2("JISY08F22E", "J4509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                             "TCD" & " = " & dr("tb1_TCD") & " And " &
                                             "HCD" & " = " & dr("tb1_HCD"), "")

                    Dim w_J0111 As Decimal = CType(dr("tb1_J0111"), Decimal)
                    Dim w_J0112 As Decimal = CType(dr("tb1_J0112"), Decimal)
                    Dim w_J0115 As Decimal = CType(dr("tb1_J0115"), Decimal)
                    Dim w_J0116 As Decimal = CType(dr("tb1_J0116"), Decimal)

                    ' The J0131 and J0161 groups read no J01x7 amount. Their second figure comes
                    ' from the 基礎率 formulas further down instead.
                    Dim w_J0131 As Decimal = CType(dr("tb1_J0131"), Decimal)
                    Dim w_J0132 As Decimal = CType(dr("tb1_J0132"), Decimal)
                    Dim w_J0135 As Decimal = CType(dr("tb1_J0135"), Decimal)
                    Dim w_J0136 As Decimal = CType(dr("tb1_J0136"), Decimal)

                    ' The J0141 and J0171 groups add J01x7 to J01x2 for their second figure, with
                    ' no rate applied.
                    Dim w_J0141 As Decimal = CType(dr("tb1_J0141"), Decimal)
                    Dim w_J0142 As Decimal = CType(dr("tb1_J0142"), Decimal)
                    Dim w_J0145 As Decimal = CType(dr("tb1_J0145"), Decimal)
                    Dim w_J0146 As Decimal = CType(dr("tb1_J0146"), Decimal)
                    Dim w_J0147 As Decimal = CType(dr("tb1_J0147"), Decimal)

                    Dim w_J0161 As Decimal = CType(dr("tb1_J0161"), Decimal)
                    Dim w_J0162 As Decimal = CType(dr("tb1_J0162"), Decimal)
                    Dim w_J0165 As Decimal = CType(dr("tb1_J0165"), Decimal)
                    Dim w_J0166 As Decimal = CType(dr("tb1_J0166"), Decimal)

                    Dim w_J0171 As Decimal = CType(dr("tb1_J0171"), Decimal)
                    Dim w_J0172 As Decimal = CType(dr("tb1_J0172"), Decimal)
                    Dim w_J0175 As Decimal = CType(dr("tb1_J0175"), Decimal)
                    Dim w_J0176 As Decimal = CType(dr("tb1_J0176"), Decimal)
                    Dim w_J0177 As Decimal = CType(dr("tb1_J0177"), Decimal)

                    '基礎係数
                    Dim w_KISOkeisu As Decimal = Refer2("基礎率", "率", "年度 = '" & w_NENDO & "' And 区分コード = 09", "")

                    ' From here the locals are mostly written to a column whose number is one off
                    ' their name. w_J0019 (J0011 - J0015) goes to J0018, and w_J0020 (J0012 +
                    ' J0017) goes to J0019. The UPDATE recomputes several of these inline instead
                    ' of reusing the locals, so a formula change must be made in both places to
                    ' keep the totals consistent.
                    Dim w_J0019 As Decimal = w_J0011 - w_J0015
                    Dim w_J0020 As Decimal = w_J0012 + w_J0017
                    Dim w_J0038 As Decimal = w_J0031 - w_J0035
                    ' 90% of the difference is rounded by cm.Round to 0 digits, formatted with
                    ' group separators and no decimals, then parsed back by CDbl under the current
                    ' culture. The J0037 amount is added to that. Example: w_J0038 = 12340 gives
                    ' 11106, shown as "11,106" and read back as 11106; plus w_J0037 = 500 gives
                    ' 11606, which is narrowed to Decimal.
                    Dim w_J0039 As Decimal = _
                              CDbl(String.Format("{0:###,###,###,##0}", cm.Round((w_J0038 * 9 / 10), 0, 1))) _
                              + w_J0037
                    Dim w_J0058 As Decimal = w_J0051 - w_J0055
                    ' Same 90% rule for the third group. With w_J0058 = 2000 and w_J0057 = 300,
                    ' 2000 × 9 / 10 = 1800, and adding 300 gives 2100.
                    Dim w_J0059 As Decimal = _
                        CDbl(String.Format("{0:###,###,###,##0}", cm.Round((w_J0058 * 9 / 10), 0, 1))) _
                        + w_J0057
                    ' Subtotals over the five items of the first block. The differences go to
                    ' J0061, the second figures to J0062, and both feed the grand totals.
                    Dim w_J0060 As Decimal = w_J0019 + w_J0024 + w_J0038 + w_J0044 + w_J0058
                    Dim w_J0061 As Decimal = w_J0020 + w_J0025 + w_J0039 + w_J0045 + w_J0059

                    ' In the J0071, J0091 and J0111 groups the second figure is J00x2 taken as is,
                    ' with no 90% rule and no added J00x7 amount.
                    Dim w_J0074 As Decimal = w_J0071 - w_J0075
                    Dim w_J0077 As Decimal = w_J0072

                    Dim w_J0094 As Decimal = w_J0091 - w_J0095
                    Dim w_J0097 As Decimal = w_J0092

                    Dim w_J0114 As Decimal = w_J0111 - w_J0115
                    Dim w_J0117 As Decimal = w_J0112

                    ' Subtotals of the second block, written to J0121 and J0122.
                    Dim w_J0120 As Decimal = w_J0074 + w_J0083 + w_J0094 + w_J0103 + w_J0114
                    Dim w_J0121 As Decimal = w_J0077 + w_J0084 + w_J0097 + w_J0104 + w_J0117

                    Dim w_J0134 As Decimal = w_J0131 - w_J0135
                    ' J0139 rounds the 90% share and the 基礎率 share separately, then adds them.
                    ' Example: w_J0134 = 1000 and a rate of 0.05 give 900 + 50 = 950. J0169 below
                    ' rounds the combined rate only once instead.
                    Dim w_J0139a As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round((w_J0134 * 9 / 10), 0, 1)))
                    ' w_KISOkeisu is the 基礎率 rate for this row's year with 区分コード 09. It is also
                    ' stored in J0001.
                    Dim w_J0139b As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round((w_J0134 * w_KISOkeisu), 0, 1)))
                    Dim w_J0139 As Decimal = w_J0139a + w_J0139b

                    ' w_J0144 goes to J0148, and w_J0149 (J0142 + J0147) goes to J0149.
                    Dim w_J0144 As Decimal = w_J0141 - w_J0145
                    Dim w_J0149 As Decimal = w_J0142 + w_J0147
                    ' These subtotals go to J0151 and J0152 and feed the grand totals.
                    Dim w_J0150 As Decimal = w_J0134 + w_J0144
                    Dim w_J0151 As Decimal = w_J0139 + w_J0149

                    Dim w_J0164 As Decimal = w_J0161 - w_J0165
                    ' The rate 0.9 + w_KISOkeisu is applied in one step, then rounded and
                    ' reformatted as above. Because 0.9 is a Double literal, the product is
                    ' computed as Double before narrowing. Example: w_J0164 = 2000 with a rate of
                    ' 0.05 gives 2000 × 0.95 = 1900.
                    Dim w_J0169 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round((w_J0164 * (0.9 + w_KISOkeisu)), 0, 1)))

                    ' Built like the J0141 group: the difference goes to J0178, and J0172 + J0177
                    ' goes to J0179.
                    Dim w_J0174 As Decimal = w_J0171 - w_J0175
                    Dim w_J0179 As Decimal = w_J0172 + w_J0177
                    Dim w_J0180 As Decimal = w_J0164 + w_J0174
                    Dim w_J0181 As Decimal = w_J0169 + w_J0179

                    '●合計
                    Dim w_J0191 As Decimal = w_J0060 + w_J0120 + w_J0150 + w_J0180
                    ' w_J0191 and w_J0192 are the grand totals over the four blocks. The UPDATE
                    ' writes the same sums to J0191 and J0192 and divides them for J0193.
                    Dim w_J0192 As Decimal = w_J0061 + w_J0121 + w_J0151 + w_J0181

                    ' The statement is rebuilt from scratch for each row, so nothing carries over
                    ' from the previous row. All values are concatenated into it as literals.
                    strSQL2 = "UPDATE JISY0923 SET "
                    ' J0001 receives the rate used in the J0139 and J0169 formulas.
                    strSQL2 = strSQL2 & " J0001 =  " & w_KISOkeisu
                    ' Remainder after removing all four parts, e.g. 5000 − 1000 − 800 − 200 =
                    ' 3000. Each group from J0031 to J0171 repeats this in its xxx3 column.
                    strSQL2 = strSQL2 & ",J0013 =  " & (w_J0011 - w_J0012 - w_J0015 - w_J0016)
                    strSQL2 = strSQL2 & ",J0018 =  " & (w_J0011 - w_J0015)
                    strSQL2 = strSQL2 & ",J0019 =  " & (w_J0012 + w_J0017)
                    ' J0021–J0023 and J0025–J0027 take J1501–J1506 straight from the JISY08F22E
                    ' row with the same NENDO, TCD and HCD. Column J0025 thus gets J1504, while
                    ' the local w_J0025 (J1509) goes to J0029.
                    strSQL2 = strSQL2 & ",J0021 =  " & Refer2("JISY08F22E", "J1501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0022 =  " & Refer2("JISY08F22E", "J1502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0023 =  " & Refer2("JISY08F22E", "J1503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0025 =  " & Refer2("JISY08F22E", "J1504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0026 =  " & Refer2("JISY08F22E", "J1505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0027 =  " & Refer2("JISY08F22E", "J1506", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0028 =  " & w_J0024
                    strSQL2 = strSQL2 & ",J0029 =  " & w_J0025

                    strSQL2 = strSQL2 & ",J0033 =  " & (w_J0031 - w_J0032 - w_J0035 - w_J0036)
                    strSQL2 = strSQL2 & ",J0038 =  " & (w_J0031 - w_J0035)
                    strSQL2 = strSQL2 & ",J0039 =  " & w_J0039
                    ' J0041–J0043 and J0045–J0047 take J2501–J2506 the same way. Column J0045 gets
                    ' J2504, not the local w_J0045.
                    strSQL2 = strSQL2 & ",J0041 =  " & Refer2("JISY08F22E", "J2501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0042 =  " & Refer2("JISY08F22E", "J2502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0043 =  " & Refer2("JISY08F22E", "J2503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0045 =  " & Refer2("JISY08F22E", "J2504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0046 =  " & Refer2("JISY08F22E", "J2505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0047 =  " & Refer2("JISY08F22E", "J2506", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0048 =  " & w_J0044
                    strSQL2 = strSQL2 & ",J0049 =  " & w_J0045

                    ' Third group: the remainder goes to J0053, the difference to J0058, and the
                    ' 90%-rule figure to J0059.
                    strSQL2 = strSQL2 & ",J0053 =  " & (w_J0051 - w_J0052 - w_J0055 - w_J0056)
                    strSQL2 = strSQL2 & ",J0058 =  " & (w_J0051 - w_J0055)
                    strSQL2 = strSQL2 & ",J0059 =  " & w_J0059

                    ' Recomputed inline. These values equal w_J0060 and w_J0061, which also feed
                    ' the grand totals.
                    strSQL2 = strSQL2 & ",J0061 =  " & (w_J0019 + w_J0024 + w_J0038 + w_J0044 + w_J0058)
                    strSQL2 = strSQL2 & ",J0062 =  " & (w_J0020 + w_J0025 + w_J0039 + w_J0045 + w_J0059)

                    ' In this group J0079 receives J0072 unchanged.
                    strSQL2 = strSQL2 & ",J0073 =  " & (w_J0071 - w_J0072 - w_J0075 - w_J0076)
                    strSQL2 = strSQL2 & ",J0078 =  " & (w_J0071 - w_J0075)
                    strSQL2 = strSQL2 & ",J0079 =  " & w_J0072

                    ' J0081–J0083 and J0085–J0086 take J3501–J3505, so column J0083 holds J3503
                    ' and not the local w_J0083.
                    strSQL2 = strSQL2 & ",J0081 =  " & Refer2("JISY08F22E", "J3501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0082 =  " & Refer2("JISY08F22E", "J3502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0083 =  " & Refer2("JISY08F22E", "J3503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0085 =  " & Refer2("JISY08F22E", "J3504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0086 =  " & Refer2("JISY08F22E", "J3505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    ' J0088 and J0089 get the J3508 and J3509 values fetched before the
                    ' calculations.
                    strSQL2 = strSQL2 & ",J0088 =  " & w_J0083
                    strSQL2 = strSQL2 & ",J0089 =  " & w_J0084

                    strSQL2 = strSQL2 & ",J0093 =  " & (w_J0091 - w_J0092 - w_J0095 - w_J0096)
                    strSQL2 = strSQL2 & ",J0098 =  " & (w_J0091 - w_J0095)
                    strSQL2 = strSQL2 & ",J0099 =  " & w_J0092

                    ' J0101–J0103 and J0105–J0106 take J4501–J4505, and J0108 and J0109 get J4508
                    ' and J4509.
                    strSQL2 = strSQL2 & ",J0101 =  " & Refer2("JISY08F22E", "J4501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0102 =  " & Refer2("JISY08F22E", "J4502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0103 =  " & Refer2("JISY08F22E", "J4503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0105 =  " & Refer2("JISY08F22E", "J4504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0106 =  " & Refer2("JISY08F22E", "J4505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " &
                                                   "TCD" & " = " & dr("tb1_TCD") & " And " &
                                                   "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL2 = strSQL2 & ",J0108 =  " & w_J0103
                    strSQL2 = strSQL2 & ",J0109 =  " & w_J0104

                    strSQL2 = strSQL2 & ",J0113 =  " & (w_J0111 - w_J0112 - w_J0115 - w_J0116)
                    strSQL2 = strSQL2 & ",J0118 =  " & (w_J0111 - w_J0115)
                    strSQL2 = strSQL2 & ",J0119 =  " & w_J0112

                    ' Equal to w_J0120 and w_J0121, recomputed inline.
                    strSQL2 = strSQL2 & ",J0121 =  " & (w_J0074 + w_J0083 + w_J0094 + w_J0103 + w_J0114)
                    strSQL2 = strSQL2 & ",J0122 =  " & (w_J0077 + w_J0084 + w_J0097 + w_J0104 + w_J0117)

                    strSQL2 = strSQL2 & ",J0133 =  " & (w_J0131 - w_J0132 - w_J0135 - w_J0136)
                    strSQL2 = strSQL2 & ",J0138 =  " & (w_J0131 - w_J0135)
                    ' The value written here is the two-part sum from the 90% and 基礎率 shares.
                    strSQL2 = strSQL2 & ",J0139 =  " & w_J0139

                    strSQL2 = strSQL2 & ",J0143 =  " & (w_J0141 - w_J0142 - w_J0145 - w_J0146)
                    strSQL2 = strSQL2 & ",J0148 =  " & (w_J0141 - w_J0145)
                    strSQL2 = strSQL2 & ",J0149 =  " & (w_J0142 + w_J0147)

                    ' Equal to w_J0150 and w_J0151.
                    strSQL2 = strSQL2 & ",J0151 =  " & (w_J0134 + w_J0144)
                    strSQL2 = strSQL2 & ",J0152 =  " & (w_J0139 + w_J0149)

                    strSQL2 = strSQL2 & ",J0163 =  " & (w_J0161 - w_J0162 - w_J0165 - w_J0166)
                    strSQL2 = strSQL2 & ",J0168 =  " & (w_J0161 - w_J0165)
                    ' The value written here is the single-rate amount computed above.
                    strSQL2 = strSQL2 & ",J0169 =  " & w_J0169

                    strSQL2 = strSQL2 & ",J0173 =  " & (w_J0171 - w_J0172 - w_J0175 - w_J0176)
                    strSQL2 = strSQL2 & ",J0178 =  " & (w_J0171 - w_J0175)
                    strSQL2 = strSQL2 & ",J0179 =  " & (w_J0172 + w_J0177)

                    ' Equal to w_J0180 and w_J0181.
                    strSQL2 = strSQL2 & ",J0181 =  " & (w_J0164 + w_J0174)
                    strSQL2 = strSQL2 & ",J0182 =  " & (w_J0169 + w_J0179)

                    ' Grand totals over the four block subtotals. They match w_J0191 and w_J0192,
                    ' which the next line divides.
                    strSQL2 = strSQL2 & ",J0191 =  " & (w_J0060 + w_J0120 + w_J0150 + w_J0180)
                    strSQL2 = strSQL2 & ",J0192 =  " & (w_J0061 + w_J0121 + w_J0151 + w_J0181)
                    ' The ratio J0192 / J0191 is rounded by cm.Round to 8 places and written with
                    ' exactly 8 decimals, e.g. 950 / 1000 gives 0.95000000. When the J0191 total
                    ' is 0, the value 0 is written and the division is skipped.
                    strSQL2 += ",J0193 =  " & If(w_J0191 = 0, 0, String.Format("{0:###########0.00000000}", cm.Round(w_J0192 / w_J0191, 8, 0)))
                    ' PKSEQ comes from the row just read, so each UPDATE touches only that row.
                    strSQL2 += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"


                    ' Each row is written at once while the reader is still open. If a later row
                    ' fails, this method does not undo the updates already run for earlier rows.
                    db.ExecuteSql(strSQL2)

                End While

            End If

            ' Reached only when every row went through without an exception.
            bl = True


        Catch ex As Exception
            ' The routine name is prefixed to the message and the original is kept as
            ' InnerException, so the caller can see which update routine failed.
            Throw New Exception("J07024更 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released either way.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return bl

    End Function

End Class
