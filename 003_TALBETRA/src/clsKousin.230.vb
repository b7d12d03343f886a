' Recomputes the derived difference, subtotal and total columns of JISY0912A records for one
' insurer, or for every insurer flagged in 保険者マスタ, within the year and prefecture held in shared
' globals, and writes them back. A single SELECT opens a reader through db.ExecuteSql2. For each
' row the code reads the stored inputs, fetches matching companion values from JISY09F22A and one
' rate from 基礎率 through Refer2, then computes the columns in dependency order: section differences
' first, then section-group sums, then grand totals and their ratio. Each row's results are sent
' in their own UPDATE through db.ExecuteSql while the reader is still being read, and any
' exception is rethrown with the method name in front.
Option Explicit On
Option Strict Off

Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin

#Region "【保険者】北海道国保連合会"
    ''' <summary>
    ''' 個票更新処理(北海道国保連合会）
    ''' </summary>
    Public Function J08022更(ByVal gikbn1 As Integer) As Boolean
        ' Recalculates the derived subtotals, rates and totals of each selected JISY0912A record
        ' for the current year and prefecture, fills the companion columns from JISY09F22A, and
        ' writes everything back with one UPDATE per record. Each record issues 33 lookups (8
        ' companion values used in totals, 24 copied directly, and 1 rate) plus its UPDATE.
        Dim dr_JISY0912 As OdbcDataReader = Nothing
        ' strSQL holds the SELECT only until the reader is opened. After that it is rebuilt from
        ' scratch for each record's UPDATE, so nothing from one record's statement carries into
        ' the next.
        Dim strSQL As String = ""
        ' flag stays False unless the Try block runs to its end. It is the value returned on the
        ' last line.
        Dim flag As Boolean = False
        ' NENDO is converted to Date implicitly when assigned here, so a NENDO value that cannot
        ' convert throws. In the 基礎率 query this Date is turned back into text by the default
        ' Date-to-String conversion, which need not match the raw NENDO text that the JISY09F22A
        ' lookups splice in.
        Dim SV_NENDO As Date

        '個票データ抽出＆更新処理
        strSQL = "select "
        ' Only part of the selected columns is read below. The rest are overwritten by the UPDATE
        ' without being used as input.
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
        ' The alias tb1 is needed by the correlated subquery below, which reads tb1.TCD and
        ' tb1.HCD of the row being tested to find its 保険者マスタ entry.
        strSQL = strSQL & " from JISY0912A as tb1"
        '20200319162747 st ////////////////////////
        strSQL = strSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        ' NENDO is compared as a quoted string and TCD as an unquoted number. Every record
        ' selected therefore shares one year and one prefecture code.
        strSQL = strSQL & " " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' When gikbn1 = 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. When gikbn1 = 1,
        ' every insurer whose 保険者マスタ.SEL is 1 for the same TCD is selected. Any other value
        ' matches no rows, and the function still returns True.
        strSQL = strSQL & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0)"
        ' In mode 1 a record with no 保険者マスタ row gets NULL from the subquery, so its comparison
        ' with 1 is not true and the record is left out. More than one master row for the same TCD
        ' and HCD makes the scalar subquery fail in standard SQL. The closing double parenthesis
        ' ends both the OR branch and the group opened on the line above.
        strSQL = strSQL & " or (" & " (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " " & " and " & " HCD = tb1.HCD)" & " " & " = " & "1 " & " and " & "  " & gikbn1.ToString & "= 1))"
        ' The inclusive range 300 to 887 applies in both modes, so an insurer outside it is never
        ' updated, even when it is named directly.
        strSQL = strSQL & " " & " and " & " tb1.HCD between 300 and 887 "
        '20200319162747 ed ////////////////////////

        Try
            ' The reader returned here stays open for the whole loop, and every UPDATE below is
            ' issued while it is still positioned on its current row.
            dr_JISY0912 = db.ExecuteSql2(strSQL)

            ' An empty result skips the loop entirely. Execution then falls through to set flag,
            ' so no matching records is a successful run that writes nothing.
            If dr_JISY0912.HasRows = True Then
                ' Each pass handles one record from start to finish: read its inputs, run its
                ' lookups, compute and send its UPDATE, then move on to the next row.
                Do While dr_JISY0912.Read

                    ' SV_NENDO is taken from the current record and used only for the 基礎率 lookup.
                    ' The companion lookups use the reader value directly.
                    SV_NENDO = dr_JISY0912("tb1_NENDO")

                    ' Each column is converted to Decimal implicitly under Option Strict Off. A
                    ' NULL column cannot convert, so it throws and ends the whole run. Updates
                    ' already sent for earlier records are not undone here.
                    Dim sJ0011 As Decimal = dr_JISY0912("tb1_J0011")
                    Dim sJ0012 As Decimal = dr_JISY0912("tb1_J0012")

                    ' Within each block of ten columns the pattern is the same: xx1 and xx2 are
                    ' the base pair, and xx5, xx6 and xx7 are subtracted or added to give the xx3,
                    ' xx8 and xx9 results.
                    Dim sJ0015 As Decimal = dr_JISY0912("tb1_J0015")
                    Dim sJ0016 As Decimal = dr_JISY0912("tb1_J0016")
                    Dim sJ0017 As Decimal = dr_JISY0912("tb1_J0017")
                    ' J1508/J1509 from JISY09F22A are used twice. They are added into J0061/J0062
                    ' and also written back as J0028/J0029. Each lookup is a separate query keyed
                    ' on the same NENDO, TCD and HCD as the current record.
                    Dim wJ1508 As Decimal = Refer2("JISY09F22A", "J1508", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    ' Whatever Refer2 returns is converted to Decimal implicitly, so a companion
                    ' value that cannot convert throws and ends the run, just as a NULL column
                    ' does.
                    Dim wJ1509 As Decimal = Refer2("JISY09F22A", "J1509", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")


                    ' The 30s and 50s blocks follow the 10s block for J0038 and J0058, but their
                    ' xx9 result is nine tenths of xx8 rounded, plus xx7, instead of xx2 plus xx7.
                    Dim sJ0031 As Decimal = dr_JISY0912("tb1_J0031")
                    Dim sJ0032 As Decimal = dr_JISY0912("tb1_J0032")

                    Dim sJ0035 As Decimal = dr_JISY0912("tb1_J0035")
                    Dim sJ0036 As Decimal = dr_JISY0912("tb1_J0036")
                    Dim sJ0037 As Decimal = dr_JISY0912("tb1_J0037")
                    Dim wJ2508 As Decimal = Refer2("JISY09F22A", "J2508", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    Dim wJ2509 As Decimal = Refer2("JISY09F22A", "J2509", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")

                    Dim sJ0051 As Decimal = dr_JISY0912("tb1_J0051")
                    Dim sJ0052 As Decimal = dr_JISY0912("tb1_J0052")

                    Dim sJ0055 As Decimal = dr_JISY0912("tb1_J0055")
                    Dim sJ0056 As Decimal = dr_JISY0912("tb1_J0056")
                    Dim sJ0057 As Decimal = dr_JISY0912("tb1_J0057")


                    ' The 70s, 90s and 110s blocks have no xx7 input. Their xx9 result is xx2
                    ' copied unchanged, and xx8 is xx1 minus xx5 as in the other blocks.
                    Dim sJ0071 As Decimal = dr_JISY0912("tb1_J0071")
                    Dim sJ0072 As Decimal = dr_JISY0912("tb1_J0072")

                    Dim sJ0075 As Decimal = dr_JISY0912("tb1_J0075")
                    Dim sJ0076 As Decimal = dr_JISY0912("tb1_J0076")
                    Dim wJ3508 As Decimal = Refer2("JISY09F22A", "J3508", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    Dim wJ3509 As Decimal = Refer2("JISY09F22A", "J3509", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")

                    Dim sJ0091 As Decimal = dr_JISY0912("tb1_J0091")
                    Dim sJ0092 As Decimal = dr_JISY0912("tb1_J0092")

                    Dim sJ0095 As Decimal = dr_JISY0912("tb1_J0095")
                    Dim sJ0096 As Decimal = dr_JISY0912("tb1_J0096")
                    Dim wJ4508 As Decimal = Refer2("JISY09F22A", "J4508", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    Dim wJ4509 As Decimal = Refer2("JISY09F22A", "J4509", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")

                    Dim sJ0111 As Decimal = dr_JISY0912("tb1_J0111")
                    Dim sJ0112 As Decimal = dr_JISY0912("tb1_J0112")

                    Dim sJ0115 As Decimal = dr_JISY0912("tb1_J0115")
                    Dim sJ0116 As Decimal = dr_JISY0912("tb1_J0116")

                    ' The 130s and 160s blocks are the only ones whose result uses the 基礎率 rate,
                    ' in J0139 and J0169.
                    Dim sJ0131 As Decimal = dr_JISY0912("tb1_J0131")
                    Dim sJ0132 As Decimal = dr_JISY0912("tb1_J0132")

                    Dim sJ0135 As Decimal = dr_JISY0912("tb1_J0135")
                    Dim sJ0136 As Decimal = dr_JISY0912("tb1_J0136")

                    ' The 140s and 170s blocks use the plain pattern: xx8 is xx1 minus xx5, and
                    ' xx9 is xx2 plus xx7.
                    Dim sJ0141 As Decimal = dr_JISY0912("tb1_J0141")
                    Dim sJ0142 As Decimal = dr_JISY0912("tb1_J0142")

                    Dim sJ0145 As Decimal = dr_JISY0912("tb1_J0145")
                    Dim sJ0146 As Decimal = dr_JISY0912("tb1_J0146")
                    Dim sJ0147 As Decimal = dr_JISY0912("tb1_J0147")

                    Dim sJ0161 As Decimal = dr_JISY0912("tb1_J0161")
                    Dim sJ0162 As Decimal = dr_JISY0912("tb1_J0162")

                    Dim sJ0165 As Decimal = dr_JISY0912("tb1_J0165")
                    Dim sJ0166 As Decimal = dr_JISY0912("tb1_J0166")

                    Dim sJ0171 As Decimal = dr_JISY0912("tb1_J0171")
                    Dim sJ0172 As Decimal = dr_JISY0912("tb1_J0172")

                    Dim sJ0175 As Decimal = dr_JISY0912("tb1_J0175")
                    Dim sJ0176 As Decimal = dr_JISY0912("tb1_J0176")
                    Dim sJ0177 As Decimal = dr_JISY0912("tb1_J0177")

                    ' The year's rate for 区分コード 13 is rounded to 8 places. Passing 0 as the mode
                    ' means MidpointRounding.ToEven. This one value is written to J0001 and feeds
                    ' J0139 and J0169, so it has to be read before either of them.
                    Dim wJ0001 As Decimal = Round(Refer2("基礎率", "率", "年度 = " & "'" & SV_NENDO & "'" & " And 区分コード = 13", ""), 8, 0)

                    'J0018
                    Dim sJ0018 As Decimal = sJ0011 - sJ0015
                    'J0019
                    Dim sJ0019 As Decimal = sJ0012 + sJ0017

                    'J0038
                    Dim sJ0038 As Decimal = sJ0031 - sJ0035
                    'J0039
                    Dim sJ0039 As Decimal = Round(sJ0038 * 9 / 10, 0, MidpointRounding.AwayFromZero) + sJ0037

                    'J0058
                    Dim sJ0058 As Decimal = sJ0051 - sJ0055
                    'J0059
                    Dim sJ0059 As Decimal = Round(sJ0058 * 9 / 10, 0, MidpointRounding.AwayFromZero) + sJ0057

                    'J0061
                    Dim sJ0061 As Decimal = sJ0018 + wJ1508 + sJ0038 + wJ2508 + sJ0058
                    'J0062
                    Dim sJ0062 As Decimal = sJ0019 + wJ1509 + sJ0039 + wJ2509 + sJ0059

                    'J0078
                    Dim sJ0078 As Decimal = sJ0071 - sJ0075
                    'J0079
                    Dim sJ0079 As Decimal = sJ0072

                    'J0098
                    Dim sJ0098 As Decimal = sJ0091 - sJ0095
                    'J0099
                    Dim sJ0099 As Decimal = sJ0092

                    'J0118
                    Dim sJ0118 As Decimal = sJ0111 - sJ0115
                    'J0119
                    Dim sJ0119 As Decimal = sJ0112

                    'J0121
                    Dim sJ0121 As Decimal = sJ0078 + wJ3508 + sJ0098 + wJ4508 + sJ0118
                    'J0122
                    Dim sJ0122 As Decimal = sJ0079 + wJ3509 + sJ0099 + wJ4509 + sJ0119

                    'J0138
                    Dim sJ0138 As Decimal = sJ0131 - sJ0135
                    'J0139
                    Dim sJ0139 As Decimal = Round(sJ0138 * 9 / 10, 0, MidpointRounding.AwayFromZero) + Round(sJ0138 * wJ0001, 0, MidpointRounding.AwayFromZero)

                    'J0148
                    Dim sJ0148 As Decimal = sJ0141 - sJ0145
                    'J0149
                    Dim sJ0149 As Decimal = sJ0142 + sJ0147
                    'J0151
                    Dim sJ0151 As Decimal = sJ0138 + sJ0148
                    'J0152
                    Dim sJ0152 As Decimal = sJ0139 + sJ0149

                    'J0168
                    Dim sJ0168 As Decimal = sJ0161 - sJ0165 ' 20200404075414
                    'J0169
                    Dim sJ0169 As Decimal = Round(CDec(sJ0168 * (0.9 + wJ0001)), 0, MidpointRounding.AwayFromZero)     ' 20200404075414
                    'J0178
                    Dim sJ0178 As Decimal = sJ0171 - sJ0175
                    'J0179
                    Dim sJ0179 As Decimal = sJ0172 + sJ0177
                    'J0181
                    Dim sJ0181 As Decimal = sJ0168 + sJ0178
                    'J0182
                    Dim sJ0182 As Decimal = sJ0169 + sJ0179

                    'J0191
                    Dim sJ0191 As Decimal = sJ0061 + sJ0121 + sJ0151 + sJ0181
                    'J0192
                    Dim sJ0192 As Decimal = sJ0062 + sJ0122 + sJ0152 + sJ0182

                    ' A fresh statement is started for every record. Its SET list follows the
                    ' column order of the section blocks, and each value is spliced in as text
                    ' through implicit conversion.
                    strSQL = "UPDATE JISY0912A SET "
                    strSQL = strSQL & " J0001 =  " & wJ0001
                    ' & has lower precedence than the arithmetic operators, so the four-way
                    ' subtraction is done before concatenation. J0013 and the other xx3 columns
                    ' are written without being kept in a variable, so nothing later in the loop
                    ' can read them.
                    strSQL = strSQL & ",J0013 =  " & sJ0011 - sJ0012 - sJ0015 - sJ0016
                    ' J0018 removes only J0015 from J0011, while J0013 also removes J0012 and
                    ' J0016. Example: J0011 = 1,000, J0012 = 200, J0015 = 100, J0016 = 50 gives
                    ' J0013 = 650 and J0018 = 900.
                    strSQL = strSQL & ",J0018 =  " & sJ0018
                    ' J0019 adds J0017 to J0012. Example: J0012 = 200 and J0017 = 30 give 230.
                    strSQL = strSQL & ",J0019 =  " & sJ0019
                    ' J0021 to J0027 are copied straight from J1501 to J1506 of the companion
                    ' record and take no part in any total. Each column costs one more lookup per
                    ' record.
                    strSQL = strSQL & ",J0021 =  " & Refer2("JISY09F22A", "J1501", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0022 =  " & Refer2("JISY09F22A", "J1502", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0023 =  " & Refer2("JISY09F22A", "J1503", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0025 =  " & Refer2("JISY09F22A", "J1504", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0026 =  " & Refer2("JISY09F22A", "J1505", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0027 =  " & Refer2("JISY09F22A", "J1506", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    ' J0028 and J0029 receive the same J1508 and J1509 values that were added into
                    ' J0061 and J0062. After the update, the stored J0061 therefore equals J0018 +
                    ' J0028 + J0038 + J0048 + J0058 in the same row.
                    strSQL = strSQL & ",J0028 =  " & wJ1508
                    strSQL = strSQL & ",J0029 =  " & wJ1509
                    ' The 30s difference J0033 is built like J0013, from J0031 less J0032, J0035
                    ' and J0036.
                    strSQL = strSQL & ",J0033 =  " & sJ0031 - sJ0032 - sJ0035 - sJ0036
                    strSQL = strSQL & ",J0038 =  " & sJ0038
                    ' Example: J0038 = 1,005 gives 1,005 × 9 / 10 = 904.5, which rounds away from
                    ' zero to 905. Adding J0037 = 20 stores 925. A negative J0038 of -1,005 rounds
                    ' to -905 in the same way.
                    strSQL = strSQL & ",J0039 =  " & sJ0039
                    ' J0041 to J0047 are copied from J2501 to J2506, mirroring J0021 to J0027. As
                    ' with those columns, J0044 is not written, and each copy is another lookup.
                    strSQL = strSQL & ",J0041 =  " & Refer2("JISY09F22A", "J2501", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0042 =  " & Refer2("JISY09F22A", "J2502", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0043 =  " & Refer2("JISY09F22A", "J2503", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0045 =  " & Refer2("JISY09F22A", "J2504", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0046 =  " & Refer2("JISY09F22A", "J2505", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0047 =  " & Refer2("JISY09F22A", "J2506", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    ' J0048 and J0049 receive the J2508 and J2509 values that were also added into
                    ' J0061 and J0062.
                    strSQL = strSQL & ",J0048 =  " & wJ2508
                    strSQL = strSQL & ",J0049 =  " & wJ2509
                    strSQL = strSQL & ",J0053 =  " & sJ0051 - sJ0052 - sJ0055 - sJ0056
                    strSQL = strSQL & ",J0058 =  " & sJ0058
                    strSQL = strSQL & ",J0059 =  " & sJ0059
                    ' J0061 sums the 10s, 30s and 50s xx8 results plus two companion values.
                    ' Example: J0018 = 900, J1508 = 50, J0038 = 1,005, J2508 = 0, J0058 = 300
                    ' gives 2,255.
                    strSQL = strSQL & ",J0061 =  " & sJ0061
                    strSQL = strSQL & ",J0062 =  " & sJ0062
                    strSQL = strSQL & ",J0073 =  " & sJ0071 - sJ0072 - sJ0075 - sJ0076
                    strSQL = strSQL & ",J0078 =  " & sJ0078
                    ' J0079 is J0072 unchanged. No xx7 amount is added here, unlike J0019.
                    strSQL = strSQL & ",J0079 =  " & sJ0079
                    ' J0081 to J0086 come from J3501 to J3505, one lookup each. J0084 is not
                    ' written.
                    strSQL = strSQL & ",J0081 =  " & Refer2("JISY09F22A", "J3501", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0082 =  " & Refer2("JISY09F22A", "J3502", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0083 =  " & Refer2("JISY09F22A", "J3503", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0085 =  " & Refer2("JISY09F22A", "J3504", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0086 =  " & Refer2("JISY09F22A", "J3505", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0088 =  " & wJ3508
                    strSQL = strSQL & ",J0089 =  " & wJ3509
                    strSQL = strSQL & ",J0093 =  " & sJ0091 - sJ0092 - sJ0095 - sJ0096
                    strSQL = strSQL & ",J0098 =  " & sJ0098
                    strSQL = strSQL & ",J0099 =  " & sJ0099
                    ' J0101 to J0106 come from J4501 to J4505 in the same way. J0108 and J0109
                    ' below take the J4508 and J4509 values that were also summed into J0121 and
                    ' J0122.
                    strSQL = strSQL & ",J0101 =  " & Refer2("JISY09F22A", "J4501", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0102 =  " & Refer2("JISY09F22A", "J4502", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0103 =  " & Refer2("JISY09F22A", "J4503", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0105 =  " & Refer2("JISY09F22A", "J4504", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0106 =  " & Refer2("JISY09F22A", "J4505", "NENDO = " & "'" & dr_JISY0912("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr_JISY0912("tb1_TCD") & " And " & "HCD" & " = " & dr_JISY0912("tb1_HCD"), "")
                    strSQL = strSQL & ",J0108 =  " & wJ4508
                    strSQL = strSQL & ",J0109 =  " & wJ4509
                    strSQL = strSQL & ",J0113 =  " & sJ0111 - sJ0112 - sJ0115 - sJ0116
                    strSQL = strSQL & ",J0118 =  " & sJ0118
                    strSQL = strSQL & ",J0119 =  " & sJ0119
                    ' J0121 and J0122 combine the 70s, 90s and 110s results with the 3508/3509 and
                    ' 4508/4509 companion values, in the same shape as J0061 and J0062.
                    strSQL = strSQL & ",J0121 =  " & sJ0121
                    strSQL = strSQL & ",J0122 =  " & sJ0122
                    strSQL = strSQL & ",J0133 =  " & sJ0131 - sJ0132 - sJ0135 - sJ0136
                    strSQL = strSQL & ",J0138 =  " & sJ0138
                    ' J0139 rounds the nine-tenths part and the rate part separately, then adds
                    ' them. Example: J0138 = 1,000 and rate 0.05 give 900 + 50 = 950. With J0138 =
                    ' 15 and rate 0.1, 13.5 rounds to 14 and 1.5 rounds to 2, so the result is 16.
                    strSQL = strSQL & ",J0139 =  " & sJ0139
                    strSQL = strSQL & ",J0143 =  " & sJ0141 - sJ0142 - sJ0145 - sJ0146
                    strSQL = strSQL & ",J0148 =  " & sJ0148
                    ' J0149 is J0142 plus J0147, with no rate applied. Only J0139 in this pair
                    ' depends on the 基礎率 value.
                    strSQL = strSQL & ",J0149 =  " & sJ0149
                    ' J0151 and J0152 add the 130s and 140s results pairwise, just as J0181 and
                    ' J0182 add the 160s and 170s results.
                    strSQL = strSQL & ",J0151 =  " & sJ0151
                    strSQL = strSQL & ",J0152 =  " & sJ0152
                    strSQL = strSQL & ",J0163 =  " & sJ0161 - sJ0162 - sJ0165 - sJ0166
                    strSQL = strSQL & ",J0168 =  " & sJ0168
                    ' J0169 rounds once, after multiplying by 0.9 plus the rate. Because 0.9 is a
                    ' Double literal, that sum and the product are Double until CDec. With J0168 =
                    ' 15 and rate 0.1, 15 × 1.0 stores 15, where the J0139 method would give 16.
                    strSQL = strSQL & ",J0169 =  " & sJ0169
                    strSQL = strSQL & ",J0173 =  " & sJ0171 - sJ0172 - sJ0175 - sJ0176
                    strSQL = strSQL & ",J0178 =  " & sJ0178
                    strSQL = strSQL & ",J0179 =  " & sJ0179
                    strSQL = strSQL & ",J0181 =  " & sJ0181
                    strSQL = strSQL & ",J0182 =  " & sJ0182
                    ' J0191 is the sum of the four group subtotals J0061, J0121, J0151 and J0181.
                    ' Example: 2,255 + 400 + 950 + 300 = 3,905. J0192 sums the matching xx2-side
                    ' subtotals.
                    strSQL = strSQL & ",J0191 =  " & sJ0191
                    strSQL = strSQL & ",J0192 =  " & sJ0192
                    ' If the grand total J0191 is zero, 0 is stored instead of dividing. Otherwise
                    ' the ratio is rounded to 8 places, half to even. Example: 1,500 / 2,000 =
                    ' 0.75000000.
                    strSQL = strSQL & ",J0193 =  " & If(sJ0191 = 0, 0, Round(sJ0192 / sJ0191, 8, 0))
                    ' Each record is updated on its own by its PKSEQ. Nothing is written back
                    ' through the reader.
                    strSQL += " where PKSEQ = " & dr_JISY0912("tb1_PKSEQ") & ";"
                    ' The statement runs at once, before the next row is read. An exception here
                    ' leaves the reader mid-stream and passes to the Catch block, which rethrows
                    ' it.
                    db.ExecuteSql(strSQL)
                Loop
            End If

            ' flag is set only after every selected record has been updated. Any failure raises an
            ' exception instead, so callers see False only if they inspect flag after catching.
            flag = True

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' InnerException, so the caller can tell which insurer routine failed.
            Throw New Exception("J08022更 " & ex.Message, ex)
        Finally
            ' The reader is released on both the success path and the failure path.
            If dr_JISY0912 IsNot Nothing Then
                ' Disposing the reader also ends the open result set, which is still active if an
                ' exception interrupted the loop.
                dr_JISY0912.Dispose()
            End If
        End Try
        Return flag
    End Function
#End Region

End Class
