' Exports one combined CSV line for each matching record of four related tables, JISYFINP1 to
' JISYFINP4, and fills extra columns from lookups in 保険者マスタ and JISY08F22C. The single method
' builds a SELECT string, opens a StreamWriter and writes a fixed header. It then runs the query
' through DBJ.ExecuteSql2 and turns each reader row into one line by string concatenation.
' GetWareki2, Refer, Refer2 and CNM_CUT are called unqualified and handle the year formatting, the
' single-value lookups and the final step applied to each data line. The header, the SELECT list
' and the row builder are three hand-written sequences that must stay aligned by position. The
' class-level counter JISCNT is the only state that outlives the call, and the Finally block
' decides whether it grows or the file is removed.
Option Strict Off
Partial Public Class FPDCLASSjcsv

    ' 20200618 csvファイル作成処理

    Public Function JY07022F1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Writes the whole joined result of JISYFINP1 to JISYFINP4 to pPATH as a Shift-JIS CSV
        ' file. The file gets one header line plus one line per joined row, and the number of data
        ' rows is added to JISCNT. An existing file is overwritten, and the file is deleted again
        ' when no data row was written. The function either returns True or throws.
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        ' The statement is built from constant text only; no argument or caller value is placed
        ' into it, and it reaches DBJ.ExecuteSql2 as one finished string.
        Dim SQLSTR As String = ""
        ' Holds one output line at a time. It is rebuilt from empty for every reader row and
        ' passed on only once all 376 fields have been appended.
        Dim POT As String = ""
        ' True only while sw is open and not yet closed by the Try body.
        Dim fs As Boolean = False
        ' Counts data rows written, header excluded. The count decides whether the file is deleted
        ' and how much is added to JISCNT.
        Dim CNT As Integer = 0

        ' ****************** <<SQL文の編集>> ******************
        SQLSTR = "SELECT "
        ' Every column carries a tb1_, tb2_, tb3_ or tb4_ alias, and the reader is indexed by
        ' these alias names below. Renaming an alias here without the matching RS(...) call makes
        ' that reader lookup throw. tb1_TCD serves only as a lookup key and is never written as a
        ' column.
        SQLSTR &= " tb1.TCD As tb1_TCD"
        ' tb1_NENDO feeds the formatted first column and also, unformatted, the quoted NENDO
        ' filter of every JISY08F22C lookup.
        SQLSTR &= ",tb1.NENDO As tb1_NENDO"
        ' The raw HCD goes into every Refer and Refer2 filter, while the CSV shows only its
        ' Val-padded form. The lookups therefore match on the stored value, not on the printed
        ' one.
        SQLSTR &= ",tb1.HCD As tb1_HCD"
        ' From here each tb1 column is J101, then a field digit, then a two-digit group number.
        ' J101001 is therefore field 0 of group 01. The list runs fields 0 to 9 of group 01, then
        ' of group 02, and so on to 09, which is exactly the order in which the row builder reads
        ' them.
        SQLSTR &= ",tb1.J101001 As tb1_J101001"
        ' J101101 is field 1 of group 01. With field 0 above it, it opens the ten columns that the
        ' header names J1010 to J1019.
        SQLSTR &= ",tb1.J101101 As tb1_J101101"
        SQLSTR &= ",tb1.J101201 As tb1_J101201"
        SQLSTR &= ",tb1.J101301 As tb1_J101301"
        SQLSTR &= ",tb1.J101401 As tb1_J101401"
        SQLSTR &= ",tb1.J101501 As tb1_J101501"
        SQLSTR &= ",tb1.J101601 As tb1_J101601"
        ' Field 7 of every group, starting with this J101701, is parsed by Decimal.Parse in the
        ' row builder. Its string form must therefore read as a number, or the export stops.
        SQLSTR &= ",tb1.J101701 As tb1_J101701"
        SQLSTR &= ",tb1.J101801 As tb1_J101801"
        SQLSTR &= ",tb1.J101901 As tb1_J101901"
        ' Group 02 starts here with the same ten fields in the same order. Each group adds exactly
        ' ten columns, so group g starts at tb1 J column (g-1)*10+1; group 02 is the 11th.
        SQLSTR &= ",tb1.J101002 As tb1_J101002"
        ' The SELECT puts the field digit before the group, while the header puts the group first.
        ' This J101102 therefore lines up with header J1021, the 12th tb1 value in the row.
        SQLSTR &= ",tb1.J101102 As tb1_J101102"
        SQLSTR &= ",tb1.J101202 As tb1_J101202"
        SQLSTR &= ",tb1.J101302 As tb1_J101302"
        SQLSTR &= ",tb1.J101402 As tb1_J101402"
        SQLSTR &= ",tb1.J101502 As tb1_J101502"
        SQLSTR &= ",tb1.J101602 As tb1_J101602"
        SQLSTR &= ",tb1.J101702 As tb1_J101702"
        SQLSTR &= ",tb1.J101802 As tb1_J101802"
        SQLSTR &= ",tb1.J101902 As tb1_J101902"
        SQLSTR &= ",tb1.J101003 As tb1_J101003"
        SQLSTR &= ",tb1.J101103 As tb1_J101103"
        SQLSTR &= ",tb1.J101203 As tb1_J101203"
        SQLSTR &= ",tb1.J101303 As tb1_J101303"
        SQLSTR &= ",tb1.J101403 As tb1_J101403"
        SQLSTR &= ",tb1.J101503 As tb1_J101503"
        SQLSTR &= ",tb1.J101603 As tb1_J101603"
        SQLSTR &= ",tb1.J101703 As tb1_J101703"
        SQLSTR &= ",tb1.J101803 As tb1_J101803"
        SQLSTR &= ",tb1.J101903 As tb1_J101903"
        SQLSTR &= ",tb1.J101004 As tb1_J101004"
        SQLSTR &= ",tb1.J101104 As tb1_J101104"
        SQLSTR &= ",tb1.J101204 As tb1_J101204"
        SQLSTR &= ",tb1.J101304 As tb1_J101304"
        SQLSTR &= ",tb1.J101404 As tb1_J101404"
        SQLSTR &= ",tb1.J101504 As tb1_J101504"
        SQLSTR &= ",tb1.J101604 As tb1_J101604"
        SQLSTR &= ",tb1.J101704 As tb1_J101704"
        SQLSTR &= ",tb1.J101804 As tb1_J101804"
        SQLSTR &= ",tb1.J101904 As tb1_J101904"
        SQLSTR &= ",tb1.J101005 As tb1_J101005"
        SQLSTR &= ",tb1.J101105 As tb1_J101105"
        SQLSTR &= ",tb1.J101205 As tb1_J101205"
        SQLSTR &= ",tb1.J101305 As tb1_J101305"
        SQLSTR &= ",tb1.J101405 As tb1_J101405"
        SQLSTR &= ",tb1.J101505 As tb1_J101505"
        SQLSTR &= ",tb1.J101605 As tb1_J101605"
        SQLSTR &= ",tb1.J101705 As tb1_J101705"
        SQLSTR &= ",tb1.J101805 As tb1_J101805"
        SQLSTR &= ",tb1.J101905 As tb1_J101905"
        SQLSTR &= ",tb1.J101006 As tb1_J101006"
        SQLSTR &= ",tb1.J101106 As tb1_J101106"
        SQLSTR &= ",tb1.J101206 As tb1_J101206"
        SQLSTR &= ",tb1.J101306 As tb1_J101306"
        SQLSTR &= ",tb1.J101406 As tb1_J101406"
        SQLSTR &= ",tb1.J101506 As tb1_J101506"
        SQLSTR &= ",tb1.J101606 As tb1_J101606"
        SQLSTR &= ",tb1.J101706 As tb1_J101706"
        SQLSTR &= ",tb1.J101806 As tb1_J101806"
        SQLSTR &= ",tb1.J101906 As tb1_J101906"
        ' Group 07 begins at the 61st tb1 J column, because each of the six groups before it adds
        ' ten.
        SQLSTR &= ",tb1.J101007 As tb1_J101007"
        SQLSTR &= ",tb1.J101107 As tb1_J101107"
        SQLSTR &= ",tb1.J101207 As tb1_J101207"
        SQLSTR &= ",tb1.J101307 As tb1_J101307"
        SQLSTR &= ",tb1.J101407 As tb1_J101407"
        SQLSTR &= ",tb1.J101507 As tb1_J101507"
        SQLSTR &= ",tb1.J101607 As tb1_J101607"
        SQLSTR &= ",tb1.J101707 As tb1_J101707"
        SQLSTR &= ",tb1.J101807 As tb1_J101807"
        SQLSTR &= ",tb1.J101907 As tb1_J101907"
        SQLSTR &= ",tb1.J101008 As tb1_J101008"
        SQLSTR &= ",tb1.J101108 As tb1_J101108"
        SQLSTR &= ",tb1.J101208 As tb1_J101208"
        SQLSTR &= ",tb1.J101308 As tb1_J101308"
        SQLSTR &= ",tb1.J101408 As tb1_J101408"
        SQLSTR &= ",tb1.J101508 As tb1_J101508"
        SQLSTR &= ",tb1.J101608 As tb1_J101608"
        SQLSTR &= ",tb1.J101708 As tb1_J101708"
        SQLSTR &= ",tb1.J101808 As tb1_J101808"
        SQLSTR &= ",tb1.J101908 As tb1_J101908"
        SQLSTR &= ",tb1.J101009 As tb1_J101009"
        SQLSTR &= ",tb1.J101109 As tb1_J101109"
        SQLSTR &= ",tb1.J101209 As tb1_J101209"
        SQLSTR &= ",tb1.J101309 As tb1_J101309"
        SQLSTR &= ",tb1.J101409 As tb1_J101409"
        SQLSTR &= ",tb1.J101509 As tb1_J101509"
        SQLSTR &= ",tb1.J101609 As tb1_J101609"
        SQLSTR &= ",tb1.J101709 As tb1_J101709"
        SQLSTR &= ",tb1.J101809 As tb1_J101809"
        SQLSTR &= ",tb1.J101909 As tb1_J101909"
        ' tb2 repeats tb1's layout with J201 in place of J101: ten fields per group and groups 01
        ' to 09. Its values are read back under the tb2_ prefix in the same order.
        SQLSTR &= ",tb2.J201001 As tb2_J201001"
        SQLSTR &= ",tb2.J201101 As tb2_J201101"
        SQLSTR &= ",tb2.J201201 As tb2_J201201"
        SQLSTR &= ",tb2.J201301 As tb2_J201301"
        SQLSTR &= ",tb2.J201401 As tb2_J201401"
        SQLSTR &= ",tb2.J201501 As tb2_J201501"
        SQLSTR &= ",tb2.J201601 As tb2_J201601"
        SQLSTR &= ",tb2.J201701 As tb2_J201701"
        SQLSTR &= ",tb2.J201801 As tb2_J201801"
        SQLSTR &= ",tb2.J201901 As tb2_J201901"
        SQLSTR &= ",tb2.J201002 As tb2_J201002"
        SQLSTR &= ",tb2.J201102 As tb2_J201102"
        SQLSTR &= ",tb2.J201202 As tb2_J201202"
        SQLSTR &= ",tb2.J201302 As tb2_J201302"
        SQLSTR &= ",tb2.J201402 As tb2_J201402"
        SQLSTR &= ",tb2.J201502 As tb2_J201502"
        SQLSTR &= ",tb2.J201602 As tb2_J201602"
        SQLSTR &= ",tb2.J201702 As tb2_J201702"
        SQLSTR &= ",tb2.J201802 As tb2_J201802"
        SQLSTR &= ",tb2.J201902 As tb2_J201902"
        SQLSTR &= ",tb2.J201003 As tb2_J201003"
        SQLSTR &= ",tb2.J201103 As tb2_J201103"
        SQLSTR &= ",tb2.J201203 As tb2_J201203"
        SQLSTR &= ",tb2.J201303 As tb2_J201303"
        SQLSTR &= ",tb2.J201403 As tb2_J201403"
        SQLSTR &= ",tb2.J201503 As tb2_J201503"
        SQLSTR &= ",tb2.J201603 As tb2_J201603"
        SQLSTR &= ",tb2.J201703 As tb2_J201703"
        SQLSTR &= ",tb2.J201803 As tb2_J201803"
        SQLSTR &= ",tb2.J201903 As tb2_J201903"
        SQLSTR &= ",tb2.J201004 As tb2_J201004"
        SQLSTR &= ",tb2.J201104 As tb2_J201104"
        SQLSTR &= ",tb2.J201204 As tb2_J201204"
        SQLSTR &= ",tb2.J201304 As tb2_J201304"
        SQLSTR &= ",tb2.J201404 As tb2_J201404"
        SQLSTR &= ",tb2.J201504 As tb2_J201504"
        SQLSTR &= ",tb2.J201604 As tb2_J201604"
        SQLSTR &= ",tb2.J201704 As tb2_J201704"
        SQLSTR &= ",tb2.J201804 As tb2_J201804"
        SQLSTR &= ",tb2.J201904 As tb2_J201904"
        SQLSTR &= ",tb2.J201005 As tb2_J201005"
        SQLSTR &= ",tb2.J201105 As tb2_J201105"
        SQLSTR &= ",tb2.J201205 As tb2_J201205"
        SQLSTR &= ",tb2.J201305 As tb2_J201305"
        SQLSTR &= ",tb2.J201405 As tb2_J201405"
        SQLSTR &= ",tb2.J201505 As tb2_J201505"
        SQLSTR &= ",tb2.J201605 As tb2_J201605"
        SQLSTR &= ",tb2.J201705 As tb2_J201705"
        SQLSTR &= ",tb2.J201805 As tb2_J201805"
        SQLSTR &= ",tb2.J201905 As tb2_J201905"
        SQLSTR &= ",tb2.J201006 As tb2_J201006"
        SQLSTR &= ",tb2.J201106 As tb2_J201106"
        SQLSTR &= ",tb2.J201206 As tb2_J201206"
        SQLSTR &= ",tb2.J201306 As tb2_J201306"
        SQLSTR &= ",tb2.J201406 As tb2_J201406"
        SQLSTR &= ",tb2.J201506 As tb2_J201506"
        SQLSTR &= ",tb2.J201606 As tb2_J201606"
        SQLSTR &= ",tb2.J201706 As tb2_J201706"
        SQLSTR &= ",tb2.J201806 As tb2_J201806"
        SQLSTR &= ",tb2.J201906 As tb2_J201906"
        SQLSTR &= ",tb2.J201007 As tb2_J201007"
        SQLSTR &= ",tb2.J201107 As tb2_J201107"
        SQLSTR &= ",tb2.J201207 As tb2_J201207"
        SQLSTR &= ",tb2.J201307 As tb2_J201307"
        SQLSTR &= ",tb2.J201407 As tb2_J201407"
        SQLSTR &= ",tb2.J201507 As tb2_J201507"
        SQLSTR &= ",tb2.J201607 As tb2_J201607"
        SQLSTR &= ",tb2.J201707 As tb2_J201707"
        SQLSTR &= ",tb2.J201807 As tb2_J201807"
        SQLSTR &= ",tb2.J201907 As tb2_J201907"
        SQLSTR &= ",tb2.J201008 As tb2_J201008"
        SQLSTR &= ",tb2.J201108 As tb2_J201108"
        SQLSTR &= ",tb2.J201208 As tb2_J201208"
        SQLSTR &= ",tb2.J201308 As tb2_J201308"
        SQLSTR &= ",tb2.J201408 As tb2_J201408"
        SQLSTR &= ",tb2.J201508 As tb2_J201508"
        SQLSTR &= ",tb2.J201608 As tb2_J201608"
        SQLSTR &= ",tb2.J201708 As tb2_J201708"
        SQLSTR &= ",tb2.J201808 As tb2_J201808"
        SQLSTR &= ",tb2.J201908 As tb2_J201908"
        SQLSTR &= ",tb2.J201009 As tb2_J201009"
        SQLSTR &= ",tb2.J201109 As tb2_J201109"
        SQLSTR &= ",tb2.J201209 As tb2_J201209"
        SQLSTR &= ",tb2.J201309 As tb2_J201309"
        SQLSTR &= ",tb2.J201409 As tb2_J201409"
        SQLSTR &= ",tb2.J201509 As tb2_J201509"
        SQLSTR &= ",tb2.J201609 As tb2_J201609"
        SQLSTR &= ",tb2.J201709 As tb2_J201709"
        SQLSTR &= ",tb2.J201809 As tb2_J201809"
        SQLSTR &= ",tb2.J201909 As tb2_J201909"
        ' tb3 columns use J301 names and are read back under the tb3_ prefix. Field 0 of each
        ' group is again the text field that the row builder quotes when it is not empty.
        SQLSTR &= ",tb3.J301001 As tb3_J301001"
        SQLSTR &= ",tb3.J301101 As tb3_J301101"
        SQLSTR &= ",tb3.J301201 As tb3_J301201"
        SQLSTR &= ",tb3.J301301 As tb3_J301301"
        SQLSTR &= ",tb3.J301401 As tb3_J301401"
        SQLSTR &= ",tb3.J301501 As tb3_J301501"
        ' tb3 and tb4 have no field 6 in any group, so J301501 is followed by J301701. The header
        ' leaves out J3016, J3026 and so on to match, which gives 9 values per group instead of
        ' 10.
        SQLSTR &= ",tb3.J301701 As tb3_J301701"
        SQLSTR &= ",tb3.J301801 As tb3_J301801"
        SQLSTR &= ",tb3.J301901 As tb3_J301901"
        ' Group 02 of tb3 starts here. Each tb3 group is nine columns, so group g starts at tb3
        ' column (g-1)*9+1; group 03, for example, starts at the 19th.
        SQLSTR &= ",tb3.J301002 As tb3_J301002"
        SQLSTR &= ",tb3.J301102 As tb3_J301102"
        SQLSTR &= ",tb3.J301202 As tb3_J301202"
        SQLSTR &= ",tb3.J301302 As tb3_J301302"
        SQLSTR &= ",tb3.J301402 As tb3_J301402"
        SQLSTR &= ",tb3.J301502 As tb3_J301502"
        SQLSTR &= ",tb3.J301702 As tb3_J301702"
        SQLSTR &= ",tb3.J301802 As tb3_J301802"
        SQLSTR &= ",tb3.J301902 As tb3_J301902"
        SQLSTR &= ",tb3.J301003 As tb3_J301003"
        SQLSTR &= ",tb3.J301103 As tb3_J301103"
        SQLSTR &= ",tb3.J301203 As tb3_J301203"
        SQLSTR &= ",tb3.J301303 As tb3_J301303"
        SQLSTR &= ",tb3.J301403 As tb3_J301403"
        SQLSTR &= ",tb3.J301503 As tb3_J301503"
        SQLSTR &= ",tb3.J301703 As tb3_J301703"
        SQLSTR &= ",tb3.J301803 As tb3_J301803"
        SQLSTR &= ",tb3.J301903 As tb3_J301903"
        SQLSTR &= ",tb3.J301004 As tb3_J301004"
        SQLSTR &= ",tb3.J301104 As tb3_J301104"
        SQLSTR &= ",tb3.J301204 As tb3_J301204"
        SQLSTR &= ",tb3.J301304 As tb3_J301304"
        SQLSTR &= ",tb3.J301404 As tb3_J301404"
        SQLSTR &= ",tb3.J301504 As tb3_J301504"
        ' J301704 is field 7 of group 04. It reaches the CSV under header J3047, the seventh name
        ' of that group, and is printed with four decimals.
        SQLSTR &= ",tb3.J301704 As tb3_J301704"
        SQLSTR &= ",tb3.J301804 As tb3_J301804"
        SQLSTR &= ",tb3.J301904 As tb3_J301904"
        SQLSTR &= ",tb3.J301005 As tb3_J301005"
        SQLSTR &= ",tb3.J301105 As tb3_J301105"
        SQLSTR &= ",tb3.J301205 As tb3_J301205"
        SQLSTR &= ",tb3.J301305 As tb3_J301305"
        SQLSTR &= ",tb3.J301405 As tb3_J301405"
        SQLSTR &= ",tb3.J301505 As tb3_J301505"
        SQLSTR &= ",tb3.J301705 As tb3_J301705"
        SQLSTR &= ",tb3.J301805 As tb3_J301805"
        SQLSTR &= ",tb3.J301905 As tb3_J301905"
        SQLSTR &= ",tb3.J301006 As tb3_J301006"
        SQLSTR &= ",tb3.J301106 As tb3_J301106"
        SQLSTR &= ",tb3.J301206 As tb3_J301206"
        SQLSTR &= ",tb3.J301306 As tb3_J301306"
        SQLSTR &= ",tb3.J301406 As tb3_J301406"
        SQLSTR &= ",tb3.J301506 As tb3_J301506"
        SQLSTR &= ",tb3.J301706 As tb3_J301706"
        SQLSTR &= ",tb3.J301806 As tb3_J301806"
        SQLSTR &= ",tb3.J301906 As tb3_J301906"
        SQLSTR &= ",tb3.J301007 As tb3_J301007"
        SQLSTR &= ",tb3.J301107 As tb3_J301107"
        SQLSTR &= ",tb3.J301207 As tb3_J301207"
        SQLSTR &= ",tb3.J301307 As tb3_J301307"
        SQLSTR &= ",tb3.J301407 As tb3_J301407"
        SQLSTR &= ",tb3.J301507 As tb3_J301507"
        SQLSTR &= ",tb3.J301707 As tb3_J301707"
        SQLSTR &= ",tb3.J301807 As tb3_J301807"
        SQLSTR &= ",tb3.J301907 As tb3_J301907"
        SQLSTR &= ",tb3.J301008 As tb3_J301008"
        SQLSTR &= ",tb3.J301108 As tb3_J301108"
        SQLSTR &= ",tb3.J301208 As tb3_J301208"
        SQLSTR &= ",tb3.J301308 As tb3_J301308"
        SQLSTR &= ",tb3.J301408 As tb3_J301408"
        SQLSTR &= ",tb3.J301508 As tb3_J301508"
        SQLSTR &= ",tb3.J301708 As tb3_J301708"
        SQLSTR &= ",tb3.J301808 As tb3_J301808"
        SQLSTR &= ",tb3.J301908 As tb3_J301908"
        SQLSTR &= ",tb3.J301009 As tb3_J301009"
        SQLSTR &= ",tb3.J301109 As tb3_J301109"
        SQLSTR &= ",tb3.J301209 As tb3_J301209"
        SQLSTR &= ",tb3.J301309 As tb3_J301309"
        SQLSTR &= ",tb3.J301409 As tb3_J301409"
        SQLSTR &= ",tb3.J301509 As tb3_J301509"
        SQLSTR &= ",tb3.J301709 As tb3_J301709"
        SQLSTR &= ",tb3.J301809 As tb3_J301809"
        SQLSTR &= ",tb3.J301909 As tb3_J301909"
        ' tb4 mirrors tb3 exactly, with J401 in place of J301: nine fields per group, groups 01 to
        ' 09, read back under the tb4_ prefix.
        SQLSTR &= ",tb4.J401001 As tb4_J401001"
        SQLSTR &= ",tb4.J401101 As tb4_J401101"
        SQLSTR &= ",tb4.J401201 As tb4_J401201"
        SQLSTR &= ",tb4.J401301 As tb4_J401301"
        SQLSTR &= ",tb4.J401401 As tb4_J401401"
        SQLSTR &= ",tb4.J401501 As tb4_J401501"
        ' J401701 follows J401501 directly, so tb4's SELECT has no field 6 either. This matches
        ' its header names J4015 then J4017.
        SQLSTR &= ",tb4.J401701 As tb4_J401701"
        SQLSTR &= ",tb4.J401801 As tb4_J401801"
        SQLSTR &= ",tb4.J401901 As tb4_J401901"
        SQLSTR &= ",tb4.J401002 As tb4_J401002"
        SQLSTR &= ",tb4.J401102 As tb4_J401102"
        SQLSTR &= ",tb4.J401202 As tb4_J401202"
        SQLSTR &= ",tb4.J401302 As tb4_J401302"
        SQLSTR &= ",tb4.J401402 As tb4_J401402"
        SQLSTR &= ",tb4.J401502 As tb4_J401502"
        SQLSTR &= ",tb4.J401702 As tb4_J401702"
        SQLSTR &= ",tb4.J401802 As tb4_J401802"
        SQLSTR &= ",tb4.J401902 As tb4_J401902"
        SQLSTR &= ",tb4.J401003 As tb4_J401003"
        SQLSTR &= ",tb4.J401103 As tb4_J401103"
        SQLSTR &= ",tb4.J401203 As tb4_J401203"
        SQLSTR &= ",tb4.J401303 As tb4_J401303"
        SQLSTR &= ",tb4.J401403 As tb4_J401403"
        SQLSTR &= ",tb4.J401503 As tb4_J401503"
        SQLSTR &= ",tb4.J401703 As tb4_J401703"
        SQLSTR &= ",tb4.J401803 As tb4_J401803"
        SQLSTR &= ",tb4.J401903 As tb4_J401903"
        SQLSTR &= ",tb4.J401004 As tb4_J401004"
        SQLSTR &= ",tb4.J401104 As tb4_J401104"
        SQLSTR &= ",tb4.J401204 As tb4_J401204"
        SQLSTR &= ",tb4.J401304 As tb4_J401304"
        SQLSTR &= ",tb4.J401404 As tb4_J401404"
        SQLSTR &= ",tb4.J401504 As tb4_J401504"
        SQLSTR &= ",tb4.J401704 As tb4_J401704"
        SQLSTR &= ",tb4.J401804 As tb4_J401804"
        SQLSTR &= ",tb4.J401904 As tb4_J401904"
        SQLSTR &= ",tb4.J401005 As tb4_J401005"
        SQLSTR &= ",tb4.J401105 As tb4_J401105"
        SQLSTR &= ",tb4.J401205 As tb4_J401205"
        SQLSTR &= ",tb4.J401305 As tb4_J401305"
        SQLSTR &= ",tb4.J401405 As tb4_J401405"
        SQLSTR &= ",tb4.J401505 As tb4_J401505"
        SQLSTR &= ",tb4.J401705 As tb4_J401705"
        SQLSTR &= ",tb4.J401805 As tb4_J401805"
        SQLSTR &= ",tb4.J401905 As tb4_J401905"
        SQLSTR &= ",tb4.J401006 As tb4_J401006"
        SQLSTR &= ",tb4.J401106 As tb4_J401106"
        SQLSTR &= ",tb4.J401206 As tb4_J401206"
        SQLSTR &= ",tb4.J401306 As tb4_J401306"
        SQLSTR &= ",tb4.J401406 As tb4_J401406"
        SQLSTR &= ",tb4.J401506 As tb4_J401506"
        SQLSTR &= ",tb4.J401706 As tb4_J401706"
        SQLSTR &= ",tb4.J401806 As tb4_J401806"
        SQLSTR &= ",tb4.J401906 As tb4_J401906"
        SQLSTR &= ",tb4.J401007 As tb4_J401007"
        SQLSTR &= ",tb4.J401107 As tb4_J401107"
        SQLSTR &= ",tb4.J401207 As tb4_J401207"
        SQLSTR &= ",tb4.J401307 As tb4_J401307"
        SQLSTR &= ",tb4.J401407 As tb4_J401407"
        SQLSTR &= ",tb4.J401507 As tb4_J401507"
        SQLSTR &= ",tb4.J401707 As tb4_J401707"
        SQLSTR &= ",tb4.J401807 As tb4_J401807"
        SQLSTR &= ",tb4.J401907 As tb4_J401907"
        SQLSTR &= ",tb4.J401008 As tb4_J401008"
        SQLSTR &= ",tb4.J401108 As tb4_J401108"
        SQLSTR &= ",tb4.J401208 As tb4_J401208"
        SQLSTR &= ",tb4.J401308 As tb4_J401308"
        SQLSTR &= ",tb4.J401408 As tb4_J401408"
        SQLSTR &= ",tb4.J401508 As tb4_J401508"
        SQLSTR &= ",tb4.J401708 As tb4_J401708"
        SQLSTR &= ",tb4.J401808 As tb4_J401808"
        SQLSTR &= ",tb4.J401908 As tb4_J401908"
        SQLSTR &= ",tb4.J401009 As tb4_J401009"
        SQLSTR &= ",tb4.J401109 As tb4_J401109"
        SQLSTR &= ",tb4.J401209 As tb4_J401209"
        SQLSTR &= ",tb4.J401309 As tb4_J401309"
        SQLSTR &= ",tb4.J401409 As tb4_J401409"
        SQLSTR &= ",tb4.J401509 As tb4_J401509"
        SQLSTR &= ",tb4.J401709 As tb4_J401709"
        SQLSTR &= ",tb4.J401809 As tb4_J401809"
        ' J401909 is the last selected column. Every appended item starts with its own comma, so
        ' no trailing comma has to be removed before FROM.
        SQLSTR &= ",tb4.J401909 As tb4_J401909"
        ' Rows are matched on HCD, NENDO and TCD. An HCD absent from any one of the four tables
        ' yields no CSV line at all.
        SQLSTR &= " from JISYFINP1 As tb1 "
        ' Each join matches all three keys. If a table holds two rows for the same HCD, NENDO and
        ' TCD, the join yields one line per combination. Two such rows in tb2 and two in tb3 would
        ' give four CSV lines for one tb1 row.
        SQLSTR &= " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        SQLSTR &= " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' For inner joins, the join order does not change which rows come out. Only the ORDER BY
        ' that follows fixes the output order.
        SQLSTR &= " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Output order is year first, then insurer number, both ascending.
        SQLSTR &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "


        ' ****************** <<SQL文の実行(CSV情報抽出)>> ******************
        JY07022F1CV = False

        ' Code page 932 is Shift-JIS, which the Japanese header text needs. The writer below is
        ' created outside the Try, so a bad path or a locked file throws unwrapped, skips the
        ' delete check and leaves JISCNT unchanged.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        'ファイルが既に存在している場合は、上書きする
        Dim sw As New System.IO.StreamWriter(pPATH, False, enc)
        ' Set just before entering Try. Any exception from the header write onward therefore
        ' reaches Finally with the writer still marked open.
        fs = True

        ' Everything from the header write to the normal close runs inside this Try. A failure at
        ' any of those steps still gets the writer closed and the row count checked in Finally.
        Try

            ' 見出し部の書き込み
            Dim MID As String = ""
            ' The header has 376 fields and must stay in step with the row built below, field for
            ' field. That is 4 leading fields, then 90 + 8 for tb1 and its lookups, 90 + 8 for
            ' tb2, 81 + 7 for tb3, and 81 + 7 for tb4. Adding, dropping or reordering a column on
            ' one side shifts every later column against the other side.
            MID &= """" & "年度" & """"
            ' VB escapes one quote inside a literal by doubling it, so this appends ,"保険者番号".
            ' Every header name is wrapped in quotes, while most data fields are not.
            MID &= ",""保険者番号"""
            ' Like each group's field 0, its data counterpart doubles any embedded quote before
            ' wrapping. A name such as A"B is written as "A""B", the usual CSV escaping.
            MID &= ",""保険者名"""
            ' J0151 is the first JISY08F22C value and the only one of them that is formatted. The
            ' J15, J25, J35 and J45 values later in the row are appended as Refer2 returns them.
            MID &= ",""J0151"""
            ' Header names map to selected columns by moving digits: header J10gk is column
            ' J101k0g, where g is the group (1 to 9) and k is the field (0 to 9). For example,
            ' J1023 is tb1.J101302 and J1099 is tb1.J101909. J20gk, J30gk and J40gk map the same
            ' way to J201k0g, J301k0g and J401k0g.
            MID &= ",""J1010"""
            ' J1017, the eighth name here, labels tb1.J101701, which is the four-decimal field of
            ' group 1. The other nine names of the group label values written as read.
            MID &= ",""J1011"""
            MID &= ",""J1012"""
            MID &= ",""J1013"""
            MID &= ",""J1014"""
            MID &= ",""J1015"""
            MID &= ",""J1016"""
            MID &= ",""J1017"""
            MID &= ",""J1018"""
            MID &= ",""J1019"""
            ' J1020 opens group 2 and corresponds to tb1.J101002, the 15th field of the whole
            ' line: 4 leading fields plus group 1's ten.
            MID &= ",""J1020"""
            MID &= ",""J1021"""
            MID &= ",""J1022"""
            MID &= ",""J1023"""
            MID &= ",""J1024"""
            MID &= ",""J1025"""
            MID &= ",""J1026"""
            MID &= ",""J1027"""
            MID &= ",""J1028"""
            MID &= ",""J1029"""
            MID &= ",""J1030"""
            MID &= ",""J1031"""
            MID &= ",""J1032"""
            MID &= ",""J1033"""
            MID &= ",""J1034"""
            MID &= ",""J1035"""
            MID &= ",""J1036"""
            MID &= ",""J1037"""
            MID &= ",""J1038"""
            MID &= ",""J1039"""
            MID &= ",""J1040"""
            MID &= ",""J1041"""
            MID &= ",""J1042"""
            MID &= ",""J1043"""
            MID &= ",""J1044"""
            MID &= ",""J1045"""
            MID &= ",""J1046"""
            MID &= ",""J1047"""
            MID &= ",""J1048"""
            MID &= ",""J1049"""
            MID &= ",""J1050"""
            MID &= ",""J1051"""
            MID &= ",""J1052"""
            MID &= ",""J1053"""
            MID &= ",""J1054"""
            MID &= ",""J1055"""
            MID &= ",""J1056"""
            MID &= ",""J1057"""
            MID &= ",""J1058"""
            MID &= ",""J1059"""
            MID &= ",""J1060"""
            MID &= ",""J1061"""
            MID &= ",""J1062"""
            MID &= ",""J1063"""
            MID &= ",""J1064"""
            MID &= ",""J1065"""
            MID &= ",""J1066"""
            MID &= ",""J1067"""
            MID &= ",""J1068"""
            MID &= ",""J1069"""
            MID &= ",""J1070"""
            MID &= ",""J1071"""
            MID &= ",""J1072"""
            MID &= ",""J1073"""
            MID &= ",""J1074"""
            MID &= ",""J1075"""
            MID &= ",""J1076"""
            MID &= ",""J1077"""
            MID &= ",""J1078"""
            MID &= ",""J1079"""
            MID &= ",""J1080"""
            MID &= ",""J1081"""
            MID &= ",""J1082"""
            MID &= ",""J1083"""
            MID &= ",""J1084"""
            MID &= ",""J1085"""
            MID &= ",""J1086"""
            MID &= ",""J1087"""
            MID &= ",""J1088"""
            MID &= ",""J1089"""
            MID &= ",""J1090"""
            MID &= ",""J1091"""
            MID &= ",""J1092"""
            MID &= ",""J1093"""
            MID &= ",""J1094"""
            MID &= ",""J1095"""
            MID &= ",""J1096"""
            MID &= ",""J1097"""
            MID &= ",""J1098"""
            MID &= ",""J1099"""
            ' The J15 names occupy fields 95 to 102. None of them is a column of the joined
            ' tables. Each is fetched from JISY08F22C by a column name equal to the header text,
            ' so J1501 reads column J1501.
            MID &= ",""J1501"""
            MID &= ",""J1502"""
            MID &= ",""J1503"""
            MID &= ",""J1504"""
            MID &= ",""J1505"""
            MID &= ",""J1506"""
            MID &= ",""J1508"""
            MID &= ",""J1509"""
            ' The J20 names cover tb2 exactly as J10 covers tb1. They are ninety names in
            ' group-then-field order and fill fields 103 to 192.
            MID &= ",""J2010"""
            MID &= ",""J2011"""
            MID &= ",""J2012"""
            MID &= ",""J2013"""
            MID &= ",""J2014"""
            MID &= ",""J2015"""
            MID &= ",""J2016"""
            MID &= ",""J2017"""
            MID &= ",""J2018"""
            MID &= ",""J2019"""
            MID &= ",""J2020"""
            MID &= ",""J2021"""
            MID &= ",""J2022"""
            MID &= ",""J2023"""
            MID &= ",""J2024"""
            MID &= ",""J2025"""
            MID &= ",""J2026"""
            MID &= ",""J2027"""
            MID &= ",""J2028"""
            MID &= ",""J2029"""
            MID &= ",""J2030"""
            MID &= ",""J2031"""
            MID &= ",""J2032"""
            MID &= ",""J2033"""
            MID &= ",""J2034"""
            MID &= ",""J2035"""
            MID &= ",""J2036"""
            MID &= ",""J2037"""
            MID &= ",""J2038"""
            MID &= ",""J2039"""
            MID &= ",""J2040"""
            MID &= ",""J2041"""
            MID &= ",""J2042"""
            MID &= ",""J2043"""
            MID &= ",""J2044"""
            MID &= ",""J2045"""
            MID &= ",""J2046"""
            MID &= ",""J2047"""
            MID &= ",""J2048"""
            MID &= ",""J2049"""
            MID &= ",""J2050"""
            MID &= ",""J2051"""
            MID &= ",""J2052"""
            MID &= ",""J2053"""
            MID &= ",""J2054"""
            MID &= ",""J2055"""
            MID &= ",""J2056"""
            MID &= ",""J2057"""
            MID &= ",""J2058"""
            MID &= ",""J2059"""
            MID &= ",""J2060"""
            MID &= ",""J2061"""
            MID &= ",""J2062"""
            MID &= ",""J2063"""
            MID &= ",""J2064"""
            MID &= ",""J2065"""
            MID &= ",""J2066"""
            MID &= ",""J2067"""
            MID &= ",""J2068"""
            MID &= ",""J2069"""
            MID &= ",""J2070"""
            MID &= ",""J2071"""
            MID &= ",""J2072"""
            MID &= ",""J2073"""
            MID &= ",""J2074"""
            MID &= ",""J2075"""
            MID &= ",""J2076"""
            MID &= ",""J2077"""
            MID &= ",""J2078"""
            MID &= ",""J2079"""
            MID &= ",""J2080"""
            MID &= ",""J2081"""
            MID &= ",""J2082"""
            MID &= ",""J2083"""
            MID &= ",""J2084"""
            MID &= ",""J2085"""
            MID &= ",""J2086"""
            MID &= ",""J2087"""
            MID &= ",""J2088"""
            MID &= ",""J2089"""
            MID &= ",""J2090"""
            MID &= ",""J2091"""
            MID &= ",""J2092"""
            MID &= ",""J2093"""
            MID &= ",""J2094"""
            MID &= ",""J2095"""
            MID &= ",""J2096"""
            MID &= ",""J2097"""
            MID &= ",""J2098"""
            MID &= ",""J2099"""
            ' The J25 names occupy fields 193 to 200: the 4 leading fields, 90 + 8 for the first
            ' block and 90 for J20 come before them.
            MID &= ",""J2501"""
            MID &= ",""J2502"""
            MID &= ",""J2503"""
            MID &= ",""J2504"""
            MID &= ",""J2505"""
            MID &= ",""J2506"""
            MID &= ",""J2508"""
            MID &= ",""J2509"""
            ' The J30 names fill fields 201 to 281, nine per group across nine groups.
            MID &= ",""J3010"""
            MID &= ",""J3011"""
            MID &= ",""J3012"""
            MID &= ",""J3013"""
            MID &= ",""J3014"""
            MID &= ",""J3015"""
            ' J3017 labels tb3.J301701, the four-decimal field. It is the seventh value of each
            ' tb3 group in the row, not the eighth as in tb1 and tb2.
            MID &= ",""J3017"""
            MID &= ",""J3018"""
            MID &= ",""J3019"""
            MID &= ",""J3020"""
            MID &= ",""J3021"""
            MID &= ",""J3022"""
            MID &= ",""J3023"""
            MID &= ",""J3024"""
            MID &= ",""J3025"""
            MID &= ",""J3027"""
            MID &= ",""J3028"""
            MID &= ",""J3029"""
            MID &= ",""J3030"""
            MID &= ",""J3031"""
            MID &= ",""J3032"""
            MID &= ",""J3033"""
            MID &= ",""J3034"""
            MID &= ",""J3035"""
            MID &= ",""J3037"""
            MID &= ",""J3038"""
            MID &= ",""J3039"""
            MID &= ",""J3040"""
            MID &= ",""J3041"""
            MID &= ",""J3042"""
            MID &= ",""J3043"""
            MID &= ",""J3044"""
            MID &= ",""J3045"""
            MID &= ",""J3047"""
            MID &= ",""J3048"""
            MID &= ",""J3049"""
            MID &= ",""J3050"""
            MID &= ",""J3051"""
            MID &= ",""J3052"""
            MID &= ",""J3053"""
            MID &= ",""J3054"""
            MID &= ",""J3055"""
            MID &= ",""J3057"""
            MID &= ",""J3058"""
            MID &= ",""J3059"""
            MID &= ",""J3060"""
            MID &= ",""J3061"""
            MID &= ",""J3062"""
            MID &= ",""J3063"""
            MID &= ",""J3064"""
            MID &= ",""J3065"""
            MID &= ",""J3067"""
            MID &= ",""J3068"""
            MID &= ",""J3069"""
            MID &= ",""J3070"""
            MID &= ",""J3071"""
            MID &= ",""J3072"""
            MID &= ",""J3073"""
            MID &= ",""J3074"""
            MID &= ",""J3075"""
            MID &= ",""J3077"""
            MID &= ",""J3078"""
            MID &= ",""J3079"""
            MID &= ",""J3080"""
            MID &= ",""J3081"""
            MID &= ",""J3082"""
            MID &= ",""J3083"""
            MID &= ",""J3084"""
            MID &= ",""J3085"""
            MID &= ",""J3087"""
            MID &= ",""J3088"""
            MID &= ",""J3089"""
            MID &= ",""J3090"""
            MID &= ",""J3091"""
            MID &= ",""J3092"""
            MID &= ",""J3093"""
            MID &= ",""J3094"""
            MID &= ",""J3095"""
            MID &= ",""J3097"""
            MID &= ",""J3098"""
            MID &= ",""J3099"""
            ' The J35 names fill fields 282 to 288, seven in all, in the same order as the seven
            ' Refer2 calls for that block.
            MID &= ",""J3501"""
            MID &= ",""J3502"""
            MID &= ",""J3503"""
            MID &= ",""J3504"""
            MID &= ",""J3505"""
            MID &= ",""J3508"""
            MID &= ",""J3509"""
            ' The J40 names fill fields 289 to 369 and describe tb4 with the same nine-per-group
            ' layout as J30.
            MID &= ",""J4010"""
            MID &= ",""J4011"""
            MID &= ",""J4012"""
            MID &= ",""J4013"""
            MID &= ",""J4014"""
            MID &= ",""J4015"""
            MID &= ",""J4017"""
            MID &= ",""J4018"""
            MID &= ",""J4019"""
            MID &= ",""J4020"""
            MID &= ",""J4021"""
            MID &= ",""J4022"""
            MID &= ",""J4023"""
            MID &= ",""J4024"""
            MID &= ",""J4025"""
            MID &= ",""J4027"""
            MID &= ",""J4028"""
            MID &= ",""J4029"""
            MID &= ",""J4030"""
            MID &= ",""J4031"""
            MID &= ",""J4032"""
            MID &= ",""J4033"""
            MID &= ",""J4034"""
            MID &= ",""J4035"""
            MID &= ",""J4037"""
            MID &= ",""J4038"""
            MID &= ",""J4039"""
            MID &= ",""J4040"""
            MID &= ",""J4041"""
            MID &= ",""J4042"""
            MID &= ",""J4043"""
            MID &= ",""J4044"""
            MID &= ",""J4045"""
            MID &= ",""J4047"""
            MID &= ",""J4048"""
            MID &= ",""J4049"""
            MID &= ",""J4050"""
            MID &= ",""J4051"""
            MID &= ",""J4052"""
            MID &= ",""J4053"""
            MID &= ",""J4054"""
            MID &= ",""J4055"""
            MID &= ",""J4057"""
            MID &= ",""J4058"""
            MID &= ",""J4059"""
            MID &= ",""J4060"""
            MID &= ",""J4061"""
            MID &= ",""J4062"""
            MID &= ",""J4063"""
            MID &= ",""J4064"""
            MID &= ",""J4065"""
            MID &= ",""J4067"""
            MID &= ",""J4068"""
            MID &= ",""J4069"""
            MID &= ",""J4070"""
            MID &= ",""J4071"""
            MID &= ",""J4072"""
            MID &= ",""J4073"""
            MID &= ",""J4074"""
            MID &= ",""J4075"""
            MID &= ",""J4077"""
            MID &= ",""J4078"""
            MID &= ",""J4079"""
            MID &= ",""J4080"""
            MID &= ",""J4081"""
            MID &= ",""J4082"""
            MID &= ",""J4083"""
            MID &= ",""J4084"""
            MID &= ",""J4085"""
            MID &= ",""J4087"""
            MID &= ",""J4088"""
            MID &= ",""J4089"""
            MID &= ",""J4090"""
            MID &= ",""J4091"""
            MID &= ",""J4092"""
            MID &= ",""J4093"""
            MID &= ",""J4094"""
            MID &= ",""J4095"""
            MID &= ",""J4097"""
            MID &= ",""J4098"""
            MID &= ",""J4099"""
            ' The J45 names are the last seven header fields, 370 to 376.
            MID &= ",""J4501"""
            MID &= ",""J4502"""
            MID &= ",""J4503"""
            MID &= ",""J4504"""
            MID &= ",""J4505"""
            MID &= ",""J4508"""
            MID &= ",""J4509"""
            ' WriteLine ends the header with the writer's default line terminator,
            ' Environment.NewLine. Every data line below ends the same way.
            sw.WriteLine(MID)

            ' The query runs only after the header is written. A query failure therefore leaves
            ' CNT at 0, and Finally deletes the header-only file.
            RS = DBJ.ExecuteSql2(SQLSTR, -1)

            '抽出結果 出力
            If RS.HasRows Then
                ' With no rows the loop is skipped, CNT stays 0, and Finally deletes the
                ' header-only file.
                Do While RS.Read
                    ' POT is reset for each row. Every field after the first gets a leading comma,
                    ' so no line ends with a trailing comma.
                    POT = ""
                    ' The year cell is quoted and formatted by GetWareki2, while the raw NENDO
                    ' stays in use for the lookups below.
                    POT &= """" & GetWareki2(RS("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val reads the leading number of HCD, and "000" pads it to three unquoted
                    ' digits. For example, 7 becomes 007 and 45 becomes 045, while 1234 stays
                    ' 1234. A value with no leading digits gives 000.
                    POT &= "," & Val(RS("tb1_HCD")).ToString("000")
                    ' Refer runs twice with the same filter, once to test the name and once to
                    ' write it. An empty name gives an empty, unquoted field, and any other name
                    ' is quoted. The name is looked up by tb1_TCD and tb1_HCD only, not by year.
                    POT &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND HCD" & "=" & RS("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND HCD" & "=" & RS("tb1_HCD")), """", """""") & """", "")
                    ' The J0151 lookup value is truncated, not rounded, to 8 decimals and always
                    ' shows all 8. For example, 0.123456789 times 10^8 is 12345678.9; Fix gives
                    ' 12345678, printed as "0.12345678", and 0.5 prints "0.50000000". Fix cuts
                    ' toward zero, so -0.123456789 gives "-0.12345678". Text that Decimal.Parse
                    ' cannot read, an empty string included, throws and aborts the whole export.
                    POT &= "," & (Fix((Decimal.Parse(Refer2("JISY08F22C", "J0151", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))) * 100000000)) / 100000000).ToString("0.00000000")
                    ' The first field of each group is quoted only when it holds text; NULL and an
                    ' empty string both become an empty, unquoted field. The <> comparison on a
                    ' reader value and the Decimal.Parse calls on reader values compile only
                    ' because Option Strict is Off, and they are converted at run time.
                    POT &= "," & If(IsDBNull(RS("tb1_J101001")), "", If(RS("tb1_J101001") <> "", """" & Replace(RS("tb1_J101001"), """", """""") & """", ""))
                    ' Fields 1 to 6 are appended with no quoting or number formatting, in whatever
                    ' string form the late-bound & gives the reader value. Their text therefore
                    ' follows the column's type.
                    POT &= "," & RS("tb1_J101101")
                    POT &= "," & RS("tb1_J101201")
                    POT &= "," & RS("tb1_J101301")
                    POT &= "," & RS("tb1_J101401")
                    POT &= "," & RS("tb1_J101501")
                    POT &= "," & RS("tb1_J101601")
                    ' Field 7 of every group is truncated the same way to 4 decimals. For example,
                    ' 12.34567 becomes 123456.7, then 123456, printed as "12.3456", and 1.5 prints
                    ' "1.5000". A NULL here cannot be converted to String for Decimal.Parse, so it
                    ' stops the export.
                    POT &= "," & (Fix((Decimal.Parse(RS("tb1_J101701")) * 10000)) / 10000).ToString("0.0000")
                    ' Fields 8 and 9 close each group and, like fields 1 to 6, are written
                    ' unformatted.
                    POT &= "," & RS("tb1_J101801")
                    POT &= "," & RS("tb1_J101901")
                    ' Group 2 starts here. The same ten-step pattern of quoted field 0, raw fields
                    ' 1 to 6, four-decimal field 7 and raw fields 8 and 9 repeats for every tb1
                    ' and tb2 group.
                    POT &= "," & If(IsDBNull(RS("tb1_J101002")), "", If(RS("tb1_J101002") <> "", """" & Replace(RS("tb1_J101002"), """", """""") & """", ""))
                    POT &= "," & RS("tb1_J101102")
                    POT &= "," & RS("tb1_J101202")
                    POT &= "," & RS("tb1_J101302")
                    POT &= "," & RS("tb1_J101402")
                    POT &= "," & RS("tb1_J101502")
                    POT &= "," & RS("tb1_J101602")
                    ' Dividing a Decimal by an integer stays in Decimal, so the truncation is
                    ' exact. For example, 2.71828 becomes 27182.8, is cut to 27182 and divides
                    ' back to exactly 2.7182, with no binary rounding.
                    POT &= "," & (Fix((Decimal.Parse(RS("tb1_J101702")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb1_J101802")
                    POT &= "," & RS("tb1_J101902")
                    ' A field 0 of Tokyo is written as "Tokyo", while both an empty string and
                    ' NULL leave nothing between the commas. A reader of the CSV cannot tell those
                    ' two apart.
                    POT &= "," & If(IsDBNull(RS("tb1_J101003")), "", If(RS("tb1_J101003") <> "", """" & Replace(RS("tb1_J101003"), """", """""") & """", ""))
                    POT &= "," & RS("tb1_J101103")
                    POT &= "," & RS("tb1_J101203")
                    POT &= "," & RS("tb1_J101303")
                    POT &= "," & RS("tb1_J101403")
                    POT &= "," & RS("tb1_J101503")
                    POT &= "," & RS("tb1_J101603")
                    ' Decimal.Parse and ToString use the current culture. A thread culture with a
                    ' comma as decimal mark would change both the accepted input and the printed
                    ' separator.
                    POT &= "," & (Fix((Decimal.Parse(RS("tb1_J101703")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb1_J101803")
                    POT &= "," & RS("tb1_J101903")
                    POT &= "," & If(IsDBNull(RS("tb1_J101004")), "", If(RS("tb1_J101004") <> "", """" & Replace(RS("tb1_J101004"), """", """""") & """", ""))
                    POT &= "," & RS("tb1_J101104")
                    POT &= "," & RS("tb1_J101204")
                    POT &= "," & RS("tb1_J101304")
                    POT &= "," & RS("tb1_J101404")
                    POT &= "," & RS("tb1_J101504")
                    POT &= "," & RS("tb1_J101604")
                    ' Decimal holds up to about 7.9 × 10^28. A field-7 value above roughly 7.9 ×
                    ' 10^24 therefore overflows when multiplied by 10000 and aborts the export.
                    ' The 10^8 multiplier used for J0151 lowers that limit to about 7.9 × 10^20.
                    POT &= "," & (Fix((Decimal.Parse(RS("tb1_J101704")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb1_J101804")
                    POT &= "," & RS("tb1_J101904")
                    POT &= "," & If(IsDBNull(RS("tb1_J101005")), "", If(RS("tb1_J101005") <> "", """" & Replace(RS("tb1_J101005"), """", """""") & """", ""))
                    POT &= "," & RS("tb1_J101105")
                    POT &= "," & RS("tb1_J101205")
                    POT &= "," & RS("tb1_J101305")
                    POT &= "," & RS("tb1_J101405")
                    POT &= "," & RS("tb1_J101505")
                    POT &= "," & RS("tb1_J101605")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb1_J101705")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb1_J101805")
                    POT &= "," & RS("tb1_J101905")
                    POT &= "," & If(IsDBNull(RS("tb1_J101006")), "", If(RS("tb1_J101006") <> "", """" & Replace(RS("tb1_J101006"), """", """""") & """", ""))
                    POT &= "," & RS("tb1_J101106")
                    POT &= "," & RS("tb1_J101206")
                    POT &= "," & RS("tb1_J101306")
                    POT &= "," & RS("tb1_J101406")
                    POT &= "," & RS("tb1_J101506")
                    POT &= "," & RS("tb1_J101606")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb1_J101706")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb1_J101806")
                    POT &= "," & RS("tb1_J101906")
                    POT &= "," & If(IsDBNull(RS("tb1_J101007")), "", If(RS("tb1_J101007") <> "", """" & Replace(RS("tb1_J101007"), """", """""") & """", ""))
                    POT &= "," & RS("tb1_J101107")
                    POT &= "," & RS("tb1_J101207")
                    POT &= "," & RS("tb1_J101307")
                    POT &= "," & RS("tb1_J101407")
                    POT &= "," & RS("tb1_J101507")
                    POT &= "," & RS("tb1_J101607")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb1_J101707")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb1_J101807")
                    POT &= "," & RS("tb1_J101907")
                    POT &= "," & If(IsDBNull(RS("tb1_J101008")), "", If(RS("tb1_J101008") <> "", """" & Replace(RS("tb1_J101008"), """", """""") & """", ""))
                    POT &= "," & RS("tb1_J101108")
                    POT &= "," & RS("tb1_J101208")
                    POT &= "," & RS("tb1_J101308")
                    POT &= "," & RS("tb1_J101408")
                    POT &= "," & RS("tb1_J101508")
                    POT &= "," & RS("tb1_J101608")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb1_J101708")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb1_J101808")
                    POT &= "," & RS("tb1_J101908")
                    ' Group 9 is tb1's last. The J15 lookups come next, so the line carries tb1's
                    ' values in fields 5 to 94 and then J15 in 95 to 102, matching the header.
                    POT &= "," & If(IsDBNull(RS("tb1_J101009")), "", If(RS("tb1_J101009") <> "", """" & Replace(RS("tb1_J101009"), """", """""") & """", ""))
                    POT &= "," & RS("tb1_J101109")
                    POT &= "," & RS("tb1_J101209")
                    POT &= "," & RS("tb1_J101309")
                    POT &= "," & RS("tb1_J101409")
                    POT &= "," & RS("tb1_J101509")
                    POT &= "," & RS("tb1_J101609")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb1_J101709")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb1_J101809")
                    POT &= "," & RS("tb1_J101909")
                    ' These lookups use the same key as the J0151 lookup: NENDO quoted as text,
                    ' TCD and HCD unquoted. Values go into the row unformatted and unquoted. J1507
                    ' is skipped here and in the header alike. Each row makes 31 Refer2 calls and
                    ' 2 Refer calls, so run time grows with the row count times these lookups.
                    POT &= "," & Refer2("JISY08F22C", "J1501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J1502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J1503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J1504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J1505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J1506", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J1508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J1509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    ' tb2 values start here. They are read under tb2_ aliases in tb1's exact
                    ' pattern and fill fields 103 to 192.
                    POT &= "," & If(IsDBNull(RS("tb2_J201001")), "", If(RS("tb2_J201001") <> "", """" & Replace(RS("tb2_J201001"), """", """""") & """", ""))
                    POT &= "," & RS("tb2_J201101")
                    POT &= "," & RS("tb2_J201201")
                    POT &= "," & RS("tb2_J201301")
                    POT &= "," & RS("tb2_J201401")
                    POT &= "," & RS("tb2_J201501")
                    POT &= "," & RS("tb2_J201601")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb2_J201701")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb2_J201801")
                    POT &= "," & RS("tb2_J201901")
                    POT &= "," & If(IsDBNull(RS("tb2_J201002")), "", If(RS("tb2_J201002") <> "", """" & Replace(RS("tb2_J201002"), """", """""") & """", ""))
                    POT &= "," & RS("tb2_J201102")
                    POT &= "," & RS("tb2_J201202")
                    POT &= "," & RS("tb2_J201302")
                    POT &= "," & RS("tb2_J201402")
                    POT &= "," & RS("tb2_J201502")
                    POT &= "," & RS("tb2_J201602")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb2_J201702")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb2_J201802")
                    POT &= "," & RS("tb2_J201902")
                    POT &= "," & If(IsDBNull(RS("tb2_J201003")), "", If(RS("tb2_J201003") <> "", """" & Replace(RS("tb2_J201003"), """", """""") & """", ""))
                    POT &= "," & RS("tb2_J201103")
                    POT &= "," & RS("tb2_J201203")
                    POT &= "," & RS("tb2_J201303")
                    POT &= "," & RS("tb2_J201403")
                    POT &= "," & RS("tb2_J201503")
                    POT &= "," & RS("tb2_J201603")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb2_J201703")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb2_J201803")
                    POT &= "," & RS("tb2_J201903")
                    POT &= "," & If(IsDBNull(RS("tb2_J201004")), "", If(RS("tb2_J201004") <> "", """" & Replace(RS("tb2_J201004"), """", """""") & """", ""))
                    POT &= "," & RS("tb2_J201104")
                    POT &= "," & RS("tb2_J201204")
                    POT &= "," & RS("tb2_J201304")
                    POT &= "," & RS("tb2_J201404")
                    POT &= "," & RS("tb2_J201504")
                    POT &= "," & RS("tb2_J201604")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb2_J201704")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb2_J201804")
                    POT &= "," & RS("tb2_J201904")
                    POT &= "," & If(IsDBNull(RS("tb2_J201005")), "", If(RS("tb2_J201005") <> "", """" & Replace(RS("tb2_J201005"), """", """""") & """", ""))
                    POT &= "," & RS("tb2_J201105")
                    POT &= "," & RS("tb2_J201205")
                    POT &= "," & RS("tb2_J201305")
                    POT &= "," & RS("tb2_J201405")
                    POT &= "," & RS("tb2_J201505")
                    POT &= "," & RS("tb2_J201605")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb2_J201705")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb2_J201805")
                    POT &= "," & RS("tb2_J201905")
                    POT &= "," & If(IsDBNull(RS("tb2_J201006")), "", If(RS("tb2_J201006") <> "", """" & Replace(RS("tb2_J201006"), """", """""") & """", ""))
                    POT &= "," & RS("tb2_J201106")
                    POT &= "," & RS("tb2_J201206")
                    POT &= "," & RS("tb2_J201306")
                    POT &= "," & RS("tb2_J201406")
                    POT &= "," & RS("tb2_J201506")
                    POT &= "," & RS("tb2_J201606")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb2_J201706")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb2_J201806")
                    POT &= "," & RS("tb2_J201906")
                    POT &= "," & If(IsDBNull(RS("tb2_J201007")), "", If(RS("tb2_J201007") <> "", """" & Replace(RS("tb2_J201007"), """", """""") & """", ""))
                    POT &= "," & RS("tb2_J201107")
                    POT &= "," & RS("tb2_J201207")
                    POT &= "," & RS("tb2_J201307")
                    POT &= "," & RS("tb2_J201407")
                    POT &= "," & RS("tb2_J201507")
                    POT &= "," & RS("tb2_J201607")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb2_J201707")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb2_J201807")
                    POT &= "," & RS("tb2_J201907")
                    POT &= "," & If(IsDBNull(RS("tb2_J201008")), "", If(RS("tb2_J201008") <> "", """" & Replace(RS("tb2_J201008"), """", """""") & """", ""))
                    POT &= "," & RS("tb2_J201108")
                    POT &= "," & RS("tb2_J201208")
                    POT &= "," & RS("tb2_J201308")
                    POT &= "," & RS("tb2_J201408")
                    POT &= "," & RS("tb2_J201508")
                    POT &= "," & RS("tb2_J201608")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb2_J201708")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb2_J201808")
                    POT &= "," & RS("tb2_J201908")
                    POT &= "," & If(IsDBNull(RS("tb2_J201009")), "", If(RS("tb2_J201009") <> "", """" & Replace(RS("tb2_J201009"), """", """""") & """", ""))
                    POT &= "," & RS("tb2_J201109")
                    POT &= "," & RS("tb2_J201209")
                    POT &= "," & RS("tb2_J201309")
                    POT &= "," & RS("tb2_J201409")
                    POT &= "," & RS("tb2_J201509")
                    POT &= "," & RS("tb2_J201609")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb2_J201709")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb2_J201809")
                    ' This is tb2's last value, field 192 of the line, so the J25 lookups that
                    ' follow start at 193.
                    POT &= "," & RS("tb2_J201909")
                    ' This block uses the same key as the J15 block and the same eight suffixes;
                    ' the header lists J2501 to J2509 without J2507.
                    POT &= "," & Refer2("JISY08F22C", "J2501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J2502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J2503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J2504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J2505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J2506", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J2508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J2509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    ' tb3 values start at field 201. Each group takes nine appends: quoted field
                    ' 0, raw fields 1 to 5, the four-decimal field 7, then raw fields 8 and 9.
                    POT &= "," & If(IsDBNull(RS("tb3_J301001")), "", If(RS("tb3_J301001") <> "", """" & Replace(RS("tb3_J301001"), """", """""") & """", ""))
                    POT &= "," & RS("tb3_J301101")
                    POT &= "," & RS("tb3_J301201")
                    POT &= "," & RS("tb3_J301301")
                    POT &= "," & RS("tb3_J301401")
                    POT &= "," & RS("tb3_J301501")
                    ' J301701 is the seventh value of its group and therefore lines up with header
                    ' J3017.
                    POT &= "," & (Fix((Decimal.Parse(RS("tb3_J301701")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb3_J301801")
                    POT &= "," & RS("tb3_J301901")
                    ' Group 2 of tb3 starts here. Each group's first value comes nine fields after
                    ' the previous one, so group 2 starts at field 210 and group 9 at field 273.
                    POT &= "," & If(IsDBNull(RS("tb3_J301002")), "", If(RS("tb3_J301002") <> "", """" & Replace(RS("tb3_J301002"), """", """""") & """", ""))
                    POT &= "," & RS("tb3_J301102")
                    POT &= "," & RS("tb3_J301202")
                    POT &= "," & RS("tb3_J301302")
                    POT &= "," & RS("tb3_J301402")
                    POT &= "," & RS("tb3_J301502")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb3_J301702")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb3_J301802")
                    POT &= "," & RS("tb3_J301902")
                    POT &= "," & If(IsDBNull(RS("tb3_J301003")), "", If(RS("tb3_J301003") <> "", """" & Replace(RS("tb3_J301003"), """", """""") & """", ""))
                    POT &= "," & RS("tb3_J301103")
                    POT &= "," & RS("tb3_J301203")
                    POT &= "," & RS("tb3_J301303")
                    POT &= "," & RS("tb3_J301403")
                    POT &= "," & RS("tb3_J301503")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb3_J301703")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb3_J301803")
                    POT &= "," & RS("tb3_J301903")
                    POT &= "," & If(IsDBNull(RS("tb3_J301004")), "", If(RS("tb3_J301004") <> "", """" & Replace(RS("tb3_J301004"), """", """""") & """", ""))
                    POT &= "," & RS("tb3_J301104")
                    POT &= "," & RS("tb3_J301204")
                    POT &= "," & RS("tb3_J301304")
                    POT &= "," & RS("tb3_J301404")
                    POT &= "," & RS("tb3_J301504")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb3_J301704")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb3_J301804")
                    POT &= "," & RS("tb3_J301904")
                    POT &= "," & If(IsDBNull(RS("tb3_J301005")), "", If(RS("tb3_J301005") <> "", """" & Replace(RS("tb3_J301005"), """", """""") & """", ""))
                    POT &= "," & RS("tb3_J301105")
                    POT &= "," & RS("tb3_J301205")
                    POT &= "," & RS("tb3_J301305")
                    POT &= "," & RS("tb3_J301405")
                    POT &= "," & RS("tb3_J301505")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb3_J301705")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb3_J301805")
                    POT &= "," & RS("tb3_J301905")
                    POT &= "," & If(IsDBNull(RS("tb3_J301006")), "", If(RS("tb3_J301006") <> "", """" & Replace(RS("tb3_J301006"), """", """""") & """", ""))
                    POT &= "," & RS("tb3_J301106")
                    POT &= "," & RS("tb3_J301206")
                    POT &= "," & RS("tb3_J301306")
                    POT &= "," & RS("tb3_J301406")
                    POT &= "," & RS("tb3_J301506")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb3_J301706")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb3_J301806")
                    POT &= "," & RS("tb3_J301906")
                    POT &= "," & If(IsDBNull(RS("tb3_J301007")), "", If(RS("tb3_J301007") <> "", """" & Replace(RS("tb3_J301007"), """", """""") & """", ""))
                    POT &= "," & RS("tb3_J301107")
                    POT &= "," & RS("tb3_J301207")
                    POT &= "," & RS("tb3_J301307")
                    POT &= "," & RS("tb3_J301407")
                    POT &= "," & RS("tb3_J301507")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb3_J301707")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb3_J301807")
                    POT &= "," & RS("tb3_J301907")
                    POT &= "," & If(IsDBNull(RS("tb3_J301008")), "", If(RS("tb3_J301008") <> "", """" & Replace(RS("tb3_J301008"), """", """""") & """", ""))
                    POT &= "," & RS("tb3_J301108")
                    POT &= "," & RS("tb3_J301208")
                    POT &= "," & RS("tb3_J301308")
                    POT &= "," & RS("tb3_J301408")
                    POT &= "," & RS("tb3_J301508")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb3_J301708")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb3_J301808")
                    POT &= "," & RS("tb3_J301908")
                    POT &= "," & If(IsDBNull(RS("tb3_J301009")), "", If(RS("tb3_J301009") <> "", """" & Replace(RS("tb3_J301009"), """", """""") & """", ""))
                    POT &= "," & RS("tb3_J301109")
                    POT &= "," & RS("tb3_J301209")
                    POT &= "," & RS("tb3_J301309")
                    POT &= "," & RS("tb3_J301409")
                    POT &= "," & RS("tb3_J301509")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb3_J301709")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb3_J301809")
                    ' This is the last tb3 value, field 281. The seven J35 lookups after it fill
                    ' fields 282 to 288.
                    POT &= "," & RS("tb3_J301909")
                    ' Only seven suffixes appear here, because J3506 and J3507 are both left out,
                    ' as in the header.
                    POT &= "," & Refer2("JISY08F22C", "J3501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J3502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J3503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J3504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J3505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J3508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J3509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    ' tb4 values fill fields 289 to 369, using the same nine-append groups as tb3.
                    POT &= "," & If(IsDBNull(RS("tb4_J401001")), "", If(RS("tb4_J401001") <> "", """" & Replace(RS("tb4_J401001"), """", """""") & """", ""))
                    POT &= "," & RS("tb4_J401101")
                    POT &= "," & RS("tb4_J401201")
                    POT &= "," & RS("tb4_J401301")
                    POT &= "," & RS("tb4_J401401")
                    POT &= "," & RS("tb4_J401501")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb4_J401701")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb4_J401801")
                    POT &= "," & RS("tb4_J401901")
                    POT &= "," & If(IsDBNull(RS("tb4_J401002")), "", If(RS("tb4_J401002") <> "", """" & Replace(RS("tb4_J401002"), """", """""") & """", ""))
                    POT &= "," & RS("tb4_J401102")
                    POT &= "," & RS("tb4_J401202")
                    POT &= "," & RS("tb4_J401302")
                    POT &= "," & RS("tb4_J401402")
                    POT &= "," & RS("tb4_J401502")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb4_J401702")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb4_J401802")
                    POT &= "," & RS("tb4_J401902")
                    POT &= "," & If(IsDBNull(RS("tb4_J401003")), "", If(RS("tb4_J401003") <> "", """" & Replace(RS("tb4_J401003"), """", """""") & """", ""))
                    POT &= "," & RS("tb4_J401103")
                    POT &= "," & RS("tb4_J401203")
                    POT &= "," & RS("tb4_J401303")
                    POT &= "," & RS("tb4_J401403")
                    POT &= "," & RS("tb4_J401503")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb4_J401703")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb4_J401803")
                    POT &= "," & RS("tb4_J401903")
                    POT &= "," & If(IsDBNull(RS("tb4_J401004")), "", If(RS("tb4_J401004") <> "", """" & Replace(RS("tb4_J401004"), """", """""") & """", ""))
                    POT &= "," & RS("tb4_J401104")
                    POT &= "," & RS("tb4_J401204")
                    POT &= "," & RS("tb4_J401304")
                    POT &= "," & RS("tb4_J401404")
                    POT &= "," & RS("tb4_J401504")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb4_J401704")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb4_J401804")
                    POT &= "," & RS("tb4_J401904")
                    POT &= "," & If(IsDBNull(RS("tb4_J401005")), "", If(RS("tb4_J401005") <> "", """" & Replace(RS("tb4_J401005"), """", """""") & """", ""))
                    POT &= "," & RS("tb4_J401105")
                    POT &= "," & RS("tb4_J401205")
                    POT &= "," & RS("tb4_J401305")
                    POT &= "," & RS("tb4_J401405")
                    POT &= "," & RS("tb4_J401505")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb4_J401705")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb4_J401805")
                    POT &= "," & RS("tb4_J401905")
                    POT &= "," & If(IsDBNull(RS("tb4_J401006")), "", If(RS("tb4_J401006") <> "", """" & Replace(RS("tb4_J401006"), """", """""") & """", ""))
                    POT &= "," & RS("tb4_J401106")
                    POT &= "," & RS("tb4_J401206")
                    POT &= "," & RS("tb4_J401306")
                    POT &= "," & RS("tb4_J401406")
                    POT &= "," & RS("tb4_J401506")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb4_J401706")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb4_J401806")
                    POT &= "," & RS("tb4_J401906")
                    POT &= "," & If(IsDBNull(RS("tb4_J401007")), "", If(RS("tb4_J401007") <> "", """" & Replace(RS("tb4_J401007"), """", """""") & """", ""))
                    POT &= "," & RS("tb4_J401107")
                    POT &= "," & RS("tb4_J401207")
                    POT &= "," & RS("tb4_J401307")
                    POT &= "," & RS("tb4_J401407")
                    POT &= "," & RS("tb4_J401507")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb4_J401707")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb4_J401807")
                    POT &= "," & RS("tb4_J401907")
                    POT &= "," & If(IsDBNull(RS("tb4_J401008")), "", If(RS("tb4_J401008") <> "", """" & Replace(RS("tb4_J401008"), """", """""") & """", ""))
                    POT &= "," & RS("tb4_J401108")
                    POT &= "," & RS("tb4_J401208")
                    POT &= "," & RS("tb4_J401308")
                    POT &= "," & RS("tb4_J401408")
                    POT &= "," & RS("tb4_J401508")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb4_J401708")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb4_J401808")
                    POT &= "," & RS("tb4_J401908")
                    POT &= "," & If(IsDBNull(RS("tb4_J401009")), "", If(RS("tb4_J401009") <> "", """" & Replace(RS("tb4_J401009"), """", """""") & """", ""))
                    POT &= "," & RS("tb4_J401109")
                    POT &= "," & RS("tb4_J401209")
                    POT &= "," & RS("tb4_J401309")
                    POT &= "," & RS("tb4_J401409")
                    POT &= "," & RS("tb4_J401509")
                    POT &= "," & (Fix((Decimal.Parse(RS("tb4_J401709")) * 10000)) / 10000).ToString("0.0000")
                    POT &= "," & RS("tb4_J401809")
                    ' Field 369 is tb4's last value. The J45 block after it ends the line at field
                    ' 376.
                    POT &= "," & RS("tb4_J401909")
                    ' These are the same seven suffixes as the J35 block, matching J4501 to J4509
                    ' in the header.
                    POT &= "," & Refer2("JISY08F22C", "J4501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J4502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J4503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J4504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J4505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J4508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    POT &= "," & Refer2("JISY08F22C", "J4509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    ' Only data rows pass through CNM_CUT; the header line is written exactly as
                    ' built.
                    sw.WriteLine(CNM_CUT(POT))
                    ' The count rises only after the write returns, so a row that fails while
                    ' being built is not counted.
                    CNT += 1
                Loop
            End If

            ' Close flushes the buffered text to disk before Finally checks CNT and the file.
            sw.Close()
            ' Cleared after the normal close so that Finally does not close the writer a second
            ' time.
            fs = False

        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as InnerException.
            Throw New Exception("JY07022F1CV " & ex.Message, ex)
        Finally
            ' fs is True here only when the Try body left before its own Close. An exception path
            ' therefore still releases the file before the delete check below.
            If fs = True Then sw.Close()
            'データなしならファイルを削除
            If CNT = 0 And System.IO.File.Exists(pPATH) = True Then
                ' Deletion runs only once the writer has been closed above, since an open writer
                ' could block it. If an exception hits after, say, 5 rows, CNT is 5: this delete
                ' is skipped, the partial file stays, and JISCNT still grows by 5 while the
                ' exception propagates.
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates across calls; this call adds only its own data rows, header
                ' excluded.
                JISCNT += CNT
            End If
            ' RS is set only once ExecuteSql2 has returned. It is disposed last, after the writer
            ' and the file have been dealt with.
            If RS IsNot Nothing Then RS.Dispose()
        End Try
        ' Reached only when neither the Try body nor the Finally block threw.
        JY07022F1CV = True
        ' The return value was already set to True just above; this only leaves the function.
        Exit Function

    End Function

End Class
