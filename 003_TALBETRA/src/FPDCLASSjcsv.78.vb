' Writes a CSV file at the given path from the inner join of JISYFINP1 to JISYFINP4. The file has
' one quoted header line, then one line for each joined row. The one method works in a fixed
' order: open the writer, write the header, query through DBJ.ExecuteSql2, format and write each
' row, close the writer, and in Finally either delete the file or add the row count to JISCNT.
' Each line mixes the joined columns with per-row lookups through Refer, Refer2 and GetWareki2.
' Each table contributes blocks of ten or nine columns, followed by summary values from
' JISY08F112.
Option Explicit On

Imports System.Data.Odbc
Imports CMNVAR

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' A call shows its result in three places: the file at pPATH, the increase of JISCNT, and the
    ''' return value. After a normal run with n joined rows, the file holds 1 + n lines and JISCNT
    ''' has grown by n. Each data line is built with the same 376 fields as the header. When n is 0,
    ''' no file is left at pPATH and JISCNT is unchanged, yet the call still returns True.
    ''' </summary>
    Public Function JY07032F1CV(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' It starts as Nothing so the Finally block can tell whether the query ever produced a
        ' reader.
        Dim objRD As System.Data.Odbc.OdbcDataReader = Nothing    'DataReaderクラスのオブジェクトを宣言
        ' The query text is built only from literals, so nothing supplied at call time changes
        ' what is read. There is no WHERE clause, and the export covers every key combination that
        ' the joins produce. Each appended piece after the first starts with a comma or a space,
        ' and that is what keeps the concatenated SQL well formed. A piece appended without its
        ' leading separator would run straight into the previous alias.
        Dim strSQL As String = ""
        ' Holds one complete output line at a time: first the 376 header names, then, inside the
        ' loop, each data row. A row is assembled in memory and written with a single WriteLine.
        ' So if a field throws part way through, that row is not written at all rather than
        ' written in part. The loop resets it to an empty string at the top of each iteration;
        ' without that reset, each row would carry all earlier rows in front of it.
        Dim strLine As String = "" 'データ格納変数

        ' This is True only while the writer is open and has not yet been closed by the Try block.
        ' The Finally block uses it to close the writer exactly once.
        Dim bolOPEN As Boolean = False
        ' Zero rows means the output file is deleted in the Finally block.
        Dim intCOUNT As Integer = 0

        ' The reader is indexed by the tbN_ aliases, never by position, so the order of this
        ' SELECT list does not affect the CSV. The CSV column order comes only from the append
        ' sequence in the loop. A new column has to be added in three places: here, in the header
        ' and in the row.
        strSQL = "SELECT "
        ' The three key columns come only from tb1. The join conditions force tb2, tb3 and tb4 to
        ' hold equal values, so selecting their copies would add nothing. None of the keys is
        ' written as a raw column. TCD, NENDO and HCD only feed the year text, the padded insurer
        ' number, and the filters of every Refer and Refer2 call in the loop.
        strSQL &= " tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.NENDO As tb1_NENDO"
        ' HCD is used in two ways in each row. Val takes its leading numeric part for the "000"
        ' insurer number, so a stored 12 becomes 012. The Refer and Refer2 filters instead receive
        ' the value exactly as the reader returns it.
        strSQL &= ",tb1.HCD As tb1_HCD"
        ' Column names follow the pattern J101, then one field digit, then a two-digit block
        ' number, so J101701 is field 7 of block 01. The list runs block by block, fields 0 to 9
        ' within each block, nine blocks in all, giving 90 tb1 columns. Header names put the block
        ' first and the field second, so tb1_J101702 (field 7, block 02) is written under J1027.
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
        ' Block 02 repeats the ten field digits with the suffix 02. Every block from 01 to 09 is
        ' complete here, and the loop depends on that because it reads all ten aliases of each
        ' block by name.
        strSQL &= ",tb1.J101002 As tb1_J101002"
        strSQL &= ",tb1.J101102 As tb1_J101102"
        strSQL &= ",tb1.J101202 As tb1_J101202"
        strSQL &= ",tb1.J101302 As tb1_J101302"
        strSQL &= ",tb1.J101402 As tb1_J101402"
        strSQL &= ",tb1.J101502 As tb1_J101502"
        ' Field digit 6 is selected for every tb1 block. So tb1_J101602 exists and is written raw
        ' under header J1026, while tb3 and tb4 have no such column.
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
        strSQL &= ",tb1.J101008 As tb1_J101008"
        strSQL &= ",tb1.J101108 As tb1_J101108"
        strSQL &= ",tb1.J101208 As tb1_J101208"
        strSQL &= ",tb1.J101308 As tb1_J101308"
        strSQL &= ",tb1.J101408 As tb1_J101408"
        strSQL &= ",tb1.J101508 As tb1_J101508"
        strSQL &= ",tb1.J101608 As tb1_J101608"
        strSQL &= ",tb1.J101708 As tb1_J101708"
        strSQL &= ",tb1.J101808 As tb1_J101808"
        strSQL &= ",tb1.J101908 As tb1_J101908"
        ' Block 09 closes tb1. Its ten aliases end in 09 and pair with header names J1090 to
        ' J1099.
        strSQL &= ",tb1.J101009 As tb1_J101009"
        strSQL &= ",tb1.J101109 As tb1_J101109"
        strSQL &= ",tb1.J101209 As tb1_J101209"
        strSQL &= ",tb1.J101309 As tb1_J101309"
        strSQL &= ",tb1.J101409 As tb1_J101409"
        strSQL &= ",tb1.J101509 As tb1_J101509"
        strSQL &= ",tb1.J101609 As tb1_J101609"
        strSQL &= ",tb1.J101709 As tb1_J101709"
        strSQL &= ",tb1.J101809 As tb1_J101809"
        strSQL &= ",tb1.J101909 As tb1_J101909"
        ' tb2 mirrors tb1 exactly, with the prefix J201 in place of J101: nine blocks of ten
        ' fields, 90 columns. The loop applies the same rules to both tables, keyed only by field
        ' digit: quoted text for 0, raw values for 1–6, 8 and 9, and four-decimal truncation for
        ' 7.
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
        ' Block 02 of tb2. These aliases pair with header names J2020 to J2029, in the same field
        ' order.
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
        strSQL &= ",tb2.J201008 As tb2_J201008"
        strSQL &= ",tb2.J201108 As tb2_J201108"
        strSQL &= ",tb2.J201208 As tb2_J201208"
        strSQL &= ",tb2.J201308 As tb2_J201308"
        strSQL &= ",tb2.J201408 As tb2_J201408"
        strSQL &= ",tb2.J201508 As tb2_J201508"
        strSQL &= ",tb2.J201608 As tb2_J201608"
        strSQL &= ",tb2.J201708 As tb2_J201708"
        strSQL &= ",tb2.J201808 As tb2_J201808"
        strSQL &= ",tb2.J201908 As tb2_J201908"
        strSQL &= ",tb2.J201009 As tb2_J201009"
        strSQL &= ",tb2.J201109 As tb2_J201109"
        strSQL &= ",tb2.J201209 As tb2_J201209"
        strSQL &= ",tb2.J201309 As tb2_J201309"
        strSQL &= ",tb2.J201409 As tb2_J201409"
        strSQL &= ",tb2.J201509 As tb2_J201509"
        strSQL &= ",tb2.J201609 As tb2_J201609"
        strSQL &= ",tb2.J201709 As tb2_J201709"
        strSQL &= ",tb2.J201809 As tb2_J201809"
        strSQL &= ",tb2.J201909 As tb2_J201909"
        ' tb3 selects only nine fields per block, digits 0 to 5 and 7 to 9, giving 81 columns.
        ' Because the reader is indexed by alias, asking it for a name that is not in this list
        ' makes the reader's indexer throw IndexOutOfRangeException, which the Catch turns into an
        ' aborted export.
        strSQL &= ",tb3.J301001 As tb3_J301001"
        strSQL &= ",tb3.J301101 As tb3_J301101"
        strSQL &= ",tb3.J301201 As tb3_J301201"
        strSQL &= ",tb3.J301301 As tb3_J301301"
        strSQL &= ",tb3.J301401 As tb3_J301401"
        strSQL &= ",tb3.J301501 As tb3_J301501"
        ' Field 7 follows field 5 directly here. This is the column the loop truncates to four
        ' decimals, although in a tb3 block it is the seventh value written, not the eighth.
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
        ' Block 06 begins here with J301006, which is field 0 of block 06 and is present. The
        ' digit after J301 is the field and the last two digits are the block. So the absent names
        ' are J3016 followed by a block number, not the names that end in 06.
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
        strSQL &= ",tb3.J301008 As tb3_J301008"
        strSQL &= ",tb3.J301108 As tb3_J301108"
        strSQL &= ",tb3.J301208 As tb3_J301208"
        strSQL &= ",tb3.J301308 As tb3_J301308"
        strSQL &= ",tb3.J301408 As tb3_J301408"
        strSQL &= ",tb3.J301508 As tb3_J301508"
        strSQL &= ",tb3.J301708 As tb3_J301708"
        strSQL &= ",tb3.J301808 As tb3_J301808"
        strSQL &= ",tb3.J301908 As tb3_J301908"
        strSQL &= ",tb3.J301009 As tb3_J301009"
        strSQL &= ",tb3.J301109 As tb3_J301109"
        strSQL &= ",tb3.J301209 As tb3_J301209"
        strSQL &= ",tb3.J301309 As tb3_J301309"
        strSQL &= ",tb3.J301409 As tb3_J301409"
        strSQL &= ",tb3.J301509 As tb3_J301509"
        strSQL &= ",tb3.J301709 As tb3_J301709"
        strSQL &= ",tb3.J301809 As tb3_J301809"
        strSQL &= ",tb3.J301909 As tb3_J301909"
        ' tb4 uses the tb3 shape with the prefix J401: nine fields per block, no field 6, nine
        ' blocks, 81 columns. Together with tb1 and tb2, that gives 90 + 90 + 81 + 81 = 342 joined
        ' data columns per row. Adding the 4 leading fields and the 30 summary lookups gives the
        ' 376 fields of each line.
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
        strSQL &= ",tb4.J401008 As tb4_J401008"
        strSQL &= ",tb4.J401108 As tb4_J401108"
        strSQL &= ",tb4.J401208 As tb4_J401208"
        strSQL &= ",tb4.J401308 As tb4_J401308"
        strSQL &= ",tb4.J401408 As tb4_J401408"
        strSQL &= ",tb4.J401508 As tb4_J401508"
        strSQL &= ",tb4.J401708 As tb4_J401708"
        strSQL &= ",tb4.J401808 As tb4_J401808"
        strSQL &= ",tb4.J401908 As tb4_J401908"
        strSQL &= ",tb4.J401009 As tb4_J401009"
        strSQL &= ",tb4.J401109 As tb4_J401109"
        strSQL &= ",tb4.J401209 As tb4_J401209"
        strSQL &= ",tb4.J401309 As tb4_J401309"
        strSQL &= ",tb4.J401409 As tb4_J401409"
        strSQL &= ",tb4.J401509 As tb4_J401509"
        strSQL &= ",tb4.J401709 As tb4_J401709"
        strSQL &= ",tb4.J401809 As tb4_J401809"
        ' This is the last column of the SELECT list. The FROM piece that follows starts with a
        ' space, so the alias tb4_J401909 and the keyword stay apart. A column appended after this
        ' one needs its own leading comma, like every line above.
        strSQL &= ",tb4.J401909 As tb4_J401909"

        ' Rows are matched on HCD, NENDO and TCD. A row is produced only for an HCD that has rows in
        ' all four tables.
        strSQL &= " from JISYFINP1 As tb1 "
        ' Each join compares tb2, tb3 and tb4 against tb1 on all three keys. If a table holds more
        ' than one row for the same HCD, NENDO and TCD, the inner join emits one row for every
        ' combination. For example, two rows for one key in tb2 and two in tb3, with one each in
        ' tb1 and tb4, give 2 × 2 = 4 CSV lines and raise intCOUNT and JISCNT by 4.
        strSQL &= " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        strSQL &= " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        strSQL &= " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"

        ' This sort fixes the file order: by year first, then by insurer code within each year.
        strSQL &= " ORDER BY"
        ' Only NENDO and HCD are sorted on. TCD is not part of the ORDER BY, so some rows come out
        ' in whatever order the database returns them: rows that share a year and HCD but differ
        ' in TCD, and duplicate rows from the join.
        strSQL &= " tb1.NENDO ASC"
        strSQL &= " , tb1.HCD ASC"
        ' The trailing space has no effect on the query. The statement is complete here and is
        ' passed to DBJ.ExecuteSql2 as built.
        strSQL &= " "

        ' This value stands only until the final assignment. Any exit before that is an exception,
        ' not a return.
        JY07032F1CV = False

        'CSV
        Dim setWR As System.Text.Encoding = System.Text.Encoding.GetEncoding(932) 'Shift JISの場合
        ' The file is opened before the Try block, with append set to False, so any existing file
        ' at pPATH is overwritten. If the path cannot be opened, the exception escapes without the
        ' "JY07032F1CV" prefix. None of the Finally cleanup runs in that case.
        Dim objWR As New System.IO.StreamWriter( _
                            pPATH, _
                            False, _
                            setWR)

        ' This runs only after the StreamWriter constructor has returned, so the flag is True
        ' exactly when there is an open writer. Nothing between this assignment and the Try can
        ' throw, so no path leaves the writer open outside the Try.
        bolOPEN = True

        ' Lines passed to WriteLine are held in the writer's buffer. When an exception leaves this
        ' block, the Close in Finally still flushes what was buffered. So every row finished
        ' before the failure reaches the file, while the row being built when it failed never
        ' does.
        Try

            '表題
            strLine = ""
            ' The header has 376 names: year, insurer number, insurer name, J0151, then 90 + 8 +
            ' 90 + 8 + 81 + 7 + 81 + 7 result columns. Every data row appends its fields in
            ' exactly this order. Adding, removing or reordering a name here needs the same change
            ' in the row-building code below, or all later columns shift.
            strLine &= """年度"""
            ' In a Visual Basic literal, a doubled quote stands for one quote character. So this
            ' literal yields a comma followed by the name wrapped in double quotes, and every
            ' header name is written quoted this way. Each name after the first brings its own
            ' leading comma, so the line has no trailing comma.
            strLine &= ",""保険者番号"""
            strLine &= ",""保険者名"""
            strLine &= ",""J0151"""
            ' Header names J1010 to J1099 follow the pattern J10, block digit, field digit. So
            ' J1010 is block 1 field 0 and pairs with tb1_J101001, the quoted text field. The tens
            ' digit counts blocks 1 to 9 and the units digit counts fields 0 to 9, so ten
            ' consecutive names belong to one block.
            strLine &= ",""J1010"""
            strLine &= ",""J1011"""
            strLine &= ",""J1012"""
            strLine &= ",""J1013"""
            strLine &= ",""J1014"""
            strLine &= ",""J1015"""
            strLine &= ",""J1016"""
            strLine &= ",""J1017"""
            strLine &= ",""J1018"""
            ' J1019 closes block 1 and pairs with tb1_J101901, the last raw value of that block.
            ' J1020 opens block 2 with tb1_J101002.
            strLine &= ",""J1019"""
            strLine &= ",""J1020"""
            strLine &= ",""J1021"""
            strLine &= ",""J1022"""
            strLine &= ",""J1023"""
            strLine &= ",""J1024"""
            strLine &= ",""J1025"""
            strLine &= ",""J1026"""
            strLine &= ",""J1027"""
            strLine &= ",""J1028"""
            strLine &= ",""J1029"""
            strLine &= ",""J1030"""
            strLine &= ",""J1031"""
            strLine &= ",""J1032"""
            strLine &= ",""J1033"""
            strLine &= ",""J1034"""
            strLine &= ",""J1035"""
            strLine &= ",""J1036"""
            strLine &= ",""J1037"""
            strLine &= ",""J1038"""
            strLine &= ",""J1039"""
            strLine &= ",""J1040"""
            strLine &= ",""J1041"""
            strLine &= ",""J1042"""
            strLine &= ",""J1043"""
            strLine &= ",""J1044"""
            strLine &= ",""J1045"""
            strLine &= ",""J1046"""
            strLine &= ",""J1047"""
            strLine &= ",""J1048"""
            strLine &= ",""J1049"""
            strLine &= ",""J1050"""
            strLine &= ",""J1051"""
            strLine &= ",""J1052"""
            strLine &= ",""J1053"""
            strLine &= ",""J1054"""
            strLine &= ",""J1055"""
            strLine &= ",""J1056"""
            strLine &= ",""J1057"""
            strLine &= ",""J1058"""
            strLine &= ",""J1059"""
            strLine &= ",""J1060"""
            strLine &= ",""J1061"""
            strLine &= ",""J1062"""
            strLine &= ",""J1063"""
            strLine &= ",""J1064"""
            strLine &= ",""J1065"""
            strLine &= ",""J1066"""
            strLine &= ",""J1067"""
            strLine &= ",""J1068"""
            strLine &= ",""J1069"""
            strLine &= ",""J1070"""
            strLine &= ",""J1071"""
            strLine &= ",""J1072"""
            strLine &= ",""J1073"""
            strLine &= ",""J1074"""
            strLine &= ",""J1075"""
            strLine &= ",""J1076"""
            strLine &= ",""J1077"""
            strLine &= ",""J1078"""
            strLine &= ",""J1079"""
            strLine &= ",""J1080"""
            strLine &= ",""J1081"""
            strLine &= ",""J1082"""
            strLine &= ",""J1083"""
            strLine &= ",""J1084"""
            strLine &= ",""J1085"""
            strLine &= ",""J1086"""
            strLine &= ",""J1087"""
            strLine &= ",""J1088"""
            strLine &= ",""J1089"""
            strLine &= ",""J1090"""
            strLine &= ",""J1091"""
            strLine &= ",""J1092"""
            strLine &= ",""J1093"""
            strLine &= ",""J1094"""
            strLine &= ",""J1095"""
            strLine &= ",""J1096"""
            strLine &= ",""J1097"""
            strLine &= ",""J1098"""
            ' J1099 pairs with tb1_J101909, field 9 of block 09. It is the 94th field of every
            ' line: 4 leading fields plus 90.
            strLine &= ",""J1099"""
            ' J1507 is absent here. The row code appends the same eight Refer2 values, so both
            ' stay at eight columns.
            strLine &= ",""J1501"""
            ' These summary names are the same strings that the loop passes to Refer2 as the
            ' column to read, such as J1502 for J1502; they are not SELECT aliases. They occupy
            ' positions 95 to 102 of each line.
            strLine &= ",""J1502"""
            strLine &= ",""J1503"""
            strLine &= ",""J1504"""
            strLine &= ",""J1505"""
            strLine &= ",""J1506"""
            strLine &= ",""J1508"""
            strLine &= ",""J1509"""

            ' The J20 names pair with tb2 in the same way as the J10 names with tb1. For example,
            ' J2045 is block 4 field 5 and is read from tb2_J201504. These 90 names fill positions
            ' 103 to 192.
            strLine &= ",""J2010"""
            strLine &= ",""J2011"""
            strLine &= ",""J2012"""
            strLine &= ",""J2013"""
            strLine &= ",""J2014"""
            strLine &= ",""J2015"""
            strLine &= ",""J2016"""
            strLine &= ",""J2017"""
            strLine &= ",""J2018"""
            strLine &= ",""J2019"""
            strLine &= ",""J2020"""
            strLine &= ",""J2021"""
            strLine &= ",""J2022"""
            strLine &= ",""J2023"""
            strLine &= ",""J2024"""
            strLine &= ",""J2025"""
            strLine &= ",""J2026"""
            strLine &= ",""J2027"""
            strLine &= ",""J2028"""
            strLine &= ",""J2029"""
            strLine &= ",""J2030"""
            strLine &= ",""J2031"""
            strLine &= ",""J2032"""
            strLine &= ",""J2033"""
            strLine &= ",""J2034"""
            strLine &= ",""J2035"""
            strLine &= ",""J2036"""
            strLine &= ",""J2037"""
            strLine &= ",""J2038"""
            strLine &= ",""J2039"""
            strLine &= ",""J2040"""
            strLine &= ",""J2041"""
            strLine &= ",""J2042"""
            strLine &= ",""J2043"""
            strLine &= ",""J2044"""
            strLine &= ",""J2045"""
            strLine &= ",""J2046"""
            strLine &= ",""J2047"""
            strLine &= ",""J2048"""
            strLine &= ",""J2049"""
            strLine &= ",""J2050"""
            strLine &= ",""J2051"""
            strLine &= ",""J2052"""
            strLine &= ",""J2053"""
            strLine &= ",""J2054"""
            strLine &= ",""J2055"""
            strLine &= ",""J2056"""
            strLine &= ",""J2057"""
            strLine &= ",""J2058"""
            strLine &= ",""J2059"""
            strLine &= ",""J2060"""
            strLine &= ",""J2061"""
            strLine &= ",""J2062"""
            strLine &= ",""J2063"""
            strLine &= ",""J2064"""
            strLine &= ",""J2065"""
            strLine &= ",""J2066"""
            strLine &= ",""J2067"""
            strLine &= ",""J2068"""
            strLine &= ",""J2069"""
            strLine &= ",""J2070"""
            strLine &= ",""J2071"""
            strLine &= ",""J2072"""
            strLine &= ",""J2073"""
            strLine &= ",""J2074"""
            strLine &= ",""J2075"""
            strLine &= ",""J2076"""
            strLine &= ",""J2077"""
            strLine &= ",""J2078"""
            strLine &= ",""J2079"""
            strLine &= ",""J2080"""
            strLine &= ",""J2081"""
            strLine &= ",""J2082"""
            strLine &= ",""J2083"""
            strLine &= ",""J2084"""
            strLine &= ",""J2085"""
            strLine &= ",""J2086"""
            strLine &= ",""J2087"""
            strLine &= ",""J2088"""
            strLine &= ",""J2089"""
            strLine &= ",""J2090"""
            strLine &= ",""J2091"""
            strLine &= ",""J2092"""
            strLine &= ",""J2093"""
            strLine &= ",""J2094"""
            strLine &= ",""J2095"""
            strLine &= ",""J2096"""
            strLine &= ",""J2097"""
            strLine &= ",""J2098"""
            strLine &= ",""J2099"""
            ' Unlike the J35 and J45 groups, this group keeps J2506, and like J15 it has no J2507.
            ' Its eight names fill positions 193 to 200.
            strLine &= ",""J2501"""
            strLine &= ",""J2502"""
            strLine &= ",""J2503"""
            strLine &= ",""J2504"""
            strLine &= ",""J2505"""
            strLine &= ",""J2506"""
            strLine &= ",""J2508"""
            strLine &= ",""J2509"""

            ' From here on the names skip every code ending in 6 within a block (J3016, J3026, …),
            ' because tb3 and tb4 have no field-6 columns.
            strLine &= ",""J3010"""
            ' The 81 tb3 names fill positions 201 to 281, nine to a block.
            strLine &= ",""J3011"""
            strLine &= ",""J3012"""
            strLine &= ",""J3013"""
            strLine &= ",""J3014"""
            strLine &= ",""J3015"""
            ' J3017 follows J3015 with no J3016 between them. It pairs with tb3_J301701, the value
            ' truncated to four decimals. Block 1 of tb3 is therefore J3010 to J3015 plus J3017 to
            ' J3019, nine names.
            strLine &= ",""J3017"""
            strLine &= ",""J3018"""
            strLine &= ",""J3019"""
            strLine &= ",""J3020"""
            strLine &= ",""J3021"""
            strLine &= ",""J3022"""
            strLine &= ",""J3023"""
            strLine &= ",""J3024"""
            strLine &= ",""J3025"""
            strLine &= ",""J3027"""
            strLine &= ",""J3028"""
            strLine &= ",""J3029"""
            strLine &= ",""J3030"""
            strLine &= ",""J3031"""
            strLine &= ",""J3032"""
            strLine &= ",""J3033"""
            strLine &= ",""J3034"""
            strLine &= ",""J3035"""
            strLine &= ",""J3037"""
            strLine &= ",""J3038"""
            strLine &= ",""J3039"""
            strLine &= ",""J3040"""
            strLine &= ",""J3041"""
            strLine &= ",""J3042"""
            strLine &= ",""J3043"""
            strLine &= ",""J3044"""
            strLine &= ",""J3045"""
            strLine &= ",""J3047"""
            strLine &= ",""J3048"""
            strLine &= ",""J3049"""
            strLine &= ",""J3050"""
            strLine &= ",""J3051"""
            strLine &= ",""J3052"""
            strLine &= ",""J3053"""
            strLine &= ",""J3054"""
            strLine &= ",""J3055"""
            strLine &= ",""J3057"""
            strLine &= ",""J3058"""
            strLine &= ",""J3059"""
            strLine &= ",""J3060"""
            strLine &= ",""J3061"""
            strLine &= ",""J3062"""
            strLine &= ",""J3063"""
            strLine &= ",""J3064"""
            strLine &= ",""J3065"""
            strLine &= ",""J3067"""
            strLine &= ",""J3068"""
            strLine &= ",""J3069"""
            strLine &= ",""J3070"""
            strLine &= ",""J3071"""
            strLine &= ",""J3072"""
            strLine &= ",""J3073"""
            strLine &= ",""J3074"""
            strLine &= ",""J3075"""
            strLine &= ",""J3077"""
            strLine &= ",""J3078"""
            strLine &= ",""J3079"""
            strLine &= ",""J3080"""
            strLine &= ",""J3081"""
            strLine &= ",""J3082"""
            strLine &= ",""J3083"""
            strLine &= ",""J3084"""
            strLine &= ",""J3085"""
            strLine &= ",""J3087"""
            strLine &= ",""J3088"""
            strLine &= ",""J3089"""
            strLine &= ",""J3090"""
            strLine &= ",""J3091"""
            strLine &= ",""J3092"""
            strLine &= ",""J3093"""
            strLine &= ",""J3094"""
            strLine &= ",""J3095"""
            strLine &= ",""J3097"""
            strLine &= ",""J3098"""
            strLine &= ",""J3099"""
            ' J35 has seven names: J3501 to J3505, J3508 and J3509, with neither 06 nor 07. They
            ' fill positions 282 to 288.
            strLine &= ",""J3501"""
            strLine &= ",""J3502"""
            strLine &= ",""J3503"""
            strLine &= ",""J3504"""
            strLine &= ",""J3505"""
            strLine &= ",""J3508"""
            strLine &= ",""J3509"""

            ' The J40 names pair with tb4 in the same way as the J30 names with tb3; for example,
            ' J4099 pairs with tb4_J401909. They fill positions 289 to 369.
            strLine &= ",""J4010"""
            strLine &= ",""J4011"""
            strLine &= ",""J4012"""
            strLine &= ",""J4013"""
            strLine &= ",""J4014"""
            strLine &= ",""J4015"""
            strLine &= ",""J4017"""
            strLine &= ",""J4018"""
            strLine &= ",""J4019"""
            strLine &= ",""J4020"""
            strLine &= ",""J4021"""
            strLine &= ",""J4022"""
            strLine &= ",""J4023"""
            strLine &= ",""J4024"""
            strLine &= ",""J4025"""
            strLine &= ",""J4027"""
            strLine &= ",""J4028"""
            strLine &= ",""J4029"""
            strLine &= ",""J4030"""
            strLine &= ",""J4031"""
            strLine &= ",""J4032"""
            strLine &= ",""J4033"""
            strLine &= ",""J4034"""
            strLine &= ",""J4035"""
            strLine &= ",""J4037"""
            strLine &= ",""J4038"""
            strLine &= ",""J4039"""
            strLine &= ",""J4040"""
            strLine &= ",""J4041"""
            strLine &= ",""J4042"""
            strLine &= ",""J4043"""
            strLine &= ",""J4044"""
            strLine &= ",""J4045"""
            strLine &= ",""J4047"""
            strLine &= ",""J4048"""
            strLine &= ",""J4049"""
            strLine &= ",""J4050"""
            strLine &= ",""J4051"""
            strLine &= ",""J4052"""
            strLine &= ",""J4053"""
            strLine &= ",""J4054"""
            strLine &= ",""J4055"""
            strLine &= ",""J4057"""
            strLine &= ",""J4058"""
            strLine &= ",""J4059"""
            strLine &= ",""J4060"""
            strLine &= ",""J4061"""
            strLine &= ",""J4062"""
            strLine &= ",""J4063"""
            strLine &= ",""J4064"""
            strLine &= ",""J4065"""
            strLine &= ",""J4067"""
            strLine &= ",""J4068"""
            strLine &= ",""J4069"""
            strLine &= ",""J4070"""
            strLine &= ",""J4071"""
            strLine &= ",""J4072"""
            strLine &= ",""J4073"""
            strLine &= ",""J4074"""
            strLine &= ",""J4075"""
            strLine &= ",""J4077"""
            strLine &= ",""J4078"""
            strLine &= ",""J4079"""
            strLine &= ",""J4080"""
            strLine &= ",""J4081"""
            strLine &= ",""J4082"""
            strLine &= ",""J4083"""
            strLine &= ",""J4084"""
            strLine &= ",""J4085"""
            strLine &= ",""J4087"""
            strLine &= ",""J4088"""
            strLine &= ",""J4089"""
            strLine &= ",""J4090"""
            strLine &= ",""J4091"""
            strLine &= ",""J4092"""
            strLine &= ",""J4093"""
            strLine &= ",""J4094"""
            strLine &= ",""J4095"""
            strLine &= ",""J4097"""
            strLine &= ",""J4098"""
            strLine &= ",""J4099"""
            ' The last seven names, J4501 to J4509 without 06 and 07, fill positions 370 to 376.
            ' J4509 ends the header line.
            strLine &= ",""J4501"""
            strLine &= ",""J4502"""
            strLine &= ",""J4503"""
            strLine &= ",""J4504"""
            strLine &= ",""J4505"""
            strLine &= ",""J4508"""
            strLine &= ",""J4509"""

            ' WriteLine adds the writer's line terminator after the header, and every data row
            ' ends the same way, so the last line of the file is terminated too. The header text
            ' passes through the same code page 932 encoder as the rows.
            objWR.WriteLine(strLine)

            ' The query runs only after the header is written. If it fails, the file holds just
            ' the header, and with a count of zero the Finally block removes it.
            objRD = DBJ.ExecuteSql2(strSQL, -1)

            ' When the join is empty, the loop is skipped and intCOUNT stays 0. The writer is then
            ' closed below, and the Finally block removes the header-only file. The method still
            ' returns True in that case, so True alone does not mean a file exists at pPATH.
            If objRD.HasRows Then

                ' Each iteration turns one joined row into one CSV line. Besides reading the
                ' reader, a row makes 33 lookups. Refer runs twice for the insurer name, once to
                ' test for an empty result and once to get the value written, and both calls must
                ' keep identical arguments. Refer2 runs once for J0151 and 30 more times for the
                ' J15, J25, J35 and J45 groups (8 + 8 + 7 + 7). So the number of lookups grows in
                ' step with the row count.
                Do While objRD.Read = True

                    ' The first four fields are built as follows. The year goes through GetWareki2
                    ' and is written quoted. HCD is formatted as "000", at least three digits with
                    ' no cut, so 7 → "007" and 1234 stays "1234". The insurer name is looked up by
                    ' TCD and HCD only, without NENDO. It is written quoted, or left as an empty
                    ' unquoted field when the lookup returns "". J0151 must parse as a decimal and
                    ' is truncated to eight decimals, e.g. 0.123456789 → 0.12345678.
                    strLine = ""

                    '年度
                    strLine &= """" & GetWareki2(objRD("tb1_NENDO"), "ggJJ年度") & """"

                    '保険者番号
                    strLine &= "," & Val(objRD("tb1_HCD")).ToString("000")

                    '保険者名
                    strLine &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")), """", """""") & """", "")

                    'J0151
                    strLine &= "," & (Fix(Decimal.Parse(Refer2("JISY08F112", "J0151", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000")

                    ' Field 0 of each block is text. A NULL or an empty string becomes an empty,
                    ' unquoted field, and any other value is wrapped in double quotes. The
                    ' IsDBNull test must stay outside the comparison. The If operator evaluates
                    ' only the branch it selects, so the "<>" test never runs on a NULL.
                    strLine &= "," & If(IsDBNull(objRD("tb1_J101001")), "", If(objRD("tb1_J101001") <> "", """" & Replace(objRD("tb1_J101001"), """", """""") & """", ""))
                    ' Fields 1 to 6 of each block are appended as the reader returns them. The &
                    ' operator converts them to text, with no quoting, trimming or number format.
                    ' These fields therefore have to hold no commas or double quotes to stay one
                    ' column each; only field 0 of a block is quoted and escaped.
                    strLine &= "," & objRD("tb1_J101101")
                    strLine &= "," & objRD("tb1_J101201")
                    strLine &= "," & objRD("tb1_J101301")
                    strLine &= "," & objRD("tb1_J101401")
                    strLine &= "," & objRD("tb1_J101501")
                    strLine &= "," & objRD("tb1_J101601")
                    ' Field 7 of each block is truncated to four decimals, never rounded. Fix cuts
                    ' toward zero. For example, 12.34567 × 10000 = 123456.7, Fix gives 123456, ÷
                    ' 10000 = 12.3456. Likewise -1.23456 becomes -1.2345, not -1.2346. A NULL or
                    ' non-numeric value here cannot be parsed and aborts the whole export through
                    ' the Catch. Parsing and formatting both follow the thread's current culture.
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb1_J101701")) * 10000) / 10000).ToString("0.0000")
                    ' Fields 8 and 9 follow the truncated field 7 and are written raw, like fields
                    ' 1 to 6. So one tb1 or tb2 block produces ten values in this order: quoted
                    ' text, six raw values, one four-decimal value, two raw values.
                    strLine &= "," & objRD("tb1_J101801")
                    strLine &= "," & objRD("tb1_J101901")

                    ' Group 02 repeats group 01 with every alias ending in 02. The groups run from
                    ' 01 to 09 in the same order as the header blocks J1020–J1029, J1030–J1039 and
                    ' so on, and each group reads only its own block's ten aliases.
                    strLine &= "," & If(IsDBNull(objRD("tb1_J101002")), "", If(objRD("tb1_J101002") <> "", """" & Replace(objRD("tb1_J101002"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb1_J101102")
                    strLine &= "," & objRD("tb1_J101202")
                    strLine &= "," & objRD("tb1_J101302")
                    strLine &= "," & objRD("tb1_J101402")
                    strLine &= "," & objRD("tb1_J101502")
                    strLine &= "," & objRD("tb1_J101602")
                    ' The format always shows four decimals, so 3 becomes 3.0000 and 0.00009
                    ' becomes 0.0000, since 0.9 is cut to 0. The arithmetic stays in Decimal: Fix
                    ' on a Decimal returns a Decimal, and / with a Decimal operand yields a
                    ' Decimal. So 123456 / 10000 is exactly 12.3456, and the format never has
                    ' extra digits left to round.
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb1_J101702")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb1_J101802")
                    strLine &= "," & objRD("tb1_J101902")

                    strLine &= "," & If(IsDBNull(objRD("tb1_J101003")), "", If(objRD("tb1_J101003") <> "", """" & Replace(objRD("tb1_J101003"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb1_J101103")
                    strLine &= "," & objRD("tb1_J101203")
                    strLine &= "," & objRD("tb1_J101303")
                    strLine &= "," & objRD("tb1_J101403")
                    strLine &= "," & objRD("tb1_J101503")
                    strLine &= "," & objRD("tb1_J101603")
                    ' Multiplying by 10000 limits how large this field can be. Decimal reaches
                    ' only about 7.9 × 10^28, so a value above about 7.9 × 10^24 overflows before
                    ' Fix runs, and the export stops through the Catch. For J0151, with its factor
                    ' of 100000000, the limit is about 7.9 × 10^20.
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb1_J101703")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb1_J101803")
                    strLine &= "," & objRD("tb1_J101903")

                    strLine &= "," & If(IsDBNull(objRD("tb1_J101004")), "", If(objRD("tb1_J101004") <> "", """" & Replace(objRD("tb1_J101004"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb1_J101104")
                    strLine &= "," & objRD("tb1_J101204")
                    strLine &= "," & objRD("tb1_J101304")
                    strLine &= "," & objRD("tb1_J101404")
                    strLine &= "," & objRD("tb1_J101504")
                    strLine &= "," & objRD("tb1_J101604")
                    ' The reader value reaches Decimal.Parse through an implicit conversion to
                    ' String. The default number style used there accepts a sign, a decimal point
                    ' and group separators, but not an exponent. So a value whose text looks like
                    ' 1E-05 cannot be parsed and stops the export.
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb1_J101704")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb1_J101804")
                    strLine &= "," & objRD("tb1_J101904")

                    strLine &= "," & If(IsDBNull(objRD("tb1_J101005")), "", If(objRD("tb1_J101005") <> "", """" & Replace(objRD("tb1_J101005"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb1_J101105")
                    strLine &= "," & objRD("tb1_J101205")
                    strLine &= "," & objRD("tb1_J101305")
                    strLine &= "," & objRD("tb1_J101405")
                    strLine &= "," & objRD("tb1_J101505")
                    strLine &= "," & objRD("tb1_J101605")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb1_J101705")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb1_J101805")
                    strLine &= "," & objRD("tb1_J101905")

                    strLine &= "," & If(IsDBNull(objRD("tb1_J101006")), "", If(objRD("tb1_J101006") <> "", """" & Replace(objRD("tb1_J101006"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb1_J101106")
                    strLine &= "," & objRD("tb1_J101206")
                    strLine &= "," & objRD("tb1_J101306")
                    strLine &= "," & objRD("tb1_J101406")
                    strLine &= "," & objRD("tb1_J101506")
                    strLine &= "," & objRD("tb1_J101606")
                    ' This is field 7 of block 06, under header J1067. The aliases of this group
                    ' end in 06, and field digit 6 (tb1_J101606, just above) is a raw value under
                    ' J1066.
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb1_J101706")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb1_J101806")
                    strLine &= "," & objRD("tb1_J101906")

                    ' A worked trace of field 0 escaping: a stored ab"c is written as "ab""c". A
                    ' stored empty string writes nothing between the commas, and a NULL writes the
                    ' same. So a reader of the CSV cannot tell an empty text field from a missing
                    ' one.
                    strLine &= "," & If(IsDBNull(objRD("tb1_J101007")), "", If(objRD("tb1_J101007") <> "", """" & Replace(objRD("tb1_J101007"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb1_J101107")
                    strLine &= "," & objRD("tb1_J101207")
                    strLine &= "," & objRD("tb1_J101307")
                    strLine &= "," & objRD("tb1_J101407")
                    strLine &= "," & objRD("tb1_J101507")
                    strLine &= "," & objRD("tb1_J101607")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb1_J101707")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb1_J101807")
                    strLine &= "," & objRD("tb1_J101907")

                    ' The <> test compares the reader value as an Object with late binding. A
                    ' value made only of spaces is not equal to "", so it is written quoted with
                    ' its spaces kept, for example "  ".
                    strLine &= "," & If(IsDBNull(objRD("tb1_J101008")), "", If(objRD("tb1_J101008") <> "", """" & Replace(objRD("tb1_J101008"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb1_J101108")
                    strLine &= "," & objRD("tb1_J101208")
                    strLine &= "," & objRD("tb1_J101308")
                    strLine &= "," & objRD("tb1_J101408")
                    strLine &= "," & objRD("tb1_J101508")
                    strLine &= "," & objRD("tb1_J101608")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb1_J101708")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb1_J101808")
                    strLine &= "," & objRD("tb1_J101908")

                    strLine &= "," & If(IsDBNull(objRD("tb1_J101009")), "", If(objRD("tb1_J101009") <> "", """" & Replace(objRD("tb1_J101009"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb1_J101109")
                    strLine &= "," & objRD("tb1_J101209")
                    strLine &= "," & objRD("tb1_J101309")
                    strLine &= "," & objRD("tb1_J101409")
                    strLine &= "," & objRD("tb1_J101509")
                    strLine &= "," & objRD("tb1_J101609")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb1_J101709")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb1_J101809")
                    strLine &= "," & objRD("tb1_J101909")

                    ' The Refer2 filter quotes NENDO but inserts TCD and HCD unquoted. Those two
                    ' values therefore have to be valid numeric literals in the filter. Unlike
                    ' J0151, these values are appended exactly as returned, with no parsing,
                    ' truncation or quoting.
                    strLine &= "," & Refer2("JISY08F112", "J1501", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J1501
                    ' The filter embeds the raw key values, not the formatted ones. For a stored
                    ' TCD of 1 and HCD of 7, it ends in TCD=1 AND HCD=7, while the CSV shows the
                    ' insurer number as 007. Every Refer2 call in the row, J0151 included, uses
                    ' this same filter; only the column name changes.
                    strLine &= "," & Refer2("JISY08F112", "J1502", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J1502
                    strLine &= "," & Refer2("JISY08F112", "J1503", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J1503
                    strLine &= "," & Refer2("JISY08F112", "J1504", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J1504
                    strLine &= "," & Refer2("JISY08F112", "J1505", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J1505
                    strLine &= "," & Refer2("JISY08F112", "J1506", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J1506
                    strLine &= "," & Refer2("JISY08F112", "J1508", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J1508
                    strLine &= "," & Refer2("JISY08F112", "J1509", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J1509

                    ' The tb2 blocks repeat the tb1 layout exactly: text field 0, raw fields 1–6,
                    ' truncated field 7, raw fields 8–9.
                    strLine &= "," & If(IsDBNull(objRD("tb2_J201001")), "", If(objRD("tb2_J201001") <> "", """" & Replace(objRD("tb2_J201001"), """", """""") & """", ""))
                    ' The tb2 groups use the J201 prefix and come after the eight J15 lookups, so
                    ' tb2 group 01 starts at position 103 of the line.
                    strLine &= "," & objRD("tb2_J201101")
                    strLine &= "," & objRD("tb2_J201201")
                    strLine &= "," & objRD("tb2_J201301")
                    strLine &= "," & objRD("tb2_J201401")
                    strLine &= "," & objRD("tb2_J201501")
                    strLine &= "," & objRD("tb2_J201601")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb2_J201701")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb2_J201801")
                    strLine &= "," & objRD("tb2_J201901")

                    strLine &= "," & If(IsDBNull(objRD("tb2_J201002")), "", If(objRD("tb2_J201002") <> "", """" & Replace(objRD("tb2_J201002"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb2_J201102")
                    strLine &= "," & objRD("tb2_J201202")
                    strLine &= "," & objRD("tb2_J201302")
                    strLine &= "," & objRD("tb2_J201402")
                    strLine &= "," & objRD("tb2_J201502")
                    strLine &= "," & objRD("tb2_J201602")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb2_J201702")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb2_J201802")
                    strLine &= "," & objRD("tb2_J201902")

                    strLine &= "," & If(IsDBNull(objRD("tb2_J201003")), "", If(objRD("tb2_J201003") <> "", """" & Replace(objRD("tb2_J201003"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb2_J201103")
                    strLine &= "," & objRD("tb2_J201203")
                    strLine &= "," & objRD("tb2_J201303")
                    strLine &= "," & objRD("tb2_J201403")
                    strLine &= "," & objRD("tb2_J201503")
                    strLine &= "," & objRD("tb2_J201603")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb2_J201703")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb2_J201803")
                    strLine &= "," & objRD("tb2_J201903")

                    strLine &= "," & If(IsDBNull(objRD("tb2_J201004")), "", If(objRD("tb2_J201004") <> "", """" & Replace(objRD("tb2_J201004"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb2_J201104")
                    strLine &= "," & objRD("tb2_J201204")
                    strLine &= "," & objRD("tb2_J201304")
                    strLine &= "," & objRD("tb2_J201404")
                    strLine &= "," & objRD("tb2_J201504")
                    strLine &= "," & objRD("tb2_J201604")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb2_J201704")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb2_J201804")
                    strLine &= "," & objRD("tb2_J201904")

                    strLine &= "," & If(IsDBNull(objRD("tb2_J201005")), "", If(objRD("tb2_J201005") <> "", """" & Replace(objRD("tb2_J201005"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb2_J201105")
                    strLine &= "," & objRD("tb2_J201205")
                    strLine &= "," & objRD("tb2_J201305")
                    strLine &= "," & objRD("tb2_J201405")
                    strLine &= "," & objRD("tb2_J201505")
                    strLine &= "," & objRD("tb2_J201605")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb2_J201705")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb2_J201805")
                    strLine &= "," & objRD("tb2_J201905")

                    ' tb2 group 06 keeps field 6, like every tb2 group. tb2_J201606 is written raw
                    ' as the seventh value of this group, under header J2066.
                    strLine &= "," & If(IsDBNull(objRD("tb2_J201006")), "", If(objRD("tb2_J201006") <> "", """" & Replace(objRD("tb2_J201006"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb2_J201106")
                    strLine &= "," & objRD("tb2_J201206")
                    strLine &= "," & objRD("tb2_J201306")
                    strLine &= "," & objRD("tb2_J201406")
                    strLine &= "," & objRD("tb2_J201506")
                    strLine &= "," & objRD("tb2_J201606")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb2_J201706")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb2_J201806")
                    strLine &= "," & objRD("tb2_J201906")

                    strLine &= "," & If(IsDBNull(objRD("tb2_J201007")), "", If(objRD("tb2_J201007") <> "", """" & Replace(objRD("tb2_J201007"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb2_J201107")
                    strLine &= "," & objRD("tb2_J201207")
                    strLine &= "," & objRD("tb2_J201307")
                    strLine &= "," & objRD("tb2_J201407")
                    strLine &= "," & objRD("tb2_J201507")
                    strLine &= "," & objRD("tb2_J201607")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb2_J201707")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb2_J201807")
                    strLine &= "," & objRD("tb2_J201907")

                    strLine &= "," & If(IsDBNull(objRD("tb2_J201008")), "", If(objRD("tb2_J201008") <> "", """" & Replace(objRD("tb2_J201008"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb2_J201108")
                    strLine &= "," & objRD("tb2_J201208")
                    strLine &= "," & objRD("tb2_J201308")
                    strLine &= "," & objRD("tb2_J201408")
                    strLine &= "," & objRD("tb2_J201508")
                    strLine &= "," & objRD("tb2_J201608")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb2_J201708")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb2_J201808")
                    strLine &= "," & objRD("tb2_J201908")

                    strLine &= "," & If(IsDBNull(objRD("tb2_J201009")), "", If(objRD("tb2_J201009") <> "", """" & Replace(objRD("tb2_J201009"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb2_J201109")
                    strLine &= "," & objRD("tb2_J201209")
                    strLine &= "," & objRD("tb2_J201309")
                    strLine &= "," & objRD("tb2_J201409")
                    strLine &= "," & objRD("tb2_J201509")
                    strLine &= "," & objRD("tb2_J201609")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb2_J201709")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb2_J201809")
                    strLine &= "," & objRD("tb2_J201909")

                    ' The J25 group reads the same column suffixes as the J15 group, J2506
                    ' included, with J25 names in place of J15. Like every lookup in the row, it
                    ' is filtered on the tb1 keys, even though it follows the tb2 columns.
                    strLine &= "," & Refer2("JISY08F112", "J2501", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J2501
                    strLine &= "," & Refer2("JISY08F112", "J2502", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J2502
                    strLine &= "," & Refer2("JISY08F112", "J2503", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J2503
                    strLine &= "," & Refer2("JISY08F112", "J2504", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J2504
                    strLine &= "," & Refer2("JISY08F112", "J2505", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J2505
                    strLine &= "," & Refer2("JISY08F112", "J2506", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J2506
                    strLine &= "," & Refer2("JISY08F112", "J2508", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J2508
                    strLine &= "," & Refer2("JISY08F112", "J2509", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J2509

                    ' The tb3 blocks have nine fields, not ten. There is no field 6, matching the
                    ' J3xx6 gaps in the header, and field 7 still gets the four-decimal
                    ' truncation. The header and the SELECT list follow the same layout.
                    strLine &= "," & If(IsDBNull(objRD("tb3_J301001")), "", If(objRD("tb3_J301001") <> "", """" & Replace(objRD("tb3_J301001"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb3_J301101")
                    strLine &= "," & objRD("tb3_J301201")
                    strLine &= "," & objRD("tb3_J301301")
                    strLine &= "," & objRD("tb3_J301401")
                    strLine &= "," & objRD("tb3_J301501")
                    ' In a tb3 group, the truncated value is the seventh of nine. So in group 01
                    ' it lands under header J3017, with J3015 just before it.
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb3_J301701")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb3_J301801")
                    strLine &= "," & objRD("tb3_J301901")

                    strLine &= "," & If(IsDBNull(objRD("tb3_J301002")), "", If(objRD("tb3_J301002") <> "", """" & Replace(objRD("tb3_J301002"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb3_J301102")
                    strLine &= "," & objRD("tb3_J301202")
                    strLine &= "," & objRD("tb3_J301302")
                    strLine &= "," & objRD("tb3_J301402")
                    strLine &= "," & objRD("tb3_J301502")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb3_J301702")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb3_J301802")
                    strLine &= "," & objRD("tb3_J301902")

                    strLine &= "," & If(IsDBNull(objRD("tb3_J301003")), "", If(objRD("tb3_J301003") <> "", """" & Replace(objRD("tb3_J301003"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb3_J301103")
                    strLine &= "," & objRD("tb3_J301203")
                    strLine &= "," & objRD("tb3_J301303")
                    strLine &= "," & objRD("tb3_J301403")
                    strLine &= "," & objRD("tb3_J301503")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb3_J301703")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb3_J301803")
                    strLine &= "," & objRD("tb3_J301903")

                    strLine &= "," & If(IsDBNull(objRD("tb3_J301004")), "", If(objRD("tb3_J301004") <> "", """" & Replace(objRD("tb3_J301004"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb3_J301104")
                    strLine &= "," & objRD("tb3_J301204")
                    strLine &= "," & objRD("tb3_J301304")
                    strLine &= "," & objRD("tb3_J301404")
                    strLine &= "," & objRD("tb3_J301504")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb3_J301704")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb3_J301804")
                    strLine &= "," & objRD("tb3_J301904")

                    strLine &= "," & If(IsDBNull(objRD("tb3_J301005")), "", If(objRD("tb3_J301005") <> "", """" & Replace(objRD("tb3_J301005"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb3_J301105")
                    strLine &= "," & objRD("tb3_J301205")
                    strLine &= "," & objRD("tb3_J301305")
                    strLine &= "," & objRD("tb3_J301405")
                    strLine &= "," & objRD("tb3_J301505")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb3_J301705")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb3_J301805")
                    strLine &= "," & objRD("tb3_J301905")

                    ' Group 06 of tb3 starts with tb3_J301006, which is field 0 of block 06 and
                    ' does exist. The missing column is field 6, so each tb3 group, this one
                    ' included, still has its quoted text field, here under header J3060.
                    strLine &= "," & If(IsDBNull(objRD("tb3_J301006")), "", If(objRD("tb3_J301006") <> "", """" & Replace(objRD("tb3_J301006"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb3_J301106")
                    strLine &= "," & objRD("tb3_J301206")
                    strLine &= "," & objRD("tb3_J301306")
                    strLine &= "," & objRD("tb3_J301406")
                    strLine &= "," & objRD("tb3_J301506")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb3_J301706")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb3_J301806")
                    strLine &= "," & objRD("tb3_J301906")

                    strLine &= "," & If(IsDBNull(objRD("tb3_J301007")), "", If(objRD("tb3_J301007") <> "", """" & Replace(objRD("tb3_J301007"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb3_J301107")
                    strLine &= "," & objRD("tb3_J301207")
                    strLine &= "," & objRD("tb3_J301307")
                    strLine &= "," & objRD("tb3_J301407")
                    strLine &= "," & objRD("tb3_J301507")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb3_J301707")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb3_J301807")
                    strLine &= "," & objRD("tb3_J301907")

                    strLine &= "," & If(IsDBNull(objRD("tb3_J301008")), "", If(objRD("tb3_J301008") <> "", """" & Replace(objRD("tb3_J301008"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb3_J301108")
                    strLine &= "," & objRD("tb3_J301208")
                    strLine &= "," & objRD("tb3_J301308")
                    strLine &= "," & objRD("tb3_J301408")
                    strLine &= "," & objRD("tb3_J301508")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb3_J301708")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb3_J301808")
                    strLine &= "," & objRD("tb3_J301908")

                    strLine &= "," & If(IsDBNull(objRD("tb3_J301009")), "", If(objRD("tb3_J301009") <> "", """" & Replace(objRD("tb3_J301009"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb3_J301109")
                    strLine &= "," & objRD("tb3_J301209")
                    strLine &= "," & objRD("tb3_J301309")
                    strLine &= "," & objRD("tb3_J301409")
                    strLine &= "," & objRD("tb3_J301509")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb3_J301709")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb3_J301809")
                    strLine &= "," & objRD("tb3_J301909")

                    ' The tb3 and tb4 summary columns run 01–05, 08 and 09, with no 06. The tb1
                    ' and tb2 summaries include 06, so the four summary groups are not
                    ' interchangeable.
                    strLine &= "," & Refer2("JISY08F112", "J3501", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J3501
                    strLine &= "," & Refer2("JISY08F112", "J3502", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J3502
                    strLine &= "," & Refer2("JISY08F112", "J3503", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J3503
                    strLine &= "," & Refer2("JISY08F112", "J3504", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J3504
                    strLine &= "," & Refer2("JISY08F112", "J3505", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J3505
                    strLine &= "," & Refer2("JISY08F112", "J3508", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J3508
                    ' J3509 is the 288th field of the line, and the tb4 groups continue at
                    ' position 289.
                    strLine &= "," & Refer2("JISY08F112", "J3509", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J3509

                    ' The tb4 blocks use the same nine-field layout as tb3, with no field 6.
                    strLine &= "," & If(IsDBNull(objRD("tb4_J401001")), "", If(objRD("tb4_J401001") <> "", """" & Replace(objRD("tb4_J401001"), """", """""") & """", ""))
                    ' tb4 group 01 starts at position 289. Its nine values sit under J4010 to
                    ' J4015 and J4017 to J4019.
                    strLine &= "," & objRD("tb4_J401101")
                    strLine &= "," & objRD("tb4_J401201")
                    strLine &= "," & objRD("tb4_J401301")
                    strLine &= "," & objRD("tb4_J401401")
                    strLine &= "," & objRD("tb4_J401501")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb4_J401701")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb4_J401801")
                    strLine &= "," & objRD("tb4_J401901")

                    strLine &= "," & If(IsDBNull(objRD("tb4_J401002")), "", If(objRD("tb4_J401002") <> "", """" & Replace(objRD("tb4_J401002"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb4_J401102")
                    strLine &= "," & objRD("tb4_J401202")
                    strLine &= "," & objRD("tb4_J401302")
                    strLine &= "," & objRD("tb4_J401402")
                    strLine &= "," & objRD("tb4_J401502")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb4_J401702")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb4_J401802")
                    strLine &= "," & objRD("tb4_J401902")

                    strLine &= "," & If(IsDBNull(objRD("tb4_J401003")), "", If(objRD("tb4_J401003") <> "", """" & Replace(objRD("tb4_J401003"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb4_J401103")
                    strLine &= "," & objRD("tb4_J401203")
                    strLine &= "," & objRD("tb4_J401303")
                    strLine &= "," & objRD("tb4_J401403")
                    strLine &= "," & objRD("tb4_J401503")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb4_J401703")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb4_J401803")
                    strLine &= "," & objRD("tb4_J401903")

                    strLine &= "," & If(IsDBNull(objRD("tb4_J401004")), "", If(objRD("tb4_J401004") <> "", """" & Replace(objRD("tb4_J401004"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb4_J401104")
                    strLine &= "," & objRD("tb4_J401204")
                    strLine &= "," & objRD("tb4_J401304")
                    strLine &= "," & objRD("tb4_J401404")
                    strLine &= "," & objRD("tb4_J401504")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb4_J401704")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb4_J401804")
                    strLine &= "," & objRD("tb4_J401904")

                    strLine &= "," & If(IsDBNull(objRD("tb4_J401005")), "", If(objRD("tb4_J401005") <> "", """" & Replace(objRD("tb4_J401005"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb4_J401105")
                    strLine &= "," & objRD("tb4_J401205")
                    strLine &= "," & objRD("tb4_J401305")
                    strLine &= "," & objRD("tb4_J401405")
                    strLine &= "," & objRD("tb4_J401505")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb4_J401705")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb4_J401805")
                    strLine &= "," & objRD("tb4_J401905")

                    strLine &= "," & If(IsDBNull(objRD("tb4_J401006")), "", If(objRD("tb4_J401006") <> "", """" & Replace(objRD("tb4_J401006"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb4_J401106")
                    strLine &= "," & objRD("tb4_J401206")
                    strLine &= "," & objRD("tb4_J401306")
                    strLine &= "," & objRD("tb4_J401406")
                    strLine &= "," & objRD("tb4_J401506")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb4_J401706")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb4_J401806")
                    strLine &= "," & objRD("tb4_J401906")

                    strLine &= "," & If(IsDBNull(objRD("tb4_J401007")), "", If(objRD("tb4_J401007") <> "", """" & Replace(objRD("tb4_J401007"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb4_J401107")
                    strLine &= "," & objRD("tb4_J401207")
                    strLine &= "," & objRD("tb4_J401307")
                    strLine &= "," & objRD("tb4_J401407")
                    strLine &= "," & objRD("tb4_J401507")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb4_J401707")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb4_J401807")
                    strLine &= "," & objRD("tb4_J401907")

                    strLine &= "," & If(IsDBNull(objRD("tb4_J401008")), "", If(objRD("tb4_J401008") <> "", """" & Replace(objRD("tb4_J401008"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb4_J401108")
                    strLine &= "," & objRD("tb4_J401208")
                    strLine &= "," & objRD("tb4_J401308")
                    strLine &= "," & objRD("tb4_J401408")
                    strLine &= "," & objRD("tb4_J401508")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb4_J401708")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb4_J401808")
                    strLine &= "," & objRD("tb4_J401908")

                    ' Group 09 is the last tb4 group. Its nine aliases end in 09 and pair with
                    ' header names J4090 to J4095 and J4097 to J4099.
                    strLine &= "," & If(IsDBNull(objRD("tb4_J401009")), "", If(objRD("tb4_J401009") <> "", """" & Replace(objRD("tb4_J401009"), """", """""") & """", ""))
                    strLine &= "," & objRD("tb4_J401109")
                    strLine &= "," & objRD("tb4_J401209")
                    strLine &= "," & objRD("tb4_J401309")
                    strLine &= "," & objRD("tb4_J401409")
                    strLine &= "," & objRD("tb4_J401509")
                    strLine &= "," & (Fix(Decimal.Parse(objRD("tb4_J401709")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & objRD("tb4_J401809")
                    ' tb4_J401909 is position 369, the last value taken from the query itself.
                    ' Everything after it comes from Refer2.
                    strLine &= "," & objRD("tb4_J401909")

                    ' The last seven lookups fill positions 370 to 376. So J4509 closes each data
                    ' line with no comma after it, matching the header's final name.
                    strLine &= "," & Refer2("JISY08F112", "J4501", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J4501
                    strLine &= "," & Refer2("JISY08F112", "J4502", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J4502
                    strLine &= "," & Refer2("JISY08F112", "J4503", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J4503
                    strLine &= "," & Refer2("JISY08F112", "J4504", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J4504
                    strLine &= "," & Refer2("JISY08F112", "J4505", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J4505
                    strLine &= "," & Refer2("JISY08F112", "J4508", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J4508
                    strLine &= "," & Refer2("JISY08F112", "J4509", "NENDO='" & objRD("tb1_NENDO") & "' AND " & "TCD" & "=" & objRD("tb1_TCD") & " AND " & "HCD" & "=" & objRD("tb1_HCD")) 'J4509

                    ' Only data rows go through CNM_CUT. The header line above is written as
                    ' built.
                    objWR.WriteLine(CNM_CUT(strLine))
                    ' This counts data rows only, never the header. The Finally block relies on
                    ' this count to decide whether the file is kept.
                    intCOUNT += 1

                Loop

            End If
            ' The writer must be closed here, before the Finally block. File.Delete below cannot
            ' remove a file that this writer still holds open. Closing it also flushes the
            ' buffered lines to disk.
            objWR.Close()

            ' Marks the writer as closed so the Finally block does not close it a second time.
            ' bolOPEN stays True only when an exception interrupted the Try. In that case the
            ' Finally block does the closing.
            bolOPEN = False

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name so the failing export can be identified.
            Throw New Exception("JY07032F1CV " & ex.Message, ex)
        Finally

            ' This is reached with bolOPEN still True only when the Try block was left by an
            ' exception. Closing here must happen before the Delete below.
            If bolOPEN = True Then
                ' If Close itself throws here, that exception replaces the one already being
                ' propagated. The Delete and the reader Dispose below then do not run.
                objWR.Close()
            End If

            ' This check runs on every exit, including after an exception. If nothing was written
            ' before the failure (for example, the query threw), the header-only file is deleted.
            ' If the failure came after some rows were written, the partial file stays and those
            ' rows are still added to JISCNT. "And" evaluates both sides, and File.Exists guards
            ' the Delete.
            If intCOUNT = 0 And System.IO.File.Exists(pPATH) Then
                ' File.Delete throws if the file is held open elsewhere. An exception at this
                ' point ends the Finally block early, skips the reader Dispose below, and replaces
                ' any exception already in flight.
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is a running total across exports. This method only adds to it and never
                ' resets it. A count of zero adds nothing.
                JISCNT += intCOUNT
            End If

            ' The reader is Nothing if the query never ran, for example if writing the header
            ' failed, so it is only disposed when it exists.
            If Not objRD Is Nothing Then
                ' Dispose runs last, after the file has been closed and then deleted or counted.
                ' It also releases the reader while an exception is propagating. On the normal
                ' path it runs before the True assignment below.
                objRD.Dispose()
            End If

        End Try

        ' Every failure path throws, so a normal return always yields True.
        JY07032F1CV = True

    End Function

End Class
