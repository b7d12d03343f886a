' Exports the rows of the inner join of four JISYFINP tables as a Shift-JIS CSV file, after a
' header line of 376 quoted names. JY07046F1CV builds one SELECT, opens the output before its Try,
' writes the header, then reads the join through DBJ.ExecuteSql2. It turns each row into one line
' from the row's own columns plus values fetched per row through Refer and Refer2, and passes each
' line through CNM_CUT before writing it. The Finally closes a writer left open, deletes a file
' with no data lines or else adds the line count to JISCNT, and disposes the reader.
Option Explicit On
Option Strict Off

Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.IO

Imports TALBETRA.SpreadFn
Imports TALBETRA.FPDCLASS

Imports TALBETRA.DBbase

Partial Public Class FPDCLASSjcsv

    '2018/10/22 S　帳票作成対応-------------------------------
#Region "国保連合会CSVファイル作成"
    '----------------------
    '　ファイル定義　J0151
    '----------------------
    Public Function JY07046F1CV(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes a header line and then one CSV line per row of the four-table join to pPATH,
        ' replacing any existing file. Every data line is added to JISCNT. When the join returns
        ' nothing, no file remains and JISCNT is unchanged.
        Dim RS1 As OdbcDataReader = Nothing
        ' Holds the complete statement, assembled once by concatenation and executed once. No
        ' value read at run time is spliced into it, so the text is identical on every call. Only
        ' the per-row lookups further down build condition strings from row data.
        Dim SQLtxt As String = ""
        ' Declared here so the Finally can reach it, but opened before the Try. If execution never
        ' reaches the constructor, it stays Nothing, and neither the Try nor the Finally is
        ' entered.
        Dim stw As IO.StreamWriter = Nothing
        ' Receives one data line at a time. It is reset at the start of each row, and every field
        ' is appended in header order. The finished line, with all 376 fields, is handed to
        ' CNM_CUT.
        Dim txt As String = ""
        ' True while the writer is open and has not yet been closed by the normal path.
        Dim flg As Boolean = False
        ' Counts data lines written. Zero means the file is deleted in the Finally.
        Dim cnt As Integer = 0

#Region "ビュー作成"
        ' Every alias later read through RS1.Item must be selected here under exactly that name.
        ' OdbcDataReader raises IndexOutOfRangeException for a name that is not in the result,
        ' which aborts the export through the Catch.
        SQLtxt = "SELECT "
        ' The first column has no leading comma, and every later fragment starts with one. A
        ' column added after this point must begin with a comma. A column placed before this one
        ' would need this fragment to gain a comma instead.
        SQLtxt += " tb1.TCD As tb1_TCD"
        ' NENDO feeds three things: the first CSV field through GetWareki2, the quoted year
        ' condition of every Refer2 lookup, and the primary key of the ORDER BY.
        SQLtxt += ",tb1.NENDO As tb1_NENDO"
        ' HCD is used in two shapes. The raw value goes into every lookup condition, while the CSV
        ' field is the Val result padded to three digits. For example, a stored 7 is looked up as
        ' HCD=7 but written as 007.
        SQLtxt += ",tb1.HCD As tb1_HCD"
        ' Item columns are named J101 + item digit + 0 + group digit and are selected group by
        ' group, items 0 to 9 within each group. The CSV header names the same cell J1 + group +
        ' item. For example, J101302 (item 3, group 2) is headed "J1023", and J101909 is headed
        ' "J1099".
        SQLtxt += ",tb1.J101001 As tb1_J101001"
        ' The reader is always accessed by alias and never by position, so the order of these
        ' fragments does not decide the CSV order; the row code does. Moving a fragment changes
        ' nothing in the output. Renaming an alias, however, breaks the RS1.Item call that uses
        ' the old name.
        SQLtxt += ",tb1.J101101 As tb1_J101101"
        SQLtxt += ",tb1.J101201 As tb1_J101201"
        SQLtxt += ",tb1.J101301 As tb1_J101301"
        SQLtxt += ",tb1.J101401 As tb1_J101401"
        SQLtxt += ",tb1.J101501 As tb1_J101501"
        SQLtxt += ",tb1.J101601 As tb1_J101601"
        SQLtxt += ",tb1.J101701 As tb1_J101701"
        SQLtxt += ",tb1.J101801 As tb1_J101801"
        SQLtxt += ",tb1.J101901 As tb1_J101901"
        SQLtxt += ",tb1.J101002 As tb1_J101002"
        SQLtxt += ",tb1.J101102 As tb1_J101102"
        SQLtxt += ",tb1.J101202 As tb1_J101202"
        SQLtxt += ",tb1.J101302 As tb1_J101302"
        SQLtxt += ",tb1.J101402 As tb1_J101402"
        SQLtxt += ",tb1.J101502 As tb1_J101502"
        SQLtxt += ",tb1.J101602 As tb1_J101602"
        SQLtxt += ",tb1.J101702 As tb1_J101702"
        SQLtxt += ",tb1.J101802 As tb1_J101802"
        SQLtxt += ",tb1.J101902 As tb1_J101902"
        SQLtxt += ",tb1.J101003 As tb1_J101003"
        SQLtxt += ",tb1.J101103 As tb1_J101103"
        SQLtxt += ",tb1.J101203 As tb1_J101203"
        SQLtxt += ",tb1.J101303 As tb1_J101303"
        SQLtxt += ",tb1.J101403 As tb1_J101403"
        SQLtxt += ",tb1.J101503 As tb1_J101503"
        SQLtxt += ",tb1.J101603 As tb1_J101603"
        SQLtxt += ",tb1.J101703 As tb1_J101703"
        SQLtxt += ",tb1.J101803 As tb1_J101803"
        SQLtxt += ",tb1.J101903 As tb1_J101903"
        SQLtxt += ",tb1.J101004 As tb1_J101004"
        SQLtxt += ",tb1.J101104 As tb1_J101104"
        SQLtxt += ",tb1.J101204 As tb1_J101204"
        SQLtxt += ",tb1.J101304 As tb1_J101304"
        SQLtxt += ",tb1.J101404 As tb1_J101404"
        SQLtxt += ",tb1.J101504 As tb1_J101504"
        SQLtxt += ",tb1.J101604 As tb1_J101604"
        SQLtxt += ",tb1.J101704 As tb1_J101704"
        SQLtxt += ",tb1.J101804 As tb1_J101804"
        SQLtxt += ",tb1.J101904 As tb1_J101904"
        SQLtxt += ",tb1.J101005 As tb1_J101005"
        SQLtxt += ",tb1.J101105 As tb1_J101105"
        SQLtxt += ",tb1.J101205 As tb1_J101205"
        SQLtxt += ",tb1.J101305 As tb1_J101305"
        SQLtxt += ",tb1.J101405 As tb1_J101405"
        SQLtxt += ",tb1.J101505 As tb1_J101505"
        SQLtxt += ",tb1.J101605 As tb1_J101605"
        SQLtxt += ",tb1.J101705 As tb1_J101705"
        SQLtxt += ",tb1.J101805 As tb1_J101805"
        SQLtxt += ",tb1.J101905 As tb1_J101905"
        SQLtxt += ",tb1.J101006 As tb1_J101006"
        SQLtxt += ",tb1.J101106 As tb1_J101106"
        SQLtxt += ",tb1.J101206 As tb1_J101206"
        SQLtxt += ",tb1.J101306 As tb1_J101306"
        SQLtxt += ",tb1.J101406 As tb1_J101406"
        SQLtxt += ",tb1.J101506 As tb1_J101506"
        SQLtxt += ",tb1.J101606 As tb1_J101606"
        SQLtxt += ",tb1.J101706 As tb1_J101706"
        SQLtxt += ",tb1.J101806 As tb1_J101806"
        SQLtxt += ",tb1.J101906 As tb1_J101906"
        SQLtxt += ",tb1.J101007 As tb1_J101007"
        SQLtxt += ",tb1.J101107 As tb1_J101107"
        SQLtxt += ",tb1.J101207 As tb1_J101207"
        SQLtxt += ",tb1.J101307 As tb1_J101307"
        SQLtxt += ",tb1.J101407 As tb1_J101407"
        SQLtxt += ",tb1.J101507 As tb1_J101507"
        SQLtxt += ",tb1.J101607 As tb1_J101607"
        SQLtxt += ",tb1.J101707 As tb1_J101707"
        SQLtxt += ",tb1.J101807 As tb1_J101807"
        SQLtxt += ",tb1.J101907 As tb1_J101907"
        SQLtxt += ",tb1.J101008 As tb1_J101008"
        SQLtxt += ",tb1.J101108 As tb1_J101108"
        SQLtxt += ",tb1.J101208 As tb1_J101208"
        SQLtxt += ",tb1.J101308 As tb1_J101308"
        SQLtxt += ",tb1.J101408 As tb1_J101408"
        SQLtxt += ",tb1.J101508 As tb1_J101508"
        SQLtxt += ",tb1.J101608 As tb1_J101608"
        SQLtxt += ",tb1.J101708 As tb1_J101708"
        SQLtxt += ",tb1.J101808 As tb1_J101808"
        SQLtxt += ",tb1.J101908 As tb1_J101908"
        SQLtxt += ",tb1.J101009 As tb1_J101009"
        SQLtxt += ",tb1.J101109 As tb1_J101109"
        SQLtxt += ",tb1.J101209 As tb1_J101209"
        SQLtxt += ",tb1.J101309 As tb1_J101309"
        SQLtxt += ",tb1.J101409 As tb1_J101409"
        SQLtxt += ",tb1.J101509 As tb1_J101509"
        SQLtxt += ",tb1.J101609 As tb1_J101609"
        SQLtxt += ",tb1.J101709 As tb1_J101709"
        SQLtxt += ",tb1.J101809 As tb1_J101809"
        ' This is the last tb1 column. Nine groups of ten give 90 columns, which match the 90
        ' header names J1010 to J1099 and the 90 tb1 fields written per row.
        SQLtxt += ",tb1.J101909 As tb1_J101909"
        ' tb2 uses the same layout with prefix J201, headed J2 + group + item. For example,
        ' J201302 is headed "J2023".
        SQLtxt += ",tb2.J201001 As tb2_J201001"
        ' tb2 columns carry the tb2_ alias prefix, and the row code reads them only under those
        ' names. The key columns and every lookup key still come from tb1.
        SQLtxt += ",tb2.J201101 As tb2_J201101"
        SQLtxt += ",tb2.J201201 As tb2_J201201"
        SQLtxt += ",tb2.J201301 As tb2_J201301"
        SQLtxt += ",tb2.J201401 As tb2_J201401"
        SQLtxt += ",tb2.J201501 As tb2_J201501"
        SQLtxt += ",tb2.J201601 As tb2_J201601"
        SQLtxt += ",tb2.J201701 As tb2_J201701"
        SQLtxt += ",tb2.J201801 As tb2_J201801"
        SQLtxt += ",tb2.J201901 As tb2_J201901"
        SQLtxt += ",tb2.J201002 As tb2_J201002"
        SQLtxt += ",tb2.J201102 As tb2_J201102"
        SQLtxt += ",tb2.J201202 As tb2_J201202"
        SQLtxt += ",tb2.J201302 As tb2_J201302"
        SQLtxt += ",tb2.J201402 As tb2_J201402"
        SQLtxt += ",tb2.J201502 As tb2_J201502"
        SQLtxt += ",tb2.J201602 As tb2_J201602"
        SQLtxt += ",tb2.J201702 As tb2_J201702"
        SQLtxt += ",tb2.J201802 As tb2_J201802"
        SQLtxt += ",tb2.J201902 As tb2_J201902"
        SQLtxt += ",tb2.J201003 As tb2_J201003"
        SQLtxt += ",tb2.J201103 As tb2_J201103"
        SQLtxt += ",tb2.J201203 As tb2_J201203"
        SQLtxt += ",tb2.J201303 As tb2_J201303"
        SQLtxt += ",tb2.J201403 As tb2_J201403"
        SQLtxt += ",tb2.J201503 As tb2_J201503"
        SQLtxt += ",tb2.J201603 As tb2_J201603"
        SQLtxt += ",tb2.J201703 As tb2_J201703"
        SQLtxt += ",tb2.J201803 As tb2_J201803"
        SQLtxt += ",tb2.J201903 As tb2_J201903"
        SQLtxt += ",tb2.J201004 As tb2_J201004"
        SQLtxt += ",tb2.J201104 As tb2_J201104"
        SQLtxt += ",tb2.J201204 As tb2_J201204"
        SQLtxt += ",tb2.J201304 As tb2_J201304"
        SQLtxt += ",tb2.J201404 As tb2_J201404"
        SQLtxt += ",tb2.J201504 As tb2_J201504"
        SQLtxt += ",tb2.J201604 As tb2_J201604"
        SQLtxt += ",tb2.J201704 As tb2_J201704"
        SQLtxt += ",tb2.J201804 As tb2_J201804"
        SQLtxt += ",tb2.J201904 As tb2_J201904"
        SQLtxt += ",tb2.J201005 As tb2_J201005"
        SQLtxt += ",tb2.J201105 As tb2_J201105"
        SQLtxt += ",tb2.J201205 As tb2_J201205"
        SQLtxt += ",tb2.J201305 As tb2_J201305"
        SQLtxt += ",tb2.J201405 As tb2_J201405"
        SQLtxt += ",tb2.J201505 As tb2_J201505"
        SQLtxt += ",tb2.J201605 As tb2_J201605"
        SQLtxt += ",tb2.J201705 As tb2_J201705"
        SQLtxt += ",tb2.J201805 As tb2_J201805"
        SQLtxt += ",tb2.J201905 As tb2_J201905"
        SQLtxt += ",tb2.J201006 As tb2_J201006"
        SQLtxt += ",tb2.J201106 As tb2_J201106"
        SQLtxt += ",tb2.J201206 As tb2_J201206"
        SQLtxt += ",tb2.J201306 As tb2_J201306"
        SQLtxt += ",tb2.J201406 As tb2_J201406"
        SQLtxt += ",tb2.J201506 As tb2_J201506"
        SQLtxt += ",tb2.J201606 As tb2_J201606"
        SQLtxt += ",tb2.J201706 As tb2_J201706"
        SQLtxt += ",tb2.J201806 As tb2_J201806"
        SQLtxt += ",tb2.J201906 As tb2_J201906"
        SQLtxt += ",tb2.J201007 As tb2_J201007"
        SQLtxt += ",tb2.J201107 As tb2_J201107"
        SQLtxt += ",tb2.J201207 As tb2_J201207"
        SQLtxt += ",tb2.J201307 As tb2_J201307"
        SQLtxt += ",tb2.J201407 As tb2_J201407"
        SQLtxt += ",tb2.J201507 As tb2_J201507"
        SQLtxt += ",tb2.J201607 As tb2_J201607"
        SQLtxt += ",tb2.J201707 As tb2_J201707"
        SQLtxt += ",tb2.J201807 As tb2_J201807"
        SQLtxt += ",tb2.J201907 As tb2_J201907"
        SQLtxt += ",tb2.J201008 As tb2_J201008"
        SQLtxt += ",tb2.J201108 As tb2_J201108"
        SQLtxt += ",tb2.J201208 As tb2_J201208"
        SQLtxt += ",tb2.J201308 As tb2_J201308"
        SQLtxt += ",tb2.J201408 As tb2_J201408"
        SQLtxt += ",tb2.J201508 As tb2_J201508"
        SQLtxt += ",tb2.J201608 As tb2_J201608"
        SQLtxt += ",tb2.J201708 As tb2_J201708"
        SQLtxt += ",tb2.J201808 As tb2_J201808"
        SQLtxt += ",tb2.J201908 As tb2_J201908"
        SQLtxt += ",tb2.J201009 As tb2_J201009"
        SQLtxt += ",tb2.J201109 As tb2_J201109"
        SQLtxt += ",tb2.J201209 As tb2_J201209"
        SQLtxt += ",tb2.J201309 As tb2_J201309"
        SQLtxt += ",tb2.J201409 As tb2_J201409"
        SQLtxt += ",tb2.J201509 As tb2_J201509"
        SQLtxt += ",tb2.J201609 As tb2_J201609"
        SQLtxt += ",tb2.J201709 As tb2_J201709"
        SQLtxt += ",tb2.J201809 As tb2_J201809"
        ' This is the last tb2 column, closing another 90. With tb1 that makes 180 of the 342 item
        ' columns; together with the three key columns, 345 columns are selected in all.
        SQLtxt += ",tb2.J201909 As tb2_J201909"
        ' tb3 and tb4 have nine items per group because item 6 (J30160g, J40160g) is not selected.
        ' The header and the row code skip J3016, J3026 and so on to match. Each group of these
        ' two tables therefore contributes 9 fields instead of 10.
        SQLtxt += ",tb3.J301001 As tb3_J301001"
        ' From here the fragments come in runs of nine per group. Group boundaries therefore fall
        ' at J301001, J301002 and so on, not every tenth fragment as in tb1 and tb2.
        SQLtxt += ",tb3.J301101 As tb3_J301101"
        SQLtxt += ",tb3.J301201 As tb3_J301201"
        SQLtxt += ",tb3.J301301 As tb3_J301301"
        SQLtxt += ",tb3.J301401 As tb3_J301401"
        SQLtxt += ",tb3.J301501 As tb3_J301501"
        ' J301701 follows J301501 directly. Adding a J301601 fragment on its own would not change
        ' the output, because the row code never reads tb3_J301601. A matching header name and row
        ' field would have to be added at the same position.
        SQLtxt += ",tb3.J301701 As tb3_J301701"
        SQLtxt += ",tb3.J301801 As tb3_J301801"
        SQLtxt += ",tb3.J301901 As tb3_J301901"
        SQLtxt += ",tb3.J301002 As tb3_J301002"
        SQLtxt += ",tb3.J301102 As tb3_J301102"
        SQLtxt += ",tb3.J301202 As tb3_J301202"
        SQLtxt += ",tb3.J301302 As tb3_J301302"
        SQLtxt += ",tb3.J301402 As tb3_J301402"
        SQLtxt += ",tb3.J301502 As tb3_J301502"
        SQLtxt += ",tb3.J301702 As tb3_J301702"
        SQLtxt += ",tb3.J301802 As tb3_J301802"
        SQLtxt += ",tb3.J301902 As tb3_J301902"
        SQLtxt += ",tb3.J301003 As tb3_J301003"
        SQLtxt += ",tb3.J301103 As tb3_J301103"
        SQLtxt += ",tb3.J301203 As tb3_J301203"
        SQLtxt += ",tb3.J301303 As tb3_J301303"
        SQLtxt += ",tb3.J301403 As tb3_J301403"
        SQLtxt += ",tb3.J301503 As tb3_J301503"
        SQLtxt += ",tb3.J301703 As tb3_J301703"
        SQLtxt += ",tb3.J301803 As tb3_J301803"
        SQLtxt += ",tb3.J301903 As tb3_J301903"
        SQLtxt += ",tb3.J301004 As tb3_J301004"
        SQLtxt += ",tb3.J301104 As tb3_J301104"
        SQLtxt += ",tb3.J301204 As tb3_J301204"
        SQLtxt += ",tb3.J301304 As tb3_J301304"
        SQLtxt += ",tb3.J301404 As tb3_J301404"
        SQLtxt += ",tb3.J301504 As tb3_J301504"
        SQLtxt += ",tb3.J301704 As tb3_J301704"
        SQLtxt += ",tb3.J301804 As tb3_J301804"
        SQLtxt += ",tb3.J301904 As tb3_J301904"
        SQLtxt += ",tb3.J301005 As tb3_J301005"
        SQLtxt += ",tb3.J301105 As tb3_J301105"
        SQLtxt += ",tb3.J301205 As tb3_J301205"
        SQLtxt += ",tb3.J301305 As tb3_J301305"
        SQLtxt += ",tb3.J301405 As tb3_J301405"
        SQLtxt += ",tb3.J301505 As tb3_J301505"
        SQLtxt += ",tb3.J301705 As tb3_J301705"
        SQLtxt += ",tb3.J301805 As tb3_J301805"
        SQLtxt += ",tb3.J301905 As tb3_J301905"
        SQLtxt += ",tb3.J301006 As tb3_J301006"
        SQLtxt += ",tb3.J301106 As tb3_J301106"
        SQLtxt += ",tb3.J301206 As tb3_J301206"
        SQLtxt += ",tb3.J301306 As tb3_J301306"
        SQLtxt += ",tb3.J301406 As tb3_J301406"
        SQLtxt += ",tb3.J301506 As tb3_J301506"
        SQLtxt += ",tb3.J301706 As tb3_J301706"
        SQLtxt += ",tb3.J301806 As tb3_J301806"
        SQLtxt += ",tb3.J301906 As tb3_J301906"
        SQLtxt += ",tb3.J301007 As tb3_J301007"
        SQLtxt += ",tb3.J301107 As tb3_J301107"
        SQLtxt += ",tb3.J301207 As tb3_J301207"
        SQLtxt += ",tb3.J301307 As tb3_J301307"
        SQLtxt += ",tb3.J301407 As tb3_J301407"
        SQLtxt += ",tb3.J301507 As tb3_J301507"
        SQLtxt += ",tb3.J301707 As tb3_J301707"
        SQLtxt += ",tb3.J301807 As tb3_J301807"
        SQLtxt += ",tb3.J301907 As tb3_J301907"
        SQLtxt += ",tb3.J301008 As tb3_J301008"
        SQLtxt += ",tb3.J301108 As tb3_J301108"
        SQLtxt += ",tb3.J301208 As tb3_J301208"
        SQLtxt += ",tb3.J301308 As tb3_J301308"
        SQLtxt += ",tb3.J301408 As tb3_J301408"
        SQLtxt += ",tb3.J301508 As tb3_J301508"
        SQLtxt += ",tb3.J301708 As tb3_J301708"
        SQLtxt += ",tb3.J301808 As tb3_J301808"
        SQLtxt += ",tb3.J301908 As tb3_J301908"
        SQLtxt += ",tb3.J301009 As tb3_J301009"
        SQLtxt += ",tb3.J301109 As tb3_J301109"
        SQLtxt += ",tb3.J301209 As tb3_J301209"
        SQLtxt += ",tb3.J301309 As tb3_J301309"
        SQLtxt += ",tb3.J301409 As tb3_J301409"
        SQLtxt += ",tb3.J301509 As tb3_J301509"
        SQLtxt += ",tb3.J301709 As tb3_J301709"
        SQLtxt += ",tb3.J301809 As tb3_J301809"
        ' This is the last tb3 column. Nine groups of nine give 81, matching J3010 to J3099
        ' without the nine names ending in 6.
        SQLtxt += ",tb3.J301909 As tb3_J301909"
        ' tb4 mirrors tb3: prefix J401, nine items per group with item 6 absent, headed J4 + group
        ' + item.
        SQLtxt += ",tb4.J401001 As tb4_J401001"
        ' This is the first tb4 column. The tb4_ aliases follow the same nine-per-group pattern as
        ' tb3 and end at J401909.
        SQLtxt += ",tb4.J401101 As tb4_J401101"
        SQLtxt += ",tb4.J401201 As tb4_J401201"
        SQLtxt += ",tb4.J401301 As tb4_J401301"
        SQLtxt += ",tb4.J401401 As tb4_J401401"
        SQLtxt += ",tb4.J401501 As tb4_J401501"
        SQLtxt += ",tb4.J401701 As tb4_J401701"
        SQLtxt += ",tb4.J401801 As tb4_J401801"
        SQLtxt += ",tb4.J401901 As tb4_J401901"
        SQLtxt += ",tb4.J401002 As tb4_J401002"
        SQLtxt += ",tb4.J401102 As tb4_J401102"
        SQLtxt += ",tb4.J401202 As tb4_J401202"
        SQLtxt += ",tb4.J401302 As tb4_J401302"
        SQLtxt += ",tb4.J401402 As tb4_J401402"
        SQLtxt += ",tb4.J401502 As tb4_J401502"
        SQLtxt += ",tb4.J401702 As tb4_J401702"
        SQLtxt += ",tb4.J401802 As tb4_J401802"
        SQLtxt += ",tb4.J401902 As tb4_J401902"
        SQLtxt += ",tb4.J401003 As tb4_J401003"
        SQLtxt += ",tb4.J401103 As tb4_J401103"
        SQLtxt += ",tb4.J401203 As tb4_J401203"
        SQLtxt += ",tb4.J401303 As tb4_J401303"
        SQLtxt += ",tb4.J401403 As tb4_J401403"
        SQLtxt += ",tb4.J401503 As tb4_J401503"
        SQLtxt += ",tb4.J401703 As tb4_J401703"
        SQLtxt += ",tb4.J401803 As tb4_J401803"
        SQLtxt += ",tb4.J401903 As tb4_J401903"
        SQLtxt += ",tb4.J401004 As tb4_J401004"
        SQLtxt += ",tb4.J401104 As tb4_J401104"
        SQLtxt += ",tb4.J401204 As tb4_J401204"
        SQLtxt += ",tb4.J401304 As tb4_J401304"
        SQLtxt += ",tb4.J401404 As tb4_J401404"
        SQLtxt += ",tb4.J401504 As tb4_J401504"
        SQLtxt += ",tb4.J401704 As tb4_J401704"
        SQLtxt += ",tb4.J401804 As tb4_J401804"
        SQLtxt += ",tb4.J401904 As tb4_J401904"
        SQLtxt += ",tb4.J401005 As tb4_J401005"
        SQLtxt += ",tb4.J401105 As tb4_J401105"
        SQLtxt += ",tb4.J401205 As tb4_J401205"
        SQLtxt += ",tb4.J401305 As tb4_J401305"
        SQLtxt += ",tb4.J401405 As tb4_J401405"
        SQLtxt += ",tb4.J401505 As tb4_J401505"
        SQLtxt += ",tb4.J401705 As tb4_J401705"
        SQLtxt += ",tb4.J401805 As tb4_J401805"
        SQLtxt += ",tb4.J401905 As tb4_J401905"
        SQLtxt += ",tb4.J401006 As tb4_J401006"
        SQLtxt += ",tb4.J401106 As tb4_J401106"
        SQLtxt += ",tb4.J401206 As tb4_J401206"
        SQLtxt += ",tb4.J401306 As tb4_J401306"
        SQLtxt += ",tb4.J401406 As tb4_J401406"
        SQLtxt += ",tb4.J401506 As tb4_J401506"
        SQLtxt += ",tb4.J401706 As tb4_J401706"
        SQLtxt += ",tb4.J401806 As tb4_J401806"
        SQLtxt += ",tb4.J401906 As tb4_J401906"
        SQLtxt += ",tb4.J401007 As tb4_J401007"
        SQLtxt += ",tb4.J401107 As tb4_J401107"
        SQLtxt += ",tb4.J401207 As tb4_J401207"
        SQLtxt += ",tb4.J401307 As tb4_J401307"
        SQLtxt += ",tb4.J401407 As tb4_J401407"
        SQLtxt += ",tb4.J401507 As tb4_J401507"
        SQLtxt += ",tb4.J401707 As tb4_J401707"
        SQLtxt += ",tb4.J401807 As tb4_J401807"
        SQLtxt += ",tb4.J401907 As tb4_J401907"
        SQLtxt += ",tb4.J401008 As tb4_J401008"
        SQLtxt += ",tb4.J401108 As tb4_J401108"
        SQLtxt += ",tb4.J401208 As tb4_J401208"
        SQLtxt += ",tb4.J401308 As tb4_J401308"
        SQLtxt += ",tb4.J401408 As tb4_J401408"
        SQLtxt += ",tb4.J401508 As tb4_J401508"
        SQLtxt += ",tb4.J401708 As tb4_J401708"
        SQLtxt += ",tb4.J401808 As tb4_J401808"
        SQLtxt += ",tb4.J401908 As tb4_J401908"
        SQLtxt += ",tb4.J401009 As tb4_J401009"
        SQLtxt += ",tb4.J401109 As tb4_J401109"
        SQLtxt += ",tb4.J401209 As tb4_J401209"
        SQLtxt += ",tb4.J401309 As tb4_J401309"
        SQLtxt += ",tb4.J401409 As tb4_J401409"
        SQLtxt += ",tb4.J401509 As tb4_J401509"
        SQLtxt += ",tb4.J401709 As tb4_J401709"
        SQLtxt += ",tb4.J401809 As tb4_J401809"
        ' This is the final column and carries no trailing comma, because the next fragment starts
        ' the FROM clause.
        SQLtxt += ",tb4.J401909 As tb4_J401909"
        ' The leading space keeps FROM from running into the last alias, since the fragments are
        ' joined with no separator. There is no WHERE clause, so every key combination that
        ' survives the joins is exported, across all years.
        SQLtxt += " from JISYFINP1 As tb1 "
        ' Rows are matched on HCD, NENDO and TCD. Inner joins mean an insurer code reaches the file
        ' only if it has a row in all four tables. A code missing from any one of them produces no
        ' line.
        SQLtxt += " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' tb3 is joined on the same three keys as tb2. As a result, the tb3 values on a line
        ' always belong to the same HCD, NENDO and TCD as the tb1 values beside them.
        SQLtxt += " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' If any table holds more than one row for the same three keys, the inner joins multiply
        ' them. For example, two tb2 rows and two tb4 rows for one key yield four lines, and each
        ' of them is counted in cnt.
        SQLtxt += " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Lines come out sorted by year first, then by insurer code.
        SQLtxt += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

#End Region

        JY07046F1CV = False

        ' Code page 932 is Shift-JIS. It writes no byte-order mark, and characters it cannot
        ' represent are written as "?" by the default replacement fallback instead of raising an
        ' error.
        Dim sc As System.Text.Encoding
        ' Holds the whole header line. It is built in full before anything is written, then
        ' written with a single call.
        Dim txt1 As String

        'SJISでファイルを書き込む
        sc = System.Text.Encoding.GetEncoding(932)

        ''書き込むファイルが既に存在している場合は、上書きする
        stw = New IO.StreamWriter(pPATH, False, sc)


        ' Set only once the StreamWriter exists. If opening pPATH fails, the exception leaves
        ' before the Try, without the method-name wrapper and without the Finally, so there is
        ' nothing to close or delete.
        flg = True
        ' Everything from here to the Catch is wrapped, including the header write. Any exception
        ' reaches the caller with the method name prefixed, and the Finally runs afterwards in
        ' every case.
        Try

            '項目名作成
            txt1 = ""
            ' The header has 376 fields: year, insurer code and insurer name, then J0151, then 98
            ' fields each for tb1 and tb2 (90 items plus 8 summary values), then 88 each for tb3
            ' and tb4 (81 items plus 7 summary values). The row built below must produce the same
            ' 376 fields in the same order. Adding or removing a column means changing the SELECT,
            ' this header and the row code together. Every header name is double-quoted.
            txt1 &= """年度"""
            ' Field 2 of each data line. The data value is the code after Val and three-digit
            ' padding, and it is written without quotes even though its header name is quoted.
            txt1 &= ",""保険者番号"""
            ' Field 3 is filled from 保険者マスタ by TCD and HCD, not from the four joined tables.
            txt1 &= ",""保険者名"""
            ' Field 4 is the only JISY08F42B value that is parsed and reformatted; the later
            ' summary fields are written exactly as returned.
            txt1 &= ",""J0151"""
            ' This is field 5, the first tb1 name. It pairs with tb1_J101001, the quoted text item
            ' of group 1. Every item name whose last digit is 0 heads such a text field.
            txt1 &= ",""J1010"""
            txt1 &= ",""J1011"""
            txt1 &= ",""J1012"""
            txt1 &= ",""J1013"""
            txt1 &= ",""J1014"""
            txt1 &= ",""J1015"""
            txt1 &= ",""J1016"""
            ' J1017 is field 12, the group 1 item 7 that the row code truncates to four decimals.
            ' In all four blocks, the item names ending in 7 mark exactly those truncated fields.
            txt1 &= ",""J1017"""
            txt1 &= ",""J1018"""
            txt1 &= ",""J1019"""
            ' J1020 starts group 2 at field 15. Each tb1 group takes ten names, so group g begins
            ' at field 5 + 10 × (g − 1); for g = 9 that is field 85.
            txt1 &= ",""J1020"""
            txt1 &= ",""J1021"""
            txt1 &= ",""J1022"""
            txt1 &= ",""J1023"""
            txt1 &= ",""J1024"""
            txt1 &= ",""J1025"""
            txt1 &= ",""J1026"""
            txt1 &= ",""J1027"""
            txt1 &= ",""J1028"""
            txt1 &= ",""J1029"""
            txt1 &= ",""J1030"""
            txt1 &= ",""J1031"""
            txt1 &= ",""J1032"""
            txt1 &= ",""J1033"""
            txt1 &= ",""J1034"""
            txt1 &= ",""J1035"""
            txt1 &= ",""J1036"""
            txt1 &= ",""J1037"""
            txt1 &= ",""J1038"""
            txt1 &= ",""J1039"""
            txt1 &= ",""J1040"""
            txt1 &= ",""J1041"""
            txt1 &= ",""J1042"""
            txt1 &= ",""J1043"""
            txt1 &= ",""J1044"""
            txt1 &= ",""J1045"""
            txt1 &= ",""J1046"""
            txt1 &= ",""J1047"""
            txt1 &= ",""J1048"""
            txt1 &= ",""J1049"""
            txt1 &= ",""J1050"""
            txt1 &= ",""J1051"""
            txt1 &= ",""J1052"""
            txt1 &= ",""J1053"""
            txt1 &= ",""J1054"""
            txt1 &= ",""J1055"""
            txt1 &= ",""J1056"""
            txt1 &= ",""J1057"""
            txt1 &= ",""J1058"""
            txt1 &= ",""J1059"""
            txt1 &= ",""J1060"""
            txt1 &= ",""J1061"""
            txt1 &= ",""J1062"""
            txt1 &= ",""J1063"""
            txt1 &= ",""J1064"""
            txt1 &= ",""J1065"""
            txt1 &= ",""J1066"""
            txt1 &= ",""J1067"""
            txt1 &= ",""J1068"""
            txt1 &= ",""J1069"""
            txt1 &= ",""J1070"""
            txt1 &= ",""J1071"""
            txt1 &= ",""J1072"""
            txt1 &= ",""J1073"""
            txt1 &= ",""J1074"""
            txt1 &= ",""J1075"""
            txt1 &= ",""J1076"""
            txt1 &= ",""J1077"""
            txt1 &= ",""J1078"""
            txt1 &= ",""J1079"""
            txt1 &= ",""J1080"""
            txt1 &= ",""J1081"""
            txt1 &= ",""J1082"""
            txt1 &= ",""J1083"""
            txt1 &= ",""J1084"""
            txt1 &= ",""J1085"""
            txt1 &= ",""J1086"""
            txt1 &= ",""J1087"""
            txt1 &= ",""J1088"""
            txt1 &= ",""J1089"""
            txt1 &= ",""J1090"""
            txt1 &= ",""J1091"""
            txt1 &= ",""J1092"""
            txt1 &= ",""J1093"""
            txt1 &= ",""J1094"""
            txt1 &= ",""J1095"""
            txt1 &= ",""J1096"""
            txt1 &= ",""J1097"""
            txt1 &= ",""J1098"""
            ' J1099 is field 94, the last of the 90 tb1 item names.
            txt1 &= ",""J1099"""
            ' The summary headers for tb1 run J1501 to J1509 without J1507, matching the eight
            ' Refer2 lookups written after the tb1 items. tb2 has the same eight (without J2507).
            txt1 &= ",""J1501"""
            ' This is field 95. Each summary header is the same text as the column name passed to
            ' Refer2 for that field, so J1501 here pairs with the Refer2 call for column J1501.
            txt1 &= ",""J1502"""
            txt1 &= ",""J1503"""
            txt1 &= ",""J1504"""
            txt1 &= ",""J1505"""
            txt1 &= ",""J1506"""
            ' Field 101. J1508 directly follows J1506, so the field after J1506 holds the J1508
            ' lookup and not a J1507 value.
            txt1 &= ",""J1508"""
            txt1 &= ",""J1509"""
            ' Field 103, the first tb2 item name, comes after 4 leading fields, 90 tb1 items and 8
            ' tb1 summaries.
            txt1 &= ",""J2010"""
            txt1 &= ",""J2011"""
            txt1 &= ",""J2012"""
            txt1 &= ",""J2013"""
            txt1 &= ",""J2014"""
            txt1 &= ",""J2015"""
            txt1 &= ",""J2016"""
            ' J2017 is field 110, the truncated item 7 of tb2 group 1, seven places after J2010.
            txt1 &= ",""J2017"""
            txt1 &= ",""J2018"""
            txt1 &= ",""J2019"""
            txt1 &= ",""J2020"""
            txt1 &= ",""J2021"""
            txt1 &= ",""J2022"""
            txt1 &= ",""J2023"""
            txt1 &= ",""J2024"""
            txt1 &= ",""J2025"""
            txt1 &= ",""J2026"""
            txt1 &= ",""J2027"""
            txt1 &= ",""J2028"""
            txt1 &= ",""J2029"""
            txt1 &= ",""J2030"""
            txt1 &= ",""J2031"""
            txt1 &= ",""J2032"""
            txt1 &= ",""J2033"""
            txt1 &= ",""J2034"""
            txt1 &= ",""J2035"""
            txt1 &= ",""J2036"""
            txt1 &= ",""J2037"""
            txt1 &= ",""J2038"""
            txt1 &= ",""J2039"""
            txt1 &= ",""J2040"""
            txt1 &= ",""J2041"""
            txt1 &= ",""J2042"""
            txt1 &= ",""J2043"""
            txt1 &= ",""J2044"""
            txt1 &= ",""J2045"""
            txt1 &= ",""J2046"""
            txt1 &= ",""J2047"""
            txt1 &= ",""J2048"""
            txt1 &= ",""J2049"""
            txt1 &= ",""J2050"""
            txt1 &= ",""J2051"""
            txt1 &= ",""J2052"""
            txt1 &= ",""J2053"""
            txt1 &= ",""J2054"""
            txt1 &= ",""J2055"""
            txt1 &= ",""J2056"""
            txt1 &= ",""J2057"""
            txt1 &= ",""J2058"""
            txt1 &= ",""J2059"""
            txt1 &= ",""J2060"""
            txt1 &= ",""J2061"""
            txt1 &= ",""J2062"""
            txt1 &= ",""J2063"""
            txt1 &= ",""J2064"""
            txt1 &= ",""J2065"""
            txt1 &= ",""J2066"""
            txt1 &= ",""J2067"""
            txt1 &= ",""J2068"""
            txt1 &= ",""J2069"""
            txt1 &= ",""J2070"""
            txt1 &= ",""J2071"""
            txt1 &= ",""J2072"""
            txt1 &= ",""J2073"""
            txt1 &= ",""J2074"""
            txt1 &= ",""J2075"""
            txt1 &= ",""J2076"""
            txt1 &= ",""J2077"""
            txt1 &= ",""J2078"""
            txt1 &= ",""J2079"""
            txt1 &= ",""J2080"""
            txt1 &= ",""J2081"""
            txt1 &= ",""J2082"""
            txt1 &= ",""J2083"""
            txt1 &= ",""J2084"""
            txt1 &= ",""J2085"""
            txt1 &= ",""J2086"""
            txt1 &= ",""J2087"""
            txt1 &= ",""J2088"""
            txt1 &= ",""J2089"""
            txt1 &= ",""J2090"""
            txt1 &= ",""J2091"""
            txt1 &= ",""J2092"""
            txt1 &= ",""J2093"""
            txt1 &= ",""J2094"""
            txt1 &= ",""J2095"""
            txt1 &= ",""J2096"""
            txt1 &= ",""J2097"""
            txt1 &= ",""J2098"""
            txt1 &= ",""J2099"""
            ' Field 193 is the first of the eight tb2 summary names, laid out like J1501 to J1509.
            txt1 &= ",""J2501"""
            txt1 &= ",""J2502"""
            txt1 &= ",""J2503"""
            txt1 &= ",""J2504"""
            txt1 &= ",""J2505"""
            txt1 &= ",""J2506"""
            txt1 &= ",""J2508"""
            txt1 &= ",""J2509"""
            ' Field 201, the first tb3 name. Each tb3 group has nine names, so group g begins at
            ' field 201 + 9 × (g − 1); J3020 is field 210.
            txt1 &= ",""J3010"""
            txt1 &= ",""J3011"""
            txt1 &= ",""J3012"""
            txt1 &= ",""J3013"""
            txt1 &= ",""J3014"""
            txt1 &= ",""J3015"""
            ' J3017 follows J3015 directly. It heads the truncated item 7, which the tb3 row code
            ' writes right after item 5.
            txt1 &= ",""J3017"""
            txt1 &= ",""J3018"""
            txt1 &= ",""J3019"""
            txt1 &= ",""J3020"""
            txt1 &= ",""J3021"""
            txt1 &= ",""J3022"""
            txt1 &= ",""J3023"""
            txt1 &= ",""J3024"""
            txt1 &= ",""J3025"""
            txt1 &= ",""J3027"""
            txt1 &= ",""J3028"""
            txt1 &= ",""J3029"""
            txt1 &= ",""J3030"""
            txt1 &= ",""J3031"""
            txt1 &= ",""J3032"""
            txt1 &= ",""J3033"""
            txt1 &= ",""J3034"""
            txt1 &= ",""J3035"""
            txt1 &= ",""J3037"""
            txt1 &= ",""J3038"""
            txt1 &= ",""J3039"""
            txt1 &= ",""J3040"""
            txt1 &= ",""J3041"""
            txt1 &= ",""J3042"""
            txt1 &= ",""J3043"""
            txt1 &= ",""J3044"""
            txt1 &= ",""J3045"""
            txt1 &= ",""J3047"""
            txt1 &= ",""J3048"""
            txt1 &= ",""J3049"""
            txt1 &= ",""J3050"""
            txt1 &= ",""J3051"""
            txt1 &= ",""J3052"""
            txt1 &= ",""J3053"""
            txt1 &= ",""J3054"""
            txt1 &= ",""J3055"""
            txt1 &= ",""J3057"""
            txt1 &= ",""J3058"""
            txt1 &= ",""J3059"""
            txt1 &= ",""J3060"""
            txt1 &= ",""J3061"""
            txt1 &= ",""J3062"""
            txt1 &= ",""J3063"""
            txt1 &= ",""J3064"""
            txt1 &= ",""J3065"""
            txt1 &= ",""J3067"""
            txt1 &= ",""J3068"""
            txt1 &= ",""J3069"""
            txt1 &= ",""J3070"""
            txt1 &= ",""J3071"""
            txt1 &= ",""J3072"""
            txt1 &= ",""J3073"""
            txt1 &= ",""J3074"""
            txt1 &= ",""J3075"""
            txt1 &= ",""J3077"""
            txt1 &= ",""J3078"""
            txt1 &= ",""J3079"""
            txt1 &= ",""J3080"""
            txt1 &= ",""J3081"""
            txt1 &= ",""J3082"""
            txt1 &= ",""J3083"""
            txt1 &= ",""J3084"""
            txt1 &= ",""J3085"""
            txt1 &= ",""J3087"""
            txt1 &= ",""J3088"""
            txt1 &= ",""J3089"""
            txt1 &= ",""J3090"""
            txt1 &= ",""J3091"""
            txt1 &= ",""J3092"""
            txt1 &= ",""J3093"""
            txt1 &= ",""J3094"""
            txt1 &= ",""J3095"""
            txt1 &= ",""J3097"""
            txt1 &= ",""J3098"""
            ' J3099 is field 281, closing the 81 tb3 item names.
            txt1 &= ",""J3099"""
            ' tb3 and tb4 have seven summary values each: J3506/J3507 and J4506/J4507 are absent
            ' here and in the lookups below.
            txt1 &= ",""J3501"""
            ' Field 282. The seven tb3 summary names run to field 288.
            txt1 &= ",""J3502"""
            txt1 &= ",""J3503"""
            txt1 &= ",""J3504"""
            txt1 &= ",""J3505"""
            txt1 &= ",""J3508"""
            txt1 &= ",""J3509"""
            ' Field 289, the first tb4 name, uses the same nine-per-group spacing as tb3, so J4020
            ' is field 298.
            txt1 &= ",""J4010"""
            txt1 &= ",""J4011"""
            txt1 &= ",""J4012"""
            txt1 &= ",""J4013"""
            txt1 &= ",""J4014"""
            txt1 &= ",""J4015"""
            txt1 &= ",""J4017"""
            txt1 &= ",""J4018"""
            txt1 &= ",""J4019"""
            txt1 &= ",""J4020"""
            txt1 &= ",""J4021"""
            txt1 &= ",""J4022"""
            txt1 &= ",""J4023"""
            txt1 &= ",""J4024"""
            txt1 &= ",""J4025"""
            txt1 &= ",""J4027"""
            txt1 &= ",""J4028"""
            txt1 &= ",""J4029"""
            txt1 &= ",""J4030"""
            txt1 &= ",""J4031"""
            txt1 &= ",""J4032"""
            txt1 &= ",""J4033"""
            txt1 &= ",""J4034"""
            txt1 &= ",""J4035"""
            txt1 &= ",""J4037"""
            txt1 &= ",""J4038"""
            txt1 &= ",""J4039"""
            txt1 &= ",""J4040"""
            txt1 &= ",""J4041"""
            txt1 &= ",""J4042"""
            txt1 &= ",""J4043"""
            txt1 &= ",""J4044"""
            txt1 &= ",""J4045"""
            txt1 &= ",""J4047"""
            txt1 &= ",""J4048"""
            txt1 &= ",""J4049"""
            txt1 &= ",""J4050"""
            txt1 &= ",""J4051"""
            txt1 &= ",""J4052"""
            txt1 &= ",""J4053"""
            txt1 &= ",""J4054"""
            txt1 &= ",""J4055"""
            txt1 &= ",""J4057"""
            txt1 &= ",""J4058"""
            txt1 &= ",""J4059"""
            txt1 &= ",""J4060"""
            txt1 &= ",""J4061"""
            txt1 &= ",""J4062"""
            txt1 &= ",""J4063"""
            txt1 &= ",""J4064"""
            txt1 &= ",""J4065"""
            txt1 &= ",""J4067"""
            txt1 &= ",""J4068"""
            txt1 &= ",""J4069"""
            txt1 &= ",""J4070"""
            txt1 &= ",""J4071"""
            txt1 &= ",""J4072"""
            txt1 &= ",""J4073"""
            txt1 &= ",""J4074"""
            txt1 &= ",""J4075"""
            txt1 &= ",""J4077"""
            txt1 &= ",""J4078"""
            txt1 &= ",""J4079"""
            txt1 &= ",""J4080"""
            txt1 &= ",""J4081"""
            txt1 &= ",""J4082"""
            txt1 &= ",""J4083"""
            txt1 &= ",""J4084"""
            txt1 &= ",""J4085"""
            txt1 &= ",""J4087"""
            txt1 &= ",""J4088"""
            txt1 &= ",""J4089"""
            txt1 &= ",""J4090"""
            txt1 &= ",""J4091"""
            txt1 &= ",""J4092"""
            txt1 &= ",""J4093"""
            txt1 &= ",""J4094"""
            txt1 &= ",""J4095"""
            txt1 &= ",""J4097"""
            txt1 &= ",""J4098"""
            txt1 &= ",""J4099"""
            ' Field 370 is the first of the seven tb4 summary names that close the header.
            txt1 &= ",""J4501"""
            txt1 &= ",""J4502"""
            txt1 &= ",""J4503"""
            txt1 &= ",""J4504"""
            txt1 &= ",""J4505"""
            txt1 &= ",""J4508"""
            ' Field 376 is the last header name. It has no trailing comma, and WriteLine appends
            ' the writer's line terminator, CR LF on Windows, after it.
            txt1 &= ",""J4509"""
            ' The header is written before the query runs, so a file exists even when nothing is
            ' found. The Finally removes it in that case.
            stw.WriteLine(txt1)


            ' Only tb1 supplies TCD, NENDO and HCD. The name and summary lookups below take their
            ' keys from those three aliases.
            RS1 = DBJ.ExecuteSql2(SQLtxt, -1)
            ' With no rows the loop is skipped and cnt stays 0, which makes the Finally delete the
            ' header-only file.
            If RS1.HasRows Then
                ' Read advances one row and returns False after the last. A row's values can be
                ' read only until the next Read, so every field and lookup for a line happens
                ' inside one iteration.
                While RS1.Read

                    '出力データ作成
                    txt = ""
                    '契約年度
                    txt &= """" & GetWareki2(RS1.Item("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer code is written unquoted and padded to at least three digits.
                    ' Val turns "7" into 7, written as "007", while a four-digit code stays
                    ' "1234". Val reads only the leading numeric part, so "12A" becomes "012".
                    txt &= "," & Val(RS1.Item("tb1_HCD")).ToString("000")
                    ' The name is looked up in 保険者マスタ by TCD and HCD twice, once to test it and
                    ' once to write it. It is written quoted only when non-empty; a missing name
                    ' gives an empty, unquoted field. TCD and HCD go into the condition unquoted,
                    ' while the Refer2 conditions below put NENDO in single quotes.
                    txt &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")), """", """""") & """", "")
                    ' J0151 comes from JISY08F42B and is truncated to eight decimals. For example,
                    ' 0.123456789 times 100000000 is 12345678.9, Fix gives 12345678, and the
                    ' result is "0.12345678". The format always prints eight places, so 0.5
                    ' becomes "0.50000000". The lookup must yield text that Decimal.Parse accepts,
                    ' otherwise the whole export fails.
                    txt &= "," & (Fix(Decimal.Parse(Refer2("JISY08F42B", "J0151", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' Item 0 of every group is a text field. It is written in double quotes when
                    ' it has a value, and both DBNull and an empty string give an empty, unquoted
                    ' field. The same rule applies to item 0 in tb2, tb3 and tb4.
                    txt &= "," & If(IsDBNull(RS1.Item("tb1_J101001")), "", If(RS1.Item("tb1_J101001") <> "", """" & Replace(RS1.Item("tb1_J101001"), """", """""") & """", ""))
                    ' The remaining items are written unquoted, exactly as the reader returns
                    ' them, with no padding or fixed decimal places.
                    txt &= "," & RS1.Item("tb1_J101101")
                    ' Under Option Strict Off, RS1.Item returns Object, and & converts it to text
                    ' at run time using the current culture. A numeric value's decimal separator
                    ' therefore follows the machine's settings. These values are written raw, so a
                    ' comma or double quote inside one would shift every later field of the line.
                    txt &= "," & RS1.Item("tb1_J101201")
                    txt &= "," & RS1.Item("tb1_J101301")
                    txt &= "," & RS1.Item("tb1_J101401")
                    txt &= "," & RS1.Item("tb1_J101501")
                    ' Item 6 is written here and in tb2, but it has no counterpart in the tb3 and
                    ' tb4 blocks.
                    txt &= "," & RS1.Item("tb1_J101601")
                    ' Item 7 is truncated, not rounded, to four decimals. Fix cuts toward zero:
                    ' 1.23456 becomes 12345.6, then 12345, then "1.2345", and -1.23456 becomes
                    ' "-1.2345". The format always prints four places, so 2 becomes "2.0000". The
                    ' column must hold numeric text: Decimal.Parse on DBNull or non-numeric data
                    ' throws and ends the export through the Catch.
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb1_J101701")) * 10000) / 10000).ToString("0.0000")
                    ' Item 8 is written raw, directly after the truncated item 7.
                    txt &= "," & RS1.Item("tb1_J101801")
                    ' Item 9 closes group 1. The next field starts group 2 with its quoted text
                    ' item.
                    txt &= "," & RS1.Item("tb1_J101901")
                    ' This is the group 2 text item. Replace doubles each embedded quote before
                    ' wrapping, so A"B is written as "A""B", which a standard CSV reader turns
                    ' back into A"B. The VB If operator evaluates only the chosen branch, so the
                    ' <> comparison never receives DBNull.
                    txt &= "," & If(IsDBNull(RS1.Item("tb1_J101002")), "", If(RS1.Item("tb1_J101002") <> "", """" & Replace(RS1.Item("tb1_J101002"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb1_J101102")
                    txt &= "," & RS1.Item("tb1_J101202")
                    txt &= "," & RS1.Item("tb1_J101302")
                    txt &= "," & RS1.Item("tb1_J101402")
                    txt &= "," & RS1.Item("tb1_J101502")
                    txt &= "," & RS1.Item("tb1_J101602")
                    ' Decimal.Parse with no culture argument uses the current culture and the
                    ' Number style, which accepts a sign and thousands separators but no exponent.
                    ' Under comma grouping with period decimals, "1,234.56789" becomes
                    ' "1234.5678". A value such as "1E-3" throws instead.
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb1_J101702")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb1_J101802")
                    txt &= "," & RS1.Item("tb1_J101902")
                    ' Group 3 begins here. Groups 3 to 9 repeat the group 2 pattern exactly,
                    ' differing only in the final digit of each alias.
                    txt &= "," & If(IsDBNull(RS1.Item("tb1_J101003")), "", If(RS1.Item("tb1_J101003") <> "", """" & Replace(RS1.Item("tb1_J101003"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb1_J101103")
                    txt &= "," & RS1.Item("tb1_J101203")
                    txt &= "," & RS1.Item("tb1_J101303")
                    txt &= "," & RS1.Item("tb1_J101403")
                    txt &= "," & RS1.Item("tb1_J101503")
                    txt &= "," & RS1.Item("tb1_J101603")
                    ' For example, 0.99999 becomes 9999.9, then 9999, then "0.9999". The last
                    ' digit is dropped even though rounding would have given "1.0000".
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb1_J101703")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb1_J101803")
                    txt &= "," & RS1.Item("tb1_J101903")
                    txt &= "," & If(IsDBNull(RS1.Item("tb1_J101004")), "", If(RS1.Item("tb1_J101004") <> "", """" & Replace(RS1.Item("tb1_J101004"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb1_J101104")
                    txt &= "," & RS1.Item("tb1_J101204")
                    txt &= "," & RS1.Item("tb1_J101304")
                    txt &= "," & RS1.Item("tb1_J101404")
                    txt &= "," & RS1.Item("tb1_J101504")
                    txt &= "," & RS1.Item("tb1_J101604")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb1_J101704")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb1_J101804")
                    txt &= "," & RS1.Item("tb1_J101904")
                    txt &= "," & If(IsDBNull(RS1.Item("tb1_J101005")), "", If(RS1.Item("tb1_J101005") <> "", """" & Replace(RS1.Item("tb1_J101005"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb1_J101105")
                    txt &= "," & RS1.Item("tb1_J101205")
                    txt &= "," & RS1.Item("tb1_J101305")
                    txt &= "," & RS1.Item("tb1_J101405")
                    txt &= "," & RS1.Item("tb1_J101505")
                    txt &= "," & RS1.Item("tb1_J101605")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb1_J101705")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb1_J101805")
                    txt &= "," & RS1.Item("tb1_J101905")
                    txt &= "," & If(IsDBNull(RS1.Item("tb1_J101006")), "", If(RS1.Item("tb1_J101006") <> "", """" & Replace(RS1.Item("tb1_J101006"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb1_J101106")
                    txt &= "," & RS1.Item("tb1_J101206")
                    txt &= "," & RS1.Item("tb1_J101306")
                    txt &= "," & RS1.Item("tb1_J101406")
                    txt &= "," & RS1.Item("tb1_J101506")
                    txt &= "," & RS1.Item("tb1_J101606")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb1_J101706")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb1_J101806")
                    txt &= "," & RS1.Item("tb1_J101906")
                    txt &= "," & If(IsDBNull(RS1.Item("tb1_J101007")), "", If(RS1.Item("tb1_J101007") <> "", """" & Replace(RS1.Item("tb1_J101007"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb1_J101107")
                    txt &= "," & RS1.Item("tb1_J101207")
                    txt &= "," & RS1.Item("tb1_J101307")
                    txt &= "," & RS1.Item("tb1_J101407")
                    txt &= "," & RS1.Item("tb1_J101507")
                    txt &= "," & RS1.Item("tb1_J101607")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb1_J101707")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb1_J101807")
                    txt &= "," & RS1.Item("tb1_J101907")
                    txt &= "," & If(IsDBNull(RS1.Item("tb1_J101008")), "", If(RS1.Item("tb1_J101008") <> "", """" & Replace(RS1.Item("tb1_J101008"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb1_J101108")
                    txt &= "," & RS1.Item("tb1_J101208")
                    txt &= "," & RS1.Item("tb1_J101308")
                    txt &= "," & RS1.Item("tb1_J101408")
                    txt &= "," & RS1.Item("tb1_J101508")
                    txt &= "," & RS1.Item("tb1_J101608")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb1_J101708")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb1_J101808")
                    txt &= "," & RS1.Item("tb1_J101908")
                    txt &= "," & If(IsDBNull(RS1.Item("tb1_J101009")), "", If(RS1.Item("tb1_J101009") <> "", """" & Replace(RS1.Item("tb1_J101009"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb1_J101109")
                    txt &= "," & RS1.Item("tb1_J101209")
                    txt &= "," & RS1.Item("tb1_J101309")
                    txt &= "," & RS1.Item("tb1_J101409")
                    txt &= "," & RS1.Item("tb1_J101509")
                    txt &= "," & RS1.Item("tb1_J101609")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb1_J101709")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb1_J101809")
                    ' This is item 9 of group 9, field 94, the last value read from tb1.
                    txt &= "," & RS1.Item("tb1_J101909")
                    ' Each summary value is a separate Refer2 query against JISY08F42B keyed by
                    ' NENDO, TCD and HCD, written unquoted through CStr. Counting J0151 and the
                    ' two name lookups, every output line costs 33 queries on top of the main
                    ' reader.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J1501", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' Every summary lookup for a line rebuilds the same condition from the tb1
                    ' keys. These values therefore come from the JISY08F42B row for the line's
                    ' NENDO, TCD and HCD, never from tb2, tb3 or tb4.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J1502", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J1503", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J1504", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J1505", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J1506", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' Field 101 takes J1508. No J1507 lookup exists, which matches the header.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J1508", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' CStr turns whatever Refer2 returns into text with no quoting or rounding.
                    ' The summary fields therefore appear as the lookup returns them, unlike
                    ' J0151, which is parsed and truncated.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J1509", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' The tb2 block repeats the tb1 layout: item 0 as quoted text and item 7
                    ' truncated to four decimals.
                    txt &= "," & If(IsDBNull(RS1.Item("tb2_J201001")), "", If(RS1.Item("tb2_J201001") <> "", """" & Replace(RS1.Item("tb2_J201001"), """", """""") & """", ""))
                    ' Field 103. From here the values are read from tb2_ aliases, with per-item
                    ' formatting identical to tb1.
                    txt &= "," & RS1.Item("tb2_J201101")
                    txt &= "," & RS1.Item("tb2_J201201")
                    txt &= "," & RS1.Item("tb2_J201301")
                    txt &= "," & RS1.Item("tb2_J201401")
                    txt &= "," & RS1.Item("tb2_J201501")
                    txt &= "," & RS1.Item("tb2_J201601")
                    ' Field 110 applies the same truncation to tb2. A value here that
                    ' Decimal.Parse rejects ends the whole export, even though this line's tb1
                    ' fields were already built and earlier lines were written.
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb2_J201701")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb2_J201801")
                    txt &= "," & RS1.Item("tb2_J201901")
                    txt &= "," & If(IsDBNull(RS1.Item("tb2_J201002")), "", If(RS1.Item("tb2_J201002") <> "", """" & Replace(RS1.Item("tb2_J201002"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb2_J201102")
                    txt &= "," & RS1.Item("tb2_J201202")
                    txt &= "," & RS1.Item("tb2_J201302")
                    txt &= "," & RS1.Item("tb2_J201402")
                    txt &= "," & RS1.Item("tb2_J201502")
                    txt &= "," & RS1.Item("tb2_J201602")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb2_J201702")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb2_J201802")
                    txt &= "," & RS1.Item("tb2_J201902")
                    txt &= "," & If(IsDBNull(RS1.Item("tb2_J201003")), "", If(RS1.Item("tb2_J201003") <> "", """" & Replace(RS1.Item("tb2_J201003"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb2_J201103")
                    txt &= "," & RS1.Item("tb2_J201203")
                    txt &= "," & RS1.Item("tb2_J201303")
                    txt &= "," & RS1.Item("tb2_J201403")
                    txt &= "," & RS1.Item("tb2_J201503")
                    txt &= "," & RS1.Item("tb2_J201603")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb2_J201703")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb2_J201803")
                    txt &= "," & RS1.Item("tb2_J201903")
                    txt &= "," & If(IsDBNull(RS1.Item("tb2_J201004")), "", If(RS1.Item("tb2_J201004") <> "", """" & Replace(RS1.Item("tb2_J201004"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb2_J201104")
                    txt &= "," & RS1.Item("tb2_J201204")
                    txt &= "," & RS1.Item("tb2_J201304")
                    txt &= "," & RS1.Item("tb2_J201404")
                    txt &= "," & RS1.Item("tb2_J201504")
                    txt &= "," & RS1.Item("tb2_J201604")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb2_J201704")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb2_J201804")
                    txt &= "," & RS1.Item("tb2_J201904")
                    txt &= "," & If(IsDBNull(RS1.Item("tb2_J201005")), "", If(RS1.Item("tb2_J201005") <> "", """" & Replace(RS1.Item("tb2_J201005"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb2_J201105")
                    txt &= "," & RS1.Item("tb2_J201205")
                    txt &= "," & RS1.Item("tb2_J201305")
                    txt &= "," & RS1.Item("tb2_J201405")
                    txt &= "," & RS1.Item("tb2_J201505")
                    txt &= "," & RS1.Item("tb2_J201605")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb2_J201705")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb2_J201805")
                    txt &= "," & RS1.Item("tb2_J201905")
                    txt &= "," & If(IsDBNull(RS1.Item("tb2_J201006")), "", If(RS1.Item("tb2_J201006") <> "", """" & Replace(RS1.Item("tb2_J201006"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb2_J201106")
                    txt &= "," & RS1.Item("tb2_J201206")
                    txt &= "," & RS1.Item("tb2_J201306")
                    txt &= "," & RS1.Item("tb2_J201406")
                    txt &= "," & RS1.Item("tb2_J201506")
                    txt &= "," & RS1.Item("tb2_J201606")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb2_J201706")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb2_J201806")
                    txt &= "," & RS1.Item("tb2_J201906")
                    txt &= "," & If(IsDBNull(RS1.Item("tb2_J201007")), "", If(RS1.Item("tb2_J201007") <> "", """" & Replace(RS1.Item("tb2_J201007"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb2_J201107")
                    txt &= "," & RS1.Item("tb2_J201207")
                    txt &= "," & RS1.Item("tb2_J201307")
                    txt &= "," & RS1.Item("tb2_J201407")
                    txt &= "," & RS1.Item("tb2_J201507")
                    txt &= "," & RS1.Item("tb2_J201607")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb2_J201707")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb2_J201807")
                    txt &= "," & RS1.Item("tb2_J201907")
                    txt &= "," & If(IsDBNull(RS1.Item("tb2_J201008")), "", If(RS1.Item("tb2_J201008") <> "", """" & Replace(RS1.Item("tb2_J201008"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb2_J201108")
                    txt &= "," & RS1.Item("tb2_J201208")
                    txt &= "," & RS1.Item("tb2_J201308")
                    txt &= "," & RS1.Item("tb2_J201408")
                    txt &= "," & RS1.Item("tb2_J201508")
                    txt &= "," & RS1.Item("tb2_J201608")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb2_J201708")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb2_J201808")
                    txt &= "," & RS1.Item("tb2_J201908")
                    txt &= "," & If(IsDBNull(RS1.Item("tb2_J201009")), "", If(RS1.Item("tb2_J201009") <> "", """" & Replace(RS1.Item("tb2_J201009"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb2_J201109")
                    txt &= "," & RS1.Item("tb2_J201209")
                    txt &= "," & RS1.Item("tb2_J201309")
                    txt &= "," & RS1.Item("tb2_J201409")
                    txt &= "," & RS1.Item("tb2_J201509")
                    txt &= "," & RS1.Item("tb2_J201609")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb2_J201709")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb2_J201809")
                    ' Field 192 is the last tb2 item.
                    txt &= "," & RS1.Item("tb2_J201909")
                    ' The tb2 summary values J2501 to J2509 (without J2507) use the same tb1 keys
                    ' as the tb1 summaries.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J2501", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' Field 193. The join makes tb2's keys equal to tb1's, which is why no tb2 key
                    ' columns are selected and the tb1 aliases serve here.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J2502", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J2503", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J2504", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J2505", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J2506", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J2508", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' J2509 at field 200 is the last tb2 field, and the tb3 text item follows
                    ' directly.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J2509", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' Field 201, the tb3 group 1 text item, is formatted like item 0 of tb1.
                    txt &= "," & If(IsDBNull(RS1.Item("tb3_J301001")), "", If(RS1.Item("tb3_J301001") <> "", """" & Replace(RS1.Item("tb3_J301001"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb3_J301101")
                    txt &= "," & RS1.Item("tb3_J301201")
                    txt &= "," & RS1.Item("tb3_J301301")
                    txt &= "," & RS1.Item("tb3_J301401")
                    ' Each tb3 group writes one text field, five raw values (items 1 to 5), one
                    ' truncated value and two more raw values, nine fields in all.
                    txt &= "," & RS1.Item("tb3_J301501")
                    ' In tb3 the truncated item 7 directly follows item 5, because item 6 is not
                    ' part of this table's layout. It must still parse as a number.
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb3_J301701")) * 10000) / 10000).ToString("0.0000")
                    ' Item 8 of group 1 is written raw, exactly like its tb1 counterpart.
                    txt &= "," & RS1.Item("tb3_J301801")
                    txt &= "," & RS1.Item("tb3_J301901")
                    ' tb3 group 2 starts at field 210, nine fields after group 1.
                    txt &= "," & If(IsDBNull(RS1.Item("tb3_J301002")), "", If(RS1.Item("tb3_J301002") <> "", """" & Replace(RS1.Item("tb3_J301002"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb3_J301102")
                    txt &= "," & RS1.Item("tb3_J301202")
                    txt &= "," & RS1.Item("tb3_J301302")
                    txt &= "," & RS1.Item("tb3_J301402")
                    txt &= "," & RS1.Item("tb3_J301502")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb3_J301702")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb3_J301802")
                    txt &= "," & RS1.Item("tb3_J301902")
                    txt &= "," & If(IsDBNull(RS1.Item("tb3_J301003")), "", If(RS1.Item("tb3_J301003") <> "", """" & Replace(RS1.Item("tb3_J301003"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb3_J301103")
                    txt &= "," & RS1.Item("tb3_J301203")
                    txt &= "," & RS1.Item("tb3_J301303")
                    txt &= "," & RS1.Item("tb3_J301403")
                    txt &= "," & RS1.Item("tb3_J301503")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb3_J301703")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb3_J301803")
                    txt &= "," & RS1.Item("tb3_J301903")
                    txt &= "," & If(IsDBNull(RS1.Item("tb3_J301004")), "", If(RS1.Item("tb3_J301004") <> "", """" & Replace(RS1.Item("tb3_J301004"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb3_J301104")
                    txt &= "," & RS1.Item("tb3_J301204")
                    txt &= "," & RS1.Item("tb3_J301304")
                    txt &= "," & RS1.Item("tb3_J301404")
                    txt &= "," & RS1.Item("tb3_J301504")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb3_J301704")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb3_J301804")
                    txt &= "," & RS1.Item("tb3_J301904")
                    txt &= "," & If(IsDBNull(RS1.Item("tb3_J301005")), "", If(RS1.Item("tb3_J301005") <> "", """" & Replace(RS1.Item("tb3_J301005"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb3_J301105")
                    txt &= "," & RS1.Item("tb3_J301205")
                    txt &= "," & RS1.Item("tb3_J301305")
                    txt &= "," & RS1.Item("tb3_J301405")
                    txt &= "," & RS1.Item("tb3_J301505")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb3_J301705")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb3_J301805")
                    txt &= "," & RS1.Item("tb3_J301905")
                    txt &= "," & If(IsDBNull(RS1.Item("tb3_J301006")), "", If(RS1.Item("tb3_J301006") <> "", """" & Replace(RS1.Item("tb3_J301006"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb3_J301106")
                    txt &= "," & RS1.Item("tb3_J301206")
                    txt &= "," & RS1.Item("tb3_J301306")
                    txt &= "," & RS1.Item("tb3_J301406")
                    txt &= "," & RS1.Item("tb3_J301506")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb3_J301706")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb3_J301806")
                    txt &= "," & RS1.Item("tb3_J301906")
                    txt &= "," & If(IsDBNull(RS1.Item("tb3_J301007")), "", If(RS1.Item("tb3_J301007") <> "", """" & Replace(RS1.Item("tb3_J301007"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb3_J301107")
                    txt &= "," & RS1.Item("tb3_J301207")
                    txt &= "," & RS1.Item("tb3_J301307")
                    txt &= "," & RS1.Item("tb3_J301407")
                    txt &= "," & RS1.Item("tb3_J301507")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb3_J301707")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb3_J301807")
                    txt &= "," & RS1.Item("tb3_J301907")
                    txt &= "," & If(IsDBNull(RS1.Item("tb3_J301008")), "", If(RS1.Item("tb3_J301008") <> "", """" & Replace(RS1.Item("tb3_J301008"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb3_J301108")
                    txt &= "," & RS1.Item("tb3_J301208")
                    txt &= "," & RS1.Item("tb3_J301308")
                    txt &= "," & RS1.Item("tb3_J301408")
                    txt &= "," & RS1.Item("tb3_J301508")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb3_J301708")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb3_J301808")
                    txt &= "," & RS1.Item("tb3_J301908")
                    txt &= "," & If(IsDBNull(RS1.Item("tb3_J301009")), "", If(RS1.Item("tb3_J301009") <> "", """" & Replace(RS1.Item("tb3_J301009"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb3_J301109")
                    txt &= "," & RS1.Item("tb3_J301209")
                    txt &= "," & RS1.Item("tb3_J301309")
                    txt &= "," & RS1.Item("tb3_J301409")
                    txt &= "," & RS1.Item("tb3_J301509")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb3_J301709")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb3_J301809")
                    ' Field 281 is the last tb3 item.
                    txt &= "," & RS1.Item("tb3_J301909")
                    ' The tb3 summary values are the seven keys J3501 to J3505, J3508 and J3509,
                    ' in header order.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J3501", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' Field 282 is the first of the seven tb3 summaries, which run through field
                    ' 288.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J3502", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J3503", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J3504", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J3505", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' J3508 at field 287 follows J3505 directly, leaving out J3506 and J3507 as
                    ' the header does.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J3508", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J3509", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' Field 289 is the tb4 group 1 text item.
                    txt &= "," & If(IsDBNull(RS1.Item("tb4_J401001")), "", If(RS1.Item("tb4_J401001") <> "", """" & Replace(RS1.Item("tb4_J401001"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb4_J401101")
                    txt &= "," & RS1.Item("tb4_J401201")
                    txt &= "," & RS1.Item("tb4_J401301")
                    txt &= "," & RS1.Item("tb4_J401401")
                    txt &= "," & RS1.Item("tb4_J401501")
                    ' Same as tb3: item 7 comes after item 5 and is truncated to four decimals.
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb4_J401701")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb4_J401801")
                    txt &= "," & RS1.Item("tb4_J401901")
                    ' tb4 group 2 begins at field 298, nine fields after 289.
                    txt &= "," & If(IsDBNull(RS1.Item("tb4_J401002")), "", If(RS1.Item("tb4_J401002") <> "", """" & Replace(RS1.Item("tb4_J401002"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb4_J401102")
                    txt &= "," & RS1.Item("tb4_J401202")
                    txt &= "," & RS1.Item("tb4_J401302")
                    txt &= "," & RS1.Item("tb4_J401402")
                    txt &= "," & RS1.Item("tb4_J401502")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb4_J401702")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb4_J401802")
                    txt &= "," & RS1.Item("tb4_J401902")
                    txt &= "," & If(IsDBNull(RS1.Item("tb4_J401003")), "", If(RS1.Item("tb4_J401003") <> "", """" & Replace(RS1.Item("tb4_J401003"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb4_J401103")
                    txt &= "," & RS1.Item("tb4_J401203")
                    txt &= "," & RS1.Item("tb4_J401303")
                    txt &= "," & RS1.Item("tb4_J401403")
                    txt &= "," & RS1.Item("tb4_J401503")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb4_J401703")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb4_J401803")
                    txt &= "," & RS1.Item("tb4_J401903")
                    txt &= "," & If(IsDBNull(RS1.Item("tb4_J401004")), "", If(RS1.Item("tb4_J401004") <> "", """" & Replace(RS1.Item("tb4_J401004"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb4_J401104")
                    txt &= "," & RS1.Item("tb4_J401204")
                    txt &= "," & RS1.Item("tb4_J401304")
                    txt &= "," & RS1.Item("tb4_J401404")
                    txt &= "," & RS1.Item("tb4_J401504")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb4_J401704")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb4_J401804")
                    txt &= "," & RS1.Item("tb4_J401904")
                    txt &= "," & If(IsDBNull(RS1.Item("tb4_J401005")), "", If(RS1.Item("tb4_J401005") <> "", """" & Replace(RS1.Item("tb4_J401005"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb4_J401105")
                    txt &= "," & RS1.Item("tb4_J401205")
                    txt &= "," & RS1.Item("tb4_J401305")
                    txt &= "," & RS1.Item("tb4_J401405")
                    txt &= "," & RS1.Item("tb4_J401505")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb4_J401705")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb4_J401805")
                    txt &= "," & RS1.Item("tb4_J401905")
                    txt &= "," & If(IsDBNull(RS1.Item("tb4_J401006")), "", If(RS1.Item("tb4_J401006") <> "", """" & Replace(RS1.Item("tb4_J401006"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb4_J401106")
                    txt &= "," & RS1.Item("tb4_J401206")
                    txt &= "," & RS1.Item("tb4_J401306")
                    txt &= "," & RS1.Item("tb4_J401406")
                    txt &= "," & RS1.Item("tb4_J401506")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb4_J401706")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb4_J401806")
                    txt &= "," & RS1.Item("tb4_J401906")
                    txt &= "," & If(IsDBNull(RS1.Item("tb4_J401007")), "", If(RS1.Item("tb4_J401007") <> "", """" & Replace(RS1.Item("tb4_J401007"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb4_J401107")
                    txt &= "," & RS1.Item("tb4_J401207")
                    txt &= "," & RS1.Item("tb4_J401307")
                    txt &= "," & RS1.Item("tb4_J401407")
                    txt &= "," & RS1.Item("tb4_J401507")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb4_J401707")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb4_J401807")
                    txt &= "," & RS1.Item("tb4_J401907")
                    txt &= "," & If(IsDBNull(RS1.Item("tb4_J401008")), "", If(RS1.Item("tb4_J401008") <> "", """" & Replace(RS1.Item("tb4_J401008"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb4_J401108")
                    txt &= "," & RS1.Item("tb4_J401208")
                    txt &= "," & RS1.Item("tb4_J401308")
                    txt &= "," & RS1.Item("tb4_J401408")
                    txt &= "," & RS1.Item("tb4_J401508")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb4_J401708")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb4_J401808")
                    txt &= "," & RS1.Item("tb4_J401908")
                    txt &= "," & If(IsDBNull(RS1.Item("tb4_J401009")), "", If(RS1.Item("tb4_J401009") <> "", """" & Replace(RS1.Item("tb4_J401009"), """", """""") & """", ""))
                    txt &= "," & RS1.Item("tb4_J401109")
                    txt &= "," & RS1.Item("tb4_J401209")
                    txt &= "," & RS1.Item("tb4_J401309")
                    txt &= "," & RS1.Item("tb4_J401409")
                    txt &= "," & RS1.Item("tb4_J401509")
                    txt &= "," & (Fix(Decimal.Parse(RS1.Item("tb4_J401709")) * 10000) / 10000).ToString("0.0000")
                    txt &= "," & RS1.Item("tb4_J401809")
                    ' Field 369 is the last tb4 item and the last value read from the join.
                    txt &= "," & RS1.Item("tb4_J401909")
                    ' The tb4 summary values use the same seven suffixes as tb3 and close the
                    ' line, matching the last seven header names.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J4501", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J4502", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J4503", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J4504", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J4505", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    txt &= "," & CStr(Refer2("JISY08F42B", "J4508", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' J4509 at field 376 ends the line. A line with any other field count would no
                    ' longer line up with the header.
                    txt &= "," & CStr(Refer2("JISY08F42B", "J4509", "NENDO='" & RS1.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS1.Item("tb1_HCD")))
                    ' cnt is raised only after the line has been handed to the writer, so it
                    ' counts data lines written and never the header.
                    stw.WriteLine(CNM_CUT(txt))
                    ' The increment follows WriteLine, so a failure while building or writing a
                    ' line leaves cnt at the number of earlier lines. The Finally decides whether
                    ' to delete or keep the file from that number.
                    cnt += 1
                End While
            End If

            ' Closing here flushes the buffered output to disk. It must come before the Finally
            ' checks cnt, because a file that is still open cannot be deleted there.
            stw.Close()
            ' Cleared right after the successful Close so the Finally does not close the writer a
            ' second time.
            flg = False

        Catch ex As Exception
            ' Wraps every failure inside the Try with this method's name in front and keeps the
            ' original as the inner exception. This covers the query, the lookups and the parsing
            ' of row fields.
            Throw New Exception("JY07046F1CV " & ex.Message, ex)
        Finally

            ' flg is True from just before the Try until the normal Close succeeds. This closes
            ' the writer only on the exception path, and never twice.
            If flg Then
                ' Close flushes whatever the writer still buffers. On this path, every line
                ' completed before the failure reaches the disk. The line being built when the
                ' failure occurred was never handed to WriteLine, so it is absent from the file.
                stw.Close()
            End If
            ' Runs only after the writer has been closed. The open StreamWriter still holds the
            ' file, so File.Delete would fail if it ran first. With no data rows, the header-only
            ' file is removed and an empty result leaves no file at all. The same branch also
            ' deletes the file when an exception occurred before the first row. If rows were
            ' already written, the partial file is kept and its rows are still added to JISCNT
            ' before the wrapped exception leaves the method.
            If cnt = 0 And System.IO.File.Exists(pPATH) Then
                ' Reached only with cnt at zero, so the JISCNT branch is skipped. The And in the
                ' condition evaluates both sides, which means File.Exists is called even when cnt
                ' is above zero; the outcome is the same as with AndAlso.
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates data lines across calls. It is left unchanged when this
                ' export produced no lines.
                JISCNT += cnt
            End If

            ' RS1 is still Nothing if the failure happened before the query returned. Otherwise
            ' the reader is released on every path, after the file has been dealt with.
            If Not RS1 Is Nothing Then
                ' The reader stays open from the query through every per-row lookup. It is
                ' released only here, once, whether the loop finished or an exception cut it
                ' short.
                RS1.Dispose()
            End If
        End Try
        ' The method never reports failure through its result. It either returns True, including
        ' when no rows were found and the file was deleted, or it throws. Callers can tell whether
        ' anything was written only from the file's existence or from JISCNT.
        Return True

    End Function

#End Region
    '2018/10/22 E　帳票作成対応-------------------------------

End Class
