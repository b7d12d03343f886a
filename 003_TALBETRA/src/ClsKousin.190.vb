' Recalculates derived columns of JISY0824 rows and writes them back. The rows are chosen by the
' globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and by the mode argument gikbn1. J07045更 reads
' each matching row through an ODBC reader and pulls extra figures per row from JISY08F42A through
' Refer2. It also pulls a rate from 基礎率 the same way. It then builds the subtraction, the 8/10 and
' rate-weighted amounts, the subtotals, the grand totals and a final ratio. Each row gets its own
' UPDATE keyed by PKSEQ, run before the next row is read.
Partial Public Class ClsKousin

    ' J07045更 
    Public Function J07045更(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever produced a
        ' reader to dispose.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after every selected row has been updated; any failure leaves through
        ' the Catch instead.
        Dim RtnSts As Boolean = False

        Dim strSQL As String
        ' Every column is aliased with a tb1_ prefix, and the loop below reads the values back
        ' only by those alias names, so renaming an alias means changing the matching dr("tb1_…")
        ' lookup.
        strSQL = "select "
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
        ' JISY0824 is both the table read here and the table the UPDATE later in this method
        ' writes to, one row at a time by PKSEQ.
        strSQL = strSQL & " from JISY0824 as tb1"
        ' The filter fixes NENDO to gﾈﾝﾄﾞ as a quoted string and TCD to gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. With
        ' gikbn1 = 0 only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ passes. With gikbn1 = 1 every HCD
        ' whose 保険者マスタ row for the same TCD and HCD has SEL = 1 passes. Any other gikbn1 value
        ' makes both branches false, so nothing is selected and the method still returns True.
        ' Both modes are further limited to HCD from 1 to 299.
        strSQL = strSQL & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or " &
            "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299 "
        Try

            ' The returned object is used as the ODBC reader over the rows selected above.
            dr = db.ExecuteSql2(strSQL)
            ' With no matching rows the loop is skipped entirely and no UPDATE is issued.
            If dr.HasRows Then
                Do While dr.Read

                    '年度
                    Dim J01YP As Date
                    ' The year column is converted into a Date here, and that converted value is
                    ' later concatenated, in its string form, into the 基礎率 lookup condition.
                    J01YP = dr("tb1_NENDO")
                    Dim J0011 As Decimal '当月月額（受診者数男計）
                    ' Each dr(...) value is converted implicitly to Decimal, so a database NULL in
                    ' any of these columns makes the conversion throw; the Catch then wraps it and
                    ' processing stops at that row.
                    J0011 = dr("tb1_J0011")
                    Dim J0012 As Decimal '当月月額（受診者数女計）
                    J0012 = dr("tb1_J0012")
                    Dim J0015 As Decimal '当月月額（金額１号被保険者たる被扶養者５歳未満）
                    J0015 = dr("tb1_J0015")
                    Dim J0016 As Decimal '当月月額（金額１号退職の組合員）
                    J0016 = dr("tb1_J0016")
                    Dim J0017 As Decimal '当月月額（金額１号退職の被扶養者５歳未満）
                    J0017 = dr("tb1_J0017")
                    Dim J0021 As Decimal '当月月額（受診延日数　１号入院総数）
                    ' The value comes from column J1508 of JISY08F42A for the same NENDO, TCD and
                    ' HCD as the current row. Despite the local name, this figure is written to
                    ' column J0028 and added into J0061. Column J0021 itself receives J1501
                    ' further down.
                    J0021 = Refer2("JISY08F42A", "J1508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J0022 As Decimal '当月月額（受診延日数　２号入院総数）
                    J0022 = Refer2("JISY08F42A", "J1509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J0031 As Decimal '当月月額（金額２号被保険者たる組合員）
                    J0031 = dr("tb1_J0031")
                    Dim J0032 As Decimal '当月月額（金額２号被保険者たる被扶養者）
                    J0032 = dr("tb1_J0032")
                    Dim J0035 As Decimal '当月月額（金額２号退職の組合員）
                    J0035 = dr("tb1_J0035")
                    Dim J0036 As Decimal '当月月額（金額２号退職の被扶養者）
                    J0036 = dr("tb1_J0036")
                    Dim J0037 As Decimal '累計（金額２号被保険者たる組合員）
                    J0037 = dr("tb1_J0037")
                    Dim J0048 As Decimal '前月（金額１号被保険者たる組合員）
                    ' J0048 and J0049 are looked up from J2508 and J2509 for the current row's
                    ' key, and both feed J0061/J0062 as well as being written back unchanged.
                    J0048 = Refer2("JISY08F42A", "J2508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J0049 As Decimal '前月（金額１号退職の組合員）
                    J0049 = Refer2("JISY08F42A", "J2509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J0051 As Decimal '前月（受診延日数　３号入院総数）
                    J0051 = dr("tb1_J0051")
                    Dim J0052 As Decimal
                    J0052 = dr("tb1_J0052")
                    Dim J0055 As Decimal '前月（金額２号被保険者たる組合員）
                    J0055 = dr("tb1_J0055")
                    Dim J0056 As Decimal '前月（金額２号被保険者たる被扶養者）
                    J0056 = dr("tb1_J0056")
                    Dim J0057 As Decimal '前月（金額２号退職の組合員）
                    J0057 = dr("tb1_J0057")
                    Dim J0071 As Decimal '当月月額（受診延日数　３号入院総数）
                    J0071 = dr("tb1_J0071")
                    Dim J0072 As Decimal '当月月額（金額３号被保険者たる組合員）
                    J0072 = dr("tb1_J0072")
                    Dim J0075 As Decimal '当月月額（金額３号退職の組合員）
                    J0075 = dr("tb1_J0075")
                    Dim J0076 As Decimal '当月月額（金額３号退職の被保険者）
                    J0076 = dr("tb1_J0076")
                    Dim J0088 As Decimal '累計（被保険者数３号　本人）
                    ' J0088 and J0089 come from J3508 and J3509 for the current row's key; they
                    ' are written back as they are and added into J0121 and J0122.
                    J0088 = Refer2("JISY08F42A", "J3508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J0089 As Decimal '累計（受診延日数　３号入院総数）
                    J0089 = Refer2("JISY08F42A", "J3509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J0091 As Decimal '当月月額（受診延日数	４号入院総数）
                    J0091 = dr("tb1_J0091")
                    Dim J0092 As Decimal '当月月額（金額４号）
                    J0092 = dr("tb1_J0092")
                    Dim J0095 As Decimal '当月月額（金額４号退職の組合員）
                    J0095 = dr("tb1_J0095")
                    Dim J0096 As Decimal '当月月額（金額４号退職の被保険者）
                    J0096 = dr("tb1_J0096")
                    Dim J0108 As Decimal '累計（被保険者数	３号　家族）
                    ' J0108 and J0109 come from J4508 and J4509 for the current row's key; like
                    ' J0088/J0089 they are written back as they are and summed into J0121 and
                    ' J0122.
                    J0108 = Refer2("JISY08F42A", "J4508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J0109 As Decimal '累計（受診延日数	４号入院総数）
                    J0109 = Refer2("JISY08F42A", "J4509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J0111 As Decimal '当月月額（受診延日数　一般入院総数）
                    J0111 = dr("tb1_J0111")
                    Dim J0112 As Decimal '当月月額（金額一般被保険者たる組合員）
                    J0112 = dr("tb1_J0112")
                    Dim J0115 As Decimal '当月月額（金額一般退職の組合員）
                    J0115 = dr("tb1_J0115")
                    Dim J0116 As Decimal '当月月額（金額一般退職の被保険者）
                    J0116 = dr("tb1_J0116")
                    Dim J0131 As Decimal '当月月額（受診延日数　食事療養入院延総数）
                    J0131 = dr("tb1_J0131")
                    Dim J0132 As Decimal '当月月額（金額食事療養被保険者たる組合員）
                    J0132 = dr("tb1_J0132")
                    Dim J0135 As Decimal '当月月額（金額食事療養退職の組合員）
                    J0135 = dr("tb1_J0135")
                    Dim J0136 As Decimal '当月月額（金額食事療養退職の被保険者）
                    J0136 = dr("tb1_J0136")
                    Dim J0141 As Decimal '当月月額（受診延日数　生活療養入院延総数）
                    J0141 = dr("tb1_J0141")
                    Dim J0142 As Decimal '当月月額（金額生活療養被保険者たる組合員）
                    J0142 = dr("tb1_J0142")
                    Dim J0145 As Decimal '当月月額（金額生活療養退職の組合員）
                    J0145 = dr("tb1_J0145")
                    Dim J0146 As Decimal '当月月額（金額生活療養退職の被保険者）
                    J0146 = dr("tb1_J0146")
                    Dim J0147 As Decimal
                    J0147 = dr("tb1_J0147")
                    Dim J0161 As Decimal '当月月額（受診延日数　入院時食事療養(Ⅰ)入院延総数）
                    J0161 = dr("tb1_J0161")
                    Dim J0162 As Decimal '当月月額（金額入院時食事療養(Ⅰ)被保険者たる組合員）
                    J0162 = dr("tb1_J0162")
                    Dim J0165 As Decimal '当月月額（金額入院時食事療養(Ⅰ)退職の組合員）
                    J0165 = dr("tb1_J0165")
                    Dim J0166 As Decimal '当月月額（金額入院時食事療養(Ⅰ)退職の被保険者）
                    J0166 = dr("tb1_J0166")
                    Dim J0171 As Decimal '当月月額（受診延日数　入院時生活療養(Ⅰ)入院延総数）
                    J0171 = dr("tb1_J0171")
                    Dim J0172 As Decimal '当月月額（金額入院時生活療養(Ⅰ)被保険者たる組合員）
                    J0172 = dr("tb1_J0172")
                    Dim J0175 As Decimal '当月月額（金額入院時生活療養(Ⅰ)退職の組合員）
                    J0175 = dr("tb1_J0175")
                    Dim J0176 As Decimal '当月月額（金額入院時生活療養(Ⅰ)退職の被保険者）
                    J0176 = dr("tb1_J0176")
                    Dim J0177 As Decimal
                    J0177 = dr("tb1_J0177")
                    '基礎率(国調報告率)
                    Dim RATE As Decimal '基礎率(国調報告率)
                    ' One rate is fetched per row, using the row's year and 区分コード 09. It is
                    ' written to J0001, and it scales both J0139B and J0169, so a change to this
                    ' lookup shifts all three columns.
                    RATE = Refer2("基礎率", "率", "年度 = '" & J01YP & "' And 区分コード = 09", "")

                    '1.当月月額(受診者数)   1)１号(月額)
                    Dim J0018A As Decimal '累計（金額１号被保険者たる組合員）
                    ' Gives the same value the UPDATE writes to J0018, and this local is what
                    ' enters the J0061 subtotal; J0019A likewise mirrors J0019 and enters J0062.
                    J0018A = J0011 - J0015
                    Dim J0019A As Decimal '累計（金額１号退職の組合員）
                    J0019A = J0012 + J0017

                    '1. 当月月額(受診者数)   2)２号(月額)
                    Dim J0038 As Decimal
                    ' Subtracts J0035 from J0031; the result is written to J0038 and is also the
                    ' base for the 8/10 amount in J0039.
                    J0038 = J0031 - J0035
                    Dim J0039 As Decimal
                    ' Takes 8/10 of J0038, rounds it to a whole number away from zero, formats it
                    ' with digit grouping and converts it back, then adds J0037. Example: J0038 =
                    ' 1231 and J0037 = 100 give 984.8, rounded to 985, so J0039 = 1085.
                    J0039 = CDbl(String.Format("{0:###,###,###,##0}", Math.Round(((J0038 * 8) / 10), 0, MidpointRounding.AwayFromZero))) + J0037

                    Dim J0058 As Decimal
                    J0058 = J0051 - J0055
                    Dim J0059 As Decimal
                    ' Follows the same pattern as J0039 for the other set of columns. J0058 =
                    ' J0051 - J0055, then 8/10 of it is rounded to a whole number and J0057 is
                    ' added. Example: J0058 = 500 and J0057 = 20 give 400 + 20 = 420.
                    J0059 = CDbl(String.Format("{0:###,###,###,##0}", Math.Round(((J0058 * 8) / 10), 0, MidpointRounding.AwayFromZero))) + J0057

                    Dim J0061 As Decimal
                    ' J0061 sums the first-group differences: it mixes values read from JISY0824
                    ' (J0018A, J0038, J0058) with values looked up from JISY08F42A (J0021, J0048).
                    ' J0062 sums the matching second-column amounts in the same way.
                    J0061 = J0018A + J0021 + J0038 + J0048 + J0058
                    Dim J0062 As Decimal
                    J0062 = J0019A + J0022 + J0039 + J0049 + J0059

                    '1. 当月月額(受診者数)   3)３号(月額)
                    Dim J0078 As Decimal
                    ' In the third, fourth and general groups the difference drops the 退職 count,
                    ' while the amount column is copied unchanged with no 8/10 step.
                    J0078 = J0071 - J0075
                    Dim J0079 As Decimal
                    J0079 = J0072

                    '1. 当月月額(受診者数)   4)４号(月額)
                    Dim J0098 As Decimal
                    J0098 = J0091 - J0095
                    Dim J0099 As Decimal
                    J0099 = J0092

                    '1. 当月月額(受診者数)   5)一般(月額)
                    Dim J0118 As Decimal
                    J0118 = J0111 - J0115
                    Dim J0119 As Decimal
                    J0119 = J0112

                    Dim J0121 As Decimal
                    ' J0121 and J0122 combine the third, fourth and general groups with the
                    ' J3508/J3509 and J4508/J4509 lookups; they are the second of the four blocks
                    ' added into the grand totals J0191 and J0192.
                    J0121 = J0078 + J0088 + J0098 + J0108 + J0118
                    Dim J0122 As Decimal
                    J0122 = J0079 + J0089 + J0099 + J0109 + J0119

                    '1. 当月月額(受診者数)   6)食事療養(月額)
                    Dim J0138 As Decimal
                    ' J0138 is J0131 minus J0135; both J0139 parts are computed from this
                    ' difference.
                    J0138 = J0131 - J0135
                    Dim J0139A As Decimal
                    ' The first part is 8/10 of J0138, rounded to a whole number away from zero.
                    J0139A = CDec(String.Format("{0:###,###,###,##0}", Math.Round(((J0138 * 8) / 10), 0, MidpointRounding.AwayFromZero)))
                    Dim J0139B As Decimal
                    ' The second part is J0138 times RATE, rounded on its own to a whole number.
                    ' It is rounded separately, so J0139 can differ by one from rounding the
                    ' combined product once.
                    J0139B = CDec(String.Format("{0:###,###,###,##0}", Math.Round(J0138 * RATE, 0, MidpointRounding.AwayFromZero)))
                    Dim J0139 As Decimal
                    ' Example: J0138 = 1010 and RATE = 0.05 give J0139A = 808 (808.0) and J0139B =
                    ' 51 (50.5 rounded away from zero), so J0139 = 859.
                    J0139 = J0139A + J0139B

                    '1. 当月月額(受診者数)   7)生活療養(月額)
                    Dim J0148 As Decimal
                    J0148 = J0141 - J0145
                    Dim J0149 As Decimal
                    ' In this group the amount is not scaled: J0149 is J0142 plus J0147, and J0148
                    ' is the plain difference J0141 - J0145.
                    J0149 = J0142 + J0147

                    Dim J0151 As Decimal
                    ' J0151 and J0152 add the two care groups; they are the third block entering
                    ' J0191 and J0192.
                    J0151 = J0138 + J0148
                    Dim J0152 As Decimal
                    J0152 = J0139 + J0149

                    '1. 当月月額(受診者数)   8)入院時食事療養(Ⅰ)(月額)
                    Dim J0168 As Decimal
                    J0168 = J0161 - J0165
                    Dim J0169 As Decimal
                    ' Unlike J0139, this applies 0.8 plus RATE as a single factor and rounds once.
                    ' The 0.8 literal is a Double, so the product is computed as Double and
                    ' converted back with CDec before rounding. Example: J0168 = 1000 and RATE =
                    ' 0.05 give 850.
                    J0169 = CDec(String.Format("{0:###,###,###,##0}", Math.Round(CDec(J0168 * (0.8 + RATE)), 0, MidpointRounding.AwayFromZero)))

                    '1. 当月月額(受診者数)   9)入院時生活療養(Ⅰ)(月額)
                    Dim J0178 As Decimal
                    J0178 = J0171 - J0175
                    Dim J0179 As Decimal
                    ' J0179 adds J0172 and J0177 with no scaling, mirroring J0149; J0178 is the
                    ' plain difference J0171 - J0175.
                    J0179 = J0172 + J0177

                    Dim J0181 As Decimal
                    J0181 = J0168 + J0178
                    Dim J0182 As Decimal
                    J0182 = J0169 + J0179
                    '2. 累計(受診者数)  12)合計
                    Dim J0191 As Decimal
                    ' J0191 adds the four block totals J0061, J0121, J0151 and J0181, and J0192
                    ' adds their amount counterparts. J0191 is also the divisor for J0193, which
                    ' gets its own zero check.
                    J0191 = J0061 + J0121 + J0151 + J0181
                    Dim J0192 As Decimal
                    J0192 = J0062 + J0122 + J0152 + J0182


                    Dim strUpdSQL As String
                    ' Every value is concatenated into the statement as text. Because & binds more
                    ' loosely than + and -, each arithmetic expression on the right of & is
                    ' evaluated as a number first. Adding a term with a string operand would
                    ' therefore change the result.
                    strUpdSQL = "UPDATE JISY0824 SET "
                    ' J0001 stores the RATE used for this row, so the stored rate matches the one
                    ' applied to J0139 and J0169.
                    strUpdSQL = strUpdSQL & " J0001 =  " & RATE
                    ' J0013 is what remains of J0011 after J0012, J0015 and J0016 are subtracted;
                    ' for example 100 - 40 - 10 - 5 = 45.
                    strUpdSQL = strUpdSQL & ",J0013" & " =  " & J0011 - J0012 - J0015 - J0016
                    strUpdSQL = strUpdSQL & ",J0018" & " =  " & J0011 - J0015
                    strUpdSQL = strUpdSQL & ",J0019" & " =  " & J0012 + J0017
                    ' J0021 through J0027 are filled straight from J1501 through J1506 of
                    ' JISY08F42A for the same NENDO, TCD and HCD. Each is one more lookup per
                    ' column per row.
                    strUpdSQL = strUpdSQL & ",J0021" & " =  " & Refer2("JISY08F42A", "J1501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0021
                    strUpdSQL = strUpdSQL & ",J0022" & " =  " & Refer2("JISY08F42A", "J1502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0022
                    strUpdSQL = strUpdSQL & ",J0023" & " =  " & Refer2("JISY08F42A", "J1503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0023
                    strUpdSQL = strUpdSQL & ",J0025" & " =  " & Refer2("JISY08F42A", "J1504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0025
                    strUpdSQL = strUpdSQL & ",J0026" & " =  " & Refer2("JISY08F42A", "J1505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0026
                    strUpdSQL = strUpdSQL & ",J0027" & " =  " & Refer2("JISY08F42A", "J1506", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0027
                    ' J0028 and J0029 receive the J1508 and J1509 values held in the locals J0021
                    ' and J0022, not the values written to columns J0021 and J0022 above.
                    strUpdSQL = strUpdSQL & ",J0028" & " =  " & J0021 ' J0028
                    strUpdSQL = strUpdSQL & ",J0029" & " =  " & J0022 ' J0029
                    strUpdSQL = strUpdSQL & ",J0033" & " =  " & J0031 - J0032 - J0035 - J0036
                    strUpdSQL = strUpdSQL & ",J0038" & " =  " & J0031 - J0035
                    strUpdSQL = strUpdSQL & ",J0039" & " =  " & J0039
                    ' J0041 through J0047 repeat the direct-lookup pattern with J2501 through
                    ' J2506 for the current row's key.
                    strUpdSQL = strUpdSQL & ",J0041" & " =  " & Refer2("JISY08F42A", "J2501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0041
                    strUpdSQL = strUpdSQL & ",J0042" & " =  " & Refer2("JISY08F42A", "J2502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0042
                    strUpdSQL = strUpdSQL & ",J0043" & " =  " & Refer2("JISY08F42A", "J2503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0043
                    strUpdSQL = strUpdSQL & ",J0045" & " =  " & Refer2("JISY08F42A", "J2504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0045
                    strUpdSQL = strUpdSQL & ",J0046" & " =  " & Refer2("JISY08F42A", "J2505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0046
                    strUpdSQL = strUpdSQL & ",J0047" & " =  " & Refer2("JISY08F42A", "J2506", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") ' J0047
                    ' J0048 and J0049 are written back exactly as looked up, so these columns
                    ' always reflect J2508 and J2509 at the time of this run.
                    strUpdSQL = strUpdSQL & ",J0048" & " =  " & J0048 ' J0048
                    strUpdSQL = strUpdSQL & ",J0049" & " =  " & J0049
                    strUpdSQL = strUpdSQL & ",J0053" & " =  " & J0051 - J0052 - J0055 - J0056
                    strUpdSQL = strUpdSQL & ",J0058" & " =  " & J0051 - J0055
                    strUpdSQL = strUpdSQL & ",J0059" & " =  " & J0059
                    ' These two sums repeat the expressions used for the locals J0061 and J0062,
                    ' so the written columns equal the values that go into J0191 and J0192.
                    strUpdSQL = strUpdSQL & ",J0061" & " =  " & J0018A + J0021 + J0038 + J0048 + J0058
                    strUpdSQL = strUpdSQL & ",J0062" & " =  " & J0019A + J0022 + J0039 + J0049 + J0059
                    strUpdSQL = strUpdSQL & ",J0073" & " =  " & J0071 - J0072 - J0075 - J0076
                    strUpdSQL = strUpdSQL & ",J0078" & " =  " & J0071 - J0075
                    strUpdSQL = strUpdSQL & ",J0079" & " =  " & J0072
                    ' J0081 through J0086 are taken directly from J3501 through J3505 for the
                    ' current row's key.
                    strUpdSQL = strUpdSQL & ",J0081" & " =  " & Refer2("JISY08F42A", "J3501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdSQL = strUpdSQL & ",J0082" & " =  " & Refer2("JISY08F42A", "J3502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdSQL = strUpdSQL & ",J0083" & " =  " & Refer2("JISY08F42A", "J3503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdSQL = strUpdSQL & ",J0085" & " =  " & Refer2("JISY08F42A", "J3504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdSQL = strUpdSQL & ",J0086" & " =  " & Refer2("JISY08F42A", "J3505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdSQL = strUpdSQL & ",J0088" & " =  " & J0088
                    strUpdSQL = strUpdSQL & ",J0089" & " =  " & J0089
                    strUpdSQL = strUpdSQL & ",J0093" & " =  " & J0091 - J0092 - J0095 - J0096
                    strUpdSQL = strUpdSQL & ",J0098" & " =  " & J0091 - J0095
                    strUpdSQL = strUpdSQL & ",J0099" & " =  " & J0092
                    ' J0101 through J0106 are taken directly from J4501 through J4505 for the
                    ' current row's key.
                    strUpdSQL = strUpdSQL & ",J0101" & " =  " & Refer2("JISY08F42A", "J4501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdSQL = strUpdSQL & ",J0102" & " =  " & Refer2("JISY08F42A", "J4502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdSQL = strUpdSQL & ",J0103" & " =  " & Refer2("JISY08F42A", "J4503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdSQL = strUpdSQL & ",J0105" & " =  " & Refer2("JISY08F42A", "J4504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdSQL = strUpdSQL & ",J0106" & " =  " & Refer2("JISY08F42A", "J4505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdSQL = strUpdSQL & ",J0108" & " =  " & J0108
                    strUpdSQL = strUpdSQL & ",J0109" & " =  " & J0109
                    strUpdSQL = strUpdSQL & ",J0113" & " =  " & J0111 - J0112 - J0115 - J0116
                    strUpdSQL = strUpdSQL & ",J0118" & " =  " & J0111 - J0115
                    strUpdSQL = strUpdSQL & ",J0119" & " =  " & J0112
                    strUpdSQL = strUpdSQL & ",J0121" & " =  " & J0078 + J0088 + J0098 + J0108 + J0118
                    strUpdSQL = strUpdSQL & ",J0122" & " =  " & J0079 + J0089 + J0099 + J0109 + J0119
                    strUpdSQL = strUpdSQL & ",J0133" & " =  " & J0131 - J0132 - J0135 - J0136
                    strUpdSQL = strUpdSQL & ",J0138" & " =  " & J0131 - J0135
                    ' J0139 holds the two separately rounded parts computed above, so the stored
                    ' value is J0139A + J0139B.
                    strUpdSQL = strUpdSQL & ",J0139" & " =  " & J0139
                    strUpdSQL = strUpdSQL & ",J0143" & " =  " & J0141 - J0142 - J0145 - J0146
                    strUpdSQL = strUpdSQL & ",J0148" & " =  " & J0141 - J0145
                    strUpdSQL = strUpdSQL & ",J0149" & " =  " & J0142 + J0147
                    strUpdSQL = strUpdSQL & ",J0151" & " =  " & J0138 + J0148
                    strUpdSQL = strUpdSQL & ",J0152" & " =  " & J0139 + J0149
                    strUpdSQL = strUpdSQL & ",J0163" & " =  " & J0161 - J0162 - J0165 - J0166
                    strUpdSQL = strUpdSQL & ",J0168" & " =  " & J0161 - J0165
                    ' J0169 holds the single rounded amount based on 0.8 + RATE computed above.
                    strUpdSQL = strUpdSQL & ",J0169" & " =  " & J0169
                    strUpdSQL = strUpdSQL & ",J0173" & " =  " & J0171 - J0172 - J0175 - J0176
                    strUpdSQL = strUpdSQL & ",J0178" & " =  " & J0171 - J0175
                    strUpdSQL = strUpdSQL & ",J0179" & " =  " & J0172 + J0177
                    strUpdSQL = strUpdSQL & ",J0181" & " =  " & J0168 + J0178
                    strUpdSQL = strUpdSQL & ",J0182" & " =  " & J0169 + J0179
                    ' The written grand totals use the same sums as the locals J0191 and J0192, so
                    ' J0193 below is the ratio of exactly these stored values.
                    strUpdSQL = strUpdSQL & ",J0191" & " =  " & J0061 + J0121 + J0151 + J0181
                    strUpdSQL = strUpdSQL & ",J0192" & " =  " & J0062 + J0122 + J0152 + J0182
                    '基礎率計算
                    strUpdSQL += ",J0193" & " =  " & If(J0191 = 0, 0, String.Format("{0:###########0.00000000}", Math.Round(J0192 / J0191, 8, MidpointRounding.ToEven)))
                    ' PKSEQ limits the UPDATE to the row just read, so each row is rewritten only
                    ' from its own values and lookups.
                    strUpdSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' The update runs before the next Read, so rows are written one at a time.
                    ' This method opens no transaction itself, so rows updated before a failure
                    ' keep their new values.
                    db.ExecuteSql(strUpdSQL)
                Loop
            End If
            ' Reached only when every row has been read and updated, or when no row matched.
            RtnSts = True
        Catch ex As Exception
            ' Rethrows with the method name prefixed to the message and the original exception
            ' kept as the inner exception, so callers see an exception instead of a False result.
            Throw New Exception("J07045更 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike; the Nothing check covers a failure before
            ' ExecuteSql2 returned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Any failure throws, so whenever this returns normally the value is True.
        Return RtnSts
    End Function

End Class
