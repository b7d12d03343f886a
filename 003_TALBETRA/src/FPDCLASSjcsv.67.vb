' Exports the joined rows of four tables, JISYFINP1 to JISYFINP4, to a single CSV file encoded in
' Shift_JIS, with one line per joined row. JY07024F1CV first builds one SELECT statement and
' writes a fixed header of 376 labels. It then reads the rows through DBJ.ExecuteSql2 and builds
' each output line from the reader, from Refer calls on 保険者マスタ, and from Refer2 calls on
' JISY08F22E. Each of those calls is keyed by the same row's NENDO, TCD and HCD. Text fields are
' quoted with their inner quotes doubled, selected numeric fields are truncated to a fixed number
' of decimals, and all other fields are copied unchanged. If no data line is written the file is
' deleted; otherwise the line count is added to the shared JISCNT counter.
Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' Writes the CSV to pPATH and returns True when it finishes without an exception. Any failure
    ''' inside the Try reaches the caller as an exception whose message starts with the method name,
    ''' not as a False result. The order of the steps matters: the header is written first, then the
    ''' data lines, then the writer is closed, then the file is kept or deleted, and the reader is
    ''' disposed last.
    ''' </summary>
    Public Function JY07024F1CV(pPATH As String, pﾈﾝﾄﾞ As String,
            pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean 'JY07024F1.CSV O
        ' Holds the value returned at the end. It becomes True only after the Try block completes,
        ' because an exception rethrown by the Catch leaves the method before that assignment is
        ' reached.
        Dim exitCode As Boolean = False
        ' Starts as Nothing so the Finally block can tell whether DBJ.ExecuteSql2 ever returned a
        ' reader before it tries to dispose one. If the query call throws, the variable stays
        ' Nothing and disposal is skipped.
        Dim reader As Odbc.OdbcDataReader = Nothing
        ' Built up piece by piece into a single statement: 3 key columns followed by the four
        ' table blocks, then the FROM, JOIN and ORDER BY clauses.
        Dim strSQL As String = ""
        ' Reused buffer for every output line. It first holds the header, then each data line, and
        ' it is cleared at the top of every loop pass so that no field carries over from one row
        ' to the next.
        Dim strLine As String = ""
        ' True from the moment the StreamWriter exists until the Close on the normal path. The
        ' Finally block reads it so that it closes the writer only when an exception skipped that
        ' Close, which keeps the two closes from both running.
        Dim flg_OPEN As Boolean = False
        ' Counts the data lines written, not including the header. A count of zero makes the
        ' Finally block delete the output file; any positive count is added to JISCNT instead.
        Dim pRCDCNT As Integer = 0
        '1.共通項目
        strSQL = "SELECT "

        ' The three key columns are taken from tb1 only. Because the joins force tb2 to tb4 to
        ' hold equal values, tb1's copies serve as the keys for the year field, the insurer
        ' number, and every Refer and Refer2 condition built in the loop.
        strSQL += " tb1.TCD As tb1_TCD"
        strSQL += ",tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.HCD As tb1_HCD"
        ' tb1 contributes 90 columns. Each name is J101, then a digit from 0 to 9, then a
        ' two-digit group from 01 to 09. The loop reads each column back by its tb1_ alias, so
        ' renaming an alias here also means changing the matching reader(...) call. The digit
        ' decides how the field is written: digit 0 is quoted text, digit 7 is a number truncated
        ' to four decimals, and the other digits are copied raw.
        strSQL += ",tb1.J101001 As tb1_J101001"
        strSQL += ",tb1.J101101 As tb1_J101101"
        strSQL += ",tb1.J101201 As tb1_J101201"
        strSQL += ",tb1.J101301 As tb1_J101301"
        strSQL += ",tb1.J101401 As tb1_J101401"
        strSQL += ",tb1.J101501 As tb1_J101501"
        strSQL += ",tb1.J101601 As tb1_J101601"
        strSQL += ",tb1.J101701 As tb1_J101701"
        strSQL += ",tb1.J101801 As tb1_J101801"
        strSQL += ",tb1.J101901 As tb1_J101901"
        strSQL += ",tb1.J101002 As tb1_J101002"
        strSQL += ",tb1.J101102 As tb1_J101102"
        strSQL += ",tb1.J101202 As tb1_J101202"
        strSQL += ",tb1.J101302 As tb1_J101302"
        strSQL += ",tb1.J101402 As tb1_J101402"
        strSQL += ",tb1.J101502 As tb1_J101502"
        strSQL += ",tb1.J101602 As tb1_J101602"
        strSQL += ",tb1.J101702 As tb1_J101702"
        strSQL += ",tb1.J101802 As tb1_J101802"
        strSQL += ",tb1.J101902 As tb1_J101902"
        strSQL += ",tb1.J101003 As tb1_J101003"
        strSQL += ",tb1.J101103 As tb1_J101103"
        strSQL += ",tb1.J101203 As tb1_J101203"
        strSQL += ",tb1.J101303 As tb1_J101303"
        strSQL += ",tb1.J101403 As tb1_J101403"
        strSQL += ",tb1.J101503 As tb1_J101503"
        strSQL += ",tb1.J101603 As tb1_J101603"
        strSQL += ",tb1.J101703 As tb1_J101703"
        strSQL += ",tb1.J101803 As tb1_J101803"
        strSQL += ",tb1.J101903 As tb1_J101903"
        strSQL += ",tb1.J101004 As tb1_J101004"
        strSQL += ",tb1.J101104 As tb1_J101104"
        strSQL += ",tb1.J101204 As tb1_J101204"
        strSQL += ",tb1.J101304 As tb1_J101304"
        strSQL += ",tb1.J101404 As tb1_J101404"
        strSQL += ",tb1.J101504 As tb1_J101504"
        strSQL += ",tb1.J101604 As tb1_J101604"
        strSQL += ",tb1.J101704 As tb1_J101704"
        strSQL += ",tb1.J101804 As tb1_J101804"
        strSQL += ",tb1.J101904 As tb1_J101904"
        strSQL += ",tb1.J101005 As tb1_J101005"
        strSQL += ",tb1.J101105 As tb1_J101105"
        strSQL += ",tb1.J101205 As tb1_J101205"
        strSQL += ",tb1.J101305 As tb1_J101305"
        strSQL += ",tb1.J101405 As tb1_J101405"
        strSQL += ",tb1.J101505 As tb1_J101505"
        strSQL += ",tb1.J101605 As tb1_J101605"
        strSQL += ",tb1.J101705 As tb1_J101705"
        strSQL += ",tb1.J101805 As tb1_J101805"
        strSQL += ",tb1.J101905 As tb1_J101905"
        strSQL += ",tb1.J101006 As tb1_J101006"
        strSQL += ",tb1.J101106 As tb1_J101106"
        strSQL += ",tb1.J101206 As tb1_J101206"
        strSQL += ",tb1.J101306 As tb1_J101306"
        strSQL += ",tb1.J101406 As tb1_J101406"
        strSQL += ",tb1.J101506 As tb1_J101506"
        strSQL += ",tb1.J101606 As tb1_J101606"
        strSQL += ",tb1.J101706 As tb1_J101706"
        strSQL += ",tb1.J101806 As tb1_J101806"
        strSQL += ",tb1.J101906 As tb1_J101906"
        strSQL += ",tb1.J101007 As tb1_J101007"
        strSQL += ",tb1.J101107 As tb1_J101107"
        strSQL += ",tb1.J101207 As tb1_J101207"
        strSQL += ",tb1.J101307 As tb1_J101307"
        strSQL += ",tb1.J101407 As tb1_J101407"
        strSQL += ",tb1.J101507 As tb1_J101507"
        strSQL += ",tb1.J101607 As tb1_J101607"
        strSQL += ",tb1.J101707 As tb1_J101707"
        strSQL += ",tb1.J101807 As tb1_J101807"
        strSQL += ",tb1.J101907 As tb1_J101907"
        strSQL += ",tb1.J101008 As tb1_J101008"
        strSQL += ",tb1.J101108 As tb1_J101108"
        strSQL += ",tb1.J101208 As tb1_J101208"
        strSQL += ",tb1.J101308 As tb1_J101308"
        strSQL += ",tb1.J101408 As tb1_J101408"
        strSQL += ",tb1.J101508 As tb1_J101508"
        strSQL += ",tb1.J101608 As tb1_J101608"
        strSQL += ",tb1.J101708 As tb1_J101708"
        strSQL += ",tb1.J101808 As tb1_J101808"
        strSQL += ",tb1.J101908 As tb1_J101908"
        strSQL += ",tb1.J101009 As tb1_J101009"
        strSQL += ",tb1.J101109 As tb1_J101109"
        strSQL += ",tb1.J101209 As tb1_J101209"
        strSQL += ",tb1.J101309 As tb1_J101309"
        strSQL += ",tb1.J101409 As tb1_J101409"
        strSQL += ",tb1.J101509 As tb1_J101509"
        strSQL += ",tb1.J101609 As tb1_J101609"
        strSQL += ",tb1.J101709 As tb1_J101709"
        strSQL += ",tb1.J101809 As tb1_J101809"
        strSQL += ",tb1.J101909 As tb1_J101909"
        ' tb2 repeats tb1's layout under the J201 stem: 90 columns, ten digits in each of nine
        ' groups. They are listed group by group in the same order the loop writes them.
        strSQL += ",tb2.J201001 As tb2_J201001"
        strSQL += ",tb2.J201101 As tb2_J201101"
        strSQL += ",tb2.J201201 As tb2_J201201"
        strSQL += ",tb2.J201301 As tb2_J201301"
        strSQL += ",tb2.J201401 As tb2_J201401"
        strSQL += ",tb2.J201501 As tb2_J201501"
        strSQL += ",tb2.J201601 As tb2_J201601"
        strSQL += ",tb2.J201701 As tb2_J201701"
        strSQL += ",tb2.J201801 As tb2_J201801"
        strSQL += ",tb2.J201901 As tb2_J201901"
        strSQL += ",tb2.J201002 As tb2_J201002"
        strSQL += ",tb2.J201102 As tb2_J201102"
        strSQL += ",tb2.J201202 As tb2_J201202"
        strSQL += ",tb2.J201302 As tb2_J201302"
        strSQL += ",tb2.J201402 As tb2_J201402"
        strSQL += ",tb2.J201502 As tb2_J201502"
        strSQL += ",tb2.J201602 As tb2_J201602"
        strSQL += ",tb2.J201702 As tb2_J201702"
        strSQL += ",tb2.J201802 As tb2_J201802"
        strSQL += ",tb2.J201902 As tb2_J201902"
        strSQL += ",tb2.J201003 As tb2_J201003"
        strSQL += ",tb2.J201103 As tb2_J201103"
        strSQL += ",tb2.J201203 As tb2_J201203"
        strSQL += ",tb2.J201303 As tb2_J201303"
        strSQL += ",tb2.J201403 As tb2_J201403"
        strSQL += ",tb2.J201503 As tb2_J201503"
        strSQL += ",tb2.J201603 As tb2_J201603"
        strSQL += ",tb2.J201703 As tb2_J201703"
        strSQL += ",tb2.J201803 As tb2_J201803"
        strSQL += ",tb2.J201903 As tb2_J201903"
        strSQL += ",tb2.J201004 As tb2_J201004"
        strSQL += ",tb2.J201104 As tb2_J201104"
        strSQL += ",tb2.J201204 As tb2_J201204"
        strSQL += ",tb2.J201304 As tb2_J201304"
        strSQL += ",tb2.J201404 As tb2_J201404"
        strSQL += ",tb2.J201504 As tb2_J201504"
        strSQL += ",tb2.J201604 As tb2_J201604"
        strSQL += ",tb2.J201704 As tb2_J201704"
        strSQL += ",tb2.J201804 As tb2_J201804"
        strSQL += ",tb2.J201904 As tb2_J201904"
        strSQL += ",tb2.J201005 As tb2_J201005"
        strSQL += ",tb2.J201105 As tb2_J201105"
        strSQL += ",tb2.J201205 As tb2_J201205"
        strSQL += ",tb2.J201305 As tb2_J201305"
        strSQL += ",tb2.J201405 As tb2_J201405"
        strSQL += ",tb2.J201505 As tb2_J201505"
        strSQL += ",tb2.J201605 As tb2_J201605"
        strSQL += ",tb2.J201705 As tb2_J201705"
        strSQL += ",tb2.J201805 As tb2_J201805"
        strSQL += ",tb2.J201905 As tb2_J201905"
        strSQL += ",tb2.J201006 As tb2_J201006"
        strSQL += ",tb2.J201106 As tb2_J201106"
        strSQL += ",tb2.J201206 As tb2_J201206"
        strSQL += ",tb2.J201306 As tb2_J201306"
        strSQL += ",tb2.J201406 As tb2_J201406"
        strSQL += ",tb2.J201506 As tb2_J201506"
        strSQL += ",tb2.J201606 As tb2_J201606"
        strSQL += ",tb2.J201706 As tb2_J201706"
        strSQL += ",tb2.J201806 As tb2_J201806"
        strSQL += ",tb2.J201906 As tb2_J201906"
        strSQL += ",tb2.J201007 As tb2_J201007"
        strSQL += ",tb2.J201107 As tb2_J201107"
        strSQL += ",tb2.J201207 As tb2_J201207"
        strSQL += ",tb2.J201307 As tb2_J201307"
        strSQL += ",tb2.J201407 As tb2_J201407"
        strSQL += ",tb2.J201507 As tb2_J201507"
        strSQL += ",tb2.J201607 As tb2_J201607"
        strSQL += ",tb2.J201707 As tb2_J201707"
        strSQL += ",tb2.J201807 As tb2_J201807"
        strSQL += ",tb2.J201907 As tb2_J201907"
        strSQL += ",tb2.J201008 As tb2_J201008"
        strSQL += ",tb2.J201108 As tb2_J201108"
        strSQL += ",tb2.J201208 As tb2_J201208"
        strSQL += ",tb2.J201308 As tb2_J201308"
        strSQL += ",tb2.J201408 As tb2_J201408"
        strSQL += ",tb2.J201508 As tb2_J201508"
        strSQL += ",tb2.J201608 As tb2_J201608"
        strSQL += ",tb2.J201708 As tb2_J201708"
        strSQL += ",tb2.J201808 As tb2_J201808"
        strSQL += ",tb2.J201908 As tb2_J201908"
        strSQL += ",tb2.J201009 As tb2_J201009"
        strSQL += ",tb2.J201109 As tb2_J201109"
        strSQL += ",tb2.J201209 As tb2_J201209"
        strSQL += ",tb2.J201309 As tb2_J201309"
        strSQL += ",tb2.J201409 As tb2_J201409"
        strSQL += ",tb2.J201509 As tb2_J201509"
        strSQL += ",tb2.J201609 As tb2_J201609"
        strSQL += ",tb2.J201709 As tb2_J201709"
        strSQL += ",tb2.J201809 As tb2_J201809"
        strSQL += ",tb2.J201909 As tb2_J201909"
        ' tb3 has no digit-6 column, so each of its groups holds nine columns and the table adds
        ' 81 in total. The header and the loop skip the same position, which keeps labels and
        ' values aligned.
        strSQL += ",tb3.J301001 As tb3_J301001"
        strSQL += ",tb3.J301101 As tb3_J301101"
        strSQL += ",tb3.J301201 As tb3_J301201"
        strSQL += ",tb3.J301301 As tb3_J301301"
        strSQL += ",tb3.J301401 As tb3_J301401"
        strSQL += ",tb3.J301501 As tb3_J301501"
        strSQL += ",tb3.J301701 As tb3_J301701"
        strSQL += ",tb3.J301801 As tb3_J301801"
        strSQL += ",tb3.J301901 As tb3_J301901"
        strSQL += ",tb3.J301002 As tb3_J301002"
        strSQL += ",tb3.J301102 As tb3_J301102"
        strSQL += ",tb3.J301202 As tb3_J301202"
        strSQL += ",tb3.J301302 As tb3_J301302"
        strSQL += ",tb3.J301402 As tb3_J301402"
        strSQL += ",tb3.J301502 As tb3_J301502"
        strSQL += ",tb3.J301702 As tb3_J301702"
        strSQL += ",tb3.J301802 As tb3_J301802"
        strSQL += ",tb3.J301902 As tb3_J301902"
        strSQL += ",tb3.J301003 As tb3_J301003"
        strSQL += ",tb3.J301103 As tb3_J301103"
        strSQL += ",tb3.J301203 As tb3_J301203"
        strSQL += ",tb3.J301303 As tb3_J301303"
        strSQL += ",tb3.J301403 As tb3_J301403"
        strSQL += ",tb3.J301503 As tb3_J301503"
        strSQL += ",tb3.J301703 As tb3_J301703"
        strSQL += ",tb3.J301803 As tb3_J301803"
        strSQL += ",tb3.J301903 As tb3_J301903"
        strSQL += ",tb3.J301004 As tb3_J301004"
        strSQL += ",tb3.J301104 As tb3_J301104"
        strSQL += ",tb3.J301204 As tb3_J301204"
        strSQL += ",tb3.J301304 As tb3_J301304"
        strSQL += ",tb3.J301404 As tb3_J301404"
        strSQL += ",tb3.J301504 As tb3_J301504"
        strSQL += ",tb3.J301704 As tb3_J301704"
        strSQL += ",tb3.J301804 As tb3_J301804"
        strSQL += ",tb3.J301904 As tb3_J301904"
        strSQL += ",tb3.J301005 As tb3_J301005"
        strSQL += ",tb3.J301105 As tb3_J301105"
        strSQL += ",tb3.J301205 As tb3_J301205"
        strSQL += ",tb3.J301305 As tb3_J301305"
        strSQL += ",tb3.J301405 As tb3_J301405"
        strSQL += ",tb3.J301505 As tb3_J301505"
        strSQL += ",tb3.J301705 As tb3_J301705"
        strSQL += ",tb3.J301805 As tb3_J301805"
        strSQL += ",tb3.J301905 As tb3_J301905"
        strSQL += ",tb3.J301006 As tb3_J301006"
        strSQL += ",tb3.J301106 As tb3_J301106"
        strSQL += ",tb3.J301206 As tb3_J301206"
        strSQL += ",tb3.J301306 As tb3_J301306"
        strSQL += ",tb3.J301406 As tb3_J301406"
        strSQL += ",tb3.J301506 As tb3_J301506"
        strSQL += ",tb3.J301706 As tb3_J301706"
        strSQL += ",tb3.J301806 As tb3_J301806"
        strSQL += ",tb3.J301906 As tb3_J301906"
        strSQL += ",tb3.J301007 As tb3_J301007"
        strSQL += ",tb3.J301107 As tb3_J301107"
        strSQL += ",tb3.J301207 As tb3_J301207"
        strSQL += ",tb3.J301307 As tb3_J301307"
        strSQL += ",tb3.J301407 As tb3_J301407"
        strSQL += ",tb3.J301507 As tb3_J301507"
        strSQL += ",tb3.J301707 As tb3_J301707"
        strSQL += ",tb3.J301807 As tb3_J301807"
        strSQL += ",tb3.J301907 As tb3_J301907"
        strSQL += ",tb3.J301008 As tb3_J301008"
        strSQL += ",tb3.J301108 As tb3_J301108"
        strSQL += ",tb3.J301208 As tb3_J301208"
        strSQL += ",tb3.J301308 As tb3_J301308"
        strSQL += ",tb3.J301408 As tb3_J301408"
        strSQL += ",tb3.J301508 As tb3_J301508"
        strSQL += ",tb3.J301708 As tb3_J301708"
        strSQL += ",tb3.J301808 As tb3_J301808"
        strSQL += ",tb3.J301908 As tb3_J301908"
        strSQL += ",tb3.J301009 As tb3_J301009"
        strSQL += ",tb3.J301109 As tb3_J301109"
        strSQL += ",tb3.J301209 As tb3_J301209"
        strSQL += ",tb3.J301309 As tb3_J301309"
        strSQL += ",tb3.J301409 As tb3_J301409"
        strSQL += ",tb3.J301509 As tb3_J301509"
        strSQL += ",tb3.J301709 As tb3_J301709"
        strSQL += ",tb3.J301809 As tb3_J301809"
        strSQL += ",tb3.J301909 As tb3_J301909"
        ' tb4 mirrors tb3's 81-column layout under the J401 stem. Together with the three keys,
        ' the SELECT list comes to 345 columns (3 + 90 + 90 + 81 + 81).
        strSQL += ",tb4.J401001 As tb4_J401001"
        strSQL += ",tb4.J401101 As tb4_J401101"
        strSQL += ",tb4.J401201 As tb4_J401201"
        strSQL += ",tb4.J401301 As tb4_J401301"
        strSQL += ",tb4.J401401 As tb4_J401401"
        strSQL += ",tb4.J401501 As tb4_J401501"
        strSQL += ",tb4.J401701 As tb4_J401701"
        strSQL += ",tb4.J401801 As tb4_J401801"
        strSQL += ",tb4.J401901 As tb4_J401901"
        strSQL += ",tb4.J401002 As tb4_J401002"
        strSQL += ",tb4.J401102 As tb4_J401102"
        strSQL += ",tb4.J401202 As tb4_J401202"
        strSQL += ",tb4.J401302 As tb4_J401302"
        strSQL += ",tb4.J401402 As tb4_J401402"
        strSQL += ",tb4.J401502 As tb4_J401502"
        strSQL += ",tb4.J401702 As tb4_J401702"
        strSQL += ",tb4.J401802 As tb4_J401802"
        strSQL += ",tb4.J401902 As tb4_J401902"
        strSQL += ",tb4.J401003 As tb4_J401003"
        strSQL += ",tb4.J401103 As tb4_J401103"
        strSQL += ",tb4.J401203 As tb4_J401203"
        strSQL += ",tb4.J401303 As tb4_J401303"
        strSQL += ",tb4.J401403 As tb4_J401403"
        strSQL += ",tb4.J401503 As tb4_J401503"
        strSQL += ",tb4.J401703 As tb4_J401703"
        strSQL += ",tb4.J401803 As tb4_J401803"
        strSQL += ",tb4.J401903 As tb4_J401903"
        strSQL += ",tb4.J401004 As tb4_J401004"
        strSQL += ",tb4.J401104 As tb4_J401104"
        strSQL += ",tb4.J401204 As tb4_J401204"
        strSQL += ",tb4.J401304 As tb4_J401304"
        strSQL += ",tb4.J401404 As tb4_J401404"
        strSQL += ",tb4.J401504 As tb4_J401504"
        strSQL += ",tb4.J401704 As tb4_J401704"
        strSQL += ",tb4.J401804 As tb4_J401804"
        strSQL += ",tb4.J401904 As tb4_J401904"
        strSQL += ",tb4.J401005 As tb4_J401005"
        strSQL += ",tb4.J401105 As tb4_J401105"
        strSQL += ",tb4.J401205 As tb4_J401205"
        strSQL += ",tb4.J401305 As tb4_J401305"
        strSQL += ",tb4.J401405 As tb4_J401405"
        strSQL += ",tb4.J401505 As tb4_J401505"
        strSQL += ",tb4.J401705 As tb4_J401705"
        strSQL += ",tb4.J401805 As tb4_J401805"
        strSQL += ",tb4.J401905 As tb4_J401905"
        strSQL += ",tb4.J401006 As tb4_J401006"
        strSQL += ",tb4.J401106 As tb4_J401106"
        strSQL += ",tb4.J401206 As tb4_J401206"
        strSQL += ",tb4.J401306 As tb4_J401306"
        strSQL += ",tb4.J401406 As tb4_J401406"
        strSQL += ",tb4.J401506 As tb4_J401506"
        strSQL += ",tb4.J401706 As tb4_J401706"
        strSQL += ",tb4.J401806 As tb4_J401806"
        strSQL += ",tb4.J401906 As tb4_J401906"
        strSQL += ",tb4.J401007 As tb4_J401007"
        strSQL += ",tb4.J401107 As tb4_J401107"
        strSQL += ",tb4.J401207 As tb4_J401207"
        strSQL += ",tb4.J401307 As tb4_J401307"
        strSQL += ",tb4.J401407 As tb4_J401407"
        strSQL += ",tb4.J401507 As tb4_J401507"
        strSQL += ",tb4.J401707 As tb4_J401707"
        strSQL += ",tb4.J401807 As tb4_J401807"
        strSQL += ",tb4.J401907 As tb4_J401907"
        strSQL += ",tb4.J401008 As tb4_J401008"
        strSQL += ",tb4.J401108 As tb4_J401108"
        strSQL += ",tb4.J401208 As tb4_J401208"
        strSQL += ",tb4.J401308 As tb4_J401308"
        strSQL += ",tb4.J401408 As tb4_J401408"
        strSQL += ",tb4.J401508 As tb4_J401508"
        strSQL += ",tb4.J401708 As tb4_J401708"
        strSQL += ",tb4.J401808 As tb4_J401808"
        strSQL += ",tb4.J401908 As tb4_J401908"
        strSQL += ",tb4.J401009 As tb4_J401009"
        strSQL += ",tb4.J401109 As tb4_J401109"
        strSQL += ",tb4.J401209 As tb4_J401209"
        strSQL += ",tb4.J401309 As tb4_J401309"
        strSQL += ",tb4.J401409 As tb4_J401409"
        strSQL += ",tb4.J401509 As tb4_J401509"
        strSQL += ",tb4.J401709 As tb4_J401709"
        strSQL += ",tb4.J401809 As tb4_J401809"
        strSQL += ",tb4.J401909 As tb4_J401909"

        ' Rows are matched on HCD, NENDO and TCD. Only insurers whose HCD appears in all four tables
        ' are exported, because all joins are inner. The query has no WHERE clause, so every joined
        ' row is written.
        strSQL += " from JISYFINP1 As tb1 "
        ' Each join repeats the full three-column key against tb1. If one condition were dropped,
        ' rows from different years or TCD values would be paired and the number of output lines
        ' would multiply. If a table held more than one row for the same key, the CSV would
        ' likewise get one line for each combination.
        strSQL += " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        strSQL += " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        strSQL += " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Output is sorted by year, then by HCD, both ascending. Rows that share NENDO and HCD but
        ' differ in TCD have no order set here, so their relative order is whatever the database
        ' returns.
        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Assigning to the function name sets a provisional return value. The explicit Return
        ' exitCode at the end takes precedence whenever the method completes normally.
        JY07024F1CV = False

        ' Code page 932 is the Windows Japanese Shift_JIS encoding. It is used for both the
        ' Japanese header labels and the insurer names written into the file.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so any existing file at pPATH is truncated and replaced. The writer is
        ' created before the Try, so a failure to open the path propagates as the original
        ' exception, without the method-name prefix and without the Finally cleanup running.
        Dim sw As New System.IO.StreamWriter(pPATH, False, enc)

        ' Set right after the writer opens. From here on, any exception leaves the Finally block
        ' responsible for closing the writer.
        flg_OPEN = True

        ' Everything from the header to the last data line runs inside this one Try. The Catch
        ' wraps any exception. The Finally always closes the writer if it is still open, decides
        ' whether to keep the file, and disposes the reader.
        Try
            '1.共通項目
            strLine = ""

            ' Header labels are VB string literals with doubled quotes, so this writes 年度
            ' surrounded by a single pair of double quotes. The first three labels (year, insurer
            ' number, insurer name) match the three fields that open each data line.
            strLine += """年度"""
            strLine += ",""保険者番号"""
            strLine += ",""保険者名"""

            ' J0151 is the only label between the three leading fields and the tb1 block. Its
            ' value comes from a Refer2 lookup rather than from the joined tables.
            strLine += ",""J0151"""

            ' Label J10ab pairs with column tb1_J101b0a: the label's third digit is the group and
            ' its fourth digit is the digit within the group. For example, J1047 pairs with
            ' tb1_J101704, the truncated four-decimal field of group 04. The 90 labels run from
            ' J1010 to J1099 in the same order in which the loop appends the values.
            strLine += ",""J1010"""
            strLine += ",""J1011"""
            strLine += ",""J1012"""
            strLine += ",""J1013"""
            strLine += ",""J1014"""
            strLine += ",""J1015"""
            strLine += ",""J1016"""
            strLine += ",""J1017"""
            strLine += ",""J1018"""
            strLine += ",""J1019"""
            strLine += ",""J1020"""
            strLine += ",""J1021"""
            strLine += ",""J1022"""
            strLine += ",""J1023"""
            strLine += ",""J1024"""
            strLine += ",""J1025"""
            strLine += ",""J1026"""
            strLine += ",""J1027"""
            strLine += ",""J1028"""
            strLine += ",""J1029"""
            strLine += ",""J1030"""
            strLine += ",""J1031"""
            strLine += ",""J1032"""
            strLine += ",""J1033"""
            strLine += ",""J1034"""
            strLine += ",""J1035"""
            strLine += ",""J1036"""
            strLine += ",""J1037"""
            strLine += ",""J1038"""
            strLine += ",""J1039"""
            strLine += ",""J1040"""
            strLine += ",""J1041"""
            strLine += ",""J1042"""
            strLine += ",""J1043"""
            strLine += ",""J1044"""
            strLine += ",""J1045"""
            strLine += ",""J1046"""
            strLine += ",""J1047"""
            strLine += ",""J1048"""
            strLine += ",""J1049"""
            strLine += ",""J1050"""
            strLine += ",""J1051"""
            strLine += ",""J1052"""
            strLine += ",""J1053"""
            strLine += ",""J1054"""
            strLine += ",""J1055"""
            strLine += ",""J1056"""
            strLine += ",""J1057"""
            strLine += ",""J1058"""
            strLine += ",""J1059"""
            strLine += ",""J1060"""
            strLine += ",""J1061"""
            strLine += ",""J1062"""
            strLine += ",""J1063"""
            strLine += ",""J1064"""
            strLine += ",""J1065"""
            strLine += ",""J1066"""
            strLine += ",""J1067"""
            strLine += ",""J1068"""
            strLine += ",""J1069"""
            strLine += ",""J1070"""
            strLine += ",""J1071"""
            strLine += ",""J1072"""
            strLine += ",""J1073"""
            strLine += ",""J1074"""
            strLine += ",""J1075"""
            strLine += ",""J1076"""
            strLine += ",""J1077"""
            strLine += ",""J1078"""
            strLine += ",""J1079"""
            strLine += ",""J1080"""
            strLine += ",""J1081"""
            strLine += ",""J1082"""
            strLine += ",""J1083"""
            strLine += ",""J1084"""
            strLine += ",""J1085"""
            strLine += ",""J1086"""
            strLine += ",""J1087"""
            strLine += ",""J1088"""
            strLine += ",""J1089"""
            strLine += ",""J1090"""
            strLine += ",""J1091"""
            strLine += ",""J1092"""
            strLine += ",""J1093"""
            strLine += ",""J1094"""
            strLine += ",""J1095"""
            strLine += ",""J1096"""
            strLine += ",""J1097"""
            strLine += ",""J1098"""
            strLine += ",""J1099"""
            ' Eight labels follow the tb1 block: J1501 to J1506, then J1508 and J1509, with no
            ' J1507. Each has a matching Refer2 call after tb1's values, so adding or removing a
            ' label here needs the same change in the loop.
            strLine += ",""J1501"""
            strLine += ",""J1502"""
            strLine += ",""J1503"""
            strLine += ",""J1504"""
            strLine += ",""J1505"""
            strLine += ",""J1506"""
            strLine += ",""J1508"""
            strLine += ",""J1509"""

            ' The J2 labels use the same pairing as tb1, J20ab with tb2_J201b0a. For example,
            ' J2027 pairs with tb2_J201702.
            strLine += ",""J2010"""
            strLine += ",""J2011"""
            strLine += ",""J2012"""
            strLine += ",""J2013"""
            strLine += ",""J2014"""
            strLine += ",""J2015"""
            strLine += ",""J2016"""
            strLine += ",""J2017"""
            strLine += ",""J2018"""
            strLine += ",""J2019"""
            strLine += ",""J2020"""
            strLine += ",""J2021"""
            strLine += ",""J2022"""
            strLine += ",""J2023"""
            strLine += ",""J2024"""
            strLine += ",""J2025"""
            strLine += ",""J2026"""
            strLine += ",""J2027"""
            strLine += ",""J2028"""
            strLine += ",""J2029"""
            strLine += ",""J2030"""
            strLine += ",""J2031"""
            strLine += ",""J2032"""
            strLine += ",""J2033"""
            strLine += ",""J2034"""
            strLine += ",""J2035"""
            strLine += ",""J2036"""
            strLine += ",""J2037"""
            strLine += ",""J2038"""
            strLine += ",""J2039"""
            strLine += ",""J2040"""
            strLine += ",""J2041"""
            strLine += ",""J2042"""
            strLine += ",""J2043"""
            strLine += ",""J2044"""
            strLine += ",""J2045"""
            strLine += ",""J2046"""
            strLine += ",""J2047"""
            strLine += ",""J2048"""
            strLine += ",""J2049"""
            strLine += ",""J2050"""
            strLine += ",""J2051"""
            strLine += ",""J2052"""
            strLine += ",""J2053"""
            strLine += ",""J2054"""
            strLine += ",""J2055"""
            strLine += ",""J2056"""
            strLine += ",""J2057"""
            strLine += ",""J2058"""
            strLine += ",""J2059"""
            strLine += ",""J2060"""
            strLine += ",""J2061"""
            strLine += ",""J2062"""
            strLine += ",""J2063"""
            strLine += ",""J2064"""
            strLine += ",""J2065"""
            strLine += ",""J2066"""
            strLine += ",""J2067"""
            strLine += ",""J2068"""
            strLine += ",""J2069"""
            strLine += ",""J2070"""
            strLine += ",""J2071"""
            strLine += ",""J2072"""
            strLine += ",""J2073"""
            strLine += ",""J2074"""
            strLine += ",""J2075"""
            strLine += ",""J2076"""
            strLine += ",""J2077"""
            strLine += ",""J2078"""
            strLine += ",""J2079"""
            strLine += ",""J2080"""
            strLine += ",""J2081"""
            strLine += ",""J2082"""
            strLine += ",""J2083"""
            strLine += ",""J2084"""
            strLine += ",""J2085"""
            strLine += ",""J2086"""
            strLine += ",""J2087"""
            strLine += ",""J2088"""
            strLine += ",""J2089"""
            strLine += ",""J2090"""
            strLine += ",""J2091"""
            strLine += ",""J2092"""
            strLine += ",""J2093"""
            strLine += ",""J2094"""
            strLine += ",""J2095"""
            strLine += ",""J2096"""
            strLine += ",""J2097"""
            strLine += ",""J2098"""
            strLine += ",""J2099"""
            ' Again eight labels, with J2507 skipped. They are matched by the J25xx Refer2 calls
            ' that follow tb2's values.
            strLine += ",""J2501"""
            strLine += ",""J2502"""
            strLine += ",""J2503"""
            strLine += ",""J2504"""
            strLine += ",""J2505"""
            strLine += ",""J2506"""
            strLine += ",""J2508"""
            strLine += ",""J2509"""

            ' The J3 block leaves out every label whose last digit is 6 (J3016, J3026 and so on up
            ' to J3096), matching tb3's missing digit-6 columns and giving 81 labels. For example,
            ' J3017 pairs with tb3_J301701.
            strLine += ",""J3010"""
            strLine += ",""J3011"""
            strLine += ",""J3012"""
            strLine += ",""J3013"""
            strLine += ",""J3014"""
            strLine += ",""J3015"""
            strLine += ",""J3017"""
            strLine += ",""J3018"""
            strLine += ",""J3019"""
            strLine += ",""J3020"""
            strLine += ",""J3021"""
            strLine += ",""J3022"""
            strLine += ",""J3023"""
            strLine += ",""J3024"""
            strLine += ",""J3025"""
            strLine += ",""J3027"""
            strLine += ",""J3028"""
            strLine += ",""J3029"""
            strLine += ",""J3030"""
            strLine += ",""J3031"""
            strLine += ",""J3032"""
            strLine += ",""J3033"""
            strLine += ",""J3034"""
            strLine += ",""J3035"""
            strLine += ",""J3037"""
            strLine += ",""J3038"""
            strLine += ",""J3039"""
            strLine += ",""J3040"""
            strLine += ",""J3041"""
            strLine += ",""J3042"""
            strLine += ",""J3043"""
            strLine += ",""J3044"""
            strLine += ",""J3045"""
            strLine += ",""J3047"""
            strLine += ",""J3048"""
            strLine += ",""J3049"""
            strLine += ",""J3050"""
            strLine += ",""J3051"""
            strLine += ",""J3052"""
            strLine += ",""J3053"""
            strLine += ",""J3054"""
            strLine += ",""J3055"""
            strLine += ",""J3057"""
            strLine += ",""J3058"""
            strLine += ",""J3059"""
            strLine += ",""J3060"""
            strLine += ",""J3061"""
            strLine += ",""J3062"""
            strLine += ",""J3063"""
            strLine += ",""J3064"""
            strLine += ",""J3065"""
            strLine += ",""J3067"""
            strLine += ",""J3068"""
            strLine += ",""J3069"""
            strLine += ",""J3070"""
            strLine += ",""J3071"""
            strLine += ",""J3072"""
            strLine += ",""J3073"""
            strLine += ",""J3074"""
            strLine += ",""J3075"""
            strLine += ",""J3077"""
            strLine += ",""J3078"""
            strLine += ",""J3079"""
            strLine += ",""J3080"""
            strLine += ",""J3081"""
            strLine += ",""J3082"""
            strLine += ",""J3083"""
            strLine += ",""J3084"""
            strLine += ",""J3085"""
            strLine += ",""J3087"""
            strLine += ",""J3088"""
            strLine += ",""J3089"""
            strLine += ",""J3090"""
            strLine += ",""J3091"""
            strLine += ",""J3092"""
            strLine += ",""J3093"""
            strLine += ",""J3094"""
            strLine += ",""J3095"""
            strLine += ",""J3097"""
            strLine += ",""J3098"""
            strLine += ",""J3099"""
            ' Only seven labels here: J3506 and J3507 are both absent, unlike the eight-label
            ' J15xx and J25xx sets. The loop's J35xx Refer2 calls skip the same two.
            strLine += ",""J3501"""
            strLine += ",""J3502"""
            strLine += ",""J3503"""
            strLine += ",""J3504"""
            strLine += ",""J3505"""
            strLine += ",""J3508"""
            strLine += ",""J3509"""

            ' J4 repeats the J3 shape: 81 labels with no digit-6 entries, paired as J40ab with
            ' tb4_J401b0a.
            strLine += ",""J4010"""
            strLine += ",""J4011"""
            strLine += ",""J4012"""
            strLine += ",""J4013"""
            strLine += ",""J4014"""
            strLine += ",""J4015"""
            strLine += ",""J4017"""
            strLine += ",""J4018"""
            strLine += ",""J4019"""
            strLine += ",""J4020"""
            strLine += ",""J4021"""
            strLine += ",""J4022"""
            strLine += ",""J4023"""
            strLine += ",""J4024"""
            strLine += ",""J4025"""
            strLine += ",""J4027"""
            strLine += ",""J4028"""
            strLine += ",""J4029"""
            strLine += ",""J4030"""
            strLine += ",""J4031"""
            strLine += ",""J4032"""
            strLine += ",""J4033"""
            strLine += ",""J4034"""
            strLine += ",""J4035"""
            strLine += ",""J4037"""
            strLine += ",""J4038"""
            strLine += ",""J4039"""
            strLine += ",""J4040"""
            strLine += ",""J4041"""
            strLine += ",""J4042"""
            strLine += ",""J4043"""
            strLine += ",""J4044"""
            strLine += ",""J4045"""
            strLine += ",""J4047"""
            strLine += ",""J4048"""
            strLine += ",""J4049"""
            strLine += ",""J4050"""
            strLine += ",""J4051"""
            strLine += ",""J4052"""
            strLine += ",""J4053"""
            strLine += ",""J4054"""
            strLine += ",""J4055"""
            strLine += ",""J4057"""
            strLine += ",""J4058"""
            strLine += ",""J4059"""
            strLine += ",""J4060"""
            strLine += ",""J4061"""
            strLine += ",""J4062"""
            strLine += ",""J4063"""
            strLine += ",""J4064"""
            strLine += ",""J4065"""
            strLine += ",""J4067"""
            strLine += ",""J4068"""
            strLine += ",""J4069"""
            strLine += ",""J4070"""
            strLine += ",""J4071"""
            strLine += ",""J4072"""
            strLine += ",""J4073"""
            strLine += ",""J4074"""
            strLine += ",""J4075"""
            strLine += ",""J4077"""
            strLine += ",""J4078"""
            strLine += ",""J4079"""
            strLine += ",""J4080"""
            strLine += ",""J4081"""
            strLine += ",""J4082"""
            strLine += ",""J4083"""
            strLine += ",""J4084"""
            strLine += ",""J4085"""
            strLine += ",""J4087"""
            strLine += ",""J4088"""
            strLine += ",""J4089"""
            strLine += ",""J4090"""
            strLine += ",""J4091"""
            strLine += ",""J4092"""
            strLine += ",""J4093"""
            strLine += ",""J4094"""
            strLine += ",""J4095"""
            strLine += ",""J4097"""
            strLine += ",""J4098"""
            strLine += ",""J4099"""
            ' Seven closing labels: J4501 to J4505, J4508 and J4509. Across all blocks the header
            ' holds 376 labels: 3 + 1 + (90 + 8) + (90 + 8) + (81 + 7) + (81 + 7).
            strLine += ",""J4501"""
            strLine += ",""J4502"""
            strLine += ",""J4503"""
            strLine += ",""J4504"""
            strLine += ",""J4505"""
            strLine += ",""J4508"""
            strLine += ",""J4509"""
            ' The header is written before the query runs and is not passed through CNM_CUT,
            ' unlike the data lines. If the query returns nothing, or fails before any data line,
            ' the file holds only this header until the Finally block deletes it.
            sw.WriteLine(strLine)

            ' The reader from DBJ.ExecuteSql2 stays open while each row is formatted, including
            ' during the Refer and Refer2 calls made for that row.
            reader = DBJ.ExecuteSql2(strSQL, -1)

            ' With no rows the loop is skipped, pRCDCNT stays 0, and the Finally block removes the
            ' header-only file.
            If reader.HasRows Then
                ' One pass per joined row. Each pass builds one output line whose 376 field
                ' positions match the header, before CNM_CUT is applied.
                While reader.Read
                    ' Cleared here because strLine still holds either the header or the previous
                    ' row's line.
                    strLine = ""
                    ' The year field is GetWareki2's result for tb1_NENDO with the pattern ggJJ年度.
                    ' It is wrapped in double quotes without doubling any quotes inside it, unlike
                    ' the text columns below.
                    strLine += """" & GetWareki2(reader("tb1_NENDO"), "ggJJ年度") & """" '年度
                    ' Val reads the leading numeric part of HCD, and the 000 format pads it to at
                    ' least three digits. So 7 becomes 007 and 45 becomes 045, while 1234 stays
                    ' 1234 because the format never truncates. A value with no leading digits
                    ' gives 0, written as 000.
                    strLine += "," & Val(reader("tb1_HCD")).ToString("000") '保険者番号
                    ' Refer is called twice with the same arguments: once to test for an empty
                    ' result and once to build the field. A non-empty name is quoted with each
                    ' inner double quote doubled, so Ab"c is written as "Ab""c". An empty result
                    ' leaves the field empty and unquoted. TCD and HCD are placed into the
                    ' condition without quotes.
                    strLine += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & reader("tb1_TCD") & " AND " & "HCD" &
                            "=" & reader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & reader("tb1_TCD") & " AND " & "HCD" &
                            "=" & reader("tb1_HCD")), """", """""") & """", "") '保険者名

                    ' J0151 comes from Refer2 on JISY08F22E with the condition NENDO='year' AND
                    ' TCD=… AND HCD=…, where only NENDO is quoted. The text is parsed as a
                    ' Decimal, multiplied by 100000000, cut toward zero by Fix and divided back,
                    ' which truncates to eight decimals rather than rounding. For example,
                    ' 0.123456789 becomes 12345678.9, then 12345678, then 0.12345678; and
                    ' -0.000000019 gives -0.00000001. A non-numeric result makes Decimal.Parse
                    ' throw, which ends the export through the Catch.
                    strLine += "," & (Fix(Decimal.Parse(Refer2("JISY08F22E", "J0151", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000") 'J0151

                    ' Digit-0 columns are the text fields. DBNull and empty strings both produce
                    ' an empty, unquoted field. Any other value is wrapped in double quotes with
                    ' its inner quotes doubled, so a value containing a comma stays a single CSV
                    ' field. IsDBNull is tested first so that the string comparison and Replace
                    ' only ever see values that are not null.
                    strLine += "," & If(IsDBNull(reader("tb1_J101001")), "", If(reader("tb1_J101001") <> "", """" & Replace(reader("tb1_J101001"), """", """""") & """", "")) 'J1010
                    ' Digits 1 to 6, 8 and 9 are appended exactly as they come from the reader,
                    ' with no quoting or formatting. Their text form is whatever VB string
                    ' concatenation produces for the stored value.
                    strLine += "," & reader("tb1_J101101") 'J1011
                    strLine += "," & reader("tb1_J101201") 'J1012
                    strLine += "," & reader("tb1_J101301") 'J1013
                    strLine += "," & reader("tb1_J101401") 'J1014
                    strLine += "," & reader("tb1_J101501") 'J1015
                    strLine += "," & reader("tb1_J101601") 'J1016
                    ' Digit-7 columns are truncated to four decimals. For example, 12.34567 ×
                    ' 10000 = 123456.7, Fix gives 123456, and dividing back gives 12.3456. A whole
                    ' 5 prints as 5.0000. The reader value goes through Decimal.Parse, so a
                    ' non-numeric value throws and aborts the file.
                    strLine += "," & (Fix(Decimal.Parse(reader("tb1_J101701")) * 10000) / 10000).ToString("0.0000") 'J1017
                    strLine += "," & reader("tb1_J101801") 'J1018
                    strLine += "," & reader("tb1_J101901") 'J1019
                    ' Group 02 starts with its text field, following the same null, empty and
                    ' quoting rule as J1010. Each ten-field group runs in this order: text, six
                    ' raw values, the truncated digit-7 value, then two more raw values.
                    strLine += "," & If(IsDBNull(reader("tb1_J101002")), "", If(reader("tb1_J101002") <> "", """" & Replace(reader("tb1_J101002"), """", """""") & """", "")) 'J1020
                    strLine += "," & reader("tb1_J101102") 'J1021
                    strLine += "," & reader("tb1_J101202") 'J1022
                    strLine += "," & reader("tb1_J101302") 'J1023
                    strLine += "," & reader("tb1_J101402") 'J1024
                    strLine += "," & reader("tb1_J101502") 'J1025
                    strLine += "," & reader("tb1_J101602") 'J1026
                    strLine += "," & (Fix(Decimal.Parse(reader("tb1_J101702")) * 10000) / 10000).ToString("0.0000") 'J1027
                    strLine += "," & reader("tb1_J101802") 'J1028
                    strLine += "," & reader("tb1_J101902") 'J1029
                    strLine += "," & If(IsDBNull(reader("tb1_J101003")), "", If(reader("tb1_J101003") <> "", """" & Replace(reader("tb1_J101003"), """", """""") & """", "")) 'J1030
                    strLine += "," & reader("tb1_J101103") 'J1031
                    strLine += "," & reader("tb1_J101203") 'J1032
                    strLine += "," & reader("tb1_J101303") 'J1033
                    strLine += "," & reader("tb1_J101403") 'J1034
                    strLine += "," & reader("tb1_J101503") 'J1035
                    strLine += "," & reader("tb1_J101603") 'J1036
                    strLine += "," & (Fix(Decimal.Parse(reader("tb1_J101703")) * 10000) / 10000).ToString("0.0000") 'J1037
                    strLine += "," & reader("tb1_J101803") 'J1038
                    strLine += "," & reader("tb1_J101903") 'J1039
                    strLine += "," & If(IsDBNull(reader("tb1_J101004")), "", If(reader("tb1_J101004") <> "", """" & Replace(reader("tb1_J101004"), """", """""") & """", "")) 'J1040
                    strLine += "," & reader("tb1_J101104") 'J1041
                    strLine += "," & reader("tb1_J101204") 'J1042
                    strLine += "," & reader("tb1_J101304") 'J1043
                    strLine += "," & reader("tb1_J101404") 'J1044
                    strLine += "," & reader("tb1_J101504") 'J1045
                    strLine += "," & reader("tb1_J101604") 'J1046
                    strLine += "," & (Fix(Decimal.Parse(reader("tb1_J101704")) * 10000) / 10000).ToString("0.0000") 'J1047
                    strLine += "," & reader("tb1_J101804") 'J1048
                    strLine += "," & reader("tb1_J101904") 'J1049
                    strLine += "," & If(IsDBNull(reader("tb1_J101005")), "", If(reader("tb1_J101005") <> "", """" & Replace(reader("tb1_J101005"), """", """""") & """", "")) 'J1050
                    strLine += "," & reader("tb1_J101105") 'J1051
                    strLine += "," & reader("tb1_J101205") 'J1052
                    strLine += "," & reader("tb1_J101305") 'J1053
                    strLine += "," & reader("tb1_J101405") 'J1054
                    strLine += "," & reader("tb1_J101505") 'J1055
                    strLine += "," & reader("tb1_J101605") 'J1056
                    strLine += "," & (Fix(Decimal.Parse(reader("tb1_J101705")) * 10000) / 10000).ToString("0.0000") 'J1057
                    strLine += "," & reader("tb1_J101805") 'J1058
                    strLine += "," & reader("tb1_J101905") 'J1059
                    strLine += "," & If(IsDBNull(reader("tb1_J101006")), "", If(reader("tb1_J101006") <> "", """" & Replace(reader("tb1_J101006"), """", """""") & """", "")) 'J1060
                    strLine += "," & reader("tb1_J101106") 'J1061
                    strLine += "," & reader("tb1_J101206") 'J1062
                    strLine += "," & reader("tb1_J101306") 'J1063
                    strLine += "," & reader("tb1_J101406") 'J1064
                    strLine += "," & reader("tb1_J101506") 'J1065
                    strLine += "," & reader("tb1_J101606") 'J1066
                    strLine += "," & (Fix(Decimal.Parse(reader("tb1_J101706")) * 10000) / 10000).ToString("0.0000") 'J1067
                    strLine += "," & reader("tb1_J101806") 'J1068
                    strLine += "," & reader("tb1_J101906") 'J1069
                    strLine += "," & If(IsDBNull(reader("tb1_J101007")), "", If(reader("tb1_J101007") <> "", """" & Replace(reader("tb1_J101007"), """", """""") & """", "")) 'J1070
                    strLine += "," & reader("tb1_J101107") 'J1071
                    strLine += "," & reader("tb1_J101207") 'J1072
                    strLine += "," & reader("tb1_J101307") 'J1073
                    strLine += "," & reader("tb1_J101407") 'J1074
                    strLine += "," & reader("tb1_J101507") 'J1075
                    strLine += "," & reader("tb1_J101607") 'J1076
                    strLine += "," & (Fix(Decimal.Parse(reader("tb1_J101707")) * 10000) / 10000).ToString("0.0000") 'J1077
                    strLine += "," & reader("tb1_J101807") 'J1078
                    strLine += "," & reader("tb1_J101907") 'J1079
                    strLine += "," & If(IsDBNull(reader("tb1_J101008")), "", If(reader("tb1_J101008") <> "", """" & Replace(reader("tb1_J101008"), """", """""") & """", "")) 'J1080
                    strLine += "," & reader("tb1_J101108") 'J1081
                    strLine += "," & reader("tb1_J101208") 'J1082
                    strLine += "," & reader("tb1_J101308") 'J1083
                    strLine += "," & reader("tb1_J101408") 'J1084
                    strLine += "," & reader("tb1_J101508") 'J1085
                    strLine += "," & reader("tb1_J101608") 'J1086
                    strLine += "," & (Fix(Decimal.Parse(reader("tb1_J101708")) * 10000) / 10000).ToString("0.0000") 'J1087
                    strLine += "," & reader("tb1_J101808") 'J1088
                    strLine += "," & reader("tb1_J101908") 'J1089
                    ' Group 09 closes the 90 tb1 fields at J1099. This order must keep matching
                    ' the header, because a value is tied to its label only by its position in the
                    ' line.
                    strLine += "," & If(IsDBNull(reader("tb1_J101009")), "", If(reader("tb1_J101009") <> "", """" & Replace(reader("tb1_J101009"), """", """""") & """", "")) 'J1090
                    strLine += "," & reader("tb1_J101109") 'J1091
                    strLine += "," & reader("tb1_J101209") 'J1092
                    strLine += "," & reader("tb1_J101309") 'J1093
                    strLine += "," & reader("tb1_J101409") 'J1094
                    strLine += "," & reader("tb1_J101509") 'J1095
                    strLine += "," & reader("tb1_J101609") 'J1096
                    strLine += "," & (Fix(Decimal.Parse(reader("tb1_J101709")) * 10000) / 10000).ToString("0.0000") 'J1097
                    strLine += "," & reader("tb1_J101809") 'J1098
                    strLine += "," & reader("tb1_J101909") 'J1099
                    ' Each J15xx field comes from its own Refer2 call, and all of them use the
                    ' same condition built from this row's NENDO, TCD and HCD, so this part costs
                    ' eight separate lookups per line. The results are written unquoted and
                    ' unformatted, unlike J0151, which goes through Decimal truncation.
                    strLine += "," & Refer2("JISY08F22E", "J1501", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J1501
                    strLine += "," & Refer2("JISY08F22E", "J1502", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J1502
                    strLine += "," & Refer2("JISY08F22E", "J1503", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J1503
                    strLine += "," & Refer2("JISY08F22E", "J1504", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J1504
                    strLine += "," & Refer2("JISY08F22E", "J1505", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J1505
                    strLine += "," & Refer2("JISY08F22E", "J1506", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J1506
                    strLine += "," & Refer2("JISY08F22E", "J1508", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J1508
                    strLine += "," & Refer2("JISY08F22E", "J1509", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J1509

                    ' tb2's values follow the same group pattern as tb1: text at digit 0, raw
                    ' values at digits 1 to 6, 8 and 9, and a four-decimal truncated value at
                    ' digit 7.
                    strLine += "," & If(IsDBNull(reader("tb2_J201001")), "", If(reader("tb2_J201001") <> "", """" & Replace(reader("tb2_J201001"), """", """""") & """", "")) 'J2010
                    strLine += "," & reader("tb2_J201101") 'J2011
                    strLine += "," & reader("tb2_J201201") 'J2012
                    strLine += "," & reader("tb2_J201301") 'J2013
                    strLine += "," & reader("tb2_J201401") 'J2014
                    strLine += "," & reader("tb2_J201501") 'J2015
                    strLine += "," & reader("tb2_J201601") 'J2016
                    ' Same truncation as tb1, with no rounding: 0.99999 becomes 9999.9 after
                    ' scaling, then 9999, and is printed as 0.9999, not 1.0000.
                    strLine += "," & (Fix(Decimal.Parse(reader("tb2_J201701")) * 10000) / 10000).ToString("0.0000") 'J2017
                    strLine += "," & reader("tb2_J201801") 'J2018
                    strLine += "," & reader("tb2_J201901") 'J2019
                    strLine += "," & If(IsDBNull(reader("tb2_J201002")), "", If(reader("tb2_J201002") <> "", """" & Replace(reader("tb2_J201002"), """", """""") & """", "")) 'J2020
                    strLine += "," & reader("tb2_J201102") 'J2021
                    strLine += "," & reader("tb2_J201202") 'J2022
                    strLine += "," & reader("tb2_J201302") 'J2023
                    strLine += "," & reader("tb2_J201402") 'J2024
                    strLine += "," & reader("tb2_J201502") 'J2025
                    strLine += "," & reader("tb2_J201602") 'J2026
                    strLine += "," & (Fix(Decimal.Parse(reader("tb2_J201702")) * 10000) / 10000).ToString("0.0000") 'J2027
                    strLine += "," & reader("tb2_J201802") 'J2028
                    strLine += "," & reader("tb2_J201902") 'J2029
                    strLine += "," & If(IsDBNull(reader("tb2_J201003")), "", If(reader("tb2_J201003") <> "", """" & Replace(reader("tb2_J201003"), """", """""") & """", "")) 'J2030
                    strLine += "," & reader("tb2_J201103") 'J2031
                    strLine += "," & reader("tb2_J201203") 'J2032
                    strLine += "," & reader("tb2_J201303") 'J2033
                    strLine += "," & reader("tb2_J201403") 'J2034
                    strLine += "," & reader("tb2_J201503") 'J2035
                    strLine += "," & reader("tb2_J201603") 'J2036
                    strLine += "," & (Fix(Decimal.Parse(reader("tb2_J201703")) * 10000) / 10000).ToString("0.0000") 'J2037
                    strLine += "," & reader("tb2_J201803") 'J2038
                    strLine += "," & reader("tb2_J201903") 'J2039
                    strLine += "," & If(IsDBNull(reader("tb2_J201004")), "", If(reader("tb2_J201004") <> "", """" & Replace(reader("tb2_J201004"), """", """""") & """", "")) 'J2040
                    strLine += "," & reader("tb2_J201104") 'J2041
                    strLine += "," & reader("tb2_J201204") 'J2042
                    strLine += "," & reader("tb2_J201304") 'J2043
                    strLine += "," & reader("tb2_J201404") 'J2044
                    strLine += "," & reader("tb2_J201504") 'J2045
                    strLine += "," & reader("tb2_J201604") 'J2046
                    strLine += "," & (Fix(Decimal.Parse(reader("tb2_J201704")) * 10000) / 10000).ToString("0.0000") 'J2047
                    strLine += "," & reader("tb2_J201804") 'J2048
                    strLine += "," & reader("tb2_J201904") 'J2049
                    strLine += "," & If(IsDBNull(reader("tb2_J201005")), "", If(reader("tb2_J201005") <> "", """" & Replace(reader("tb2_J201005"), """", """""") & """", "")) 'J2050
                    strLine += "," & reader("tb2_J201105") 'J2051
                    strLine += "," & reader("tb2_J201205") 'J2052
                    strLine += "," & reader("tb2_J201305") 'J2053
                    strLine += "," & reader("tb2_J201405") 'J2054
                    strLine += "," & reader("tb2_J201505") 'J2055
                    strLine += "," & reader("tb2_J201605") 'J2056
                    strLine += "," & (Fix(Decimal.Parse(reader("tb2_J201705")) * 10000) / 10000).ToString("0.0000") 'J2057
                    strLine += "," & reader("tb2_J201805") 'J2058
                    strLine += "," & reader("tb2_J201905") 'J2059
                    strLine += "," & If(IsDBNull(reader("tb2_J201006")), "", If(reader("tb2_J201006") <> "", """" & Replace(reader("tb2_J201006"), """", """""") & """", "")) 'J2060
                    strLine += "," & reader("tb2_J201106") 'J2061
                    strLine += "," & reader("tb2_J201206") 'J2062
                    strLine += "," & reader("tb2_J201306") 'J2063
                    strLine += "," & reader("tb2_J201406") 'J2064
                    strLine += "," & reader("tb2_J201506") 'J2065
                    strLine += "," & reader("tb2_J201606") 'J2066
                    strLine += "," & (Fix(Decimal.Parse(reader("tb2_J201706")) * 10000) / 10000).ToString("0.0000") 'J2067
                    strLine += "," & reader("tb2_J201806") 'J2068
                    strLine += "," & reader("tb2_J201906") 'J2069
                    strLine += "," & If(IsDBNull(reader("tb2_J201007")), "", If(reader("tb2_J201007") <> "", """" & Replace(reader("tb2_J201007"), """", """""") & """", "")) 'J2070
                    strLine += "," & reader("tb2_J201107") 'J2071
                    strLine += "," & reader("tb2_J201207") 'J2072
                    strLine += "," & reader("tb2_J201307") 'J2073
                    strLine += "," & reader("tb2_J201407") 'J2074
                    strLine += "," & reader("tb2_J201507") 'J2075
                    strLine += "," & reader("tb2_J201607") 'J2076
                    strLine += "," & (Fix(Decimal.Parse(reader("tb2_J201707")) * 10000) / 10000).ToString("0.0000") 'J2077
                    strLine += "," & reader("tb2_J201807") 'J2078
                    strLine += "," & reader("tb2_J201907") 'J2079
                    strLine += "," & If(IsDBNull(reader("tb2_J201008")), "", If(reader("tb2_J201008") <> "", """" & Replace(reader("tb2_J201008"), """", """""") & """", "")) 'J2080
                    strLine += "," & reader("tb2_J201108") 'J2081
                    strLine += "," & reader("tb2_J201208") 'J2082
                    strLine += "," & reader("tb2_J201308") 'J2083
                    strLine += "," & reader("tb2_J201408") 'J2084
                    strLine += "," & reader("tb2_J201508") 'J2085
                    strLine += "," & reader("tb2_J201608") 'J2086
                    strLine += "," & (Fix(Decimal.Parse(reader("tb2_J201708")) * 10000) / 10000).ToString("0.0000") 'J2087
                    strLine += "," & reader("tb2_J201808") 'J2088
                    strLine += "," & reader("tb2_J201908") 'J2089
                    strLine += "," & If(IsDBNull(reader("tb2_J201009")), "", If(reader("tb2_J201009") <> "", """" & Replace(reader("tb2_J201009"), """", """""") & """", "")) 'J2090
                    strLine += "," & reader("tb2_J201109") 'J2091
                    strLine += "," & reader("tb2_J201209") 'J2092
                    strLine += "," & reader("tb2_J201309") 'J2093
                    strLine += "," & reader("tb2_J201409") 'J2094
                    strLine += "," & reader("tb2_J201509") 'J2095
                    strLine += "," & reader("tb2_J201609") 'J2096
                    strLine += "," & (Fix(Decimal.Parse(reader("tb2_J201709")) * 10000) / 10000).ToString("0.0000") 'J2097
                    strLine += "," & reader("tb2_J201809") 'J2098
                    strLine += "," & reader("tb2_J201909") 'J2099
                    ' These J25xx Refer2 calls still use tb1's keys. Because the join makes them
                    ' equal to tb2's keys, the choice of table alias does not change the lookup.
                    strLine += "," & Refer2("JISY08F22E", "J2501", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J2501
                    strLine += "," & Refer2("JISY08F22E", "J2502", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J2502
                    strLine += "," & Refer2("JISY08F22E", "J2503", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J2503
                    strLine += "," & Refer2("JISY08F22E", "J2504", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J2504
                    strLine += "," & Refer2("JISY08F22E", "J2505", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J2505
                    strLine += "," & Refer2("JISY08F22E", "J2506", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J2506
                    strLine += "," & Refer2("JISY08F22E", "J2508", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J2508
                    strLine += "," & Refer2("JISY08F22E", "J2509", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J2509

                    ' tb3 groups have nine fields. After the raw J3015 comes the truncated J3017
                    ' directly, with no J3016, matching the gap in the header.
                    strLine += "," & If(IsDBNull(reader("tb3_J301001")), "", If(reader("tb3_J301001") <> "", """" & Replace(reader("tb3_J301001"), """", """""") & """", "")) 'J3010
                    strLine += "," & reader("tb3_J301101") 'J3011
                    strLine += "," & reader("tb3_J301201") 'J3012
                    strLine += "," & reader("tb3_J301301") 'J3013
                    strLine += "," & reader("tb3_J301401") 'J3014
                    strLine += "," & reader("tb3_J301501") 'J3015
                    ' The digit-7 column keeps its four-decimal truncation in tb3, even though it
                    ' is now the seventh field of its group instead of the eighth.
                    strLine += "," & (Fix(Decimal.Parse(reader("tb3_J301701")) * 10000) / 10000).ToString("0.0000") 'J3017
                    strLine += "," & reader("tb3_J301801") 'J3018
                    strLine += "," & reader("tb3_J301901") 'J3019
                    strLine += "," & If(IsDBNull(reader("tb3_J301002")), "", If(reader("tb3_J301002") <> "", """" & Replace(reader("tb3_J301002"), """", """""") & """", "")) 'J3020
                    strLine += "," & reader("tb3_J301102") 'J3021
                    strLine += "," & reader("tb3_J301202") 'J3022
                    strLine += "," & reader("tb3_J301302") 'J3023
                    strLine += "," & reader("tb3_J301402") 'J3024
                    strLine += "," & reader("tb3_J301502") 'J3025
                    strLine += "," & (Fix(Decimal.Parse(reader("tb3_J301702")) * 10000) / 10000).ToString("0.0000") 'J3027
                    strLine += "," & reader("tb3_J301802") 'J3028
                    strLine += "," & reader("tb3_J301902") 'J3029
                    strLine += "," & If(IsDBNull(reader("tb3_J301003")), "", If(reader("tb3_J301003") <> "", """" & Replace(reader("tb3_J301003"), """", """""") & """", "")) 'J3030
                    strLine += "," & reader("tb3_J301103") 'J3031
                    strLine += "," & reader("tb3_J301203") 'J3032
                    strLine += "," & reader("tb3_J301303") 'J3033
                    strLine += "," & reader("tb3_J301403") 'J3034
                    strLine += "," & reader("tb3_J301503") 'J3035
                    strLine += "," & (Fix(Decimal.Parse(reader("tb3_J301703")) * 10000) / 10000).ToString("0.0000") 'J3037
                    strLine += "," & reader("tb3_J301803") 'J3038
                    strLine += "," & reader("tb3_J301903") 'J3039
                    strLine += "," & If(IsDBNull(reader("tb3_J301004")), "", If(reader("tb3_J301004") <> "", """" & Replace(reader("tb3_J301004"), """", """""") & """", "")) 'J3040
                    strLine += "," & reader("tb3_J301104") 'J3041
                    strLine += "," & reader("tb3_J301204") 'J3042
                    strLine += "," & reader("tb3_J301304") 'J3043
                    strLine += "," & reader("tb3_J301404") 'J3044
                    strLine += "," & reader("tb3_J301504") 'J3045
                    strLine += "," & (Fix(Decimal.Parse(reader("tb3_J301704")) * 10000) / 10000).ToString("0.0000") 'J3047
                    strLine += "," & reader("tb3_J301804") 'J3048
                    strLine += "," & reader("tb3_J301904") 'J3049
                    strLine += "," & If(IsDBNull(reader("tb3_J301005")), "", If(reader("tb3_J301005") <> "", """" & Replace(reader("tb3_J301005"), """", """""") & """", "")) 'J3050
                    strLine += "," & reader("tb3_J301105") 'J3051
                    strLine += "," & reader("tb3_J301205") 'J3052
                    strLine += "," & reader("tb3_J301305") 'J3053
                    strLine += "," & reader("tb3_J301405") 'J3054
                    strLine += "," & reader("tb3_J301505") 'J3055
                    strLine += "," & (Fix(Decimal.Parse(reader("tb3_J301705")) * 10000) / 10000).ToString("0.0000") 'J3057
                    strLine += "," & reader("tb3_J301805") 'J3058
                    strLine += "," & reader("tb3_J301905") 'J3059
                    strLine += "," & If(IsDBNull(reader("tb3_J301006")), "", If(reader("tb3_J301006") <> "", """" & Replace(reader("tb3_J301006"), """", """""") & """", "")) 'J3060
                    strLine += "," & reader("tb3_J301106") 'J3061
                    strLine += "," & reader("tb3_J301206") 'J3062
                    strLine += "," & reader("tb3_J301306") 'J3063
                    strLine += "," & reader("tb3_J301406") 'J3064
                    strLine += "," & reader("tb3_J301506") 'J3065
                    strLine += "," & (Fix(Decimal.Parse(reader("tb3_J301706")) * 10000) / 10000).ToString("0.0000") 'J3067
                    strLine += "," & reader("tb3_J301806") 'J3068
                    strLine += "," & reader("tb3_J301906") 'J3069
                    strLine += "," & If(IsDBNull(reader("tb3_J301007")), "", If(reader("tb3_J301007") <> "", """" & Replace(reader("tb3_J301007"), """", """""") & """", "")) 'J3070
                    strLine += "," & reader("tb3_J301107") 'J3071
                    strLine += "," & reader("tb3_J301207") 'J3072
                    strLine += "," & reader("tb3_J301307") 'J3073
                    strLine += "," & reader("tb3_J301407") 'J3074
                    strLine += "," & reader("tb3_J301507") 'J3075
                    strLine += "," & (Fix(Decimal.Parse(reader("tb3_J301707")) * 10000) / 10000).ToString("0.0000") 'J3077
                    strLine += "," & reader("tb3_J301807") 'J3078
                    strLine += "," & reader("tb3_J301907") 'J3079
                    strLine += "," & If(IsDBNull(reader("tb3_J301008")), "", If(reader("tb3_J301008") <> "", """" & Replace(reader("tb3_J301008"), """", """""") & """", "")) 'J3080
                    strLine += "," & reader("tb3_J301108") 'J3081
                    strLine += "," & reader("tb3_J301208") 'J3082
                    strLine += "," & reader("tb3_J301308") 'J3083
                    strLine += "," & reader("tb3_J301408") 'J3084
                    strLine += "," & reader("tb3_J301508") 'J3085
                    strLine += "," & (Fix(Decimal.Parse(reader("tb3_J301708")) * 10000) / 10000).ToString("0.0000") 'J3087
                    strLine += "," & reader("tb3_J301808") 'J3088
                    strLine += "," & reader("tb3_J301908") 'J3089
                    strLine += "," & If(IsDBNull(reader("tb3_J301009")), "", If(reader("tb3_J301009") <> "", """" & Replace(reader("tb3_J301009"), """", """""") & """", "")) 'J3090
                    strLine += "," & reader("tb3_J301109") 'J3091
                    strLine += "," & reader("tb3_J301209") 'J3092
                    strLine += "," & reader("tb3_J301309") 'J3093
                    strLine += "," & reader("tb3_J301409") 'J3094
                    strLine += "," & reader("tb3_J301509") 'J3095
                    strLine += "," & (Fix(Decimal.Parse(reader("tb3_J301709")) * 10000) / 10000).ToString("0.0000") 'J3097
                    strLine += "," & reader("tb3_J301809") 'J3098
                    strLine += "," & reader("tb3_J301909") 'J3099
                    ' Seven Refer2 calls for J35xx. J3506 and J3507 are not requested, matching
                    ' the header.
                    strLine += "," & Refer2("JISY08F22E", "J3501", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J3501
                    strLine += "," & Refer2("JISY08F22E", "J3502", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J3502
                    strLine += "," & Refer2("JISY08F22E", "J3503", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J3503
                    strLine += "," & Refer2("JISY08F22E", "J3504", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J3504
                    strLine += "," & Refer2("JISY08F22E", "J3505", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J3505
                    strLine += "," & Refer2("JISY08F22E", "J3508", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J3508
                    strLine += "," & Refer2("JISY08F22E", "J3509", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J3509

                    ' tb4 is written exactly like tb3: 81 values in nine-field groups, with no
                    ' digit-6 field.
                    strLine += "," & If(IsDBNull(reader("tb4_J401001")), "", If(reader("tb4_J401001") <> "", """" & Replace(reader("tb4_J401001"), """", """""") & """", "")) 'J4010
                    strLine += "," & reader("tb4_J401101") 'J4011
                    strLine += "," & reader("tb4_J401201") 'J4012
                    strLine += "," & reader("tb4_J401301") 'J4013
                    strLine += "," & reader("tb4_J401401") 'J4014
                    strLine += "," & reader("tb4_J401501") 'J4015
                    ' Same four-decimal truncation as the other digit-7 columns. For example,
                    ' 3.14159 is written as 3.1415.
                    strLine += "," & (Fix(Decimal.Parse(reader("tb4_J401701")) * 10000) / 10000).ToString("0.0000") 'J4017
                    strLine += "," & reader("tb4_J401801") 'J4018
                    strLine += "," & reader("tb4_J401901") 'J4019
                    strLine += "," & If(IsDBNull(reader("tb4_J401002")), "", If(reader("tb4_J401002") <> "", """" & Replace(reader("tb4_J401002"), """", """""") & """", "")) 'J4020
                    strLine += "," & reader("tb4_J401102") 'J4021
                    strLine += "," & reader("tb4_J401202") 'J4022
                    strLine += "," & reader("tb4_J401302") 'J4023
                    strLine += "," & reader("tb4_J401402") 'J4024
                    strLine += "," & reader("tb4_J401502") 'J4025
                    strLine += "," & (Fix(Decimal.Parse(reader("tb4_J401702")) * 10000) / 10000).ToString("0.0000") 'J4027
                    strLine += "," & reader("tb4_J401802") 'J4028
                    strLine += "," & reader("tb4_J401902") 'J4029
                    strLine += "," & If(IsDBNull(reader("tb4_J401003")), "", If(reader("tb4_J401003") <> "", """" & Replace(reader("tb4_J401003"), """", """""") & """", "")) 'J4030
                    strLine += "," & reader("tb4_J401103") 'J4031
                    strLine += "," & reader("tb4_J401203") 'J4032
                    strLine += "," & reader("tb4_J401303") 'J4033
                    strLine += "," & reader("tb4_J401403") 'J4034
                    strLine += "," & reader("tb4_J401503") 'J4035
                    strLine += "," & (Fix(Decimal.Parse(reader("tb4_J401703")) * 10000) / 10000).ToString("0.0000") 'J4037
                    strLine += "," & reader("tb4_J401803") 'J4038
                    strLine += "," & reader("tb4_J401903") 'J4039
                    strLine += "," & If(IsDBNull(reader("tb4_J401004")), "", If(reader("tb4_J401004") <> "", """" & Replace(reader("tb4_J401004"), """", """""") & """", "")) 'J4040
                    strLine += "," & reader("tb4_J401104") 'J4041
                    strLine += "," & reader("tb4_J401204") 'J4042
                    strLine += "," & reader("tb4_J401304") 'J4043
                    strLine += "," & reader("tb4_J401404") 'J4044
                    strLine += "," & reader("tb4_J401504") 'J4045
                    strLine += "," & (Fix(Decimal.Parse(reader("tb4_J401704")) * 10000) / 10000).ToString("0.0000") 'J4047
                    strLine += "," & reader("tb4_J401804") 'J4048
                    strLine += "," & reader("tb4_J401904") 'J4049
                    strLine += "," & If(IsDBNull(reader("tb4_J401005")), "", If(reader("tb4_J401005") <> "", """" & Replace(reader("tb4_J401005"), """", """""") & """", "")) 'J4050
                    strLine += "," & reader("tb4_J401105") 'J4051
                    strLine += "," & reader("tb4_J401205") 'J4052
                    strLine += "," & reader("tb4_J401305") 'J4053
                    strLine += "," & reader("tb4_J401405") 'J4054
                    strLine += "," & reader("tb4_J401505") 'J4055
                    strLine += "," & (Fix(Decimal.Parse(reader("tb4_J401705")) * 10000) / 10000).ToString("0.0000") 'J4057
                    strLine += "," & reader("tb4_J401805") 'J4058
                    strLine += "," & reader("tb4_J401905") 'J4059
                    strLine += "," & If(IsDBNull(reader("tb4_J401006")), "", If(reader("tb4_J401006") <> "", """" & Replace(reader("tb4_J401006"), """", """""") & """", "")) 'J4060
                    strLine += "," & reader("tb4_J401106") 'J4061
                    strLine += "," & reader("tb4_J401206") 'J4062
                    strLine += "," & reader("tb4_J401306") 'J4063
                    strLine += "," & reader("tb4_J401406") 'J4064
                    strLine += "," & reader("tb4_J401506") 'J4065
                    strLine += "," & (Fix(Decimal.Parse(reader("tb4_J401706")) * 10000) / 10000).ToString("0.0000") 'J4067
                    strLine += "," & reader("tb4_J401806") 'J4068
                    strLine += "," & reader("tb4_J401906") 'J4069
                    strLine += "," & If(IsDBNull(reader("tb4_J401007")), "", If(reader("tb4_J401007") <> "", """" & Replace(reader("tb4_J401007"), """", """""") & """", "")) 'J4070
                    strLine += "," & reader("tb4_J401107") 'J4071
                    strLine += "," & reader("tb4_J401207") 'J4072
                    strLine += "," & reader("tb4_J401307") 'J4073
                    strLine += "," & reader("tb4_J401407") 'J4074
                    strLine += "," & reader("tb4_J401507") 'J4075
                    strLine += "," & (Fix(Decimal.Parse(reader("tb4_J401707")) * 10000) / 10000).ToString("0.0000") 'J4077
                    strLine += "," & reader("tb4_J401807") 'J4078
                    strLine += "," & reader("tb4_J401907") 'J4079
                    strLine += "," & If(IsDBNull(reader("tb4_J401008")), "", If(reader("tb4_J401008") <> "", """" & Replace(reader("tb4_J401008"), """", """""") & """", "")) 'J4080
                    strLine += "," & reader("tb4_J401108") 'J4081
                    strLine += "," & reader("tb4_J401208") 'J4082
                    strLine += "," & reader("tb4_J401308") 'J4083
                    strLine += "," & reader("tb4_J401408") 'J4084
                    strLine += "," & reader("tb4_J401508") 'J4085
                    strLine += "," & (Fix(Decimal.Parse(reader("tb4_J401708")) * 10000) / 10000).ToString("0.0000") 'J4087
                    strLine += "," & reader("tb4_J401808") 'J4088
                    strLine += "," & reader("tb4_J401908") 'J4089
                    strLine += "," & If(IsDBNull(reader("tb4_J401009")), "", If(reader("tb4_J401009") <> "", """" & Replace(reader("tb4_J401009"), """", """""") & """", "")) 'J4090
                    strLine += "," & reader("tb4_J401109") 'J4091
                    strLine += "," & reader("tb4_J401209") 'J4092
                    strLine += "," & reader("tb4_J401309") 'J4093
                    strLine += "," & reader("tb4_J401409") 'J4094
                    strLine += "," & reader("tb4_J401509") 'J4095
                    strLine += "," & (Fix(Decimal.Parse(reader("tb4_J401709")) * 10000) / 10000).ToString("0.0000") 'J4097
                    strLine += "," & reader("tb4_J401809") 'J4098
                    strLine += "," & reader("tb4_J401909") 'J4099
                    ' The final seven Refer2 calls cover J4501 to J4509, without J4506 and J4507.
                    ' Each data line therefore makes 31 Refer2 calls in total (1 + 8 + 8 + 7 + 7)
                    ' plus 2 Refer calls, all built from the same key values.
                    strLine += "," & Refer2("JISY08F22E", "J4501", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J4501
                    strLine += "," & Refer2("JISY08F22E", "J4502", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J4502
                    strLine += "," & Refer2("JISY08F22E", "J4503", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J4503
                    strLine += "," & Refer2("JISY08F22E", "J4504", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J4504
                    strLine += "," & Refer2("JISY08F22E", "J4505", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J4505
                    strLine += "," & Refer2("JISY08F22E", "J4508", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J4508
                    strLine += "," & Refer2("JISY08F22E", "J4509", "NENDO='" & reader("tb1_NENDO") & "' AND " & "TCD" & "=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) 'J4509

                    ' Only data lines go through CNM_CUT before being written; the header was
                    ' written unchanged.
                    sw.WriteLine(CNM_CUT(strLine))
                    ' Incremented only after the write, so a line that fails while being formatted
                    ' is not counted. The final count decides whether the file is kept.
                    pRCDCNT = pRCDCNT + 1
                End While
            End If

            ' Closing on the normal path flushes buffered output to the file. Clearing flg_OPEN on
            ' the next line stops the Finally block from closing the writer again.
            sw.Close()
            flg_OPEN = False
        Catch ex As Exception
            ' Every exception inside the Try is rethrown with the method name prefixed to its
            ' message and the original kept as InnerException. This includes Decimal.Parse errors
            ' and errors from the query or the lookups.
            Throw New Exception("JY07024F1CV " & ex.Message, ex)
        Finally
            ' Closes the writer only on the exception path. It must run before the delete below,
            ' because the file cannot be deleted while this writer still holds it open.
            If flg_OPEN = True Then sw.Close()
            ' A count of zero means either an empty result or a failure before the first data
            ' line; in both cases the header-only file is removed. This check also runs after an
            ' exception, so if some rows were written before a failure, the partial file is kept
            ' and those rows still count toward JISCNT.
            If pRCDCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' Adds this file's data-line count to JISCNT. For example, 12 rows written with
                ' JISCNT at 30 beforehand leaves it at 42.
                JISCNT = JISCNT + pRCDCNT
            End If
            ' Disposed last, after the decision about the file. It is Nothing only when the query
            ' call never returned a reader.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        ' Reached only when nothing escaped the Try, since the Catch always rethrows.
        exitCode = True

        ' The caller sees True for any completed export, including one that wrote no rows and
        ' deleted its file. Errors arrive only as exceptions.
        Return exitCode
    End Function

End Class
