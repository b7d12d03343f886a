' Exports one Shift-JIS CSV table that joins JISYFINP1 to JISYFINP4 on NENDO, TCD and HCD and adds
' values looked up for each row. JY07025F1CV first builds the SELECT text and writes a header of
' 376 names. It then runs the query through DBJ.ExecuteSql2 and turns each reader row into one
' comma-separated line, which goes through CNM_CUT before it is written. For each row it calls
' Refer twice for the insurer name and Refer2 thirty-one times against JISY08F22A. The SELECT
' aliases, the header names and the row statements must stay aligned field for field. The Finally
' block settles the file's fate and the count that goes into the shared JISCNT.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv


    ''' <summary>
    ''' 実行・直営用データ
    ''' </summary>
    Public Function JY07025F1CV(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The function writes the header and one line per joined row to pPATH. It then either
        ' deletes a file that has no data rows or adds the row count to JISCNT.
        Dim RS As OdbcDataReader = Nothing
        ' The statement is built as literal text with no bound parameters, and the finished string
        ' is passed unchanged to DBJ.ExecuteSql2. Every fragment appended to it starts with a
        ' space or a comma, which keeps the pieces from running together.
        Dim sCMD As String = ""
        Dim sSQL As String = ""
        Dim wFlgOpen As Boolean = False
        ' This is the number of data rows written; the header is not counted.
        Dim wCnt As Integer = 0

        ' Every column is aliased with its table prefix. The loop reads fields by these aliases,
        ' so the SELECT order is free, but each alias must match the name used in the loop.
        sCMD = "SELECT "
        ' TCD, NENDO and HCD from tb1 form the row key. They appear in each join condition and in
        ' the ORDER BY, and each Refer and Refer2 condition built in the loop uses them. tb1_NENDO
        ' also feeds the year conversion, so renaming any of these aliases touches all of those
        ' places.
        sCMD &= " tb1.TCD As tb1_TCD"
        sCMD &= ",tb1.NENDO As tb1_NENDO"
        sCMD &= ",tb1.HCD As tb1_HCD"
        ' The tb1 block lists 90 columns: ten fields (digits 0 to 9) for each of nine groups (01
        ' to 09), listed group by group. The loop reads all 90 and writes them in this same
        ' group-then-field order.
        sCMD &= ",tb1.J101001 As tb1_J101001"
        sCMD &= ",tb1.J101101 As tb1_J101101"
        sCMD &= ",tb1.J101201 As tb1_J101201"
        sCMD &= ",tb1.J101301 As tb1_J101301"
        sCMD &= ",tb1.J101401 As tb1_J101401"
        sCMD &= ",tb1.J101501 As tb1_J101501"
        sCMD &= ",tb1.J101601 As tb1_J101601"
        sCMD &= ",tb1.J101701 As tb1_J101701"
        sCMD &= ",tb1.J101801 As tb1_J101801"
        sCMD &= ",tb1.J101901 As tb1_J101901"
        sCMD &= ",tb1.J101002 As tb1_J101002"
        sCMD &= ",tb1.J101102 As tb1_J101102"
        sCMD &= ",tb1.J101202 As tb1_J101202"
        sCMD &= ",tb1.J101302 As tb1_J101302"
        sCMD &= ",tb1.J101402 As tb1_J101402"
        sCMD &= ",tb1.J101502 As tb1_J101502"
        sCMD &= ",tb1.J101602 As tb1_J101602"
        sCMD &= ",tb1.J101702 As tb1_J101702"
        sCMD &= ",tb1.J101802 As tb1_J101802"
        sCMD &= ",tb1.J101902 As tb1_J101902"
        sCMD &= ",tb1.J101003 As tb1_J101003"
        sCMD &= ",tb1.J101103 As tb1_J101103"
        sCMD &= ",tb1.J101203 As tb1_J101203"
        sCMD &= ",tb1.J101303 As tb1_J101303"
        sCMD &= ",tb1.J101403 As tb1_J101403"
        sCMD &= ",tb1.J101503 As tb1_J101503"
        sCMD &= ",tb1.J101603 As tb1_J101603"
        sCMD &= ",tb1.J101703 As tb1_J101703"
        sCMD &= ",tb1.J101803 As tb1_J101803"
        sCMD &= ",tb1.J101903 As tb1_J101903"
        sCMD &= ",tb1.J101004 As tb1_J101004"
        sCMD &= ",tb1.J101104 As tb1_J101104"
        sCMD &= ",tb1.J101204 As tb1_J101204"
        sCMD &= ",tb1.J101304 As tb1_J101304"
        sCMD &= ",tb1.J101404 As tb1_J101404"
        sCMD &= ",tb1.J101504 As tb1_J101504"
        sCMD &= ",tb1.J101604 As tb1_J101604"
        sCMD &= ",tb1.J101704 As tb1_J101704"
        sCMD &= ",tb1.J101804 As tb1_J101804"
        sCMD &= ",tb1.J101904 As tb1_J101904"
        sCMD &= ",tb1.J101005 As tb1_J101005"
        sCMD &= ",tb1.J101105 As tb1_J101105"
        sCMD &= ",tb1.J101205 As tb1_J101205"
        sCMD &= ",tb1.J101305 As tb1_J101305"
        sCMD &= ",tb1.J101405 As tb1_J101405"
        sCMD &= ",tb1.J101505 As tb1_J101505"
        sCMD &= ",tb1.J101605 As tb1_J101605"
        sCMD &= ",tb1.J101705 As tb1_J101705"
        sCMD &= ",tb1.J101805 As tb1_J101805"
        sCMD &= ",tb1.J101905 As tb1_J101905"
        sCMD &= ",tb1.J101006 As tb1_J101006"
        sCMD &= ",tb1.J101106 As tb1_J101106"
        sCMD &= ",tb1.J101206 As tb1_J101206"
        sCMD &= ",tb1.J101306 As tb1_J101306"
        sCMD &= ",tb1.J101406 As tb1_J101406"
        sCMD &= ",tb1.J101506 As tb1_J101506"
        sCMD &= ",tb1.J101606 As tb1_J101606"
        sCMD &= ",tb1.J101706 As tb1_J101706"
        sCMD &= ",tb1.J101806 As tb1_J101806"
        sCMD &= ",tb1.J101906 As tb1_J101906"
        sCMD &= ",tb1.J101007 As tb1_J101007"
        sCMD &= ",tb1.J101107 As tb1_J101107"
        sCMD &= ",tb1.J101207 As tb1_J101207"
        sCMD &= ",tb1.J101307 As tb1_J101307"
        sCMD &= ",tb1.J101407 As tb1_J101407"
        sCMD &= ",tb1.J101507 As tb1_J101507"
        sCMD &= ",tb1.J101607 As tb1_J101607"
        sCMD &= ",tb1.J101707 As tb1_J101707"
        sCMD &= ",tb1.J101807 As tb1_J101807"
        sCMD &= ",tb1.J101907 As tb1_J101907"
        sCMD &= ",tb1.J101008 As tb1_J101008"
        sCMD &= ",tb1.J101108 As tb1_J101108"
        sCMD &= ",tb1.J101208 As tb1_J101208"
        sCMD &= ",tb1.J101308 As tb1_J101308"
        sCMD &= ",tb1.J101408 As tb1_J101408"
        sCMD &= ",tb1.J101508 As tb1_J101508"
        sCMD &= ",tb1.J101608 As tb1_J101608"
        sCMD &= ",tb1.J101708 As tb1_J101708"
        sCMD &= ",tb1.J101808 As tb1_J101808"
        sCMD &= ",tb1.J101908 As tb1_J101908"
        sCMD &= ",tb1.J101009 As tb1_J101009"
        sCMD &= ",tb1.J101109 As tb1_J101109"
        sCMD &= ",tb1.J101209 As tb1_J101209"
        sCMD &= ",tb1.J101309 As tb1_J101309"
        sCMD &= ",tb1.J101409 As tb1_J101409"
        sCMD &= ",tb1.J101509 As tb1_J101509"
        sCMD &= ",tb1.J101609 As tb1_J101609"
        sCMD &= ",tb1.J101709 As tb1_J101709"
        sCMD &= ",tb1.J101809 As tb1_J101809"
        sCMD &= ",tb1.J101909 As tb1_J101909"
        ' tb2 repeats tb1's layout under the J201 prefix: 90 columns, ten fields per group over
        ' nine groups. Field 7 is again the one the loop truncates to four decimals.
        sCMD &= ",tb2.J201001 As tb2_J201001"
        sCMD &= ",tb2.J201101 As tb2_J201101"
        sCMD &= ",tb2.J201201 As tb2_J201201"
        sCMD &= ",tb2.J201301 As tb2_J201301"
        sCMD &= ",tb2.J201401 As tb2_J201401"
        sCMD &= ",tb2.J201501 As tb2_J201501"
        sCMD &= ",tb2.J201601 As tb2_J201601"
        sCMD &= ",tb2.J201701 As tb2_J201701"
        sCMD &= ",tb2.J201801 As tb2_J201801"
        sCMD &= ",tb2.J201901 As tb2_J201901"
        sCMD &= ",tb2.J201002 As tb2_J201002"
        sCMD &= ",tb2.J201102 As tb2_J201102"
        sCMD &= ",tb2.J201202 As tb2_J201202"
        sCMD &= ",tb2.J201302 As tb2_J201302"
        sCMD &= ",tb2.J201402 As tb2_J201402"
        sCMD &= ",tb2.J201502 As tb2_J201502"
        sCMD &= ",tb2.J201602 As tb2_J201602"
        sCMD &= ",tb2.J201702 As tb2_J201702"
        sCMD &= ",tb2.J201802 As tb2_J201802"
        sCMD &= ",tb2.J201902 As tb2_J201902"
        sCMD &= ",tb2.J201003 As tb2_J201003"
        sCMD &= ",tb2.J201103 As tb2_J201103"
        sCMD &= ",tb2.J201203 As tb2_J201203"
        sCMD &= ",tb2.J201303 As tb2_J201303"
        sCMD &= ",tb2.J201403 As tb2_J201403"
        sCMD &= ",tb2.J201503 As tb2_J201503"
        sCMD &= ",tb2.J201603 As tb2_J201603"
        sCMD &= ",tb2.J201703 As tb2_J201703"
        sCMD &= ",tb2.J201803 As tb2_J201803"
        sCMD &= ",tb2.J201903 As tb2_J201903"
        sCMD &= ",tb2.J201004 As tb2_J201004"
        sCMD &= ",tb2.J201104 As tb2_J201104"
        sCMD &= ",tb2.J201204 As tb2_J201204"
        sCMD &= ",tb2.J201304 As tb2_J201304"
        sCMD &= ",tb2.J201404 As tb2_J201404"
        sCMD &= ",tb2.J201504 As tb2_J201504"
        sCMD &= ",tb2.J201604 As tb2_J201604"
        sCMD &= ",tb2.J201704 As tb2_J201704"
        sCMD &= ",tb2.J201804 As tb2_J201804"
        sCMD &= ",tb2.J201904 As tb2_J201904"
        sCMD &= ",tb2.J201005 As tb2_J201005"
        sCMD &= ",tb2.J201105 As tb2_J201105"
        sCMD &= ",tb2.J201205 As tb2_J201205"
        sCMD &= ",tb2.J201305 As tb2_J201305"
        sCMD &= ",tb2.J201405 As tb2_J201405"
        sCMD &= ",tb2.J201505 As tb2_J201505"
        sCMD &= ",tb2.J201605 As tb2_J201605"
        sCMD &= ",tb2.J201705 As tb2_J201705"
        sCMD &= ",tb2.J201805 As tb2_J201805"
        sCMD &= ",tb2.J201905 As tb2_J201905"
        sCMD &= ",tb2.J201006 As tb2_J201006"
        sCMD &= ",tb2.J201106 As tb2_J201106"
        sCMD &= ",tb2.J201206 As tb2_J201206"
        sCMD &= ",tb2.J201306 As tb2_J201306"
        sCMD &= ",tb2.J201406 As tb2_J201406"
        sCMD &= ",tb2.J201506 As tb2_J201506"
        sCMD &= ",tb2.J201606 As tb2_J201606"
        sCMD &= ",tb2.J201706 As tb2_J201706"
        sCMD &= ",tb2.J201806 As tb2_J201806"
        sCMD &= ",tb2.J201906 As tb2_J201906"
        sCMD &= ",tb2.J201007 As tb2_J201007"
        sCMD &= ",tb2.J201107 As tb2_J201107"
        sCMD &= ",tb2.J201207 As tb2_J201207"
        sCMD &= ",tb2.J201307 As tb2_J201307"
        sCMD &= ",tb2.J201407 As tb2_J201407"
        sCMD &= ",tb2.J201507 As tb2_J201507"
        sCMD &= ",tb2.J201607 As tb2_J201607"
        sCMD &= ",tb2.J201707 As tb2_J201707"
        sCMD &= ",tb2.J201807 As tb2_J201807"
        sCMD &= ",tb2.J201907 As tb2_J201907"
        sCMD &= ",tb2.J201008 As tb2_J201008"
        sCMD &= ",tb2.J201108 As tb2_J201108"
        sCMD &= ",tb2.J201208 As tb2_J201208"
        sCMD &= ",tb2.J201308 As tb2_J201308"
        sCMD &= ",tb2.J201408 As tb2_J201408"
        sCMD &= ",tb2.J201508 As tb2_J201508"
        sCMD &= ",tb2.J201608 As tb2_J201608"
        sCMD &= ",tb2.J201708 As tb2_J201708"
        sCMD &= ",tb2.J201808 As tb2_J201808"
        sCMD &= ",tb2.J201908 As tb2_J201908"
        sCMD &= ",tb2.J201009 As tb2_J201009"
        sCMD &= ",tb2.J201109 As tb2_J201109"
        sCMD &= ",tb2.J201209 As tb2_J201209"
        sCMD &= ",tb2.J201309 As tb2_J201309"
        sCMD &= ",tb2.J201409 As tb2_J201409"
        sCMD &= ",tb2.J201509 As tb2_J201509"
        sCMD &= ",tb2.J201609 As tb2_J201609"
        sCMD &= ",tb2.J201709 As tb2_J201709"
        sCMD &= ",tb2.J201809 As tb2_J201809"
        sCMD &= ",tb2.J201909 As tb2_J201909"
        ' tb3 and tb4 have no field-6 columns (no J301601 through J301609, and likewise for tb4).
        ' Each of their groups therefore has nine columns instead of ten.
        sCMD &= ",tb3.J301001 As tb3_J301001"
        ' With field 6 gone, tb3 contributes 81 columns, nine groups of nine. Its header block and
        ' its row block therefore hold 81 fields each before the seven lookups, against 90 plus
        ' eight for tb1 and for tb2.
        sCMD &= ",tb3.J301101 As tb3_J301101"
        sCMD &= ",tb3.J301201 As tb3_J301201"
        sCMD &= ",tb3.J301301 As tb3_J301301"
        sCMD &= ",tb3.J301401 As tb3_J301401"
        sCMD &= ",tb3.J301501 As tb3_J301501"
        sCMD &= ",tb3.J301701 As tb3_J301701"
        sCMD &= ",tb3.J301801 As tb3_J301801"
        sCMD &= ",tb3.J301901 As tb3_J301901"
        sCMD &= ",tb3.J301002 As tb3_J301002"
        sCMD &= ",tb3.J301102 As tb3_J301102"
        sCMD &= ",tb3.J301202 As tb3_J301202"
        sCMD &= ",tb3.J301302 As tb3_J301302"
        sCMD &= ",tb3.J301402 As tb3_J301402"
        sCMD &= ",tb3.J301502 As tb3_J301502"
        sCMD &= ",tb3.J301702 As tb3_J301702"
        sCMD &= ",tb3.J301802 As tb3_J301802"
        sCMD &= ",tb3.J301902 As tb3_J301902"
        sCMD &= ",tb3.J301003 As tb3_J301003"
        sCMD &= ",tb3.J301103 As tb3_J301103"
        sCMD &= ",tb3.J301203 As tb3_J301203"
        sCMD &= ",tb3.J301303 As tb3_J301303"
        sCMD &= ",tb3.J301403 As tb3_J301403"
        sCMD &= ",tb3.J301503 As tb3_J301503"
        sCMD &= ",tb3.J301703 As tb3_J301703"
        sCMD &= ",tb3.J301803 As tb3_J301803"
        sCMD &= ",tb3.J301903 As tb3_J301903"
        sCMD &= ",tb3.J301004 As tb3_J301004"
        sCMD &= ",tb3.J301104 As tb3_J301104"
        sCMD &= ",tb3.J301204 As tb3_J301204"
        sCMD &= ",tb3.J301304 As tb3_J301304"
        sCMD &= ",tb3.J301404 As tb3_J301404"
        sCMD &= ",tb3.J301504 As tb3_J301504"
        sCMD &= ",tb3.J301704 As tb3_J301704"
        sCMD &= ",tb3.J301804 As tb3_J301804"
        sCMD &= ",tb3.J301904 As tb3_J301904"
        sCMD &= ",tb3.J301005 As tb3_J301005"
        sCMD &= ",tb3.J301105 As tb3_J301105"
        sCMD &= ",tb3.J301205 As tb3_J301205"
        sCMD &= ",tb3.J301305 As tb3_J301305"
        sCMD &= ",tb3.J301405 As tb3_J301405"
        sCMD &= ",tb3.J301505 As tb3_J301505"
        sCMD &= ",tb3.J301705 As tb3_J301705"
        sCMD &= ",tb3.J301805 As tb3_J301805"
        sCMD &= ",tb3.J301905 As tb3_J301905"
        sCMD &= ",tb3.J301006 As tb3_J301006"
        sCMD &= ",tb3.J301106 As tb3_J301106"
        sCMD &= ",tb3.J301206 As tb3_J301206"
        sCMD &= ",tb3.J301306 As tb3_J301306"
        sCMD &= ",tb3.J301406 As tb3_J301406"
        sCMD &= ",tb3.J301506 As tb3_J301506"
        sCMD &= ",tb3.J301706 As tb3_J301706"
        sCMD &= ",tb3.J301806 As tb3_J301806"
        sCMD &= ",tb3.J301906 As tb3_J301906"
        sCMD &= ",tb3.J301007 As tb3_J301007"
        sCMD &= ",tb3.J301107 As tb3_J301107"
        sCMD &= ",tb3.J301207 As tb3_J301207"
        sCMD &= ",tb3.J301307 As tb3_J301307"
        sCMD &= ",tb3.J301407 As tb3_J301407"
        sCMD &= ",tb3.J301507 As tb3_J301507"
        sCMD &= ",tb3.J301707 As tb3_J301707"
        sCMD &= ",tb3.J301807 As tb3_J301807"
        sCMD &= ",tb3.J301907 As tb3_J301907"
        sCMD &= ",tb3.J301008 As tb3_J301008"
        sCMD &= ",tb3.J301108 As tb3_J301108"
        sCMD &= ",tb3.J301208 As tb3_J301208"
        sCMD &= ",tb3.J301308 As tb3_J301308"
        sCMD &= ",tb3.J301408 As tb3_J301408"
        sCMD &= ",tb3.J301508 As tb3_J301508"
        sCMD &= ",tb3.J301708 As tb3_J301708"
        sCMD &= ",tb3.J301808 As tb3_J301808"
        sCMD &= ",tb3.J301908 As tb3_J301908"
        sCMD &= ",tb3.J301009 As tb3_J301009"
        sCMD &= ",tb3.J301109 As tb3_J301109"
        sCMD &= ",tb3.J301209 As tb3_J301209"
        sCMD &= ",tb3.J301309 As tb3_J301309"
        sCMD &= ",tb3.J301409 As tb3_J301409"
        sCMD &= ",tb3.J301509 As tb3_J301509"
        sCMD &= ",tb3.J301709 As tb3_J301709"
        sCMD &= ",tb3.J301809 As tb3_J301809"
        sCMD &= ",tb3.J301909 As tb3_J301909"
        ' tb4 mirrors tb3: 81 columns under the J401 prefix, no field 6 in any group, listed in
        ' the same group-by-group order.
        sCMD &= ",tb4.J401001 As tb4_J401001"
        sCMD &= ",tb4.J401101 As tb4_J401101"
        sCMD &= ",tb4.J401201 As tb4_J401201"
        sCMD &= ",tb4.J401301 As tb4_J401301"
        sCMD &= ",tb4.J401401 As tb4_J401401"
        sCMD &= ",tb4.J401501 As tb4_J401501"
        sCMD &= ",tb4.J401701 As tb4_J401701"
        sCMD &= ",tb4.J401801 As tb4_J401801"
        sCMD &= ",tb4.J401901 As tb4_J401901"
        sCMD &= ",tb4.J401002 As tb4_J401002"
        sCMD &= ",tb4.J401102 As tb4_J401102"
        sCMD &= ",tb4.J401202 As tb4_J401202"
        sCMD &= ",tb4.J401302 As tb4_J401302"
        sCMD &= ",tb4.J401402 As tb4_J401402"
        sCMD &= ",tb4.J401502 As tb4_J401502"
        sCMD &= ",tb4.J401702 As tb4_J401702"
        sCMD &= ",tb4.J401802 As tb4_J401802"
        sCMD &= ",tb4.J401902 As tb4_J401902"
        sCMD &= ",tb4.J401003 As tb4_J401003"
        sCMD &= ",tb4.J401103 As tb4_J401103"
        sCMD &= ",tb4.J401203 As tb4_J401203"
        sCMD &= ",tb4.J401303 As tb4_J401303"
        sCMD &= ",tb4.J401403 As tb4_J401403"
        sCMD &= ",tb4.J401503 As tb4_J401503"
        sCMD &= ",tb4.J401703 As tb4_J401703"
        sCMD &= ",tb4.J401803 As tb4_J401803"
        sCMD &= ",tb4.J401903 As tb4_J401903"
        sCMD &= ",tb4.J401004 As tb4_J401004"
        sCMD &= ",tb4.J401104 As tb4_J401104"
        sCMD &= ",tb4.J401204 As tb4_J401204"
        sCMD &= ",tb4.J401304 As tb4_J401304"
        sCMD &= ",tb4.J401404 As tb4_J401404"
        sCMD &= ",tb4.J401504 As tb4_J401504"
        sCMD &= ",tb4.J401704 As tb4_J401704"
        sCMD &= ",tb4.J401804 As tb4_J401804"
        sCMD &= ",tb4.J401904 As tb4_J401904"
        sCMD &= ",tb4.J401005 As tb4_J401005"
        sCMD &= ",tb4.J401105 As tb4_J401105"
        sCMD &= ",tb4.J401205 As tb4_J401205"
        sCMD &= ",tb4.J401305 As tb4_J401305"
        sCMD &= ",tb4.J401405 As tb4_J401405"
        sCMD &= ",tb4.J401505 As tb4_J401505"
        sCMD &= ",tb4.J401705 As tb4_J401705"
        sCMD &= ",tb4.J401805 As tb4_J401805"
        sCMD &= ",tb4.J401905 As tb4_J401905"
        sCMD &= ",tb4.J401006 As tb4_J401006"
        sCMD &= ",tb4.J401106 As tb4_J401106"
        sCMD &= ",tb4.J401206 As tb4_J401206"
        sCMD &= ",tb4.J401306 As tb4_J401306"
        sCMD &= ",tb4.J401406 As tb4_J401406"
        sCMD &= ",tb4.J401506 As tb4_J401506"
        sCMD &= ",tb4.J401706 As tb4_J401706"
        sCMD &= ",tb4.J401806 As tb4_J401806"
        sCMD &= ",tb4.J401906 As tb4_J401906"
        sCMD &= ",tb4.J401007 As tb4_J401007"
        sCMD &= ",tb4.J401107 As tb4_J401107"
        sCMD &= ",tb4.J401207 As tb4_J401207"
        sCMD &= ",tb4.J401307 As tb4_J401307"
        sCMD &= ",tb4.J401407 As tb4_J401407"
        sCMD &= ",tb4.J401507 As tb4_J401507"
        sCMD &= ",tb4.J401707 As tb4_J401707"
        sCMD &= ",tb4.J401807 As tb4_J401807"
        sCMD &= ",tb4.J401907 As tb4_J401907"
        sCMD &= ",tb4.J401008 As tb4_J401008"
        sCMD &= ",tb4.J401108 As tb4_J401108"
        sCMD &= ",tb4.J401208 As tb4_J401208"
        sCMD &= ",tb4.J401308 As tb4_J401308"
        sCMD &= ",tb4.J401408 As tb4_J401408"
        sCMD &= ",tb4.J401508 As tb4_J401508"
        sCMD &= ",tb4.J401708 As tb4_J401708"
        sCMD &= ",tb4.J401808 As tb4_J401808"
        sCMD &= ",tb4.J401908 As tb4_J401908"
        sCMD &= ",tb4.J401009 As tb4_J401009"
        sCMD &= ",tb4.J401109 As tb4_J401109"
        sCMD &= ",tb4.J401209 As tb4_J401209"
        sCMD &= ",tb4.J401309 As tb4_J401309"
        sCMD &= ",tb4.J401409 As tb4_J401409"
        sCMD &= ",tb4.J401509 As tb4_J401509"
        sCMD &= ",tb4.J401709 As tb4_J401709"
        sCMD &= ",tb4.J401809 As tb4_J401809"
        sCMD &= ",tb4.J401909 As tb4_J401909"

        ' The last select item has no trailing comma and this fragment opens with a space, so the
        ' select list ends cleanly before FROM. No WHERE clause follows, so only the join
        ' conditions limit the rows.
        sCMD &= " from JISYFINP1 As tb1 "
        ' Rows are matched on HCD, NENDO and TCD. An insurer appears only when its HCD is present in
        ' all four tables.
        sCMD &= " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' Each inner join compares NENDO and TCD as well as HCD. A key found in tb1 and tb2 but
        ' absent from JISYFINP3 therefore produces no output line, and its values from the other
        ' tables are not written either.
        sCMD &= " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' Each join equates NENDO, TCD and HCD, so in every result row tb1's key columns hold
        ' values that compare equal to the key columns of tb2, tb3 and tb4. The loop can read
        ' every key from the tb1 aliases without loss.
        sCMD &= " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"

        ' Rows are ordered by year and then by the insurer number as stored in tb1, not by the
        ' zero-padded form that is written out.
        sCMD &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Assigning to the function name sets the return value without leaving the function, so
        ' execution carries on into the writer setup.
        JY07025F1CV = False

        ' Code page 932 is Shift-JIS. The writer opens with append set to False, so an existing
        ' file at pPATH is overwritten.
        Dim ENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' This constructor runs outside the Try. If it throws, the exception reaches the caller
        ' without the function-name prefix, and neither the deletion nor the JISCNT update runs.
        Dim sw As New System.IO.StreamWriter(pPATH, False, ENC)

        ' wFlgOpen stays True until the normal Close at the end of the Try, and Finally uses it to
        ' close the writer on the failure path.
        wFlgOpen = True
        Try
            ' The header order is the contract for every data row. The loop must append the same
            ' fields in the same order, 376 in all: 4 leading fields, 98 for tb1, 98 for tb2, 88
            ' for tb3 and 88 for tb4. Adding a column needs a SELECT alias, a header name and a
            ' row line, all at matching positions.
            Dim W出力項目名 As String = ""
            'HEADER
            W出力項目名 &= """年度"""
            ' These two header names match the HCD, padded by Val(...).ToString("000"), and the
            ' insurer name from Refer, which may be empty. Every header name is quoted, but in the
            ' data rows the number is written bare and an empty name is left unquoted.
            W出力項目名 &= ",""保険者番号"""
            W出力項目名 &= ",""保険者名"""
            ' J0151 is the one header before the table blocks whose value does not come from
            ' JISYFINP1 to 4. Refer2 looks it up in JISY08F22A for each row, and it is printed
            ' with eight decimals.
            W出力項目名 &= ",""J0151"""
            ' A table column's header name swaps the digits of the column name. Header "J1" &
            ' group & field stands for column J101 & field & "0" & group. For example, J1037 is
            ' tb1.J101703, which is field 7 of group 3.
            W出力項目名 &= ",""J1010"""
            W出力項目名 &= ",""J1011"""
            W出力項目名 &= ",""J1012"""
            W出力項目名 &= ",""J1013"""
            W出力項目名 &= ",""J1014"""
            W出力項目名 &= ",""J1015"""
            W出力項目名 &= ",""J1016"""
            W出力項目名 &= ",""J1017"""
            W出力項目名 &= ",""J1018"""
            W出力項目名 &= ",""J1019"""
            ' J1020 starts group 2. Each run of ten names here matches one run of ten reads in the
            ' loop: the quoted text field first, the truncated decimal in eighth place.
            W出力項目名 &= ",""J1020"""
            W出力項目名 &= ",""J1021"""
            W出力項目名 &= ",""J1022"""
            W出力項目名 &= ",""J1023"""
            W出力項目名 &= ",""J1024"""
            W出力項目名 &= ",""J1025"""
            W出力項目名 &= ",""J1026"""
            W出力項目名 &= ",""J1027"""
            W出力項目名 &= ",""J1028"""
            W出力項目名 &= ",""J1029"""
            W出力項目名 &= ",""J1030"""
            W出力項目名 &= ",""J1031"""
            W出力項目名 &= ",""J1032"""
            W出力項目名 &= ",""J1033"""
            W出力項目名 &= ",""J1034"""
            W出力項目名 &= ",""J1035"""
            W出力項目名 &= ",""J1036"""
            W出力項目名 &= ",""J1037"""
            W出力項目名 &= ",""J1038"""
            W出力項目名 &= ",""J1039"""
            W出力項目名 &= ",""J1040"""
            W出力項目名 &= ",""J1041"""
            W出力項目名 &= ",""J1042"""
            W出力項目名 &= ",""J1043"""
            W出力項目名 &= ",""J1044"""
            W出力項目名 &= ",""J1045"""
            W出力項目名 &= ",""J1046"""
            W出力項目名 &= ",""J1047"""
            W出力項目名 &= ",""J1048"""
            W出力項目名 &= ",""J1049"""
            W出力項目名 &= ",""J1050"""
            W出力項目名 &= ",""J1051"""
            W出力項目名 &= ",""J1052"""
            W出力項目名 &= ",""J1053"""
            W出力項目名 &= ",""J1054"""
            W出力項目名 &= ",""J1055"""
            W出力項目名 &= ",""J1056"""
            W出力項目名 &= ",""J1057"""
            W出力項目名 &= ",""J1058"""
            W出力項目名 &= ",""J1059"""
            W出力項目名 &= ",""J1060"""
            W出力項目名 &= ",""J1061"""
            W出力項目名 &= ",""J1062"""
            W出力項目名 &= ",""J1063"""
            W出力項目名 &= ",""J1064"""
            W出力項目名 &= ",""J1065"""
            W出力項目名 &= ",""J1066"""
            W出力項目名 &= ",""J1067"""
            W出力項目名 &= ",""J1068"""
            W出力項目名 &= ",""J1069"""
            W出力項目名 &= ",""J1070"""
            W出力項目名 &= ",""J1071"""
            W出力項目名 &= ",""J1072"""
            W出力項目名 &= ",""J1073"""
            W出力項目名 &= ",""J1074"""
            W出力項目名 &= ",""J1075"""
            W出力項目名 &= ",""J1076"""
            W出力項目名 &= ",""J1077"""
            W出力項目名 &= ",""J1078"""
            W出力項目名 &= ",""J1079"""
            W出力項目名 &= ",""J1080"""
            W出力項目名 &= ",""J1081"""
            W出力項目名 &= ",""J1082"""
            W出力項目名 &= ",""J1083"""
            W出力項目名 &= ",""J1084"""
            W出力項目名 &= ",""J1085"""
            W出力項目名 &= ",""J1086"""
            W出力項目名 &= ",""J1087"""
            W出力項目名 &= ",""J1088"""
            W出力項目名 &= ",""J1089"""
            ' J1090 to J1099 close the tb1 names with group 9. The eight J15xx lookup names follow
            ' at once, matching the Refer2 calls that come right after the tb1_J101909 read.
            W出力項目名 &= ",""J1090"""
            W出力項目名 &= ",""J1091"""
            W出力項目名 &= ",""J1092"""
            W出力項目名 &= ",""J1093"""
            W出力項目名 &= ",""J1094"""
            W出力項目名 &= ",""J1095"""
            W出力項目名 &= ",""J1096"""
            W出力項目名 &= ",""J1097"""
            W出力項目名 &= ",""J1098"""
            W出力項目名 &= ",""J1099"""
            ' There is no J1507, so this block holds eight lookup fields, in the same order as the
            ' Refer2 calls after the tb1 group.
            W出力項目名 &= ",""J1501"""
            W出力項目名 &= ",""J1502"""
            W出力項目名 &= ",""J1503"""
            W出力項目名 &= ",""J1504"""
            W出力項目名 &= ",""J1505"""
            W出力項目名 &= ",""J1506"""
            W出力項目名 &= ",""J1508"""
            W出力項目名 &= ",""J1509"""
            ' The tb2 names use the same digit swap with prefix J2, from J2010 (tb2.J201001) to
            ' J2099 (tb2.J201909): again 90 names in group-then-field order.
            W出力項目名 &= ",""J2010"""
            W出力項目名 &= ",""J2011"""
            W出力項目名 &= ",""J2012"""
            W出力項目名 &= ",""J2013"""
            W出力項目名 &= ",""J2014"""
            W出力項目名 &= ",""J2015"""
            W出力項目名 &= ",""J2016"""
            W出力項目名 &= ",""J2017"""
            W出力項目名 &= ",""J2018"""
            W出力項目名 &= ",""J2019"""
            W出力項目名 &= ",""J2020"""
            W出力項目名 &= ",""J2021"""
            W出力項目名 &= ",""J2022"""
            W出力項目名 &= ",""J2023"""
            W出力項目名 &= ",""J2024"""
            W出力項目名 &= ",""J2025"""
            W出力項目名 &= ",""J2026"""
            W出力項目名 &= ",""J2027"""
            W出力項目名 &= ",""J2028"""
            W出力項目名 &= ",""J2029"""
            W出力項目名 &= ",""J2030"""
            W出力項目名 &= ",""J2031"""
            W出力項目名 &= ",""J2032"""
            W出力項目名 &= ",""J2033"""
            W出力項目名 &= ",""J2034"""
            W出力項目名 &= ",""J2035"""
            W出力項目名 &= ",""J2036"""
            W出力項目名 &= ",""J2037"""
            W出力項目名 &= ",""J2038"""
            W出力項目名 &= ",""J2039"""
            W出力項目名 &= ",""J2040"""
            W出力項目名 &= ",""J2041"""
            W出力項目名 &= ",""J2042"""
            W出力項目名 &= ",""J2043"""
            W出力項目名 &= ",""J2044"""
            W出力項目名 &= ",""J2045"""
            W出力項目名 &= ",""J2046"""
            W出力項目名 &= ",""J2047"""
            W出力項目名 &= ",""J2048"""
            W出力項目名 &= ",""J2049"""
            W出力項目名 &= ",""J2050"""
            W出力項目名 &= ",""J2051"""
            W出力項目名 &= ",""J2052"""
            W出力項目名 &= ",""J2053"""
            W出力項目名 &= ",""J2054"""
            W出力項目名 &= ",""J2055"""
            W出力項目名 &= ",""J2056"""
            W出力項目名 &= ",""J2057"""
            W出力項目名 &= ",""J2058"""
            W出力項目名 &= ",""J2059"""
            W出力項目名 &= ",""J2060"""
            W出力項目名 &= ",""J2061"""
            W出力項目名 &= ",""J2062"""
            W出力項目名 &= ",""J2063"""
            W出力項目名 &= ",""J2064"""
            W出力項目名 &= ",""J2065"""
            W出力項目名 &= ",""J2066"""
            W出力項目名 &= ",""J2067"""
            W出力項目名 &= ",""J2068"""
            W出力項目名 &= ",""J2069"""
            W出力項目名 &= ",""J2070"""
            W出力項目名 &= ",""J2071"""
            W出力項目名 &= ",""J2072"""
            W出力項目名 &= ",""J2073"""
            W出力項目名 &= ",""J2074"""
            W出力項目名 &= ",""J2075"""
            W出力項目名 &= ",""J2076"""
            W出力項目名 &= ",""J2077"""
            W出力項目名 &= ",""J2078"""
            W出力項目名 &= ",""J2079"""
            W出力項目名 &= ",""J2080"""
            W出力項目名 &= ",""J2081"""
            W出力項目名 &= ",""J2082"""
            W出力項目名 &= ",""J2083"""
            W出力項目名 &= ",""J2084"""
            W出力項目名 &= ",""J2085"""
            W出力項目名 &= ",""J2086"""
            W出力項目名 &= ",""J2087"""
            W出力項目名 &= ",""J2088"""
            W出力項目名 &= ",""J2089"""
            W出力項目名 &= ",""J2090"""
            W出力項目名 &= ",""J2091"""
            W出力項目名 &= ",""J2092"""
            W出力項目名 &= ",""J2093"""
            W出力項目名 &= ",""J2094"""
            W出力項目名 &= ",""J2095"""
            W出力項目名 &= ",""J2096"""
            W出力項目名 &= ",""J2097"""
            W出力項目名 &= ",""J2098"""
            W出力項目名 &= ",""J2099"""
            ' The J25xx block mirrors J15xx: eight names with no J2507, in the same order as the
            ' eight Refer2 calls after the tb2 fields.
            W出力項目名 &= ",""J2501"""
            W出力項目名 &= ",""J2502"""
            W出力項目名 &= ",""J2503"""
            W出力項目名 &= ",""J2504"""
            W出力項目名 &= ",""J2505"""
            W出力項目名 &= ",""J2506"""
            W出力項目名 &= ",""J2508"""
            W出力項目名 &= ",""J2509"""
            ' J3016, J3026 and so on are absent, matching the missing field-6 columns of tb3; the
            ' same holds for the J40xx names of tb4.
            W出力項目名 &= ",""J3010"""
            ' Nine names per group over nine groups give 81 tb3 names, J3010 to J3099. They match
            ' the 81 tb3 reads in the loop one to one.
            W出力項目名 &= ",""J3011"""
            W出力項目名 &= ",""J3012"""
            W出力項目名 &= ",""J3013"""
            W出力項目名 &= ",""J3014"""
            W出力項目名 &= ",""J3015"""
            W出力項目名 &= ",""J3017"""
            W出力項目名 &= ",""J3018"""
            W出力項目名 &= ",""J3019"""
            W出力項目名 &= ",""J3020"""
            W出力項目名 &= ",""J3021"""
            W出力項目名 &= ",""J3022"""
            W出力項目名 &= ",""J3023"""
            W出力項目名 &= ",""J3024"""
            W出力項目名 &= ",""J3025"""
            W出力項目名 &= ",""J3027"""
            W出力項目名 &= ",""J3028"""
            W出力項目名 &= ",""J3029"""
            W出力項目名 &= ",""J3030"""
            W出力項目名 &= ",""J3031"""
            W出力項目名 &= ",""J3032"""
            W出力項目名 &= ",""J3033"""
            W出力項目名 &= ",""J3034"""
            W出力項目名 &= ",""J3035"""
            W出力項目名 &= ",""J3037"""
            W出力項目名 &= ",""J3038"""
            W出力項目名 &= ",""J3039"""
            W出力項目名 &= ",""J3040"""
            W出力項目名 &= ",""J3041"""
            W出力項目名 &= ",""J3042"""
            W出力項目名 &= ",""J3043"""
            W出力項目名 &= ",""J3044"""
            W出力項目名 &= ",""J3045"""
            W出力項目名 &= ",""J3047"""
            W出力項目名 &= ",""J3048"""
            W出力項目名 &= ",""J3049"""
            W出力項目名 &= ",""J3050"""
            W出力項目名 &= ",""J3051"""
            W出力項目名 &= ",""J3052"""
            W出力項目名 &= ",""J3053"""
            W出力項目名 &= ",""J3054"""
            W出力項目名 &= ",""J3055"""
            W出力項目名 &= ",""J3057"""
            W出力項目名 &= ",""J3058"""
            W出力項目名 &= ",""J3059"""
            W出力項目名 &= ",""J3060"""
            W出力項目名 &= ",""J3061"""
            W出力項目名 &= ",""J3062"""
            W出力項目名 &= ",""J3063"""
            W出力項目名 &= ",""J3064"""
            W出力項目名 &= ",""J3065"""
            W出力項目名 &= ",""J3067"""
            W出力項目名 &= ",""J3068"""
            W出力項目名 &= ",""J3069"""
            W出力項目名 &= ",""J3070"""
            W出力項目名 &= ",""J3071"""
            W出力項目名 &= ",""J3072"""
            W出力項目名 &= ",""J3073"""
            W出力項目名 &= ",""J3074"""
            W出力項目名 &= ",""J3075"""
            W出力項目名 &= ",""J3077"""
            W出力項目名 &= ",""J3078"""
            W出力項目名 &= ",""J3079"""
            W出力項目名 &= ",""J3080"""
            W出力項目名 &= ",""J3081"""
            W出力項目名 &= ",""J3082"""
            W出力項目名 &= ",""J3083"""
            W出力項目名 &= ",""J3084"""
            W出力項目名 &= ",""J3085"""
            W出力項目名 &= ",""J3087"""
            W出力項目名 &= ",""J3088"""
            W出力項目名 &= ",""J3089"""
            W出力項目名 &= ",""J3090"""
            W出力項目名 &= ",""J3091"""
            W出力項目名 &= ",""J3092"""
            W出力項目名 &= ",""J3093"""
            W出力項目名 &= ",""J3094"""
            W出力項目名 &= ",""J3095"""
            W出力項目名 &= ",""J3097"""
            W出力項目名 &= ",""J3098"""
            W出力項目名 &= ",""J3099"""
            ' J3506 and J3507 are absent, so this block holds seven lookup fields; the J45xx block
            ' below follows the same pattern.
            W出力項目名 &= ",""J3501"""
            W出力項目名 &= ",""J3502"""
            W出力項目名 &= ",""J3503"""
            W出力項目名 &= ",""J3504"""
            W出力項目名 &= ",""J3505"""
            W出力項目名 &= ",""J3508"""
            W出力項目名 &= ",""J3509"""
            ' The tb4 block repeats tb3's shape with prefix J4: J4010 to J4099, 81 names, with
            ' field 6 skipped in every group.
            W出力項目名 &= ",""J4010"""
            W出力項目名 &= ",""J4011"""
            W出力項目名 &= ",""J4012"""
            W出力項目名 &= ",""J4013"""
            W出力項目名 &= ",""J4014"""
            W出力項目名 &= ",""J4015"""
            W出力項目名 &= ",""J4017"""
            W出力項目名 &= ",""J4018"""
            W出力項目名 &= ",""J4019"""
            W出力項目名 &= ",""J4020"""
            W出力項目名 &= ",""J4021"""
            W出力項目名 &= ",""J4022"""
            W出力項目名 &= ",""J4023"""
            W出力項目名 &= ",""J4024"""
            W出力項目名 &= ",""J4025"""
            W出力項目名 &= ",""J4027"""
            W出力項目名 &= ",""J4028"""
            W出力項目名 &= ",""J4029"""
            W出力項目名 &= ",""J4030"""
            W出力項目名 &= ",""J4031"""
            W出力項目名 &= ",""J4032"""
            W出力項目名 &= ",""J4033"""
            W出力項目名 &= ",""J4034"""
            W出力項目名 &= ",""J4035"""
            W出力項目名 &= ",""J4037"""
            W出力項目名 &= ",""J4038"""
            W出力項目名 &= ",""J4039"""
            W出力項目名 &= ",""J4040"""
            W出力項目名 &= ",""J4041"""
            W出力項目名 &= ",""J4042"""
            W出力項目名 &= ",""J4043"""
            W出力項目名 &= ",""J4044"""
            W出力項目名 &= ",""J4045"""
            W出力項目名 &= ",""J4047"""
            W出力項目名 &= ",""J4048"""
            W出力項目名 &= ",""J4049"""
            W出力項目名 &= ",""J4050"""
            W出力項目名 &= ",""J4051"""
            W出力項目名 &= ",""J4052"""
            W出力項目名 &= ",""J4053"""
            W出力項目名 &= ",""J4054"""
            W出力項目名 &= ",""J4055"""
            W出力項目名 &= ",""J4057"""
            W出力項目名 &= ",""J4058"""
            W出力項目名 &= ",""J4059"""
            W出力項目名 &= ",""J4060"""
            W出力項目名 &= ",""J4061"""
            W出力項目名 &= ",""J4062"""
            W出力項目名 &= ",""J4063"""
            W出力項目名 &= ",""J4064"""
            W出力項目名 &= ",""J4065"""
            W出力項目名 &= ",""J4067"""
            W出力項目名 &= ",""J4068"""
            W出力項目名 &= ",""J4069"""
            W出力項目名 &= ",""J4070"""
            W出力項目名 &= ",""J4071"""
            W出力項目名 &= ",""J4072"""
            W出力項目名 &= ",""J4073"""
            W出力項目名 &= ",""J4074"""
            W出力項目名 &= ",""J4075"""
            W出力項目名 &= ",""J4077"""
            W出力項目名 &= ",""J4078"""
            W出力項目名 &= ",""J4079"""
            W出力項目名 &= ",""J4080"""
            W出力項目名 &= ",""J4081"""
            W出力項目名 &= ",""J4082"""
            W出力項目名 &= ",""J4083"""
            W出力項目名 &= ",""J4084"""
            W出力項目名 &= ",""J4085"""
            W出力項目名 &= ",""J4087"""
            W出力項目名 &= ",""J4088"""
            W出力項目名 &= ",""J4089"""
            W出力項目名 &= ",""J4090"""
            W出力項目名 &= ",""J4091"""
            W出力項目名 &= ",""J4092"""
            W出力項目名 &= ",""J4093"""
            W出力項目名 &= ",""J4094"""
            W出力項目名 &= ",""J4095"""
            W出力項目名 &= ",""J4097"""
            W出力項目名 &= ",""J4098"""
            W出力項目名 &= ",""J4099"""
            ' J4501 to J4509, without J4506 and J4507, are the last seven header names. The header
            ' ends with J4509 and no trailing comma, just as each data line ends with the J4509
            ' lookup.
            W出力項目名 &= ",""J4501"""
            W出力項目名 &= ",""J4502"""
            W出力項目名 &= ",""J4503"""
            W出力項目名 &= ",""J4504"""
            W出力項目名 &= ",""J4505"""
            W出力項目名 &= ",""J4508"""
            W出力項目名 &= ",""J4509"""

            ' The header is written before the query runs. If the query returns no rows or fails,
            ' wCnt is still 0 and Finally deletes the file.
            sw.WriteLine(W出力項目名)

            ' The second argument is passed as -1. The returned reader is read forward only, one
            ' row per Read call. It is disposed only in Finally, so it stays open while all of the
            ' loop's Refer and Refer2 lookups run.
            RS = DBJ.ExecuteSql2(sCMD, -1)

            ' HasRows only guards entry to the While. On an empty result Read would return False
            ' at once anyway, so both paths end the same way: the writer is closed normally and
            ' JISCNT is unchanged.
            If RS.HasRows Then

                ' Each pass builds a fresh line in W_行 and writes it before the next Read, so only
                ' one row's text is held at a time. A row whose building throws is never written.
                While RS.Read()    'データがある限りループ

                    ' The row layout is: the quoted year, the three-digit insurer number, the
                    ' quoted name, and J0151 from JISY08F22A truncated to eight decimals
                    ' (0.123456789 is written as "0.12345678"). The four table groups follow, each
                    ' closed by its own JISY08F22A lookups.
                    Dim W_行 As String = ""
                    ' The year is converted by GetWareki2 with the format "ggJJ年度" and wrapped in
                    ' double quotes. The raw NENDO value, not this converted text, is what the
                    ' Refer2 conditions use.
                    W_行 &= """" & GetWareki2(RS("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val keeps only the leading numeric part, and "000" pads the result to at
                    ' least three digits. HCD 7 prints as "007" and 1234 prints as "1234". Text
                    ' that Val cannot read prints as "000".
                    W_行 &= "," & Val(RS("tb1_HCD")).ToString("000")
                    ' The name lookup runs twice with the same condition; the first result only
                    ' decides whether quotes are added. When no name is found, the field is left
                    ' empty and unquoted, so the column count does not change.
                    W_行 &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD")), """", """""") & """", "")

                    '小数は03/13ではFIX・02/19はRound
                    W_行 &= "," & (Fix(decimal.Parse(Refer2("JISY08F22A", "J0151", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000")

                    ' The first field of every group (the ones ending 0nn) is the only text field.
                    ' A null or empty value becomes an empty unquoted field; anything else is
                    ' wrapped in double quotes.
                    W_行 &= "," & If(IsDBNull(RS("tb1_J101001")), "", If(RS("tb1_J101001") <> "", """" & Replace(RS("tb1_J101001"), """", """""") & """", ""))
                    ' Fields 1 to 6 and 8 to 9 of each group are appended with & and no quoting or
                    ' formatting, so each shows up in whatever string form the reader's value
                    ' converts to. They must hold no comma or line break, or the line will no
                    ' longer have 376 fields.
                    W_行 &= "," & (RS("tb1_J101101"))
                    W_行 &= "," & (RS("tb1_J101201"))
                    W_行 &= "," & (RS("tb1_J101301"))
                    W_行 &= "," & (RS("tb1_J101401"))
                    W_行 &= "," & (RS("tb1_J101501"))
                    ' Field 6 exists only in tb1 and tb2. In the tb3 and tb4 blocks, the field-5
                    ' read is followed directly by the field-7 truncation.
                    W_行 &= "," & (RS("tb1_J101601"))
                    ' The value is truncated toward zero to four decimals rather than rounded. For
                    ' example, 1.23456 becomes 12345.6, then 12345, and prints as "1.2345". A
                    ' whole 5 prints as "5.0000". This field has no IsDBNull branch, so its value
                    ' must be text that decimal.Parse accepts. Otherwise the exception ends the
                    ' whole export.
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb1_J101701")) * 10000) / 10000).ToString("0.0000")
                    ' Fields 8 and 9 close each group unformatted. Within a group, only the text
                    ' field and field 7 are changed before being appended.
                    W_行 &= "," & (RS("tb1_J101801"))
                    W_行 &= "," & (RS("tb1_J101901"))
                    ' Embedded quotes are doubled before the value is wrapped: a stored value A"B
                    ' is written as "A""B", the usual CSV escape, so the field's closing quote
                    ' stays unambiguous.
                    W_行 &= "," & If(IsDBNull(RS("tb1_J101002")), "", If(RS("tb1_J101002") <> "", """" & Replace(RS("tb1_J101002"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb1_J101102"))
                    W_行 &= "," & (RS("tb1_J101202"))
                    W_行 &= "," & (RS("tb1_J101302"))
                    W_行 &= "," & (RS("tb1_J101402"))
                    W_行 &= "," & (RS("tb1_J101502"))
                    W_行 &= "," & (RS("tb1_J101602"))
                    ' Fix truncates toward zero, so negative values move up rather than down.
                    ' -1.23456 becomes -12345.6, then -12345, and prints as "-1.2345", where
                    ' flooring would give -1.2346.
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb1_J101702")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb1_J101802"))
                    W_行 &= "," & (RS("tb1_J101902"))
                    ' Groups 03 to 09 repeat the same ten-step pattern with only the last two
                    ' alias digits changing. Each alias must exist in the SELECT, or the reader
                    ' throws when it is looked up by name.
                    W_行 &= "," & If(IsDBNull(RS("tb1_J101003")), "", If(RS("tb1_J101003") <> "", """" & Replace(RS("tb1_J101003"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb1_J101103"))
                    W_行 &= "," & (RS("tb1_J101203"))
                    W_行 &= "," & (RS("tb1_J101303"))
                    W_行 &= "," & (RS("tb1_J101403"))
                    W_行 &= "," & (RS("tb1_J101503"))
                    W_行 &= "," & (RS("tb1_J101603"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb1_J101703")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb1_J101803"))
                    W_行 &= "," & (RS("tb1_J101903"))
                    W_行 &= "," & If(IsDBNull(RS("tb1_J101004")), "", If(RS("tb1_J101004") <> "", """" & Replace(RS("tb1_J101004"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb1_J101104"))
                    W_行 &= "," & (RS("tb1_J101204"))
                    W_行 &= "," & (RS("tb1_J101304"))
                    W_行 &= "," & (RS("tb1_J101404"))
                    W_行 &= "," & (RS("tb1_J101504"))
                    W_行 &= "," & (RS("tb1_J101604"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb1_J101704")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb1_J101804"))
                    W_行 &= "," & (RS("tb1_J101904"))
                    W_行 &= "," & If(IsDBNull(RS("tb1_J101005")), "", If(RS("tb1_J101005") <> "", """" & Replace(RS("tb1_J101005"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb1_J101105"))
                    W_行 &= "," & (RS("tb1_J101205"))
                    W_行 &= "," & (RS("tb1_J101305"))
                    W_行 &= "," & (RS("tb1_J101405"))
                    W_行 &= "," & (RS("tb1_J101505"))
                    W_行 &= "," & (RS("tb1_J101605"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb1_J101705")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb1_J101805"))
                    W_行 &= "," & (RS("tb1_J101905"))
                    W_行 &= "," & If(IsDBNull(RS("tb1_J101006")), "", If(RS("tb1_J101006") <> "", """" & Replace(RS("tb1_J101006"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb1_J101106"))
                    W_行 &= "," & (RS("tb1_J101206"))
                    W_行 &= "," & (RS("tb1_J101306"))
                    W_行 &= "," & (RS("tb1_J101406"))
                    W_行 &= "," & (RS("tb1_J101506"))
                    W_行 &= "," & (RS("tb1_J101606"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb1_J101706")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb1_J101806"))
                    W_行 &= "," & (RS("tb1_J101906"))
                    W_行 &= "," & If(IsDBNull(RS("tb1_J101007")), "", If(RS("tb1_J101007") <> "", """" & Replace(RS("tb1_J101007"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb1_J101107"))
                    W_行 &= "," & (RS("tb1_J101207"))
                    W_行 &= "," & (RS("tb1_J101307"))
                    W_行 &= "," & (RS("tb1_J101407"))
                    W_行 &= "," & (RS("tb1_J101507"))
                    W_行 &= "," & (RS("tb1_J101607"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb1_J101707")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb1_J101807"))
                    W_行 &= "," & (RS("tb1_J101907"))
                    W_行 &= "," & If(IsDBNull(RS("tb1_J101008")), "", If(RS("tb1_J101008") <> "", """" & Replace(RS("tb1_J101008"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb1_J101108"))
                    W_行 &= "," & (RS("tb1_J101208"))
                    W_行 &= "," & (RS("tb1_J101308"))
                    W_行 &= "," & (RS("tb1_J101408"))
                    W_行 &= "," & (RS("tb1_J101508"))
                    W_行 &= "," & (RS("tb1_J101608"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb1_J101708")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb1_J101808"))
                    W_行 &= "," & (RS("tb1_J101908"))
                    ' Group 09 is the last tb1 group. Its field-9 read is the 94th field of the
                    ' line (4 leading fields plus 90), and the J15xx lookups fill positions 95 to
                    ' 102.
                    W_行 &= "," & If(IsDBNull(RS("tb1_J101009")), "", If(RS("tb1_J101009") <> "", """" & Replace(RS("tb1_J101009"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb1_J101109"))
                    W_行 &= "," & (RS("tb1_J101209"))
                    W_行 &= "," & (RS("tb1_J101309"))
                    W_行 &= "," & (RS("tb1_J101409"))
                    W_行 &= "," & (RS("tb1_J101509"))
                    W_行 &= "," & (RS("tb1_J101609"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb1_J101709")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb1_J101809"))
                    W_行 &= "," & (RS("tb1_J101909"))
                    ' Lookup values are written exactly as returned, with no quoting or
                    ' truncation. The key is always tb1's NENDO, TCD and HCD, with NENDO in single
                    ' quotes and the other two bare.
                    W_行 &= "," & Refer2("JISY08F22A", "J1501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    ' For TCD 12 and HCD 7, the condition reads NENDO='N' AND TCD=12 AND HCD=7. It
                    ' uses the raw HCD, not the padded "007" in the second column, and only NENDO
                    ' is quoted.
                    W_行 &= "," & Refer2("JISY08F22A", "J1502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J1503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J1504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J1505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J1506", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    ' J1507 is skipped both in the header and in these calls. Adding it would need
                    ' a header name after J1506 and a call at this spot, in that order.
                    W_行 &= "," & Refer2("JISY08F22A", "J1508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J1509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))

                    ' The tb2 block starts at field 103 and handles fields like tb1: quoted text
                    ' for field 0, plain appends for fields 1 to 6, 8 and 9, and four-decimal
                    ' truncation for field 7.
                    W_行 &= "," & If(IsDBNull(RS("tb2_J201001")), "", If(RS("tb2_J201001") <> "", """" & Replace(RS("tb2_J201001"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb2_J201101"))
                    W_行 &= "," & (RS("tb2_J201201"))
                    W_行 &= "," & (RS("tb2_J201301"))
                    W_行 &= "," & (RS("tb2_J201401"))
                    W_行 &= "," & (RS("tb2_J201501"))
                    W_行 &= "," & (RS("tb2_J201601"))
                    ' tb2's field-7 values go through the same decimal.Parse and Fix steps. For
                    ' example, 0.00009 becomes 0.9, then 0, and prints as "0.0000".
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb2_J201701")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb2_J201801"))
                    W_行 &= "," & (RS("tb2_J201901"))
                    W_行 &= "," & If(IsDBNull(RS("tb2_J201002")), "", If(RS("tb2_J201002") <> "", """" & Replace(RS("tb2_J201002"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb2_J201102"))
                    W_行 &= "," & (RS("tb2_J201202"))
                    W_行 &= "," & (RS("tb2_J201302"))
                    W_行 &= "," & (RS("tb2_J201402"))
                    W_行 &= "," & (RS("tb2_J201502"))
                    W_行 &= "," & (RS("tb2_J201602"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb2_J201702")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb2_J201802"))
                    W_行 &= "," & (RS("tb2_J201902"))
                    W_行 &= "," & If(IsDBNull(RS("tb2_J201003")), "", If(RS("tb2_J201003") <> "", """" & Replace(RS("tb2_J201003"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb2_J201103"))
                    W_行 &= "," & (RS("tb2_J201203"))
                    W_行 &= "," & (RS("tb2_J201303"))
                    W_行 &= "," & (RS("tb2_J201403"))
                    W_行 &= "," & (RS("tb2_J201503"))
                    W_行 &= "," & (RS("tb2_J201603"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb2_J201703")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb2_J201803"))
                    W_行 &= "," & (RS("tb2_J201903"))
                    W_行 &= "," & If(IsDBNull(RS("tb2_J201004")), "", If(RS("tb2_J201004") <> "", """" & Replace(RS("tb2_J201004"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb2_J201104"))
                    W_行 &= "," & (RS("tb2_J201204"))
                    W_行 &= "," & (RS("tb2_J201304"))
                    W_行 &= "," & (RS("tb2_J201404"))
                    W_行 &= "," & (RS("tb2_J201504"))
                    W_行 &= "," & (RS("tb2_J201604"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb2_J201704")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb2_J201804"))
                    W_行 &= "," & (RS("tb2_J201904"))
                    W_行 &= "," & If(IsDBNull(RS("tb2_J201005")), "", If(RS("tb2_J201005") <> "", """" & Replace(RS("tb2_J201005"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb2_J201105"))
                    W_行 &= "," & (RS("tb2_J201205"))
                    W_行 &= "," & (RS("tb2_J201305"))
                    W_行 &= "," & (RS("tb2_J201405"))
                    W_行 &= "," & (RS("tb2_J201505"))
                    W_行 &= "," & (RS("tb2_J201605"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb2_J201705")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb2_J201805"))
                    W_行 &= "," & (RS("tb2_J201905"))
                    W_行 &= "," & If(IsDBNull(RS("tb2_J201006")), "", If(RS("tb2_J201006") <> "", """" & Replace(RS("tb2_J201006"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb2_J201106"))
                    W_行 &= "," & (RS("tb2_J201206"))
                    W_行 &= "," & (RS("tb2_J201306"))
                    W_行 &= "," & (RS("tb2_J201406"))
                    W_行 &= "," & (RS("tb2_J201506"))
                    W_行 &= "," & (RS("tb2_J201606"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb2_J201706")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb2_J201806"))
                    W_行 &= "," & (RS("tb2_J201906"))
                    W_行 &= "," & If(IsDBNull(RS("tb2_J201007")), "", If(RS("tb2_J201007") <> "", """" & Replace(RS("tb2_J201007"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb2_J201107"))
                    W_行 &= "," & (RS("tb2_J201207"))
                    W_行 &= "," & (RS("tb2_J201307"))
                    W_行 &= "," & (RS("tb2_J201407"))
                    W_行 &= "," & (RS("tb2_J201507"))
                    W_行 &= "," & (RS("tb2_J201607"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb2_J201707")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb2_J201807"))
                    W_行 &= "," & (RS("tb2_J201907"))
                    W_行 &= "," & If(IsDBNull(RS("tb2_J201008")), "", If(RS("tb2_J201008") <> "", """" & Replace(RS("tb2_J201008"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb2_J201108"))
                    W_行 &= "," & (RS("tb2_J201208"))
                    W_行 &= "," & (RS("tb2_J201308"))
                    W_行 &= "," & (RS("tb2_J201408"))
                    W_行 &= "," & (RS("tb2_J201508"))
                    W_行 &= "," & (RS("tb2_J201608"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb2_J201708")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb2_J201808"))
                    W_行 &= "," & (RS("tb2_J201908"))
                    W_行 &= "," & If(IsDBNull(RS("tb2_J201009")), "", If(RS("tb2_J201009") <> "", """" & Replace(RS("tb2_J201009"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb2_J201109"))
                    W_行 &= "," & (RS("tb2_J201209"))
                    W_行 &= "," & (RS("tb2_J201309"))
                    W_行 &= "," & (RS("tb2_J201409"))
                    W_行 &= "," & (RS("tb2_J201509"))
                    W_行 &= "," & (RS("tb2_J201609"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb2_J201709")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb2_J201809"))
                    ' This read fills field 192 of the line: the 102 fields before tb2 plus its 90
                    ' values. The J25xx lookups then take fields 193 to 200.
                    W_行 &= "," & (RS("tb2_J201909"))
                    ' These lookups also use tb1's key even though they follow the tb2 fields. tb2
                    ' is tied to the row only through HCD.
                    W_行 &= "," & Refer2("JISY08F22A", "J2501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    ' Each lookup is a separate call with the same condition, so one row costs
                    ' eight Refer2 calls here, thirty-one Refer2 calls in total, plus the two
                    ' Refer calls for the name.
                    W_行 &= "," & Refer2("JISY08F22A", "J2502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J2503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J2504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J2505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J2506", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J2508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J2509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))

                    ' tb3 starts at field 201 with nine reads per group: the text field, fields 1
                    ' to 5, truncated field 7, then fields 8 and 9.
                    W_行 &= "," & If(IsDBNull(RS("tb3_J301001")), "", If(RS("tb3_J301001") <> "", """" & Replace(RS("tb3_J301001"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb3_J301101"))
                    W_行 &= "," & (RS("tb3_J301201"))
                    W_行 &= "," & (RS("tb3_J301301"))
                    W_行 &= "," & (RS("tb3_J301401"))
                    W_行 &= "," & (RS("tb3_J301501"))
                    ' The truncated field 7 follows field 5 directly. The header names J3015 and
                    ' J3017 sit at the same two positions, so the columns stay aligned.
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb3_J301701")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb3_J301801"))
                    W_行 &= "," & (RS("tb3_J301901"))
                    W_行 &= "," & If(IsDBNull(RS("tb3_J301002")), "", If(RS("tb3_J301002") <> "", """" & Replace(RS("tb3_J301002"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb3_J301102"))
                    W_行 &= "," & (RS("tb3_J301202"))
                    W_行 &= "," & (RS("tb3_J301302"))
                    W_行 &= "," & (RS("tb3_J301402"))
                    W_行 &= "," & (RS("tb3_J301502"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb3_J301702")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb3_J301802"))
                    W_行 &= "," & (RS("tb3_J301902"))
                    W_行 &= "," & If(IsDBNull(RS("tb3_J301003")), "", If(RS("tb3_J301003") <> "", """" & Replace(RS("tb3_J301003"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb3_J301103"))
                    W_行 &= "," & (RS("tb3_J301203"))
                    W_行 &= "," & (RS("tb3_J301303"))
                    W_行 &= "," & (RS("tb3_J301403"))
                    W_行 &= "," & (RS("tb3_J301503"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb3_J301703")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb3_J301803"))
                    W_行 &= "," & (RS("tb3_J301903"))
                    W_行 &= "," & If(IsDBNull(RS("tb3_J301004")), "", If(RS("tb3_J301004") <> "", """" & Replace(RS("tb3_J301004"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb3_J301104"))
                    W_行 &= "," & (RS("tb3_J301204"))
                    W_行 &= "," & (RS("tb3_J301304"))
                    W_行 &= "," & (RS("tb3_J301404"))
                    W_行 &= "," & (RS("tb3_J301504"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb3_J301704")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb3_J301804"))
                    W_行 &= "," & (RS("tb3_J301904"))
                    W_行 &= "," & If(IsDBNull(RS("tb3_J301005")), "", If(RS("tb3_J301005") <> "", """" & Replace(RS("tb3_J301005"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb3_J301105"))
                    W_行 &= "," & (RS("tb3_J301205"))
                    W_行 &= "," & (RS("tb3_J301305"))
                    W_行 &= "," & (RS("tb3_J301405"))
                    W_行 &= "," & (RS("tb3_J301505"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb3_J301705")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb3_J301805"))
                    W_行 &= "," & (RS("tb3_J301905"))
                    W_行 &= "," & If(IsDBNull(RS("tb3_J301006")), "", If(RS("tb3_J301006") <> "", """" & Replace(RS("tb3_J301006"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb3_J301106"))
                    W_行 &= "," & (RS("tb3_J301206"))
                    W_行 &= "," & (RS("tb3_J301306"))
                    W_行 &= "," & (RS("tb3_J301406"))
                    W_行 &= "," & (RS("tb3_J301506"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb3_J301706")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb3_J301806"))
                    W_行 &= "," & (RS("tb3_J301906"))
                    W_行 &= "," & If(IsDBNull(RS("tb3_J301007")), "", If(RS("tb3_J301007") <> "", """" & Replace(RS("tb3_J301007"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb3_J301107"))
                    W_行 &= "," & (RS("tb3_J301207"))
                    W_行 &= "," & (RS("tb3_J301307"))
                    W_行 &= "," & (RS("tb3_J301407"))
                    W_行 &= "," & (RS("tb3_J301507"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb3_J301707")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb3_J301807"))
                    W_行 &= "," & (RS("tb3_J301907"))
                    W_行 &= "," & If(IsDBNull(RS("tb3_J301008")), "", If(RS("tb3_J301008") <> "", """" & Replace(RS("tb3_J301008"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb3_J301108"))
                    W_行 &= "," & (RS("tb3_J301208"))
                    W_行 &= "," & (RS("tb3_J301308"))
                    W_行 &= "," & (RS("tb3_J301408"))
                    W_行 &= "," & (RS("tb3_J301508"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb3_J301708")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb3_J301808"))
                    W_行 &= "," & (RS("tb3_J301908"))
                    W_行 &= "," & If(IsDBNull(RS("tb3_J301009")), "", If(RS("tb3_J301009") <> "", """" & Replace(RS("tb3_J301009"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb3_J301109"))
                    W_行 &= "," & (RS("tb3_J301209"))
                    W_行 &= "," & (RS("tb3_J301309"))
                    W_行 &= "," & (RS("tb3_J301409"))
                    W_行 &= "," & (RS("tb3_J301509"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb3_J301709")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb3_J301809"))
                    ' This read fills field 281 (200 plus 81) and ends the tb3 values. The seven
                    ' J35xx lookups take fields 282 to 288.
                    W_行 &= "," & (RS("tb3_J301909"))
                    ' There are seven lookups here, not eight: J3506 is skipped along with J3507.
                    ' The header's J35xx block lists exactly these seven names in this order.
                    W_行 &= "," & Refer2("JISY08F22A", "J3501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J3502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J3503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J3504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J3505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J3508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J3509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))

                    ' tb4 starts at field 289 and uses the same nine-per-group pattern as tb3,
                    ' reading the tb4 aliases.
                    W_行 &= "," & If(IsDBNull(RS("tb4_J401001")), "", If(RS("tb4_J401001") <> "", """" & Replace(RS("tb4_J401001"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb4_J401101"))
                    W_行 &= "," & (RS("tb4_J401201"))
                    W_行 &= "," & (RS("tb4_J401301"))
                    W_行 &= "," & (RS("tb4_J401401"))
                    W_行 &= "," & (RS("tb4_J401501"))
                    ' tb4's field 7 is truncated the same way: 12.99999 becomes 129999.9, then
                    ' 129999, and prints as "12.9999", never "13.0000".
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb4_J401701")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb4_J401801"))
                    W_行 &= "," & (RS("tb4_J401901"))
                    W_行 &= "," & If(IsDBNull(RS("tb4_J401002")), "", If(RS("tb4_J401002") <> "", """" & Replace(RS("tb4_J401002"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb4_J401102"))
                    W_行 &= "," & (RS("tb4_J401202"))
                    W_行 &= "," & (RS("tb4_J401302"))
                    W_行 &= "," & (RS("tb4_J401402"))
                    W_行 &= "," & (RS("tb4_J401502"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb4_J401702")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb4_J401802"))
                    W_行 &= "," & (RS("tb4_J401902"))
                    W_行 &= "," & If(IsDBNull(RS("tb4_J401003")), "", If(RS("tb4_J401003") <> "", """" & Replace(RS("tb4_J401003"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb4_J401103"))
                    W_行 &= "," & (RS("tb4_J401203"))
                    W_行 &= "," & (RS("tb4_J401303"))
                    W_行 &= "," & (RS("tb4_J401403"))
                    W_行 &= "," & (RS("tb4_J401503"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb4_J401703")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb4_J401803"))
                    W_行 &= "," & (RS("tb4_J401903"))
                    W_行 &= "," & If(IsDBNull(RS("tb4_J401004")), "", If(RS("tb4_J401004") <> "", """" & Replace(RS("tb4_J401004"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb4_J401104"))
                    W_行 &= "," & (RS("tb4_J401204"))
                    W_行 &= "," & (RS("tb4_J401304"))
                    W_行 &= "," & (RS("tb4_J401404"))
                    W_行 &= "," & (RS("tb4_J401504"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb4_J401704")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb4_J401804"))
                    W_行 &= "," & (RS("tb4_J401904"))
                    W_行 &= "," & If(IsDBNull(RS("tb4_J401005")), "", If(RS("tb4_J401005") <> "", """" & Replace(RS("tb4_J401005"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb4_J401105"))
                    W_行 &= "," & (RS("tb4_J401205"))
                    W_行 &= "," & (RS("tb4_J401305"))
                    W_行 &= "," & (RS("tb4_J401405"))
                    W_行 &= "," & (RS("tb4_J401505"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb4_J401705")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb4_J401805"))
                    W_行 &= "," & (RS("tb4_J401905"))
                    W_行 &= "," & If(IsDBNull(RS("tb4_J401006")), "", If(RS("tb4_J401006") <> "", """" & Replace(RS("tb4_J401006"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb4_J401106"))
                    W_行 &= "," & (RS("tb4_J401206"))
                    W_行 &= "," & (RS("tb4_J401306"))
                    W_行 &= "," & (RS("tb4_J401406"))
                    W_行 &= "," & (RS("tb4_J401506"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb4_J401706")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb4_J401806"))
                    W_行 &= "," & (RS("tb4_J401906"))
                    W_行 &= "," & If(IsDBNull(RS("tb4_J401007")), "", If(RS("tb4_J401007") <> "", """" & Replace(RS("tb4_J401007"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb4_J401107"))
                    W_行 &= "," & (RS("tb4_J401207"))
                    W_行 &= "," & (RS("tb4_J401307"))
                    W_行 &= "," & (RS("tb4_J401407"))
                    W_行 &= "," & (RS("tb4_J401507"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb4_J401707")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb4_J401807"))
                    W_行 &= "," & (RS("tb4_J401907"))
                    W_行 &= "," & If(IsDBNull(RS("tb4_J401008")), "", If(RS("tb4_J401008") <> "", """" & Replace(RS("tb4_J401008"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb4_J401108"))
                    W_行 &= "," & (RS("tb4_J401208"))
                    W_行 &= "," & (RS("tb4_J401308"))
                    W_行 &= "," & (RS("tb4_J401408"))
                    W_行 &= "," & (RS("tb4_J401508"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb4_J401708")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb4_J401808"))
                    W_行 &= "," & (RS("tb4_J401908"))
                    W_行 &= "," & If(IsDBNull(RS("tb4_J401009")), "", If(RS("tb4_J401009") <> "", """" & Replace(RS("tb4_J401009"), """", """""") & """", ""))
                    W_行 &= "," & (RS("tb4_J401109"))
                    W_行 &= "," & (RS("tb4_J401209"))
                    W_行 &= "," & (RS("tb4_J401309"))
                    W_行 &= "," & (RS("tb4_J401409"))
                    W_行 &= "," & (RS("tb4_J401509"))
                    W_行 &= "," & (Fix(decimal.Parse(RS("tb4_J401709")) * 10000) / 10000).ToString("0.0000")
                    W_行 &= "," & (RS("tb4_J401809"))
                    ' The last tb4 value is field 369 (288 plus 81). The seven J45xx lookups then
                    ' fill fields 370 to 376, matching the header's 376 names.
                    W_行 &= "," & (RS("tb4_J401909"))
                    ' These seven calls must keep the order J4501 to J4509 used in the header.
                    ' Their values are written unquoted, so their positions hold only if they
                    ' contain no comma.
                    W_行 &= "," & Refer2("JISY08F22A", "J4501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J4502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J4503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J4504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J4505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    W_行 &= "," & Refer2("JISY08F22A", "J4508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))
                    ' This last lookup adds no trailing comma, so the line ends with the J4509
                    ' value. If that value is empty, the line ends in a bare comma.
                    W_行 &= "," & Refer2("JISY08F22A", "J4509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))

                    ' The finished line goes through CNM_CUT, and its return value is what gets
                    ' written, followed by the writer's newline. The writer buffers, so rows reach
                    ' the disk on flush or Close, not necessarily at this call.
                    sw.WriteLine(CNM_CUT(W_行))
                    ' wCnt counts only lines that were passed to WriteLine. It decides both
                    ' whether the file is deleted and how much is added to JISCNT.
                    wCnt += 1

                End While
            End If
            ' Closing here flushes the buffered rows. Clearing wFlgOpen keeps Finally from closing
            ' a second time. If this Close throws, the flag stays True and Finally tries once
            ' more.
            sw.Close()
            wFlgOpen = False
        Catch ex As Exception
            ' Every failure inside the Try leaves as a new exception whose message starts with the
            ' function name. The original exception is kept as InnerException.
            Throw New Exception("JY07025F1CV " & ex.Message, ex)
        Finally
            ' The writer has to be closed before the File.Delete below, because an open handle on
            ' the file blocks the deletion. wFlgOpen is True here only when the Try block ended
            ' before reaching its own Close.
            If wFlgOpen Then
                ' On the failure path this Close flushes whatever the writer still buffers. The
                ' rows built before the exception therefore end up in the file that the count
                ' check below keeps.
                sw.Close()
            End If
            ' A file holding only the header is deleted, so no empty export is left behind. This
            ' also runs while an exception is on its way out. A failure before the first row
            ' therefore leaves no file. A failure after some rows keeps the partial file and still
            ' adds those rows to JISCNT.
            If wCnt = 0 And IO.File.Exists(pPATH) Then
                ' The And here is the non-short-circuit operator, so File.Exists is evaluated on
                ' every pass, even when wCnt is above 0. When wCnt is 0 and no file exists, the
                ' Else branch runs and adds 0.
                IO.File.Delete(pPATH)
            Else
                ' For example, three written rows raise JISCNT by 3 whether the function then
                ' returns True or throws after them. JISCNT is not local to this function, so
                ' successive exports add to the same total.
                JISCNT += wCnt
            End If

            ' RS is still Nothing when the query failed before returning, so this check guards the
            ' Dispose.
            If RS IsNot Nothing Then RS.Dispose()
        End Try
        ' This line is reached only when no exception escaped. The function therefore either
        ' returns True or throws, and the False assigned earlier is never returned.
        JY07025F1CV = True
    End Function
End Class
