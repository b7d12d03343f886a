' Builds one large SQL SELECT string and hands it, with the report name "J07031F印", to PrintExec,
' returning True only when PrintExec reports success. The query starts from JISYFINP1 and
' inner-joins JISYFINP2, JISYFINP3 and JISYFINP4 on the shared NENDO/TCD/HCD key. It then attaches
' name columns from the insurer and prefecture masters, status columns from 状況F, correlated
' lookups from JISY08F32, and three GENGO rows matched to three dates. Its inputs are values read
' from outside the method (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), and these must be set
' before the call. Everything is concatenated into the SQL text itself; no parameters are used.
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page
#Region "ケアレセ雛形出力"
    ''' <summary>
    ''' Returns False unless PrintExec returns True. Any exception raised while printing is rethrown
    ''' wrapped, with the report name prefixed to its message.
    ''' </summary>
    Public Function J07031F印_Print() As Boolean
        ' The result is set to False first, so the function reports False if PrintExec returns
        ' False and the If body is skipped.
        J07031F印_Print = False
        Dim strSQL As String = ""

        ' Each select-list column gets an alias that starts with its table alias (tb1_, tb2_, hm1_
        ' and so on), so the names in the result set stay distinct even though the query reads
        ' several tables.
        strSQL = "select "
        ' TCD, HCD and NENDO together form the key that joins all four JISYFINP tables and every
        ' correlated subquery below.
        strSQL += " tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        ' Each JISYFINP table's columns follow the pattern J + table number + group digit + item
        ' 01 to 09. In tb1 the group digits are 1 to 8, then 0, then 9, which makes ten groups and
        ' 90 columns.
        strSQL += ",tb1.J101101 as tb1_J101101"
        strSQL += ",tb1.J101102 as tb1_J101102"
        strSQL += ",tb1.J101103 as tb1_J101103"
        strSQL += ",tb1.J101104 as tb1_J101104"
        strSQL += ",tb1.J101105 as tb1_J101105"
        strSQL += ",tb1.J101106 as tb1_J101106"
        strSQL += ",tb1.J101107 as tb1_J101107"
        strSQL += ",tb1.J101108 as tb1_J101108"
        strSQL += ",tb1.J101109 as tb1_J101109"
        strSQL += ",tb1.J101201 as tb1_J101201"
        strSQL += ",tb1.J101202 as tb1_J101202"
        strSQL += ",tb1.J101203 as tb1_J101203"
        strSQL += ",tb1.J101204 as tb1_J101204"
        strSQL += ",tb1.J101205 as tb1_J101205"
        strSQL += ",tb1.J101206 as tb1_J101206"
        strSQL += ",tb1.J101207 as tb1_J101207"
        strSQL += ",tb1.J101208 as tb1_J101208"
        strSQL += ",tb1.J101209 as tb1_J101209"
        strSQL += ",tb1.J101301 as tb1_J101301"
        strSQL += ",tb1.J101302 as tb1_J101302"
        strSQL += ",tb1.J101303 as tb1_J101303"
        strSQL += ",tb1.J101304 as tb1_J101304"
        strSQL += ",tb1.J101305 as tb1_J101305"
        strSQL += ",tb1.J101306 as tb1_J101306"
        strSQL += ",tb1.J101307 as tb1_J101307"
        strSQL += ",tb1.J101308 as tb1_J101308"
        strSQL += ",tb1.J101309 as tb1_J101309"
        strSQL += ",tb1.J101401 as tb1_J101401"
        strSQL += ",tb1.J101402 as tb1_J101402"
        strSQL += ",tb1.J101403 as tb1_J101403"
        strSQL += ",tb1.J101404 as tb1_J101404"
        strSQL += ",tb1.J101405 as tb1_J101405"
        strSQL += ",tb1.J101406 as tb1_J101406"
        strSQL += ",tb1.J101407 as tb1_J101407"
        strSQL += ",tb1.J101408 as tb1_J101408"
        strSQL += ",tb1.J101409 as tb1_J101409"
        strSQL += ",tb1.J101501 as tb1_J101501"
        strSQL += ",tb1.J101502 as tb1_J101502"
        strSQL += ",tb1.J101503 as tb1_J101503"
        strSQL += ",tb1.J101504 as tb1_J101504"
        strSQL += ",tb1.J101505 as tb1_J101505"
        strSQL += ",tb1.J101506 as tb1_J101506"
        strSQL += ",tb1.J101507 as tb1_J101507"
        strSQL += ",tb1.J101508 as tb1_J101508"
        strSQL += ",tb1.J101509 as tb1_J101509"
        strSQL += ",tb1.J101601 as tb1_J101601"
        strSQL += ",tb1.J101602 as tb1_J101602"
        strSQL += ",tb1.J101603 as tb1_J101603"
        strSQL += ",tb1.J101604 as tb1_J101604"
        strSQL += ",tb1.J101605 as tb1_J101605"
        strSQL += ",tb1.J101606 as tb1_J101606"
        strSQL += ",tb1.J101607 as tb1_J101607"
        strSQL += ",tb1.J101608 as tb1_J101608"
        strSQL += ",tb1.J101609 as tb1_J101609"
        strSQL += ",tb1.J101701 as tb1_J101701"
        strSQL += ",tb1.J101702 as tb1_J101702"
        strSQL += ",tb1.J101703 as tb1_J101703"
        strSQL += ",tb1.J101704 as tb1_J101704"
        strSQL += ",tb1.J101705 as tb1_J101705"
        strSQL += ",tb1.J101706 as tb1_J101706"
        strSQL += ",tb1.J101707 as tb1_J101707"
        strSQL += ",tb1.J101708 as tb1_J101708"
        strSQL += ",tb1.J101709 as tb1_J101709"
        strSQL += ",tb1.J101801 as tb1_J101801"
        strSQL += ",tb1.J101802 as tb1_J101802"
        strSQL += ",tb1.J101803 as tb1_J101803"
        strSQL += ",tb1.J101804 as tb1_J101804"
        strSQL += ",tb1.J101805 as tb1_J101805"
        strSQL += ",tb1.J101806 as tb1_J101806"
        strSQL += ",tb1.J101807 as tb1_J101807"
        strSQL += ",tb1.J101808 as tb1_J101808"
        strSQL += ",tb1.J101809 as tb1_J101809"
        ' The 0 group is listed after group 8 and before group 9. That order is the column order
        ' of the result set.
        strSQL += ",tb1.J101001 as tb1_J101001"
        strSQL += ",tb1.J101002 as tb1_J101002"
        strSQL += ",tb1.J101003 as tb1_J101003"
        strSQL += ",tb1.J101004 as tb1_J101004"
        strSQL += ",tb1.J101005 as tb1_J101005"
        strSQL += ",tb1.J101006 as tb1_J101006"
        strSQL += ",tb1.J101007 as tb1_J101007"
        strSQL += ",tb1.J101008 as tb1_J101008"
        strSQL += ",tb1.J101009 as tb1_J101009"
        strSQL += ",tb1.J101901 as tb1_J101901"
        strSQL += ",tb1.J101902 as tb1_J101902"
        strSQL += ",tb1.J101903 as tb1_J101903"
        strSQL += ",tb1.J101904 as tb1_J101904"
        strSQL += ",tb1.J101905 as tb1_J101905"
        strSQL += ",tb1.J101906 as tb1_J101906"
        strSQL += ",tb1.J101907 as tb1_J101907"
        strSQL += ",tb1.J101908 as tb1_J101908"
        strSQL += ",tb1.J101909 as tb1_J101909"
        ' tb2 uses the same ten groups in the same order as tb1 (90 columns), under the J2 prefix.
        strSQL += ",tb2.J201101 as tb2_J201101"
        strSQL += ",tb2.J201102 as tb2_J201102"
        strSQL += ",tb2.J201103 as tb2_J201103"
        strSQL += ",tb2.J201104 as tb2_J201104"
        strSQL += ",tb2.J201105 as tb2_J201105"
        strSQL += ",tb2.J201106 as tb2_J201106"
        strSQL += ",tb2.J201107 as tb2_J201107"
        strSQL += ",tb2.J201108 as tb2_J201108"
        strSQL += ",tb2.J201109 as tb2_J201109"
        strSQL += ",tb2.J201201 as tb2_J201201"
        strSQL += ",tb2.J201202 as tb2_J201202"
        strSQL += ",tb2.J201203 as tb2_J201203"
        strSQL += ",tb2.J201204 as tb2_J201204"
        strSQL += ",tb2.J201205 as tb2_J201205"
        strSQL += ",tb2.J201206 as tb2_J201206"
        strSQL += ",tb2.J201207 as tb2_J201207"
        strSQL += ",tb2.J201208 as tb2_J201208"
        strSQL += ",tb2.J201209 as tb2_J201209"
        strSQL += ",tb2.J201301 as tb2_J201301"
        strSQL += ",tb2.J201302 as tb2_J201302"
        strSQL += ",tb2.J201303 as tb2_J201303"
        strSQL += ",tb2.J201304 as tb2_J201304"
        strSQL += ",tb2.J201305 as tb2_J201305"
        strSQL += ",tb2.J201306 as tb2_J201306"
        strSQL += ",tb2.J201307 as tb2_J201307"
        strSQL += ",tb2.J201308 as tb2_J201308"
        strSQL += ",tb2.J201309 as tb2_J201309"
        strSQL += ",tb2.J201401 as tb2_J201401"
        strSQL += ",tb2.J201402 as tb2_J201402"
        strSQL += ",tb2.J201403 as tb2_J201403"
        strSQL += ",tb2.J201404 as tb2_J201404"
        strSQL += ",tb2.J201405 as tb2_J201405"
        strSQL += ",tb2.J201406 as tb2_J201406"
        strSQL += ",tb2.J201407 as tb2_J201407"
        strSQL += ",tb2.J201408 as tb2_J201408"
        strSQL += ",tb2.J201409 as tb2_J201409"
        strSQL += ",tb2.J201501 as tb2_J201501"
        strSQL += ",tb2.J201502 as tb2_J201502"
        strSQL += ",tb2.J201503 as tb2_J201503"
        strSQL += ",tb2.J201504 as tb2_J201504"
        strSQL += ",tb2.J201505 as tb2_J201505"
        strSQL += ",tb2.J201506 as tb2_J201506"
        strSQL += ",tb2.J201507 as tb2_J201507"
        strSQL += ",tb2.J201508 as tb2_J201508"
        strSQL += ",tb2.J201509 as tb2_J201509"
        strSQL += ",tb2.J201601 as tb2_J201601"
        strSQL += ",tb2.J201602 as tb2_J201602"
        strSQL += ",tb2.J201603 as tb2_J201603"
        strSQL += ",tb2.J201604 as tb2_J201604"
        strSQL += ",tb2.J201605 as tb2_J201605"
        strSQL += ",tb2.J201606 as tb2_J201606"
        strSQL += ",tb2.J201607 as tb2_J201607"
        strSQL += ",tb2.J201608 as tb2_J201608"
        strSQL += ",tb2.J201609 as tb2_J201609"
        strSQL += ",tb2.J201701 as tb2_J201701"
        strSQL += ",tb2.J201702 as tb2_J201702"
        strSQL += ",tb2.J201703 as tb2_J201703"
        strSQL += ",tb2.J201704 as tb2_J201704"
        strSQL += ",tb2.J201705 as tb2_J201705"
        strSQL += ",tb2.J201706 as tb2_J201706"
        strSQL += ",tb2.J201707 as tb2_J201707"
        strSQL += ",tb2.J201708 as tb2_J201708"
        strSQL += ",tb2.J201709 as tb2_J201709"
        strSQL += ",tb2.J201801 as tb2_J201801"
        strSQL += ",tb2.J201802 as tb2_J201802"
        strSQL += ",tb2.J201803 as tb2_J201803"
        strSQL += ",tb2.J201804 as tb2_J201804"
        strSQL += ",tb2.J201805 as tb2_J201805"
        strSQL += ",tb2.J201806 as tb2_J201806"
        strSQL += ",tb2.J201807 as tb2_J201807"
        strSQL += ",tb2.J201808 as tb2_J201808"
        strSQL += ",tb2.J201809 as tb2_J201809"
        strSQL += ",tb2.J201001 as tb2_J201001"
        strSQL += ",tb2.J201002 as tb2_J201002"
        strSQL += ",tb2.J201003 as tb2_J201003"
        strSQL += ",tb2.J201004 as tb2_J201004"
        strSQL += ",tb2.J201005 as tb2_J201005"
        strSQL += ",tb2.J201006 as tb2_J201006"
        strSQL += ",tb2.J201007 as tb2_J201007"
        strSQL += ",tb2.J201008 as tb2_J201008"
        strSQL += ",tb2.J201009 as tb2_J201009"
        strSQL += ",tb2.J201901 as tb2_J201901"
        strSQL += ",tb2.J201902 as tb2_J201902"
        strSQL += ",tb2.J201903 as tb2_J201903"
        strSQL += ",tb2.J201904 as tb2_J201904"
        strSQL += ",tb2.J201905 as tb2_J201905"
        strSQL += ",tb2.J201906 as tb2_J201906"
        strSQL += ",tb2.J201907 as tb2_J201907"
        strSQL += ",tb2.J201908 as tb2_J201908"
        strSQL += ",tb2.J201909 as tb2_J201909"
        ' tb3 lists groups 1 to 5, 7, 8, 0 and 9 (nine groups, 81 columns), so no J3016xx columns
        ' appear in the result.
        strSQL += ",tb3.J301101 as tb3_J301101"
        strSQL += ",tb3.J301102 as tb3_J301102"
        strSQL += ",tb3.J301103 as tb3_J301103"
        strSQL += ",tb3.J301104 as tb3_J301104"
        strSQL += ",tb3.J301105 as tb3_J301105"
        strSQL += ",tb3.J301106 as tb3_J301106"
        strSQL += ",tb3.J301107 as tb3_J301107"
        strSQL += ",tb3.J301108 as tb3_J301108"
        strSQL += ",tb3.J301109 as tb3_J301109"
        strSQL += ",tb3.J301201 as tb3_J301201"
        strSQL += ",tb3.J301202 as tb3_J301202"
        strSQL += ",tb3.J301203 as tb3_J301203"
        strSQL += ",tb3.J301204 as tb3_J301204"
        strSQL += ",tb3.J301205 as tb3_J301205"
        strSQL += ",tb3.J301206 as tb3_J301206"
        strSQL += ",tb3.J301207 as tb3_J301207"
        strSQL += ",tb3.J301208 as tb3_J301208"
        strSQL += ",tb3.J301209 as tb3_J301209"
        strSQL += ",tb3.J301301 as tb3_J301301"
        strSQL += ",tb3.J301302 as tb3_J301302"
        strSQL += ",tb3.J301303 as tb3_J301303"
        strSQL += ",tb3.J301304 as tb3_J301304"
        strSQL += ",tb3.J301305 as tb3_J301305"
        strSQL += ",tb3.J301306 as tb3_J301306"
        strSQL += ",tb3.J301307 as tb3_J301307"
        strSQL += ",tb3.J301308 as tb3_J301308"
        strSQL += ",tb3.J301309 as tb3_J301309"
        strSQL += ",tb3.J301401 as tb3_J301401"
        strSQL += ",tb3.J301402 as tb3_J301402"
        strSQL += ",tb3.J301403 as tb3_J301403"
        strSQL += ",tb3.J301404 as tb3_J301404"
        strSQL += ",tb3.J301405 as tb3_J301405"
        strSQL += ",tb3.J301406 as tb3_J301406"
        strSQL += ",tb3.J301407 as tb3_J301407"
        strSQL += ",tb3.J301408 as tb3_J301408"
        strSQL += ",tb3.J301409 as tb3_J301409"
        strSQL += ",tb3.J301501 as tb3_J301501"
        strSQL += ",tb3.J301502 as tb3_J301502"
        strSQL += ",tb3.J301503 as tb3_J301503"
        strSQL += ",tb3.J301504 as tb3_J301504"
        strSQL += ",tb3.J301505 as tb3_J301505"
        strSQL += ",tb3.J301506 as tb3_J301506"
        strSQL += ",tb3.J301507 as tb3_J301507"
        strSQL += ",tb3.J301508 as tb3_J301508"
        strSQL += ",tb3.J301509 as tb3_J301509"
        ' After group 5 the list goes straight to group 7, as it does for tb4 below.
        strSQL += ",tb3.J301701 as tb3_J301701"
        strSQL += ",tb3.J301702 as tb3_J301702"
        strSQL += ",tb3.J301703 as tb3_J301703"
        strSQL += ",tb3.J301704 as tb3_J301704"
        strSQL += ",tb3.J301705 as tb3_J301705"
        strSQL += ",tb3.J301706 as tb3_J301706"
        strSQL += ",tb3.J301707 as tb3_J301707"
        strSQL += ",tb3.J301708 as tb3_J301708"
        strSQL += ",tb3.J301709 as tb3_J301709"
        strSQL += ",tb3.J301801 as tb3_J301801"
        strSQL += ",tb3.J301802 as tb3_J301802"
        strSQL += ",tb3.J301803 as tb3_J301803"
        strSQL += ",tb3.J301804 as tb3_J301804"
        strSQL += ",tb3.J301805 as tb3_J301805"
        strSQL += ",tb3.J301806 as tb3_J301806"
        strSQL += ",tb3.J301807 as tb3_J301807"
        strSQL += ",tb3.J301808 as tb3_J301808"
        strSQL += ",tb3.J301809 as tb3_J301809"
        strSQL += ",tb3.J301001 as tb3_J301001"
        strSQL += ",tb3.J301002 as tb3_J301002"
        strSQL += ",tb3.J301003 as tb3_J301003"
        strSQL += ",tb3.J301004 as tb3_J301004"
        strSQL += ",tb3.J301005 as tb3_J301005"
        strSQL += ",tb3.J301006 as tb3_J301006"
        strSQL += ",tb3.J301007 as tb3_J301007"
        strSQL += ",tb3.J301008 as tb3_J301008"
        strSQL += ",tb3.J301009 as tb3_J301009"
        strSQL += ",tb3.J301901 as tb3_J301901"
        strSQL += ",tb3.J301902 as tb3_J301902"
        strSQL += ",tb3.J301903 as tb3_J301903"
        strSQL += ",tb3.J301904 as tb3_J301904"
        strSQL += ",tb3.J301905 as tb3_J301905"
        strSQL += ",tb3.J301906 as tb3_J301906"
        strSQL += ",tb3.J301907 as tb3_J301907"
        strSQL += ",tb3.J301908 as tb3_J301908"
        strSQL += ",tb3.J301909 as tb3_J301909"
        ' tb4 uses the same nine groups in the same order as tb3 (81 columns), under the J4
        ' prefix.
        strSQL += ",tb4.J401101 as tb4_J401101"
        strSQL += ",tb4.J401102 as tb4_J401102"
        strSQL += ",tb4.J401103 as tb4_J401103"
        strSQL += ",tb4.J401104 as tb4_J401104"
        strSQL += ",tb4.J401105 as tb4_J401105"
        strSQL += ",tb4.J401106 as tb4_J401106"
        strSQL += ",tb4.J401107 as tb4_J401107"
        strSQL += ",tb4.J401108 as tb4_J401108"
        strSQL += ",tb4.J401109 as tb4_J401109"
        strSQL += ",tb4.J401201 as tb4_J401201"
        strSQL += ",tb4.J401202 as tb4_J401202"
        strSQL += ",tb4.J401203 as tb4_J401203"
        strSQL += ",tb4.J401204 as tb4_J401204"
        strSQL += ",tb4.J401205 as tb4_J401205"
        strSQL += ",tb4.J401206 as tb4_J401206"
        strSQL += ",tb4.J401207 as tb4_J401207"
        strSQL += ",tb4.J401208 as tb4_J401208"
        strSQL += ",tb4.J401209 as tb4_J401209"
        strSQL += ",tb4.J401301 as tb4_J401301"
        strSQL += ",tb4.J401302 as tb4_J401302"
        strSQL += ",tb4.J401303 as tb4_J401303"
        strSQL += ",tb4.J401304 as tb4_J401304"
        strSQL += ",tb4.J401305 as tb4_J401305"
        strSQL += ",tb4.J401306 as tb4_J401306"
        strSQL += ",tb4.J401307 as tb4_J401307"
        strSQL += ",tb4.J401308 as tb4_J401308"
        strSQL += ",tb4.J401309 as tb4_J401309"
        strSQL += ",tb4.J401401 as tb4_J401401"
        strSQL += ",tb4.J401402 as tb4_J401402"
        strSQL += ",tb4.J401403 as tb4_J401403"
        strSQL += ",tb4.J401404 as tb4_J401404"
        strSQL += ",tb4.J401405 as tb4_J401405"
        strSQL += ",tb4.J401406 as tb4_J401406"
        strSQL += ",tb4.J401407 as tb4_J401407"
        strSQL += ",tb4.J401408 as tb4_J401408"
        strSQL += ",tb4.J401409 as tb4_J401409"
        strSQL += ",tb4.J401501 as tb4_J401501"
        strSQL += ",tb4.J401502 as tb4_J401502"
        strSQL += ",tb4.J401503 as tb4_J401503"
        strSQL += ",tb4.J401504 as tb4_J401504"
        strSQL += ",tb4.J401505 as tb4_J401505"
        strSQL += ",tb4.J401506 as tb4_J401506"
        strSQL += ",tb4.J401507 as tb4_J401507"
        strSQL += ",tb4.J401508 as tb4_J401508"
        strSQL += ",tb4.J401509 as tb4_J401509"
        strSQL += ",tb4.J401701 as tb4_J401701"
        strSQL += ",tb4.J401702 as tb4_J401702"
        strSQL += ",tb4.J401703 as tb4_J401703"
        strSQL += ",tb4.J401704 as tb4_J401704"
        strSQL += ",tb4.J401705 as tb4_J401705"
        strSQL += ",tb4.J401706 as tb4_J401706"
        strSQL += ",tb4.J401707 as tb4_J401707"
        strSQL += ",tb4.J401708 as tb4_J401708"
        strSQL += ",tb4.J401709 as tb4_J401709"
        strSQL += ",tb4.J401801 as tb4_J401801"
        strSQL += ",tb4.J401802 as tb4_J401802"
        strSQL += ",tb4.J401803 as tb4_J401803"
        strSQL += ",tb4.J401804 as tb4_J401804"
        strSQL += ",tb4.J401805 as tb4_J401805"
        strSQL += ",tb4.J401806 as tb4_J401806"
        strSQL += ",tb4.J401807 as tb4_J401807"
        strSQL += ",tb4.J401808 as tb4_J401808"
        strSQL += ",tb4.J401809 as tb4_J401809"
        strSQL += ",tb4.J401001 as tb4_J401001"
        strSQL += ",tb4.J401002 as tb4_J401002"
        strSQL += ",tb4.J401003 as tb4_J401003"
        strSQL += ",tb4.J401004 as tb4_J401004"
        strSQL += ",tb4.J401005 as tb4_J401005"
        strSQL += ",tb4.J401006 as tb4_J401006"
        strSQL += ",tb4.J401007 as tb4_J401007"
        strSQL += ",tb4.J401008 as tb4_J401008"
        strSQL += ",tb4.J401009 as tb4_J401009"
        strSQL += ",tb4.J401901 as tb4_J401901"
        strSQL += ",tb4.J401902 as tb4_J401902"
        strSQL += ",tb4.J401903 as tb4_J401903"
        strSQL += ",tb4.J401904 as tb4_J401904"
        strSQL += ",tb4.J401905 as tb4_J401905"
        strSQL += ",tb4.J401906 as tb4_J401906"
        strSQL += ",tb4.J401907 as tb4_J401907"
        strSQL += ",tb4.J401908 as tb4_J401908"
        strSQL += ",tb4.J401909 as tb4_J401909"

        ' Each of these scalar subqueries reads one column from JISY08F32 for the current row's
        ' NENDO/TCD/HCD. When no row matches, the column is NULL. When more than one row matches,
        ' the database raises an error, because a scalar subquery may return at most one row. The
        ' whole statement then fails inside PrintExec.
        strSQL += ",(select J1501 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J1501"
        strSQL += ",(select J1502 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J1502"
        strSQL += ",(select J1503 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J1503"
        strSQL += ",(select J1504 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J1504"
        strSQL += ",(select J1505 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J1505"
        strSQL += ",(select J1506 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J1506"
        ' Item 07 is not selected for the J15 series; the list goes from 06 to 08. The J35, J25
        ' and J45 series below skip items 06 and 07.
        strSQL += ",(select J1508 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J1508"
        strSQL += ",(select J1509 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J1509"
        ' The J35 series comes before the J25 series here, so the result column order differs from
        ' the tb1–tb4 order.
        strSQL += ",(select J3501 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J3501"
        strSQL += ",(select J3502 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J3502"
        strSQL += ",(select J3503 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J3503"
        strSQL += ",(select J3504 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J3504"
        strSQL += ",(select J3505 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J3505"
        strSQL += ",(select J3508 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J3508"
        strSQL += ",(select J3509 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J3509"
        ' J25 items 01 to 06, 08 and 09 are selected, the same set as the J15 series.
        strSQL += ",(select J2501 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J2501"
        strSQL += ",(select J2502 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J2502"
        strSQL += ",(select J2503 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J2503"
        strSQL += ",(select J2504 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J2504"
        strSQL += ",(select J2505 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J2505"
        strSQL += ",(select J2506 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J2506"
        strSQL += ",(select J2508 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J2508"
        strSQL += ",(select J2509 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J2509"
        strSQL += ",(select J4501 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J4501"
        strSQL += ",(select J4502 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J4502"
        strSQL += ",(select J4503 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J4503"
        strSQL += ",(select J4504 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J4504"
        strSQL += ",(select J4505 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J4505"
        strSQL += ",(select J4508 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J4508"
        strSQL += ",(select J4509 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J4509"
        ' J0151 is the last JISY08F32 lookup. Like the others, it comes from the row keyed by
        ' tb1's NENDO, TCD and HCD.
        strSQL += ",(select J0151 from JISY08F32 where " & _
        " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
        " and  HCD=tb1.HCD) as J0151"


        ' hm1 is left-joined, so TNM and HNM are NULL when the insurer master has no row for the
        ' TCD/HCD pair. tm1_TNM likewise depends only on TCD.
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' oldhcd is used when it is greater than zero; otherwise hcd is used. In both cases the
        ' value is formatted as three zero-padded digits, with FM suppressing the leading sign
        ' space. For example, oldhcd 7 gives '007', and oldhcd 0 with hcd 42 gives '042'. A NULL
        ' oldhcd makes the comparison unknown, which also falls through to hcd.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' These three columns come from the jm1 derived table. They are NULL when 状況F has no
        ' DIV='J' row for the key.
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is rendered as 24-hour HH24:MI:SS text, not returned as a time value.
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Three GENGO rows are attached, each matched to a different date: gm1 to gﾈﾝﾄﾞ, gm2 to
        ' gﾈﾝｹﾞﾂ and gm3 to wstuki. The select list takes GENGO and SDATE from each of them.
        strSQL =
        strSQL & ", gm1.GENGO as gm1_GENGO" &
        ", gm1.SDATE as gm1_SDATE" &
        ", gm2.GENGO as gm2_GENGO" &
        ", gm2.SDATE as gm2_SDATE" &
        ", gm3.GENGO as gm3_GENGO" &
        ", gm3.SDATE as gm3_SDATE"

        ' VB And binds tighter than Or, so the condition reads as (1 to 299) Or 0 Or 999. Those
        ' codes move gﾈﾝｹﾞﾂ back three months; every other code moves it back two. For example, a
        ' month-5 value becomes month 2 for code 150 and month 3 for code 300. DateAdd clamps the
        ' day to the target month's length, so day 31 moved back into a 30-day month lands on day
        ' 30. IIf evaluates both DateAdd calls before choosing one.
        Dim wstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)) ' 以上
        ' wstuki is embedded as a quoted string through VB's default Date-to-String conversion,
        ' which follows the current culture. The GENGO joins below use the fixed yyyyMMdd form
        ' instead.
        strSQL += ",'" & wstuki & "' as stuki"

        ' tb1 drives the query: the WHERE clause and ORDER BY, and every correlated subquery,
        ' refer to tb1's columns.
        strSQL += " from JISYFINP1 as tb1"
        ' These are inner joins, so a key appears in the output only if all four JISYFINP tables
        ' have a row for it. A key missing from any one of them is dropped silently.
        strSQL += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSQL += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' The insurer master is matched on both TCD and HCD. If it holds more than one row for a
        ' pair, that output row is duplicated.
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' The prefecture master is matched on TCD alone, since every row shares the single TCD
        ' fixed by the WHERE clause.
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column makes the derived table act as a DISTINCT. Only
        ' DIV='J' rows are joined. If one key has several distinct combinations of 印刷F and the
        ' check date and time, the output row repeats once per combination.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' SDATE and EDATE are compared as text against an eight-digit yyyyMMdd string, and that
        ' lexical order matches calendar order. The era whose range contains gﾈﾝﾄﾞ is joined; no
        ' match leaves the gm1 columns NULL.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' The same range test as gm1, applied to gﾈﾝｹﾞﾂ.
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' The same range test again, applied to the shifted date wstuki, so gm3 can name a
        ' different era from gm2 when the shift crosses an era start.
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wstuki.ToString("yyyyMMdd") & "'"

        ' NENDO is quoted and filled from gﾈﾝﾄﾞ through VB's default Date-to-String conversion,
        ' while the era joins use its yyyyMMdd form. TCD is inserted unquoted as a number, which
        ' limits the result to one prefecture.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows are ordered by the raw hcd value, not by the hm1_hcd display code, so rows whose
        ' oldhcd differs may not appear in display-code order.
        strSQL += " order by tb1.hcd"
        ' The statement ends with a semicolon, and the full text goes to PrintExec as a single
        ' command.
        strSQL += ";"

        Try
            ' PrintExec receives the report name and the SQL text; its Boolean result alone
            ' decides this function's return value.
            If PrintExec("J07031F印", strSQL) Then
                J07031F印_Print = True
            End If
            ' Exit Function returns whatever the function result holds at this point: True if
            ' PrintExec succeeded, otherwise the initial False.
            Exit Function
        Catch ex As Exception
            ' The report name is prepended to the message, and the original exception is kept as
            ' InnerException so its stack trace survives.
            Throw New System.Exception("J07031F印" & ex.Message, ex)
        End Try

    End Function
#End Region
End Class
