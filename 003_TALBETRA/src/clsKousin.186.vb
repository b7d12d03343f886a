' Recalculates the derived columns of every JISY0814 row selected for the year and TCD in gﾈﾝﾄﾞ
' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and writes them back one row at a time. For each row it reads the stored
' input columns and fetches matching values from JISY08F42 through Refer2. It picks a rate from
' 基礎率 according to the HCD range. It then builds differences, weighted amounts, section subtotals,
' grand totals and a ratio, and issues one UPDATE keyed on PKSEQ. The shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before J07041更 is called.
Option Explicit On
Option Strict Off
Imports System.Math
Imports System.Data.SqlClient
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True after every selected row has been updated, including when no row matches. Any
    ''' failure surfaces as an exception, not as a False result. gikbn1 decides which HCD values are
    ''' processed: 0 means only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means every HCD flagged
    ''' SEL = 1 in 保険者マスタ. Any other value matches no row. None of the columns read as inputs is
    ''' also written, so running it twice on unchanged data writes the same values again.
    ''' </summary>
    Public Function J07041更(gikbn1 As Integer) As Boolean
        ' Declared outside the Try block so that the Finally block can dispose the reader whether
        ' the query succeeded or failed.
        Dim RS As OdbcDataReader = Nothing
        J07041更 = False
        ' Only some of the selected columns are read in the loop below. The aliases carry a tb1_
        ' prefix, so the reader must be indexed by "tb1_NAME" and not by the bare column name.
        Dim SQL As String = "select "
        SQL = SQL + " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL + ",tb1.NENDO as tb1_NENDO"
        SQL = SQL + ",tb1.TUKI as tb1_TUKI"
        SQL = SQL + ",tb1.TCD as tb1_TCD"
        SQL = SQL + ",tb1.HCD as tb1_HCD"
        SQL = SQL + ",tb1.DIV as tb1_DIV"
        SQL = SQL + ",tb1.CHKKEY as tb1_CHKKEY"
        SQL = SQL + ",tb1.J0001 as tb1_J0001"
        SQL = SQL + ",tb1.J0011 as tb1_J0011"
        SQL = SQL + ",tb1.J0012 as tb1_J0012"
        SQL = SQL + ",tb1.J0013 as tb1_J0013"
        SQL = SQL + ",tb1.J0015 as tb1_J0015"
        SQL = SQL + ",tb1.J0016 as tb1_J0016"
        SQL = SQL + ",tb1.J0017 as tb1_J0017"
        SQL = SQL + ",tb1.J0018 as tb1_J0018"
        SQL = SQL + ",tb1.J0019 as tb1_J0019"
        SQL = SQL + ",tb1.J0021 as tb1_J0021"
        SQL = SQL + ",tb1.J0022 as tb1_J0022"
        SQL = SQL + ",tb1.J0023 as tb1_J0023"
        SQL = SQL + ",tb1.J0025 as tb1_J0025"
        SQL = SQL + ",tb1.J0026 as tb1_J0026"
        SQL = SQL + ",tb1.J0027 as tb1_J0027"
        SQL = SQL + ",tb1.J0028 as tb1_J0028"
        SQL = SQL + ",tb1.J0029 as tb1_J0029"
        SQL = SQL + ",tb1.J0031 as tb1_J0031"
        SQL = SQL + ",tb1.J0032 as tb1_J0032"
        SQL = SQL + ",tb1.J0033 as tb1_J0033"
        SQL = SQL + ",tb1.J0035 as tb1_J0035"
        SQL = SQL + ",tb1.J0036 as tb1_J0036"
        SQL = SQL + ",tb1.J0037 as tb1_J0037"
        SQL = SQL + ",tb1.J0038 as tb1_J0038"
        SQL = SQL + ",tb1.J0039 as tb1_J0039"
        SQL = SQL + ",tb1.J0041 as tb1_J0041"
        SQL = SQL + ",tb1.J0042 as tb1_J0042"
        SQL = SQL + ",tb1.J0043 as tb1_J0043"
        SQL = SQL + ",tb1.J0045 as tb1_J0045"
        SQL = SQL + ",tb1.J0046 as tb1_J0046"
        SQL = SQL + ",tb1.J0047 as tb1_J0047"
        SQL = SQL + ",tb1.J0048 as tb1_J0048"
        SQL = SQL + ",tb1.J0049 as tb1_J0049"
        SQL = SQL + ",tb1.J0051 as tb1_J0051"
        SQL = SQL + ",tb1.J0052 as tb1_J0052"
        SQL = SQL + ",tb1.J0053 as tb1_J0053"
        SQL = SQL + ",tb1.J0055 as tb1_J0055"
        SQL = SQL + ",tb1.J0056 as tb1_J0056"
        SQL = SQL + ",tb1.J0057 as tb1_J0057"
        SQL = SQL + ",tb1.J0058 as tb1_J0058"
        SQL = SQL + ",tb1.J0059 as tb1_J0059"
        SQL = SQL + ",tb1.J0061 as tb1_J0061"
        SQL = SQL + ",tb1.J0062 as tb1_J0062"
        SQL = SQL + ",tb1.J0063 as tb1_J0063"
        SQL = SQL + ",tb1.J0071 as tb1_J0071"
        SQL = SQL + ",tb1.J0072 as tb1_J0072"
        SQL = SQL + ",tb1.J0073 as tb1_J0073"
        SQL = SQL + ",tb1.J0075 as tb1_J0075"
        SQL = SQL + ",tb1.J0076 as tb1_J0076"
        SQL = SQL + ",tb1.J0078 as tb1_J0078"
        SQL = SQL + ",tb1.J0079 as tb1_J0079"
        SQL = SQL + ",tb1.J0081 as tb1_J0081"
        SQL = SQL + ",tb1.J0082 as tb1_J0082"
        SQL = SQL + ",tb1.J0083 as tb1_J0083"
        SQL = SQL + ",tb1.J0085 as tb1_J0085"
        SQL = SQL + ",tb1.J0086 as tb1_J0086"
        SQL = SQL + ",tb1.J0088 as tb1_J0088"
        SQL = SQL + ",tb1.J0089 as tb1_J0089"
        SQL = SQL + ",tb1.J0091 as tb1_J0091"
        SQL = SQL + ",tb1.J0092 as tb1_J0092"
        SQL = SQL + ",tb1.J0093 as tb1_J0093"
        SQL = SQL + ",tb1.J0095 as tb1_J0095"
        SQL = SQL + ",tb1.J0096 as tb1_J0096"
        SQL = SQL + ",tb1.J0098 as tb1_J0098"
        SQL = SQL + ",tb1.J0099 as tb1_J0099"
        SQL = SQL + ",tb1.J0101 as tb1_J0101"
        SQL = SQL + ",tb1.J0102 as tb1_J0102"
        SQL = SQL + ",tb1.J0103 as tb1_J0103"
        SQL = SQL + ",tb1.J0105 as tb1_J0105"
        SQL = SQL + ",tb1.J0106 as tb1_J0106"
        SQL = SQL + ",tb1.J0108 as tb1_J0108"
        SQL = SQL + ",tb1.J0109 as tb1_J0109"
        SQL = SQL + ",tb1.J0111 as tb1_J0111"
        SQL = SQL + ",tb1.J0112 as tb1_J0112"
        SQL = SQL + ",tb1.J0113 as tb1_J0113"
        SQL = SQL + ",tb1.J0115 as tb1_J0115"
        SQL = SQL + ",tb1.J0116 as tb1_J0116"
        SQL = SQL + ",tb1.J0118 as tb1_J0118"
        SQL = SQL + ",tb1.J0119 as tb1_J0119"
        SQL = SQL + ",tb1.J0121 as tb1_J0121"
        SQL = SQL + ",tb1.J0122 as tb1_J0122"
        SQL = SQL + ",tb1.J0123 as tb1_J0123"
        SQL = SQL + ",tb1.J0131 as tb1_J0131"
        SQL = SQL + ",tb1.J0132 as tb1_J0132"
        SQL = SQL + ",tb1.J0133 as tb1_J0133"
        SQL = SQL + ",tb1.J0135 as tb1_J0135"
        SQL = SQL + ",tb1.J0136 as tb1_J0136"
        SQL = SQL + ",tb1.J0137 as tb1_J0137"
        SQL = SQL + ",tb1.J0138 as tb1_J0138"
        SQL = SQL + ",tb1.J0139 as tb1_J0139"
        SQL = SQL + ",tb1.J0141 as tb1_J0141"
        SQL = SQL + ",tb1.J0142 as tb1_J0142"
        SQL = SQL + ",tb1.J0143 as tb1_J0143"
        SQL = SQL + ",tb1.J0145 as tb1_J0145"
        SQL = SQL + ",tb1.J0146 as tb1_J0146"
        SQL = SQL + ",tb1.J0147 as tb1_J0147"
        SQL = SQL + ",tb1.J0148 as tb1_J0148"
        SQL = SQL + ",tb1.J0149 as tb1_J0149"
        SQL = SQL + ",tb1.J0151 as tb1_J0151"
        SQL = SQL + ",tb1.J0152 as tb1_J0152"
        SQL = SQL + ",tb1.J0161 as tb1_J0161"
        SQL = SQL + ",tb1.J0162 as tb1_J0162"
        SQL = SQL + ",tb1.J0163 as tb1_J0163"
        SQL = SQL + ",tb1.J0165 as tb1_J0165"
        SQL = SQL + ",tb1.J0166 as tb1_J0166"
        SQL = SQL + ",tb1.J0167 as tb1_J0167"
        SQL = SQL + ",tb1.J0168 as tb1_J0168"
        SQL = SQL + ",tb1.J0169 as tb1_J0169"
        SQL = SQL + ",tb1.J0171 as tb1_J0171"
        SQL = SQL + ",tb1.J0172 as tb1_J0172"
        SQL = SQL + ",tb1.J0173 as tb1_J0173"
        SQL = SQL + ",tb1.J0175 as tb1_J0175"
        SQL = SQL + ",tb1.J0176 as tb1_J0176"
        SQL = SQL + ",tb1.J0177 as tb1_J0177"
        SQL = SQL + ",tb1.J0178 as tb1_J0178"
        SQL = SQL + ",tb1.J0179 as tb1_J0179"
        SQL = SQL + ",tb1.J0181 as tb1_J0181"
        SQL = SQL + ",tb1.J0182 as tb1_J0182"
        SQL = SQL + ",tb1.J0191 as tb1_J0191"
        SQL = SQL + ",tb1.J0192 as tb1_J0192"
        SQL = SQL + ",tb1.J0193 as tb1_J0193"
        SQL = SQL + " from JISY0814 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as unquoted
        ' numbers. The filter values come from class-level state rather than parameters, so they
        ' must already hold the intended year and TCD.
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        SQL = SQL + "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        SQL = SQL + "  and  ("
        ' gikbn1 is written into the SQL as a literal, so the database itself chooses the branch.
        ' With 0, the first group applies (HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ). With 1, the second group
        ' applies. The two groups are joined by OR, so at most one of them can be true for a given
        ' gikbn1.
        SQL = SQL + "(tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        SQL = SQL + " or ("
        ' Correlated subquery: it reads the SEL flag of the 保険者マスタ row with the same TCD and HCD
        ' as the current JISY0814 row, and keeps the row only when that flag is 1.
        SQL = SQL + " (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1"
        SQL = SQL + "))"

        ' Restricts every mode to HCD 1 through 887, which is the range that the rate selection
        ' below distinguishes.
        SQL = SQL + "  and  tb1.HCD between 001 and 887 "

        Try
            Dim USQL As String
            ' The reader stays open for the whole loop, and each UPDATE is issued while it is
            ' still positioned on the row being processed.
            RS = db.ExecuteSql2(SQL)
            ' If no row matches, the loop is skipped entirely and the method still reaches the
            ' True result.
            If RS.HasRows Then
                Do While RS.Read()
                    ' Under Option Strict Off each field is converted implicitly. A DBNull in any
                    ' of these columns makes the conversion throw, which ends the whole run
                    ' through the Catch block; rows already updated stay updated.
                    Dim J0001_NENDO As Date = RS("tb1_NENDO")
                    Dim J0001_HCD As Decimal = RS("tb1_HCD")
                    Dim J0011 As Decimal = RS("tb1_J0011")
                    Dim J0012 As Decimal = RS("tb1_J0012")
                    Dim J0015 As Decimal = RS("tb1_J0015")
                    Dim J0016 As Decimal = RS("tb1_J0016")
                    Dim J0017 As Decimal = RS("tb1_J0017")
                    ' Each Refer2 call passes the table, the column and a condition built from the
                    ' current row's NENDO, TCD and HCD. TUKI and DIV are not part of the
                    ' condition, so rows that differ only in those columns receive the same
                    ' JISY08F42 values.
                    Dim J1502 As Decimal = Refer2("JISY08F42", "J1502", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J1506 As Decimal = Refer2("JISY08F42", "J1506", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J1508 As Decimal = Refer2("JISY08F42", "J1508", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J1509 As Decimal = Refer2("JISY08F42", "J1509", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J0031 As Decimal = RS("tb1_J0031")
                    Dim J0032 As Decimal = RS("tb1_J0032")
                    Dim J0035 As Decimal = RS("tb1_J0035")
                    Dim J0036 As Decimal = RS("tb1_J0036")
                    Dim J0037 As Decimal = RS("tb1_J0037")
                    Dim J2502 As Decimal = Refer2("JISY08F42", "J2502", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J2506 As Decimal = Refer2("JISY08F42", "J2506", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J2508 As Decimal = Refer2("JISY08F42", "J2508", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J2509 As Decimal = Refer2("JISY08F42", "J2509", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J0051 As Decimal = RS("tb1_J0051")
                    Dim J0052 As Decimal = RS("tb1_J0052")
                    Dim J0055 As Decimal = RS("tb1_J0055")
                    Dim J0056 As Decimal = RS("tb1_J0056")
                    Dim J0057 As Decimal = RS("tb1_J0057")
                    Dim J0071 As Decimal = RS("tb1_J0071")
                    Dim J0072 As Decimal = RS("tb1_J0072")
                    Dim J0075 As Decimal = RS("tb1_J0075")
                    Dim J0076 As Decimal = RS("tb1_J0076")
                    Dim J3502 As Decimal = Refer2("JISY08F42", "J3502", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J3508 As Decimal = Refer2("JISY08F42", "J3508", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J3509 As Decimal = Refer2("JISY08F42", "J3509", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J0091 As Decimal = RS("tb1_J0091")
                    Dim J0092 As Decimal = RS("tb1_J0092")
                    Dim J0095 As Decimal = RS("tb1_J0095")
                    Dim J0096 As Decimal = RS("tb1_J0096")
                    Dim J4502 As Decimal = Refer2("JISY08F42", "J4502", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J4508 As Decimal = Refer2("JISY08F42", "J4508", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J4509 As Decimal = Refer2("JISY08F42", "J4509", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    Dim J0111 As Decimal = RS("tb1_J0111")
                    Dim J0112 As Decimal = RS("tb1_J0112")
                    Dim J0115 As Decimal = RS("tb1_J0115")
                    Dim J0116 As Decimal = RS("tb1_J0116")
                    Dim J0131 As Decimal = RS("tb1_J0131")
                    Dim J0132 As Decimal = RS("tb1_J0132")
                    Dim J0135 As Decimal = RS("tb1_J0135")
                    Dim J0136 As Decimal = RS("tb1_J0136")
                    Dim J0141 As Decimal = RS("tb1_J0141")
                    Dim J0142 As Decimal = RS("tb1_J0142")
                    Dim J0145 As Decimal = RS("tb1_J0145")
                    Dim J0146 As Decimal = RS("tb1_J0146")
                    Dim J0147 As Decimal = RS("tb1_J0147")
                    Dim J0161 As Decimal = RS("tb1_J0161")
                    Dim J0162 As Decimal = RS("tb1_J0162")
                    Dim J0165 As Decimal = RS("tb1_J0165")
                    Dim J0166 As Decimal = RS("tb1_J0166")
                    Dim J0171 As Decimal = RS("tb1_J0171")
                    Dim J0172 As Decimal = RS("tb1_J0172")
                    Dim J0175 As Decimal = RS("tb1_J0175")
                    Dim J0176 As Decimal = RS("tb1_J0176")
                    Dim J0177 As Decimal = RS("tb1_J0177")

                    Dim J0001_RATE As Decimal
                    ' The rate depends only on the HCD range. HCD 1–299 reads 率 with 区分コード 09, and
                    ' HCD 300–887 reads 率 with 区分コード 13, both for this row's year. Any other HCD
                    ' gets 0, which removes the rate term from J0139 and J0169.
                    If J0001_HCD >= 1 And J0001_HCD <= 299 Then
                        J0001_RATE = Refer2("基礎率", "率", "年度 = '" & J0001_NENDO & "' And 区分コード = 09", "")
                    ElseIf J0001_HCD >= 300 And J0001_HCD <= 887 Then
                        J0001_RATE = Refer2("基礎率", "率", "年度 = '" & J0001_NENDO & "' And 区分コード = 13", "")
                    Else
                        J0001_RATE = 0
                    End If

                    ' These local totals are reused in the section subtotals below. The UPDATE
                    ' recomputes J0018 and J0019 from the same inputs, so both values always
                    ' agree.
                    Dim J0018 As Decimal = J0011 - J0015
                    Dim J0019 As Decimal = J0012 + J0017

                    Dim J0038 As Decimal = J0031 - J0035
                    ' Eight tenths of the difference is passed through cm.Round and the format
                    ' string, then J0037 is added. For example, J0031 = 1000 and J0035 = 200 give
                    ' J0038 = 800, and 800 × 8 / 10 = 640. With J0037 = 50, J0039 becomes 690. The
                    ' format inserts group separators, which CDbl parses back under the current
                    ' culture.
                    Dim J0039 As Decimal = CDbl(String.Format("{0:###,###,###,##0}", cm.Round((J0038 * 8) / 10, 0, 1))) + J0037
                    Dim J0058 As Decimal = J0051 - J0055
                    Dim J0059 As Decimal = CDbl(String.Format("{0:###,###,###,##0}", cm.Round((J0058 * 8) / 10, 0, 1))) + J0057

                    ' First section subtotal: the differences from the 1x, 3x and 5x groups plus
                    ' the J1508 and J2508 lookups. J0062 totals the matching second amounts
                    ' together with J1509 and J2509.
                    Dim J0061 As Decimal = J0018 + J1508 + J0038 + J2508 + J0058
                    Dim J0062 As Decimal = J0019 + J1509 + J0039 + J2509 + J0059
                    Dim J0078 As Decimal = J0071 - J0075
                    Dim J0079 As Decimal = J0072
                    Dim J0098 As Decimal = J0091 - J0095
                    Dim J0099 As Decimal = J0092
                    Dim J0118 As Decimal = J0111 - J0115
                    Dim J0119 As Decimal = J0112
                    ' Second section subtotal. It follows the same pattern as J0061, but the 7x,
                    ' 9x and 11x second amounts are taken straight from J0072, J0092 and J0112
                    ' with nothing added.
                    Dim J0121 As Decimal = J0078 + J3508 + J0098 + J4508 + J0118
                    Dim J0122 As Decimal = J0079 + J3509 + J0099 + J4509 + J0119

                    Dim J0138 As Decimal = J0131 - J0135
                    ' J0139 is the sum of two separately formatted parts: eight tenths of J0138
                    ' and J0138 times the rate. For example, J0138 = 1000 and a rate of 0.05 give
                    ' 800 + 50 = 850. Each part passes through cm.Round before the two are added.
                    Dim J0139A As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round((J0138 * 8) / 10, 0, 1)))
                    Dim J0139B As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(J0138 * J0001_RATE, 0, 1)))
                    Dim J0139 As Decimal = J0139A + J0139B
                    Dim J0148 As Decimal = J0141 - J0145
                    Dim J0149 As Decimal = J0142 + J0147
                    Dim J0151 As Decimal = J0138 + J0148
                    Dim J0152 As Decimal = J0139 + J0149
                    Dim J0168 As Decimal = J0161 - J0165
                    ' Unlike J0139, the factor 0.8 plus the rate is applied in a single step. For
                    ' example, J0168 = 1000 and a rate of 0.05 give 1000 × 0.85 = 850. Because 0.8
                    ' is a Double literal, the product is computed as Double before CDec.
                    Dim J0169 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(J0168 * (0.8 + J0001_RATE), 0, 1)))
                    Dim J0178 As Decimal = J0171 - J0175
                    Dim J0179 As Decimal = J0172 + J0177
                    Dim J0181 As Decimal = J0168 + J0178
                    Dim J0182 As Decimal = J0169 + J0179
                    ' Grand totals over the four section subtotals. J0191 becomes the divisor of
                    ' the ratio written to J0193.
                    Dim J0191 As Decimal = J0061 + J0121 + J0151 + J0181
                    Dim J0192 As Decimal = J0062 + J0122 + J0152 + J0182

                    ' Values are concatenated directly into the statement. Arithmetic binds
                    ' tighter than &, so an expression such as J0011 - J0012 - J0015 - J0016 is
                    ' evaluated as a number before it is appended. For example, 1000 - 300 - 200 -
                    ' 100 appends 400.
                    USQL = "UPDATE JISY0814 SET "
                    USQL += " J0001 =  " & J0001_RATE
                    USQL += ",J0013 =  " & J0011 - J0012 - J0015 - J0016
                    USQL += ",J0018 =  " & J0011 - J0015
                    USQL += ",J0019 =  " & J0012 + J0017
                    ' The JISY08F42 lookups are copied into the row column by column. J1501–J1503
                    ' go to J0021–J0023, J1504–J1506 go to J0025–J0027, and J1508–J1509 go to
                    ' J0028–J0029. The 25xx, 35xx and 45xx lookups below follow the same offsets
                    ' into J004x, J008x and J010x.
                    USQL += ",J0021 =  " & Refer2("JISY08F42", "J1501", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0022 =  " & J1502
                    USQL += ",J0023 =  " & Refer2("JISY08F42", "J1503", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0025 =  " & Refer2("JISY08F42", "J1504", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0026 =  " & Refer2("JISY08F42", "J1505", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0027 =  " & J1506
                    USQL += ",J0028 =  " & J1508
                    USQL += ",J0029 =  " & J1509
                    USQL += ",J0033 =  " & J0031 - J0032 - J0035 - J0036
                    USQL += ",J0038 =  " & J0031 - J0035
                    USQL += ",J0039 =  " & J0039
                    USQL += ",J0041 =  " & Refer2("JISY08F42", "J2501", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0042 =  " & J2502
                    USQL += ",J0043 =  " & Refer2("JISY08F42", "J2503", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0045 =  " & Refer2("JISY08F42", "J2504", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0046 =  " & Refer2("JISY08F42", "J2505", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0047 =  " & J2506
                    USQL += ",J0048 =  " & J2508
                    USQL += ",J0049 =  " & J2509
                    USQL += ",J0053 =  " & J0051 - J0052 - J0055 - J0056
                    USQL += ",J0058 =  " & J0051 - J0055
                    USQL += ",J0059 =  " & J0059
                    USQL += ",J0061 =  " & J0018 + J1508 + J0038 + J2508 + J0058
                    USQL += ",J0062 =  " & J0019 + J1509 + J0039 + J2509 + J0059
                    ' Set only for HCD 1–299; otherwise it is 0. For example, J1502 = 100, J1506 =
                    ' 20, J1509 = 30, J2502 = 50, J2506 = 0 and J2509 = 10 give (100 + 20 - 30) +
                    ' (50 + 0 - 10) = 130.
                    USQL += ",J0063 =  " & If(J0001_HCD >= 1 And J0001_HCD <= 299, (J1502 + J1506 - J1509) + (J2502 + J2506 - J2509), 0)
                    USQL += ",J0073 =  " & J0071 - J0072 - J0075 - J0076
                    USQL += ",J0078 =  " & J0071 - J0075
                    USQL += ",J0079 =  " & J0072
                    USQL += ",J0081 =  " & Refer2("JISY08F42", "J3501", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0082 =  " & J3502
                    USQL += ",J0083 =  " & Refer2("JISY08F42", "J3503", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0085 =  " & Refer2("JISY08F42", "J3504", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0086 =  " & Refer2("JISY08F42", "J3505", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0088 =  " & J3508
                    USQL += ",J0089 =  " & J3509
                    USQL += ",J0093 =  " & J0091 - J0092 - J0095 - J0096
                    USQL += ",J0098 =  " & J0091 - J0095
                    USQL += ",J0099 =  " & J0092
                    USQL += ",J0101 =  " & Refer2("JISY08F42", "J4501", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0102 =  " & J4502
                    USQL += ",J0103 =  " & Refer2("JISY08F42", "J4503", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0105 =  " & Refer2("JISY08F42", "J4504", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0106 =  " & Refer2("JISY08F42", "J4505", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD"), "")
                    USQL += ",J0108 =  " & J4508
                    USQL += ",J0109 =  " & J4509
                    USQL += ",J0113 =  " & J0111 - J0112 - J0115 - J0116
                    USQL += ",J0118 =  " & J0111 - J0115
                    USQL += ",J0119 =  " & J0112
                    USQL += ",J0121 =  " & J0078 + J3508 + J0098 + J4508 + J0118
                    USQL += ",J0122 =  " & J0079 + J3509 + J0099 + J4509 + J0119
                    ' Also limited to HCD 1–299, but without the 06 terms. For example, J3502 =
                    ' 80, J3509 = 20, J4502 = 40 and J4509 = 10 give 60 + 30 = 90.
                    USQL += ",J0123 =  " & If(J0001_HCD >= 1 And J0001_HCD <= 299, (J3502 - J3509) + (J4502 - J4509), 0)
                    USQL += ",J0133 =  " & J0131 - J0132 - J0135 - J0136
                    USQL += ",J0138 =  " & J0131 - J0135
                    USQL += ",J0139 =  " & J0139
                    USQL += ",J0143 =  " & J0141 - J0142 - J0145 - J0146
                    USQL += ",J0148 =  " & J0141 - J0145
                    USQL += ",J0149 =  " & J0142 + J0147
                    USQL += ",J0151 =  " & J0138 + J0148
                    USQL += ",J0152 =  " & J0139 + J0149
                    USQL += ",J0163 =  " & J0161 - J0162 - J0165 - J0166
                    USQL += ",J0168 =  " & J0161 - J0165
                    USQL += ",J0169 =  " & J0169
                    USQL += ",J0173 =  " & J0171 - J0172 - J0175 - J0176
                    USQL += ",J0178 =  " & J0171 - J0175
                    USQL += ",J0179 =  " & J0172 + J0177
                    USQL += ",J0181 =  " & J0168 + J0178
                    USQL += ",J0182 =  " & J0169 + J0179
                    USQL += ",J0191 =  " & J0061 + J0121 + J0151 + J0181
                    USQL += ",J0192 =  " & J0062 + J0122 + J0152 + J0182
                    ' The ratio of J0192 to J0191 is passed through cm.Round with 8 places and
                    ' written with eight decimals. For example, 3000 / 4000 is written as
                    ' 0.75000000. When J0191 is 0, the division is skipped and 0 is written
                    ' instead.
                    USQL += ",J0193 =  " & If(J0191 = 0, 0, String.Format("{0:###########0.00000000}", cm.Round(J0192 / J0191, 8, 0)))
                    ' PKSEQ from the current reader row identifies exactly the row whose inputs
                    ' were used for the calculation.
                    USQL += " where PKSEQ = " & RS("tb1_PKSEQ") & ";"
                    ' One UPDATE is issued per row inside the read loop, so each row is written
                    ' before the next row is read.
                    db.ExecuteSql(USQL)
                Loop
            End If
            ' Only reached after the loop finishes without an exception. Exit Function returns at
            ' once, and the Finally block still runs.
            J07041更 = True
            Exit Function
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so callers can tell which recalculation failed.
            Throw New Exception("J07041更 " + ex.Message, ex)
        Finally
            ' Disposes the reader on both the success path and the failure path. RS is still
            ' Nothing if ExecuteSql2 threw before returning a reader.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try
    End Function

End Class
