' Exports one CSV file by joining the four JISYFINP tables on HCD, NENDO and TCD and writing one
' line for each matched key set, ordered by NENDO and then HCD. JY07036F1CV builds the SELECT with
' table-prefixed aliases, writes a fixed header, and then builds each data line from the reader
' row. Each line starts with the era-formatted year, the three-digit insurer code and an insurer
' name looked up through Refer. Per-table summary values fetched from JISY08F32B through Refer2
' are interleaved between the table columns. Header labels and row fields must stay in the same
' order, because only position pairs them. Output uses code page 932; a run that writes no data
' rows deletes its file, and otherwise its row count is added to JISCNT.
Option Explicit On
Imports System.Text
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv


    ''' <summary>
    ''' Does the whole export in one pass. It assembles the SELECT first, opens the output file and
    ''' writes the header, then walks the reader row by row, writing each line as soon as it is
    ''' complete. It returns normally only after the Finally block has closed the writer, removed a
    ''' header-only file and disposed the reader, and it then returns True. Any failure reaches the
    ''' caller as an exception rather than as a False result.
    ''' </summary>
    Public Function JY07036F1CV(ByVal pPATH As String,
                                 ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader; if the query call throws, there is nothing to dispose.
        Dim DBcmd As OdbcDataReader = Nothing
        ' Holds the whole SELECT text. It is fully built before the output file is opened and is
        ' passed once to ExecuteSql2.
        Dim strSQL As String = ""
        ' Reused first for the header line and then for each data line. It is cleared at the start
        ' of every row, so no field from the previous row can carry over.
        Dim strBuf As String = ""
        ' True while objStreamWriter is open. The normal path closes the writer and then clears
        ' this flag, so the Finally block closes it only when an exception skipped that close, and
        ' never closes it twice.
        Dim W_OPEN As Boolean = False
        ' Counts data lines actually written, not including the header. The Finally block uses it
        ' to choose between deleting the file (zero) and adding to JISCNT (any other value).
        Dim W_NUM As Integer = 0

        ' Every selected column gets an alias made of the table prefix, an underscore and the
        ' column name, such as tb1_NENDO or tb2_J201001. The row-building code reads the reader by
        ' these alias names, so renaming an alias here without changing the matching DBcmd.Item
        ' call makes the lookup fail on the first row read.
        strSQL = "SELECT "
        ' Only tb1's key columns are selected, because the join conditions force tb2 to tb4 to
        ' carry the same values. tb1_TCD is not written as a CSV field; it is used only inside the
        ' Refer and Refer2 lookup conditions.
        strSQL += " tb1.TCD As tb1_TCD"
        ' tb1_NENDO feeds the first CSV field through GetWareki2. It is also placed, inside single
        ' quotes, into every Refer2 condition.
        strSQL += ",tb1.NENDO As tb1_NENDO"
        ' tb1_HCD becomes the second CSV field, padded to three digits, and the HCD term of every
        ' lookup condition.
        strSQL += ",tb1.HCD As tb1_HCD"
        ' tb1 columns follow the pattern J101 + c + 0 + r, with c running from 0 to 9 and r from 1
        ' to 9. They are listed r by r with c varying fastest, giving 90 columns. Each maps to
        ' header label J1 + r + c, so tb1_J101001 is J1010 and tb1_J101702 is J1027. The row code
        ' writes c = 0 as quoted text, c = 7 as a decimal cut to four places, and every other c as
        ' the reader returns it.
        strSQL += ",tb1.J101001 As tb1_J101001"
        strSQL += ",tb1.J101101 As tb1_J101101"
        strSQL += ",tb1.J101201 As tb1_J101201"
        strSQL += ",tb1.J101301 As tb1_J101301"
        strSQL += ",tb1.J101401 As tb1_J101401"
        strSQL += ",tb1.J101501 As tb1_J101501"
        strSQL += ",tb1.J101601 As tb1_J101601"
        ' This is the c = 7 column for r = 1. Like every c = 7 column in all four tables, it goes
        ' through Decimal.Parse when written, so it has to hold a value that parses as a decimal
        ' in every returned row.
        strSQL += ",tb1.J101701 As tb1_J101701"
        strSQL += ",tb1.J101801 As tb1_J101801"
        strSQL += ",tb1.J101901 As tb1_J101901"
        ' Row r = 2 begins here. Its ten columns, J101002 through J101902, become header labels
        ' J1020 through J1029 in the same order.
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
        ' J101909, label J1099, is the last tb1 column. In each CSV line the eight J15xx summary
        ' values sit between this column and the first tb2 column, because they come from Refer2
        ' rather than from this query.
        strSQL += ",tb1.J101909 As tb1_J101909"
        ' tb2 uses the same 9 by 10 layout as tb1 with the prefix J201, giving 90 columns mapped
        ' to labels J2010 through J2099. For example, tb2_J201703 becomes J2037 and is written
        ' with four decimal places because c = 7.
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
        ' J201909 closes tb2 as label J2099. In each CSV line the eight J25xx summary values
        ' follow it before tb3 begins.
        strSQL += ",tb2.J201909 As tb2_J201909"
        ' tb3 uses the prefix J301 but has no c = 6 column, so each r has nine columns (c = 0 to 5
        ' and 7 to 9) and the table contributes 81. The header labels skip J3 + r + 6 in step,
        ' which keeps positions aligned.
        strSQL += ",tb3.J301001 As tb3_J301001"
        strSQL += ",tb3.J301101 As tb3_J301101"
        strSQL += ",tb3.J301201 As tb3_J301201"
        strSQL += ",tb3.J301301 As tb3_J301301"
        strSQL += ",tb3.J301401 As tb3_J301401"
        strSQL += ",tb3.J301501 As tb3_J301501"
        ' J301701 directly follows J301501, and the header likewise jumps from J3015 to J3017.
        ' Adding a c = 6 column here would also require a header label and a row field at the same
        ' position.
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
        ' J301909 closes tb3 as label J3099. In the CSV it is followed by the seven J35xx summary
        ' values.
        strSQL += ",tb3.J301909 As tb3_J301909"
        ' tb4 mirrors tb3: prefix J401, no c = 6 column, 81 columns, mapped to labels J4010
        ' through J4099 with no label ending in 6.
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
        ' J401909, label J4099, is the last selected column. In each line only the seven J45xx
        ' Refer2 values follow it.
        strSQL += ",tb4.J401909 As tb4_J401909"
        ' tb1 drives the query, and every other table is attached to it by inner join.
        strSQL += " from JISYFINP1 As tb1 "
        ' Rows are matched on HCD, NENDO and TCD.
        strSQL += " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' Because these are inner joins, a key set that is absent from any of tb2, tb3 or tb4
        ' drops out entirely, and no line is written for it, not even a partly filled one. A key
        ' set that occurs more than once in a table multiplies the resulting lines.
        strSQL += " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' tb4 is joined with the same three-column condition as tb2 and tb3, so all four tables
        ' must agree on HCD, NENDO and TCD.
        strSQL += " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' The query has no filter, so every joined key set is exported. Lines come out ordered by
        ' year and then insurer code. TCD is not part of the ordering, so lines that share NENDO
        ' and HCD but differ in TCD appear in whatever order the database returns them.
        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        ' Set before any work is done. The only assignment of True is the last statement, which is
        ' reached only after the Finally block completes without a pending exception.
        JY07036F1CV = False
        ' Code page 932 is the Japanese Shift_JIS code page. The Japanese header labels and all
        ' data lines are encoded with it.
        Dim W_ENCODE As System.Text.Encoding = Encoding.GetEncoding(932)
        ' The False argument truncates an existing file instead of appending to it. This call
        ' comes before the Try, so a failure to open pPATH propagates unchanged: it gets no
        ' function-name prefix from the Catch, and the Finally cleanup does not run.
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH, False, W_ENCODE)
        ' Set right after the open succeeds, so any exception from this point on leaves the
        ' Finally block responsible for closing the file.
        W_OPEN = True
        ' Everything from the header write to the normal close runs under this Try. The Catch
        ' rewraps errors, and the Finally always closes the writer, removes an output with no data
        ' rows and disposes the reader.
        Try
            strBuf = ""

            ' Header labels are each wrapped in double quotes. The first three are fiscal year,
            ' insurer number and insurer name, matching the first three row fields in order.
            strBuf = strBuf & """年度"""
            strBuf = strBuf & ",""保険者番号"""
            strBuf = strBuf & ",""保険者名"""
            ' J0151 is the fourth field. In each row it comes from JISY08F32B through Refer2, not
            ' from the joined tables.
            strBuf = strBuf & ",""J0151"""
            ' Labels J1010 through J1099 match the 90 tb1 columns in selection order. Every label
            ' added here needs a row field at the same position, because only position pairs them.
            ' The header has 376 labels in all, and each row has 376 fields.
            strBuf = strBuf & ",""J1010"""
            strBuf = strBuf & ",""J1011"""
            strBuf = strBuf & ",""J1012"""
            strBuf = strBuf & ",""J1013"""
            strBuf = strBuf & ",""J1014"""
            strBuf = strBuf & ",""J1015"""
            strBuf = strBuf & ",""J1016"""
            ' J1017 is the first of the four-decimal (c = 7) columns. The same slot recurs every
            ' ten labels: J1027, J1037 and so on up to J1097.
            strBuf = strBuf & ",""J1017"""
            strBuf = strBuf & ",""J1018"""
            strBuf = strBuf & ",""J1019"""
            ' From J1020 the ten-label pattern restarts for r = 2: J1020 is written as quoted
            ' text, and J1027 as a four-decimal value.
            strBuf = strBuf & ",""J1020"""
            strBuf = strBuf & ",""J1021"""
            strBuf = strBuf & ",""J1022"""
            strBuf = strBuf & ",""J1023"""
            strBuf = strBuf & ",""J1024"""
            strBuf = strBuf & ",""J1025"""
            strBuf = strBuf & ",""J1026"""
            strBuf = strBuf & ",""J1027"""
            strBuf = strBuf & ",""J1028"""
            strBuf = strBuf & ",""J1029"""
            strBuf = strBuf & ",""J1030"""
            strBuf = strBuf & ",""J1031"""
            strBuf = strBuf & ",""J1032"""
            strBuf = strBuf & ",""J1033"""
            strBuf = strBuf & ",""J1034"""
            strBuf = strBuf & ",""J1035"""
            strBuf = strBuf & ",""J1036"""
            strBuf = strBuf & ",""J1037"""
            strBuf = strBuf & ",""J1038"""
            strBuf = strBuf & ",""J1039"""
            strBuf = strBuf & ",""J1040"""
            strBuf = strBuf & ",""J1041"""
            strBuf = strBuf & ",""J1042"""
            strBuf = strBuf & ",""J1043"""
            strBuf = strBuf & ",""J1044"""
            strBuf = strBuf & ",""J1045"""
            strBuf = strBuf & ",""J1046"""
            strBuf = strBuf & ",""J1047"""
            strBuf = strBuf & ",""J1048"""
            strBuf = strBuf & ",""J1049"""
            strBuf = strBuf & ",""J1050"""
            strBuf = strBuf & ",""J1051"""
            strBuf = strBuf & ",""J1052"""
            strBuf = strBuf & ",""J1053"""
            strBuf = strBuf & ",""J1054"""
            strBuf = strBuf & ",""J1055"""
            strBuf = strBuf & ",""J1056"""
            strBuf = strBuf & ",""J1057"""
            strBuf = strBuf & ",""J1058"""
            strBuf = strBuf & ",""J1059"""
            strBuf = strBuf & ",""J1060"""
            strBuf = strBuf & ",""J1061"""
            strBuf = strBuf & ",""J1062"""
            strBuf = strBuf & ",""J1063"""
            strBuf = strBuf & ",""J1064"""
            strBuf = strBuf & ",""J1065"""
            strBuf = strBuf & ",""J1066"""
            strBuf = strBuf & ",""J1067"""
            strBuf = strBuf & ",""J1068"""
            strBuf = strBuf & ",""J1069"""
            strBuf = strBuf & ",""J1070"""
            strBuf = strBuf & ",""J1071"""
            strBuf = strBuf & ",""J1072"""
            strBuf = strBuf & ",""J1073"""
            strBuf = strBuf & ",""J1074"""
            strBuf = strBuf & ",""J1075"""
            strBuf = strBuf & ",""J1076"""
            strBuf = strBuf & ",""J1077"""
            strBuf = strBuf & ",""J1078"""
            strBuf = strBuf & ",""J1079"""
            strBuf = strBuf & ",""J1080"""
            strBuf = strBuf & ",""J1081"""
            strBuf = strBuf & ",""J1082"""
            strBuf = strBuf & ",""J1083"""
            strBuf = strBuf & ",""J1084"""
            strBuf = strBuf & ",""J1085"""
            strBuf = strBuf & ",""J1086"""
            strBuf = strBuf & ",""J1087"""
            strBuf = strBuf & ",""J1088"""
            strBuf = strBuf & ",""J1089"""
            strBuf = strBuf & ",""J1090"""
            strBuf = strBuf & ",""J1091"""
            strBuf = strBuf & ",""J1092"""
            strBuf = strBuf & ",""J1093"""
            strBuf = strBuf & ",""J1094"""
            strBuf = strBuf & ",""J1095"""
            strBuf = strBuf & ",""J1096"""
            strBuf = strBuf & ",""J1097"""
            strBuf = strBuf & ",""J1098"""
            ' J1099 is the last tb1 label and comes from tb1_J101909.
            strBuf = strBuf & ",""J1099"""
            ' Eight summary labels, J1501 through J1509 without J1507, follow the tb1 block. Each
            ' row fills them with separate Refer2 lookups against JISY08F32B, in the same order.
            strBuf = strBuf & ",""J1501"""
            strBuf = strBuf & ",""J1502"""
            strBuf = strBuf & ",""J1503"""
            strBuf = strBuf & ",""J1504"""
            strBuf = strBuf & ",""J1505"""
            strBuf = strBuf & ",""J1506"""
            strBuf = strBuf & ",""J1508"""
            strBuf = strBuf & ",""J1509"""
            ' J2010 through J2099 correspond to the 90 tb2 columns by the same rule: label J2 + r
            ' + c comes from tb2_J201 + c + 0 + r.
            strBuf = strBuf & ",""J2010"""
            strBuf = strBuf & ",""J2011"""
            strBuf = strBuf & ",""J2012"""
            strBuf = strBuf & ",""J2013"""
            strBuf = strBuf & ",""J2014"""
            strBuf = strBuf & ",""J2015"""
            strBuf = strBuf & ",""J2016"""
            strBuf = strBuf & ",""J2017"""
            strBuf = strBuf & ",""J2018"""
            strBuf = strBuf & ",""J2019"""
            strBuf = strBuf & ",""J2020"""
            strBuf = strBuf & ",""J2021"""
            strBuf = strBuf & ",""J2022"""
            strBuf = strBuf & ",""J2023"""
            strBuf = strBuf & ",""J2024"""
            strBuf = strBuf & ",""J2025"""
            strBuf = strBuf & ",""J2026"""
            strBuf = strBuf & ",""J2027"""
            strBuf = strBuf & ",""J2028"""
            strBuf = strBuf & ",""J2029"""
            strBuf = strBuf & ",""J2030"""
            strBuf = strBuf & ",""J2031"""
            strBuf = strBuf & ",""J2032"""
            strBuf = strBuf & ",""J2033"""
            strBuf = strBuf & ",""J2034"""
            strBuf = strBuf & ",""J2035"""
            strBuf = strBuf & ",""J2036"""
            strBuf = strBuf & ",""J2037"""
            strBuf = strBuf & ",""J2038"""
            strBuf = strBuf & ",""J2039"""
            strBuf = strBuf & ",""J2040"""
            strBuf = strBuf & ",""J2041"""
            strBuf = strBuf & ",""J2042"""
            strBuf = strBuf & ",""J2043"""
            strBuf = strBuf & ",""J2044"""
            strBuf = strBuf & ",""J2045"""
            strBuf = strBuf & ",""J2046"""
            strBuf = strBuf & ",""J2047"""
            strBuf = strBuf & ",""J2048"""
            strBuf = strBuf & ",""J2049"""
            strBuf = strBuf & ",""J2050"""
            strBuf = strBuf & ",""J2051"""
            strBuf = strBuf & ",""J2052"""
            strBuf = strBuf & ",""J2053"""
            strBuf = strBuf & ",""J2054"""
            strBuf = strBuf & ",""J2055"""
            strBuf = strBuf & ",""J2056"""
            strBuf = strBuf & ",""J2057"""
            strBuf = strBuf & ",""J2058"""
            strBuf = strBuf & ",""J2059"""
            strBuf = strBuf & ",""J2060"""
            strBuf = strBuf & ",""J2061"""
            strBuf = strBuf & ",""J2062"""
            strBuf = strBuf & ",""J2063"""
            strBuf = strBuf & ",""J2064"""
            strBuf = strBuf & ",""J2065"""
            strBuf = strBuf & ",""J2066"""
            strBuf = strBuf & ",""J2067"""
            strBuf = strBuf & ",""J2068"""
            strBuf = strBuf & ",""J2069"""
            strBuf = strBuf & ",""J2070"""
            strBuf = strBuf & ",""J2071"""
            strBuf = strBuf & ",""J2072"""
            strBuf = strBuf & ",""J2073"""
            strBuf = strBuf & ",""J2074"""
            strBuf = strBuf & ",""J2075"""
            strBuf = strBuf & ",""J2076"""
            strBuf = strBuf & ",""J2077"""
            strBuf = strBuf & ",""J2078"""
            strBuf = strBuf & ",""J2079"""
            strBuf = strBuf & ",""J2080"""
            strBuf = strBuf & ",""J2081"""
            strBuf = strBuf & ",""J2082"""
            strBuf = strBuf & ",""J2083"""
            strBuf = strBuf & ",""J2084"""
            strBuf = strBuf & ",""J2085"""
            strBuf = strBuf & ",""J2086"""
            strBuf = strBuf & ",""J2087"""
            strBuf = strBuf & ",""J2088"""
            strBuf = strBuf & ",""J2089"""
            strBuf = strBuf & ",""J2090"""
            strBuf = strBuf & ",""J2091"""
            strBuf = strBuf & ",""J2092"""
            strBuf = strBuf & ",""J2093"""
            strBuf = strBuf & ",""J2094"""
            strBuf = strBuf & ",""J2095"""
            strBuf = strBuf & ",""J2096"""
            strBuf = strBuf & ",""J2097"""
            strBuf = strBuf & ",""J2098"""
            strBuf = strBuf & ",""J2099"""
            ' tb2's summary labels use the same eight suffixes as tb1's: 01 to 06, 08 and 09.
            strBuf = strBuf & ",""J2501"""
            strBuf = strBuf & ",""J2502"""
            strBuf = strBuf & ",""J2503"""
            strBuf = strBuf & ",""J2504"""
            strBuf = strBuf & ",""J2505"""
            strBuf = strBuf & ",""J2506"""
            strBuf = strBuf & ",""J2508"""
            strBuf = strBuf & ",""J2509"""
            ' The J3 labels skip every label ending in 6 (J3016, J3026 and so on), matching the
            ' absence of a c = 6 column in tb3. That gives nine labels per r and 81 in all.
            strBuf = strBuf & ",""J3010"""
            strBuf = strBuf & ",""J3011"""
            strBuf = strBuf & ",""J3012"""
            strBuf = strBuf & ",""J3013"""
            strBuf = strBuf & ",""J3014"""
            strBuf = strBuf & ",""J3015"""
            ' J3017 comes straight after J3015 and is the four-decimal column for r = 1 in tb3.
            strBuf = strBuf & ",""J3017"""
            strBuf = strBuf & ",""J3018"""
            strBuf = strBuf & ",""J3019"""
            strBuf = strBuf & ",""J3020"""
            strBuf = strBuf & ",""J3021"""
            strBuf = strBuf & ",""J3022"""
            strBuf = strBuf & ",""J3023"""
            strBuf = strBuf & ",""J3024"""
            strBuf = strBuf & ",""J3025"""
            strBuf = strBuf & ",""J3027"""
            strBuf = strBuf & ",""J3028"""
            strBuf = strBuf & ",""J3029"""
            strBuf = strBuf & ",""J3030"""
            strBuf = strBuf & ",""J3031"""
            strBuf = strBuf & ",""J3032"""
            strBuf = strBuf & ",""J3033"""
            strBuf = strBuf & ",""J3034"""
            strBuf = strBuf & ",""J3035"""
            strBuf = strBuf & ",""J3037"""
            strBuf = strBuf & ",""J3038"""
            strBuf = strBuf & ",""J3039"""
            strBuf = strBuf & ",""J3040"""
            strBuf = strBuf & ",""J3041"""
            strBuf = strBuf & ",""J3042"""
            strBuf = strBuf & ",""J3043"""
            strBuf = strBuf & ",""J3044"""
            strBuf = strBuf & ",""J3045"""
            strBuf = strBuf & ",""J3047"""
            strBuf = strBuf & ",""J3048"""
            strBuf = strBuf & ",""J3049"""
            strBuf = strBuf & ",""J3050"""
            strBuf = strBuf & ",""J3051"""
            strBuf = strBuf & ",""J3052"""
            strBuf = strBuf & ",""J3053"""
            strBuf = strBuf & ",""J3054"""
            strBuf = strBuf & ",""J3055"""
            strBuf = strBuf & ",""J3057"""
            strBuf = strBuf & ",""J3058"""
            strBuf = strBuf & ",""J3059"""
            strBuf = strBuf & ",""J3060"""
            strBuf = strBuf & ",""J3061"""
            strBuf = strBuf & ",""J3062"""
            strBuf = strBuf & ",""J3063"""
            strBuf = strBuf & ",""J3064"""
            strBuf = strBuf & ",""J3065"""
            strBuf = strBuf & ",""J3067"""
            strBuf = strBuf & ",""J3068"""
            strBuf = strBuf & ",""J3069"""
            strBuf = strBuf & ",""J3070"""
            strBuf = strBuf & ",""J3071"""
            strBuf = strBuf & ",""J3072"""
            strBuf = strBuf & ",""J3073"""
            strBuf = strBuf & ",""J3074"""
            strBuf = strBuf & ",""J3075"""
            strBuf = strBuf & ",""J3077"""
            strBuf = strBuf & ",""J3078"""
            strBuf = strBuf & ",""J3079"""
            strBuf = strBuf & ",""J3080"""
            strBuf = strBuf & ",""J3081"""
            strBuf = strBuf & ",""J3082"""
            strBuf = strBuf & ",""J3083"""
            strBuf = strBuf & ",""J3084"""
            strBuf = strBuf & ",""J3085"""
            strBuf = strBuf & ",""J3087"""
            strBuf = strBuf & ",""J3088"""
            strBuf = strBuf & ",""J3089"""
            strBuf = strBuf & ",""J3090"""
            strBuf = strBuf & ",""J3091"""
            strBuf = strBuf & ",""J3092"""
            strBuf = strBuf & ",""J3093"""
            strBuf = strBuf & ",""J3094"""
            strBuf = strBuf & ",""J3095"""
            strBuf = strBuf & ",""J3097"""
            strBuf = strBuf & ",""J3098"""
            strBuf = strBuf & ",""J3099"""
            ' tb3 has only seven summary labels, J3501 through J3505 plus J3508 and J3509, with no
            ' J3506. The row code makes exactly these seven Refer2 calls in this order.
            strBuf = strBuf & ",""J3501"""
            strBuf = strBuf & ",""J3502"""
            strBuf = strBuf & ",""J3503"""
            strBuf = strBuf & ",""J3504"""
            strBuf = strBuf & ",""J3505"""
            strBuf = strBuf & ",""J3508"""
            strBuf = strBuf & ",""J3509"""
            ' J4 labels follow the tb3 layout exactly: 81 table labels with none ending in 6, then
            ' seven summary labels.
            strBuf = strBuf & ",""J4010"""
            strBuf = strBuf & ",""J4011"""
            strBuf = strBuf & ",""J4012"""
            strBuf = strBuf & ",""J4013"""
            strBuf = strBuf & ",""J4014"""
            strBuf = strBuf & ",""J4015"""
            strBuf = strBuf & ",""J4017"""
            strBuf = strBuf & ",""J4018"""
            strBuf = strBuf & ",""J4019"""
            strBuf = strBuf & ",""J4020"""
            strBuf = strBuf & ",""J4021"""
            strBuf = strBuf & ",""J4022"""
            strBuf = strBuf & ",""J4023"""
            strBuf = strBuf & ",""J4024"""
            strBuf = strBuf & ",""J4025"""
            strBuf = strBuf & ",""J4027"""
            strBuf = strBuf & ",""J4028"""
            strBuf = strBuf & ",""J4029"""
            strBuf = strBuf & ",""J4030"""
            strBuf = strBuf & ",""J4031"""
            strBuf = strBuf & ",""J4032"""
            strBuf = strBuf & ",""J4033"""
            strBuf = strBuf & ",""J4034"""
            strBuf = strBuf & ",""J4035"""
            strBuf = strBuf & ",""J4037"""
            strBuf = strBuf & ",""J4038"""
            strBuf = strBuf & ",""J4039"""
            strBuf = strBuf & ",""J4040"""
            strBuf = strBuf & ",""J4041"""
            strBuf = strBuf & ",""J4042"""
            strBuf = strBuf & ",""J4043"""
            strBuf = strBuf & ",""J4044"""
            strBuf = strBuf & ",""J4045"""
            strBuf = strBuf & ",""J4047"""
            strBuf = strBuf & ",""J4048"""
            strBuf = strBuf & ",""J4049"""
            strBuf = strBuf & ",""J4050"""
            strBuf = strBuf & ",""J4051"""
            strBuf = strBuf & ",""J4052"""
            strBuf = strBuf & ",""J4053"""
            strBuf = strBuf & ",""J4054"""
            strBuf = strBuf & ",""J4055"""
            strBuf = strBuf & ",""J4057"""
            strBuf = strBuf & ",""J4058"""
            strBuf = strBuf & ",""J4059"""
            strBuf = strBuf & ",""J4060"""
            strBuf = strBuf & ",""J4061"""
            strBuf = strBuf & ",""J4062"""
            strBuf = strBuf & ",""J4063"""
            strBuf = strBuf & ",""J4064"""
            strBuf = strBuf & ",""J4065"""
            strBuf = strBuf & ",""J4067"""
            strBuf = strBuf & ",""J4068"""
            strBuf = strBuf & ",""J4069"""
            strBuf = strBuf & ",""J4070"""
            strBuf = strBuf & ",""J4071"""
            strBuf = strBuf & ",""J4072"""
            strBuf = strBuf & ",""J4073"""
            strBuf = strBuf & ",""J4074"""
            strBuf = strBuf & ",""J4075"""
            strBuf = strBuf & ",""J4077"""
            strBuf = strBuf & ",""J4078"""
            strBuf = strBuf & ",""J4079"""
            strBuf = strBuf & ",""J4080"""
            strBuf = strBuf & ",""J4081"""
            strBuf = strBuf & ",""J4082"""
            strBuf = strBuf & ",""J4083"""
            strBuf = strBuf & ",""J4084"""
            strBuf = strBuf & ",""J4085"""
            strBuf = strBuf & ",""J4087"""
            strBuf = strBuf & ",""J4088"""
            strBuf = strBuf & ",""J4089"""
            strBuf = strBuf & ",""J4090"""
            strBuf = strBuf & ",""J4091"""
            strBuf = strBuf & ",""J4092"""
            strBuf = strBuf & ",""J4093"""
            strBuf = strBuf & ",""J4094"""
            strBuf = strBuf & ",""J4095"""
            strBuf = strBuf & ",""J4097"""
            strBuf = strBuf & ",""J4098"""
            strBuf = strBuf & ",""J4099"""
            ' These are the seven tb4 summary labels, with the same suffixes as tb3's; J4509 is
            ' the last header field.
            strBuf = strBuf & ",""J4501"""
            strBuf = strBuf & ",""J4502"""
            strBuf = strBuf & ",""J4503"""
            strBuf = strBuf & ",""J4504"""
            strBuf = strBuf & ",""J4505"""
            strBuf = strBuf & ",""J4508"""
            strBuf = strBuf & ",""J4509"""
            ' The header is written before the query runs, so a header-only file exists on disk
            ' even when the query returns nothing or fails. The Finally block deletes that file
            ' whenever W_NUM is still zero.
            objStreamWriter.WriteLine(strBuf)

            '検索（SELECT）の実行
            DBcmd = DBJ.ExecuteSql2(strSQL, -1)
            ' When HasRows is false the loop is skipped entirely, W_NUM stays at zero, and the
            ' header-only file is removed in Finally.
            If DBcmd.HasRows = True Then
                ' Each Read advances to the next joined row, and the loop ends when Read returns
                ' False. Each row issues 31 Refer2 calls (J0151 plus 8 + 8 + 7 + 7 summary values)
                ' and 2 Refer calls for the name, all while this reader is still open, so the
                ' lookup count grows linearly with the number of rows.
                Do Until DBcmd.Read = False
                    ' Fields follow the header order: year, insurer code, insurer name, J0151,
                    ' then each table's columns followed by that table's summary values. Table
                    ' columns with c = 0 become quoted text with inner quotes doubled, so He said
                    ' "hi" is written as "He said ""hi"""; a null or empty value gives an empty
                    ' field. Columns with c = 7 are parsed as decimals and cut, not rounded, to
                    ' four places: 12.34567 times 10000 is 123456.7, Fix gives 123456, and 12.3456
                    ' is written. All other columns are appended as the reader returns them.
                    strBuf = ""
                    ' The year is formatted by GetWareki2 with the pattern ggJJ年度 and wrapped in
                    ' double quotes. The insurer code that follows is Val(HCD) formatted as 000,
                    ' so 7 becomes 007 and 1234 stays 1234. The name is looked up through Refer on
                    ' 保険者マスタ by TCD and HCD. If the result is non-empty it is written quoted, with
                    ' inner quotes doubled; otherwise the field is left empty. The same lookup
                    ' runs twice, once for the test and once for the text.
                    strBuf = strBuf & """" & GetWareki2(DBcmd.Item("tb1_NENDO"), "ggJJ年度") & """"
                    'HCD(保険者コード)
                    strBuf = strBuf & "," & Val(DBcmd.Item("tb1_HCD")).ToString("000")
                    strBuf = strBuf & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")), """", """""") & """", "")
                    '実施済報告書(Ｆ)データから
                    'J0151	実施済保険者は何%以上何%未満
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(Refer2("JISY08F32B", "J0151", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD"))) * 100000000D) / 100000000D).ToString("0.00000000")
                    'J1票
                    'J1010
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb1_J101001")), "", If(DBcmd.Item("tb1_J101001") <> "", """" & Replace(DBcmd.Item("tb1_J101001"), """", """""") & """", ""))
                    'J1011
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101101")
                    'J1012
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101201")
                    'J1013
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101301")
                    'J1014
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101401")
                    'J1015
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101501")
                    'J1016
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101601")
                    'J1017
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb1_J101701")) * 10000D) / 10000D).ToString("0.0000")
                    'J1018
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101801")
                    'J1019
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101901")
                    'J1020
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb1_J101002")), "", If(DBcmd.Item("tb1_J101002") <> "", """" & Replace(DBcmd.Item("tb1_J101002"), """", """""") & """", ""))
                    'J1021
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101102")
                    'J1022
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101202")
                    'J1023
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101302")
                    'J1024
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101402")
                    'J1025
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101502")
                    'J1026
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101602")
                    'J1027
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb1_J101702")) * 10000D) / 10000D).ToString("0.0000")
                    'J1028
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101802")
                    'J1029
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101902")
                    'J1030
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb1_J101003")), "", If(DBcmd.Item("tb1_J101003") <> "", """" & Replace(DBcmd.Item("tb1_J101003"), """", """""") & """", ""))
                    'J1031
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101103")
                    'J1032
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101203")
                    'J1033
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101303")
                    'J1034
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101403")
                    'J1035
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101503")
                    'J1036
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101603")
                    'J1037
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb1_J101703")) * 10000D) / 10000D).ToString("0.0000")
                    'J1038
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101803")
                    'J1039
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101903")
                    'J1040
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb1_J101004")), "", If(DBcmd.Item("tb1_J101004") <> "", """" & Replace(DBcmd.Item("tb1_J101004"), """", """""") & """", ""))
                    'J1041
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101104")
                    'J1042
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101204")
                    'J1043
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101304")
                    'J1044
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101404")
                    'J1045
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101504")
                    'J1046
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101604")
                    'J1047
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb1_J101704")) * 10000D) / 10000D).ToString("0.0000")
                    'J1048
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101804")
                    'J1049
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101904")
                    'J1050
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb1_J101005")), "", If(DBcmd.Item("tb1_J101005") <> "", """" & Replace(DBcmd.Item("tb1_J101005"), """", """""") & """", ""))
                    'J1051
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101105")
                    'J1052
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101205")
                    'J1053
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101305")
                    'J1054
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101405")
                    'J1055
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101505")
                    'J1056
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101605")
                    'J1057
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb1_J101705")) * 10000D) / 10000D).ToString("0.0000")
                    'J1058
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101805")
                    'J1059
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101905")
                    'J1060
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb1_J101006")), "", If(DBcmd.Item("tb1_J101006") <> "", """" & Replace(DBcmd.Item("tb1_J101006"), """", """""") & """", ""))
                    'J1061
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101106")
                    'J1062
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101206")
                    'J1063
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101306")
                    'J1064
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101406")
                    'J1065
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101506")
                    'J1066
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101606")
                    'J1067
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb1_J101706")) * 10000D) / 10000D).ToString("0.0000")
                    'J1068
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101806")
                    'J1069
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101906")
                    'J1070
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb1_J101007")), "", If(DBcmd.Item("tb1_J101007") <> "", """" & Replace(DBcmd.Item("tb1_J101007"), """", """""") & """", ""))
                    'J1071
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101107")
                    'J1072
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101207")
                    'J1073
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101307")
                    'J1074
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101407")
                    'J1075
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101507")
                    'J1076
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101607")
                    'J1077
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb1_J101707")) * 10000D) / 10000D).ToString("0.0000")
                    'J1078
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101807")
                    'J1079
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101907")
                    'J1080
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb1_J101008")), "", If(DBcmd.Item("tb1_J101008") <> "", """" & Replace(DBcmd.Item("tb1_J101008"), """", """""") & """", ""))
                    'J1081
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101108")
                    'J1082
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101208")
                    'J1083
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101308")
                    'J1084
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101408")
                    'J1085
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101508")
                    'J1086
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101608")
                    'J1087
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb1_J101708")) * 10000D) / 10000D).ToString("0.0000")
                    'J1088
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101808")
                    'J1089
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101908")
                    'J1090
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb1_J101009")), "", If(DBcmd.Item("tb1_J101009") <> "", """" & Replace(DBcmd.Item("tb1_J101009"), """", """""") & """", ""))
                    'J1091
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101109")
                    'J1092
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101209")
                    'J1093
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101309")
                    'J1094
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101409")
                    'J1095
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101509")
                    'J1096
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101609")
                    'J1097
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb1_J101709")) * 10000D) / 10000D).ToString("0.0000")
                    'J1098
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101809")
                    'J1099
                    strBuf = strBuf & "," & DBcmd.Item("tb1_J101909")
                    'J1501
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J1501", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J1502
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J1502", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J1503
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J1503", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J1504
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J1504", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J1505
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J1505", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J1506
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J1506", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J1508
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J1508", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J1509
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J1509", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J2010
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb2_J201001")), "", If(DBcmd.Item("tb2_J201001") <> "", """" & Replace(DBcmd.Item("tb2_J201001"), """", """""") & """", ""))
                    'J2011
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201101")
                    'J2012
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201201")
                    'J2013
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201301")
                    'J2014
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201401")
                    'J2015
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201501")
                    'J2016
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201601")
                    'J2017
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb2_J201701")) * 10000D) / 10000D).ToString("0.0000")
                    'J2018
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201801")
                    'J2019
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201901")
                    'J2020
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb2_J201002")), "", If(DBcmd.Item("tb2_J201002") <> "", """" & Replace(DBcmd.Item("tb2_J201002"), """", """""") & """", ""))
                    'J2021
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201102")
                    'J2022
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201202")
                    'J2023
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201302")
                    'J2024
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201402")
                    'J2025
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201502")
                    'J2026
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201602")
                    'J2027
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb2_J201702")) * 10000D) / 10000D).ToString("0.0000")
                    'J2028
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201802")
                    'J2029
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201902")
                    'J2030
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb2_J201003")), "", If(DBcmd.Item("tb2_J201003") <> "", """" & Replace(DBcmd.Item("tb2_J201003"), """", """""") & """", ""))
                    'J2031
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201103")
                    'J2032
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201203")
                    'J2033
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201303")
                    'J2034
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201403")
                    'J2035
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201503")
                    'J2036
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201603")
                    'J2037
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb2_J201703")) * 10000D) / 10000D).ToString("0.0000")
                    'J2038
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201803")
                    'J2039
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201903")
                    'J2040
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb2_J201004")), "", If(DBcmd.Item("tb2_J201004") <> "", """" & Replace(DBcmd.Item("tb2_J201004"), """", """""") & """", ""))
                    'J2041
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201104")
                    'J2042
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201204")
                    'J2043
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201304")
                    'J2044
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201404")
                    'J2045
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201504")
                    'J2046
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201604")
                    'J2047
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb2_J201704")) * 10000D) / 10000D).ToString("0.0000")
                    'J2048
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201804")
                    'J2049
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201904")
                    'J2050
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb2_J201005")), "", If(DBcmd.Item("tb2_J201005") <> "", """" & Replace(DBcmd.Item("tb2_J201005"), """", """""") & """", ""))
                    'J2051
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201105")
                    'J2052
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201205")
                    'J2053
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201305")
                    'J2054
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201405")
                    'J2055
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201505")
                    'J2056
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201605")
                    'J2057
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb2_J201705")) * 10000D) / 10000D).ToString("0.0000")
                    'J2058
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201805")
                    'J2059
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201905")
                    'J2060
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb2_J201006")), "", If(DBcmd.Item("tb2_J201006") <> "", """" & Replace(DBcmd.Item("tb2_J201006"), """", """""") & """", ""))
                    'J2061
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201106")
                    'J2062
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201206")
                    'J2063
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201306")
                    'J2064
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201406")
                    'J2065
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201506")
                    'J2066
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201606")
                    'J2067
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb2_J201706")) * 10000D) / 10000D).ToString("0.0000")
                    'J2068
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201806")
                    'J2069
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201906")
                    'J2070
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb2_J201007")), "", If(DBcmd.Item("tb2_J201007") <> "", """" & Replace(DBcmd.Item("tb2_J201007"), """", """""") & """", ""))
                    'J2071
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201107")
                    'J2072
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201207")
                    'J2073
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201307")
                    'J2074
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201407")
                    'J2075
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201507")
                    'J2076
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201607")
                    'J2077
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb2_J201707")) * 10000D) / 10000D).ToString("0.0000")
                    'J2078
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201807")
                    'J2079
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201907")
                    'J2080
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb2_J201008")), "", If(DBcmd.Item("tb2_J201008") <> "", """" & Replace(DBcmd.Item("tb2_J201008"), """", """""") & """", ""))
                    'J2081
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201108")
                    'J2082
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201208")
                    'J2083
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201308")
                    'J2084
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201408")
                    'J2085
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201508")
                    'J2086
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201608")
                    'J2087
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb2_J201708")) * 10000D) / 10000D).ToString("0.0000")
                    'J2088
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201808")
                    'J2089
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201908")
                    'J2090
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb2_J201009")), "", If(DBcmd.Item("tb2_J201009") <> "", """" & Replace(DBcmd.Item("tb2_J201009"), """", """""") & """", ""))
                    'J2091
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201109")
                    'J2092
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201209")
                    'J2093
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201309")
                    'J2094
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201409")
                    'J2095
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201509")
                    'J2096
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201609")
                    'J2097
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb2_J201709")) * 10000D) / 10000D).ToString("0.0000")
                    'J2098
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201809")
                    'J2099
                    strBuf = strBuf & "," & DBcmd.Item("tb2_J201909")
                    'J2501
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J2501", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J2502
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J2502", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J2503
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J2503", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J2504
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J2504", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J2505
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J2505", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J2506
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J2506", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J2508
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J2508", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J2509
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J2509", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))

                    'J3票
                    'J3010
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb3_J301001")), "", If(DBcmd.Item("tb3_J301001") <> "", """" & Replace(DBcmd.Item("tb3_J301001"), """", """""") & """", ""))
                    'J3011
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301101")
                    'J3012
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301201")
                    'J3013
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301301")
                    'J3014
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301401")
                    'J3015
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301501")
                    'J3017
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb3_J301701")) * 10000D) / 10000D).ToString("0.0000")
                    'J3018
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301801")
                    'J3019
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301901")
                    'J3020
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb3_J301002")), "", If(DBcmd.Item("tb3_J301002") <> "", """" & Replace(DBcmd.Item("tb3_J301002"), """", """""") & """", ""))
                    'J3021
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301102")
                    'J3022
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301202")
                    'J3023
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301302")
                    'J3024
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301402")
                    'J3025
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301502")
                    'J3027
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb3_J301702")) * 10000D) / 10000D).ToString("0.0000")
                    'J3028
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301802")
                    'J3029
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301902")
                    'J3030
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb3_J301003")), "", If(DBcmd.Item("tb3_J301003") <> "", """" & Replace(DBcmd.Item("tb3_J301003"), """", """""") & """", ""))
                    'J3031
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301103")
                    'J3032
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301203")
                    'J3033
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301303")
                    'J3034
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301403")
                    'J3035
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301503")
                    'J3037
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb3_J301703")) * 10000D) / 10000D).ToString("0.0000")
                    'J3038
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301803")
                    'J3039
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301903")
                    'J3040
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb3_J301004")), "", If(DBcmd.Item("tb3_J301004") <> "", """" & Replace(DBcmd.Item("tb3_J301004"), """", """""") & """", ""))
                    'J3041
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301104")
                    'J3042
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301204")
                    'J3043
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301304")
                    'J3044
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301404")
                    'J3045
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301504")
                    'J3047
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb3_J301704")) * 10000D) / 10000D).ToString("0.0000")
                    'J3048
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301804")
                    'J3049
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301904")
                    'J3050
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb3_J301005")), "", If(DBcmd.Item("tb3_J301005") <> "", """" & Replace(DBcmd.Item("tb3_J301005"), """", """""") & """", ""))
                    'J3051
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301105")
                    'J3052
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301205")
                    'J3053
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301305")
                    'J3054
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301405")
                    'J3055
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301505")
                    'J3057
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb3_J301705")) * 10000D) / 10000D).ToString("0.0000")
                    'J3058
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301805")
                    'J3059
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301905")
                    'J3060
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb3_J301006")), "", If(DBcmd.Item("tb3_J301006") <> "", """" & Replace(DBcmd.Item("tb3_J301006"), """", """""") & """", ""))
                    'J3061
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301106")
                    'J3062
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301206")
                    'J3063
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301306")
                    'J3064
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301406")
                    'J3065
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301506")
                    'J3067
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb3_J301706")) * 10000D) / 10000D).ToString("0.0000")
                    'J3068
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301806")
                    'J3069
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301906")
                    'J3070
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb3_J301007")), "", If(DBcmd.Item("tb3_J301007") <> "", """" & Replace(DBcmd.Item("tb3_J301007"), """", """""") & """", ""))
                    'J3071
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301107")
                    'J3072
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301207")
                    'J3073
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301307")
                    'J3074
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301407")
                    'J3075
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301507")
                    'J3077
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb3_J301707")) * 10000D) / 10000D).ToString("0.0000")
                    'J3078
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301807")
                    'J3079
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301907")
                    'J3080
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb3_J301008")), "", If(DBcmd.Item("tb3_J301008") <> "", """" & Replace(DBcmd.Item("tb3_J301008"), """", """""") & """", ""))
                    'J3081
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301108")
                    'J3082
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301208")
                    'J3083
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301308")
                    'J3084
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301408")
                    'J3085
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301508")
                    'J3087
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb3_J301708")) * 10000D) / 10000D).ToString("0.0000")
                    'J3088
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301808")
                    'J3089
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301908")
                    'J3090
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb3_J301009")), "", If(DBcmd.Item("tb3_J301009") <> "", """" & Replace(DBcmd.Item("tb3_J301009"), """", """""") & """", ""))
                    'J3091
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301109")
                    'J3092
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301209")
                    'J3093
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301309")
                    'J3094
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301409")
                    'J3095
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301509")
                    'J3097
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb3_J301709")) * 10000D) / 10000D).ToString("0.0000")
                    'J3098
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301809")
                    'J3099
                    strBuf = strBuf & "," & DBcmd.Item("tb3_J301909")
                    'J3501
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J3501", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J3502
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J3502", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J3503
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J3503", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J3504
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J3504", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J3505
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J3505", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J3508
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J3508", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J3509
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J3509", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))

                    'J4票
                    'J4010
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb4_J401001")), "", If(DBcmd.Item("tb4_J401001") <> "", """" & Replace(DBcmd.Item("tb4_J401001"), """", """""") & """", ""))
                    'J4011
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401101")
                    'J4012
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401201")
                    'J4013
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401301")
                    'J4014
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401401")
                    'J4015
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401501")
                    'J4017
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb4_J401701")) * 10000D) / 10000D).ToString("0.0000")
                    'J4018
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401801")
                    'J4019
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401901")
                    'J4020
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb4_J401002")), "", If(DBcmd.Item("tb4_J401002") <> "", """" & Replace(DBcmd.Item("tb4_J401002"), """", """""") & """", ""))
                    'J4021
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401102")
                    'J4022
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401202")
                    'J4023
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401302")
                    'J4024
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401402")
                    'J4025
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401502")
                    'J4027
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb4_J401702")) * 10000D) / 10000D).ToString("0.0000")
                    'J4028
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401802")
                    'J4029
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401902")
                    'J4030
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb4_J401003")), "", If(DBcmd.Item("tb4_J401003") <> "", """" & Replace(DBcmd.Item("tb4_J401003"), """", """""") & """", ""))
                    'J4031
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401103")
                    'J4032
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401203")
                    'J4033
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401303")
                    'J4034
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401403")
                    'J4035
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401503")
                    'J4037
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb4_J401703")) * 10000D) / 10000D).ToString("0.0000")
                    'J4038
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401803")
                    'J4039
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401903")
                    'J4040
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb4_J401004")), "", If(DBcmd.Item("tb4_J401004") <> "", """" & Replace(DBcmd.Item("tb4_J401004"), """", """""") & """", ""))
                    'J4041
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401104")
                    'J4042
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401204")
                    'J4043
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401304")
                    'J4044
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401404")
                    'J4045
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401504")
                    'J4047
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb4_J401704")) * 10000D) / 10000D).ToString("0.0000")
                    'J4048
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401804")
                    'J4049
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401904")
                    'J4050
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb4_J401005")), "", If(DBcmd.Item("tb4_J401005") <> "", """" & Replace(DBcmd.Item("tb4_J401005"), """", """""") & """", ""))
                    'J4051
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401105")
                    'J4052
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401205")
                    'J4053
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401305")
                    'J4054
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401405")
                    'J4055
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401505")
                    'J4057
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb4_J401705")) * 10000D) / 10000D).ToString("0.0000")
                    'J4058
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401805")
                    'J4059
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401905")
                    'J4060
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb4_J401006")), "", If(DBcmd.Item("tb4_J401006") <> "", """" & Replace(DBcmd.Item("tb4_J401006"), """", """""") & """", ""))
                    'J4061
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401106")
                    'J4062
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401206")
                    'J4063
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401306")
                    'J4064
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401406")
                    'J4065
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401506")
                    'J4067
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb4_J401706")) * 10000D) / 10000D).ToString("0.0000")
                    'J4068
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401806")
                    'J4069
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401906")
                    'J4070
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb4_J401007")), "", If(DBcmd.Item("tb4_J401007") <> "", """" & Replace(DBcmd.Item("tb4_J401007"), """", """""") & """", ""))
                    'J4071
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401107")
                    'J4072
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401207")
                    'J4073
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401307")
                    'J4074
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401407")
                    'J4075
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401507")
                    'J4077
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb4_J401707")) * 10000D) / 10000D).ToString("0.0000")
                    'J4078
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401807")
                    'J4079
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401907")
                    'J4080
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb4_J401008")), "", If(DBcmd.Item("tb4_J401008") <> "", """" & Replace(DBcmd.Item("tb4_J401008"), """", """""") & """", ""))
                    'J4081
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401108")
                    'J4082
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401208")
                    'J4083
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401308")
                    'J4084
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401408")
                    'J4085
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401508")
                    'J4087
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb4_J401708")) * 10000D) / 10000D).ToString("0.0000")
                    'J4088
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401808")
                    'J4089
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401908")
                    'J4090
                    strBuf = strBuf & "," & If(IsDBNull(DBcmd.Item("tb4_J401009")), "", If(DBcmd.Item("tb4_J401009") <> "", """" & Replace(DBcmd.Item("tb4_J401009"), """", """""") & """", ""))
                    'J4091
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401109")
                    'J4092
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401209")
                    'J4093
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401309")
                    'J4094
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401409")
                    'J4095
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401509")
                    'J4097
                    strBuf = strBuf & "," & (Fix(Decimal.Parse(DBcmd.Item("tb4_J401709")) * 10000D) / 10000D).ToString("0.0000")
                    'J4098
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401809")
                    'J4099
                    strBuf = strBuf & "," & DBcmd.Item("tb4_J401909")
                    'J4501
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J4501", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J4502
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J4502", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J4503
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J4503", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J4504
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J4504", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J4505
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J4505", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J4508
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J4508", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))
                    'J4509
                    strBuf = strBuf & "," & CStr(Refer2("JISY08F32B", "J4509", "NENDO='" & DBcmd.Item("tb1_NENDO") & "' AND " &
                        "TCD" & "=" & DBcmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & DBcmd.Item("tb1_HCD")))

                    ' J0151 was built from Refer2 the same way as the c = 7 columns but cut to
                    ' eight places: 0.123456789 times 100000000 is 12345678.9, Fix gives 12345678,
                    ' and 0.12345678 is written. Fix truncates toward zero, so negative values
                    ' lose digits the same way. Summary values were appended through CStr with no
                    ' formatting. A value that fails Decimal.Parse stops the export through the
                    ' Catch. The finished line passes through CNM_CUT as a whole before it is
                    ' written.
                    objStreamWriter.WriteLine(CNM_CUT(strBuf))
                    ' Incremented only after WriteLine returns, so a line whose write throws is
                    ' not counted.
                    W_NUM = W_NUM + 1
                Loop
            End If
            ' The normal close flushes buffered output before the Finally block inspects the file.
            objStreamWriter.Close()
            ' From here on, the Finally block treats the writer as already closed and will not
            ' close it a second time.
            W_OPEN = False
        Catch ex As Exception
            ' Every exception inside the Try is rethrown with the function name prefixed to its
            ' message and the original kept as InnerException. The Finally block still runs before
            ' the new exception leaves the function.
            Throw New Exception("JY07036F1CV " & ex.Message, ex)
        Finally
            ' W_OPEN is still True here only when an exception skipped the normal close. The close
            ' must come before the delete test, because the file cannot be deleted while this
            ' writer holds it open.
            If W_OPEN = True Then
                ' Closing also flushes whatever lines were written before the failure, so the
                ' partial file that remains on disk holds every counted line.
                objStreamWriter.Close()
            End If
            ' VB's And evaluates both sides, so File.Exists is called even when rows were written.
            ' Zero rows means the file holds only the header, and it is removed; this also covers
            ' a query that failed before any row was written.
            If W_NUM = 0 And
                System.IO.File.Exists(pPATH) = True Then
                ' After this, pPATH no longer exists for a run that exported no data rows.
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates the data lines written across calls. If an exception occurred
                ' after some lines were written, the partial file is kept and those lines are
                ' still added here, even though the exception then propagates to the caller.
                JISCNT = JISCNT + W_NUM
            End If
            ' DBcmd is still Nothing when the failure happened before ExecuteSql2 returned, and in
            ' that case there is nothing to release.
            If Not (DBcmd Is Nothing) Then
                ' The reader is disposed on both the normal path and the exception path, after the
                ' file has been closed and checked.
                DBcmd.Dispose()
            End If
        End Try
        ' Reached only after the Finally block completes with no pending exception. At that point
        ' the file has been written (or removed because it had no data rows), JISCNT has been
        ' updated, and the reader has been released.
        JY07036F1CV = True
    End Function

End Class
