' Exports the four tables JISYFINP1 to JISYFINP4 to one comma-separated file, joined on TCD, NENDO
' and HCD, with one line per joined row. Each line also gets extra values from JISY09F22B through
' Refer2 and an insurer name through Refer. JY08021FZ1CV first builds one long SELECT, then opens
' the output file in code page 932 and writes a quoted header line. It then runs the query through
' DBJ.ExecuteSql2 and appends a line for each reader row. Its Finally block closes the writer if
' it is still open, deletes a file that holds no data line or else adds the line count to the
' class-level JISCNT, and disposes the reader.
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes the export to pPATH and returns True once the loop has ended and the file has been
    ''' closed. Any failure inside the Try is thrown again, so the body either returns True or
    ''' raises. A failure while opening the StreamWriter happens before the Try and reaches the
    ''' caller unwrapped, with no Finally cleanup. Each line is assembled from 376 fields: year,
    ''' insurer number, insurer name and J0151, then each table's grouped columns followed by its
    ''' JISY09F22B values. The header order and the order of the appended fields must stay in step,
    ''' since nothing else pairs a value with its column.
    ''' </summary>
    Public Function JY08021FZ1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader over the joined result. It stays Nothing if the query call throws, which is why
        ' the Finally checks it before calling Dispose.
        Dim rdJI As System.Data.Odbc.OdbcDataReader = Nothing
        ' SQL text built by plain concatenation. Each appended select item starts with its own
        ' comma, so only the first item after SELECT has none; adding a column means adding a line
        ' of the same shape.
        Dim SSQL As String = ""
        ' Line buffer, used first for the header line and then cleared and refilled for each data
        ' row.
        Dim pCSV As String = ""
        ' True while objWriter is open and the normal path has not yet closed it. The Finally
        ' closes the writer only while this is still True, so the writer is closed once whether or
        ' not an exception occurred.
        Dim ssHEADER As Boolean = False
        ' Number of data lines written; the header does not count. When it is zero at the end the
        ' Finally deletes the file, otherwise the Finally adds it to JISCNT.
        Dim csvCNT As Integer = 0

        'JISYFINP1,JISYFINP2,JISYFINP3,JISYFINP4
        SSQL = "SELECT "
        ' The key columns come from tb1 only. The join conditions force tb2 to tb4 to hold the
        ' same values, so every later lookup and condition uses tb1_NENDO, tb1_TCD and tb1_HCD.
        SSQL = SSQL & " tb1.TCD As tb1_TCD"
        ' NENDO is later inserted between single quotes in the Refer2 conditions and passed to
        ' GetWareki2 for the first output field.
        SSQL = SSQL & ",tb1.NENDO As tb1_NENDO"
        ' HCD is inserted without quotes into the Refer and Refer2 conditions, and is written
        ' zero-padded as the second output field.
        SSQL = SSQL & ",tb1.HCD As tb1_HCD"
        ' Each select item gets an alias with its table prefix, and the row loop reads values back
        ' by exactly these aliases, so renaming one means changing the matching rdJI lookup too.
        ' tb1 columns follow the pattern J10 K 0G, where K is a digit from 0 to 9 and G is a group
        ' from 01 to 09. J101001 to J101901 are digits 0 to 9 of group 01.
        SSQL = SSQL & ",tb1.J101001 As tb1_J101001"
        SSQL = SSQL & ",tb1.J101101 As tb1_J101101"
        SSQL = SSQL & ",tb1.J101201 As tb1_J101201"
        SSQL = SSQL & ",tb1.J101301 As tb1_J101301"
        SSQL = SSQL & ",tb1.J101401 As tb1_J101401"
        SSQL = SSQL & ",tb1.J101501 As tb1_J101501"
        SSQL = SSQL & ",tb1.J101601 As tb1_J101601"
        SSQL = SSQL & ",tb1.J101701 As tb1_J101701"
        SSQL = SSQL & ",tb1.J101801 As tb1_J101801"
        SSQL = SSQL & ",tb1.J101901 As tb1_J101901"
        ' Group 02 begins. Nine groups of ten columns give tb1 90 selected values, matching the 90
        ' headers J1010 to J1099.
        SSQL = SSQL & ",tb1.J101002 As tb1_J101002"
        SSQL = SSQL & ",tb1.J101102 As tb1_J101102"
        SSQL = SSQL & ",tb1.J101202 As tb1_J101202"
        SSQL = SSQL & ",tb1.J101302 As tb1_J101302"
        SSQL = SSQL & ",tb1.J101402 As tb1_J101402"
        SSQL = SSQL & ",tb1.J101502 As tb1_J101502"
        SSQL = SSQL & ",tb1.J101602 As tb1_J101602"
        SSQL = SSQL & ",tb1.J101702 As tb1_J101702"
        SSQL = SSQL & ",tb1.J101802 As tb1_J101802"
        SSQL = SSQL & ",tb1.J101902 As tb1_J101902"
        SSQL = SSQL & ",tb1.J101003 As tb1_J101003"
        SSQL = SSQL & ",tb1.J101103 As tb1_J101103"
        SSQL = SSQL & ",tb1.J101203 As tb1_J101203"
        SSQL = SSQL & ",tb1.J101303 As tb1_J101303"
        SSQL = SSQL & ",tb1.J101403 As tb1_J101403"
        SSQL = SSQL & ",tb1.J101503 As tb1_J101503"
        SSQL = SSQL & ",tb1.J101603 As tb1_J101603"
        SSQL = SSQL & ",tb1.J101703 As tb1_J101703"
        SSQL = SSQL & ",tb1.J101803 As tb1_J101803"
        SSQL = SSQL & ",tb1.J101903 As tb1_J101903"
        SSQL = SSQL & ",tb1.J101004 As tb1_J101004"
        SSQL = SSQL & ",tb1.J101104 As tb1_J101104"
        SSQL = SSQL & ",tb1.J101204 As tb1_J101204"
        SSQL = SSQL & ",tb1.J101304 As tb1_J101304"
        SSQL = SSQL & ",tb1.J101404 As tb1_J101404"
        SSQL = SSQL & ",tb1.J101504 As tb1_J101504"
        SSQL = SSQL & ",tb1.J101604 As tb1_J101604"
        SSQL = SSQL & ",tb1.J101704 As tb1_J101704"
        SSQL = SSQL & ",tb1.J101804 As tb1_J101804"
        SSQL = SSQL & ",tb1.J101904 As tb1_J101904"
        SSQL = SSQL & ",tb1.J101005 As tb1_J101005"
        SSQL = SSQL & ",tb1.J101105 As tb1_J101105"
        SSQL = SSQL & ",tb1.J101205 As tb1_J101205"
        SSQL = SSQL & ",tb1.J101305 As tb1_J101305"
        SSQL = SSQL & ",tb1.J101405 As tb1_J101405"
        SSQL = SSQL & ",tb1.J101505 As tb1_J101505"
        SSQL = SSQL & ",tb1.J101605 As tb1_J101605"
        SSQL = SSQL & ",tb1.J101705 As tb1_J101705"
        SSQL = SSQL & ",tb1.J101805 As tb1_J101805"
        SSQL = SSQL & ",tb1.J101905 As tb1_J101905"
        SSQL = SSQL & ",tb1.J101006 As tb1_J101006"
        SSQL = SSQL & ",tb1.J101106 As tb1_J101106"
        SSQL = SSQL & ",tb1.J101206 As tb1_J101206"
        SSQL = SSQL & ",tb1.J101306 As tb1_J101306"
        SSQL = SSQL & ",tb1.J101406 As tb1_J101406"
        SSQL = SSQL & ",tb1.J101506 As tb1_J101506"
        SSQL = SSQL & ",tb1.J101606 As tb1_J101606"
        SSQL = SSQL & ",tb1.J101706 As tb1_J101706"
        SSQL = SSQL & ",tb1.J101806 As tb1_J101806"
        SSQL = SSQL & ",tb1.J101906 As tb1_J101906"
        SSQL = SSQL & ",tb1.J101007 As tb1_J101007"
        SSQL = SSQL & ",tb1.J101107 As tb1_J101107"
        SSQL = SSQL & ",tb1.J101207 As tb1_J101207"
        SSQL = SSQL & ",tb1.J101307 As tb1_J101307"
        SSQL = SSQL & ",tb1.J101407 As tb1_J101407"
        SSQL = SSQL & ",tb1.J101507 As tb1_J101507"
        SSQL = SSQL & ",tb1.J101607 As tb1_J101607"
        SSQL = SSQL & ",tb1.J101707 As tb1_J101707"
        SSQL = SSQL & ",tb1.J101807 As tb1_J101807"
        SSQL = SSQL & ",tb1.J101907 As tb1_J101907"
        SSQL = SSQL & ",tb1.J101008 As tb1_J101008"
        SSQL = SSQL & ",tb1.J101108 As tb1_J101108"
        SSQL = SSQL & ",tb1.J101208 As tb1_J101208"
        SSQL = SSQL & ",tb1.J101308 As tb1_J101308"
        SSQL = SSQL & ",tb1.J101408 As tb1_J101408"
        SSQL = SSQL & ",tb1.J101508 As tb1_J101508"
        SSQL = SSQL & ",tb1.J101608 As tb1_J101608"
        SSQL = SSQL & ",tb1.J101708 As tb1_J101708"
        SSQL = SSQL & ",tb1.J101808 As tb1_J101808"
        SSQL = SSQL & ",tb1.J101908 As tb1_J101908"
        SSQL = SSQL & ",tb1.J101009 As tb1_J101009"
        SSQL = SSQL & ",tb1.J101109 As tb1_J101109"
        SSQL = SSQL & ",tb1.J101209 As tb1_J101209"
        SSQL = SSQL & ",tb1.J101309 As tb1_J101309"
        SSQL = SSQL & ",tb1.J101409 As tb1_J101409"
        SSQL = SSQL & ",tb1.J101509 As tb1_J101509"
        SSQL = SSQL & ",tb1.J101609 As tb1_J101609"
        SSQL = SSQL & ",tb1.J101709 As tb1_J101709"
        SSQL = SSQL & ",tb1.J101809 As tb1_J101809"
        SSQL = SSQL & ",tb1.J101909 As tb1_J101909"
        ' tb2 repeats the tb1 layout with prefix J20: nine groups, each with digits K from 0 to 9,
        ' so 90 values.
        SSQL = SSQL & ",tb2.J201001 As tb2_J201001"
        SSQL = SSQL & ",tb2.J201101 As tb2_J201101"
        SSQL = SSQL & ",tb2.J201201 As tb2_J201201"
        SSQL = SSQL & ",tb2.J201301 As tb2_J201301"
        SSQL = SSQL & ",tb2.J201401 As tb2_J201401"
        SSQL = SSQL & ",tb2.J201501 As tb2_J201501"
        SSQL = SSQL & ",tb2.J201601 As tb2_J201601"
        SSQL = SSQL & ",tb2.J201701 As tb2_J201701"
        SSQL = SSQL & ",tb2.J201801 As tb2_J201801"
        SSQL = SSQL & ",tb2.J201901 As tb2_J201901"
        SSQL = SSQL & ",tb2.J201002 As tb2_J201002"
        SSQL = SSQL & ",tb2.J201102 As tb2_J201102"
        SSQL = SSQL & ",tb2.J201202 As tb2_J201202"
        SSQL = SSQL & ",tb2.J201302 As tb2_J201302"
        SSQL = SSQL & ",tb2.J201402 As tb2_J201402"
        SSQL = SSQL & ",tb2.J201502 As tb2_J201502"
        SSQL = SSQL & ",tb2.J201602 As tb2_J201602"
        SSQL = SSQL & ",tb2.J201702 As tb2_J201702"
        SSQL = SSQL & ",tb2.J201802 As tb2_J201802"
        SSQL = SSQL & ",tb2.J201902 As tb2_J201902"
        SSQL = SSQL & ",tb2.J201003 As tb2_J201003"
        SSQL = SSQL & ",tb2.J201103 As tb2_J201103"
        SSQL = SSQL & ",tb2.J201203 As tb2_J201203"
        SSQL = SSQL & ",tb2.J201303 As tb2_J201303"
        SSQL = SSQL & ",tb2.J201403 As tb2_J201403"
        SSQL = SSQL & ",tb2.J201503 As tb2_J201503"
        SSQL = SSQL & ",tb2.J201603 As tb2_J201603"
        SSQL = SSQL & ",tb2.J201703 As tb2_J201703"
        SSQL = SSQL & ",tb2.J201803 As tb2_J201803"
        SSQL = SSQL & ",tb2.J201903 As tb2_J201903"
        SSQL = SSQL & ",tb2.J201004 As tb2_J201004"
        SSQL = SSQL & ",tb2.J201104 As tb2_J201104"
        SSQL = SSQL & ",tb2.J201204 As tb2_J201204"
        SSQL = SSQL & ",tb2.J201304 As tb2_J201304"
        SSQL = SSQL & ",tb2.J201404 As tb2_J201404"
        SSQL = SSQL & ",tb2.J201504 As tb2_J201504"
        SSQL = SSQL & ",tb2.J201604 As tb2_J201604"
        SSQL = SSQL & ",tb2.J201704 As tb2_J201704"
        SSQL = SSQL & ",tb2.J201804 As tb2_J201804"
        SSQL = SSQL & ",tb2.J201904 As tb2_J201904"
        SSQL = SSQL & ",tb2.J201005 As tb2_J201005"
        SSQL = SSQL & ",tb2.J201105 As tb2_J201105"
        SSQL = SSQL & ",tb2.J201205 As tb2_J201205"
        SSQL = SSQL & ",tb2.J201305 As tb2_J201305"
        SSQL = SSQL & ",tb2.J201405 As tb2_J201405"
        SSQL = SSQL & ",tb2.J201505 As tb2_J201505"
        SSQL = SSQL & ",tb2.J201605 As tb2_J201605"
        SSQL = SSQL & ",tb2.J201705 As tb2_J201705"
        SSQL = SSQL & ",tb2.J201805 As tb2_J201805"
        SSQL = SSQL & ",tb2.J201905 As tb2_J201905"
        SSQL = SSQL & ",tb2.J201006 As tb2_J201006"
        SSQL = SSQL & ",tb2.J201106 As tb2_J201106"
        SSQL = SSQL & ",tb2.J201206 As tb2_J201206"
        SSQL = SSQL & ",tb2.J201306 As tb2_J201306"
        SSQL = SSQL & ",tb2.J201406 As tb2_J201406"
        SSQL = SSQL & ",tb2.J201506 As tb2_J201506"
        SSQL = SSQL & ",tb2.J201606 As tb2_J201606"
        SSQL = SSQL & ",tb2.J201706 As tb2_J201706"
        SSQL = SSQL & ",tb2.J201806 As tb2_J201806"
        SSQL = SSQL & ",tb2.J201906 As tb2_J201906"
        SSQL = SSQL & ",tb2.J201007 As tb2_J201007"
        SSQL = SSQL & ",tb2.J201107 As tb2_J201107"
        SSQL = SSQL & ",tb2.J201207 As tb2_J201207"
        SSQL = SSQL & ",tb2.J201307 As tb2_J201307"
        SSQL = SSQL & ",tb2.J201407 As tb2_J201407"
        SSQL = SSQL & ",tb2.J201507 As tb2_J201507"
        SSQL = SSQL & ",tb2.J201607 As tb2_J201607"
        SSQL = SSQL & ",tb2.J201707 As tb2_J201707"
        SSQL = SSQL & ",tb2.J201807 As tb2_J201807"
        SSQL = SSQL & ",tb2.J201907 As tb2_J201907"
        SSQL = SSQL & ",tb2.J201008 As tb2_J201008"
        SSQL = SSQL & ",tb2.J201108 As tb2_J201108"
        SSQL = SSQL & ",tb2.J201208 As tb2_J201208"
        SSQL = SSQL & ",tb2.J201308 As tb2_J201308"
        SSQL = SSQL & ",tb2.J201408 As tb2_J201408"
        SSQL = SSQL & ",tb2.J201508 As tb2_J201508"
        SSQL = SSQL & ",tb2.J201608 As tb2_J201608"
        SSQL = SSQL & ",tb2.J201708 As tb2_J201708"
        SSQL = SSQL & ",tb2.J201808 As tb2_J201808"
        SSQL = SSQL & ",tb2.J201908 As tb2_J201908"
        SSQL = SSQL & ",tb2.J201009 As tb2_J201009"
        SSQL = SSQL & ",tb2.J201109 As tb2_J201109"
        SSQL = SSQL & ",tb2.J201209 As tb2_J201209"
        SSQL = SSQL & ",tb2.J201309 As tb2_J201309"
        SSQL = SSQL & ",tb2.J201409 As tb2_J201409"
        SSQL = SSQL & ",tb2.J201509 As tb2_J201509"
        SSQL = SSQL & ",tb2.J201609 As tb2_J201609"
        SSQL = SSQL & ",tb2.J201709 As tb2_J201709"
        SSQL = SSQL & ",tb2.J201809 As tb2_J201809"
        SSQL = SSQL & ",tb2.J201909 As tb2_J201909"
        ' tb3 has nine columns per group rather than ten. K runs from 0 to 5 and then from 7 to 9,
        ' so each group gives 9 values and the table gives 81.
        SSQL = SSQL & ",tb3.J301001 As tb3_J301001"
        SSQL = SSQL & ",tb3.J301101 As tb3_J301101"
        SSQL = SSQL & ",tb3.J301201 As tb3_J301201"
        SSQL = SSQL & ",tb3.J301301 As tb3_J301301"
        SSQL = SSQL & ",tb3.J301401 As tb3_J301401"
        SSQL = SSQL & ",tb3.J301501 As tb3_J301501"
        ' The sequence jumps from J301501 to J301701. This is the K=6 gap that the header list
        ' mirrors by following J3015 with J3017.
        SSQL = SSQL & ",tb3.J301701 As tb3_J301701"
        SSQL = SSQL & ",tb3.J301801 As tb3_J301801"
        SSQL = SSQL & ",tb3.J301901 As tb3_J301901"
        SSQL = SSQL & ",tb3.J301002 As tb3_J301002"
        SSQL = SSQL & ",tb3.J301102 As tb3_J301102"
        SSQL = SSQL & ",tb3.J301202 As tb3_J301202"
        SSQL = SSQL & ",tb3.J301302 As tb3_J301302"
        SSQL = SSQL & ",tb3.J301402 As tb3_J301402"
        SSQL = SSQL & ",tb3.J301502 As tb3_J301502"
        SSQL = SSQL & ",tb3.J301702 As tb3_J301702"
        SSQL = SSQL & ",tb3.J301802 As tb3_J301802"
        SSQL = SSQL & ",tb3.J301902 As tb3_J301902"
        SSQL = SSQL & ",tb3.J301003 As tb3_J301003"
        SSQL = SSQL & ",tb3.J301103 As tb3_J301103"
        SSQL = SSQL & ",tb3.J301203 As tb3_J301203"
        SSQL = SSQL & ",tb3.J301303 As tb3_J301303"
        SSQL = SSQL & ",tb3.J301403 As tb3_J301403"
        SSQL = SSQL & ",tb3.J301503 As tb3_J301503"
        SSQL = SSQL & ",tb3.J301703 As tb3_J301703"
        SSQL = SSQL & ",tb3.J301803 As tb3_J301803"
        SSQL = SSQL & ",tb3.J301903 As tb3_J301903"
        SSQL = SSQL & ",tb3.J301004 As tb3_J301004"
        SSQL = SSQL & ",tb3.J301104 As tb3_J301104"
        SSQL = SSQL & ",tb3.J301204 As tb3_J301204"
        SSQL = SSQL & ",tb3.J301304 As tb3_J301304"
        SSQL = SSQL & ",tb3.J301404 As tb3_J301404"
        SSQL = SSQL & ",tb3.J301504 As tb3_J301504"
        SSQL = SSQL & ",tb3.J301704 As tb3_J301704"
        SSQL = SSQL & ",tb3.J301804 As tb3_J301804"
        SSQL = SSQL & ",tb3.J301904 As tb3_J301904"
        SSQL = SSQL & ",tb3.J301005 As tb3_J301005"
        SSQL = SSQL & ",tb3.J301105 As tb3_J301105"
        SSQL = SSQL & ",tb3.J301205 As tb3_J301205"
        SSQL = SSQL & ",tb3.J301305 As tb3_J301305"
        SSQL = SSQL & ",tb3.J301405 As tb3_J301405"
        SSQL = SSQL & ",tb3.J301505 As tb3_J301505"
        SSQL = SSQL & ",tb3.J301705 As tb3_J301705"
        SSQL = SSQL & ",tb3.J301805 As tb3_J301805"
        SSQL = SSQL & ",tb3.J301905 As tb3_J301905"
        SSQL = SSQL & ",tb3.J301006 As tb3_J301006"
        SSQL = SSQL & ",tb3.J301106 As tb3_J301106"
        SSQL = SSQL & ",tb3.J301206 As tb3_J301206"
        SSQL = SSQL & ",tb3.J301306 As tb3_J301306"
        SSQL = SSQL & ",tb3.J301406 As tb3_J301406"
        SSQL = SSQL & ",tb3.J301506 As tb3_J301506"
        SSQL = SSQL & ",tb3.J301706 As tb3_J301706"
        SSQL = SSQL & ",tb3.J301806 As tb3_J301806"
        SSQL = SSQL & ",tb3.J301906 As tb3_J301906"
        SSQL = SSQL & ",tb3.J301007 As tb3_J301007"
        SSQL = SSQL & ",tb3.J301107 As tb3_J301107"
        SSQL = SSQL & ",tb3.J301207 As tb3_J301207"
        SSQL = SSQL & ",tb3.J301307 As tb3_J301307"
        SSQL = SSQL & ",tb3.J301407 As tb3_J301407"
        SSQL = SSQL & ",tb3.J301507 As tb3_J301507"
        SSQL = SSQL & ",tb3.J301707 As tb3_J301707"
        SSQL = SSQL & ",tb3.J301807 As tb3_J301807"
        SSQL = SSQL & ",tb3.J301907 As tb3_J301907"
        SSQL = SSQL & ",tb3.J301008 As tb3_J301008"
        SSQL = SSQL & ",tb3.J301108 As tb3_J301108"
        SSQL = SSQL & ",tb3.J301208 As tb3_J301208"
        SSQL = SSQL & ",tb3.J301308 As tb3_J301308"
        SSQL = SSQL & ",tb3.J301408 As tb3_J301408"
        SSQL = SSQL & ",tb3.J301508 As tb3_J301508"
        SSQL = SSQL & ",tb3.J301708 As tb3_J301708"
        SSQL = SSQL & ",tb3.J301808 As tb3_J301808"
        SSQL = SSQL & ",tb3.J301908 As tb3_J301908"
        SSQL = SSQL & ",tb3.J301009 As tb3_J301009"
        SSQL = SSQL & ",tb3.J301109 As tb3_J301109"
        SSQL = SSQL & ",tb3.J301209 As tb3_J301209"
        SSQL = SSQL & ",tb3.J301309 As tb3_J301309"
        SSQL = SSQL & ",tb3.J301409 As tb3_J301409"
        SSQL = SSQL & ",tb3.J301509 As tb3_J301509"
        SSQL = SSQL & ",tb3.J301709 As tb3_J301709"
        SSQL = SSQL & ",tb3.J301809 As tb3_J301809"
        SSQL = SSQL & ",tb3.J301909 As tb3_J301909"
        ' tb4 mirrors tb3, including the missing K=6 column in every group, so it also gives 81
        ' values.
        SSQL = SSQL & ",tb4.J401001 As tb4_J401001"
        SSQL = SSQL & ",tb4.J401101 As tb4_J401101"
        SSQL = SSQL & ",tb4.J401201 As tb4_J401201"
        SSQL = SSQL & ",tb4.J401301 As tb4_J401301"
        SSQL = SSQL & ",tb4.J401401 As tb4_J401401"
        SSQL = SSQL & ",tb4.J401501 As tb4_J401501"
        SSQL = SSQL & ",tb4.J401701 As tb4_J401701"
        SSQL = SSQL & ",tb4.J401801 As tb4_J401801"
        SSQL = SSQL & ",tb4.J401901 As tb4_J401901"
        SSQL = SSQL & ",tb4.J401002 As tb4_J401002"
        SSQL = SSQL & ",tb4.J401102 As tb4_J401102"
        SSQL = SSQL & ",tb4.J401202 As tb4_J401202"
        SSQL = SSQL & ",tb4.J401302 As tb4_J401302"
        SSQL = SSQL & ",tb4.J401402 As tb4_J401402"
        SSQL = SSQL & ",tb4.J401502 As tb4_J401502"
        SSQL = SSQL & ",tb4.J401702 As tb4_J401702"
        SSQL = SSQL & ",tb4.J401802 As tb4_J401802"
        SSQL = SSQL & ",tb4.J401902 As tb4_J401902"
        SSQL = SSQL & ",tb4.J401003 As tb4_J401003"
        SSQL = SSQL & ",tb4.J401103 As tb4_J401103"
        SSQL = SSQL & ",tb4.J401203 As tb4_J401203"
        SSQL = SSQL & ",tb4.J401303 As tb4_J401303"
        SSQL = SSQL & ",tb4.J401403 As tb4_J401403"
        SSQL = SSQL & ",tb4.J401503 As tb4_J401503"
        SSQL = SSQL & ",tb4.J401703 As tb4_J401703"
        SSQL = SSQL & ",tb4.J401803 As tb4_J401803"
        SSQL = SSQL & ",tb4.J401903 As tb4_J401903"
        SSQL = SSQL & ",tb4.J401004 As tb4_J401004"
        SSQL = SSQL & ",tb4.J401104 As tb4_J401104"
        SSQL = SSQL & ",tb4.J401204 As tb4_J401204"
        SSQL = SSQL & ",tb4.J401304 As tb4_J401304"
        SSQL = SSQL & ",tb4.J401404 As tb4_J401404"
        SSQL = SSQL & ",tb4.J401504 As tb4_J401504"
        SSQL = SSQL & ",tb4.J401704 As tb4_J401704"
        SSQL = SSQL & ",tb4.J401804 As tb4_J401804"
        SSQL = SSQL & ",tb4.J401904 As tb4_J401904"
        SSQL = SSQL & ",tb4.J401005 As tb4_J401005"
        SSQL = SSQL & ",tb4.J401105 As tb4_J401105"
        SSQL = SSQL & ",tb4.J401205 As tb4_J401205"
        SSQL = SSQL & ",tb4.J401305 As tb4_J401305"
        SSQL = SSQL & ",tb4.J401405 As tb4_J401405"
        SSQL = SSQL & ",tb4.J401505 As tb4_J401505"
        SSQL = SSQL & ",tb4.J401705 As tb4_J401705"
        SSQL = SSQL & ",tb4.J401805 As tb4_J401805"
        SSQL = SSQL & ",tb4.J401905 As tb4_J401905"
        SSQL = SSQL & ",tb4.J401006 As tb4_J401006"
        SSQL = SSQL & ",tb4.J401106 As tb4_J401106"
        SSQL = SSQL & ",tb4.J401206 As tb4_J401206"
        SSQL = SSQL & ",tb4.J401306 As tb4_J401306"
        SSQL = SSQL & ",tb4.J401406 As tb4_J401406"
        SSQL = SSQL & ",tb4.J401506 As tb4_J401506"
        SSQL = SSQL & ",tb4.J401706 As tb4_J401706"
        SSQL = SSQL & ",tb4.J401806 As tb4_J401806"
        SSQL = SSQL & ",tb4.J401906 As tb4_J401906"
        SSQL = SSQL & ",tb4.J401007 As tb4_J401007"
        SSQL = SSQL & ",tb4.J401107 As tb4_J401107"
        SSQL = SSQL & ",tb4.J401207 As tb4_J401207"
        SSQL = SSQL & ",tb4.J401307 As tb4_J401307"
        SSQL = SSQL & ",tb4.J401407 As tb4_J401407"
        SSQL = SSQL & ",tb4.J401507 As tb4_J401507"
        SSQL = SSQL & ",tb4.J401707 As tb4_J401707"
        SSQL = SSQL & ",tb4.J401807 As tb4_J401807"
        SSQL = SSQL & ",tb4.J401907 As tb4_J401907"
        SSQL = SSQL & ",tb4.J401008 As tb4_J401008"
        SSQL = SSQL & ",tb4.J401108 As tb4_J401108"
        SSQL = SSQL & ",tb4.J401208 As tb4_J401208"
        SSQL = SSQL & ",tb4.J401308 As tb4_J401308"
        SSQL = SSQL & ",tb4.J401408 As tb4_J401408"
        SSQL = SSQL & ",tb4.J401508 As tb4_J401508"
        SSQL = SSQL & ",tb4.J401708 As tb4_J401708"
        SSQL = SSQL & ",tb4.J401808 As tb4_J401808"
        SSQL = SSQL & ",tb4.J401908 As tb4_J401908"
        SSQL = SSQL & ",tb4.J401009 As tb4_J401009"
        SSQL = SSQL & ",tb4.J401109 As tb4_J401109"
        SSQL = SSQL & ",tb4.J401209 As tb4_J401209"
        SSQL = SSQL & ",tb4.J401309 As tb4_J401309"
        SSQL = SSQL & ",tb4.J401409 As tb4_J401409"
        SSQL = SSQL & ",tb4.J401509 As tb4_J401509"
        SSQL = SSQL & ",tb4.J401709 As tb4_J401709"
        SSQL = SSQL & ",tb4.J401809 As tb4_J401809"
        SSQL = SSQL & ",tb4.J401909 As tb4_J401909"
        ' tb1 drives the query, and all three joins compare their keys against tb1's.
        SSQL = SSQL & " from JISYFINP1 As tb1 "
        ' Rows are matched on HCD, NENDO and TCD. An HCD missing from any of the four tables drops
        ' out of the export.
        SSQL = SSQL & " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' These are inner joins, so a key that occurs twice in one of the tables multiplies the
        ' joined rows, and each copy becomes its own CSV line.
        SSQL = SSQL & " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        SSQL = SSQL & " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Lines are ordered by year and then by insurer code. TCD is not in the ORDER BY, so rows
        ' that share NENDO and HCD but differ in TCD come out in no defined relative order.
        SSQL = SSQL & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Default result. It is replaced by True only at the very end, after the Try has finished
        ' without throwing.
        JY08021FZ1CV = False

        'csv書き込みモード
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Created before the Try, so a bad path or a locked file throws straight to the caller,
        ' with neither the method-name prefix nor the Finally cleanup. The False argument
        ' overwrites any existing file at pPATH instead of appending to it.
        Dim objWriter As New System.IO.StreamWriter(pPATH, False, enc)
        ' From here on the writer must be closed, either by the normal path or by the Finally.
        ssHEADER = True
        Try
            ' Header line. Every name is wrapped in double quotes, unlike most data fields, which
            ' are written bare.
            pCSV = ""
            ' The first three headers are fixed Japanese labels for the year, insurer number and
            ' insurer name fields that open every data line.
            pCSV = pCSV & """年度"""
            pCSV = pCSV & ",""保険者番号"""
            pCSV = pCSV & ",""保険者名"""
            ' J0151 pairs with the single Refer2 lookup that the row loop truncates to eight
            ' decimals.
            pCSV = pCSV & ",""J0151"""
            ' Headers J1010 to J1099 name the 90 tb1 values in read order. Header J1GK holds
            ' column J10K0G, so the digit after J1 is the group and the last digit is K. For
            ' example, tb1_J101702 (K=7, group 02) lands under J1027, and tb1_J101009 (K=0, group
            ' 09) lands under J1090.
            pCSV = pCSV & ",""J1010"""
            pCSV = pCSV & ",""J1011"""
            pCSV = pCSV & ",""J1012"""
            pCSV = pCSV & ",""J1013"""
            pCSV = pCSV & ",""J1014"""
            pCSV = pCSV & ",""J1015"""
            pCSV = pCSV & ",""J1016"""
            pCSV = pCSV & ",""J1017"""
            pCSV = pCSV & ",""J1018"""
            pCSV = pCSV & ",""J1019"""
            pCSV = pCSV & ",""J1020"""
            pCSV = pCSV & ",""J1021"""
            pCSV = pCSV & ",""J1022"""
            pCSV = pCSV & ",""J1023"""
            pCSV = pCSV & ",""J1024"""
            pCSV = pCSV & ",""J1025"""
            pCSV = pCSV & ",""J1026"""
            pCSV = pCSV & ",""J1027"""
            pCSV = pCSV & ",""J1028"""
            pCSV = pCSV & ",""J1029"""
            pCSV = pCSV & ",""J1030"""
            pCSV = pCSV & ",""J1031"""
            pCSV = pCSV & ",""J1032"""
            pCSV = pCSV & ",""J1033"""
            pCSV = pCSV & ",""J1034"""
            pCSV = pCSV & ",""J1035"""
            pCSV = pCSV & ",""J1036"""
            pCSV = pCSV & ",""J1037"""
            pCSV = pCSV & ",""J1038"""
            pCSV = pCSV & ",""J1039"""
            pCSV = pCSV & ",""J1040"""
            pCSV = pCSV & ",""J1041"""
            pCSV = pCSV & ",""J1042"""
            pCSV = pCSV & ",""J1043"""
            pCSV = pCSV & ",""J1044"""
            pCSV = pCSV & ",""J1045"""
            pCSV = pCSV & ",""J1046"""
            pCSV = pCSV & ",""J1047"""
            pCSV = pCSV & ",""J1048"""
            pCSV = pCSV & ",""J1049"""
            pCSV = pCSV & ",""J1050"""
            pCSV = pCSV & ",""J1051"""
            pCSV = pCSV & ",""J1052"""
            pCSV = pCSV & ",""J1053"""
            pCSV = pCSV & ",""J1054"""
            pCSV = pCSV & ",""J1055"""
            pCSV = pCSV & ",""J1056"""
            pCSV = pCSV & ",""J1057"""
            pCSV = pCSV & ",""J1058"""
            pCSV = pCSV & ",""J1059"""
            pCSV = pCSV & ",""J1060"""
            pCSV = pCSV & ",""J1061"""
            pCSV = pCSV & ",""J1062"""
            pCSV = pCSV & ",""J1063"""
            pCSV = pCSV & ",""J1064"""
            pCSV = pCSV & ",""J1065"""
            pCSV = pCSV & ",""J1066"""
            pCSV = pCSV & ",""J1067"""
            pCSV = pCSV & ",""J1068"""
            pCSV = pCSV & ",""J1069"""
            pCSV = pCSV & ",""J1070"""
            pCSV = pCSV & ",""J1071"""
            pCSV = pCSV & ",""J1072"""
            pCSV = pCSV & ",""J1073"""
            pCSV = pCSV & ",""J1074"""
            pCSV = pCSV & ",""J1075"""
            pCSV = pCSV & ",""J1076"""
            pCSV = pCSV & ",""J1077"""
            pCSV = pCSV & ",""J1078"""
            pCSV = pCSV & ",""J1079"""
            pCSV = pCSV & ",""J1080"""
            pCSV = pCSV & ",""J1081"""
            pCSV = pCSV & ",""J1082"""
            pCSV = pCSV & ",""J1083"""
            pCSV = pCSV & ",""J1084"""
            pCSV = pCSV & ",""J1085"""
            pCSV = pCSV & ",""J1086"""
            pCSV = pCSV & ",""J1087"""
            pCSV = pCSV & ",""J1088"""
            pCSV = pCSV & ",""J1089"""
            pCSV = pCSV & ",""J1090"""
            pCSV = pCSV & ",""J1091"""
            pCSV = pCSV & ",""J1092"""
            pCSV = pCSV & ",""J1093"""
            pCSV = pCSV & ",""J1094"""
            pCSV = pCSV & ",""J1095"""
            pCSV = pCSV & ",""J1096"""
            pCSV = pCSV & ",""J1097"""
            pCSV = pCSV & ",""J1098"""
            pCSV = pCSV & ",""J1099"""
            ' Eight JISY09F22B headers follow the tb1 block. The numbering skips J1507, matching
            ' the Refer2 calls that jump from J1506 to J1508.
            pCSV = pCSV & ",""J1501"""
            pCSV = pCSV & ",""J1502"""
            pCSV = pCSV & ",""J1503"""
            pCSV = pCSV & ",""J1504"""
            pCSV = pCSV & ",""J1505"""
            pCSV = pCSV & ",""J1506"""
            pCSV = pCSV & ",""J1508"""
            pCSV = pCSV & ",""J1509"""
            ' tb2 headers follow the same group-then-digit rule as tb1, with J2 in place of J1.
            ' For example, tb2_J201703 lands under J2037.
            pCSV = pCSV & ",""J2010"""
            pCSV = pCSV & ",""J2011"""
            pCSV = pCSV & ",""J2012"""
            pCSV = pCSV & ",""J2013"""
            pCSV = pCSV & ",""J2014"""
            pCSV = pCSV & ",""J2015"""
            pCSV = pCSV & ",""J2016"""
            pCSV = pCSV & ",""J2017"""
            pCSV = pCSV & ",""J2018"""
            pCSV = pCSV & ",""J2019"""
            pCSV = pCSV & ",""J2020"""
            pCSV = pCSV & ",""J2021"""
            pCSV = pCSV & ",""J2022"""
            pCSV = pCSV & ",""J2023"""
            pCSV = pCSV & ",""J2024"""
            pCSV = pCSV & ",""J2025"""
            pCSV = pCSV & ",""J2026"""
            pCSV = pCSV & ",""J2027"""
            pCSV = pCSV & ",""J2028"""
            pCSV = pCSV & ",""J2029"""
            pCSV = pCSV & ",""J2030"""
            pCSV = pCSV & ",""J2031"""
            pCSV = pCSV & ",""J2032"""
            pCSV = pCSV & ",""J2033"""
            pCSV = pCSV & ",""J2034"""
            pCSV = pCSV & ",""J2035"""
            pCSV = pCSV & ",""J2036"""
            pCSV = pCSV & ",""J2037"""
            pCSV = pCSV & ",""J2038"""
            pCSV = pCSV & ",""J2039"""
            pCSV = pCSV & ",""J2040"""
            pCSV = pCSV & ",""J2041"""
            pCSV = pCSV & ",""J2042"""
            pCSV = pCSV & ",""J2043"""
            pCSV = pCSV & ",""J2044"""
            pCSV = pCSV & ",""J2045"""
            pCSV = pCSV & ",""J2046"""
            pCSV = pCSV & ",""J2047"""
            pCSV = pCSV & ",""J2048"""
            pCSV = pCSV & ",""J2049"""
            pCSV = pCSV & ",""J2050"""
            pCSV = pCSV & ",""J2051"""
            pCSV = pCSV & ",""J2052"""
            pCSV = pCSV & ",""J2053"""
            pCSV = pCSV & ",""J2054"""
            pCSV = pCSV & ",""J2055"""
            pCSV = pCSV & ",""J2056"""
            pCSV = pCSV & ",""J2057"""
            pCSV = pCSV & ",""J2058"""
            pCSV = pCSV & ",""J2059"""
            pCSV = pCSV & ",""J2060"""
            pCSV = pCSV & ",""J2061"""
            pCSV = pCSV & ",""J2062"""
            pCSV = pCSV & ",""J2063"""
            pCSV = pCSV & ",""J2064"""
            pCSV = pCSV & ",""J2065"""
            pCSV = pCSV & ",""J2066"""
            pCSV = pCSV & ",""J2067"""
            pCSV = pCSV & ",""J2068"""
            pCSV = pCSV & ",""J2069"""
            pCSV = pCSV & ",""J2070"""
            pCSV = pCSV & ",""J2071"""
            pCSV = pCSV & ",""J2072"""
            pCSV = pCSV & ",""J2073"""
            pCSV = pCSV & ",""J2074"""
            pCSV = pCSV & ",""J2075"""
            pCSV = pCSV & ",""J2076"""
            pCSV = pCSV & ",""J2077"""
            pCSV = pCSV & ",""J2078"""
            pCSV = pCSV & ",""J2079"""
            pCSV = pCSV & ",""J2080"""
            pCSV = pCSV & ",""J2081"""
            pCSV = pCSV & ",""J2082"""
            pCSV = pCSV & ",""J2083"""
            pCSV = pCSV & ",""J2084"""
            pCSV = pCSV & ",""J2085"""
            pCSV = pCSV & ",""J2086"""
            pCSV = pCSV & ",""J2087"""
            pCSV = pCSV & ",""J2088"""
            pCSV = pCSV & ",""J2089"""
            pCSV = pCSV & ",""J2090"""
            pCSV = pCSV & ",""J2091"""
            pCSV = pCSV & ",""J2092"""
            pCSV = pCSV & ",""J2093"""
            pCSV = pCSV & ",""J2094"""
            pCSV = pCSV & ",""J2095"""
            pCSV = pCSV & ",""J2096"""
            pCSV = pCSV & ",""J2097"""
            pCSV = pCSV & ",""J2098"""
            pCSV = pCSV & ",""J2099"""
            ' J2501 to J2509, again without J2507, pair with the second block of Refer2 calls.
            pCSV = pCSV & ",""J2501"""
            pCSV = pCSV & ",""J2502"""
            pCSV = pCSV & ",""J2503"""
            pCSV = pCSV & ",""J2504"""
            pCSV = pCSV & ",""J2505"""
            pCSV = pCSV & ",""J2506"""
            pCSV = pCSV & ",""J2508"""
            pCSV = pCSV & ",""J2509"""
            ' Each group of tb3 headers skips the digit 6 (J3015 is followed by J3017), mirroring
            ' the columns missing from the SELECT. A header added here without a matching value
            ' would shift every later field one place.
            pCSV = pCSV & ",""J3010"""
            pCSV = pCSV & ",""J3011"""
            pCSV = pCSV & ",""J3012"""
            pCSV = pCSV & ",""J3013"""
            pCSV = pCSV & ",""J3014"""
            pCSV = pCSV & ",""J3015"""
            ' J3017 takes the truncated K=7 value, which the row loop writes straight after the
            ' K=5 value.
            pCSV = pCSV & ",""J3017"""
            pCSV = pCSV & ",""J3018"""
            pCSV = pCSV & ",""J3019"""
            pCSV = pCSV & ",""J3020"""
            pCSV = pCSV & ",""J3021"""
            pCSV = pCSV & ",""J3022"""
            pCSV = pCSV & ",""J3023"""
            pCSV = pCSV & ",""J3024"""
            pCSV = pCSV & ",""J3025"""
            pCSV = pCSV & ",""J3027"""
            pCSV = pCSV & ",""J3028"""
            pCSV = pCSV & ",""J3029"""
            pCSV = pCSV & ",""J3030"""
            pCSV = pCSV & ",""J3031"""
            pCSV = pCSV & ",""J3032"""
            pCSV = pCSV & ",""J3033"""
            pCSV = pCSV & ",""J3034"""
            pCSV = pCSV & ",""J3035"""
            pCSV = pCSV & ",""J3037"""
            pCSV = pCSV & ",""J3038"""
            pCSV = pCSV & ",""J3039"""
            pCSV = pCSV & ",""J3040"""
            pCSV = pCSV & ",""J3041"""
            pCSV = pCSV & ",""J3042"""
            pCSV = pCSV & ",""J3043"""
            pCSV = pCSV & ",""J3044"""
            pCSV = pCSV & ",""J3045"""
            pCSV = pCSV & ",""J3047"""
            pCSV = pCSV & ",""J3048"""
            pCSV = pCSV & ",""J3049"""
            pCSV = pCSV & ",""J3050"""
            pCSV = pCSV & ",""J3051"""
            pCSV = pCSV & ",""J3052"""
            pCSV = pCSV & ",""J3053"""
            pCSV = pCSV & ",""J3054"""
            pCSV = pCSV & ",""J3055"""
            pCSV = pCSV & ",""J3057"""
            pCSV = pCSV & ",""J3058"""
            pCSV = pCSV & ",""J3059"""
            pCSV = pCSV & ",""J3060"""
            pCSV = pCSV & ",""J3061"""
            pCSV = pCSV & ",""J3062"""
            pCSV = pCSV & ",""J3063"""
            pCSV = pCSV & ",""J3064"""
            pCSV = pCSV & ",""J3065"""
            pCSV = pCSV & ",""J3067"""
            pCSV = pCSV & ",""J3068"""
            pCSV = pCSV & ",""J3069"""
            pCSV = pCSV & ",""J3070"""
            pCSV = pCSV & ",""J3071"""
            pCSV = pCSV & ",""J3072"""
            pCSV = pCSV & ",""J3073"""
            pCSV = pCSV & ",""J3074"""
            pCSV = pCSV & ",""J3075"""
            pCSV = pCSV & ",""J3077"""
            pCSV = pCSV & ",""J3078"""
            pCSV = pCSV & ",""J3079"""
            pCSV = pCSV & ",""J3080"""
            pCSV = pCSV & ",""J3081"""
            pCSV = pCSV & ",""J3082"""
            pCSV = pCSV & ",""J3083"""
            pCSV = pCSV & ",""J3084"""
            pCSV = pCSV & ",""J3085"""
            pCSV = pCSV & ",""J3087"""
            pCSV = pCSV & ",""J3088"""
            pCSV = pCSV & ",""J3089"""
            pCSV = pCSV & ",""J3090"""
            pCSV = pCSV & ",""J3091"""
            pCSV = pCSV & ",""J3092"""
            pCSV = pCSV & ",""J3093"""
            pCSV = pCSV & ",""J3094"""
            pCSV = pCSV & ",""J3095"""
            pCSV = pCSV & ",""J3097"""
            pCSV = pCSV & ",""J3098"""
            pCSV = pCSV & ",""J3099"""
            ' tb3 and tb4 have only seven JISY09F22B headers each. Both 06 and 07 are absent, so
            ' J3505 is followed by J3508.
            pCSV = pCSV & ",""J3501"""
            pCSV = pCSV & ",""J3502"""
            pCSV = pCSV & ",""J3503"""
            pCSV = pCSV & ",""J3504"""
            pCSV = pCSV & ",""J3505"""
            pCSV = pCSV & ",""J3508"""
            pCSV = pCSV & ",""J3509"""
            ' tb4 headers use the tb3 pattern with J4, including the missing digit 6 in every
            ' group.
            pCSV = pCSV & ",""J4010"""
            pCSV = pCSV & ",""J4011"""
            pCSV = pCSV & ",""J4012"""
            pCSV = pCSV & ",""J4013"""
            pCSV = pCSV & ",""J4014"""
            pCSV = pCSV & ",""J4015"""
            pCSV = pCSV & ",""J4017"""
            pCSV = pCSV & ",""J4018"""
            pCSV = pCSV & ",""J4019"""
            pCSV = pCSV & ",""J4020"""
            pCSV = pCSV & ",""J4021"""
            pCSV = pCSV & ",""J4022"""
            pCSV = pCSV & ",""J4023"""
            pCSV = pCSV & ",""J4024"""
            pCSV = pCSV & ",""J4025"""
            pCSV = pCSV & ",""J4027"""
            pCSV = pCSV & ",""J4028"""
            pCSV = pCSV & ",""J4029"""
            pCSV = pCSV & ",""J4030"""
            pCSV = pCSV & ",""J4031"""
            pCSV = pCSV & ",""J4032"""
            pCSV = pCSV & ",""J4033"""
            pCSV = pCSV & ",""J4034"""
            pCSV = pCSV & ",""J4035"""
            pCSV = pCSV & ",""J4037"""
            pCSV = pCSV & ",""J4038"""
            pCSV = pCSV & ",""J4039"""
            pCSV = pCSV & ",""J4040"""
            pCSV = pCSV & ",""J4041"""
            pCSV = pCSV & ",""J4042"""
            pCSV = pCSV & ",""J4043"""
            pCSV = pCSV & ",""J4044"""
            pCSV = pCSV & ",""J4045"""
            pCSV = pCSV & ",""J4047"""
            pCSV = pCSV & ",""J4048"""
            pCSV = pCSV & ",""J4049"""
            pCSV = pCSV & ",""J4050"""
            pCSV = pCSV & ",""J4051"""
            pCSV = pCSV & ",""J4052"""
            pCSV = pCSV & ",""J4053"""
            pCSV = pCSV & ",""J4054"""
            pCSV = pCSV & ",""J4055"""
            pCSV = pCSV & ",""J4057"""
            pCSV = pCSV & ",""J4058"""
            pCSV = pCSV & ",""J4059"""
            pCSV = pCSV & ",""J4060"""
            pCSV = pCSV & ",""J4061"""
            pCSV = pCSV & ",""J4062"""
            pCSV = pCSV & ",""J4063"""
            pCSV = pCSV & ",""J4064"""
            pCSV = pCSV & ",""J4065"""
            pCSV = pCSV & ",""J4067"""
            pCSV = pCSV & ",""J4068"""
            pCSV = pCSV & ",""J4069"""
            pCSV = pCSV & ",""J4070"""
            pCSV = pCSV & ",""J4071"""
            pCSV = pCSV & ",""J4072"""
            pCSV = pCSV & ",""J4073"""
            pCSV = pCSV & ",""J4074"""
            pCSV = pCSV & ",""J4075"""
            pCSV = pCSV & ",""J4077"""
            pCSV = pCSV & ",""J4078"""
            pCSV = pCSV & ",""J4079"""
            pCSV = pCSV & ",""J4080"""
            pCSV = pCSV & ",""J4081"""
            pCSV = pCSV & ",""J4082"""
            pCSV = pCSV & ",""J4083"""
            pCSV = pCSV & ",""J4084"""
            pCSV = pCSV & ",""J4085"""
            pCSV = pCSV & ",""J4087"""
            pCSV = pCSV & ",""J4088"""
            pCSV = pCSV & ",""J4089"""
            pCSV = pCSV & ",""J4090"""
            pCSV = pCSV & ",""J4091"""
            pCSV = pCSV & ",""J4092"""
            pCSV = pCSV & ",""J4093"""
            pCSV = pCSV & ",""J4094"""
            pCSV = pCSV & ",""J4095"""
            pCSV = pCSV & ",""J4097"""
            pCSV = pCSV & ",""J4098"""
            pCSV = pCSV & ",""J4099"""
            ' The last seven headers bring the line to 376 fields, the same number the data loop
            ' appends.
            pCSV = pCSV & ",""J4501"""
            pCSV = pCSV & ",""J4502"""
            pCSV = pCSV & ",""J4503"""
            pCSV = pCSV & ",""J4504"""
            pCSV = pCSV & ",""J4505"""
            pCSV = pCSV & ",""J4508"""
            pCSV = pCSV & ",""J4509"""
            ' The header is written before the query runs. If the query fails, a header-only file
            ' is left; csvCNT is still 0 then, so the Finally deletes it.
            objWriter.WriteLine(pCSV)

            ' Runs the assembled SELECT. The returned reader is read strictly forward, one joined
            ' row per pass of the loop.
            rdJI = DBJ.ExecuteSql2(SSQL, -1)
            ' With no joined rows the loop is skipped, csvCNT stays 0, and the Finally removes the
            ' header-only file.
            If rdJI.HasRows = True Then
                ' Read returns False after the last row, which ends the loop.
                Do Until rdJI.Read = False
                    ' Cleared for each row so that no field from the previous row carries into
                    ' this one.
                    pCSV = ""
                    ' Year field: tb1_NENDO is passed through GetWareki2 with the format string
                    ' "ggJJ年度" and wrapped in quotes. Quotes inside the result are not doubled,
                    ' unlike in the text fields.
                    pCSV = pCSV & """" & GetWareki2(rdJI("tb1_NENDO"), "ggJJ年度") & """" '年度
                    ' Val keeps the leading numeric part of the code, and ToString("000") pads it
                    ' to at least three digits. An HCD of "12" becomes 012, 1234 stays 1234, and a
                    ' code with no leading digits gives 000. The field is written without quotes.
                    pCSV = pCSV & "," & Val(rdJI("tb1_HCD")).ToString("000")  '保険者番号
                    ' Insurer name: Refer is asked for HNM from 保険者マスタ with a condition such as
                    ' "TCD=7 AND HCD=12", built from the row's own keys. A non-empty result is
                    ' quoted with inner double quotes doubled, so ab"c is written as "ab""c". An
                    ' empty result leaves the field empty. The same lookup runs twice, once for
                    ' the test and once for the value.
                    pCSV = pCSV & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")), """", """""") & """", "") '保険者名
                    ' J0151 from JISY09F22B, with the condition "NENDO='31' AND TCD=7 AND HCD=12"
                    ' for a row holding those keys; only NENDO is quoted. The text must parse as a
                    ' Decimal in the current culture, or the parse error is rewrapped by the
                    ' Catch. The value is cut, not rounded, to eight decimals: 0.123456789 gives
                    ' 12345678.9, Fix drops that to 12345678, and dividing back prints 0.12345678.
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(Refer2("JISY09F22B", "J0151", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000") 'J0151
                    ' K=0 columns are text. DBNull and the empty string both become an empty
                    ' field. Any other value is quoted with inner quotes doubled, in the same way
                    ' as the insurer name.
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb1_J101001")), "", If(rdJI("tb1_J101001") <> "", """" & Replace(rdJI("tb1_J101001"), """", """""") & """", "")) 'J1010
                    ' Columns with K of 1 to 6, 8 or 9 are appended as the reader returns them,
                    ' unquoted and unformatted, so each prints as the default string form of its
                    ' column value.
                    pCSV = pCSV & "," & rdJI("tb1_J101101") 'J1011
                    pCSV = pCSV & "," & rdJI("tb1_J101201") 'J1012
                    pCSV = pCSV & "," & rdJI("tb1_J101301") 'J1013
                    pCSV = pCSV & "," & rdJI("tb1_J101401") 'J1014
                    pCSV = pCSV & "," & rdJI("tb1_J101501") 'J1015
                    pCSV = pCSV & "," & rdJI("tb1_J101601") 'J1016
                    ' K=7 columns are truncated toward zero to four decimals. For 3.14159:
                    ' multiplying gives 31415.9, Fix keeps 31415, and dividing back prints 3.1415.
                    ' For -1.23459 the line prints -1.2345, where rounding would give -1.2346. A
                    ' value that does not parse makes Decimal.Parse throw, which aborts the whole
                    ' export through the Catch.
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb1_J101701")) * 10000) / 10000).ToString("0.0000")  'J1017
                    pCSV = pCSV & "," & rdJI("tb1_J101801") 'J1018
                    pCSV = pCSV & "," & rdJI("tb1_J101901") 'J1019
                    ' Group 02 repeats the same three treatments. By position this value falls
                    ' under header J1020, and the rest of the group falls under J1021 to J1029.
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb1_J101002")), "", If(rdJI("tb1_J101002") <> "", """" & Replace(rdJI("tb1_J101002"), """", """""") & """", "")) 'J1010
                    pCSV = pCSV & "," & rdJI("tb1_J101102") 'J1011
                    pCSV = pCSV & "," & rdJI("tb1_J101202") 'J1012
                    pCSV = pCSV & "," & rdJI("tb1_J101302") 'J1013
                    pCSV = pCSV & "," & rdJI("tb1_J101402") 'J1014
                    pCSV = pCSV & "," & rdJI("tb1_J101502") 'J1015
                    pCSV = pCSV & "," & rdJI("tb1_J101602") 'J1016
                    ' Same four-decimal truncation as in group 01. By position this value goes
                    ' under J1027.
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb1_J101702")) * 10000) / 10000).ToString("0.0000")  'J1017
                    pCSV = pCSV & "," & rdJI("tb1_J101802") 'J1018
                    pCSV = pCSV & "," & rdJI("tb1_J101902") 'J1019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb1_J101003")), "", If(rdJI("tb1_J101003") <> "", """" & Replace(rdJI("tb1_J101003"), """", """""") & """", "")) 'J1010
                    pCSV = pCSV & "," & rdJI("tb1_J101103") 'J1011
                    pCSV = pCSV & "," & rdJI("tb1_J101203") 'J1012
                    pCSV = pCSV & "," & rdJI("tb1_J101303") 'J1013
                    pCSV = pCSV & "," & rdJI("tb1_J101403") 'J1014
                    pCSV = pCSV & "," & rdJI("tb1_J101503") 'J1015
                    pCSV = pCSV & "," & rdJI("tb1_J101603") 'J1016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb1_J101703")) * 10000) / 10000).ToString("0.0000")  'J1017
                    pCSV = pCSV & "," & rdJI("tb1_J101803") 'J1018
                    pCSV = pCSV & "," & rdJI("tb1_J101903") 'J1019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb1_J101004")), "", If(rdJI("tb1_J101004") <> "", """" & Replace(rdJI("tb1_J101004"), """", """""") & """", "")) 'J1010
                    pCSV = pCSV & "," & rdJI("tb1_J101104") 'J1011
                    pCSV = pCSV & "," & rdJI("tb1_J101204") 'J1012
                    pCSV = pCSV & "," & rdJI("tb1_J101304") 'J1013
                    pCSV = pCSV & "," & rdJI("tb1_J101404") 'J1014
                    pCSV = pCSV & "," & rdJI("tb1_J101504") 'J1015
                    pCSV = pCSV & "," & rdJI("tb1_J101604") 'J1016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb1_J101704")) * 10000) / 10000).ToString("0.0000")  'J1017
                    pCSV = pCSV & "," & rdJI("tb1_J101804") 'J1018
                    pCSV = pCSV & "," & rdJI("tb1_J101904") 'J1019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb1_J101005")), "", If(rdJI("tb1_J101005") <> "", """" & Replace(rdJI("tb1_J101005"), """", """""") & """", "")) 'J1010
                    pCSV = pCSV & "," & rdJI("tb1_J101105") 'J1011
                    pCSV = pCSV & "," & rdJI("tb1_J101205") 'J1012
                    pCSV = pCSV & "," & rdJI("tb1_J101305") 'J1013
                    pCSV = pCSV & "," & rdJI("tb1_J101405") 'J1014
                    pCSV = pCSV & "," & rdJI("tb1_J101505") 'J1015
                    pCSV = pCSV & "," & rdJI("tb1_J101605") 'J1016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb1_J101705")) * 10000) / 10000).ToString("0.0000")  'J1017
                    pCSV = pCSV & "," & rdJI("tb1_J101805") 'J1018
                    pCSV = pCSV & "," & rdJI("tb1_J101905") 'J1019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb1_J101006")), "", If(rdJI("tb1_J101006") <> "", """" & Replace(rdJI("tb1_J101006"), """", """""") & """", "")) 'J1010
                    pCSV = pCSV & "," & rdJI("tb1_J101106") 'J1011
                    pCSV = pCSV & "," & rdJI("tb1_J101206") 'J1012
                    pCSV = pCSV & "," & rdJI("tb1_J101306") 'J1013
                    pCSV = pCSV & "," & rdJI("tb1_J101406") 'J1014
                    pCSV = pCSV & "," & rdJI("tb1_J101506") 'J1015
                    pCSV = pCSV & "," & rdJI("tb1_J101606") 'J1016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb1_J101706")) * 10000) / 10000).ToString("0.0000")  'J1017
                    pCSV = pCSV & "," & rdJI("tb1_J101806") 'J1018
                    pCSV = pCSV & "," & rdJI("tb1_J101906") 'J1019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb1_J101007")), "", If(rdJI("tb1_J101007") <> "", """" & Replace(rdJI("tb1_J101007"), """", """""") & """", "")) 'J1010
                    pCSV = pCSV & "," & rdJI("tb1_J101107") 'J1011
                    pCSV = pCSV & "," & rdJI("tb1_J101207") 'J1012
                    pCSV = pCSV & "," & rdJI("tb1_J101307") 'J1013
                    pCSV = pCSV & "," & rdJI("tb1_J101407") 'J1014
                    pCSV = pCSV & "," & rdJI("tb1_J101507") 'J1015
                    pCSV = pCSV & "," & rdJI("tb1_J101607") 'J1016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb1_J101707")) * 10000) / 10000).ToString("0.0000")  'J1017
                    pCSV = pCSV & "," & rdJI("tb1_J101807") 'J1018
                    pCSV = pCSV & "," & rdJI("tb1_J101907") 'J1019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb1_J101008")), "", If(rdJI("tb1_J101008") <> "", """" & Replace(rdJI("tb1_J101008"), """", """""") & """", "")) 'J1010
                    pCSV = pCSV & "," & rdJI("tb1_J101108") 'J1011
                    pCSV = pCSV & "," & rdJI("tb1_J101208") 'J1012
                    pCSV = pCSV & "," & rdJI("tb1_J101308") 'J1013
                    pCSV = pCSV & "," & rdJI("tb1_J101408") 'J1014
                    pCSV = pCSV & "," & rdJI("tb1_J101508") 'J1015
                    pCSV = pCSV & "," & rdJI("tb1_J101608") 'J1016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb1_J101708")) * 10000) / 10000).ToString("0.0000")  'J1017
                    pCSV = pCSV & "," & rdJI("tb1_J101808") 'J1018
                    pCSV = pCSV & "," & rdJI("tb1_J101908") 'J1019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb1_J101009")), "", If(rdJI("tb1_J101009") <> "", """" & Replace(rdJI("tb1_J101009"), """", """""") & """", "")) 'J1010
                    pCSV = pCSV & "," & rdJI("tb1_J101109") 'J1011
                    pCSV = pCSV & "," & rdJI("tb1_J101209") 'J1012
                    pCSV = pCSV & "," & rdJI("tb1_J101309") 'J1013
                    pCSV = pCSV & "," & rdJI("tb1_J101409") 'J1014
                    pCSV = pCSV & "," & rdJI("tb1_J101509") 'J1015
                    pCSV = pCSV & "," & rdJI("tb1_J101609") 'J1016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb1_J101709")) * 10000) / 10000).ToString("0.0000")  'J1017
                    pCSV = pCSV & "," & rdJI("tb1_J101809") 'J1018
                    pCSV = pCSV & "," & rdJI("tb1_J101909") 'J1019
                    ' Eight JISY09F22B values follow the tb1 block. Each is a separate Refer2 call
                    ' with the same NENDO, TCD and HCD condition as J0151, and each is appended as
                    ' returned, with no quoting or parsing.
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J1501", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J1501
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J1502", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J1502
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J1503", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J1503
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J1504", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J1504
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J1505", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J1505
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J1506", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J1506
                    ' J1507 is neither requested nor written, so J1508 follows J1506, matching the
                    ' header list.
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J1508", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J1508
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J1509", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J1509
                    ' tb2 block, with the same per-digit rules as tb1: K=0 is quoted text, K=7 is
                    ' truncated to four decimals, and the other digits are written raw.
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb2_J201001")), "", If(rdJI("tb2_J201001") <> "", """" & Replace(rdJI("tb2_J201001"), """", """""") & """", "")) 'J2010
                    pCSV = pCSV & "," & rdJI("tb2_J201101") 'J2011
                    pCSV = pCSV & "," & rdJI("tb2_J201201") 'J2012
                    pCSV = pCSV & "," & rdJI("tb2_J201301") 'J2013
                    pCSV = pCSV & "," & rdJI("tb2_J201401") 'J2014
                    pCSV = pCSV & "," & rdJI("tb2_J201501") 'J2015
                    pCSV = pCSV & "," & rdJI("tb2_J201601") 'J2016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb2_J201701")) * 10000) / 10000).ToString("0.0000")  'J2017
                    pCSV = pCSV & "," & rdJI("tb2_J201801") 'J2018
                    pCSV = pCSV & "," & rdJI("tb2_J201901") 'J2019
                    ' Group 02 of tb2 starts here and lands under headers J2020 to J2029.
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb2_J201002")), "", If(rdJI("tb2_J201002") <> "", """" & Replace(rdJI("tb2_J201002"), """", """""") & """", "")) 'J2010
                    pCSV = pCSV & "," & rdJI("tb2_J201102") 'J2011
                    pCSV = pCSV & "," & rdJI("tb2_J201202") 'J2012
                    pCSV = pCSV & "," & rdJI("tb2_J201302") 'J2013
                    pCSV = pCSV & "," & rdJI("tb2_J201402") 'J2014
                    pCSV = pCSV & "," & rdJI("tb2_J201502") 'J2015
                    pCSV = pCSV & "," & rdJI("tb2_J201602") 'J2016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb2_J201702")) * 10000) / 10000).ToString("0.0000")  'J2017
                    pCSV = pCSV & "," & rdJI("tb2_J201802") 'J2018
                    pCSV = pCSV & "," & rdJI("tb2_J201902") 'J2019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb2_J201003")), "", If(rdJI("tb2_J201003") <> "", """" & Replace(rdJI("tb2_J201003"), """", """""") & """", "")) 'J2010
                    pCSV = pCSV & "," & rdJI("tb2_J201103") 'J2011
                    pCSV = pCSV & "," & rdJI("tb2_J201203") 'J2012
                    pCSV = pCSV & "," & rdJI("tb2_J201303") 'J2013
                    pCSV = pCSV & "," & rdJI("tb2_J201403") 'J2014
                    pCSV = pCSV & "," & rdJI("tb2_J201503") 'J2015
                    pCSV = pCSV & "," & rdJI("tb2_J201603") 'J2016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb2_J201703")) * 10000) / 10000).ToString("0.0000")  'J2017
                    pCSV = pCSV & "," & rdJI("tb2_J201803") 'J2018
                    pCSV = pCSV & "," & rdJI("tb2_J201903") 'J2019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb2_J201004")), "", If(rdJI("tb2_J201004") <> "", """" & Replace(rdJI("tb2_J201004"), """", """""") & """", "")) 'J2010
                    pCSV = pCSV & "," & rdJI("tb2_J201104") 'J2011
                    pCSV = pCSV & "," & rdJI("tb2_J201204") 'J2012
                    pCSV = pCSV & "," & rdJI("tb2_J201304") 'J2013
                    pCSV = pCSV & "," & rdJI("tb2_J201404") 'J2014
                    pCSV = pCSV & "," & rdJI("tb2_J201504") 'J2015
                    pCSV = pCSV & "," & rdJI("tb2_J201604") 'J2016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb2_J201704")) * 10000) / 10000).ToString("0.0000")  'J2017
                    pCSV = pCSV & "," & rdJI("tb2_J201804") 'J2018
                    pCSV = pCSV & "," & rdJI("tb2_J201904") 'J2019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb2_J201005")), "", If(rdJI("tb2_J201005") <> "", """" & Replace(rdJI("tb2_J201005"), """", """""") & """", "")) 'J2010
                    pCSV = pCSV & "," & rdJI("tb2_J201105") 'J2011
                    pCSV = pCSV & "," & rdJI("tb2_J201205") 'J2012
                    pCSV = pCSV & "," & rdJI("tb2_J201305") 'J2013
                    pCSV = pCSV & "," & rdJI("tb2_J201405") 'J2014
                    pCSV = pCSV & "," & rdJI("tb2_J201505") 'J2015
                    pCSV = pCSV & "," & rdJI("tb2_J201605") 'J2016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb2_J201705")) * 10000) / 10000).ToString("0.0000")  'J2017
                    pCSV = pCSV & "," & rdJI("tb2_J201805") 'J2018
                    pCSV = pCSV & "," & rdJI("tb2_J201905") 'J2019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb2_J201006")), "", If(rdJI("tb2_J201006") <> "", """" & Replace(rdJI("tb2_J201006"), """", """""") & """", "")) 'J2010
                    pCSV = pCSV & "," & rdJI("tb2_J201106") 'J2011
                    pCSV = pCSV & "," & rdJI("tb2_J201206") 'J2012
                    pCSV = pCSV & "," & rdJI("tb2_J201306") 'J2013
                    pCSV = pCSV & "," & rdJI("tb2_J201406") 'J2014
                    pCSV = pCSV & "," & rdJI("tb2_J201506") 'J2015
                    pCSV = pCSV & "," & rdJI("tb2_J201606") 'J2016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb2_J201706")) * 10000) / 10000).ToString("0.0000")  'J2017
                    pCSV = pCSV & "," & rdJI("tb2_J201806") 'J2018
                    pCSV = pCSV & "," & rdJI("tb2_J201906") 'J2019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb2_J201007")), "", If(rdJI("tb2_J201007") <> "", """" & Replace(rdJI("tb2_J201007"), """", """""") & """", "")) 'J2010
                    pCSV = pCSV & "," & rdJI("tb2_J201107") 'J2011
                    pCSV = pCSV & "," & rdJI("tb2_J201207") 'J2012
                    pCSV = pCSV & "," & rdJI("tb2_J201307") 'J2013
                    pCSV = pCSV & "," & rdJI("tb2_J201407") 'J2014
                    pCSV = pCSV & "," & rdJI("tb2_J201507") 'J2015
                    pCSV = pCSV & "," & rdJI("tb2_J201607") 'J2016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb2_J201707")) * 10000) / 10000).ToString("0.0000")  'J2017
                    pCSV = pCSV & "," & rdJI("tb2_J201807") 'J2018
                    pCSV = pCSV & "," & rdJI("tb2_J201907") 'J2019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb2_J201008")), "", If(rdJI("tb2_J201008") <> "", """" & Replace(rdJI("tb2_J201008"), """", """""") & """", "")) 'J2010
                    pCSV = pCSV & "," & rdJI("tb2_J201108") 'J2011
                    pCSV = pCSV & "," & rdJI("tb2_J201208") 'J2012
                    pCSV = pCSV & "," & rdJI("tb2_J201308") 'J2013
                    pCSV = pCSV & "," & rdJI("tb2_J201408") 'J2014
                    pCSV = pCSV & "," & rdJI("tb2_J201508") 'J2015
                    pCSV = pCSV & "," & rdJI("tb2_J201608") 'J2016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb2_J201708")) * 10000) / 10000).ToString("0.0000")  'J2017
                    pCSV = pCSV & "," & rdJI("tb2_J201808") 'J2018
                    pCSV = pCSV & "," & rdJI("tb2_J201908") 'J2019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb2_J201009")), "", If(rdJI("tb2_J201009") <> "", """" & Replace(rdJI("tb2_J201009"), """", """""") & """", "")) 'J2010
                    pCSV = pCSV & "," & rdJI("tb2_J201109") 'J2011
                    pCSV = pCSV & "," & rdJI("tb2_J201209") 'J2012
                    pCSV = pCSV & "," & rdJI("tb2_J201309") 'J2013
                    pCSV = pCSV & "," & rdJI("tb2_J201409") 'J2014
                    pCSV = pCSV & "," & rdJI("tb2_J201509") 'J2015
                    pCSV = pCSV & "," & rdJI("tb2_J201609") 'J2016
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb2_J201709")) * 10000) / 10000).ToString("0.0000")  'J2017
                    pCSV = pCSV & "," & rdJI("tb2_J201809") 'J2018
                    pCSV = pCSV & "," & rdJI("tb2_J201909") 'J2019
                    ' Second Refer2 block, written straight after the last tb2 group and before
                    ' any tb3 value.
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J2501", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J2501
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J2502", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J2502
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J2503", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J2503
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J2504", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J2504
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J2505", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J2505
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J2506", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J2506
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J2508", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J2508
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J2509", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J2509
                    ' tb3 block. Its groups have no K=6 value, so each group writes nine fields.
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb3_J301001")), "", If(rdJI("tb3_J301001") <> "", """" & Replace(rdJI("tb3_J301001"), """", """""") & """", "")) 'J3010
                    pCSV = pCSV & "," & rdJI("tb3_J301101") 'J3011
                    pCSV = pCSV & "," & rdJI("tb3_J301201") 'J3012
                    pCSV = pCSV & "," & rdJI("tb3_J301301") 'J3013
                    pCSV = pCSV & "," & rdJI("tb3_J301401") 'J3014
                    pCSV = pCSV & "," & rdJI("tb3_J301501") 'J3015
                    ' The K=7 field follows K=5 directly, the position where header J3017 expects
                    ' it.
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb3_J301701")) * 10000) / 10000).ToString("0.0000")  'J3017
                    pCSV = pCSV & "," & rdJI("tb3_J301801") 'J3018
                    pCSV = pCSV & "," & rdJI("tb3_J301901") 'J3019
                    ' Group 02 of tb3 fills J3020 to J3025 and J3027 to J3029.
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb3_J301002")), "", If(rdJI("tb3_J301002") <> "", """" & Replace(rdJI("tb3_J301002"), """", """""") & """", "")) 'J3010
                    pCSV = pCSV & "," & rdJI("tb3_J301102") 'J3011
                    pCSV = pCSV & "," & rdJI("tb3_J301202") 'J3012
                    pCSV = pCSV & "," & rdJI("tb3_J301302") 'J3013
                    pCSV = pCSV & "," & rdJI("tb3_J301402") 'J3014
                    pCSV = pCSV & "," & rdJI("tb3_J301502") 'J3015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb3_J301702")) * 10000) / 10000).ToString("0.0000")  'J3017
                    pCSV = pCSV & "," & rdJI("tb3_J301802") 'J3018
                    pCSV = pCSV & "," & rdJI("tb3_J301902") 'J3019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb3_J301003")), "", If(rdJI("tb3_J301003") <> "", """" & Replace(rdJI("tb3_J301003"), """", """""") & """", "")) 'J3010
                    pCSV = pCSV & "," & rdJI("tb3_J301103") 'J3011
                    pCSV = pCSV & "," & rdJI("tb3_J301203") 'J3012
                    pCSV = pCSV & "," & rdJI("tb3_J301303") 'J3013
                    pCSV = pCSV & "," & rdJI("tb3_J301403") 'J3014
                    pCSV = pCSV & "," & rdJI("tb3_J301503") 'J3015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb3_J301703")) * 10000) / 10000).ToString("0.0000")  'J3017
                    pCSV = pCSV & "," & rdJI("tb3_J301803") 'J3018
                    pCSV = pCSV & "," & rdJI("tb3_J301903") 'J3019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb3_J301004")), "", If(rdJI("tb3_J301004") <> "", """" & Replace(rdJI("tb3_J301004"), """", """""") & """", "")) 'J3010
                    pCSV = pCSV & "," & rdJI("tb3_J301104") 'J3011
                    pCSV = pCSV & "," & rdJI("tb3_J301204") 'J3012
                    pCSV = pCSV & "," & rdJI("tb3_J301304") 'J3013
                    pCSV = pCSV & "," & rdJI("tb3_J301404") 'J3014
                    pCSV = pCSV & "," & rdJI("tb3_J301504") 'J3015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb3_J301704")) * 10000) / 10000).ToString("0.0000")  'J3017
                    pCSV = pCSV & "," & rdJI("tb3_J301804") 'J3018
                    pCSV = pCSV & "," & rdJI("tb3_J301904") 'J3019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb3_J301005")), "", If(rdJI("tb3_J301005") <> "", """" & Replace(rdJI("tb3_J301005"), """", """""") & """", "")) 'J3010
                    pCSV = pCSV & "," & rdJI("tb3_J301105") 'J3011
                    pCSV = pCSV & "," & rdJI("tb3_J301205") 'J3012
                    pCSV = pCSV & "," & rdJI("tb3_J301305") 'J3013
                    pCSV = pCSV & "," & rdJI("tb3_J301405") 'J3014
                    pCSV = pCSV & "," & rdJI("tb3_J301505") 'J3015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb3_J301705")) * 10000) / 10000).ToString("0.0000")  'J3017
                    pCSV = pCSV & "," & rdJI("tb3_J301805") 'J3018
                    pCSV = pCSV & "," & rdJI("tb3_J301905") 'J3019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb3_J301006")), "", If(rdJI("tb3_J301006") <> "", """" & Replace(rdJI("tb3_J301006"), """", """""") & """", "")) 'J3010
                    pCSV = pCSV & "," & rdJI("tb3_J301106") 'J3011
                    pCSV = pCSV & "," & rdJI("tb3_J301206") 'J3012
                    pCSV = pCSV & "," & rdJI("tb3_J301306") 'J3013
                    pCSV = pCSV & "," & rdJI("tb3_J301406") 'J3014
                    pCSV = pCSV & "," & rdJI("tb3_J301506") 'J3015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb3_J301706")) * 10000) / 10000).ToString("0.0000")  'J3017
                    pCSV = pCSV & "," & rdJI("tb3_J301806") 'J3018
                    pCSV = pCSV & "," & rdJI("tb3_J301906") 'J3019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb3_J301007")), "", If(rdJI("tb3_J301007") <> "", """" & Replace(rdJI("tb3_J301007"), """", """""") & """", "")) 'J3010
                    pCSV = pCSV & "," & rdJI("tb3_J301107") 'J3011
                    pCSV = pCSV & "," & rdJI("tb3_J301207") 'J3012
                    pCSV = pCSV & "," & rdJI("tb3_J301307") 'J3013
                    pCSV = pCSV & "," & rdJI("tb3_J301407") 'J3014
                    pCSV = pCSV & "," & rdJI("tb3_J301507") 'J3015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb3_J301707")) * 10000) / 10000).ToString("0.0000")  'J3017
                    pCSV = pCSV & "," & rdJI("tb3_J301807") 'J3018
                    pCSV = pCSV & "," & rdJI("tb3_J301907") 'J3019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb3_J301008")), "", If(rdJI("tb3_J301008") <> "", """" & Replace(rdJI("tb3_J301008"), """", """""") & """", "")) 'J3010
                    pCSV = pCSV & "," & rdJI("tb3_J301108") 'J3011
                    pCSV = pCSV & "," & rdJI("tb3_J301208") 'J3012
                    pCSV = pCSV & "," & rdJI("tb3_J301308") 'J3013
                    pCSV = pCSV & "," & rdJI("tb3_J301408") 'J3014
                    pCSV = pCSV & "," & rdJI("tb3_J301508") 'J3015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb3_J301708")) * 10000) / 10000).ToString("0.0000")  'J3017
                    pCSV = pCSV & "," & rdJI("tb3_J301808") 'J3018
                    pCSV = pCSV & "," & rdJI("tb3_J301908") 'J3019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb3_J301009")), "", If(rdJI("tb3_J301009") <> "", """" & Replace(rdJI("tb3_J301009"), """", """""") & """", "")) 'J3010
                    pCSV = pCSV & "," & rdJI("tb3_J301109") 'J3011
                    pCSV = pCSV & "," & rdJI("tb3_J301209") 'J3012
                    pCSV = pCSV & "," & rdJI("tb3_J301309") 'J3013
                    pCSV = pCSV & "," & rdJI("tb3_J301409") 'J3014
                    pCSV = pCSV & "," & rdJI("tb3_J301509") 'J3015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb3_J301709")) * 10000) / 10000).ToString("0.0000")  'J3017
                    pCSV = pCSV & "," & rdJI("tb3_J301809") 'J3018
                    pCSV = pCSV & "," & rdJI("tb3_J301909") 'J3019

                    ' Seven lookups for tb3. J3506 and J3507 are not requested, matching the
                    ' headers J3501 to J3505, J3508 and J3509.
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J3501", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J3501
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J3502", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J3502
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J3503", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J3503
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J3504", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J3504
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J3505", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J3505
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J3508", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J3508
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J3509", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J3509

                    ' tb4 block, laid out exactly like tb3: nine groups of nine fields.
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb4_J401001")), "", If(rdJI("tb4_J401001") <> "", """" & Replace(rdJI("tb4_J401001"), """", """""") & """", "")) 'J4010
                    pCSV = pCSV & "," & rdJI("tb4_J401101") 'J4011
                    pCSV = pCSV & "," & rdJI("tb4_J401201") 'J4012
                    pCSV = pCSV & "," & rdJI("tb4_J401301") 'J4013
                    pCSV = pCSV & "," & rdJI("tb4_J401401") 'J4014
                    pCSV = pCSV & "," & rdJI("tb4_J401501") 'J4015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb4_J401701")) * 10000) / 10000).ToString("0.0000")  'J4017
                    pCSV = pCSV & "," & rdJI("tb4_J401801") 'J4018
                    pCSV = pCSV & "," & rdJI("tb4_J401901") 'J4019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb4_J401002")), "", If(rdJI("tb4_J401002") <> "", """" & Replace(rdJI("tb4_J401002"), """", """""") & """", "")) 'J4010
                    pCSV = pCSV & "," & rdJI("tb4_J401102") 'J4011
                    pCSV = pCSV & "," & rdJI("tb4_J401202") 'J4012
                    pCSV = pCSV & "," & rdJI("tb4_J401302") 'J4013
                    pCSV = pCSV & "," & rdJI("tb4_J401402") 'J4014
                    pCSV = pCSV & "," & rdJI("tb4_J401502") 'J4015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb4_J401702")) * 10000) / 10000).ToString("0.0000")  'J4017
                    pCSV = pCSV & "," & rdJI("tb4_J401802") 'J4018
                    pCSV = pCSV & "," & rdJI("tb4_J401902") 'J4019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb4_J401003")), "", If(rdJI("tb4_J401003") <> "", """" & Replace(rdJI("tb4_J401003"), """", """""") & """", "")) 'J4010
                    pCSV = pCSV & "," & rdJI("tb4_J401103") 'J4011
                    pCSV = pCSV & "," & rdJI("tb4_J401203") 'J4012
                    pCSV = pCSV & "," & rdJI("tb4_J401303") 'J4013
                    pCSV = pCSV & "," & rdJI("tb4_J401403") 'J4014
                    pCSV = pCSV & "," & rdJI("tb4_J401503") 'J4015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb4_J401703")) * 10000) / 10000).ToString("0.0000")  'J4017
                    pCSV = pCSV & "," & rdJI("tb4_J401803") 'J4018
                    pCSV = pCSV & "," & rdJI("tb4_J401903") 'J4019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb4_J401004")), "", If(rdJI("tb4_J401004") <> "", """" & Replace(rdJI("tb4_J401004"), """", """""") & """", "")) 'J4010
                    pCSV = pCSV & "," & rdJI("tb4_J401104") 'J4011
                    pCSV = pCSV & "," & rdJI("tb4_J401204") 'J4012
                    pCSV = pCSV & "," & rdJI("tb4_J401304") 'J4013
                    pCSV = pCSV & "," & rdJI("tb4_J401404") 'J4014
                    pCSV = pCSV & "," & rdJI("tb4_J401504") 'J4015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb4_J401704")) * 10000) / 10000).ToString("0.0000")  'J4017
                    pCSV = pCSV & "," & rdJI("tb4_J401804") 'J4018
                    pCSV = pCSV & "," & rdJI("tb4_J401904") 'J4019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb4_J401005")), "", If(rdJI("tb4_J401005") <> "", """" & Replace(rdJI("tb4_J401005"), """", """""") & """", "")) 'J4010
                    pCSV = pCSV & "," & rdJI("tb4_J401105") 'J4011
                    pCSV = pCSV & "," & rdJI("tb4_J401205") 'J4012
                    pCSV = pCSV & "," & rdJI("tb4_J401305") 'J4013
                    pCSV = pCSV & "," & rdJI("tb4_J401405") 'J4014
                    pCSV = pCSV & "," & rdJI("tb4_J401505") 'J4015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb4_J401705")) * 10000) / 10000).ToString("0.0000")  'J4017
                    pCSV = pCSV & "," & rdJI("tb4_J401805") 'J4018
                    pCSV = pCSV & "," & rdJI("tb4_J401905") 'J4019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb4_J401006")), "", If(rdJI("tb4_J401006") <> "", """" & Replace(rdJI("tb4_J401006"), """", """""") & """", "")) 'J4010
                    pCSV = pCSV & "," & rdJI("tb4_J401106") 'J4011
                    pCSV = pCSV & "," & rdJI("tb4_J401206") 'J4012
                    pCSV = pCSV & "," & rdJI("tb4_J401306") 'J4013
                    pCSV = pCSV & "," & rdJI("tb4_J401406") 'J4014
                    pCSV = pCSV & "," & rdJI("tb4_J401506") 'J4015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb4_J401706")) * 10000) / 10000).ToString("0.0000")  'J4017
                    pCSV = pCSV & "," & rdJI("tb4_J401806") 'J4018
                    pCSV = pCSV & "," & rdJI("tb4_J401906") 'J4019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb4_J401007")), "", If(rdJI("tb4_J401007") <> "", """" & Replace(rdJI("tb4_J401007"), """", """""") & """", "")) 'J4010
                    pCSV = pCSV & "," & rdJI("tb4_J401107") 'J4011
                    pCSV = pCSV & "," & rdJI("tb4_J401207") 'J4012
                    pCSV = pCSV & "," & rdJI("tb4_J401307") 'J4013
                    pCSV = pCSV & "," & rdJI("tb4_J401407") 'J4014
                    pCSV = pCSV & "," & rdJI("tb4_J401507") 'J4015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb4_J401707")) * 10000) / 10000).ToString("0.0000")  'J4017
                    pCSV = pCSV & "," & rdJI("tb4_J401807") 'J4018
                    pCSV = pCSV & "," & rdJI("tb4_J401907") 'J4019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb4_J401008")), "", If(rdJI("tb4_J401008") <> "", """" & Replace(rdJI("tb4_J401008"), """", """""") & """", "")) 'J4010
                    pCSV = pCSV & "," & rdJI("tb4_J401108") 'J4011
                    pCSV = pCSV & "," & rdJI("tb4_J401208") 'J4012
                    pCSV = pCSV & "," & rdJI("tb4_J401308") 'J4013
                    pCSV = pCSV & "," & rdJI("tb4_J401408") 'J4014
                    pCSV = pCSV & "," & rdJI("tb4_J401508") 'J4015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb4_J401708")) * 10000) / 10000).ToString("0.0000")  'J4017
                    pCSV = pCSV & "," & rdJI("tb4_J401808") 'J4018
                    pCSV = pCSV & "," & rdJI("tb4_J401908") 'J4019
                    pCSV = pCSV & "," & If(IsDBNull(rdJI("tb4_J401009")), "", If(rdJI("tb4_J401009") <> "", """" & Replace(rdJI("tb4_J401009"), """", """""") & """", "")) 'J4010
                    pCSV = pCSV & "," & rdJI("tb4_J401109") 'J4011
                    pCSV = pCSV & "," & rdJI("tb4_J401209") 'J4012
                    pCSV = pCSV & "," & rdJI("tb4_J401309") 'J4013
                    pCSV = pCSV & "," & rdJI("tb4_J401409") 'J4014
                    pCSV = pCSV & "," & rdJI("tb4_J401509") 'J4015
                    pCSV = pCSV & "," & (Fix(Decimal.Parse(rdJI("tb4_J401709")) * 10000) / 10000).ToString("0.0000")  'J4017
                    pCSV = pCSV & "," & rdJI("tb4_J401809") 'J4018
                    pCSV = pCSV & "," & rdJI("tb4_J401909") 'J4019
                    ' Last seven Refer2 lookups. Besides the single joined query, each data line
                    ' makes 31 Refer2 calls and 2 Refer calls.
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J4501", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J4501
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J4502", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J4502
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J4503", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J4503
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J4504", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J4504
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J4505", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J4505
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J4508", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J4508
                    pCSV = pCSV & "," & Refer2("JISY09F22B", "J4509", "NENDO='" & rdJI("tb1_NENDO") & "' AND " & "TCD" & "=" & rdJI("tb1_TCD") & " AND " & "HCD" & "=" & rdJI("tb1_HCD")) 'J4509

                    ' Only data lines pass through CNM_CUT; the header line was written unchanged.
                    objWriter.WriteLine(CNM_CUT(pCSV))
                    ' Incremented only after a successful write, so csvCNT equals the number of
                    ' data lines in the file.
                    csvCNT = csvCNT + 1

                Loop
            End If

            ' The normal close flushes the buffered text to pPATH. It must happen before the
            ' Finally's existence check and delete, which act on the file on disk.
            objWriter.Close()
            ' Marks the writer as closed so that the Finally does not close it a second time.
            ssHEADER = False

        Catch ex As Exception
            ' Any error inside the Try, even a parse failure in a single field, aborts the whole
            ' export. The new message starts with the method name, and the original exception is
            ' kept as InnerException. The Finally still runs before the exception leaves the
            ' method.
            Throw New Exception("JY08021FZ1CV " & ex.Message, ex)
        Finally
            ' ssHEADER is still True here only when an exception skipped the normal Close. Closing
            ' here releases the file before the delete test below.
            If ssHEADER Then
                objWriter.Close()
            End If
            ' A run that wrote no data line leaves no file behind, whether the query was empty or
            ' failed before the first row. The writer is already closed at this point, so Delete
            ' can remove the file.
            If csvCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' Otherwise the line count is added to the class-level JISCNT. This also happens
                ' when an exception stopped the run after some lines were written; the partial
                ' file then stays on disk.
                JISCNT = JISCNT + csvCNT
            End If
            ' rdJI is Nothing here if the query call itself threw.
            If Not (rdJI Is Nothing) Then
                rdJI.Dispose()
            End If
        End Try

        ' Reached only when the Try completes. A thrown exception leaves the method before this
        ' line, so the False set earlier is never what a caller receives.
        JY08021FZ1CV = True
    End Function

End Class
