' Recalculates the derived columns of JISY0833 rows for one NENDO and TCD and writes them back one
' row at a time. J07036更 selects the rows: either the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, or every HCD
' whose 保険者マスタ entry has SEL = 1. For each row it reads input columns, fetches further figures
' from JISY08F32B and a rate from 基礎率 through Refer2, and computes differences, weighted amounts,
' subtotals and grand totals. It then issues an UPDATE keyed by PKSEQ. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read when the query is built, so they must hold the wanted values before the
' call.
Option Explicit On

Imports System.Data.Odbc
Imports TALBETRA.ClsComFunc
Imports TALBETRA.ModGloprincipal
Imports TALBETRA.modGlobal
Imports Microsoft.AspNet.Identity.Owin

Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 picks the row set. 0 means only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. 1 means every HCD whose
    ''' 保険者マスタ row for the same TCD has SEL = 1. Any other value makes both branches of the filter
    ''' false, so no rows are touched. The method still returns True in that case.
    ''' </summary>
    Public Function J07036更(gikbn1 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can dispose it even when the query or
        ' a row update throws.
        Dim myReader As OdbcDataReader = Nothing
        ' Set to True only after the loop finishes. Every exception is rethrown, so in practice
        ' the method either returns True or throws.
        Dim rtn As Boolean = False
        ' Each selected column gets a tb1_ alias, and the loop reads values only by those alias
        ' names. Renaming a column or alias here means changing the matching myReader("tb1_...")
        ' lookups below.
        Dim SQL As String = "select "
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        SQL = SQL & ",tb1.J0001 as tb1_J0001"
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J0013 as tb1_J0013"
        SQL = SQL & ",tb1.J0015 as tb1_J0015"
        SQL = SQL & ",tb1.J0016 as tb1_J0016"
        SQL = SQL & ",tb1.J0017 as tb1_J0017"
        SQL = SQL & ",tb1.J0018 as tb1_J0018"
        SQL = SQL & ",tb1.J0019 as tb1_J0019"
        SQL = SQL & ",tb1.J0021 as tb1_J0021"
        SQL = SQL & ",tb1.J0022 as tb1_J0022"
        SQL = SQL & ",tb1.J0023 as tb1_J0023"
        SQL = SQL & ",tb1.J0025 as tb1_J0025"
        SQL = SQL & ",tb1.J0026 as tb1_J0026"
        SQL = SQL & ",tb1.J0027 as tb1_J0027"
        SQL = SQL & ",tb1.J0028 as tb1_J0028"
        SQL = SQL & ",tb1.J0029 as tb1_J0029"
        SQL = SQL & ",tb1.J0031 as tb1_J0031"
        SQL = SQL & ",tb1.J0032 as tb1_J0032"
        SQL = SQL & ",tb1.J0033 as tb1_J0033"
        SQL = SQL & ",tb1.J0035 as tb1_J0035"
        SQL = SQL & ",tb1.J0036 as tb1_J0036"
        SQL = SQL & ",tb1.J0037 as tb1_J0037"
        SQL = SQL & ",tb1.J0038 as tb1_J0038"
        SQL = SQL & ",tb1.J0039 as tb1_J0039"
        SQL = SQL & ",tb1.J0041 as tb1_J0041"
        SQL = SQL & ",tb1.J0042 as tb1_J0042"
        SQL = SQL & ",tb1.J0043 as tb1_J0043"
        SQL = SQL & ",tb1.J0045 as tb1_J0045"
        SQL = SQL & ",tb1.J0046 as tb1_J0046"
        SQL = SQL & ",tb1.J0047 as tb1_J0047"
        SQL = SQL & ",tb1.J0048 as tb1_J0048"
        SQL = SQL & ",tb1.J0049 as tb1_J0049"
        SQL = SQL & ",tb1.J0051 as tb1_J0051"
        SQL = SQL & ",tb1.J0052 as tb1_J0052"
        SQL = SQL & ",tb1.J0053 as tb1_J0053"
        SQL = SQL & ",tb1.J0055 as tb1_J0055"
        SQL = SQL & ",tb1.J0056 as tb1_J0056"
        SQL = SQL & ",tb1.J0057 as tb1_J0057"
        SQL = SQL & ",tb1.J0058 as tb1_J0058"
        SQL = SQL & ",tb1.J0059 as tb1_J0059"
        SQL = SQL & ",tb1.J0061 as tb1_J0061"
        SQL = SQL & ",tb1.J0062 as tb1_J0062"
        SQL = SQL & ",tb1.J0071 as tb1_J0071"
        SQL = SQL & ",tb1.J0072 as tb1_J0072"
        SQL = SQL & ",tb1.J0073 as tb1_J0073"
        SQL = SQL & ",tb1.J0075 as tb1_J0075"
        SQL = SQL & ",tb1.J0076 as tb1_J0076"
        SQL = SQL & ",tb1.J0078 as tb1_J0078"
        SQL = SQL & ",tb1.J0079 as tb1_J0079"
        SQL = SQL & ",tb1.J0081 as tb1_J0081"
        SQL = SQL & ",tb1.J0082 as tb1_J0082"
        SQL = SQL & ",tb1.J0083 as tb1_J0083"
        SQL = SQL & ",tb1.J0085 as tb1_J0085"
        SQL = SQL & ",tb1.J0086 as tb1_J0086"
        SQL = SQL & ",tb1.J0088 as tb1_J0088"
        SQL = SQL & ",tb1.J0089 as tb1_J0089"
        SQL = SQL & ",tb1.J0091 as tb1_J0091"
        SQL = SQL & ",tb1.J0092 as tb1_J0092"
        SQL = SQL & ",tb1.J0093 as tb1_J0093"
        SQL = SQL & ",tb1.J0095 as tb1_J0095"
        SQL = SQL & ",tb1.J0096 as tb1_J0096"
        SQL = SQL & ",tb1.J0098 as tb1_J0098"
        SQL = SQL & ",tb1.J0099 as tb1_J0099"
        SQL = SQL & ",tb1.J0101 as tb1_J0101"
        SQL = SQL & ",tb1.J0102 as tb1_J0102"
        SQL = SQL & ",tb1.J0103 as tb1_J0103"
        SQL = SQL & ",tb1.J0105 as tb1_J0105"
        SQL = SQL & ",tb1.J0106 as tb1_J0106"
        SQL = SQL & ",tb1.J0108 as tb1_J0108"
        SQL = SQL & ",tb1.J0109 as tb1_J0109"
        SQL = SQL & ",tb1.J0111 as tb1_J0111"
        SQL = SQL & ",tb1.J0112 as tb1_J0112"
        SQL = SQL & ",tb1.J0113 as tb1_J0113"
        SQL = SQL & ",tb1.J0115 as tb1_J0115"
        SQL = SQL & ",tb1.J0116 as tb1_J0116"
        SQL = SQL & ",tb1.J0118 as tb1_J0118"
        SQL = SQL & ",tb1.J0119 as tb1_J0119"
        SQL = SQL & ",tb1.J0121 as tb1_J0121"
        SQL = SQL & ",tb1.J0122 as tb1_J0122"
        SQL = SQL & ",tb1.J0131 as tb1_J0131"
        SQL = SQL & ",tb1.J0132 as tb1_J0132"
        SQL = SQL & ",tb1.J0133 as tb1_J0133"
        SQL = SQL & ",tb1.J0135 as tb1_J0135"
        SQL = SQL & ",tb1.J0136 as tb1_J0136"
        SQL = SQL & ",tb1.J0137 as tb1_J0137"
        SQL = SQL & ",tb1.J0138 as tb1_J0138"
        SQL = SQL & ",tb1.J0139 as tb1_J0139"
        SQL = SQL & ",tb1.J0141 as tb1_J0141"
        SQL = SQL & ",tb1.J0142 as tb1_J0142"
        SQL = SQL & ",tb1.J0143 as tb1_J0143"
        SQL = SQL & ",tb1.J0145 as tb1_J0145"
        SQL = SQL & ",tb1.J0146 as tb1_J0146"
        SQL = SQL & ",tb1.J0147 as tb1_J0147"
        SQL = SQL & ",tb1.J0148 as tb1_J0148"
        SQL = SQL & ",tb1.J0149 as tb1_J0149"
        SQL = SQL & ",tb1.J0151 as tb1_J0151"
        SQL = SQL & ",tb1.J0152 as tb1_J0152"
        SQL = SQL & ",tb1.J0161 as tb1_J0161"
        SQL = SQL & ",tb1.J0162 as tb1_J0162"
        SQL = SQL & ",tb1.J0163 as tb1_J0163"
        SQL = SQL & ",tb1.J0165 as tb1_J0165"
        SQL = SQL & ",tb1.J0166 as tb1_J0166"
        SQL = SQL & ",tb1.J0167 as tb1_J0167"
        SQL = SQL & ",tb1.J0168 as tb1_J0168"
        SQL = SQL & ",tb1.J0169 as tb1_J0169"
        SQL = SQL & ",tb1.J0171 as tb1_J0171"
        SQL = SQL & ",tb1.J0172 as tb1_J0172"
        SQL = SQL & ",tb1.J0173 as tb1_J0173"
        SQL = SQL & ",tb1.J0175 as tb1_J0175"
        SQL = SQL & ",tb1.J0176 as tb1_J0176"
        SQL = SQL & ",tb1.J0177 as tb1_J0177"
        SQL = SQL & ",tb1.J0178 as tb1_J0178"
        SQL = SQL & ",tb1.J0179 as tb1_J0179"
        SQL = SQL & ",tb1.J0181 as tb1_J0181"
        SQL = SQL & ",tb1.J0182 as tb1_J0182"
        SQL = SQL & ",tb1.J0191 as tb1_J0191"
        SQL = SQL & ",tb1.J0192 as tb1_J0192"
        SQL = SQL & ",tb1.J0193 as tb1_J0193"
        ' All inputs and outputs live in the same JISY0833 row. Each UPDATE below targets the row
        ' it was read from through tb1_PKSEQ.
        SQL = SQL & " from JISY0833 as tb1"
        ' gﾈﾝﾄﾞ is compared as quoted text, while TCD, HCD and gikbn1 are spliced in as bare
        ' numbers. The gikbn1 test is evaluated inside SQL (for example "0 = 0"), so it switches
        ' one OR branch on and the other off. The subquery must return one SEL value per TCD/HCD
        ' pair for the comparison to work. The numeric range 001 to 299 limits HCD to 1 through
        ' 299 in either mode.
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                    " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & _
                               gikbn1.ToString & " = 0) " & _
                     "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & _
                                  " and  HCD = tb1.HCD)  = 1 " & _
                                " and   " & gikbn1.ToString & "= 1)) " & _
                               " and  tb1.HCD between 001 and 299 "

        ' Any failure inside the query, the conversions or an UPDATE lands in the Catch. Updates
        ' already sent for earlier rows are not undone by this method.
        Try
            ' Rebuilt from scratch for each row, so one row's UPDATE never carries text from the
            ' previous one.
            Dim s_SQL As String
            ' The result is used as an OdbcDataReader and read forward once. The per-row UPDATEs
            ' below are sent while this reader is still open.
            myReader = db.ExecuteSql2(SQL)
            ' With no matching rows the loop is skipped entirely, and the method still reaches rtn
            ' = True.
            If myReader.HasRows Then
                Do While myReader.Read
                    ' Kept as a Date because it is later spliced into the 基礎率 filter. That
                    ' concatenation turns the Date into text in the current culture's format.
                    Dim sv_nendo As Date = myReader("tb1_NENDO")
                    ' Each read converts the column to Decimal implicitly. A NULL in any of these
                    ' columns cannot convert and raises an exception, which ends the whole run
                    ' through the Catch.
                    Dim s_1 As Decimal = myReader("tb1_J0011")
                    Dim s_2 As Decimal = myReader("tb1_J0012")
                    Dim s_4 As Decimal = myReader("tb1_J0015")
                    Dim s_5 As Decimal = myReader("tb1_J0016")
                    Dim s_6 As Decimal = myReader("tb1_J0017")
                    ' JISY08F32B is matched to the current row by its NENDO (quoted), TCD and HCD
                    ' (unquoted). The same condition string is rebuilt for every Refer2 call in
                    ' this row. J1508 and J1509 feed the first group's totals and are also written
                    ' to J0028 and J0029.
                    Dim s_7 As Decimal = Refer2("JISY08F32B", "J1508",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    Dim s_8 As Decimal = Refer2("JISY08F32B", "J1509",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    Dim s_11 As Decimal = myReader("tb1_J0031")
                    Dim s_12 As Decimal = myReader("tb1_J0032")
                    Dim s_15 As Decimal = myReader("tb1_J0035")
                    Dim s_16 As Decimal = myReader("tb1_J0036")
                    Dim s_17 As Decimal = myReader("tb1_J0037")
                    ' Second-group counterparts of s_7 and s_8. They are written to J0048 and
                    ' J0049 and also enter J0061 and J0062.
                    Dim s_18 As Decimal = Refer2("JISY08F32B", "J2508",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    Dim s_19 As Decimal = Refer2("JISY08F32B", "J2509",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    Dim s_21 As Decimal = myReader("tb1_J0051")
                    Dim s_22 As Decimal = myReader("tb1_J0052")
                    Dim s_25 As Decimal = myReader("tb1_J0055")
                    Dim s_26 As Decimal = myReader("tb1_J0056")
                    Dim s_27 As Decimal = myReader("tb1_J0057")
                    Dim s_31 As Decimal = myReader("tb1_J0071")
                    Dim s_32 As Decimal = myReader("tb1_J0072")
                    Dim s_35 As Decimal = myReader("tb1_J0075")
                    Dim s_36 As Decimal = myReader("tb1_J0076")
                    ' J3508 and J3509 are written to J0088 and J0089, and they enter the J0121 and
                    ' J0122 subtotals.
                    Dim s_38 As Decimal = Refer2("JISY08F32B", "J3508",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    Dim s_39 As Decimal = Refer2("JISY08F32B", "J3509",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    Dim s_41 As Decimal = myReader("tb1_J0091")
                    Dim s_42 As Decimal = myReader("tb1_J0092")
                    Dim s_45 As Decimal = myReader("tb1_J0095")
                    Dim s_46 As Decimal = myReader("tb1_J0096")
                    ' J4508 and J4509 are written to J0108 and J0109, and they also enter J0121
                    ' and J0122.
                    Dim s_48 As Decimal = Refer2("JISY08F32B", "J4508",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    Dim s_49 As Decimal = Refer2("JISY08F32B", "J4509",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    Dim s_51 As Decimal = myReader("tb1_J0111")
                    Dim s_52 As Decimal = myReader("tb1_J0112")
                    Dim s_55 As Decimal = myReader("tb1_J0115")
                    Dim s_56 As Decimal = myReader("tb1_J0116")
                    Dim s_61 As Decimal = myReader("tb1_J0131")
                    Dim s_62 As Decimal = myReader("tb1_J0132")
                    Dim s_65 As Decimal = myReader("tb1_J0135")
                    Dim s_66 As Decimal = myReader("tb1_J0136")
                    Dim s_71 As Decimal = myReader("tb1_J0141")
                    Dim s_72 As Decimal = myReader("tb1_J0142")
                    Dim s_75 As Decimal = myReader("tb1_J0145")
                    Dim s_76 As Decimal = myReader("tb1_J0146")
                    Dim s_77 As Decimal = myReader("tb1_J0147")
                    Dim s_81 As Decimal = myReader("tb1_J0161")
                    Dim s_82 As Decimal = myReader("tb1_J0162")
                    Dim s_85 As Decimal = myReader("tb1_J0165")
                    Dim s_86 As Decimal = myReader("tb1_J0166")
                    Dim s_91 As Decimal = myReader("tb1_J0171")
                    Dim s_92 As Decimal = myReader("tb1_J0172")
                    Dim s_95 As Decimal = myReader("tb1_J0175")
                    Dim s_96 As Decimal = myReader("tb1_J0176")
                    Dim s_97 As Decimal = myReader("tb1_J0177")
                    ' The rate is looked up in 基礎率 by the row's NENDO and 区分コード 09. It is stored
                    ' in J0001 and used as an extra multiplier in J0139 and J0169. It is fetched
                    ' again for every row, even when several rows share the same NENDO.
                    Dim s_256 As Decimal = Refer2("基礎率", "率", "年度 = '" & sv_nendo & "'" & " And " & "区分コード = 09", "")
                    ' These locals hold the derived values in dependency order: the per-group
                    ' differences come first, then the subtotals that add them, then the grand
                    ' totals. Moving a line above one it depends on would use a value that is not
                    ' yet set.
                    Dim JISY0833_J0018 As Decimal = s_1 - s_4
                    ' The second figure of each pair mostly takes the row's J00x2 column plus
                    ' J00x7. For J0079, J0099 and J0119 further down, J00x2 is taken alone.
                    Dim JISY0833_J0019 As Decimal = s_2 + s_6
                    Dim JISY0833_J0038 As Decimal = s_11 - s_15
                    ' The difference is weighted by 8/10, passed through cm.Round, formatted with
                    ' no decimals and group separators, and parsed back with CDbl before J0037 is
                    ' added. For example, J0031 = 1000 and J0035 = 125 give J0038 = 875, and 875 ×
                    ' 8 / 10 = 700 before rounding.
                    Dim JISY0833_J0039 As Decimal = CDbl(String.Format("{0:###,###,###,##0}", cm.Round(JISY0833_J0038 * 8 / 10, 0, 1))) + s_17
                    Dim JISY0833_J0058 As Decimal = s_21 - s_25
                    ' Same 8/10 weighting and formatting as J0039, applied to J0058 and followed
                    ' by adding J0057.
                    Dim JISY0833_J0059 As Decimal = CDbl(String.Format("{0:###,###,###,##0}", cm.Round(JISY0833_J0058 * 8 / 10, 0, 1))) + s_27
                    ' The first subtotal adds the three difference columns and the two JISY08F32B
                    ' figures. J0062 below sums the matching second figures in the same way.
                    Dim JISY0833_J0061 As Decimal = JISY0833_J0018 + s_7 + JISY0833_J0038 + s_18 + JISY0833_J0058
                    Dim JISY0833_J0062 As Decimal = JISY0833_J0019 + s_8 + JISY0833_J0039 + s_19 + JISY0833_J0059
                    Dim JISY0833_J0078 As Decimal = s_31 - s_35
                    Dim JISY0833_J0079 As Decimal = s_32
                    Dim JISY0833_J0098 As Decimal = s_41 - s_45
                    Dim JISY0833_J0099 As Decimal = s_42
                    Dim JISY0833_J0118 As Decimal = s_51 - s_55
                    Dim JISY0833_J0119 As Decimal = s_52
                    ' The second subtotal uses the differences J0078, J0098 and J0118 plus the 08
                    ' and 09 figures of the third and fourth JISY08F32B groups.
                    Dim JISY0833_J0121 As Decimal = JISY0833_J0078 + s_38 + JISY0833_J0098 + s_48 + JISY0833_J0118
                    Dim JISY0833_J0122 As Decimal = JISY0833_J0079 + s_39 + JISY0833_J0099 + s_49 + JISY0833_J0119
                    Dim JISY0833_J0138 As Decimal = s_61 - s_65
                    ' J0139 is built from two separately rounded parts, J0138 × 8/10 and J0138 ×
                    ' the 基礎率 rate. Because each part is rounded on its own, the sum can differ
                    ' from rounding J0138 × (0.8 + rate) once.
                    Dim JISY0833_J0139_1 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(JISY0833_J0138 * 8 / 10, 0, 1)))
                    Dim JISY0833_J0139_2 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(JISY0833_J0138 * s_256, 0, 1)))
                    Dim JISY0833_J0139 As Decimal = JISY0833_J0139_1 + JISY0833_J0139_2
                    Dim JISY0833_J0148 As Decimal = s_71 - s_75
                    Dim JISY0833_J0149 As Decimal = s_72 + s_77
                    ' The third subtotal pairs the 0131 block with the 0141 block. Only the 0141
                    ' side adds J0147 to its second figure.
                    Dim JISY0833_J0151 As Decimal = JISY0833_J0138 + JISY0833_J0148
                    Dim JISY0833_J0152 As Decimal = JISY0833_J0139 + JISY0833_J0149
                    Dim JISY0833_J0168 As Decimal = s_81 - s_85
                    ' Unlike J0139, the 0.8 weight and the rate are added first, and the product
                    ' is rounded once.
                    Dim JISY0833_J0169 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(JISY0833_J0168 * (0.8 + s_256), 0, 1)))
                    Dim JISY0833_J0178 As Decimal = s_91 - s_95
                    Dim JISY0833_J0179 As Decimal = s_92 + s_97
                    ' The fourth subtotal pairs the 0161 block with the 0171 block, mirroring
                    ' J0151 and J0152.
                    Dim JISY0833_J0181 As Decimal = JISY0833_J0168 + JISY0833_J0178
                    Dim JISY0833_J0182 As Decimal = JISY0833_J0169 + JISY0833_J0179
                    ' The grand totals add the four subtotals J0061, J0121, J0151 and J0181 and
                    ' their second-figure counterparts. They are kept in locals because J0193
                    ' needs them.
                    Dim JISY0833_J0191 As Decimal = JISY0833_J0061 + JISY0833_J0121 + JISY0833_J0151 + JISY0833_J0181
                    Dim JISY0833_J0192 As Decimal = JISY0833_J0062 + JISY0833_J0122 + JISY0833_J0152 + JISY0833_J0182
                    ' In VB, & binds more loosely than + and -, so each arithmetic expression
                    ' after & is evaluated first and only its result is appended. Every value is
                    ' converted to text by the default conversion and written unquoted, so the SQL
                    ' sees numbers.
                    s_SQL = "UPDATE JISY0833 SET "
                    ' The rate is stored on the row so that the value used for J0139 and J0169 can
                    ' be seen in the record.
                    s_SQL = s_SQL & " J0001 =  " & s_256
                    ' The J00x3 columns subtract both J00x2 and J00x6 from J00x1 as well as J00x5.
                    ' The J00x8 columns subtract only J00x5.
                    s_SQL = s_SQL & ",J0013 =  " & s_1 - s_2 - s_4 - s_5
                    s_SQL = s_SQL & ",J0018 =  " & s_1 - s_4
                    s_SQL = s_SQL & ",J0019 =  " & s_2 + s_6
                    ' J0021 to J0027 are copied straight from J1501 to J1506 of the matching
                    ' JISY08F32B row. Each value is fetched by a separate Refer2 call with the
                    ' same condition.
                    s_SQL = s_SQL & ",J0021 =  " & Refer2("JISY08F32B", "J1501",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0022 =  " & Refer2("JISY08F32B", "J1502",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0023 =  " & Refer2("JISY08F32B", "J1503",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0025 =  " & Refer2("JISY08F32B", "J1504",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0026 =  " & Refer2("JISY08F32B", "J1505",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0027 =  " & Refer2("JISY08F32B", "J1506",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    ' These write back the same JISY08F32B figures that were used in the J0061 and
                    ' J0062 subtotals, so the stored parts match the stored totals.
                    s_SQL = s_SQL & ",J0028 =  " & s_7
                    s_SQL = s_SQL & ",J0029 =  " & s_8
                    ' The SET expressions below recompute the same formulas as the locals above
                    ' rather than reusing them. A change to a formula must be made in both places,
                    ' or the stored columns and the totals built from the locals will disagree.
                    s_SQL = s_SQL & ",J0033 =  " & s_11 - s_12 - s_15 - s_16
                    s_SQL = s_SQL & ",J0038 =  " & s_11 - s_15
                    s_SQL = s_SQL & ",J0039 =  " & JISY0833_J0039
                    ' J0041 to J0047 are copied from J2501 to J2506 of JISY08F32B, matching the
                    ' J0021 to J0027 pattern of the first group.
                    s_SQL = s_SQL & ",J0041 =  " & Refer2("JISY08F32B", "J2501",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0042 =  " & Refer2("JISY08F32B", "J2502",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0043 =  " & Refer2("JISY08F32B", "J2503",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0045 =  " & Refer2("JISY08F32B", "J2504",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0046 =  " & Refer2("JISY08F32B", "J2505",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0047 =  " & Refer2("JISY08F32B", "J2506",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0048 =  " & s_18
                    s_SQL = s_SQL & ",J0049 =  " & s_19
                    s_SQL = s_SQL & ",J0053 =  " & s_21 - s_22 - s_25 - s_26
                    s_SQL = s_SQL & ",J0058 =  " & s_21 - s_25
                    s_SQL = s_SQL & ",J0059 =  " & JISY0833_J0059
                    ' This repeats the J0061 formula from the locals, and J0062 repeats J0062.
                    ' Both must stay identical to the local versions.
                    s_SQL = s_SQL & ",J0061 =  " & JISY0833_J0018 + s_7 + JISY0833_J0038 + s_18 + JISY0833_J0058
                    s_SQL = s_SQL & ",J0062 =  " & JISY0833_J0019 + s_8 + JISY0833_J0039 + s_19 + JISY0833_J0059
                    s_SQL = s_SQL & ",J0073 =  " & s_31 - s_32 - s_35 - s_36
                    s_SQL = s_SQL & ",J0078 =  " & s_31 - s_35
                    ' In this group the second figure is J0072 alone, with no J0077 added.
                    s_SQL = s_SQL & ",J0079 =  " & s_32
                    ' The third group copies only J3501 to J3505 into J0081 to J0086. There is no
                    ' sixth lookup, so J0087 is left unchanged.
                    s_SQL = s_SQL & ",J0081 =  " & Refer2("JISY08F32B", "J3501",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0082 =  " & Refer2("JISY08F32B", "J3502",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0083 =  " & Refer2("JISY08F32B", "J3503",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0085 =  " & Refer2("JISY08F32B", "J3504",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0086 =  " & Refer2("JISY08F32B", "J3505",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0088 =  " & s_38
                    s_SQL = s_SQL & ",J0089 =  " & s_39
                    s_SQL = s_SQL & ",J0093 =  " & s_41 - s_42 - s_45 - s_46
                    s_SQL = s_SQL & ",J0098 =  " & s_41 - s_45
                    s_SQL = s_SQL & ",J0099 =  " & s_42
                    ' The fourth group likewise copies J4501 to J4505 into J0101 to J0106, leaving
                    ' J0107 unchanged.
                    s_SQL = s_SQL & ",J0101 =  " & Refer2("JISY08F32B", "J4501",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0102 =  " & Refer2("JISY08F32B", "J4502",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0103 =  " & Refer2("JISY08F32B", "J4503",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0105 =  " & Refer2("JISY08F32B", "J4504",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0106 =  " & Refer2("JISY08F32B", "J4505",
                                                "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"),
                                                "")
                    s_SQL = s_SQL & ",J0108 =  " & s_48
                    s_SQL = s_SQL & ",J0109 =  " & s_49
                    ' The fifth block follows the same pattern: J0113 subtracts J0112, J0115 and
                    ' J0116 from J0111, and J0118 subtracts only J0115.
                    s_SQL = s_SQL & ",J0113 =  " & s_51 - s_52 - s_55 - s_56
                    s_SQL = s_SQL & ",J0118 =  " & s_51 - s_55
                    s_SQL = s_SQL & ",J0119 =  " & s_52
                    s_SQL = s_SQL & ",J0121 =  " & JISY0833_J0078 + s_38 + JISY0833_J0098 + s_48 + JISY0833_J0118
                    s_SQL = s_SQL & ",J0122 =  " & JISY0833_J0079 + s_39 + JISY0833_J0099 + s_49 + JISY0833_J0119
                    ' This block uses the doubly rounded J0139 local rather than recomputing it,
                    ' so the stored value matches the one used in J0152 and J0192.
                    s_SQL = s_SQL & ",J0133 =  " & s_61 - s_62 - s_65 - s_66
                    s_SQL = s_SQL & ",J0138 =  " & s_61 - s_65
                    s_SQL = s_SQL & ",J0139 =  " & JISY0833_J0139
                    s_SQL = s_SQL & ",J0143 =  " & s_71 - s_72 - s_75 - s_76
                    s_SQL = s_SQL & ",J0148 =  " & s_71 - s_75
                    s_SQL = s_SQL & ",J0149 =  " & s_72 + s_77
                    s_SQL = s_SQL & ",J0151 =  " & JISY0833_J0138 + JISY0833_J0148
                    s_SQL = s_SQL & ",J0152 =  " & JISY0833_J0139 + JISY0833_J0149
                    ' J0169 is taken from its local for the same reason, so J0182 and J0192 agree
                    ' with the stored column.
                    s_SQL = s_SQL & ",J0163 =  " & s_81 - s_82 - s_85 - s_86
                    s_SQL = s_SQL & ",J0168 =  " & s_81 - s_85
                    s_SQL = s_SQL & ",J0169 =  " & JISY0833_J0169
                    s_SQL = s_SQL & ",J0173 =  " & s_91 - s_92 - s_95 - s_96
                    s_SQL = s_SQL & ",J0178 =  " & s_91 - s_95
                    s_SQL = s_SQL & ",J0179 =  " & s_92 + s_97
                    s_SQL = s_SQL & ",J0181 =  " & JISY0833_J0168 + JISY0833_J0178
                    s_SQL = s_SQL & ",J0182 =  " & JISY0833_J0169 + JISY0833_J0179

                    ' The grand totals are written from the locals computed above, which depend on
                    ' every subtotal in this row.
                    s_SQL = s_SQL & ",J0191 =  " & JISY0833_J0061 + JISY0833_J0121 + JISY0833_J0151 + JISY0833_J0181
                    s_SQL = s_SQL & ",J0192 =  " & JISY0833_J0062 + JISY0833_J0122 + JISY0833_J0152 + JISY0833_J0182
                    ' The ratio of the second grand total to the first is rounded to 8 places and
                    ' written with eight decimals. When J0191 is zero, 0 is written instead, so no
                    ' division occurs. For example, J0192 = 150 and J0191 = 200 give 0.75, written
                    ' as 0.75000000.
                    s_SQL += ",J0193 =  " & If(JISY0833_J0191 = 0, 0, String.Format("{0:###########0.00000000}", cm.Round(JISY0833_J0192 / JISY0833_J0191, 8, 0)))

                    ' PKSEQ identifies the single row read in this iteration, so each UPDATE
                    ' changes only that row.
                    s_SQL += " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"
                    ' Each row's UPDATE is sent right away inside the loop. If a later row fails,
                    ' the rows already sent keep their new values as far as this method is
                    ' concerned.
                    db.ExecuteSql(s_SQL)
                Loop
            End If
            ' Reached both after a full loop and when no row matched.
            rtn = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception for callers that log or inspect it.
            Throw New Exception("J07036更 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure. It stays Nothing only if the query
            ' itself threw before returning.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        ' Only reached on success, so the value returned here is always True.
        Return rtn
    End Function

End Class
