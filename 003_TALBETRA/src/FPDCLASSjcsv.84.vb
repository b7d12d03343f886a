' Writes one CSV line for each NENDO, TCD and HCD key that appears in all of JISYFINP1 to
' JISYFINP4, in code page 932, to pPATH. The joined tables supply 90, 90, 81 and 81 group cells,
' and per-row calls to Refer and Refer2 add the insurer name and 31 values from JISY08F32A. The
' header is written first. The query then runs through DBJ.ExecuteSql2, and each row is assembled
' in WW, passed through CNM_CUT and written. Finally closes the writer if the body did not,
' deletes a file with no data lines or else adds the line count to the shared JISCNT total, and
' disposes the reader.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjcsv

	''' <summary>
	''' 事業年度　100分の100措置状況表
	''' </summary>
	Public Function JY07035F1CV(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
		' Starts as Nothing so the Dispose at the end of Finally can be skipped when the query
		' never ran, for example when writing the header or calling ExecuteSql2 throws.
		Dim myReader As OdbcDataReader = Nothing
		' Holds the whole SELECT as one string built only from literals in this method. It is
		' handed to DBJ.ExecuteSql2 once, after the header line has been written.
		Dim SQL As String = ""
		' Collects the cells of the current data line. It is cleared at the top of each loop pass,
		' so nothing from the previous row carries into the next line.
		Dim WW As String = ""
		' Tells Finally whether it still owes a Close. The Try body clears it after its own Close,
		' so only an exceptional exit leaves it True.
		Dim blnFileOpen As Boolean = False
		' Number of data lines written. At Finally, zero sends the file to deletion; any other
		' value is added to JISCNT.
		Dim intCSVOUTCNT As Integer = 0

		' There is no WHERE clause, so every year and every insurer in JISYFINP1 is exported.
		' Output lines follow the sort by NENDO, then HCD. Every column gets a tbN_ alias and is
		' read back only through that alias. An alias renamed here must be renamed in the matching
		' Item call below; the column order inside the SELECT does not affect the file.
		SQL = "SELECT "
		' TCD is selected only for the lookups. With HCD it keys the insurer-name lookup, and with
		' NENDO and HCD it keys the JISY08F32A lookups.
		SQL = SQL & " tb1.TCD As tb1_TCD"
		' NENDO is used in three places: the era text in cell 1 through GetWareki2, the quoted
		' NENDO='…' part of every JISY08F32A filter, and the first sort key.
		SQL = SQL & ",tb1.NENDO As tb1_NENDO"
		' HCD becomes cell 2 and is the second sort key. It is also spliced unquoted into the
		' insurer-name filter and into all 31 JISY08F32A filters.
		SQL = SQL & ",tb1.HCD As tb1_HCD"
		' Group 1, field 0 of tb1 becomes cell 5 of each line, counting cells from 1. It is the
		' first cell after J0151 and is written in quotes.
		SQL = SQL & ",tb1.J101001 As tb1_J101001"
		' A tb1 value lands at cell 5 + (g − 1) × 10 + f for group g and field f. For J101101, g =
		' 1 and f = 1, so it is cell 6.
		SQL = SQL & ",tb1.J101101 As tb1_J101101"
		SQL = SQL & ",tb1.J101201 As tb1_J101201"
		SQL = SQL & ",tb1.J101301 As tb1_J101301"
		SQL = SQL & ",tb1.J101401 As tb1_J101401"
		SQL = SQL & ",tb1.J101501 As tb1_J101501"
		' J101601 is field 6 of group 1, cell 11. tb1 and tb2 carry a field 6 in every group,
		' while tb3 and tb4 have none.
		SQL = SQL & ",tb1.J101601 As tb1_J101601"
		' J101701 is field 7 of group 1, cell 12, the first tb1 value cut to four decimals. Its
		' column must give text that Decimal.Parse accepts in every joined row.
		SQL = SQL & ",tb1.J101701 As tb1_J101701"
		SQL = SQL & ",tb1.J101801 As tb1_J101801"
		' J101901 closes group 1 at cell 14. The alias that follows, J101002, opens group 2 at
		' cell 15.
		SQL = SQL & ",tb1.J101901 As tb1_J101901"
		' The last two digits of each alias give the group and the middle digit gives the field.
		' Here that is group 2, field 0, so it becomes cell 15.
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
		' Group 3 starts here. By the tb1 rule J101003 is cell 25, and each later group starts ten
		' cells further on.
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
		' Group 5 starts at cell 45. Its ratio, J101705, is cell 52.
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
		' Group 9, the last tb1 group, starts at cell 85.
		SQL = SQL & ",tb1.J101009 As tb1_J101009"
		SQL = SQL & ",tb1.J101109 As tb1_J101109"
		SQL = SQL & ",tb1.J101209 As tb1_J101209"
		SQL = SQL & ",tb1.J101309 As tb1_J101309"
		SQL = SQL & ",tb1.J101409 As tb1_J101409"
		SQL = SQL & ",tb1.J101509 As tb1_J101509"
		SQL = SQL & ",tb1.J101609 As tb1_J101609"
		SQL = SQL & ",tb1.J101709 As tb1_J101709"
		SQL = SQL & ",tb1.J101809 As tb1_J101809"
		' J101909 is cell 94, the last tb1 table cell, paired with header J1099. Cells 95 to 102
		' then hold the J15xx lookups.
		SQL = SQL & ",tb1.J101909 As tb1_J101909"
		' tb2 cells begin at 103, after the eight J15xx values. J201001 pairs with header J2010.
		SQL = SQL & ",tb2.J201001 As tb2_J201001"
		' tb2 values land at cell 103 + (g − 1) × 10 + f. J201101 is cell 104, J201701 is 110 and
		' J201909 is 192.
		SQL = SQL & ",tb2.J201101 As tb2_J201101"
		SQL = SQL & ",tb2.J201201 As tb2_J201201"
		SQL = SQL & ",tb2.J201301 As tb2_J201301"
		SQL = SQL & ",tb2.J201401 As tb2_J201401"
		SQL = SQL & ",tb2.J201501 As tb2_J201501"
		' J201601 is field 6 of tb2 group 1, cell 109. It is written raw like its tb1 counterpart.
		SQL = SQL & ",tb2.J201601 As tb2_J201601"
		' J201701, cell 110, is truncated to four decimals and must parse as a decimal in every
		' row.
		SQL = SQL & ",tb2.J201701 As tb2_J201701"
		SQL = SQL & ",tb2.J201801 As tb2_J201801"
		SQL = SQL & ",tb2.J201901 As tb2_J201901"
		' tb2 group 2 starts at cell 113. The remaining tb2 groups begin at 123, 133 and so on up
		' to 183.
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
		' tb2 group 9 starts at cell 183.
		SQL = SQL & ",tb2.J201009 As tb2_J201009"
		SQL = SQL & ",tb2.J201109 As tb2_J201109"
		SQL = SQL & ",tb2.J201209 As tb2_J201209"
		SQL = SQL & ",tb2.J201309 As tb2_J201309"
		SQL = SQL & ",tb2.J201409 As tb2_J201409"
		SQL = SQL & ",tb2.J201509 As tb2_J201509"
		SQL = SQL & ",tb2.J201609 As tb2_J201609"
		SQL = SQL & ",tb2.J201709 As tb2_J201709"
		SQL = SQL & ",tb2.J201809 As tb2_J201809"
		' J201909, cell 192, ends the tb2 table cells. J2501 follows at cell 193.
		SQL = SQL & ",tb2.J201909 As tb2_J201909"
		' tb3 has no J3016xx columns, so each group holds only fields 0-5 and 7-9, nine columns
		' instead of ten.
		SQL = SQL & ",tb3.J301001 As tb3_J301001"
		' tb3 cells start at 201 with J301001. Within a group, fields 0-5 take offsets 0-5 and
		' fields 7-9 take offsets 6-8, so J301101 is cell 202.
		SQL = SQL & ",tb3.J301101 As tb3_J301101"
		SQL = SQL & ",tb3.J301201 As tb3_J301201"
		SQL = SQL & ",tb3.J301301 As tb3_J301301"
		SQL = SQL & ",tb3.J301401 As tb3_J301401"
		SQL = SQL & ",tb3.J301501 As tb3_J301501"
		' J301701 sits at offset 6, cell 207, the slot that field 6 holds in tb1 and tb2 groups.
		SQL = SQL & ",tb3.J301701 As tb3_J301701"
		SQL = SQL & ",tb3.J301801 As tb3_J301801"
		SQL = SQL & ",tb3.J301901 As tb3_J301901"
		' tb3 group 2 starts at cell 210, nine cells after group 1. Group g starts at 201 + (g −
		' 1) × 9, so group 9 starts at 273.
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
		' Group 9 of tb3 starts here at cell 273. Its ratio, J301709, is cell 279.
		SQL = SQL & ",tb3.J301009 As tb3_J301009"
		SQL = SQL & ",tb3.J301109 As tb3_J301109"
		SQL = SQL & ",tb3.J301209 As tb3_J301209"
		SQL = SQL & ",tb3.J301309 As tb3_J301309"
		SQL = SQL & ",tb3.J301409 As tb3_J301409"
		SQL = SQL & ",tb3.J301509 As tb3_J301509"
		SQL = SQL & ",tb3.J301709 As tb3_J301709"
		SQL = SQL & ",tb3.J301809 As tb3_J301809"
		' J301909 is cell 201 + 8 × 9 + 8 = 281, paired with header J3099. J3501 follows at cell
		' 282.
		SQL = SQL & ",tb3.J301909 As tb3_J301909"
		' tb4 has the same nine-field layout as tb3, without field 6.
		SQL = SQL & ",tb4.J401001 As tb4_J401001"
		' tb4 starts at cell 289 with J401001, after the seven J35xx values at cells 282-288, so
		' J401101 is cell 290.
		SQL = SQL & ",tb4.J401101 As tb4_J401101"
		SQL = SQL & ",tb4.J401201 As tb4_J401201"
		SQL = SQL & ",tb4.J401301 As tb4_J401301"
		SQL = SQL & ",tb4.J401401 As tb4_J401401"
		SQL = SQL & ",tb4.J401501 As tb4_J401501"
		' J401701 is offset 6 of tb4 group 1, cell 295.
		SQL = SQL & ",tb4.J401701 As tb4_J401701"
		SQL = SQL & ",tb4.J401801 As tb4_J401801"
		SQL = SQL & ",tb4.J401901 As tb4_J401901"
		' tb4 group 2 starts at cell 298 = 289 + 9.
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
		' tb4 group 9 starts at cell 289 + 8 × 9 = 361.
		SQL = SQL & ",tb4.J401009 As tb4_J401009"
		SQL = SQL & ",tb4.J401109 As tb4_J401109"
		SQL = SQL & ",tb4.J401209 As tb4_J401209"
		SQL = SQL & ",tb4.J401309 As tb4_J401309"
		SQL = SQL & ",tb4.J401409 As tb4_J401409"
		SQL = SQL & ",tb4.J401509 As tb4_J401509"
		SQL = SQL & ",tb4.J401709 As tb4_J401709"
		SQL = SQL & ",tb4.J401809 As tb4_J401809"
		' J401909 is cell 369. J4501 to J4509, without J4506 and J4507, fill cells 370-376.
		SQL = SQL & ",tb4.J401909 As tb4_J401909"
		' JISYFINP1 drives the result. If a joined table held two rows for one key, every combined
		' row for that key would appear twice, each with the same lookups.
		SQL = SQL & " from JISYFINP1 As tb1 "
		' Rows are matched on HCD, NENDO and TCD. An HCD missing from any of JISYFINP2, JISYFINP3 or
		' JISYFINP4 does not appear in the export.
		SQL = SQL & " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
		' SQL equality never holds for NULL, so a row whose HCD, NENDO or TCD is NULL in any of
		' the four tables drops out of the export as well.
		SQL = SQL & " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
		' This is the last join. Only the ORDER BY is added after it, and then the statement waits
		' until the header has been written.
		SQL = SQL & " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
		' TCD is not a sort key. Two rows that share NENDO and HCD but differ in TCD therefore
		' come back in whatever order the database chooses.
		SQL = SQL & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

		' This value is never the one returned. Every failure leaves by an exception, so a caller
		' can only get True.
		JY07035F1CV = False

		' Code page 932 is the Windows Japanese (Shift_JIS) code page, and the Japanese headings
		' and insurer names are written in it. This encoding has no preamble, so the file starts
		' directly with the header line.
		Dim enc As Encoding = Encoding.GetEncoding(932)
		' With append set to False, an existing file at pPATH is overwritten. The writer is
		' created before the Try. A path that cannot be opened therefore throws without the
		' function-name prefix, and nothing is deleted or counted.
		Dim cSw As New StreamWriter(pPATH, False, enc)
		' The flag is set right after a successful open. Finally reads it to know whether the
		' writer still has to be closed.
		blnFileOpen = True
		' The writer was opened before this point, but blnFileOpen is already True on entry, so
		' the Finally below still closes it on any failure from here on.
		Try
			' Used only for the header line. Data lines are built in WW.
			Dim strLINEcsv As String
			strLINEcsv = ""
			' The header is written before the query runs, so every run first leaves a file with
			' this single line. The cleanup in Finally deletes it if no data line follows. Header
			' cells are always quoted; data cells follow their own per-field rules.
			strLINEcsv = strLINEcsv & """年度"""
			' Header of cell 2. Its data cell is HCD padded to three digits, written without
			' quotes.
			strLINEcsv = strLINEcsv & ",""保険者番号"""
			' Header of cell 3. The matching data cell is empty when the name lookup returns an
			' empty string.
			strLINEcsv = strLINEcsv & ",""保険者名"""

			' Header names must follow the order in which values are appended to each row. Header
			' and data lines each have 376 cells: 3 identity cells, J0151, then 90+8 for tb1, 90+8
			' for tb2, 81+7 for tb3 and 81+7 for tb4. Adding or removing a name here without the
			' matching value below shifts every later column.
			strLINEcsv = strLINEcsv & ",""J0151"""
			' Header J10gf names tb1 column J101f0g, where g is the group 1-9 and f is the field
			' 0-9. So J1010 is J101001, J1023 is J101302 and J1099 is J101909. Rows are built
			' group by group and field by field within each group. Header and data stay aligned
			' only while both lists keep this same order.
			strLINEcsv = strLINEcsv & ",""J1010"""
			' J1011 to J1019 complete tb1 group 1 in field order 1-9, cells 6-14.
			strLINEcsv = strLINEcsv & ",""J1011"""
			strLINEcsv = strLINEcsv & ",""J1012"""
			strLINEcsv = strLINEcsv & ",""J1013"""
			strLINEcsv = strLINEcsv & ",""J1014"""
			strLINEcsv = strLINEcsv & ",""J1015"""
			strLINEcsv = strLINEcsv & ",""J1016"""
			strLINEcsv = strLINEcsv & ",""J1017"""
			strLINEcsv = strLINEcsv & ",""J1018"""
			strLINEcsv = strLINEcsv & ",""J1019"""
			' J1020 starts group 2 at cell 15. Later tb1 groups start at 25, 35, 45, 55, 65, 75
			' and 85.
			strLINEcsv = strLINEcsv & ",""J1020"""
			strLINEcsv = strLINEcsv & ",""J1021"""
			strLINEcsv = strLINEcsv & ",""J1022"""
			strLINEcsv = strLINEcsv & ",""J1023"""
			strLINEcsv = strLINEcsv & ",""J1024"""
			strLINEcsv = strLINEcsv & ",""J1025"""
			strLINEcsv = strLINEcsv & ",""J1026"""
			strLINEcsv = strLINEcsv & ",""J1027"""
			strLINEcsv = strLINEcsv & ",""J1028"""
			strLINEcsv = strLINEcsv & ",""J1029"""
			strLINEcsv = strLINEcsv & ",""J1030"""
			strLINEcsv = strLINEcsv & ",""J1031"""
			strLINEcsv = strLINEcsv & ",""J1032"""
			strLINEcsv = strLINEcsv & ",""J1033"""
			strLINEcsv = strLINEcsv & ",""J1034"""
			strLINEcsv = strLINEcsv & ",""J1035"""
			strLINEcsv = strLINEcsv & ",""J1036"""
			strLINEcsv = strLINEcsv & ",""J1037"""
			strLINEcsv = strLINEcsv & ",""J1038"""
			strLINEcsv = strLINEcsv & ",""J1039"""
			strLINEcsv = strLINEcsv & ",""J1040"""
			strLINEcsv = strLINEcsv & ",""J1041"""
			strLINEcsv = strLINEcsv & ",""J1042"""
			strLINEcsv = strLINEcsv & ",""J1043"""
			strLINEcsv = strLINEcsv & ",""J1044"""
			strLINEcsv = strLINEcsv & ",""J1045"""
			strLINEcsv = strLINEcsv & ",""J1046"""
			strLINEcsv = strLINEcsv & ",""J1047"""
			strLINEcsv = strLINEcsv & ",""J1048"""
			strLINEcsv = strLINEcsv & ",""J1049"""
			strLINEcsv = strLINEcsv & ",""J1050"""
			strLINEcsv = strLINEcsv & ",""J1051"""
			strLINEcsv = strLINEcsv & ",""J1052"""
			strLINEcsv = strLINEcsv & ",""J1053"""
			strLINEcsv = strLINEcsv & ",""J1054"""
			strLINEcsv = strLINEcsv & ",""J1055"""
			strLINEcsv = strLINEcsv & ",""J1056"""
			strLINEcsv = strLINEcsv & ",""J1057"""
			strLINEcsv = strLINEcsv & ",""J1058"""
			strLINEcsv = strLINEcsv & ",""J1059"""
			' J1060 is cell 55, read from J101006, the field 0 text of group 6. J1067 at cell 62
			' is that group's four-decimal ratio.
			strLINEcsv = strLINEcsv & ",""J1060"""
			strLINEcsv = strLINEcsv & ",""J1061"""
			strLINEcsv = strLINEcsv & ",""J1062"""
			strLINEcsv = strLINEcsv & ",""J1063"""
			strLINEcsv = strLINEcsv & ",""J1064"""
			strLINEcsv = strLINEcsv & ",""J1065"""
			strLINEcsv = strLINEcsv & ",""J1066"""
			strLINEcsv = strLINEcsv & ",""J1067"""
			strLINEcsv = strLINEcsv & ",""J1068"""
			strLINEcsv = strLINEcsv & ",""J1069"""
			strLINEcsv = strLINEcsv & ",""J1070"""
			strLINEcsv = strLINEcsv & ",""J1071"""
			strLINEcsv = strLINEcsv & ",""J1072"""
			strLINEcsv = strLINEcsv & ",""J1073"""
			strLINEcsv = strLINEcsv & ",""J1074"""
			strLINEcsv = strLINEcsv & ",""J1075"""
			strLINEcsv = strLINEcsv & ",""J1076"""
			strLINEcsv = strLINEcsv & ",""J1077"""
			strLINEcsv = strLINEcsv & ",""J1078"""
			strLINEcsv = strLINEcsv & ",""J1079"""
			strLINEcsv = strLINEcsv & ",""J1080"""
			strLINEcsv = strLINEcsv & ",""J1081"""
			strLINEcsv = strLINEcsv & ",""J1082"""
			strLINEcsv = strLINEcsv & ",""J1083"""
			strLINEcsv = strLINEcsv & ",""J1084"""
			strLINEcsv = strLINEcsv & ",""J1085"""
			strLINEcsv = strLINEcsv & ",""J1086"""
			strLINEcsv = strLINEcsv & ",""J1087"""
			strLINEcsv = strLINEcsv & ",""J1088"""
			strLINEcsv = strLINEcsv & ",""J1089"""
			' J1090 starts group 9 at cell 85. J1099 at cell 94 is the last tb1 table cell.
			strLINEcsv = strLINEcsv & ",""J1090"""
			strLINEcsv = strLINEcsv & ",""J1091"""
			strLINEcsv = strLINEcsv & ",""J1092"""
			strLINEcsv = strLINEcsv & ",""J1093"""
			strLINEcsv = strLINEcsv & ",""J1094"""
			strLINEcsv = strLINEcsv & ",""J1095"""
			strLINEcsv = strLINEcsv & ",""J1096"""
			strLINEcsv = strLINEcsv & ",""J1097"""
			strLINEcsv = strLINEcsv & ",""J1098"""
			strLINEcsv = strLINEcsv & ",""J1099"""
			' J1501 to J1509 occupy cells 95-102. Their values come from JISY08F32A, not from the
			' joined tables.
			strLINEcsv = strLINEcsv & ",""J1501"""
			strLINEcsv = strLINEcsv & ",""J1502"""
			strLINEcsv = strLINEcsv & ",""J1503"""
			strLINEcsv = strLINEcsv & ",""J1504"""
			strLINEcsv = strLINEcsv & ",""J1505"""
			strLINEcsv = strLINEcsv & ",""J1506"""
			' J1508 follows J1506 directly because no J1507 cell is written. The data side skips
			' it at the same place.
			strLINEcsv = strLINEcsv & ",""J1508"""
			strLINEcsv = strLINEcsv & ",""J1509"""
			' J20gf names tb2 column J201f0g by the same rule as tb1, so J2010 is J201001 and
			' J2099 is J201909.
			strLINEcsv = strLINEcsv & ",""J2010"""
			' J2011 to J2019 finish tb2 group 1 at cells 104-112.
			strLINEcsv = strLINEcsv & ",""J2011"""
			strLINEcsv = strLINEcsv & ",""J2012"""
			strLINEcsv = strLINEcsv & ",""J2013"""
			strLINEcsv = strLINEcsv & ",""J2014"""
			strLINEcsv = strLINEcsv & ",""J2015"""
			strLINEcsv = strLINEcsv & ",""J2016"""
			strLINEcsv = strLINEcsv & ",""J2017"""
			strLINEcsv = strLINEcsv & ",""J2018"""
			strLINEcsv = strLINEcsv & ",""J2019"""
			' tb2 group 2 starts here at cell 113. tb2 groups begin every ten cells up to 183.
			strLINEcsv = strLINEcsv & ",""J2020"""
			strLINEcsv = strLINEcsv & ",""J2021"""
			strLINEcsv = strLINEcsv & ",""J2022"""
			strLINEcsv = strLINEcsv & ",""J2023"""
			strLINEcsv = strLINEcsv & ",""J2024"""
			strLINEcsv = strLINEcsv & ",""J2025"""
			strLINEcsv = strLINEcsv & ",""J2026"""
			strLINEcsv = strLINEcsv & ",""J2027"""
			strLINEcsv = strLINEcsv & ",""J2028"""
			strLINEcsv = strLINEcsv & ",""J2029"""
			strLINEcsv = strLINEcsv & ",""J2030"""
			strLINEcsv = strLINEcsv & ",""J2031"""
			strLINEcsv = strLINEcsv & ",""J2032"""
			strLINEcsv = strLINEcsv & ",""J2033"""
			strLINEcsv = strLINEcsv & ",""J2034"""
			strLINEcsv = strLINEcsv & ",""J2035"""
			strLINEcsv = strLINEcsv & ",""J2036"""
			strLINEcsv = strLINEcsv & ",""J2037"""
			strLINEcsv = strLINEcsv & ",""J2038"""
			strLINEcsv = strLINEcsv & ",""J2039"""
			strLINEcsv = strLINEcsv & ",""J2040"""
			strLINEcsv = strLINEcsv & ",""J2041"""
			strLINEcsv = strLINEcsv & ",""J2042"""
			strLINEcsv = strLINEcsv & ",""J2043"""
			strLINEcsv = strLINEcsv & ",""J2044"""
			strLINEcsv = strLINEcsv & ",""J2045"""
			strLINEcsv = strLINEcsv & ",""J2046"""
			strLINEcsv = strLINEcsv & ",""J2047"""
			strLINEcsv = strLINEcsv & ",""J2048"""
			strLINEcsv = strLINEcsv & ",""J2049"""
			strLINEcsv = strLINEcsv & ",""J2050"""
			strLINEcsv = strLINEcsv & ",""J2051"""
			strLINEcsv = strLINEcsv & ",""J2052"""
			strLINEcsv = strLINEcsv & ",""J2053"""
			strLINEcsv = strLINEcsv & ",""J2054"""
			strLINEcsv = strLINEcsv & ",""J2055"""
			strLINEcsv = strLINEcsv & ",""J2056"""
			strLINEcsv = strLINEcsv & ",""J2057"""
			strLINEcsv = strLINEcsv & ",""J2058"""
			strLINEcsv = strLINEcsv & ",""J2059"""
			strLINEcsv = strLINEcsv & ",""J2060"""
			strLINEcsv = strLINEcsv & ",""J2061"""
			strLINEcsv = strLINEcsv & ",""J2062"""
			strLINEcsv = strLINEcsv & ",""J2063"""
			strLINEcsv = strLINEcsv & ",""J2064"""
			strLINEcsv = strLINEcsv & ",""J2065"""
			strLINEcsv = strLINEcsv & ",""J2066"""
			strLINEcsv = strLINEcsv & ",""J2067"""
			strLINEcsv = strLINEcsv & ",""J2068"""
			strLINEcsv = strLINEcsv & ",""J2069"""
			strLINEcsv = strLINEcsv & ",""J2070"""
			strLINEcsv = strLINEcsv & ",""J2071"""
			strLINEcsv = strLINEcsv & ",""J2072"""
			strLINEcsv = strLINEcsv & ",""J2073"""
			strLINEcsv = strLINEcsv & ",""J2074"""
			strLINEcsv = strLINEcsv & ",""J2075"""
			strLINEcsv = strLINEcsv & ",""J2076"""
			strLINEcsv = strLINEcsv & ",""J2077"""
			strLINEcsv = strLINEcsv & ",""J2078"""
			strLINEcsv = strLINEcsv & ",""J2079"""
			strLINEcsv = strLINEcsv & ",""J2080"""
			strLINEcsv = strLINEcsv & ",""J2081"""
			strLINEcsv = strLINEcsv & ",""J2082"""
			strLINEcsv = strLINEcsv & ",""J2083"""
			strLINEcsv = strLINEcsv & ",""J2084"""
			strLINEcsv = strLINEcsv & ",""J2085"""
			strLINEcsv = strLINEcsv & ",""J2086"""
			strLINEcsv = strLINEcsv & ",""J2087"""
			strLINEcsv = strLINEcsv & ",""J2088"""
			strLINEcsv = strLINEcsv & ",""J2089"""
			' J2090 is cell 183, the start of tb2 group 9. J2099 ends it at cell 192.
			strLINEcsv = strLINEcsv & ",""J2090"""
			strLINEcsv = strLINEcsv & ",""J2091"""
			strLINEcsv = strLINEcsv & ",""J2092"""
			strLINEcsv = strLINEcsv & ",""J2093"""
			strLINEcsv = strLINEcsv & ",""J2094"""
			strLINEcsv = strLINEcsv & ",""J2095"""
			strLINEcsv = strLINEcsv & ",""J2096"""
			strLINEcsv = strLINEcsv & ",""J2097"""
			strLINEcsv = strLINEcsv & ",""J2098"""
			strLINEcsv = strLINEcsv & ",""J2099"""
			' J2501 to J2509 occupy cells 193-200 and are filled from JISY08F32A.
			strLINEcsv = strLINEcsv & ",""J2501"""
			strLINEcsv = strLINEcsv & ",""J2502"""
			strLINEcsv = strLINEcsv & ",""J2503"""
			strLINEcsv = strLINEcsv & ",""J2504"""
			strLINEcsv = strLINEcsv & ",""J2505"""
			strLINEcsv = strLINEcsv & ",""J2506"""
			' J2508 comes straight after J2506, matching the data side, which has no J2507 lookup.
			strLINEcsv = strLINEcsv & ",""J2508"""
			strLINEcsv = strLINEcsv & ",""J2509"""
			' J30gf maps to tb3 column J301f0g as for tb1, with field 6 skipped, so J3015 is
			' followed directly by J3017. The same holds for J40gf and tb4 below.
			strLINEcsv = strLINEcsv & ",""J3010"""
			' J3011 to J3015 are cells 202-206. J3017 follows at 207 because tb3 has no field 6.
			strLINEcsv = strLINEcsv & ",""J3011"""
			strLINEcsv = strLINEcsv & ",""J3012"""
			strLINEcsv = strLINEcsv & ",""J3013"""
			strLINEcsv = strLINEcsv & ",""J3014"""
			strLINEcsv = strLINEcsv & ",""J3015"""
			strLINEcsv = strLINEcsv & ",""J3017"""
			strLINEcsv = strLINEcsv & ",""J3018"""
			strLINEcsv = strLINEcsv & ",""J3019"""
			' tb3 group 2 begins at cell 210, nine cells after group 1. Group 9 begins at 273.
			strLINEcsv = strLINEcsv & ",""J3020"""
			strLINEcsv = strLINEcsv & ",""J3021"""
			strLINEcsv = strLINEcsv & ",""J3022"""
			strLINEcsv = strLINEcsv & ",""J3023"""
			strLINEcsv = strLINEcsv & ",""J3024"""
			strLINEcsv = strLINEcsv & ",""J3025"""
			strLINEcsv = strLINEcsv & ",""J3027"""
			strLINEcsv = strLINEcsv & ",""J3028"""
			strLINEcsv = strLINEcsv & ",""J3029"""
			strLINEcsv = strLINEcsv & ",""J3030"""
			strLINEcsv = strLINEcsv & ",""J3031"""
			strLINEcsv = strLINEcsv & ",""J3032"""
			strLINEcsv = strLINEcsv & ",""J3033"""
			strLINEcsv = strLINEcsv & ",""J3034"""
			strLINEcsv = strLINEcsv & ",""J3035"""
			strLINEcsv = strLINEcsv & ",""J3037"""
			strLINEcsv = strLINEcsv & ",""J3038"""
			strLINEcsv = strLINEcsv & ",""J3039"""
			strLINEcsv = strLINEcsv & ",""J3040"""
			strLINEcsv = strLINEcsv & ",""J3041"""
			strLINEcsv = strLINEcsv & ",""J3042"""
			strLINEcsv = strLINEcsv & ",""J3043"""
			strLINEcsv = strLINEcsv & ",""J3044"""
			strLINEcsv = strLINEcsv & ",""J3045"""
			strLINEcsv = strLINEcsv & ",""J3047"""
			strLINEcsv = strLINEcsv & ",""J3048"""
			strLINEcsv = strLINEcsv & ",""J3049"""
			strLINEcsv = strLINEcsv & ",""J3050"""
			strLINEcsv = strLINEcsv & ",""J3051"""
			strLINEcsv = strLINEcsv & ",""J3052"""
			strLINEcsv = strLINEcsv & ",""J3053"""
			strLINEcsv = strLINEcsv & ",""J3054"""
			strLINEcsv = strLINEcsv & ",""J3055"""
			strLINEcsv = strLINEcsv & ",""J3057"""
			strLINEcsv = strLINEcsv & ",""J3058"""
			strLINEcsv = strLINEcsv & ",""J3059"""
			strLINEcsv = strLINEcsv & ",""J3060"""
			strLINEcsv = strLINEcsv & ",""J3061"""
			strLINEcsv = strLINEcsv & ",""J3062"""
			strLINEcsv = strLINEcsv & ",""J3063"""
			strLINEcsv = strLINEcsv & ",""J3064"""
			strLINEcsv = strLINEcsv & ",""J3065"""
			strLINEcsv = strLINEcsv & ",""J3067"""
			strLINEcsv = strLINEcsv & ",""J3068"""
			strLINEcsv = strLINEcsv & ",""J3069"""
			strLINEcsv = strLINEcsv & ",""J3070"""
			strLINEcsv = strLINEcsv & ",""J3071"""
			strLINEcsv = strLINEcsv & ",""J3072"""
			strLINEcsv = strLINEcsv & ",""J3073"""
			strLINEcsv = strLINEcsv & ",""J3074"""
			strLINEcsv = strLINEcsv & ",""J3075"""
			strLINEcsv = strLINEcsv & ",""J3077"""
			strLINEcsv = strLINEcsv & ",""J3078"""
			strLINEcsv = strLINEcsv & ",""J3079"""
			strLINEcsv = strLINEcsv & ",""J3080"""
			strLINEcsv = strLINEcsv & ",""J3081"""
			strLINEcsv = strLINEcsv & ",""J3082"""
			strLINEcsv = strLINEcsv & ",""J3083"""
			strLINEcsv = strLINEcsv & ",""J3084"""
			strLINEcsv = strLINEcsv & ",""J3085"""
			strLINEcsv = strLINEcsv & ",""J3087"""
			strLINEcsv = strLINEcsv & ",""J3088"""
			strLINEcsv = strLINEcsv & ",""J3089"""
			' J3090 is cell 273. J3099 at cell 281 ends the tb3 table cells.
			strLINEcsv = strLINEcsv & ",""J3090"""
			strLINEcsv = strLINEcsv & ",""J3091"""
			strLINEcsv = strLINEcsv & ",""J3092"""
			strLINEcsv = strLINEcsv & ",""J3093"""
			strLINEcsv = strLINEcsv & ",""J3094"""
			strLINEcsv = strLINEcsv & ",""J3095"""
			strLINEcsv = strLINEcsv & ",""J3097"""
			strLINEcsv = strLINEcsv & ",""J3098"""
			strLINEcsv = strLINEcsv & ",""J3099"""
			' Cells 282-288 hold J3501 to J3505, then J3508 and J3509.
			strLINEcsv = strLINEcsv & ",""J3501"""
			strLINEcsv = strLINEcsv & ",""J3502"""
			strLINEcsv = strLINEcsv & ",""J3503"""
			strLINEcsv = strLINEcsv & ",""J3504"""
			strLINEcsv = strLINEcsv & ",""J3505"""
			' J3508 comes right after J3505, with no J3506 or J3507 cell in the header or in the
			' data.
			strLINEcsv = strLINEcsv & ",""J3508"""
			strLINEcsv = strLINEcsv & ",""J3509"""
			' tb4 header names start here at cell 289. They follow the J30gf rule with 4 in place
			' of 3.
			strLINEcsv = strLINEcsv & ",""J4010"""
			strLINEcsv = strLINEcsv & ",""J4011"""
			strLINEcsv = strLINEcsv & ",""J4012"""
			strLINEcsv = strLINEcsv & ",""J4013"""
			strLINEcsv = strLINEcsv & ",""J4014"""
			strLINEcsv = strLINEcsv & ",""J4015"""
			strLINEcsv = strLINEcsv & ",""J4017"""
			strLINEcsv = strLINEcsv & ",""J4018"""
			strLINEcsv = strLINEcsv & ",""J4019"""
			' J4020 starts tb4 group 2 at cell 298 = 289 + 9.
			strLINEcsv = strLINEcsv & ",""J4020"""
			strLINEcsv = strLINEcsv & ",""J4021"""
			strLINEcsv = strLINEcsv & ",""J4022"""
			strLINEcsv = strLINEcsv & ",""J4023"""
			strLINEcsv = strLINEcsv & ",""J4024"""
			strLINEcsv = strLINEcsv & ",""J4025"""
			strLINEcsv = strLINEcsv & ",""J4027"""
			strLINEcsv = strLINEcsv & ",""J4028"""
			strLINEcsv = strLINEcsv & ",""J4029"""
			strLINEcsv = strLINEcsv & ",""J4030"""
			strLINEcsv = strLINEcsv & ",""J4031"""
			strLINEcsv = strLINEcsv & ",""J4032"""
			strLINEcsv = strLINEcsv & ",""J4033"""
			strLINEcsv = strLINEcsv & ",""J4034"""
			strLINEcsv = strLINEcsv & ",""J4035"""
			strLINEcsv = strLINEcsv & ",""J4037"""
			strLINEcsv = strLINEcsv & ",""J4038"""
			strLINEcsv = strLINEcsv & ",""J4039"""
			strLINEcsv = strLINEcsv & ",""J4040"""
			strLINEcsv = strLINEcsv & ",""J4041"""
			strLINEcsv = strLINEcsv & ",""J4042"""
			strLINEcsv = strLINEcsv & ",""J4043"""
			strLINEcsv = strLINEcsv & ",""J4044"""
			strLINEcsv = strLINEcsv & ",""J4045"""
			strLINEcsv = strLINEcsv & ",""J4047"""
			strLINEcsv = strLINEcsv & ",""J4048"""
			strLINEcsv = strLINEcsv & ",""J4049"""
			strLINEcsv = strLINEcsv & ",""J4050"""
			strLINEcsv = strLINEcsv & ",""J4051"""
			strLINEcsv = strLINEcsv & ",""J4052"""
			strLINEcsv = strLINEcsv & ",""J4053"""
			strLINEcsv = strLINEcsv & ",""J4054"""
			strLINEcsv = strLINEcsv & ",""J4055"""
			strLINEcsv = strLINEcsv & ",""J4057"""
			strLINEcsv = strLINEcsv & ",""J4058"""
			strLINEcsv = strLINEcsv & ",""J4059"""
			strLINEcsv = strLINEcsv & ",""J4060"""
			strLINEcsv = strLINEcsv & ",""J4061"""
			strLINEcsv = strLINEcsv & ",""J4062"""
			strLINEcsv = strLINEcsv & ",""J4063"""
			strLINEcsv = strLINEcsv & ",""J4064"""
			strLINEcsv = strLINEcsv & ",""J4065"""
			strLINEcsv = strLINEcsv & ",""J4067"""
			strLINEcsv = strLINEcsv & ",""J4068"""
			strLINEcsv = strLINEcsv & ",""J4069"""
			strLINEcsv = strLINEcsv & ",""J4070"""
			strLINEcsv = strLINEcsv & ",""J4071"""
			strLINEcsv = strLINEcsv & ",""J4072"""
			strLINEcsv = strLINEcsv & ",""J4073"""
			strLINEcsv = strLINEcsv & ",""J4074"""
			strLINEcsv = strLINEcsv & ",""J4075"""
			strLINEcsv = strLINEcsv & ",""J4077"""
			strLINEcsv = strLINEcsv & ",""J4078"""
			strLINEcsv = strLINEcsv & ",""J4079"""
			strLINEcsv = strLINEcsv & ",""J4080"""
			strLINEcsv = strLINEcsv & ",""J4081"""
			strLINEcsv = strLINEcsv & ",""J4082"""
			strLINEcsv = strLINEcsv & ",""J4083"""
			strLINEcsv = strLINEcsv & ",""J4084"""
			strLINEcsv = strLINEcsv & ",""J4085"""
			strLINEcsv = strLINEcsv & ",""J4087"""
			strLINEcsv = strLINEcsv & ",""J4088"""
			strLINEcsv = strLINEcsv & ",""J4089"""
			' J4090 is cell 289 + 72 = 361. J4099 at 369 is the last tb4 table cell.
			strLINEcsv = strLINEcsv & ",""J4090"""
			strLINEcsv = strLINEcsv & ",""J4091"""
			strLINEcsv = strLINEcsv & ",""J4092"""
			strLINEcsv = strLINEcsv & ",""J4093"""
			strLINEcsv = strLINEcsv & ",""J4094"""
			strLINEcsv = strLINEcsv & ",""J4095"""
			strLINEcsv = strLINEcsv & ",""J4097"""
			strLINEcsv = strLINEcsv & ",""J4098"""
			strLINEcsv = strLINEcsv & ",""J4099"""
			' J4501 is cell 370. Together with J4502-J4505, J4508 and J4509 it makes up the final
			' seven cells.
			strLINEcsv = strLINEcsv & ",""J4501"""
			strLINEcsv = strLINEcsv & ",""J4502"""
			strLINEcsv = strLINEcsv & ",""J4503"""
			strLINEcsv = strLINEcsv & ",""J4504"""
			strLINEcsv = strLINEcsv & ",""J4505"""
			strLINEcsv = strLINEcsv & ",""J4508"""
			' J4509 is cell 376, the last header cell. No comma follows it, and each data line
			' also ends with its J4509 value.
			strLINEcsv = strLINEcsv & ",""J4509"""

			' WriteLine adds the writer's NewLine, which by default is Environment.NewLine. The
			' text is encoded to code page 932 as it is written.
			cSw.WriteLine(strLINEcsv)

			' The query runs inside the Try, so a failing query is wrapped below and the
			' header-only file is removed.
			myReader = DBJ.ExecuteSql2(SQL, -1)

			' With no rows the loop is skipped and the file holds only the header. Finally deletes
			' it, and the method still returns True.
			If myReader.HasRows Then
				' Read moves to the next row and returns False after the last one. Because HasRows
				' already reported data, the first pass always has a row. WW is written only after
				' all 376 cells are built, so a throw part-way through a row writes nothing for
				' that row.
				Do While myReader.Read
					' Cells are appended in header order. The year comes first, quoted, formatted
					' by GetWareki2 from tb1 NENDO with the pattern ggJJ年度. Next is the insurer
					' number, unquoted, padded to at least three digits by Val and the 000 format:
					' 7 gives 007 and 1234 stays 1234. Last is the name from 保険者マスタ for this TCD
					' and HCD, quoted, or an empty cell when the lookup returns an empty string.
					WW = ""

					'年度
					WW = WW & """" & GetWareki2(CStr(myReader.Item("tb1_NENDO")), "ggJJ年度") & """"

					'保険者番号
					WW = WW & "," & Val(myReader.Item("tb1_HCD")).ToString("000")

					'保険者名
					WW = WW & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD")), """", """""") & """", "")

					' J0151 comes from the JISY08F32A row for the same NENDO, TCD and HCD. It is
					' cut to eight decimals by the same truncation: 0.123456789 becomes
					' 0.12345678, and 1.5 is padded to 1.50000000. Decimal.Parse throws unless the
					' lookup yields numeric text, so every exported row needs a usable J0151
					' value.
					WW = WW & "," & (Fix(Decimal.Parse(Refer2("JISY08F32A", "J0151", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000")
					' Field 0 is the only quoted text field in each group. NULL and an empty
					' string both give an empty cell; any other value is wrapped in double quotes
					' with inner quotes doubled. The remaining fields of the group are appended unquoted.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb1_J101001")), "", If(myReader.Item("tb1_J101001") <> "", """" & Replace(myReader.Item("tb1_J101001"), """", """""") & """", ""))
					' Fields 1 to 6 and 8 to 9 go out as the reader value turned into text, with
					' no quoting or number format. Their text form therefore follows the column
					' type and the current culture.
					WW = WW & "," & myReader.Item("tb1_J101101")
					' Raw fields are joined in as the text form of whatever the reader returns.
					' J101201 is cell 7 and J101601 at cell 11 is the last raw field before the
					' ratio.
					WW = WW & "," & myReader.Item("tb1_J101201")
					WW = WW & "," & myReader.Item("tb1_J101301")
					WW = WW & "," & myReader.Item("tb1_J101401")
					WW = WW & "," & myReader.Item("tb1_J101501")
					' Field 6 of group 1, cell 11. The ratio that follows is cell 12.
					WW = WW & "," & myReader.Item("tb1_J101601")
					' Ratio columns are field 7 of every tb1 and tb2 group, and they are cut to
					' four decimals, not rounded. For example, 12.34567 × 10000 = 123456.7, Fix
					' gives 123456, and ÷ 10000 gives 12.3456. Fix truncates toward zero, so
					' -0.12345 becomes -0.1234, not -0.1235. The reader value is converted to text
					' and parsed with Decimal.Parse, so a NULL or non-numeric value throws and
					' stops the export at this row.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb1_J101701")) * 10000) / 10000).ToString("0.0000")
					' Fields 8 and 9 close each tb1 group. J101801 is cell 13 and J101901 is cell
					' 14.
					WW = WW & "," & myReader.Item("tb1_J101801")
					WW = WW & "," & myReader.Item("tb1_J101901")
					' Field 0 of group 2, cell 15. A value such as A"B is written as "A""B", and
					' x,y is written as "x,y", so it stays one cell.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb1_J101002")), "", If(myReader.Item("tb1_J101002") <> "", """" & Replace(myReader.Item("tb1_J101002"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb1_J101102")
					WW = WW & "," & myReader.Item("tb1_J101202")
					WW = WW & "," & myReader.Item("tb1_J101302")
					WW = WW & "," & myReader.Item("tb1_J101402")
					WW = WW & "," & myReader.Item("tb1_J101502")
					WW = WW & "," & myReader.Item("tb1_J101602")
					' J101702, cell 22. For 0.99999, × 10000 gives 9999.9, Fix gives 9999 and ÷
					' 10000 gives 0.9999, never 1.0000.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb1_J101702")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb1_J101802")
					WW = WW & "," & myReader.Item("tb1_J101902")
					' Group 3 starts at cell 25. NULL and empty text in this field give the same
					' empty cell, so the two cannot be told apart in the file.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb1_J101003")), "", If(myReader.Item("tb1_J101003") <> "", """" & Replace(myReader.Item("tb1_J101003"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb1_J101103")
					WW = WW & "," & myReader.Item("tb1_J101203")
					WW = WW & "," & myReader.Item("tb1_J101303")
					WW = WW & "," & myReader.Item("tb1_J101403")
					WW = WW & "," & myReader.Item("tb1_J101503")
					WW = WW & "," & myReader.Item("tb1_J101603")
					' J101703, cell 32. For 100, × 10000 gives 1000000, which passes Fix
					' unchanged, and the format pads the result to 100.0000.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb1_J101703")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb1_J101803")
					WW = WW & "," & myReader.Item("tb1_J101903")
					' Group 4 starts at cell 35 with this quoted field 0.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb1_J101004")), "", If(myReader.Item("tb1_J101004") <> "", """" & Replace(myReader.Item("tb1_J101004"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb1_J101104")
					WW = WW & "," & myReader.Item("tb1_J101204")
					WW = WW & "," & myReader.Item("tb1_J101304")
					WW = WW & "," & myReader.Item("tb1_J101404")
					WW = WW & "," & myReader.Item("tb1_J101504")
					WW = WW & "," & myReader.Item("tb1_J101604")
					' J101704, cell 42. For -2.71828, × 10000 gives -27182.8, Fix gives -27182,
					' and the result is -2.7182.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb1_J101704")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb1_J101804")
					WW = WW & "," & myReader.Item("tb1_J101904")
					' Group 5 starts at cell 45.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb1_J101005")), "", If(myReader.Item("tb1_J101005") <> "", """" & Replace(myReader.Item("tb1_J101005"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb1_J101105")
					WW = WW & "," & myReader.Item("tb1_J101205")
					WW = WW & "," & myReader.Item("tb1_J101305")
					WW = WW & "," & myReader.Item("tb1_J101405")
					WW = WW & "," & myReader.Item("tb1_J101505")
					WW = WW & "," & myReader.Item("tb1_J101605")
					' J101705, cell 52. For 0.00004, × 10000 gives 0.4, Fix gives 0, and the
					' output is 0.0000, so any value smaller in size than 0.0001 prints as zero.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb1_J101705")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb1_J101805")
					WW = WW & "," & myReader.Item("tb1_J101905")
					' Group 6 starts at cell 55.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb1_J101006")), "", If(myReader.Item("tb1_J101006") <> "", """" & Replace(myReader.Item("tb1_J101006"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb1_J101106")
					WW = WW & "," & myReader.Item("tb1_J101206")
					WW = WW & "," & myReader.Item("tb1_J101306")
					WW = WW & "," & myReader.Item("tb1_J101406")
					WW = WW & "," & myReader.Item("tb1_J101506")
					WW = WW & "," & myReader.Item("tb1_J101606")
					' J101706, cell 62. The 0 pattern shows every integer digit: 1234.56789
					' becomes 12345678.9, then 12345678, and is written as 1234.5678.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb1_J101706")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb1_J101806")
					WW = WW & "," & myReader.Item("tb1_J101906")
					' Group 7 starts at cell 65.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb1_J101007")), "", If(myReader.Item("tb1_J101007") <> "", """" & Replace(myReader.Item("tb1_J101007"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb1_J101107")
					WW = WW & "," & myReader.Item("tb1_J101207")
					WW = WW & "," & myReader.Item("tb1_J101307")
					WW = WW & "," & myReader.Item("tb1_J101407")
					WW = WW & "," & myReader.Item("tb1_J101507")
					WW = WW & "," & myReader.Item("tb1_J101607")
					' J101707, cell 72. Decimal.Parse with no provider reads with the current
					' culture and its Number style, so a sign and group separators are accepted
					' but exponent text such as 1E-3 throws.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb1_J101707")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb1_J101807")
					WW = WW & "," & myReader.Item("tb1_J101907")
					' Group 8 starts at cell 75.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb1_J101008")), "", If(myReader.Item("tb1_J101008") <> "", """" & Replace(myReader.Item("tb1_J101008"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb1_J101108")
					WW = WW & "," & myReader.Item("tb1_J101208")
					WW = WW & "," & myReader.Item("tb1_J101308")
					WW = WW & "," & myReader.Item("tb1_J101408")
					WW = WW & "," & myReader.Item("tb1_J101508")
					WW = WW & "," & myReader.Item("tb1_J101608")
					' J101708, cell 82. Decimal tops out near 7.9 × 10^28, so a value above about
					' 7.9 × 10^24 overflows at the × 10000 step and throws.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb1_J101708")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb1_J101808")
					WW = WW & "," & myReader.Item("tb1_J101908")
					' Group 9 starts at cell 85.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb1_J101009")), "", If(myReader.Item("tb1_J101009") <> "", """" & Replace(myReader.Item("tb1_J101009"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb1_J101109")
					WW = WW & "," & myReader.Item("tb1_J101209")
					WW = WW & "," & myReader.Item("tb1_J101309")
					WW = WW & "," & myReader.Item("tb1_J101409")
					WW = WW & "," & myReader.Item("tb1_J101509")
					WW = WW & "," & myReader.Item("tb1_J101609")
					' J101709, cell 92. Fix of a Decimal stays Decimal, and dividing by the
					' Integer 10000 also gives a Decimal, so no binary floating-point rounding
					' enters the result.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb1_J101709")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb1_J101809")
					' J101909 is cell 94, the last tb1 table cell, before the J15xx lookups.
					WW = WW & "," & myReader.Item("tb1_J101909")
					' The 5xx values come from the JISY08F32A row keyed by the tb1 year, TCD and
					' HCD. They are written as returned, unquoted and unformatted. In this filter
					' NENDO is quoted text while TCD and HCD are inserted bare, so those two must
					' read as literals there. J1507 is left out here, as it is in the header.
					WW = WW & "," & Refer2("JISY08F32A", "J1501", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' Each lookup rebuilds the same NENDO, TCD and HCD filter. With J0151 there
					' are 31 such filters per row, and a change to the key has to be made in every
					' one of them.
					WW = WW & "," & Refer2("JISY08F32A", "J1502", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J1503 is cell 97. An empty string from Refer2 leaves the cell empty between
					' its commas.
					WW = WW & "," & Refer2("JISY08F32A", "J1503", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					WW = WW & "," & Refer2("JISY08F32A", "J1504", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					WW = WW & "," & Refer2("JISY08F32A", "J1505", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J1506 is cell 100 and comes just before J1508.
					WW = WW & "," & Refer2("JISY08F32A", "J1506", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J1508 is cell 101. The J1507 lookup is absent, so this value sits where
					' J1507 would have been.
					WW = WW & "," & Refer2("JISY08F32A", "J1508", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J1509 is cell 102 and ends the tb1 part of the line.
					WW = WW & "," & Refer2("JISY08F32A", "J1509", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' The tb2 block repeats the tb1 pattern per group: quoted text in field 0, raw
					' fields 1-6, the four-decimal ratio in field 7, then raw fields 8-9.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb2_J201001")), "", If(myReader.Item("tb2_J201001") <> "", """" & Replace(myReader.Item("tb2_J201001"), """", """""") & """", ""))
					' Field 1 of tb2 group 1, cell 104. It is written raw like the tb1 fields.
					WW = WW & "," & myReader.Item("tb2_J201101")
					WW = WW & "," & myReader.Item("tb2_J201201")
					WW = WW & "," & myReader.Item("tb2_J201301")
					WW = WW & "," & myReader.Item("tb2_J201401")
					WW = WW & "," & myReader.Item("tb2_J201501")
					WW = WW & "," & myReader.Item("tb2_J201601")
					' J201701, cell 110. For 0.12344999, × 10000 gives 1234.4999, Fix gives 1234,
					' and the result is 0.1234; a rounding step would also give 0.1234 here, but
					' not for 0.12345.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb2_J201701")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb2_J201801")
					WW = WW & "," & myReader.Item("tb2_J201901")
					' tb2 group 2 starts at cell 113.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb2_J201002")), "", If(myReader.Item("tb2_J201002") <> "", """" & Replace(myReader.Item("tb2_J201002"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb2_J201102")
					WW = WW & "," & myReader.Item("tb2_J201202")
					WW = WW & "," & myReader.Item("tb2_J201302")
					WW = WW & "," & myReader.Item("tb2_J201402")
					WW = WW & "," & myReader.Item("tb2_J201502")
					WW = WW & "," & myReader.Item("tb2_J201602")
					' J201702 is cell 120. Any NULL among the 36 ratio columns stops the whole
					' export at this row.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb2_J201702")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb2_J201802")
					WW = WW & "," & myReader.Item("tb2_J201902")
					' tb2 group 3 starts at cell 123.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb2_J201003")), "", If(myReader.Item("tb2_J201003") <> "", """" & Replace(myReader.Item("tb2_J201003"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb2_J201103")
					WW = WW & "," & myReader.Item("tb2_J201203")
					WW = WW & "," & myReader.Item("tb2_J201303")
					WW = WW & "," & myReader.Item("tb2_J201403")
					WW = WW & "," & myReader.Item("tb2_J201503")
					WW = WW & "," & myReader.Item("tb2_J201603")
					' J201703, cell 130.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb2_J201703")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb2_J201803")
					WW = WW & "," & myReader.Item("tb2_J201903")
					' tb2 group 4 starts at cell 133.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb2_J201004")), "", If(myReader.Item("tb2_J201004") <> "", """" & Replace(myReader.Item("tb2_J201004"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb2_J201104")
					WW = WW & "," & myReader.Item("tb2_J201204")
					WW = WW & "," & myReader.Item("tb2_J201304")
					WW = WW & "," & myReader.Item("tb2_J201404")
					WW = WW & "," & myReader.Item("tb2_J201504")
					WW = WW & "," & myReader.Item("tb2_J201604")
					' J201704, cell 140.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb2_J201704")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb2_J201804")
					WW = WW & "," & myReader.Item("tb2_J201904")
					' tb2 group 5 starts at cell 143.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb2_J201005")), "", If(myReader.Item("tb2_J201005") <> "", """" & Replace(myReader.Item("tb2_J201005"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb2_J201105")
					WW = WW & "," & myReader.Item("tb2_J201205")
					WW = WW & "," & myReader.Item("tb2_J201305")
					WW = WW & "," & myReader.Item("tb2_J201405")
					WW = WW & "," & myReader.Item("tb2_J201505")
					WW = WW & "," & myReader.Item("tb2_J201605")
					' J201705, cell 150.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb2_J201705")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb2_J201805")
					WW = WW & "," & myReader.Item("tb2_J201905")
					' tb2 group 6 starts at cell 153.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb2_J201006")), "", If(myReader.Item("tb2_J201006") <> "", """" & Replace(myReader.Item("tb2_J201006"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb2_J201106")
					WW = WW & "," & myReader.Item("tb2_J201206")
					WW = WW & "," & myReader.Item("tb2_J201306")
					WW = WW & "," & myReader.Item("tb2_J201406")
					WW = WW & "," & myReader.Item("tb2_J201506")
					WW = WW & "," & myReader.Item("tb2_J201606")
					' J201706, cell 160.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb2_J201706")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb2_J201806")
					WW = WW & "," & myReader.Item("tb2_J201906")
					' tb2 group 7 starts at cell 163.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb2_J201007")), "", If(myReader.Item("tb2_J201007") <> "", """" & Replace(myReader.Item("tb2_J201007"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb2_J201107")
					WW = WW & "," & myReader.Item("tb2_J201207")
					WW = WW & "," & myReader.Item("tb2_J201307")
					WW = WW & "," & myReader.Item("tb2_J201407")
					WW = WW & "," & myReader.Item("tb2_J201507")
					WW = WW & "," & myReader.Item("tb2_J201607")
					' J201707, cell 170.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb2_J201707")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb2_J201807")
					WW = WW & "," & myReader.Item("tb2_J201907")
					' tb2 group 8 starts at cell 173.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb2_J201008")), "", If(myReader.Item("tb2_J201008") <> "", """" & Replace(myReader.Item("tb2_J201008"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb2_J201108")
					WW = WW & "," & myReader.Item("tb2_J201208")
					WW = WW & "," & myReader.Item("tb2_J201308")
					WW = WW & "," & myReader.Item("tb2_J201408")
					WW = WW & "," & myReader.Item("tb2_J201508")
					WW = WW & "," & myReader.Item("tb2_J201608")
					' J201708, cell 180.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb2_J201708")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb2_J201808")
					WW = WW & "," & myReader.Item("tb2_J201908")
					' tb2 group 9 starts at cell 183.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb2_J201009")), "", If(myReader.Item("tb2_J201009") <> "", """" & Replace(myReader.Item("tb2_J201009"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb2_J201109")
					WW = WW & "," & myReader.Item("tb2_J201209")
					WW = WW & "," & myReader.Item("tb2_J201309")
					WW = WW & "," & myReader.Item("tb2_J201409")
					WW = WW & "," & myReader.Item("tb2_J201509")
					WW = WW & "," & myReader.Item("tb2_J201609")
					' J201709, cell 190. Fields 8 and 9 follow at 191 and 192.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb2_J201709")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb2_J201809")
					' J201909 is cell 192, the last tb2 table cell.
					WW = WW & "," & myReader.Item("tb2_J201909")
					' J2501-J2509 without J2507 come from the same source and key as the J15xx
					' values, still keyed by the tb1 year, TCD and HCD.
					WW = WW & "," & Refer2("JISY08F32A", "J2501", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J2502 is cell 194. It is still keyed on the tb1 aliases, which the joins
					' make equal to the tb2 keys.
					WW = WW & "," & Refer2("JISY08F32A", "J2502", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					WW = WW & "," & Refer2("JISY08F32A", "J2503", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					WW = WW & "," & Refer2("JISY08F32A", "J2504", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					WW = WW & "," & Refer2("JISY08F32A", "J2505", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J2506 is cell 198.
					WW = WW & "," & Refer2("JISY08F32A", "J2506", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J2508 is cell 199. There is no J2507 lookup, to match the header.
					WW = WW & "," & Refer2("JISY08F32A", "J2508", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J2509 is cell 200 and ends the tb2 part of the line.
					WW = WW & "," & Refer2("JISY08F32A", "J2509", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' The tb3 block has the same pattern without field 6: quoted field 0, raw
					' fields 1-5, the ratio, then raw fields 8-9.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb3_J301001")), "", If(myReader.Item("tb3_J301001") <> "", """" & Replace(myReader.Item("tb3_J301001"), """", """""") & """", ""))
					' Field 1 of tb3 group 1, cell 202, after J301001 at cell 201.
					WW = WW & "," & myReader.Item("tb3_J301101")
					WW = WW & "," & myReader.Item("tb3_J301201")
					WW = WW & "," & myReader.Item("tb3_J301301")
					WW = WW & "," & myReader.Item("tb3_J301401")
					' J301501 is cell 206, the last raw field before the ratio at 207.
					WW = WW & "," & myReader.Item("tb3_J301501")
					' In tb3 and tb4 the ratio is the seventh cell of a group, right after field
					' 5, because field 6 does not exist. It is cut to four decimals exactly like
					' the tb1 ratios and fails the same way on NULL.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb3_J301701")) * 10000) / 10000).ToString("0.0000")
					' J301801 is cell 208 and J301901 is cell 209, so a tb3 group is nine cells
					' wide.
					WW = WW & "," & myReader.Item("tb3_J301801")
					WW = WW & "," & myReader.Item("tb3_J301901")
					' tb3 group 2 starts at cell 210.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb3_J301002")), "", If(myReader.Item("tb3_J301002") <> "", """" & Replace(myReader.Item("tb3_J301002"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb3_J301102")
					WW = WW & "," & myReader.Item("tb3_J301202")
					WW = WW & "," & myReader.Item("tb3_J301302")
					WW = WW & "," & myReader.Item("tb3_J301402")
					WW = WW & "," & myReader.Item("tb3_J301502")
					' J301702 is cell 216 = 210 + 6.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb3_J301702")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb3_J301802")
					WW = WW & "," & myReader.Item("tb3_J301902")
					' tb3 group 3 starts at cell 219.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb3_J301003")), "", If(myReader.Item("tb3_J301003") <> "", """" & Replace(myReader.Item("tb3_J301003"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb3_J301103")
					WW = WW & "," & myReader.Item("tb3_J301203")
					WW = WW & "," & myReader.Item("tb3_J301303")
					WW = WW & "," & myReader.Item("tb3_J301403")
					WW = WW & "," & myReader.Item("tb3_J301503")
					' J301703, cell 225.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb3_J301703")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb3_J301803")
					WW = WW & "," & myReader.Item("tb3_J301903")
					' tb3 group 4 starts at cell 228.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb3_J301004")), "", If(myReader.Item("tb3_J301004") <> "", """" & Replace(myReader.Item("tb3_J301004"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb3_J301104")
					WW = WW & "," & myReader.Item("tb3_J301204")
					WW = WW & "," & myReader.Item("tb3_J301304")
					WW = WW & "," & myReader.Item("tb3_J301404")
					WW = WW & "," & myReader.Item("tb3_J301504")
					' J301704, cell 234.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb3_J301704")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb3_J301804")
					WW = WW & "," & myReader.Item("tb3_J301904")
					' tb3 group 5 starts at cell 237.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb3_J301005")), "", If(myReader.Item("tb3_J301005") <> "", """" & Replace(myReader.Item("tb3_J301005"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb3_J301105")
					WW = WW & "," & myReader.Item("tb3_J301205")
					WW = WW & "," & myReader.Item("tb3_J301305")
					WW = WW & "," & myReader.Item("tb3_J301405")
					WW = WW & "," & myReader.Item("tb3_J301505")
					' J301705, cell 243.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb3_J301705")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb3_J301805")
					WW = WW & "," & myReader.Item("tb3_J301905")
					' tb3 group 6 starts at cell 246.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb3_J301006")), "", If(myReader.Item("tb3_J301006") <> "", """" & Replace(myReader.Item("tb3_J301006"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb3_J301106")
					WW = WW & "," & myReader.Item("tb3_J301206")
					WW = WW & "," & myReader.Item("tb3_J301306")
					WW = WW & "," & myReader.Item("tb3_J301406")
					WW = WW & "," & myReader.Item("tb3_J301506")
					' J301706, cell 252.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb3_J301706")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb3_J301806")
					WW = WW & "," & myReader.Item("tb3_J301906")
					' tb3 group 7 starts at cell 255.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb3_J301007")), "", If(myReader.Item("tb3_J301007") <> "", """" & Replace(myReader.Item("tb3_J301007"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb3_J301107")
					WW = WW & "," & myReader.Item("tb3_J301207")
					WW = WW & "," & myReader.Item("tb3_J301307")
					WW = WW & "," & myReader.Item("tb3_J301407")
					WW = WW & "," & myReader.Item("tb3_J301507")
					' J301707, cell 261.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb3_J301707")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb3_J301807")
					WW = WW & "," & myReader.Item("tb3_J301907")
					' tb3 group 8 starts at cell 264.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb3_J301008")), "", If(myReader.Item("tb3_J301008") <> "", """" & Replace(myReader.Item("tb3_J301008"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb3_J301108")
					WW = WW & "," & myReader.Item("tb3_J301208")
					WW = WW & "," & myReader.Item("tb3_J301308")
					WW = WW & "," & myReader.Item("tb3_J301408")
					WW = WW & "," & myReader.Item("tb3_J301508")
					' J301708, cell 270.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb3_J301708")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb3_J301808")
					WW = WW & "," & myReader.Item("tb3_J301908")
					' tb3 group 9 starts at cell 273.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb3_J301009")), "", If(myReader.Item("tb3_J301009") <> "", """" & Replace(myReader.Item("tb3_J301009"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb3_J301109")
					WW = WW & "," & myReader.Item("tb3_J301209")
					WW = WW & "," & myReader.Item("tb3_J301309")
					WW = WW & "," & myReader.Item("tb3_J301409")
					WW = WW & "," & myReader.Item("tb3_J301509")
					' J301709, cell 279.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb3_J301709")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb3_J301809")
					' J301909 is cell 281, the last tb3 table cell.
					WW = WW & "," & myReader.Item("tb3_J301909")
					' This list leaves out both J3506 and J3507, giving seven values to match the
					' seven header names.
					WW = WW & "," & Refer2("JISY08F32A", "J3501", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J3502 is cell 283, after J3501 at 282.
					WW = WW & "," & Refer2("JISY08F32A", "J3502", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					WW = WW & "," & Refer2("JISY08F32A", "J3503", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					WW = WW & "," & Refer2("JISY08F32A", "J3504", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J3505 is cell 286. The next value written is J3508.
					WW = WW & "," & Refer2("JISY08F32A", "J3505", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J3508 is cell 287, placed directly after J3505 as in the header.
					WW = WW & "," & Refer2("JISY08F32A", "J3508", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J3509 is cell 288 and ends the tb3 part of the line.
					WW = WW & "," & Refer2("JISY08F32A", "J3509", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' The tb4 block is laid out exactly like the tb3 block.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb4_J401001")), "", If(myReader.Item("tb4_J401001") <> "", """" & Replace(myReader.Item("tb4_J401001"), """", """""") & """", ""))
					' Field 1 of tb4 group 1, cell 290, after J401001 at 289.
					WW = WW & "," & myReader.Item("tb4_J401101")
					WW = WW & "," & myReader.Item("tb4_J401201")
					WW = WW & "," & myReader.Item("tb4_J401301")
					WW = WW & "," & myReader.Item("tb4_J401401")
					WW = WW & "," & myReader.Item("tb4_J401501")
					' J401701 is cell 295. Like every ratio, it is truncated toward zero to four
					' places.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb4_J401701")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb4_J401801")
					WW = WW & "," & myReader.Item("tb4_J401901")
					' tb4 group 2 starts at cell 298.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb4_J401002")), "", If(myReader.Item("tb4_J401002") <> "", """" & Replace(myReader.Item("tb4_J401002"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb4_J401102")
					WW = WW & "," & myReader.Item("tb4_J401202")
					WW = WW & "," & myReader.Item("tb4_J401302")
					WW = WW & "," & myReader.Item("tb4_J401402")
					WW = WW & "," & myReader.Item("tb4_J401502")
					' J401702, cell 304.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb4_J401702")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb4_J401802")
					WW = WW & "," & myReader.Item("tb4_J401902")
					' tb4 group 3 starts at cell 307.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb4_J401003")), "", If(myReader.Item("tb4_J401003") <> "", """" & Replace(myReader.Item("tb4_J401003"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb4_J401103")
					WW = WW & "," & myReader.Item("tb4_J401203")
					WW = WW & "," & myReader.Item("tb4_J401303")
					WW = WW & "," & myReader.Item("tb4_J401403")
					WW = WW & "," & myReader.Item("tb4_J401503")
					' J401703, cell 313.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb4_J401703")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb4_J401803")
					WW = WW & "," & myReader.Item("tb4_J401903")
					' tb4 group 4 starts at cell 316.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb4_J401004")), "", If(myReader.Item("tb4_J401004") <> "", """" & Replace(myReader.Item("tb4_J401004"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb4_J401104")
					WW = WW & "," & myReader.Item("tb4_J401204")
					WW = WW & "," & myReader.Item("tb4_J401304")
					WW = WW & "," & myReader.Item("tb4_J401404")
					WW = WW & "," & myReader.Item("tb4_J401504")
					' J401704, cell 322.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb4_J401704")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb4_J401804")
					WW = WW & "," & myReader.Item("tb4_J401904")
					' tb4 group 5 starts at cell 325.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb4_J401005")), "", If(myReader.Item("tb4_J401005") <> "", """" & Replace(myReader.Item("tb4_J401005"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb4_J401105")
					WW = WW & "," & myReader.Item("tb4_J401205")
					WW = WW & "," & myReader.Item("tb4_J401305")
					WW = WW & "," & myReader.Item("tb4_J401405")
					WW = WW & "," & myReader.Item("tb4_J401505")
					' J401705, cell 331.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb4_J401705")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb4_J401805")
					WW = WW & "," & myReader.Item("tb4_J401905")
					' tb4 group 6 starts at cell 334.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb4_J401006")), "", If(myReader.Item("tb4_J401006") <> "", """" & Replace(myReader.Item("tb4_J401006"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb4_J401106")
					WW = WW & "," & myReader.Item("tb4_J401206")
					WW = WW & "," & myReader.Item("tb4_J401306")
					WW = WW & "," & myReader.Item("tb4_J401406")
					WW = WW & "," & myReader.Item("tb4_J401506")
					' J401706, cell 340.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb4_J401706")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb4_J401806")
					WW = WW & "," & myReader.Item("tb4_J401906")
					' tb4 group 7 starts at cell 343.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb4_J401007")), "", If(myReader.Item("tb4_J401007") <> "", """" & Replace(myReader.Item("tb4_J401007"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb4_J401107")
					WW = WW & "," & myReader.Item("tb4_J401207")
					WW = WW & "," & myReader.Item("tb4_J401307")
					WW = WW & "," & myReader.Item("tb4_J401407")
					WW = WW & "," & myReader.Item("tb4_J401507")
					' J401707, cell 349.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb4_J401707")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb4_J401807")
					WW = WW & "," & myReader.Item("tb4_J401907")
					' tb4 group 8 starts at cell 352.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb4_J401008")), "", If(myReader.Item("tb4_J401008") <> "", """" & Replace(myReader.Item("tb4_J401008"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb4_J401108")
					WW = WW & "," & myReader.Item("tb4_J401208")
					WW = WW & "," & myReader.Item("tb4_J401308")
					WW = WW & "," & myReader.Item("tb4_J401408")
					WW = WW & "," & myReader.Item("tb4_J401508")
					' J401708, cell 358.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb4_J401708")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb4_J401808")
					WW = WW & "," & myReader.Item("tb4_J401908")
					' tb4 group 9 starts at cell 361.
					WW = WW & "," & If(IsDBNull(myReader.Item("tb4_J401009")), "", If(myReader.Item("tb4_J401009") <> "", """" & Replace(myReader.Item("tb4_J401009"), """", """""") & """", ""))
					WW = WW & "," & myReader.Item("tb4_J401109")
					WW = WW & "," & myReader.Item("tb4_J401209")
					WW = WW & "," & myReader.Item("tb4_J401309")
					WW = WW & "," & myReader.Item("tb4_J401409")
					WW = WW & "," & myReader.Item("tb4_J401509")
					' J401709, cell 367, the last of the 36 truncated ratios in the line.
					WW = WW & "," & (Fix(Decimal.Parse(myReader.Item("tb4_J401709")) * 10000) / 10000).ToString("0.0000")
					WW = WW & "," & myReader.Item("tb4_J401809")
					' J401909 is cell 369, the last tb4 table cell.
					WW = WW & "," & myReader.Item("tb4_J401909")
					' This list leaves out J4506 and J4507, as the J35xx list does, and these are
					' the last seven cells of the line.
					WW = WW & "," & Refer2("JISY08F32A", "J4501", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J4502 is cell 371, after J4501 at 370.
					WW = WW & "," & Refer2("JISY08F32A", "J4502", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					WW = WW & "," & Refer2("JISY08F32A", "J4503", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					WW = WW & "," & Refer2("JISY08F32A", "J4504", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					WW = WW & "," & Refer2("JISY08F32A", "J4505", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J4508 is cell 375, directly after J4505 at 374.
					WW = WW & "," & Refer2("JISY08F32A", "J4508", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))
					' J4509 is cell 376, the last cell of the line, so no comma follows it.
					WW = WW & "," & Refer2("JISY08F32A", "J4509", "NENDO='" & myReader.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader.Item("tb1_TCD") & " AND " & "HCD" & "=" & myReader.Item("tb1_HCD"))

					' Only data lines pass through CNM_CUT; the header line was written exactly as
					' built.
					cSw.WriteLine(CNM_CUT(WW))

					' This counts data lines only. Finally uses it to choose between deleting the
					' file and adding to JISCNT.
					intCSVOUTCNT = intCSVOUTCNT + 1
				Loop
			End If
			' On the normal path the file is closed here and the flag is cleared, so Finally does
			' not close it a second time.
			cSw.Close()
			' If Close throws while flushing, this line is skipped and the flag stays True. The
			' Catch then wraps that error, and Finally calls Close on the writer again.
			blnFileOpen = False

		Catch ex As Exception
			' Every failure inside the Try is wrapped here: the query, a lookup, a parse or a
			' write. The message is prefixed with the function name, and the original is kept as
			' the inner exception. Finally still closes the file and applies the delete-or-count
			' rule before the caller sees the exception.
			Throw New Exception("JY07035F1CV " & ex.Message, ex)
		Finally
			' This is true only when the Try body stopped before its own Close, meaning an
			' exception was thrown. The writer was opened outside the Try, so it is always
			' assigned at this point.
			If blnFileOpen = True Then
				' Close flushes the writer's buffer before it releases the file. Every line passed
				' to WriteLine before the failure therefore reaches the file and stays unless the
				' count is zero.
				cSw.Close()
			End If

			' This runs only after the writer is closed above. The writer keeps the file open
			' without delete sharing, so File.Delete would fail while it is still open. A file
			' that holds only the header is removed, whether the query matched no rows or a
			' failure came before the first data line. If an exception is thrown after some rows
			' were written, those lines stay in the file and their count is still added to JISCNT.
			If intCSVOUTCNT = 0 And File.Exists(pPATH) Then
				' VB's And evaluates both sides, so File.Exists runs even when lines were written.
				' An exception from Delete leaves Finally at this point and takes the place of any
				' exception already leaving the Try.
				File.Delete(pPATH)
			Else
				' JISCNT is a running total kept outside this method. It grows by the number of
				' data lines; the header is not counted. This branch is also taken with a count of
				' 0 when no file exists at pPATH, which leaves the total unchanged.
				JISCNT = JISCNT + intCSVOUTCNT
			End If

			'クローズ
			If myReader Is Nothing = False Then myReader.Dispose()
		End Try

		' This line is reached only when nothing was thrown, including the case where the file was
		' deleted for having no data lines.
		JY07035F1CV = True
	End Function

End Class
