' Builds one SQL query that gathers, for one year (gﾈﾝﾄﾞ) and one TCD (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), a wide row
' per HCD from JISYFINP1 through JISYFINP4, then hands it to PrintExec under the report name
' J07026F印. Each row also carries values looked up one column at a time in JISY08F22B, names from
' the insurer and prefecture masters, the print flag and check stamp from 状況F, and GENGO rows for
' three dates. The text is built from the class fields gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so they must hold the wanted values before the call. The only outputs are the
' Boolean and any exception rethrown with the report name in front.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Returns True only when PrintExec returns True for this query. A False from PrintExec leaves
    ''' the result False, and an exception raised while running it is rethrown rather than turned
    ''' into a return value.
    ''' </summary>
    Public Function J07026F印_Print() As Boolean

        ' Starts False so that every path that skips the success branch reports failure.
        Dim myret As Boolean = False
        Dim mySql As String = ""
        '共通のselect文をセット
        mySql = "select "
        ''tb1
        mySql += " tb1.TCD as tb1_TCD"
        ' TCD, HCD and NENDO are the three keys that every join and every scalar subquery below
        ' matches on. The where clause fixes NENDO and TCD, so result rows differ by HCD unless
        ' one of the left joins further down matches more than once.
        mySql += ",tb1.HCD as tb1_HCD"
        mySql += ",tb1.NENDO as tb1_NENDO"
        ' The tb1 columns follow a fixed grid: the J101 prefix, then a group digit running 1 to 8,
        ' then 0, then 9, then a two-digit item 01 to 09, giving 10 × 9 = 90 columns. The tb1_
        ' alias prefix keeps the source table visible in each result column name.
        mySql += ",tb1.J101101 as tb1_J101101"
        mySql += ",tb1.J101102 as tb1_J101102"
        mySql += ",tb1.J101103 as tb1_J101103"
        mySql += ",tb1.J101104 as tb1_J101104"
        mySql += ",tb1.J101105 as tb1_J101105"
        mySql += ",tb1.J101106 as tb1_J101106"
        mySql += ",tb1.J101107 as tb1_J101107"
        mySql += ",tb1.J101108 as tb1_J101108"
        mySql += ",tb1.J101109 as tb1_J101109"
        mySql += ",tb1.J101201 as tb1_J101201"
        mySql += ",tb1.J101202 as tb1_J101202"
        mySql += ",tb1.J101203 as tb1_J101203"
        mySql += ",tb1.J101204 as tb1_J101204"
        mySql += ",tb1.J101205 as tb1_J101205"
        mySql += ",tb1.J101206 as tb1_J101206"
        mySql += ",tb1.J101207 as tb1_J101207"
        mySql += ",tb1.J101208 as tb1_J101208"
        mySql += ",tb1.J101209 as tb1_J101209"
        mySql += ",tb1.J101301 as tb1_J101301"
        mySql += ",tb1.J101302 as tb1_J101302"
        mySql += ",tb1.J101303 as tb1_J101303"
        mySql += ",tb1.J101304 as tb1_J101304"
        mySql += ",tb1.J101305 as tb1_J101305"
        mySql += ",tb1.J101306 as tb1_J101306"
        mySql += ",tb1.J101307 as tb1_J101307"
        mySql += ",tb1.J101308 as tb1_J101308"
        mySql += ",tb1.J101309 as tb1_J101309"
        mySql += ",tb1.J101401 as tb1_J101401"
        mySql += ",tb1.J101402 as tb1_J101402"
        mySql += ",tb1.J101403 as tb1_J101403"
        mySql += ",tb1.J101404 as tb1_J101404"
        mySql += ",tb1.J101405 as tb1_J101405"
        mySql += ",tb1.J101406 as tb1_J101406"
        mySql += ",tb1.J101407 as tb1_J101407"
        mySql += ",tb1.J101408 as tb1_J101408"
        mySql += ",tb1.J101409 as tb1_J101409"
        mySql += ",tb1.J101501 as tb1_J101501"
        mySql += ",tb1.J101502 as tb1_J101502"
        mySql += ",tb1.J101503 as tb1_J101503"
        mySql += ",tb1.J101504 as tb1_J101504"
        mySql += ",tb1.J101505 as tb1_J101505"
        mySql += ",tb1.J101506 as tb1_J101506"
        mySql += ",tb1.J101507 as tb1_J101507"
        mySql += ",tb1.J101508 as tb1_J101508"
        mySql += ",tb1.J101509 as tb1_J101509"
        mySql += ",tb1.J101601 as tb1_J101601"
        mySql += ",tb1.J101602 as tb1_J101602"
        mySql += ",tb1.J101603 as tb1_J101603"
        mySql += ",tb1.J101604 as tb1_J101604"
        mySql += ",tb1.J101605 as tb1_J101605"
        mySql += ",tb1.J101606 as tb1_J101606"
        mySql += ",tb1.J101607 as tb1_J101607"
        mySql += ",tb1.J101608 as tb1_J101608"
        mySql += ",tb1.J101609 as tb1_J101609"
        mySql += ",tb1.J101701 as tb1_J101701"
        mySql += ",tb1.J101702 as tb1_J101702"
        mySql += ",tb1.J101703 as tb1_J101703"
        mySql += ",tb1.J101704 as tb1_J101704"
        mySql += ",tb1.J101705 as tb1_J101705"
        mySql += ",tb1.J101706 as tb1_J101706"
        mySql += ",tb1.J101707 as tb1_J101707"
        mySql += ",tb1.J101708 as tb1_J101708"
        mySql += ",tb1.J101709 as tb1_J101709"
        mySql += ",tb1.J101801 as tb1_J101801"
        mySql += ",tb1.J101802 as tb1_J101802"
        mySql += ",tb1.J101803 as tb1_J101803"
        mySql += ",tb1.J101804 as tb1_J101804"
        mySql += ",tb1.J101805 as tb1_J101805"
        mySql += ",tb1.J101806 as tb1_J101806"
        mySql += ",tb1.J101807 as tb1_J101807"
        mySql += ",tb1.J101808 as tb1_J101808"
        mySql += ",tb1.J101809 as tb1_J101809"
        ' Group 0 comes after group 8 and before group 9, so the result columns are not in numeric
        ' order.
        mySql += ",tb1.J101001 as tb1_J101001"
        mySql += ",tb1.J101002 as tb1_J101002"
        mySql += ",tb1.J101003 as tb1_J101003"
        mySql += ",tb1.J101004 as tb1_J101004"
        mySql += ",tb1.J101005 as tb1_J101005"
        mySql += ",tb1.J101006 as tb1_J101006"
        mySql += ",tb1.J101007 as tb1_J101007"
        mySql += ",tb1.J101008 as tb1_J101008"
        mySql += ",tb1.J101009 as tb1_J101009"
        mySql += ",tb1.J101901 as tb1_J101901"
        mySql += ",tb1.J101902 as tb1_J101902"
        mySql += ",tb1.J101903 as tb1_J101903"
        mySql += ",tb1.J101904 as tb1_J101904"
        mySql += ",tb1.J101905 as tb1_J101905"
        mySql += ",tb1.J101906 as tb1_J101906"
        mySql += ",tb1.J101907 as tb1_J101907"
        mySql += ",tb1.J101908 as tb1_J101908"
        mySql += ",tb1.J101909 as tb1_J101909"
        ''tb2
        mySql += ",tb2.J201101 as tb2_J201101"
        ' tb2 repeats the tb1 grid with the J201 prefix, using the same ten groups in the same
        ' order, for another 90 columns.
        mySql += ",tb2.J201102 as tb2_J201102"
        mySql += ",tb2.J201103 as tb2_J201103"
        mySql += ",tb2.J201104 as tb2_J201104"
        mySql += ",tb2.J201105 as tb2_J201105"
        mySql += ",tb2.J201106 as tb2_J201106"
        mySql += ",tb2.J201107 as tb2_J201107"
        mySql += ",tb2.J201108 as tb2_J201108"
        mySql += ",tb2.J201109 as tb2_J201109"
        mySql += ",tb2.J201201 as tb2_J201201"
        mySql += ",tb2.J201202 as tb2_J201202"
        mySql += ",tb2.J201203 as tb2_J201203"
        mySql += ",tb2.J201204 as tb2_J201204"
        mySql += ",tb2.J201205 as tb2_J201205"
        mySql += ",tb2.J201206 as tb2_J201206"
        mySql += ",tb2.J201207 as tb2_J201207"
        mySql += ",tb2.J201208 as tb2_J201208"
        mySql += ",tb2.J201209 as tb2_J201209"
        mySql += ",tb2.J201301 as tb2_J201301"
        mySql += ",tb2.J201302 as tb2_J201302"
        mySql += ",tb2.J201303 as tb2_J201303"
        mySql += ",tb2.J201304 as tb2_J201304"
        mySql += ",tb2.J201305 as tb2_J201305"
        mySql += ",tb2.J201306 as tb2_J201306"
        mySql += ",tb2.J201307 as tb2_J201307"
        mySql += ",tb2.J201308 as tb2_J201308"
        mySql += ",tb2.J201309 as tb2_J201309"
        mySql += ",tb2.J201401 as tb2_J201401"
        mySql += ",tb2.J201402 as tb2_J201402"
        mySql += ",tb2.J201403 as tb2_J201403"
        mySql += ",tb2.J201404 as tb2_J201404"
        mySql += ",tb2.J201405 as tb2_J201405"
        mySql += ",tb2.J201406 as tb2_J201406"
        mySql += ",tb2.J201407 as tb2_J201407"
        mySql += ",tb2.J201408 as tb2_J201408"
        mySql += ",tb2.J201409 as tb2_J201409"
        mySql += ",tb2.J201501 as tb2_J201501"
        mySql += ",tb2.J201502 as tb2_J201502"
        mySql += ",tb2.J201503 as tb2_J201503"
        mySql += ",tb2.J201504 as tb2_J201504"
        mySql += ",tb2.J201505 as tb2_J201505"
        mySql += ",tb2.J201506 as tb2_J201506"
        mySql += ",tb2.J201507 as tb2_J201507"
        mySql += ",tb2.J201508 as tb2_J201508"
        mySql += ",tb2.J201509 as tb2_J201509"
        mySql += ",tb2.J201601 as tb2_J201601"
        mySql += ",tb2.J201602 as tb2_J201602"
        mySql += ",tb2.J201603 as tb2_J201603"
        mySql += ",tb2.J201604 as tb2_J201604"
        mySql += ",tb2.J201605 as tb2_J201605"
        mySql += ",tb2.J201606 as tb2_J201606"
        mySql += ",tb2.J201607 as tb2_J201607"
        mySql += ",tb2.J201608 as tb2_J201608"
        mySql += ",tb2.J201609 as tb2_J201609"
        mySql += ",tb2.J201701 as tb2_J201701"
        mySql += ",tb2.J201702 as tb2_J201702"
        mySql += ",tb2.J201703 as tb2_J201703"
        mySql += ",tb2.J201704 as tb2_J201704"
        mySql += ",tb2.J201705 as tb2_J201705"
        mySql += ",tb2.J201706 as tb2_J201706"
        mySql += ",tb2.J201707 as tb2_J201707"
        mySql += ",tb2.J201708 as tb2_J201708"
        mySql += ",tb2.J201709 as tb2_J201709"
        mySql += ",tb2.J201801 as tb2_J201801"
        mySql += ",tb2.J201802 as tb2_J201802"
        mySql += ",tb2.J201803 as tb2_J201803"
        mySql += ",tb2.J201804 as tb2_J201804"
        mySql += ",tb2.J201805 as tb2_J201805"
        mySql += ",tb2.J201806 as tb2_J201806"
        mySql += ",tb2.J201807 as tb2_J201807"
        mySql += ",tb2.J201808 as tb2_J201808"
        mySql += ",tb2.J201809 as tb2_J201809"
        mySql += ",tb2.J201001 as tb2_J201001"
        mySql += ",tb2.J201002 as tb2_J201002"
        mySql += ",tb2.J201003 as tb2_J201003"
        mySql += ",tb2.J201004 as tb2_J201004"
        mySql += ",tb2.J201005 as tb2_J201005"
        mySql += ",tb2.J201006 as tb2_J201006"
        mySql += ",tb2.J201007 as tb2_J201007"
        mySql += ",tb2.J201008 as tb2_J201008"
        mySql += ",tb2.J201009 as tb2_J201009"
        mySql += ",tb2.J201901 as tb2_J201901"
        mySql += ",tb2.J201902 as tb2_J201902"
        mySql += ",tb2.J201903 as tb2_J201903"
        mySql += ",tb2.J201904 as tb2_J201904"
        mySql += ",tb2.J201905 as tb2_J201905"
        mySql += ",tb2.J201906 as tb2_J201906"
        mySql += ",tb2.J201907 as tb2_J201907"
        mySql += ",tb2.J201908 as tb2_J201908"
        mySql += ",tb2.J201909 as tb2_J201909"
        ''tb3
        mySql += ",tb3.J301101 as tb3_J301101"
        ' tb3 uses the J301 prefix but has no group 6: J301509 is followed directly by J301701.
        ' That leaves nine groups and 81 columns.
        mySql += ",tb3.J301102 as tb3_J301102"
        mySql += ",tb3.J301103 as tb3_J301103"
        mySql += ",tb3.J301104 as tb3_J301104"
        mySql += ",tb3.J301105 as tb3_J301105"
        mySql += ",tb3.J301106 as tb3_J301106"
        mySql += ",tb3.J301107 as tb3_J301107"
        mySql += ",tb3.J301108 as tb3_J301108"
        mySql += ",tb3.J301109 as tb3_J301109"
        mySql += ",tb3.J301201 as tb3_J301201"
        mySql += ",tb3.J301202 as tb3_J301202"
        mySql += ",tb3.J301203 as tb3_J301203"
        mySql += ",tb3.J301204 as tb3_J301204"
        mySql += ",tb3.J301205 as tb3_J301205"
        mySql += ",tb3.J301206 as tb3_J301206"
        mySql += ",tb3.J301207 as tb3_J301207"
        mySql += ",tb3.J301208 as tb3_J301208"
        mySql += ",tb3.J301209 as tb3_J301209"
        mySql += ",tb3.J301301 as tb3_J301301"
        mySql += ",tb3.J301302 as tb3_J301302"
        mySql += ",tb3.J301303 as tb3_J301303"
        mySql += ",tb3.J301304 as tb3_J301304"
        mySql += ",tb3.J301305 as tb3_J301305"
        mySql += ",tb3.J301306 as tb3_J301306"
        mySql += ",tb3.J301307 as tb3_J301307"
        mySql += ",tb3.J301308 as tb3_J301308"
        mySql += ",tb3.J301309 as tb3_J301309"
        mySql += ",tb3.J301401 as tb3_J301401"
        mySql += ",tb3.J301402 as tb3_J301402"
        mySql += ",tb3.J301403 as tb3_J301403"
        mySql += ",tb3.J301404 as tb3_J301404"
        mySql += ",tb3.J301405 as tb3_J301405"
        mySql += ",tb3.J301406 as tb3_J301406"
        mySql += ",tb3.J301407 as tb3_J301407"
        mySql += ",tb3.J301408 as tb3_J301408"
        mySql += ",tb3.J301409 as tb3_J301409"
        mySql += ",tb3.J301501 as tb3_J301501"
        mySql += ",tb3.J301502 as tb3_J301502"
        mySql += ",tb3.J301503 as tb3_J301503"
        mySql += ",tb3.J301504 as tb3_J301504"
        mySql += ",tb3.J301505 as tb3_J301505"
        mySql += ",tb3.J301506 as tb3_J301506"
        mySql += ",tb3.J301507 as tb3_J301507"
        mySql += ",tb3.J301508 as tb3_J301508"
        mySql += ",tb3.J301509 as tb3_J301509"
        mySql += ",tb3.J301701 as tb3_J301701"
        mySql += ",tb3.J301702 as tb3_J301702"
        mySql += ",tb3.J301703 as tb3_J301703"
        mySql += ",tb3.J301704 as tb3_J301704"
        mySql += ",tb3.J301705 as tb3_J301705"
        mySql += ",tb3.J301706 as tb3_J301706"
        mySql += ",tb3.J301707 as tb3_J301707"
        mySql += ",tb3.J301708 as tb3_J301708"
        mySql += ",tb3.J301709 as tb3_J301709"
        mySql += ",tb3.J301801 as tb3_J301801"
        mySql += ",tb3.J301802 as tb3_J301802"
        mySql += ",tb3.J301803 as tb3_J301803"
        mySql += ",tb3.J301804 as tb3_J301804"
        mySql += ",tb3.J301805 as tb3_J301805"
        mySql += ",tb3.J301806 as tb3_J301806"
        mySql += ",tb3.J301807 as tb3_J301807"
        mySql += ",tb3.J301808 as tb3_J301808"
        mySql += ",tb3.J301809 as tb3_J301809"
        mySql += ",tb3.J301001 as tb3_J301001"
        mySql += ",tb3.J301002 as tb3_J301002"
        mySql += ",tb3.J301003 as tb3_J301003"
        mySql += ",tb3.J301004 as tb3_J301004"
        mySql += ",tb3.J301005 as tb3_J301005"
        mySql += ",tb3.J301006 as tb3_J301006"
        mySql += ",tb3.J301007 as tb3_J301007"
        mySql += ",tb3.J301008 as tb3_J301008"
        mySql += ",tb3.J301009 as tb3_J301009"
        mySql += ",tb3.J301901 as tb3_J301901"
        mySql += ",tb3.J301902 as tb3_J301902"
        mySql += ",tb3.J301903 as tb3_J301903"
        mySql += ",tb3.J301904 as tb3_J301904"
        mySql += ",tb3.J301905 as tb3_J301905"
        mySql += ",tb3.J301906 as tb3_J301906"
        mySql += ",tb3.J301907 as tb3_J301907"
        mySql += ",tb3.J301908 as tb3_J301908"
        mySql += ",tb3.J301909 as tb3_J301909"
        ''tb4
        mySql += ",tb4.J401101 as tb4_J401101"
        ' tb4 mirrors tb3 with the J401 prefix, also without group 6, for another 81 columns.
        mySql += ",tb4.J401102 as tb4_J401102"
        mySql += ",tb4.J401103 as tb4_J401103"
        mySql += ",tb4.J401104 as tb4_J401104"
        mySql += ",tb4.J401105 as tb4_J401105"
        mySql += ",tb4.J401106 as tb4_J401106"
        mySql += ",tb4.J401107 as tb4_J401107"
        mySql += ",tb4.J401108 as tb4_J401108"
        mySql += ",tb4.J401109 as tb4_J401109"
        mySql += ",tb4.J401201 as tb4_J401201"
        mySql += ",tb4.J401202 as tb4_J401202"
        mySql += ",tb4.J401203 as tb4_J401203"
        mySql += ",tb4.J401204 as tb4_J401204"
        mySql += ",tb4.J401205 as tb4_J401205"
        mySql += ",tb4.J401206 as tb4_J401206"
        mySql += ",tb4.J401207 as tb4_J401207"
        mySql += ",tb4.J401208 as tb4_J401208"
        mySql += ",tb4.J401209 as tb4_J401209"
        mySql += ",tb4.J401301 as tb4_J401301"
        mySql += ",tb4.J401302 as tb4_J401302"
        mySql += ",tb4.J401303 as tb4_J401303"
        mySql += ",tb4.J401304 as tb4_J401304"
        mySql += ",tb4.J401305 as tb4_J401305"
        mySql += ",tb4.J401306 as tb4_J401306"
        mySql += ",tb4.J401307 as tb4_J401307"
        mySql += ",tb4.J401308 as tb4_J401308"
        mySql += ",tb4.J401309 as tb4_J401309"
        mySql += ",tb4.J401401 as tb4_J401401"
        mySql += ",tb4.J401402 as tb4_J401402"
        mySql += ",tb4.J401403 as tb4_J401403"
        mySql += ",tb4.J401404 as tb4_J401404"
        mySql += ",tb4.J401405 as tb4_J401405"
        mySql += ",tb4.J401406 as tb4_J401406"
        mySql += ",tb4.J401407 as tb4_J401407"
        mySql += ",tb4.J401408 as tb4_J401408"
        mySql += ",tb4.J401409 as tb4_J401409"
        mySql += ",tb4.J401501 as tb4_J401501"
        mySql += ",tb4.J401502 as tb4_J401502"
        mySql += ",tb4.J401503 as tb4_J401503"
        mySql += ",tb4.J401504 as tb4_J401504"
        mySql += ",tb4.J401505 as tb4_J401505"
        mySql += ",tb4.J401506 as tb4_J401506"
        mySql += ",tb4.J401507 as tb4_J401507"
        mySql += ",tb4.J401508 as tb4_J401508"
        mySql += ",tb4.J401509 as tb4_J401509"
        ' As in tb3, group 6 is absent, so J401509 is followed directly by J401701.
        mySql += ",tb4.J401701 as tb4_J401701"
        mySql += ",tb4.J401702 as tb4_J401702"
        mySql += ",tb4.J401703 as tb4_J401703"
        mySql += ",tb4.J401704 as tb4_J401704"
        mySql += ",tb4.J401705 as tb4_J401705"
        mySql += ",tb4.J401706 as tb4_J401706"
        mySql += ",tb4.J401707 as tb4_J401707"
        mySql += ",tb4.J401708 as tb4_J401708"
        mySql += ",tb4.J401709 as tb4_J401709"
        mySql += ",tb4.J401801 as tb4_J401801"
        mySql += ",tb4.J401802 as tb4_J401802"
        mySql += ",tb4.J401803 as tb4_J401803"
        mySql += ",tb4.J401804 as tb4_J401804"
        mySql += ",tb4.J401805 as tb4_J401805"
        mySql += ",tb4.J401806 as tb4_J401806"
        mySql += ",tb4.J401807 as tb4_J401807"
        mySql += ",tb4.J401808 as tb4_J401808"
        mySql += ",tb4.J401809 as tb4_J401809"
        mySql += ",tb4.J401001 as tb4_J401001"
        mySql += ",tb4.J401002 as tb4_J401002"
        mySql += ",tb4.J401003 as tb4_J401003"
        mySql += ",tb4.J401004 as tb4_J401004"
        mySql += ",tb4.J401005 as tb4_J401005"
        mySql += ",tb4.J401006 as tb4_J401006"
        mySql += ",tb4.J401007 as tb4_J401007"
        mySql += ",tb4.J401008 as tb4_J401008"
        mySql += ",tb4.J401009 as tb4_J401009"
        mySql += ",tb4.J401901 as tb4_J401901"
        mySql += ",tb4.J401902 as tb4_J401902"
        mySql += ",tb4.J401903 as tb4_J401903"
        mySql += ",tb4.J401904 as tb4_J401904"
        mySql += ",tb4.J401905 as tb4_J401905"
        mySql += ",tb4.J401906 as tb4_J401906"
        mySql += ",tb4.J401907 as tb4_J401907"
        mySql += ",tb4.J401908 as tb4_J401908"
        mySql += ",tb4.J401909 as tb4_J401909"
        '同一者＿4
        mySql += ",(select J1501 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J1501"
        ' Each of these scalar subqueries is tied to the current tb1 row by NENDO, TCD and HCD. If
        ' JISY08F22B has no matching row, the column comes back NULL. If it has more than one, the
        ' database rejects the whole query rather than picking one. Each subquery reads a single
        ' column, so the same JISY08F22B row is looked up once per column.
        mySql += ",(select J1502 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J1502"
        mySql += ",(select J1503 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J1503"
        mySql += ",(select J1504 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J1504"
        mySql += ",(select J1505 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J1505"
        mySql += ",(select J1506 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J1506"
        ' J1507 is not requested; the J15 set runs 01 to 06, then 08 and 09.
        mySql += ",(select J1508 from JISY08F22B where " & _
                       " NENDO=tb1.NENDO " & _
                       " and  TCD=tb1.TCD " & _
                       " and  HCD=tb1.HCD) as J1508"
        mySql += ",(select J1509 from JISY08F22B where " & _
                       " NENDO=tb1.NENDO " & _
                       " and  TCD=tb1.TCD " & _
                       " and  HCD=tb1.HCD) as J1509"
        ' The J35 set stops at 05 and then takes 08 and 09, so J3506 and J3507 are not selected.
        mySql += ",(select J3501 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J3501"
        mySql += ",(select J3502 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J3502"
        mySql += ",(select J3503 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J3503"
        mySql += ",(select J3504 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J3504"
        mySql += ",(select J3505 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J3505"
        mySql += ",(select J3508 from JISY08F22B where " & _
                       " NENDO=tb1.NENDO " & _
                       " and  TCD=tb1.TCD " & _
                       " and  HCD=tb1.HCD) as J3508"
        mySql += ",(select J3509 from JISY08F22B where " & _
                       " NENDO=tb1.NENDO " & _
                       " and  TCD=tb1.TCD " & _
                       " and  HCD=tb1.HCD) as J3509"
        ' J0151 is the only column in this block outside the J15 and J35 sets. Like every
        ' JISY08F22B column, its result name has no table prefix.
        mySql += ",(select J0151 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J0151"
        ''8月分
        mySql += ",(select J2501 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J2501"
        ' This block follows the pattern above, with J25 in place of J15 and J45 in place of J35.
        mySql += ",(select J2502 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J2502"
        mySql += ",(select J2503 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J2503"
        mySql += ",(select J2504 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J2504"
        mySql += ",(select J2505 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J2505"
        mySql += ",(select J2506 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J2506"
        ' As with J1507, J2507 is not requested.
        mySql += ",(select J2508 from JISY08F22B where " & _
                       " NENDO=tb1.NENDO " & _
                       " and  TCD=tb1.TCD " & _
                       " and  HCD=tb1.HCD) as J2508"
        mySql += ",(select J2509 from JISY08F22B where " & _
                       " NENDO=tb1.NENDO " & _
                       " and  TCD=tb1.TCD " & _
                       " and  HCD=tb1.HCD) as J2509"
        ' J45 follows the J35 pattern: 01 to 05, then 08 and 09. There is no counterpart to J0151
        ' in this block.
        mySql += ",(select J4501 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J4501"
        mySql += ",(select J4502 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J4502"
        mySql += ",(select J4503 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J4503"
        mySql += ",(select J4504 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J4504"
        mySql += ",(select J4505 from JISY08F22B where " & _
                        " NENDO=tb1.NENDO " & _
                        " and  TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD) as J4505"
        mySql += ",(select J4508 from JISY08F22B where " & _
                       " NENDO=tb1.NENDO " & _
                       " and  TCD=tb1.TCD " & _
                       " and  HCD=tb1.HCD) as J4508"
        mySql += ",(select J4509 from JISY08F22B where " & _
                       " NENDO=tb1.NENDO " & _
                       " and  TCD=tb1.TCD " & _
                       " and  HCD=tb1.HCD) as J4509"
        ''mm1
        mySql += ", hm1.TNM as hm1_TNM"  '都道府県名
        mySql += ", hm1.HNM as hm1_HNM"  '保険者名
        ' tm1_TNM comes from the prefecture master, which is joined on TCD alone. hm1_TNM comes
        ' from the insurer master row that matches both TCD and HCD.
        mySql += ", tm1.TNM as tm1_TNM"
        ' When oldhcd is greater than zero, it is shown instead of hcd. A NULL oldhcd fails the
        ' comparison and falls through to hcd. The mask 'FM000' pads to three digits with no
        ' leading space, so 7 becomes 007.
        mySql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' jm1 is a derived table that groups 状況F by every column it selects, which collapses exact
        ' duplicate rows. It is left-joined on the three keys with DIV = 'J', so an HCD with no
        ' such row still appears with NULL flag and check values. An HCD with several differing
        ' rows appears once per row.
        mySql += ", jm1.印刷F as jm1_印刷F"
        mySql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' to_char with 'HH24:MI:SS' returns only the time of day as 24-hour text, for example
        ' 09:05:30.
        mySql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        mySql += ", gm1.GENGO as gm1_GENGO"
        ' The three GENGO joins are not tied to tb1. Each picks the GENGO rows whose SDATE to
        ' EDATE range contains one date, written as a quoted yyyyMMdd literal: gm1 uses gﾈﾝﾄﾞ, gm2
        ' uses gﾈﾝｹﾞﾂ and gm3 uses dt. With no matching range these columns are NULL. With
        ' overlapping ranges, every result row repeats once per match.
        mySql += ", gm1.SDATE as gm1_SDATE"
        mySql += ", gm2.GENGO as gm2_GENGO"
        mySql += ", gm2.SDATE as gm2_SDATE"
        mySql += ", gm3.GENGO as gm3_GENGO"
        mySql += ", gm3.SDATE as gm3_SDATE"
        ' VB gives And higher precedence than Or, so the test reads as (1 to 299) or 0 or 999. For
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 150, 0 or 999, dt is three months before gﾈﾝｹﾞﾂ. For 300 it is two months
        ' before, so a gﾈﾝｹﾞﾂ in June gives March or April respectively. IIf evaluates both
        ' DateAdd calls before choosing one. DateAdd moves a day that does not exist in the target
        ' month back to that month's last day.
        Dim dt As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' dt is concatenated straight into the text, so stuki carries the Date's default string
        ' form for the current culture, not the yyyyMMdd form used for gm3. It is the same value
        ' on every row.
        mySql += ",'" & dt & "' as stuki"
        ' The three inner joins that follow need a row with matching NENDO, TCD and HCD in each of
        ' JISYFINP2, JISYFINP3 and JISYFINP4. An HCD missing from any one of them drops out of the
        ' result entirely.
        mySql += " from JISYFINP1 as tb1"
        ''tb2
        mySql += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ''tb3
        mySql += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        ''tb4
        mySql += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ''mm1
        mySql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' This join and every later one are left joins. A missing master, status or GENGO row
        ' therefore leaves NULLs in its columns without removing the tb1 row.
        mySql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ''jm1
        mySql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ''gm1
        mySql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ''gm2
        mySql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ''gm3
        mySql += " left join GENGO as gm3 on gm3.SDATE <= '" & dt.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dt.ToString("yyyyMMdd") & "'"
        ' This where clause is the only row filter. NENDO is compared against quoted text built
        ' from gﾈﾝﾄﾞ's default string form, not the yyyyMMdd form used for gm1. TCD is inserted
        ' unquoted, as a number.
        mySql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Rows are sorted by the raw tb1.hcd, not by the hm1_hcd display value. So where oldhcd
        ' replaces hcd, the shown codes need not appear in ascending order.
        mySql += " order by tb1.hcd"


        ' The semicolon ends the single statement, and the whole text goes to PrintExec as one
        ' string.
        mySql += ";"

        Try
            ' The report name passed here is the same string that is put in front of the message
            ' of any rethrown error.
            If PrintExec("J07026F印", mySql) = True Then
                myret = True  '印刷成功
            End If
        Catch ex As Exception
            ' The report name is joined to the message with no separator. The original exception
            ' is kept as InnerException, so its type and stack trace stay available to callers.
            Throw New Exception("J07026F印" & ex.Message, ex)
        End Try

        ' Reached only when no exception escaped. False here means PrintExec ran and returned
        ' something other than True.
        Return myret
    End Function

End Class
