' Recomputes the derived, subtotal and grand-total columns of JISY0813 rows for the current year
' and prefecture code, one row at a time. J07031更 selects the rows and reads base figures from
' each. It pulls matching figures from JISY08F32 and a rate from 基礎率 through Refer2, derives the
' totals in locals, and writes them back with one UPDATE per row keyed on PKSEQ. Which rows are
' selected depends on the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which the caller
' must have set. Data access goes through db and rounding through cm.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks the selection mode. With 0 only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is updated, and with 1
    ''' every insurer whose 保険者マスタ row has SEL = 1 is updated. Any other value matches no rows.
    ''' Returns True once every selected row has been updated, and any failure is rethrown rather
    ''' than returned as False.
    ''' </summary>
    Public Function J07031更(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it even when the query or an
        ' update throws.
        Dim myReader As OdbcDataReader = Nothing
        ' Becomes True only after the loop completes. When an exception escapes, the Catch
        ' rethrows it, so a caller never actually receives False.
        Dim flag As Boolean = False
        Dim strSQL As String = ""

        ' Every column is aliased with a tb1_ prefix, and the loop reads values only by these
        ' aliases. Renaming a column here therefore means renaming its myReader lookup as well.
        strSQL = "select "
        strSQL = strSQL + " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL + ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL + ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL + ",tb1.TCD as tb1_TCD"
        strSQL = strSQL + ",tb1.HCD as tb1_HCD"
        strSQL = strSQL + ",tb1.DIV as tb1_DIV"
        strSQL = strSQL + ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL + ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL + ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL + ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL + ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL + ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL + ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL + ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL + ",tb1.J0018 as tb1_J0018"
        strSQL = strSQL + ",tb1.J0019 as tb1_J0019"
        strSQL = strSQL + ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL + ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL + ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL + ",tb1.J0025 as tb1_J0025"
        strSQL = strSQL + ",tb1.J0026 as tb1_J0026"
        strSQL = strSQL + ",tb1.J0027 as tb1_J0027"
        strSQL = strSQL + ",tb1.J0028 as tb1_J0028"
        strSQL = strSQL + ",tb1.J0029 as tb1_J0029"
        strSQL = strSQL + ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL + ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL + ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL + ",tb1.J0035 as tb1_J0035"
        strSQL = strSQL + ",tb1.J0036 as tb1_J0036"
        strSQL = strSQL + ",tb1.J0037 as tb1_J0037"
        strSQL = strSQL + ",tb1.J0038 as tb1_J0038"
        strSQL = strSQL + ",tb1.J0039 as tb1_J0039"
        strSQL = strSQL + ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL + ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL + ",tb1.J0043 as tb1_J0043"
        strSQL = strSQL + ",tb1.J0045 as tb1_J0045"
        strSQL = strSQL + ",tb1.J0046 as tb1_J0046"
        strSQL = strSQL + ",tb1.J0047 as tb1_J0047"
        strSQL = strSQL + ",tb1.J0048 as tb1_J0048"
        strSQL = strSQL + ",tb1.J0049 as tb1_J0049"
        strSQL = strSQL + ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL + ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL + ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL + ",tb1.J0055 as tb1_J0055"
        strSQL = strSQL + ",tb1.J0056 as tb1_J0056"
        strSQL = strSQL + ",tb1.J0057 as tb1_J0057"
        strSQL = strSQL + ",tb1.J0058 as tb1_J0058"
        strSQL = strSQL + ",tb1.J0059 as tb1_J0059"
        strSQL = strSQL + ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL + ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL + ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL + ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL + ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL + ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL + ",tb1.J0075 as tb1_J0075"
        strSQL = strSQL + ",tb1.J0076 as tb1_J0076"
        strSQL = strSQL + ",tb1.J0078 as tb1_J0078"
        strSQL = strSQL + ",tb1.J0079 as tb1_J0079"
        strSQL = strSQL + ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL + ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL + ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL + ",tb1.J0085 as tb1_J0085"
        strSQL = strSQL + ",tb1.J0086 as tb1_J0086"
        strSQL = strSQL + ",tb1.J0088 as tb1_J0088"
        strSQL = strSQL + ",tb1.J0089 as tb1_J0089"
        strSQL = strSQL + ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL + ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL + ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL + ",tb1.J0095 as tb1_J0095"
        strSQL = strSQL + ",tb1.J0096 as tb1_J0096"
        strSQL = strSQL + ",tb1.J0098 as tb1_J0098"
        strSQL = strSQL + ",tb1.J0099 as tb1_J0099"
        strSQL = strSQL + ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL + ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL + ",tb1.J0103 as tb1_J0103"
        strSQL = strSQL + ",tb1.J0105 as tb1_J0105"
        strSQL = strSQL + ",tb1.J0106 as tb1_J0106"
        strSQL = strSQL + ",tb1.J0108 as tb1_J0108"
        strSQL = strSQL + ",tb1.J0109 as tb1_J0109"
        strSQL = strSQL + ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL + ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL + ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL + ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL + ",tb1.J0116 as tb1_J0116"
        strSQL = strSQL + ",tb1.J0118 as tb1_J0118"
        strSQL = strSQL + ",tb1.J0119 as tb1_J0119"
        strSQL = strSQL + ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL + ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL + ",tb1.J0123 as tb1_J0123"
        strSQL = strSQL + ",tb1.J0131 as tb1_J0131"
        strSQL = strSQL + ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL + ",tb1.J0133 as tb1_J0133"
        strSQL = strSQL + ",tb1.J0135 as tb1_J0135"
        strSQL = strSQL + ",tb1.J0136 as tb1_J0136"
        strSQL = strSQL + ",tb1.J0137 as tb1_J0137"
        strSQL = strSQL + ",tb1.J0138 as tb1_J0138"
        strSQL = strSQL + ",tb1.J0139 as tb1_J0139"
        strSQL = strSQL + ",tb1.J0141 as tb1_J0141"
        strSQL = strSQL + ",tb1.J0142 as tb1_J0142"
        strSQL = strSQL + ",tb1.J0143 as tb1_J0143"
        strSQL = strSQL + ",tb1.J0145 as tb1_J0145"
        strSQL = strSQL + ",tb1.J0146 as tb1_J0146"
        strSQL = strSQL + ",tb1.J0147 as tb1_J0147"
        strSQL = strSQL + ",tb1.J0148 as tb1_J0148"
        strSQL = strSQL + ",tb1.J0149 as tb1_J0149"
        strSQL = strSQL + ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL + ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL + ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL + ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL + ",tb1.J0163 as tb1_J0163"
        strSQL = strSQL + ",tb1.J0165 as tb1_J0165"
        strSQL = strSQL + ",tb1.J0166 as tb1_J0166"
        strSQL = strSQL + ",tb1.J0167 as tb1_J0167"
        strSQL = strSQL + ",tb1.J0168 as tb1_J0168"
        strSQL = strSQL + ",tb1.J0169 as tb1_J0169"
        strSQL = strSQL + ",tb1.J0171 as tb1_J0171"
        strSQL = strSQL + ",tb1.J0172 as tb1_J0172"
        strSQL = strSQL + ",tb1.J0173 as tb1_J0173"
        strSQL = strSQL + ",tb1.J0175 as tb1_J0175"
        strSQL = strSQL + ",tb1.J0176 as tb1_J0176"
        strSQL = strSQL + ",tb1.J0177 as tb1_J0177"
        strSQL = strSQL + ",tb1.J0178 as tb1_J0178"
        strSQL = strSQL + ",tb1.J0179 as tb1_J0179"
        strSQL = strSQL + ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL + ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL + ",tb1.J0191 as tb1_J0191"
        strSQL = strSQL + ",tb1.J0192 as tb1_J0192"
        strSQL = strSQL + ",tb1.J0193 as tb1_J0193"
        strSQL = strSQL + " from JISY0813 as tb1"
        ' NENDO is compared as a quoted literal and TCD as a bare number, both inlined from the
        ' shared values.
        strSQL = strSQL + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL + " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " "
        ' The mode value is inlined into both branches. With gikbn1 = 0 the text becomes (HCD = n
        ' and 0 = 0) or (... = 1 and 0 = 1), so only the first branch can hold, and with 1 only
        ' the second can. The subquery yields NULL when 保険者マスタ has no row for the TCD/HCD pair,
        ' which excludes that row in mode 1.
        strSQL = strSQL + " and " + " (" + "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & "  and   " & gikbn1 & " = 0) or ( " + "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)" + "  = 1  and   " & gikbn1 & "= 1))"
        ' 001 is simply the number 1, so the range is 1–887. Every selected row therefore falls
        ' into one of the two rate bands used for J0001 below.
        strSQL = strSQL + "  and  tb1.HCD between 001 and 887 "

        Try

            ' ExecuteSql2 hands back an open reader. The per-row UPDATEs below are sent through db
            ' while this reader is still being read.
            myReader = db.ExecuteSql2(strSQL)

            ' With no matching rows nothing is written, and the method still returns True.
            If (myReader.HasRows = True) Then
                Do While (myReader.Read = True)

                    ' Each value is converted implicitly from the reader's object. A NULL in any
                    ' of these columns makes the conversion throw, which ends the whole run
                    ' through the Catch, and rows already updated before it are not undone by this
                    ' method.
                    Dim tb1_NENDO As Date = myReader("tb1_NENDO")
                    Dim tb1_HCD As Decimal = myReader("tb1_HCD")
                    Dim tb1_J0011 As Decimal = myReader("tb1_J0011")
                    Dim tb1_J0012 As Decimal = myReader("tb1_J0012")
                    Dim tb1_J0015 As Decimal = myReader("tb1_J0015")
                    Dim tb1_J0016 As Decimal = myReader("tb1_J0016")
                    Dim tb1_J0017 As Decimal = myReader("tb1_J0017")

                    ' Refer2 looks up one JISY08F32 column for the same year, TCD and HCD as the
                    ' current row. Each row issues 30 such lookups: 14 in these blocks and 16 more
                    ' inline in the UPDATE text. Together with one 基礎率 lookup, this makes the
                    ' per-row cost grow with the number of lookup columns.
                    Dim tb1_01502 As Decimal = Refer2("JISY08F32", "J1502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    Dim tb1_01506 As Decimal = Refer2("JISY08F32", "J1506", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    Dim tb1_01508 As Decimal = Refer2("JISY08F32", "J1508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    Dim tb1_01509 As Decimal = Refer2("JISY08F32", "J1509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")

                    Dim tb1_J0031 As Decimal = myReader("tb1_J0031")
                    Dim tb1_J0032 As Decimal = myReader("tb1_J0032")
                    Dim tb1_J0035 As Decimal = myReader("tb1_J0035")
                    Dim tb1_J0036 As Decimal = myReader("tb1_J0036")
                    Dim tb1_J0037 As Decimal = myReader("tb1_J0037")

                    ' Group 2 mirrors group 1: the 02, 06, 08 and 09 figures are kept in locals
                    ' because the totals and J0063 reuse them.
                    Dim tb1_02502 As Decimal = Refer2("JISY08F32", "J2502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    Dim tb1_02506 As Decimal = Refer2("JISY08F32", "J2506", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    Dim tb1_02508 As Decimal = Refer2("JISY08F32", "J2508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    Dim tb1_02509 As Decimal = Refer2("JISY08F32", "J2509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")

                    Dim tb1_J0051 As Decimal = myReader("tb1_J0051")
                    Dim tb1_J0052 As Decimal = myReader("tb1_J0052")
                    Dim tb1_J0055 As Decimal = myReader("tb1_J0055")
                    Dim tb1_J0056 As Decimal = myReader("tb1_J0056")
                    Dim tb1_J0057 As Decimal = myReader("tb1_J0057")
                    Dim tb1_J0071 As Decimal = myReader("tb1_J0071")
                    Dim tb1_J0072 As Decimal = myReader("tb1_J0072")
                    Dim tb1_J0075 As Decimal = myReader("tb1_J0075")
                    Dim tb1_J0076 As Decimal = myReader("tb1_J0076")
                    ' Groups 3 and 4 keep only the 02, 08 and 09 figures in locals, since J0123
                    ' does not use the 06 figures. The 01, 03, 04 and 05 figures are fetched
                    ' inline in the UPDATE.
                    Dim tb1_03502 As Decimal = Refer2("JISY08F32", "J3502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    Dim tb1_03508 As Decimal = Refer2("JISY08F32", "J3508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    Dim tb1_03509 As Decimal = Refer2("JISY08F32", "J3509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")

                    Dim tb1_J0091 As Decimal = myReader("tb1_J0091")
                    Dim tb1_J0092 As Decimal = myReader("tb1_J0092")
                    Dim tb1_J0095 As Decimal = myReader("tb1_J0095")
                    Dim tb1_J0096 As Decimal = myReader("tb1_J0096")
                    Dim tb1_04502 As Decimal = Refer2("JISY08F32", "J4502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    Dim tb1_04508 As Decimal = Refer2("JISY08F32", "J4508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    Dim tb1_04509 As Decimal = Refer2("JISY08F32", "J4509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")

                    Dim tb1_J0111 As Decimal = myReader("tb1_J0111")
                    Dim tb1_J0112 As Decimal = myReader("tb1_J0112")
                    Dim tb1_J0115 As Decimal = myReader("tb1_J0115")
                    Dim tb1_J0116 As Decimal = myReader("tb1_J0116")
                    Dim tb1_J0131 As Decimal = myReader("tb1_J0131")
                    Dim tb1_J0132 As Decimal = myReader("tb1_J0132")
                    Dim tb1_J0135 As Decimal = myReader("tb1_J0135")
                    Dim tb1_J0136 As Decimal = myReader("tb1_J0136")
                    Dim tb1_J0141 As Decimal = myReader("tb1_J0141")
                    Dim tb1_J0142 As Decimal = myReader("tb1_J0142")
                    Dim tb1_J0145 As Decimal = myReader("tb1_J0145")
                    Dim tb1_J0146 As Decimal = myReader("tb1_J0146")
                    Dim tb1_J0147 As Decimal = myReader("tb1_J0147")
                    Dim tb1_J0161 As Decimal = myReader("tb1_J0161")
                    Dim tb1_J0162 As Decimal = myReader("tb1_J0162")
                    Dim tb1_J0165 As Decimal = myReader("tb1_J0165")
                    Dim tb1_J0166 As Decimal = myReader("tb1_J0166")
                    Dim tb1_J0171 As Decimal = myReader("tb1_J0171")
                    Dim tb1_J0172 As Decimal = myReader("tb1_J0172")
                    Dim tb1_J0175 As Decimal = myReader("tb1_J0175")
                    Dim tb1_J0176 As Decimal = myReader("tb1_J0176")
                    Dim tb1_J0177 As Decimal = myReader("tb1_J0177")


                    ' J0001 is a rate chosen by HCD band: 1–299 reads 基礎率 with 区分コード 09, 300–887
                    ' reads it with 13, and anything else gets 0. The If operator evaluates only
                    ' the chosen branch, so at most one rate lookup runs per row. The Date value
                    ' of NENDO is turned into text by the default conversion before it is quoted.
                    Dim tb1_J0001 As Decimal = If(tb1_HCD >= 1 And tb1_HCD <= 299, Refer2("基礎率", "率", "年度 = '" & tb1_NENDO & "' And 区分コード = 09", ""), If(tb1_HCD >= 300 And tb1_HCD <= 887, Refer2("基礎率", "率", "年度 = '" & tb1_NENDO & "' And 区分コード = 13", ""), 0))

                    ' These locals feed the section and grand totals below. Several differ from
                    ' the values written to the same-named columns. For example, local J0013 is
                    ' J0011 − J0015, while the UPDATE writes J0011 − J0012 − J0015 − J0016 to
                    ' column J0013, and the totals use the local two-term form.
                    Dim tb1_J0013 As Decimal = tb1_J0011 - tb1_J0015
                    Dim tb1_J0019 As Decimal = tb1_J0012 + tb1_J0017
                    Dim tb1_J0033 As Decimal = tb1_J0031 - tb1_J0035
                    ' Seventy percent of J0033 is rounded through cm.Round, formatted with
                    ' thousands separators and parsed back with CDbl, and then J0037 is added. For
                    ' example, J0033 = 12,340 gives 8,638 before rounding. The formatted text
                    ' "8,638" parses back to 8638 when the current culture uses a comma as its
                    ' group separator.
                    Dim tb1_J0039 As Decimal = CDbl(String.Format("{0:###,###,###,##0}", cm.Round(tb1_J0033 * 7 / 10, 0, 1))) + tb1_J0037
                    Dim tb1_J0053 As Decimal = tb1_J0051 - tb1_J0055
                    Dim tb1_J0059 As Decimal = CDbl(String.Format("{0:###,###,###,##0}", cm.Round(tb1_J0053 * 7 / 10, 0, 1))) + tb1_J0057
                    ' Section total for groups 1, 2 and 5: the three local differences plus the
                    ' J1508 and J2508 lookups. J0062 sums the matching 9-series figures the same
                    ' way.
                    Dim tb1_J0061 As Decimal = tb1_J0013 + tb1_01508 + tb1_J0033 + tb1_02508 + tb1_J0053
                    Dim tb1_J0062 As Decimal = tb1_J0019 + tb1_01509 + tb1_J0039 + tb1_02509 + tb1_J0059
                    Dim tb1_J0073 As Decimal = tb1_J0071 - tb1_J0075
                    ' In groups 7, 9 and 11 the 9-series value is simply J0072, J0092 or J0112,
                    ' with no 70 percent step.
                    Dim tb1_J0079 As Decimal = tb1_J0072
                    Dim tb1_J0093 As Decimal = tb1_J0091 - tb1_J0095
                    Dim tb1_J0099 As Decimal = tb1_J0092
                    Dim tb1_J0113 As Decimal = tb1_J0111 - tb1_J0115
                    Dim tb1_J0119 As Decimal = tb1_J0112
                    ' J0121 and J0122 total groups 7, 9 and 11 together with the 3508/3509 and
                    ' 4508/4509 lookups, mirroring J0061 and J0062.
                    Dim tb1_J0121 As Decimal = tb1_J0073 + tb1_03508 + tb1_J0093 + tb1_04508 + tb1_J0113
                    Dim tb1_J0122 As Decimal = tb1_J0079 + tb1_03509 + tb1_J0099 + tb1_04509 + tb1_J0119
                    Dim tb1_J0133 As Decimal = tb1_J0131 - tb1_J0135
                    ' J0139 takes 70 percent of the same difference J0133, and J0138 takes the
                    ' J0001 rate of it, each rounded to a whole value. For example, J0133 = 1,000
                    ' with a rate of 0.1 gives parts of 700 and 100.
                    Dim tb1_J0139 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(tb1_J0133 * 7 / 10, 0, 1)))
                    Dim tb1_J0138 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(tb1_J0133 * tb1_J0001, 0, 1)))
                    ' This sum, 800 in the example above, is what the UPDATE writes to column
                    ' J0139. Column J0143 itself receives a four-term difference of the 141-series
                    ' figures.
                    Dim tb1_J0143 As Decimal = tb1_J0139 + tb1_J0138
                    Dim tb1_J0148 As Decimal = tb1_J0141 - tb1_J0145
                    Dim tb1_J0149 As Decimal = tb1_J0142 + tb1_J0147
                    ' J0151 and J0152 combine the 13x and 14x blocks into one section total.
                    Dim tb1_J0151 As Decimal = tb1_J0133 + tb1_J0148
                    Dim tb1_J0152 As Decimal = tb1_J0143 + tb1_J0149
                    Dim tb1_J0163 As Decimal = tb1_J0161 - tb1_J0165
                    ' Applies 0.7 plus the rate in one step. For example, J0163 = 1,000 with a
                    ' rate of 0.1 gives 800 before rounding. Because 0.7 is a Double, the product
                    ' is computed in Double and turned back into Decimal by CDec after formatting.
                    Dim tb1_J0169 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(tb1_J0163 * (0.7 + tb1_J0001), 0, 1)))
                    Dim tb1_J0173 As Decimal = tb1_J0171 - tb1_J0175
                    Dim tb1_J0179 As Decimal = tb1_J0172 + tb1_J0177
                    Dim tb1_J0181 As Decimal = tb1_J0163 + tb1_J0173
                    Dim tb1_J0182 As Decimal = tb1_J0169 + tb1_J0179
                    ' Grand totals across the four sections. J0191 is also the divisor guarded
                    ' when J0193 is computed.
                    Dim tb1_J0191 As Decimal = tb1_J0061 + tb1_J0121 + tb1_J0151 + tb1_J0181
                    Dim tb1_J0192 As Decimal = tb1_J0062 + tb1_J0122 + tb1_J0152 + tb1_J0182

                    ' strSQL is reused for the UPDATE text because the SELECT has already been
                    ' sent. Every value is inlined as a literal.
                    strSQL = "UPDATE JISY0813 SET "
                    strSQL = strSQL + " J0001 =  " & tb1_J0001
                    ' Columns J0013, J0033, J0053 and their counterparts in later groups receive
                    ' four-term differences. Columns J0018, J0038, J0058 and so on receive the
                    ' two-term difference that the locals use.
                    strSQL = strSQL + ",J0013 =  " & (tb1_J0011 - tb1_J0012 - tb1_J0015 - tb1_J0016)
                    strSQL = strSQL + ",J0018 =  " & (tb1_J0011 - tb1_J0015)
                    strSQL = strSQL + ",J0019 =  " & (tb1_J0012 + tb1_J0017)
                    ' The 1501, 1503, 1504 and 1505 figures are looked up inline because they are
                    ' only copied into the row and take part in no total.
                    strSQL = strSQL + ",J0021 =  " & Refer2("JISY08F32", "J1501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0022 =  " & tb1_01502 & ""
                    strSQL = strSQL + ",J0023 =  " & Refer2("JISY08F32", "J1503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0025 =  " & Refer2("JISY08F32", "J1504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0026 =  " & Refer2("JISY08F32", "J1505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0027 =  " & tb1_01506 & ""
                    strSQL = strSQL + ",J0028 =  " & tb1_01508 & ""
                    strSQL = strSQL + ",J0029 =  " & tb1_01509 & ""
                    ' Group 2 repeats the group 1 pattern, except that its 9-series value J0039
                    ' goes through the 70 percent rounding.
                    strSQL = strSQL + ",J0033 =  " & (tb1_J0031 - tb1_J0032 - tb1_J0035 - tb1_J0036) & ""
                    strSQL = strSQL + ",J0038 =  " & (tb1_J0031 - tb1_J0035) & ""
                    strSQL = strSQL + ",J0039 =  " & tb1_J0039 & ""
                    strSQL = strSQL + ",J0041 =  " & Refer2("JISY08F32", "J2501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0042 =  " & tb1_02502 & ""
                    strSQL = strSQL + ",J0043 =  " & Refer2("JISY08F32", "J2503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0045 =  " & Refer2("JISY08F32", "J2504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0046 =  " & Refer2("JISY08F32", "J2505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0047 =  " & tb1_02506 & ""
                    strSQL = strSQL + ",J0048 =  " & tb1_02508 & ""
                    strSQL = strSQL + ",J0049 =  " & tb1_02509 & ""
                    strSQL = strSQL + ",J0053 =  " & (tb1_J0051 - tb1_J0052 - tb1_J0055 - tb1_J0056) & ""
                    strSQL = strSQL + ",J0058 =  " & (tb1_J0051 - tb1_J0055) & ""
                    strSQL = strSQL + ",J0059 =  " & tb1_J0059 & ""
                    strSQL = strSQL + ",J0061 =  " & (tb1_J0013 + tb1_01508 + tb1_J0033 + tb1_02508 + tb1_J0053) & ""
                    strSQL = strSQL + ",J0062 =  " & (tb1_J0019 + tb1_01509 + tb1_J0039 + tb1_02509 + tb1_J0059) & ""
                    ' J0063 is filled only for HCD 1–299, as (J1502 + J1506 − J1509) + (J2502 +
                    ' J2506 − J2509). For example, 100 + 20 − 30 and 50 + 0 − 10 give 130, while
                    ' an HCD of 300 or above writes 0.
                    strSQL = strSQL + ",J0063 =  " & (If(tb1_HCD >= 1 And tb1_HCD <= 299, (tb1_01502 + tb1_01506 - tb1_01509) + (tb1_02502 + tb1_02506 - tb1_02509), 0)) & ""
                    strSQL = strSQL + ",J0073 =  " & (tb1_J0071 - tb1_J0072 - tb1_J0075 - tb1_J0076) & ""
                    strSQL = strSQL + ",J0078 =  " & (tb1_J0071 - tb1_J0075) & ""
                    strSQL = strSQL + ",J0079 =  " & (tb1_J0072) & ""
                    strSQL = strSQL + ",J0081 =  " & Refer2("JISY08F32", "J3501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0082 =  " & tb1_03502 & ""
                    strSQL = strSQL + ",J0083 =  " & Refer2("JISY08F32", "J3503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0085 =  " & Refer2("JISY08F32", "J3504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0086 =  " & Refer2("JISY08F32", "J3505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0088 =  " & tb1_03508 & ""
                    strSQL = strSQL + ",J0089 =  " & tb1_03509 & ""
                    strSQL = strSQL + ",J0093 =  " & (tb1_J0091 - tb1_J0092 - tb1_J0095 - tb1_J0096) & ""
                    strSQL = strSQL + ",J0098 =  " & (tb1_J0091 - tb1_J0095) & ""
                    strSQL = strSQL + ",J0099 =  " & (tb1_J0092) & ""
                    strSQL = strSQL + ",J0101 =  " & Refer2("JISY08F32", "J4501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0102 =  " & tb1_04502 & ""
                    strSQL = strSQL + ",J0103 =  " & Refer2("JISY08F32", "J4503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0105 =  " & Refer2("JISY08F32", "J4504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0106 =  " & Refer2("JISY08F32", "J4505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "") & ""
                    strSQL = strSQL + ",J0108 =  " & tb1_04508 & ""
                    strSQL = strSQL + ",J0109 =  " & tb1_04509 & ""
                    strSQL = strSQL + ",J0113 =  " & (tb1_J0111 - tb1_J0112 - tb1_J0115 - tb1_J0116) & ""
                    strSQL = strSQL + ",J0118 =  " & (tb1_J0111 - tb1_J0115) & ""
                    strSQL = strSQL + ",J0119 =  " & (tb1_J0112) & ""
                    strSQL = strSQL + ",J0121 =  " & (tb1_J0073 + tb1_03508 + tb1_J0093 + tb1_04508 + tb1_J0113) & ""
                    strSQL = strSQL + ",J0122 =  " & (tb1_J0079 + tb1_03509 + tb1_J0099 + tb1_04509 + tb1_J0119) & ""
                    ' The same band rule applies to J0123, but without the 06 figures: (J3502 −
                    ' J3509) + (J4502 − J4509).
                    strSQL = strSQL + ",J0123 =  " & (If(tb1_HCD >= 1 And tb1_HCD <= 299, (tb1_03502 - tb1_03509) + (tb1_04502 - tb1_04509), 0)) & ""
                    strSQL = strSQL + ",J0133 =  " & (tb1_J0131 - tb1_J0132 - tb1_J0135 - tb1_J0136) & ""
                    ' Column J0138 receives J0131 − J0135, not the rate-based local J0138. The
                    ' rate part reaches the table only inside the J0139 value that follows.
                    strSQL = strSQL + ",J0138 =  " & (tb1_J0131 - tb1_J0135) & ""
                    strSQL = strSQL + ",J0139 =  " & (tb1_J0143) & ""
                    strSQL = strSQL + ",J0143 =  " & (tb1_J0141 - tb1_J0142 - tb1_J0145 - tb1_J0146) & ""
                    strSQL = strSQL + ",J0148 =  " & (tb1_J0141 - tb1_J0145) & ""
                    strSQL = strSQL + ",J0149 =  " & (tb1_J0142 + tb1_J0147) & ""
                    strSQL = strSQL + ",J0151 =  " & (tb1_J0133 + tb1_J0148) & ""
                    strSQL = strSQL + ",J0152 =  " & (tb1_J0143 + tb1_J0149) & ""
                    strSQL = strSQL + ",J0163 =  " & (tb1_J0161 - tb1_J0162 - tb1_J0165 - tb1_J0166) & ""
                    strSQL = strSQL + ",J0168 =  " & (tb1_J0161 - tb1_J0165) & ""
                    ' J0169 is the only value in the 16x block that goes through the rate, while
                    ' J0168 keeps the plain difference.
                    strSQL = strSQL + ",J0169 =  " & (tb1_J0169) & ""
                    strSQL = strSQL + ",J0173 =  " & (tb1_J0171 - tb1_J0172 - tb1_J0175 - tb1_J0176) & ""
                    strSQL = strSQL + ",J0178 =  " & (tb1_J0171 - tb1_J0175) & ""
                    strSQL = strSQL + ",J0179 =  " & (tb1_J0172 + tb1_J0177) & ""
                    strSQL = strSQL + ",J0181 =  " & (tb1_J0163 + tb1_J0173) & ""
                    strSQL = strSQL + ",J0182 =  " & (tb1_J0169 + tb1_J0179) & ""
                    strSQL = strSQL + ",J0191 =  " & (tb1_J0061 + tb1_J0121 + tb1_J0151 + tb1_J0181) & ""
                    strSQL = strSQL + ",J0192 =  " & (tb1_J0062 + tb1_J0122 + tb1_J0152 + tb1_J0182) & ""
                    ' J0193 is the ratio J0192 / J0191, rounded by cm.Round to 8 places and
                    ' written with exactly 8 decimals. A zero J0191 writes 0 and skips the
                    ' division, which on Decimal would throw. For example, 350 / 1,000 writes
                    ' 0.35000000.
                    strSQL = strSQL + (",J0193 =  " & If(tb1_J0191 = 0, 0, String.Format("{0:###########0.00000000}", cm.Round(tb1_J0192 / tb1_J0191, 8, 0))))

                    ' PKSEQ identifies the row just read, so each UPDATE touches that single row.
                    strSQL = strSQL + (" where PKSEQ = " & myReader("tb1_PKSEQ") & ";")

                    ' Each row is written immediately; this method uses no batching or
                    ' transaction.
                    db.ExecuteSql(strSQL)

                Loop
            End If

            flag = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("J07031更 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is always released.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        Return flag
    End Function

End Class
