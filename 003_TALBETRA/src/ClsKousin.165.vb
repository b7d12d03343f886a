' Recomputes the derived columns of JISY0812A rows for the year in gﾈﾝﾄﾞ and the code in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Rows are selected either for the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or for each HCD
' flagged SEL = 1 in 保険者マスタ. For each row, J07022更 reads the stored inputs through an ODBC data
' reader and pulls further figures from JISY08F22C, plus a rate from 基礎率, through Refer2, keyed on
' the same NENDO, TCD and HCD. It then builds one UPDATE that writes differences, sums, 90 percent
' and rate shares, group totals and a final ratio back to the same row by PKSEQ. The reader stays
' open while db.ExecuteSql runs each UPDATE, and it is disposed in the Finally block.
Imports System.Data.Odbc

Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 chooses the selection: 0 limits it to HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 1 to insurers whose
    ''' 保険者マスタ SEL is 1. Any other value matches no row, so nothing is updated and True is still
    ''' returned. Errors are rethrown with the method name prepended to the message.
    ''' </summary>
    Public Function J07022更(ByVal gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        ' Assigning the function name sets the value returned when the body ends; it is switched
        ' to True only after the loop over the selected rows completes.
        J07022更 = False
        Dim sql As String

        ' Every selected column is aliased with a tb1_ prefix, and the loop reads values only
        ' through those aliases, so an alias renamed here must be renamed in the matching dr(...)
        ' lookup as well.
        sql = "select "
        sql = sql + " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql + ",tb1.NENDO as tb1_NENDO"
        sql = sql + ",tb1.TUKI as tb1_TUKI"
        sql = sql + ",tb1.TCD as tb1_TCD"
        sql = sql + ",tb1.HCD as tb1_HCD"
        sql = sql + ",tb1.DIV as tb1_DIV"
        sql = sql + ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql + ",tb1.J0001 as tb1_J0001"
        sql = sql + ",tb1.J0011 as tb1_J0011"
        sql = sql + ",tb1.J0012 as tb1_J0012"
        sql = sql + ",tb1.J0013 as tb1_J0013"
        sql = sql + ",tb1.J0015 as tb1_J0015"
        sql = sql + ",tb1.J0016 as tb1_J0016"
        sql = sql + ",tb1.J0017 as tb1_J0017"
        sql = sql + ",tb1.J0018 as tb1_J0018"
        sql = sql + ",tb1.J0019 as tb1_J0019"
        sql = sql + ",tb1.J0021 as tb1_J0021"
        sql = sql + ",tb1.J0022 as tb1_J0022"
        sql = sql + ",tb1.J0023 as tb1_J0023"
        sql = sql + ",tb1.J0025 as tb1_J0025"
        sql = sql + ",tb1.J0026 as tb1_J0026"
        sql = sql + ",tb1.J0027 as tb1_J0027"
        sql = sql + ",tb1.J0028 as tb1_J0028"
        sql = sql + ",tb1.J0029 as tb1_J0029"
        sql = sql + ",tb1.J0031 as tb1_J0031"
        sql = sql + ",tb1.J0032 as tb1_J0032"
        sql = sql + ",tb1.J0033 as tb1_J0033"
        sql = sql + ",tb1.J0035 as tb1_J0035"
        sql = sql + ",tb1.J0036 as tb1_J0036"
        sql = sql + ",tb1.J0037 as tb1_J0037"
        sql = sql + ",tb1.J0038 as tb1_J0038"
        sql = sql + ",tb1.J0039 as tb1_J0039"
        sql = sql + ",tb1.J0041 as tb1_J0041"
        sql = sql + ",tb1.J0042 as tb1_J0042"
        sql = sql + ",tb1.J0043 as tb1_J0043"
        sql = sql + ",tb1.J0045 as tb1_J0045"
        sql = sql + ",tb1.J0046 as tb1_J0046"
        sql = sql + ",tb1.J0047 as tb1_J0047"
        sql = sql + ",tb1.J0048 as tb1_J0048"
        sql = sql + ",tb1.J0049 as tb1_J0049"
        sql = sql + ",tb1.J0051 as tb1_J0051"
        sql = sql + ",tb1.J0052 as tb1_J0052"
        sql = sql + ",tb1.J0053 as tb1_J0053"
        sql = sql + ",tb1.J0055 as tb1_J0055"
        sql = sql + ",tb1.J0056 as tb1_J0056"
        sql = sql + ",tb1.J0057 as tb1_J0057"
        sql = sql + ",tb1.J0058 as tb1_J0058"
        sql = sql + ",tb1.J0059 as tb1_J0059"
        sql = sql + ",tb1.J0061 as tb1_J0061"
        sql = sql + ",tb1.J0062 as tb1_J0062"
        sql = sql + ",tb1.J0063 as tb1_J0063"
        sql = sql + ",tb1.J0071 as tb1_J0071"
        sql = sql + ",tb1.J0072 as tb1_J0072"
        sql = sql + ",tb1.J0073 as tb1_J0073"
        sql = sql + ",tb1.J0075 as tb1_J0075"
        sql = sql + ",tb1.J0076 as tb1_J0076"
        sql = sql + ",tb1.J0078 as tb1_J0078"
        sql = sql + ",tb1.J0079 as tb1_J0079"
        sql = sql + ",tb1.J0081 as tb1_J0081"
        sql = sql + ",tb1.J0082 as tb1_J0082"
        sql = sql + ",tb1.J0083 as tb1_J0083"
        sql = sql + ",tb1.J0085 as tb1_J0085"
        sql = sql + ",tb1.J0086 as tb1_J0086"
        sql = sql + ",tb1.J0088 as tb1_J0088"
        sql = sql + ",tb1.J0089 as tb1_J0089"
        sql = sql + ",tb1.J0091 as tb1_J0091"
        sql = sql + ",tb1.J0092 as tb1_J0092"
        sql = sql + ",tb1.J0093 as tb1_J0093"
        sql = sql + ",tb1.J0095 as tb1_J0095"
        sql = sql + ",tb1.J0096 as tb1_J0096"
        sql = sql + ",tb1.J0098 as tb1_J0098"
        sql = sql + ",tb1.J0099 as tb1_J0099"
        sql = sql + ",tb1.J0101 as tb1_J0101"
        sql = sql + ",tb1.J0102 as tb1_J0102"
        sql = sql + ",tb1.J0103 as tb1_J0103"
        sql = sql + ",tb1.J0105 as tb1_J0105"
        sql = sql + ",tb1.J0106 as tb1_J0106"
        sql = sql + ",tb1.J0108 as tb1_J0108"
        sql = sql + ",tb1.J0109 as tb1_J0109"
        sql = sql + ",tb1.J0111 as tb1_J0111"
        sql = sql + ",tb1.J0112 as tb1_J0112"
        sql = sql + ",tb1.J0113 as tb1_J0113"
        sql = sql + ",tb1.J0115 as tb1_J0115"
        sql = sql + ",tb1.J0116 as tb1_J0116"
        sql = sql + ",tb1.J0118 as tb1_J0118"
        sql = sql + ",tb1.J0119 as tb1_J0119"
        sql = sql + ",tb1.J0121 as tb1_J0121"
        sql = sql + ",tb1.J0122 as tb1_J0122"
        sql = sql + ",tb1.J0123 as tb1_J0123"
        sql = sql + ",tb1.J0131 as tb1_J0131"
        sql = sql + ",tb1.J0132 as tb1_J0132"
        sql = sql + ",tb1.J0133 as tb1_J0133"
        sql = sql + ",tb1.J0135 as tb1_J0135"
        sql = sql + ",tb1.J0136 as tb1_J0136"
        sql = sql + ",tb1.J0137 as tb1_J0137"
        sql = sql + ",tb1.J0138 as tb1_J0138"
        sql = sql + ",tb1.J0139 as tb1_J0139"
        sql = sql + ",tb1.J0141 as tb1_J0141"
        sql = sql + ",tb1.J0142 as tb1_J0142"
        sql = sql + ",tb1.J0143 as tb1_J0143"
        sql = sql + ",tb1.J0145 as tb1_J0145"
        sql = sql + ",tb1.J0146 as tb1_J0146"
        sql = sql + ",tb1.J0147 as tb1_J0147"
        sql = sql + ",tb1.J0148 as tb1_J0148"
        sql = sql + ",tb1.J0149 as tb1_J0149"
        sql = sql + ",tb1.J0151 as tb1_J0151"
        sql = sql + ",tb1.J0152 as tb1_J0152"
        sql = sql + ",tb1.J0161 as tb1_J0161"
        sql = sql + ",tb1.J0162 as tb1_J0162"
        sql = sql + ",tb1.J0163 as tb1_J0163"
        sql = sql + ",tb1.J0165 as tb1_J0165"
        sql = sql + ",tb1.J0166 as tb1_J0166"
        sql = sql + ",tb1.J0167 as tb1_J0167"
        sql = sql + ",tb1.J0168 as tb1_J0168"
        sql = sql + ",tb1.J0169 as tb1_J0169"
        sql = sql + ",tb1.J0171 as tb1_J0171"
        sql = sql + ",tb1.J0172 as tb1_J0172"
        sql = sql + ",tb1.J0173 as tb1_J0173"
        sql = sql + ",tb1.J0175 as tb1_J0175"
        sql = sql + ",tb1.J0176 as tb1_J0176"
        sql = sql + ",tb1.J0177 as tb1_J0177"
        sql = sql + ",tb1.J0178 as tb1_J0178"
        sql = sql + ",tb1.J0179 as tb1_J0179"
        sql = sql + ",tb1.J0181 as tb1_J0181"
        sql = sql + ",tb1.J0182 as tb1_J0182"
        sql = sql + ",tb1.J0191 as tb1_J0191"
        sql = sql + ",tb1.J0192 as tb1_J0192"
        sql = sql + ",tb1.J0193 as tb1_J0193"
        sql = sql + " from JISY0812A as tb1"
        ' gikbn1 is spliced in as a literal so that each branch compares two constants. With
        ' gikbn1 = 0 the text reads "0 = 0" in the first branch and "0= 1" in the second, so only
        ' rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass. With gikbn1 = 1, only rows whose 保険者マスタ entry
        ' for the same TCD and HCD has SEL = 1 pass. NENDO is compared as a quoted string and TCD
        ' and HCD as unquoted numbers; 001 is the number 1, so HCD is kept within 1 to 887.
        sql = sql + "  where tb1.NENDO = " + " '" & gﾈﾝﾄﾞ & "' " + " and " + " tb1.TCD = " + " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " +
            " and " + " ((tb1.HCD = " + " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " + " and " + "  " & gikbn1.ToString & " = 0) " +
            "or ( " + "(select SEL from 保険者マスタ where " + " TCD = tb1.TCD " + " and " + " HCD = tb1.HCD) " + " = 1 " + " and " + "  " & gikbn1.ToString & "= 1)) " +
            " and " + " tb1.HCD between 001 and 887 "

        Try
            ' dr stays Nothing if this call throws, which is why the Finally block checks it
            ' before disposing.
            dr = db.ExecuteSql2(sql)
            ' With no matching rows the loop is skipped and the method still reports success.
            If dr.HasRows Then
                Do While dr.Read
                    ' NENDO is converted to Date only for the 基礎率 condition below; the JISY08F22C
                    ' conditions concatenate the raw reader value instead.
                    Dim CNENDO As Date = dr("tb1_NENDO")
                    ' CHCD decides which 基礎率 category is used and whether J0063 and J0123 are
                    ' filled or set to 0.
                    Dim CHCD As Decimal = dr("tb1_HCD")
                    ' The J1507a to J5507c locals mix this row's own columns with JISY08F22C
                    ' figures. For example, J1507a is this row's J0011, while J1507f is column
                    ' J1502 of JISY08F22C for the same NENDO, TCD and HCD.
                    Dim J1507a As Decimal = dr("tb1_J0011")
                    Dim J1507b As Decimal = dr("tb1_J0012")
                    Dim J1507c As Decimal = dr("tb1_J0015")
                    Dim J1507d As Decimal = dr("tb1_J0016")
                    Dim J1507e As Decimal = dr("tb1_J0017")
                    ' Each Refer2 call repeats the same key condition built from this row's NENDO
                    ' (quoted), TCD and HCD, and its result is converted to Decimal on assignment.
                    ' Each lookup is a separate call made for every row.
                    Dim J1507f As Decimal = Refer2("JISY08F22C", "J1502", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J1507g As Decimal = Refer2("JISY08F22C", "J1506", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J1507h As Decimal = Refer2("JISY08F22C", "J1508", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J1507i As Decimal = Refer2("JISY08F22C", "J1509", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J1507j As Decimal = dr("tb1_J0031")
                    Dim J1507k As Decimal = dr("tb1_J0032")
                    Dim J1507l As Decimal = dr("tb1_J0035")
                    Dim J1507m As Decimal = dr("tb1_J0036")
                    Dim J1507n As Decimal = dr("tb1_J0037")
                    Dim J3507a As Decimal = Refer2("JISY08F22C", "J2502", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J3507b As Decimal = Refer2("JISY08F22C", "J2506", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J3507c As Decimal = Refer2("JISY08F22C", "J2508", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J3507d As Decimal = Refer2("JISY08F22C", "J2509", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J3507e As Decimal = dr("tb1_J0051")
                    Dim J3507f As Decimal = dr("tb1_J0052")
                    Dim J3507g As Decimal = dr("tb1_J0055")
                    Dim J3507h As Decimal = dr("tb1_J0056")
                    Dim J3507i As Decimal = dr("tb1_J0057")
                    Dim J4507a As Decimal = dr("tb1_J0071")
                    Dim J4507b As Decimal = dr("tb1_J0072")
                    Dim J4507c As Decimal = dr("tb1_J0075")
                    Dim J4507d As Decimal = dr("tb1_J0076")
                    Dim J4507e As Decimal = Refer2("JISY08F22C", "J3502", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J4507f As Decimal = Refer2("JISY08F22C", "J3508", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J4507g As Decimal = Refer2("JISY08F22C", "J3509", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J4507h As Decimal = dr("tb1_J0091")
                    Dim J4507i As Decimal = dr("tb1_J0092")
                    Dim J4507j As Decimal = dr("tb1_J0095")
                    Dim J4507k As Decimal = dr("tb1_J0096")
                    Dim J5507a As Decimal = Refer2("JISY08F22C", "J4502", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J5507b As Decimal = Refer2("JISY08F22C", "J4508", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J5507c As Decimal = Refer2("JISY08F22C", "J4509", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    ' From here on the inputs are this row's own columns only; they feed the
                    ' groups written to J0113 to J0119 and J0133 to J0182.
                    Dim LRKIRITU As Decimal = dr("tb1_J0111")
                    Dim LRKISU As Decimal = dr("tb1_J0112")
                    Dim LSKIRITU As Decimal = dr("tb1_J0115")
                    Dim LSKISU As Decimal = dr("tb1_J0116")
                    Dim LSBREAKGAKU As Decimal = dr("tb1_J0131")
                    Dim LSBREAKKISU As Decimal = dr("tb1_J0132")
                    Dim LSGENGAKU As Decimal = dr("tb1_J0135")
                    Dim LSGENKISU As Decimal = dr("tb1_J0136")
                    Dim LRBREAKGAKU As Decimal = dr("tb1_J0141")
                    Dim LRBREAKKISU As Decimal = dr("tb1_J0142")
                    Dim LRGENGAKU As Decimal = dr("tb1_J0145")
                    Dim LRGENKISU As Decimal = dr("tb1_J0146")
                    Dim LRSRKISU As Decimal = dr("tb1_J0147")
                    Dim KYUSGAKUA As Decimal = dr("tb1_J0161")
                    Dim KYUSKISUA As Decimal = dr("tb1_J0162")
                    Dim KYUSGENGAKU As Decimal = dr("tb1_J0165")
                    Dim KYUSGENKISU As Decimal = dr("tb1_J0166")
                    Dim KYUEIHIGAKU As Decimal = dr("tb1_J0171")
                    Dim KYUEIHIKISU As Decimal = dr("tb1_J0172")
                    Dim KYUEIGENGAKU As Decimal = dr("tb1_J0175")
                    Dim KYUEIGENKISU As Decimal = dr("tb1_J0176")
                    Dim KYUEISRKISU As Decimal = dr("tb1_J0177")
                    ' HCD 1 to 299 takes the 率 of 基礎率 with 区分コード 09 for the year, and HCD 300 to
                    ' 887 the one with 区分コード 13; the final 0 covers any HCD outside both ranges.
                    ' The rate is written to J0001 and feeds the J0139 and J0169 figures.
                    Dim KYURITU As Decimal = If(CHCD >= 1 And CHCD <= 299, Refer2("基礎率", "率", "年度 = '" & CNENDO & "' And 区分コード = 09", ""), If(CHCD >= 300 And CHCD <= 887, Refer2("基礎率", "率", "年度 = '" & CNENDO & "' And 区分コード = 13", ""), 0))
                    ' LRHOKEN is the value written to J0018 (J0011 minus J0015), and LRHOKEN_KEI
                    ' is the one written to J0019 (J0012 plus J0017).
                    Dim LRHOKEN As Decimal = J1507a - J1507c
                    Dim LRHOKEN_KEI As Decimal = J1507b + J1507e
                    Dim LSRYOYO_GK As Decimal = J1507j - J1507l
                    ' Ninety percent of J0031 minus J0035 is passed through cm.Round, formatted as
                    ' a whole number with group separators, and turned back into a number when
                    ' J0037 is added; the result is written to J0039. For example, J0031 = 1500
                    ' and J0035 = 500 give 1000, so 900 goes to cm.Round before J0037 is added.
                    Dim LSCRIHKEN_GK As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((LSRYOYO_GK * 9) / 10, 0, 1)) + J1507n
                    Dim LRBREAKEN As Decimal = J3507e - J3507g
                    ' Same pattern for J0059: ninety percent of J0051 minus J0055 goes through
                    ' cm.Round and the whole-number format, then J0057 is added.
                    Dim LRBREAKENGENGAKU As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((LRBREAKEN * 9) / 10, 0, 1)) + J3507i
                    ' KANPO_KAIGO_GK equals what is written to J0061, namely J0018 + J0028 + J0038
                    ' + J0048 + J0058 of the new values. TOKUTEI_KNKH_GK, on the next line, equals
                    ' J0062: J0019 + J0029 + J0039 + J0049 + J0059. The UPDATE repeats these
                    ' expressions instead of using the locals, so a change to one must be mirrored
                    ' in the other.
                    Dim KANPO_KAIGO_GK As Decimal = LRHOKEN + J1507h + LSRYOYO_GK + J3507c + LRBREAKEN
                    Dim TOKUTEI_KNKH_GK As Decimal = LRHOKEN_KEI + J1507i + LSCRIHKEN_GK + J3507d + LRBREAKENGENGAKU
                    ' These locals rebuild J0121 and J0122. TOKUTEI_KNKH_GK22 equals J0078 + J0088
                    ' + J0098 + J0108 + J0118, and TOKUTEI_O_GK22 equals J0079 + J0089 + J0099 +
                    ' J0109 + J0119.
                    Dim J4507a22 As Decimal = J4507a - J4507c
                    Dim J4507b22 As Decimal = J4507b
                    Dim J4507h22 As Decimal = J4507h - J4507j
                    Dim J4507i22 As Decimal = J4507i
                    Dim LRKIRITU22 As Decimal = LRKIRITU - LSKIRITU
                    Dim LRKISU22 As Decimal = LRKISU
                    Dim TOKUTEI_KNKH_GK22 As Decimal = J4507a22 + J4507f + J4507h22 + J5507b + LRKIRITU22
                    Dim TOKUTEI_O_GK22 As Decimal = J4507b22 + J4507g + J4507i22 + J5507c + LRKISU22
                    ' RHIKEN_KAZEI is the value written to J0138, J0131 minus J0135.
                    Dim RHIKEN_KAZEI As Decimal = LSBREAKGAKU - LSGENGAKU
                    ' J0139 is the sum of two separately formatted parts: ninety percent of
                    ' RHIKEN_KAZEI, and RHIKEN_KAZEI times KYURITU. For example, 2000 with a rate
                    ' of 0.05 sends 1800 and 100 to cm.Round.
                    Dim KARHOKEN_BUN_GK As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((RHIKEN_KAZEI * 9) / 10, 0, 1))
                    Dim KARHOKEN_RITU_GK As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(RHIKEN_KAZEI * KYURITU, 0, 1))
                    Dim KARHOKEN_BUN_RET_GK As Decimal = KARHOKEN_BUN_GK + KARHOKEN_RITU_GK
                    ' LRBREAK_GK and LRBREAK_KISU are J0148 and J0149. Together with RHIKEN_KAZEI
                    ' and KARHOKEN_BUN_RET_GK they give J0151 = J0138 + J0148 and J0152 = J0139 +
                    ' J0149.
                    Dim LRBREAK_GK As Decimal = LRBREAKGAKU - LRGENGAKU
                    Dim LRBREAK_KISU As Decimal = LRBREAKKISU + LRSRKISU
                    Dim J1507a22 As Decimal = RHIKEN_KAZEI + LRBREAK_GK
                    Dim J1507b22 As Decimal = KARHOKEN_BUN_RET_GK + LRBREAK_KISU
                    ' LRRYOYO_GK is the value written to J0168, J0161 minus J0165.
                    Dim LRRYOYO_GK As Decimal = KYUSGAKUA - KYUSGENGAKU
                    ' Here the 0.9 and the rate are added before multiplying, so one cm.Round
                    ' covers both shares. Because 0.9 is a Double literal, the product is computed
                    ' as Double before the formatted result becomes Decimal. For example, 1000
                    ' with KYURITU 0.05 sends 950 to cm.Round.
                    Dim RBREAKENENGENGAKU As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(LRRYOYO_GK * (0.9 + KYURITU), 0, 1))
                    ' KYUEI_GK and KYUEI_KISU are J0178 and J0179, giving J0181 = J0168 + J0178
                    ' and J0182 = J0169 + J0179.
                    Dim KYUEI_GK As Decimal = KYUEIHIGAKU - KYUEIGENGAKU
                    Dim KYUEI_KISU As Decimal = KYUEIHIKISU + KYUEISRKISU
                    Dim KYU_GK22 As Decimal = LRRYOYO_GK + KYUEI_GK
                    Dim KYU_KISU22 As Decimal = RBREAKENENGENGAKU + KYUEI_KISU
                    ' The grand totals are J0191 = J0061 + J0121 + J0151 + J0181 and J0192 = J0062
                    ' + J0122 + J0152 + J0182; both locals are also used for the J0193 ratio.
                    Dim KANPO_K_GK22 As Decimal = KANPO_KAIGO_GK + TOKUTEI_KNKH_GK22 + J1507a22 + KYU_GK22
                    Dim KANPO_KISU22 As Decimal = TOKUTEI_KNKH_GK + TOKUTEI_O_GK22 + J1507b22 + KYU_KISU22

                    ' The SELECT text is no longer needed once the reader is open, so sql is
                    ' reused for this row's UPDATE. Most groups follow one pattern, shown here for
                    ' J0011 to J0019: J0013 = J0011 - J0012 - J0015 - J0016 and J0018 = J0011 -
                    ' J0015. With inputs of 1000, 300, 100 and 50 these give 550 and 900.
                    sql = "UPDATE JISY0812A SET "
                    sql = sql + " J0001 =  " & KYURITU
                    ' Arithmetic binds tighter than &, so each expression after & is computed as a
                    ' number before being appended; J0019 therefore adds J1507b and J1507e instead
                    ' of joining them as text.
                    sql = sql + ",J0013 =  " & J1507a - J1507b - J1507c - J1507d
                    sql = sql + ",J0018 =  " & J1507a - J1507c
                    sql = sql + ",J0019 =  " & J1507b + J1507e
                    ' J0021 to J0029 take JISY08F22C columns J1501 to J1509 in order, skipping
                    ' J1507, so J0028 and J0029 hold J1508 and J1509. J0041 to J0049, J0081 to
                    ' J0089 and J0101 to J0109 map J2501, J3501 and J4501 onward the same way.
                    sql = sql + ",J0021 =  " & Refer2("JISY08F22C", "J1501", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0022 =  " & J1507f
                    sql = sql + ",J0023 =  " & Refer2("JISY08F22C", "J1503", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0025 =  " & Refer2("JISY08F22C", "J1504", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0026 =  " & Refer2("JISY08F22C", "J1505", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0027 =  " & J1507g
                    sql = sql + ",J0028 =  " & J1507h
                    sql = sql + ",J0029 =  " & J1507i
                    ' J0033 and J0038 repeat the common pattern over J0031, J0032, J0035 and
                    ' J0036, while J0039 takes the rounded ninety percent figure.
                    sql = sql + ",J0033 =  " & J1507j - J1507k - J1507l - J1507m
                    sql = sql + ",J0038 =  " & J1507j - J1507l
                    sql = sql + ",J0039 =  " & LSCRIHKEN_GK
                    sql = sql + ",J0041 =  " & Refer2("JISY08F22C", "J2501", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0042 =  " & J3507a
                    sql = sql + ",J0043 =  " & Refer2("JISY08F22C", "J2503", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0045 =  " & Refer2("JISY08F22C", "J2504", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0046 =  " & Refer2("JISY08F22C", "J2505", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0047 =  " & J3507b
                    sql = sql + ",J0048 =  " & J3507c
                    sql = sql + ",J0049 =  " & J3507d
                    sql = sql + ",J0053 =  " & J3507e - J3507f - J3507g - J3507h
                    sql = sql + ",J0058 =  " & J3507e - J3507g
                    sql = sql + ",J0059 =  " & LRBREAKENGENGAKU
                    sql = sql + ",J0061 =  " & LRHOKEN + J1507h + LSRYOYO_GK + J3507c + LRBREAKEN
                    sql = sql + ",J0062 =  " & LRHOKEN_KEI + J1507i + LSCRIHKEN_GK + J3507d + LRBREAKENGENGAKU
                    ' J0063 is filled only for HCD 1 to 299 and is 0 otherwise. In terms of the
                    ' new values it is J0022 + J0027 - J0029 + J0042 + J0047 - J0049; for example,
                    ' 100, 20, 10, 200, 30 and 5 give 335.
                    sql = sql + ",J0063 =  " & If(CHCD >= 1 And CHCD <= 299, J1507f + J1507g - J1507i + (J3507a + J3507b - J3507d), 0)
                    sql = sql + ",J0073 =  " & J4507a - J4507b - J4507c - J4507d
                    sql = sql + ",J0078 =  " & J4507a - J4507c
                    ' J0079, J0099 and J0119 carry the second input of their group (J0072, J0092,
                    ' J0112) over unchanged.
                    sql = sql + ",J0079 =  " & J4507b
                    sql = sql + ",J0081 =  " & Refer2("JISY08F22C", "J3501", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0082 =  " & J4507e
                    sql = sql + ",J0083 =  " & Refer2("JISY08F22C", "J3503", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0085 =  " & Refer2("JISY08F22C", "J3504", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0086 =  " & Refer2("JISY08F22C", "J3505", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0088 =  " & J4507f
                    sql = sql + ",J0089 =  " & J4507g
                    sql = sql + ",J0093 =  " & J4507h - J4507i - J4507j - J4507k
                    sql = sql + ",J0098 =  " & J4507h - J4507j
                    sql = sql + ",J0099 =  " & J4507i
                    sql = sql + ",J0101 =  " & Refer2("JISY08F22C", "J4501", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0102 =  " & J5507a
                    sql = sql + ",J0103 =  " & Refer2("JISY08F22C", "J4503", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0105 =  " & Refer2("JISY08F22C", "J4504", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0106 =  " & Refer2("JISY08F22C", "J4505", "NENDO" & " = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    sql = sql + ",J0108 =  " & J5507b
                    sql = sql + ",J0109 =  " & J5507c
                    sql = sql + ",J0113 =  " & LRKIRITU - LRKISU - LSKIRITU - LSKISU
                    sql = sql + ",J0118 =  " & LRKIRITU - LSKIRITU
                    sql = sql + ",J0119 =  " & LRKISU
                    sql = sql + ",J0121 =  " & J4507a22 + J4507f + J4507h22 + J5507b + LRKIRITU22
                    sql = sql + ",J0122 =  " & J4507b22 + J4507g + J4507i22 + J5507c + LRKISU22
                    ' J0123 follows the same HCD 1 to 299 rule: J0082 - J0089 + J0102 - J0109,
                    ' else 0.
                    sql = sql + ",J0123 =  " & If(CHCD >= 1 And CHCD <= 299, J4507e - J4507g + (J5507a - J5507c), 0)
                    ' J0133 and J0138 use the common pattern over J0131, J0132, J0135 and J0136,
                    ' and J0139 takes the two-part figure from KARHOKEN_BUN_RET_GK.
                    sql = sql + ",J0133 =  " & LSBREAKGAKU - LSBREAKKISU - LSGENGAKU - LSGENKISU
                    sql = sql + ",J0138 =  " & LSBREAKGAKU - LSGENGAKU
                    sql = sql + ",J0139 =  " & KARHOKEN_BUN_RET_GK
                    sql = sql + ",J0143 =  " & LRBREAKGAKU - LRBREAKKISU - LRGENGAKU - LRGENKISU
                    sql = sql + ",J0148 =  " & LRBREAKGAKU - LRGENGAKU
                    ' Like J0019, this adds the seventh column of the group (J0147) to the second
                    ' (J0142).
                    sql = sql + ",J0149 =  " & LRBREAKKISU + LRSRKISU
                    sql = sql + ",J0151 =  " & RHIKEN_KAZEI + LRBREAK_GK
                    sql = sql + ",J0152 =  " & KARHOKEN_BUN_RET_GK + LRBREAK_KISU
                    sql = sql + ",J0163 =  " & KYUSGAKUA - KYUSKISUA - KYUSGENGAKU - KYUSGENKISU
                    sql = sql + ",J0168 =  " & KYUSGAKUA - KYUSGENGAKU
                    sql = sql + ",J0169 =  " & RBREAKENENGENGAKU
                    sql = sql + ",J0173 =  " & KYUEIHIGAKU - KYUEIHIKISU - KYUEIGENGAKU - KYUEIGENKISU
                    sql = sql + ",J0178 =  " & KYUEIHIGAKU - KYUEIGENGAKU
                    sql = sql + ",J0179 =  " & KYUEIHIKISU + KYUEISRKISU
                    sql = sql + ",J0181 =  " & LRRYOYO_GK + KYUEI_GK
                    sql = sql + ",J0182 =  " & RBREAKENENGENGAKU + KYUEI_KISU
                    sql = sql + ",J0191 =  " & KANPO_KAIGO_GK + TOKUTEI_KNKH_GK22 + J1507a22 + KYU_GK22
                    sql = sql + ",J0192 =  " & TOKUTEI_KNKH_GK + TOKUTEI_O_GK22 + J1507b22 + KYU_KISU22
                    ' J0193 is J0192 divided by J0191, passed through cm.Round and formatted with
                    ' eight decimals; for example, 450 over 1000 is written as 0.45000000. The
                    ' zero test avoids a Decimal division by zero, which would raise an exception.
                    sql = sql + ",J0193 =  " & If(KANPO_K_GK22 = 0, 0, String.Format("{0:###########0.00000000}", cm.Round(KANPO_KISU22 / KANPO_K_GK22, 8, 0)))
                    ' Each UPDATE targets only the row just read, by its PKSEQ.
                    sql = sql + " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' One statement runs per row while the reader is still open on the SELECT.
                    db.ExecuteSql(sql)
                Loop
            End If

            ' Reached only after every selected row has been processed without an exception.
            J07022更 = True
            ' Exit Function still runs the Finally block, so the reader is disposed before
            ' returning.
            Exit Function
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the prefix names this
            ' method in the message.
            Throw New Exception("J07022更 " & ex.Message, ex)
        Finally
            ' dr is Nothing when the SELECT call itself failed, so there is nothing to dispose.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

End Class
