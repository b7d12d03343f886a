' Recalculates derived columns of JISY093 rows for one year and prefecture. Each matching row is
' read, combined with figures looked up in JISY08F42C and a rate from 基礎率, and written back with
' an UPDATE keyed on PKSEQ. J07043更 runs the whole path: build the SELECT, read each row, derive
' per-group differences, rounded amounts and grand totals in memory, then issue one UPDATE for
' that row while the reader is still open. The year, prefecture number and insurer number are
' taken from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before the call.
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports System.Math
Imports System.Data.OleDb
Imports System.Web.UI.WebControls.Image
Imports System.Web.UI.Page
Imports System.Web.UI


Partial Public Class ClsKousin
    ''' <summary>
    '''②医科一次レコード 集約
    ''' </summary>
    Public Function J07043更(gikbn1 As Integer) As Boolean
        ' Returns True once every selected row has been updated, including when no row matches.
        ' gikbn1 picks the scope: 0 limits the run to the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
        ' covers every insurer flagged in 保険者マスタ. Any failure is rethrown, so False is never
        ' returned to the caller.
        Dim dr As OdbcDataReader = Nothing
        Dim bRet As Boolean = False
        Dim strSelect As String = ""
        Dim strUpdate As String = ""
        ' Every column gets a tb1_ alias, and the loop reads values only through these aliases.
        ' Renaming or adding a column means changing both the alias here and the matching
        ' dr("tb1_...") lookup below.
        strSelect = "select "
        strSelect += " tb1.PKSEQ as tb1_PKSEQ"
        strSelect += ",tb1.NENDO as tb1_NENDO"
        strSelect += ",tb1.TUKI as tb1_TUKI"
        strSelect += ",tb1.TCD as tb1_TCD"
        strSelect += ",tb1.HCD as tb1_HCD"
        strSelect += ",tb1.DIV as tb1_DIV"
        strSelect += ",tb1.CHKKEY as tb1_CHKKEY"
        strSelect += ",tb1.J0001 as tb1_J0001"
        strSelect += ",tb1.J0011 as tb1_J0011"
        strSelect += ",tb1.J0012 as tb1_J0012"
        strSelect += ",tb1.J0013 as tb1_J0013"
        strSelect += ",tb1.J0015 as tb1_J0015"
        strSelect += ",tb1.J0016 as tb1_J0016"
        strSelect += ",tb1.J0017 as tb1_J0017"
        strSelect += ",tb1.J0018 as tb1_J0018"
        strSelect += ",tb1.J0019 as tb1_J0019"
        strSelect += ",tb1.J0021 as tb1_J0021"
        strSelect += ",tb1.J0022 as tb1_J0022"
        strSelect += ",tb1.J0023 as tb1_J0023"
        strSelect += ",tb1.J0025 as tb1_J0025"
        strSelect += ",tb1.J0026 as tb1_J0026"
        strSelect += ",tb1.J0027 as tb1_J0027"
        strSelect += ",tb1.J0028 as tb1_J0028"
        strSelect += ",tb1.J0029 as tb1_J0029"
        strSelect += ",tb1.J0031 as tb1_J0031"
        strSelect += ",tb1.J0032 as tb1_J0032"
        strSelect += ",tb1.J0033 as tb1_J0033"
        strSelect += ",tb1.J0035 as tb1_J0035"
        strSelect += ",tb1.J0036 as tb1_J0036"
        strSelect += ",tb1.J0037 as tb1_J0037"
        strSelect += ",tb1.J0038 as tb1_J0038"
        strSelect += ",tb1.J0039 as tb1_J0039"
        strSelect += ",tb1.J0041 as tb1_J0041"
        strSelect += ",tb1.J0042 as tb1_J0042"
        strSelect += ",tb1.J0043 as tb1_J0043"
        strSelect += ",tb1.J0045 as tb1_J0045"
        strSelect += ",tb1.J0046 as tb1_J0046"
        strSelect += ",tb1.J0047 as tb1_J0047"
        strSelect += ",tb1.J0048 as tb1_J0048"
        strSelect += ",tb1.J0049 as tb1_J0049"
        strSelect += ",tb1.J0051 as tb1_J0051"
        strSelect += ",tb1.J0052 as tb1_J0052"
        strSelect += ",tb1.J0053 as tb1_J0053"
        strSelect += ",tb1.J0055 as tb1_J0055"
        strSelect += ",tb1.J0056 as tb1_J0056"
        strSelect += ",tb1.J0057 as tb1_J0057"
        strSelect += ",tb1.J0058 as tb1_J0058"
        strSelect += ",tb1.J0059 as tb1_J0059"
        strSelect += ",tb1.J0061 as tb1_J0061"
        strSelect += ",tb1.J0062 as tb1_J0062"
        strSelect += ",tb1.J0071 as tb1_J0071"
        strSelect += ",tb1.J0072 as tb1_J0072"
        strSelect += ",tb1.J0073 as tb1_J0073"
        strSelect += ",tb1.J0075 as tb1_J0075"
        strSelect += ",tb1.J0076 as tb1_J0076"
        strSelect += ",tb1.J0078 as tb1_J0078"
        strSelect += ",tb1.J0079 as tb1_J0079"
        strSelect += ",tb1.J0081 as tb1_J0081"
        strSelect += ",tb1.J0082 as tb1_J0082"
        strSelect += ",tb1.J0083 as tb1_J0083"
        strSelect += ",tb1.J0085 as tb1_J0085"
        strSelect += ",tb1.J0086 as tb1_J0086"
        strSelect += ",tb1.J0088 as tb1_J0088"
        strSelect += ",tb1.J0089 as tb1_J0089"
        strSelect += ",tb1.J0091 as tb1_J0091"
        strSelect += ",tb1.J0092 as tb1_J0092"
        strSelect += ",tb1.J0093 as tb1_J0093"
        strSelect += ",tb1.J0095 as tb1_J0095"
        strSelect += ",tb1.J0096 as tb1_J0096"
        strSelect += ",tb1.J0098 as tb1_J0098"
        strSelect += ",tb1.J0099 as tb1_J0099"
        strSelect += ",tb1.J0101 as tb1_J0101"
        strSelect += ",tb1.J0102 as tb1_J0102"
        strSelect += ",tb1.J0103 as tb1_J0103"
        strSelect += ",tb1.J0105 as tb1_J0105"
        strSelect += ",tb1.J0106 as tb1_J0106"
        strSelect += ",tb1.J0108 as tb1_J0108"
        strSelect += ",tb1.J0109 as tb1_J0109"
        strSelect += ",tb1.J0111 as tb1_J0111"
        strSelect += ",tb1.J0112 as tb1_J0112"
        strSelect += ",tb1.J0113 as tb1_J0113"
        strSelect += ",tb1.J0115 as tb1_J0115"
        strSelect += ",tb1.J0116 as tb1_J0116"
        strSelect += ",tb1.J0118 as tb1_J0118"
        strSelect += ",tb1.J0119 as tb1_J0119"
        strSelect += ",tb1.J0121 as tb1_J0121"
        strSelect += ",tb1.J0122 as tb1_J0122"
        strSelect += ",tb1.J0131 as tb1_J0131"
        strSelect += ",tb1.J0132 as tb1_J0132"
        strSelect += ",tb1.J0133 as tb1_J0133"
        strSelect += ",tb1.J0135 as tb1_J0135"
        strSelect += ",tb1.J0136 as tb1_J0136"
        strSelect += ",tb1.J0137 as tb1_J0137"
        strSelect += ",tb1.J0138 as tb1_J0138"
        strSelect += ",tb1.J0139 as tb1_J0139"
        strSelect += ",tb1.J0141 as tb1_J0141"
        strSelect += ",tb1.J0142 as tb1_J0142"
        strSelect += ",tb1.J0143 as tb1_J0143"
        strSelect += ",tb1.J0145 as tb1_J0145"
        strSelect += ",tb1.J0146 as tb1_J0146"
        strSelect += ",tb1.J0147 as tb1_J0147"
        strSelect += ",tb1.J0148 as tb1_J0148"
        strSelect += ",tb1.J0149 as tb1_J0149"
        strSelect += ",tb1.J0151 as tb1_J0151"
        strSelect += ",tb1.J0152 as tb1_J0152"
        strSelect += ",tb1.J0161 as tb1_J0161"
        strSelect += ",tb1.J0162 as tb1_J0162"
        strSelect += ",tb1.J0163 as tb1_J0163"
        strSelect += ",tb1.J0165 as tb1_J0165"
        strSelect += ",tb1.J0166 as tb1_J0166"
        strSelect += ",tb1.J0167 as tb1_J0167"
        strSelect += ",tb1.J0168 as tb1_J0168"
        strSelect += ",tb1.J0169 as tb1_J0169"
        strSelect += ",tb1.J0171 as tb1_J0171"
        strSelect += ",tb1.J0172 as tb1_J0172"
        strSelect += ",tb1.J0173 as tb1_J0173"
        strSelect += ",tb1.J0175 as tb1_J0175"
        strSelect += ",tb1.J0176 as tb1_J0176"
        strSelect += ",tb1.J0177 as tb1_J0177"
        strSelect += ",tb1.J0178 as tb1_J0178"
        strSelect += ",tb1.J0179 as tb1_J0179"
        strSelect += ",tb1.J0181 as tb1_J0181"
        strSelect += ",tb1.J0182 as tb1_J0182"
        strSelect += ",tb1.J0191 as tb1_J0191"
        strSelect += ",tb1.J0192 as tb1_J0192"
        strSelect += ",tb1.J0193 as tb1_J0193"
        strSelect += " from JISY093 as tb1"
        ' NENDO is compared as a quoted string and TCD as a bare number. The two OR branches are
        ' switched by gikbn1 itself: "0 = 0" turns on the single-insurer branch, and "1 = 1" turns
        ' on the 保険者マスタ SEL = 1 branch. With gikbn1 = 2, neither branch can be true and no row is
        ' selected.
        strSelect += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where" _
                & "  TCD = tb1.TCD  and" _
                & "  HCD = tb1.HCD)  = 1  and"
        ' Closes both the SEL = 1 subquery branch and the outer OR group. The parentheses must
        ' stay balanced here, or the HCD range below would attach to only one branch.
        strSelect = strSelect & "   " & gikbn1.ToString & "= 1))"
        ' The range applies to both branches, so insurer numbers outside 1 to 299 are never
        ' recalculated. 001 is a numeric literal equal to 1, not a padded string.
        strSelect = strSelect & "  and  tb1.HCD between 001 and 299 "

        Try
            ' db.ExecuteSql2 supplies the forward-only reader. The Finally block disposes it even
            ' when a row fails midway.
            dr = db.ExecuteSql2(strSelect)
            ' When nothing matches, the loop is skipped and the method still reports success with
            ' no updates.
            If (dr.HasRows) Then
                While dr.Read()

                    '-----KEY------------------
                    Dim W00年度 As DateTime = CDate(dr("tb1_NENDO"))
                    '-----Before------------------------------------------------------------------------------------------------------------
                    Dim WD1 As Decimal = CDec(dr("tb1_J0011"))
                    ' Stored amounts are converted with CDec, so each referenced column must hold
                    ' a value convertible to Decimal for every selected row.
                    Dim WD2 As Decimal = CDec(dr("tb1_J0012"))
                    Dim WE1 As Decimal = CDec(dr("tb1_J0015"))
                    Dim WE2 As Decimal = CDec(dr("tb1_J0016"))
                    Dim WE3 As Decimal = CDec(dr("tb1_J0017"))
                    ' The eight Refer2 lookups into JISY08F42C (columns J1508/J1509, J2508/J2509,
                    ' J3508/J3509, J4508/J4509) use the current row's NENDO, TCD and HCD. Their
                    ' results feed both the copied columns and the totals.
                    Dim WE4 As Decimal = Refer2("JISY08F42C", "J1508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim WC7 As Decimal = Refer2("JISY08F42C", "J1509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim WE5 As Decimal = CDec(dr("tb1_J0031"))
                    Dim WE6 As Decimal = CDec(dr("tb1_J0032"))
                    Dim WF1 As Decimal = CDec(dr("tb1_J0035"))
                    Dim WF2 As Decimal = CDec(dr("tb1_J0036"))
                    Dim WF3 As Decimal = CDec(dr("tb1_J0037"))
                    Dim WF4 As Decimal = Refer2("JISY08F42C", "J2508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim WC8 As Decimal = Refer2("JISY08F42C", "J2509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim WC1 As Decimal = CDec(dr("tb1_J0051"))
                    Dim WC2 As Decimal = CDec(dr("tb1_J0052"))
                    Dim WC3 As Decimal = CDec(dr("tb1_J0055"))
                    Dim WC4 As Decimal = CDec(dr("tb1_J0056"))
                    Dim WC5 As Decimal = CDec(dr("tb1_J0057"))
                    ' The G and H groups below follow the same layout as the D/E, E/F and C
                    ' groups. However, their second figure is carried over unchanged rather than
                    ' recomputed from 80 percent.
                    Dim WG1 As Decimal = CDec(dr("tb1_J0071"))
                    Dim WG2 As Decimal = CDec(dr("tb1_J0072"))
                    Dim WG3 As Decimal = CDec(dr("tb1_J0075"))
                    Dim WG4 As Decimal = CDec(dr("tb1_J0076"))
                    Dim WG5 As Decimal = Refer2("JISY08F42C", "J3508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim WC9 As Decimal = Refer2("JISY08F42C", "J3509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim WG6 As Decimal = CDec(dr("tb1_J0091"))
                    Dim WG7 As Decimal = CDec(dr("tb1_J0092"))
                    Dim WG8 As Decimal = CDec(dr("tb1_J0095"))
                    Dim WG9 As Decimal = CDec(dr("tb1_J0096"))
                    Dim WH1 As Decimal = Refer2("JISY08F42C", "J4508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim WC10 As Decimal = Refer2("JISY08F42C", "J4509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim WH2 As Decimal = CDec(dr("tb1_J0111"))
                    Dim WH3 As Decimal = CDec(dr("tb1_J0112"))
                    Dim WH4 As Decimal = CDec(dr("tb1_J0115"))
                    Dim WH5 As Decimal = CDec(dr("tb1_J0116"))
                    ' The J and K groups are the only ones where the rate WD from 基礎率 enters the
                    ' arithmetic.
                    Dim WJ1 As Decimal = CDec(dr("tb1_J0131"))
                    Dim WJ2 As Decimal = CDec(dr("tb1_J0132"))
                    Dim WJ3 As Decimal = CDec(dr("tb1_J0135"))
                    Dim WJ4 As Decimal = CDec(dr("tb1_J0136"))
                    Dim WB1 As Decimal = CDec(dr("tb1_J0141"))
                    Dim WB2 As Decimal = CDec(dr("tb1_J0142"))
                    Dim WA1 As Decimal = CDec(dr("tb1_J0145"))
                    Dim WA2 As Decimal = CDec(dr("tb1_J0146"))
                    Dim WA3 As Decimal = CDec(dr("tb1_J0147"))
                    Dim WK1 As Decimal = CDec(dr("tb1_J0161"))
                    Dim WK2 As Decimal = CDec(dr("tb1_J0162"))
                    Dim WK3 As Decimal = CDec(dr("tb1_J0165"))
                    Dim WK4 As Decimal = CDec(dr("tb1_J0166"))
                    Dim WK5 As Decimal = CDec(dr("tb1_J0171"))
                    Dim WK6 As Decimal = CDec(dr("tb1_J0172"))
                    Dim WK7 As Decimal = CDec(dr("tb1_J0175"))
                    Dim WK8 As Decimal = CDec(dr("tb1_J0176"))
                    Dim WK9 As Decimal = CDec(dr("tb1_J0177"))
                    '-----Update------------------------------------------------------------------------------------------------------------
                    Dim WD As Decimal = Refer2("基礎率", "率", "年度 = '" & W00年度 & "' And 区分コード = 09", "")
                    ' WD is the 基礎率 rate for this row's year with 区分コード 09, fetched just above.
                    ' Each "X_Y" variable from here on is the difference or sum its name spells
                    ' out, computed once and reused by the totals.
                    Dim WD1_WE1 As Decimal = WD1 - WE1
                    Dim WD2_WE3 As Decimal = WD2 + WE3
                    Dim WE5_WF1 As Decimal = WE5 - WF1
                    ' Eighty percent of the E5 minus F1 difference is rounded to a whole number by
                    ' cm.Round, formatted with separators, parsed back, then F3 is added. For
                    ' example, WE5 = 1000 and WF1 = 250 give 750 * 8 / 10 = 600, so WF3K = 600 +
                    ' WF3.
                    Dim WF3K As Decimal = CDbl(String.Format("{0:###,###,###,##0}", cm.Round(WE5_WF1 * 8 / 10, 0, 1))) + CDbl(WF3)
                    Dim WC1_WC3 As Decimal = WC1 - WC3
                    ' Same rule as WF3K for the C group: 80 percent of WC1 - WC3, rounded to a
                    ' whole number, plus WC5. This value is written to J0059 and also counted in
                    ' WZ.
                    Dim WC5K As Decimal = CDbl(String.Format("{0:###,###,###,##0}", cm.Round(WC1_WC3 * 8 / 10, 0, 1))) + CDbl(WC5)
                    ' WZD sums the three net differences and the two JISY08F42C amounts of this
                    ' block. It is written again inline to J0061, so both expressions must change
                    ' together.
                    Dim WZD As Decimal = WD1_WE1 + WE4 + WE5_WF1 + WF4 + WC1_WC3
                    ' WZ is the companion total of the second figures. It is written to J0062 and
                    ' forms part of WBIKI.
                    Dim WZ As Decimal = WD2_WE3 + WC7 + WF3K + WC8 + WC5K

                    Dim WG1_WG3 As Decimal = WG1 - WG3
                    Dim WG2_ As Decimal = WG2
                    Dim WG6_WG8 As Decimal = WG6 - WG8
                    Dim WG7_ As Decimal = WG7
                    Dim WH2_WH4 As Decimal = WH2 - WH4
                    Dim WH3_ As Decimal = WH3
                    ' WGXS and WGS are the G/H block totals for J0121 and J0122. They use raw WG2,
                    ' WG7 and WH3 with no percentage or rounding.
                    Dim WGXS As Decimal = WG1_WG3 + WG5 + WG6_WG8 + WH1 + WH2_WH4
                    Dim WGS As Decimal = WG2_ + WC9 + WG7_ + WC10 + WH3_

                    Dim WJ1_WJ3 As Decimal = WJ1 - WJ3
                    ' The 80 percent share and the WD share are rounded separately before being
                    ' added. WK3K, by contrast, rounds the single combined product. With WJ1_WJ3 =
                    ' 1003 and WD = 0.1, the parts 802.4 and 100.3 are each rounded first, so the
                    ' sum can differ by one from rounding 902.7 once.
                    Dim WJ3K1 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(WJ1_WJ3 * 8 / 10, 0, 1)))
                    Dim WJ3K2 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(WJ1_WJ3 * WD, 0, 1)))
                    Dim WJK3 As Decimal = WJ3K1 + WJ3K2
                    Dim WB1_WA1 As Decimal = WB1 - WA1
                    Dim WB2_WA3 As Decimal = WB2 + WA3
                    ' WAXS and WASI pair the J-group figures with the B/A figures. They are
                    ' written to J0151 and J0152.
                    Dim WAXS As Decimal = WJ1_WJ3 + WB1_WA1
                    Dim WASI As Decimal = WJK3 + WB2_WA3
                    Dim WK1_WK3 As Decimal = WK1 - WK3
                    ' The factor 0.8 + WD is computed in Double (0.8 is a Double literal), and
                    ' CDec converts the product back before rounding. For example, WK1_WK3 = 1000
                    ' and WD = 0.1 give 1000 * 0.9 = 900.
                    Dim WK3K As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(CDec(WK1_WK3 * (0.8 + WD)), 0, 1)))
                    Dim WK5_WK7 As Decimal = WK5 - WK7
                    Dim WK6_WK9 As Decimal = WK6 + WK9
                    Dim WAKE1 As Decimal = WK1_WK3 + WK5_WK7
                    Dim WAKE2 As Decimal = WK3K + WK6_WK9
                    ' WMOTO and WBIKI add the four block totals. They become J0191 and J0192, and
                    ' their ratio becomes J0193.
                    Dim WMOTO As Decimal = WZD + WGXS + WAXS + WAKE1
                    Dim WBIKI As Decimal = WZ + WGS + WASI + WAKE2

                    ' In VB, & binds more loosely than + and -, so each expression after & is
                    ' evaluated as a number before being appended. Wrapping a subtraction in a
                    ' string conversion would break this.
                    strUpdate = "UPDATE JISY093 SET "
                    ' The rate itself is stored in J0001 alongside the amounts it produced.
                    strUpdate += " J0001 =  " & WD
                    ' Each group writes three derived columns: X3 = first - second - third -
                    ' fourth, X8 = first - third, and X9 = second plus the group's extra amount,
                    ' or its rounded 80 percent value.
                    strUpdate += ",J0013 =  " & WD1 - WD2 - WE1 - WE2
                    strUpdate += ",J0018 =  " & WD1 - WE1
                    strUpdate += ",J0019 =  " & WD2 + WE3
                    ' The J1501 to J1506 values are copied unchanged from JISY08F42C. Each one
                    ' repeats the same NENDO/TCD/HCD lookup as the amounts read above.
                    strUpdate += ",J0021 =  " & Refer2("JISY08F42C", "J1501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0022 =  " & Refer2("JISY08F42C", "J1502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0023 =  " & Refer2("JISY08F42C", "J1503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0025 =  " & Refer2("JISY08F42C", "J1504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0026 =  " & Refer2("JISY08F42C", "J1505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0027 =  " & Refer2("JISY08F42C", "J1506", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0028 =  " & WE4
                    strUpdate += ",J0029 =  " & WC7
                    strUpdate += ",J0033 =  " & WE5 - WE6 - WF1 - WF2
                    strUpdate += ",J0038 =  " & WE5 - WF1
                    strUpdate += ",J0039 =  " & WF3K
                    ' The J2501 to J2506 columns are copied the same way into J0041 to J0047.
                    strUpdate += ",J0041 =  " & Refer2("JISY08F42C", "J2501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0042 =  " & Refer2("JISY08F42C", "J2502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0043 =  " & Refer2("JISY08F42C", "J2503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0045 =  " & Refer2("JISY08F42C", "J2504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0046 =  " & Refer2("JISY08F42C", "J2505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0047 =  " & Refer2("JISY08F42C", "J2506", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0048 =  " & WF4
                    strUpdate += ",J0049 =  " & WC8
                    strUpdate += ",J0053 =  " & WC1 - WC2 - WC3 - WC4
                    strUpdate += ",J0058 =  " & WC1 - WC3
                    strUpdate += ",J0059 =  " & WC5K
                    ' This is the same sum as WZD, and the next line is the same sum as WZ,
                    ' recomputed inline.
                    strUpdate += ",J0061 =  " & WD1_WE1 + WE4 + WE5_WF1 + WF4 + WC1_WC3
                    strUpdate += ",J0062 =  " & WD2_WE3 + WC7 + WF3K + WC8 + WC5K
                    strUpdate += ",J0073 =  " & WG1 - WG2 - WG3 - WG4
                    strUpdate += ",J0078 =  " & WG1 - WG3
                    strUpdate += ",J0079 =  " & WG2
                    ' The G and H groups copy only five lookups each (J3501 to J3505 and J4501 to
                    ' J4505), unlike the six copied for the D/E and E/F groups.
                    strUpdate += ",J0081 =  " & Refer2("JISY08F42C", "J3501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0082 =  " & Refer2("JISY08F42C", "J3502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0083 =  " & Refer2("JISY08F42C", "J3503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0085 =  " & Refer2("JISY08F42C", "J3504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0086 =  " & Refer2("JISY08F42C", "J3505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0088 =  " & WG5
                    strUpdate += ",J0089 =  " & WC9
                    strUpdate += ",J0093 =  " & WG6 - WG7 - WG8 - WG9
                    strUpdate += ",J0098 =  " & WG6 - WG8
                    strUpdate += ",J0099 =  " & WG7
                    strUpdate += ",J0101 =  " & Refer2("JISY08F42C", "J4501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0102 =  " & Refer2("JISY08F42C", "J4502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0103 =  " & Refer2("JISY08F42C", "J4503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0105 =  " & Refer2("JISY08F42C", "J4504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0106 =  " & Refer2("JISY08F42C", "J4505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strUpdate += ",J0108 =  " & WH1
                    strUpdate += ",J0109 =  " & WC10
                    strUpdate += ",J0113 =  " & WH2 - WH3 - WH4 - WH5
                    strUpdate += ",J0118 =  " & WH2 - WH4
                    strUpdate += ",J0119 =  " & WH3
                    ' These two lines equal WGXS and WGS.
                    strUpdate += ",J0121 =  " & WG1_WG3 + WG5 + WG6_WG8 + WH1 + WH2_WH4
                    strUpdate += ",J0122 =  " & WG2_ + WC9 + WG7_ + WC10 + WH3_
                    strUpdate += ",J0133 =  " & WJ1 - WJ2 - WJ3 - WJ4
                    strUpdate += ",J0138 =  " & WJ1 - WJ3
                    strUpdate += ",J0139 =  " & WJK3
                    strUpdate += ",J0143 =  " & WB1 - WB2 - WA1 - WA2
                    strUpdate += ",J0148 =  " & WB1 - WA1
                    strUpdate += ",J0149 =  " & WB2 + WA3
                    ' These two lines equal WAXS and WASI.
                    strUpdate += ",J0151 =  " & WJ1_WJ3 + WB1_WA1
                    strUpdate += ",J0152 =  " & WJK3 + WB2_WA3
                    strUpdate += ",J0163 =  " & WK1 - WK2 - WK3 - WK4
                    strUpdate += ",J0168 =  " & WK1 - WK3
                    strUpdate += ",J0169 =  " & WK3K
                    strUpdate += ",J0173 =  " & WK5 - WK6 - WK7 - WK8
                    strUpdate += ",J0178 =  " & WK5 - WK7
                    strUpdate += ",J0179 =  " & WK6 + WK9
                    ' These two lines equal WAKE1 and WAKE2.
                    strUpdate += ",J0181 =  " & WK1_WK3 + WK5_WK7
                    strUpdate += ",J0182 =  " & WK3K + WK6_WK9
                    ' These two lines equal WMOTO and WBIKI.
                    strUpdate += ",J0191 =  " & WZD + WGXS + WAXS + WAKE1
                    strUpdate += ",J0192 =  " & WZ + WGS + WASI + WAKE2
                    ' The ratio WBIKI / WMOTO is rounded to 8 decimals and written with exactly 8
                    ' decimal places. A zero WMOTO writes 0 instead of dividing by zero. For
                    ' example, 900 / 1200 is written as 0.75000000.
                    strUpdate += ",J0193 =  " & If(WMOTO = 0, 0, String.Format("{0:###########0.00000000}", cm.Round(WBIKI / WMOTO, 8, 0)))

                    ' The update targets only the row just read, by its PKSEQ. Each selected row
                    ' therefore receives exactly one UPDATE, issued before the next Read.
                    strUpdate += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    '★1_更新ＳＱＬ
                    db.ExecuteSql(strUpdate)

                End While
            End If

            ' This is reached only after the loop completes. An exception in any row's update
            ' leaves earlier rows already updated.
            bRet = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J07043更 " & ex.Message, ex)
        Finally
            ' The reader is released on both success and failure. It stays Nothing if ExecuteSql2
            ' threw before returning.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' This always returns True when it is reached, because every error path throws instead.
        Return bRet
    End Function


End Class
