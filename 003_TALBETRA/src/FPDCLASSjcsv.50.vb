' Builds a CSV report for one fiscal year and one prefecture code from two joined tables,
' JISY07031 (tb1) and JISY07032 (tb2). It writes a fixed header line, then one quoted,
' comma-separated line per insurer row. The caller uses g選択 to choose either a single insurer (0)
' or the insurers flagged in 保険者マスタ (1). The file is written to pPATH in code page 932 and
' replaces any existing file. If no data line is written the file is deleted; otherwise the line
' count is added to the counter JISCNT. Option Strict Off lets reader values be compared,
' concatenated and passed to string functions without explicit casts.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv
    '　特定健診・特定保健指導実施状況報告（東京都仮称）CSV作成
    Public Function JY06032CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a reader
        ' before it disposes one.
        Dim dr As OdbcDataReader = Nothing

        ' The query text is built by concatenation, and every column alias carries a tb1_ or tb2_
        ' prefix so each reader field names the table it comes from.
        Dim ＳＱＬ As String = ""
        ' Holds one CSV data line and is reset at the top of each loop pass, so no field carries
        ' over from one insurer to the next.
        Dim 行データ As String = ""

        ' True while the writer is open. The normal path clears it right after closing, so the
        ' Finally block closes the file itself only when an exception interrupted writing.
        Dim bOpen As Boolean = False
        ' Counts data lines written, not counting the header. In Finally, zero means the file is
        ' deleted; any other value is added to JISCNT.
        Dim oPutCount As Integer = 0

        'ＣＳＶファイルオープン
        Dim writer As System.IO.StreamWriter
        ' Code page 932 is the Windows Shift_JIS encoding, so the Japanese header text, era dates
        ' and insurer names are written as Shift_JIS bytes rather than UTF-8.
        Dim enc2 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is overwritten. This runs before the Try,
        ' so a failure to open the file is not wrapped with the function name and skips the
        ' deletion and counting in Finally.
        writer = New System.IO.StreamWriter(pPATH, False, enc2)
        bOpen = True
        ' From here on, any failure in the query, a lookup or field formatting runs the Finally
        ' cleanup and is then rethrown with the function name prefixed.
        Try

            '***** CSVファイル作成 *****
            '２行目
            Dim MS As String
            ' The header is the first line written to the file, with every name in double quotes.
            ' Its 149 columns must stay in the same order and count as the fields appended per
            ' data row and the SELECT list. Adding or moving a column means changing all three
            ' places.
            MS = ""
            MS += """年度"""
            MS += ",""保険者番号"""
            MS += ",""保険者名"""
            MS += ",""J0011"""
            MS += ",""J0019"""
            ' Each of these header columns stands for one date value. The row code writes
            ' tb1.J0012 here, and tb1.J0021 under J0021_22_23, as a single quoted era date, so
            ' year, month and day share one column.
            MS += ",""J0012_13_14"""
            MS += ",""J0015"""
            MS += ",""J0020"""
            MS += ",""J0021_22_23"""
            MS += ",""J0024"""
            MS += ",""J1212"""
            MS += ",""J1217"""
            MS += ",""J1218"""
            MS += ",""J2021"""
            MS += ",""J2031"""
            ' From J2040 the header runs in seven groups of seven codes, with the base stepping by
            ' ten (J2040, J2050 … J2100). Inside each group the order is x0, x1, x2, x7, x8, x4,
            ' x5. The group number becomes a two-digit suffix on the J204x database columns. For
            ' example, J2040 reads tb1.J204001, J2051 reads J204102, and J2104 reads J204407.
            MS += ",""J2040"""
            MS += ",""J2041"""
            MS += ",""J2042"""
            MS += ",""J2047"""
            MS += ",""J2048"""
            MS += ",""J2044"""
            MS += ",""J2045"""
            MS += ",""J2050"""
            MS += ",""J2051"""
            MS += ",""J2052"""
            MS += ",""J2057"""
            MS += ",""J2058"""
            MS += ",""J2054"""
            MS += ",""J2055"""
            MS += ",""J2060"""
            MS += ",""J2061"""
            MS += ",""J2062"""
            MS += ",""J2067"""
            MS += ",""J2068"""
            MS += ",""J2064"""
            MS += ",""J2065"""
            MS += ",""J2070"""
            MS += ",""J2071"""
            MS += ",""J2072"""
            MS += ",""J2077"""
            MS += ",""J2078"""
            MS += ",""J2074"""
            MS += ",""J2075"""
            MS += ",""J2080"""
            MS += ",""J2081"""
            MS += ",""J2082"""
            MS += ",""J2087"""
            MS += ",""J2088"""
            MS += ",""J2084"""
            MS += ",""J2085"""
            MS += ",""J2090"""
            MS += ",""J2091"""
            MS += ",""J2092"""
            MS += ",""J2097"""
            MS += ",""J2098"""
            MS += ",""J2094"""
            MS += ",""J2095"""
            MS += ",""J2100"""
            MS += ",""J2101"""
            MS += ",""J2102"""
            MS += ",""J2107"""
            MS += ",""J2108"""
            MS += ",""J2104"""
            MS += ",""J2105"""
            ' These ten tb1 columns have header names identical to their database column names,
            ' with no group mapping.
            MS += ",""J2201"""
            MS += ",""J2202"""
            MS += ",""J2207"""
            MS += ",""J2208"""
            MS += ",""J2205"""
            MS += ",""J2211"""
            MS += ",""J2212"""
            MS += ",""J2217"""
            MS += ",""J2218"""
            MS += ",""J2215"""
            ' The J3 block repeats the J2 layout but reads from tb2. J3021 and J3031 come first,
            ' then seven groups of seven mapped the same way (J3061 reads tb2.J304103), then J3201
            ' to J3215 under their own names.
            MS += ",""J3021"""
            MS += ",""J3031"""
            MS += ",""J3040"""
            MS += ",""J3041"""
            MS += ",""J3042"""
            MS += ",""J3047"""
            MS += ",""J3048"""
            MS += ",""J3044"""
            MS += ",""J3045"""
            MS += ",""J3050"""
            MS += ",""J3051"""
            MS += ",""J3052"""
            MS += ",""J3057"""
            MS += ",""J3058"""
            MS += ",""J3054"""
            MS += ",""J3055"""
            MS += ",""J3060"""
            MS += ",""J3061"""
            MS += ",""J3062"""
            MS += ",""J3067"""
            MS += ",""J3068"""
            MS += ",""J3064"""
            MS += ",""J3065"""
            MS += ",""J3070"""
            MS += ",""J3071"""
            MS += ",""J3072"""
            MS += ",""J3077"""
            MS += ",""J3078"""
            MS += ",""J3074"""
            MS += ",""J3075"""
            MS += ",""J3080"""
            MS += ",""J3081"""
            MS += ",""J3082"""
            MS += ",""J3087"""
            MS += ",""J3088"""
            MS += ",""J3084"""
            MS += ",""J3085"""
            MS += ",""J3090"""
            MS += ",""J3091"""
            MS += ",""J3092"""
            MS += ",""J3097"""
            MS += ",""J3098"""
            MS += ",""J3094"""
            MS += ",""J3095"""
            MS += ",""J3100"""
            MS += ",""J3101"""
            MS += ",""J3102"""
            MS += ",""J3107"""
            MS += ",""J3108"""
            MS += ",""J3104"""
            MS += ",""J3105"""
            MS += ",""J3201"""
            MS += ",""J3202"""
            MS += ",""J3207"""
            MS += ",""J3208"""
            MS += ",""J3205"""
            MS += ",""J3211"""
            MS += ",""J3212"""
            MS += ",""J3217"""
            MS += ",""J3218"""
            MS += ",""J3215"""
            ' The remaining codes are all read from tb2 under their own names. This includes
            ' J2191, even though its prefix matches the tb1 block.
            MS += ",""J4212"""
            MS += ",""J4217"""
            MS += ",""J4218"""
            MS += ",""J5211"""
            MS += ",""J5212"""
            MS += ",""J5217"""
            MS += ",""J5219"""
            MS += ",""J5215"""
            MS += ",""J5213"""
            MS += ",""J5218"""
            MS += ",""J5220"""
            MS += ",""J2191"""
            MS += ",""J3191"""
            MS += ",""J5191"""
            ' Written before the query runs, so an empty result leaves a header-only file. Finally
            ' then deletes that file, because oPutCount is still zero.
            writer.WriteLine(MS)

            ＳＱＬ = "SELECT "
            ＳＱＬ += " tb1.TCD As tb1_TCD"
            ＳＱＬ += ",tb1.NENDO As tb1_NENDO"
            ＳＱＬ += ",tb1.HCD As tb1_HCD"
            ＳＱＬ += ",tb1.J0011 As tb1_J0011"
            ＳＱＬ += ",tb1.J0019 As tb1_J0019"
            ＳＱＬ += ",tb1.J0012 As tb1_J0012"
            ＳＱＬ += ",tb1.J0015 As tb1_J0015"
            ＳＱＬ += ",tb1.J0020 As tb1_J0020"
            ＳＱＬ += ",tb1.J0021 As tb1_J0021"
            ＳＱＬ += ",tb1.J0024 As tb1_J0024"
            ＳＱＬ += ",tb1.J1212 As tb1_J1212"
            ＳＱＬ += ",tb1.J1217 As tb1_J1217"
            ＳＱＬ += ",tb1.J1218 As tb1_J1218"
            ＳＱＬ += ",tb1.J2021 As tb1_J2021"
            ＳＱＬ += ",tb1.J2031 As tb1_J2031"
            ＳＱＬ += ",tb1.J204001 As tb1_J204001"
            ＳＱＬ += ",tb1.J204101 As tb1_J204101"
            ＳＱＬ += ",tb1.J204201 As tb1_J204201"
            ＳＱＬ += ",tb1.J204701 As tb1_J204701"
            ＳＱＬ += ",tb1.J204801 As tb1_J204801"
            ＳＱＬ += ",tb1.J204401 As tb1_J204401"
            ＳＱＬ += ",tb1.J204501 As tb1_J204501"
            ＳＱＬ += ",tb1.J204002 As tb1_J204002"
            ＳＱＬ += ",tb1.J204102 As tb1_J204102"
            ＳＱＬ += ",tb1.J204202 As tb1_J204202"
            ＳＱＬ += ",tb1.J204702 As tb1_J204702"
            ＳＱＬ += ",tb1.J204802 As tb1_J204802"
            ＳＱＬ += ",tb1.J204402 As tb1_J204402"
            ＳＱＬ += ",tb1.J204502 As tb1_J204502"
            ＳＱＬ += ",tb1.J204003 As tb1_J204003"
            ＳＱＬ += ",tb1.J204103 As tb1_J204103"
            ＳＱＬ += ",tb1.J204203 As tb1_J204203"
            ＳＱＬ += ",tb1.J204703 As tb1_J204703"
            ＳＱＬ += ",tb1.J204803 As tb1_J204803"
            ＳＱＬ += ",tb1.J204403 As tb1_J204403"
            ＳＱＬ += ",tb1.J204503 As tb1_J204503"
            ＳＱＬ += ",tb1.J204004 As tb1_J204004"
            ＳＱＬ += ",tb1.J204104 As tb1_J204104"
            ＳＱＬ += ",tb1.J204204 As tb1_J204204"
            ＳＱＬ += ",tb1.J204704 As tb1_J204704"
            ＳＱＬ += ",tb1.J204804 As tb1_J204804"
            ＳＱＬ += ",tb1.J204404 As tb1_J204404"
            ＳＱＬ += ",tb1.J204504 As tb1_J204504"
            ＳＱＬ += ",tb1.J204005 As tb1_J204005"
            ＳＱＬ += ",tb1.J204105 As tb1_J204105"
            ＳＱＬ += ",tb1.J204205 As tb1_J204205"
            ＳＱＬ += ",tb1.J204705 As tb1_J204705"
            ＳＱＬ += ",tb1.J204805 As tb1_J204805"
            ＳＱＬ += ",tb1.J204405 As tb1_J204405"
            ＳＱＬ += ",tb1.J204505 As tb1_J204505"
            ＳＱＬ += ",tb1.J204006 As tb1_J204006"
            ＳＱＬ += ",tb1.J204106 As tb1_J204106"
            ＳＱＬ += ",tb1.J204206 As tb1_J204206"
            ＳＱＬ += ",tb1.J204706 As tb1_J204706"
            ＳＱＬ += ",tb1.J204806 As tb1_J204806"
            ＳＱＬ += ",tb1.J204406 As tb1_J204406"
            ＳＱＬ += ",tb1.J204506 As tb1_J204506"
            ＳＱＬ += ",tb1.J204007 As tb1_J204007"
            ＳＱＬ += ",tb1.J204107 As tb1_J204107"
            ＳＱＬ += ",tb1.J204207 As tb1_J204207"
            ＳＱＬ += ",tb1.J204707 As tb1_J204707"
            ＳＱＬ += ",tb1.J204807 As tb1_J204807"
            ＳＱＬ += ",tb1.J204407 As tb1_J204407"
            ＳＱＬ += ",tb1.J204507 As tb1_J204507"
            ＳＱＬ += ",tb1.J2201 As tb1_J2201"
            ＳＱＬ += ",tb1.J2202 As tb1_J2202"
            ＳＱＬ += ",tb1.J2207 As tb1_J2207"
            ＳＱＬ += ",tb1.J2208 As tb1_J2208"
            ＳＱＬ += ",tb1.J2205 As tb1_J2205"
            ＳＱＬ += ",tb1.J2211 As tb1_J2211"
            ＳＱＬ += ",tb1.J2212 As tb1_J2212"
            ＳＱＬ += ",tb1.J2217 As tb1_J2217"
            ＳＱＬ += ",tb1.J2218 As tb1_J2218"
            ＳＱＬ += ",tb1.J2215 As tb1_J2215"
            ＳＱＬ += ",tb2.J3021 As tb2_J3021"
            ＳＱＬ += ",tb2.J3031 As tb2_J3031"
            ＳＱＬ += ",tb2.J304001 As tb2_J304001"
            ＳＱＬ += ",tb2.J304101 As tb2_J304101"
            ＳＱＬ += ",tb2.J304201 As tb2_J304201"
            ＳＱＬ += ",tb2.J304701 As tb2_J304701"
            ＳＱＬ += ",tb2.J304801 As tb2_J304801"
            ＳＱＬ += ",tb2.J304401 As tb2_J304401"
            ＳＱＬ += ",tb2.J304501 As tb2_J304501"
            ＳＱＬ += ",tb2.J304002 As tb2_J304002"
            ＳＱＬ += ",tb2.J304102 As tb2_J304102"
            ＳＱＬ += ",tb2.J304202 As tb2_J304202"
            ＳＱＬ += ",tb2.J304702 As tb2_J304702"
            ＳＱＬ += ",tb2.J304802 As tb2_J304802"
            ＳＱＬ += ",tb2.J304402 As tb2_J304402"
            ＳＱＬ += ",tb2.J304502 As tb2_J304502"
            ＳＱＬ += ",tb2.J304003 As tb2_J304003"
            ＳＱＬ += ",tb2.J304103 As tb2_J304103"
            ＳＱＬ += ",tb2.J304203 As tb2_J304203"
            ＳＱＬ += ",tb2.J304703 As tb2_J304703"
            ＳＱＬ += ",tb2.J304803 As tb2_J304803"
            ＳＱＬ += ",tb2.J304403 As tb2_J304403"
            ＳＱＬ += ",tb2.J304503 As tb2_J304503"
            ＳＱＬ += ",tb2.J304004 As tb2_J304004"
            ＳＱＬ += ",tb2.J304104 As tb2_J304104"
            ＳＱＬ += ",tb2.J304204 As tb2_J304204"
            ＳＱＬ += ",tb2.J304704 As tb2_J304704"
            ＳＱＬ += ",tb2.J304804 As tb2_J304804"
            ＳＱＬ += ",tb2.J304404 As tb2_J304404"
            ＳＱＬ += ",tb2.J304504 As tb2_J304504"
            ＳＱＬ += ",tb2.J304005 As tb2_J304005"
            ＳＱＬ += ",tb2.J304105 As tb2_J304105"
            ＳＱＬ += ",tb2.J304205 As tb2_J304205"
            ＳＱＬ += ",tb2.J304705 As tb2_J304705"
            ＳＱＬ += ",tb2.J304805 As tb2_J304805"
            ＳＱＬ += ",tb2.J304405 As tb2_J304405"
            ＳＱＬ += ",tb2.J304505 As tb2_J304505"
            ＳＱＬ += ",tb2.J304006 As tb2_J304006"
            ＳＱＬ += ",tb2.J304106 As tb2_J304106"
            ＳＱＬ += ",tb2.J304206 As tb2_J304206"
            ＳＱＬ += ",tb2.J304706 As tb2_J304706"
            ＳＱＬ += ",tb2.J304806 As tb2_J304806"
            ＳＱＬ += ",tb2.J304406 As tb2_J304406"
            ＳＱＬ += ",tb2.J304506 As tb2_J304506"
            ＳＱＬ += ",tb2.J304007 As tb2_J304007"
            ＳＱＬ += ",tb2.J304107 As tb2_J304107"
            ＳＱＬ += ",tb2.J304207 As tb2_J304207"
            ＳＱＬ += ",tb2.J304707 As tb2_J304707"
            ＳＱＬ += ",tb2.J304807 As tb2_J304807"
            ＳＱＬ += ",tb2.J304407 As tb2_J304407"
            ＳＱＬ += ",tb2.J304507 As tb2_J304507"
            ＳＱＬ += ",tb2.J3201 As tb2_J3201"
            ＳＱＬ += ",tb2.J3202 As tb2_J3202"
            ＳＱＬ += ",tb2.J3207 As tb2_J3207"
            ＳＱＬ += ",tb2.J3208 As tb2_J3208"
            ＳＱＬ += ",tb2.J3205 As tb2_J3205"
            ＳＱＬ += ",tb2.J3211 As tb2_J3211"
            ＳＱＬ += ",tb2.J3212 As tb2_J3212"
            ＳＱＬ += ",tb2.J3217 As tb2_J3217"
            ＳＱＬ += ",tb2.J3218 As tb2_J3218"
            ＳＱＬ += ",tb2.J3215 As tb2_J3215"
            ＳＱＬ += ",tb2.J4212 As tb2_J4212"
            ＳＱＬ += ",tb2.J4217 As tb2_J4217"
            ＳＱＬ += ",tb2.J4218 As tb2_J4218"
            ＳＱＬ += ",tb2.J5211 As tb2_J5211"
            ＳＱＬ += ",tb2.J5212 As tb2_J5212"
            ＳＱＬ += ",tb2.J5217 As tb2_J5217"
            ＳＱＬ += ",tb2.J5219 As tb2_J5219"
            ＳＱＬ += ",tb2.J5215 As tb2_J5215"
            ＳＱＬ += ",tb2.J5213 As tb2_J5213"
            ＳＱＬ += ",tb2.J5218 As tb2_J5218"
            ＳＱＬ += ",tb2.J5220 As tb2_J5220"
            ＳＱＬ += ",tb2.J2191 As tb2_J2191"
            ＳＱＬ += ",tb2.J3191 As tb2_J3191"
            ＳＱＬ += ",tb2.J5191 As tb2_J5191"
            ＳＱＬ += " from JISY07031 As tb1 "
            ＳＱＬ += " inner join JISY07032 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
            ＳＱＬ += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
            ＳＱＬ += " and  tb1.TCD=" & If(IsNumeric(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "NULL") & " "
            ＳＱＬ += " and  ((tb1.HCD=" & If(IsNumeric(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "NULL") & " " _
         & " and  " & CStr(g選択) & "=0" _
         & " or " _
         & " (select SEL from 保険者マスタ where TCD=tb1.TCD" _
           & "  and  HCD=tb1.HCD)=1" _
         & "  and  " & CStr(g選択) & "=1))" _
         & " and tb1.HCD between 300 and 887 " _
         & " and  tb1.DIV=01" _
         & "  and  tb2.DIV=01 "
            ＳＱＬ += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

            ' The query joins tb1 and tb2 on year, prefecture code and insurer code. Both tables
            ' are limited to DIV 01, and insurer codes are limited to 300–887. The year is
            ' embedded with single quotes doubled. A non-numeric prefecture code, or a non-numeric
            ' insurer code in mode 0, becomes NULL and matches no row. With g選択 = 0 only insurer
            ' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1, the insurers whose 保険者マスタ row has SEL = 1 are taken.
            ' Any other value selects nothing. Example: mode 1 with SEL = 1 on codes 301 and 950
            ' exports only 301.
            JY06032CV = False

            'ＣＳＶ書き込み
            dr = DBJ.ExecuteSql2(ＳＱＬ, -1)
            ' Rows arrive ordered by year and then insurer code, so with one year the lines follow
            ' ascending insurer code. For each row the insurer name is read from 保険者マスタ by
            ' prefecture and insurer code. An empty result leaves the name field empty; otherwise
            ' the name is quoted with embedded quotes doubled.
            If dr.HasRows Then
                ' Each pass emits the 149 fields in header order. The insurer code is zero-padded
                ' to three digits. J0019 uses the 00.0 format (7.84 gives 07.8) and J0020 uses 00
                ' (3 gives 03). The J204/J304 fields ending 0 plus a group number are quoted when
                ' non-empty, with embedded quotes doubled. The J2044/J3044 group ratios are
                ' truncated to four decimals: 0.123456 × 10000 = 1234.56, Fix gives 1234, and
                ' dividing by 10000 gives 0.1234. Those ratios go through CStr and Decimal.Parse,
                ' so they must hold a number. Other fields are written as returned.
                While dr.Read = True
                    行データ = ""
                    ''３行目
                    ''年度
                    行データ += """" & GetWareki2(dr("tb1_NENDO"), "ggJJ年度") & """"
                    ''保険者番号
                    行データ += "," & Val(dr("tb1_HCD")).ToString("000")
                    ''保険者名称
                    行データ += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dr("tb1_TCD") & " AND " & "HCD" & "=" & dr("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & dr("tb1_TCD") & " AND " & "HCD" & "=" & dr("tb1_HCD")), """", """""") & """", "")

                    行データ += "," & dr("tb1_J0011")
                    行データ += "," & Val(dr("tb1_J0019")).ToString("00.0")
                    ' A NULL J0012 is written as a blank quoted template instead of an era date:
                    ' two full-width spaces followed by the 年, 月 and 日 markers separated by
                    ' spaces, keeping the field the same shape as a filled date.
                    If Not IsDBNull(dr("tb1_J0012")) Then
                        行データ += ",""" & GetWareki2(dr("tb1_J0012"), "ggJJ年ZM月ZD日") & """"
                    Else
                        行データ += ",""" & New String(CChar("　"), 2) & "  年  月  日" & """"
                    End If
                    行データ += "," & dr("tb1_J0015")
                    行データ += "," & Val(dr("tb1_J0020")).ToString("00")
                    ' The second date, J0021, gets the same NULL handling and the same blank
                    ' template as J0012.
                    If Not IsDBNull(dr("tb1_J0021")) Then
                        行データ += ",""" & GetWareki2(dr("tb1_J0021"), "ggJJ年ZM月ZD日") & """"
                    Else
                        行データ += ",""" & New String(CChar("　"), 2) & "  年  月  日" & """"
                    End If
                    行データ += "," & dr("tb1_J0024")
                    行データ += "," & dr("tb1_J1212")
                    行データ += "," & dr("tb1_J1217")
                    行データ += "," & dr("tb1_J1218")
                    行データ += "," & dr("tb1_J2021")
                    行データ += "," & dr("tb1_J2031")
                    行データ += "," & If(dr("tb1_J204001") <> "", """" & Replace(dr("tb1_J204001"), """", """""") & """", "")
                    行データ += "," & dr("tb1_J204101")
                    行データ += "," & dr("tb1_J204201")
                    行データ += "," & dr("tb1_J204701")
                    行データ += "," & dr("tb1_J204801")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb1_J204401"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb1_J204501")
                    行データ += "," & If(dr("tb1_J204002") <> "", """" & Replace(dr("tb1_J204002"), """", """""") & """", "")
                    行データ += "," & dr("tb1_J204102")
                    行データ += "," & dr("tb1_J204202")
                    行データ += "," & dr("tb1_J204702")
                    行データ += "," & dr("tb1_J204802")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb1_J204402"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb1_J204502")
                    行データ += "," & If(dr("tb1_J204003") <> "", """" & Replace(dr("tb1_J204003"), """", """""") & """", "")
                    行データ += "," & dr("tb1_J204103")
                    行データ += "," & dr("tb1_J204203")
                    行データ += "," & dr("tb1_J204703")
                    行データ += "," & dr("tb1_J204803")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb1_J204403"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb1_J204503")
                    行データ += "," & If(dr("tb1_J204004") <> "", """" & Replace(dr("tb1_J204004"), """", """""") & """", "")
                    行データ += "," & dr("tb1_J204104")
                    行データ += "," & dr("tb1_J204204")
                    行データ += "," & dr("tb1_J204704")
                    行データ += "," & dr("tb1_J204804")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb1_J204404"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb1_J204504")
                    行データ += "," & If(dr("tb1_J204005") <> "", """" & Replace(dr("tb1_J204005"), """", """""") & """", "")
                    行データ += "," & dr("tb1_J204105")
                    行データ += "," & dr("tb1_J204205")
                    行データ += "," & dr("tb1_J204705")
                    行データ += "," & dr("tb1_J204805")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb1_J204405"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb1_J204505")
                    行データ += "," & If(dr("tb1_J204006") <> "", """" & Replace(dr("tb1_J204006"), """", """""") & """", "")
                    行データ += "," & dr("tb1_J204106")
                    行データ += "," & dr("tb1_J204206")
                    行データ += "," & dr("tb1_J204706")
                    行データ += "," & dr("tb1_J204806")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb1_J204406"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb1_J204506")
                    行データ += "," & If(dr("tb1_J204007") <> "", """" & Replace(dr("tb1_J204007"), """", """""") & """", "")
                    行データ += "," & dr("tb1_J204107")
                    行データ += "," & dr("tb1_J204207")
                    行データ += "," & dr("tb1_J204707")
                    行データ += "," & dr("tb1_J204807")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb1_J204407"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb1_J204507")
                    行データ += "," & dr("tb1_J2201")
                    行データ += "," & dr("tb1_J2202")
                    行データ += "," & dr("tb1_J2207")
                    行データ += "," & dr("tb1_J2208")
                    行データ += "," & dr("tb1_J2205")
                    行データ += "," & dr("tb1_J2211")
                    行データ += "," & dr("tb1_J2212")
                    行データ += "," & dr("tb1_J2217")
                    行データ += "," & dr("tb1_J2218")
                    行データ += "," & dr("tb1_J2215")
                    行データ += "," & dr("tb2_J3021")
                    行データ += "," & dr("tb2_J3031")
                    行データ += "," & If(dr("tb2_J304001") <> "", """" & Replace(dr("tb2_J304001"), """", """""") & """", "")
                    行データ += "," & dr("tb2_J304101")
                    行データ += "," & dr("tb2_J304201")
                    行データ += "," & dr("tb2_J304701")
                    行データ += "," & dr("tb2_J304801")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb2_J304401"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb2_J304501")
                    行データ += "," & If(dr("tb2_J304002") <> "", """" & Replace(dr("tb2_J304002"), """", """""") & """", "")
                    行データ += "," & dr("tb2_J304102")
                    行データ += "," & dr("tb2_J304202")
                    行データ += "," & dr("tb2_J304702")
                    行データ += "," & dr("tb2_J304802")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb2_J304402"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb2_J304502")
                    行データ += "," & If(dr("tb2_J304003") <> "", """" & Replace(dr("tb2_J304003"), """", """""") & """", "")
                    行データ += "," & dr("tb2_J304103")
                    行データ += "," & dr("tb2_J304203")
                    行データ += "," & dr("tb2_J304703")
                    行データ += "," & dr("tb2_J304803")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb2_J304403"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb2_J304503")
                    行データ += "," & If(dr("tb2_J304004") <> "", """" & Replace(dr("tb2_J304004"), """", """""") & """", "")
                    行データ += "," & dr("tb2_J304104")
                    行データ += "," & dr("tb2_J304204")
                    行データ += "," & dr("tb2_J304704")
                    行データ += "," & dr("tb2_J304804")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb2_J304404"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb2_J304504")
                    行データ += "," & If(dr("tb2_J304005") <> "", """" & Replace(dr("tb2_J304005"), """", """""") & """", "")
                    行データ += "," & dr("tb2_J304105")
                    行データ += "," & dr("tb2_J304205")
                    行データ += "," & dr("tb2_J304705")
                    行データ += "," & dr("tb2_J304805")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb2_J304405"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb2_J304505")
                    行データ += "," & If(dr("tb2_J304006") <> "", """" & Replace(dr("tb2_J304006"), """", """""") & """", "")
                    行データ += "," & dr("tb2_J304106")
                    行データ += "," & dr("tb2_J304206")
                    行データ += "," & dr("tb2_J304706")
                    行データ += "," & dr("tb2_J304806")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb2_J304406"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb2_J304506")
                    行データ += "," & If(dr("tb2_J304007") <> "", """" & Replace(dr("tb2_J304007"), """", """""") & """", "")
                    行データ += "," & dr("tb2_J304107")
                    行データ += "," & dr("tb2_J304207")
                    行データ += "," & dr("tb2_J304707")
                    行データ += "," & dr("tb2_J304807")
                    行データ += "," & (Fix(Decimal.Parse(CStr(dr("tb2_J304407"))) * 10000) / 10000).ToString("0.0000")
                    行データ += "," & dr("tb2_J304507")

                    行データ += "," & dr("tb2_J3201")
                    行データ += "," & dr("tb2_J3202")
                    行データ += "," & dr("tb2_J3207")
                    行データ += "," & dr("tb2_J3208")
                    行データ += "," & dr("tb2_J3205")
                    行データ += "," & dr("tb2_J3211")
                    行データ += "," & dr("tb2_J3212")
                    行データ += "," & dr("tb2_J3217")
                    行データ += "," & dr("tb2_J3218")
                    行データ += "," & dr("tb2_J3215")
                    行データ += "," & dr("tb2_J4212")
                    行データ += "," & dr("tb2_J4217")
                    行データ += "," & dr("tb2_J4218")
                    行データ += "," & dr("tb2_J5211")
                    行データ += "," & dr("tb2_J5212")
                    行データ += "," & dr("tb2_J5217")
                    行データ += "," & dr("tb2_J5219")
                    行データ += "," & dr("tb2_J5215")
                    行データ += "," & dr("tb2_J5213")
                    行データ += "," & dr("tb2_J5218")
                    行データ += "," & dr("tb2_J5220")
                    行データ += "," & dr("tb2_J2191")
                    行データ += "," & dr("tb2_J3191")
                    行データ += "," & dr("tb2_J5191")
                    ' The assembled line is passed through CNM_CUT before being written. The
                    ' counter rises only after the write call returns, so a failed write is not
                    ' counted.
                    writer.WriteLine(CNM_CUT(行データ))
                    oPutCount = oPutCount + 1

                End While
            End If

            ' Closing here flushes the buffered output on the normal path. Clearing bOpen
            ' afterwards stops Finally from closing the writer a second time.
            writer.Close()
            bOpen = False

        Catch ex As Exception
            ' The original exception is kept as InnerException. The message gains the function
            ' name as a prefix, so a caller running several reports can see which one failed.
            Throw New Exception("JY06032CV " + ex.Message, ex)
        Finally

            ' Runs on both success and failure. On failure the writer has to be closed first,
            ' because the open stream still holds the file that may be deleted just below.
            If bOpen = True Then
                writer.Close()
            End If

            ' A file with no data lines is removed, whether the query was empty or failed before
            ' the first row. After a failure partway through, the lines already written stay in
            ' the file and are still added to JISCNT. And does not short-circuit, so File.Exists
            ' is evaluated even when rows were written.
            If oPutCount = 0 And System.IO.File.Exists(pPATH) = True Then
                '対象データが存在しない場合、CSVファイル削除
                System.IO.File.Delete(pPATH)
            Else
                '出力対象件数
                JISCNT = JISCNT + oPutCount
            End If

            ' dr stays Nothing if the query call itself threw, so this check avoids disposing a
            ' reader that was never returned. The reader is released only after the file work is
            ' done.
            If (dr Is Nothing) = False Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so True means the run finished. This includes
        ' the zero-row case, where the header-only file was deleted.
        JY06032CV = True

    End Function

End Class
