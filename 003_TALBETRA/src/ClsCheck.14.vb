' Checks one report form for each matching year, prefecture and insurer record, and appends one
' result column per record to the shared two-dimensional array HJERRW, using the shared counter
' OUTCNT as the column index. A single SQL query joins the main row of JISY07001 (DIV 00) with its
' matching JISY07002 row, the DIV 04 row of JISY07001 and the DIV 00 and DIV 01 rows of JISY06.
' For each row the loop copies key fields and then fills four parallel slot ranges: item codes in
' 6–71, shown values in 86–151, comparison values in 166–231 and verdict marks in 246–311. Option
' Strict Off is required because reader values are Objects, so the arithmetic, comparisons and Val
' calls on them are resolved at run time. The function returns True when it finishes and otherwise
' throws a wrapped exception.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsCheck
    ''' <summary>
    ''' 期待される値チェック
    ''' </summary>
    Public Function J06001CHK(g選択 As Integer) As Boolean
        ' Set to Nothing up front so the Finally block can test it, whether or not the query ever
        ' ran.
        Dim dr06001_1 As OdbcDataReader = Nothing
        ' The whole statement is built in this string and passed as text to the query call, so
        ' every column alias below must match the name used later with the reader indexer.
        Dim SqlWrk As String = ""
        '①SQL文取得
        SqlWrk = ""
        ' Each selected column is aliased with its table prefix (tb1_, tb2_, …) because tb1 and
        ' tb3 are the same table and share column names such as J2205; without the prefixes the
        ' reader could not tell them apart.
        SqlWrk += "SELECT "
        ' NENDO, TUKI, TCD and HCD are the record key; they are copied unchanged into header slots
        ' 0 to 3 of each result column.
        SqlWrk += " tb1.NENDO As tb1_NENDO"
        SqlWrk += ", tb1.TUKI As tb1_TUKI"
        SqlWrk += ", tb1.TCD As tb1_TCD"
        SqlWrk += ", tb1.HCD As tb1_HCD"

        ' The J1040nn columns come in groups of four for nn = 01 to 15: J1040nn is shown as the
        ' value, and J1042nn, J1047nn and J1048nn are the three parts tested for a nonzero entry.
        ' Each group feeds one presence check, EJ06101 to EJ06115.
        SqlWrk += ", tb1.J104001 As tb1_J104001"
        SqlWrk += ", tb1.J104201 As tb1_J104201"
        SqlWrk += ", tb1.J104701 As tb1_J104701"
        SqlWrk += ", tb1.J104801 As tb1_J104801"
        SqlWrk += ", tb1.J104002 As tb1_J104002"
        SqlWrk += ", tb1.J104202 As tb1_J104202"
        SqlWrk += ", tb1.J104702 As tb1_J104702"
        SqlWrk += ", tb1.J104802 As tb1_J104802"
        SqlWrk += ", tb1.J104003 As tb1_J104003"
        SqlWrk += ", tb1.J104203 As tb1_J104203"
        SqlWrk += ", tb1.J104703 As tb1_J104703"
        SqlWrk += ", tb1.J104803 As tb1_J104803"
        SqlWrk += ", tb1.J104004 As tb1_J104004"
        SqlWrk += ", tb1.J104204 As tb1_J104204"
        SqlWrk += ", tb1.J104704 As tb1_J104704"
        SqlWrk += ", tb1.J104804 As tb1_J104804"
        SqlWrk += ", tb1.J104005 As tb1_J104005"
        SqlWrk += ", tb1.J104205 As tb1_J104205"
        SqlWrk += ", tb1.J104705 As tb1_J104705"
        SqlWrk += ", tb1.J104805 As tb1_J104805"
        SqlWrk += ", tb1.J104006 As tb1_J104006"
        SqlWrk += ", tb1.J104206 As tb1_J104206"
        SqlWrk += ", tb1.J104706 As tb1_J104706"
        SqlWrk += ", tb1.J104806 As tb1_J104806"
        SqlWrk += ", tb1.J104007 As tb1_J104007"
        SqlWrk += ", tb1.J104207 As tb1_J104207"
        SqlWrk += ", tb1.J104707 As tb1_J104707"
        SqlWrk += ", tb1.J104807 As tb1_J104807"
        SqlWrk += ", tb1.J104008 As tb1_J104008"
        SqlWrk += ", tb1.J104208 As tb1_J104208"
        SqlWrk += ", tb1.J104708 As tb1_J104708"
        SqlWrk += ", tb1.J104808 As tb1_J104808"
        SqlWrk += ", tb1.J104009 As tb1_J104009"
        SqlWrk += ", tb1.J104209 As tb1_J104209"
        SqlWrk += ", tb1.J104709 As tb1_J104709"
        SqlWrk += ", tb1.J104809 As tb1_J104809"
        SqlWrk += ", tb1.J104010 As tb1_J104010"
        SqlWrk += ", tb1.J104210 As tb1_J104210"
        SqlWrk += ", tb1.J104710 As tb1_J104710"
        SqlWrk += ", tb1.J104810 As tb1_J104810"
        SqlWrk += ", tb1.J104011 As tb1_J104011"
        SqlWrk += ", tb1.J104211 As tb1_J104211"
        SqlWrk += ", tb1.J104711 As tb1_J104711"
        SqlWrk += ", tb1.J104811 As tb1_J104811"
        SqlWrk += ", tb1.J104012 As tb1_J104012"
        SqlWrk += ", tb1.J104212 As tb1_J104212"
        SqlWrk += ", tb1.J104712 As tb1_J104712"
        SqlWrk += ", tb1.J104812 As tb1_J104812"
        SqlWrk += ", tb1.J104013 As tb1_J104013"
        SqlWrk += ", tb1.J104213 As tb1_J104213"
        SqlWrk += ", tb1.J104713 As tb1_J104713"
        SqlWrk += ", tb1.J104813 As tb1_J104813"
        SqlWrk += ", tb1.J104014 As tb1_J104014"
        SqlWrk += ", tb1.J104214 As tb1_J104214"
        SqlWrk += ", tb1.J104714 As tb1_J104714"
        SqlWrk += ", tb1.J104814 As tb1_J104814"
        SqlWrk += ", tb1.J104015 As tb1_J104015"
        SqlWrk += ", tb1.J104215 As tb1_J104215"
        SqlWrk += ", tb1.J104715 As tb1_J104715"
        SqlWrk += ", tb1.J104815 As tb1_J104815"

        ' Same four-column pattern for J2040nn. Only nn = 01 to 07 are selected here; 08 and 09
        ' follow further down, and 10 to 15 after them. The reader looks columns up by alias, so
        ' their position in the SELECT list makes no difference.
        SqlWrk += ", tb1.J204001 As tb1_J204001"
        SqlWrk += ", tb1.J204201 As tb1_J204201"
        SqlWrk += ", tb1.J204701 As tb1_J204701"
        SqlWrk += ", tb1.J204801 As tb1_J204801"
        SqlWrk += ", tb1.J204002 As tb1_J204002"
        SqlWrk += ", tb1.J204202 As tb1_J204202"
        SqlWrk += ", tb1.J204702 As tb1_J204702"
        SqlWrk += ", tb1.J204802 As tb1_J204802"
        SqlWrk += ", tb1.J204003 As tb1_J204003"
        SqlWrk += ", tb1.J204203 As tb1_J204203"
        SqlWrk += ", tb1.J204703 As tb1_J204703"
        SqlWrk += ", tb1.J204803 As tb1_J204803"
        SqlWrk += ", tb1.J204004 As tb1_J204004"
        SqlWrk += ", tb1.J204204 As tb1_J204204"
        SqlWrk += ", tb1.J204704 As tb1_J204704"
        SqlWrk += ", tb1.J204804 As tb1_J204804"
        SqlWrk += ", tb1.J204005 As tb1_J204005"
        SqlWrk += ", tb1.J204205 As tb1_J204205"
        SqlWrk += ", tb1.J204705 As tb1_J204705"
        SqlWrk += ", tb1.J204805 As tb1_J204805"
        SqlWrk += ", tb1.J204006 As tb1_J204006"
        SqlWrk += ", tb1.J204206 As tb1_J204206"
        SqlWrk += ", tb1.J204706 As tb1_J204706"
        SqlWrk += ", tb1.J204806 As tb1_J204806"
        SqlWrk += ", tb1.J204007 As tb1_J204007"
        SqlWrk += ", tb1.J204207 As tb1_J204207"
        SqlWrk += ", tb1.J204707 As tb1_J204707"
        SqlWrk += ", tb1.J204807 As tb1_J204807"

        ' tb1_J1205 and tb1_J2205 are two of the six terms whose sum decides whether EJ06137,
        ' EJ06138 and EJ06156 get an item code. J0011 and J0015 are the divisors for the two ratio
        ' checks.
        SqlWrk += ", tb1.J1205 As tb1_J1205"
        SqlWrk += ", tb1.J2205 As tb1_J2205"
        SqlWrk += ", tb1.J0011 As tb1_J0011"
        SqlWrk += ", tb1.J0015 As tb1_J0015"

        ' These pairs are compared by less-than-or-equal: J1202 (plus a tb3 addition) against
        ' J1212, and J1207 (plus a tb3 addition) against J1217, for EJ06142 and EJ06143.
        SqlWrk += ", tb1.J1202 As tb1_J1202"
        SqlWrk += ", tb1.J1212 As tb1_J1212"
        SqlWrk += ", tb1.J1207 As tb1_J1207"
        SqlWrk += ", tb1.J1217 As tb1_J1217"

        ' These pairs are the same kind of comparison for EJ06144 (J2202 against J2212) and
        ' EJ06145 (J2207 against J2217).
        SqlWrk += ", tb1.J2202 As tb1_J2202"
        SqlWrk += ", tb1.J2212 As tb1_J2212"
        SqlWrk += ", tb1.J2207 As tb1_J2207"
        SqlWrk += ", tb1.J2217 As tb1_J2217"

        ' J204008 and J204009 groups feed the presence checks EJ06150 and EJ06151.
        SqlWrk += ", tb1.J204008 As tb1_J204008"
        SqlWrk += ", tb1.J204208 As tb1_J204208"
        SqlWrk += ", tb1.J204708 As tb1_J204708"
        SqlWrk += ", tb1.J204808 As tb1_J204808"
        SqlWrk += ", tb1.J204009 As tb1_J204009"
        SqlWrk += ", tb1.J204209 As tb1_J204209"
        SqlWrk += ", tb1.J204709 As tb1_J204709"
        SqlWrk += ", tb1.J204809 As tb1_J204809"

        ' J0022 is the divisor for the ratio check EJ06156. J1208/J1218 and J2208/J2218 are the
        ' compared pairs for EJ06157 and EJ06158.
        SqlWrk += ", tb1.J0022 As tb1_J0022"
        SqlWrk += ", tb1.J1208 As tb1_J1208"
        SqlWrk += ", tb1.J1218 As tb1_J1218"
        SqlWrk += ", tb1.J2208 As tb1_J2208"
        SqlWrk += ", tb1.J2218 As tb1_J2218"

        ' The J204010 to J204015 groups feed the final presence checks, EJ06161 to EJ06166.
        SqlWrk += ", tb1.J204010 As tb1_J204010"
        SqlWrk += ", tb1.J204210 As tb1_J204210"
        SqlWrk += ", tb1.J204710 As tb1_J204710"
        SqlWrk += ", tb1.J204810 As tb1_J204810"
        SqlWrk += ", tb1.J204011 As tb1_J204011"
        SqlWrk += ", tb1.J204211 As tb1_J204211"
        SqlWrk += ", tb1.J204711 As tb1_J204711"
        SqlWrk += ", tb1.J204811 As tb1_J204811"
        SqlWrk += ", tb1.J204012 As tb1_J204012"
        SqlWrk += ", tb1.J204212 As tb1_J204212"
        SqlWrk += ", tb1.J204712 As tb1_J204712"
        SqlWrk += ", tb1.J204812 As tb1_J204812"
        SqlWrk += ", tb1.J204013 As tb1_J204013"
        SqlWrk += ", tb1.J204213 As tb1_J204213"
        SqlWrk += ", tb1.J204713 As tb1_J204713"
        SqlWrk += ", tb1.J204813 As tb1_J204813"
        SqlWrk += ", tb1.J204014 As tb1_J204014"
        SqlWrk += ", tb1.J204214 As tb1_J204214"
        SqlWrk += ", tb1.J204714 As tb1_J204714"
        SqlWrk += ", tb1.J204814 As tb1_J204814"
        SqlWrk += ", tb1.J204015 As tb1_J204015"
        SqlWrk += ", tb1.J204215 As tb1_J204215"
        SqlWrk += ", tb1.J204715 As tb1_J204715"
        SqlWrk += ", tb1.J204815 As tb1_J204815"

        ' The tb2 columns come from JISY07002. The J3040nn groups for nn = 01 to 07 feed EJ06123
        ' to EJ06129, and the J4040nn groups feed EJ06130 to EJ06136.
        SqlWrk += ", tb2.J304001 As tb2_J304001"
        SqlWrk += ", tb2.J304201 As tb2_J304201"
        SqlWrk += ", tb2.J304701 As tb2_J304701"
        SqlWrk += ", tb2.J304801 As tb2_J304801"
        SqlWrk += ", tb2.J304002 As tb2_J304002"
        SqlWrk += ", tb2.J304202 As tb2_J304202"
        SqlWrk += ", tb2.J304702 As tb2_J304702"
        SqlWrk += ", tb2.J304802 As tb2_J304802"
        SqlWrk += ", tb2.J304003 As tb2_J304003"
        SqlWrk += ", tb2.J304203 As tb2_J304203"
        SqlWrk += ", tb2.J304703 As tb2_J304703"
        SqlWrk += ", tb2.J304803 As tb2_J304803"
        SqlWrk += ", tb2.J304004 As tb2_J304004"
        SqlWrk += ", tb2.J304204 As tb2_J304204"
        SqlWrk += ", tb2.J304704 As tb2_J304704"
        SqlWrk += ", tb2.J304804 As tb2_J304804"
        SqlWrk += ", tb2.J304005 As tb2_J304005"
        SqlWrk += ", tb2.J304205 As tb2_J304205"
        SqlWrk += ", tb2.J304705 As tb2_J304705"
        SqlWrk += ", tb2.J304805 As tb2_J304805"
        SqlWrk += ", tb2.J304006 As tb2_J304006"
        SqlWrk += ", tb2.J304206 As tb2_J304206"
        SqlWrk += ", tb2.J304706 As tb2_J304706"
        SqlWrk += ", tb2.J304806 As tb2_J304806"
        SqlWrk += ", tb2.J304007 As tb2_J304007"
        SqlWrk += ", tb2.J304207 As tb2_J304207"
        SqlWrk += ", tb2.J304707 As tb2_J304707"
        SqlWrk += ", tb2.J304807 As tb2_J304807"

        SqlWrk += ", tb2.J404001 As tb2_J404001"
        SqlWrk += ", tb2.J404201 As tb2_J404201"
        SqlWrk += ", tb2.J404701 As tb2_J404701"
        SqlWrk += ", tb2.J404801 As tb2_J404801"
        SqlWrk += ", tb2.J404002 As tb2_J404002"
        SqlWrk += ", tb2.J404202 As tb2_J404202"
        SqlWrk += ", tb2.J404702 As tb2_J404702"
        SqlWrk += ", tb2.J404802 As tb2_J404802"
        SqlWrk += ", tb2.J404003 As tb2_J404003"
        SqlWrk += ", tb2.J404203 As tb2_J404203"
        SqlWrk += ", tb2.J404703 As tb2_J404703"
        SqlWrk += ", tb2.J404803 As tb2_J404803"
        SqlWrk += ", tb2.J404004 As tb2_J404004"
        SqlWrk += ", tb2.J404204 As tb2_J404204"
        SqlWrk += ", tb2.J404704 As tb2_J404704"
        SqlWrk += ", tb2.J404804 As tb2_J404804"
        SqlWrk += ", tb2.J404005 As tb2_J404005"
        SqlWrk += ", tb2.J404205 As tb2_J404205"
        SqlWrk += ", tb2.J404705 As tb2_J404705"
        SqlWrk += ", tb2.J404805 As tb2_J404805"
        SqlWrk += ", tb2.J404006 As tb2_J404006"
        SqlWrk += ", tb2.J404206 As tb2_J404206"
        SqlWrk += ", tb2.J404706 As tb2_J404706"
        SqlWrk += ", tb2.J404806 As tb2_J404806"
        SqlWrk += ", tb2.J404007 As tb2_J404007"
        SqlWrk += ", tb2.J404207 As tb2_J404207"
        SqlWrk += ", tb2.J404707 As tb2_J404707"
        SqlWrk += ", tb2.J404807 As tb2_J404807"

        ' J3205 and J4205 complete the six-term gating sum. J5212 and J5217 are the numerators of
        ' the two ratios. J5211 and J5191 are compared against values derived from JISY06 in
        ' EJ06139 to EJ06141.
        SqlWrk += ", tb2.J3205 As tb2_J3205"
        SqlWrk += ", tb2.J4205 As tb2_J4205"
        SqlWrk += ", tb2.J5212 As tb2_J5212"
        SqlWrk += ", tb2.J5217 As tb2_J5217"
        SqlWrk += ", tb2.J5211 As tb2_J5211"
        SqlWrk += ", tb2.J5191 As tb2_J5191"

        ' These four are added together and must equal tb2_J5191 for EJ06141 to get ○.
        SqlWrk += ", tb2.J1191 As tb2_J1191"
        SqlWrk += ", tb2.J2191 As tb2_J2191"
        SqlWrk += ", tb2.J3191 As tb2_J3191"
        SqlWrk += ", tb2.J4191 As tb2_J4191"

        ' These pairs are compared by less-than-or-equal with no tb3 addition, for EJ06146 (J3202
        ' against J3212) and EJ06147 (J3207 against J3217).
        SqlWrk += ", tb2.J3202 As tb2_J3202"
        SqlWrk += ", tb2.J3212 As tb2_J3212"
        SqlWrk += ", tb2.J3207 As tb2_J3207"
        SqlWrk += ", tb2.J3217 As tb2_J3217"

        ' These pairs are the same kind of comparison for EJ06148 (J4202 against J4212) and
        ' EJ06149 (J4207 against J4217).
        SqlWrk += ", tb2.J4202 As tb2_J4202"
        SqlWrk += ", tb2.J4212 As tb2_J4212"
        SqlWrk += ", tb2.J4207 As tb2_J4207"
        SqlWrk += ", tb2.J4217 As tb2_J4217"

        ' The J304008/J304009 groups and, below, the J404008/J404009 groups feed the presence
        ' checks EJ06152 to EJ06155.
        SqlWrk += ", tb2.J304008 As tb2_J304008"
        SqlWrk += ", tb2.J304208 As tb2_J304208"
        SqlWrk += ", tb2.J304708 As tb2_J304708"
        SqlWrk += ", tb2.J304808 As tb2_J304808"
        SqlWrk += ", tb2.J304009 As tb2_J304009"
        SqlWrk += ", tb2.J304209 As tb2_J304209"
        SqlWrk += ", tb2.J304709 As tb2_J304709"
        SqlWrk += ", tb2.J304809 As tb2_J304809"

        SqlWrk += ", tb2.J404008 As tb2_J404008"
        SqlWrk += ", tb2.J404208 As tb2_J404208"
        SqlWrk += ", tb2.J404708 As tb2_J404708"
        SqlWrk += ", tb2.J404808 As tb2_J404808"
        SqlWrk += ", tb2.J404009 As tb2_J404009"
        SqlWrk += ", tb2.J404209 As tb2_J404209"
        SqlWrk += ", tb2.J404709 As tb2_J404709"
        SqlWrk += ", tb2.J404809 As tb2_J404809"
        ' J5219 is the numerator of the third ratio, which is divided by tb1_J0022.
        SqlWrk += ", tb2.J5219 As tb2_J5219"

        ' These pairs are compared by less-than-or-equal for EJ06159 (J3208 against J3218) and
        ' EJ06160 (J4208 against J4218).
        SqlWrk += ", tb2.J3208 As tb2_J3208"
        SqlWrk += ", tb2.J3218 As tb2_J3218"
        SqlWrk += ", tb2.J4208 As tb2_J4208"
        SqlWrk += ", tb2.J4218 As tb2_J4218"

        ' tb3 is the DIV 04 row of the same table. W001, W002 and W003 select the same columns
        ' again as tb3_J2202, tb3_J2207 and tb3_J2208, so each pair of aliases reads one value.
        SqlWrk += ", tb3.J2205 As tb3_J2205"
        SqlWrk += ", tb3.J2202 As tb3_J2202"
        SqlWrk += ", tb3.J2202 As W001"
        SqlWrk += ", tb3.J2207 As tb3_J2207"
        SqlWrk += ", tb3.J2207 As W002"
        SqlWrk += ", tb3.J2208 As tb3_J2208"
        SqlWrk += ", tb3.J2208 As W003"
        SqlWrk += ", tb3.J1205 As tb3_J1205"
        SqlWrk += ", tb3.J1202 As tb3_J1202"
        SqlWrk += ", tb3.J1207 As tb3_J1207"
        SqlWrk += ", tb3.J1208 As tb3_J1208"

        ' tb4 and tb5 are the DIV 00 and DIV 01 rows of JISY06. Their J0051 and J0061 values feed
        ' w07 to w10, which are used in the difference checks EJ06139 and EJ06140.
        SqlWrk += ", tb4.J0051 As tb4_J0051"
        SqlWrk += ", tb4.J0061 As tb4_J0061"
        SqlWrk += ", tb5.J0051 As tb5_J0051"
        SqlWrk += ", tb5.J0061 As tb5_J0061"

        ' tb1 is the driving row; the WHERE clause below restricts it to DIV 00.
        SqlWrk += " FROM JISY07001 As tb1 "
        ' A LEFT JOIN keeps the tb1 row even when no DIV 04 row exists; the tb3 columns then come
        ' back NULL, which the IsDBNull tests in the loop turn into "0".
        SqlWrk += " LEFT JOIN JISY07001 As tb3"
        SqlWrk += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=04)"
        ' The JISY06 joins are also LEFT joins, so a missing DIV 00 or DIV 01 row gives NULLs, and
        ' the loop defaults those to "0" as well.
        SqlWrk += " LEFT JOIN JISY06 As tb4"
        SqlWrk += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.DIV=00)"
        SqlWrk += " LEFT JOIN JISY06 As tb5"
        SqlWrk += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.DIV=01)"

        ' An INNER JOIN drops any tb1 row that has no JISY07002 row with the same year,
        ' prefecture, insurer and DIV; because tb1.DIV is fixed at 00, tb2 is the DIV 00 row as
        ' well.
        SqlWrk += " INNER JOIN JISY07002 As tb2 On tb1.NENDO =  tb2.NENDO AND tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.DIV =  tb2.DIV"

        ' AND binds tighter than OR, so the condition reads (HCD = the given insurer AND g選択 = 0)
        ' OR (that insurer's SEL in 保険者マスタ = 1 AND g選択 = 1). With 0 only the one insurer is
        ' checked; with 1 every insurer whose SEL is 1 is checked; any other value selects no
        ' rows. All values are written straight into the text as literals.
        SqlWrk += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))"
        ' Numeric literals, so 001 compares as 1; insurer codes outside 1 to 299 are never
        ' checked.
        SqlWrk += " AND tb1.HCD between 001 AND 299"
        SqlWrk += " AND tb1.DIV=00 "

        ' Assigning to the function name sets the return value. The Catch block always throws, so
        ' the caller sees either True from the last line or an exception.
        J06001CHK = False
        Try
            '②SQL文実行
            dr06001_1 = dbj.ExecuteSql2(SqlWrk)
            ' With no rows nothing is appended, OUTCNT and HJERRW stay unchanged, and the function
            ' still returns True.
            If dr06001_1.HasRows Then

                ' Each row read appends exactly one new column to HJERRW.
                While dr06001_1.Read()

                    '変数定義（１レコード単位）
                    Dim w04日付 As DateTime = dr06001_1("tb1_NENDO")


                    '償還給付_デフォルト金額
                    Dim s11(14) As String
                    For i As Integer = 0 To 14
                        s11(i) = "0"
                    Next
                    If dr06001_1.HasRows Then
                        '療養の給付に係る額
                        If Not IsDBNull(dr06001_1("tb3_J2205")) Then
                            ' CStr keeps the value as text; it is later turned into a number by
                            ' Val, or by late-bound addition under Option Strict Off.
                            s11(0) = CStr(dr06001_1("tb3_J2205"))
                        End If
                        '入院時食事療養に係る額
                        If Not IsDBNull(dr06001_1("tb3_J2202")) Then
                            s11(1) = CStr(dr06001_1("tb3_J2202"))
                        End If
                        ' W001 is the same column as tb3_J2202, so s11(2) always equals s11(1);
                        ' W002/s11(4) and W003/s11(6) mirror s11(3) and s11(5) in the same way.
                        If Not IsDBNull(dr06001_1("W001")) Then
                            s11(2) = CStr(dr06001_1("W001"))
                        End If
                        '入院時生活療養に係る額
                        If Not IsDBNull(dr06001_1("tb3_J2207")) Then
                            s11(3) = CStr(dr06001_1("tb3_J2207"))
                        End If
                        If Not IsDBNull(dr06001_1("W002")) Then
                            s11(4) = CStr(dr06001_1("W002"))
                        End If
                        '療養費に係る額
                        If Not IsDBNull(dr06001_1("tb3_J2208")) Then
                            s11(5) = CStr(dr06001_1("tb3_J2208"))
                        End If
                        If Not IsDBNull(dr06001_1("W003")) Then
                            s11(6) = CStr(dr06001_1("W003"))
                        End If
                        '移送費に係る額
                        If Not IsDBNull(dr06001_1("tb4_J0051")) Then
                            ' s11(7) and s11(8) come from the DIV 00 JISY06 row and become w07 and
                            ' w09.
                            s11(7) = CStr(dr06001_1("tb4_J0051"))
                        End If
                        If Not IsDBNull(dr06001_1("tb4_J0061")) Then
                            s11(8) = CStr(dr06001_1("tb4_J0061"))
                        End If
                        '移送費に係る額
                        If Not IsDBNull(dr06001_1("tb5_J0051")) Then
                            ' s11(9) and s11(10) come from the DIV 01 JISY06 row and become w08
                            ' and w10, which are subtracted from w07 and w09.
                            s11(9) = CStr(dr06001_1("tb5_J0051"))
                        End If
                        If Not IsDBNull(dr06001_1("tb5_J0061")) Then
                            s11(10) = CStr(dr06001_1("tb5_J0061"))
                        End If
                        '近視又は遠視の者に係る弱視治療に係る療養費に係る額
                        If Not IsDBNull(dr06001_1("tb3_J1205")) Then
                            ' s11(11) and s11(0) are the tb3 terms of the six-term gating sum used
                            ' for EJ06137, EJ06138 and EJ06156.
                            s11(11) = CStr(dr06001_1("tb3_J1205"))
                        End If
                        '養育医療の給付に係る額 (非課税)
                        If Not IsDBNull(dr06001_1("tb3_J1202")) Then
                            ' s11(12), s11(13) and s11(14) are added to tb1_J1202, tb1_J1207 and
                            ' tb1_J1208 before each sum is compared with its upper bound.
                            s11(12) = CStr(dr06001_1("tb3_J1202"))
                        End If
                        '養育医療の給付に係る額 (課税)
                        If Not IsDBNull(dr06001_1("tb3_J1207")) Then
                            s11(13) = CStr(dr06001_1("tb3_J1207"))
                        End If
                        '養育医療の給付に係る額 (健診)
                        If Not IsDBNull(dr06001_1("tb3_J1208")) Then
                            s11(14) = CStr(dr06001_1("tb3_J1208"))
                        End If

                    End If

                    '所得100万円以下（均等割9500）該当者数
                    Dim w05 As Decimal = If(dr06001_1("tb1_J0011") = 0, 0, dr06001_1("tb2_J5212") / dr06001_1("tb1_J0011"))
                    '所得200万円以下（均等割9500）該当者数
                    Dim w06 As Decimal = If(dr06001_1("tb1_J0015") = 0, 0, dr06001_1("tb2_J5217") / dr06001_1("tb1_J0015"))

                    '養育医療出生の体重 （出生体重 2500g未満）
                    Dim w07 As Decimal = Val(s11(7))
                    '養育医療の給付対象者数 （出生体重 2500g未満）
                    Dim w08 As Decimal = Val(s11(9))
                    '養育医療出生の体重（出生体重 2500g以上）
                    Dim w09 As Decimal = Val(s11(8))
                    '養育医療の給付対象者数（出生体重 2500g以上）
                    Dim w10 As Decimal = Val(s11(10))
                    'ﾖｲｸｲﾘｮｳ (ｹﾝｼﾝ) 対象者数
                    Dim w11 As Decimal = If(dr06001_1("tb1_J0022") = 0, 0, dr06001_1("tb2_J5219") / dr06001_1("tb1_J0022"))


                    ' OUTCNT is shared state that is incremented before the resize, so each record
                    ' gets a fresh column at index OUTCNT, and columns added by earlier calls keep
                    ' their contents.
                    OUTCNT += 1
                    ' ReDim Preserve may only change the last dimension, so the first dimension is
                    ' kept at 400 (slots 0–400) and only the record count grows. Each call copies
                    ' the whole array.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Header slots: 0 year, 1 month, 2 prefecture number, 3 insurer number.
                    HJERRW(0, OUTCNT) = dr06001_1("tb1_NENDO") '年度
                    ' TUKI can be NULL, and a NULL month is stored as an empty string instead of
                    ' DBNull.
                    If Not IsDBNull(dr06001_1("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = dr06001_1("tb1_TUKI") '月
                    Else
                        HJERRW(1, OUTCNT) = "" '月
                    End If
                    HJERRW(2, OUTCNT) = dr06001_1("tb1_TCD") '都道府県番号
                    HJERRW(3, OUTCNT) = dr06001_1("tb1_HCD") '保険者番号
                    ' Slot 4 is a fixed 701 and slot 5 a fixed form label; every column written by
                    ' this method carries the same two values.
                    HJERRW(4, OUTCNT) = 701
                    HJERRW(5, OUTCNT) = "様式第６（その１）"
                    ' Presence-check pattern, repeated for each group: the code goes in slot s,
                    ' the main value in s+80, an empty comparison in s+160 and the verdict in
                    ' s+240. Every code's number is s minus 5, so slot 6 holds EJ06101 and slot 71
                    ' holds EJ06166.
                    HJERRW(6, OUTCNT) = If(dr06001_1("tb1_J104001") = "", "", "EJ06101") '項目名1
                    HJERRW(86, OUTCNT) = dr06001_1("tb1_J104001") ' J104001_1	対象世帯数　総数	J104001_2	対象世帯数　実数世帯	J104001_3	対象世帯数	実数世帯に係る者
                    HJERRW(166, OUTCNT) = ""
                    ' The verdict is ○ when any of the three sub-columns is nonzero and △ when all
                    ' are zero. For example, 0, 0 and 3 give ○, while 0, 0 and 0 give △.
                    HJERRW(246, OUTCNT) = If(dr06001_1("tb1_J104201") <> 0 Or dr06001_1("tb1_J104701") <> 0 Or dr06001_1("tb1_J104801") <> 0, "○", "△") '判定
                    HJERRW(7, OUTCNT) = If(dr06001_1("tb1_J104002") = "", "", "EJ06102") '項目名1
                    HJERRW(87, OUTCNT) = dr06001_1("tb1_J104002") ' 対象者数　総数	J104002_2	対象者数　実数世帯	J104002_3	対象者数	実数世帯に係る者
                    HJERRW(167, OUTCNT) = ""
                    HJERRW(247, OUTCNT) = If(dr06001_1("tb1_J104202") <> 0 Or dr06001_1("tb1_J104702") <> 0 Or dr06001_1("tb1_J104802") <> 0, "○", "△") '判定
                    HJERRW(8, OUTCNT) = If(dr06001_1("tb1_J104003") = "", "", "EJ06103") '項目名1
                    HJERRW(88, OUTCNT) = dr06001_1("tb1_J104003") ' J104003_1	給付金額（購入費）　総数	J104003_2	給付金額（購入費） 実数世帯	J104003_3	給付金額（購入費）	実数世帯に係る者
                    HJERRW(168, OUTCNT) = ""
                    HJERRW(248, OUTCNT) = If(dr06001_1("tb1_J104203") <> 0 Or dr06001_1("tb1_J104703") <> 0 Or dr06001_1("tb1_J104803") <> 0, "○", "△") '判定
                    HJERRW(9, OUTCNT) = If(dr06001_1("tb1_J104004") = "", "", "EJ06104") '項目名1
                    HJERRW(89, OUTCNT) = dr06001_1("tb1_J104004") ' J104004_1	給付金額（貸付費）　総数	J104004_2	給付金額（貸付費）　実数世帯	J104004_3	給付金額（貸付費）	実数世帯に係る者
                    HJERRW(169, OUTCNT) = ""
                    HJERRW(249, OUTCNT) = If(dr06001_1("tb1_J104204") <> 0 Or dr06001_1("tb1_J104704") <> 0 Or dr06001_1("tb1_J104804") <> 0, "○", "△") '判定
                    HJERRW(10, OUTCNT) = If(dr06001_1("tb1_J104005") = "", "", "EJ06105") '項目名1
                    HJERRW(90, OUTCNT) = dr06001_1("tb1_J104005") ' J104005_1	看護のために要する費用　総数	J104005_2	看護のために要する費用　実数世帯	J104005_3	看護のために要する費用	実数世帯に係る者
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = If(dr06001_1("tb1_J104205") <> 0 Or dr06001_1("tb1_J104705") <> 0 Or dr06001_1("tb1_J104805") <> 0, "○", "△") '判定
                    HJERRW(11, OUTCNT) = If(dr06001_1("tb1_J104006") = "", "", "EJ06106") '項目名1
                    HJERRW(91, OUTCNT) = dr06001_1("tb1_J104006") '看護のために要する費用　実費徴収額 総数 J104006_2	看護のために要する費用　実費徴収額 実数世帯 J104006_3	看護のために要する費用　実費徴収額 実数世帯に係る者
                    HJERRW(171, OUTCNT) = ""
                    HJERRW(251, OUTCNT) = If(dr06001_1("tb1_J104206") <> 0 Or dr06001_1("tb1_J104706") <> 0 Or dr06001_1("tb1_J104806") <> 0, "○", "△") '判定
                    HJERRW(12, OUTCNT) = If(dr06001_1("tb1_J104007") = "", "", "EJ06107") '項目名1
                    HJERRW(92, OUTCNT) = dr06001_1("tb1_J104007") '介助のために要する費用　総数	J104007_2	介助のために要する費用　実数世帯	J104007_3	介助のために要する費用	実数世帯に係る者
                    HJERRW(172, OUTCNT) = ""
                    HJERRW(252, OUTCNT) = If(dr06001_1("tb1_J104207") <> 0 Or dr06001_1("tb1_J104707") <> 0 Or dr06001_1("tb1_J104807") <> 0, "○", "△") '判定
                    ' The nn = 08 to 15 groups of J1040 repeat the same check for EJ06108 to
                    ' EJ06115 in slots 13 to 20.
                    HJERRW(13, OUTCNT) = If(dr06001_1("tb1_J104008") = "", "", "EJ06108") '項目名1
                    HJERRW(93, OUTCNT) = dr06001_1("tb1_J104008") ' J104008_1	給付金額（購入費）　総数	J104008_2	給付金額（購入費） 実数世帯	J104008_3	給付金額（購入費）	実数世帯に係る者
                    HJERRW(173, OUTCNT) = ""
                    HJERRW(253, OUTCNT) = If(dr06001_1("tb1_J104208") <> 0 Or dr06001_1("tb1_J104708") <> 0 Or dr06001_1("tb1_J104808") <> 0, "○", "△") '判定
                    HJERRW(14, OUTCNT) = If(dr06001_1("tb1_J104009") = "", "", "EJ06109") '項目名1
                    HJERRW(94, OUTCNT) = dr06001_1("tb1_J104009") ' J104009_1	給付金額（貸付費）　総数	J104009_2	給付金額（貸付費）　実数世帯	J104009_3	給付金額（貸付費）	実数世帯に係る者
                    HJERRW(174, OUTCNT) = ""
                    HJERRW(254, OUTCNT) = If(dr06001_1("tb1_J104209") <> 0 Or dr06001_1("tb1_J104709") <> 0 Or dr06001_1("tb1_J104809") <> 0, "○", "△") '判定
                    HJERRW(15, OUTCNT) = If(dr06001_1("tb1_J104010") = "", "", "EJ06110") '項目名1
                    HJERRW(95, OUTCNT) = dr06001_1("tb1_J104010") ' J104010_1	看護のために要する費用　総数	J104010_2	看護のために要する費用　実数世帯	J104010_3	看護のために要する費用	実数世帯に係る者
                    HJERRW(175, OUTCNT) = ""
                    HJERRW(255, OUTCNT) = If(dr06001_1("tb1_J104210") <> 0 Or dr06001_1("tb1_J104710") <> 0 Or dr06001_1("tb1_J104810") <> 0, "○", "△") '判定
                    HJERRW(16, OUTCNT) = If(dr06001_1("tb1_J104011") = "", "", "EJ06111") '項目名1
                    HJERRW(96, OUTCNT) = dr06001_1("tb1_J104011") 'J104011_1	看護のために要する費用　実費徴収額 総数	J104011_2	看護のために要する費用　実費徴収額 実数世帯	J104011_3	看護のために要する費用　実費徴収額 実数世帯に係る者
                    HJERRW(176, OUTCNT) = ""
                    HJERRW(256, OUTCNT) = If(dr06001_1("tb1_J104211") <> 0 Or dr06001_1("tb1_J104711") <> 0 Or dr06001_1("tb1_J104811") <> 0, "○", "△") '判定
                    HJERRW(17, OUTCNT) = If(dr06001_1("tb1_J104012") = "", "", "EJ06112") '項目名1
                    HJERRW(97, OUTCNT) = dr06001_1("tb1_J104012") ' 介助のために要する費用　総数	J104012_2	介助のために要する費用　実数世帯 J104012_3	介助のために要する費用	実数世帯に係る者
                    HJERRW(177, OUTCNT) = ""
                    HJERRW(257, OUTCNT) = If(dr06001_1("tb1_J104212") <> 0 Or dr06001_1("tb1_J104712") <> 0 Or dr06001_1("tb1_J104812") <> 0, "○", "△") '判定

                    HJERRW(18, OUTCNT) = If(dr06001_1("tb1_J104013") = "", "", "EJ06113") '項目名1
                    HJERRW(98, OUTCNT) = dr06001_1("tb1_J104013") ' J104013_1	給付金額（購入費）総数	J104013_2	給付金額（購入費） 実数世帯	J104013_3	給付金額（購入費）	実数世帯に係る者
                    HJERRW(178, OUTCNT) = ""
                    HJERRW(258, OUTCNT) = If(dr06001_1("tb1_J104213") <> 0 Or dr06001_1("tb1_J104713") <> 0 Or dr06001_1("tb1_J104813") <> 0, "○", "△") '判定
                    HJERRW(19, OUTCNT) = If(dr06001_1("tb1_J104014") = "", "", "EJ06114") '項目名1
                    HJERRW(99, OUTCNT) = dr06001_1("tb1_J104014") ' J104014_1	給付金額（貸付費）　総数 J104014_2	給付金額（貸付費）　実数世帯	J104014_3	給付金額（貸付費）	実数世帯に係る者
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = If(dr06001_1("tb1_J104214") <> 0 Or dr06001_1("tb1_J104714") <> 0 Or dr06001_1("tb1_J104814") <> 0, "○", "△") '判定

                    HJERRW(20, OUTCNT) = If(dr06001_1("tb1_J104015") = "", "", "EJ06115") '項目名1
                    HJERRW(100, OUTCNT) = dr06001_1("tb1_J104015") ' 看護のために要する費用（）次　総数	J104015_2	看護のために要する費用（）次　実数世帯	J104015_3(世帯員)	看護のために要する費用（）次	実数世帯に係る者(世帯員)
                    HJERRW(180, OUTCNT) = ""
                    HJERRW(260, OUTCNT) = If(dr06001_1("tb1_J104215") <> 0 Or dr06001_1("tb1_J104715") <> 0 Or dr06001_1("tb1_J104815") <> 0, "○", "△") '判定

                    ' The J2040nn groups 01 to 07 take slots 21 to 27 (EJ06116 to EJ06122), and
                    ' their verdicts go in slots 261 to 267.
                    HJERRW(21, OUTCNT) = If(dr06001_1("tb1_J204001") = "", "", "EJ06116") '項目名1
                    HJERRW(101, OUTCNT) = dr06001_1("tb1_J204001") ' J204001_1	対象附加件数　総数	J204001_2	対象附加件数　実数世帯	J204001_3	対象附加件数　実数世帯に係る者
                    HJERRW(181, OUTCNT) = ""
                    HJERRW(261, OUTCNT) = If(dr06001_1("tb1_J204201") <> 0 Or dr06001_1("tb1_J204701") <> 0 Or dr06001_1("tb1_J204801") <> 0, "○", "△") '判定
                    HJERRW(22, OUTCNT) = If(dr06001_1("tb1_J204002") = "", "", "EJ06117") '項目名1
                    HJERRW(102, OUTCNT) = dr06001_1("tb1_J204002") ' J204002_1	対象附加件数　総数	J204002_2	対象附加件数　実数世帯	J204002_3	対象附加件数　実数世帯に係る者
                    HJERRW(182, OUTCNT) = ""
                    HJERRW(262, OUTCNT) = If(dr06001_1("tb1_J204202") <> 0 Or dr06001_1("tb1_J204702") <> 0 Or dr06001_1("tb1_J204802") <> 0, "○", "△") '判定
                    HJERRW(23, OUTCNT) = If(dr06001_1("tb1_J204003") = "", "", "EJ06118") '項目名1
                    HJERRW(103, OUTCNT) = dr06001_1("tb1_J204003") ' J204003_1	看護費用　総数	J204003_2	看護費用　実数世帯	J204003_3	看護費用　実数世帯に係る者
                    HJERRW(183, OUTCNT) = ""
                    HJERRW(263, OUTCNT) = If(dr06001_1("tb1_J204203") <> 0 Or dr06001_1("tb1_J204703") <> 0 Or dr06001_1("tb1_J204803") <> 0, "○", "△") '判定
                    HJERRW(24, OUTCNT) = If(dr06001_1("tb1_J204004") = "", "", "EJ06119") '項目名1
                    HJERRW(104, OUTCNT) = dr06001_1("tb1_J204004") '看護費用　実費徴収額 総数	J204004_2	看護費用　実費徴収額 実数世帯	J204004_3	看護費用　実費徴収額 実数世帯に係る者
                    HJERRW(184, OUTCNT) = ""
                    HJERRW(264, OUTCNT) = If(dr06001_1("tb1_J204204") <> 0 Or dr06001_1("tb1_J204704") <> 0 Or dr06001_1("tb1_J204804") <> 0, "○", "△") '判定
                    HJERRW(25, OUTCNT) = If(dr06001_1("tb1_J204005") = "", "", "EJ06120") '項目名1
                    HJERRW(105, OUTCNT) = dr06001_1("tb1_J204005") ' J204005_1	相殺後の額 総数	J204005_2	相殺後の額 実数世帯	J204005_3	相殺後の額 実数世帯に係る者
                    HJERRW(185, OUTCNT) = ""
                    HJERRW(265, OUTCNT) = If(dr06001_1("tb1_J204205") <> 0 Or dr06001_1("tb1_J204705") <> 0 Or dr06001_1("tb1_J204805") <> 0, "○", "△") '判定
                    HJERRW(26, OUTCNT) = If(dr06001_1("tb1_J204006") = "", "", "EJ06121") '項目名1
                    HJERRW(106, OUTCNT) = dr06001_1("tb1_J204006") ' J204006_1	相殺後の額　”未払い” 総数	J204006_2	相殺後の額　”未払い”　実数世帯	J204006_3	相殺後の額　”未払い”　実数世帯に係る者
                    HJERRW(186, OUTCNT) = ""
                    HJERRW(266, OUTCNT) = If(dr06001_1("tb1_J204206") <> 0 Or dr06001_1("tb1_J204706") <> 0 Or dr06001_1("tb1_J204806") <> 0, "○", "△") '判定
                    HJERRW(27, OUTCNT) = If(dr06001_1("tb1_J204007") = "", "", "EJ06122") '項目名1
                    HJERRW(107, OUTCNT) = dr06001_1("tb1_J204007") ' J204007_1	相殺後の額　未確定 総数	J204007_2	相殺後の額　未確定 実数世帯	J204007_3 実数世帯に係る者
                    HJERRW(187, OUTCNT) = ""
                    HJERRW(267, OUTCNT) = If(dr06001_1("tb1_J204207") <> 0 Or dr06001_1("tb1_J204707") <> 0 Or dr06001_1("tb1_J204807") <> 0, "○", "△") '判定
                    ' The tb2 J3040nn groups 01 to 07 take slots 28 to 34 (EJ06123 to EJ06129).
                    HJERRW(28, OUTCNT) = If(dr06001_1("tb2_J304001") = "", "", "EJ06123") '項目名1
                    HJERRW(108, OUTCNT) = dr06001_1("tb2_J304001") ' J304001_1	対象数　総数	J304001_2	対象数　実数世帯	J304001_3	対象数　実数世帯に係る者
                    HJERRW(188, OUTCNT) = ""
                    HJERRW(268, OUTCNT) = If(dr06001_1("tb2_J304201") <> 0 Or dr06001_1("tb2_J304701") <> 0 Or dr06001_1("tb2_J304801") <> 0, "○", "△") '判定
                    HJERRW(29, OUTCNT) = If(dr06001_1("tb2_J304002") = "", "", "EJ06124") '項目名1
                    HJERRW(109, OUTCNT) = dr06001_1("tb2_J304002") ' J304002_1	支給件数　総数	J304002_2	支給件数　実数世帯	J304002_3	支給件数　実数世帯に係る者
                    HJERRW(189, OUTCNT) = ""
                    HJERRW(269, OUTCNT) = If(dr06001_1("tb2_J304202") <> 0 Or dr06001_1("tb2_J304702") <> 0 Or dr06001_1("tb2_J304802") <> 0, "○", "△") '判定
                    HJERRW(30, OUTCNT) = If(dr06001_1("tb2_J304003") = "", "", "EJ06125") '項目名1
                    HJERRW(110, OUTCNT) = dr06001_1("tb2_J304003") ' J304003_1	給付金額　総数	J304003_2	給付金額　実数世帯	J304003_3	給付金額　実数世帯に係る者
                    HJERRW(190, OUTCNT) = ""
                    HJERRW(270, OUTCNT) = If(dr06001_1("tb2_J304203") <> 0 Or dr06001_1("tb2_J304703") <> 0 Or dr06001_1("tb2_J304803") <> 0, "○", "△") '判定
                    HJERRW(31, OUTCNT) = If(dr06001_1("tb2_J304004") = "", "", "EJ06126") '項目名1
                    HJERRW(111, OUTCNT) = dr06001_1("tb2_J304004") '給付金額（一次貸付金）　総数	J304004_2	給付金額（一次貸付金）　実数世帯	J304004_3	給付金額（一次貸付金）実数世帯に係る者
                    HJERRW(191, OUTCNT) = ""
                    HJERRW(271, OUTCNT) = If(dr06001_1("tb2_J304204") <> 0 Or dr06001_1("tb2_J304704") <> 0 Or dr06001_1("tb2_J304804") <> 0, "○", "△") '判定
                    HJERRW(32, OUTCNT) = If(dr06001_1("tb2_J304005") = "", "", "EJ06127") '項目名1
                    HJERRW(112, OUTCNT) = dr06001_1("tb2_J304005") ' J304005_1	給付金額（二次貸付金）　総数	J304005_2	給付金額（二次貸付金）　実数世帯	J304005_3	給付金額（二次貸付金）　実数世帯に係る者
                    HJERRW(192, OUTCNT) = ""
                    HJERRW(272, OUTCNT) = If(dr06001_1("tb2_J304205") <> 0 Or dr06001_1("tb2_J304705") <> 0 Or dr06001_1("tb2_J304805") <> 0, "○", "△") '判定
                    HJERRW(33, OUTCNT) = If(dr06001_1("tb2_J304006") = "", "", "EJ06128") '項目名1
                    HJERRW(113, OUTCNT) = dr06001_1("tb2_J304006") ' J304006_1	給付金額（繰り）総数 J304006_2	給付金額（繰り）　実数世帯	J304006_3	給付金額（繰り）　実数世帯に係る者
                    HJERRW(193, OUTCNT) = ""
                    HJERRW(273, OUTCNT) = If(dr06001_1("tb2_J304206") <> 0 Or dr06001_1("tb2_J304706") <> 0 Or dr06001_1("tb2_J304806") <> 0, "○", "△") '判定
                    HJERRW(34, OUTCNT) = If(dr06001_1("tb2_J304007") = "", "", "EJ06129") '項目名1
                    HJERRW(114, OUTCNT) = dr06001_1("tb2_J304007") ' J304007_1	 高額支給額　総数 J304007_2	高額支給額　実数世帯 J304007_3	高額支給額　実数世帯に係る者
                    HJERRW(194, OUTCNT) = ""
                    HJERRW(274, OUTCNT) = If(dr06001_1("tb2_J304207") <> 0 Or dr06001_1("tb2_J304707") <> 0 Or dr06001_1("tb2_J304807") <> 0, "○", "△") '判定
                    ' The tb2 J4040nn groups 01 to 07 take slots 35 to 41 (EJ06130 to EJ06136).
                    HJERRW(35, OUTCNT) = If(dr06001_1("tb2_J404001") = "", "", "EJ06130") '項目名1
                    HJERRW(115, OUTCNT) = dr06001_1("tb2_J404001") ' J404001_1	対象件数	J404001_2	対象件数　実数世帯	J404001_3	対象件数　実数世帯に係る者
                    HJERRW(195, OUTCNT) = ""
                    HJERRW(275, OUTCNT) = If(dr06001_1("tb2_J404201") <> 0 Or dr06001_1("tb2_J404701") <> 0 Or dr06001_1("tb2_J404801") <> 0, "○", "△") '判定
                    HJERRW(36, OUTCNT) = If(dr06001_1("tb2_J404002") = "", "", "EJ06131") '項目名1
                    HJERRW(116, OUTCNT) = dr06001_1("tb2_J404002") ' J404002_1	支給件数　総数	J404002_2	支給件数　実数世帯	J404002_3	支給件数　実数世帯に係る者
                    HJERRW(196, OUTCNT) = ""
                    HJERRW(276, OUTCNT) = If(dr06001_1("tb2_J404202") <> 0 Or dr06001_1("tb2_J404702") <> 0 Or dr06001_1("tb2_J404802") <> 0, "○", "△") '判定
                    HJERRW(37, OUTCNT) = If(dr06001_1("tb2_J404003") = "", "", "EJ06132") '項目名1
                    HJERRW(117, OUTCNT) = dr06001_1("tb2_J404003") ' J404003_1	給付金額　総数	J404003_2	給付金額　実数世帯	J404003_3	給付金額　実数世帯に係る者
                    HJERRW(197, OUTCNT) = ""
                    HJERRW(277, OUTCNT) = If(dr06001_1("tb2_J404203") <> 0 Or dr06001_1("tb2_J404703") <> 0 Or dr06001_1("tb2_J404803") <> 0, "○", "△") '判定
                    HJERRW(38, OUTCNT) = If(dr06001_1("tb2_J404004") = "", "", "EJ06133") '項目名1
                    HJERRW(118, OUTCNT) = dr06001_1("tb2_J404004") ' J404004_1	給付金額（一次貸付金）　総数	J404004_2	給付金額（一次貸付金）　実数世帯	J404004_3	給付金額（一次貸付金）　実数世帯に係る者
                    HJERRW(198, OUTCNT) = ""
                    HJERRW(278, OUTCNT) = If(dr06001_1("tb2_J404204") <> 0 Or dr06001_1("tb2_J404704") <> 0 Or dr06001_1("tb2_J404804") <> 0, "○", "△") '判定
                    HJERRW(39, OUTCNT) = If(dr06001_1("tb2_J404005") = "", "", "EJ06134") '項目名1
                    HJERRW(119, OUTCNT) = dr06001_1("tb2_J404005") ' J404005_1	給付金額（二次貸付金）　総数	J404005_2	給付金額（二次貸付金）　実数世帯	J404005_3	給付金額（二次貸付金）　実数世帯に係る者
                    HJERRW(199, OUTCNT) = ""
                    HJERRW(279, OUTCNT) = If(dr06001_1("tb2_J404205") <> 0 Or dr06001_1("tb2_J404705") <> 0 Or dr06001_1("tb2_J404805") <> 0, "○", "△") '判定
                    HJERRW(40, OUTCNT) = If(dr06001_1("tb2_J404006") = "", "", "EJ06135") '項目名1
                    HJERRW(120, OUTCNT) = dr06001_1("tb2_J404006") 'J404006_1	給付金額（繰り）総数 J404006_2	給付金額（繰り）　実数世帯 J404006_3	給付金額（繰り）　実数世帯に係る者

                    HJERRW(200, OUTCNT) = ""
                    HJERRW(280, OUTCNT) = If(dr06001_1("tb2_J404206") <> 0 Or dr06001_1("tb2_J404706") <> 0 Or dr06001_1("tb2_J404806") <> 0, "○", "△") '判定
                    HJERRW(41, OUTCNT) = If(dr06001_1("tb2_J404007") = "", "", "EJ06136") '項目名1
                    HJERRW(121, OUTCNT) = dr06001_1("tb2_J404007") ' J404007_1	  高額支給額　総数 J404007_1	高額支給額　実数世帯 J404007_2 高額支給額　実数世帯に係る者
                    HJERRW(201, OUTCNT) = ""
                    HJERRW(281, OUTCNT) = If(dr06001_1("tb2_J404207") <> 0 Or dr06001_1("tb2_J404707") <> 0 Or dr06001_1("tb2_J404807") <> 0, "○", "△") '判定
                    ' EJ06137 is written only when the six amounts add up to more than zero. Two
                    ' of the terms are s11 strings, so the late-bound + turns them into numbers; a
                    ' missing tb3 row adds "0".
                    HJERRW(42, OUTCNT) = If(dr06001_1("tb1_J1205") +
                                                   dr06001_1("tb1_J2205") +
                                                   dr06001_1("tb2_J3205") +
                                                   dr06001_1("tb2_J4205") +
                                                   s11(11) +
                                                   s11(0) +
                                                   0 > 0, "EJ06137", "") '項目名1
                    ' w05 is tb2_J5212 divided by tb1_J0011, or 0 when the divisor is 0. For
                    ' example, 50 / 1000 = 0.05, shown as "0.05000000" with a thousands separator
                    ' and eight decimals.
                    HJERRW(122, OUTCNT) = Val(w05).ToString("#,0.00000000") 'w05値
                    ' The comparison slot shows the fixed 0.01 threshold in the same eight-decimal
                    ' format.
                    HJERRW(202, OUTCNT) = Val(0.01).ToString("#,0.00000000") ' 0.01 固定
                    ' The test is strictly greater than, so a ratio of exactly 0.01 gives ×; 0.05
                    ' gives ○.
                    HJERRW(282, OUTCNT) = If(w05 > 0.01, "○", "×") '判定
                    ' This code also requires tb1_J0015 to be nonzero, so it is left empty
                    ' whenever w06 was forced to 0 by a zero divisor.
                    HJERRW(43, OUTCNT) = If(dr06001_1("tb1_J1205") + dr06001_1("tb1_J2205") + dr06001_1("tb2_J3205") + dr06001_1("tb2_J4205") + s11(11) + s11(0) + 0 > 0 And dr06001_1("tb1_J0015") <> 0, "EJ06138", "") '項目名1
                    ' w06 is tb2_J5217 divided by tb1_J0015. For example, 3 / 400 = 0.0075, shown
                    ' as "0.00750000", and the verdict below is × because it is not above 0.01.
                    HJERRW(123, OUTCNT) = Val(w06).ToString("#,0.00000000") ' w06値
                    HJERRW(203, OUTCNT) = Val(0.01).ToString("#,0.00000000") ' 0.01 固定
                    HJERRW(283, OUTCNT) = If(w06 > 0.01, "○", "×") '判定
                    ' From here through EJ06149 the code is written unconditionally, so these
                    ' checks appear for every record.
                    HJERRW(44, OUTCNT) = "EJ06139" '項目名1
                    ' The "+ 0" forces the reader value through late-bound addition before Val
                    ' turns it into text; "#,0" prints a whole number with thousands separators,
                    ' such as 1234567 as "1,234,567".
                    HJERRW(124, OUTCNT) = Val(dr06001_1("tb2_J5211") + 0).ToString("#,0") '療養の給付に係る額(現金給付額) 
                    ' w07 - w08 is the DIV 00 J0051 minus the DIV 01 J0051. For example, 1200 -
                    ' 200 = 1000.
                    HJERRW(204, OUTCNT) = Val((w07 - w08)).ToString("#,0") '(w07 - w08)
                    ' Exact equality is required: J5211 = 1000 against w07 - w08 = 1000 gives ○,
                    ' and any difference gives △.
                    HJERRW(284, OUTCNT) = If((dr06001_1("tb2_J5211") + 0) = (w07 - w08), "○", "△")
                    HJERRW(45, OUTCNT) = "EJ06140" '項目名1
                    HJERRW(125, OUTCNT) = Val(dr06001_1("tb2_J5191") + 0).ToString("#,0") '入院時食事療養の給付に係る額(現金給付額) 
                    ' w09 - w10 is the DIV 00 J0061 minus the DIV 01 J0061, built the same way as
                    ' the check above.
                    HJERRW(205, OUTCNT) = Val((w09 - w10)).ToString("#,0") '(w09 - w10)
                    HJERRW(285, OUTCNT) = If((dr06001_1("tb2_J5191") + 0) = (w09 - w10), "○", "△")
                    HJERRW(46, OUTCNT) = "EJ06141" '項目名1
                    ' The same J5191 value is shown again, this time against the sum of the four
                    ' J*191 columns.
                    HJERRW(126, OUTCNT) = Val(dr06001_1("tb2_J5191") + 0).ToString("#,0") '療養の給付に係る額(現金給付額)
                    HJERRW(206, OUTCNT) = Val(dr06001_1("tb2_J1191") + dr06001_1("tb2_J2191") + dr06001_1("tb2_J3191") + dr06001_1("tb2_J4191") + 0).ToString("#,0") '第１節に係る額の  tb2_J1191	（再掲）療養費　J1202、J1208若しくはJ1212		tb2_J2191	（再掲）移送費(Ｊ0011にかかるもの)	tb2_J3191	（再掲）移送費(Ｊ0031にかかるもの)	tb2_J4191	（再掲）移送費(Ｊ0051にかかるもの)	0
                    ' The verdict is ○ only on exact equality, for example J5191 = 1000 against
                    ' 100 + 200 + 300 + 400; any mismatch gives ×, not △.
                    HJERRW(286, OUTCNT) = If((dr06001_1("tb2_J5191") + 0) = (dr06001_1("tb2_J1191") + dr06001_1("tb2_J2191") + dr06001_1("tb2_J3191") + dr06001_1("tb2_J4191") + 0), "○", "×")
                    HJERRW(47, OUTCNT) = "EJ06142" '項目名1
                    ' The shown value is tb1_J1202 plus the tb3 amount in s11(12). For example,
                    ' 300 + "50" gives 350.
                    HJERRW(127, OUTCNT) = Val(dr06001_1("tb1_J1202") + s11(12) + 0).ToString("#,0") 'tb1_J1202	入院時生活療養費 の現金給付額（非課税分）s11_12(「給付額等が記載された各施設が発行する領収書の再発行証明書」等(2)) 、	0
                    HJERRW(207, OUTCNT) = Val(dr06001_1("tb1_J1212") + 0).ToString("#,0") ' tb1_J1212	入院時生活療養費　現物給付額（非課税分）	0
                    ' The check passes when the combined amount does not exceed the bound: 350
                    ' against J1212 = 400 gives ○, and 450 would give △.
                    HJERRW(287, OUTCNT) = If((dr06001_1("tb1_J1202") + s11(12) + 0) <= (dr06001_1("tb1_J1212") + 0), "○", "△")
                    HJERRW(48, OUTCNT) = "EJ06143" '項目名1
                    ' The same bounded check uses tb1_J1207 plus s11(13) (tb3_J1207) against
                    ' tb1_J1217.
                    HJERRW(128, OUTCNT) = Val(dr06001_1("tb1_J1207") + s11(13) + 0).ToString("#,0") ' tb1_J1207  	療養費　入院時生活療養費　（課税） s11_13(「給付額等が記載された各施設が発行する領収書の再発行証明書」等(3))	0
                    HJERRW(208, OUTCNT) = Val(dr06001_1("tb1_J1217") + 0).ToString("#,0") '  tb1_J1217		療養費　現金給付額・入院時生活療養費　（課税） 0
                    HJERRW(288, OUTCNT) = If((dr06001_1("tb1_J1207") + s11(13) + 0) <= (dr06001_1("tb1_J1217") + 0), "○", "△")
                    HJERRW(49, OUTCNT) = "EJ06144" '項目名1
                    ' tb1_J2202 plus s11(1) (tb3_J2202) must not exceed tb1_J2212.
                    HJERRW(129, OUTCNT) = Val(dr06001_1("tb1_J2202") + s11(1) + 0).ToString("#,0") '	入院時食事療養費　現金給付額(非課税等以外) tb1_J2202、 s11_1((「給付額等が記載された施設が発行する領収書の再発行証明書・明細書」(2)) 、J2206
                    HJERRW(209, OUTCNT) = Val(dr06001_1("tb1_J2212") + 0).ToString("#,0") ' Ｊ2216	入院時食事療養費 現物給付額(非課税等以外)	tb1_J2212、 J2206
                    HJERRW(289, OUTCNT) = If((dr06001_1("tb1_J2202") + s11(1) + 0) <= (dr06001_1("tb1_J2212") + 0), "○", "△")
                    HJERRW(50, OUTCNT) = "EJ06145" '項目名1
                    ' tb1_J2207 plus s11(3) (tb3_J2207) must not exceed tb1_J2217.
                    HJERRW(130, OUTCNT) = Val(dr06001_1("tb1_J2207") + s11(3) + 0).ToString("#,0") ' tb1_J2207、 s11_3(「給付額等が記載された各施設が発行する領収書の再発行証明書」等((4))	J2216、 J2206
                    HJERRW(210, OUTCNT) = Val(dr06001_1("tb1_J2217") + 0).ToString("#,0") ' tb1_J2217	入院時生活療養費　現物給付額(非課税等以外)	J2216	J2206
                    HJERRW(290, OUTCNT) = If((dr06001_1("tb1_J2207") + s11(3) + 0) <= (dr06001_1("tb1_J2217") + 0), "○", "△")
                    HJERRW(51, OUTCNT) = "EJ06146" '項目名1
                    ' The tb2 bounded checks EJ06146 to EJ06149 add nothing from tb3; only the
                    ' JISY07002 pair itself is compared.
                    HJERRW(131, OUTCNT) = Val(dr06001_1("tb2_J3202") + 0).ToString("#,0") ' 	食事療養　（再掲）入院時食事療養費の現金給付額	0
                    HJERRW(211, OUTCNT) = Val(dr06001_1("tb2_J3212") + 0).ToString("#,0") ' 	（再掲）食事及び生活療養費 現物給付額（8）　	0
                    HJERRW(291, OUTCNT) = If((dr06001_1("tb2_J3202") + 0) <= (dr06001_1("tb2_J3212") + 0), "○", "△")
                    HJERRW(52, OUTCNT) = "EJ06147" '項目名1
                    HJERRW(132, OUTCNT) = Val(dr06001_1("tb2_J3207") + 0).ToString("#,0") ' （再掲）入院時生活療書費の現金給付額	0
                    HJERRW(212, OUTCNT) = Val(dr06001_1("tb2_J3217") + 0).ToString("#,0") ' 食事及び生活療養費 現物給付額(再掲)	0
                    HJERRW(292, OUTCNT) = If((dr06001_1("tb2_J3207") + 0) <= (dr06001_1("tb2_J3217") + 0), "○", "△")
                    HJERRW(53, OUTCNT) = "EJ06148" '項目名1
                    HJERRW(133, OUTCNT) = Val(dr06001_1("tb2_J4202") + 0).ToString("#,0") ' （再掲）入院時食事療書費の現金給付額	0
                    HJERRW(213, OUTCNT) = Val(dr06001_1("tb2_J4212") + 0).ToString("#,0") ' 	食事及び生活療養費　現物給付額(再掲)	0
                    HJERRW(293, OUTCNT) = If((dr06001_1("tb2_J4202") + 0) <= (dr06001_1("tb2_J4212") + 0), "○", "△")
                    HJERRW(54, OUTCNT) = "EJ06149" '項目名1
                    HJERRW(134, OUTCNT) = Val(dr06001_1("tb2_J4207") + 0).ToString("#,0") '（再掲）入院時食事療書費の現金給付額	0
                    HJERRW(214, OUTCNT) = Val(dr06001_1("tb2_J4217") + 0).ToString("#,0") ' 	食事及び生活療養費　現物給付額(再掲)	0
                    HJERRW(294, OUTCNT) = If((dr06001_1("tb2_J4207") + 0) <= (dr06001_1("tb2_J4217") + 0), "○", "△")
                    ' Presence checks resume here for the J204008 and J204009 groups (EJ06150,
                    ' EJ06151), using the same ○/△ rule on the three sub-columns.
                    HJERRW(55, OUTCNT) = If(dr06001_1("tb1_J204008") = "", "", "EJ06150") '項目名1
                    HJERRW(135, OUTCNT) = dr06001_1("tb1_J204008") ' J204008_1	ひとり親家庭等医療等対象数（国保） 総数	J204008_2	ひとり親家庭等医療等対象数　実数世帯	J204008_3	ひとり親家庭等医療等対象数　実数世帯に係る者
                    HJERRW(215, OUTCNT) = ""
                    HJERRW(295, OUTCNT) = If(dr06001_1("tb1_J204208") <> 0 Or dr06001_1("tb1_J204708") <> 0 Or dr06001_1("tb1_J204808") <> 0, "○", "△") '判定
                    HJERRW(56, OUTCNT) = If(dr06001_1("tb1_J204009") = "", "", "EJ06151") '項目名1
                    HJERRW(136, OUTCNT) = dr06001_1("tb1_J204009") ' J204009_1	医療費を除く付加給付　総数	J204009_2	医療費を除く付加給付　実数世帯	J204009_3	医療費を除く付加給付　実数世帯に係る者
                    HJERRW(216, OUTCNT) = ""
                    HJERRW(296, OUTCNT) = If(dr06001_1("tb1_J204209") <> 0 Or dr06001_1("tb1_J204709") <> 0 Or dr06001_1("tb1_J204809") <> 0, "○", "△") '判定

                    ' The tb2 J304008 group follows the same presence rule, in slots 57, 137, 217
                    ' and 297.
                    HJERRW(57, OUTCNT) = If(dr06001_1("tb2_J304008") = "", "", "EJ06152") '項目名1
                    HJERRW(137, OUTCNT) = dr06001_1("tb2_J304008") ' J304008_1	ひとり親家庭等医療等対象数（後期）　総数	J304008_2	ひとり親家庭等医療等対象数（後期）　実数世帯	J304008_3	ひとり親家庭等医療等対象数（後期）　実数世帯に係る者
                    HJERRW(217, OUTCNT) = ""
                    HJERRW(297, OUTCNT) = If(dr06001_1("tb2_J304208") <> 0 Or dr06001_1("tb2_J304708") <> 0 Or dr06001_1("tb2_J304808") <> 0, "○", "△") '判定

                    HJERRW(58, OUTCNT) = If(dr06001_1("tb2_J304009") = "", "", "EJ06153") '項目名1
                    HJERRW(138, OUTCNT) = dr06001_1("tb2_J304009") ' J304009_1	医療費額を除く付加給付　総数	J304009_2	医療費額を除く付加給付　実数世帯	J304009_3実数世帯に係る者
                    HJERRW(218, OUTCNT) = ""
                    HJERRW(298, OUTCNT) = If(dr06001_1("tb2_J304209") <> 0 Or dr06001_1("tb2_J304709") <> 0 Or dr06001_1("tb2_J304809") <> 0, "○", "△") '判定

                    ' The tb2 J404008 and J404009 groups fill slots 59 and 60, with their verdicts
                    ' in slots 299 and 300.
                    HJERRW(59, OUTCNT) = If(dr06001_1("tb2_J404008") = "", "", "EJ06154") '項目名1
                    HJERRW(139, OUTCNT) = dr06001_1("tb2_J404008") ' 対象数　総数	J404008_2	対象数　実数世帯	J404008_3	対象数　実数世帯に係る者(世帯員)
                    HJERRW(219, OUTCNT) = ""
                    HJERRW(299, OUTCNT) = If(dr06001_1("tb2_J404208") <> 0 Or dr06001_1("tb2_J404708") <> 0 Or dr06001_1("tb2_J404808") <> 0, "○", "△") '判定
                    HJERRW(60, OUTCNT) = If(dr06001_1("tb2_J404009") = "", "", "EJ06155") '項目名1
                    HJERRW(140, OUTCNT) = dr06001_1("tb2_J404009") ' J404009_1	支給件数　総数	J404009_2	支給件数　実数世帯	J404009_3	支給件数　実数世帯に係る者(世帯員)
                    HJERRW(220, OUTCNT) = ""
                    HJERRW(300, OUTCNT) = If(dr06001_1("tb2_J404209") <> 0 Or dr06001_1("tb2_J404709") <> 0 Or dr06001_1("tb2_J404809") <> 0, "○", "△") '判定
                    ' The gate is the same six-term sum, and it also requires tb1_J0022 to be
                    ' nonzero, so the code is left empty when w11 was forced to 0.
                    HJERRW(61, OUTCNT) = If(dr06001_1("tb1_J1205") + dr06001_1("tb1_J2205") + dr06001_1("tb2_J3205") + dr06001_1("tb2_J4205") + s11(11) + s11(0) + 0 > 0 And dr06001_1("tb1_J0022") <> 0, "EJ06156", "") '項目名1
                    ' w11 is tb2_J5219 divided by tb1_J0022. For example, 20 / 1000 = 0.02, which
                    ' is above 0.01 and gives ○ below.
                    HJERRW(141, OUTCNT) = Val(w11).ToString("#,0.00000000") ' w11値
                    HJERRW(221, OUTCNT) = Val(0.01).ToString("#,0.00000000") ' 0.01 固定
                    HJERRW(301, OUTCNT) = If(w11 > 0.01, "○", "×") '判定
                    HJERRW(62, OUTCNT) = "EJ06157" '項目名1
                    ' tb1_J1208 plus s11(14) (tb3_J1208) must not exceed tb1_J1218.
                    HJERRW(142, OUTCNT) = Val(dr06001_1("tb1_J1208") + s11(14) + 0).ToString("#,0") 'tb1_J1208(::)	養育医療の給付に係る額(健診分)3 s11_14((1))	0
                    HJERRW(222, OUTCNT) = Val(dr06001_1("tb1_J1218") + 0).ToString("#,0") 'tb1_J1218	養育医療の給付に係る額(健診分)	0
                    HJERRW(302, OUTCNT) = If((dr06001_1("tb1_J1208") + s11(14) + 0) <= (dr06001_1("tb1_J1218") + 0), "○", "△")
                    HJERRW(63, OUTCNT) = "EJ06158" '項目名1
                    ' tb1_J2208 plus s11(5) (tb3_J2208) must not exceed tb1_J2218.
                    HJERRW(143, OUTCNT) = Val(dr06001_1("tb1_J2208") + s11(5) + 0).ToString("#,0") 'tb1_J2208(::)	療養費 療養費(5) s11_5((3))	 	0
                    HJERRW(223, OUTCNT) = Val(dr06001_1("tb1_J2218") + 0).ToString("#,0") ' tb1_J2218	療養費　療養費(5)	0
                    HJERRW(303, OUTCNT) = If((dr06001_1("tb1_J2208") + s11(5) + 0) <= (dr06001_1("tb1_J2218") + 0), "○", "△")
                    HJERRW(64, OUTCNT) = "EJ06159" '項目名1
                    ' J3208 must not exceed J3218, and the next check applies the same rule to
                    ' J4208 and J4218; neither adds a tb3 term.
                    HJERRW(144, OUTCNT) = Val(dr06001_1("tb2_J3208") + 0).ToString("#,0") ' 	 (再掲)療養費　療養費(3)	0
                    HJERRW(224, OUTCNT) = Val(dr06001_1("tb2_J3218") + 0).ToString("#,0") ' 	食事及び生活療養費 療養費（8）	0
                    HJERRW(304, OUTCNT) = If((dr06001_1("tb2_J3208") + 0) <= (dr06001_1("tb2_J3218") + 0), "○", "△")
                    HJERRW(65, OUTCNT) = "EJ06160" '項目名1
                    HJERRW(145, OUTCNT) = Val(dr06001_1("tb2_J4208") + 0).ToString("#,0") ' (再掲)療養費　療養費(4)	0
                    HJERRW(225, OUTCNT) = Val(dr06001_1("tb2_J4218") + 0).ToString("#,0") ' 	食事及び生活療養費　療養費	0
                    HJERRW(305, OUTCNT) = If((dr06001_1("tb2_J4208") + 0) <= (dr06001_1("tb2_J4218") + 0), "○", "△")
                    ' The final presence checks cover the J204010 to J204015 groups, EJ06161 to
                    ' EJ06166, in slots 66 to 71.
                    HJERRW(66, OUTCNT) = If(dr06001_1("tb1_J204010") = "", "", "EJ06161") '項目名1
                    HJERRW(146, OUTCNT) = dr06001_1("tb1_J204010") ' J204010_1	対象数　総数	J204010_2	対象数　実数世帯	J204010_3	対象数　実数世帯に係る者(世帯員)
                    HJERRW(226, OUTCNT) = ""
                    HJERRW(306, OUTCNT) = If(dr06001_1("tb1_J204210") <> 0 Or dr06001_1("tb1_J204710") <> 0 Or dr06001_1("tb1_J204810") <> 0, "○", "△") '判定
                    HJERRW(67, OUTCNT) = If(dr06001_1("tb1_J204011") = "", "", "EJ06162") '項目名1
                    HJERRW(147, OUTCNT) = dr06001_1("tb1_J204011") ' J204011_1	医療費を除く付加給付　総数	J204011_2	医療費を除く付加給付　実数世帯	J204011_3	医療費を除く付加給付　実数世帯に係る者(世帯員)
                    HJERRW(227, OUTCNT) = ""
                    HJERRW(307, OUTCNT) = If(dr06001_1("tb1_J204211") <> 0 Or dr06001_1("tb1_J204711") <> 0 Or dr06001_1("tb1_J204811") <> 0, "○", "△") '判定
                    HJERRW(68, OUTCNT) = If(dr06001_1("tb1_J204012") = "", "", "EJ06163") '項目名1
                    HJERRW(148, OUTCNT) = dr06001_1("tb1_J204012") ' J204012_1	対象数　総数	J204012_2	対象数　実数世帯	J204012_3	対象数　実数世帯に係る者(世帯員)
                    HJERRW(228, OUTCNT) = ""
                    HJERRW(308, OUTCNT) = If(dr06001_1("tb1_J204212") <> 0 Or dr06001_1("tb1_J204712") <> 0 Or dr06001_1("tb1_J204812") <> 0, "○", "△") '判定
                    HJERRW(69, OUTCNT) = If(dr06001_1("tb1_J204013") = "", "", "EJ06164") '項目名1
                    HJERRW(149, OUTCNT) = dr06001_1("tb1_J204013") ' J204013_1	医療費を除く付加給付　総数	J204013_2	医療費を除く付加給付　実数世帯	J204013_3	医療費を除く付加給付　実数世帯に係る者(世帯員)
                    HJERRW(229, OUTCNT) = ""
                    HJERRW(309, OUTCNT) = If(dr06001_1("tb1_J204213") <> 0 Or dr06001_1("tb1_J204713") <> 0 Or dr06001_1("tb1_J204813") <> 0, "○", "△") '判定
                    HJERRW(70, OUTCNT) = If(dr06001_1("tb1_J204014") = "", "", "EJ06165") '項目名1
                    HJERRW(150, OUTCNT) = dr06001_1("tb1_J204014") ' J204014_1	対象数　総数	J204014_2	対象数　実数世帯	J204014_3	対象数　実数世帯に係る者(世帯員)
                    HJERRW(230, OUTCNT) = ""
                    HJERRW(310, OUTCNT) = If(dr06001_1("tb1_J204214") <> 0 Or dr06001_1("tb1_J204714") <> 0 Or dr06001_1("tb1_J204814") <> 0, "○", "△") '判定

                    ' Slot 71, with its value in 151 and its verdict in 311, is the highest slot
                    ' written; slots 72–85 and the others up to 400 are left untouched.
                    HJERRW(71, OUTCNT) = If(dr06001_1("tb1_J204015") = "", "", "EJ06166") '項目名1
                    HJERRW(151, OUTCNT) = dr06001_1("tb1_J204015") ' J204015_1	医療費を除く付加給付　総数	J204015_2	医療費を除く付加給付　実数世帯	J204015_3	医療費を除く付加給付　実数世帯に係る者(世帯員)
                    HJERRW(231, OUTCNT) = ""
                    HJERRW(311, OUTCNT) = If(dr06001_1("tb1_J204215") <> 0 Or dr06001_1("tb1_J204715") <> 0 Or dr06001_1("tb1_J204815") <> 0, "○", "△") '判定

                End While

            End If

            ' The reader is disposed once the loop ends, and the variable is cleared so the
            ' Finally block does not dispose it a second time.
            dr06001_1.Dispose()
            dr06001_1 = Nothing
        Catch ex As System.Exception
            ' The method name is added in front of the message and the original exception is kept
            ' as the inner exception. Columns already appended to HJERRW and the OUTCNT increments
            ' made before the failure remain.
            Throw New Exception("J06001CHK " & ex.Message, ex)
        Finally
            ' This disposes the reader only when an exception was raised after it was opened,
            ' because the normal path has already cleared the variable.
            If dr06001_1 IsNot Nothing Then
                dr06001_1.Dispose()
            End If
        End Try
        ' Reached only when the Try block completed, whether or not any rows were found.
        J06001CHK = True
    End Function
End Class
