' Exports the rows of a four-table join to a CSV file, one line per joined row. Each line combines
' the joined table columns with values fetched for that row through Refer and Refer2. The SQL text
' and the file writer are built first. Inside the Try, the header is written, the query runs, and
' each reader row is turned into one line of 376 fields. The SELECT aliases, the header labels and
' the row builder must stay in step, because nothing compares their field counts. The Finally
' block closes the writer, then either deletes a header-only file or adds the data line count to
' JISCNT.
Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' Writes every row of the four-table join to pPATH as a Shift-JIS CSV, header first. Any
    ''' existing file at pPATH is overwritten. The file is deleted when no data row was written;
    ''' otherwise the row count is added to JISCNT. The method returns True or throws.
    ''' </summary>
    Public Function JY07026F1CV(ByVal pPATH As String,
                                ByVal pﾈﾝﾄﾞ As String,
                                ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' pRET is read only by the final Return, so it decides nothing inside the method.
        Dim pRET As Boolean
        ' Starting at Nothing lets the Finally block tell whether ExecuteSql2 returned a reader
        ' before a failure. A reader is disposed only if one was actually assigned.
        Dim ds1 As System.Data.Odbc.OdbcDataReader = Nothing
        ' The statement is one concatenated string with no parameters and no WHERE clause, so
        ' every key combination that survives the joins is exported.
        Dim mySQL As String = ""
        ' msg holds exactly one output line at a time. The whole line is assembled in memory
        ' before any of it reaches the file.
        Dim msg As String = ""
        ' FS1 gets its value just before the Try. The Finally block touches it only while sw is
        ' True, so it is never used there before assignment.
        Dim FS1 As System.IO.StreamWriter
        ' sw is True only while FS1 is open and not yet closed by the Try block. Finally uses it
        ' to decide whether it must close the writer.
        Dim sw As Boolean = False
        ' csvCNT counts data lines written. Zero at the end means the file gets deleted.
        Dim csvCNT As Integer = 0
        ' After the first column, every append begins with a comma. A column added without its
        ' leading comma would run two names together and make the statement invalid.
        mySQL = "SELECT "

        ' Each column is aliased with its table prefix so the reader can fetch it by a unique
        ' name. Only tb1 supplies TCD, NENDO and HCD, and those three also key every lookup made
        ' per row.
        mySQL &= " tb1.TCD As tb1_TCD"
        ' NENDO is read only from tb1. The joins make it equal to the other three tables' NENDO,
        ' so this one value feeds GetWareki2 and every Refer2 filter for the row.
        mySQL &= ",tb1.NENDO As tb1_NENDO"
        ' HCD is a join key, a sort key and a lookup key. The same tb1 value is padded to three
        ' digits for the second CSV field and inserted unpadded into each Refer and Refer2 filter.
        mySQL &= ",tb1.HCD As tb1_HCD"
        ' Column names read as J101, then the field digit, then 0, then the group digit. So
        ' J101001 to J101901 are group 1, fields 0 to 9, and the next ten appends form group 2.
        ' The row builder reads them in this same group-by-group order.
        mySQL &= ",tb1.J101001 As tb1_J101001"
        mySQL &= ",tb1.J101101 As tb1_J101101"
        mySQL &= ",tb1.J101201 As tb1_J101201"
        mySQL &= ",tb1.J101301 As tb1_J101301"
        mySQL &= ",tb1.J101401 As tb1_J101401"
        mySQL &= ",tb1.J101501 As tb1_J101501"
        mySQL &= ",tb1.J101601 As tb1_J101601"
        mySQL &= ",tb1.J101701 As tb1_J101701"
        mySQL &= ",tb1.J101801 As tb1_J101801"
        mySQL &= ",tb1.J101901 As tb1_J101901"
        ' Group 2 starts here. Each group is exactly ten appends, and groups 01 to 09 give tb1 its
        ' 90 columns.
        mySQL &= ",tb1.J101002 As tb1_J101002"
        mySQL &= ",tb1.J101102 As tb1_J101102"
        mySQL &= ",tb1.J101202 As tb1_J101202"
        mySQL &= ",tb1.J101302 As tb1_J101302"
        mySQL &= ",tb1.J101402 As tb1_J101402"
        mySQL &= ",tb1.J101502 As tb1_J101502"
        mySQL &= ",tb1.J101602 As tb1_J101602"
        mySQL &= ",tb1.J101702 As tb1_J101702"
        mySQL &= ",tb1.J101802 As tb1_J101802"
        mySQL &= ",tb1.J101902 As tb1_J101902"
        ' Group 3 begins. J101703, seven lines below, is one of the field-7 columns that the row
        ' builder truncates to four decimals.
        mySQL &= ",tb1.J101003 As tb1_J101003"
        mySQL &= ",tb1.J101103 As tb1_J101103"
        mySQL &= ",tb1.J101203 As tb1_J101203"
        mySQL &= ",tb1.J101303 As tb1_J101303"
        mySQL &= ",tb1.J101403 As tb1_J101403"
        mySQL &= ",tb1.J101503 As tb1_J101503"
        mySQL &= ",tb1.J101603 As tb1_J101603"
        mySQL &= ",tb1.J101703 As tb1_J101703"
        mySQL &= ",tb1.J101803 As tb1_J101803"
        mySQL &= ",tb1.J101903 As tb1_J101903"
        mySQL &= ",tb1.J101004 As tb1_J101004"
        mySQL &= ",tb1.J101104 As tb1_J101104"
        mySQL &= ",tb1.J101204 As tb1_J101204"
        mySQL &= ",tb1.J101304 As tb1_J101304"
        mySQL &= ",tb1.J101404 As tb1_J101404"
        mySQL &= ",tb1.J101504 As tb1_J101504"
        mySQL &= ",tb1.J101604 As tb1_J101604"
        mySQL &= ",tb1.J101704 As tb1_J101704"
        mySQL &= ",tb1.J101804 As tb1_J101804"
        mySQL &= ",tb1.J101904 As tb1_J101904"
        mySQL &= ",tb1.J101005 As tb1_J101005"
        mySQL &= ",tb1.J101105 As tb1_J101105"
        mySQL &= ",tb1.J101205 As tb1_J101205"
        mySQL &= ",tb1.J101305 As tb1_J101305"
        mySQL &= ",tb1.J101405 As tb1_J101405"
        mySQL &= ",tb1.J101505 As tb1_J101505"
        mySQL &= ",tb1.J101605 As tb1_J101605"
        mySQL &= ",tb1.J101705 As tb1_J101705"
        mySQL &= ",tb1.J101805 As tb1_J101805"
        mySQL &= ",tb1.J101905 As tb1_J101905"
        mySQL &= ",tb1.J101006 As tb1_J101006"
        mySQL &= ",tb1.J101106 As tb1_J101106"
        mySQL &= ",tb1.J101206 As tb1_J101206"
        mySQL &= ",tb1.J101306 As tb1_J101306"
        mySQL &= ",tb1.J101406 As tb1_J101406"
        mySQL &= ",tb1.J101506 As tb1_J101506"
        mySQL &= ",tb1.J101606 As tb1_J101606"
        mySQL &= ",tb1.J101706 As tb1_J101706"
        mySQL &= ",tb1.J101806 As tb1_J101806"
        mySQL &= ",tb1.J101906 As tb1_J101906"
        mySQL &= ",tb1.J101007 As tb1_J101007"
        mySQL &= ",tb1.J101107 As tb1_J101107"
        mySQL &= ",tb1.J101207 As tb1_J101207"
        mySQL &= ",tb1.J101307 As tb1_J101307"
        mySQL &= ",tb1.J101407 As tb1_J101407"
        mySQL &= ",tb1.J101507 As tb1_J101507"
        mySQL &= ",tb1.J101607 As tb1_J101607"
        mySQL &= ",tb1.J101707 As tb1_J101707"
        mySQL &= ",tb1.J101807 As tb1_J101807"
        mySQL &= ",tb1.J101907 As tb1_J101907"
        mySQL &= ",tb1.J101008 As tb1_J101008"
        mySQL &= ",tb1.J101108 As tb1_J101108"
        mySQL &= ",tb1.J101208 As tb1_J101208"
        mySQL &= ",tb1.J101308 As tb1_J101308"
        mySQL &= ",tb1.J101408 As tb1_J101408"
        mySQL &= ",tb1.J101508 As tb1_J101508"
        mySQL &= ",tb1.J101608 As tb1_J101608"
        mySQL &= ",tb1.J101708 As tb1_J101708"
        mySQL &= ",tb1.J101808 As tb1_J101808"
        mySQL &= ",tb1.J101908 As tb1_J101908"
        mySQL &= ",tb1.J101009 As tb1_J101009"
        mySQL &= ",tb1.J101109 As tb1_J101109"
        mySQL &= ",tb1.J101209 As tb1_J101209"
        mySQL &= ",tb1.J101309 As tb1_J101309"
        mySQL &= ",tb1.J101409 As tb1_J101409"
        mySQL &= ",tb1.J101509 As tb1_J101509"
        mySQL &= ",tb1.J101609 As tb1_J101609"
        mySQL &= ",tb1.J101709 As tb1_J101709"
        mySQL &= ",tb1.J101809 As tb1_J101809"
        ' J101909 is the 90th tb1 column. The row builder reads it last among tb1's columns, just
        ' before the J15xx summary lookups.
        mySQL &= ",tb1.J101909 As tb1_J101909"
        ' tb2 uses the same 10-field × 9-group layout as tb1, as columns J201d0g.
        mySQL &= ",tb2.J201001 As tb2_J201001"
        ' Names differ from tb1's only in the alias prefix and the table digit. For example,
        ' tb1_J101101 and tb2_J201101 are each read by that exact alias in the loop.
        mySQL &= ",tb2.J201101 As tb2_J201101"
        mySQL &= ",tb2.J201201 As tb2_J201201"
        mySQL &= ",tb2.J201301 As tb2_J201301"
        mySQL &= ",tb2.J201401 As tb2_J201401"
        mySQL &= ",tb2.J201501 As tb2_J201501"
        mySQL &= ",tb2.J201601 As tb2_J201601"
        mySQL &= ",tb2.J201701 As tb2_J201701"
        mySQL &= ",tb2.J201801 As tb2_J201801"
        mySQL &= ",tb2.J201901 As tb2_J201901"
        mySQL &= ",tb2.J201002 As tb2_J201002"
        mySQL &= ",tb2.J201102 As tb2_J201102"
        mySQL &= ",tb2.J201202 As tb2_J201202"
        mySQL &= ",tb2.J201302 As tb2_J201302"
        mySQL &= ",tb2.J201402 As tb2_J201402"
        mySQL &= ",tb2.J201502 As tb2_J201502"
        mySQL &= ",tb2.J201602 As tb2_J201602"
        mySQL &= ",tb2.J201702 As tb2_J201702"
        mySQL &= ",tb2.J201802 As tb2_J201802"
        mySQL &= ",tb2.J201902 As tb2_J201902"
        mySQL &= ",tb2.J201003 As tb2_J201003"
        mySQL &= ",tb2.J201103 As tb2_J201103"
        mySQL &= ",tb2.J201203 As tb2_J201203"
        mySQL &= ",tb2.J201303 As tb2_J201303"
        mySQL &= ",tb2.J201403 As tb2_J201403"
        mySQL &= ",tb2.J201503 As tb2_J201503"
        mySQL &= ",tb2.J201603 As tb2_J201603"
        mySQL &= ",tb2.J201703 As tb2_J201703"
        mySQL &= ",tb2.J201803 As tb2_J201803"
        mySQL &= ",tb2.J201903 As tb2_J201903"
        mySQL &= ",tb2.J201004 As tb2_J201004"
        mySQL &= ",tb2.J201104 As tb2_J201104"
        mySQL &= ",tb2.J201204 As tb2_J201204"
        mySQL &= ",tb2.J201304 As tb2_J201304"
        mySQL &= ",tb2.J201404 As tb2_J201404"
        mySQL &= ",tb2.J201504 As tb2_J201504"
        mySQL &= ",tb2.J201604 As tb2_J201604"
        mySQL &= ",tb2.J201704 As tb2_J201704"
        mySQL &= ",tb2.J201804 As tb2_J201804"
        mySQL &= ",tb2.J201904 As tb2_J201904"
        mySQL &= ",tb2.J201005 As tb2_J201005"
        mySQL &= ",tb2.J201105 As tb2_J201105"
        mySQL &= ",tb2.J201205 As tb2_J201205"
        mySQL &= ",tb2.J201305 As tb2_J201305"
        mySQL &= ",tb2.J201405 As tb2_J201405"
        mySQL &= ",tb2.J201505 As tb2_J201505"
        mySQL &= ",tb2.J201605 As tb2_J201605"
        mySQL &= ",tb2.J201705 As tb2_J201705"
        mySQL &= ",tb2.J201805 As tb2_J201805"
        mySQL &= ",tb2.J201905 As tb2_J201905"
        mySQL &= ",tb2.J201006 As tb2_J201006"
        mySQL &= ",tb2.J201106 As tb2_J201106"
        mySQL &= ",tb2.J201206 As tb2_J201206"
        mySQL &= ",tb2.J201306 As tb2_J201306"
        mySQL &= ",tb2.J201406 As tb2_J201406"
        mySQL &= ",tb2.J201506 As tb2_J201506"
        mySQL &= ",tb2.J201606 As tb2_J201606"
        mySQL &= ",tb2.J201706 As tb2_J201706"
        mySQL &= ",tb2.J201806 As tb2_J201806"
        mySQL &= ",tb2.J201906 As tb2_J201906"
        mySQL &= ",tb2.J201007 As tb2_J201007"
        mySQL &= ",tb2.J201107 As tb2_J201107"
        mySQL &= ",tb2.J201207 As tb2_J201207"
        mySQL &= ",tb2.J201307 As tb2_J201307"
        mySQL &= ",tb2.J201407 As tb2_J201407"
        mySQL &= ",tb2.J201507 As tb2_J201507"
        mySQL &= ",tb2.J201607 As tb2_J201607"
        mySQL &= ",tb2.J201707 As tb2_J201707"
        mySQL &= ",tb2.J201807 As tb2_J201807"
        mySQL &= ",tb2.J201907 As tb2_J201907"
        mySQL &= ",tb2.J201008 As tb2_J201008"
        mySQL &= ",tb2.J201108 As tb2_J201108"
        mySQL &= ",tb2.J201208 As tb2_J201208"
        mySQL &= ",tb2.J201308 As tb2_J201308"
        mySQL &= ",tb2.J201408 As tb2_J201408"
        mySQL &= ",tb2.J201508 As tb2_J201508"
        mySQL &= ",tb2.J201608 As tb2_J201608"
        mySQL &= ",tb2.J201708 As tb2_J201708"
        mySQL &= ",tb2.J201808 As tb2_J201808"
        mySQL &= ",tb2.J201908 As tb2_J201908"
        mySQL &= ",tb2.J201009 As tb2_J201009"
        mySQL &= ",tb2.J201109 As tb2_J201109"
        mySQL &= ",tb2.J201209 As tb2_J201209"
        mySQL &= ",tb2.J201309 As tb2_J201309"
        mySQL &= ",tb2.J201409 As tb2_J201409"
        mySQL &= ",tb2.J201509 As tb2_J201509"
        mySQL &= ",tb2.J201609 As tb2_J201609"
        mySQL &= ",tb2.J201709 As tb2_J201709"
        mySQL &= ",tb2.J201809 As tb2_J201809"
        ' J201909 closes tb2's 90 columns. tb1 and tb2 have the same shape, so the loop's tb2
        ' section mirrors tb1's line for line.
        mySQL &= ",tb2.J201909 As tb2_J201909"
        ' tb3 has no J3016xx columns, giving 9 fields × 9 groups = 81 columns. tb4 below follows
        ' the same pattern.
        mySQL &= ",tb3.J301001 As tb3_J301001"
        mySQL &= ",tb3.J301101 As tb3_J301101"
        mySQL &= ",tb3.J301201 As tb3_J301201"
        mySQL &= ",tb3.J301301 As tb3_J301301"
        mySQL &= ",tb3.J301401 As tb3_J301401"
        mySQL &= ",tb3.J301501 As tb3_J301501"
        ' When editing this block, count nine appends per group, not ten. The column that follows
        ' field 5 is field 7, which the row builder truncates to four decimals.
        mySQL &= ",tb3.J301701 As tb3_J301701"
        mySQL &= ",tb3.J301801 As tb3_J301801"
        mySQL &= ",tb3.J301901 As tb3_J301901"
        mySQL &= ",tb3.J301002 As tb3_J301002"
        mySQL &= ",tb3.J301102 As tb3_J301102"
        mySQL &= ",tb3.J301202 As tb3_J301202"
        mySQL &= ",tb3.J301302 As tb3_J301302"
        mySQL &= ",tb3.J301402 As tb3_J301402"
        mySQL &= ",tb3.J301502 As tb3_J301502"
        mySQL &= ",tb3.J301702 As tb3_J301702"
        mySQL &= ",tb3.J301802 As tb3_J301802"
        mySQL &= ",tb3.J301902 As tb3_J301902"
        mySQL &= ",tb3.J301003 As tb3_J301003"
        mySQL &= ",tb3.J301103 As tb3_J301103"
        mySQL &= ",tb3.J301203 As tb3_J301203"
        mySQL &= ",tb3.J301303 As tb3_J301303"
        mySQL &= ",tb3.J301403 As tb3_J301403"
        mySQL &= ",tb3.J301503 As tb3_J301503"
        mySQL &= ",tb3.J301703 As tb3_J301703"
        mySQL &= ",tb3.J301803 As tb3_J301803"
        mySQL &= ",tb3.J301903 As tb3_J301903"
        mySQL &= ",tb3.J301004 As tb3_J301004"
        mySQL &= ",tb3.J301104 As tb3_J301104"
        mySQL &= ",tb3.J301204 As tb3_J301204"
        mySQL &= ",tb3.J301304 As tb3_J301304"
        mySQL &= ",tb3.J301404 As tb3_J301404"
        mySQL &= ",tb3.J301504 As tb3_J301504"
        mySQL &= ",tb3.J301704 As tb3_J301704"
        mySQL &= ",tb3.J301804 As tb3_J301804"
        mySQL &= ",tb3.J301904 As tb3_J301904"
        mySQL &= ",tb3.J301005 As tb3_J301005"
        mySQL &= ",tb3.J301105 As tb3_J301105"
        mySQL &= ",tb3.J301205 As tb3_J301205"
        mySQL &= ",tb3.J301305 As tb3_J301305"
        mySQL &= ",tb3.J301405 As tb3_J301405"
        mySQL &= ",tb3.J301505 As tb3_J301505"
        mySQL &= ",tb3.J301705 As tb3_J301705"
        mySQL &= ",tb3.J301805 As tb3_J301805"
        mySQL &= ",tb3.J301905 As tb3_J301905"
        mySQL &= ",tb3.J301006 As tb3_J301006"
        mySQL &= ",tb3.J301106 As tb3_J301106"
        mySQL &= ",tb3.J301206 As tb3_J301206"
        mySQL &= ",tb3.J301306 As tb3_J301306"
        mySQL &= ",tb3.J301406 As tb3_J301406"
        mySQL &= ",tb3.J301506 As tb3_J301506"
        mySQL &= ",tb3.J301706 As tb3_J301706"
        mySQL &= ",tb3.J301806 As tb3_J301806"
        mySQL &= ",tb3.J301906 As tb3_J301906"
        mySQL &= ",tb3.J301007 As tb3_J301007"
        mySQL &= ",tb3.J301107 As tb3_J301107"
        mySQL &= ",tb3.J301207 As tb3_J301207"
        mySQL &= ",tb3.J301307 As tb3_J301307"
        mySQL &= ",tb3.J301407 As tb3_J301407"
        mySQL &= ",tb3.J301507 As tb3_J301507"
        mySQL &= ",tb3.J301707 As tb3_J301707"
        mySQL &= ",tb3.J301807 As tb3_J301807"
        mySQL &= ",tb3.J301907 As tb3_J301907"
        mySQL &= ",tb3.J301008 As tb3_J301008"
        mySQL &= ",tb3.J301108 As tb3_J301108"
        mySQL &= ",tb3.J301208 As tb3_J301208"
        mySQL &= ",tb3.J301308 As tb3_J301308"
        mySQL &= ",tb3.J301408 As tb3_J301408"
        mySQL &= ",tb3.J301508 As tb3_J301508"
        mySQL &= ",tb3.J301708 As tb3_J301708"
        mySQL &= ",tb3.J301808 As tb3_J301808"
        mySQL &= ",tb3.J301908 As tb3_J301908"
        mySQL &= ",tb3.J301009 As tb3_J301009"
        mySQL &= ",tb3.J301109 As tb3_J301109"
        mySQL &= ",tb3.J301209 As tb3_J301209"
        mySQL &= ",tb3.J301309 As tb3_J301309"
        mySQL &= ",tb3.J301409 As tb3_J301409"
        mySQL &= ",tb3.J301509 As tb3_J301509"
        mySQL &= ",tb3.J301709 As tb3_J301709"
        mySQL &= ",tb3.J301809 As tb3_J301809"
        mySQL &= ",tb3.J301909 As tb3_J301909"
        ' tb4 uses the tb3 column set with the J401 prefix. With the three tb1 key columns, the
        ' SELECT lists 3 + 90 + 90 + 81 + 81 = 345 columns in all.
        mySQL &= ",tb4.J401001 As tb4_J401001"
        mySQL &= ",tb4.J401101 As tb4_J401101"
        mySQL &= ",tb4.J401201 As tb4_J401201"
        mySQL &= ",tb4.J401301 As tb4_J401301"
        mySQL &= ",tb4.J401401 As tb4_J401401"
        mySQL &= ",tb4.J401501 As tb4_J401501"
        ' As in tb3, J401701 comes straight after J401501. Every tb4 group leaves out its field-6
        ' column.
        mySQL &= ",tb4.J401701 As tb4_J401701"
        mySQL &= ",tb4.J401801 As tb4_J401801"
        mySQL &= ",tb4.J401901 As tb4_J401901"
        mySQL &= ",tb4.J401002 As tb4_J401002"
        mySQL &= ",tb4.J401102 As tb4_J401102"
        mySQL &= ",tb4.J401202 As tb4_J401202"
        mySQL &= ",tb4.J401302 As tb4_J401302"
        mySQL &= ",tb4.J401402 As tb4_J401402"
        mySQL &= ",tb4.J401502 As tb4_J401502"
        mySQL &= ",tb4.J401702 As tb4_J401702"
        mySQL &= ",tb4.J401802 As tb4_J401802"
        mySQL &= ",tb4.J401902 As tb4_J401902"
        mySQL &= ",tb4.J401003 As tb4_J401003"
        mySQL &= ",tb4.J401103 As tb4_J401103"
        mySQL &= ",tb4.J401203 As tb4_J401203"
        mySQL &= ",tb4.J401303 As tb4_J401303"
        mySQL &= ",tb4.J401403 As tb4_J401403"
        mySQL &= ",tb4.J401503 As tb4_J401503"
        mySQL &= ",tb4.J401703 As tb4_J401703"
        mySQL &= ",tb4.J401803 As tb4_J401803"
        mySQL &= ",tb4.J401903 As tb4_J401903"
        mySQL &= ",tb4.J401004 As tb4_J401004"
        mySQL &= ",tb4.J401104 As tb4_J401104"
        mySQL &= ",tb4.J401204 As tb4_J401204"
        mySQL &= ",tb4.J401304 As tb4_J401304"
        mySQL &= ",tb4.J401404 As tb4_J401404"
        mySQL &= ",tb4.J401504 As tb4_J401504"
        mySQL &= ",tb4.J401704 As tb4_J401704"
        mySQL &= ",tb4.J401804 As tb4_J401804"
        mySQL &= ",tb4.J401904 As tb4_J401904"
        mySQL &= ",tb4.J401005 As tb4_J401005"
        mySQL &= ",tb4.J401105 As tb4_J401105"
        mySQL &= ",tb4.J401205 As tb4_J401205"
        mySQL &= ",tb4.J401305 As tb4_J401305"
        mySQL &= ",tb4.J401405 As tb4_J401405"
        mySQL &= ",tb4.J401505 As tb4_J401505"
        mySQL &= ",tb4.J401705 As tb4_J401705"
        mySQL &= ",tb4.J401805 As tb4_J401805"
        mySQL &= ",tb4.J401905 As tb4_J401905"
        mySQL &= ",tb4.J401006 As tb4_J401006"
        mySQL &= ",tb4.J401106 As tb4_J401106"
        mySQL &= ",tb4.J401206 As tb4_J401206"
        mySQL &= ",tb4.J401306 As tb4_J401306"
        mySQL &= ",tb4.J401406 As tb4_J401406"
        mySQL &= ",tb4.J401506 As tb4_J401506"
        mySQL &= ",tb4.J401706 As tb4_J401706"
        mySQL &= ",tb4.J401806 As tb4_J401806"
        mySQL &= ",tb4.J401906 As tb4_J401906"
        mySQL &= ",tb4.J401007 As tb4_J401007"
        mySQL &= ",tb4.J401107 As tb4_J401107"
        mySQL &= ",tb4.J401207 As tb4_J401207"
        mySQL &= ",tb4.J401307 As tb4_J401307"
        mySQL &= ",tb4.J401407 As tb4_J401407"
        mySQL &= ",tb4.J401507 As tb4_J401507"
        mySQL &= ",tb4.J401707 As tb4_J401707"
        mySQL &= ",tb4.J401807 As tb4_J401807"
        mySQL &= ",tb4.J401907 As tb4_J401907"
        mySQL &= ",tb4.J401008 As tb4_J401008"
        mySQL &= ",tb4.J401108 As tb4_J401108"
        mySQL &= ",tb4.J401208 As tb4_J401208"
        mySQL &= ",tb4.J401308 As tb4_J401308"
        mySQL &= ",tb4.J401408 As tb4_J401408"
        mySQL &= ",tb4.J401508 As tb4_J401508"
        mySQL &= ",tb4.J401708 As tb4_J401708"
        mySQL &= ",tb4.J401808 As tb4_J401808"
        mySQL &= ",tb4.J401908 As tb4_J401908"
        mySQL &= ",tb4.J401009 As tb4_J401009"
        mySQL &= ",tb4.J401109 As tb4_J401109"
        mySQL &= ",tb4.J401209 As tb4_J401209"
        mySQL &= ",tb4.J401309 As tb4_J401309"
        mySQL &= ",tb4.J401409 As tb4_J401409"
        mySQL &= ",tb4.J401509 As tb4_J401509"
        mySQL &= ",tb4.J401709 As tb4_J401709"
        mySQL &= ",tb4.J401809 As tb4_J401809"
        ' The last selected column has no trailing comma. The FROM text appended next begins with
        ' a space, so the alias and the keyword stay apart.
        mySQL &= ",tb4.J401909 As tb4_J401909"


        ' Rows are matched on HCD, NENDO and TCD.
        mySQL &= " from JISYFINP1 As tb1 "
        ' Because this is an inner join, a key that tb1 has but tb2 lacks produces no line at all.
        ' If tb2 held two rows for one key, that tb1 row would be exported twice, and its per-row
        ' lookups would run twice as well.
        mySQL &= " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' tb3 must also hold the same three key values. Otherwise the key is dropped from the
        ' export even when tb1, tb2 and tb4 all have it.
        mySQL &= " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' With all four joins required, the line count equals the number of tb1 keys found in all
        ' three other tables, provided each of them has at most one row per key.
        mySQL &= " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"

        ' Output is sorted by year first, then by HCD within each year.
        mySQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        ' This False is replaced by True after End Try. Every failure leaves the method by
        ' exception, so this value is never returned.
        pRET = False
        ' Code page 932 is Shift-JIS. Characters it cannot encode are written as the encoding's
        ' replacement character, and no byte order mark is written.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before the Try. A bad path or a locked file therefore throws
        ' straight to the caller, without the "JY07026F1CV" prefix, and the Finally block does not
        ' run: nothing is deleted and JISCNT is unchanged. Passing False overwrites any existing
        ' file at pPATH instead of appending to it.
        FS1 = New System.IO.StreamWriter(pPATH, False, enc)
        ' No statement between opening the writer and setting sw can throw. So Finally never skips
        ' closing an open writer, and never tries to close one that failed to open.
        sw = True
        ' Everything from building the header to closing the writer sits in this Try. Any failure
        ' after the file opens therefore passes through the Catch wrapper and the Finally cleanup.
        Try
            ' The header and every data row must keep the same field count and order. There are 4
            ' leading fields (year, insurer number, insurer name, J0151), then 98 for tb1, 98 for
            ' tb2, 88 for tb3 and 88 for tb4, for 376 fields in all. A new column must be added to
            ' the SELECT, to this header and to the row at the same position. Every label is
            ' wrapped in double quotes.
            Dim tyuusyutuheader As String = ""
            ' Header labels are all quoted, while most data fields are written without quotes. The
            ' file therefore mixes quoted and plain fields, and whatever reads it must accept both
            ' forms.
            tyuusyutuheader &= """" & "年度" & """"
            tyuusyutuheader &= "," & """" & "保険者番号" & """"
            ' The name label is field 3. Its data comes from the Refer lookup in the row and is
            ' quoted only when non-empty.
            tyuusyutuheader &= "," & """" & "保険者名" & """"

            ' J0151 is the fourth field and comes from the per-row lookup, not from the four
            ' joined tables.
            tyuusyutuheader &= "," & """" & "J0151" & """"

            ' Header label J10gd names tb1 column J101d0g: the tens digit is the group and the
            ' units digit is the field. So J101701 becomes J1017, J101702 becomes J1027 and
            ' J101909 becomes J1099. There are 9 groups × 10 fields = 90 labels, J1010 to J1099,
            ' in the same group-major order the row loop writes them.
            tyuusyutuheader &= "," & """" & "J1010" & """"
            ' J1010 is field 5 of the line and names tb1_J101001. Labels J1010 to J1019 cover
            ' group 1's fields 0 to 9.
            tyuusyutuheader &= "," & """" & "J1011" & """"
            tyuusyutuheader &= "," & """" & "J1012" & """"
            tyuusyutuheader &= "," & """" & "J1013" & """"
            tyuusyutuheader &= "," & """" & "J1014" & """"
            tyuusyutuheader &= "," & """" & "J1015" & """"
            tyuusyutuheader &= "," & """" & "J1016" & """"
            tyuusyutuheader &= "," & """" & "J1017" & """"
            tyuusyutuheader &= "," & """" & "J1018" & """"
            tyuusyutuheader &= "," & """" & "J1019" & """"
            ' J1020 starts group 2. Its data is tb1_J101002, which the row writes as quoted text
            ' because it is field 0 of its group.
            tyuusyutuheader &= "," & """" & "J1020" & """"
            tyuusyutuheader &= "," & """" & "J1021" & """"
            tyuusyutuheader &= "," & """" & "J1022" & """"
            tyuusyutuheader &= "," & """" & "J1023" & """"
            tyuusyutuheader &= "," & """" & "J1024" & """"
            tyuusyutuheader &= "," & """" & "J1025" & """"
            tyuusyutuheader &= "," & """" & "J1026" & """"
            tyuusyutuheader &= "," & """" & "J1027" & """"
            tyuusyutuheader &= "," & """" & "J1028" & """"
            tyuusyutuheader &= "," & """" & "J1029" & """"
            tyuusyutuheader &= "," & """" & "J1030" & """"
            tyuusyutuheader &= "," & """" & "J1031" & """"
            tyuusyutuheader &= "," & """" & "J1032" & """"
            tyuusyutuheader &= "," & """" & "J1033" & """"
            tyuusyutuheader &= "," & """" & "J1034" & """"
            tyuusyutuheader &= "," & """" & "J1035" & """"
            tyuusyutuheader &= "," & """" & "J1036" & """"
            tyuusyutuheader &= "," & """" & "J1037" & """"
            tyuusyutuheader &= "," & """" & "J1038" & """"
            tyuusyutuheader &= "," & """" & "J1039" & """"
            tyuusyutuheader &= "," & """" & "J1040" & """"
            tyuusyutuheader &= "," & """" & "J1041" & """"
            tyuusyutuheader &= "," & """" & "J1042" & """"
            tyuusyutuheader &= "," & """" & "J1043" & """"
            tyuusyutuheader &= "," & """" & "J1044" & """"
            tyuusyutuheader &= "," & """" & "J1045" & """"
            tyuusyutuheader &= "," & """" & "J1046" & """"
            tyuusyutuheader &= "," & """" & "J1047" & """"
            tyuusyutuheader &= "," & """" & "J1048" & """"
            tyuusyutuheader &= "," & """" & "J1049" & """"
            tyuusyutuheader &= "," & """" & "J1050" & """"
            tyuusyutuheader &= "," & """" & "J1051" & """"
            tyuusyutuheader &= "," & """" & "J1052" & """"
            tyuusyutuheader &= "," & """" & "J1053" & """"
            tyuusyutuheader &= "," & """" & "J1054" & """"
            tyuusyutuheader &= "," & """" & "J1055" & """"
            tyuusyutuheader &= "," & """" & "J1056" & """"
            tyuusyutuheader &= "," & """" & "J1057" & """"
            tyuusyutuheader &= "," & """" & "J1058" & """"
            tyuusyutuheader &= "," & """" & "J1059" & """"
            tyuusyutuheader &= "," & """" & "J1060" & """"
            tyuusyutuheader &= "," & """" & "J1061" & """"
            tyuusyutuheader &= "," & """" & "J1062" & """"
            tyuusyutuheader &= "," & """" & "J1063" & """"
            tyuusyutuheader &= "," & """" & "J1064" & """"
            tyuusyutuheader &= "," & """" & "J1065" & """"
            tyuusyutuheader &= "," & """" & "J1066" & """"
            tyuusyutuheader &= "," & """" & "J1067" & """"
            tyuusyutuheader &= "," & """" & "J1068" & """"
            tyuusyutuheader &= "," & """" & "J1069" & """"
            tyuusyutuheader &= "," & """" & "J1070" & """"
            tyuusyutuheader &= "," & """" & "J1071" & """"
            tyuusyutuheader &= "," & """" & "J1072" & """"
            tyuusyutuheader &= "," & """" & "J1073" & """"
            tyuusyutuheader &= "," & """" & "J1074" & """"
            tyuusyutuheader &= "," & """" & "J1075" & """"
            tyuusyutuheader &= "," & """" & "J1076" & """"
            tyuusyutuheader &= "," & """" & "J1077" & """"
            tyuusyutuheader &= "," & """" & "J1078" & """"
            tyuusyutuheader &= "," & """" & "J1079" & """"
            tyuusyutuheader &= "," & """" & "J1080" & """"
            tyuusyutuheader &= "," & """" & "J1081" & """"
            tyuusyutuheader &= "," & """" & "J1082" & """"
            tyuusyutuheader &= "," & """" & "J1083" & """"
            tyuusyutuheader &= "," & """" & "J1084" & """"
            tyuusyutuheader &= "," & """" & "J1085" & """"
            tyuusyutuheader &= "," & """" & "J1086" & """"
            tyuusyutuheader &= "," & """" & "J1087" & """"
            tyuusyutuheader &= "," & """" & "J1088" & """"
            tyuusyutuheader &= "," & """" & "J1089" & """"
            tyuusyutuheader &= "," & """" & "J1090" & """"
            tyuusyutuheader &= "," & """" & "J1091" & """"
            tyuusyutuheader &= "," & """" & "J1092" & """"
            tyuusyutuheader &= "," & """" & "J1093" & """"
            tyuusyutuheader &= "," & """" & "J1094" & """"
            tyuusyutuheader &= "," & """" & "J1095" & """"
            tyuusyutuheader &= "," & """" & "J1096" & """"
            tyuusyutuheader &= "," & """" & "J1097" & """"
            tyuusyutuheader &= "," & """" & "J1098" & """"
            ' J1099 names tb1_J101909 and is field 94. The eight tb1 summary labels that follow
            ' are fields 95 to 102.
            tyuusyutuheader &= "," & """" & "J1099" & """"
            ' There are eight summary labels. J1507 is absent both here and in the row, and the
            ' same gap holds for J2507.
            tyuusyutuheader &= "," & """" & "J1501" & """"
            tyuusyutuheader &= "," & """" & "J1502" & """"
            tyuusyutuheader &= "," & """" & "J1503" & """"
            tyuusyutuheader &= "," & """" & "J1504" & """"
            tyuusyutuheader &= "," & """" & "J1505" & """"
            tyuusyutuheader &= "," & """" & "J1506" & """"
            tyuusyutuheader &= "," & """" & "J1508" & """"
            tyuusyutuheader &= "," & """" & "J1509" & """"

            ' tb2's labels begin at field 103, right after tb1's summary labels. They use the same
            ' scheme, so J2017 names tb2_J201701, a four-decimal field in the row.
            tyuusyutuheader &= "," & """" & "J2010" & """"
            tyuusyutuheader &= "," & """" & "J2011" & """"
            tyuusyutuheader &= "," & """" & "J2012" & """"
            tyuusyutuheader &= "," & """" & "J2013" & """"
            tyuusyutuheader &= "," & """" & "J2014" & """"
            tyuusyutuheader &= "," & """" & "J2015" & """"
            tyuusyutuheader &= "," & """" & "J2016" & """"
            tyuusyutuheader &= "," & """" & "J2017" & """"
            tyuusyutuheader &= "," & """" & "J2018" & """"
            tyuusyutuheader &= "," & """" & "J2019" & """"
            tyuusyutuheader &= "," & """" & "J2020" & """"
            tyuusyutuheader &= "," & """" & "J2021" & """"
            tyuusyutuheader &= "," & """" & "J2022" & """"
            tyuusyutuheader &= "," & """" & "J2023" & """"
            tyuusyutuheader &= "," & """" & "J2024" & """"
            tyuusyutuheader &= "," & """" & "J2025" & """"
            tyuusyutuheader &= "," & """" & "J2026" & """"
            tyuusyutuheader &= "," & """" & "J2027" & """"
            tyuusyutuheader &= "," & """" & "J2028" & """"
            tyuusyutuheader &= "," & """" & "J2029" & """"
            tyuusyutuheader &= "," & """" & "J2030" & """"
            tyuusyutuheader &= "," & """" & "J2031" & """"
            tyuusyutuheader &= "," & """" & "J2032" & """"
            tyuusyutuheader &= "," & """" & "J2033" & """"
            tyuusyutuheader &= "," & """" & "J2034" & """"
            tyuusyutuheader &= "," & """" & "J2035" & """"
            tyuusyutuheader &= "," & """" & "J2036" & """"
            tyuusyutuheader &= "," & """" & "J2037" & """"
            tyuusyutuheader &= "," & """" & "J2038" & """"
            tyuusyutuheader &= "," & """" & "J2039" & """"
            tyuusyutuheader &= "," & """" & "J2040" & """"
            tyuusyutuheader &= "," & """" & "J2041" & """"
            tyuusyutuheader &= "," & """" & "J2042" & """"
            tyuusyutuheader &= "," & """" & "J2043" & """"
            tyuusyutuheader &= "," & """" & "J2044" & """"
            tyuusyutuheader &= "," & """" & "J2045" & """"
            tyuusyutuheader &= "," & """" & "J2046" & """"
            tyuusyutuheader &= "," & """" & "J2047" & """"
            tyuusyutuheader &= "," & """" & "J2048" & """"
            tyuusyutuheader &= "," & """" & "J2049" & """"
            tyuusyutuheader &= "," & """" & "J2050" & """"
            tyuusyutuheader &= "," & """" & "J2051" & """"
            tyuusyutuheader &= "," & """" & "J2052" & """"
            tyuusyutuheader &= "," & """" & "J2053" & """"
            tyuusyutuheader &= "," & """" & "J2054" & """"
            tyuusyutuheader &= "," & """" & "J2055" & """"
            tyuusyutuheader &= "," & """" & "J2056" & """"
            tyuusyutuheader &= "," & """" & "J2057" & """"
            tyuusyutuheader &= "," & """" & "J2058" & """"
            tyuusyutuheader &= "," & """" & "J2059" & """"
            tyuusyutuheader &= "," & """" & "J2060" & """"
            tyuusyutuheader &= "," & """" & "J2061" & """"
            tyuusyutuheader &= "," & """" & "J2062" & """"
            tyuusyutuheader &= "," & """" & "J2063" & """"
            tyuusyutuheader &= "," & """" & "J2064" & """"
            tyuusyutuheader &= "," & """" & "J2065" & """"
            tyuusyutuheader &= "," & """" & "J2066" & """"
            tyuusyutuheader &= "," & """" & "J2067" & """"
            tyuusyutuheader &= "," & """" & "J2068" & """"
            tyuusyutuheader &= "," & """" & "J2069" & """"
            tyuusyutuheader &= "," & """" & "J2070" & """"
            tyuusyutuheader &= "," & """" & "J2071" & """"
            tyuusyutuheader &= "," & """" & "J2072" & """"
            tyuusyutuheader &= "," & """" & "J2073" & """"
            tyuusyutuheader &= "," & """" & "J2074" & """"
            tyuusyutuheader &= "," & """" & "J2075" & """"
            tyuusyutuheader &= "," & """" & "J2076" & """"
            tyuusyutuheader &= "," & """" & "J2077" & """"
            tyuusyutuheader &= "," & """" & "J2078" & """"
            tyuusyutuheader &= "," & """" & "J2079" & """"
            tyuusyutuheader &= "," & """" & "J2080" & """"
            tyuusyutuheader &= "," & """" & "J2081" & """"
            tyuusyutuheader &= "," & """" & "J2082" & """"
            tyuusyutuheader &= "," & """" & "J2083" & """"
            tyuusyutuheader &= "," & """" & "J2084" & """"
            tyuusyutuheader &= "," & """" & "J2085" & """"
            tyuusyutuheader &= "," & """" & "J2086" & """"
            tyuusyutuheader &= "," & """" & "J2087" & """"
            tyuusyutuheader &= "," & """" & "J2088" & """"
            tyuusyutuheader &= "," & """" & "J2089" & """"
            tyuusyutuheader &= "," & """" & "J2090" & """"
            tyuusyutuheader &= "," & """" & "J2091" & """"
            tyuusyutuheader &= "," & """" & "J2092" & """"
            tyuusyutuheader &= "," & """" & "J2093" & """"
            tyuusyutuheader &= "," & """" & "J2094" & """"
            tyuusyutuheader &= "," & """" & "J2095" & """"
            tyuusyutuheader &= "," & """" & "J2096" & """"
            tyuusyutuheader &= "," & """" & "J2097" & """"
            tyuusyutuheader &= "," & """" & "J2098" & """"
            tyuusyutuheader &= "," & """" & "J2099" & """"
            ' These eight labels, fields 193 to 200, match the eight J25xx Refer2 lookups that the
            ' row writes after all 90 tb2 values.
            tyuusyutuheader &= "," & """" & "J2501" & """"
            tyuusyutuheader &= "," & """" & "J2502" & """"
            tyuusyutuheader &= "," & """" & "J2503" & """"
            tyuusyutuheader &= "," & """" & "J2504" & """"
            tyuusyutuheader &= "," & """" & "J2505" & """"
            tyuusyutuheader &= "," & """" & "J2506" & """"
            tyuusyutuheader &= "," & """" & "J2508" & """"
            tyuusyutuheader &= "," & """" & "J2509" & """"

            ' tb3 has no field 6, so each group here skips its xx6 label (J3016, J3026, up to
            ' J3096). That gives 9 groups × 9 fields = 81 labels, followed by 7 summary labels.
            tyuusyutuheader &= "," & """" & "J3010" & """"
            tyuusyutuheader &= "," & """" & "J3011" & """"
            tyuusyutuheader &= "," & """" & "J3012" & """"
            tyuusyutuheader &= "," & """" & "J3013" & """"
            tyuusyutuheader &= "," & """" & "J3014" & """"
            tyuusyutuheader &= "," & """" & "J3015" & """"
            tyuusyutuheader &= "," & """" & "J3017" & """"
            tyuusyutuheader &= "," & """" & "J3018" & """"
            tyuusyutuheader &= "," & """" & "J3019" & """"
            tyuusyutuheader &= "," & """" & "J3020" & """"
            tyuusyutuheader &= "," & """" & "J3021" & """"
            tyuusyutuheader &= "," & """" & "J3022" & """"
            tyuusyutuheader &= "," & """" & "J3023" & """"
            tyuusyutuheader &= "," & """" & "J3024" & """"
            tyuusyutuheader &= "," & """" & "J3025" & """"
            tyuusyutuheader &= "," & """" & "J3027" & """"
            tyuusyutuheader &= "," & """" & "J3028" & """"
            tyuusyutuheader &= "," & """" & "J3029" & """"
            tyuusyutuheader &= "," & """" & "J3030" & """"
            tyuusyutuheader &= "," & """" & "J3031" & """"
            tyuusyutuheader &= "," & """" & "J3032" & """"
            tyuusyutuheader &= "," & """" & "J3033" & """"
            tyuusyutuheader &= "," & """" & "J3034" & """"
            tyuusyutuheader &= "," & """" & "J3035" & """"
            tyuusyutuheader &= "," & """" & "J3037" & """"
            tyuusyutuheader &= "," & """" & "J3038" & """"
            tyuusyutuheader &= "," & """" & "J3039" & """"
            tyuusyutuheader &= "," & """" & "J3040" & """"
            tyuusyutuheader &= "," & """" & "J3041" & """"
            tyuusyutuheader &= "," & """" & "J3042" & """"
            tyuusyutuheader &= "," & """" & "J3043" & """"
            tyuusyutuheader &= "," & """" & "J3044" & """"
            tyuusyutuheader &= "," & """" & "J3045" & """"
            tyuusyutuheader &= "," & """" & "J3047" & """"
            tyuusyutuheader &= "," & """" & "J3048" & """"
            tyuusyutuheader &= "," & """" & "J3049" & """"
            tyuusyutuheader &= "," & """" & "J3050" & """"
            tyuusyutuheader &= "," & """" & "J3051" & """"
            tyuusyutuheader &= "," & """" & "J3052" & """"
            tyuusyutuheader &= "," & """" & "J3053" & """"
            tyuusyutuheader &= "," & """" & "J3054" & """"
            tyuusyutuheader &= "," & """" & "J3055" & """"
            tyuusyutuheader &= "," & """" & "J3057" & """"
            tyuusyutuheader &= "," & """" & "J3058" & """"
            tyuusyutuheader &= "," & """" & "J3059" & """"
            tyuusyutuheader &= "," & """" & "J3060" & """"
            tyuusyutuheader &= "," & """" & "J3061" & """"
            tyuusyutuheader &= "," & """" & "J3062" & """"
            tyuusyutuheader &= "," & """" & "J3063" & """"
            tyuusyutuheader &= "," & """" & "J3064" & """"
            tyuusyutuheader &= "," & """" & "J3065" & """"
            tyuusyutuheader &= "," & """" & "J3067" & """"
            tyuusyutuheader &= "," & """" & "J3068" & """"
            tyuusyutuheader &= "," & """" & "J3069" & """"
            tyuusyutuheader &= "," & """" & "J3070" & """"
            tyuusyutuheader &= "," & """" & "J3071" & """"
            tyuusyutuheader &= "," & """" & "J3072" & """"
            tyuusyutuheader &= "," & """" & "J3073" & """"
            tyuusyutuheader &= "," & """" & "J3074" & """"
            tyuusyutuheader &= "," & """" & "J3075" & """"
            tyuusyutuheader &= "," & """" & "J3077" & """"
            tyuusyutuheader &= "," & """" & "J3078" & """"
            tyuusyutuheader &= "," & """" & "J3079" & """"
            tyuusyutuheader &= "," & """" & "J3080" & """"
            tyuusyutuheader &= "," & """" & "J3081" & """"
            tyuusyutuheader &= "," & """" & "J3082" & """"
            tyuusyutuheader &= "," & """" & "J3083" & """"
            tyuusyutuheader &= "," & """" & "J3084" & """"
            tyuusyutuheader &= "," & """" & "J3085" & """"
            tyuusyutuheader &= "," & """" & "J3087" & """"
            tyuusyutuheader &= "," & """" & "J3088" & """"
            tyuusyutuheader &= "," & """" & "J3089" & """"
            tyuusyutuheader &= "," & """" & "J3090" & """"
            tyuusyutuheader &= "," & """" & "J3091" & """"
            tyuusyutuheader &= "," & """" & "J3092" & """"
            tyuusyutuheader &= "," & """" & "J3093" & """"
            tyuusyutuheader &= "," & """" & "J3094" & """"
            tyuusyutuheader &= "," & """" & "J3095" & """"
            tyuusyutuheader &= "," & """" & "J3097" & """"
            tyuusyutuheader &= "," & """" & "J3098" & """"
            ' J3099 is the 81st tb3 label and field 281 of the line.
            tyuusyutuheader &= "," & """" & "J3099" & """"

            ' Counting from 1, these seven labels are fields 282 to 288. Before them come 4
            ' leading fields, 98 for tb1, 98 for tb2 and the 81 tb3 values.
            tyuusyutuheader &= "," & """" & "J3501" & """"
            tyuusyutuheader &= "," & """" & "J3502" & """"
            tyuusyutuheader &= "," & """" & "J3503" & """"
            tyuusyutuheader &= "," & """" & "J3504" & """"
            tyuusyutuheader &= "," & """" & "J3505" & """"
            tyuusyutuheader &= "," & """" & "J3508" & """"
            tyuusyutuheader &= "," & """" & "J3509" & """"

            ' tb4 follows the tb3 layout: 81 labels with J4016 to J4096 absent, then 7 summary
            ' labels.
            tyuusyutuheader &= "," & """" & "J4010" & """"
            tyuusyutuheader &= "," & """" & "J4011" & """"
            tyuusyutuheader &= "," & """" & "J4012" & """"
            tyuusyutuheader &= "," & """" & "J4013" & """"
            tyuusyutuheader &= "," & """" & "J4014" & """"
            tyuusyutuheader &= "," & """" & "J4015" & """"
            tyuusyutuheader &= "," & """" & "J4017" & """"
            tyuusyutuheader &= "," & """" & "J4018" & """"
            tyuusyutuheader &= "," & """" & "J4019" & """"
            tyuusyutuheader &= "," & """" & "J4020" & """"
            tyuusyutuheader &= "," & """" & "J4021" & """"
            tyuusyutuheader &= "," & """" & "J4022" & """"
            tyuusyutuheader &= "," & """" & "J4023" & """"
            tyuusyutuheader &= "," & """" & "J4024" & """"
            tyuusyutuheader &= "," & """" & "J4025" & """"
            tyuusyutuheader &= "," & """" & "J4027" & """"
            tyuusyutuheader &= "," & """" & "J4028" & """"
            tyuusyutuheader &= "," & """" & "J4029" & """"
            tyuusyutuheader &= "," & """" & "J4030" & """"
            tyuusyutuheader &= "," & """" & "J4031" & """"
            tyuusyutuheader &= "," & """" & "J4032" & """"
            tyuusyutuheader &= "," & """" & "J4033" & """"
            tyuusyutuheader &= "," & """" & "J4034" & """"
            tyuusyutuheader &= "," & """" & "J4035" & """"
            tyuusyutuheader &= "," & """" & "J4037" & """"
            tyuusyutuheader &= "," & """" & "J4038" & """"
            tyuusyutuheader &= "," & """" & "J4039" & """"
            tyuusyutuheader &= "," & """" & "J4040" & """"
            tyuusyutuheader &= "," & """" & "J4041" & """"
            tyuusyutuheader &= "," & """" & "J4042" & """"
            tyuusyutuheader &= "," & """" & "J4043" & """"
            tyuusyutuheader &= "," & """" & "J4044" & """"
            tyuusyutuheader &= "," & """" & "J4045" & """"
            tyuusyutuheader &= "," & """" & "J4047" & """"
            tyuusyutuheader &= "," & """" & "J4048" & """"
            tyuusyutuheader &= "," & """" & "J4049" & """"
            tyuusyutuheader &= "," & """" & "J4050" & """"
            tyuusyutuheader &= "," & """" & "J4051" & """"
            tyuusyutuheader &= "," & """" & "J4052" & """"
            tyuusyutuheader &= "," & """" & "J4053" & """"
            tyuusyutuheader &= "," & """" & "J4054" & """"
            tyuusyutuheader &= "," & """" & "J4055" & """"
            tyuusyutuheader &= "," & """" & "J4057" & """"
            tyuusyutuheader &= "," & """" & "J4058" & """"
            tyuusyutuheader &= "," & """" & "J4059" & """"
            tyuusyutuheader &= "," & """" & "J4060" & """"
            tyuusyutuheader &= "," & """" & "J4061" & """"
            tyuusyutuheader &= "," & """" & "J4062" & """"
            tyuusyutuheader &= "," & """" & "J4063" & """"
            tyuusyutuheader &= "," & """" & "J4064" & """"
            tyuusyutuheader &= "," & """" & "J4065" & """"
            tyuusyutuheader &= "," & """" & "J4067" & """"
            tyuusyutuheader &= "," & """" & "J4068" & """"
            tyuusyutuheader &= "," & """" & "J4069" & """"
            tyuusyutuheader &= "," & """" & "J4070" & """"
            tyuusyutuheader &= "," & """" & "J4071" & """"
            tyuusyutuheader &= "," & """" & "J4072" & """"
            tyuusyutuheader &= "," & """" & "J4073" & """"
            tyuusyutuheader &= "," & """" & "J4074" & """"
            tyuusyutuheader &= "," & """" & "J4075" & """"
            tyuusyutuheader &= "," & """" & "J4077" & """"
            tyuusyutuheader &= "," & """" & "J4078" & """"
            tyuusyutuheader &= "," & """" & "J4079" & """"
            tyuusyutuheader &= "," & """" & "J4080" & """"
            tyuusyutuheader &= "," & """" & "J4081" & """"
            tyuusyutuheader &= "," & """" & "J4082" & """"
            tyuusyutuheader &= "," & """" & "J4083" & """"
            tyuusyutuheader &= "," & """" & "J4084" & """"
            tyuusyutuheader &= "," & """" & "J4085" & """"
            tyuusyutuheader &= "," & """" & "J4087" & """"
            tyuusyutuheader &= "," & """" & "J4088" & """"
            tyuusyutuheader &= "," & """" & "J4089" & """"
            tyuusyutuheader &= "," & """" & "J4090" & """"
            tyuusyutuheader &= "," & """" & "J4091" & """"
            tyuusyutuheader &= "," & """" & "J4092" & """"
            tyuusyutuheader &= "," & """" & "J4093" & """"
            tyuusyutuheader &= "," & """" & "J4094" & """"
            tyuusyutuheader &= "," & """" & "J4095" & """"
            tyuusyutuheader &= "," & """" & "J4097" & """"
            tyuusyutuheader &= "," & """" & "J4098" & """"
            tyuusyutuheader &= "," & """" & "J4099" & """"
            ' The tb4 summary labels are the last seven, fields 370 to 376. The header ends with
            ' J4509 and has no trailing comma, just as each data row ends with the J4509 lookup.
            tyuusyutuheader &= "," & """" & "J4501" & """"
            tyuusyutuheader &= "," & """" & "J4502" & """"
            tyuusyutuheader &= "," & """" & "J4503" & """"
            tyuusyutuheader &= "," & """" & "J4504" & """"
            tyuusyutuheader &= "," & """" & "J4505" & """"
            tyuusyutuheader &= "," & """" & "J4508" & """"
            tyuusyutuheader &= "," & """" & "J4509" & """"

            ' The header is written before the query runs. If the query fails, the file holds only
            ' the header, and Finally deletes it because csvCNT is still 0.
            FS1.WriteLine(tyuusyutuheader)


            ' Fields are fetched from the reader by alias name, so the SELECT order need not match
            ' the output order. However, every alias used below must exist in the SELECT, or the
            ' read throws on the first row.
            ds1 = DBJ.ExecuteSql2(mySQL, -1)


            ' With no rows the loop is skipped, csvCNT stays 0, and Finally deletes the
            ' header-only file.
            If ds1.HasRows Then
                ' Each Read moves to the next joined row in NENDO, then HCD order. Every ds1(...)
                ' access in the body refers to the current row only. The HasRows test only skips
                ' the loop for an empty result.
                Do While ds1.Read()
                    ' msg is rebuilt from empty for each row, so no field carries over from the
                    ' previous line.
                    msg = ""
                    ' The year comes from tb1's NENDO, passed through GetWareki2 with the pattern
                    ' "ggJJ年度", and is wrapped in double quotes.
                    msg &= """" & GetWareki2(CStr(ds1("tb1_NENDO")), "ggJJ年度") & """"
                    ' HCD is padded to three digits and written unquoted. For example, 7 becomes
                    ' "007" and 45 becomes "045", while 1234 stays "1234". Val reads only the
                    ' leading numeric part, so "12A" prints as "012" and a code with no leading
                    ' digits prints as "000".
                    msg &= "," & Val(ds1("tb1_HCD")).ToString("000")
                    ' The name lookup is keyed on tb1's TCD and HCD and runs twice per row: once
                    ' to test the result and once to write it. An empty result leaves the field
                    ' blank and unquoted; any other result is wrapped in double quotes.
                    msg &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")), """", """""") & """", "")

                    ' J0151 is truncated to 8 decimals, not rounded. For example, 1.234567891 ×
                    ' 100000000 = 123456789.1; Fix gives 123456789; dividing by 100000000 gives
                    ' 1.23456789, printed as "1.23456789". Fix cuts toward zero, so -0.123456789
                    ' prints as "-0.12345678". Shorter values are padded, so 2 prints as
                    ' "2.00000000". If the lookup returns text that Decimal.Parse cannot read,
                    ' such as an empty string, the exception ends the whole export.
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(Refer2("JISY08F22B", "J0151", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))) * 100000000) / 100000000).ToString("0.00000000")

                    ' Field 0 of each group is text. Both NULL and an empty string give an empty,
                    ' unquoted field; any other value is wrapped in double quotes.
                    msg &= "," & If(IsDBNull(ds1("tb1_J101001")), "", If(ds1("tb1_J101001") <> "", """" & Replace(ds1("tb1_J101001"), """", """""") & """", ""))

                    ' The remaining fields are written unquoted, in their default string form. The
                    ' & operator turns a NULL into an empty field rather than throwing.
                    msg &= "," & ds1("tb1_J101101")
                    ' Plain fields go in without quotes or escaping. The column layout therefore
                    ' depends on these values holding no commas, double quotes or line breaks.
                    msg &= "," & ds1("tb1_J101201")
                    msg &= "," & ds1("tb1_J101301")
                    msg &= "," & ds1("tb1_J101401")
                    msg &= "," & ds1("tb1_J101501")
                    ' Field 6 is a plain field in tb1 and tb2. Only tb3 and tb4 leave it out.
                    msg &= "," & ds1("tb1_J101601")
                    ' Field 7 of each group is truncated to 4 decimals the same way. For example,
                    ' 12.34567 × 10000 = 123456.7; Fix gives 123456; dividing by 10000 gives
                    ' "12.3456". A value of 3 prints as "3.0000". Unlike the plain fields around
                    ' it, a NULL here does not become blank: CStr of DBNull throws and the export
                    ' stops. CStr and Decimal.Parse both follow the current culture.
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb1_J101701"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb1_J101801")
                    msg &= "," & ds1("tb1_J101901")
                    ' Group 2 begins. Field 0 of every group gets the same NULL, empty or quoted
                    ' treatment as J101001 above.
                    msg &= "," & If(IsDBNull(ds1("tb1_J101002")), "", If(ds1("tb1_J101002") <> "", """" & Replace(ds1("tb1_J101002"), """", """""") & """", ""))

                    msg &= "," & ds1("tb1_J101102")
                    msg &= "," & ds1("tb1_J101202")
                    msg &= "," & ds1("tb1_J101302")
                    msg &= "," & ds1("tb1_J101402")
                    msg &= "," & ds1("tb1_J101502")
                    msg &= "," & ds1("tb1_J101602")
                    ' Every group repeats this ten-step pattern. A change to the truncation rule
                    ' must be made in all 36 field-7 lines, nine per table.
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb1_J101702"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb1_J101802")
                    msg &= "," & ds1("tb1_J101902")
                    msg &= "," & If(IsDBNull(ds1("tb1_J101003")), "", If(ds1("tb1_J101003") <> "", """" & Replace(ds1("tb1_J101003"), """", """""") & """", ""))

                    msg &= "," & ds1("tb1_J101103")
                    msg &= "," & ds1("tb1_J101203")
                    msg &= "," & ds1("tb1_J101303")
                    msg &= "," & ds1("tb1_J101403")
                    msg &= "," & ds1("tb1_J101503")
                    msg &= "," & ds1("tb1_J101603")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb1_J101703"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb1_J101803")
                    msg &= "," & ds1("tb1_J101903")
                    msg &= "," & If(IsDBNull(ds1("tb1_J101004")), "", If(ds1("tb1_J101004") <> "", """" & Replace(ds1("tb1_J101004"), """", """""") & """", ""))

                    msg &= "," & ds1("tb1_J101104")
                    msg &= "," & ds1("tb1_J101204")
                    msg &= "," & ds1("tb1_J101304")
                    msg &= "," & ds1("tb1_J101404")
                    msg &= "," & ds1("tb1_J101504")
                    msg &= "," & ds1("tb1_J101604")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb1_J101704"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb1_J101804")
                    msg &= "," & ds1("tb1_J101904")
                    msg &= "," & If(IsDBNull(ds1("tb1_J101005")), "", If(ds1("tb1_J101005") <> "", """" & Replace(ds1("tb1_J101005"), """", """""") & """", ""))

                    msg &= "," & ds1("tb1_J101105")
                    msg &= "," & ds1("tb1_J101205")
                    msg &= "," & ds1("tb1_J101305")
                    msg &= "," & ds1("tb1_J101405")
                    msg &= "," & ds1("tb1_J101505")
                    msg &= "," & ds1("tb1_J101605")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb1_J101705"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb1_J101805")
                    msg &= "," & ds1("tb1_J101905")
                    msg &= "," & If(IsDBNull(ds1("tb1_J101006")), "", If(ds1("tb1_J101006") <> "", """" & Replace(ds1("tb1_J101006"), """", """""") & """", ""))

                    msg &= "," & ds1("tb1_J101106")
                    msg &= "," & ds1("tb1_J101206")
                    msg &= "," & ds1("tb1_J101306")
                    msg &= "," & ds1("tb1_J101406")
                    msg &= "," & ds1("tb1_J101506")
                    msg &= "," & ds1("tb1_J101606")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb1_J101706"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb1_J101806")
                    msg &= "," & ds1("tb1_J101906")
                    msg &= "," & If(IsDBNull(ds1("tb1_J101007")), "", If(ds1("tb1_J101007") <> "", """" & Replace(ds1("tb1_J101007"), """", """""") & """", ""))

                    msg &= "," & ds1("tb1_J101107")
                    msg &= "," & ds1("tb1_J101207")
                    msg &= "," & ds1("tb1_J101307")
                    msg &= "," & ds1("tb1_J101407")
                    msg &= "," & ds1("tb1_J101507")
                    msg &= "," & ds1("tb1_J101607")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb1_J101707"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb1_J101807")
                    msg &= "," & ds1("tb1_J101907")
                    msg &= "," & If(IsDBNull(ds1("tb1_J101008")), "", If(ds1("tb1_J101008") <> "", """" & Replace(ds1("tb1_J101008"), """", """""") & """", ""))

                    msg &= "," & ds1("tb1_J101108")
                    msg &= "," & ds1("tb1_J101208")
                    msg &= "," & ds1("tb1_J101308")
                    msg &= "," & ds1("tb1_J101408")
                    msg &= "," & ds1("tb1_J101508")
                    msg &= "," & ds1("tb1_J101608")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb1_J101708"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb1_J101808")
                    msg &= "," & ds1("tb1_J101908")
                    msg &= "," & If(IsDBNull(ds1("tb1_J101009")), "", If(ds1("tb1_J101009") <> "", """" & Replace(ds1("tb1_J101009"), """", """""") & """", ""))

                    msg &= "," & ds1("tb1_J101109")
                    msg &= "," & ds1("tb1_J101209")
                    msg &= "," & ds1("tb1_J101309")
                    msg &= "," & ds1("tb1_J101409")
                    msg &= "," & ds1("tb1_J101509")
                    msg &= "," & ds1("tb1_J101609")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb1_J101709"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb1_J101809")
                    ' J101909 is the 90th tb1 value written, field 94 of the line. It comes
                    ' immediately before the eight J15xx lookups at fields 95 to 102.
                    msg &= "," & ds1("tb1_J101909")
                    ' Each summary value is a separate lookup in JISY08F22B. It is keyed on tb1's
                    ' year, written as quoted text, and on TCD and HCD, written unquoted. Counting
                    ' J0151, each row runs 1 + 8 + 8 + 7 + 7 = 31 such lookups, plus two name
                    ' lookups. So 1,000 rows mean 33,000 extra queries. The result of each lookup
                    ' is written through CStr, unquoted and unformatted.
                    msg &= "," & CStr(Refer2("JISY08F22B", "J1501", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J1502", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J1503", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J1504", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J1505", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J1506", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    ' J1508 follows J1506 directly, matching the header order. Adding a J1507
                    ' lookup would need a J1507 label at the same position in the header.
                    msg &= "," & CStr(Refer2("JISY08F22B", "J1508", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J1509", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))

                    ' tb2 fields follow the tb1 rules: field 0 is quoted text, field 7 is
                    ' truncated to 4 decimals, and the rest are written as they are.
                    msg &= "," & If(IsDBNull(ds1("tb2_J201001")), "", If(ds1("tb2_J201001") <> "", """" & Replace(ds1("tb2_J201001"), """", """""") & """", ""))

                    msg &= "," & ds1("tb2_J201101")
                    msg &= "," & ds1("tb2_J201201")
                    msg &= "," & ds1("tb2_J201301")
                    msg &= "," & ds1("tb2_J201401")
                    msg &= "," & ds1("tb2_J201501")
                    msg &= "," & ds1("tb2_J201601")
                    ' The truncation is the same as tb1's. For example, 0.99999 × 10000 = 9999.9;
                    ' Fix gives 9999, printed as "0.9999".
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb2_J201701"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb2_J201801")
                    msg &= "," & ds1("tb2_J201901")
                    msg &= "," & If(IsDBNull(ds1("tb2_J201002")), "", If(ds1("tb2_J201002") <> "", """" & Replace(ds1("tb2_J201002"), """", """""") & """", ""))

                    msg &= "," & ds1("tb2_J201102")
                    msg &= "," & ds1("tb2_J201202")
                    msg &= "," & ds1("tb2_J201302")
                    msg &= "," & ds1("tb2_J201402")
                    msg &= "," & ds1("tb2_J201502")
                    msg &= "," & ds1("tb2_J201602")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb2_J201702"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb2_J201802")
                    msg &= "," & ds1("tb2_J201902")
                    msg &= "," & If(IsDBNull(ds1("tb2_J201003")), "", If(ds1("tb2_J201003") <> "", """" & Replace(ds1("tb2_J201003"), """", """""") & """", ""))

                    msg &= "," & ds1("tb2_J201103")
                    msg &= "," & ds1("tb2_J201203")
                    msg &= "," & ds1("tb2_J201303")
                    msg &= "," & ds1("tb2_J201403")
                    msg &= "," & ds1("tb2_J201503")
                    msg &= "," & ds1("tb2_J201603")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb2_J201703"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb2_J201803")
                    msg &= "," & ds1("tb2_J201903")
                    msg &= "," & If(IsDBNull(ds1("tb2_J201004")), "", If(ds1("tb2_J201004") <> "", """" & Replace(ds1("tb2_J201004"), """", """""") & """", ""))

                    msg &= "," & ds1("tb2_J201104")
                    msg &= "," & ds1("tb2_J201204")
                    msg &= "," & ds1("tb2_J201304")
                    msg &= "," & ds1("tb2_J201404")
                    msg &= "," & ds1("tb2_J201504")
                    msg &= "," & ds1("tb2_J201604")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb2_J201704"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb2_J201804")
                    msg &= "," & ds1("tb2_J201904")
                    msg &= "," & If(IsDBNull(ds1("tb2_J201005")), "", If(ds1("tb2_J201005") <> "", """" & Replace(ds1("tb2_J201005"), """", """""") & """", ""))

                    msg &= "," & ds1("tb2_J201105")
                    msg &= "," & ds1("tb2_J201205")
                    msg &= "," & ds1("tb2_J201305")
                    msg &= "," & ds1("tb2_J201405")
                    msg &= "," & ds1("tb2_J201505")
                    msg &= "," & ds1("tb2_J201605")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb2_J201705"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb2_J201805")
                    msg &= "," & ds1("tb2_J201905")
                    msg &= "," & If(IsDBNull(ds1("tb2_J201006")), "", If(ds1("tb2_J201006") <> "", """" & Replace(ds1("tb2_J201006"), """", """""") & """", ""))

                    msg &= "," & ds1("tb2_J201106")
                    msg &= "," & ds1("tb2_J201206")
                    msg &= "," & ds1("tb2_J201306")
                    msg &= "," & ds1("tb2_J201406")
                    msg &= "," & ds1("tb2_J201506")
                    msg &= "," & ds1("tb2_J201606")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb2_J201706"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb2_J201806")
                    msg &= "," & ds1("tb2_J201906")
                    msg &= "," & If(IsDBNull(ds1("tb2_J201007")), "", If(ds1("tb2_J201007") <> "", """" & Replace(ds1("tb2_J201007"), """", """""") & """", ""))

                    msg &= "," & ds1("tb2_J201107")
                    msg &= "," & ds1("tb2_J201207")
                    msg &= "," & ds1("tb2_J201307")
                    msg &= "," & ds1("tb2_J201407")
                    msg &= "," & ds1("tb2_J201507")
                    msg &= "," & ds1("tb2_J201607")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb2_J201707"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb2_J201807")
                    msg &= "," & ds1("tb2_J201907")
                    msg &= "," & If(IsDBNull(ds1("tb2_J201008")), "", If(ds1("tb2_J201008") <> "", """" & Replace(ds1("tb2_J201008"), """", """""") & """", ""))

                    msg &= "," & ds1("tb2_J201108")
                    msg &= "," & ds1("tb2_J201208")
                    msg &= "," & ds1("tb2_J201308")
                    msg &= "," & ds1("tb2_J201408")
                    msg &= "," & ds1("tb2_J201508")
                    msg &= "," & ds1("tb2_J201608")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb2_J201708"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb2_J201808")
                    msg &= "," & ds1("tb2_J201908")
                    msg &= "," & If(IsDBNull(ds1("tb2_J201009")), "", If(ds1("tb2_J201009") <> "", """" & Replace(ds1("tb2_J201009"), """", """""") & """", ""))

                    msg &= "," & ds1("tb2_J201109")
                    msg &= "," & ds1("tb2_J201209")
                    msg &= "," & ds1("tb2_J201309")
                    msg &= "," & ds1("tb2_J201409")
                    msg &= "," & ds1("tb2_J201509")
                    msg &= "," & ds1("tb2_J201609")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb2_J201709"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb2_J201809")
                    ' J201909 is field 192. The tb2 summary lookups follow at fields 193 to 200.
                    msg &= "," & ds1("tb2_J201909")
                    ' tb2's summary values are also keyed on tb1's year, TCD and HCD, not on any
                    ' tb2 column. The same holds for the tb3 and tb4 summaries.
                    msg &= "," & CStr(Refer2("JISY08F22B", "J2501", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J2502", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J2503", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J2504", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J2505", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J2506", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J2508", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J2509", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))


                    ' Each tb3 group has nine data fields because field 6 is absent. Field 7 is
                    ' still truncated to 4 decimals.
                    msg &= "," & If(IsDBNull(ds1("tb3_J301001")), "", If(ds1("tb3_J301001") <> "", """" & Replace(ds1("tb3_J301001"), """", """""") & """", ""))

                    msg &= "," & ds1("tb3_J301101")
                    msg &= "," & ds1("tb3_J301201")
                    msg &= "," & ds1("tb3_J301301")
                    msg &= "," & ds1("tb3_J301401")
                    msg &= "," & ds1("tb3_J301501")
                    ' Field 7 follows field 5 directly because tb3 has no field 6. The header's
                    ' J3017 sits at the same position.
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb3_J301701"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb3_J301801")
                    msg &= "," & ds1("tb3_J301901")
                    msg &= "," & If(IsDBNull(ds1("tb3_J301002")), "", If(ds1("tb3_J301002") <> "", """" & Replace(ds1("tb3_J301002"), """", """""") & """", ""))

                    msg &= "," & ds1("tb3_J301102")
                    msg &= "," & ds1("tb3_J301202")
                    msg &= "," & ds1("tb3_J301302")
                    msg &= "," & ds1("tb3_J301402")
                    msg &= "," & ds1("tb3_J301502")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb3_J301702"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb3_J301802")
                    msg &= "," & ds1("tb3_J301902")
                    msg &= "," & If(IsDBNull(ds1("tb3_J301003")), "", If(ds1("tb3_J301003") <> "", """" & Replace(ds1("tb3_J301003"), """", """""") & """", ""))

                    msg &= "," & ds1("tb3_J301103")
                    msg &= "," & ds1("tb3_J301203")
                    msg &= "," & ds1("tb3_J301303")
                    msg &= "," & ds1("tb3_J301403")
                    msg &= "," & ds1("tb3_J301503")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb3_J301703"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb3_J301803")
                    msg &= "," & ds1("tb3_J301903")
                    msg &= "," & If(IsDBNull(ds1("tb3_J301004")), "", If(ds1("tb3_J301004") <> "", """" & Replace(ds1("tb3_J301004"), """", """""") & """", ""))

                    msg &= "," & ds1("tb3_J301104")
                    msg &= "," & ds1("tb3_J301204")
                    msg &= "," & ds1("tb3_J301304")
                    msg &= "," & ds1("tb3_J301404")
                    msg &= "," & ds1("tb3_J301504")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb3_J301704"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb3_J301804")
                    msg &= "," & ds1("tb3_J301904")
                    msg &= "," & If(IsDBNull(ds1("tb3_J301005")), "", If(ds1("tb3_J301005") <> "", """" & Replace(ds1("tb3_J301005"), """", """""") & """", ""))

                    msg &= "," & ds1("tb3_J301105")
                    msg &= "," & ds1("tb3_J301205")
                    msg &= "," & ds1("tb3_J301305")
                    msg &= "," & ds1("tb3_J301405")
                    msg &= "," & ds1("tb3_J301505")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb3_J301705"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb3_J301805")
                    msg &= "," & ds1("tb3_J301905")
                    msg &= "," & If(IsDBNull(ds1("tb3_J301006")), "", If(ds1("tb3_J301006") <> "", """" & Replace(ds1("tb3_J301006"), """", """""") & """", ""))

                    msg &= "," & ds1("tb3_J301106")
                    msg &= "," & ds1("tb3_J301206")
                    msg &= "," & ds1("tb3_J301306")
                    msg &= "," & ds1("tb3_J301406")
                    msg &= "," & ds1("tb3_J301506")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb3_J301706"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb3_J301806")
                    msg &= "," & ds1("tb3_J301906")
                    msg &= "," & If(IsDBNull(ds1("tb3_J301007")), "", If(ds1("tb3_J301007") <> "", """" & Replace(ds1("tb3_J301007"), """", """""") & """", ""))

                    msg &= "," & ds1("tb3_J301107")
                    msg &= "," & ds1("tb3_J301207")
                    msg &= "," & ds1("tb3_J301307")
                    msg &= "," & ds1("tb3_J301407")
                    msg &= "," & ds1("tb3_J301507")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb3_J301707"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb3_J301807")
                    msg &= "," & ds1("tb3_J301907")
                    msg &= "," & If(IsDBNull(ds1("tb3_J301008")), "", If(ds1("tb3_J301008") <> "", """" & Replace(ds1("tb3_J301008"), """", """""") & """", ""))

                    msg &= "," & ds1("tb3_J301108")
                    msg &= "," & ds1("tb3_J301208")
                    msg &= "," & ds1("tb3_J301308")
                    msg &= "," & ds1("tb3_J301408")
                    msg &= "," & ds1("tb3_J301508")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb3_J301708"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb3_J301808")
                    msg &= "," & ds1("tb3_J301908")
                    msg &= "," & If(IsDBNull(ds1("tb3_J301009")), "", If(ds1("tb3_J301009") <> "", """" & Replace(ds1("tb3_J301009"), """", """""") & """", ""))

                    msg &= "," & ds1("tb3_J301109")
                    msg &= "," & ds1("tb3_J301209")
                    msg &= "," & ds1("tb3_J301309")
                    msg &= "," & ds1("tb3_J301409")
                    msg &= "," & ds1("tb3_J301509")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb3_J301709"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb3_J301809")
                    ' J301909 is field 281, the last tb3 data value.
                    msg &= "," & ds1("tb3_J301909")
                    ' The tb3 summary has no J3506, which gives seven fields. The header lists the
                    ' same seven (J3501 to J3505, J3508, J3509), so the two stay aligned.
                    msg &= "," & CStr(Refer2("JISY08F22B", "J3501", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J3502", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J3503", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J3504", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J3505", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))

                    ' J3508 follows J3505 directly. J3506 and J3507 are skipped in both the row
                    ' and the header.
                    msg &= "," & CStr(Refer2("JISY08F22B", "J3508", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J3509", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))

                    ' tb4 groups follow the tb3 layout: no field 6, and field 7 truncated to 4
                    ' decimals.
                    msg &= "," & If(IsDBNull(ds1("tb4_J401001")), "", If(ds1("tb4_J401001") <> "", """" & Replace(ds1("tb4_J401001"), """", """""") & """", ""))

                    msg &= "," & ds1("tb4_J401101")
                    msg &= "," & ds1("tb4_J401201")
                    msg &= "," & ds1("tb4_J401301")
                    msg &= "," & ds1("tb4_J401401")
                    msg &= "," & ds1("tb4_J401501")
                    ' The same truncation applies: 5 prints as "5.0000". A NULL here throws and
                    ' ends the export, and any earlier lines stay in the file.
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb4_J401701"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb4_J401801")
                    msg &= "," & ds1("tb4_J401901")
                    msg &= "," & If(IsDBNull(ds1("tb4_J401002")), "", If(ds1("tb4_J401002") <> "", """" & Replace(ds1("tb4_J401002"), """", """""") & """", ""))

                    msg &= "," & ds1("tb4_J401102")
                    msg &= "," & ds1("tb4_J401202")
                    msg &= "," & ds1("tb4_J401302")
                    msg &= "," & ds1("tb4_J401402")
                    msg &= "," & ds1("tb4_J401502")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb4_J401702"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb4_J401802")
                    msg &= "," & ds1("tb4_J401902")
                    msg &= "," & If(IsDBNull(ds1("tb4_J401003")), "", If(ds1("tb4_J401003") <> "", """" & Replace(ds1("tb4_J401003"), """", """""") & """", ""))

                    msg &= "," & ds1("tb4_J401103")
                    msg &= "," & ds1("tb4_J401203")
                    msg &= "," & ds1("tb4_J401303")
                    msg &= "," & ds1("tb4_J401403")
                    msg &= "," & ds1("tb4_J401503")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb4_J401703"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb4_J401803")
                    msg &= "," & ds1("tb4_J401903")
                    msg &= "," & If(IsDBNull(ds1("tb4_J401004")), "", If(ds1("tb4_J401004") <> "", """" & Replace(ds1("tb4_J401004"), """", """""") & """", ""))

                    msg &= "," & ds1("tb4_J401104")
                    msg &= "," & ds1("tb4_J401204")
                    msg &= "," & ds1("tb4_J401304")
                    msg &= "," & ds1("tb4_J401404")
                    msg &= "," & ds1("tb4_J401504")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb4_J401704"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb4_J401804")
                    msg &= "," & ds1("tb4_J401904")
                    msg &= "," & If(IsDBNull(ds1("tb4_J401005")), "", If(ds1("tb4_J401005") <> "", """" & Replace(ds1("tb4_J401005"), """", """""") & """", ""))

                    msg &= "," & ds1("tb4_J401105")
                    msg &= "," & ds1("tb4_J401205")
                    msg &= "," & ds1("tb4_J401305")
                    msg &= "," & ds1("tb4_J401405")
                    msg &= "," & ds1("tb4_J401505")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb4_J401705"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb4_J401805")
                    msg &= "," & ds1("tb4_J401905")
                    msg &= "," & If(IsDBNull(ds1("tb4_J401006")), "", If(ds1("tb4_J401006") <> "", """" & Replace(ds1("tb4_J401006"), """", """""") & """", ""))

                    msg &= "," & ds1("tb4_J401106")
                    msg &= "," & ds1("tb4_J401206")
                    msg &= "," & ds1("tb4_J401306")
                    msg &= "," & ds1("tb4_J401406")
                    msg &= "," & ds1("tb4_J401506")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb4_J401706"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb4_J401806")
                    msg &= "," & ds1("tb4_J401906")
                    msg &= "," & If(IsDBNull(ds1("tb4_J401007")), "", If(ds1("tb4_J401007") <> "", """" & Replace(ds1("tb4_J401007"), """", """""") & """", ""))

                    msg &= "," & ds1("tb4_J401107")
                    msg &= "," & ds1("tb4_J401207")
                    msg &= "," & ds1("tb4_J401307")
                    msg &= "," & ds1("tb4_J401407")
                    msg &= "," & ds1("tb4_J401507")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb4_J401707"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb4_J401807")
                    msg &= "," & ds1("tb4_J401907")
                    msg &= "," & If(IsDBNull(ds1("tb4_J401008")), "", If(ds1("tb4_J401008") <> "", """" & Replace(ds1("tb4_J401008"), """", """""") & """", ""))

                    msg &= "," & ds1("tb4_J401108")
                    msg &= "," & ds1("tb4_J401208")
                    msg &= "," & ds1("tb4_J401308")
                    msg &= "," & ds1("tb4_J401408")
                    msg &= "," & ds1("tb4_J401508")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb4_J401708"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb4_J401808")
                    msg &= "," & ds1("tb4_J401908")
                    msg &= "," & If(IsDBNull(ds1("tb4_J401009")), "", If(ds1("tb4_J401009") <> "", """" & Replace(ds1("tb4_J401009"), """", """""") & """", ""))

                    msg &= "," & ds1("tb4_J401109")
                    msg &= "," & ds1("tb4_J401209")
                    msg &= "," & ds1("tb4_J401309")
                    msg &= "," & ds1("tb4_J401409")
                    msg &= "," & ds1("tb4_J401509")
                    msg &= "," & CDec(Fix(Decimal.Parse(CStr(ds1("tb4_J401709"))) * 10000) / 10000).ToString("0.0000")
                    msg &= "," & ds1("tb4_J401809")
                    ' J401909 is field 369, the last tb4 data value.
                    msg &= "," & ds1("tb4_J401909")
                    ' The tb4 summary likewise has seven fields, matching header labels J4501 to
                    ' J4505, J4508 and J4509.
                    msg &= "," & CStr(Refer2("JISY08F22B", "J4501", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J4502", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J4503", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J4504", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J4505", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    msg &= "," & CStr(Refer2("JISY08F22B", "J4508", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))
                    ' J4509 is field 376, the last of the line. No comma follows it.
                    msg &= "," & CStr(Refer2("JISY08F22B", "J4509", "NENDO='" & ds1("tb1_NENDO") & "' AND " & "TCD" & "=" & ds1("tb1_TCD") & " AND " & "HCD" & "=" & ds1("tb1_HCD")))

                    ' The line is written only after all 376 fields are built. An exception in the
                    ' middle of a row therefore writes nothing of that row, while earlier rows
                    ' stay. WriteLine ends the line with the writer's newline, which is
                    ' Environment.NewLine unless changed.
                    FS1.WriteLine(CNM_CUT(msg))
                    ' csvCNT counts data lines only, not the header. Finally uses it to choose
                    ' between deleting the file and adding to JISCNT.
                    csvCNT = csvCNT + 1
                Loop
            End If
            ' Closing here flushes the file on success. Setting sw to False stops Finally from
            ' closing the writer a second time.
            FS1.Close()
            sw = False
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException. Finally still runs before the exception leaves this method.
            Throw New Exception("JY07026F1CV " & ex.Message, ex)
        Finally
            ' On an exception the writer is still open. Closing it here flushes the rows already
            ' written and releases the file before the delete step below.
            If sw = True Then
                FS1.Close()
            End If
            ' This runs after the writer has been closed above, because an open file cannot be
            ' deleted. A file holding only the header is removed, so the caller finds no file when
            ' nothing was exported. Otherwise the row count is added to JISCNT. The Else branch
            ' also runs, adding zero, when csvCNT is 0 but the file no longer exists. This block
            ' runs on the failure path as well: if some rows were written before an exception, the
            ' partial file stays and those rows are still added to JISCNT before the exception
            ' reaches the caller.
            If csvCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is not local, so its value carries across calls. An export of 120 rows
                ' followed by one of 0 rows leaves it 120 higher than before the first call.
                JISCNT = JISCNT + csvCNT
            End If
            ' The reader is released last, on both the success and failure paths. If the query
            ' itself threw, ds1 is still Nothing and this step is skipped.
            If ds1 IsNot Nothing Then ds1.Dispose()
        End Try
        ' A normal return is always True, even when no rows were written and the file was deleted.
        ' Failures reach the caller only as exceptions.
        pRET = True
        Return pRET
    End Function


End Class
