' Writes a Shift-JIS CSV file at pPATH with one line per year and insurer found in all four tables
' JISYFINP1 to JISYFINP4. The function builds a fixed SELECT, opens the writer, writes a quoted
' header, then runs the query through DBJ.ExecuteSql2 and reads each record by alias name. Each
' line mixes reader fields with per-row lookups: Refer for the insurer name and Refer2 on
' JISY08F32 for extra figures. It passes through CNM_CUT before it is written. Finally closes the
' writer, then either deletes a file with no data line or adds the line count to JISCNT, and
' disposes the reader.
Imports System.Text

Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' F31(集計結果CSVファイル)
    ''' </summary>
    Public Function JY07031F1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' This starts as Nothing so that Finally can tell whether the query ran before disposing
        ' the reader.
        Dim rp2 As System.Data.Odbc.OdbcDataReader = Nothing

        ' The statement is assembled from fixed text alone, so each call runs the same SQL. It is
        ' fully built before the output file is opened.
        Dim sSQL As String = ""
        ' wSTR holds one data line while its 376 fields are appended. The line reaches the file in
        ' a single WriteLine after the last lookup, so a failure partway through a record never
        ' leaves half a line behind.
        Dim wSTR As String = ""
        ' This is True only while sw is open and not yet closed by the normal path. The Finally
        ' block reads it to avoid a second Close.
        Dim stw As Boolean = False
        ' This counts data rows only, not the header. Zero means the file is to be deleted in
        ' Finally.
        Dim cnt As Integer = 0

        '--------------------------------------
        'sql作成
        '--------------------------------------
        sSQL = "SELECT "

        ' Each selected column gets an alias with its table prefix, because all four tables share
        ' the same key columns. The row loop reads fields by these alias names, so any rename here
        ' must be repeated there.
        sSQL += " tb1.TCD As tb1_TCD"
        ' Of the three key columns, TCD is never written as a field of its own; it is selected
        ' only to build the Refer and Refer2 conditions. NENDO and HCD likewise come from tb1
        ' alone, because the join conditions force the tb2 to tb4 key values to equal them.
        sSQL += ",tb1.NENDO As tb1_NENDO"
        ' HCD is used in two forms per record: through Val for the zero-padded second column, and
        ' raw inside every lookup condition. For a stored numeric 7, the file shows 007 while each
        ' condition reads HCD=7.
        sSQL += ",tb1.HCD As tb1_HCD"
        ' J101001 to J101901 form the first group. The last two digits, 01, number the group, and
        ' the digit before them numbers the item, 0 to 9. The SELECT lists the ten items in order
        ' and the row builder reads them in the same order, so group 1 fills file columns 5 to 14.
        sSQL += ",tb1.J101001 As tb1_J101001"
        sSQL += ",tb1.J101101 As tb1_J101101"
        sSQL += ",tb1.J101201 As tb1_J101201"
        sSQL += ",tb1.J101301 As tb1_J101301"
        sSQL += ",tb1.J101401 As tb1_J101401"
        sSQL += ",tb1.J101501 As tb1_J101501"
        sSQL += ",tb1.J101601 As tb1_J101601"
        sSQL += ",tb1.J101701 As tb1_J101701"
        sSQL += ",tb1.J101801 As tb1_J101801"
        sSQL += ",tb1.J101901 As tb1_J101901"
        ' Group 02 starts here. Each tb1 group is ten columns wide, so group g fills file columns
        ' 5 + 10(g-1) to 14 + 10(g-1). For group 2 that is columns 15 to 24, headed J1020 to
        ' J1029.
        sSQL += ",tb1.J101002 As tb1_J101002"
        sSQL += ",tb1.J101102 As tb1_J101102"
        sSQL += ",tb1.J101202 As tb1_J101202"
        sSQL += ",tb1.J101302 As tb1_J101302"
        sSQL += ",tb1.J101402 As tb1_J101402"
        sSQL += ",tb1.J101502 As tb1_J101502"
        sSQL += ",tb1.J101602 As tb1_J101602"
        sSQL += ",tb1.J101702 As tb1_J101702"
        sSQL += ",tb1.J101802 As tb1_J101802"
        sSQL += ",tb1.J101902 As tb1_J101902"
        ' Group 03 fills file columns 25 to 34 under J1030 to J1039.
        sSQL += ",tb1.J101003 As tb1_J101003"
        sSQL += ",tb1.J101103 As tb1_J101103"
        sSQL += ",tb1.J101203 As tb1_J101203"
        sSQL += ",tb1.J101303 As tb1_J101303"
        sSQL += ",tb1.J101403 As tb1_J101403"
        sSQL += ",tb1.J101503 As tb1_J101503"
        sSQL += ",tb1.J101603 As tb1_J101603"
        sSQL += ",tb1.J101703 As tb1_J101703"
        sSQL += ",tb1.J101803 As tb1_J101803"
        sSQL += ",tb1.J101903 As tb1_J101903"
        sSQL += ",tb1.J101004 As tb1_J101004"
        sSQL += ",tb1.J101104 As tb1_J101104"
        sSQL += ",tb1.J101204 As tb1_J101204"
        sSQL += ",tb1.J101304 As tb1_J101304"
        sSQL += ",tb1.J101404 As tb1_J101404"
        sSQL += ",tb1.J101504 As tb1_J101504"
        sSQL += ",tb1.J101604 As tb1_J101604"
        sSQL += ",tb1.J101704 As tb1_J101704"
        sSQL += ",tb1.J101804 As tb1_J101804"
        sSQL += ",tb1.J101904 As tb1_J101904"
        sSQL += ",tb1.J101005 As tb1_J101005"
        sSQL += ",tb1.J101105 As tb1_J101105"
        sSQL += ",tb1.J101205 As tb1_J101205"
        sSQL += ",tb1.J101305 As tb1_J101305"
        sSQL += ",tb1.J101405 As tb1_J101405"
        sSQL += ",tb1.J101505 As tb1_J101505"
        sSQL += ",tb1.J101605 As tb1_J101605"
        sSQL += ",tb1.J101705 As tb1_J101705"
        sSQL += ",tb1.J101805 As tb1_J101805"
        sSQL += ",tb1.J101905 As tb1_J101905"
        ' Group 06 begins here and, by the same rule, fills file columns 55 to 64 under J1060 to
        ' J1069.
        sSQL += ",tb1.J101006 As tb1_J101006"
        sSQL += ",tb1.J101106 As tb1_J101106"
        sSQL += ",tb1.J101206 As tb1_J101206"
        sSQL += ",tb1.J101306 As tb1_J101306"
        sSQL += ",tb1.J101406 As tb1_J101406"
        sSQL += ",tb1.J101506 As tb1_J101506"
        sSQL += ",tb1.J101606 As tb1_J101606"
        sSQL += ",tb1.J101706 As tb1_J101706"
        sSQL += ",tb1.J101806 As tb1_J101806"
        sSQL += ",tb1.J101906 As tb1_J101906"
        sSQL += ",tb1.J101007 As tb1_J101007"
        sSQL += ",tb1.J101107 As tb1_J101107"
        sSQL += ",tb1.J101207 As tb1_J101207"
        sSQL += ",tb1.J101307 As tb1_J101307"
        sSQL += ",tb1.J101407 As tb1_J101407"
        sSQL += ",tb1.J101507 As tb1_J101507"
        sSQL += ",tb1.J101607 As tb1_J101607"
        sSQL += ",tb1.J101707 As tb1_J101707"
        sSQL += ",tb1.J101807 As tb1_J101807"
        sSQL += ",tb1.J101907 As tb1_J101907"
        sSQL += ",tb1.J101008 As tb1_J101008"
        sSQL += ",tb1.J101108 As tb1_J101108"
        sSQL += ",tb1.J101208 As tb1_J101208"
        sSQL += ",tb1.J101308 As tb1_J101308"
        sSQL += ",tb1.J101408 As tb1_J101408"
        sSQL += ",tb1.J101508 As tb1_J101508"
        sSQL += ",tb1.J101608 As tb1_J101608"
        sSQL += ",tb1.J101708 As tb1_J101708"
        sSQL += ",tb1.J101808 As tb1_J101808"
        sSQL += ",tb1.J101908 As tb1_J101908"
        sSQL += ",tb1.J101009 As tb1_J101009"
        sSQL += ",tb1.J101109 As tb1_J101109"
        sSQL += ",tb1.J101209 As tb1_J101209"
        sSQL += ",tb1.J101309 As tb1_J101309"
        sSQL += ",tb1.J101409 As tb1_J101409"
        sSQL += ",tb1.J101509 As tb1_J101509"
        sSQL += ",tb1.J101609 As tb1_J101609"
        sSQL += ",tb1.J101709 As tb1_J101709"
        sSQL += ",tb1.J101809 As tb1_J101809"
        ' J101909, the ninetieth tb1 column, ends up in file column 94 under J1099. It is the last
        ' field before the eight J15 lookups.
        sSQL += ",tb1.J101909 As tb1_J101909"
        ' tb2 repeats the tb1 pattern with the prefix J201: nine groups of ten items, ninety
        ' columns. In the file they come after the J15 block, so J201001 lands in column 103 under
        ' J2010 and J201909 in column 192 under J2099.
        sSQL += ",tb2.J201001 As tb2_J201001"
        sSQL += ",tb2.J201101 As tb2_J201101"
        sSQL += ",tb2.J201201 As tb2_J201201"
        sSQL += ",tb2.J201301 As tb2_J201301"
        sSQL += ",tb2.J201401 As tb2_J201401"
        sSQL += ",tb2.J201501 As tb2_J201501"
        sSQL += ",tb2.J201601 As tb2_J201601"
        sSQL += ",tb2.J201701 As tb2_J201701"
        sSQL += ",tb2.J201801 As tb2_J201801"
        sSQL += ",tb2.J201901 As tb2_J201901"
        sSQL += ",tb2.J201002 As tb2_J201002"
        sSQL += ",tb2.J201102 As tb2_J201102"
        sSQL += ",tb2.J201202 As tb2_J201202"
        sSQL += ",tb2.J201302 As tb2_J201302"
        sSQL += ",tb2.J201402 As tb2_J201402"
        sSQL += ",tb2.J201502 As tb2_J201502"
        sSQL += ",tb2.J201602 As tb2_J201602"
        sSQL += ",tb2.J201702 As tb2_J201702"
        sSQL += ",tb2.J201802 As tb2_J201802"
        sSQL += ",tb2.J201902 As tb2_J201902"
        sSQL += ",tb2.J201003 As tb2_J201003"
        sSQL += ",tb2.J201103 As tb2_J201103"
        sSQL += ",tb2.J201203 As tb2_J201203"
        sSQL += ",tb2.J201303 As tb2_J201303"
        sSQL += ",tb2.J201403 As tb2_J201403"
        sSQL += ",tb2.J201503 As tb2_J201503"
        sSQL += ",tb2.J201603 As tb2_J201603"
        sSQL += ",tb2.J201703 As tb2_J201703"
        sSQL += ",tb2.J201803 As tb2_J201803"
        sSQL += ",tb2.J201903 As tb2_J201903"
        sSQL += ",tb2.J201004 As tb2_J201004"
        sSQL += ",tb2.J201104 As tb2_J201104"
        sSQL += ",tb2.J201204 As tb2_J201204"
        sSQL += ",tb2.J201304 As tb2_J201304"
        sSQL += ",tb2.J201404 As tb2_J201404"
        sSQL += ",tb2.J201504 As tb2_J201504"
        sSQL += ",tb2.J201604 As tb2_J201604"
        sSQL += ",tb2.J201704 As tb2_J201704"
        sSQL += ",tb2.J201804 As tb2_J201804"
        sSQL += ",tb2.J201904 As tb2_J201904"
        sSQL += ",tb2.J201005 As tb2_J201005"
        sSQL += ",tb2.J201105 As tb2_J201105"
        sSQL += ",tb2.J201205 As tb2_J201205"
        sSQL += ",tb2.J201305 As tb2_J201305"
        sSQL += ",tb2.J201405 As tb2_J201405"
        sSQL += ",tb2.J201505 As tb2_J201505"
        sSQL += ",tb2.J201605 As tb2_J201605"
        sSQL += ",tb2.J201705 As tb2_J201705"
        sSQL += ",tb2.J201805 As tb2_J201805"
        sSQL += ",tb2.J201905 As tb2_J201905"
        sSQL += ",tb2.J201006 As tb2_J201006"
        sSQL += ",tb2.J201106 As tb2_J201106"
        sSQL += ",tb2.J201206 As tb2_J201206"
        sSQL += ",tb2.J201306 As tb2_J201306"
        sSQL += ",tb2.J201406 As tb2_J201406"
        sSQL += ",tb2.J201506 As tb2_J201506"
        sSQL += ",tb2.J201606 As tb2_J201606"
        sSQL += ",tb2.J201706 As tb2_J201706"
        sSQL += ",tb2.J201806 As tb2_J201806"
        sSQL += ",tb2.J201906 As tb2_J201906"
        sSQL += ",tb2.J201007 As tb2_J201007"
        sSQL += ",tb2.J201107 As tb2_J201107"
        sSQL += ",tb2.J201207 As tb2_J201207"
        sSQL += ",tb2.J201307 As tb2_J201307"
        sSQL += ",tb2.J201407 As tb2_J201407"
        sSQL += ",tb2.J201507 As tb2_J201507"
        sSQL += ",tb2.J201607 As tb2_J201607"
        sSQL += ",tb2.J201707 As tb2_J201707"
        sSQL += ",tb2.J201807 As tb2_J201807"
        sSQL += ",tb2.J201907 As tb2_J201907"
        sSQL += ",tb2.J201008 As tb2_J201008"
        sSQL += ",tb2.J201108 As tb2_J201108"
        sSQL += ",tb2.J201208 As tb2_J201208"
        sSQL += ",tb2.J201308 As tb2_J201308"
        sSQL += ",tb2.J201408 As tb2_J201408"
        sSQL += ",tb2.J201508 As tb2_J201508"
        sSQL += ",tb2.J201608 As tb2_J201608"
        sSQL += ",tb2.J201708 As tb2_J201708"
        sSQL += ",tb2.J201808 As tb2_J201808"
        sSQL += ",tb2.J201908 As tb2_J201908"
        sSQL += ",tb2.J201009 As tb2_J201009"
        sSQL += ",tb2.J201109 As tb2_J201109"
        sSQL += ",tb2.J201209 As tb2_J201209"
        sSQL += ",tb2.J201309 As tb2_J201309"
        sSQL += ",tb2.J201409 As tb2_J201409"
        sSQL += ",tb2.J201509 As tb2_J201509"
        sSQL += ",tb2.J201609 As tb2_J201609"
        sSQL += ",tb2.J201709 As tb2_J201709"
        sSQL += ",tb2.J201809 As tb2_J201809"
        sSQL += ",tb2.J201909 As tb2_J201909"
        ' tb3 also has nine groups, but each has only nine items: the SELECT goes from J3015xx
        ' straight to J3017xx and never fetches a J3016xx column. That gives 81 tb3 columns, the
        ' first of which lands in file column 201.
        sSQL += ",tb3.J301001 As tb3_J301001"
        sSQL += ",tb3.J301101 As tb3_J301101"
        sSQL += ",tb3.J301201 As tb3_J301201"
        sSQL += ",tb3.J301301 As tb3_J301301"
        sSQL += ",tb3.J301401 As tb3_J301401"
        sSQL += ",tb3.J301501 As tb3_J301501"
        ' Item 7 is the seventh value fetched for each tb3 group, not the eighth as in tb1 and
        ' tb2. J301701 therefore lands in column 207 under J3017.
        sSQL += ",tb3.J301701 As tb3_J301701"
        sSQL += ",tb3.J301801 As tb3_J301801"
        sSQL += ",tb3.J301901 As tb3_J301901"
        sSQL += ",tb3.J301002 As tb3_J301002"
        sSQL += ",tb3.J301102 As tb3_J301102"
        sSQL += ",tb3.J301202 As tb3_J301202"
        sSQL += ",tb3.J301302 As tb3_J301302"
        sSQL += ",tb3.J301402 As tb3_J301402"
        sSQL += ",tb3.J301502 As tb3_J301502"
        sSQL += ",tb3.J301702 As tb3_J301702"
        sSQL += ",tb3.J301802 As tb3_J301802"
        sSQL += ",tb3.J301902 As tb3_J301902"
        sSQL += ",tb3.J301003 As tb3_J301003"
        sSQL += ",tb3.J301103 As tb3_J301103"
        sSQL += ",tb3.J301203 As tb3_J301203"
        sSQL += ",tb3.J301303 As tb3_J301303"
        sSQL += ",tb3.J301403 As tb3_J301403"
        sSQL += ",tb3.J301503 As tb3_J301503"
        sSQL += ",tb3.J301703 As tb3_J301703"
        sSQL += ",tb3.J301803 As tb3_J301803"
        sSQL += ",tb3.J301903 As tb3_J301903"
        sSQL += ",tb3.J301004 As tb3_J301004"
        sSQL += ",tb3.J301104 As tb3_J301104"
        sSQL += ",tb3.J301204 As tb3_J301204"
        sSQL += ",tb3.J301304 As tb3_J301304"
        sSQL += ",tb3.J301404 As tb3_J301404"
        sSQL += ",tb3.J301504 As tb3_J301504"
        sSQL += ",tb3.J301704 As tb3_J301704"
        sSQL += ",tb3.J301804 As tb3_J301804"
        sSQL += ",tb3.J301904 As tb3_J301904"
        sSQL += ",tb3.J301005 As tb3_J301005"
        sSQL += ",tb3.J301105 As tb3_J301105"
        sSQL += ",tb3.J301205 As tb3_J301205"
        sSQL += ",tb3.J301305 As tb3_J301305"
        sSQL += ",tb3.J301405 As tb3_J301405"
        sSQL += ",tb3.J301505 As tb3_J301505"
        sSQL += ",tb3.J301705 As tb3_J301705"
        sSQL += ",tb3.J301805 As tb3_J301805"
        sSQL += ",tb3.J301905 As tb3_J301905"
        sSQL += ",tb3.J301006 As tb3_J301006"
        sSQL += ",tb3.J301106 As tb3_J301106"
        sSQL += ",tb3.J301206 As tb3_J301206"
        sSQL += ",tb3.J301306 As tb3_J301306"
        sSQL += ",tb3.J301406 As tb3_J301406"
        sSQL += ",tb3.J301506 As tb3_J301506"
        sSQL += ",tb3.J301706 As tb3_J301706"
        sSQL += ",tb3.J301806 As tb3_J301806"
        sSQL += ",tb3.J301906 As tb3_J301906"
        sSQL += ",tb3.J301007 As tb3_J301007"
        sSQL += ",tb3.J301107 As tb3_J301107"
        sSQL += ",tb3.J301207 As tb3_J301207"
        sSQL += ",tb3.J301307 As tb3_J301307"
        sSQL += ",tb3.J301407 As tb3_J301407"
        sSQL += ",tb3.J301507 As tb3_J301507"
        sSQL += ",tb3.J301707 As tb3_J301707"
        sSQL += ",tb3.J301807 As tb3_J301807"
        sSQL += ",tb3.J301907 As tb3_J301907"
        sSQL += ",tb3.J301008 As tb3_J301008"
        sSQL += ",tb3.J301108 As tb3_J301108"
        sSQL += ",tb3.J301208 As tb3_J301208"
        sSQL += ",tb3.J301308 As tb3_J301308"
        sSQL += ",tb3.J301408 As tb3_J301408"
        sSQL += ",tb3.J301508 As tb3_J301508"
        sSQL += ",tb3.J301708 As tb3_J301708"
        sSQL += ",tb3.J301808 As tb3_J301808"
        sSQL += ",tb3.J301908 As tb3_J301908"
        sSQL += ",tb3.J301009 As tb3_J301009"
        sSQL += ",tb3.J301109 As tb3_J301109"
        sSQL += ",tb3.J301209 As tb3_J301209"
        sSQL += ",tb3.J301309 As tb3_J301309"
        sSQL += ",tb3.J301409 As tb3_J301409"
        sSQL += ",tb3.J301509 As tb3_J301509"
        sSQL += ",tb3.J301709 As tb3_J301709"
        sSQL += ",tb3.J301809 As tb3_J301809"
        ' J301909 ends tb3 at file column 281. The seven J35 lookups then take columns 282 to 288.
        sSQL += ",tb3.J301909 As tb3_J301909"
        ' tb4 uses the same nine-item groups as tb3, 81 columns in all. J401001 lands in file
        ' column 289 under J4010.
        sSQL += ",tb4.J401001 As tb4_J401001"
        sSQL += ",tb4.J401101 As tb4_J401101"
        sSQL += ",tb4.J401201 As tb4_J401201"
        sSQL += ",tb4.J401301 As tb4_J401301"
        sSQL += ",tb4.J401401 As tb4_J401401"
        sSQL += ",tb4.J401501 As tb4_J401501"
        ' As in tb3, J401701 is selected directly after J401501, keeping the order that the header
        ' and row builder rely on.
        sSQL += ",tb4.J401701 As tb4_J401701"
        sSQL += ",tb4.J401801 As tb4_J401801"
        sSQL += ",tb4.J401901 As tb4_J401901"
        sSQL += ",tb4.J401002 As tb4_J401002"
        sSQL += ",tb4.J401102 As tb4_J401102"
        sSQL += ",tb4.J401202 As tb4_J401202"
        sSQL += ",tb4.J401302 As tb4_J401302"
        sSQL += ",tb4.J401402 As tb4_J401402"
        sSQL += ",tb4.J401502 As tb4_J401502"
        sSQL += ",tb4.J401702 As tb4_J401702"
        sSQL += ",tb4.J401802 As tb4_J401802"
        sSQL += ",tb4.J401902 As tb4_J401902"
        sSQL += ",tb4.J401003 As tb4_J401003"
        sSQL += ",tb4.J401103 As tb4_J401103"
        sSQL += ",tb4.J401203 As tb4_J401203"
        sSQL += ",tb4.J401303 As tb4_J401303"
        sSQL += ",tb4.J401403 As tb4_J401403"
        sSQL += ",tb4.J401503 As tb4_J401503"
        sSQL += ",tb4.J401703 As tb4_J401703"
        sSQL += ",tb4.J401803 As tb4_J401803"
        sSQL += ",tb4.J401903 As tb4_J401903"
        sSQL += ",tb4.J401004 As tb4_J401004"
        sSQL += ",tb4.J401104 As tb4_J401104"
        sSQL += ",tb4.J401204 As tb4_J401204"
        sSQL += ",tb4.J401304 As tb4_J401304"
        sSQL += ",tb4.J401404 As tb4_J401404"
        sSQL += ",tb4.J401504 As tb4_J401504"
        sSQL += ",tb4.J401704 As tb4_J401704"
        sSQL += ",tb4.J401804 As tb4_J401804"
        sSQL += ",tb4.J401904 As tb4_J401904"
        sSQL += ",tb4.J401005 As tb4_J401005"
        sSQL += ",tb4.J401105 As tb4_J401105"
        sSQL += ",tb4.J401205 As tb4_J401205"
        sSQL += ",tb4.J401305 As tb4_J401305"
        sSQL += ",tb4.J401405 As tb4_J401405"
        sSQL += ",tb4.J401505 As tb4_J401505"
        sSQL += ",tb4.J401705 As tb4_J401705"
        sSQL += ",tb4.J401805 As tb4_J401805"
        sSQL += ",tb4.J401905 As tb4_J401905"
        sSQL += ",tb4.J401006 As tb4_J401006"
        sSQL += ",tb4.J401106 As tb4_J401106"
        sSQL += ",tb4.J401206 As tb4_J401206"
        sSQL += ",tb4.J401306 As tb4_J401306"
        sSQL += ",tb4.J401406 As tb4_J401406"
        sSQL += ",tb4.J401506 As tb4_J401506"
        sSQL += ",tb4.J401706 As tb4_J401706"
        sSQL += ",tb4.J401806 As tb4_J401806"
        sSQL += ",tb4.J401906 As tb4_J401906"
        sSQL += ",tb4.J401007 As tb4_J401007"
        sSQL += ",tb4.J401107 As tb4_J401107"
        sSQL += ",tb4.J401207 As tb4_J401207"
        sSQL += ",tb4.J401307 As tb4_J401307"
        sSQL += ",tb4.J401407 As tb4_J401407"
        sSQL += ",tb4.J401507 As tb4_J401507"
        sSQL += ",tb4.J401707 As tb4_J401707"
        sSQL += ",tb4.J401807 As tb4_J401807"
        sSQL += ",tb4.J401907 As tb4_J401907"
        sSQL += ",tb4.J401008 As tb4_J401008"
        sSQL += ",tb4.J401108 As tb4_J401108"
        sSQL += ",tb4.J401208 As tb4_J401208"
        sSQL += ",tb4.J401308 As tb4_J401308"
        sSQL += ",tb4.J401408 As tb4_J401408"
        sSQL += ",tb4.J401508 As tb4_J401508"
        sSQL += ",tb4.J401708 As tb4_J401708"
        sSQL += ",tb4.J401808 As tb4_J401808"
        sSQL += ",tb4.J401908 As tb4_J401908"
        sSQL += ",tb4.J401009 As tb4_J401009"
        sSQL += ",tb4.J401109 As tb4_J401109"
        sSQL += ",tb4.J401209 As tb4_J401209"
        sSQL += ",tb4.J401309 As tb4_J401309"
        sSQL += ",tb4.J401409 As tb4_J401409"
        sSQL += ",tb4.J401509 As tb4_J401509"
        sSQL += ",tb4.J401709 As tb4_J401709"
        sSQL += ",tb4.J401809 As tb4_J401809"
        ' This is the last of 345 selected columns: three keys, 90 from tb1, 90 from tb2, 81 from
        ' tb3 and 81 from tb4. It has no trailing comma, and the FROM text below starts with a
        ' space so the two pieces do not run together.
        sSQL += ",tb4.J401909 As tb4_J401909"

        ' Rows are matched on HCD, NENDO and TCD. Inner joins keep an insurer only when its HCD
        ' appears in all four result tables. An insurer missing from any one of them produces no row
        ' at all.
        sSQL += " from JISYFINP1 As tb1 "
        ' Every join compares against tb1's keys. If a table holds the same HCD, NENDO and TCD in
        ' more than one row, the join multiplies the result, and that year and insurer is written
        ' once per combination.
        sSQL += " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        sSQL += " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' No WHERE clause follows the joins, so every key matched in all four tables is exported,
        ' across all years and TCD values. TCD is not in the ORDER BY, so rows that share NENDO
        ' and HCD but differ in TCD come out in an order the database chooses.
        sSQL += " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Rows are written in year order, then insurer number order. The file order depends only
        ' on this clause.
        sSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' This is set to False for the duration of the work. Every failure leaves through the
        ' Catch as an exception, so a caller only ever sees True returned.
        JY07031F1CV = False
        ' Code page 932 is Shift-JIS, which the header labels and insurer names are written in.
        ' Characters it cannot encode are replaced by the encoder's fallback character rather than
        ' raising an error.
        Dim Enc As Encoding = Encoding.GetEncoding(932)
        ' False overwrites any existing file at pPATH. The writer is opened before the Try, so a
        ' failure to open the file propagates directly and the Finally cleanup does not run.
        Dim sw As New System.IO.StreamWriter(pPATH, False, Enc)
        ' This marks the writer as open, so the Finally block knows it still has to close it.
        stw = True
        ' Everything from the header write to the normal Close runs inside this block. An
        ' exception from the query, a parse, a lookup or a write takes the Catch path, and Finally
        ' runs on both paths.
        Try
            '見出し行出力
            Dim strh As String = ""
            ' Every header label is written inside double quotes.
            strh = strh & """年度"""
            ' The header line is one string, built by appending a comma and a quoted label at each
            ' step. Its 376 labels are therefore joined by 375 commas and written in a single
            ' WriteLine.
            strh = strh & "," & """保険者番号"""
            ' 保険者名 heads column 3, filled from the 保険者マスタ lookup. J0151 after it heads column 4,
            ' the eight-decimal value from JISY08F32.
            strh = strh & "," & """保険者名"""
            ' The header has four leading labels, then ninety tb1 labels, eight J15 labels, ninety
            ' tb2 labels, eight J25 labels, eighty-one tb3 labels, seven J35 labels, eighty-one
            ' tb4 labels and seven J45 labels. Each data row is built with the same counts in the
            ' same order. Adding or removing a label without changing the row builder shifts every
            ' later column.
            strh = strh & "," & """J0151"""
            ' Data columns are named table prefix, item digit, group number, and the header label
            ' reorders this to group digit, then item digit. For example, tb1 column J101701 (item
            ' 7, group 01) is labelled J1017. J101702 is labelled J1027, and J101909 is labelled
            ' J1099. The same rule maps J201xxx to J20xx, J301xxx to J30xx and J401xxx to J40xx.
            strh = strh & "," & """J1010"""
            ' J1011 to J1016 head the six plain values of group 1, in columns 6 to 11. J1017 heads
            ' the four-decimal rate in column 12, and J1018 and J1019 head the last two plain
            ' values in columns 13 and 14.
            strh = strh & "," & """J1011"""
            strh = strh & "," & """J1012"""
            strh = strh & "," & """J1013"""
            strh = strh & "," & """J1014"""
            strh = strh & "," & """J1015"""
            strh = strh & "," & """J1016"""
            strh = strh & "," & """J1017"""
            strh = strh & "," & """J1018"""
            strh = strh & "," & """J1019"""
            ' J1020 opens group 2 at column 15, above the text field J101002. Each later run of
            ' ten labels repeats the layout of J1010 to J1019.
            strh = strh & "," & """J1020"""
            strh = strh & "," & """J1021"""
            strh = strh & "," & """J1022"""
            strh = strh & "," & """J1023"""
            strh = strh & "," & """J1024"""
            strh = strh & "," & """J1025"""
            strh = strh & "," & """J1026"""
            strh = strh & "," & """J1027"""
            strh = strh & "," & """J1028"""
            strh = strh & "," & """J1029"""
            strh = strh & "," & """J1030"""
            strh = strh & "," & """J1031"""
            strh = strh & "," & """J1032"""
            strh = strh & "," & """J1033"""
            strh = strh & "," & """J1034"""
            strh = strh & "," & """J1035"""
            strh = strh & "," & """J1036"""
            strh = strh & "," & """J1037"""
            strh = strh & "," & """J1038"""
            strh = strh & "," & """J1039"""
            strh = strh & "," & """J1040"""
            strh = strh & "," & """J1041"""
            strh = strh & "," & """J1042"""
            strh = strh & "," & """J1043"""
            strh = strh & "," & """J1044"""
            strh = strh & "," & """J1045"""
            strh = strh & "," & """J1046"""
            strh = strh & "," & """J1047"""
            strh = strh & "," & """J1048"""
            strh = strh & "," & """J1049"""
            strh = strh & "," & """J1050"""
            strh = strh & "," & """J1051"""
            strh = strh & "," & """J1052"""
            strh = strh & "," & """J1053"""
            strh = strh & "," & """J1054"""
            strh = strh & "," & """J1055"""
            strh = strh & "," & """J1056"""
            strh = strh & "," & """J1057"""
            strh = strh & "," & """J1058"""
            strh = strh & "," & """J1059"""
            strh = strh & "," & """J1060"""
            strh = strh & "," & """J1061"""
            strh = strh & "," & """J1062"""
            strh = strh & "," & """J1063"""
            strh = strh & "," & """J1064"""
            strh = strh & "," & """J1065"""
            strh = strh & "," & """J1066"""
            strh = strh & "," & """J1067"""
            strh = strh & "," & """J1068"""
            strh = strh & "," & """J1069"""
            strh = strh & "," & """J1070"""
            strh = strh & "," & """J1071"""
            strh = strh & "," & """J1072"""
            strh = strh & "," & """J1073"""
            strh = strh & "," & """J1074"""
            strh = strh & "," & """J1075"""
            strh = strh & "," & """J1076"""
            strh = strh & "," & """J1077"""
            strh = strh & "," & """J1078"""
            strh = strh & "," & """J1079"""
            strh = strh & "," & """J1080"""
            strh = strh & "," & """J1081"""
            strh = strh & "," & """J1082"""
            strh = strh & "," & """J1083"""
            strh = strh & "," & """J1084"""
            strh = strh & "," & """J1085"""
            strh = strh & "," & """J1086"""
            strh = strh & "," & """J1087"""
            strh = strh & "," & """J1088"""
            strh = strh & "," & """J1089"""
            strh = strh & "," & """J1090"""
            strh = strh & "," & """J1091"""
            strh = strh & "," & """J1092"""
            strh = strh & "," & """J1093"""
            strh = strh & "," & """J1094"""
            strh = strh & "," & """J1095"""
            strh = strh & "," & """J1096"""
            strh = strh & "," & """J1097"""
            strh = strh & "," & """J1098"""
            ' J1099 is column 94. The tb1 labels form an unbroken run from J1010 to J1099, one per
            ' selected tb1 column.
            strh = strh & "," & """J1099"""

            ' These eight labels have no J1507. They match the eight JISY08F32 lookups after the
            ' tb1 fields, which also skip J1507.
            strh = strh & "," & """J1501"""
            strh = strh & "," & """J1502"""
            strh = strh & "," & """J1503"""
            strh = strh & "," & """J1504"""
            strh = strh & "," & """J1505"""
            strh = strh & "," & """J1506"""
            ' J1508 follows J1506 directly, so J1501 to J1506 take columns 95 to 100, J1508 takes
            ' column 101 and J1509 takes column 102.
            strh = strh & "," & """J1508"""
            strh = strh & "," & """J1509"""
            ' J2010 starts the tb2 labels at column 103, with the same ten-per-group layout and
            ' naming rule as tb1.
            strh = strh & "," & """J2010"""
            strh = strh & "," & """J2011"""
            strh = strh & "," & """J2012"""
            strh = strh & "," & """J2013"""
            strh = strh & "," & """J2014"""
            strh = strh & "," & """J2015"""
            strh = strh & "," & """J2016"""
            ' J2017 at column 110 heads the first tb2 rate, J201701.
            strh = strh & "," & """J2017"""
            strh = strh & "," & """J2018"""
            strh = strh & "," & """J2019"""
            strh = strh & "," & """J2020"""
            strh = strh & "," & """J2021"""
            strh = strh & "," & """J2022"""
            strh = strh & "," & """J2023"""
            strh = strh & "," & """J2024"""
            strh = strh & "," & """J2025"""
            strh = strh & "," & """J2026"""
            strh = strh & "," & """J2027"""
            strh = strh & "," & """J2028"""
            strh = strh & "," & """J2029"""
            strh = strh & "," & """J2030"""
            strh = strh & "," & """J2031"""
            strh = strh & "," & """J2032"""
            strh = strh & "," & """J2033"""
            strh = strh & "," & """J2034"""
            strh = strh & "," & """J2035"""
            strh = strh & "," & """J2036"""
            strh = strh & "," & """J2037"""
            strh = strh & "," & """J2038"""
            strh = strh & "," & """J2039"""
            strh = strh & "," & """J2040"""
            strh = strh & "," & """J2041"""
            strh = strh & "," & """J2042"""
            strh = strh & "," & """J2043"""
            strh = strh & "," & """J2044"""
            strh = strh & "," & """J2045"""
            strh = strh & "," & """J2046"""
            strh = strh & "," & """J2047"""
            strh = strh & "," & """J2048"""
            strh = strh & "," & """J2049"""
            strh = strh & "," & """J2050"""
            strh = strh & "," & """J2051"""
            strh = strh & "," & """J2052"""
            strh = strh & "," & """J2053"""
            strh = strh & "," & """J2054"""
            strh = strh & "," & """J2055"""
            strh = strh & "," & """J2056"""
            strh = strh & "," & """J2057"""
            strh = strh & "," & """J2058"""
            strh = strh & "," & """J2059"""
            strh = strh & "," & """J2060"""
            strh = strh & "," & """J2061"""
            strh = strh & "," & """J2062"""
            strh = strh & "," & """J2063"""
            strh = strh & "," & """J2064"""
            strh = strh & "," & """J2065"""
            strh = strh & "," & """J2066"""
            strh = strh & "," & """J2067"""
            strh = strh & "," & """J2068"""
            strh = strh & "," & """J2069"""
            strh = strh & "," & """J2070"""
            strh = strh & "," & """J2071"""
            strh = strh & "," & """J2072"""
            strh = strh & "," & """J2073"""
            strh = strh & "," & """J2074"""
            strh = strh & "," & """J2075"""
            strh = strh & "," & """J2076"""
            strh = strh & "," & """J2077"""
            strh = strh & "," & """J2078"""
            strh = strh & "," & """J2079"""
            strh = strh & "," & """J2080"""
            strh = strh & "," & """J2081"""
            strh = strh & "," & """J2082"""
            strh = strh & "," & """J2083"""
            strh = strh & "," & """J2084"""
            strh = strh & "," & """J2085"""
            strh = strh & "," & """J2086"""
            strh = strh & "," & """J2087"""
            strh = strh & "," & """J2088"""
            strh = strh & "," & """J2089"""
            strh = strh & "," & """J2090"""
            strh = strh & "," & """J2091"""
            strh = strh & "," & """J2092"""
            strh = strh & "," & """J2093"""
            strh = strh & "," & """J2094"""
            strh = strh & "," & """J2095"""
            strh = strh & "," & """J2096"""
            strh = strh & "," & """J2097"""
            strh = strh & "," & """J2098"""
            ' J2099 is column 192 and heads J201909, the last tb2 value.
            strh = strh & "," & """J2099"""

            ' There is no J2507 here, matching the eight lookups after the tb2 fields.
            strh = strh & "," & """J2501"""
            strh = strh & "," & """J2502"""
            strh = strh & "," & """J2503"""
            strh = strh & "," & """J2504"""
            strh = strh & "," & """J2505"""
            strh = strh & "," & """J2506"""
            ' As in the J15 block, J2508 follows J2506. The J25 labels take columns 193 to 200,
            ' with J2508 and J2509 at 199 and 200.
            strh = strh & "," & """J2508"""
            strh = strh & "," & """J2509"""
            ' From J3010 on, each group has nine labels, not ten. The sixth digit of each group
            ' (J3016, J3026 … J3096) is absent, because tb3 selects no J3016xx column. The header
            ' and the tb3 block must stay in step on this gap.
            strh = strh & "," & """J3010"""
            ' J3011 to J3015 head the five plain values of tb3 group 1, in columns 202 to 206.
            strh = strh & "," & """J3011"""
            strh = strh & "," & """J3012"""
            strh = strh & "," & """J3013"""
            strh = strh & "," & """J3014"""
            strh = strh & "," & """J3015"""
            ' J3017 is column 207, the first tb3 rate. J3018 and J3019 follow at 208 and 209, so
            ' group 1 ends at column 209 and J3020 opens group 2 at 210.
            strh = strh & "," & """J3017"""
            strh = strh & "," & """J3018"""
            strh = strh & "," & """J3019"""
            strh = strh & "," & """J3020"""
            strh = strh & "," & """J3021"""
            strh = strh & "," & """J3022"""
            strh = strh & "," & """J3023"""
            strh = strh & "," & """J3024"""
            strh = strh & "," & """J3025"""
            strh = strh & "," & """J3027"""
            strh = strh & "," & """J3028"""
            strh = strh & "," & """J3029"""
            strh = strh & "," & """J3030"""
            strh = strh & "," & """J3031"""
            strh = strh & "," & """J3032"""
            strh = strh & "," & """J3033"""
            strh = strh & "," & """J3034"""
            strh = strh & "," & """J3035"""
            strh = strh & "," & """J3037"""
            strh = strh & "," & """J3038"""
            strh = strh & "," & """J3039"""
            strh = strh & "," & """J3040"""
            strh = strh & "," & """J3041"""
            strh = strh & "," & """J3042"""
            strh = strh & "," & """J3043"""
            strh = strh & "," & """J3044"""
            strh = strh & "," & """J3045"""
            strh = strh & "," & """J3047"""
            strh = strh & "," & """J3048"""
            strh = strh & "," & """J3049"""
            strh = strh & "," & """J3050"""
            strh = strh & "," & """J3051"""
            strh = strh & "," & """J3052"""
            strh = strh & "," & """J3053"""
            strh = strh & "," & """J3054"""
            strh = strh & "," & """J3055"""
            strh = strh & "," & """J3057"""
            strh = strh & "," & """J3058"""
            strh = strh & "," & """J3059"""
            strh = strh & "," & """J3060"""
            strh = strh & "," & """J3061"""
            strh = strh & "," & """J3062"""
            strh = strh & "," & """J3063"""
            strh = strh & "," & """J3064"""
            strh = strh & "," & """J3065"""
            strh = strh & "," & """J3067"""
            strh = strh & "," & """J3068"""
            strh = strh & "," & """J3069"""
            strh = strh & "," & """J3070"""
            strh = strh & "," & """J3071"""
            strh = strh & "," & """J3072"""
            strh = strh & "," & """J3073"""
            strh = strh & "," & """J3074"""
            strh = strh & "," & """J3075"""
            strh = strh & "," & """J3077"""
            strh = strh & "," & """J3078"""
            strh = strh & "," & """J3079"""
            strh = strh & "," & """J3080"""
            strh = strh & "," & """J3081"""
            strh = strh & "," & """J3082"""
            strh = strh & "," & """J3083"""
            strh = strh & "," & """J3084"""
            strh = strh & "," & """J3085"""
            strh = strh & "," & """J3087"""
            strh = strh & "," & """J3088"""
            strh = strh & "," & """J3089"""
            strh = strh & "," & """J3090"""
            strh = strh & "," & """J3091"""
            strh = strh & "," & """J3092"""
            strh = strh & "," & """J3093"""
            strh = strh & "," & """J3094"""
            strh = strh & "," & """J3095"""
            strh = strh & "," & """J3097"""
            strh = strh & "," & """J3098"""
            ' J3099 is column 281, the last tb3 label, heading J301909.
            strh = strh & "," & """J3099"""

            ' The J35 block has seven labels with no J3506 or J3507, matching the seven lookups
            ' after the tb3 fields.
            strh = strh & "," & """J3501"""
            strh = strh & "," & """J3502"""
            strh = strh & "," & """J3503"""
            strh = strh & "," & """J3504"""
            strh = strh & "," & """J3505"""
            ' J3508 follows J3505, so J3501 to J3505 take columns 282 to 286, J3508 takes column
            ' 287 and J3509 takes column 288.
            strh = strh & "," & """J3508"""
            strh = strh & "," & """J3509"""
            ' tb4 follows the same nine-per-group layout as tb3, with no J4016 … J4096 labels.
            strh = strh & "," & """J4010"""
            ' J4011 to J4015 head the five plain tb4 values of group 1, in columns 290 to 294.
            ' J4017 at column 295 heads its rate.
            strh = strh & "," & """J4011"""
            strh = strh & "," & """J4012"""
            strh = strh & "," & """J4013"""
            strh = strh & "," & """J4014"""
            strh = strh & "," & """J4015"""
            strh = strh & "," & """J4017"""
            strh = strh & "," & """J4018"""
            strh = strh & "," & """J4019"""
            strh = strh & "," & """J4020"""
            strh = strh & "," & """J4021"""
            strh = strh & "," & """J4022"""
            strh = strh & "," & """J4023"""
            strh = strh & "," & """J4024"""
            strh = strh & "," & """J4025"""
            strh = strh & "," & """J4027"""
            strh = strh & "," & """J4028"""
            strh = strh & "," & """J4029"""
            strh = strh & "," & """J4030"""
            strh = strh & "," & """J4031"""
            strh = strh & "," & """J4032"""
            strh = strh & "," & """J4033"""
            strh = strh & "," & """J4034"""
            strh = strh & "," & """J4035"""
            strh = strh & "," & """J4037"""
            strh = strh & "," & """J4038"""
            strh = strh & "," & """J4039"""
            strh = strh & "," & """J4040"""
            strh = strh & "," & """J4041"""
            strh = strh & "," & """J4042"""
            strh = strh & "," & """J4043"""
            strh = strh & "," & """J4044"""
            strh = strh & "," & """J4045"""
            strh = strh & "," & """J4047"""
            strh = strh & "," & """J4048"""
            strh = strh & "," & """J4049"""
            strh = strh & "," & """J4050"""
            strh = strh & "," & """J4051"""
            strh = strh & "," & """J4052"""
            strh = strh & "," & """J4053"""
            strh = strh & "," & """J4054"""
            strh = strh & "," & """J4055"""
            strh = strh & "," & """J4057"""
            strh = strh & "," & """J4058"""
            strh = strh & "," & """J4059"""
            strh = strh & "," & """J4060"""
            strh = strh & "," & """J4061"""
            strh = strh & "," & """J4062"""
            strh = strh & "," & """J4063"""
            strh = strh & "," & """J4064"""
            strh = strh & "," & """J4065"""
            strh = strh & "," & """J4067"""
            strh = strh & "," & """J4068"""
            strh = strh & "," & """J4069"""
            strh = strh & "," & """J4070"""
            strh = strh & "," & """J4071"""
            strh = strh & "," & """J4072"""
            strh = strh & "," & """J4073"""
            strh = strh & "," & """J4074"""
            strh = strh & "," & """J4075"""
            strh = strh & "," & """J4077"""
            strh = strh & "," & """J4078"""
            strh = strh & "," & """J4079"""
            strh = strh & "," & """J4080"""
            strh = strh & "," & """J4081"""
            strh = strh & "," & """J4082"""
            strh = strh & "," & """J4083"""
            strh = strh & "," & """J4084"""
            strh = strh & "," & """J4085"""
            strh = strh & "," & """J4087"""
            strh = strh & "," & """J4088"""
            strh = strh & "," & """J4089"""
            strh = strh & "," & """J4090"""
            strh = strh & "," & """J4091"""
            strh = strh & "," & """J4092"""
            strh = strh & "," & """J4093"""
            strh = strh & "," & """J4094"""
            strh = strh & "," & """J4095"""
            strh = strh & "," & """J4097"""
            strh = strh & "," & """J4098"""
            ' J4099 is column 369, the last tb4 label, heading J401909.
            strh = strh & "," & """J4099"""

            ' The closing J45 block has seven labels with no J4506 or J4507, matching the last
            ' seven lookups in each row.
            strh = strh & "," & """J4501"""
            ' J4501 to J4505 take columns 370 to 374.
            strh = strh & "," & """J4502"""
            strh = strh & "," & """J4503"""
            strh = strh & "," & """J4504"""
            strh = strh & "," & """J4505"""
            ' J4508 and J4509 are columns 375 and 376, the last two labels. Each data line carries
            ' the same 376 fields when it is handed to CNM_CUT.
            strh = strh & "," & """J4508"""
            strh = strh & "," & """J4509"""

            ' The header is written before the query runs. A query failure therefore leaves a
            ' header-only file, which Finally deletes because cnt is still zero.
            sw.WriteLine(strh)

            'データセット
            rp2 = DBJ.ExecuteSql2(sSQL, -1)
            ' Fields are read through the reader's default indexer by alias name with the !
            ' operator. With no rows, HasRows skips the loop and cnt stays zero.
            With rp2
                ' The row builder runs only for a reader with rows. Each pass of the loop below
                ' either produces exactly one output line or ends the whole export through an
                ' exception.
                If .HasRows Then
                    ' Each record costs two Refer calls and 31 Refer2 calls on top of the reader
                    ' fields: one for J0151, then 8, 8, 7 and 7 for the J15, J25, J35 and J45
                    ' blocks. An exception from any of them, or from any of the 37 Decimal.Parse
                    ' calls, stops the loop at that record.
                    While .Read
                        ' The row buffer is cleared for each record, so no field carries over from
                        ' the previous insurer.
                        wSTR = ""
                        ' The year is converted by GetWareki2 with the "ggJJ年度" pattern and
                        ' written in quotes as the first field.
                        wSTR = wSTR & """" & GetWareki2(!tb1_NENDO, "ggJJ年度") & """"
                        ' The insurer number is padded to at least three digits: "7" becomes
                        ' "007", while "1234" stays "1234". Val reads only leading numeric text,
                        ' so a non-numeric code becomes "000".
                        wSTR = wSTR & "," & Val(!tb1_HCD).ToString("000")
                        ' The insurer name comes from 保険者マスタ by TCD and HCD. It is quoted when
                        ' found. When the lookup returns an empty string, the field is left empty
                        ' and unquoted, keeping the column in place.
                        wSTR = wSTR & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD), """", """""") & """", "")

                        ' J0151 is taken from JISY08F32 for the same year, TCD and HCD, and cut to
                        ' eight decimals. For example, 0.123456789 becomes 12345678.9, then
                        ' 12345678, then 0.12345678. The lookup must return parseable numeric
                        ' text. A missing or non-numeric value makes Decimal.Parse throw and
                        ' aborts the export.
                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(Refer2("JISY08F32", "J0151", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD)) * 100000000) / 100000000).ToString("0.00000000")


                        ' Each group opens with its text field. The value is quoted when present.
                        ' A null or empty value gives an empty, unquoted field, so the column
                        ' count stays the same either way. From here to the end of the row, fields
                        ' must keep exactly the order of the header labels, because nothing else
                        ' ties a value to its column.
                        wSTR = wSTR & "," & If(IsDBNull(!tb1_J101001), "", If(!tb1_J101001 <> "", """" & Replace(!tb1_J101001, """", """""") & """", ""))
                        ' Plain counts are appended as they arrive from the reader, without quotes
                        ' or formatting.
                        wSTR = wSTR & "," & !tb1_J101101
                        ' Items 1 to 6 are joined with the & operator straight from the reader's
                        ' object values, so their text is whatever the runtime string conversion
                        ' of each value gives. When the reader returns a Decimal, its stored scale
                        ' is kept, so 5.00 is written as 5.00.
                        wSTR = wSTR & "," & !tb1_J101201
                        wSTR = wSTR & "," & !tb1_J101301
                        wSTR = wSTR & "," & !tb1_J101401
                        wSTR = wSTR & "," & !tb1_J101501
                        wSTR = wSTR & "," & !tb1_J101601

                        ' Rate columns are cut, not rounded, to four decimals. Fix drops the
                        ' fraction toward zero. For example, 12.34567 becomes 123456.7, then
                        ' 123456, then 12.3456. A negative -1.23459 becomes -1.2345. The value
                        ' must be non-null numeric text that Decimal.Parse accepts under the
                        ' current culture. Otherwise the parse throws and the whole export stops
                        ' through the Catch below.
                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb1_J101701) * 10000) / 10000).ToString("0.0000")

                        ' The two fields after each rate are plain values, appended unchanged.
                        wSTR = wSTR & "," & !tb1_J101801
                        ' J101901 is item 9 of group 1, its tenth field, in column 14.
                        wSTR = wSTR & "," & !tb1_J101901
                        ' Group 2 begins with its text field J101002. A value containing a quote,
                        ' such as A"B, is written as "A""B". Embedded quotes are doubled before
                        ' the field is wrapped, so a CSV reader can tell them from the closing
                        ' quote.
                        wSTR = wSTR & "," & If(IsDBNull(!tb1_J101002), "", If(!tb1_J101002 <> "", """" & Replace(!tb1_J101002, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb1_J101102
                        wSTR = wSTR & "," & !tb1_J101202
                        wSTR = wSTR & "," & !tb1_J101302
                        wSTR = wSTR & "," & !tb1_J101402
                        wSTR = wSTR & "," & !tb1_J101502
                        wSTR = wSTR & "," & !tb1_J101602

                        ' The same cut applies in every group. 0.99999 becomes 9999.9, then 9999,
                        ' then 0.9999. A whole value such as 3 is written as 3.0000, since the
                        ' format always shows four places.
                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb1_J101702) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb1_J101802
                        wSTR = wSTR & "," & !tb1_J101902
                        ' Groups 3 to 9 repeat the group 2 pattern, with only the last two digits
                        ' of each alias changing. A line that named another group's alias would
                        ' still run and silently repeat a value, so each block must use its own
                        ' suffix.
                        wSTR = wSTR & "," & If(IsDBNull(!tb1_J101003), "", If(!tb1_J101003 <> "", """" & Replace(!tb1_J101003, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb1_J101103
                        wSTR = wSTR & "," & !tb1_J101203
                        wSTR = wSTR & "," & !tb1_J101303
                        wSTR = wSTR & "," & !tb1_J101403
                        wSTR = wSTR & "," & !tb1_J101503
                        wSTR = wSTR & "," & !tb1_J101603

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb1_J101703) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb1_J101803
                        wSTR = wSTR & "," & !tb1_J101903
                        ' Group 4 fills columns 35 to 44, and its rate J101704 is column 42.
                        wSTR = wSTR & "," & If(IsDBNull(!tb1_J101004), "", If(!tb1_J101004 <> "", """" & Replace(!tb1_J101004, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb1_J101104
                        wSTR = wSTR & "," & !tb1_J101204
                        wSTR = wSTR & "," & !tb1_J101304
                        wSTR = wSTR & "," & !tb1_J101404
                        wSTR = wSTR & "," & !tb1_J101504
                        wSTR = wSTR & "," & !tb1_J101604

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb1_J101704) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb1_J101804
                        wSTR = wSTR & "," & !tb1_J101904
                        wSTR = wSTR & "," & If(IsDBNull(!tb1_J101005), "", If(!tb1_J101005 <> "", """" & Replace(!tb1_J101005, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb1_J101105
                        wSTR = wSTR & "," & !tb1_J101205
                        wSTR = wSTR & "," & !tb1_J101305
                        wSTR = wSTR & "," & !tb1_J101405
                        wSTR = wSTR & "," & !tb1_J101505
                        wSTR = wSTR & "," & !tb1_J101605

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb1_J101705) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb1_J101805
                        wSTR = wSTR & "," & !tb1_J101905
                        ' Group 6 fills columns 55 to 64, matching J1060 to J1069.
                        wSTR = wSTR & "," & If(IsDBNull(!tb1_J101006), "", If(!tb1_J101006 <> "", """" & Replace(!tb1_J101006, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb1_J101106
                        wSTR = wSTR & "," & !tb1_J101206
                        wSTR = wSTR & "," & !tb1_J101306
                        wSTR = wSTR & "," & !tb1_J101406
                        wSTR = wSTR & "," & !tb1_J101506
                        wSTR = wSTR & "," & !tb1_J101606

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb1_J101706) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb1_J101806
                        wSTR = wSTR & "," & !tb1_J101906
                        wSTR = wSTR & "," & If(IsDBNull(!tb1_J101007), "", If(!tb1_J101007 <> "", """" & Replace(!tb1_J101007, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb1_J101107
                        wSTR = wSTR & "," & !tb1_J101207
                        wSTR = wSTR & "," & !tb1_J101307
                        wSTR = wSTR & "," & !tb1_J101407
                        wSTR = wSTR & "," & !tb1_J101507
                        wSTR = wSTR & "," & !tb1_J101607

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb1_J101707) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb1_J101807
                        wSTR = wSTR & "," & !tb1_J101907
                        wSTR = wSTR & "," & If(IsDBNull(!tb1_J101008), "", If(!tb1_J101008 <> "", """" & Replace(!tb1_J101008, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb1_J101108
                        wSTR = wSTR & "," & !tb1_J101208
                        wSTR = wSTR & "," & !tb1_J101308
                        wSTR = wSTR & "," & !tb1_J101408
                        wSTR = wSTR & "," & !tb1_J101508
                        wSTR = wSTR & "," & !tb1_J101608

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb1_J101708) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb1_J101808
                        wSTR = wSTR & "," & !tb1_J101908
                        ' Group 9, the last tb1 group, fills columns 85 to 94.
                        wSTR = wSTR & "," & If(IsDBNull(!tb1_J101009), "", If(!tb1_J101009 <> "", """" & Replace(!tb1_J101009, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb1_J101109
                        wSTR = wSTR & "," & !tb1_J101209
                        wSTR = wSTR & "," & !tb1_J101309
                        wSTR = wSTR & "," & !tb1_J101409
                        wSTR = wSTR & "," & !tb1_J101509
                        wSTR = wSTR & "," & !tb1_J101609

                        ' J101709, the last tb1 rate, lands in column 92 under J1097.
                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb1_J101709) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb1_J101809
                        ' After this field the line holds 94 fields, matching the 94 header labels
                        ' up to J1099.
                        wSTR = wSTR & "," & !tb1_J101909

                        ' Extra figures for the J15 block come from JISY08F32. The key is the
                        ' row's year (compared as a quoted string) together with TCD and HCD
                        ' (compared unquoted). Each field is a separate lookup, and the result is
                        ' written unquoted as returned.
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J1501", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        ' For NENDO n, TCD t and HCD h, each condition reads NENDO='n' AND TCD=t
                        ' AND HCD=h. It is built by joining the reader values into the text as
                        ' they are.
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J1502", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J1503", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J1504", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J1505", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J1506", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))

                        ' J1508 is column 101 and J1509 is column 102. CStr turns each Refer2
                        ' result into text, so what appears for a record with no JISY08F32 match
                        ' depends entirely on what Refer2 returns in that case.
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J1508", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J1509", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))

                        ' tb2 groups use the same ten-field layout as tb1: the text field, six
                        ' plain values, the cut rate, then two plain values.
                        wSTR = wSTR & "," & If(IsDBNull(!tb2_J201001), "", If(!tb2_J201001 <> "", """" & Replace(!tb2_J201001, """", """""") & """", ""))
                        ' J201001 is column 103. tb2 fields are read through tb2_ aliases, while
                        ' every lookup further on still keys on the tb1 aliases, which the joins
                        ' make equal to the tb2 keys.
                        wSTR = wSTR & "," & !tb2_J201101
                        wSTR = wSTR & "," & !tb2_J201201
                        wSTR = wSTR & "," & !tb2_J201301
                        wSTR = wSTR & "," & !tb2_J201401
                        wSTR = wSTR & "," & !tb2_J201501
                        wSTR = wSTR & "," & !tb2_J201601

                        ' J201701 at column 110 is cut like the tb1 rates. A small value such as
                        ' 0.00009 becomes 0.9, then 0, and is written as 0.0000.
                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb2_J201701) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb2_J201801
                        wSTR = wSTR & "," & !tb2_J201901
                        wSTR = wSTR & "," & If(IsDBNull(!tb2_J201002), "", If(!tb2_J201002 <> "", """" & Replace(!tb2_J201002, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb2_J201102
                        wSTR = wSTR & "," & !tb2_J201202
                        wSTR = wSTR & "," & !tb2_J201302
                        wSTR = wSTR & "," & !tb2_J201402
                        wSTR = wSTR & "," & !tb2_J201502
                        wSTR = wSTR & "," & !tb2_J201602

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb2_J201702) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb2_J201802
                        wSTR = wSTR & "," & !tb2_J201902
                        ' tb2 group 3 fills columns 123 to 132. Its text field is J201003, and its
                        ' rate J201703 sits in column 130.
                        wSTR = wSTR & "," & If(IsDBNull(!tb2_J201003), "", If(!tb2_J201003 <> "", """" & Replace(!tb2_J201003, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb2_J201103
                        wSTR = wSTR & "," & !tb2_J201203
                        wSTR = wSTR & "," & !tb2_J201303
                        wSTR = wSTR & "," & !tb2_J201403
                        wSTR = wSTR & "," & !tb2_J201503
                        wSTR = wSTR & "," & !tb2_J201603

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb2_J201703) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb2_J201803
                        wSTR = wSTR & "," & !tb2_J201903
                        wSTR = wSTR & "," & If(IsDBNull(!tb2_J201004), "", If(!tb2_J201004 <> "", """" & Replace(!tb2_J201004, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb2_J201104
                        wSTR = wSTR & "," & !tb2_J201204
                        wSTR = wSTR & "," & !tb2_J201304
                        wSTR = wSTR & "," & !tb2_J201404
                        wSTR = wSTR & "," & !tb2_J201504
                        wSTR = wSTR & "," & !tb2_J201604

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb2_J201704) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb2_J201804
                        wSTR = wSTR & "," & !tb2_J201904
                        wSTR = wSTR & "," & If(IsDBNull(!tb2_J201005), "", If(!tb2_J201005 <> "", """" & Replace(!tb2_J201005, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb2_J201105
                        wSTR = wSTR & "," & !tb2_J201205
                        wSTR = wSTR & "," & !tb2_J201305
                        wSTR = wSTR & "," & !tb2_J201405
                        wSTR = wSTR & "," & !tb2_J201505
                        wSTR = wSTR & "," & !tb2_J201605

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb2_J201705) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb2_J201805
                        wSTR = wSTR & "," & !tb2_J201905
                        ' tb2 group 6 fills columns 153 to 162. tb2 group g starts at column 103 +
                        ' 10(g-1).
                        wSTR = wSTR & "," & If(IsDBNull(!tb2_J201006), "", If(!tb2_J201006 <> "", """" & Replace(!tb2_J201006, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb2_J201106
                        wSTR = wSTR & "," & !tb2_J201206
                        wSTR = wSTR & "," & !tb2_J201306
                        wSTR = wSTR & "," & !tb2_J201406
                        wSTR = wSTR & "," & !tb2_J201506
                        wSTR = wSTR & "," & !tb2_J201606

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb2_J201706) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb2_J201806
                        wSTR = wSTR & "," & !tb2_J201906
                        wSTR = wSTR & "," & If(IsDBNull(!tb2_J201007), "", If(!tb2_J201007 <> "", """" & Replace(!tb2_J201007, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb2_J201107
                        wSTR = wSTR & "," & !tb2_J201207
                        wSTR = wSTR & "," & !tb2_J201307
                        wSTR = wSTR & "," & !tb2_J201407
                        wSTR = wSTR & "," & !tb2_J201507
                        wSTR = wSTR & "," & !tb2_J201607

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb2_J201707) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb2_J201807
                        wSTR = wSTR & "," & !tb2_J201907
                        wSTR = wSTR & "," & If(IsDBNull(!tb2_J201008), "", If(!tb2_J201008 <> "", """" & Replace(!tb2_J201008, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb2_J201108
                        wSTR = wSTR & "," & !tb2_J201208
                        wSTR = wSTR & "," & !tb2_J201308
                        wSTR = wSTR & "," & !tb2_J201408
                        wSTR = wSTR & "," & !tb2_J201508
                        wSTR = wSTR & "," & !tb2_J201608

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb2_J201708) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb2_J201808
                        wSTR = wSTR & "," & !tb2_J201908
                        wSTR = wSTR & "," & If(IsDBNull(!tb2_J201009), "", If(!tb2_J201009 <> "", """" & Replace(!tb2_J201009, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb2_J201109
                        wSTR = wSTR & "," & !tb2_J201209
                        wSTR = wSTR & "," & !tb2_J201309
                        wSTR = wSTR & "," & !tb2_J201409
                        wSTR = wSTR & "," & !tb2_J201509
                        wSTR = wSTR & "," & !tb2_J201609

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb2_J201709) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb2_J201809
                        ' J201909 ends tb2 at column 192.
                        wSTR = wSTR & "," & !tb2_J201909

                        ' These are the eight J25 figures, with the same key and rules as the J15
                        ' lookups.
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J2501", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J2502", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J2503", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J2504", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J2505", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J2506", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))

                        ' J2508 and J2509 are columns 199 and 200. Every J25 condition is the same
                        ' text as the J15 ones, built from the same three tb1 values.
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J2508", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J2509", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))

                        ' tb3 groups have nine fields: the text field, five plain values (items 1
                        ' to 5), the cut rate (item 7) and two plain values (items 8 and 9). Item
                        ' 6 is skipped, matching the header gap.
                        wSTR = wSTR & "," & If(IsDBNull(!tb3_J301001), "", If(!tb3_J301001 <> "", """" & Replace(!tb3_J301001, """", """""") & """", ""))
                        ' J301101 to J301501 are columns 202 to 206, appended as plain values.
                        wSTR = wSTR & "," & !tb3_J301101
                        wSTR = wSTR & "," & !tb3_J301201
                        wSTR = wSTR & "," & !tb3_J301301
                        wSTR = wSTR & "," & !tb3_J301401
                        wSTR = wSTR & "," & !tb3_J301501

                        ' J301701 is column 207. J301801 and J301901 follow at 208 and 209,
                        ' closing tb3 group 1 after nine fields.
                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb3_J301701) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb3_J301801
                        wSTR = wSTR & "," & !tb3_J301901
                        ' tb3 group 2 starts at column 210 with J301002. Each tb3 group starts
                        ' nine columns after the one before, at 201 + 9(g-1).
                        wSTR = wSTR & "," & If(IsDBNull(!tb3_J301002), "", If(!tb3_J301002 <> "", """" & Replace(!tb3_J301002, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb3_J301102
                        wSTR = wSTR & "," & !tb3_J301202
                        wSTR = wSTR & "," & !tb3_J301302
                        wSTR = wSTR & "," & !tb3_J301402
                        wSTR = wSTR & "," & !tb3_J301502

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb3_J301702) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb3_J301802
                        wSTR = wSTR & "," & !tb3_J301902
                        wSTR = wSTR & "," & If(IsDBNull(!tb3_J301003), "", If(!tb3_J301003 <> "", """" & Replace(!tb3_J301003, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb3_J301103
                        wSTR = wSTR & "," & !tb3_J301203
                        wSTR = wSTR & "," & !tb3_J301303
                        wSTR = wSTR & "," & !tb3_J301403
                        wSTR = wSTR & "," & !tb3_J301503

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb3_J301703) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb3_J301803
                        wSTR = wSTR & "," & !tb3_J301903
                        wSTR = wSTR & "," & If(IsDBNull(!tb3_J301004), "", If(!tb3_J301004 <> "", """" & Replace(!tb3_J301004, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb3_J301104
                        wSTR = wSTR & "," & !tb3_J301204
                        wSTR = wSTR & "," & !tb3_J301304
                        wSTR = wSTR & "," & !tb3_J301404
                        wSTR = wSTR & "," & !tb3_J301504

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb3_J301704) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb3_J301804
                        wSTR = wSTR & "," & !tb3_J301904
                        ' tb3 group 5 fills columns 237 to 245, and its rate J301705 is column
                        ' 243.
                        wSTR = wSTR & "," & If(IsDBNull(!tb3_J301005), "", If(!tb3_J301005 <> "", """" & Replace(!tb3_J301005, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb3_J301105
                        wSTR = wSTR & "," & !tb3_J301205
                        wSTR = wSTR & "," & !tb3_J301305
                        wSTR = wSTR & "," & !tb3_J301405
                        wSTR = wSTR & "," & !tb3_J301505

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb3_J301705) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb3_J301805
                        wSTR = wSTR & "," & !tb3_J301905
                        wSTR = wSTR & "," & If(IsDBNull(!tb3_J301006), "", If(!tb3_J301006 <> "", """" & Replace(!tb3_J301006, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb3_J301106
                        wSTR = wSTR & "," & !tb3_J301206
                        wSTR = wSTR & "," & !tb3_J301306
                        wSTR = wSTR & "," & !tb3_J301406
                        wSTR = wSTR & "," & !tb3_J301506

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb3_J301706) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb3_J301806
                        wSTR = wSTR & "," & !tb3_J301906
                        wSTR = wSTR & "," & If(IsDBNull(!tb3_J301007), "", If(!tb3_J301007 <> "", """" & Replace(!tb3_J301007, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb3_J301107
                        wSTR = wSTR & "," & !tb3_J301207
                        wSTR = wSTR & "," & !tb3_J301307
                        wSTR = wSTR & "," & !tb3_J301407
                        wSTR = wSTR & "," & !tb3_J301507

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb3_J301707) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb3_J301807
                        wSTR = wSTR & "," & !tb3_J301907
                        wSTR = wSTR & "," & If(IsDBNull(!tb3_J301008), "", If(!tb3_J301008 <> "", """" & Replace(!tb3_J301008, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb3_J301108
                        wSTR = wSTR & "," & !tb3_J301208
                        wSTR = wSTR & "," & !tb3_J301308
                        wSTR = wSTR & "," & !tb3_J301408
                        wSTR = wSTR & "," & !tb3_J301508

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb3_J301708) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb3_J301808
                        wSTR = wSTR & "," & !tb3_J301908
                        ' tb3 group 9 fills columns 273 to 281, with the rate J301709 in column
                        ' 279.
                        wSTR = wSTR & "," & If(IsDBNull(!tb3_J301009), "", If(!tb3_J301009 <> "", """" & Replace(!tb3_J301009, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb3_J301109
                        wSTR = wSTR & "," & !tb3_J301209
                        wSTR = wSTR & "," & !tb3_J301309
                        wSTR = wSTR & "," & !tb3_J301409
                        wSTR = wSTR & "," & !tb3_J301509

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb3_J301709) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb3_J301809
                        ' J301909 ends tb3 at column 281.
                        wSTR = wSTR & "," & !tb3_J301909

                        ' These are the seven J35 figures. J3506 and J3507 are not looked up,
                        ' which matches the header.
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J3501", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J3502", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J3503", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J3504", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J3505", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        ' J3508 is column 287 and J3509 is column 288.
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J3508", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J3509", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))

                        ' tb4 uses the same nine-field group layout as tb3, with no item 6.
                        wSTR = wSTR & "," & If(IsDBNull(!tb4_J401001), "", If(!tb4_J401001 <> "", """" & Replace(!tb4_J401001, """", """""") & """", ""))
                        ' J401101 to J401501 follow J401001 in columns 290 to 294.
                        wSTR = wSTR & "," & !tb4_J401101
                        wSTR = wSTR & "," & !tb4_J401201
                        wSTR = wSTR & "," & !tb4_J401301
                        wSTR = wSTR & "," & !tb4_J401401
                        wSTR = wSTR & "," & !tb4_J401501

                        ' J401701 in column 295 is the first tb4 rate, under J4017.
                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb4_J401701) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb4_J401801
                        wSTR = wSTR & "," & !tb4_J401901
                        wSTR = wSTR & "," & If(IsDBNull(!tb4_J401002), "", If(!tb4_J401002 <> "", """" & Replace(!tb4_J401002, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb4_J401102
                        wSTR = wSTR & "," & !tb4_J401202
                        wSTR = wSTR & "," & !tb4_J401302
                        wSTR = wSTR & "," & !tb4_J401402
                        wSTR = wSTR & "," & !tb4_J401502

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb4_J401702) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb4_J401802
                        wSTR = wSTR & "," & !tb4_J401902
                        wSTR = wSTR & "," & If(IsDBNull(!tb4_J401003), "", If(!tb4_J401003 <> "", """" & Replace(!tb4_J401003, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb4_J401103
                        wSTR = wSTR & "," & !tb4_J401203
                        wSTR = wSTR & "," & !tb4_J401303
                        wSTR = wSTR & "," & !tb4_J401403
                        wSTR = wSTR & "," & !tb4_J401503

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb4_J401703) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb4_J401803
                        wSTR = wSTR & "," & !tb4_J401903
                        wSTR = wSTR & "," & If(IsDBNull(!tb4_J401004), "", If(!tb4_J401004 <> "", """" & Replace(!tb4_J401004, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb4_J401104
                        wSTR = wSTR & "," & !tb4_J401204
                        wSTR = wSTR & "," & !tb4_J401304
                        wSTR = wSTR & "," & !tb4_J401404
                        wSTR = wSTR & "," & !tb4_J401504

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb4_J401704) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb4_J401804
                        wSTR = wSTR & "," & !tb4_J401904
                        ' tb4 group 5 fills columns 325 to 333, with its rate J401705 in column
                        ' 331.
                        wSTR = wSTR & "," & If(IsDBNull(!tb4_J401005), "", If(!tb4_J401005 <> "", """" & Replace(!tb4_J401005, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb4_J401105
                        wSTR = wSTR & "," & !tb4_J401205
                        wSTR = wSTR & "," & !tb4_J401305
                        wSTR = wSTR & "," & !tb4_J401405
                        wSTR = wSTR & "," & !tb4_J401505

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb4_J401705) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb4_J401805
                        wSTR = wSTR & "," & !tb4_J401905
                        wSTR = wSTR & "," & If(IsDBNull(!tb4_J401006), "", If(!tb4_J401006 <> "", """" & Replace(!tb4_J401006, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb4_J401106
                        wSTR = wSTR & "," & !tb4_J401206
                        wSTR = wSTR & "," & !tb4_J401306
                        wSTR = wSTR & "," & !tb4_J401406
                        wSTR = wSTR & "," & !tb4_J401506

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb4_J401706) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb4_J401806
                        wSTR = wSTR & "," & !tb4_J401906
                        wSTR = wSTR & "," & If(IsDBNull(!tb4_J401007), "", If(!tb4_J401007 <> "", """" & Replace(!tb4_J401007, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb4_J401107
                        wSTR = wSTR & "," & !tb4_J401207
                        wSTR = wSTR & "," & !tb4_J401307
                        wSTR = wSTR & "," & !tb4_J401407
                        wSTR = wSTR & "," & !tb4_J401507

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb4_J401707) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb4_J401807
                        wSTR = wSTR & "," & !tb4_J401907
                        wSTR = wSTR & "," & If(IsDBNull(!tb4_J401008), "", If(!tb4_J401008 <> "", """" & Replace(!tb4_J401008, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb4_J401108
                        wSTR = wSTR & "," & !tb4_J401208
                        wSTR = wSTR & "," & !tb4_J401308
                        wSTR = wSTR & "," & !tb4_J401408
                        wSTR = wSTR & "," & !tb4_J401508

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb4_J401708) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb4_J401808
                        wSTR = wSTR & "," & !tb4_J401908
                        ' tb4 group 9 fills columns 361 to 369, with the rate J401709 in column
                        ' 367.
                        wSTR = wSTR & "," & If(IsDBNull(!tb4_J401009), "", If(!tb4_J401009 <> "", """" & Replace(!tb4_J401009, """", """""") & """", ""))
                        wSTR = wSTR & "," & !tb4_J401109
                        wSTR = wSTR & "," & !tb4_J401209
                        wSTR = wSTR & "," & !tb4_J401309
                        wSTR = wSTR & "," & !tb4_J401409
                        wSTR = wSTR & "," & !tb4_J401509

                        wSTR = wSTR & "," & CDec(Fix(Decimal.Parse(!tb4_J401709) * 10000) / 10000).ToString("0.0000")

                        wSTR = wSTR & "," & !tb4_J401809
                        ' J401909 is the last reader field, column 369. The seven fields after it
                        ' all come from lookups.
                        wSTR = wSTR & "," & !tb4_J401909

                        ' These are the last seven figures of the row, J45 without J4506 or J4507,
                        ' matching the end of the header.
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J4501", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        ' These lookups fill columns 370 to 374 of the line.
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J4502", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J4503", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J4504", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J4505", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        ' J4508 and J4509 fill columns 375 and 376, the last two fields of the
                        ' line.
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J4508", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))
                        wSTR = wSTR & "," & CStr(Refer2("JISY08F32", "J4509", "NENDO='" & !tb1_NENDO & "' AND " & "TCD" & "=" & !tb1_TCD & " AND " & "HCD" & "=" & !tb1_HCD))

                        ' The assembled row passes through CNM_CUT before it is written. The
                        ' counter is raised only after a successful write, so cnt always equals
                        ' the number of data lines in the file.
                        sw.WriteLine(CNM_CUT(wSTR))
                        ' Because cnt is a local that starts at zero, one call's count never mixes
                        ' with another's. Its only lasting effect is what Finally adds to JISCNT.
                        cnt += 1
                    End While
                End If
            End With

            ' The normal path closes the writer here, before Finally decides whether to delete the
            ' file. Clearing stw right after stops Finally from closing it again.
            sw.Close()
            ' stw is cleared only after Close returns. If Close itself threw, stw would still be
            ' True and Finally would call Close again on the same writer.
            stw = False

            ' This jump leaves the Try block. The Finally block still runs first, and control then
            ' reaches Exit_Renamed.
            GoTo Exit_Renamed
        Catch e As Exception
            ' The exception is rethrown with the function name prefixed to its message, and the
            ' original is kept as the inner exception. The Finally block still runs, so the writer
            ' is closed and a header-only file is removed before the caller sees the error.
            Throw New Exception("JY07031F1CV " + e.Message, e)
        Finally
            ' stw is still True only when the normal path did not reach its own Close. This closes
            ' the writer exactly once, on every path. It must happen before the File.Delete below,
            ' because a file still held open by the writer cannot be deleted.
            If stw = True Then
                ' This Close runs when the normal path never reached its own Close, as after any
                ' exception inside the Try. Closing flushes the writer's buffer, so complete lines
                ' written before the failure reach the file.
                sw.Close()
            End If
            ' A file holding only the header row is deleted whenever no data row was written. That
            ' covers an empty query result and a failure on the first row. Otherwise the rows
            ' written here are added to JISCNT. If a later row fails, the rows already written
            ' stay in the file and are still counted, and the exception still reaches the caller.
            If cnt = 0 And System.IO.File.Exists(pPATH) = True Then
                ' The And operator evaluates both sides, so File.Exists is called even when cnt is
                ' above zero. When cnt is zero and the file is already gone, nothing is deleted
                ' and the Else branch adds zero.
                System.IO.File.Delete(pPATH)
            Else
                ' For example, if the 13th record throws, cnt is 12. Those 12 lines remain, JISCNT
                ' grows by 12, and the wrapped exception then reaches the caller.
                JISCNT += cnt
            End If
            ' The reader is disposed only if the query actually returned one. If the query failed,
            ' rp2 is still Nothing.
            If rp2 IsNot Nothing Then
                ' Disposing here releases the reader even when a parse or lookup failed partway
                ' through the records and the loop never reached its end.
                rp2.Dispose()
            End If
        End Try
' Only the GoTo at the end of the Try reaches this label, because the Catch always throws.
Exit_Renamed:

        ' This is reached only after the Finally block has run without an exception, so True means
        ' the file was written or, when empty, removed.
        JY07031F1CV = True
    End Function
End Class
