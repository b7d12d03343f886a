' Exports one CSV file of joined figures. A query inner-joins JISYFINP1 to JISYFINP2, JISYFINP3
' and JISYFINP4 on HCD, NENDO and TCD, and each result row becomes one line of 300 fields written
' in code page 932. A header line is written first. Each data line is then assembled field by
' field, mixing reader values with per-row lookups: Refer fetches a name from 保険者マスタ, and Refer2
' fetches JISY09F42 columns keyed on the row's NENDO, TCD and HCD. The writer, the reader and the
' row count are shared between the Try and the Finally; when no data line was written the file is
' deleted, otherwise the count is added to JISCNT.
Imports TALBETRA.ETC
Imports TALBETRA.ICSSR2
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes the file to pPATH, replacing any existing one, and returns True when no exception
    ''' escapes. The query has no filter, so every row the joins produce is exported. The field
    ''' order of each data line must stay in step with the header built below: adding, removing or
    ''' moving a column in one place but not the other shifts every later field under the wrong
    ''' name.
    ''' </summary>
    Public Function JY0804F1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a reader
        ' before disposing it.
        Dim d_reader As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        ' Holds the header first and is then rebuilt from empty for each data row; every line is
        ' assembled in full before a single WriteLine call.
        Dim buf As String = ""
        ' True while f is open and not yet closed. The normal path clears it right after closing,
        ' so the Finally block closes the writer only when an exception skipped that step.
        Dim isOPEN As Boolean = False
        ' Counts data lines written, not the header. The Finally block uses it both to decide
        ' whether to delete the file and as the amount added to JISCNT.
        Dim selcnt As Integer = 0

        '前期高齢者交付金精算書（集計）
        strSQL = "SELECT "
        ' TCD, NENDO and HCD are the join keys. NENDO and HCD are written to the file, NENDO
        ' through GetWareki2 and HCD zero-padded. TCD never appears as a field and is used only
        ' inside the lookup conditions.
        strSQL &= " tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.HCD As tb1_HCD"
        ' tb1 supplies 70 columns in seven groups, named J101 + c + 0 + g, where c is the column 0
        ' to 9 within a group and g is the group 1 to 7. J101001 to J101901 form group 1, and
        ' J101007 to J101907 form group 7. The data loop reads them in exactly this order. The
        ' header labels the same value J10 + g + c, so header J1037 is column J101703.
        strSQL &= ",tb1.J101001 As tb1_J101001"
        strSQL &= ",tb1.J101101 As tb1_J101101"
        strSQL &= ",tb1.J101201 As tb1_J101201"
        strSQL &= ",tb1.J101301 As tb1_J101301"
        strSQL &= ",tb1.J101401 As tb1_J101401"
        strSQL &= ",tb1.J101501 As tb1_J101501"
        strSQL &= ",tb1.J101601 As tb1_J101601"
        strSQL &= ",tb1.J101701 As tb1_J101701"
        strSQL &= ",tb1.J101801 As tb1_J101801"
        strSQL &= ",tb1.J101901 As tb1_J101901"
        strSQL &= ",tb1.J101002 As tb1_J101002"
        strSQL &= ",tb1.J101102 As tb1_J101102"
        strSQL &= ",tb1.J101202 As tb1_J101202"
        strSQL &= ",tb1.J101302 As tb1_J101302"
        strSQL &= ",tb1.J101402 As tb1_J101402"
        strSQL &= ",tb1.J101502 As tb1_J101502"
        strSQL &= ",tb1.J101602 As tb1_J101602"
        strSQL &= ",tb1.J101702 As tb1_J101702"
        strSQL &= ",tb1.J101802 As tb1_J101802"
        strSQL &= ",tb1.J101902 As tb1_J101902"
        strSQL &= ",tb1.J101003 As tb1_J101003"
        strSQL &= ",tb1.J101103 As tb1_J101103"
        strSQL &= ",tb1.J101203 As tb1_J101203"
        strSQL &= ",tb1.J101303 As tb1_J101303"
        strSQL &= ",tb1.J101403 As tb1_J101403"
        strSQL &= ",tb1.J101503 As tb1_J101503"
        strSQL &= ",tb1.J101603 As tb1_J101603"
        strSQL &= ",tb1.J101703 As tb1_J101703"
        strSQL &= ",tb1.J101803 As tb1_J101803"
        strSQL &= ",tb1.J101903 As tb1_J101903"
        strSQL &= ",tb1.J101004 As tb1_J101004"
        strSQL &= ",tb1.J101104 As tb1_J101104"
        strSQL &= ",tb1.J101204 As tb1_J101204"
        strSQL &= ",tb1.J101304 As tb1_J101304"
        strSQL &= ",tb1.J101404 As tb1_J101404"
        strSQL &= ",tb1.J101504 As tb1_J101504"
        strSQL &= ",tb1.J101604 As tb1_J101604"
        strSQL &= ",tb1.J101704 As tb1_J101704"
        strSQL &= ",tb1.J101804 As tb1_J101804"
        strSQL &= ",tb1.J101904 As tb1_J101904"
        strSQL &= ",tb1.J101005 As tb1_J101005"
        strSQL &= ",tb1.J101105 As tb1_J101105"
        strSQL &= ",tb1.J101205 As tb1_J101205"
        strSQL &= ",tb1.J101305 As tb1_J101305"
        strSQL &= ",tb1.J101405 As tb1_J101405"
        strSQL &= ",tb1.J101505 As tb1_J101505"
        strSQL &= ",tb1.J101605 As tb1_J101605"
        strSQL &= ",tb1.J101705 As tb1_J101705"
        strSQL &= ",tb1.J101805 As tb1_J101805"
        strSQL &= ",tb1.J101905 As tb1_J101905"
        strSQL &= ",tb1.J101006 As tb1_J101006"
        strSQL &= ",tb1.J101106 As tb1_J101106"
        strSQL &= ",tb1.J101206 As tb1_J101206"
        strSQL &= ",tb1.J101306 As tb1_J101306"
        strSQL &= ",tb1.J101406 As tb1_J101406"
        strSQL &= ",tb1.J101506 As tb1_J101506"
        strSQL &= ",tb1.J101606 As tb1_J101606"
        strSQL &= ",tb1.J101706 As tb1_J101706"
        strSQL &= ",tb1.J101806 As tb1_J101806"
        strSQL &= ",tb1.J101906 As tb1_J101906"
        strSQL &= ",tb1.J101007 As tb1_J101007"
        strSQL &= ",tb1.J101107 As tb1_J101107"
        strSQL &= ",tb1.J101207 As tb1_J101207"
        strSQL &= ",tb1.J101307 As tb1_J101307"
        strSQL &= ",tb1.J101407 As tb1_J101407"
        strSQL &= ",tb1.J101507 As tb1_J101507"
        strSQL &= ",tb1.J101607 As tb1_J101607"
        strSQL &= ",tb1.J101707 As tb1_J101707"
        strSQL &= ",tb1.J101807 As tb1_J101807"
        strSQL &= ",tb1.J101907 As tb1_J101907"
        ' tb2 has the same 70-column shape with prefix J201. Header J20 + g + c maps to J201 + c +
        ' 0 + g, so header J2054 is column J201405.
        strSQL &= ",tb2.J201001 As tb2_J201001"
        strSQL &= ",tb2.J201101 As tb2_J201101"
        strSQL &= ",tb2.J201201 As tb2_J201201"
        strSQL &= ",tb2.J201301 As tb2_J201301"
        strSQL &= ",tb2.J201401 As tb2_J201401"
        strSQL &= ",tb2.J201501 As tb2_J201501"
        strSQL &= ",tb2.J201601 As tb2_J201601"
        strSQL &= ",tb2.J201701 As tb2_J201701"
        strSQL &= ",tb2.J201801 As tb2_J201801"
        strSQL &= ",tb2.J201901 As tb2_J201901"
        strSQL &= ",tb2.J201002 As tb2_J201002"
        strSQL &= ",tb2.J201102 As tb2_J201102"
        strSQL &= ",tb2.J201202 As tb2_J201202"
        strSQL &= ",tb2.J201302 As tb2_J201302"
        strSQL &= ",tb2.J201402 As tb2_J201402"
        strSQL &= ",tb2.J201502 As tb2_J201502"
        strSQL &= ",tb2.J201602 As tb2_J201602"
        strSQL &= ",tb2.J201702 As tb2_J201702"
        strSQL &= ",tb2.J201802 As tb2_J201802"
        strSQL &= ",tb2.J201902 As tb2_J201902"
        strSQL &= ",tb2.J201003 As tb2_J201003"
        strSQL &= ",tb2.J201103 As tb2_J201103"
        strSQL &= ",tb2.J201203 As tb2_J201203"
        strSQL &= ",tb2.J201303 As tb2_J201303"
        strSQL &= ",tb2.J201403 As tb2_J201403"
        strSQL &= ",tb2.J201503 As tb2_J201503"
        strSQL &= ",tb2.J201603 As tb2_J201603"
        strSQL &= ",tb2.J201703 As tb2_J201703"
        strSQL &= ",tb2.J201803 As tb2_J201803"
        strSQL &= ",tb2.J201903 As tb2_J201903"
        strSQL &= ",tb2.J201004 As tb2_J201004"
        strSQL &= ",tb2.J201104 As tb2_J201104"
        strSQL &= ",tb2.J201204 As tb2_J201204"
        strSQL &= ",tb2.J201304 As tb2_J201304"
        strSQL &= ",tb2.J201404 As tb2_J201404"
        strSQL &= ",tb2.J201504 As tb2_J201504"
        strSQL &= ",tb2.J201604 As tb2_J201604"
        strSQL &= ",tb2.J201704 As tb2_J201704"
        strSQL &= ",tb2.J201804 As tb2_J201804"
        strSQL &= ",tb2.J201904 As tb2_J201904"
        strSQL &= ",tb2.J201005 As tb2_J201005"
        strSQL &= ",tb2.J201105 As tb2_J201105"
        strSQL &= ",tb2.J201205 As tb2_J201205"
        strSQL &= ",tb2.J201305 As tb2_J201305"
        strSQL &= ",tb2.J201405 As tb2_J201405"
        strSQL &= ",tb2.J201505 As tb2_J201505"
        strSQL &= ",tb2.J201605 As tb2_J201605"
        strSQL &= ",tb2.J201705 As tb2_J201705"
        strSQL &= ",tb2.J201805 As tb2_J201805"
        strSQL &= ",tb2.J201905 As tb2_J201905"
        strSQL &= ",tb2.J201006 As tb2_J201006"
        strSQL &= ",tb2.J201106 As tb2_J201106"
        strSQL &= ",tb2.J201206 As tb2_J201206"
        strSQL &= ",tb2.J201306 As tb2_J201306"
        strSQL &= ",tb2.J201406 As tb2_J201406"
        strSQL &= ",tb2.J201506 As tb2_J201506"
        strSQL &= ",tb2.J201606 As tb2_J201606"
        strSQL &= ",tb2.J201706 As tb2_J201706"
        strSQL &= ",tb2.J201806 As tb2_J201806"
        strSQL &= ",tb2.J201906 As tb2_J201906"
        strSQL &= ",tb2.J201007 As tb2_J201007"
        strSQL &= ",tb2.J201107 As tb2_J201107"
        strSQL &= ",tb2.J201207 As tb2_J201207"
        strSQL &= ",tb2.J201307 As tb2_J201307"
        strSQL &= ",tb2.J201407 As tb2_J201407"
        strSQL &= ",tb2.J201507 As tb2_J201507"
        strSQL &= ",tb2.J201607 As tb2_J201607"
        strSQL &= ",tb2.J201707 As tb2_J201707"
        strSQL &= ",tb2.J201807 As tb2_J201807"
        strSQL &= ",tb2.J201907 As tb2_J201907"
        ' tb3 has nine columns per group rather than ten, because there is no J3016xx column; c
        ' skips 6, and the seven groups give 63 columns. The header skips J30g6 to match, and
        ' header J3027 is column J301702.
        strSQL &= ",tb3.J301001 As tb3_J301001"
        strSQL &= ",tb3.J301101 As tb3_J301101"
        strSQL &= ",tb3.J301201 As tb3_J301201"
        strSQL &= ",tb3.J301301 As tb3_J301301"
        strSQL &= ",tb3.J301401 As tb3_J301401"
        strSQL &= ",tb3.J301501 As tb3_J301501"
        strSQL &= ",tb3.J301701 As tb3_J301701"
        strSQL &= ",tb3.J301801 As tb3_J301801"
        strSQL &= ",tb3.J301901 As tb3_J301901"
        strSQL &= ",tb3.J301002 As tb3_J301002"
        strSQL &= ",tb3.J301102 As tb3_J301102"
        strSQL &= ",tb3.J301202 As tb3_J301202"
        strSQL &= ",tb3.J301302 As tb3_J301302"
        strSQL &= ",tb3.J301402 As tb3_J301402"
        strSQL &= ",tb3.J301502 As tb3_J301502"
        strSQL &= ",tb3.J301702 As tb3_J301702"
        strSQL &= ",tb3.J301802 As tb3_J301802"
        strSQL &= ",tb3.J301902 As tb3_J301902"
        strSQL &= ",tb3.J301003 As tb3_J301003"
        strSQL &= ",tb3.J301103 As tb3_J301103"
        strSQL &= ",tb3.J301203 As tb3_J301203"
        strSQL &= ",tb3.J301303 As tb3_J301303"
        strSQL &= ",tb3.J301403 As tb3_J301403"
        strSQL &= ",tb3.J301503 As tb3_J301503"
        strSQL &= ",tb3.J301703 As tb3_J301703"
        strSQL &= ",tb3.J301803 As tb3_J301803"
        strSQL &= ",tb3.J301903 As tb3_J301903"
        strSQL &= ",tb3.J301004 As tb3_J301004"
        strSQL &= ",tb3.J301104 As tb3_J301104"
        strSQL &= ",tb3.J301204 As tb3_J301204"
        strSQL &= ",tb3.J301304 As tb3_J301304"
        strSQL &= ",tb3.J301404 As tb3_J301404"
        strSQL &= ",tb3.J301504 As tb3_J301504"
        strSQL &= ",tb3.J301704 As tb3_J301704"
        strSQL &= ",tb3.J301804 As tb3_J301804"
        strSQL &= ",tb3.J301904 As tb3_J301904"
        strSQL &= ",tb3.J301005 As tb3_J301005"
        strSQL &= ",tb3.J301105 As tb3_J301105"
        strSQL &= ",tb3.J301205 As tb3_J301205"
        strSQL &= ",tb3.J301305 As tb3_J301305"
        strSQL &= ",tb3.J301405 As tb3_J301405"
        strSQL &= ",tb3.J301505 As tb3_J301505"
        strSQL &= ",tb3.J301705 As tb3_J301705"
        strSQL &= ",tb3.J301805 As tb3_J301805"
        strSQL &= ",tb3.J301905 As tb3_J301905"
        strSQL &= ",tb3.J301006 As tb3_J301006"
        strSQL &= ",tb3.J301106 As tb3_J301106"
        strSQL &= ",tb3.J301206 As tb3_J301206"
        strSQL &= ",tb3.J301306 As tb3_J301306"
        strSQL &= ",tb3.J301406 As tb3_J301406"
        strSQL &= ",tb3.J301506 As tb3_J301506"
        strSQL &= ",tb3.J301706 As tb3_J301706"
        strSQL &= ",tb3.J301806 As tb3_J301806"
        strSQL &= ",tb3.J301906 As tb3_J301906"
        strSQL &= ",tb3.J301007 As tb3_J301007"
        strSQL &= ",tb3.J301107 As tb3_J301107"
        strSQL &= ",tb3.J301207 As tb3_J301207"
        strSQL &= ",tb3.J301307 As tb3_J301307"
        strSQL &= ",tb3.J301407 As tb3_J301407"
        strSQL &= ",tb3.J301507 As tb3_J301507"
        strSQL &= ",tb3.J301707 As tb3_J301707"
        strSQL &= ",tb3.J301807 As tb3_J301807"
        strSQL &= ",tb3.J301907 As tb3_J301907"
        ' tb4 repeats tb3's 63-column layout with prefix J401, again with c skipping 6. Header J40
        ' + g + c maps to J401 + c + 0 + g, so header J4079 is column J401907.
        strSQL &= ",tb4.J401001 As tb4_J401001"
        strSQL &= ",tb4.J401101 As tb4_J401101"
        strSQL &= ",tb4.J401201 As tb4_J401201"
        strSQL &= ",tb4.J401301 As tb4_J401301"
        strSQL &= ",tb4.J401401 As tb4_J401401"
        strSQL &= ",tb4.J401501 As tb4_J401501"
        strSQL &= ",tb4.J401701 As tb4_J401701"
        strSQL &= ",tb4.J401801 As tb4_J401801"
        strSQL &= ",tb4.J401901 As tb4_J401901"
        strSQL &= ",tb4.J401002 As tb4_J401002"
        strSQL &= ",tb4.J401102 As tb4_J401102"
        strSQL &= ",tb4.J401202 As tb4_J401202"
        strSQL &= ",tb4.J401302 As tb4_J401302"
        strSQL &= ",tb4.J401402 As tb4_J401402"
        strSQL &= ",tb4.J401502 As tb4_J401502"
        strSQL &= ",tb4.J401702 As tb4_J401702"
        strSQL &= ",tb4.J401802 As tb4_J401802"
        strSQL &= ",tb4.J401902 As tb4_J401902"
        strSQL &= ",tb4.J401003 As tb4_J401003"
        strSQL &= ",tb4.J401103 As tb4_J401103"
        strSQL &= ",tb4.J401203 As tb4_J401203"
        strSQL &= ",tb4.J401303 As tb4_J401303"
        strSQL &= ",tb4.J401403 As tb4_J401403"
        strSQL &= ",tb4.J401503 As tb4_J401503"
        strSQL &= ",tb4.J401703 As tb4_J401703"
        strSQL &= ",tb4.J401803 As tb4_J401803"
        strSQL &= ",tb4.J401903 As tb4_J401903"
        strSQL &= ",tb4.J401004 As tb4_J401004"
        strSQL &= ",tb4.J401104 As tb4_J401104"
        strSQL &= ",tb4.J401204 As tb4_J401204"
        strSQL &= ",tb4.J401304 As tb4_J401304"
        strSQL &= ",tb4.J401404 As tb4_J401404"
        strSQL &= ",tb4.J401504 As tb4_J401504"
        strSQL &= ",tb4.J401704 As tb4_J401704"
        strSQL &= ",tb4.J401804 As tb4_J401804"
        strSQL &= ",tb4.J401904 As tb4_J401904"
        strSQL &= ",tb4.J401005 As tb4_J401005"
        strSQL &= ",tb4.J401105 As tb4_J401105"
        strSQL &= ",tb4.J401205 As tb4_J401205"
        strSQL &= ",tb4.J401305 As tb4_J401305"
        strSQL &= ",tb4.J401405 As tb4_J401405"
        strSQL &= ",tb4.J401505 As tb4_J401505"
        strSQL &= ",tb4.J401705 As tb4_J401705"
        strSQL &= ",tb4.J401805 As tb4_J401805"
        strSQL &= ",tb4.J401905 As tb4_J401905"
        strSQL &= ",tb4.J401006 As tb4_J401006"
        strSQL &= ",tb4.J401106 As tb4_J401106"
        strSQL &= ",tb4.J401206 As tb4_J401206"
        strSQL &= ",tb4.J401306 As tb4_J401306"
        strSQL &= ",tb4.J401406 As tb4_J401406"
        strSQL &= ",tb4.J401506 As tb4_J401506"
        strSQL &= ",tb4.J401706 As tb4_J401706"
        strSQL &= ",tb4.J401806 As tb4_J401806"
        strSQL &= ",tb4.J401906 As tb4_J401906"
        strSQL &= ",tb4.J401007 As tb4_J401007"
        strSQL &= ",tb4.J401107 As tb4_J401107"
        strSQL &= ",tb4.J401207 As tb4_J401207"
        strSQL &= ",tb4.J401307 As tb4_J401307"
        strSQL &= ",tb4.J401407 As tb4_J401407"
        strSQL &= ",tb4.J401507 As tb4_J401507"
        strSQL &= ",tb4.J401707 As tb4_J401707"
        strSQL &= ",tb4.J401807 As tb4_J401807"
        strSQL &= ",tb4.J401907 As tb4_J401907"

        ' tb1 is the driving table. Only its keys are selected, and its NENDO, TCD and HCD feed
        ' every lookup in the loop below.
        strSQL &= " from JISYFINP1 As tb1 "

        ' Rows are matched on HCD, NENDO and TCD. An HCD missing from any of the four tables is left
        ' out of the file.
        strSQL &= " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        strSQL &= " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' Because these are inner joins, a key repeated in any of the joined tables yields one
        ' output line per combination of matching rows, each carrying the same tb1 keys and
        ' therefore the same lookup results.
        strSQL &= " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"

        '並び順
        strSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Default result. The only assignment of True is at the very end, after the Try block has
        ' completed.
        JY0804F1CV = False

        'SJISで書き込む
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is truncated. The writer is opened before
        ' the Try, so a failure here, such as a missing directory, propagates without the
        ' method-name wrapping and without the cleanup in Finally.
        Dim f As New System.IO.StreamWriter(pPATH, False, enc)
        ' Set only after the constructor has succeeded, so the Finally block never calls Close on
        ' a writer that was not created.
        isOPEN = True

        ' Everything from the header to the normal Close sits in this Try. The Finally block can
        ' then close the writer, remove an empty file and release the reader whether or not an
        ' exception occurs.
        Try
            buf = ""
            ' The header totals 300 quoted names. It starts with 年度, 保険者番号, 保険者名 and J0151, then
            ' has 70 + 8 names for tb1 and its J15xx lookups, 70 + 8 for tb2, 63 + 7 for tb3 and
            ' 63 + 7 for tb4. Each data line must produce the same count in the same order.
            buf &= """年度"""
            buf &= ",""保険者番号"""
            buf &= ",""保険者名"""
            ' J0151 has no table column behind it; its value comes from a Refer2 lookup on
            ' JISY09F42 for the row's keys.
            buf &= ",""J0151"""
            ' J1010 to J1079 label the 70 tb1 values, ten per group. J10 + g + c names column c of
            ' group g, which reverses the digit order used in the SELECT aliases.
            buf &= ",""J1010"""
            buf &= ",""J1011"""
            buf &= ",""J1012"""
            buf &= ",""J1013"""
            buf &= ",""J1014"""
            buf &= ",""J1015"""
            buf &= ",""J1016"""
            buf &= ",""J1017"""
            buf &= ",""J1018"""
            buf &= ",""J1019"""
            buf &= ",""J1020"""
            buf &= ",""J1021"""
            buf &= ",""J1022"""
            buf &= ",""J1023"""
            buf &= ",""J1024"""
            buf &= ",""J1025"""
            buf &= ",""J1026"""
            buf &= ",""J1027"""
            buf &= ",""J1028"""
            buf &= ",""J1029"""
            buf &= ",""J1030"""
            buf &= ",""J1031"""
            buf &= ",""J1032"""
            buf &= ",""J1033"""
            buf &= ",""J1034"""
            buf &= ",""J1035"""
            buf &= ",""J1036"""
            buf &= ",""J1037"""
            buf &= ",""J1038"""
            buf &= ",""J1039"""
            buf &= ",""J1040"""
            buf &= ",""J1041"""
            buf &= ",""J1042"""
            buf &= ",""J1043"""
            buf &= ",""J1044"""
            buf &= ",""J1045"""
            buf &= ",""J1046"""
            buf &= ",""J1047"""
            buf &= ",""J1048"""
            buf &= ",""J1049"""
            buf &= ",""J1050"""
            buf &= ",""J1051"""
            buf &= ",""J1052"""
            buf &= ",""J1053"""
            buf &= ",""J1054"""
            buf &= ",""J1055"""
            buf &= ",""J1056"""
            buf &= ",""J1057"""
            buf &= ",""J1058"""
            buf &= ",""J1059"""
            buf &= ",""J1060"""
            buf &= ",""J1061"""
            buf &= ",""J1062"""
            buf &= ",""J1063"""
            buf &= ",""J1064"""
            buf &= ",""J1065"""
            buf &= ",""J1066"""
            buf &= ",""J1067"""
            buf &= ",""J1068"""
            buf &= ",""J1069"""
            buf &= ",""J1070"""
            buf &= ",""J1071"""
            buf &= ",""J1072"""
            buf &= ",""J1073"""
            buf &= ",""J1074"""
            buf &= ",""J1075"""
            buf &= ",""J1076"""
            buf &= ",""J1077"""
            buf &= ",""J1078"""
            buf &= ",""J1079"""

            ' Eight lookup fields: J1501 to J1506, J1508 and J1509, with no J1507. They match the
            ' Refer2 calls that follow the tb1 block in each row.
            buf &= ",""J1501"""
            buf &= ",""J1502"""
            buf &= ",""J1503"""
            buf &= ",""J1504"""
            buf &= ",""J1505"""
            buf &= ",""J1506"""
            buf &= ",""J1508"""
            buf &= ",""J1509"""

            ' J2010 to J2079 label tb2's 70 values in the same group-then-column order as the tb1
            ' names.
            buf &= ",""J2010"""
            buf &= ",""J2011"""
            buf &= ",""J2012"""
            buf &= ",""J2013"""
            buf &= ",""J2014"""
            buf &= ",""J2015"""
            buf &= ",""J2016"""
            buf &= ",""J2017"""
            buf &= ",""J2018"""
            buf &= ",""J2019"""
            buf &= ",""J2020"""
            buf &= ",""J2021"""
            buf &= ",""J2022"""
            buf &= ",""J2023"""
            buf &= ",""J2024"""
            buf &= ",""J2025"""
            buf &= ",""J2026"""
            buf &= ",""J2027"""
            buf &= ",""J2028"""
            buf &= ",""J2029"""
            buf &= ",""J2030"""
            buf &= ",""J2031"""
            buf &= ",""J2032"""
            buf &= ",""J2033"""
            buf &= ",""J2034"""
            buf &= ",""J2035"""
            buf &= ",""J2036"""
            buf &= ",""J2037"""
            buf &= ",""J2038"""
            buf &= ",""J2039"""
            buf &= ",""J2040"""
            buf &= ",""J2041"""
            buf &= ",""J2042"""
            buf &= ",""J2043"""
            buf &= ",""J2044"""
            buf &= ",""J2045"""
            buf &= ",""J2046"""
            buf &= ",""J2047"""
            buf &= ",""J2048"""
            buf &= ",""J2049"""
            buf &= ",""J2050"""
            buf &= ",""J2051"""
            buf &= ",""J2052"""
            buf &= ",""J2053"""
            buf &= ",""J2054"""
            buf &= ",""J2055"""
            buf &= ",""J2056"""
            buf &= ",""J2057"""
            buf &= ",""J2058"""
            buf &= ",""J2059"""
            buf &= ",""J2060"""
            buf &= ",""J2061"""
            buf &= ",""J2062"""
            buf &= ",""J2063"""
            buf &= ",""J2064"""
            buf &= ",""J2065"""
            buf &= ",""J2066"""
            buf &= ",""J2067"""
            buf &= ",""J2068"""
            buf &= ",""J2069"""
            buf &= ",""J2070"""
            buf &= ",""J2071"""
            buf &= ",""J2072"""
            buf &= ",""J2073"""
            buf &= ",""J2074"""
            buf &= ",""J2075"""
            buf &= ",""J2076"""
            buf &= ",""J2077"""
            buf &= ",""J2078"""
            buf &= ",""J2079"""

            ' The same eight suffixes as the J15xx set, again without J2507, matching the J25xx
            ' Refer2 calls after the tb2 block.
            buf &= ",""J2501"""
            buf &= ",""J2502"""
            buf &= ",""J2503"""
            buf &= ",""J2504"""
            buf &= ",""J2505"""
            buf &= ",""J2506"""
            buf &= ",""J2508"""
            buf &= ",""J2509"""

            ' The tb3 names skip every J30g6, leaving 63, so they match the nine-per-group columns
            ' selected from tb3.
            buf &= ",""J3010"""
            buf &= ",""J3011"""
            buf &= ",""J3012"""
            buf &= ",""J3013"""
            buf &= ",""J3014"""
            buf &= ",""J3015"""
            buf &= ",""J3017"""
            buf &= ",""J3018"""
            buf &= ",""J3019"""
            buf &= ",""J3020"""
            buf &= ",""J3021"""
            buf &= ",""J3022"""
            buf &= ",""J3023"""
            buf &= ",""J3024"""
            buf &= ",""J3025"""
            buf &= ",""J3027"""
            buf &= ",""J3028"""
            buf &= ",""J3029"""
            buf &= ",""J3030"""
            buf &= ",""J3031"""
            buf &= ",""J3032"""
            buf &= ",""J3033"""
            buf &= ",""J3034"""
            buf &= ",""J3035"""
            buf &= ",""J3037"""
            buf &= ",""J3038"""
            buf &= ",""J3039"""
            buf &= ",""J3040"""
            buf &= ",""J3041"""
            buf &= ",""J3042"""
            buf &= ",""J3043"""
            buf &= ",""J3044"""
            buf &= ",""J3045"""
            buf &= ",""J3047"""
            buf &= ",""J3048"""
            buf &= ",""J3049"""
            buf &= ",""J3050"""
            buf &= ",""J3051"""
            buf &= ",""J3052"""
            buf &= ",""J3053"""
            buf &= ",""J3054"""
            buf &= ",""J3055"""
            buf &= ",""J3057"""
            buf &= ",""J3058"""
            buf &= ",""J3059"""
            buf &= ",""J3060"""
            buf &= ",""J3061"""
            buf &= ",""J3062"""
            buf &= ",""J3063"""
            buf &= ",""J3064"""
            buf &= ",""J3065"""
            buf &= ",""J3067"""
            buf &= ",""J3068"""
            buf &= ",""J3069"""
            buf &= ",""J3070"""
            buf &= ",""J3071"""
            buf &= ",""J3072"""
            buf &= ",""J3073"""
            buf &= ",""J3074"""
            buf &= ",""J3075"""
            buf &= ",""J3077"""
            buf &= ",""J3078"""
            buf &= ",""J3079"""

            ' Seven J35xx lookups: J3501 to J3505, J3508 and J3509. Unlike the J15xx and J25xx
            ' sets, there is no J3506.
            buf &= ",""J3501"""
            buf &= ",""J3502"""
            buf &= ",""J3503"""
            buf &= ",""J3504"""
            buf &= ",""J3505"""
            buf &= ",""J3508"""
            buf &= ",""J3509"""

            ' The tb4 names follow the tb3 pattern, skipping J40g6, for 63 names.
            buf &= ",""J4010"""
            buf &= ",""J4011"""
            buf &= ",""J4012"""
            buf &= ",""J4013"""
            buf &= ",""J4014"""
            buf &= ",""J4015"""
            buf &= ",""J4017"""
            buf &= ",""J4018"""
            buf &= ",""J4019"""
            buf &= ",""J4020"""
            buf &= ",""J4021"""
            buf &= ",""J4022"""
            buf &= ",""J4023"""
            buf &= ",""J4024"""
            buf &= ",""J4025"""
            buf &= ",""J4027"""
            buf &= ",""J4028"""
            buf &= ",""J4029"""
            buf &= ",""J4030"""
            buf &= ",""J4031"""
            buf &= ",""J4032"""
            buf &= ",""J4033"""
            buf &= ",""J4034"""
            buf &= ",""J4035"""
            buf &= ",""J4037"""
            buf &= ",""J4038"""
            buf &= ",""J4039"""
            buf &= ",""J4040"""
            buf &= ",""J4041"""
            buf &= ",""J4042"""
            buf &= ",""J4043"""
            buf &= ",""J4044"""
            buf &= ",""J4045"""
            buf &= ",""J4047"""
            buf &= ",""J4048"""
            buf &= ",""J4049"""
            buf &= ",""J4050"""
            buf &= ",""J4051"""
            buf &= ",""J4052"""
            buf &= ",""J4053"""
            buf &= ",""J4054"""
            buf &= ",""J4055"""
            buf &= ",""J4057"""
            buf &= ",""J4058"""
            buf &= ",""J4059"""
            buf &= ",""J4060"""
            buf &= ",""J4061"""
            buf &= ",""J4062"""
            buf &= ",""J4063"""
            buf &= ",""J4064"""
            buf &= ",""J4065"""
            buf &= ",""J4067"""
            buf &= ",""J4068"""
            buf &= ",""J4069"""
            buf &= ",""J4070"""
            buf &= ",""J4071"""
            buf &= ",""J4072"""
            buf &= ",""J4073"""
            buf &= ",""J4074"""
            buf &= ",""J4075"""
            buf &= ",""J4077"""
            buf &= ",""J4078"""
            buf &= ",""J4079"""

            ' Seven J45xx lookups with the same suffixes as the J35xx set; J4509 closes the header
            ' at field 300.
            buf &= ",""J4501"""
            buf &= ",""J4502"""
            buf &= ",""J4503"""
            buf &= ",""J4504"""
            buf &= ",""J4505"""
            buf &= ",""J4508"""
            buf &= ",""J4509"""

            ' The header is written as built, without the CNM_CUT call that each data line passes
            ' through at the end of the loop.
            f.WriteLine(buf)

            ' The query runs only after the header is on disk. If the query fails, the file holds
            ' only the header, and the Finally block deletes it because selcnt is still zero.
            d_reader = DBJ.ExecuteSql2(strSQL, -1)
            ' With no rows the loop is skipped and only the header has been written, so the
            ' Finally block removes the file.
            If d_reader.HasRows() Then
                While d_reader.Read
                    ' Each iteration rebuilds the line from empty. Every append after the first
                    ' field starts with a comma, so the line has no leading or trailing separator.
                    buf = ""
                    ' NENDO is converted by GetWareki2 with the format given here. The result is
                    ' always wrapped in double quotes, without doubling any quote inside it.
                    buf &= """" & GetWareki2(d_reader("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val turns HCD into a number, and the 000 format pads it to at least three
                    ' digits, unquoted. An HCD of 7 becomes 007, 45 becomes 045, and 1234 stays
                    ' 1234.
                    buf &= "," & Val(d_reader("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same 保険者マスタ condition on TCD and HCD: once to
                    ' test for an empty result and once for the value. A non-empty name is quoted
                    ' with inner quotes doubled, so A"B is written as "A""B"; an empty result
                    ' leaves the field empty.
                    buf &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD")), """", """""") & """", "")
                    ' J0151 is parsed as Decimal, multiplied by 100000000, truncated toward zero
                    ' with Fix, divided back and printed with exactly eight decimals. For example,
                    ' 0.123456789 gives 12345678.9, then 12345678, then 0.12345678; -0.5 prints as
                    ' -0.50000000. A lookup result that Decimal.Parse cannot read throws, and the
                    ' Catch wraps the exception.
                    buf &= "," & (Fix(Decimal.Parse(Refer2("JISY09F42", "J0151", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' Column 0 of each group is treated as text. DBNull and an empty string both
                    ' give an empty field, and anything else is quoted with embedded double quotes
                    ' doubled, the same escaping used for the name field.
                    buf &= "," & If(IsDBNull(d_reader("tb1_J101001")), "", If(d_reader("tb1_J101001") <> "", """" & Replace(d_reader("tb1_J101001"), """", """""") & """", ""))
                    ' Columns 1 to 6 and columns 8 and 9 of the group are appended through VB
                    ' string concatenation of the reader value, unquoted and without any number
                    ' format applied.
                    buf &= "," & d_reader("tb1_J101101")
                    buf &= "," & d_reader("tb1_J101201")
                    buf &= "," & d_reader("tb1_J101301")
                    buf &= "," & d_reader("tb1_J101401")
                    buf &= "," & d_reader("tb1_J101501")
                    buf &= "," & d_reader("tb1_J101601")
                    ' Column 7 is truncated, not rounded, to four decimals. For example, 12.34567
                    ' times 10000 is 123456.7; Fix gives 123456, and dividing gives 12.3456. A
                    ' negative value truncates toward zero, so -1.99999 becomes -1.9999.
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb1_J101701")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb1_J101801")
                    buf &= "," & d_reader("tb1_J101901")

                    ' Group 2 repeats the group 1 pattern with the 02 columns, in the order
                    ' labelled J1020 to J1029 in the header.
                    buf &= "," & If(IsDBNull(d_reader("tb1_J101002")), "", If(d_reader("tb1_J101002") <> "", """" & Replace(d_reader("tb1_J101002"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb1_J101102")
                    buf &= "," & d_reader("tb1_J101202")
                    buf &= "," & d_reader("tb1_J101302")
                    buf &= "," & d_reader("tb1_J101402")
                    buf &= "," & d_reader("tb1_J101502")
                    buf &= "," & d_reader("tb1_J101602")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb1_J101702")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb1_J101802")
                    buf &= "," & d_reader("tb1_J101902")

                    buf &= "," & If(IsDBNull(d_reader("tb1_J101003")), "", If(d_reader("tb1_J101003") <> "", """" & Replace(d_reader("tb1_J101003"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb1_J101103")
                    buf &= "," & d_reader("tb1_J101203")
                    buf &= "," & d_reader("tb1_J101303")
                    buf &= "," & d_reader("tb1_J101403")
                    buf &= "," & d_reader("tb1_J101503")
                    buf &= "," & d_reader("tb1_J101603")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb1_J101703")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb1_J101803")
                    buf &= "," & d_reader("tb1_J101903")

                    ' Groups 3 to 7 follow the same pattern. In each group, column 7 is the only
                    ' value converted to Decimal, so a non-numeric value in that column stops the
                    ' export instead of being passed through.
                    buf &= "," & If(IsDBNull(d_reader("tb1_J101004")), "", If(d_reader("tb1_J101004") <> "", """" & Replace(d_reader("tb1_J101004"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb1_J101104")
                    buf &= "," & d_reader("tb1_J101204")
                    buf &= "," & d_reader("tb1_J101304")
                    buf &= "," & d_reader("tb1_J101404")
                    buf &= "," & d_reader("tb1_J101504")
                    buf &= "," & d_reader("tb1_J101604")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb1_J101704")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb1_J101804")
                    buf &= "," & d_reader("tb1_J101904")

                    buf &= "," & If(IsDBNull(d_reader("tb1_J101005")), "", If(d_reader("tb1_J101005") <> "", """" & Replace(d_reader("tb1_J101005"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb1_J101105")
                    buf &= "," & d_reader("tb1_J101205")
                    buf &= "," & d_reader("tb1_J101305")
                    buf &= "," & d_reader("tb1_J101405")
                    buf &= "," & d_reader("tb1_J101505")
                    buf &= "," & d_reader("tb1_J101605")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb1_J101705")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb1_J101805")
                    buf &= "," & d_reader("tb1_J101905")

                    buf &= "," & If(IsDBNull(d_reader("tb1_J101006")), "", If(d_reader("tb1_J101006") <> "", """" & Replace(d_reader("tb1_J101006"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb1_J101106")
                    buf &= "," & d_reader("tb1_J101206")
                    buf &= "," & d_reader("tb1_J101306")
                    buf &= "," & d_reader("tb1_J101406")
                    buf &= "," & d_reader("tb1_J101506")
                    buf &= "," & d_reader("tb1_J101606")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb1_J101706")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb1_J101806")
                    buf &= "," & d_reader("tb1_J101906")

                    ' Group 7 closes the tb1 block. After its ten values the line holds 74 fields:
                    ' the four leading fields plus 70.
                    buf &= "," & If(IsDBNull(d_reader("tb1_J101007")), "", If(d_reader("tb1_J101007") <> "", """" & Replace(d_reader("tb1_J101007"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb1_J101107")
                    buf &= "," & d_reader("tb1_J101207")
                    buf &= "," & d_reader("tb1_J101307")
                    buf &= "," & d_reader("tb1_J101407")
                    buf &= "," & d_reader("tb1_J101507")
                    buf &= "," & d_reader("tb1_J101607")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb1_J101707")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb1_J101807")
                    buf &= "," & d_reader("tb1_J101907")

                    ' The J15xx fields come from JISY09F42, with one Refer2 call per field. Each
                    ' call uses a condition with NENDO as a quoted literal and TCD and HCD
                    ' unquoted. The lookup result is appended as returned, with no quoting or
                    ' formatting. After J1509 the line holds 82 fields.
                    buf &= "," & Refer2("JISY09F42", "J1501", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J1502", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J1503", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J1504", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J1505", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J1506", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    ' J1508 follows J1506 directly; no J1507 is read, which matches the header.
                    buf &= "," & Refer2("JISY09F42", "J1508", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J1509", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))

                    ' The tb2 block starts here and mirrors tb1 exactly: text in column 0, column
                    ' 7 truncated to four decimals, and the rest passed through raw.
                    buf &= "," & If(IsDBNull(d_reader("tb2_J201001")), "", If(d_reader("tb2_J201001") <> "", """" & Replace(d_reader("tb2_J201001"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb2_J201101")
                    buf &= "," & d_reader("tb2_J201201")
                    buf &= "," & d_reader("tb2_J201301")
                    buf &= "," & d_reader("tb2_J201401")
                    buf &= "," & d_reader("tb2_J201501")
                    buf &= "," & d_reader("tb2_J201601")
                    ' A small value here shows the truncation: 0.00009 times 10000 is 0.9, Fix
                    ' gives 0, and the field prints as 0.0000.
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb2_J201701")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb2_J201801")
                    buf &= "," & d_reader("tb2_J201901")

                    buf &= "," & If(IsDBNull(d_reader("tb2_J201002")), "", If(d_reader("tb2_J201002") <> "", """" & Replace(d_reader("tb2_J201002"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb2_J201102")
                    buf &= "," & d_reader("tb2_J201202")
                    buf &= "," & d_reader("tb2_J201302")
                    buf &= "," & d_reader("tb2_J201402")
                    buf &= "," & d_reader("tb2_J201502")
                    buf &= "," & d_reader("tb2_J201602")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb2_J201702")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb2_J201802")
                    buf &= "," & d_reader("tb2_J201902")

                    buf &= "," & If(IsDBNull(d_reader("tb2_J201003")), "", If(d_reader("tb2_J201003") <> "", """" & Replace(d_reader("tb2_J201003"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb2_J201103")
                    buf &= "," & d_reader("tb2_J201203")
                    buf &= "," & d_reader("tb2_J201303")
                    buf &= "," & d_reader("tb2_J201403")
                    buf &= "," & d_reader("tb2_J201503")
                    buf &= "," & d_reader("tb2_J201603")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb2_J201703")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb2_J201803")
                    buf &= "," & d_reader("tb2_J201903")

                    buf &= "," & If(IsDBNull(d_reader("tb2_J201004")), "", If(d_reader("tb2_J201004") <> "", """" & Replace(d_reader("tb2_J201004"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb2_J201104")
                    buf &= "," & d_reader("tb2_J201204")
                    buf &= "," & d_reader("tb2_J201304")
                    buf &= "," & d_reader("tb2_J201404")
                    buf &= "," & d_reader("tb2_J201504")
                    buf &= "," & d_reader("tb2_J201604")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb2_J201704")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb2_J201804")
                    buf &= "," & d_reader("tb2_J201904")

                    buf &= "," & If(IsDBNull(d_reader("tb2_J201005")), "", If(d_reader("tb2_J201005") <> "", """" & Replace(d_reader("tb2_J201005"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb2_J201105")
                    buf &= "," & d_reader("tb2_J201205")
                    buf &= "," & d_reader("tb2_J201305")
                    buf &= "," & d_reader("tb2_J201405")
                    buf &= "," & d_reader("tb2_J201505")
                    buf &= "," & d_reader("tb2_J201605")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb2_J201705")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb2_J201805")
                    buf &= "," & d_reader("tb2_J201905")

                    buf &= "," & If(IsDBNull(d_reader("tb2_J201006")), "", If(d_reader("tb2_J201006") <> "", """" & Replace(d_reader("tb2_J201006"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb2_J201106")
                    buf &= "," & d_reader("tb2_J201206")
                    buf &= "," & d_reader("tb2_J201306")
                    buf &= "," & d_reader("tb2_J201406")
                    buf &= "," & d_reader("tb2_J201506")
                    buf &= "," & d_reader("tb2_J201606")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb2_J201706")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb2_J201806")
                    buf &= "," & d_reader("tb2_J201906")

                    ' Last tb2 group. After it the line holds 152 fields, before the eight J25xx
                    ' lookups bring it to 160.
                    buf &= "," & If(IsDBNull(d_reader("tb2_J201007")), "", If(d_reader("tb2_J201007") <> "", """" & Replace(d_reader("tb2_J201007"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb2_J201107")
                    buf &= "," & d_reader("tb2_J201207")
                    buf &= "," & d_reader("tb2_J201307")
                    buf &= "," & d_reader("tb2_J201407")
                    buf &= "," & d_reader("tb2_J201507")
                    buf &= "," & d_reader("tb2_J201607")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb2_J201707")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb2_J201807")
                    buf &= "," & d_reader("tb2_J201907")

                    ' The J25xx lookups key on tb1's NENDO, TCD and HCD, which the joins make
                    ' equal to the tb2 row's own keys.
                    buf &= "," & Refer2("JISY09F42", "J2501", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J2502", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J2503", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J2504", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J2505", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J2506", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J2508", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J2509", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))

                    ' tb3 groups have nine values: text column 0, raw columns 1 to 5, column 7
                    ' truncated, then raw columns 8 and 9. Because column 6 is absent, the
                    ' truncated value is the seventh field of each group here rather than the
                    ' eighth as in tb1 and tb2.
                    buf &= "," & If(IsDBNull(d_reader("tb3_J301001")), "", If(d_reader("tb3_J301001") <> "", """" & Replace(d_reader("tb3_J301001"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb3_J301101")
                    buf &= "," & d_reader("tb3_J301201")
                    buf &= "," & d_reader("tb3_J301301")
                    buf &= "," & d_reader("tb3_J301401")
                    buf &= "," & d_reader("tb3_J301501")
                    ' The same four-decimal truncation applies. The header labels this value
                    ' J3017, and in later groups J30g7.
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb3_J301701")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb3_J301801")
                    buf &= "," & d_reader("tb3_J301901")

                    buf &= "," & If(IsDBNull(d_reader("tb3_J301002")), "", If(d_reader("tb3_J301002") <> "", """" & Replace(d_reader("tb3_J301002"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb3_J301102")
                    buf &= "," & d_reader("tb3_J301202")
                    buf &= "," & d_reader("tb3_J301302")
                    buf &= "," & d_reader("tb3_J301402")
                    buf &= "," & d_reader("tb3_J301502")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb3_J301702")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb3_J301802")
                    buf &= "," & d_reader("tb3_J301902")

                    buf &= "," & If(IsDBNull(d_reader("tb3_J301003")), "", If(d_reader("tb3_J301003") <> "", """" & Replace(d_reader("tb3_J301003"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb3_J301103")
                    buf &= "," & d_reader("tb3_J301203")
                    buf &= "," & d_reader("tb3_J301303")
                    buf &= "," & d_reader("tb3_J301403")
                    buf &= "," & d_reader("tb3_J301503")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb3_J301703")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb3_J301803")
                    buf &= "," & d_reader("tb3_J301903")

                    ' The tb3 pattern continues for the 04 columns; no J301604 is read between
                    ' J301504 and J301704.
                    buf &= "," & If(IsDBNull(d_reader("tb3_J301004")), "", If(d_reader("tb3_J301004") <> "", """" & Replace(d_reader("tb3_J301004"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb3_J301104")
                    buf &= "," & d_reader("tb3_J301204")
                    buf &= "," & d_reader("tb3_J301304")
                    buf &= "," & d_reader("tb3_J301404")
                    buf &= "," & d_reader("tb3_J301504")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb3_J301704")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb3_J301804")
                    buf &= "," & d_reader("tb3_J301904")

                    buf &= "," & If(IsDBNull(d_reader("tb3_J301005")), "", If(d_reader("tb3_J301005") <> "", """" & Replace(d_reader("tb3_J301005"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb3_J301105")
                    buf &= "," & d_reader("tb3_J301205")
                    buf &= "," & d_reader("tb3_J301305")
                    buf &= "," & d_reader("tb3_J301405")
                    buf &= "," & d_reader("tb3_J301505")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb3_J301705")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb3_J301805")
                    buf &= "," & d_reader("tb3_J301905")

                    buf &= "," & If(IsDBNull(d_reader("tb3_J301006")), "", If(d_reader("tb3_J301006") <> "", """" & Replace(d_reader("tb3_J301006"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb3_J301106")
                    buf &= "," & d_reader("tb3_J301206")
                    buf &= "," & d_reader("tb3_J301306")
                    buf &= "," & d_reader("tb3_J301406")
                    buf &= "," & d_reader("tb3_J301506")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb3_J301706")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb3_J301806")
                    buf &= "," & d_reader("tb3_J301906")

                    ' Last tb3 group. After it the line holds 160 + 63 = 223 fields.
                    buf &= "," & If(IsDBNull(d_reader("tb3_J301007")), "", If(d_reader("tb3_J301007") <> "", """" & Replace(d_reader("tb3_J301007"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb3_J301107")
                    buf &= "," & d_reader("tb3_J301207")
                    buf &= "," & d_reader("tb3_J301307")
                    buf &= "," & d_reader("tb3_J301407")
                    buf &= "," & d_reader("tb3_J301507")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb3_J301707")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb3_J301807")
                    buf &= "," & d_reader("tb3_J301907")

                    ' Seven J35xx lookups with the same key condition as the earlier sets. J3506
                    ' is not read, so this set is one shorter than the J15xx and J25xx sets,
                    ' bringing the line to 230 fields.
                    buf &= "," & Refer2("JISY09F42", "J3501", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J3502", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J3503", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J3504", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J3505", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J3508", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J3509", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))

                    ' The tb4 block has the same layout as tb3: nine values per group, with column
                    ' 7 truncated to four decimals and column 6 absent.
                    buf &= "," & If(IsDBNull(d_reader("tb4_J401001")), "", If(d_reader("tb4_J401001") <> "", """" & Replace(d_reader("tb4_J401001"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb4_J401101")
                    buf &= "," & d_reader("tb4_J401201")
                    buf &= "," & d_reader("tb4_J401301")
                    buf &= "," & d_reader("tb4_J401401")
                    buf &= "," & d_reader("tb4_J401501")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb4_J401701")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb4_J401801")
                    buf &= "," & d_reader("tb4_J401901")

                    buf &= "," & If(IsDBNull(d_reader("tb4_J401002")), "", If(d_reader("tb4_J401002") <> "", """" & Replace(d_reader("tb4_J401002"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb4_J401102")
                    buf &= "," & d_reader("tb4_J401202")
                    buf &= "," & d_reader("tb4_J401302")
                    buf &= "," & d_reader("tb4_J401402")
                    buf &= "," & d_reader("tb4_J401502")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb4_J401702")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb4_J401802")
                    buf &= "," & d_reader("tb4_J401902")

                    buf &= "," & If(IsDBNull(d_reader("tb4_J401003")), "", If(d_reader("tb4_J401003") <> "", """" & Replace(d_reader("tb4_J401003"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb4_J401103")
                    buf &= "," & d_reader("tb4_J401203")
                    buf &= "," & d_reader("tb4_J401303")
                    buf &= "," & d_reader("tb4_J401403")
                    buf &= "," & d_reader("tb4_J401503")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb4_J401703")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb4_J401803")
                    buf &= "," & d_reader("tb4_J401903")

                    buf &= "," & If(IsDBNull(d_reader("tb4_J401004")), "", If(d_reader("tb4_J401004") <> "", """" & Replace(d_reader("tb4_J401004"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb4_J401104")
                    buf &= "," & d_reader("tb4_J401204")
                    buf &= "," & d_reader("tb4_J401304")
                    buf &= "," & d_reader("tb4_J401404")
                    buf &= "," & d_reader("tb4_J401504")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb4_J401704")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb4_J401804")
                    buf &= "," & d_reader("tb4_J401904")

                    buf &= "," & If(IsDBNull(d_reader("tb4_J401005")), "", If(d_reader("tb4_J401005") <> "", """" & Replace(d_reader("tb4_J401005"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb4_J401105")
                    buf &= "," & d_reader("tb4_J401205")
                    buf &= "," & d_reader("tb4_J401305")
                    buf &= "," & d_reader("tb4_J401405")
                    buf &= "," & d_reader("tb4_J401505")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb4_J401705")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb4_J401805")
                    buf &= "," & d_reader("tb4_J401905")

                    buf &= "," & If(IsDBNull(d_reader("tb4_J401006")), "", If(d_reader("tb4_J401006") <> "", """" & Replace(d_reader("tb4_J401006"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb4_J401106")
                    buf &= "," & d_reader("tb4_J401206")
                    buf &= "," & d_reader("tb4_J401306")
                    buf &= "," & d_reader("tb4_J401406")
                    buf &= "," & d_reader("tb4_J401506")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb4_J401706")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb4_J401806")
                    buf &= "," & d_reader("tb4_J401906")

                    ' Last tb4 group. After it the line holds 230 + 63 = 293 fields, and the seven
                    ' J45xx lookups bring it to the header's 300.
                    buf &= "," & If(IsDBNull(d_reader("tb4_J401007")), "", If(d_reader("tb4_J401007") <> "", """" & Replace(d_reader("tb4_J401007"), """", """""") & """", ""))
                    buf &= "," & d_reader("tb4_J401107")
                    buf &= "," & d_reader("tb4_J401207")
                    buf &= "," & d_reader("tb4_J401307")
                    buf &= "," & d_reader("tb4_J401407")
                    buf &= "," & d_reader("tb4_J401507")
                    buf &= "," & (Fix(Decimal.Parse(d_reader("tb4_J401707")) * 10000) / 10000).ToString("0.0000")  '小数第４位を残す
                    buf &= "," & d_reader("tb4_J401807")
                    buf &= "," & d_reader("tb4_J401907")

                    ' The final lookups use the same JISY09F42 condition, and J4509 is the last
                    ' field of the line.
                    buf &= "," & Refer2("JISY09F42", "J4501", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J4502", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J4503", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J4504", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J4505", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J4508", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))
                    buf &= "," & Refer2("JISY09F42", "J4509", "NENDO='" & d_reader("tb1_NENDO") & "' AND " & "TCD" & "=" & d_reader("tb1_TCD") & " AND " & "HCD" & "=" & d_reader("tb1_HCD"))

                    ' Each data line passes through CNM_CUT before it is written. selcnt is
                    ' incremented only after WriteLine returns, so it counts lines actually handed
                    ' to the writer.
                    f.WriteLine(CNM_CUT(buf))
                    selcnt += 1
                End While
            End If

            ' Closing here flushes the file. Clearing isOPEN afterwards stops the Finally block
            ' from closing it a second time.
            f.Close()
            isOPEN = False
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException. The Finally block still runs before this exception leaves the
            ' method.
            Throw New Exception("JY0804F1CV " & ex.Message, ex)
        Finally
            ' isOPEN is still True here only when an exception skipped the normal Close.
            If isOPEN = True Then f.Close()
            ' A run that wrote no data line deletes the file, so no header-only file is left; this
            ' includes a failure before the first row. Otherwise the number of rows written is
            ' added to JISCNT. The same happens when an exception stops the loop partway, and the
            ' rows already written stay in the file.
            If selcnt = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += selcnt
            End If
            ' The reader is released after the writer is closed and the file decision is made.
            ' d_reader is still Nothing when the failure came before the query returned.
            If d_reader IsNot Nothing Then d_reader.Dispose()
        End Try

        ' This line is reached only when the Try completed, because the Catch always rethrows.
        ' Callers see failure as an exception, not as a False result.
        JY0804F1CV = True
    End Function

End Class
