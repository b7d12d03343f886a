' Writes one CSV file from a single SQL query that inner-joins four result tables on TCD, NENDO
' and HCD. A fixed header line of 376 quoted names is written first, and then each joined row
' becomes one data line with the same 376 fields in the same order. Most fields are copied or
' lightly formatted from the joined reader. The insurer name and the J0151, J15xx, J25xx, J35xx
' and J45xx fields are looked up per row through Refer and Refer2, keyed by the row's TCD, NENDO
' and HCD. The file is written in code page 932 through one StreamWriter that the Try body or the
' Finally block closes; afterwards a file with no data lines is deleted, otherwise its line count
' is added to JISCNT, and any failure inside the Try is rethrown with the function name prefixed.
' Option Strict Off is what lets reader values be compared with strings and passed to
' Decimal.Parse, Replace and Val without explicit casts.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class FPDCLASSjcsv

    '【JY07033F1CV】
    '   点検結果 埋め込み用データファイル（Ｆ１）
    '--------------------------------------------------------------------------------
    Public Function JY07033F1CV(ByVal pPATH As String,
                                       ByVal pﾈﾝﾄﾞ As String,
                                       ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                       ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' RS1 starts as Nothing so the Finally block can test it before calling Dispose. If the
        ' failure happens while the header is being built or inside ExecuteSql2 itself, RS1 is
        ' still Nothing and the dispose step is skipped instead of raising a
        ' NullReferenceException inside Finally.
        Dim RS1 As OdbcDataReader = Nothing
        ' The SQL text is built by repeated concatenation. Every selected column gets an alias
        ' made of the table alias, an underscore and the column name, such as tb1_J101001. The
        ' row-building code reads the reader only through these alias names, so renaming or
        ' removing a column means changing both the alias here and the matching RS1(...) lookup
        ' below; otherwise the lookup by an unknown name throws at the first row.
        Dim SQL As String
        ' OUTSTR holds one CSV line at a time: first the header, then each data line in turn. It
        ' is reset to an empty string before each line is assembled, so no text carries over from
        ' the previous row.
        Dim OUTSTR As String = ""
        ' Tracks whether the writer still needs closing, not whether data exists. It is set True
        ' just before the Try and set False only after the normal Close at the end of the Try
        ' body, so the Finally block closes the writer only on paths where an exception skipped
        ' that Close, and the normal path does not close it a second time.
        Dim noDATA As Boolean = False
        ' Counts the data lines written by this call, header excluded. After the Try, a count of
        ' zero deletes the file and any other count is added to JISCNT. Because it is local, each
        ' call starts again from zero.
        Dim NIJSCNT As Integer = 0

        'ファイル出力 
        SQL = ""
        ' The statement selects 345 columns: the three keys TCD, NENDO and HCD from tb1, 90 result
        ' columns each from tb1 and tb2, and 81 each from tb3 and tb4. Their order in the SELECT
        ' list does not affect the CSV, because the reader is read by alias name and the output
        ' order is fixed by the header and row-building code.
        SQL = SQL & "SELECT "
        ' Only tb1's copies of the keys are selected. The join conditions force tb2, tb3 and tb4
        ' to carry equal values, so these three values stand for the whole joined row. They are
        ' reused for the insurer-name lookup, for every JISY08F32C lookup and for the NENDO and
        ' HCD output fields.
        SQL = SQL & " tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.HCD As tb1_HCD"
        ' The tb1 result columns follow a fixed grid named J101, then a position digit from 0 to
        ' 9, then 0, then a group digit from 1 to 9. The list runs through positions 0 to 9 for
        ' group 1, then the same ten positions for group 2, and so on to group 9, giving 10 × 9 =
        ' 90 columns; for example J101502 is position 5 of group 2.
        SQL = SQL & ",tb1.J101001 As tb1_J101001"
        SQL = SQL & ",tb1.J101101 As tb1_J101101"
        SQL = SQL & ",tb1.J101201 As tb1_J101201"
        SQL = SQL & ",tb1.J101301 As tb1_J101301"
        SQL = SQL & ",tb1.J101401 As tb1_J101401"
        SQL = SQL & ",tb1.J101501 As tb1_J101501"
        SQL = SQL & ",tb1.J101601 As tb1_J101601"
        ' Position 7 of each group, here J101701, is the one tb1 field the row code passes through
        ' Decimal.Parse and truncates to four decimal places. Its values must therefore be
        ' readable as numbers in every joined row, or the export stops with an exception.
        SQL = SQL & ",tb1.J101701 As tb1_J101701"
        SQL = SQL & ",tb1.J101801 As tb1_J101801"
        SQL = SQL & ",tb1.J101901 As tb1_J101901"
        ' Group 2 starts here with its position 0 column J101002. Position 0 of each group is the
        ' field the row code writes as quoted, escaped text, while the other positions are written
        ' without quotes.
        SQL = SQL & ",tb1.J101002 As tb1_J101002"
        SQL = SQL & ",tb1.J101102 As tb1_J101102"
        SQL = SQL & ",tb1.J101202 As tb1_J101202"
        SQL = SQL & ",tb1.J101302 As tb1_J101302"
        SQL = SQL & ",tb1.J101402 As tb1_J101402"
        SQL = SQL & ",tb1.J101502 As tb1_J101502"
        SQL = SQL & ",tb1.J101602 As tb1_J101602"
        SQL = SQL & ",tb1.J101702 As tb1_J101702"
        SQL = SQL & ",tb1.J101802 As tb1_J101802"
        SQL = SQL & ",tb1.J101902 As tb1_J101902"
        SQL = SQL & ",tb1.J101003 As tb1_J101003"
        SQL = SQL & ",tb1.J101103 As tb1_J101103"
        SQL = SQL & ",tb1.J101203 As tb1_J101203"
        SQL = SQL & ",tb1.J101303 As tb1_J101303"
        SQL = SQL & ",tb1.J101403 As tb1_J101403"
        SQL = SQL & ",tb1.J101503 As tb1_J101503"
        SQL = SQL & ",tb1.J101603 As tb1_J101603"
        SQL = SQL & ",tb1.J101703 As tb1_J101703"
        SQL = SQL & ",tb1.J101803 As tb1_J101803"
        SQL = SQL & ",tb1.J101903 As tb1_J101903"
        SQL = SQL & ",tb1.J101004 As tb1_J101004"
        SQL = SQL & ",tb1.J101104 As tb1_J101104"
        SQL = SQL & ",tb1.J101204 As tb1_J101204"
        SQL = SQL & ",tb1.J101304 As tb1_J101304"
        SQL = SQL & ",tb1.J101404 As tb1_J101404"
        SQL = SQL & ",tb1.J101504 As tb1_J101504"
        SQL = SQL & ",tb1.J101604 As tb1_J101604"
        SQL = SQL & ",tb1.J101704 As tb1_J101704"
        SQL = SQL & ",tb1.J101804 As tb1_J101804"
        SQL = SQL & ",tb1.J101904 As tb1_J101904"
        SQL = SQL & ",tb1.J101005 As tb1_J101005"
        SQL = SQL & ",tb1.J101105 As tb1_J101105"
        SQL = SQL & ",tb1.J101205 As tb1_J101205"
        SQL = SQL & ",tb1.J101305 As tb1_J101305"
        SQL = SQL & ",tb1.J101405 As tb1_J101405"
        SQL = SQL & ",tb1.J101505 As tb1_J101505"
        SQL = SQL & ",tb1.J101605 As tb1_J101605"
        SQL = SQL & ",tb1.J101705 As tb1_J101705"
        SQL = SQL & ",tb1.J101805 As tb1_J101805"
        SQL = SQL & ",tb1.J101905 As tb1_J101905"
        SQL = SQL & ",tb1.J101006 As tb1_J101006"
        SQL = SQL & ",tb1.J101106 As tb1_J101106"
        SQL = SQL & ",tb1.J101206 As tb1_J101206"
        SQL = SQL & ",tb1.J101306 As tb1_J101306"
        SQL = SQL & ",tb1.J101406 As tb1_J101406"
        SQL = SQL & ",tb1.J101506 As tb1_J101506"
        SQL = SQL & ",tb1.J101606 As tb1_J101606"
        SQL = SQL & ",tb1.J101706 As tb1_J101706"
        SQL = SQL & ",tb1.J101806 As tb1_J101806"
        SQL = SQL & ",tb1.J101906 As tb1_J101906"
        SQL = SQL & ",tb1.J101007 As tb1_J101007"
        SQL = SQL & ",tb1.J101107 As tb1_J101107"
        SQL = SQL & ",tb1.J101207 As tb1_J101207"
        SQL = SQL & ",tb1.J101307 As tb1_J101307"
        SQL = SQL & ",tb1.J101407 As tb1_J101407"
        SQL = SQL & ",tb1.J101507 As tb1_J101507"
        SQL = SQL & ",tb1.J101607 As tb1_J101607"
        SQL = SQL & ",tb1.J101707 As tb1_J101707"
        SQL = SQL & ",tb1.J101807 As tb1_J101807"
        SQL = SQL & ",tb1.J101907 As tb1_J101907"
        SQL = SQL & ",tb1.J101008 As tb1_J101008"
        SQL = SQL & ",tb1.J101108 As tb1_J101108"
        SQL = SQL & ",tb1.J101208 As tb1_J101208"
        SQL = SQL & ",tb1.J101308 As tb1_J101308"
        SQL = SQL & ",tb1.J101408 As tb1_J101408"
        SQL = SQL & ",tb1.J101508 As tb1_J101508"
        SQL = SQL & ",tb1.J101608 As tb1_J101608"
        SQL = SQL & ",tb1.J101708 As tb1_J101708"
        SQL = SQL & ",tb1.J101808 As tb1_J101808"
        SQL = SQL & ",tb1.J101908 As tb1_J101908"
        SQL = SQL & ",tb1.J101009 As tb1_J101009"
        SQL = SQL & ",tb1.J101109 As tb1_J101109"
        SQL = SQL & ",tb1.J101209 As tb1_J101209"
        SQL = SQL & ",tb1.J101309 As tb1_J101309"
        SQL = SQL & ",tb1.J101409 As tb1_J101409"
        SQL = SQL & ",tb1.J101509 As tb1_J101509"
        SQL = SQL & ",tb1.J101609 As tb1_J101609"
        SQL = SQL & ",tb1.J101709 As tb1_J101709"
        SQL = SQL & ",tb1.J101809 As tb1_J101809"
        ' J101909, position 9 of group 9, closes the tb1 grid; header J1099 and output field A94
        ' correspond to it.
        SQL = SQL & ",tb1.J101909 As tb1_J101909"
        'Insert Start 2021/11/04
        SQL = SQL & ",tb2.J201001 As tb2_J201001"
        SQL = SQL & ",tb2.J201101 As tb2_J201101"
        SQL = SQL & ",tb2.J201201 As tb2_J201201"
        SQL = SQL & ",tb2.J201301 As tb2_J201301"
        SQL = SQL & ",tb2.J201401 As tb2_J201401"
        SQL = SQL & ",tb2.J201501 As tb2_J201501"
        SQL = SQL & ",tb2.J201601 As tb2_J201601"
        SQL = SQL & ",tb2.J201701 As tb2_J201701"
        SQL = SQL & ",tb2.J201801 As tb2_J201801"
        SQL = SQL & ",tb2.J201901 As tb2_J201901"
        SQL = SQL & ",tb2.J201002 As tb2_J201002"
        SQL = SQL & ",tb2.J201102 As tb2_J201102"
        SQL = SQL & ",tb2.J201202 As tb2_J201202"
        SQL = SQL & ",tb2.J201302 As tb2_J201302"
        SQL = SQL & ",tb2.J201402 As tb2_J201402"
        SQL = SQL & ",tb2.J201502 As tb2_J201502"
        SQL = SQL & ",tb2.J201602 As tb2_J201602"
        SQL = SQL & ",tb2.J201702 As tb2_J201702"
        SQL = SQL & ",tb2.J201802 As tb2_J201802"
        SQL = SQL & ",tb2.J201902 As tb2_J201902"
        SQL = SQL & ",tb2.J201003 As tb2_J201003"
        SQL = SQL & ",tb2.J201103 As tb2_J201103"
        SQL = SQL & ",tb2.J201203 As tb2_J201203"
        SQL = SQL & ",tb2.J201303 As tb2_J201303"
        SQL = SQL & ",tb2.J201403 As tb2_J201403"
        SQL = SQL & ",tb2.J201503 As tb2_J201503"
        SQL = SQL & ",tb2.J201603 As tb2_J201603"
        SQL = SQL & ",tb2.J201703 As tb2_J201703"
        SQL = SQL & ",tb2.J201803 As tb2_J201803"
        SQL = SQL & ",tb2.J201903 As tb2_J201903"
        SQL = SQL & ",tb2.J201004 As tb2_J201004"
        SQL = SQL & ",tb2.J201104 As tb2_J201104"
        SQL = SQL & ",tb2.J201204 As tb2_J201204"
        SQL = SQL & ",tb2.J201304 As tb2_J201304"
        SQL = SQL & ",tb2.J201404 As tb2_J201404"
        SQL = SQL & ",tb2.J201504 As tb2_J201504"
        SQL = SQL & ",tb2.J201604 As tb2_J201604"
        SQL = SQL & ",tb2.J201704 As tb2_J201704"
        SQL = SQL & ",tb2.J201804 As tb2_J201804"
        SQL = SQL & ",tb2.J201904 As tb2_J201904"
        SQL = SQL & ",tb2.J201005 As tb2_J201005"
        SQL = SQL & ",tb2.J201105 As tb2_J201105"
        SQL = SQL & ",tb2.J201205 As tb2_J201205"
        SQL = SQL & ",tb2.J201305 As tb2_J201305"
        SQL = SQL & ",tb2.J201405 As tb2_J201405"
        SQL = SQL & ",tb2.J201505 As tb2_J201505"
        SQL = SQL & ",tb2.J201605 As tb2_J201605"
        SQL = SQL & ",tb2.J201705 As tb2_J201705"
        SQL = SQL & ",tb2.J201805 As tb2_J201805"
        SQL = SQL & ",tb2.J201905 As tb2_J201905"
        SQL = SQL & ",tb2.J201006 As tb2_J201006"
        SQL = SQL & ",tb2.J201106 As tb2_J201106"
        SQL = SQL & ",tb2.J201206 As tb2_J201206"
        SQL = SQL & ",tb2.J201306 As tb2_J201306"
        SQL = SQL & ",tb2.J201406 As tb2_J201406"
        SQL = SQL & ",tb2.J201506 As tb2_J201506"
        SQL = SQL & ",tb2.J201606 As tb2_J201606"
        SQL = SQL & ",tb2.J201706 As tb2_J201706"
        SQL = SQL & ",tb2.J201806 As tb2_J201806"
        SQL = SQL & ",tb2.J201906 As tb2_J201906"
        SQL = SQL & ",tb2.J201007 As tb2_J201007"
        SQL = SQL & ",tb2.J201107 As tb2_J201107"
        SQL = SQL & ",tb2.J201207 As tb2_J201207"
        SQL = SQL & ",tb2.J201307 As tb2_J201307"
        SQL = SQL & ",tb2.J201407 As tb2_J201407"
        SQL = SQL & ",tb2.J201507 As tb2_J201507"
        SQL = SQL & ",tb2.J201607 As tb2_J201607"
        SQL = SQL & ",tb2.J201707 As tb2_J201707"
        SQL = SQL & ",tb2.J201807 As tb2_J201807"
        SQL = SQL & ",tb2.J201907 As tb2_J201907"
        SQL = SQL & ",tb2.J201008 As tb2_J201008"
        SQL = SQL & ",tb2.J201108 As tb2_J201108"
        SQL = SQL & ",tb2.J201208 As tb2_J201208"
        SQL = SQL & ",tb2.J201308 As tb2_J201308"
        SQL = SQL & ",tb2.J201408 As tb2_J201408"
        SQL = SQL & ",tb2.J201508 As tb2_J201508"
        SQL = SQL & ",tb2.J201608 As tb2_J201608"
        SQL = SQL & ",tb2.J201708 As tb2_J201708"
        SQL = SQL & ",tb2.J201808 As tb2_J201808"
        SQL = SQL & ",tb2.J201908 As tb2_J201908"
        SQL = SQL & ",tb2.J201009 As tb2_J201009"
        SQL = SQL & ",tb2.J201109 As tb2_J201109"
        SQL = SQL & ",tb2.J201209 As tb2_J201209"
        SQL = SQL & ",tb2.J201309 As tb2_J201309"
        SQL = SQL & ",tb2.J201409 As tb2_J201409"
        SQL = SQL & ",tb2.J201509 As tb2_J201509"
        SQL = SQL & ",tb2.J201609 As tb2_J201609"
        SQL = SQL & ",tb2.J201709 As tb2_J201709"
        SQL = SQL & ",tb2.J201809 As tb2_J201809"
        SQL = SQL & ",tb2.J201909 As tb2_J201909"
        ' tb3 uses the prefix J301, but its grid has no position 6: each group lists positions 0
        ' to 5 and then 7 to 9, giving nine columns per group and 81 in total. The header and the
        ' row code skip position 6 in the same way, which keeps every line at 376 fields.
        SQL = SQL & ",tb3.J301001 As tb3_J301001"
        SQL = SQL & ",tb3.J301101 As tb3_J301101"
        SQL = SQL & ",tb3.J301201 As tb3_J301201"
        SQL = SQL & ",tb3.J301301 As tb3_J301301"
        SQL = SQL & ",tb3.J301401 As tb3_J301401"
        SQL = SQL & ",tb3.J301501 As tb3_J301501"
        SQL = SQL & ",tb3.J301701 As tb3_J301701"
        SQL = SQL & ",tb3.J301801 As tb3_J301801"
        SQL = SQL & ",tb3.J301901 As tb3_J301901"
        SQL = SQL & ",tb3.J301002 As tb3_J301002"
        SQL = SQL & ",tb3.J301102 As tb3_J301102"
        SQL = SQL & ",tb3.J301202 As tb3_J301202"
        SQL = SQL & ",tb3.J301302 As tb3_J301302"
        SQL = SQL & ",tb3.J301402 As tb3_J301402"
        SQL = SQL & ",tb3.J301502 As tb3_J301502"
        SQL = SQL & ",tb3.J301702 As tb3_J301702"
        SQL = SQL & ",tb3.J301802 As tb3_J301802"
        SQL = SQL & ",tb3.J301902 As tb3_J301902"
        SQL = SQL & ",tb3.J301003 As tb3_J301003"
        SQL = SQL & ",tb3.J301103 As tb3_J301103"
        SQL = SQL & ",tb3.J301203 As tb3_J301203"
        SQL = SQL & ",tb3.J301303 As tb3_J301303"
        SQL = SQL & ",tb3.J301403 As tb3_J301403"
        SQL = SQL & ",tb3.J301503 As tb3_J301503"
        SQL = SQL & ",tb3.J301703 As tb3_J301703"
        SQL = SQL & ",tb3.J301803 As tb3_J301803"
        SQL = SQL & ",tb3.J301903 As tb3_J301903"
        SQL = SQL & ",tb3.J301004 As tb3_J301004"
        SQL = SQL & ",tb3.J301104 As tb3_J301104"
        SQL = SQL & ",tb3.J301204 As tb3_J301204"
        SQL = SQL & ",tb3.J301304 As tb3_J301304"
        SQL = SQL & ",tb3.J301404 As tb3_J301404"
        SQL = SQL & ",tb3.J301504 As tb3_J301504"
        SQL = SQL & ",tb3.J301704 As tb3_J301704"
        SQL = SQL & ",tb3.J301804 As tb3_J301804"
        SQL = SQL & ",tb3.J301904 As tb3_J301904"
        SQL = SQL & ",tb3.J301005 As tb3_J301005"
        SQL = SQL & ",tb3.J301105 As tb3_J301105"
        SQL = SQL & ",tb3.J301205 As tb3_J301205"
        SQL = SQL & ",tb3.J301305 As tb3_J301305"
        SQL = SQL & ",tb3.J301405 As tb3_J301405"
        SQL = SQL & ",tb3.J301505 As tb3_J301505"
        SQL = SQL & ",tb3.J301705 As tb3_J301705"
        SQL = SQL & ",tb3.J301805 As tb3_J301805"
        SQL = SQL & ",tb3.J301905 As tb3_J301905"
        SQL = SQL & ",tb3.J301006 As tb3_J301006"
        SQL = SQL & ",tb3.J301106 As tb3_J301106"
        SQL = SQL & ",tb3.J301206 As tb3_J301206"
        SQL = SQL & ",tb3.J301306 As tb3_J301306"
        SQL = SQL & ",tb3.J301406 As tb3_J301406"
        SQL = SQL & ",tb3.J301506 As tb3_J301506"
        SQL = SQL & ",tb3.J301706 As tb3_J301706"
        SQL = SQL & ",tb3.J301806 As tb3_J301806"
        SQL = SQL & ",tb3.J301906 As tb3_J301906"
        SQL = SQL & ",tb3.J301007 As tb3_J301007"
        SQL = SQL & ",tb3.J301107 As tb3_J301107"
        SQL = SQL & ",tb3.J301207 As tb3_J301207"
        SQL = SQL & ",tb3.J301307 As tb3_J301307"
        SQL = SQL & ",tb3.J301407 As tb3_J301407"
        SQL = SQL & ",tb3.J301507 As tb3_J301507"
        SQL = SQL & ",tb3.J301707 As tb3_J301707"
        SQL = SQL & ",tb3.J301807 As tb3_J301807"
        SQL = SQL & ",tb3.J301907 As tb3_J301907"
        SQL = SQL & ",tb3.J301008 As tb3_J301008"
        SQL = SQL & ",tb3.J301108 As tb3_J301108"
        SQL = SQL & ",tb3.J301208 As tb3_J301208"
        SQL = SQL & ",tb3.J301308 As tb3_J301308"
        SQL = SQL & ",tb3.J301408 As tb3_J301408"
        SQL = SQL & ",tb3.J301508 As tb3_J301508"
        SQL = SQL & ",tb3.J301708 As tb3_J301708"
        SQL = SQL & ",tb3.J301808 As tb3_J301808"
        SQL = SQL & ",tb3.J301908 As tb3_J301908"
        SQL = SQL & ",tb3.J301009 As tb3_J301009"
        SQL = SQL & ",tb3.J301109 As tb3_J301109"
        SQL = SQL & ",tb3.J301209 As tb3_J301209"
        SQL = SQL & ",tb3.J301309 As tb3_J301309"
        SQL = SQL & ",tb3.J301409 As tb3_J301409"
        SQL = SQL & ",tb3.J301509 As tb3_J301509"
        SQL = SQL & ",tb3.J301709 As tb3_J301709"
        SQL = SQL & ",tb3.J301809 As tb3_J301809"
        SQL = SQL & ",tb3.J301909 As tb3_J301909"
        ' tb4 repeats tb3's layout under the prefix J401, again without position 6, giving another
        ' 81 columns that become output fields A289 to A369.
        SQL = SQL & ",tb4.J401001 As tb4_J401001"
        SQL = SQL & ",tb4.J401101 As tb4_J401101"
        SQL = SQL & ",tb4.J401201 As tb4_J401201"
        SQL = SQL & ",tb4.J401301 As tb4_J401301"
        SQL = SQL & ",tb4.J401401 As tb4_J401401"
        SQL = SQL & ",tb4.J401501 As tb4_J401501"
        SQL = SQL & ",tb4.J401701 As tb4_J401701"
        SQL = SQL & ",tb4.J401801 As tb4_J401801"
        SQL = SQL & ",tb4.J401901 As tb4_J401901"
        SQL = SQL & ",tb4.J401002 As tb4_J401002"
        SQL = SQL & ",tb4.J401102 As tb4_J401102"
        SQL = SQL & ",tb4.J401202 As tb4_J401202"
        SQL = SQL & ",tb4.J401302 As tb4_J401302"
        SQL = SQL & ",tb4.J401402 As tb4_J401402"
        SQL = SQL & ",tb4.J401502 As tb4_J401502"
        SQL = SQL & ",tb4.J401702 As tb4_J401702"
        SQL = SQL & ",tb4.J401802 As tb4_J401802"
        SQL = SQL & ",tb4.J401902 As tb4_J401902"
        SQL = SQL & ",tb4.J401003 As tb4_J401003"
        SQL = SQL & ",tb4.J401103 As tb4_J401103"
        SQL = SQL & ",tb4.J401203 As tb4_J401203"
        SQL = SQL & ",tb4.J401303 As tb4_J401303"
        SQL = SQL & ",tb4.J401403 As tb4_J401403"
        SQL = SQL & ",tb4.J401503 As tb4_J401503"
        SQL = SQL & ",tb4.J401703 As tb4_J401703"
        SQL = SQL & ",tb4.J401803 As tb4_J401803"
        SQL = SQL & ",tb4.J401903 As tb4_J401903"
        SQL = SQL & ",tb4.J401004 As tb4_J401004"
        SQL = SQL & ",tb4.J401104 As tb4_J401104"
        SQL = SQL & ",tb4.J401204 As tb4_J401204"
        SQL = SQL & ",tb4.J401304 As tb4_J401304"
        SQL = SQL & ",tb4.J401404 As tb4_J401404"
        SQL = SQL & ",tb4.J401504 As tb4_J401504"
        SQL = SQL & ",tb4.J401704 As tb4_J401704"
        SQL = SQL & ",tb4.J401804 As tb4_J401804"
        SQL = SQL & ",tb4.J401904 As tb4_J401904"
        SQL = SQL & ",tb4.J401005 As tb4_J401005"
        SQL = SQL & ",tb4.J401105 As tb4_J401105"
        SQL = SQL & ",tb4.J401205 As tb4_J401205"
        SQL = SQL & ",tb4.J401305 As tb4_J401305"
        SQL = SQL & ",tb4.J401405 As tb4_J401405"
        SQL = SQL & ",tb4.J401505 As tb4_J401505"
        SQL = SQL & ",tb4.J401705 As tb4_J401705"
        SQL = SQL & ",tb4.J401805 As tb4_J401805"
        SQL = SQL & ",tb4.J401905 As tb4_J401905"
        SQL = SQL & ",tb4.J401006 As tb4_J401006"
        SQL = SQL & ",tb4.J401106 As tb4_J401106"
        SQL = SQL & ",tb4.J401206 As tb4_J401206"
        SQL = SQL & ",tb4.J401306 As tb4_J401306"
        SQL = SQL & ",tb4.J401406 As tb4_J401406"
        SQL = SQL & ",tb4.J401506 As tb4_J401506"
        SQL = SQL & ",tb4.J401706 As tb4_J401706"
        SQL = SQL & ",tb4.J401806 As tb4_J401806"
        SQL = SQL & ",tb4.J401906 As tb4_J401906"
        SQL = SQL & ",tb4.J401007 As tb4_J401007"
        SQL = SQL & ",tb4.J401107 As tb4_J401107"
        SQL = SQL & ",tb4.J401207 As tb4_J401207"
        SQL = SQL & ",tb4.J401307 As tb4_J401307"
        SQL = SQL & ",tb4.J401407 As tb4_J401407"
        SQL = SQL & ",tb4.J401507 As tb4_J401507"
        SQL = SQL & ",tb4.J401707 As tb4_J401707"
        SQL = SQL & ",tb4.J401807 As tb4_J401807"
        SQL = SQL & ",tb4.J401907 As tb4_J401907"
        SQL = SQL & ",tb4.J401008 As tb4_J401008"
        SQL = SQL & ",tb4.J401108 As tb4_J401108"
        SQL = SQL & ",tb4.J401208 As tb4_J401208"
        SQL = SQL & ",tb4.J401308 As tb4_J401308"
        SQL = SQL & ",tb4.J401408 As tb4_J401408"
        SQL = SQL & ",tb4.J401508 As tb4_J401508"
        SQL = SQL & ",tb4.J401708 As tb4_J401708"
        SQL = SQL & ",tb4.J401808 As tb4_J401808"
        SQL = SQL & ",tb4.J401908 As tb4_J401908"
        SQL = SQL & ",tb4.J401009 As tb4_J401009"
        SQL = SQL & ",tb4.J401109 As tb4_J401109"
        SQL = SQL & ",tb4.J401209 As tb4_J401209"
        SQL = SQL & ",tb4.J401309 As tb4_J401309"
        SQL = SQL & ",tb4.J401409 As tb4_J401409"
        SQL = SQL & ",tb4.J401509 As tb4_J401509"
        SQL = SQL & ",tb4.J401709 As tb4_J401709"
        SQL = SQL & ",tb4.J401809 As tb4_J401809"
        SQL = SQL & ",tb4.J401909 As tb4_J401909"
        'Insert End 2021/11/04

        SQL = SQL & " from JISYFINP1 As tb1 "
        ' Rows are matched on HCD, NENDO and TCD. All three joins are inner, so an HCD missing from
        ' any one table drops out of the file entirely.
        SQL = SQL & " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' If any table holds more than one row for the same TCD, NENDO and HCD, the join pairs it
        ' with every matching row of the other tables, so the CSV gets one line per combination.
        ' For example, two tb2 rows and two tb3 rows for one key triple produce four lines, each
        ' with the same lookup values.
        SQL = SQL & " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        SQL = SQL & " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Rows are ordered by NENDO and then HCD. Lines that share both keys have no defined
        ' order among themselves.
        SQL = SQL & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The function name doubles as the return variable. This False is replaced by True after
        ' the Try, and a failure leaves by exception instead of returning a value, so a caller
        ' gets True on every normal return, including when no rows matched and the file was
        ' deleted. JISCNT or File.Exists(pPATH) tells those cases apart.
        JY07033F1CV = False 'true:該当ﾃﾞｰﾀ有 false:該当ﾃﾞｰﾀ無
        ' Code page 932 is the Windows Shift_JIS code page. The header, including its Japanese
        ' labels, and every data line are encoded with it when written.
        Dim wenc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is overwritten from the start. The writer
        ' is created before the Try, so a failure to open the path leaves the function with the
        ' original exception, without the JY07033F1CV prefix and without the Finally cleanup.
        Dim cfile1 As New StreamWriter(pPATH, False, wenc)

        'OPEN
        noDATA = True
        ' The Try spans the header, the query, the row loop and the normal Close. Any exception
        ' raised in that span is wrapped by the Catch, and the Finally cleanup runs whether or not
        ' one occurred.
        Try
            ' The header is assembled in OUTSTR field by field, with a comma before every name
            ' except the first, and each name is wrapped in double quotes.
            OUTSTR = "" 'データ設定

            ' The header lists 376 names, one per output field, in the same order as the data line
            ' built in the loop. The A-numbers in the trailing comments pair each header entry
            ' with the data field of the same number, so adding, removing or reordering a field
            ' must be done in both places to keep the columns aligned.
            OUTSTR = OUTSTR & """" & "年度" & """" 'Ａ１
            ' 保険者番号 heads field A2, which the row code fills with HCD padded to three digits. 保険者名
            ' in A3 heads the HNM value looked up from 保険者マスタ for the same TCD and HCD.
            OUTSTR = OUTSTR & "," & """" & "保険者番号" & """" 'Ａ２
            OUTSTR = OUTSTR & "," & """" & "保険者名" & """" 'Ａ３
            ' J0151 is the only one of A1 to A4 whose value comes from JISY08F32C rather than from
            ' the joined tables; the row code truncates it to eight decimal places.
            OUTSTR = OUTSTR & "," & """" & "J0151" & """" 'Ａ４
            ' Headers J1010 to J1099 name the tb1 grid as J10, then the group digit, then the
            ' position digit, while the selected column is J101, then the position, then 0, then
            ' the group. For example, header J1025 at A20 matches column J101502. A5 to A94 cover
            ' groups 1 to 9, ten fields at a time.
            OUTSTR = OUTSTR & "," & """" & "J1010" & """" 'Ａ５
            OUTSTR = OUTSTR & "," & """" & "J1011" & """" 'Ａ６
            OUTSTR = OUTSTR & "," & """" & "J1012" & """" 'Ａ７
            OUTSTR = OUTSTR & "," & """" & "J1013" & """" 'Ａ８
            OUTSTR = OUTSTR & "," & """" & "J1014" & """" 'Ａ９
            OUTSTR = OUTSTR & "," & """" & "J1015" & """" 'Ａ１０
            OUTSTR = OUTSTR & "," & """" & "J1016" & """" 'Ａ１１
            OUTSTR = OUTSTR & "," & """" & "J1017" & """" 'Ａ１２
            OUTSTR = OUTSTR & "," & """" & "J1018" & """" 'Ａ１３
            OUTSTR = OUTSTR & "," & """" & "J1019" & """" 'Ａ１４
            ' J1020 opens group 2 and labels the quoted text column J101002. Each J10g0 header
            ' likewise labels the position 0 text field of group g.
            OUTSTR = OUTSTR & "," & """" & "J1020" & """" 'Ａ１５
            OUTSTR = OUTSTR & "," & """" & "J1021" & """" 'Ａ１６
            OUTSTR = OUTSTR & "," & """" & "J1022" & """" 'Ａ１７
            OUTSTR = OUTSTR & "," & """" & "J1023" & """" 'Ａ１８
            OUTSTR = OUTSTR & "," & """" & "J1024" & """" 'Ａ１９
            OUTSTR = OUTSTR & "," & """" & "J1025" & """" 'Ａ２０
            OUTSTR = OUTSTR & "," & """" & "J1026" & """" 'Ａ２１
            OUTSTR = OUTSTR & "," & """" & "J1027" & """" 'Ａ２２
            OUTSTR = OUTSTR & "," & """" & "J1028" & """" 'Ａ２３
            OUTSTR = OUTSTR & "," & """" & "J1029" & """" 'Ａ２４
            OUTSTR = OUTSTR & "," & """" & "J1030" & """" 'Ａ２５
            OUTSTR = OUTSTR & "," & """" & "J1031" & """" 'Ａ２６
            OUTSTR = OUTSTR & "," & """" & "J1032" & """" 'Ａ２７
            OUTSTR = OUTSTR & "," & """" & "J1033" & """" 'Ａ２８
            OUTSTR = OUTSTR & "," & """" & "J1034" & """" 'Ａ２９
            OUTSTR = OUTSTR & "," & """" & "J1035" & """" 'Ａ３０
            OUTSTR = OUTSTR & "," & """" & "J1036" & """" 'Ａ３１
            OUTSTR = OUTSTR & "," & """" & "J1037" & """" 'Ａ３２
            OUTSTR = OUTSTR & "," & """" & "J1038" & """" 'Ａ３３
            OUTSTR = OUTSTR & "," & """" & "J1039" & """" 'Ａ３４
            OUTSTR = OUTSTR & "," & """" & "J1040" & """" 'Ａ３５
            OUTSTR = OUTSTR & "," & """" & "J1041" & """" 'Ａ３６
            OUTSTR = OUTSTR & "," & """" & "J1042" & """" 'Ａ３７
            OUTSTR = OUTSTR & "," & """" & "J1043" & """" 'Ａ３８
            OUTSTR = OUTSTR & "," & """" & "J1044" & """" 'Ａ３９
            OUTSTR = OUTSTR & "," & """" & "J1045" & """" 'Ａ４０
            OUTSTR = OUTSTR & "," & """" & "J1046" & """" 'Ａ４１
            OUTSTR = OUTSTR & "," & """" & "J1047" & """" 'Ａ４２
            OUTSTR = OUTSTR & "," & """" & "J1048" & """" 'Ａ４３
            OUTSTR = OUTSTR & "," & """" & "J1049" & """" 'Ａ４４
            OUTSTR = OUTSTR & "," & """" & "J1050" & """" 'Ａ４５
            OUTSTR = OUTSTR & "," & """" & "J1051" & """" 'Ａ４６
            OUTSTR = OUTSTR & "," & """" & "J1052" & """" 'Ａ４７
            OUTSTR = OUTSTR & "," & """" & "J1053" & """" 'Ａ４８
            OUTSTR = OUTSTR & "," & """" & "J1054" & """" 'Ａ４９
            OUTSTR = OUTSTR & "," & """" & "J1055" & """" 'Ａ５０
            OUTSTR = OUTSTR & "," & """" & "J1056" & """" 'Ａ５１
            OUTSTR = OUTSTR & "," & """" & "J1057" & """" 'Ａ５２
            OUTSTR = OUTSTR & "," & """" & "J1058" & """" 'Ａ５３
            OUTSTR = OUTSTR & "," & """" & "J1059" & """" 'Ａ５４
            OUTSTR = OUTSTR & "," & """" & "J1060" & """" 'Ａ５５
            OUTSTR = OUTSTR & "," & """" & "J1061" & """" 'Ａ５６
            OUTSTR = OUTSTR & "," & """" & "J1062" & """" 'Ａ５７
            OUTSTR = OUTSTR & "," & """" & "J1063" & """" 'Ａ５８
            OUTSTR = OUTSTR & "," & """" & "J1064" & """" 'Ａ５９
            OUTSTR = OUTSTR & "," & """" & "J1065" & """" 'Ａ６０
            OUTSTR = OUTSTR & "," & """" & "J1066" & """" 'Ａ６１
            OUTSTR = OUTSTR & "," & """" & "J1067" & """" 'Ａ６２
            OUTSTR = OUTSTR & "," & """" & "J1068" & """" 'Ａ６３
            OUTSTR = OUTSTR & "," & """" & "J1069" & """" 'Ａ６４
            OUTSTR = OUTSTR & "," & """" & "J1070" & """" 'Ａ６５
            OUTSTR = OUTSTR & "," & """" & "J1071" & """" 'Ａ６６
            OUTSTR = OUTSTR & "," & """" & "J1072" & """" 'Ａ６７
            OUTSTR = OUTSTR & "," & """" & "J1073" & """" 'Ａ６８
            OUTSTR = OUTSTR & "," & """" & "J1074" & """" 'Ａ６９
            OUTSTR = OUTSTR & "," & """" & "J1075" & """" 'Ａ７０
            OUTSTR = OUTSTR & "," & """" & "J1076" & """" 'Ａ７１
            OUTSTR = OUTSTR & "," & """" & "J1077" & """" 'Ａ７２
            OUTSTR = OUTSTR & "," & """" & "J1078" & """" 'Ａ７３
            OUTSTR = OUTSTR & "," & """" & "J1079" & """" 'Ａ７４
            OUTSTR = OUTSTR & "," & """" & "J1080" & """" 'Ａ７５
            OUTSTR = OUTSTR & "," & """" & "J1081" & """" 'Ａ７６
            OUTSTR = OUTSTR & "," & """" & "J1082" & """" 'Ａ７７
            OUTSTR = OUTSTR & "," & """" & "J1083" & """" 'Ａ７８
            OUTSTR = OUTSTR & "," & """" & "J1084" & """" 'Ａ７９
            OUTSTR = OUTSTR & "," & """" & "J1085" & """" 'Ａ８０
            OUTSTR = OUTSTR & "," & """" & "J1086" & """" 'Ａ８１
            OUTSTR = OUTSTR & "," & """" & "J1087" & """" 'Ａ８２
            OUTSTR = OUTSTR & "," & """" & "J1088" & """" 'Ａ８３
            OUTSTR = OUTSTR & "," & """" & "J1089" & """" 'Ａ８４
            OUTSTR = OUTSTR & "," & """" & "J1090" & """" 'Ａ８５
            OUTSTR = OUTSTR & "," & """" & "J1091" & """" 'Ａ８６
            OUTSTR = OUTSTR & "," & """" & "J1092" & """" 'Ａ８７
            OUTSTR = OUTSTR & "," & """" & "J1093" & """" 'Ａ８８
            OUTSTR = OUTSTR & "," & """" & "J1094" & """" 'Ａ８９
            OUTSTR = OUTSTR & "," & """" & "J1095" & """" 'Ａ９０
            OUTSTR = OUTSTR & "," & """" & "J1096" & """" 'Ａ９１
            OUTSTR = OUTSTR & "," & """" & "J1097" & """" 'Ａ９２
            OUTSTR = OUTSTR & "," & """" & "J1098" & """" 'Ａ９３
            OUTSTR = OUTSTR & "," & """" & "J1099" & """" 'Ａ９４
            ' J1501 to J1509, without J1507, are eight names whose values the loop reads one by
            ' one from the JISY08F32C columns of the same names, not from tb1. They fill A95 to
            ' A102.
            OUTSTR = OUTSTR & "," & """" & "J1501" & """" 'Ａ９５
            OUTSTR = OUTSTR & "," & """" & "J1502" & """" 'Ａ９６
            OUTSTR = OUTSTR & "," & """" & "J1503" & """" 'Ａ９７
            OUTSTR = OUTSTR & "," & """" & "J1504" & """" 'Ａ９８
            OUTSTR = OUTSTR & "," & """" & "J1505" & """" 'Ａ９９
            OUTSTR = OUTSTR & "," & """" & "J1506" & """" 'Ａ１００
            OUTSTR = OUTSTR & "," & """" & "J1508" & """" 'Ａ１０１
            OUTSTR = OUTSTR & "," & """" & "J1509" & """" 'Ａ１０２
            ' J2010 to J2099 follow the J10 rule for tb2: header J20, group, position matches
            ' column J201, position, 0, group. For example, J2037 at A130 matches J201703, a
            ' position 7 field that is truncated to four decimals.
            OUTSTR = OUTSTR & "," & """" & "J2010" & """" 'Ａ１０３
            OUTSTR = OUTSTR & "," & """" & "J2011" & """" 'Ａ１０４
            OUTSTR = OUTSTR & "," & """" & "J2012" & """" 'Ａ１０５
            OUTSTR = OUTSTR & "," & """" & "J2013" & """" 'Ａ１０６
            OUTSTR = OUTSTR & "," & """" & "J2014" & """" 'Ａ１０７
            OUTSTR = OUTSTR & "," & """" & "J2015" & """" 'Ａ１０８
            OUTSTR = OUTSTR & "," & """" & "J2016" & """" 'Ａ１０９
            OUTSTR = OUTSTR & "," & """" & "J2017" & """" 'Ａ１１０
            OUTSTR = OUTSTR & "," & """" & "J2018" & """" 'Ａ１１１
            OUTSTR = OUTSTR & "," & """" & "J2019" & """" 'Ａ１１２
            OUTSTR = OUTSTR & "," & """" & "J2020" & """" 'Ａ１１３
            OUTSTR = OUTSTR & "," & """" & "J2021" & """" 'Ａ１１４
            OUTSTR = OUTSTR & "," & """" & "J2022" & """" 'Ａ１１５
            OUTSTR = OUTSTR & "," & """" & "J2023" & """" 'Ａ１１６
            OUTSTR = OUTSTR & "," & """" & "J2024" & """" 'Ａ１１７
            OUTSTR = OUTSTR & "," & """" & "J2025" & """" 'Ａ１１８
            OUTSTR = OUTSTR & "," & """" & "J2026" & """" 'Ａ１１９
            OUTSTR = OUTSTR & "," & """" & "J2027" & """" 'Ａ１２０
            OUTSTR = OUTSTR & "," & """" & "J2028" & """" 'Ａ１２１
            OUTSTR = OUTSTR & "," & """" & "J2029" & """" 'Ａ１２２
            OUTSTR = OUTSTR & "," & """" & "J2030" & """" 'Ａ１２３
            OUTSTR = OUTSTR & "," & """" & "J2031" & """" 'Ａ１２４
            OUTSTR = OUTSTR & "," & """" & "J2032" & """" 'Ａ１２５
            OUTSTR = OUTSTR & "," & """" & "J2033" & """" 'Ａ１２６
            OUTSTR = OUTSTR & "," & """" & "J2034" & """" 'Ａ１２７
            OUTSTR = OUTSTR & "," & """" & "J2035" & """" 'Ａ１２８
            OUTSTR = OUTSTR & "," & """" & "J2036" & """" 'Ａ１２９
            OUTSTR = OUTSTR & "," & """" & "J2037" & """" 'Ａ１３０
            OUTSTR = OUTSTR & "," & """" & "J2038" & """" 'Ａ１３１
            OUTSTR = OUTSTR & "," & """" & "J2039" & """" 'Ａ１３２
            OUTSTR = OUTSTR & "," & """" & "J2040" & """" 'Ａ１３３
            OUTSTR = OUTSTR & "," & """" & "J2041" & """" 'Ａ１３４
            OUTSTR = OUTSTR & "," & """" & "J2042" & """" 'Ａ１３５
            OUTSTR = OUTSTR & "," & """" & "J2043" & """" 'Ａ１３６
            OUTSTR = OUTSTR & "," & """" & "J2044" & """" 'Ａ１３７
            OUTSTR = OUTSTR & "," & """" & "J2045" & """" 'Ａ１３８
            OUTSTR = OUTSTR & "," & """" & "J2046" & """" 'Ａ１３９
            OUTSTR = OUTSTR & "," & """" & "J2047" & """" 'Ａ１４０
            OUTSTR = OUTSTR & "," & """" & "J2048" & """" 'Ａ１４１
            OUTSTR = OUTSTR & "," & """" & "J2049" & """" 'Ａ１４２
            OUTSTR = OUTSTR & "," & """" & "J2050" & """" 'Ａ１４３
            OUTSTR = OUTSTR & "," & """" & "J2051" & """" 'Ａ１４４
            OUTSTR = OUTSTR & "," & """" & "J2052" & """" 'Ａ１４５
            OUTSTR = OUTSTR & "," & """" & "J2053" & """" 'Ａ１４６
            OUTSTR = OUTSTR & "," & """" & "J2054" & """" 'Ａ１４７
            OUTSTR = OUTSTR & "," & """" & "J2055" & """" 'Ａ１４８
            OUTSTR = OUTSTR & "," & """" & "J2056" & """" 'Ａ１４９
            OUTSTR = OUTSTR & "," & """" & "J2057" & """" 'Ａ１５０
            OUTSTR = OUTSTR & "," & """" & "J2058" & """" 'Ａ１５１
            OUTSTR = OUTSTR & "," & """" & "J2059" & """" 'Ａ１５２
            OUTSTR = OUTSTR & "," & """" & "J2060" & """" 'Ａ１５３
            OUTSTR = OUTSTR & "," & """" & "J2061" & """" 'Ａ１５４
            OUTSTR = OUTSTR & "," & """" & "J2062" & """" 'Ａ１５５
            OUTSTR = OUTSTR & "," & """" & "J2063" & """" 'Ａ１５６
            OUTSTR = OUTSTR & "," & """" & "J2064" & """" 'Ａ１５７
            OUTSTR = OUTSTR & "," & """" & "J2065" & """" 'Ａ１５８
            OUTSTR = OUTSTR & "," & """" & "J2066" & """" 'Ａ１５９
            OUTSTR = OUTSTR & "," & """" & "J2067" & """" 'Ａ１６０
            OUTSTR = OUTSTR & "," & """" & "J2068" & """" 'Ａ１６１
            OUTSTR = OUTSTR & "," & """" & "J2069" & """" 'Ａ１６２
            OUTSTR = OUTSTR & "," & """" & "J2070" & """" 'Ａ１６３
            OUTSTR = OUTSTR & "," & """" & "J2071" & """" 'Ａ１６４
            OUTSTR = OUTSTR & "," & """" & "J2072" & """" 'Ａ１６５
            OUTSTR = OUTSTR & "," & """" & "J2073" & """" 'Ａ１６６
            OUTSTR = OUTSTR & "," & """" & "J2074" & """" 'Ａ１６７
            OUTSTR = OUTSTR & "," & """" & "J2075" & """" 'Ａ１６８
            OUTSTR = OUTSTR & "," & """" & "J2076" & """" 'Ａ１６９
            OUTSTR = OUTSTR & "," & """" & "J2077" & """" 'Ａ１７０
            OUTSTR = OUTSTR & "," & """" & "J2078" & """" 'Ａ１７１
            OUTSTR = OUTSTR & "," & """" & "J2079" & """" 'Ａ１７２
            OUTSTR = OUTSTR & "," & """" & "J2080" & """" 'Ａ１７３
            OUTSTR = OUTSTR & "," & """" & "J2081" & """" 'Ａ１７４
            OUTSTR = OUTSTR & "," & """" & "J2082" & """" 'Ａ１７５
            OUTSTR = OUTSTR & "," & """" & "J2083" & """" 'Ａ１７６
            OUTSTR = OUTSTR & "," & """" & "J2084" & """" 'Ａ１７７
            OUTSTR = OUTSTR & "," & """" & "J2085" & """" 'Ａ１７８
            OUTSTR = OUTSTR & "," & """" & "J2086" & """" 'Ａ１７９
            OUTSTR = OUTSTR & "," & """" & "J2087" & """" 'Ａ１８０
            OUTSTR = OUTSTR & "," & """" & "J2088" & """" 'Ａ１８１
            OUTSTR = OUTSTR & "," & """" & "J2089" & """" 'Ａ１８２
            OUTSTR = OUTSTR & "," & """" & "J2090" & """" 'Ａ１８３
            OUTSTR = OUTSTR & "," & """" & "J2091" & """" 'Ａ１８４
            OUTSTR = OUTSTR & "," & """" & "J2092" & """" 'Ａ１８５
            OUTSTR = OUTSTR & "," & """" & "J2093" & """" 'Ａ１８６
            OUTSTR = OUTSTR & "," & """" & "J2094" & """" 'Ａ１８７
            OUTSTR = OUTSTR & "," & """" & "J2095" & """" 'Ａ１８８
            OUTSTR = OUTSTR & "," & """" & "J2096" & """" 'Ａ１８９
            OUTSTR = OUTSTR & "," & """" & "J2097" & """" 'Ａ１９０
            OUTSTR = OUTSTR & "," & """" & "J2098" & """" 'Ａ１９１
            OUTSTR = OUTSTR & "," & """" & "J2099" & """" 'Ａ１９２
            ' J2501 to J2509, without J2507, again come from JISY08F32C, as fields A193 to A200.
            OUTSTR = OUTSTR & "," & """" & "J2501" & """" 'Ａ１９３
            OUTSTR = OUTSTR & "," & """" & "J2502" & """" 'Ａ１９４
            OUTSTR = OUTSTR & "," & """" & "J2503" & """" 'Ａ１９５
            OUTSTR = OUTSTR & "," & """" & "J2504" & """" 'Ａ１９６
            OUTSTR = OUTSTR & "," & """" & "J2505" & """" 'Ａ１９７
            OUTSTR = OUTSTR & "," & """" & "J2506" & """" 'Ａ１９８
            OUTSTR = OUTSTR & "," & """" & "J2508" & """" 'Ａ１９９
            OUTSTR = OUTSTR & "," & """" & "J2509" & """" 'Ａ２００
            ' The J30 headers skip every name ending in 6 (J3016, J3026 and so on to J3096) to
            ' match tb3's missing position 6, so this block has 81 names. For example, J3017 at
            ' A207 matches J301701, the truncated field that directly follows position 5.
            OUTSTR = OUTSTR & "," & """" & "J3010" & """" 'Ａ２０１
            OUTSTR = OUTSTR & "," & """" & "J3011" & """" 'Ａ２０２
            OUTSTR = OUTSTR & "," & """" & "J3012" & """" 'Ａ２０３
            OUTSTR = OUTSTR & "," & """" & "J3013" & """" 'Ａ２０４
            OUTSTR = OUTSTR & "," & """" & "J3014" & """" 'Ａ２０５
            OUTSTR = OUTSTR & "," & """" & "J3015" & """" 'Ａ２０６
            OUTSTR = OUTSTR & "," & """" & "J3017" & """" 'Ａ２０７
            OUTSTR = OUTSTR & "," & """" & "J3018" & """" 'Ａ２０８
            OUTSTR = OUTSTR & "," & """" & "J3019" & """" 'Ａ２０９
            OUTSTR = OUTSTR & "," & """" & "J3020" & """" 'Ａ２１０
            OUTSTR = OUTSTR & "," & """" & "J3021" & """" 'Ａ２１１
            OUTSTR = OUTSTR & "," & """" & "J3022" & """" 'Ａ２１２
            OUTSTR = OUTSTR & "," & """" & "J3023" & """" 'Ａ２１３
            OUTSTR = OUTSTR & "," & """" & "J3024" & """" 'Ａ２１４
            OUTSTR = OUTSTR & "," & """" & "J3025" & """" 'Ａ２１５
            OUTSTR = OUTSTR & "," & """" & "J3027" & """" 'Ａ２１６
            OUTSTR = OUTSTR & "," & """" & "J3028" & """" 'Ａ２１７
            OUTSTR = OUTSTR & "," & """" & "J3029" & """" 'Ａ２１８
            OUTSTR = OUTSTR & "," & """" & "J3030" & """" 'Ａ２１９
            OUTSTR = OUTSTR & "," & """" & "J3031" & """" 'Ａ２２０
            OUTSTR = OUTSTR & "," & """" & "J3032" & """" 'Ａ２２１
            OUTSTR = OUTSTR & "," & """" & "J3033" & """" 'Ａ２２２
            OUTSTR = OUTSTR & "," & """" & "J3034" & """" 'Ａ２２３
            OUTSTR = OUTSTR & "," & """" & "J3035" & """" 'Ａ２２４
            OUTSTR = OUTSTR & "," & """" & "J3037" & """" 'Ａ２２５
            OUTSTR = OUTSTR & "," & """" & "J3038" & """" 'Ａ２２６
            OUTSTR = OUTSTR & "," & """" & "J3039" & """" 'Ａ２２７
            OUTSTR = OUTSTR & "," & """" & "J3040" & """" 'Ａ２２８
            OUTSTR = OUTSTR & "," & """" & "J3041" & """" 'Ａ２２９
            OUTSTR = OUTSTR & "," & """" & "J3042" & """" 'Ａ２３０
            OUTSTR = OUTSTR & "," & """" & "J3043" & """" 'Ａ２３１
            OUTSTR = OUTSTR & "," & """" & "J3044" & """" 'Ａ２３２
            OUTSTR = OUTSTR & "," & """" & "J3045" & """" 'Ａ２３３
            OUTSTR = OUTSTR & "," & """" & "J3047" & """" 'Ａ２３４
            OUTSTR = OUTSTR & "," & """" & "J3048" & """" 'Ａ２３５
            OUTSTR = OUTSTR & "," & """" & "J3049" & """" 'Ａ２３６
            OUTSTR = OUTSTR & "," & """" & "J3050" & """" 'Ａ２３７
            OUTSTR = OUTSTR & "," & """" & "J3051" & """" 'Ａ２３８
            OUTSTR = OUTSTR & "," & """" & "J3052" & """" 'Ａ２３９
            OUTSTR = OUTSTR & "," & """" & "J3053" & """" 'Ａ２４０
            OUTSTR = OUTSTR & "," & """" & "J3054" & """" 'Ａ２４１
            OUTSTR = OUTSTR & "," & """" & "J3055" & """" 'Ａ２４２
            OUTSTR = OUTSTR & "," & """" & "J3057" & """" 'Ａ２４３
            OUTSTR = OUTSTR & "," & """" & "J3058" & """" 'Ａ２４４
            OUTSTR = OUTSTR & "," & """" & "J3059" & """" 'Ａ２４５
            OUTSTR = OUTSTR & "," & """" & "J3060" & """" 'Ａ２４６
            OUTSTR = OUTSTR & "," & """" & "J3061" & """" 'Ａ２４７
            OUTSTR = OUTSTR & "," & """" & "J3062" & """" 'Ａ２４８
            OUTSTR = OUTSTR & "," & """" & "J3063" & """" 'Ａ２４９
            OUTSTR = OUTSTR & "," & """" & "J3064" & """" 'Ａ２５０
            OUTSTR = OUTSTR & "," & """" & "J3065" & """" 'Ａ２５１
            OUTSTR = OUTSTR & "," & """" & "J3067" & """" 'Ａ２５２
            OUTSTR = OUTSTR & "," & """" & "J3068" & """" 'Ａ２５３
            OUTSTR = OUTSTR & "," & """" & "J3069" & """" 'Ａ２５４
            OUTSTR = OUTSTR & "," & """" & "J3070" & """" 'Ａ２５５
            OUTSTR = OUTSTR & "," & """" & "J3071" & """" 'Ａ２５６
            OUTSTR = OUTSTR & "," & """" & "J3072" & """" 'Ａ２５７
            OUTSTR = OUTSTR & "," & """" & "J3073" & """" 'Ａ２５８
            OUTSTR = OUTSTR & "," & """" & "J3074" & """" 'Ａ２５９
            OUTSTR = OUTSTR & "," & """" & "J3075" & """" 'Ａ２６０
            OUTSTR = OUTSTR & "," & """" & "J3077" & """" 'Ａ２６１
            OUTSTR = OUTSTR & "," & """" & "J3078" & """" 'Ａ２６２
            OUTSTR = OUTSTR & "," & """" & "J3079" & """" 'Ａ２６３
            OUTSTR = OUTSTR & "," & """" & "J3080" & """" 'Ａ２６４
            OUTSTR = OUTSTR & "," & """" & "J3081" & """" 'Ａ２６５
            OUTSTR = OUTSTR & "," & """" & "J3082" & """" 'Ａ２６６
            OUTSTR = OUTSTR & "," & """" & "J3083" & """" 'Ａ２６７
            OUTSTR = OUTSTR & "," & """" & "J3084" & """" 'Ａ２６８
            OUTSTR = OUTSTR & "," & """" & "J3085" & """" 'Ａ２６９
            OUTSTR = OUTSTR & "," & """" & "J3087" & """" 'Ａ２７０
            OUTSTR = OUTSTR & "," & """" & "J3088" & """" 'Ａ２７１
            OUTSTR = OUTSTR & "," & """" & "J3089" & """" 'Ａ２７２
            OUTSTR = OUTSTR & "," & """" & "J3090" & """" 'Ａ２７３
            OUTSTR = OUTSTR & "," & """" & "J3091" & """" 'Ａ２７４
            OUTSTR = OUTSTR & "," & """" & "J3092" & """" 'Ａ２７５
            OUTSTR = OUTSTR & "," & """" & "J3093" & """" 'Ａ２７６
            OUTSTR = OUTSTR & "," & """" & "J3094" & """" 'Ａ２７７
            OUTSTR = OUTSTR & "," & """" & "J3095" & """" 'Ａ２７８
            OUTSTR = OUTSTR & "," & """" & "J3097" & """" 'Ａ２７９
            OUTSTR = OUTSTR & "," & """" & "J3098" & """" 'Ａ２８０
            OUTSTR = OUTSTR & "," & """" & "J3099" & """" 'Ａ２８１
            ' The J35 lookup names stop at J3505 and resume at J3508, so this block has seven
            ' names rather than the eight of the J15 and J25 blocks; they fill A282 to A288.
            OUTSTR = OUTSTR & "," & """" & "J3501" & """" 'Ａ２８２
            OUTSTR = OUTSTR & "," & """" & "J3502" & """" 'Ａ２８３
            OUTSTR = OUTSTR & "," & """" & "J3503" & """" 'Ａ２８４
            OUTSTR = OUTSTR & "," & """" & "J3504" & """" 'Ａ２８５
            OUTSTR = OUTSTR & "," & """" & "J3505" & """" 'Ａ２８６
            OUTSTR = OUTSTR & "," & """" & "J3508" & """" 'Ａ２８７
            OUTSTR = OUTSTR & "," & """" & "J3509" & """" 'Ａ２８８
            ' J40 mirrors J30 for tb4, again without any name ending in 6, and covers A289 to
            ' A369.
            OUTSTR = OUTSTR & "," & """" & "J4010" & """" 'Ａ２８９
            OUTSTR = OUTSTR & "," & """" & "J4011" & """" 'Ａ２９０
            OUTSTR = OUTSTR & "," & """" & "J4012" & """" 'Ａ２９１
            OUTSTR = OUTSTR & "," & """" & "J4013" & """" 'Ａ２９２
            OUTSTR = OUTSTR & "," & """" & "J4014" & """" 'Ａ２９３
            OUTSTR = OUTSTR & "," & """" & "J4015" & """" 'Ａ２９４
            OUTSTR = OUTSTR & "," & """" & "J4017" & """" 'Ａ２９５
            OUTSTR = OUTSTR & "," & """" & "J4018" & """" 'Ａ２９６
            OUTSTR = OUTSTR & "," & """" & "J4019" & """" 'Ａ２９７
            OUTSTR = OUTSTR & "," & """" & "J4020" & """" 'Ａ２９８
            OUTSTR = OUTSTR & "," & """" & "J4021" & """" 'Ａ２９９
            OUTSTR = OUTSTR & "," & """" & "J4022" & """" 'Ａ３００
            OUTSTR = OUTSTR & "," & """" & "J4023" & """" 'Ａ３０１
            OUTSTR = OUTSTR & "," & """" & "J4024" & """" 'Ａ３０２
            OUTSTR = OUTSTR & "," & """" & "J4025" & """" 'Ａ３０３
            OUTSTR = OUTSTR & "," & """" & "J4027" & """" 'Ａ３０４
            OUTSTR = OUTSTR & "," & """" & "J4028" & """" 'Ａ３０５
            OUTSTR = OUTSTR & "," & """" & "J4029" & """" 'Ａ３０６
            OUTSTR = OUTSTR & "," & """" & "J4030" & """" 'Ａ３０７
            OUTSTR = OUTSTR & "," & """" & "J4031" & """" 'Ａ３０８
            OUTSTR = OUTSTR & "," & """" & "J4032" & """" 'Ａ３０９
            OUTSTR = OUTSTR & "," & """" & "J4033" & """" 'Ａ３１０
            OUTSTR = OUTSTR & "," & """" & "J4034" & """" 'Ａ３１１
            OUTSTR = OUTSTR & "," & """" & "J4035" & """" 'Ａ３１２
            OUTSTR = OUTSTR & "," & """" & "J4037" & """" 'Ａ３１３
            OUTSTR = OUTSTR & "," & """" & "J4038" & """" 'Ａ３１４
            OUTSTR = OUTSTR & "," & """" & "J4039" & """" 'Ａ３１５
            OUTSTR = OUTSTR & "," & """" & "J4040" & """" 'Ａ３１６
            OUTSTR = OUTSTR & "," & """" & "J4041" & """" 'Ａ３１７
            OUTSTR = OUTSTR & "," & """" & "J4042" & """" 'Ａ３１８
            OUTSTR = OUTSTR & "," & """" & "J4043" & """" 'Ａ３１９
            OUTSTR = OUTSTR & "," & """" & "J4044" & """" 'Ａ３２０
            OUTSTR = OUTSTR & "," & """" & "J4045" & """" 'Ａ３２１
            OUTSTR = OUTSTR & "," & """" & "J4047" & """" 'Ａ３２２
            OUTSTR = OUTSTR & "," & """" & "J4048" & """" 'Ａ３２３
            OUTSTR = OUTSTR & "," & """" & "J4049" & """" 'Ａ３２４
            OUTSTR = OUTSTR & "," & """" & "J4050" & """" 'Ａ３２５
            OUTSTR = OUTSTR & "," & """" & "J4051" & """" 'Ａ３２６
            OUTSTR = OUTSTR & "," & """" & "J4052" & """" 'Ａ３２７
            OUTSTR = OUTSTR & "," & """" & "J4053" & """" 'Ａ３２８
            OUTSTR = OUTSTR & "," & """" & "J4054" & """" 'Ａ３２９
            OUTSTR = OUTSTR & "," & """" & "J4055" & """" 'Ａ３３０
            OUTSTR = OUTSTR & "," & """" & "J4057" & """" 'Ａ３３１
            OUTSTR = OUTSTR & "," & """" & "J4058" & """" 'Ａ３３２
            OUTSTR = OUTSTR & "," & """" & "J4059" & """" 'Ａ３３３
            OUTSTR = OUTSTR & "," & """" & "J4060" & """" 'Ａ３３４
            OUTSTR = OUTSTR & "," & """" & "J4061" & """" 'Ａ３３５
            OUTSTR = OUTSTR & "," & """" & "J4062" & """" 'Ａ３３６
            OUTSTR = OUTSTR & "," & """" & "J4063" & """" 'Ａ３３７
            OUTSTR = OUTSTR & "," & """" & "J4064" & """" 'Ａ３３８
            OUTSTR = OUTSTR & "," & """" & "J4065" & """" 'Ａ３３９
            OUTSTR = OUTSTR & "," & """" & "J4067" & """" 'Ａ３４０
            OUTSTR = OUTSTR & "," & """" & "J4068" & """" 'Ａ３４１
            OUTSTR = OUTSTR & "," & """" & "J4069" & """" 'Ａ３４２
            OUTSTR = OUTSTR & "," & """" & "J4070" & """" 'Ａ３４３
            OUTSTR = OUTSTR & "," & """" & "J4071" & """" 'Ａ３４４
            OUTSTR = OUTSTR & "," & """" & "J4072" & """" 'Ａ３４５
            OUTSTR = OUTSTR & "," & """" & "J4073" & """" 'Ａ３４６
            OUTSTR = OUTSTR & "," & """" & "J4074" & """" 'Ａ３４７
            OUTSTR = OUTSTR & "," & """" & "J4075" & """" 'Ａ３４８
            OUTSTR = OUTSTR & "," & """" & "J4077" & """" 'Ａ３４９
            OUTSTR = OUTSTR & "," & """" & "J4078" & """" 'Ａ３５０
            OUTSTR = OUTSTR & "," & """" & "J4079" & """" 'Ａ３５１
            OUTSTR = OUTSTR & "," & """" & "J4080" & """" 'Ａ３５２
            OUTSTR = OUTSTR & "," & """" & "J4081" & """" 'Ａ３５３
            OUTSTR = OUTSTR & "," & """" & "J4082" & """" 'Ａ３５４
            OUTSTR = OUTSTR & "," & """" & "J4083" & """" 'Ａ３５５
            OUTSTR = OUTSTR & "," & """" & "J4084" & """" 'Ａ３５６
            OUTSTR = OUTSTR & "," & """" & "J4085" & """" 'Ａ３５７
            OUTSTR = OUTSTR & "," & """" & "J4087" & """" 'Ａ３５８
            OUTSTR = OUTSTR & "," & """" & "J4088" & """" 'Ａ３５９
            OUTSTR = OUTSTR & "," & """" & "J4089" & """" 'Ａ３６０
            OUTSTR = OUTSTR & "," & """" & "J4090" & """" 'Ａ３６１
            OUTSTR = OUTSTR & "," & """" & "J4091" & """" 'Ａ３６２
            OUTSTR = OUTSTR & "," & """" & "J4092" & """" 'Ａ３６３
            OUTSTR = OUTSTR & "," & """" & "J4093" & """" 'Ａ３６４
            OUTSTR = OUTSTR & "," & """" & "J4094" & """" 'Ａ３６５
            OUTSTR = OUTSTR & "," & """" & "J4095" & """" 'Ａ３６６
            OUTSTR = OUTSTR & "," & """" & "J4097" & """" 'Ａ３６７
            OUTSTR = OUTSTR & "," & """" & "J4098" & """" 'Ａ３６８
            OUTSTR = OUTSTR & "," & """" & "J4099" & """" 'Ａ３６９
            ' The last seven names, J4501 to J4505, J4508 and J4509, end the header at A376 and
            ' match the last seven lookups in the row code.
            OUTSTR = OUTSTR & "," & """" & "J4501" & """" 'Ａ３７０
            OUTSTR = OUTSTR & "," & """" & "J4502" & """" 'Ａ３７１
            OUTSTR = OUTSTR & "," & """" & "J4503" & """" 'Ａ３７２
            OUTSTR = OUTSTR & "," & """" & "J4504" & """" 'Ａ３７３
            OUTSTR = OUTSTR & "," & """" & "J4505" & """" 'Ａ３７４
            OUTSTR = OUTSTR & "," & """" & "J4508" & """" 'Ａ３７５
            OUTSTR = OUTSTR & "," & """" & "J4509" & """" 'Ａ３７６

            ' The header is written before the query runs, and it is written directly, without
            ' CNM_CUT. If the query then returns no rows, the file holds only this line until the
            ' Finally block deletes it.
            cfile1.WriteLine(OUTSTR)


            ' Runs the joined SELECT through DBJ.ExecuteSql2 and keeps the returned OdbcDataReader
            ' open for the whole loop. The Refer and Refer2 calls inside the loop are made while
            ' this reader is still positioned on the current row, and their conditions are built
            ' from that row's values.
            RS1 = DBJ.ExecuteSql2(SQL, -1)
            ' When the result is empty, the loop is skipped, NIJSCNT stays zero, and the Finally
            ' block deletes the header-only file.
            If RS1.HasRows Then
                ' Each Read advances to the next joined row in the NENDO, HCD order set by the
                ' ORDER BY, and each completed iteration writes one CSV line. A row whose
                ' formatting or lookup throws ends the whole export, so later rows are not
                ' written.
                While RS1.Read

                    OUTSTR = "" 'データ設定

                    ' A1 passes the raw NENDO value and the format ggJJ年度 to GetWareki2 and wraps
                    ' the result in double quotes. Unlike the text fields below, the result is not
                    ' passed through Replace, so any quote inside it is written as it is.
                    OUTSTR = OUTSTR & """" & GetWareki2(RS1("tb1_NENDO"), "ggJJ年度") & """"   'Ａ１
                    ' A2 turns HCD into a number with Val and formats it with at least three
                    ' digits, unquoted. For example, an HCD of 7 gives 007, 42 gives 042 and 1234
                    ' stays 1234. Because Val reads only the leading numeric part, text such as
                    ' 12A gives 012.
                    OUTSTR = OUTSTR & "," & Val(RS1("tb1_HCD")).ToString("000")                 'Ａ２
                    ' A3 calls Refer twice with the same arguments, once to test for an empty
                    ' result and once to produce it, so each row costs two insurer-name lookups.
                    ' TCD and HCD are placed into the condition text bare, without quotes. A
                    ' non-empty name has each embedded quote doubled and is wrapped in quotes, so
                    ' A"B becomes "A""B"; an empty result leaves the field empty, with no quotes.
                    OUTSTR = OUTSTR & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")), """", """""") & """", "")                  'Ａ３

                    ' A4 takes J0151 from JISY08F32C for the row's keys, with NENDO inserted as a
                    ' quoted literal and TCD and HCD bare. The value is multiplied by 100000000,
                    ' cut to its integer part with Fix and divided back, which truncates toward
                    ' zero at eight decimal places: 1.234567891 becomes 123456789.1, then
                    ' 123456789, then 1.23456789. A lookup result that Decimal.Parse cannot read
                    ' as a number throws and aborts the export.
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(Refer2("JISY08F32C", "J0151", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000") 'Ａ4
                    ' Position 0 of each group is written as quoted text. IsDBNull is checked
                    ' first, so a database NULL becomes an empty field without reaching the
                    ' comparison with an empty string. A non-empty value has each double quote
                    ' doubled and is wrapped in quotes, so ab"c becomes "ab""c". The If operator
                    ' evaluates only the branch it picks, so Replace never receives a NULL.
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb1_J101001")), "", If(RS1("tb1_J101001") <> "", """" & Replace(RS1("tb1_J101001"), """", """""") & """", "")) 'Ａ5
                    ' Positions 1 to 6, and 8 and 9 below, are appended as the reader returns
                    ' them. The late-bound & operator converts them to text, with no quoting,
                    ' escaping or NULL test, so their text form is whatever that conversion gives
                    ' for the column's database type.
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101101") 'Ａ6
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101201") 'Ａ7
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101301") 'Ａ8
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101401") 'Ａ9
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101501") 'Ａ10
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101601") 'Ａ11
                    ' Position 7 is parsed as a Decimal and truncated toward zero to four places:
                    ' it is scaled by 10000, cut with Fix and scaled back, then printed with
                    ' exactly four decimals. For example, 12.34567 gives 123456.7, then 123456,
                    ' then 12.3456; 5 prints as 5.0000 and -1.23459 as -1.2345. Both the parse and
                    ' the print follow the current culture's number format.
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb1_J101701")) * 10000) / 10000).ToString("0.0000") 'Ａ12
                    ' Positions 8 and 9 close the group as plain values; the next field starts the
                    ' following group at its position 0.
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101801") 'Ａ13
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101901") 'Ａ14
                    ' Group 2 of tb1 repeats the ten-field pattern for A15 to A24: quoted text at
                    ' position 0, raw positions 1 to 6, truncated position 7, raw positions 8 and
                    ' 9. Each later group shifts by ten fields, so group g starts at A5 + 10 × (g
                    ' − 1), and group 9 starts at A85.
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb1_J101002")), "", If(RS1("tb1_J101002") <> "", """" & Replace(RS1("tb1_J101002"), """", """""") & """", "")) 'Ａ15
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101102") 'Ａ16
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101202") 'Ａ17
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101302") 'Ａ18
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101402") 'Ａ19
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101502") 'Ａ20
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101602") 'Ａ21
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb1_J101702")) * 10000) / 10000).ToString("0.0000") 'Ａ22
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101802") 'Ａ23
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101902") 'Ａ24
                    ' Group 3 occupies A25 to A34 under headers J1030 to J1039. By the same
                    ' header-to-column rule, A32 (J1037) is the truncated J101703.
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb1_J101003")), "", If(RS1("tb1_J101003") <> "", """" & Replace(RS1("tb1_J101003"), """", """""") & """", "")) 'Ａ25
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101103") 'Ａ26
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101203") 'Ａ27
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101303") 'Ａ28
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101403") 'Ａ29
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101503") 'Ａ30
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101603") 'Ａ31
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb1_J101703")) * 10000) / 10000).ToString("0.0000") 'Ａ32
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101803") 'Ａ33
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101903") 'Ａ34
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb1_J101004")), "", If(RS1("tb1_J101004") <> "", """" & Replace(RS1("tb1_J101004"), """", """""") & """", "")) 'Ａ35
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101104") 'Ａ36
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101204") 'Ａ37
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101304") 'Ａ38
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101404") 'Ａ39
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101504") 'Ａ40
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101604") 'Ａ41
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb1_J101704")) * 10000) / 10000).ToString("0.0000") 'Ａ42
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101804") 'Ａ43
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101904") 'Ａ44
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb1_J101005")), "", If(RS1("tb1_J101005") <> "", """" & Replace(RS1("tb1_J101005"), """", """""") & """", "")) 'Ａ45
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101105") 'Ａ46
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101205") 'Ａ47
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101305") 'Ａ48
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101405") 'Ａ49
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101505") 'Ａ50
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101605") 'Ａ51
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb1_J101705")) * 10000) / 10000).ToString("0.0000") 'Ａ52
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101805") 'Ａ53
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101905") 'Ａ54
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb1_J101006")), "", If(RS1("tb1_J101006") <> "", """" & Replace(RS1("tb1_J101006"), """", """""") & """", "")) 'Ａ55
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101106") 'Ａ56
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101206") 'Ａ57
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101306") 'Ａ58
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101406") 'Ａ59
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101506") 'Ａ60
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101606") 'Ａ61
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb1_J101706")) * 10000) / 10000).ToString("0.0000") 'Ａ62
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101806") 'Ａ63
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101906") 'Ａ64
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb1_J101007")), "", If(RS1("tb1_J101007") <> "", """" & Replace(RS1("tb1_J101007"), """", """""") & """", "")) 'Ａ65
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101107") 'Ａ66
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101207") 'Ａ67
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101307") 'Ａ68
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101407") 'Ａ69
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101507") 'Ａ70
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101607") 'Ａ71
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb1_J101707")) * 10000) / 10000).ToString("0.0000") 'Ａ72
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101807") 'Ａ73
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101907") 'Ａ74
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb1_J101008")), "", If(RS1("tb1_J101008") <> "", """" & Replace(RS1("tb1_J101008"), """", """""") & """", "")) 'Ａ75
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101108") 'Ａ76
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101208") 'Ａ77
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101308") 'Ａ78
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101408") 'Ａ79
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101508") 'Ａ80
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101608") 'Ａ81
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb1_J101708")) * 10000) / 10000).ToString("0.0000") 'Ａ82
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101808") 'Ａ83
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101908") 'Ａ84
                    ' Group 9 is the last tb1 group and ends at A94. The fields after it come from
                    ' lookups, not from the reader.
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb1_J101009")), "", If(RS1("tb1_J101009") <> "", """" & Replace(RS1("tb1_J101009"), """", """""") & """", "")) 'Ａ85
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101109") 'Ａ86
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101209") 'Ａ87
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101309") 'Ａ88
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101409") 'Ａ89
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101509") 'Ａ90
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101609") 'Ａ91
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb1_J101709")) * 10000) / 10000).ToString("0.0000") 'Ａ92
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101809") 'Ａ93
                    OUTSTR = OUTSTR & "," & RS1("tb1_J101909") 'Ａ94
                    ' A95 to A102 each call Refer2 on JISY08F32C with one column name and the same
                    ' condition built from the row's NENDO, TCD and HCD, so these eight values
                    ' cost eight separate lookups per row. The results are appended as returned,
                    ' with neither quoting nor the decimal truncation applied to A4.
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J1501", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ95
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J1502", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ96
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J1503", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ97
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J1504", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ98
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J1505", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ99
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J1506", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ100
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J1508", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ101
                    ' J1509 fills A102, the last lookup of the tb1 section; J1507 has no field.
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J1509", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ102
                    'Insert Start 2021/11/04
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb2_J201001")), "", If(RS1("tb2_J201001") <> "", """" & Replace(RS1("tb2_J201001"), """", """""") & """", "")) 'Ａ103
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201101") 'Ａ104
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201201") 'Ａ105
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201301") 'Ａ106
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201401") 'Ａ107
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201501") 'Ａ108
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201601") 'Ａ109
                    ' As in tb1, position 7 of each tb2 group (J20170g) is the only tb2 field
                    ' passed through Decimal.Parse, so a value there that cannot be parsed stops
                    ' the export.
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb2_J201701")) * 10000) / 10000).ToString("0.0000") 'Ａ110
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201801") 'Ａ111
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201901") 'Ａ112
                    ' tb2 group 2 starts at A113, ten fields after A103, with its text column
                    ' J201002 under header J2020.
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb2_J201002")), "", If(RS1("tb2_J201002") <> "", """" & Replace(RS1("tb2_J201002"), """", """""") & """", "")) 'Ａ113
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201102") 'Ａ114
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201202") 'Ａ115
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201302") 'Ａ116
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201402") 'Ａ117
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201502") 'Ａ118
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201602") 'Ａ119
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb2_J201702")) * 10000) / 10000).ToString("0.0000") 'Ａ120
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201802") 'Ａ121
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201902") 'Ａ122
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb2_J201003")), "", If(RS1("tb2_J201003") <> "", """" & Replace(RS1("tb2_J201003"), """", """""") & """", "")) 'Ａ123
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201103") 'Ａ124
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201203") 'Ａ125
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201303") 'Ａ126
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201403") 'Ａ127
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201503") 'Ａ128
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201603") 'Ａ129
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb2_J201703")) * 10000) / 10000).ToString("0.0000") 'Ａ130
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201803") 'Ａ131
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201903") 'Ａ132
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb2_J201004")), "", If(RS1("tb2_J201004") <> "", """" & Replace(RS1("tb2_J201004"), """", """""") & """", "")) 'Ａ133
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201104") 'Ａ134
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201204") 'Ａ135
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201304") 'Ａ136
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201404") 'Ａ137
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201504") 'Ａ138
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201604") 'Ａ139
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb2_J201704")) * 10000) / 10000).ToString("0.0000") 'Ａ140
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201804") 'Ａ141
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201904") 'Ａ142
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb2_J201005")), "", If(RS1("tb2_J201005") <> "", """" & Replace(RS1("tb2_J201005"), """", """""") & """", "")) 'Ａ143
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201105") 'Ａ144
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201205") 'Ａ145
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201305") 'Ａ146
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201405") 'Ａ147
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201505") 'Ａ148
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201605") 'Ａ149
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb2_J201705")) * 10000) / 10000).ToString("0.0000") 'Ａ150
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201805") 'Ａ151
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201905") 'Ａ152
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb2_J201006")), "", If(RS1("tb2_J201006") <> "", """" & Replace(RS1("tb2_J201006"), """", """""") & """", "")) 'Ａ153
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201106") 'Ａ154
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201206") 'Ａ155
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201306") 'Ａ156
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201406") 'Ａ157
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201506") 'Ａ158
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201606") 'Ａ159
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb2_J201706")) * 10000) / 10000).ToString("0.0000") 'Ａ160
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201806") 'Ａ161
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201906") 'Ａ162
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb2_J201007")), "", If(RS1("tb2_J201007") <> "", """" & Replace(RS1("tb2_J201007"), """", """""") & """", "")) 'Ａ163
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201107") 'Ａ164
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201207") 'Ａ165
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201307") 'Ａ166
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201407") 'Ａ167
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201507") 'Ａ168
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201607") 'Ａ169
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb2_J201707")) * 10000) / 10000).ToString("0.0000") 'Ａ170
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201807") 'Ａ171
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201907") 'Ａ172
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb2_J201008")), "", If(RS1("tb2_J201008") <> "", """" & Replace(RS1("tb2_J201008"), """", """""") & """", "")) 'Ａ173
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201108") 'Ａ174
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201208") 'Ａ175
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201308") 'Ａ176
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201408") 'Ａ177
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201508") 'Ａ178
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201608") 'Ａ179
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb2_J201708")) * 10000) / 10000).ToString("0.0000") 'Ａ180
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201808") 'Ａ181
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201908") 'Ａ182
                    ' tb2 group 9 spans A183 to A192, the last reader fields before the J25
                    ' lookups.
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb2_J201009")), "", If(RS1("tb2_J201009") <> "", """" & Replace(RS1("tb2_J201009"), """", """""") & """", "")) 'Ａ183
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201109") 'Ａ184
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201209") 'Ａ185
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201309") 'Ａ186
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201409") 'Ａ187
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201509") 'Ａ188
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201609") 'Ａ189
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb2_J201709")) * 10000) / 10000).ToString("0.0000") 'Ａ190
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201809") 'Ａ191
                    OUTSTR = OUTSTR & "," & RS1("tb2_J201909") 'Ａ192
                    ' A193 to A200 are the eight J25 lookups against JISY08F32C, keyed by tb1's
                    ' NENDO, TCD and HCD in the same way as the J15 block.
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J2501", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ193
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J2502", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ194
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J2503", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ195
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J2504", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ196
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J2505", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ197
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J2506", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ198
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J2508", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ199
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J2509", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ200
                    'Insert End 2021/11/04
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb3_J301001")), "", If(RS1("tb3_J301001") <> "", """" & Replace(RS1("tb3_J301001"), """", """""") & """", "")) 'Ａ201
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301101") 'Ａ202
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301201") 'Ａ203
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301301") 'Ａ204
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301401") 'Ａ205
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301501") 'Ａ206
                    ' Position 7 follows position 5 directly here. Inserting a position 6 field
                    ' would shift every later field by one, and the header would need a matching
                    ' new name at the same place.
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb3_J301701")) * 10000) / 10000).ToString("0.0000") 'Ａ207
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301801") 'Ａ208
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301901") 'Ａ209
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb3_J301002")), "", If(RS1("tb3_J301002") <> "", """" & Replace(RS1("tb3_J301002"), """", """""") & """", "")) 'Ａ210
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301102") 'Ａ211
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301202") 'Ａ212
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301302") 'Ａ213
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301402") 'Ａ214
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301502") 'Ａ215
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb3_J301702")) * 10000) / 10000).ToString("0.0000") 'Ａ216
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301802") 'Ａ217
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301902") 'Ａ218
                    ' tb3 group 3 starts at A219 (201 + 9 × 2), matching header J3030 at the same
                    ' position.
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb3_J301003")), "", If(RS1("tb3_J301003") <> "", """" & Replace(RS1("tb3_J301003"), """", """""") & """", "")) 'Ａ219
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301103") 'Ａ220
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301203") 'Ａ221
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301303") 'Ａ222
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301403") 'Ａ223
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301503") 'Ａ224
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb3_J301703")) * 10000) / 10000).ToString("0.0000") 'Ａ225
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301803") 'Ａ226
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301903") 'Ａ227
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb3_J301004")), "", If(RS1("tb3_J301004") <> "", """" & Replace(RS1("tb3_J301004"), """", """""") & """", "")) 'Ａ228
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301104") 'Ａ229
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301204") 'Ａ230
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301304") 'Ａ231
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301404") 'Ａ232
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301504") 'Ａ233
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb3_J301704")) * 10000) / 10000).ToString("0.0000") 'Ａ234
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301804") 'Ａ235
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301904") 'Ａ236
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb3_J301005")), "", If(RS1("tb3_J301005") <> "", """" & Replace(RS1("tb3_J301005"), """", """""") & """", "")) 'Ａ237
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301105") 'Ａ238
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301205") 'Ａ239
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301305") 'Ａ240
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301405") 'Ａ241
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301505") 'Ａ242
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb3_J301705")) * 10000) / 10000).ToString("0.0000") 'Ａ243
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301805") 'Ａ244
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301905") 'Ａ245
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb3_J301006")), "", If(RS1("tb3_J301006") <> "", """" & Replace(RS1("tb3_J301006"), """", """""") & """", "")) 'Ａ246
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301106") 'Ａ247
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301206") 'Ａ248
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301306") 'Ａ249
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301406") 'Ａ250
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301506") 'Ａ251
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb3_J301706")) * 10000) / 10000).ToString("0.0000") 'Ａ252
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301806") 'Ａ253
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301906") 'Ａ254
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb3_J301007")), "", If(RS1("tb3_J301007") <> "", """" & Replace(RS1("tb3_J301007"), """", """""") & """", "")) 'Ａ255
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301107") 'Ａ256
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301207") 'Ａ257
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301307") 'Ａ258
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301407") 'Ａ259
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301507") 'Ａ260
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb3_J301707")) * 10000) / 10000).ToString("0.0000") 'Ａ261
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301807") 'Ａ262
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301907") 'Ａ263
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb3_J301008")), "", If(RS1("tb3_J301008") <> "", """" & Replace(RS1("tb3_J301008"), """", """""") & """", "")) 'Ａ264
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301108") 'Ａ265
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301208") 'Ａ266
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301308") 'Ａ267
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301408") 'Ａ268
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301508") 'Ａ269
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb3_J301708")) * 10000) / 10000).ToString("0.0000") 'Ａ270
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301808") 'Ａ271
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301908") 'Ａ272
                    ' tb3 group 9 fills A273 to A281 and ends the tb3 grid; header J3099 labels
                    ' its position 9 field J301909.
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb3_J301009")), "", If(RS1("tb3_J301009") <> "", """" & Replace(RS1("tb3_J301009"), """", """""") & """", "")) 'Ａ273
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301109") 'Ａ274
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301209") 'Ａ275
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301309") 'Ａ276
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301409") 'Ａ277
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301509") 'Ａ278
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb3_J301709")) * 10000) / 10000).ToString("0.0000") 'Ａ279
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301809") 'Ａ280
                    OUTSTR = OUTSTR & "," & RS1("tb3_J301909") 'Ａ281
                    ' Only seven JISY08F32C lookups follow tb3, for A282 to A288, because the J35
                    ' set has no J3506 or J3507.
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J3501", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ282
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J3502", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ283
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J3503", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ284
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J3504", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ285
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J3505", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ286
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J3508", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ287
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J3509", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ288
                    ' The tb4 block uses the same nine-field groups as tb3, over the tb4 aliases,
                    ' for A289 to A369, with group g starting at A289 + 9 × (g − 1).
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb4_J401001")), "", If(RS1("tb4_J401001") <> "", """" & Replace(RS1("tb4_J401001"), """", """""") & """", "")) 'Ａ289
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401101") 'Ａ290
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401201") 'Ａ291
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401301") 'Ａ292
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401401") 'Ａ293
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401501") 'Ａ294
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb4_J401701")) * 10000) / 10000).ToString("0.0000") 'Ａ295
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401801") 'Ａ296
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401901") 'Ａ297
                    ' tb4 group 2 starts at A298, nine fields after A289, under header J4020.
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb4_J401002")), "", If(RS1("tb4_J401002") <> "", """" & Replace(RS1("tb4_J401002"), """", """""") & """", "")) 'Ａ298
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401102") 'Ａ299
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401202") 'Ａ300
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401302") 'Ａ301
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401402") 'Ａ302
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401502") 'Ａ303
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb4_J401702")) * 10000) / 10000).ToString("0.0000") 'Ａ304
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401802") 'Ａ305
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401902") 'Ａ306
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb4_J401003")), "", If(RS1("tb4_J401003") <> "", """" & Replace(RS1("tb4_J401003"), """", """""") & """", "")) 'Ａ307
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401103") 'Ａ308
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401203") 'Ａ309
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401303") 'Ａ310
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401403") 'Ａ311
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401503") 'Ａ312
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb4_J401703")) * 10000) / 10000).ToString("0.0000") 'Ａ313
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401803") 'Ａ314
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401903") 'Ａ315
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb4_J401004")), "", If(RS1("tb4_J401004") <> "", """" & Replace(RS1("tb4_J401004"), """", """""") & """", "")) 'Ａ316
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401104") 'Ａ317
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401204") 'Ａ318
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401304") 'Ａ319
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401404") 'Ａ320
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401504") 'Ａ321
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb4_J401704")) * 10000) / 10000).ToString("0.0000") 'Ａ322
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401804") 'Ａ323
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401904") 'Ａ324
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb4_J401005")), "", If(RS1("tb4_J401005") <> "", """" & Replace(RS1("tb4_J401005"), """", """""") & """", "")) 'Ａ325
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401105") 'Ａ326
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401205") 'Ａ327
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401305") 'Ａ328
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401405") 'Ａ329
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401505") 'Ａ330
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb4_J401705")) * 10000) / 10000).ToString("0.0000") 'Ａ331
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401805") 'Ａ332
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401905") 'Ａ333
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb4_J401006")), "", If(RS1("tb4_J401006") <> "", """" & Replace(RS1("tb4_J401006"), """", """""") & """", "")) 'Ａ334
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401106") 'Ａ335
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401206") 'Ａ336
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401306") 'Ａ337
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401406") 'Ａ338
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401506") 'Ａ339
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb4_J401706")) * 10000) / 10000).ToString("0.0000") 'Ａ340
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401806") 'Ａ341
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401906") 'Ａ342
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb4_J401007")), "", If(RS1("tb4_J401007") <> "", """" & Replace(RS1("tb4_J401007"), """", """""") & """", "")) 'Ａ343
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401107") 'Ａ344
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401207") 'Ａ345
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401307") 'Ａ346
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401407") 'Ａ347
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401507") 'Ａ348
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb4_J401707")) * 10000) / 10000).ToString("0.0000") 'Ａ349
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401807") 'Ａ350
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401907") 'Ａ351
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb4_J401008")), "", If(RS1("tb4_J401008") <> "", """" & Replace(RS1("tb4_J401008"), """", """""") & """", "")) 'Ａ352
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401108") 'Ａ353
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401208") 'Ａ354
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401308") 'Ａ355
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401408") 'Ａ356
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401508") 'Ａ357
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb4_J401708")) * 10000) / 10000).ToString("0.0000") 'Ａ358
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401808") 'Ａ359
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401908") 'Ａ360
                    OUTSTR = OUTSTR & "," & If(IsDBNull(RS1("tb4_J401009")), "", If(RS1("tb4_J401009") <> "", """" & Replace(RS1("tb4_J401009"), """", """""") & """", "")) 'Ａ361
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401109") 'Ａ362
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401209") 'Ａ363
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401309") 'Ａ364
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401409") 'Ａ365
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401509") 'Ａ366
                    OUTSTR = OUTSTR & "," & (Fix(Decimal.Parse(RS1("tb4_J401709")) * 10000) / 10000).ToString("0.0000") 'Ａ367
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401809") 'Ａ368
                    OUTSTR = OUTSTR & "," & RS1("tb4_J401909") 'Ａ369
                    ' The final seven lookups fill A370 to A376. No separator follows A376, so
                    ' each data line ends without a trailing comma, like the header.
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J4501", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ370
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J4502", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ371
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J4503", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ372
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J4504", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ373
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J4505", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ374
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J4508", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ375
                    OUTSTR = OUTSTR & "," & Refer2("JISY08F32C", "J4509", "NENDO='" & RS1("tb1_NENDO") & "' AND " & "TCD" & "=" & RS1("tb1_TCD") & " AND " & "HCD" & "=" & RS1("tb1_HCD")) 'Ａ376

                    ' Data lines pass through CNM_CUT before writing, while the header does not,
                    ' so any change to CNM_CUT affects only the data lines. WriteLine ends each
                    ' line with the writer's NewLine sequence.
                    cfile1.WriteLine(CNM_CUT(OUTSTR))              'SHIFT JISに変換(3000)
                    ' The count rises only after a line has been handed to the writer, so it
                    ' equals the number of data lines written, even when a later row fails.
                    NIJSCNT += 1
                End While
            End If

            ' Closing here flushes the buffered text and releases this process's handle on the
            ' file before the Finally block runs, so a later File.Delete is not blocked by the
            ' writer.
            cfile1.Close()
            ' Cleared only after a successful Close, so the Finally block does not close the
            ' writer a second time.
            noDATA = False

        Catch ex As Exception
            ' Wraps any failure in a new Exception whose message starts with the function name and
            ' keeps the original as InnerException. The Finally block still runs before the new
            ' exception leaves. This covers parse failures in the truncated fields as well as
            ' errors raised by the query and the lookups.
            Throw New Exception("JY07033F1CV " & ex.Message, ex)

        Finally

            ' On the exception path the Try body never reached its own Close, so the writer is
            ' closed here before the row count is checked.
            If noDATA = True Then
                cfile1.Close()
            End If
            ' The file is kept only when at least one data line was written: with zero rows the
            ' header-only file is deleted, and with three rows it is kept and JISCNT grows by 3.
            ' The test uses only the row count, so after a failure that follows some rows the
            ' partly written file is kept and counted, while a failure before the first row
            ' removes it.
            If NIJSCNT = 0 And File.Exists(pPATH) Then
                ' This runs after the writer has been closed on either path. If the delete itself
                ' throws, that exception leaves the Finally block in place of any exception
                ' already on its way out.
                File.Delete(pPATH)
            Else
                ' JISCNT is kept outside this function and accumulates data-line counts across
                ' calls. This function adds to it only here, once the file's fate is decided.
                JISCNT += NIJSCNT
            End If
            ' Disposes the reader on both the normal and the exception path. RS1 is Nothing only
            ' when the failure came before ExecuteSql2 returned.
            If RS1 IsNot Nothing Then
                RS1.Dispose()
            End If

        End Try

        ' Reached only when the Try finished without an exception, so True here means the export
        ' ran, not that rows were found.
        JY07033F1CV = True 'データ有

        ' Returns the value just assigned; the number of lines written is visible through JISCNT,
        ' not through this result.
        Return JY07033F1CV

    End Function

End Class
