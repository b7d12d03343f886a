' Builds one SQL select for the J07023F印 print job and hands it to PrintExec, returning whether
' that call reported success. The query joins four JISYFINP tables on the shared key NENDO, TCD
' and HCD, then adds scalar lookups into JISY08F22D, names from the master tables, print status
' from 状況F, and era rows for three dates. Everything is filtered by the shared values gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and ordered by HCD. gﾈﾝｹﾞﾂ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ also shape the query, so all four
' values must be set before the call. The class is partial and inherits System.Web.UI.Page, so
' these members sit beside the page's other print methods.
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 様式22F(1～4月-1) 
    ''' </summary>
    Public Function J07023F印_Print() As Boolean

        ' The result stays False unless PrintExec returns exactly True, so a False from PrintExec
        ' and a skipped print both reach the caller as False; only an exception takes a different
        ' path.
        Dim ret As Boolean = False
        ' The whole statement is built in this one string by repeated appends. Each fragment
        ' begins with a comma or a space, so the order of the appends below is the order of the
        ' select list and clauses.
        Dim strW1 As String = ""

        ' Assigning here rather than appending makes sure the text starts fresh with the select
        ' keyword, whatever the initial value above.
        strW1 = "select "
        ' The three key columns come from tb1 only. The join conditions below force tb2, tb3 and
        ' tb4 to carry the same NENDO, TCD and HCD, so selecting them again would only repeat the
        ' values.
        strW1 &= " tb1.TCD as tb1_TCD"
        strW1 &= ",tb1.HCD as tb1_HCD"
        strW1 &= ",tb1.NENDO as tb1_NENDO"
        ' Each tb1 column is renamed with a tb1_ prefix, and the same pattern is used for tb2 to
        ' tb4, gm and hm aliases. Whatever reads the result must ask for these alias names, not
        ' the raw column names. The tb1 block runs in nine-column groups, 1101 to 1109, then 1201
        ' to 1209 and so on.
        strW1 &= ",tb1.J101101 as tb1_J101101"
        strW1 &= ",tb1.J101102 as tb1_J101102"
        strW1 &= ",tb1.J101103 as tb1_J101103"
        strW1 &= ",tb1.J101104 as tb1_J101104"
        strW1 &= ",tb1.J101105 as tb1_J101105"
        strW1 &= ",tb1.J101106 as tb1_J101106"
        strW1 &= ",tb1.J101107 as tb1_J101107"
        strW1 &= ",tb1.J101108 as tb1_J101108"
        strW1 &= ",tb1.J101109 as tb1_J101109"
        strW1 &= ",tb1.J101201 as tb1_J101201"
        strW1 &= ",tb1.J101202 as tb1_J101202"
        strW1 &= ",tb1.J101203 as tb1_J101203"
        strW1 &= ",tb1.J101204 as tb1_J101204"
        strW1 &= ",tb1.J101205 as tb1_J101205"
        strW1 &= ",tb1.J101206 as tb1_J101206"
        strW1 &= ",tb1.J101207 as tb1_J101207"
        strW1 &= ",tb1.J101208 as tb1_J101208"
        strW1 &= ",tb1.J101209 as tb1_J101209"
        strW1 &= ",tb1.J101301 as tb1_J101301"
        strW1 &= ",tb1.J101302 as tb1_J101302"
        strW1 &= ",tb1.J101303 as tb1_J101303"
        strW1 &= ",tb1.J101304 as tb1_J101304"
        strW1 &= ",tb1.J101305 as tb1_J101305"
        strW1 &= ",tb1.J101306 as tb1_J101306"
        strW1 &= ",tb1.J101307 as tb1_J101307"
        strW1 &= ",tb1.J101308 as tb1_J101308"
        strW1 &= ",tb1.J101309 as tb1_J101309"
        strW1 &= ",tb1.J101401 as tb1_J101401"
        strW1 &= ",tb1.J101402 as tb1_J101402"
        strW1 &= ",tb1.J101403 as tb1_J101403"
        strW1 &= ",tb1.J101404 as tb1_J101404"
        strW1 &= ",tb1.J101405 as tb1_J101405"
        strW1 &= ",tb1.J101406 as tb1_J101406"
        strW1 &= ",tb1.J101407 as tb1_J101407"
        strW1 &= ",tb1.J101408 as tb1_J101408"
        strW1 &= ",tb1.J101409 as tb1_J101409"
        strW1 &= ",tb1.J101501 as tb1_J101501"
        strW1 &= ",tb1.J101502 as tb1_J101502"
        strW1 &= ",tb1.J101503 as tb1_J101503"
        strW1 &= ",tb1.J101504 as tb1_J101504"
        strW1 &= ",tb1.J101505 as tb1_J101505"
        strW1 &= ",tb1.J101506 as tb1_J101506"
        strW1 &= ",tb1.J101507 as tb1_J101507"
        strW1 &= ",tb1.J101508 as tb1_J101508"
        strW1 &= ",tb1.J101509 as tb1_J101509"
        strW1 &= ",tb1.J101601 as tb1_J101601"
        strW1 &= ",tb1.J101602 as tb1_J101602"
        strW1 &= ",tb1.J101603 as tb1_J101603"
        strW1 &= ",tb1.J101604 as tb1_J101604"
        strW1 &= ",tb1.J101605 as tb1_J101605"
        strW1 &= ",tb1.J101606 as tb1_J101606"
        strW1 &= ",tb1.J101607 as tb1_J101607"
        strW1 &= ",tb1.J101608 as tb1_J101608"
        strW1 &= ",tb1.J101609 as tb1_J101609"
        strW1 &= ",tb1.J101701 as tb1_J101701"
        strW1 &= ",tb1.J101702 as tb1_J101702"
        strW1 &= ",tb1.J101703 as tb1_J101703"
        strW1 &= ",tb1.J101704 as tb1_J101704"
        strW1 &= ",tb1.J101705 as tb1_J101705"
        strW1 &= ",tb1.J101706 as tb1_J101706"
        strW1 &= ",tb1.J101707 as tb1_J101707"
        strW1 &= ",tb1.J101708 as tb1_J101708"
        strW1 &= ",tb1.J101709 as tb1_J101709"
        strW1 &= ",tb1.J101801 as tb1_J101801"
        strW1 &= ",tb1.J101802 as tb1_J101802"
        strW1 &= ",tb1.J101803 as tb1_J101803"
        strW1 &= ",tb1.J101804 as tb1_J101804"
        strW1 &= ",tb1.J101805 as tb1_J101805"
        strW1 &= ",tb1.J101806 as tb1_J101806"
        strW1 &= ",tb1.J101807 as tb1_J101807"
        strW1 &= ",tb1.J101808 as tb1_J101808"
        strW1 &= ",tb1.J101809 as tb1_J101809"
        ' The 0 group (J101001 to J101009) is listed after the 8 group and before the 9 group, not
        ' in numeric order. That placement decides its column position in the result, so anything
        ' that reads by position depends on it.
        strW1 &= ",tb1.J101001 as tb1_J101001"
        strW1 &= ",tb1.J101002 as tb1_J101002"
        strW1 &= ",tb1.J101003 as tb1_J101003"
        strW1 &= ",tb1.J101004 as tb1_J101004"
        strW1 &= ",tb1.J101005 as tb1_J101005"
        strW1 &= ",tb1.J101006 as tb1_J101006"
        strW1 &= ",tb1.J101007 as tb1_J101007"
        strW1 &= ",tb1.J101008 as tb1_J101008"
        strW1 &= ",tb1.J101009 as tb1_J101009"
        ' The 9 group closes the tb1 block, giving ten groups of nine, 90 columns in all from tb1
        ' besides the key.
        strW1 &= ",tb1.J101901 as tb1_J101901"
        strW1 &= ",tb1.J101902 as tb1_J101902"
        strW1 &= ",tb1.J101903 as tb1_J101903"
        strW1 &= ",tb1.J101904 as tb1_J101904"
        strW1 &= ",tb1.J101905 as tb1_J101905"
        strW1 &= ",tb1.J101906 as tb1_J101906"
        strW1 &= ",tb1.J101907 as tb1_J101907"
        strW1 &= ",tb1.J101908 as tb1_J101908"
        strW1 &= ",tb1.J101909 as tb1_J101909"
        ' tb2 repeats the tb1 layout exactly, with J2 in place of J1: ten groups of nine in the
        ' same 1…8, 0, 9 order, which is another 90 columns.
        strW1 &= ",tb2.J201101 as tb2_J201101"
        strW1 &= ",tb2.J201102 as tb2_J201102"
        strW1 &= ",tb2.J201103 as tb2_J201103"
        strW1 &= ",tb2.J201104 as tb2_J201104"
        strW1 &= ",tb2.J201105 as tb2_J201105"
        strW1 &= ",tb2.J201106 as tb2_J201106"
        strW1 &= ",tb2.J201107 as tb2_J201107"
        strW1 &= ",tb2.J201108 as tb2_J201108"
        strW1 &= ",tb2.J201109 as tb2_J201109"
        strW1 &= ",tb2.J201201 as tb2_J201201"
        strW1 &= ",tb2.J201202 as tb2_J201202"
        strW1 &= ",tb2.J201203 as tb2_J201203"
        strW1 &= ",tb2.J201204 as tb2_J201204"
        strW1 &= ",tb2.J201205 as tb2_J201205"
        strW1 &= ",tb2.J201206 as tb2_J201206"
        strW1 &= ",tb2.J201207 as tb2_J201207"
        strW1 &= ",tb2.J201208 as tb2_J201208"
        strW1 &= ",tb2.J201209 as tb2_J201209"
        strW1 &= ",tb2.J201301 as tb2_J201301"
        strW1 &= ",tb2.J201302 as tb2_J201302"
        strW1 &= ",tb2.J201303 as tb2_J201303"
        strW1 &= ",tb2.J201304 as tb2_J201304"
        strW1 &= ",tb2.J201305 as tb2_J201305"
        strW1 &= ",tb2.J201306 as tb2_J201306"
        strW1 &= ",tb2.J201307 as tb2_J201307"
        strW1 &= ",tb2.J201308 as tb2_J201308"
        strW1 &= ",tb2.J201309 as tb2_J201309"
        strW1 &= ",tb2.J201401 as tb2_J201401"
        strW1 &= ",tb2.J201402 as tb2_J201402"
        strW1 &= ",tb2.J201403 as tb2_J201403"
        strW1 &= ",tb2.J201404 as tb2_J201404"
        strW1 &= ",tb2.J201405 as tb2_J201405"
        strW1 &= ",tb2.J201406 as tb2_J201406"
        strW1 &= ",tb2.J201407 as tb2_J201407"
        strW1 &= ",tb2.J201408 as tb2_J201408"
        strW1 &= ",tb2.J201409 as tb2_J201409"
        strW1 &= ",tb2.J201501 as tb2_J201501"
        strW1 &= ",tb2.J201502 as tb2_J201502"
        strW1 &= ",tb2.J201503 as tb2_J201503"
        strW1 &= ",tb2.J201504 as tb2_J201504"
        strW1 &= ",tb2.J201505 as tb2_J201505"
        strW1 &= ",tb2.J201506 as tb2_J201506"
        strW1 &= ",tb2.J201507 as tb2_J201507"
        strW1 &= ",tb2.J201508 as tb2_J201508"
        strW1 &= ",tb2.J201509 as tb2_J201509"
        strW1 &= ",tb2.J201601 as tb2_J201601"
        strW1 &= ",tb2.J201602 as tb2_J201602"
        strW1 &= ",tb2.J201603 as tb2_J201603"
        strW1 &= ",tb2.J201604 as tb2_J201604"
        strW1 &= ",tb2.J201605 as tb2_J201605"
        strW1 &= ",tb2.J201606 as tb2_J201606"
        strW1 &= ",tb2.J201607 as tb2_J201607"
        strW1 &= ",tb2.J201608 as tb2_J201608"
        strW1 &= ",tb2.J201609 as tb2_J201609"
        strW1 &= ",tb2.J201701 as tb2_J201701"
        strW1 &= ",tb2.J201702 as tb2_J201702"
        strW1 &= ",tb2.J201703 as tb2_J201703"
        strW1 &= ",tb2.J201704 as tb2_J201704"
        strW1 &= ",tb2.J201705 as tb2_J201705"
        strW1 &= ",tb2.J201706 as tb2_J201706"
        strW1 &= ",tb2.J201707 as tb2_J201707"
        strW1 &= ",tb2.J201708 as tb2_J201708"
        strW1 &= ",tb2.J201709 as tb2_J201709"
        strW1 &= ",tb2.J201801 as tb2_J201801"
        strW1 &= ",tb2.J201802 as tb2_J201802"
        strW1 &= ",tb2.J201803 as tb2_J201803"
        strW1 &= ",tb2.J201804 as tb2_J201804"
        strW1 &= ",tb2.J201805 as tb2_J201805"
        strW1 &= ",tb2.J201806 as tb2_J201806"
        strW1 &= ",tb2.J201807 as tb2_J201807"
        strW1 &= ",tb2.J201808 as tb2_J201808"
        strW1 &= ",tb2.J201809 as tb2_J201809"
        strW1 &= ",tb2.J201001 as tb2_J201001"
        strW1 &= ",tb2.J201002 as tb2_J201002"
        strW1 &= ",tb2.J201003 as tb2_J201003"
        strW1 &= ",tb2.J201004 as tb2_J201004"
        strW1 &= ",tb2.J201005 as tb2_J201005"
        strW1 &= ",tb2.J201006 as tb2_J201006"
        strW1 &= ",tb2.J201007 as tb2_J201007"
        strW1 &= ",tb2.J201008 as tb2_J201008"
        strW1 &= ",tb2.J201009 as tb2_J201009"
        strW1 &= ",tb2.J201901 as tb2_J201901"
        strW1 &= ",tb2.J201902 as tb2_J201902"
        strW1 &= ",tb2.J201903 as tb2_J201903"
        strW1 &= ",tb2.J201904 as tb2_J201904"
        strW1 &= ",tb2.J201905 as tb2_J201905"
        strW1 &= ",tb2.J201906 as tb2_J201906"
        strW1 &= ",tb2.J201907 as tb2_J201907"
        strW1 &= ",tb2.J201908 as tb2_J201908"
        strW1 &= ",tb2.J201909 as tb2_J201909"
        ' tb3 follows the same pattern with J3, but its list has no 6 group. After J301509 it
        ' jumps to J301701, so tb3 adds nine groups, 81 columns.
        strW1 &= ",tb3.J301101 as tb3_J301101"
        strW1 &= ",tb3.J301102 as tb3_J301102"
        strW1 &= ",tb3.J301103 as tb3_J301103"
        strW1 &= ",tb3.J301104 as tb3_J301104"
        strW1 &= ",tb3.J301105 as tb3_J301105"
        strW1 &= ",tb3.J301106 as tb3_J301106"
        strW1 &= ",tb3.J301107 as tb3_J301107"
        strW1 &= ",tb3.J301108 as tb3_J301108"
        strW1 &= ",tb3.J301109 as tb3_J301109"
        strW1 &= ",tb3.J301201 as tb3_J301201"
        strW1 &= ",tb3.J301202 as tb3_J301202"
        strW1 &= ",tb3.J301203 as tb3_J301203"
        strW1 &= ",tb3.J301204 as tb3_J301204"
        strW1 &= ",tb3.J301205 as tb3_J301205"
        strW1 &= ",tb3.J301206 as tb3_J301206"
        strW1 &= ",tb3.J301207 as tb3_J301207"
        strW1 &= ",tb3.J301208 as tb3_J301208"
        strW1 &= ",tb3.J301209 as tb3_J301209"
        strW1 &= ",tb3.J301301 as tb3_J301301"
        strW1 &= ",tb3.J301302 as tb3_J301302"
        strW1 &= ",tb3.J301303 as tb3_J301303"
        strW1 &= ",tb3.J301304 as tb3_J301304"
        strW1 &= ",tb3.J301305 as tb3_J301305"
        strW1 &= ",tb3.J301306 as tb3_J301306"
        strW1 &= ",tb3.J301307 as tb3_J301307"
        strW1 &= ",tb3.J301308 as tb3_J301308"
        strW1 &= ",tb3.J301309 as tb3_J301309"
        strW1 &= ",tb3.J301401 as tb3_J301401"
        strW1 &= ",tb3.J301402 as tb3_J301402"
        strW1 &= ",tb3.J301403 as tb3_J301403"
        strW1 &= ",tb3.J301404 as tb3_J301404"
        strW1 &= ",tb3.J301405 as tb3_J301405"
        strW1 &= ",tb3.J301406 as tb3_J301406"
        strW1 &= ",tb3.J301407 as tb3_J301407"
        strW1 &= ",tb3.J301408 as tb3_J301408"
        strW1 &= ",tb3.J301409 as tb3_J301409"
        strW1 &= ",tb3.J301501 as tb3_J301501"
        strW1 &= ",tb3.J301502 as tb3_J301502"
        strW1 &= ",tb3.J301503 as tb3_J301503"
        strW1 &= ",tb3.J301504 as tb3_J301504"
        strW1 &= ",tb3.J301505 as tb3_J301505"
        strW1 &= ",tb3.J301506 as tb3_J301506"
        strW1 &= ",tb3.J301507 as tb3_J301507"
        strW1 &= ",tb3.J301508 as tb3_J301508"
        strW1 &= ",tb3.J301509 as tb3_J301509"
        ' The jump from the 5 group to the 7 group is where tb3 differs from tb1 and tb2. No
        ' tb3_J3016xx alias exists in the result.
        strW1 &= ",tb3.J301701 as tb3_J301701"
        strW1 &= ",tb3.J301702 as tb3_J301702"
        strW1 &= ",tb3.J301703 as tb3_J301703"
        strW1 &= ",tb3.J301704 as tb3_J301704"
        strW1 &= ",tb3.J301705 as tb3_J301705"
        strW1 &= ",tb3.J301706 as tb3_J301706"
        strW1 &= ",tb3.J301707 as tb3_J301707"
        strW1 &= ",tb3.J301708 as tb3_J301708"
        strW1 &= ",tb3.J301709 as tb3_J301709"
        strW1 &= ",tb3.J301801 as tb3_J301801"
        strW1 &= ",tb3.J301802 as tb3_J301802"
        strW1 &= ",tb3.J301803 as tb3_J301803"
        strW1 &= ",tb3.J301804 as tb3_J301804"
        strW1 &= ",tb3.J301805 as tb3_J301805"
        strW1 &= ",tb3.J301806 as tb3_J301806"
        strW1 &= ",tb3.J301807 as tb3_J301807"
        strW1 &= ",tb3.J301808 as tb3_J301808"
        strW1 &= ",tb3.J301809 as tb3_J301809"
        strW1 &= ",tb3.J301001 as tb3_J301001"
        strW1 &= ",tb3.J301002 as tb3_J301002"
        strW1 &= ",tb3.J301003 as tb3_J301003"
        strW1 &= ",tb3.J301004 as tb3_J301004"
        strW1 &= ",tb3.J301005 as tb3_J301005"
        strW1 &= ",tb3.J301006 as tb3_J301006"
        strW1 &= ",tb3.J301007 as tb3_J301007"
        strW1 &= ",tb3.J301008 as tb3_J301008"
        strW1 &= ",tb3.J301009 as tb3_J301009"
        strW1 &= ",tb3.J301901 as tb3_J301901"
        strW1 &= ",tb3.J301902 as tb3_J301902"
        strW1 &= ",tb3.J301903 as tb3_J301903"
        strW1 &= ",tb3.J301904 as tb3_J301904"
        strW1 &= ",tb3.J301905 as tb3_J301905"
        strW1 &= ",tb3.J301906 as tb3_J301906"
        strW1 &= ",tb3.J301907 as tb3_J301907"
        strW1 &= ",tb3.J301908 as tb3_J301908"
        strW1 &= ",tb3.J301909 as tb3_J301909"
        ' tb4 mirrors tb3: J4 columns in nine groups with no 6 group, again 81 columns ending at
        ' J401909.
        strW1 &= ",tb4.J401101 as tb4_J401101"
        strW1 &= ",tb4.J401102 as tb4_J401102"
        strW1 &= ",tb4.J401103 as tb4_J401103"
        strW1 &= ",tb4.J401104 as tb4_J401104"
        strW1 &= ",tb4.J401105 as tb4_J401105"
        strW1 &= ",tb4.J401106 as tb4_J401106"
        strW1 &= ",tb4.J401107 as tb4_J401107"
        strW1 &= ",tb4.J401108 as tb4_J401108"
        strW1 &= ",tb4.J401109 as tb4_J401109"
        strW1 &= ",tb4.J401201 as tb4_J401201"
        strW1 &= ",tb4.J401202 as tb4_J401202"
        strW1 &= ",tb4.J401203 as tb4_J401203"
        strW1 &= ",tb4.J401204 as tb4_J401204"
        strW1 &= ",tb4.J401205 as tb4_J401205"
        strW1 &= ",tb4.J401206 as tb4_J401206"
        strW1 &= ",tb4.J401207 as tb4_J401207"
        strW1 &= ",tb4.J401208 as tb4_J401208"
        strW1 &= ",tb4.J401209 as tb4_J401209"
        strW1 &= ",tb4.J401301 as tb4_J401301"
        strW1 &= ",tb4.J401302 as tb4_J401302"
        strW1 &= ",tb4.J401303 as tb4_J401303"
        strW1 &= ",tb4.J401304 as tb4_J401304"
        strW1 &= ",tb4.J401305 as tb4_J401305"
        strW1 &= ",tb4.J401306 as tb4_J401306"
        strW1 &= ",tb4.J401307 as tb4_J401307"
        strW1 &= ",tb4.J401308 as tb4_J401308"
        strW1 &= ",tb4.J401309 as tb4_J401309"
        strW1 &= ",tb4.J401401 as tb4_J401401"
        strW1 &= ",tb4.J401402 as tb4_J401402"
        strW1 &= ",tb4.J401403 as tb4_J401403"
        strW1 &= ",tb4.J401404 as tb4_J401404"
        strW1 &= ",tb4.J401405 as tb4_J401405"
        strW1 &= ",tb4.J401406 as tb4_J401406"
        strW1 &= ",tb4.J401407 as tb4_J401407"
        strW1 &= ",tb4.J401408 as tb4_J401408"
        strW1 &= ",tb4.J401409 as tb4_J401409"
        strW1 &= ",tb4.J401501 as tb4_J401501"
        strW1 &= ",tb4.J401502 as tb4_J401502"
        strW1 &= ",tb4.J401503 as tb4_J401503"
        strW1 &= ",tb4.J401504 as tb4_J401504"
        strW1 &= ",tb4.J401505 as tb4_J401505"
        strW1 &= ",tb4.J401506 as tb4_J401506"
        strW1 &= ",tb4.J401507 as tb4_J401507"
        strW1 &= ",tb4.J401508 as tb4_J401508"
        strW1 &= ",tb4.J401509 as tb4_J401509"
        ' As in tb3, the list goes straight from J401509 to J401701, so tb4 also lacks a 6 group.
        strW1 &= ",tb4.J401701 as tb4_J401701"
        strW1 &= ",tb4.J401702 as tb4_J401702"
        strW1 &= ",tb4.J401703 as tb4_J401703"
        strW1 &= ",tb4.J401704 as tb4_J401704"
        strW1 &= ",tb4.J401705 as tb4_J401705"
        strW1 &= ",tb4.J401706 as tb4_J401706"
        strW1 &= ",tb4.J401707 as tb4_J401707"
        strW1 &= ",tb4.J401708 as tb4_J401708"
        strW1 &= ",tb4.J401709 as tb4_J401709"
        strW1 &= ",tb4.J401801 as tb4_J401801"
        strW1 &= ",tb4.J401802 as tb4_J401802"
        strW1 &= ",tb4.J401803 as tb4_J401803"
        strW1 &= ",tb4.J401804 as tb4_J401804"
        strW1 &= ",tb4.J401805 as tb4_J401805"
        strW1 &= ",tb4.J401806 as tb4_J401806"
        strW1 &= ",tb4.J401807 as tb4_J401807"
        strW1 &= ",tb4.J401808 as tb4_J401808"
        strW1 &= ",tb4.J401809 as tb4_J401809"
        strW1 &= ",tb4.J401001 as tb4_J401001"
        strW1 &= ",tb4.J401002 as tb4_J401002"
        strW1 &= ",tb4.J401003 as tb4_J401003"
        strW1 &= ",tb4.J401004 as tb4_J401004"
        strW1 &= ",tb4.J401005 as tb4_J401005"
        strW1 &= ",tb4.J401006 as tb4_J401006"
        strW1 &= ",tb4.J401007 as tb4_J401007"
        strW1 &= ",tb4.J401008 as tb4_J401008"
        strW1 &= ",tb4.J401009 as tb4_J401009"
        strW1 &= ",tb4.J401901 as tb4_J401901"
        strW1 &= ",tb4.J401902 as tb4_J401902"
        strW1 &= ",tb4.J401903 as tb4_J401903"
        strW1 &= ",tb4.J401904 as tb4_J401904"
        strW1 &= ",tb4.J401905 as tb4_J401905"
        strW1 &= ",tb4.J401906 as tb4_J401906"
        strW1 &= ",tb4.J401907 as tb4_J401907"
        strW1 &= ",tb4.J401908 as tb4_J401908"
        strW1 &= ",tb4.J401909 as tb4_J401909"

        ' Each value from JISY08F22D is fetched by its own correlated scalar subquery, matched to
        ' the current tb1 row on NENDO, TCD and HCD. No matching row yields NULL for that column
        ' and the tb1 row is kept. More than one matching row makes the database raise an error
        ' for the whole statement, because a scalar subquery may return only one value.
        strW1 &= ",(select J1501 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J1501"
        strW1 &= ",(select J1502 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J1502"
        strW1 &= ",(select J1503 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J1503"
        strW1 &= ",(select J1504 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J1504"
        strW1 &= ",(select J1505 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J1505"
        strW1 &= ",(select J1506 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J1506"
        ' The J15 set takes items 01 to 06, then 08 and 09. No J1507 is selected, and the same gap
        ' at 07 repeats in the J35, J25 and J45 sets below.
        strW1 &= ",(select J1508 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J1508"
        strW1 &= ",(select J1509 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J1509"

        ' The J35 set uses the same per-row lookup and the same item numbers as J15 (01 to 06, 08,
        ' 09). Each column costs a separate subquery against JISY08F22D.
        strW1 &= ",(select J3501 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J3501"
        strW1 &= ",(select J3502 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J3502"
        strW1 &= ",(select J3503 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J3503"
        strW1 &= ",(select J3504 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J3504"
        strW1 &= ",(select J3505 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J3505"
        strW1 &= ",(select J3508 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J3508"
        strW1 &= ",(select J3509 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J3509"
        '↑↑↑様式08F:H25年度追加

        strW1 &= ",(select J0151 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J0151"

        '↓↓↓様式08F:H25年度追加
        strW1 &= ",(select J2501 from JISY08F22D where " & _
                            " NENDO=" & "tb1.NENDO" & _
                            "  and " & " TCD=" & "tb1.TCD" & _
                            "  and " & " HCD=" & "tb1.HCD" & _
                            ") as J2501"
        ' Together with J2501 just above, this starts the J25 set, which again covers 01 to 06, 08
        ' and 09. It sits after the single J0151 value, so the subquery columns appear as J15,
        ' J35, J0151, J25, J45.
        strW1 &= ",(select J2502 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J2502"
        strW1 &= ",(select J2503 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J2503"
        strW1 &= ",(select J2504 from JISY08F22D where " & _
                            " NENDO=" & "tb1.NENDO" & _
                            "  and " & " TCD=" & "tb1.TCD" & _
                            "  and " & " HCD=" & "tb1.HCD" & _
                            ") as J2504"
        strW1 &= ",(select J2505 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J2505"
        strW1 &= ",(select J2506 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J2506"
        strW1 &= ",(select J2508 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J2508"
        strW1 &= ",(select J2509 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J2509"

        ' The J45 set is the last group of JISY08F22D lookups and uses the same key match and item
        ' numbers as the others.
        strW1 &= ",(select J4501 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J4501"
        strW1 &= ",(select J4502 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J4502"
        strW1 &= ",(select J4503 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J4503"
        strW1 &= ",(select J4504 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J4504"
        strW1 &= ",(select J4505 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J4505"
        strW1 &= ",(select J4508 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J4508"

        ' J4509 closes the subquery columns. Everything after this comes from joined tables or
        ' from values computed in this method.
        strW1 &= ",(select J4509 from JISY08F22D where " & _
                           " NENDO=" & "tb1.NENDO" & _
                           "  and " & " TCD=" & "tb1.TCD" & _
                           "  and " & " HCD=" & "tb1.HCD" & _
                           ") as J4509"
        '↑↑↑様式08F:H25年度追加


        strW1 &= ", hm1.TNM as hm1_TNM"
        ' hm1 is left-joined, so when no 保険者マスタ row matches the TCD and HCD pair, hm1_TNM and
        ' hm1_HNM come back NULL instead of the row being dropped.
        strW1 &= ", hm1.HNM as hm1_HNM"
        ' The tm1 name comes from 都道府県ﾏｽﾀ matched on TCD alone, so every row in one result shares
        ' the same value, since the where clause fixes TCD.
        strW1 &= ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is greater than zero, otherwise hcd, as a three-digit zero-padded
        ' string. For example, oldhcd 7 gives "007", while oldhcd 0 or NULL with hcd 42 gives
        ' "042". 'FM' drops the leading blank that to_char otherwise reserves for a sign.
        strW1 &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' The print flag and check date come from the jm1 derived table. Like the other left
        ' joins, they are NULL when 状況F holds no DIV 'J' row for this key.
        strW1 &= ", jm1.印刷F as jm1_印刷F"
        strW1 &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is turned into text in 24-hour HH:MI:SS form. For example, a time of
        ' 2:05:09 in the afternoon becomes "14:05:09".
        strW1 &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Three GENGO lookups give the era name and start date for three different dates: gm1 for
        ' gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for stuki, computed just below.
        strW1 &= ", gm1.GENGO as gm1_GENGO"
        strW1 &= ", gm1.SDATE as gm1_SDATE"
        strW1 &= ", gm2.GENGO as gm2_GENGO"
        strW1 &= ", gm2.SDATE as gm2_SDATE"
        strW1 &= ", gm3.GENGO as gm3_GENGO"
        strW1 &= ", gm3.SDATE as gm3_SDATE"

        ' stuki goes back three months from gﾈﾝｹﾞﾂ when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or within 1 to 299,
        ' and two months otherwise. If gﾈﾝｹﾞﾂ is in June, a value of 150 gives March and 300 gives
        ' April. DateAdd clamps to the last valid day, so a day of 31 moved into a 30-day month
        ' lands on the 30th. IIf evaluates both DateAdd calls before choosing.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is written into the select list as a quoted literal using VB's default
        ' Date-to-String conversion. Its text format therefore follows the current culture, unlike
        ' the yyyyMMdd form used for the gm3 join below.
        strW1 &= ",'" & stuki & "' as stuki"

        ' tb1 drives the query. The where clause filters on its NENDO and TCD, and every join
        ' matches on tb1's key.
        strW1 &= " from JISYFINP1 as tb1"
        ' The three joins to tb2, tb3 and tb4 are inner joins. A tb1 row with no matching NENDO,
        ' TCD and HCD row in any one of those tables is left out of the output entirely.
        strW1 &= " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strW1 &= " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strW1 &= " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' Left joins from here on only add columns. They never remove a tb1 row, but a master
        ' table with several rows for one key would repeat that tb1 row.
        strW1 &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' The prefecture master is joined on TCD only. More than one 都道府県ﾏｽﾀ row for a TCD would
        ' multiply every output row.
        strW1 &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column works like DISTINCT, so identical 状況F rows collapse to
        ' one. Rows for the same key that differ in 印刷F or the check date or time stay separate,
        ' and each one yields its own output row. The DIV='J' test is in the join condition, so
        ' rows with other DIV values are ignored without dropping tb1 rows.
        strW1 &= " left join (" & _
            "select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間" & _
            ") as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' gm1 is the GENGO row whose SDATE to EDATE range contains gﾈﾝﾄﾞ, written as an
        ' eight-digit yyyyMMdd string, so a day in March becomes the year followed by 03 and the
        ' two-digit day. If no range covers the date, the gm1 columns are NULL. This join has no
        ' link to tb1, so it attaches the same era to every row.
        strW1 &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' gm2 finds the era for gﾈﾝｹﾞﾂ in the same way as gm1. gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ can fall in
        ' different eras, so each date gets its own join.
        strW1 &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 finds the era for the shifted date stuki. It uses the same yyyyMMdd form as the
        ' other two joins, so all three ranges are compared the same way.
        strW1 &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Only one NENDO and one TCD are printed per call. gﾈﾝﾄﾞ is quoted as text, while
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted unquoted as a number via ToString.
        strW1 &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                           "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' Rows are sorted by tb1's current hcd, not by the hm1_hcd value shown. A row that
        ' displays its oldhcd still takes its place by the current hcd.
        strW1 &= " order by tb1.hcd"

        ' The statement ends with a semicolon, and the full text is passed on as a single command.
        strW1 &= ";"

        ' Only the print call is guarded. Building the string above involves only string work,
        ' DateAdd and date formatting.
        Try
            ' The first argument names the print job, and the second is the complete SQL built
            ' above. Only a return of True counts as success.
            If PrintExec("J07023F印", strW1) = True Then
                ret = True
            End If
        Catch ex As Exception
            ' Any exception is rethrown with the job name prepended directly to the original
            ' message, with no separator; "timeout", for example, becomes "J07023F印timeout". The
            ' original exception is kept as InnerException, so its stack trace is still available.
            Throw New Exception("J07023F印" & ex.Message, ex)
        End Try

        ' Reached only when no exception was thrown. The value is True if PrintExec returned True
        ' and False otherwise.
        Return ret
    End Function

End Class
