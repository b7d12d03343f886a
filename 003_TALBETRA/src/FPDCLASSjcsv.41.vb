' Exports one CSV file per call from two tables joined on year, TCD and HCD, and writes it in code
' page 932 (Shift_JIS). JY060122CV builds a single SELECT and writes a quoted header row. It then
' reads each joined row and turns it into one comma-separated line: text columns are quoted,
' selected decimal columns are truncated to four places, and a name is looked up in 保険者マスタ.
' Written rows are counted; a file with no rows is deleted, and otherwise the count is added to
' the shared JISCNT counter. A failure after the writer is open is rethrown with the method name
' prefixed, once the writer and reader have been closed.
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True whenever it returns normally, because the Catch below always rethrows; the
    ''' False assigned earlier never reaches a caller. g選択 selects the HCD filter. With 0, only the
    ''' HCD given in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1, every HCD whose 保険者マスタ SEL is 1 is kept and
    ''' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored. Any other value matches no row, so the file ends up deleted. pPATH
    ''' is overwritten, not appended to.
    ''' </summary>
    Public Function JY060122CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strDATA As String = ""
        ' Tells the Finally block whether the writer still needs closing. It is set once the
        ' StreamWriter exists and cleared right after the normal Close, so Finally closes the file
        ' only on the exception path.
        Dim bolCsvOPEN As Boolean = False
        ' Counts the data rows written, excluding the header. The Finally block uses it to decide
        ' whether to delete the file and as the amount added to JISCNT.
        Dim intRECP As Integer = 0
        '//////////////////////////////////////////////////////////////////
        'SQL作成
        strSQL = "SELECT "
        ' Every column gets a tb1_ or tb2_ alias, so columns with the same name in the two joined
        ' tables can be read by distinct names below. Each alias must match the dbReader key used
        ' in the loop. Values are read by name, so select order need not follow CSV order. The
        ' list holds 166 columns: 3 keys, 74 tb1 values and 89 tb2 values.
        strSQL += " tb1.TCD As tb1_TCD"
        strSQL += ",tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.HCD As tb1_HCD"
        strSQL += ",tb1.J2021 As tb1_J2021"
        strSQL += ",tb1.J2321 As tb1_J2321"
        strSQL += ",tb1.J2621 As tb1_J2621"
        strSQL += ",tb1.J2031 As tb1_J2031"
        strSQL += ",tb1.J2331 As tb1_J2331"
        strSQL += ",tb1.J2631 As tb1_J2631"
        ' Seven groups follow, with suffixes 01 to 07 and eight columns each. In every group the
        ' J2040xx column is written as quoted text, the J2044xx column as a four-decimal truncated
        ' number, and the other six unchanged.
        strSQL += ",tb1.J204001 As tb1_J204001"
        strSQL += ",tb1.J204401 As tb1_J204401"
        strSQL += ",tb1.J204101 As tb1_J204101"
        strSQL += ",tb1.J204501 As tb1_J204501"
        strSQL += ",tb1.J234101 As tb1_J234101"
        strSQL += ",tb1.J234501 As tb1_J234501"
        strSQL += ",tb1.J264101 As tb1_J264101"
        strSQL += ",tb1.J264501 As tb1_J264501"
        strSQL += ",tb1.J204002 As tb1_J204002"
        strSQL += ",tb1.J204402 As tb1_J204402"
        strSQL += ",tb1.J204102 As tb1_J204102"
        strSQL += ",tb1.J204502 As tb1_J204502"
        strSQL += ",tb1.J234102 As tb1_J234102"
        strSQL += ",tb1.J234502 As tb1_J234502"
        strSQL += ",tb1.J264102 As tb1_J264102"
        strSQL += ",tb1.J264502 As tb1_J264502"
        strSQL += ",tb1.J204003 As tb1_J204003"
        strSQL += ",tb1.J204403 As tb1_J204403"
        strSQL += ",tb1.J204103 As tb1_J204103"
        strSQL += ",tb1.J204503 As tb1_J204503"
        strSQL += ",tb1.J234103 As tb1_J234103"
        strSQL += ",tb1.J234503 As tb1_J234503"
        strSQL += ",tb1.J264103 As tb1_J264103"
        strSQL += ",tb1.J264503 As tb1_J264503"
        strSQL += ",tb1.J204004 As tb1_J204004"
        strSQL += ",tb1.J204404 As tb1_J204404"
        strSQL += ",tb1.J204104 As tb1_J204104"
        strSQL += ",tb1.J204504 As tb1_J204504"
        strSQL += ",tb1.J234104 As tb1_J234104"
        strSQL += ",tb1.J234504 As tb1_J234504"
        strSQL += ",tb1.J264104 As tb1_J264104"
        strSQL += ",tb1.J264504 As tb1_J264504"
        strSQL += ",tb1.J204005 As tb1_J204005"
        strSQL += ",tb1.J204405 As tb1_J204405"
        strSQL += ",tb1.J204105 As tb1_J204105"
        strSQL += ",tb1.J204505 As tb1_J204505"
        strSQL += ",tb1.J234105 As tb1_J234105"
        strSQL += ",tb1.J234505 As tb1_J234505"
        strSQL += ",tb1.J264105 As tb1_J264105"
        strSQL += ",tb1.J264505 As tb1_J264505"
        strSQL += ",tb1.J204006 As tb1_J204006"
        strSQL += ",tb1.J204406 As tb1_J204406"
        strSQL += ",tb1.J204106 As tb1_J204106"
        strSQL += ",tb1.J204506 As tb1_J204506"
        strSQL += ",tb1.J234106 As tb1_J234106"
        strSQL += ",tb1.J234506 As tb1_J234506"
        strSQL += ",tb1.J264106 As tb1_J264106"
        strSQL += ",tb1.J264506 As tb1_J264506"
        strSQL += ",tb1.J204007 As tb1_J204007"
        strSQL += ",tb1.J204407 As tb1_J204407"
        strSQL += ",tb1.J204107 As tb1_J204107"
        strSQL += ",tb1.J204507 As tb1_J204507"
        strSQL += ",tb1.J234107 As tb1_J234107"
        strSQL += ",tb1.J234507 As tb1_J234507"
        strSQL += ",tb1.J264107 As tb1_J264107"
        strSQL += ",tb1.J264507 As tb1_J264507"
        strSQL += ",tb1.J2201 As tb1_J2201"
        strSQL += ",tb1.J2205 As tb1_J2205"
        strSQL += ",tb1.J2501 As tb1_J2501"
        strSQL += ",tb1.J2505 As tb1_J2505"
        strSQL += ",tb1.J2801 As tb1_J2801"
        strSQL += ",tb1.J2805 As tb1_J2805"
        strSQL += ",tb1.J2211 As tb1_J2211"
        strSQL += ",tb1.J2215 As tb1_J2215"
        strSQL += ",tb1.J2511 As tb1_J2511"
        strSQL += ",tb1.J2515 As tb1_J2515"
        strSQL += ",tb1.J2811 As tb1_J2811"
        strSQL += ",tb1.J2815 As tb1_J2815"
        ' The tb2 columns start here. They supply 89 output fields, including J2191, J2491 and
        ' J2791, which are read from tb2 even though they carry the J2 prefix.
        strSQL += ",tb2.J3021 As tb2_J3021"
        strSQL += ",tb2.J3321 As tb2_J3321"
        strSQL += ",tb2.J3621 As tb2_J3621"
        strSQL += ",tb2.J3031 As tb2_J3031"
        strSQL += ",tb2.J3331 As tb2_J3331"
        strSQL += ",tb2.J3631 As tb2_J3631"
        strSQL += ",tb2.J304001 As tb2_J304001"
        strSQL += ",tb2.J304401 As tb2_J304401"
        strSQL += ",tb2.J304101 As tb2_J304101"
        strSQL += ",tb2.J304501 As tb2_J304501"
        strSQL += ",tb2.J334101 As tb2_J334101"
        strSQL += ",tb2.J334501 As tb2_J334501"
        strSQL += ",tb2.J364101 As tb2_J364101"
        strSQL += ",tb2.J364501 As tb2_J364501"
        strSQL += ",tb2.J304002 As tb2_J304002"
        strSQL += ",tb2.J304402 As tb2_J304402"
        strSQL += ",tb2.J304102 As tb2_J304102"
        strSQL += ",tb2.J304502 As tb2_J304502"
        strSQL += ",tb2.J334102 As tb2_J334102"
        strSQL += ",tb2.J334502 As tb2_J334502"
        strSQL += ",tb2.J364102 As tb2_J364102"
        strSQL += ",tb2.J364502 As tb2_J364502"
        strSQL += ",tb2.J304003 As tb2_J304003"
        strSQL += ",tb2.J304403 As tb2_J304403"
        strSQL += ",tb2.J304103 As tb2_J304103"
        strSQL += ",tb2.J304503 As tb2_J304503"
        strSQL += ",tb2.J334103 As tb2_J334103"
        strSQL += ",tb2.J334503 As tb2_J334503"
        strSQL += ",tb2.J364103 As tb2_J364103"
        strSQL += ",tb2.J364503 As tb2_J364503"
        strSQL += ",tb2.J304004 As tb2_J304004"
        strSQL += ",tb2.J304404 As tb2_J304404"
        strSQL += ",tb2.J304104 As tb2_J304104"
        strSQL += ",tb2.J304504 As tb2_J304504"
        strSQL += ",tb2.J334104 As tb2_J334104"
        strSQL += ",tb2.J334504 As tb2_J334504"
        strSQL += ",tb2.J364104 As tb2_J364104"
        strSQL += ",tb2.J364504 As tb2_J364504"
        strSQL += ",tb2.J304005 As tb2_J304005"
        strSQL += ",tb2.J304405 As tb2_J304405"
        strSQL += ",tb2.J304105 As tb2_J304105"
        strSQL += ",tb2.J304505 As tb2_J304505"
        strSQL += ",tb2.J334105 As tb2_J334105"
        strSQL += ",tb2.J334505 As tb2_J334505"
        strSQL += ",tb2.J364105 As tb2_J364105"
        strSQL += ",tb2.J364505 As tb2_J364505"
        strSQL += ",tb2.J304006 As tb2_J304006"
        strSQL += ",tb2.J304406 As tb2_J304406"
        strSQL += ",tb2.J304106 As tb2_J304106"
        strSQL += ",tb2.J304506 As tb2_J304506"
        strSQL += ",tb2.J334106 As tb2_J334106"
        strSQL += ",tb2.J334506 As tb2_J334506"
        strSQL += ",tb2.J364106 As tb2_J364106"
        strSQL += ",tb2.J364506 As tb2_J364506"
        strSQL += ",tb2.J304007 As tb2_J304007"
        strSQL += ",tb2.J304407 As tb2_J304407"
        strSQL += ",tb2.J304107 As tb2_J304107"
        strSQL += ",tb2.J304507 As tb2_J304507"
        strSQL += ",tb2.J334107 As tb2_J334107"
        strSQL += ",tb2.J334507 As tb2_J334507"
        strSQL += ",tb2.J364107 As tb2_J364107"
        strSQL += ",tb2.J364507 As tb2_J364507"
        strSQL += ",tb2.J3201 As tb2_J3201"
        strSQL += ",tb2.J3205 As tb2_J3205"
        strSQL += ",tb2.J3501 As tb2_J3501"
        strSQL += ",tb2.J3505 As tb2_J3505"
        strSQL += ",tb2.J3801 As tb2_J3801"
        strSQL += ",tb2.J3805 As tb2_J3805"
        strSQL += ",tb2.J3211 As tb2_J3211"
        strSQL += ",tb2.J3215 As tb2_J3215"
        strSQL += ",tb2.J3511 As tb2_J3511"
        strSQL += ",tb2.J3515 As tb2_J3515"
        strSQL += ",tb2.J3811 As tb2_J3811"
        strSQL += ",tb2.J3815 As tb2_J3815"
        strSQL += ",tb2.J5211 As tb2_J5211"
        strSQL += ",tb2.J5215 As tb2_J5215"
        strSQL += ",tb2.J5511 As tb2_J5511"
        strSQL += ",tb2.J5515 As tb2_J5515"
        strSQL += ",tb2.J5811 As tb2_J5811"
        strSQL += ",tb2.J5815 As tb2_J5815"
        strSQL += ",tb2.J2191 As tb2_J2191"
        strSQL += ",tb2.J3191 As tb2_J3191"
        strSQL += ",tb2.J5191 As tb2_J5191"
        strSQL += ",tb2.J2491 As tb2_J2491"
        strSQL += ",tb2.J3491 As tb2_J3491"
        strSQL += ",tb2.J5491 As tb2_J5491"
        strSQL += ",tb2.J2791 As tb2_J2791"
        strSQL += ",tb2.J3791 As tb2_J3791"
        strSQL += ",tb2.J5791 As tb2_J5791"

        strSQL += " from JISY07011 As tb1 "
        ' Inner join, so a year/TCD/HCD key found in only one of the two tables produces no output
        ' row.
        strSQL += " inner join JISY07012 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"

        ' AND binds tighter than OR, so the middle test reads (HCD = given AND g選択 = 0) OR (SEL =
        ' 1 AND g選択 = 1). g選択 is spliced in as a literal: with 1 the text becomes "1=0 or (...)=1
        ' and 1=1", so only the SEL test decides. A TCD/HCD with no 保険者マスタ row gives NULL, which
        ' is not 1, so that row is dropped in mode 1. NENDO has quotes doubled, and TCD/HCD pass
        ' through Val, so a non-numeric or empty value becomes 0.
        strSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                  " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                  " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
                  " and  " & g選択 & "=0 or " & _
                  " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                  " and  HCD=tb1.HCD)=1 " & _
                  " and  " & g選択 & "=1))" & _
                  " and tb1.HCD between 300 and 887 " & _
                  " and  tb1.DIV=08 " & _
                  " and  tb2.DIV=08 "

        ' The WHERE fixes NENDO to one value, so rows come out in ascending HCD order within
        ' 300–887.
        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The result starts as False and is only ever replaced by True at the end; an error leaves
        ' through the rethrow instead.
        JY060122CV = False


        'エンコーディングの取得
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        'ファイル書き込み
        Dim writer As New System.IO.StreamWriter(pPATH, False, enc)
        ' The writer is created before the Try. If opening pPATH fails, that exception propagates
        ' unwrapped and the Finally cleanup does not run. The False passed to the constructor
        ' truncates any existing file. From here on, the flag makes sure the file is closed
        ' whatever fails later.
        bolCsvOPEN = True
        '//////////////////////////////////////////////////////////////////

        Try
            ' The header row has 166 quoted titles: three Japanese labels followed by 163 value
            ' titles, in exactly the order the loop appends values. Adding or moving a column
            ' means changing the SELECT, this header and the loop together, or titles and values
            ' drift apart.
            strDATA = ""
            '////////////////////////////////////////////////
            '列のタイトルを作成
            '*****************************************************************
            '項目名
            strDATA += """年度"""
            strDATA += ",""保険者番号"""
            strDATA += ",""保険者名"""
            strDATA += ",""J2021"""
            strDATA += ",""J2321"""
            strDATA += ",""J2621"""
            strDATA += ",""J2031"""
            strDATA += ",""J2331"""
            strDATA += ",""J2631"""
            ' Titles for the seven suffixed groups are not the column names. Group 01 is labelled
            ' J2040, J2044, J2041, J2045, J2341, J2345, J2641, J2645, group 02 uses
            ' J205x/J235x/J265x, and so on up to J210x/J240x/J270x for group 07. Only position
            ' links a title to its value.
            strDATA += ",""J2040"""
            strDATA += ",""J2044"""
            strDATA += ",""J2041"""
            strDATA += ",""J2045"""
            strDATA += ",""J2341"""
            strDATA += ",""J2345"""
            strDATA += ",""J2641"""
            strDATA += ",""J2645"""
            strDATA += ",""J2050"""
            strDATA += ",""J2054"""
            strDATA += ",""J2051"""
            strDATA += ",""J2055"""
            strDATA += ",""J2351"""
            strDATA += ",""J2355"""
            strDATA += ",""J2651"""
            strDATA += ",""J2655"""
            strDATA += ",""J2060"""
            strDATA += ",""J2064"""
            strDATA += ",""J2061"""
            strDATA += ",""J2065"""
            strDATA += ",""J2361"""
            strDATA += ",""J2365"""
            strDATA += ",""J2661"""
            strDATA += ",""J2665"""
            strDATA += ",""J2070"""
            strDATA += ",""J2074"""
            strDATA += ",""J2071"""
            strDATA += ",""J2075"""
            strDATA += ",""J2371"""
            strDATA += ",""J2375"""
            strDATA += ",""J2671"""
            strDATA += ",""J2675"""
            strDATA += ",""J2080"""
            strDATA += ",""J2084"""
            strDATA += ",""J2081"""
            strDATA += ",""J2085"""
            strDATA += ",""J2381"""
            strDATA += ",""J2385"""
            strDATA += ",""J2681"""
            strDATA += ",""J2685"""
            strDATA += ",""J2090"""
            strDATA += ",""J2094"""
            strDATA += ",""J2091"""
            strDATA += ",""J2095"""
            strDATA += ",""J2391"""
            strDATA += ",""J2395"""
            strDATA += ",""J2691"""
            strDATA += ",""J2695"""
            strDATA += ",""J2100"""
            strDATA += ",""J2104"""
            strDATA += ",""J2101"""
            strDATA += ",""J2105"""
            strDATA += ",""J2401"""
            strDATA += ",""J2405"""
            strDATA += ",""J2701"""
            strDATA += ",""J2705"""
            strDATA += ",""J2201"""
            strDATA += ",""J2205"""
            strDATA += ",""J2501"""
            strDATA += ",""J2505"""
            strDATA += ",""J2801"""
            strDATA += ",""J2805"""
            strDATA += ",""J2211"""
            strDATA += ",""J2215"""
            strDATA += ",""J2511"""
            strDATA += ",""J2515"""
            strDATA += ",""J2811"""
            strDATA += ",""J2815"""
            '*****************************************************************
            strDATA += ",""J3021"""
            strDATA += ",""J3321"""
            strDATA += ",""J3621"""
            strDATA += ",""J3031"""
            strDATA += ",""J3331"""
            strDATA += ",""J3631"""
            strDATA += ",""J3040"""
            strDATA += ",""J3044"""
            strDATA += ",""J3041"""
            strDATA += ",""J3045"""
            strDATA += ",""J3341"""
            strDATA += ",""J3345"""
            strDATA += ",""J3641"""
            strDATA += ",""J3645"""
            strDATA += ",""J3050"""
            strDATA += ",""J3054"""
            strDATA += ",""J3051"""
            strDATA += ",""J3055"""
            strDATA += ",""J3351"""
            strDATA += ",""J3355"""
            strDATA += ",""J3651"""
            strDATA += ",""J3655"""
            strDATA += ",""J3060"""
            strDATA += ",""J3064"""
            strDATA += ",""J3061"""
            strDATA += ",""J3065"""
            strDATA += ",""J3361"""
            strDATA += ",""J3365"""
            strDATA += ",""J3661"""
            strDATA += ",""J3665"""
            strDATA += ",""J3070"""
            strDATA += ",""J3074"""
            strDATA += ",""J3071"""
            strDATA += ",""J3075"""
            strDATA += ",""J3371"""
            strDATA += ",""J3375"""
            strDATA += ",""J3671"""
            strDATA += ",""J3675"""
            strDATA += ",""J3080"""
            strDATA += ",""J3084"""
            strDATA += ",""J3081"""
            strDATA += ",""J3085"""
            strDATA += ",""J3381"""
            strDATA += ",""J3385"""
            strDATA += ",""J3681"""
            strDATA += ",""J3685"""
            strDATA += ",""J3090"""
            strDATA += ",""J3094"""
            strDATA += ",""J3091"""
            strDATA += ",""J3095"""
            strDATA += ",""J3391"""
            strDATA += ",""J3395"""
            strDATA += ",""J3691"""
            strDATA += ",""J3695"""
            strDATA += ",""J3100"""
            strDATA += ",""J3104"""
            strDATA += ",""J3101"""
            strDATA += ",""J3105"""
            strDATA += ",""J3401"""
            strDATA += ",""J3405"""
            strDATA += ",""J3701"""
            strDATA += ",""J3705"""
            strDATA += ",""J3201"""
            strDATA += ",""J3205"""
            strDATA += ",""J3501"""
            strDATA += ",""J3505"""
            strDATA += ",""J3801"""
            strDATA += ",""J3805"""
            strDATA += ",""J3211"""
            strDATA += ",""J3215"""
            strDATA += ",""J3511"""
            strDATA += ",""J3515"""
            strDATA += ",""J3811"""
            strDATA += ",""J3815"""
            strDATA += ",""J5211"""
            strDATA += ",""J5215"""
            strDATA += ",""J5511"""
            strDATA += ",""J5515"""
            strDATA += ",""J5811"""
            strDATA += ",""J5815"""
            strDATA += ",""J2191"""
            strDATA += ",""J3191"""
            strDATA += ",""J5191"""
            strDATA += ",""J2491"""
            strDATA += ",""J3491"""
            strDATA += ",""J5491"""
            strDATA += ",""J2791"""
            strDATA += ",""J3791"""
            strDATA += ",""J5791"""

            ' The header is written as built, while every data row passes through CNM_CUT before
            ' writing. Later changes to CNM_CUT therefore affect data lines only.
            writer.WriteLine(strDATA)
            '////////////////////////////////////////////////

            dbReader = DBJ.ExecuteSql2(strSQL, -1)

            ' With no matching rows the loop is skipped and intRECP stays 0. The Finally block
            ' then deletes the file, which holds only the header at that point.
            If dbReader.HasRows = True Then
                Do Until dbReader.Read = False
                    '//////////////////////////////////////////////////////////////////
                    '出力データ作成
                    strDATA = ""
                    ' Each row is rebuilt from an empty string. The first field is NENDO formatted
                    ' by GetWareki2 with the pattern ggJJ年度, wrapped in double quotes.
                    strDATA += """" & GetWareki2(dbReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' HCD goes through Val and is formatted with 000, padding to at least three
                    ' digits, e.g. 305 → 305. The query limits HCD to 300–887, so returned rows
                    ' already have three digits.
                    strDATA += "," & Val(dbReader("tb1_HCD")).ToString("000")
                    ' The name comes from 保険者マスタ, matched on this row's TCD and HCD. Refer runs
                    ' once for the emptiness test and again for the value. A non-empty name is
                    ' quoted with inner quotes doubled, e.g. A"B → "A""B". An empty result leaves
                    ' the field empty but keeps its comma, so later columns stay aligned.
                    strDATA += "," & If(Refer("保険者マスタ", _
                                               "HNM", _
                                               "TCD=" & dbReader("tb1_TCD") & " AND " & _
                                               "HCD" & "=" & dbReader("tb1_HCD")) <> "", _
                                               """" & Replace(Refer("保険者マスタ", _
                                               "HNM", _
                                               "TCD=" & dbReader("tb1_TCD") & " AND " & _
                                               "HCD" & "=" & dbReader("tb1_HCD")), """", """""") & """", "")

                    ' Plain value columns are appended through VB string conversion with no quotes
                    ' or formatting. The CSV gets the text exactly as that conversion of the
                    ' reader's value produces it.
                    strDATA += "," & dbReader("tb1_J2021")
                    strDATA += "," & dbReader("tb1_J2321")
                    strDATA += "," & dbReader("tb1_J2621")
                    strDATA += "," & dbReader("tb1_J2031")
                    strDATA += "," & dbReader("tb1_J2331")
                    strDATA += "," & dbReader("tb1_J2631")

                    ' Text field: when non-empty it is wrapped in quotes with inner quotes
                    ' doubled, so commas inside it don't split the field. When empty it is written
                    ' as nothing between commas. The same pattern opens all seven groups.
                    strDATA += "," & If(dbReader("tb1_J204001") <> "", """" & Replace(dbReader("tb1_J204001"), """", """""") & """", "")
                    ' Truncates toward zero to four decimals instead of rounding. For example,
                    ' 1.23456 × 10000 = 12345.6, Fix gives 12345, and ÷ 10000 gives 1.2345,
                    ' written "1.2345". Likewise -1.23456 gives -1.2345 and 2 gives 2.0000.
                    ' Decimal.Parse throws on an empty or non-numeric value, which aborts the
                    ' whole export through the Catch.
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb1_J204401")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb1_J204101")
                    strDATA += "," & dbReader("tb1_J204501")
                    strDATA += "," & dbReader("tb1_J234101")
                    strDATA += "," & dbReader("tb1_J234501")
                    strDATA += "," & dbReader("tb1_J264101")
                    strDATA += "," & dbReader("tb1_J264501")

                    strDATA += "," & If(dbReader("tb1_J204002") <> "", """" & Replace(dbReader("tb1_J204002"), """", """""") & """", "")
                    ' Same truncation for group 02, e.g. 0.00009 × 10000 = 0.9, Fix gives 0,
                    ' written 0.0000.
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb1_J204402")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb1_J204102")
                    strDATA += "," & dbReader("tb1_J204502")
                    strDATA += "," & dbReader("tb1_J234102")
                    strDATA += "," & dbReader("tb1_J234502")
                    strDATA += "," & dbReader("tb1_J264102")
                    strDATA += "," & dbReader("tb1_J264502")

                    strDATA += "," & If(dbReader("tb1_J204003") <> "", """" & Replace(dbReader("tb1_J204003"), """", """""") & """", "")
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb1_J204403")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb1_J204103")
                    strDATA += "," & dbReader("tb1_J204503")
                    strDATA += "," & dbReader("tb1_J234103")
                    strDATA += "," & dbReader("tb1_J234503")
                    strDATA += "," & dbReader("tb1_J264103")
                    strDATA += "," & dbReader("tb1_J264503")

                    strDATA += "," & If(dbReader("tb1_J204004") <> "", """" & Replace(dbReader("tb1_J204004"), """", """""") & """", "")
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb1_J204404")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb1_J204104")
                    strDATA += "," & dbReader("tb1_J204504")
                    strDATA += "," & dbReader("tb1_J234104")
                    strDATA += "," & dbReader("tb1_J234504")
                    strDATA += "," & dbReader("tb1_J264104")
                    strDATA += "," & dbReader("tb1_J264504")

                    strDATA += "," & If(dbReader("tb1_J204005") <> "", """" & Replace(dbReader("tb1_J204005"), """", """""") & """", "")
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb1_J204405")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb1_J204105")
                    strDATA += "," & dbReader("tb1_J204505")
                    strDATA += "," & dbReader("tb1_J234105")
                    strDATA += "," & dbReader("tb1_J234505")
                    strDATA += "," & dbReader("tb1_J264105")
                    strDATA += "," & dbReader("tb1_J264505")

                    strDATA += "," & If(dbReader("tb1_J204006") <> "", """" & Replace(dbReader("tb1_J204006"), """", """""") & """", "")
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb1_J204406")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb1_J204106")
                    strDATA += "," & dbReader("tb1_J204506")
                    strDATA += "," & dbReader("tb1_J234106")
                    strDATA += "," & dbReader("tb1_J234506")
                    strDATA += "," & dbReader("tb1_J264106")
                    strDATA += "," & dbReader("tb1_J264506")

                    strDATA += "," & If(dbReader("tb1_J204007") <> "", """" & Replace(dbReader("tb1_J204007"), """", """""") & """", "")
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb1_J204407")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb1_J204107")
                    strDATA += "," & dbReader("tb1_J204507")
                    strDATA += "," & dbReader("tb1_J234107")
                    strDATA += "," & dbReader("tb1_J234507")
                    strDATA += "," & dbReader("tb1_J264107")
                    strDATA += "," & dbReader("tb1_J264507")

                    ' The twelve trailing tb1 values are appended unchanged. They line up with the
                    ' header titles J2201 through J2815, which closes the 74-field tb1 block.
                    strDATA += "," & dbReader("tb1_J2201")
                    strDATA += "," & dbReader("tb1_J2205")
                    strDATA += "," & dbReader("tb1_J2501")
                    strDATA += "," & dbReader("tb1_J2505")
                    strDATA += "," & dbReader("tb1_J2801")
                    strDATA += "," & dbReader("tb1_J2805")
                    strDATA += "," & dbReader("tb1_J2211")
                    strDATA += "," & dbReader("tb1_J2215")
                    strDATA += "," & dbReader("tb1_J2511")
                    strDATA += "," & dbReader("tb1_J2515")
                    strDATA += "," & dbReader("tb1_J2811")
                    strDATA += "," & dbReader("tb1_J2815")

                    '*****************************************************************
                    strDATA += "," & dbReader("tb2_J3021")
                    ' The tb2 block, which starts with J3021 on the line above, mirrors tb1. It
                    ' has six plain values, seven text/decimal/plain groups, then twelve plain
                    ' values, followed by the fifteen extra columns below.
                    strDATA += "," & dbReader("tb2_J3321")
                    strDATA += "," & dbReader("tb2_J3621")
                    strDATA += "," & dbReader("tb2_J3031")
                    strDATA += "," & dbReader("tb2_J3331")
                    strDATA += "," & dbReader("tb2_J3631")

                    strDATA += "," & If(dbReader("tb2_J304001") <> "", """" & Replace(dbReader("tb2_J304001"), """", """""") & """", "")
                    ' Same four-place truncation as the tb1 groups, e.g. 0.99999 becomes 0.9999,
                    ' not 1.0000.
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb2_J304401")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb2_J304101")
                    strDATA += "," & dbReader("tb2_J304501")
                    strDATA += "," & dbReader("tb2_J334101")
                    strDATA += "," & dbReader("tb2_J334501")
                    strDATA += "," & dbReader("tb2_J364101")
                    strDATA += "," & dbReader("tb2_J364501")

                    strDATA += "," & If(dbReader("tb2_J304002") <> "", """" & Replace(dbReader("tb2_J304002"), """", """""") & """", "")
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb2_J304402")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb2_J304102")
                    strDATA += "," & dbReader("tb2_J304502")
                    strDATA += "," & dbReader("tb2_J334102")
                    strDATA += "," & dbReader("tb2_J334502")
                    strDATA += "," & dbReader("tb2_J364102")
                    strDATA += "," & dbReader("tb2_J364502")

                    strDATA += "," & If(dbReader("tb2_J304003") <> "", """" & Replace(dbReader("tb2_J304003"), """", """""") & """", "")
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb2_J304403")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb2_J304103")
                    strDATA += "," & dbReader("tb2_J304503")
                    strDATA += "," & dbReader("tb2_J334103")
                    strDATA += "," & dbReader("tb2_J334503")
                    strDATA += "," & dbReader("tb2_J364103")
                    strDATA += "," & dbReader("tb2_J364503")

                    strDATA += "," & If(dbReader("tb2_J304004") <> "", """" & Replace(dbReader("tb2_J304004"), """", """""") & """", "")
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb2_J304404")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb2_J304104")
                    strDATA += "," & dbReader("tb2_J304504")
                    strDATA += "," & dbReader("tb2_J334104")
                    strDATA += "," & dbReader("tb2_J334504")
                    strDATA += "," & dbReader("tb2_J364104")
                    strDATA += "," & dbReader("tb2_J364504")

                    strDATA += "," & If(dbReader("tb2_J304005") <> "", """" & Replace(dbReader("tb2_J304005"), """", """""") & """", "")
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb2_J304405")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb2_J304105")
                    strDATA += "," & dbReader("tb2_J304505")
                    strDATA += "," & dbReader("tb2_J334105")
                    strDATA += "," & dbReader("tb2_J334505")
                    strDATA += "," & dbReader("tb2_J364105")
                    strDATA += "," & dbReader("tb2_J364505")

                    strDATA += "," & If(dbReader("tb2_J304006") <> "", """" & Replace(dbReader("tb2_J304006"), """", """""") & """", "")
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb2_J304406")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb2_J304106")
                    strDATA += "," & dbReader("tb2_J304506")
                    strDATA += "," & dbReader("tb2_J334106")
                    strDATA += "," & dbReader("tb2_J334506")
                    strDATA += "," & dbReader("tb2_J364106")
                    strDATA += "," & dbReader("tb2_J364506")

                    strDATA += "," & If(dbReader("tb2_J304007") <> "", """" & Replace(dbReader("tb2_J304007"), """", """""") & """", "")
                    strDATA += "," & ((Fix(Decimal.Parse(dbReader("tb2_J304407")) * 10000)) / 10000).ToString("0.0000")
                    strDATA += "," & dbReader("tb2_J304107")
                    strDATA += "," & dbReader("tb2_J304507")
                    strDATA += "," & dbReader("tb2_J334107")
                    strDATA += "," & dbReader("tb2_J334507")
                    strDATA += "," & dbReader("tb2_J364107")
                    strDATA += "," & dbReader("tb2_J364507")

                    strDATA += "," & dbReader("tb2_J3201")
                    strDATA += "," & dbReader("tb2_J3205")
                    strDATA += "," & dbReader("tb2_J3501")
                    strDATA += "," & dbReader("tb2_J3505")
                    strDATA += "," & dbReader("tb2_J3801")
                    strDATA += "," & dbReader("tb2_J3805")
                    strDATA += "," & dbReader("tb2_J3211")
                    strDATA += "," & dbReader("tb2_J3215")
                    strDATA += "," & dbReader("tb2_J3511")
                    strDATA += "," & dbReader("tb2_J3515")
                    strDATA += "," & dbReader("tb2_J3811")
                    strDATA += "," & dbReader("tb2_J3815")

                    ' The fifteen final tb2 values match the last fifteen header titles, J5211
                    ' through J5791, in the same order. They complete the 166 fields of a data
                    ' row.
                    strDATA += "," & dbReader("tb2_J5211")
                    strDATA += "," & dbReader("tb2_J5215")
                    strDATA += "," & dbReader("tb2_J5511")
                    strDATA += "," & dbReader("tb2_J5515")
                    strDATA += "," & dbReader("tb2_J5811")
                    strDATA += "," & dbReader("tb2_J5815")
                    strDATA += "," & dbReader("tb2_J2191")
                    strDATA += "," & dbReader("tb2_J3191")
                    strDATA += "," & dbReader("tb2_J5191")
                    strDATA += "," & dbReader("tb2_J2491")
                    strDATA += "," & dbReader("tb2_J3491")
                    strDATA += "," & dbReader("tb2_J5491")
                    strDATA += "," & dbReader("tb2_J2791")
                    strDATA += "," & dbReader("tb2_J3791")
                    strDATA += "," & dbReader("tb2_J5791")
                    ' CNM_CUT receives the fully assembled line and its result is what gets
                    ' written. The row counter is advanced only after the write returns, so a
                    ' failing write is not counted.
                    writer.WriteLine(
                        CNM_CUT(strDATA)
                    )
                    '//////////////////////////////////////////////////////////////////
                    intRECP = intRECP + 1
                Loop
            End If
            ' Normal close after the last row. Clearing the flag on the next line keeps the
            ' Finally block from closing the writer a second time.
            writer.Close()
            bolCsvOPEN = False

        Catch ex As Exception
            ' Every error inside the Try is rethrown with the method name prefixed to the message
            ' and the original kept as the inner exception. A caller therefore sees either True or
            ' an exception, never False.
            Throw New Exception("JY060122CV " + ex.Message, ex)

        Finally
            ' The order in Finally matters. After an exception the file is still open, so it must
            ' be closed before the possible delete below.
            If bolCsvOPEN = True Then
                writer.Close()
            End If
            ' A count of zero means the file holds only the header, so it is removed. If an
            ' exception hit the third row after two were written, intRECP is 2: the partial file
            ' is kept, JISCNT still grows by 2, and then the wrapped exception propagates. And
            ' evaluates both tests, which is harmless here.
            If intRECP = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is shared across calls and only ever incremented here, so it accumulates
                ' the rows of every export that kept its file.
                JISCNT = JISCNT + intRECP 'カウント
            End If
            ' The reader is disposed last. It is still Nothing when the failure happened before
            ' ExecuteSql2 returned, for example while writing the header.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try

        ' Reached only when nothing was thrown, so this is the only value a caller can observe.
        JY060122CV = True
    End Function


End Class
