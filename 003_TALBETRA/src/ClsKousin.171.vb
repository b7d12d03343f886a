' Recalculates derived subtotal, total and ratio columns of JISY0822 for one year and prefecture
' scope, then writes them back one row at a time. J07025更 selects the matching rows and pulls
' further per-row figures from JISY08F22A and a rate from 基礎率 through Refer2. It combines them
' into block subtotals using a fixed 9/10 factor and that rate, then issues one UPDATE per row
' keyed by PKSEQ. The scope comes from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which this code
' reads but never sets, together with the gikbn1 argument. Option Strict Off is what allows the
' late-bound dR!name reads and the implicit conversions from formatted strings back to Decimal.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin
    ''' <summary>
    ''' Returns True once every selected row has been updated, including when no row matches. Every
    ''' failure is caught and rethrown as an exception, so a caller never receives False from a call
    ''' that finished.
    ''' </summary>
    Public Function J07025更(ByVal gikbn1 As Integer) As Boolean
        Dim dR As OdbcDataReader = Nothing
        J07025更 = False

        ' Each column is aliased with a tb1_ prefix, and the loop reads fields by those aliases,
        ' so renaming an alias also means changing the matching dR! read below.
        Dim SqlSTRING As String = "select "
        SqlSTRING += " tb1.PKSEQ as tb1_PKSEQ"
        SqlSTRING += ",tb1.NENDO as tb1_NENDO"
        SqlSTRING += ",tb1.TUKI as tb1_TUKI"
        SqlSTRING += ",tb1.TCD as tb1_TCD"
        SqlSTRING += ",tb1.HCD as tb1_HCD"
        SqlSTRING += ",tb1.DIV as tb1_DIV"
        SqlSTRING += ",tb1.CHKKEY as tb1_CHKKEY"
        SqlSTRING += ",tb1.J0001 as tb1_J0001"
        SqlSTRING += ",tb1.J0011 as tb1_J0011"
        SqlSTRING += ",tb1.J0012 as tb1_J0012"
        SqlSTRING += ",tb1.J0013 as tb1_J0013"
        SqlSTRING += ",tb1.J0015 as tb1_J0015"
        SqlSTRING += ",tb1.J0016 as tb1_J0016"
        SqlSTRING += ",tb1.J0017 as tb1_J0017"
        SqlSTRING += ",tb1.J0018 as tb1_J0018"
        SqlSTRING += ",tb1.J0019 as tb1_J0019"
        SqlSTRING += ",tb1.J0021 as tb1_J0021"
        SqlSTRING += ",tb1.J0022 as tb1_J0022"
        SqlSTRING += ",tb1.J0023 as tb1_J0023"
        SqlSTRING += ",tb1.J0025 as tb1_J0025"
        SqlSTRING += ",tb1.J0026 as tb1_J0026"
        SqlSTRING += ",tb1.J0027 as tb1_J0027"
        SqlSTRING += ",tb1.J0028 as tb1_J0028"
        SqlSTRING += ",tb1.J0029 as tb1_J0029"
        SqlSTRING += ",tb1.J0031 as tb1_J0031"
        SqlSTRING += ",tb1.J0032 as tb1_J0032"
        SqlSTRING += ",tb1.J0033 as tb1_J0033"
        SqlSTRING += ",tb1.J0035 as tb1_J0035"
        SqlSTRING += ",tb1.J0036 as tb1_J0036"
        SqlSTRING += ",tb1.J0037 as tb1_J0037"
        SqlSTRING += ",tb1.J0038 as tb1_J0038"
        SqlSTRING += ",tb1.J0039 as tb1_J0039"
        SqlSTRING += ",tb1.J0041 as tb1_J0041"
        SqlSTRING += ",tb1.J0042 as tb1_J0042"
        SqlSTRING += ",tb1.J0043 as tb1_J0043"
        SqlSTRING += ",tb1.J0045 as tb1_J0045"
        SqlSTRING += ",tb1.J0046 as tb1_J0046"
        SqlSTRING += ",tb1.J0047 as tb1_J0047"
        SqlSTRING += ",tb1.J0048 as tb1_J0048"
        SqlSTRING += ",tb1.J0049 as tb1_J0049"
        SqlSTRING += ",tb1.J0051 as tb1_J0051"
        SqlSTRING += ",tb1.J0052 as tb1_J0052"
        SqlSTRING += ",tb1.J0053 as tb1_J0053"
        SqlSTRING += ",tb1.J0055 as tb1_J0055"
        SqlSTRING += ",tb1.J0056 as tb1_J0056"
        SqlSTRING += ",tb1.J0057 as tb1_J0057"
        SqlSTRING += ",tb1.J0058 as tb1_J0058"
        SqlSTRING += ",tb1.J0059 as tb1_J0059"
        SqlSTRING += ",tb1.J0061 as tb1_J0061"
        SqlSTRING += ",tb1.J0062 as tb1_J0062"
        SqlSTRING += ",tb1.J0071 as tb1_J0071"
        SqlSTRING += ",tb1.J0072 as tb1_J0072"
        SqlSTRING += ",tb1.J0073 as tb1_J0073"
        SqlSTRING += ",tb1.J0075 as tb1_J0075"
        SqlSTRING += ",tb1.J0076 as tb1_J0076"
        SqlSTRING += ",tb1.J0078 as tb1_J0078"
        SqlSTRING += ",tb1.J0079 as tb1_J0079"
        SqlSTRING += ",tb1.J0081 as tb1_J0081"
        SqlSTRING += ",tb1.J0082 as tb1_J0082"
        SqlSTRING += ",tb1.J0083 as tb1_J0083"
        SqlSTRING += ",tb1.J0085 as tb1_J0085"
        SqlSTRING += ",tb1.J0086 as tb1_J0086"
        SqlSTRING += ",tb1.J0088 as tb1_J0088"
        SqlSTRING += ",tb1.J0089 as tb1_J0089"
        SqlSTRING += ",tb1.J0091 as tb1_J0091"
        SqlSTRING += ",tb1.J0092 as tb1_J0092"
        SqlSTRING += ",tb1.J0093 as tb1_J0093"
        SqlSTRING += ",tb1.J0095 as tb1_J0095"
        SqlSTRING += ",tb1.J0096 as tb1_J0096"
        SqlSTRING += ",tb1.J0098 as tb1_J0098"
        SqlSTRING += ",tb1.J0099 as tb1_J0099"
        SqlSTRING += ",tb1.J0101 as tb1_J0101"
        SqlSTRING += ",tb1.J0102 as tb1_J0102"
        SqlSTRING += ",tb1.J0103 as tb1_J0103"
        SqlSTRING += ",tb1.J0105 as tb1_J0105"
        SqlSTRING += ",tb1.J0106 as tb1_J0106"
        SqlSTRING += ",tb1.J0108 as tb1_J0108"
        SqlSTRING += ",tb1.J0109 as tb1_J0109"
        SqlSTRING += ",tb1.J0111 as tb1_J0111"
        SqlSTRING += ",tb1.J0112 as tb1_J0112"
        SqlSTRING += ",tb1.J0113 as tb1_J0113"
        SqlSTRING += ",tb1.J0115 as tb1_J0115"
        SqlSTRING += ",tb1.J0116 as tb1_J0116"
        SqlSTRING += ",tb1.J0118 as tb1_J0118"
        SqlSTRING += ",tb1.J0119 as tb1_J0119"
        SqlSTRING += ",tb1.J0121 as tb1_J0121"
        SqlSTRING += ",tb1.J0122 as tb1_J0122"
        SqlSTRING += ",tb1.J0131 as tb1_J0131"
        SqlSTRING += ",tb1.J0132 as tb1_J0132"
        SqlSTRING += ",tb1.J0133 as tb1_J0133"
        SqlSTRING += ",tb1.J0135 as tb1_J0135"
        SqlSTRING += ",tb1.J0136 as tb1_J0136"
        SqlSTRING += ",tb1.J0137 as tb1_J0137"
        SqlSTRING += ",tb1.J0138 as tb1_J0138"
        SqlSTRING += ",tb1.J0139 as tb1_J0139"
        SqlSTRING += ",tb1.J0141 as tb1_J0141"
        SqlSTRING += ",tb1.J0142 as tb1_J0142"
        SqlSTRING += ",tb1.J0143 as tb1_J0143"
        SqlSTRING += ",tb1.J0145 as tb1_J0145"
        SqlSTRING += ",tb1.J0146 as tb1_J0146"
        SqlSTRING += ",tb1.J0147 as tb1_J0147"
        SqlSTRING += ",tb1.J0148 as tb1_J0148"
        SqlSTRING += ",tb1.J0149 as tb1_J0149"
        SqlSTRING += ",tb1.J0151 as tb1_J0151"
        SqlSTRING += ",tb1.J0152 as tb1_J0152"
        SqlSTRING += ",tb1.J0161 as tb1_J0161"
        SqlSTRING += ",tb1.J0162 as tb1_J0162"
        SqlSTRING += ",tb1.J0163 as tb1_J0163"
        SqlSTRING += ",tb1.J0165 as tb1_J0165"
        SqlSTRING += ",tb1.J0166 as tb1_J0166"
        SqlSTRING += ",tb1.J0167 as tb1_J0167"
        SqlSTRING += ",tb1.J0168 as tb1_J0168"
        SqlSTRING += ",tb1.J0169 as tb1_J0169"
        SqlSTRING += ",tb1.J0171 as tb1_J0171"
        SqlSTRING += ",tb1.J0172 as tb1_J0172"
        SqlSTRING += ",tb1.J0173 as tb1_J0173"
        SqlSTRING += ",tb1.J0175 as tb1_J0175"
        SqlSTRING += ",tb1.J0176 as tb1_J0176"
        SqlSTRING += ",tb1.J0177 as tb1_J0177"
        SqlSTRING += ",tb1.J0178 as tb1_J0178"
        SqlSTRING += ",tb1.J0179 as tb1_J0179"
        SqlSTRING += ",tb1.J0181 as tb1_J0181"
        SqlSTRING += ",tb1.J0182 as tb1_J0182"
        SqlSTRING += ",tb1.J0191 as tb1_J0191"
        SqlSTRING += ",tb1.J0192 as tb1_J0192"
        SqlSTRING += ",tb1.J0193 as tb1_J0193"
        SqlSTRING += " from JISY0822 as tb1"
        ' gikbn1 is spliced in as a literal, so both branches compare constants. With gikbn1 = 0
        ' the text becomes "0 = 0" and "0= 1", so only the single HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With
        ' 1, every HCD whose 保険者マスタ row has SEL = 1 matches. Any other value matches nothing. In
        ' both modes HCD is further limited to 1 through 299.
        SqlSTRING += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " & " and " & "  " & gikbn1.ToString & "= 1))" & " and " & " tb1.HCD between 001 and 299 "


        Try

            ' The reader stays open for the whole loop while the per-row UPDATE statements run
            ' through db.ExecuteSql.
            dR = db.ExecuteSql2(SqlSTRING)

            ' With no matching rows the loop is skipped and the function still reaches the True
            ' assignment.
            If dR.HasRows Then
                Do Until Not dR.Read
                    ' NENDO is converted to Date here, so the 基礎率 lookup below uses the Date's
                    ' string form, while the JISY08F22A lookups splice the raw column value.
                    Dim nendo As Date = dR!tb1_NENDO
                    ' These are late-bound conversions to Decimal, so a NULL in any read column
                    ' throws, and the Catch wraps that exception.
                    Dim j0011 As Decimal = dR!tb1_J0011
                    Dim j0012 As Decimal = dR!tb1_J0012
                    Dim j0015 As Decimal = dR!tb1_J0015
                    Dim j0016 As Decimal = dR!tb1_J0016
                    Dim j0017 As Decimal = dR!tb1_J0017
                    ' Each JISY08F22A lookup is keyed by this row's NENDO, quoted, and its TCD and
                    ' HCD, unquoted. The x508 and x509 pairs feed both the totals and the
                    ' J0028/J0029-style columns of the UPDATE.
                    Dim j1508 As Decimal = Refer2("JISY08F22A", "J1508", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    Dim j1509 As Decimal = Refer2("JISY08F22A", "J1509", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    Dim j0031 As Decimal = dR!tb1_J0031
                    Dim j0032 As Decimal = dR!tb1_J0032
                    Dim j0035 As Decimal = dR!tb1_J0035
                    Dim j0036 As Decimal = dR!tb1_J0036
                    Dim j0037 As Decimal = dR!tb1_J0037
                    Dim j2508 As Decimal = Refer2("JISY08F22A", "J2508", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    Dim j2509 As Decimal = Refer2("JISY08F22A", "J2509", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    Dim j0051 As Decimal = dR!tb1_J0051
                    Dim j0052 As Decimal = dR!tb1_J0052
                    Dim j0055 As Decimal = dR!tb1_J0055
                    Dim j0056 As Decimal = dR!tb1_J0056
                    Dim j0057 As Decimal = dR!tb1_J0057
                    Dim j0071 As Decimal = dR!tb1_J0071
                    Dim j0072 As Decimal = dR!tb1_J0072
                    Dim j0075 As Decimal = dR!tb1_J0075
                    Dim j0076 As Decimal = dR!tb1_J0076
                    Dim j3508 As Decimal = Refer2("JISY08F22A", "J3508", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    Dim j3509 As Decimal = Refer2("JISY08F22A", "J3509", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    Dim j0091 As Decimal = dR!tb1_J0091
                    Dim j0092 As Decimal = dR!tb1_J0092
                    Dim j0095 As Decimal = dR!tb1_J0095
                    Dim j0096 As Decimal = dR!tb1_J0096
                    Dim j4508 As Decimal = Refer2("JISY08F22A", "J4508", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    Dim j4509 As Decimal = Refer2("JISY08F22A", "J4509", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    Dim j0111 As Decimal = dR!tb1_J0111
                    Dim j0112 As Decimal = dR!tb1_J0112
                    Dim j0115 As Decimal = dR!tb1_J0115
                    Dim j0116 As Decimal = dR!tb1_J0116
                    Dim j0131 As Decimal = dR!tb1_J0131
                    Dim j0132 As Decimal = dR!tb1_J0132
                    Dim j0135 As Decimal = dR!tb1_J0135
                    Dim j0136 As Decimal = dR!tb1_J0136
                    Dim j0141 As Decimal = dR!tb1_J0141
                    Dim j0142 As Decimal = dR!tb1_J0142
                    Dim j0145 As Decimal = dR!tb1_J0145
                    Dim j0146 As Decimal = dR!tb1_J0146
                    Dim j0147 As Decimal = dR!tb1_J0147
                    Dim j0161 As Decimal = dR!tb1_J0161
                    Dim j0162 As Decimal = dR!tb1_J0162
                    Dim j0165 As Decimal = dR!tb1_J0165
                    Dim j0166 As Decimal = dR!tb1_J0166
                    Dim j0171 As Decimal = dR!tb1_J0171
                    Dim j0172 As Decimal = dR!tb1_J0172
                    Dim j0175 As Decimal = dR!tb1_J0175
                    Dim j0176 As Decimal = dR!tb1_J0176
                    Dim j0177 As Decimal = dR!tb1_J0177
                    ' The rate fetched for 区分コード 09 is used only in the J0139 and J0169
                    ' calculations.
                    Dim j0001 As Decimal = Refer2("基礎率", "率", "年度 = '" & nendo & "'" & " And 区分コード = 09", "")
                    ' Every block follows the same shape: the xx8 value is column 1 minus column
                    ' 5, and the xx9 value is derived per block from column 2, 7 or 8.
                    Dim j0018 As Decimal = j0011 - j0015
                    Dim j0019 As Decimal = j0012 + j0017
                    Dim j0038 As Decimal = j0031 - j0035
                    ' Ninety percent of j0038 is rounded to a whole number, formatted with digit
                    ' grouping, and implicitly converted back to a number before j0037 is added.
                    ' For example, j0031 = 1000 and j0035 = 200 give j0038 = 800 and 720 before
                    ' rounding.
                    Dim j0039 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(j0038 * 9 / 10, 0, MidpointRounding.AwayFromZero)) + j0037
                    Dim j0058 As Decimal = j0051 - j0055
                    Dim j0059 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(j0058 * 9 / 10, 0, MidpointRounding.AwayFromZero)) + j0057
                    ' The group total adds the three block differences to the J1508 and J2508
                    ' values from JISY08F22A. j0062 mirrors this for the xx9 values with J1509 and
                    ' J2509.
                    Dim j0061 As Decimal = j0018 + j1508 + j0038 + j2508 + j0058
                    Dim j0062 As Decimal = j0019 + j1509 + j0039 + j2509 + j0059
                    Dim j0078 As Decimal = j0071 - j0075
                    ' In these three blocks the xx9 value is column 2 copied unchanged, with no
                    ' column 7 added as in j0019.
                    Dim j0079 As Decimal = j0072
                    Dim j0098 As Decimal = j0091 - j0095
                    Dim j0099 As Decimal = j0092
                    Dim j0118 As Decimal = j0111 - j0115
                    Dim j0119 As Decimal = j0112
                    Dim j0121 As Decimal = j0078 + j3508 + j0098 + j4508 + j0118
                    Dim j0122 As Decimal = j0079 + j3509 + j0099 + j4509 + j0119
                    Dim j0138 As Decimal = j0131 - j0135
                    ' The 90 percent share and the rate share are each rounded on their own before
                    ' being summed, whereas j0169 rounds once over the combined factor.
                    Dim j0139_1 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(j0138 * 9 / 10, 0, MidpointRounding.AwayFromZero))
                    Dim j0139_2 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(j0138 * j0001, 0, MidpointRounding.AwayFromZero))
                    Dim j0139 As Decimal = j0139_1 + j0139_2
                    Dim j0148 As Decimal = j0141 - j0145
                    Dim j0149 As Decimal = j0142 + j0147
                    Dim j0151 As Decimal = j0138 + j0148
                    Dim j0152 As Decimal = j0139 + j0149
                    Dim j0168 As Decimal = j0161 - j0165
                    ' 0.9 is a Double literal, so this product is computed in Double rather than
                    ' Decimal. For example, j0001 = 0.1 gives a factor of 1.0, and j0168 = 500
                    ' gives 500.
                    Dim j0169 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(j0168 * (0.9 + j0001), 0, MidpointRounding.AwayFromZero))
                    Dim j0178 As Decimal = j0171 - j0175
                    Dim j0179 As Decimal = j0172 + j0177
                    Dim j0181 As Decimal = j0168 + j0178
                    Dim j0182 As Decimal = j0169 + j0179
                    ' These grand totals combine the four group totals. j0191 later becomes the
                    ' divisor for J0193.
                    Dim j0191 As Decimal = j0061 + j0121 + j0151 + j0181
                    Dim j0192 As Decimal = j0062 + j0122 + j0152 + j0182


                    ' The UPDATE is built by splicing each value into the SQL as text, using the
                    ' column layout read above.
                    SqlSTRING = "UPDATE JISY0822 SET "
                    SqlSTRING += " J0001 =  " & j0001
                    ' Arithmetic binds tighter than &, so the full difference is computed before
                    ' it is appended. The next lines recompute the same expressions as the locals,
                    ' so a formula change must be made in both places.
                    SqlSTRING += ",J0013 =  " & j0011 - j0012 - j0015 - j0016
                    SqlSTRING += ",J0018 =  " & j0011 - j0015
                    SqlSTRING += ",J0019 =  " & j0012 + j0017
                    ' J0021 through J0027 take JISY08F22A's J1501 through J1506 directly as text,
                    ' without going through a local variable.
                    SqlSTRING += ",J0021 =  " & Refer2("JISY08F22A", "J1501", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0022 =  " & Refer2("JISY08F22A", "J1502", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0023 =  " & Refer2("JISY08F22A", "J1503", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0025 =  " & Refer2("JISY08F22A", "J1504", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0026 =  " & Refer2("JISY08F22A", "J1505", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0027 =  " & Refer2("JISY08F22A", "J1506", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    ' J0028 and J0029 store the same lookup values that were added into j0061 and
                    ' j0062, so the stored parts match the stored total.
                    SqlSTRING += ",J0028 =  " & j1508
                    SqlSTRING += ",J0029 =  " & j1509
                    ' This block repeats the J0013/J0018 pattern for the 003x columns, while J0039
                    ' uses the rounded 90 percent value computed earlier.
                    SqlSTRING += ",J0033 =  " & j0031 - j0032 - j0035 - j0036
                    SqlSTRING += ",J0038 =  " & j0031 - j0035
                    SqlSTRING += ",J0039 =  " & j0039
                    SqlSTRING += ",J0041 =  " & Refer2("JISY08F22A", "J2501", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0042 =  " & Refer2("JISY08F22A", "J2502", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0043 =  " & Refer2("JISY08F22A", "J2503", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0045 =  " & Refer2("JISY08F22A", "J2504", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0046 =  " & Refer2("JISY08F22A", "J2505", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0047 =  " & Refer2("JISY08F22A", "J2506", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0048 =  " & j2508
                    SqlSTRING += ",J0049 =  " & j2509
                    SqlSTRING += ",J0053 =  " & j0051 - j0052 - j0055 - j0056
                    SqlSTRING += ",J0058 =  " & j0051 - j0055
                    SqlSTRING += ",J0059 =  " & j0059
                    ' This recomputes the j0061 and j0062 sums inline, so the written totals equal
                    ' the locals used later in j0191 and j0192.
                    SqlSTRING += ",J0061 =  " & j0018 + j1508 + j0038 + j2508 + j0058
                    SqlSTRING += ",J0062 =  " & j0019 + j1509 + j0039 + j2509 + j0059
                    SqlSTRING += ",J0073 =  " & j0071 - j0072 - j0075 - j0076
                    SqlSTRING += ",J0078 =  " & j0071 - j0075
                    SqlSTRING += ",J0079 =  " & j0072
                    ' The second group takes its lookups from J3501 through J3509 and J4501
                    ' through J4509, mirroring the first group's J15xx and J25xx columns.
                    SqlSTRING += ",J0081 =  " & Refer2("JISY08F22A", "J3501", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0082 =  " & Refer2("JISY08F22A", "J3502", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0083 =  " & Refer2("JISY08F22A", "J3503", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0085 =  " & Refer2("JISY08F22A", "J3504", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0086 =  " & Refer2("JISY08F22A", "J3505", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0088 =  " & j3508
                    SqlSTRING += ",J0089 =  " & j3509
                    SqlSTRING += ",J0093 =  " & j0091 - j0092 - j0095 - j0096
                    SqlSTRING += ",J0098 =  " & j0091 - j0095
                    SqlSTRING += ",J0099 =  " & j0092
                    SqlSTRING += ",J0101 =  " & Refer2("JISY08F22A", "J4501", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0102 =  " & Refer2("JISY08F22A", "J4502", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0103 =  " & Refer2("JISY08F22A", "J4503", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0105 =  " & Refer2("JISY08F22A", "J4504", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0106 =  " & Refer2("JISY08F22A", "J4505", "NENDO = '" & dR!tb1_NENDO & "'" & " And " & "TCD" & " = " & dR!tb1_TCD & " And " & "HCD" & " = " & dR!tb1_HCD, "")
                    SqlSTRING += ",J0108 =  " & j4508
                    SqlSTRING += ",J0109 =  " & j4509
                    SqlSTRING += ",J0113 =  " & j0111 - j0112 - j0115 - j0116
                    SqlSTRING += ",J0118 =  " & j0111 - j0115
                    SqlSTRING += ",J0119 =  " & j0112
                    SqlSTRING += ",J0121 =  " & j0078 + j3508 + j0098 + j4508 + j0118
                    SqlSTRING += ",J0122 =  " & j0079 + j3509 + j0099 + j4509 + j0119
                    ' J0139 and J0169 are the only stored values in these blocks that involve the
                    ' 基礎率 rate.
                    SqlSTRING += ",J0133 =  " & j0131 - j0132 - j0135 - j0136
                    SqlSTRING += ",J0138 =  " & j0131 - j0135
                    SqlSTRING += ",J0139 =  " & j0139
                    SqlSTRING += ",J0143 =  " & j0141 - j0142 - j0145 - j0146
                    SqlSTRING += ",J0148 =  " & j0141 - j0145
                    SqlSTRING += ",J0149 =  " & j0142 + j0147
                    SqlSTRING += ",J0151 =  " & j0138 + j0148
                    SqlSTRING += ",J0152 =  " & j0139 + j0149
                    SqlSTRING += ",J0163 =  " & j0161 - j0162 - j0165 - j0166
                    SqlSTRING += ",J0168 =  " & j0161 - j0165
                    SqlSTRING += ",J0169 =  " & j0169
                    SqlSTRING += ",J0173 =  " & j0171 - j0172 - j0175 - j0176
                    SqlSTRING += ",J0178 =  " & j0171 - j0175
                    SqlSTRING += ",J0179 =  " & j0172 + j0177
                    SqlSTRING += ",J0181 =  " & j0168 + j0178
                    SqlSTRING += ",J0182 =  " & j0169 + j0179
                    SqlSTRING += ",J0191 =  " & j0061 + j0121 + j0151 + j0181
                    SqlSTRING += ",J0192 =  " & j0062 + j0122 + j0152 + j0182
                    ' J0193 is j0192 divided by j0191, rounded to 8 places with ToEven midpoints
                    ' and formatted with 8 decimals. For example, 1 and 3 give 0.33333333. A zero
                    ' j0191 writes 0, because Decimal division by zero would throw.
                    SqlSTRING += ",J0193 =  " & If(j0191 = 0, 0, String.Format("{0:###########0.00000000}", cm.Round(j0192 / j0191, 8, MidpointRounding.ToEven)))
                    ' PKSEQ identifies the row that was read, so each read row receives exactly
                    ' one UPDATE.
                    SqlSTRING += " where PKSEQ = " & dR!tb1_PKSEQ & ";"
                    ' Each UPDATE runs as soon as its row is processed, and no transaction is
                    ' opened here. If a later row fails, earlier rows keep their new values.
                    db.ExecuteSql(SqlSTRING)
                Loop
            End If

            ' This point is reached only after the loop has finished without an exception.
            J07025更 = True

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J07025更 " & ex.Message, ex)

        Finally
            ' The reader is disposed on both success and failure, because the Finally block runs
            ' in either case.
            If dR IsNot Nothing Then dR.Dispose()
        End Try
    End Function

End Class
