' Exports the joined contents of JISYFINP1 to JISYFINP4 as one Shift JIS CSV file. A single ODBC
' query joins the four tables on HCD, NENDO and TCD, and each result row becomes one line of 376
' fields under a quoted header line. For each row the method also calls Refer twice for the
' insurer name and Refer2 thirty-one times for values from JISY08KF742, all filtered by the row's
' keys and the escaped g区分. The steps run in a fixed order: escape the category, build the SQL,
' open the writer, write the header, run the query and append lines, close the file, then in
' Finally either delete a header-only file or add the line count to the shared JISCNT. The header
' cells and the row fields are built in two separate places, so both must change together.
Option Explicit On

Imports TALBETRA.Constants
Imports TALBETRA.DBKyoutsu

Imports System.Data.Odbc
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text
Imports System.Web

Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' Writes one CSV line per joined row of JISYFINP1 to JISYFINP4 to pPATH. Each line carries the
    ''' year, insurer number and name, J0151, the table figures, and the lookup values filtered by
    ''' g区分. The function returns True when the file is written and otherwise throws. A file with no
    ''' data rows is deleted. The number of data rows written is added to JISCNT.
    ''' </summary>
    Public Function JY070411F1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String _
                                 , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                                 , ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                                 , ByVal g区分 As String _
                                 ) As Boolean
        ' ------------------------------------------------------------------------------------
        ' 処理概要 : 共通部分　CSV 2015/11/12
        ' 引数 　　: pPATH   : 印刷帳票ファイル名称
        ' 　　　　: pﾈﾝﾄﾞ      :年度
        ' 　　　　: pﾄﾄﾞｳﾌｹﾝ  : 都道府県番号
        ' 　　　　: pﾎｹﾝｼｬﾊﾞﾝ : 保険者番号
        '           g区分     : 0：経常　1：暫定　2：冬期　3：災害拠出金　4：退職拠出金　5：後期高齢者支援金分 
        ' 戻り値　　: True=正常、False=エラー
        ' ------------------------------------------------------------------------------------

        Dim RdOdbc As OdbcDataReader = Nothing
        ' The whole query is built once as text and executed once, before the loop.
        Dim strSQL As String = ""
        ' This holds the header first, then one data line at a time. It is cleared at the start of
        ' each row.
        Dim strWork As String = ""
        ' The False given here lasts only until the assignment just before the Try. The Finally
        ' block reads this flag only after that point, so there its value depends only on whether
        ' the normal close was reached.
        Dim foundrec As Boolean = False
        ' This counts data lines written so far. Zero at the end means the file is deleted.
        Dim cnt As Integer = 0

        ' g区分 is placed between single quotes in every lookup filter below, so each quote in it is
        ' doubled here. A raw quote would end the SQL literal early and change or break the
        ' filter. The doubling happens once, before the loop, and every row reuses the escaped
        ' value.
        g区分 = Replace(g区分, "'", "''")

        ' ------------------------------------
        ' 発行データの読み込み→帳票印刷
        ' ------------------------------------

        strSQL = ""
        ' The select list holds 345 columns: three keys from tb1, 90 each from tb1 and tb2, and 81
        ' each from tb3 and tb4. The loop reads every column by alias, never by position, so
        ' reordering this list does not change the CSV. Only the order of the appends in the loop
        ' and the order of the header cells decide where a value lands.
        strSQL = strSQL & "SELECT "
        ' TCD, NENDO and HCD come from tb1 only. They feed the year, the insurer number and every
        ' lookup filter in the loop.
        strSQL = strSQL & " tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.HCD As tb1_HCD"
        ' tb1 columns are named J101{f}{bb}, with field digit f from 0 to 9 and block bb from 01
        ' to 09. The reader fetches each value by its tb1_ alias. Renaming an alias here needs the
        ' same change in the loop, or the fetch fails at run time when the row is read.
        strSQL = strSQL & ",tb1.J101001 As tb1_J101001"
        ' This and the next eight aliases are fields 1 to 9 of block 01. Together with J101001
        ' above, they are the values under header cells J1010 to J1019.
        strSQL = strSQL & ",tb1.J101101 As tb1_J101101"
        strSQL = strSQL & ",tb1.J101201 As tb1_J101201"
        strSQL = strSQL & ",tb1.J101301 As tb1_J101301"
        strSQL = strSQL & ",tb1.J101401 As tb1_J101401"
        strSQL = strSQL & ",tb1.J101501 As tb1_J101501"
        strSQL = strSQL & ",tb1.J101601 As tb1_J101601"
        strSQL = strSQL & ",tb1.J101701 As tb1_J101701"
        strSQL = strSQL & ",tb1.J101801 As tb1_J101801"
        strSQL = strSQL & ",tb1.J101901 As tb1_J101901"
        ' Block 02 starts here. J101002 to J101902 appear under header cells J1020 to J1029. The
        ' last two digits of the column name give the block, and the fourth digit gives the field.
        strSQL = strSQL & ",tb1.J101002 As tb1_J101002"
        strSQL = strSQL & ",tb1.J101102 As tb1_J101102"
        strSQL = strSQL & ",tb1.J101202 As tb1_J101202"
        strSQL = strSQL & ",tb1.J101302 As tb1_J101302"
        strSQL = strSQL & ",tb1.J101402 As tb1_J101402"
        strSQL = strSQL & ",tb1.J101502 As tb1_J101502"
        strSQL = strSQL & ",tb1.J101602 As tb1_J101602"
        strSQL = strSQL & ",tb1.J101702 As tb1_J101702"
        strSQL = strSQL & ",tb1.J101802 As tb1_J101802"
        strSQL = strSQL & ",tb1.J101902 As tb1_J101902"
        ' Block 03 begins. J101003 to J101903 are labelled J1030 to J1039, with J101703 as the
        ' column cut to four decimals.
        strSQL = strSQL & ",tb1.J101003 As tb1_J101003"
        strSQL = strSQL & ",tb1.J101103 As tb1_J101103"
        strSQL = strSQL & ",tb1.J101203 As tb1_J101203"
        strSQL = strSQL & ",tb1.J101303 As tb1_J101303"
        strSQL = strSQL & ",tb1.J101403 As tb1_J101403"
        strSQL = strSQL & ",tb1.J101503 As tb1_J101503"
        strSQL = strSQL & ",tb1.J101603 As tb1_J101603"
        strSQL = strSQL & ",tb1.J101703 As tb1_J101703"
        strSQL = strSQL & ",tb1.J101803 As tb1_J101803"
        strSQL = strSQL & ",tb1.J101903 As tb1_J101903"
        ' Block 04 begins. J101004 to J101904 go under J1040 to J1049, and J101704 is its
        ' truncated rate.
        strSQL = strSQL & ",tb1.J101004 As tb1_J101004"
        strSQL = strSQL & ",tb1.J101104 As tb1_J101104"
        strSQL = strSQL & ",tb1.J101204 As tb1_J101204"
        strSQL = strSQL & ",tb1.J101304 As tb1_J101304"
        strSQL = strSQL & ",tb1.J101404 As tb1_J101404"
        strSQL = strSQL & ",tb1.J101504 As tb1_J101504"
        strSQL = strSQL & ",tb1.J101604 As tb1_J101604"
        strSQL = strSQL & ",tb1.J101704 As tb1_J101704"
        strSQL = strSQL & ",tb1.J101804 As tb1_J101804"
        strSQL = strSQL & ",tb1.J101904 As tb1_J101904"
        ' Block 05 begins. J101005 to J101905 go under J1050 to J1059, and J101705 is its
        ' truncated rate.
        strSQL = strSQL & ",tb1.J101005 As tb1_J101005"
        strSQL = strSQL & ",tb1.J101105 As tb1_J101105"
        strSQL = strSQL & ",tb1.J101205 As tb1_J101205"
        strSQL = strSQL & ",tb1.J101305 As tb1_J101305"
        strSQL = strSQL & ",tb1.J101405 As tb1_J101405"
        strSQL = strSQL & ",tb1.J101505 As tb1_J101505"
        strSQL = strSQL & ",tb1.J101605 As tb1_J101605"
        strSQL = strSQL & ",tb1.J101705 As tb1_J101705"
        strSQL = strSQL & ",tb1.J101805 As tb1_J101805"
        strSQL = strSQL & ",tb1.J101905 As tb1_J101905"
        ' Block 06 begins. J101006 to J101906 go under J1060 to J1069, and J101706 is its
        ' truncated rate.
        strSQL = strSQL & ",tb1.J101006 As tb1_J101006"
        strSQL = strSQL & ",tb1.J101106 As tb1_J101106"
        strSQL = strSQL & ",tb1.J101206 As tb1_J101206"
        strSQL = strSQL & ",tb1.J101306 As tb1_J101306"
        strSQL = strSQL & ",tb1.J101406 As tb1_J101406"
        strSQL = strSQL & ",tb1.J101506 As tb1_J101506"
        strSQL = strSQL & ",tb1.J101606 As tb1_J101606"
        strSQL = strSQL & ",tb1.J101706 As tb1_J101706"
        strSQL = strSQL & ",tb1.J101806 As tb1_J101806"
        strSQL = strSQL & ",tb1.J101906 As tb1_J101906"
        ' Block 07 begins. J101007 to J101907 go under J1070 to J1079, and J101707 is its
        ' truncated rate.
        strSQL = strSQL & ",tb1.J101007 As tb1_J101007"
        strSQL = strSQL & ",tb1.J101107 As tb1_J101107"
        strSQL = strSQL & ",tb1.J101207 As tb1_J101207"
        strSQL = strSQL & ",tb1.J101307 As tb1_J101307"
        strSQL = strSQL & ",tb1.J101407 As tb1_J101407"
        strSQL = strSQL & ",tb1.J101507 As tb1_J101507"
        strSQL = strSQL & ",tb1.J101607 As tb1_J101607"
        strSQL = strSQL & ",tb1.J101707 As tb1_J101707"
        strSQL = strSQL & ",tb1.J101807 As tb1_J101807"
        strSQL = strSQL & ",tb1.J101907 As tb1_J101907"
        ' Block 08 begins. J101008 to J101908 go under J1080 to J1089, and J101708 is its
        ' truncated rate.
        strSQL = strSQL & ",tb1.J101008 As tb1_J101008"
        strSQL = strSQL & ",tb1.J101108 As tb1_J101108"
        strSQL = strSQL & ",tb1.J101208 As tb1_J101208"
        strSQL = strSQL & ",tb1.J101308 As tb1_J101308"
        strSQL = strSQL & ",tb1.J101408 As tb1_J101408"
        strSQL = strSQL & ",tb1.J101508 As tb1_J101508"
        strSQL = strSQL & ",tb1.J101608 As tb1_J101608"
        strSQL = strSQL & ",tb1.J101708 As tb1_J101708"
        strSQL = strSQL & ",tb1.J101808 As tb1_J101808"
        strSQL = strSQL & ",tb1.J101908 As tb1_J101908"
        ' Block 09 is the last tb1 block. J101009 to J101909 go under J1090 to J1099, after which
        ' the header turns to the J15xx lookup cells.
        strSQL = strSQL & ",tb1.J101009 As tb1_J101009"
        strSQL = strSQL & ",tb1.J101109 As tb1_J101109"
        strSQL = strSQL & ",tb1.J101209 As tb1_J101209"
        strSQL = strSQL & ",tb1.J101309 As tb1_J101309"
        strSQL = strSQL & ",tb1.J101409 As tb1_J101409"
        strSQL = strSQL & ",tb1.J101509 As tb1_J101509"
        strSQL = strSQL & ",tb1.J101609 As tb1_J101609"
        strSQL = strSQL & ",tb1.J101709 As tb1_J101709"
        strSQL = strSQL & ",tb1.J101809 As tb1_J101809"
        strSQL = strSQL & ",tb1.J101909 As tb1_J101909"
        ' tb2 follows tb1's layout exactly: ten fields per block, nine blocks, read through tb2_
        ' aliases.
        strSQL = strSQL & ",tb2.J201001 As tb2_J201001"
        ' This is field 1 of tb2 block 01, under J2011. The tb2_ prefix keeps every tb2 alias
        ' distinct from tb1's, even where the field and block digits are the same.
        strSQL = strSQL & ",tb2.J201101 As tb2_J201101"
        strSQL = strSQL & ",tb2.J201201 As tb2_J201201"
        strSQL = strSQL & ",tb2.J201301 As tb2_J201301"
        strSQL = strSQL & ",tb2.J201401 As tb2_J201401"
        strSQL = strSQL & ",tb2.J201501 As tb2_J201501"
        strSQL = strSQL & ",tb2.J201601 As tb2_J201601"
        strSQL = strSQL & ",tb2.J201701 As tb2_J201701"
        strSQL = strSQL & ",tb2.J201801 As tb2_J201801"
        strSQL = strSQL & ",tb2.J201901 As tb2_J201901"
        ' tb2 block 02 starts here. J201002 to J201902 are labelled J2020 to J2029.
        strSQL = strSQL & ",tb2.J201002 As tb2_J201002"
        strSQL = strSQL & ",tb2.J201102 As tb2_J201102"
        strSQL = strSQL & ",tb2.J201202 As tb2_J201202"
        strSQL = strSQL & ",tb2.J201302 As tb2_J201302"
        strSQL = strSQL & ",tb2.J201402 As tb2_J201402"
        strSQL = strSQL & ",tb2.J201502 As tb2_J201502"
        strSQL = strSQL & ",tb2.J201602 As tb2_J201602"
        strSQL = strSQL & ",tb2.J201702 As tb2_J201702"
        strSQL = strSQL & ",tb2.J201802 As tb2_J201802"
        strSQL = strSQL & ",tb2.J201902 As tb2_J201902"
        ' tb2 block 03 begins. J201003 to J201903 go under J2030 to J2039, and J201703 is its
        ' truncated rate.
        strSQL = strSQL & ",tb2.J201003 As tb2_J201003"
        strSQL = strSQL & ",tb2.J201103 As tb2_J201103"
        strSQL = strSQL & ",tb2.J201203 As tb2_J201203"
        strSQL = strSQL & ",tb2.J201303 As tb2_J201303"
        strSQL = strSQL & ",tb2.J201403 As tb2_J201403"
        strSQL = strSQL & ",tb2.J201503 As tb2_J201503"
        strSQL = strSQL & ",tb2.J201603 As tb2_J201603"
        strSQL = strSQL & ",tb2.J201703 As tb2_J201703"
        strSQL = strSQL & ",tb2.J201803 As tb2_J201803"
        strSQL = strSQL & ",tb2.J201903 As tb2_J201903"
        ' tb2 block 04 begins. J201004 to J201904 go under J2040 to J2049.
        strSQL = strSQL & ",tb2.J201004 As tb2_J201004"
        strSQL = strSQL & ",tb2.J201104 As tb2_J201104"
        strSQL = strSQL & ",tb2.J201204 As tb2_J201204"
        strSQL = strSQL & ",tb2.J201304 As tb2_J201304"
        strSQL = strSQL & ",tb2.J201404 As tb2_J201404"
        strSQL = strSQL & ",tb2.J201504 As tb2_J201504"
        strSQL = strSQL & ",tb2.J201604 As tb2_J201604"
        strSQL = strSQL & ",tb2.J201704 As tb2_J201704"
        strSQL = strSQL & ",tb2.J201804 As tb2_J201804"
        strSQL = strSQL & ",tb2.J201904 As tb2_J201904"
        ' tb2 block 05 begins. J201005 to J201905 go under J2050 to J2059.
        strSQL = strSQL & ",tb2.J201005 As tb2_J201005"
        strSQL = strSQL & ",tb2.J201105 As tb2_J201105"
        strSQL = strSQL & ",tb2.J201205 As tb2_J201205"
        strSQL = strSQL & ",tb2.J201305 As tb2_J201305"
        strSQL = strSQL & ",tb2.J201405 As tb2_J201405"
        strSQL = strSQL & ",tb2.J201505 As tb2_J201505"
        strSQL = strSQL & ",tb2.J201605 As tb2_J201605"
        strSQL = strSQL & ",tb2.J201705 As tb2_J201705"
        strSQL = strSQL & ",tb2.J201805 As tb2_J201805"
        strSQL = strSQL & ",tb2.J201905 As tb2_J201905"
        ' tb2 block 06 begins. J201006 to J201906 go under J2060 to J2069.
        strSQL = strSQL & ",tb2.J201006 As tb2_J201006"
        strSQL = strSQL & ",tb2.J201106 As tb2_J201106"
        strSQL = strSQL & ",tb2.J201206 As tb2_J201206"
        strSQL = strSQL & ",tb2.J201306 As tb2_J201306"
        strSQL = strSQL & ",tb2.J201406 As tb2_J201406"
        strSQL = strSQL & ",tb2.J201506 As tb2_J201506"
        strSQL = strSQL & ",tb2.J201606 As tb2_J201606"
        strSQL = strSQL & ",tb2.J201706 As tb2_J201706"
        strSQL = strSQL & ",tb2.J201806 As tb2_J201806"
        strSQL = strSQL & ",tb2.J201906 As tb2_J201906"
        ' tb2 block 07 begins. J201007 to J201907 go under J2070 to J2079.
        strSQL = strSQL & ",tb2.J201007 As tb2_J201007"
        strSQL = strSQL & ",tb2.J201107 As tb2_J201107"
        strSQL = strSQL & ",tb2.J201207 As tb2_J201207"
        strSQL = strSQL & ",tb2.J201307 As tb2_J201307"
        strSQL = strSQL & ",tb2.J201407 As tb2_J201407"
        strSQL = strSQL & ",tb2.J201507 As tb2_J201507"
        strSQL = strSQL & ",tb2.J201607 As tb2_J201607"
        strSQL = strSQL & ",tb2.J201707 As tb2_J201707"
        strSQL = strSQL & ",tb2.J201807 As tb2_J201807"
        strSQL = strSQL & ",tb2.J201907 As tb2_J201907"
        ' tb2 block 08 begins. J201008 to J201908 go under J2080 to J2089.
        strSQL = strSQL & ",tb2.J201008 As tb2_J201008"
        strSQL = strSQL & ",tb2.J201108 As tb2_J201108"
        strSQL = strSQL & ",tb2.J201208 As tb2_J201208"
        strSQL = strSQL & ",tb2.J201308 As tb2_J201308"
        strSQL = strSQL & ",tb2.J201408 As tb2_J201408"
        strSQL = strSQL & ",tb2.J201508 As tb2_J201508"
        strSQL = strSQL & ",tb2.J201608 As tb2_J201608"
        strSQL = strSQL & ",tb2.J201708 As tb2_J201708"
        strSQL = strSQL & ",tb2.J201808 As tb2_J201808"
        strSQL = strSQL & ",tb2.J201908 As tb2_J201908"
        ' tb2 block 09 is the last tb2 block. J201009 to J201909 go under J2090 to J2099, ahead of
        ' the J25xx lookup cells.
        strSQL = strSQL & ",tb2.J201009 As tb2_J201009"
        strSQL = strSQL & ",tb2.J201109 As tb2_J201109"
        strSQL = strSQL & ",tb2.J201209 As tb2_J201209"
        strSQL = strSQL & ",tb2.J201309 As tb2_J201309"
        strSQL = strSQL & ",tb2.J201409 As tb2_J201409"
        strSQL = strSQL & ",tb2.J201509 As tb2_J201509"
        strSQL = strSQL & ",tb2.J201609 As tb2_J201609"
        strSQL = strSQL & ",tb2.J201709 As tb2_J201709"
        strSQL = strSQL & ",tb2.J201809 As tb2_J201809"
        strSQL = strSQL & ",tb2.J201909 As tb2_J201909"
        ' tb3 and tb4 contribute no field-6 columns (J301601 and the like). They yield 81 columns
        ' each, against 90 for tb1 and tb2.
        strSQL = strSQL & ",tb3.J301001 As tb3_J301001"
        strSQL = strSQL & ",tb3.J301101 As tb3_J301101"
        strSQL = strSQL & ",tb3.J301201 As tb3_J301201"
        strSQL = strSQL & ",tb3.J301301 As tb3_J301301"
        strSQL = strSQL & ",tb3.J301401 As tb3_J301401"
        strSQL = strSQL & ",tb3.J301501 As tb3_J301501"
        strSQL = strSQL & ",tb3.J301701 As tb3_J301701"
        strSQL = strSQL & ",tb3.J301801 As tb3_J301801"
        strSQL = strSQL & ",tb3.J301901 As tb3_J301901"
        ' tb3 block 02 starts here. Its nine columns go under J3020 to J3025 and J3027 to J3029.
        ' J3026 has no column, because field 6 is not selected.
        strSQL = strSQL & ",tb3.J301002 As tb3_J301002"
        strSQL = strSQL & ",tb3.J301102 As tb3_J301102"
        strSQL = strSQL & ",tb3.J301202 As tb3_J301202"
        strSQL = strSQL & ",tb3.J301302 As tb3_J301302"
        strSQL = strSQL & ",tb3.J301402 As tb3_J301402"
        strSQL = strSQL & ",tb3.J301502 As tb3_J301502"
        strSQL = strSQL & ",tb3.J301702 As tb3_J301702"
        strSQL = strSQL & ",tb3.J301802 As tb3_J301802"
        strSQL = strSQL & ",tb3.J301902 As tb3_J301902"
        ' tb3 block 03 begins. The columns go under J3030 to J3035 and J3037 to J3039, and J301703
        ' is its truncated rate.
        strSQL = strSQL & ",tb3.J301003 As tb3_J301003"
        strSQL = strSQL & ",tb3.J301103 As tb3_J301103"
        strSQL = strSQL & ",tb3.J301203 As tb3_J301203"
        strSQL = strSQL & ",tb3.J301303 As tb3_J301303"
        strSQL = strSQL & ",tb3.J301403 As tb3_J301403"
        strSQL = strSQL & ",tb3.J301503 As tb3_J301503"
        strSQL = strSQL & ",tb3.J301703 As tb3_J301703"
        strSQL = strSQL & ",tb3.J301803 As tb3_J301803"
        strSQL = strSQL & ",tb3.J301903 As tb3_J301903"
        ' tb3 block 04 begins. The columns go under J3040 to J3045 and J3047 to J3049.
        strSQL = strSQL & ",tb3.J301004 As tb3_J301004"
        strSQL = strSQL & ",tb3.J301104 As tb3_J301104"
        strSQL = strSQL & ",tb3.J301204 As tb3_J301204"
        strSQL = strSQL & ",tb3.J301304 As tb3_J301304"
        strSQL = strSQL & ",tb3.J301404 As tb3_J301404"
        strSQL = strSQL & ",tb3.J301504 As tb3_J301504"
        strSQL = strSQL & ",tb3.J301704 As tb3_J301704"
        strSQL = strSQL & ",tb3.J301804 As tb3_J301804"
        strSQL = strSQL & ",tb3.J301904 As tb3_J301904"
        ' tb3 block 05 begins. The columns go under J3050 to J3055 and J3057 to J3059.
        strSQL = strSQL & ",tb3.J301005 As tb3_J301005"
        strSQL = strSQL & ",tb3.J301105 As tb3_J301105"
        strSQL = strSQL & ",tb3.J301205 As tb3_J301205"
        strSQL = strSQL & ",tb3.J301305 As tb3_J301305"
        strSQL = strSQL & ",tb3.J301405 As tb3_J301405"
        strSQL = strSQL & ",tb3.J301505 As tb3_J301505"
        strSQL = strSQL & ",tb3.J301705 As tb3_J301705"
        strSQL = strSQL & ",tb3.J301805 As tb3_J301805"
        strSQL = strSQL & ",tb3.J301905 As tb3_J301905"
        ' tb3 block 06 begins. The columns go under J3060 to J3065 and J3067 to J3069.
        strSQL = strSQL & ",tb3.J301006 As tb3_J301006"
        strSQL = strSQL & ",tb3.J301106 As tb3_J301106"
        strSQL = strSQL & ",tb3.J301206 As tb3_J301206"
        strSQL = strSQL & ",tb3.J301306 As tb3_J301306"
        strSQL = strSQL & ",tb3.J301406 As tb3_J301406"
        strSQL = strSQL & ",tb3.J301506 As tb3_J301506"
        strSQL = strSQL & ",tb3.J301706 As tb3_J301706"
        strSQL = strSQL & ",tb3.J301806 As tb3_J301806"
        strSQL = strSQL & ",tb3.J301906 As tb3_J301906"
        ' tb3 block 07 begins. The columns go under J3070 to J3075 and J3077 to J3079.
        strSQL = strSQL & ",tb3.J301007 As tb3_J301007"
        strSQL = strSQL & ",tb3.J301107 As tb3_J301107"
        strSQL = strSQL & ",tb3.J301207 As tb3_J301207"
        strSQL = strSQL & ",tb3.J301307 As tb3_J301307"
        strSQL = strSQL & ",tb3.J301407 As tb3_J301407"
        strSQL = strSQL & ",tb3.J301507 As tb3_J301507"
        strSQL = strSQL & ",tb3.J301707 As tb3_J301707"
        strSQL = strSQL & ",tb3.J301807 As tb3_J301807"
        strSQL = strSQL & ",tb3.J301907 As tb3_J301907"
        ' tb3 block 08 begins. The columns go under J3080 to J3085 and J3087 to J3089.
        strSQL = strSQL & ",tb3.J301008 As tb3_J301008"
        strSQL = strSQL & ",tb3.J301108 As tb3_J301108"
        strSQL = strSQL & ",tb3.J301208 As tb3_J301208"
        strSQL = strSQL & ",tb3.J301308 As tb3_J301308"
        strSQL = strSQL & ",tb3.J301408 As tb3_J301408"
        strSQL = strSQL & ",tb3.J301508 As tb3_J301508"
        strSQL = strSQL & ",tb3.J301708 As tb3_J301708"
        strSQL = strSQL & ",tb3.J301808 As tb3_J301808"
        strSQL = strSQL & ",tb3.J301908 As tb3_J301908"
        ' tb3 block 09 is the last tb3 block. The columns go under J3090 to J3095 and J3097 to
        ' J3099.
        strSQL = strSQL & ",tb3.J301009 As tb3_J301009"
        strSQL = strSQL & ",tb3.J301109 As tb3_J301109"
        strSQL = strSQL & ",tb3.J301209 As tb3_J301209"
        strSQL = strSQL & ",tb3.J301309 As tb3_J301309"
        strSQL = strSQL & ",tb3.J301409 As tb3_J301409"
        strSQL = strSQL & ",tb3.J301509 As tb3_J301509"
        strSQL = strSQL & ",tb3.J301709 As tb3_J301709"
        strSQL = strSQL & ",tb3.J301809 As tb3_J301809"
        strSQL = strSQL & ",tb3.J301909 As tb3_J301909"
        ' tb4 follows tb3's layout: nine fields per block with no field 6, nine blocks.
        strSQL = strSQL & ",tb4.J401001 As tb4_J401001"
        strSQL = strSQL & ",tb4.J401101 As tb4_J401101"
        strSQL = strSQL & ",tb4.J401201 As tb4_J401201"
        strSQL = strSQL & ",tb4.J401301 As tb4_J401301"
        strSQL = strSQL & ",tb4.J401401 As tb4_J401401"
        strSQL = strSQL & ",tb4.J401501 As tb4_J401501"
        strSQL = strSQL & ",tb4.J401701 As tb4_J401701"
        strSQL = strSQL & ",tb4.J401801 As tb4_J401801"
        strSQL = strSQL & ",tb4.J401901 As tb4_J401901"
        ' tb4 block 02 starts here. The columns go under J4020 to J4025 and J4027 to J4029, with
        ' no J4026.
        strSQL = strSQL & ",tb4.J401002 As tb4_J401002"
        strSQL = strSQL & ",tb4.J401102 As tb4_J401102"
        strSQL = strSQL & ",tb4.J401202 As tb4_J401202"
        strSQL = strSQL & ",tb4.J401302 As tb4_J401302"
        strSQL = strSQL & ",tb4.J401402 As tb4_J401402"
        strSQL = strSQL & ",tb4.J401502 As tb4_J401502"
        strSQL = strSQL & ",tb4.J401702 As tb4_J401702"
        strSQL = strSQL & ",tb4.J401802 As tb4_J401802"
        strSQL = strSQL & ",tb4.J401902 As tb4_J401902"
        ' tb4 block 03 begins. The columns go under J4030 to J4035 and J4037 to J4039.
        strSQL = strSQL & ",tb4.J401003 As tb4_J401003"
        strSQL = strSQL & ",tb4.J401103 As tb4_J401103"
        strSQL = strSQL & ",tb4.J401203 As tb4_J401203"
        strSQL = strSQL & ",tb4.J401303 As tb4_J401303"
        strSQL = strSQL & ",tb4.J401403 As tb4_J401403"
        strSQL = strSQL & ",tb4.J401503 As tb4_J401503"
        strSQL = strSQL & ",tb4.J401703 As tb4_J401703"
        strSQL = strSQL & ",tb4.J401803 As tb4_J401803"
        strSQL = strSQL & ",tb4.J401903 As tb4_J401903"
        ' tb4 block 04 begins. The columns go under J4040 to J4045 and J4047 to J4049.
        strSQL = strSQL & ",tb4.J401004 As tb4_J401004"
        strSQL = strSQL & ",tb4.J401104 As tb4_J401104"
        strSQL = strSQL & ",tb4.J401204 As tb4_J401204"
        strSQL = strSQL & ",tb4.J401304 As tb4_J401304"
        strSQL = strSQL & ",tb4.J401404 As tb4_J401404"
        strSQL = strSQL & ",tb4.J401504 As tb4_J401504"
        strSQL = strSQL & ",tb4.J401704 As tb4_J401704"
        strSQL = strSQL & ",tb4.J401804 As tb4_J401804"
        strSQL = strSQL & ",tb4.J401904 As tb4_J401904"
        ' tb4 block 05 begins. The columns go under J4050 to J4055 and J4057 to J4059.
        strSQL = strSQL & ",tb4.J401005 As tb4_J401005"
        strSQL = strSQL & ",tb4.J401105 As tb4_J401105"
        strSQL = strSQL & ",tb4.J401205 As tb4_J401205"
        strSQL = strSQL & ",tb4.J401305 As tb4_J401305"
        strSQL = strSQL & ",tb4.J401405 As tb4_J401405"
        strSQL = strSQL & ",tb4.J401505 As tb4_J401505"
        strSQL = strSQL & ",tb4.J401705 As tb4_J401705"
        strSQL = strSQL & ",tb4.J401805 As tb4_J401805"
        strSQL = strSQL & ",tb4.J401905 As tb4_J401905"
        ' tb4 block 06 begins. The columns go under J4060 to J4065 and J4067 to J4069.
        strSQL = strSQL & ",tb4.J401006 As tb4_J401006"
        strSQL = strSQL & ",tb4.J401106 As tb4_J401106"
        strSQL = strSQL & ",tb4.J401206 As tb4_J401206"
        strSQL = strSQL & ",tb4.J401306 As tb4_J401306"
        strSQL = strSQL & ",tb4.J401406 As tb4_J401406"
        strSQL = strSQL & ",tb4.J401506 As tb4_J401506"
        strSQL = strSQL & ",tb4.J401706 As tb4_J401706"
        strSQL = strSQL & ",tb4.J401806 As tb4_J401806"
        strSQL = strSQL & ",tb4.J401906 As tb4_J401906"
        ' tb4 block 07 begins. The columns go under J4070 to J4075 and J4077 to J4079.
        strSQL = strSQL & ",tb4.J401007 As tb4_J401007"
        strSQL = strSQL & ",tb4.J401107 As tb4_J401107"
        strSQL = strSQL & ",tb4.J401207 As tb4_J401207"
        strSQL = strSQL & ",tb4.J401307 As tb4_J401307"
        strSQL = strSQL & ",tb4.J401407 As tb4_J401407"
        strSQL = strSQL & ",tb4.J401507 As tb4_J401507"
        strSQL = strSQL & ",tb4.J401707 As tb4_J401707"
        strSQL = strSQL & ",tb4.J401807 As tb4_J401807"
        strSQL = strSQL & ",tb4.J401907 As tb4_J401907"
        ' tb4 block 08 begins. The columns go under J4080 to J4085 and J4087 to J4089.
        strSQL = strSQL & ",tb4.J401008 As tb4_J401008"
        strSQL = strSQL & ",tb4.J401108 As tb4_J401108"
        strSQL = strSQL & ",tb4.J401208 As tb4_J401208"
        strSQL = strSQL & ",tb4.J401308 As tb4_J401308"
        strSQL = strSQL & ",tb4.J401408 As tb4_J401408"
        strSQL = strSQL & ",tb4.J401508 As tb4_J401508"
        strSQL = strSQL & ",tb4.J401708 As tb4_J401708"
        strSQL = strSQL & ",tb4.J401808 As tb4_J401808"
        strSQL = strSQL & ",tb4.J401908 As tb4_J401908"
        ' tb4 block 09 closes the select list. The columns go under J4090 to J4095 and J4097 to
        ' J4099. These are the last table values before the J45xx lookups.
        strSQL = strSQL & ",tb4.J401009 As tb4_J401009"
        strSQL = strSQL & ",tb4.J401109 As tb4_J401109"
        strSQL = strSQL & ",tb4.J401209 As tb4_J401209"
        strSQL = strSQL & ",tb4.J401309 As tb4_J401309"
        strSQL = strSQL & ",tb4.J401409 As tb4_J401409"
        strSQL = strSQL & ",tb4.J401509 As tb4_J401509"
        strSQL = strSQL & ",tb4.J401709 As tb4_J401709"
        strSQL = strSQL & ",tb4.J401809 As tb4_J401809"
        strSQL = strSQL & ",tb4.J401909 As tb4_J401909"
        ' tb1 is the driving table. Each other table is reached only through a join on tb1's key
        ' values, and the keys in the select list are read from tb1 only.
        strSQL = strSQL & " from JISYFINP1 As tb1 "
        ' Rows are matched on HCD, NENDO and TCD. An HCD that is missing from any of the four tables
        ' produces no CSV row.
        strSQL = strSQL & " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        strSQL = strSQL & " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        strSQL = strSQL & " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Lines are written in ascending NENDO, then HCD. Nothing else in this method sorts the
        ' output.
        strSQL = strSQL & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' This value is only a placeholder until the end. The Catch always rethrows, so callers
        ' receive either True or an exception, never False.
        JY070411F1CV = False

        ' Every character of the header and the data passes through this encoding when the writer
        ' flushes. Code page 932 has no preamble, so the file starts directly with the first
        ' header cell and has no byte order mark. Characters the code page cannot represent are
        ' replaced by the encoding's default fallback instead of raising an error.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)  'Shift JIS

        ' The writer is opened outside the Try. A bad path or a locked file throws straight to the
        ' caller without the JY070411F1CV prefix, and nothing is deleted or counted. Append is
        ' False, so an existing file at pPATH is overwritten from the start.
        Dim sw As StreamWriter = New StreamWriter(pPATH, False, enc)

        ' Set before the Try, so an exception from the header, the query or any row leaves it
        ' True. The Finally block then closes the writer and releases the file before the delete
        ' check.
        foundrec = True

        ' All work from the header to the last row runs inside this Try. Any failure there goes
        ' through the Catch, which wraps it, and then through the Finally cleanup, which closes
        ' the file and decides between deleting it and counting its lines.
        Try
            ' ==================================================
            ' ヘッダー
            ' ==================================================

            strWork = ""
            ' Header cells follow exactly the order in which row fields are appended below, and
            ' the two must change together. A line has 376 fields: year, insurer number, name,
            ' J0151, then 98 for tb1 (90 table columns and 8 lookups), 98 for tb2, 88 for tb3 (81
            ' and 7) and 88 for tb4. A table header name maps to its column by swapping the two
            ' last digits into place: header J1{b}{f} is column J101{f}0{b}. For example, header
            ' J1037 is J101703, the truncated field 7 of block 3. J2, J3 and J4 headers follow the
            ' same scheme.
            strWork = strWork + """" & "年度" & """"
            ' Cell 2. Data rows put the zero-padded HCD here without quotes.
            strWork = strWork + "," & """" & "保険者番号" & """"
            ' Cell 3. Data rows put the name from 保険者マスタ here, which can be an empty field when
            ' the lookup returns nothing.
            strWork = strWork + "," & """" & "保険者名" & """"
            ' Cell 4 labels the J0151 value fetched from JISY08KF742 and printed with eight
            ' decimals.
            strWork = strWork + "," & """" & "J0151" & """"
            ' J1010 is CSV column 5. It labels J101001, the quoted text field of tb1 block 01.
            strWork = strWork + "," & """" & "J1010" & """"
            strWork = strWork + "," & """" & "J1011" & """"
            strWork = strWork + "," & """" & "J1012" & """"
            strWork = strWork + "," & """" & "J1013" & """"
            strWork = strWork + "," & """" & "J1014" & """"
            strWork = strWork + "," & """" & "J1015" & """"
            strWork = strWork + "," & """" & "J1016" & """"
            ' J1017 is CSV column 12. It labels J101701, the first column printed with exactly
            ' four decimals.
            strWork = strWork + "," & """" & "J1017" & """"
            strWork = strWork + "," & """" & "J1018" & """"
            strWork = strWork + "," & """" & "J1019" & """"
            strWork = strWork + "," & """" & "J1020" & """"
            strWork = strWork + "," & """" & "J1021" & """"
            strWork = strWork + "," & """" & "J1022" & """"
            strWork = strWork + "," & """" & "J1023" & """"
            strWork = strWork + "," & """" & "J1024" & """"
            strWork = strWork + "," & """" & "J1025" & """"
            strWork = strWork + "," & """" & "J1026" & """"
            strWork = strWork + "," & """" & "J1027" & """"
            strWork = strWork + "," & """" & "J1028" & """"
            strWork = strWork + "," & """" & "J1029" & """"
            strWork = strWork + "," & """" & "J1030" & """"
            strWork = strWork + "," & """" & "J1031" & """"
            strWork = strWork + "," & """" & "J1032" & """"
            strWork = strWork + "," & """" & "J1033" & """"
            strWork = strWork + "," & """" & "J1034" & """"
            strWork = strWork + "," & """" & "J1035" & """"
            strWork = strWork + "," & """" & "J1036" & """"
            strWork = strWork + "," & """" & "J1037" & """"
            strWork = strWork + "," & """" & "J1038" & """"
            strWork = strWork + "," & """" & "J1039" & """"
            strWork = strWork + "," & """" & "J1040" & """"
            strWork = strWork + "," & """" & "J1041" & """"
            strWork = strWork + "," & """" & "J1042" & """"
            strWork = strWork + "," & """" & "J1043" & """"
            strWork = strWork + "," & """" & "J1044" & """"
            strWork = strWork + "," & """" & "J1045" & """"
            strWork = strWork + "," & """" & "J1046" & """"
            strWork = strWork + "," & """" & "J1047" & """"
            strWork = strWork + "," & """" & "J1048" & """"
            strWork = strWork + "," & """" & "J1049" & """"
            strWork = strWork + "," & """" & "J1050" & """"
            strWork = strWork + "," & """" & "J1051" & """"
            strWork = strWork + "," & """" & "J1052" & """"
            strWork = strWork + "," & """" & "J1053" & """"
            strWork = strWork + "," & """" & "J1054" & """"
            strWork = strWork + "," & """" & "J1055" & """"
            strWork = strWork + "," & """" & "J1056" & """"
            strWork = strWork + "," & """" & "J1057" & """"
            strWork = strWork + "," & """" & "J1058" & """"
            strWork = strWork + "," & """" & "J1059" & """"
            strWork = strWork + "," & """" & "J1060" & """"
            strWork = strWork + "," & """" & "J1061" & """"
            strWork = strWork + "," & """" & "J1062" & """"
            strWork = strWork + "," & """" & "J1063" & """"
            strWork = strWork + "," & """" & "J1064" & """"
            strWork = strWork + "," & """" & "J1065" & """"
            strWork = strWork + "," & """" & "J1066" & """"
            strWork = strWork + "," & """" & "J1067" & """"
            strWork = strWork + "," & """" & "J1068" & """"
            strWork = strWork + "," & """" & "J1069" & """"
            strWork = strWork + "," & """" & "J1070" & """"
            strWork = strWork + "," & """" & "J1071" & """"
            strWork = strWork + "," & """" & "J1072" & """"
            strWork = strWork + "," & """" & "J1073" & """"
            strWork = strWork + "," & """" & "J1074" & """"
            strWork = strWork + "," & """" & "J1075" & """"
            strWork = strWork + "," & """" & "J1076" & """"
            strWork = strWork + "," & """" & "J1077" & """"
            strWork = strWork + "," & """" & "J1078" & """"
            strWork = strWork + "," & """" & "J1079" & """"
            strWork = strWork + "," & """" & "J1080" & """"
            strWork = strWork + "," & """" & "J1081" & """"
            strWork = strWork + "," & """" & "J1082" & """"
            strWork = strWork + "," & """" & "J1083" & """"
            strWork = strWork + "," & """" & "J1084" & """"
            strWork = strWork + "," & """" & "J1085" & """"
            strWork = strWork + "," & """" & "J1086" & """"
            strWork = strWork + "," & """" & "J1087" & """"
            strWork = strWork + "," & """" & "J1088" & """"
            strWork = strWork + "," & """" & "J1089" & """"
            strWork = strWork + "," & """" & "J1090" & """"
            strWork = strWork + "," & """" & "J1091" & """"
            strWork = strWork + "," & """" & "J1092" & """"
            strWork = strWork + "," & """" & "J1093" & """"
            strWork = strWork + "," & """" & "J1094" & """"
            strWork = strWork + "," & """" & "J1095" & """"
            strWork = strWork + "," & """" & "J1096" & """"
            strWork = strWork + "," & """" & "J1097" & """"
            strWork = strWork + "," & """" & "J1098" & """"
            ' J1099 is CSV column 94. It labels J101909, field 9 of block 09, and closes tb1's 90
            ' table cells (columns 5 to 94).
            strWork = strWork + "," & """" & "J1099" & """"
            ' J1501 to J1509 come from the lookup table, not from tb1. J1507 appears neither here
            ' nor in the rows.
            strWork = strWork + "," & """" & "J1501" & """"
            ' The lookup labels reuse the JISY08KF742 column names exactly, so header J1502 sits
            ' above the J1502 value fetched by Refer2. The eight tb1 lookup cells fill columns 95
            ' to 102.
            strWork = strWork + "," & """" & "J1502" & """"
            strWork = strWork + "," & """" & "J1503" & """"
            strWork = strWork + "," & """" & "J1504" & """"
            strWork = strWork + "," & """" & "J1505" & """"
            strWork = strWork + "," & """" & "J1506" & """"
            ' J1508 is CSV column 101, directly after J1506 at 100.
            strWork = strWork + "," & """" & "J1508" & """"
            strWork = strWork + "," & """" & "J1509" & """"
            ' J2010 is CSV column 103 and labels J201001. tb2's 90 table cells run from here to
            ' column 192.
            strWork = strWork + "," & """" & "J2010" & """"
            strWork = strWork + "," & """" & "J2011" & """"
            strWork = strWork + "," & """" & "J2012" & """"
            strWork = strWork + "," & """" & "J2013" & """"
            strWork = strWork + "," & """" & "J2014" & """"
            strWork = strWork + "," & """" & "J2015" & """"
            strWork = strWork + "," & """" & "J2016" & """"
            strWork = strWork + "," & """" & "J2017" & """"
            strWork = strWork + "," & """" & "J2018" & """"
            strWork = strWork + "," & """" & "J2019" & """"
            strWork = strWork + "," & """" & "J2020" & """"
            strWork = strWork + "," & """" & "J2021" & """"
            strWork = strWork + "," & """" & "J2022" & """"
            strWork = strWork + "," & """" & "J2023" & """"
            strWork = strWork + "," & """" & "J2024" & """"
            strWork = strWork + "," & """" & "J2025" & """"
            strWork = strWork + "," & """" & "J2026" & """"
            strWork = strWork + "," & """" & "J2027" & """"
            strWork = strWork + "," & """" & "J2028" & """"
            strWork = strWork + "," & """" & "J2029" & """"
            strWork = strWork + "," & """" & "J2030" & """"
            strWork = strWork + "," & """" & "J2031" & """"
            strWork = strWork + "," & """" & "J2032" & """"
            strWork = strWork + "," & """" & "J2033" & """"
            strWork = strWork + "," & """" & "J2034" & """"
            strWork = strWork + "," & """" & "J2035" & """"
            strWork = strWork + "," & """" & "J2036" & """"
            strWork = strWork + "," & """" & "J2037" & """"
            strWork = strWork + "," & """" & "J2038" & """"
            strWork = strWork + "," & """" & "J2039" & """"
            strWork = strWork + "," & """" & "J2040" & """"
            strWork = strWork + "," & """" & "J2041" & """"
            strWork = strWork + "," & """" & "J2042" & """"
            strWork = strWork + "," & """" & "J2043" & """"
            strWork = strWork + "," & """" & "J2044" & """"
            strWork = strWork + "," & """" & "J2045" & """"
            strWork = strWork + "," & """" & "J2046" & """"
            strWork = strWork + "," & """" & "J2047" & """"
            strWork = strWork + "," & """" & "J2048" & """"
            strWork = strWork + "," & """" & "J2049" & """"
            strWork = strWork + "," & """" & "J2050" & """"
            strWork = strWork + "," & """" & "J2051" & """"
            strWork = strWork + "," & """" & "J2052" & """"
            strWork = strWork + "," & """" & "J2053" & """"
            strWork = strWork + "," & """" & "J2054" & """"
            strWork = strWork + "," & """" & "J2055" & """"
            strWork = strWork + "," & """" & "J2056" & """"
            strWork = strWork + "," & """" & "J2057" & """"
            strWork = strWork + "," & """" & "J2058" & """"
            strWork = strWork + "," & """" & "J2059" & """"
            strWork = strWork + "," & """" & "J2060" & """"
            strWork = strWork + "," & """" & "J2061" & """"
            strWork = strWork + "," & """" & "J2062" & """"
            strWork = strWork + "," & """" & "J2063" & """"
            strWork = strWork + "," & """" & "J2064" & """"
            strWork = strWork + "," & """" & "J2065" & """"
            strWork = strWork + "," & """" & "J2066" & """"
            strWork = strWork + "," & """" & "J2067" & """"
            strWork = strWork + "," & """" & "J2068" & """"
            strWork = strWork + "," & """" & "J2069" & """"
            strWork = strWork + "," & """" & "J2070" & """"
            strWork = strWork + "," & """" & "J2071" & """"
            strWork = strWork + "," & """" & "J2072" & """"
            strWork = strWork + "," & """" & "J2073" & """"
            strWork = strWork + "," & """" & "J2074" & """"
            strWork = strWork + "," & """" & "J2075" & """"
            strWork = strWork + "," & """" & "J2076" & """"
            strWork = strWork + "," & """" & "J2077" & """"
            strWork = strWork + "," & """" & "J2078" & """"
            strWork = strWork + "," & """" & "J2079" & """"
            strWork = strWork + "," & """" & "J2080" & """"
            strWork = strWork + "," & """" & "J2081" & """"
            strWork = strWork + "," & """" & "J2082" & """"
            strWork = strWork + "," & """" & "J2083" & """"
            strWork = strWork + "," & """" & "J2084" & """"
            strWork = strWork + "," & """" & "J2085" & """"
            strWork = strWork + "," & """" & "J2086" & """"
            strWork = strWork + "," & """" & "J2087" & """"
            strWork = strWork + "," & """" & "J2088" & """"
            strWork = strWork + "," & """" & "J2089" & """"
            strWork = strWork + "," & """" & "J2090" & """"
            strWork = strWork + "," & """" & "J2091" & """"
            strWork = strWork + "," & """" & "J2092" & """"
            strWork = strWork + "," & """" & "J2093" & """"
            strWork = strWork + "," & """" & "J2094" & """"
            strWork = strWork + "," & """" & "J2095" & """"
            strWork = strWork + "," & """" & "J2096" & """"
            strWork = strWork + "," & """" & "J2097" & """"
            strWork = strWork + "," & """" & "J2098" & """"
            ' J2099 is CSV column 192 and labels J201909.
            strWork = strWork + "," & """" & "J2099" & """"
            ' Same lookup set as for tb1: J2507 is not written.
            strWork = strWork + "," & """" & "J2501" & """"
            ' The tb2 lookup cells fill columns 193 to 200, in the same order as the tb1 set.
            strWork = strWork + "," & """" & "J2502" & """"
            strWork = strWork + "," & """" & "J2503" & """"
            strWork = strWork + "," & """" & "J2504" & """"
            strWork = strWork + "," & """" & "J2505" & """"
            strWork = strWork + "," & """" & "J2506" & """"
            ' J2508 is CSV column 199, and J2509 after it is column 200.
            strWork = strWork + "," & """" & "J2508" & """"
            strWork = strWork + "," & """" & "J2509" & """"
            ' J3010 is CSV column 201 and labels J301001. From here on, each block contributes
            ' nine cells instead of ten.
            strWork = strWork + "," & """" & "J3010" & """"
            strWork = strWork + "," & """" & "J3011" & """"
            strWork = strWork + "," & """" & "J3012" & """"
            strWork = strWork + "," & """" & "J3013" & """"
            strWork = strWork + "," & """" & "J3014" & """"
            ' J3015 at column 206 is followed directly by J3017 at 207, which labels the rate
            ' column J301701.
            strWork = strWork + "," & """" & "J3015" & """"
            ' tb3 has no field 6, so the names jump from J3015 to J3017. Every tb3 and tb4 block
            ' skips the same position.
            strWork = strWork + "," & """" & "J3017" & """"
            strWork = strWork + "," & """" & "J3018" & """"
            strWork = strWork + "," & """" & "J3019" & """"
            strWork = strWork + "," & """" & "J3020" & """"
            strWork = strWork + "," & """" & "J3021" & """"
            strWork = strWork + "," & """" & "J3022" & """"
            strWork = strWork + "," & """" & "J3023" & """"
            strWork = strWork + "," & """" & "J3024" & """"
            strWork = strWork + "," & """" & "J3025" & """"
            ' J3027 is CSV column 216 and labels J301702. Each tb3 and tb4 rate label ends in 7
            ' and sits six cells after its block's text cell. Here that is 210 + 6.
            strWork = strWork + "," & """" & "J3027" & """"
            strWork = strWork + "," & """" & "J3028" & """"
            strWork = strWork + "," & """" & "J3029" & """"
            strWork = strWork + "," & """" & "J3030" & """"
            strWork = strWork + "," & """" & "J3031" & """"
            strWork = strWork + "," & """" & "J3032" & """"
            strWork = strWork + "," & """" & "J3033" & """"
            strWork = strWork + "," & """" & "J3034" & """"
            strWork = strWork + "," & """" & "J3035" & """"
            strWork = strWork + "," & """" & "J3037" & """"
            strWork = strWork + "," & """" & "J3038" & """"
            strWork = strWork + "," & """" & "J3039" & """"
            strWork = strWork + "," & """" & "J3040" & """"
            strWork = strWork + "," & """" & "J3041" & """"
            strWork = strWork + "," & """" & "J3042" & """"
            strWork = strWork + "," & """" & "J3043" & """"
            strWork = strWork + "," & """" & "J3044" & """"
            strWork = strWork + "," & """" & "J3045" & """"
            strWork = strWork + "," & """" & "J3047" & """"
            strWork = strWork + "," & """" & "J3048" & """"
            strWork = strWork + "," & """" & "J3049" & """"
            strWork = strWork + "," & """" & "J3050" & """"
            strWork = strWork + "," & """" & "J3051" & """"
            strWork = strWork + "," & """" & "J3052" & """"
            strWork = strWork + "," & """" & "J3053" & """"
            strWork = strWork + "," & """" & "J3054" & """"
            strWork = strWork + "," & """" & "J3055" & """"
            strWork = strWork + "," & """" & "J3057" & """"
            strWork = strWork + "," & """" & "J3058" & """"
            strWork = strWork + "," & """" & "J3059" & """"
            strWork = strWork + "," & """" & "J3060" & """"
            strWork = strWork + "," & """" & "J3061" & """"
            strWork = strWork + "," & """" & "J3062" & """"
            strWork = strWork + "," & """" & "J3063" & """"
            strWork = strWork + "," & """" & "J3064" & """"
            strWork = strWork + "," & """" & "J3065" & """"
            strWork = strWork + "," & """" & "J3067" & """"
            strWork = strWork + "," & """" & "J3068" & """"
            strWork = strWork + "," & """" & "J3069" & """"
            strWork = strWork + "," & """" & "J3070" & """"
            strWork = strWork + "," & """" & "J3071" & """"
            strWork = strWork + "," & """" & "J3072" & """"
            strWork = strWork + "," & """" & "J3073" & """"
            strWork = strWork + "," & """" & "J3074" & """"
            strWork = strWork + "," & """" & "J3075" & """"
            strWork = strWork + "," & """" & "J3077" & """"
            strWork = strWork + "," & """" & "J3078" & """"
            strWork = strWork + "," & """" & "J3079" & """"
            strWork = strWork + "," & """" & "J3080" & """"
            strWork = strWork + "," & """" & "J3081" & """"
            strWork = strWork + "," & """" & "J3082" & """"
            strWork = strWork + "," & """" & "J3083" & """"
            strWork = strWork + "," & """" & "J3084" & """"
            strWork = strWork + "," & """" & "J3085" & """"
            strWork = strWork + "," & """" & "J3087" & """"
            strWork = strWork + "," & """" & "J3088" & """"
            strWork = strWork + "," & """" & "J3089" & """"
            strWork = strWork + "," & """" & "J3090" & """"
            strWork = strWork + "," & """" & "J3091" & """"
            strWork = strWork + "," & """" & "J3092" & """"
            strWork = strWork + "," & """" & "J3093" & """"
            strWork = strWork + "," & """" & "J3094" & """"
            strWork = strWork + "," & """" & "J3095" & """"
            strWork = strWork + "," & """" & "J3097" & """"
            strWork = strWork + "," & """" & "J3098" & """"
            ' J3099 is CSV column 281. It closes tb3's 81 table cells, columns 201 to 281.
            strWork = strWork + "," & """" & "J3099" & """"
            ' J3506 and J3507 are absent here and in the rows, leaving seven lookup columns for
            ' tb3. tb4 has the same seven.
            strWork = strWork + "," & """" & "J3501" & """"
            ' The seven tb3 lookup cells occupy columns 282 to 288.
            strWork = strWork + "," & """" & "J3502" & """"
            strWork = strWork + "," & """" & "J3503" & """"
            strWork = strWork + "," & """" & "J3504" & """"
            strWork = strWork + "," & """" & "J3505" & """"
            ' J3508 is column 287, directly after J3505 at 286, and J3509 at 288 ends the tb3
            ' section.
            strWork = strWork + "," & """" & "J3508" & """"
            strWork = strWork + "," & """" & "J3509" & """"
            ' J4010 is CSV column 289 and labels J401001. tb4 then repeats tb3's nine-cell blocks
            ' through column 369.
            strWork = strWork + "," & """" & "J4010" & """"
            strWork = strWork + "," & """" & "J4011" & """"
            strWork = strWork + "," & """" & "J4012" & """"
            strWork = strWork + "," & """" & "J4013" & """"
            strWork = strWork + "," & """" & "J4014" & """"
            strWork = strWork + "," & """" & "J4015" & """"
            ' J4017 is column 295, the rate cell of tb4 block 01, six cells after J4010.
            strWork = strWork + "," & """" & "J4017" & """"
            strWork = strWork + "," & """" & "J4018" & """"
            strWork = strWork + "," & """" & "J4019" & """"
            strWork = strWork + "," & """" & "J4020" & """"
            strWork = strWork + "," & """" & "J4021" & """"
            strWork = strWork + "," & """" & "J4022" & """"
            strWork = strWork + "," & """" & "J4023" & """"
            strWork = strWork + "," & """" & "J4024" & """"
            strWork = strWork + "," & """" & "J4025" & """"
            strWork = strWork + "," & """" & "J4027" & """"
            strWork = strWork + "," & """" & "J4028" & """"
            strWork = strWork + "," & """" & "J4029" & """"
            strWork = strWork + "," & """" & "J4030" & """"
            strWork = strWork + "," & """" & "J4031" & """"
            strWork = strWork + "," & """" & "J4032" & """"
            strWork = strWork + "," & """" & "J4033" & """"
            strWork = strWork + "," & """" & "J4034" & """"
            strWork = strWork + "," & """" & "J4035" & """"
            strWork = strWork + "," & """" & "J4037" & """"
            strWork = strWork + "," & """" & "J4038" & """"
            strWork = strWork + "," & """" & "J4039" & """"
            strWork = strWork + "," & """" & "J4040" & """"
            strWork = strWork + "," & """" & "J4041" & """"
            strWork = strWork + "," & """" & "J4042" & """"
            strWork = strWork + "," & """" & "J4043" & """"
            strWork = strWork + "," & """" & "J4044" & """"
            strWork = strWork + "," & """" & "J4045" & """"
            strWork = strWork + "," & """" & "J4047" & """"
            strWork = strWork + "," & """" & "J4048" & """"
            strWork = strWork + "," & """" & "J4049" & """"
            strWork = strWork + "," & """" & "J4050" & """"
            strWork = strWork + "," & """" & "J4051" & """"
            strWork = strWork + "," & """" & "J4052" & """"
            strWork = strWork + "," & """" & "J4053" & """"
            strWork = strWork + "," & """" & "J4054" & """"
            strWork = strWork + "," & """" & "J4055" & """"
            strWork = strWork + "," & """" & "J4057" & """"
            strWork = strWork + "," & """" & "J4058" & """"
            strWork = strWork + "," & """" & "J4059" & """"
            strWork = strWork + "," & """" & "J4060" & """"
            strWork = strWork + "," & """" & "J4061" & """"
            strWork = strWork + "," & """" & "J4062" & """"
            strWork = strWork + "," & """" & "J4063" & """"
            strWork = strWork + "," & """" & "J4064" & """"
            strWork = strWork + "," & """" & "J4065" & """"
            strWork = strWork + "," & """" & "J4067" & """"
            strWork = strWork + "," & """" & "J4068" & """"
            strWork = strWork + "," & """" & "J4069" & """"
            strWork = strWork + "," & """" & "J4070" & """"
            strWork = strWork + "," & """" & "J4071" & """"
            strWork = strWork + "," & """" & "J4072" & """"
            strWork = strWork + "," & """" & "J4073" & """"
            strWork = strWork + "," & """" & "J4074" & """"
            strWork = strWork + "," & """" & "J4075" & """"
            strWork = strWork + "," & """" & "J4077" & """"
            strWork = strWork + "," & """" & "J4078" & """"
            strWork = strWork + "," & """" & "J4079" & """"
            strWork = strWork + "," & """" & "J4080" & """"
            strWork = strWork + "," & """" & "J4081" & """"
            strWork = strWork + "," & """" & "J4082" & """"
            strWork = strWork + "," & """" & "J4083" & """"
            strWork = strWork + "," & """" & "J4084" & """"
            strWork = strWork + "," & """" & "J4085" & """"
            strWork = strWork + "," & """" & "J4087" & """"
            strWork = strWork + "," & """" & "J4088" & """"
            strWork = strWork + "," & """" & "J4089" & """"
            strWork = strWork + "," & """" & "J4090" & """"
            strWork = strWork + "," & """" & "J4091" & """"
            strWork = strWork + "," & """" & "J4092" & """"
            strWork = strWork + "," & """" & "J4093" & """"
            strWork = strWork + "," & """" & "J4094" & """"
            strWork = strWork + "," & """" & "J4095" & """"
            strWork = strWork + "," & """" & "J4097" & """"
            strWork = strWork + "," & """" & "J4098" & """"
            ' J4099 is CSV column 369 and labels J401909, the last table value in a line.
            strWork = strWork + "," & """" & "J4099" & """"
            ' These are the last header cells. A column added at the end of the row must be added
            ' after them, in the same place.
            strWork = strWork + "," & """" & "J4501" & """"
            ' The seven tb4 lookup cells fill columns 370 to 376.
            strWork = strWork + "," & """" & "J4502" & """"
            strWork = strWork + "," & """" & "J4503" & """"
            strWork = strWork + "," & """" & "J4504" & """"
            strWork = strWork + "," & """" & "J4505" & """"
            strWork = strWork + "," & """" & "J4508" & """"
            ' J4509 is cell 376, the last one. A complete header therefore has 375 commas, and a
            ' data line built below must have the same count.
            strWork = strWork + "," & """" & "J4509" & """"

            ' Only data rows pass through CNM_CUT; this header line is written as built. If the
            ' query or the first row then fails, cnt is still 0 and the Finally block deletes the
            ' file with this line in it.
            sw.WriteLine(strWork)

            ' With no result rows, HasRows is False and only the header exists. cnt stays 0, so
            ' the file is removed in the Finally block.
            RdOdbc = DBJ.ExecuteSql2(strSQL, -1)
            ' Rows arrive in the ORDER BY order and are read forward only. Each value can be
            ' fetched by alias only until the next Read moves on.
            If RdOdbc.HasRows Then
                ' Each pass builds and writes one line from the current row. An exception in any
                ' field stops the loop at that row, and no later row is written.
                While RdOdbc.Read()

                    ' Data lines are built with & throughout. With Option Strict off, which the
                    ' late-bound reader comparisons below need, + between text and a numeric value
                    ' could try numeric addition, while & always concatenates.
                    strWork = ""

                    ' The year field is always quoted, in the format passed to GetWareki2.
                    strWork = strWork & """" & GetWareki2(RdOdbc("tb1_NENDO"), "ggJJ年度") & """"

                    ' The insurer number is padded to at least three digits and written without
                    ' quotes. HCD 7 gives "007" and 12 gives "012". 1234 stays "1234" because the
                    ' format sets a minimum width only. Val reads only a leading number, so a
                    ' value with no leading digits becomes "000".
                    strWork = strWork & "," & Val(RdOdbc("tb1_HCD")).ToString("000")
                    ' The name lookup runs twice with the same filter, once for the test and once
                    ' for the value. A non-empty name is wrapped in double quotes. An empty result
                    ' leaves the field empty and unquoted, so the column count stays 376. TCD and
                    ' HCD are concatenated into the filter without quotes.
                    strWork = strWork & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD")), """", """""") & """", "")

                    ' J0151 is cut toward zero at eight decimals, not rounded. For example,
                    ' 0.123456789 × 100000000 = 12345678.9, Fix gives 12345678, and dividing back
                    ' and formatting gives "0.12345678". A negative value also moves toward zero:
                    ' −0.123456789 becomes −0.12345678. The format always prints eight decimals,
                    ' so 0.5 becomes "0.50000000". The lookup result must parse as a decimal in
                    ' the current culture. Empty or non-numeric text throws and ends the export,
                    ' and the file is deleted if no data row was written yet.
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(Refer2("JISY08KF742", "J0151", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")) * 100000000), 100000000).ToString("0.00000000"))

                    ' Field 0 of each block is text. Null and empty both become an empty, unquoted
                    ' field, and any other value is wrapped in double quotes. The remaining fields
                    ' of the block, except the truncated field 7, are appended as the reader
                    ' returns them, without quotes.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb1_J101001")), "", If(RdOdbc("tb1_J101001") <> "", """" & Replace(RdOdbc("tb1_J101001"), """", """""") & """", "")))
                    ' Block 01 fills CSV columns 5 to 14: the text field at 5, raw values at 6 to
                    ' 11, the four-decimal rate at 12, and raw values at 13 and 14. These raw
                    ' values get no quoting, padding or rounding here.
                    strWork = strWork & "," & RdOdbc("tb1_J101101")
                    strWork = strWork & "," & RdOdbc("tb1_J101201")
                    strWork = strWork & "," & RdOdbc("tb1_J101301")
                    strWork = strWork & "," & RdOdbc("tb1_J101401")
                    strWork = strWork & "," & RdOdbc("tb1_J101501")
                    ' Field 6 exists only in tb1 and tb2 blocks. Here it is CSV column 11, and it
                    ' is the field tb3 and tb4 leave out.
                    strWork = strWork & "," & RdOdbc("tb1_J101601")
                    ' Field 7 of each block is cut, not rounded, to four decimals. For example,
                    ' 0.123456 × 10000 = 1234.56, Fix gives 1234, and dividing by 10000 prints
                    ' "0.1234". 2.5 prints as "2.5000", and −1.23456 becomes "-1.2345". The column
                    ' must hold numeric text that parses in the current culture. A null or
                    ' non-numeric value throws and ends the export.
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb1_J101701")) * 10000), 10000).ToString("0.0000"))
                    ' Fields 8 and 9 close block 01 at CSV columns 13 and 14, under J1018 and
                    ' J1019.
                    strWork = strWork & "," & RdOdbc("tb1_J101801")
                    strWork = strWork & "," & RdOdbc("tb1_J101901")

                    ' Block 2 repeats the ten-field pattern and maps to headers J1020 to J1029.
                    ' Each later block moves one decade up in the header names.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb1_J101002")), "", If(RdOdbc("tb1_J101002") <> "", """" & Replace(RdOdbc("tb1_J101002"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb1_J101102")
                    strWork = strWork & "," & RdOdbc("tb1_J101202")
                    strWork = strWork & "," & RdOdbc("tb1_J101302")
                    strWork = strWork & "," & RdOdbc("tb1_J101402")
                    strWork = strWork & "," & RdOdbc("tb1_J101502")
                    strWork = strWork & "," & RdOdbc("tb1_J101602")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb1_J101702")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb1_J101802")
                    strWork = strWork & "," & RdOdbc("tb1_J101902")

                    ' Block 03 occupies CSV columns 25 to 34, with J101703 cut to four decimals at
                    ' column 32.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb1_J101003")), "", If(RdOdbc("tb1_J101003") <> "", """" & Replace(RdOdbc("tb1_J101003"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb1_J101103")
                    strWork = strWork & "," & RdOdbc("tb1_J101203")
                    strWork = strWork & "," & RdOdbc("tb1_J101303")
                    strWork = strWork & "," & RdOdbc("tb1_J101403")
                    strWork = strWork & "," & RdOdbc("tb1_J101503")
                    strWork = strWork & "," & RdOdbc("tb1_J101603")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb1_J101703")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb1_J101803")
                    strWork = strWork & "," & RdOdbc("tb1_J101903")

                    ' Block 04 occupies CSV columns 35 to 44, with its truncated rate at 42.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb1_J101004")), "", If(RdOdbc("tb1_J101004") <> "", """" & Replace(RdOdbc("tb1_J101004"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb1_J101104")
                    strWork = strWork & "," & RdOdbc("tb1_J101204")
                    strWork = strWork & "," & RdOdbc("tb1_J101304")
                    strWork = strWork & "," & RdOdbc("tb1_J101404")
                    strWork = strWork & "," & RdOdbc("tb1_J101504")
                    strWork = strWork & "," & RdOdbc("tb1_J101604")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb1_J101704")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb1_J101804")
                    strWork = strWork & "," & RdOdbc("tb1_J101904")

                    ' Block 05 occupies CSV columns 45 to 54, with its truncated rate at 52.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb1_J101005")), "", If(RdOdbc("tb1_J101005") <> "", """" & Replace(RdOdbc("tb1_J101005"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb1_J101105")
                    strWork = strWork & "," & RdOdbc("tb1_J101205")
                    strWork = strWork & "," & RdOdbc("tb1_J101305")
                    strWork = strWork & "," & RdOdbc("tb1_J101405")
                    strWork = strWork & "," & RdOdbc("tb1_J101505")
                    strWork = strWork & "," & RdOdbc("tb1_J101605")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb1_J101705")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb1_J101805")
                    strWork = strWork & "," & RdOdbc("tb1_J101905")

                    ' Block 06 occupies CSV columns 55 to 64, with its truncated rate at 62.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb1_J101006")), "", If(RdOdbc("tb1_J101006") <> "", """" & Replace(RdOdbc("tb1_J101006"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb1_J101106")
                    strWork = strWork & "," & RdOdbc("tb1_J101206")
                    strWork = strWork & "," & RdOdbc("tb1_J101306")
                    strWork = strWork & "," & RdOdbc("tb1_J101406")
                    strWork = strWork & "," & RdOdbc("tb1_J101506")
                    strWork = strWork & "," & RdOdbc("tb1_J101606")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb1_J101706")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb1_J101806")
                    strWork = strWork & "," & RdOdbc("tb1_J101906")

                    ' Block 07 occupies CSV columns 65 to 74, with its truncated rate at 72.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb1_J101007")), "", If(RdOdbc("tb1_J101007") <> "", """" & Replace(RdOdbc("tb1_J101007"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb1_J101107")
                    strWork = strWork & "," & RdOdbc("tb1_J101207")
                    strWork = strWork & "," & RdOdbc("tb1_J101307")
                    strWork = strWork & "," & RdOdbc("tb1_J101407")
                    strWork = strWork & "," & RdOdbc("tb1_J101507")
                    strWork = strWork & "," & RdOdbc("tb1_J101607")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb1_J101707")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb1_J101807")
                    strWork = strWork & "," & RdOdbc("tb1_J101907")

                    ' Block 08 occupies CSV columns 75 to 84, with its truncated rate at 82.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb1_J101008")), "", If(RdOdbc("tb1_J101008") <> "", """" & Replace(RdOdbc("tb1_J101008"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb1_J101108")
                    strWork = strWork & "," & RdOdbc("tb1_J101208")
                    strWork = strWork & "," & RdOdbc("tb1_J101308")
                    strWork = strWork & "," & RdOdbc("tb1_J101408")
                    strWork = strWork & "," & RdOdbc("tb1_J101508")
                    strWork = strWork & "," & RdOdbc("tb1_J101608")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb1_J101708")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb1_J101808")
                    strWork = strWork & "," & RdOdbc("tb1_J101908")

                    ' Block 09 occupies CSV columns 85 to 94, with its truncated rate at 92.
                    ' Column 94 is the last tb1 table value before the eight lookups.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb1_J101009")), "", If(RdOdbc("tb1_J101009") <> "", """" & Replace(RdOdbc("tb1_J101009"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb1_J101109")
                    strWork = strWork & "," & RdOdbc("tb1_J101209")
                    strWork = strWork & "," & RdOdbc("tb1_J101309")
                    strWork = strWork & "," & RdOdbc("tb1_J101409")
                    strWork = strWork & "," & RdOdbc("tb1_J101509")
                    strWork = strWork & "," & RdOdbc("tb1_J101609")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb1_J101709")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb1_J101809")
                    strWork = strWork & "," & RdOdbc("tb1_J101909")

                    ' These are eight values from JISY08KF742 for the row's NENDO, TCD and HCD and
                    ' for category g区分, one query per value. They are written unquoted and
                    ' untruncated. NENDO is quoted in the filter, while TCD and HCD are inserted
                    ' without quotes. With the name lookup (twice) and J0151, each output line
                    ' costs 33 extra queries (2 + 1 + 8 + 8 + 7 + 7). A run over 100 insurers
                    ' therefore issues 3,300 lookups on top of the main query.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J1501", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    ' J1502 is CSV column 96, after J1501 at 95. Every lookup builds its filter
                    ' again from the row's current key values, so each value comes from the
                    ' JISY08KF742 record for this row's NENDO, TCD and HCD.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J1502", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J1503", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J1504", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J1505", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J1506", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    ' J1508 is CSV column 101, directly after J1506 at 100, matching the header
                    ' gap.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J1508", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    ' J1509 is CSV column 102, the last tb1-side value. tb2's text field follows
                    ' at 103.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J1509", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))

                    ' tb2 mirrors tb1: text in field 0, a four-decimal cut in field 7, raw values
                    ' elsewhere. Its 90 fields map to J2010 to J2099.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb2_J201001")), "", If(RdOdbc("tb2_J201001") <> "", """" & Replace(RdOdbc("tb2_J201001"), """", """""") & """", "")))
                    ' tb2 block 01 starts at CSV column 103. That is 98 columns after tb1's block
                    ' 01 at column 5, for tb1's 90 table fields plus its 8 lookups. This raw value
                    ' is column 104.
                    strWork = strWork & "," & RdOdbc("tb2_J201101")
                    strWork = strWork & "," & RdOdbc("tb2_J201201")
                    strWork = strWork & "," & RdOdbc("tb2_J201301")
                    strWork = strWork & "," & RdOdbc("tb2_J201401")
                    strWork = strWork & "," & RdOdbc("tb2_J201501")
                    strWork = strWork & "," & RdOdbc("tb2_J201601")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb2_J201701")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb2_J201801")
                    strWork = strWork & "," & RdOdbc("tb2_J201901")

                    ' tb2 block 02 occupies CSV columns 113 to 122, with its truncated rate at
                    ' 120.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb2_J201002")), "", If(RdOdbc("tb2_J201002") <> "", """" & Replace(RdOdbc("tb2_J201002"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb2_J201102")
                    strWork = strWork & "," & RdOdbc("tb2_J201202")
                    strWork = strWork & "," & RdOdbc("tb2_J201302")
                    strWork = strWork & "," & RdOdbc("tb2_J201402")
                    strWork = strWork & "," & RdOdbc("tb2_J201502")
                    strWork = strWork & "," & RdOdbc("tb2_J201602")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb2_J201702")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb2_J201802")
                    strWork = strWork & "," & RdOdbc("tb2_J201902")

                    ' tb2 block 03 occupies CSV columns 123 to 132, with its truncated rate at
                    ' 130.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb2_J201003")), "", If(RdOdbc("tb2_J201003") <> "", """" & Replace(RdOdbc("tb2_J201003"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb2_J201103")
                    strWork = strWork & "," & RdOdbc("tb2_J201203")
                    strWork = strWork & "," & RdOdbc("tb2_J201303")
                    strWork = strWork & "," & RdOdbc("tb2_J201403")
                    strWork = strWork & "," & RdOdbc("tb2_J201503")
                    strWork = strWork & "," & RdOdbc("tb2_J201603")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb2_J201703")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb2_J201803")
                    strWork = strWork & "," & RdOdbc("tb2_J201903")

                    ' tb2 block 04 occupies CSV columns 133 to 142, with its truncated rate at
                    ' 140.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb2_J201004")), "", If(RdOdbc("tb2_J201004") <> "", """" & Replace(RdOdbc("tb2_J201004"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb2_J201104")
                    strWork = strWork & "," & RdOdbc("tb2_J201204")
                    strWork = strWork & "," & RdOdbc("tb2_J201304")
                    strWork = strWork & "," & RdOdbc("tb2_J201404")
                    strWork = strWork & "," & RdOdbc("tb2_J201504")
                    strWork = strWork & "," & RdOdbc("tb2_J201604")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb2_J201704")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb2_J201804")
                    strWork = strWork & "," & RdOdbc("tb2_J201904")

                    ' tb2 block 05 occupies CSV columns 143 to 152, with its truncated rate at
                    ' 150.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb2_J201005")), "", If(RdOdbc("tb2_J201005") <> "", """" & Replace(RdOdbc("tb2_J201005"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb2_J201105")
                    strWork = strWork & "," & RdOdbc("tb2_J201205")
                    strWork = strWork & "," & RdOdbc("tb2_J201305")
                    strWork = strWork & "," & RdOdbc("tb2_J201405")
                    strWork = strWork & "," & RdOdbc("tb2_J201505")
                    strWork = strWork & "," & RdOdbc("tb2_J201605")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb2_J201705")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb2_J201805")
                    strWork = strWork & "," & RdOdbc("tb2_J201905")

                    ' tb2 block 06 occupies CSV columns 153 to 162, with its truncated rate at
                    ' 160.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb2_J201006")), "", If(RdOdbc("tb2_J201006") <> "", """" & Replace(RdOdbc("tb2_J201006"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb2_J201106")
                    strWork = strWork & "," & RdOdbc("tb2_J201206")
                    strWork = strWork & "," & RdOdbc("tb2_J201306")
                    strWork = strWork & "," & RdOdbc("tb2_J201406")
                    strWork = strWork & "," & RdOdbc("tb2_J201506")
                    strWork = strWork & "," & RdOdbc("tb2_J201606")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb2_J201706")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb2_J201806")
                    strWork = strWork & "," & RdOdbc("tb2_J201906")

                    ' tb2 block 07 occupies CSV columns 163 to 172, with its truncated rate at
                    ' 170.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb2_J201007")), "", If(RdOdbc("tb2_J201007") <> "", """" & Replace(RdOdbc("tb2_J201007"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb2_J201107")
                    strWork = strWork & "," & RdOdbc("tb2_J201207")
                    strWork = strWork & "," & RdOdbc("tb2_J201307")
                    strWork = strWork & "," & RdOdbc("tb2_J201407")
                    strWork = strWork & "," & RdOdbc("tb2_J201507")
                    strWork = strWork & "," & RdOdbc("tb2_J201607")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb2_J201707")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb2_J201807")
                    strWork = strWork & "," & RdOdbc("tb2_J201907")

                    ' tb2 block 08 occupies CSV columns 173 to 182, with its truncated rate at
                    ' 180.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb2_J201008")), "", If(RdOdbc("tb2_J201008") <> "", """" & Replace(RdOdbc("tb2_J201008"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb2_J201108")
                    strWork = strWork & "," & RdOdbc("tb2_J201208")
                    strWork = strWork & "," & RdOdbc("tb2_J201308")
                    strWork = strWork & "," & RdOdbc("tb2_J201408")
                    strWork = strWork & "," & RdOdbc("tb2_J201508")
                    strWork = strWork & "," & RdOdbc("tb2_J201608")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb2_J201708")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb2_J201808")
                    strWork = strWork & "," & RdOdbc("tb2_J201908")

                    ' tb2 block 09 occupies CSV columns 183 to 192, with its truncated rate at
                    ' 190, and ends tb2's table values.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb2_J201009")), "", If(RdOdbc("tb2_J201009") <> "", """" & Replace(RdOdbc("tb2_J201009"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb2_J201109")
                    strWork = strWork & "," & RdOdbc("tb2_J201209")
                    strWork = strWork & "," & RdOdbc("tb2_J201309")
                    strWork = strWork & "," & RdOdbc("tb2_J201409")
                    strWork = strWork & "," & RdOdbc("tb2_J201509")
                    strWork = strWork & "," & RdOdbc("tb2_J201609")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb2_J201709")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb2_J201809")
                    strWork = strWork & "," & RdOdbc("tb2_J201909")

                    ' The tb2 lookups mirror the tb1 set: J2507 is not written, matching the
                    ' header.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J2501", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    ' The tb2 lookups filter on the tb1 key aliases. The inner joins make tb2's
                    ' HCD, NENDO and TCD equal to those values, so the filter selects the same
                    ' record either way. J2502 is CSV column 194, after J2501 at 193.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J2502", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J2503", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J2504", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J2505", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J2506", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    ' J2508 is CSV column 199 and J2509 is column 200, the last value before tb3
                    ' begins at 201.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J2508", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J2509", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))

                    ' tb3 blocks have nine fields, because field 6 is not selected from tb3. The
                    ' truncated rate therefore follows field 5 directly, and the header skips
                    ' J3016, J3026 and so on to match.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb3_J301001")), "", If(RdOdbc("tb3_J301001") <> "", """" & Replace(RdOdbc("tb3_J301001"), """", """""") & """", "")))
                    ' tb3 block 01 spans CSV columns 201 to 209, with the rate J301701 at 207.
                    ' This raw field 1 is column 202.
                    strWork = strWork & "," & RdOdbc("tb3_J301101")
                    strWork = strWork & "," & RdOdbc("tb3_J301201")
                    strWork = strWork & "," & RdOdbc("tb3_J301301")
                    strWork = strWork & "," & RdOdbc("tb3_J301401")
                    ' J301501 is CSV column 206. The rate at 207 comes right after it, so a field
                    ' 6 added to tb3 would also need a select alias, a header cell and a place
                    ' here.
                    strWork = strWork & "," & RdOdbc("tb3_J301501")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb3_J301701")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb3_J301801")
                    strWork = strWork & "," & RdOdbc("tb3_J301901")

                    ' tb3 block 02 occupies CSV columns 210 to 218, with its truncated rate at 216
                    ' under J3027.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb3_J301002")), "", If(RdOdbc("tb3_J301002") <> "", """" & Replace(RdOdbc("tb3_J301002"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb3_J301102")
                    strWork = strWork & "," & RdOdbc("tb3_J301202")
                    strWork = strWork & "," & RdOdbc("tb3_J301302")
                    strWork = strWork & "," & RdOdbc("tb3_J301402")
                    strWork = strWork & "," & RdOdbc("tb3_J301502")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb3_J301702")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb3_J301802")
                    strWork = strWork & "," & RdOdbc("tb3_J301902")

                    ' tb3 block 03 occupies CSV columns 219 to 227, with its truncated rate at
                    ' 225.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb3_J301003")), "", If(RdOdbc("tb3_J301003") <> "", """" & Replace(RdOdbc("tb3_J301003"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb3_J301103")
                    strWork = strWork & "," & RdOdbc("tb3_J301203")
                    strWork = strWork & "," & RdOdbc("tb3_J301303")
                    strWork = strWork & "," & RdOdbc("tb3_J301403")
                    strWork = strWork & "," & RdOdbc("tb3_J301503")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb3_J301703")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb3_J301803")
                    strWork = strWork & "," & RdOdbc("tb3_J301903")

                    ' tb3 block 04 occupies CSV columns 228 to 236, with its truncated rate at
                    ' 234.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb3_J301004")), "", If(RdOdbc("tb3_J301004") <> "", """" & Replace(RdOdbc("tb3_J301004"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb3_J301104")
                    strWork = strWork & "," & RdOdbc("tb3_J301204")
                    strWork = strWork & "," & RdOdbc("tb3_J301304")
                    strWork = strWork & "," & RdOdbc("tb3_J301404")
                    strWork = strWork & "," & RdOdbc("tb3_J301504")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb3_J301704")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb3_J301804")
                    strWork = strWork & "," & RdOdbc("tb3_J301904")

                    ' tb3 block 05 occupies CSV columns 237 to 245, with its truncated rate at
                    ' 243.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb3_J301005")), "", If(RdOdbc("tb3_J301005") <> "", """" & Replace(RdOdbc("tb3_J301005"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb3_J301105")
                    strWork = strWork & "," & RdOdbc("tb3_J301205")
                    strWork = strWork & "," & RdOdbc("tb3_J301305")
                    strWork = strWork & "," & RdOdbc("tb3_J301405")
                    strWork = strWork & "," & RdOdbc("tb3_J301505")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb3_J301705")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb3_J301805")
                    strWork = strWork & "," & RdOdbc("tb3_J301905")

                    ' tb3 block 06 occupies CSV columns 246 to 254, with its truncated rate at
                    ' 252.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb3_J301006")), "", If(RdOdbc("tb3_J301006") <> "", """" & Replace(RdOdbc("tb3_J301006"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb3_J301106")
                    strWork = strWork & "," & RdOdbc("tb3_J301206")
                    strWork = strWork & "," & RdOdbc("tb3_J301306")
                    strWork = strWork & "," & RdOdbc("tb3_J301406")
                    strWork = strWork & "," & RdOdbc("tb3_J301506")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb3_J301706")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb3_J301806")
                    strWork = strWork & "," & RdOdbc("tb3_J301906")

                    ' tb3 block 07 occupies CSV columns 255 to 263, with its truncated rate at
                    ' 261.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb3_J301007")), "", If(RdOdbc("tb3_J301007") <> "", """" & Replace(RdOdbc("tb3_J301007"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb3_J301107")
                    strWork = strWork & "," & RdOdbc("tb3_J301207")
                    strWork = strWork & "," & RdOdbc("tb3_J301307")
                    strWork = strWork & "," & RdOdbc("tb3_J301407")
                    strWork = strWork & "," & RdOdbc("tb3_J301507")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb3_J301707")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb3_J301807")
                    strWork = strWork & "," & RdOdbc("tb3_J301907")

                    ' tb3 block 08 occupies CSV columns 264 to 272, with its truncated rate at
                    ' 270.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb3_J301008")), "", If(RdOdbc("tb3_J301008") <> "", """" & Replace(RdOdbc("tb3_J301008"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb3_J301108")
                    strWork = strWork & "," & RdOdbc("tb3_J301208")
                    strWork = strWork & "," & RdOdbc("tb3_J301308")
                    strWork = strWork & "," & RdOdbc("tb3_J301408")
                    strWork = strWork & "," & RdOdbc("tb3_J301508")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb3_J301708")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb3_J301808")
                    strWork = strWork & "," & RdOdbc("tb3_J301908")

                    ' tb3 block 09 occupies CSV columns 273 to 281, with its truncated rate at
                    ' 279, and ends tb3's table values.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb3_J301009")), "", If(RdOdbc("tb3_J301009") <> "", """" & Replace(RdOdbc("tb3_J301009"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb3_J301109")
                    strWork = strWork & "," & RdOdbc("tb3_J301209")
                    strWork = strWork & "," & RdOdbc("tb3_J301309")
                    strWork = strWork & "," & RdOdbc("tb3_J301409")
                    strWork = strWork & "," & RdOdbc("tb3_J301509")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb3_J301709")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb3_J301809")
                    strWork = strWork & "," & RdOdbc("tb3_J301909")

                    ' Only seven lookups for tb3: J3506 and J3507 are not written, matching the
                    ' header.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J3501", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    ' J3502 is CSV column 283, after J3501 at 282. Like the other lookups, it uses
                    ' the tb1 keys that the joins make equal to tb3's keys.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J3502", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J3503", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J3504", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J3505", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    ' J3508 is CSV column 287, directly after J3505 at 286.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J3508", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    ' J3509 is CSV column 288, the last tb3-side value. tb4's text field follows
                    ' at 289.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J3509", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))

                    ' tb4 mirrors tb3: nine fields per block, with the truncated rate after field
                    ' 5.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb4_J401001")), "", If(RdOdbc("tb4_J401001") <> "", """" & Replace(RdOdbc("tb4_J401001"), """", """""") & """", "")))
                    ' tb4 block 01 starts at CSV column 289, which is 201 + 81 table fields + 7
                    ' lookups. This raw field 1 is column 290, and the block's rate lands at 295.
                    strWork = strWork & "," & RdOdbc("tb4_J401101")
                    strWork = strWork & "," & RdOdbc("tb4_J401201")
                    strWork = strWork & "," & RdOdbc("tb4_J401301")
                    strWork = strWork & "," & RdOdbc("tb4_J401401")
                    strWork = strWork & "," & RdOdbc("tb4_J401501")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb4_J401701")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb4_J401801")
                    strWork = strWork & "," & RdOdbc("tb4_J401901")

                    ' tb4 block 02 occupies CSV columns 298 to 306, with its truncated rate at
                    ' 304.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb4_J401002")), "", If(RdOdbc("tb4_J401002") <> "", """" & Replace(RdOdbc("tb4_J401002"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb4_J401102")
                    strWork = strWork & "," & RdOdbc("tb4_J401202")
                    strWork = strWork & "," & RdOdbc("tb4_J401302")
                    strWork = strWork & "," & RdOdbc("tb4_J401402")
                    strWork = strWork & "," & RdOdbc("tb4_J401502")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb4_J401702")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb4_J401802")
                    strWork = strWork & "," & RdOdbc("tb4_J401902")

                    ' tb4 block 03 occupies CSV columns 307 to 315, with its truncated rate at
                    ' 313.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb4_J401003")), "", If(RdOdbc("tb4_J401003") <> "", """" & Replace(RdOdbc("tb4_J401003"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb4_J401103")
                    strWork = strWork & "," & RdOdbc("tb4_J401203")
                    strWork = strWork & "," & RdOdbc("tb4_J401303")
                    strWork = strWork & "," & RdOdbc("tb4_J401403")
                    strWork = strWork & "," & RdOdbc("tb4_J401503")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb4_J401703")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb4_J401803")
                    strWork = strWork & "," & RdOdbc("tb4_J401903")

                    ' tb4 block 04 occupies CSV columns 316 to 324, with its truncated rate at
                    ' 322.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb4_J401004")), "", If(RdOdbc("tb4_J401004") <> "", """" & Replace(RdOdbc("tb4_J401004"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb4_J401104")
                    strWork = strWork & "," & RdOdbc("tb4_J401204")
                    strWork = strWork & "," & RdOdbc("tb4_J401304")
                    strWork = strWork & "," & RdOdbc("tb4_J401404")
                    strWork = strWork & "," & RdOdbc("tb4_J401504")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb4_J401704")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb4_J401804")
                    strWork = strWork & "," & RdOdbc("tb4_J401904")

                    ' tb4 block 05 occupies CSV columns 325 to 333, with its truncated rate at
                    ' 331.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb4_J401005")), "", If(RdOdbc("tb4_J401005") <> "", """" & Replace(RdOdbc("tb4_J401005"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb4_J401105")
                    strWork = strWork & "," & RdOdbc("tb4_J401205")
                    strWork = strWork & "," & RdOdbc("tb4_J401305")
                    strWork = strWork & "," & RdOdbc("tb4_J401405")
                    strWork = strWork & "," & RdOdbc("tb4_J401505")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb4_J401705")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb4_J401805")
                    strWork = strWork & "," & RdOdbc("tb4_J401905")

                    ' tb4 block 06 occupies CSV columns 334 to 342, with its truncated rate at
                    ' 340.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb4_J401006")), "", If(RdOdbc("tb4_J401006") <> "", """" & Replace(RdOdbc("tb4_J401006"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb4_J401106")
                    strWork = strWork & "," & RdOdbc("tb4_J401206")
                    strWork = strWork & "," & RdOdbc("tb4_J401306")
                    strWork = strWork & "," & RdOdbc("tb4_J401406")
                    strWork = strWork & "," & RdOdbc("tb4_J401506")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb4_J401706")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb4_J401806")
                    strWork = strWork & "," & RdOdbc("tb4_J401906")

                    ' tb4 block 07 occupies CSV columns 343 to 351, with its truncated rate at
                    ' 349.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb4_J401007")), "", If(RdOdbc("tb4_J401007") <> "", """" & Replace(RdOdbc("tb4_J401007"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb4_J401107")
                    strWork = strWork & "," & RdOdbc("tb4_J401207")
                    strWork = strWork & "," & RdOdbc("tb4_J401307")
                    strWork = strWork & "," & RdOdbc("tb4_J401407")
                    strWork = strWork & "," & RdOdbc("tb4_J401507")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb4_J401707")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb4_J401807")
                    strWork = strWork & "," & RdOdbc("tb4_J401907")

                    ' tb4 block 08 occupies CSV columns 352 to 360, with its truncated rate at
                    ' 358.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb4_J401008")), "", If(RdOdbc("tb4_J401008") <> "", """" & Replace(RdOdbc("tb4_J401008"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb4_J401108")
                    strWork = strWork & "," & RdOdbc("tb4_J401208")
                    strWork = strWork & "," & RdOdbc("tb4_J401308")
                    strWork = strWork & "," & RdOdbc("tb4_J401408")
                    strWork = strWork & "," & RdOdbc("tb4_J401508")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb4_J401708")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb4_J401808")
                    strWork = strWork & "," & RdOdbc("tb4_J401908")

                    ' tb4 block 09 occupies CSV columns 361 to 369, with its truncated rate at
                    ' 367, and ends all table values.
                    strWork = strWork & "," & (If(IsDBNull(RdOdbc("tb4_J401009")), "", If(RdOdbc("tb4_J401009") <> "", """" & Replace(RdOdbc("tb4_J401009"), """", """""") & """", "")))
                    strWork = strWork & "," & RdOdbc("tb4_J401109")
                    strWork = strWork & "," & RdOdbc("tb4_J401209")
                    strWork = strWork & "," & RdOdbc("tb4_J401309")
                    strWork = strWork & "," & RdOdbc("tb4_J401409")
                    strWork = strWork & "," & RdOdbc("tb4_J401509")
                    strWork = strWork & "," & (decimal.Divide(Fix(decimal.Parse(RdOdbc("tb4_J401709")) * 10000), 10000).ToString("0.0000"))
                    strWork = strWork & "," & RdOdbc("tb4_J401809")
                    strWork = strWork & "," & RdOdbc("tb4_J401909")

                    ' The tb4 lookups end the line. Any field appended after them must also be
                    ' appended at the end of the header.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J4501", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    ' J4502 is CSV column 371, after J4501 at 370.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J4502", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J4503", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J4504", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J4505", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    ' J4508 is CSV column 375, directly after J4505 at 374.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J4508", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    ' J4509 is CSV column 376, the final field. A finished line therefore holds
                    ' 375 commas, the same as the header, before CNM_CUT is applied.
                    strWork = strWork & "," & CStr(Refer2("JISY08KF742", "J4509", "NENDO='" & RdOdbc("tb1_NENDO") & "' AND " & "TCD" & "=" & RdOdbc("tb1_TCD") & " AND " & "HCD" & "=" & RdOdbc("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))

                    ' The line is complete only here. Nothing is written for a row that threw
                    ' while being built, so the file never holds a half line from this loop.
                    sw.WriteLine(CNM_CUT(strWork))

                    ' cnt counts data lines only, not the header. It decides whether the file is
                    ' kept and by how much JISCNT grows.
                    cnt += 1

                End While
            End If

            ' Closing here flushes the buffered lines to disk on the normal path. It also releases
            ' the file before the Finally block checks cnt and may delete it.
            sw.Close()
            ' Here foundrec means "the writer still has to be closed", not that records were
            ' found. Clearing it after the normal close stops the Finally block from closing the
            ' writer a second time.
            foundrec = False

        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as the inner one. The Finally block still runs before the new exception reaches the
            ' caller.
            Throw New Exception("JY070411F1CV " & ex.Message, ex)
        Finally
            ' This runs only on the error path. Closing the writer here releases the file before
            ' the delete check below.
            If (foundrec) Then
                ' Lines already passed to WriteLine before the failure reach the disk at this
                ' close. That is why a partial file keeps every complete line written before the
                ' exception.
                sw.Close()
            End If
            ' When no data row was written, the file is removed even though the header is in it.
            ' This covers both an empty query and a failure before the first row. Once at least
            ' one row has been written, a later failure keeps the partial file and still adds
            ' those rows to JISCNT. If the file does not exist and cnt is 0, the Else branch adds
            ' 0. `And` evaluates both sides here, which changes nothing.
            If cnt = 0 And System.IO.File.Exists(pPATH) = True Then
                ' If Delete throws, that exception leaves the method in place of any exception
                ' already on its way out, and JISCNT is not changed.
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is shared and only increased here. Nothing in this method resets it, so
                ' it grows with each successful or partly written export.
                JISCNT = JISCNT + cnt
            End If
            ' The reader is released last, after the file has been handled, including while an
            ' exception is leaving. It is still Nothing if the writer or header failed before the
            ' query ran.
            If (RdOdbc IsNot Nothing) Then RdOdbc.Dispose()
        End Try

        ' This is reached only when the Try block finished without an exception, after the Finally
        ' block has closed the file and updated the count.
        JY070411F1CV = True

    End Function

End Class
