' Exports joined rows from JISY07001 and JISY07002 to a CSV file at pPATH, filtered by the NENDO
' value, the TCD value and either a single HCD or every HCD whose 保険者マスタ row has SEL=1. JY06002CV
' builds the SQL, writes one quoted header line, then streams each reader row into a
' comma-separated line. Dates go through GetWareki2, text fields are quoted with embedded quotes
' doubled, and ratio-like decimals are truncated to four places. Each data line passes through
' CNM_CUT before it is written. When no data row is written the file is deleted; otherwise the row
' count is added to the shared JISCNT counter.
Imports System.IO
Imports System.IO.Compression
Imports System.Web.UI
Imports System.Web
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms


Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes the CSV for one NENDO/TCD selection and returns True when it finishes. Callers see
    ''' either True or an exception wrapped with the method name, because the False assigned first
    ''' is replaced on success and never returned on failure. g選択 chooses the filter mode: 0 uses
    ''' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as the single HCD, and 1 ignores it and takes every HCD flagged SEL=1 in
    ''' 保険者マスタ. Any other value matches no rows, so the file is deleted and the method still returns
    ''' True.
    ''' </summary>
    Function JY06002CV(
             ByVal g選択 As Integer, ByVal pPATH As String,
             ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
             ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Stays Nothing until the query runs, so the Finally block checks it before disposing.
        Dim rdr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim strBuff As String = ""
        ' Tracks whether the writer still needs closing, so the normal path and the Finally block
        ' close it exactly once between them.
        Dim bIsOpend As Boolean = False
        ' Counts data rows written, excluding the header. The Finally block uses it to decide
        ' whether to delete the file or add to JISCNT.
        Dim iCount As Integer = 0

        ' Every column gets a tb1_/tb2_ alias, and the loop reads by alias, so SELECT order does
        ' not affect output order. The output order comes only from the append sequence in the
        ' loop, which must match the header order.
        sSQL = "SELECT "
        sSQL += " tb1.TCD As tb1_TCD"
        sSQL += ",tb1.NENDO As tb1_NENDO"
        sSQL += ",tb1.HCD As tb1_HCD"
        sSQL += ",tb1.J0011 As tb1_J0011"
        sSQL += ",tb1.J0012 As tb1_J0012"
        sSQL += ",tb1.J0015 As tb1_J0015"
        sSQL += ",tb1.J0019 As tb1_J0019"
        sSQL += ",tb1.J0022 As tb1_J0022"
        sSQL += ",tb1.J1212 As tb1_J1212"
        sSQL += ",tb1.J1217 As tb1_J1217"
        sSQL += ",tb1.J1218 As tb1_J1218"
        sSQL += ",tb1.J2021 As tb1_J2021"
        sSQL += ",tb1.J2031 As tb1_J2031"
        sSQL += ",tb1.J204001 As tb1_J204001"
        sSQL += ",tb1.J204101 As tb1_J204101"
        sSQL += ",tb1.J204201 As tb1_J204201"
        sSQL += ",tb1.J204701 As tb1_J204701"
        sSQL += ",tb1.J204801 As tb1_J204801"
        sSQL += ",tb1.J204401 As tb1_J204401"
        sSQL += ",tb1.J204501 As tb1_J204501"
        sSQL += ",tb1.J204002 As tb1_J204002"
        sSQL += ",tb1.J204102 As tb1_J204102"
        sSQL += ",tb1.J204202 As tb1_J204202"
        sSQL += ",tb1.J204702 As tb1_J204702"
        sSQL += ",tb1.J204802 As tb1_J204802"
        sSQL += ",tb1.J204402 As tb1_J204402"
        sSQL += ",tb1.J204502 As tb1_J204502"
        sSQL += ",tb1.J204003 As tb1_J204003"
        sSQL += ",tb1.J204103 As tb1_J204103"
        sSQL += ",tb1.J204203 As tb1_J204203"
        sSQL += ",tb1.J204703 As tb1_J204703"
        sSQL += ",tb1.J204803 As tb1_J204803"
        sSQL += ",tb1.J204403 As tb1_J204403"
        sSQL += ",tb1.J204503 As tb1_J204503"
        sSQL += ",tb1.J204004 As tb1_J204004"
        sSQL += ",tb1.J204104 As tb1_J204104"
        sSQL += ",tb1.J204204 As tb1_J204204"
        sSQL += ",tb1.J204704 As tb1_J204704"
        sSQL += ",tb1.J204804 As tb1_J204804"
        sSQL += ",tb1.J204404 As tb1_J204404"
        sSQL += ",tb1.J204504 As tb1_J204504"
        sSQL += ",tb1.J204005 As tb1_J204005"
        sSQL += ",tb1.J204105 As tb1_J204105"
        sSQL += ",tb1.J204205 As tb1_J204205"
        sSQL += ",tb1.J204705 As tb1_J204705"
        sSQL += ",tb1.J204805 As tb1_J204805"
        sSQL += ",tb1.J204405 As tb1_J204405"
        sSQL += ",tb1.J204505 As tb1_J204505"
        sSQL += ",tb1.J204006 As tb1_J204006"
        sSQL += ",tb1.J204106 As tb1_J204106"
        sSQL += ",tb1.J204206 As tb1_J204206"
        sSQL += ",tb1.J204706 As tb1_J204706"
        sSQL += ",tb1.J204806 As tb1_J204806"
        sSQL += ",tb1.J204406 As tb1_J204406"
        sSQL += ",tb1.J204506 As tb1_J204506"
        sSQL += ",tb1.J204007 As tb1_J204007"
        sSQL += ",tb1.J204107 As tb1_J204107"
        sSQL += ",tb1.J204207 As tb1_J204207"
        sSQL += ",tb1.J204707 As tb1_J204707"
        sSQL += ",tb1.J204807 As tb1_J204807"
        sSQL += ",tb1.J204407 As tb1_J204407"
        sSQL += ",tb1.J204507 As tb1_J204507"
        sSQL += ",tb1.J204008 As tb1_J204008"
        sSQL += ",tb1.J204108 As tb1_J204108"
        sSQL += ",tb1.J204208 As tb1_J204208"
        sSQL += ",tb1.J204708 As tb1_J204708"
        sSQL += ",tb1.J204808 As tb1_J204808"
        sSQL += ",tb1.J204408 As tb1_J204408"
        sSQL += ",tb1.J204508 As tb1_J204508"
        sSQL += ",tb1.J204009 As tb1_J204009"
        sSQL += ",tb1.J204109 As tb1_J204109"
        sSQL += ",tb1.J204209 As tb1_J204209"
        sSQL += ",tb1.J204709 As tb1_J204709"
        sSQL += ",tb1.J204809 As tb1_J204809"
        sSQL += ",tb1.J204409 As tb1_J204409"
        sSQL += ",tb1.J204509 As tb1_J204509"
        sSQL += ",tb1.J2201 As tb1_J2201"
        sSQL += ",tb1.J2202 As tb1_J2202"
        sSQL += ",tb1.J2207 As tb1_J2207"
        sSQL += ",tb1.J2208 As tb1_J2208"
        sSQL += ",tb1.J2205 As tb1_J2205"
        sSQL += ",tb1.J2211 As tb1_J2211"
        sSQL += ",tb1.J2212 As tb1_J2212"
        sSQL += ",tb1.J2217 As tb1_J2217"
        sSQL += ",tb1.J2218 As tb1_J2218"
        sSQL += ",tb1.J2215 As tb1_J2215"
        sSQL += ",tb1.J2221 As tb1_J2221"
        sSQL += ",tb2.J3021 As tb2_J3021"
        sSQL += ",tb2.J3031 As tb2_J3031"
        sSQL += ",tb2.J304001 As tb2_J304001"
        sSQL += ",tb2.J304101 As tb2_J304101"
        sSQL += ",tb2.J304201 As tb2_J304201"
        sSQL += ",tb2.J304701 As tb2_J304701"
        sSQL += ",tb2.J304801 As tb2_J304801"
        sSQL += ",tb2.J304401 As tb2_J304401"
        sSQL += ",tb2.J304501 As tb2_J304501"
        sSQL += ",tb2.J304002 As tb2_J304002"
        sSQL += ",tb2.J304102 As tb2_J304102"
        sSQL += ",tb2.J304202 As tb2_J304202"
        sSQL += ",tb2.J304702 As tb2_J304702"
        sSQL += ",tb2.J304802 As tb2_J304802"
        sSQL += ",tb2.J304402 As tb2_J304402"
        sSQL += ",tb2.J304502 As tb2_J304502"
        sSQL += ",tb2.J304003 As tb2_J304003"
        sSQL += ",tb2.J304103 As tb2_J304103"
        sSQL += ",tb2.J304203 As tb2_J304203"
        sSQL += ",tb2.J304703 As tb2_J304703"
        sSQL += ",tb2.J304803 As tb2_J304803"
        sSQL += ",tb2.J304403 As tb2_J304403"
        sSQL += ",tb2.J304503 As tb2_J304503"
        sSQL += ",tb2.J304004 As tb2_J304004"
        sSQL += ",tb2.J304104 As tb2_J304104"
        sSQL += ",tb2.J304204 As tb2_J304204"
        sSQL += ",tb2.J304704 As tb2_J304704"
        sSQL += ",tb2.J304804 As tb2_J304804"
        sSQL += ",tb2.J304404 As tb2_J304404"
        sSQL += ",tb2.J304504 As tb2_J304504"
        sSQL += ",tb2.J304005 As tb2_J304005"
        sSQL += ",tb2.J304105 As tb2_J304105"
        sSQL += ",tb2.J304205 As tb2_J304205"
        sSQL += ",tb2.J304705 As tb2_J304705"
        sSQL += ",tb2.J304805 As tb2_J304805"
        sSQL += ",tb2.J304405 As tb2_J304405"
        sSQL += ",tb2.J304505 As tb2_J304505"
        sSQL += ",tb2.J304006 As tb2_J304006"
        sSQL += ",tb2.J304106 As tb2_J304106"
        sSQL += ",tb2.J304206 As tb2_J304206"
        sSQL += ",tb2.J304706 As tb2_J304706"
        sSQL += ",tb2.J304806 As tb2_J304806"
        sSQL += ",tb2.J304406 As tb2_J304406"
        sSQL += ",tb2.J304506 As tb2_J304506"
        sSQL += ",tb2.J304007 As tb2_J304007"
        sSQL += ",tb2.J304107 As tb2_J304107"
        sSQL += ",tb2.J304207 As tb2_J304207"
        sSQL += ",tb2.J304707 As tb2_J304707"
        sSQL += ",tb2.J304807 As tb2_J304807"
        sSQL += ",tb2.J304407 As tb2_J304407"
        sSQL += ",tb2.J304507 As tb2_J304507"
        sSQL += ",tb2.J304008 As tb2_J304008"
        sSQL += ",tb2.J304108 As tb2_J304108"
        sSQL += ",tb2.J304208 As tb2_J304208"
        sSQL += ",tb2.J304708 As tb2_J304708"
        sSQL += ",tb2.J304808 As tb2_J304808"
        sSQL += ",tb2.J304408 As tb2_J304408"
        sSQL += ",tb2.J304508 As tb2_J304508"
        sSQL += ",tb2.J304009 As tb2_J304009"
        sSQL += ",tb2.J304109 As tb2_J304109"
        sSQL += ",tb2.J304209 As tb2_J304209"
        sSQL += ",tb2.J304709 As tb2_J304709"
        sSQL += ",tb2.J304809 As tb2_J304809"
        sSQL += ",tb2.J304409 As tb2_J304409"
        sSQL += ",tb2.J304509 As tb2_J304509"
        sSQL += ",tb2.J3201 As tb2_J3201"
        sSQL += ",tb2.J3202 As tb2_J3202"
        sSQL += ",tb2.J3207 As tb2_J3207"
        sSQL += ",tb2.J3208 As tb2_J3208"
        sSQL += ",tb2.J3205 As tb2_J3205"
        sSQL += ",tb2.J3211 As tb2_J3211"
        sSQL += ",tb2.J3212 As tb2_J3212"
        sSQL += ",tb2.J3217 As tb2_J3217"
        sSQL += ",tb2.J3218 As tb2_J3218"
        sSQL += ",tb2.J3215 As tb2_J3215"
        sSQL += ",tb2.J3221 As tb2_J3221"
        sSQL += ",tb2.J4212 As tb2_J4212"
        sSQL += ",tb2.J4217 As tb2_J4217"
        sSQL += ",tb2.J4218 As tb2_J4218"
        sSQL += ",tb2.J5211 As tb2_J5211"
        sSQL += ",tb2.J5212 As tb2_J5212"
        sSQL += ",tb2.J5217 As tb2_J5217"
        sSQL += ",tb2.J5219 As tb2_J5219"
        sSQL += ",tb2.J5215 As tb2_J5215"
        sSQL += ",tb2.J5213 As tb2_J5213"
        sSQL += ",tb2.J5218 As tb2_J5218"
        sSQL += ",tb2.J5220 As tb2_J5220"
        sSQL += ",tb2.J2191 As tb2_J2191"
        sSQL += ",tb2.J3191 As tb2_J3191"
        sSQL += ",tb2.J5191 As tb2_J5191"
        ' The inner join needs a matching JISY07002 row on NENDO, TCD and HCD. A JISY07001 row
        ' without its partner is left out of the export.
        sSQL += " from JISY07001 As tb1 "
        sSQL += " inner join JISY07002 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        ' NENDO is compared as a string literal, with single quotes doubled. For example, 20'X
        ' becomes '20''X'.
        sSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        ' Val keeps only the leading numeric part of the text. For example, "13" or "13abc" both
        ' give 13, and an empty string gives 0, which then has to match TCD=0.
        sSQL += " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        ' AND binds tighter than OR, so the condition reads ((HCD=x AND g選択=0) OR (SEL=1 AND
        ' g選択=1)). Because g選択 is spliced in as a constant, exactly one branch can be true for
        ' values 0 or 1.
        sSQL += " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "
        sSQL += " and  " & g選択 & "=0 or "
        ' The scalar subquery finds the 保険者マスタ row for the same TCD/HCD. If that row is missing,
        ' the subquery yields NULL, the comparison is not true, and the HCD is excluded in mode 1.
        sSQL += " (select SEL from 保険者マスタ where TCD=tb1.TCD "
        sSQL += " and  HCD=tb1.HCD)=1 "
        sSQL += " and  " & g選択 & "=1))"
        ' The numeric literals 001 and 299 are just 1 and 299, so HCD must fall in that range in
        ' both modes. A g選択=0 request for HCD 300 therefore returns nothing.
        sSQL += " and tb1.HCD between 001 and 299 "
        ' Both tables must carry DIV=01 (numerically 1). Changing only one side would drop rows
        ' through the join.
        sSQL += " and  tb1.DIV=01 "
        sSQL += " and  tb2.DIV=01 "
        ' NENDO is fixed by the WHERE clause, so rows effectively come out in ascending HCD order.
        sSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY06002CV = False

        ' Code page 932 is used instead of the default UTF-8, so the header and the Japanese text
        ' are written in that encoding.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened before the Try with append set to False, so an existing file at pPATH is
        ' overwritten. If this constructor throws, neither the Catch wrapper nor the Finally
        ' cleanup runs.
        Dim sw As New System.IO.StreamWriter(pPATH, False, enc)

        bIsOpend = True
        Try
            'タイトル作成
            strBuff = ""
            ' The header starts with three fixed columns (年度, 保険者番号, 保険者名), followed by one name
            ' per data field in exactly the order the loop appends them.
            strBuff += """年度"""
            strBuff += ",""保険者番号"""
            strBuff += ",""保険者名"""
            strBuff += ",""J0011"""
            ' J0012 is exported as a single formatted date, so its header carries the combined
            ' name J0012_13_14. J0019 below follows the same idea.
            strBuff += ",""J0012_13_14"""
            strBuff += ",""J0015"""
            strBuff += ",""J0019_20_21"""
            strBuff += ",""J0022"""
            strBuff += ",""J1212"""
            strBuff += ",""J1217"""
            strBuff += ",""J1218"""
            strBuff += ",""J2021"""
            strBuff += ",""J2031"""
            ' The nine repeated tb1 groups J2040NN…J2045NN are renamed by group number. Group NN
            ' gets base 2040+10*(NN-1), plus the digits 0,1,2,7,8,4,5. For example, group 03
            ' (J204003, J204103, …) is headed J2060, J2061, J2062, J2067, J2068, J2064, J2065.
            strBuff += ",""J2040"""
            strBuff += ",""J2041"""
            strBuff += ",""J2042"""
            strBuff += ",""J2047"""
            strBuff += ",""J2048"""
            strBuff += ",""J2044"""
            strBuff += ",""J2045"""
            strBuff += ",""J2050"""
            strBuff += ",""J2051"""
            strBuff += ",""J2052"""
            strBuff += ",""J2057"""
            strBuff += ",""J2058"""
            strBuff += ",""J2054"""
            strBuff += ",""J2055"""
            strBuff += ",""J2060"""
            strBuff += ",""J2061"""
            strBuff += ",""J2062"""
            strBuff += ",""J2067"""
            strBuff += ",""J2068"""
            strBuff += ",""J2064"""
            strBuff += ",""J2065"""
            strBuff += ",""J2070"""
            strBuff += ",""J2071"""
            strBuff += ",""J2072"""
            strBuff += ",""J2077"""
            strBuff += ",""J2078"""
            strBuff += ",""J2074"""
            strBuff += ",""J2075"""
            strBuff += ",""J2080"""
            strBuff += ",""J2081"""
            strBuff += ",""J2082"""
            strBuff += ",""J2087"""
            strBuff += ",""J2088"""
            strBuff += ",""J2084"""
            strBuff += ",""J2085"""
            strBuff += ",""J2090"""
            strBuff += ",""J2091"""
            strBuff += ",""J2092"""
            strBuff += ",""J2097"""
            strBuff += ",""J2098"""
            strBuff += ",""J2094"""
            strBuff += ",""J2095"""
            strBuff += ",""J2100"""
            strBuff += ",""J2101"""
            strBuff += ",""J2102"""
            strBuff += ",""J2107"""
            strBuff += ",""J2108"""
            strBuff += ",""J2104"""
            strBuff += ",""J2105"""
            strBuff += ",""J2110"""
            strBuff += ",""J2111"""
            strBuff += ",""J2112"""
            strBuff += ",""J2117"""
            strBuff += ",""J2118"""
            strBuff += ",""J2114"""
            strBuff += ",""J2115"""
            strBuff += ",""J2120"""
            strBuff += ",""J2121"""
            strBuff += ",""J2122"""
            strBuff += ",""J2127"""
            strBuff += ",""J2128"""
            strBuff += ",""J2124"""
            strBuff += ",""J2125"""
            strBuff += ",""J2201"""
            strBuff += ",""J2202"""
            strBuff += ",""J2207"""
            strBuff += ",""J2208"""
            strBuff += ",""J2205"""
            strBuff += ",""J2211"""
            strBuff += ",""J2212"""
            strBuff += ",""J2217"""
            strBuff += ",""J2218"""
            strBuff += ",""J2215"""
            strBuff += ",""J2221"""
            strBuff += ",""J3021"""
            strBuff += ",""J3031"""
            ' The tb2 J3040NN…J3045NN groups use the same renaming from base 3040. For example,
            ' group 02 becomes J3050 through J3055 in the 0,1,2,7,8,4,5 order.
            strBuff += ",""J3040"""
            strBuff += ",""J3041"""
            strBuff += ",""J3042"""
            strBuff += ",""J3047"""
            strBuff += ",""J3048"""
            strBuff += ",""J3044"""
            strBuff += ",""J3045"""
            strBuff += ",""J3050"""
            strBuff += ",""J3051"""
            strBuff += ",""J3052"""
            strBuff += ",""J3057"""
            strBuff += ",""J3058"""
            strBuff += ",""J3054"""
            strBuff += ",""J3055"""
            strBuff += ",""J3060"""
            strBuff += ",""J3061"""
            strBuff += ",""J3062"""
            strBuff += ",""J3067"""
            strBuff += ",""J3068"""
            strBuff += ",""J3064"""
            strBuff += ",""J3065"""
            strBuff += ",""J3070"""
            strBuff += ",""J3071"""
            strBuff += ",""J3072"""
            strBuff += ",""J3077"""
            strBuff += ",""J3078"""
            strBuff += ",""J3074"""
            strBuff += ",""J3075"""
            strBuff += ",""J3080"""
            strBuff += ",""J3081"""
            strBuff += ",""J3082"""
            strBuff += ",""J3087"""
            strBuff += ",""J3088"""
            strBuff += ",""J3084"""
            strBuff += ",""J3085"""
            strBuff += ",""J3090"""
            strBuff += ",""J3091"""
            strBuff += ",""J3092"""
            strBuff += ",""J3097"""
            strBuff += ",""J3098"""
            strBuff += ",""J3094"""
            strBuff += ",""J3095"""
            strBuff += ",""J3100"""
            strBuff += ",""J3101"""
            strBuff += ",""J3102"""
            strBuff += ",""J3107"""
            strBuff += ",""J3108"""
            strBuff += ",""J3104"""
            strBuff += ",""J3105"""
            strBuff += ",""J3110"""
            strBuff += ",""J3111"""
            strBuff += ",""J3112"""
            strBuff += ",""J3117"""
            strBuff += ",""J3118"""
            strBuff += ",""J3114"""
            strBuff += ",""J3115"""
            strBuff += ",""J3120"""
            strBuff += ",""J3121"""
            strBuff += ",""J3122"""
            strBuff += ",""J3127"""
            strBuff += ",""J3128"""
            strBuff += ",""J3124"""
            strBuff += ",""J3125"""
            strBuff += ",""J3201"""
            strBuff += ",""J3202"""
            strBuff += ",""J3207"""
            strBuff += ",""J3208"""
            strBuff += ",""J3205"""
            strBuff += ",""J3211"""
            strBuff += ",""J3212"""
            strBuff += ",""J3217"""
            strBuff += ",""J3218"""
            strBuff += ",""J3215"""
            strBuff += ",""J3221"""
            strBuff += ",""J4212"""
            strBuff += ",""J4217"""
            strBuff += ",""J4218"""
            strBuff += ",""J5211"""
            strBuff += ",""J5212"""
            strBuff += ",""J5217"""
            strBuff += ",""J5219"""
            strBuff += ",""J5215"""
            strBuff += ",""J5213"""
            strBuff += ",""J5218"""
            strBuff += ",""J5220"""
            strBuff += ",""J2191"""
            strBuff += ",""J3191"""
            strBuff += ",""J5191"""

            '書き込み
            sw.WriteLine(strBuff)

            ' The reader is created only after the header has been written. A failing query
            ' therefore still leaves a header-only file, which the Finally block deletes because
            ' iCount is 0.
            rdr = DBJ.ExecuteSql2(sSQL, -1)
            ' With no rows the loop is skipped, and the Finally block removes the file.
            If rdr.HasRows Then
                While rdr.Read
                    '変数初期化
                    strBuff = ""

                    ' NENDO is formatted with the pattern ggJJ年度 and wrapped in double quotes.
                    strBuff += """" & GetWareki2(rdr("tb1_NENDO"), "ggJJ年度") & """"
                    ' The HCD is zero-padded to three digits. For example, 7 becomes "007" and 123
                    ' stays "123".
                    strBuff += "," & Val(rdr("tb1_HCD")).ToString("000")

                    ' The name is looked up in 保険者マスタ by the row's TCD and HCD, and the lookup
                    ' runs twice with the same arguments. A non-empty result is quoted with inner
                    ' quotes doubled, so ab"c becomes "ab""c". An empty result leaves the field
                    ' empty and unquoted.
                    strBuff += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & rdr("tb1_TCD") & " AND " & "HCD" & "=" & rdr("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & rdr("tb1_TCD") & " AND " & "HCD" & "=" & rdr("tb1_HCD")), """", """""") & """", "")

                    ' Plain numeric fields are appended as their default string form, with no
                    ' quoting or formatting.
                    strBuff += "," & rdr("tb1_J0011")

                    ' A non-null J0012 is written as a quoted, formatted date using the
                    ' ggJJ年ZM月ZD日 pattern.
                    If Not IsDBNull(rdr("tb1_J0012")) Then
                        strBuff += ",""" & GetWareki2(rdr("tb1_J0012"), "ggJJ年ZM月ZD日") & """"
                    Else
                        ' A null date becomes a fixed blank-date placeholder instead of an empty
                        ' field, so the column keeps its date shape.
                        strBuff += ",""　　  年  月  日"""
                    End If

                    strBuff += "," & rdr("tb1_J0015")

                    ' J0019 is handled like J0012: a quoted formatted date when present, otherwise
                    ' the same placeholder.
                    If Not IsDBNull(rdr("tb1_J0019")) Then
                        strBuff += ",""" & GetWareki2(rdr("tb1_J0019"), "ggJJ年ZM月ZD日") & """"
                    Else
                        strBuff += ",""　　  年  月  日"""
                    End If

                    strBuff += "," & rdr("tb1_J0022")
                    strBuff += "," & rdr("tb1_J1212")
                    strBuff += "," & rdr("tb1_J1217")
                    strBuff += "," & rdr("tb1_J1218")
                    strBuff += "," & rdr("tb1_J2021")
                    strBuff += "," & rdr("tb1_J2031")
                    ' The first field of each J2040NN group is treated as text. When non-empty it
                    ' is quoted with embedded quotes doubled; when empty it becomes an empty
                    ' unquoted field.
                    strBuff += "," & If(rdr("tb1_J204001") <> "", """" & Replace(rdr("tb1_J204001"), """", """""") & """", "")
                    strBuff += "," & rdr("tb1_J204101")
                    strBuff += "," & rdr("tb1_J204201")
                    strBuff += "," & rdr("tb1_J204701")
                    strBuff += "," & rdr("tb1_J204801")
                    ' The J2044NN value is parsed as Decimal and truncated, not rounded, to four
                    ' places. For example, 1.23456 × 10000 = 12345.6, Fix gives 12345, and /10000
                    ' gives "1.2345". Fix also moves negatives toward zero, so -1.23456 gives
                    ' "-1.2345". A value with fewer places is padded, so 0.5 gives "0.5000".
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb1_J204401"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb1_J204501")
                    strBuff += "," & If(rdr("tb1_J204002") <> "", """" & Replace(rdr("tb1_J204002"), """", """""") & """", "")
                    strBuff += "," & rdr("tb1_J204102")
                    strBuff += "," & rdr("tb1_J204202")
                    strBuff += "," & rdr("tb1_J204702")
                    strBuff += "," & rdr("tb1_J204802")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb1_J204402"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb1_J204502")
                    strBuff += "," & If(rdr("tb1_J204003") <> "", """" & Replace(rdr("tb1_J204003"), """", """""") & """", "")
                    strBuff += "," & rdr("tb1_J204103")
                    strBuff += "," & rdr("tb1_J204203")
                    strBuff += "," & rdr("tb1_J204703")
                    strBuff += "," & rdr("tb1_J204803")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb1_J204403"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb1_J204503")
                    strBuff += "," & If(rdr("tb1_J204004") <> "", """" & Replace(rdr("tb1_J204004"), """", """""") & """", "")
                    strBuff += "," & rdr("tb1_J204104")
                    strBuff += "," & rdr("tb1_J204204")
                    strBuff += "," & rdr("tb1_J204704")
                    strBuff += "," & rdr("tb1_J204804")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb1_J204404"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb1_J204504")
                    strBuff += "," & If(rdr("tb1_J204005") <> "", """" & Replace(rdr("tb1_J204005"), """", """""") & """", "")
                    strBuff += "," & rdr("tb1_J204105")
                    strBuff += "," & rdr("tb1_J204205")
                    strBuff += "," & rdr("tb1_J204705")
                    strBuff += "," & rdr("tb1_J204805")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb1_J204405"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb1_J204505")
                    strBuff += "," & If(rdr("tb1_J204006") <> "", """" & Replace(rdr("tb1_J204006"), """", """""") & """", "")
                    strBuff += "," & rdr("tb1_J204106")
                    strBuff += "," & rdr("tb1_J204206")
                    strBuff += "," & rdr("tb1_J204706")
                    strBuff += "," & rdr("tb1_J204806")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb1_J204406"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb1_J204506")
                    strBuff += "," & If(rdr("tb1_J204007") <> "", """" & Replace(rdr("tb1_J204007"), """", """""") & """", "")
                    strBuff += "," & rdr("tb1_J204107")
                    strBuff += "," & rdr("tb1_J204207")
                    strBuff += "," & rdr("tb1_J204707")
                    strBuff += "," & rdr("tb1_J204807")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb1_J204407"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb1_J204507")
                    strBuff += "," & If(rdr("tb1_J204008") <> "", """" & Replace(rdr("tb1_J204008"), """", """""") & """", "")
                    strBuff += "," & rdr("tb1_J204108")
                    strBuff += "," & rdr("tb1_J204208")
                    strBuff += "," & rdr("tb1_J204708")
                    strBuff += "," & rdr("tb1_J204808")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb1_J204408"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb1_J204508")
                    strBuff += "," & If(rdr("tb1_J204009") <> "", """" & Replace(rdr("tb1_J204009"), """", """""") & """", "")
                    strBuff += "," & rdr("tb1_J204109")
                    strBuff += "," & rdr("tb1_J204209")
                    strBuff += "," & rdr("tb1_J204709")
                    strBuff += "," & rdr("tb1_J204809")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb1_J204409"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb1_J204509")
                    ' The tb1 J22xx fields follow the last group and are written raw, in header
                    ' order J2201 through J2221.
                    strBuff += "," & rdr("tb1_J2201")
                    strBuff += "," & rdr("tb1_J2202")
                    strBuff += "," & rdr("tb1_J2207")
                    strBuff += "," & rdr("tb1_J2208")
                    strBuff += "," & rdr("tb1_J2205")
                    strBuff += "," & rdr("tb1_J2211")
                    strBuff += "," & rdr("tb1_J2212")
                    strBuff += "," & rdr("tb1_J2217")
                    strBuff += "," & rdr("tb1_J2218")
                    strBuff += "," & rdr("tb1_J2215")
                    strBuff += "," & rdr("tb1_J2221")
                    ' The tb2 columns begin here and follow the header's J3021 onward order. They
                    ' reuse the same quoting and truncation rules as the tb1 groups.
                    strBuff += "," & rdr("tb2_J3021")
                    strBuff += "," & rdr("tb2_J3031")
                    ' The first field of each J3040NN group is quoted with doubled inner quotes
                    ' when non-empty, the same way as on the tb1 side.
                    strBuff += "," & If(rdr("tb2_J304001") <> "", """" & Replace(rdr("tb2_J304001"), """", """""") & """", "")
                    strBuff += "," & rdr("tb2_J304101")
                    strBuff += "," & rdr("tb2_J304201")
                    strBuff += "," & rdr("tb2_J304701")
                    strBuff += "," & rdr("tb2_J304801")
                    ' The four-place truncation matches the J2044NN handling. For example, 0.99999
                    ' becomes 9999.9, then 9999, then "0.9999".
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb2_J304401"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb2_J304501")
                    strBuff += "," & If(rdr("tb2_J304002") <> "", """" & Replace(rdr("tb2_J304002"), """", """""") & """", "")
                    strBuff += "," & rdr("tb2_J304102")
                    strBuff += "," & rdr("tb2_J304202")
                    strBuff += "," & rdr("tb2_J304702")
                    strBuff += "," & rdr("tb2_J304802")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb2_J304402"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb2_J304502")
                    strBuff += "," & If(rdr("tb2_J304003") <> "", """" & Replace(rdr("tb2_J304003"), """", """""") & """", "")
                    strBuff += "," & rdr("tb2_J304103")
                    strBuff += "," & rdr("tb2_J304203")
                    strBuff += "," & rdr("tb2_J304703")
                    strBuff += "," & rdr("tb2_J304803")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb2_J304403"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb2_J304503")
                    strBuff += "," & If(rdr("tb2_J304004") <> "", """" & Replace(rdr("tb2_J304004"), """", """""") & """", "")
                    strBuff += "," & rdr("tb2_J304104")
                    strBuff += "," & rdr("tb2_J304204")
                    strBuff += "," & rdr("tb2_J304704")
                    strBuff += "," & rdr("tb2_J304804")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb2_J304404"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb2_J304504")
                    strBuff += "," & If(rdr("tb2_J304005") <> "", """" & Replace(rdr("tb2_J304005"), """", """""") & """", "")
                    strBuff += "," & rdr("tb2_J304105")
                    strBuff += "," & rdr("tb2_J304205")
                    strBuff += "," & rdr("tb2_J304705")
                    strBuff += "," & rdr("tb2_J304805")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb2_J304405"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb2_J304505")
                    strBuff += "," & If(rdr("tb2_J304006") <> "", """" & Replace(rdr("tb2_J304006"), """", """""") & """", "")
                    strBuff += "," & rdr("tb2_J304106")
                    strBuff += "," & rdr("tb2_J304206")
                    strBuff += "," & rdr("tb2_J304706")
                    strBuff += "," & rdr("tb2_J304806")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb2_J304406"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb2_J304506")
                    strBuff += "," & If(rdr("tb2_J304007") <> "", """" & Replace(rdr("tb2_J304007"), """", """""") & """", "")
                    strBuff += "," & rdr("tb2_J304107")
                    strBuff += "," & rdr("tb2_J304207")
                    strBuff += "," & rdr("tb2_J304707")
                    strBuff += "," & rdr("tb2_J304807")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb2_J304407"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb2_J304507")
                    strBuff += "," & If(rdr("tb2_J304008") <> "", """" & Replace(rdr("tb2_J304008"), """", """""") & """", "")
                    strBuff += "," & rdr("tb2_J304108")
                    strBuff += "," & rdr("tb2_J304208")
                    strBuff += "," & rdr("tb2_J304708")
                    strBuff += "," & rdr("tb2_J304808")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb2_J304408"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb2_J304508")
                    strBuff += "," & If(rdr("tb2_J304009") <> "", """" & Replace(rdr("tb2_J304009"), """", """""") & """", "")
                    strBuff += "," & rdr("tb2_J304109")
                    strBuff += "," & rdr("tb2_J304209")
                    strBuff += "," & rdr("tb2_J304709")
                    strBuff += "," & rdr("tb2_J304809")
                    strBuff += "," & (Fix(Decimal.Parse(CStr(rdr("tb2_J304409"))) * 10000) / 10000).ToString("0.0000")
                    strBuff += "," & rdr("tb2_J304509")
                    ' The tb2 J32xx, J42xx and J52xx fields are written raw, in the header's
                    ' order.
                    strBuff += "," & rdr("tb2_J3201")
                    strBuff += "," & rdr("tb2_J3202")
                    strBuff += "," & rdr("tb2_J3207")
                    strBuff += "," & rdr("tb2_J3208")
                    strBuff += "," & rdr("tb2_J3205")
                    strBuff += "," & rdr("tb2_J3211")
                    strBuff += "," & rdr("tb2_J3212")
                    strBuff += "," & rdr("tb2_J3217")
                    strBuff += "," & rdr("tb2_J3218")
                    strBuff += "," & rdr("tb2_J3215")
                    strBuff += "," & rdr("tb2_J3221")
                    strBuff += "," & rdr("tb2_J4212")
                    strBuff += "," & rdr("tb2_J4217")
                    strBuff += "," & rdr("tb2_J4218")
                    strBuff += "," & rdr("tb2_J5211")
                    strBuff += "," & rdr("tb2_J5212")
                    strBuff += "," & rdr("tb2_J5217")
                    strBuff += "," & rdr("tb2_J5219")
                    strBuff += "," & rdr("tb2_J5215")
                    strBuff += "," & rdr("tb2_J5213")
                    strBuff += "," & rdr("tb2_J5218")
                    strBuff += "," & rdr("tb2_J5220")
                    ' The trailing J2191, J3191 and J5191 fields come from tb2 even though two of
                    ' them share number ranges with tb1 names. They must stay last to line up with
                    ' the final three header names.
                    strBuff += "," & rdr("tb2_J2191")
                    strBuff += "," & rdr("tb2_J3191")
                    strBuff += "," & rdr("tb2_J5191")

                    '書き込み
                    sw.WriteLine(CNM_CUT(strBuff))

                    ' Counted only after the line has been written, so a row that throws midway is
                    ' not counted.
                    iCount += 1

                End While
            End If
            ' Closing here on success flushes the file, and clearing the flag stops Finally from
            ' closing it again.
            sw.Close()
            bIsOpend = False

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name for logs.
            Throw New Exception("JY06002CV " & ex.Message, ex)

        Finally
            ' Reached only when the Try body threw before the normal close. Closing here releases
            ' the file so the delete below can succeed.
            If bIsOpend Then
                sw.Close()
            End If

            ' This runs on success and failure alike. With zero rows, the header-only file is
            ' removed. Otherwise the file is kept and the count is added, even when an exception
            ' stopped the loop after some rows were written.
            If iCount = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is not reset here, so successive exports add to a running total.
                JISCNT = JISCNT + iCount
            End If


            ' Only the reader is disposed; nothing else opened through DBJ is released in this
            ' method.
            If Not rdr Is Nothing Then
                rdr.Dispose()
            End If

        End Try
        ' Reached only when the Try completed, because the Catch always rethrows.
        JY06002CV = True
    End Function

End Class
