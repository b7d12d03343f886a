' Builds one SELECT statement for a 様式第７－４ annex print and hands it to PrintExec under the report
' name "J070411F印". The query reads rows for one year and prefecture from JISYFINP1 and joins
' JISYFINP2 to JISYFINP4 on year, prefecture and insurer. To each row it adds scalar subqueries
' into JISY08KF742, master-table names, status flags, era rows and fixed caption text. All input
' comes from shared values that must be set before the call: gskbn1 for the sub-form code, gﾈﾝﾄﾞ
' and gﾈﾝｹﾞﾂ for the dates, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ for the period offset and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ for the
' prefecture filter. The result normally has one row per insurer, in insurer-code order.
Imports System.Data.SqlClient

Imports TALBETRA.ClsCom
Imports TALBETRA.ClsSekyu

Partial Public Class ClsPrintJ : Inherits System.Web.UI.Page

    '-------------------------------------------------------------------------------
    '　機能：事前印刷処理　様式第７－４（その１－１）附表
    '　引数：なし
    '　戻値：True=印刷実行
    '　備考：
    '-------------------------------------------------------------------------------
    Public Function J070411F印_Print() As Boolean
        ' PrintFlg stays False unless PrintExec reports success. An exception from PrintExec
        ' propagates instead of returning False.
        Dim PrintFlg As Boolean = False
        ' The statement is built by appending in a fixed order: the select list, then from, joins,
        ' where and order by. Every select item after " tb1.TCD" begins with a comma, so a moved
        ' line keeps the list valid only if it stays after that first item and before the from
        ' clause.
        Dim sql As String = ""

        'sql
        sql = "select "
        '① 総括表
        sql = sql & " tb1.TCD as tb1_TCD"
        ' Every column is aliased with its table prefix. These aliases are the column names
        ' PrintExec receives, so renaming one changes the result set the report reads.
        sql = sql & ",tb1.HCD as tb1_HCD"
        ' Only tb1 supplies NENDO, TCD and HCD. The join conditions make the tb2 to tb4 keys equal
        ' to these, so those keys are not selected again.
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        ' The tb1 columns come in groups of nine. The fifth character of each name is the group,
        ' which runs 1 to 8, then 0, then 9. The last two digits run 01 to 09, giving 90 columns
        ' in this block.
        sql = sql & ",tb1.J101101 as tb1_J101101"
        sql = sql & ",tb1.J101102 as tb1_J101102"
        sql = sql & ",tb1.J101103 as tb1_J101103"
        sql = sql & ",tb1.J101104 as tb1_J101104"
        sql = sql & ",tb1.J101105 as tb1_J101105"
        sql = sql & ",tb1.J101106 as tb1_J101106"
        sql = sql & ",tb1.J101107 as tb1_J101107"
        sql = sql & ",tb1.J101108 as tb1_J101108"
        sql = sql & ",tb1.J101109 as tb1_J101109"
        sql = sql & ",tb1.J101201 as tb1_J101201"
        sql = sql & ",tb1.J101202 as tb1_J101202"
        sql = sql & ",tb1.J101203 as tb1_J101203"
        sql = sql & ",tb1.J101204 as tb1_J101204"
        sql = sql & ",tb1.J101205 as tb1_J101205"
        sql = sql & ",tb1.J101206 as tb1_J101206"
        sql = sql & ",tb1.J101207 as tb1_J101207"
        sql = sql & ",tb1.J101208 as tb1_J101208"
        sql = sql & ",tb1.J101209 as tb1_J101209"
        sql = sql & ",tb1.J101301 as tb1_J101301"
        sql = sql & ",tb1.J101302 as tb1_J101302"
        sql = sql & ",tb1.J101303 as tb1_J101303"
        sql = sql & ",tb1.J101304 as tb1_J101304"
        sql = sql & ",tb1.J101305 as tb1_J101305"
        sql = sql & ",tb1.J101306 as tb1_J101306"
        sql = sql & ",tb1.J101307 as tb1_J101307"
        sql = sql & ",tb1.J101308 as tb1_J101308"
        sql = sql & ",tb1.J101309 as tb1_J101309"
        sql = sql & ",tb1.J101401 as tb1_J101401"
        sql = sql & ",tb1.J101402 as tb1_J101402"
        sql = sql & ",tb1.J101403 as tb1_J101403"
        sql = sql & ",tb1.J101404 as tb1_J101404"
        sql = sql & ",tb1.J101405 as tb1_J101405"
        sql = sql & ",tb1.J101406 as tb1_J101406"
        sql = sql & ",tb1.J101407 as tb1_J101407"
        sql = sql & ",tb1.J101408 as tb1_J101408"
        sql = sql & ",tb1.J101409 as tb1_J101409"
        sql = sql & ",tb1.J101501 as tb1_J101501"
        sql = sql & ",tb1.J101502 as tb1_J101502"
        sql = sql & ",tb1.J101503 as tb1_J101503"
        sql = sql & ",tb1.J101504 as tb1_J101504"
        sql = sql & ",tb1.J101505 as tb1_J101505"
        sql = sql & ",tb1.J101506 as tb1_J101506"
        sql = sql & ",tb1.J101507 as tb1_J101507"
        sql = sql & ",tb1.J101508 as tb1_J101508"
        sql = sql & ",tb1.J101509 as tb1_J101509"
        sql = sql & ",tb1.J101601 as tb1_J101601"
        sql = sql & ",tb1.J101602 as tb1_J101602"
        sql = sql & ",tb1.J101603 as tb1_J101603"
        sql = sql & ",tb1.J101604 as tb1_J101604"
        sql = sql & ",tb1.J101605 as tb1_J101605"
        sql = sql & ",tb1.J101606 as tb1_J101606"
        sql = sql & ",tb1.J101607 as tb1_J101607"
        sql = sql & ",tb1.J101608 as tb1_J101608"
        sql = sql & ",tb1.J101609 as tb1_J101609"
        sql = sql & ",tb1.J101701 as tb1_J101701"
        sql = sql & ",tb1.J101702 as tb1_J101702"
        sql = sql & ",tb1.J101703 as tb1_J101703"
        sql = sql & ",tb1.J101704 as tb1_J101704"
        sql = sql & ",tb1.J101705 as tb1_J101705"
        sql = sql & ",tb1.J101706 as tb1_J101706"
        sql = sql & ",tb1.J101707 as tb1_J101707"
        sql = sql & ",tb1.J101708 as tb1_J101708"
        sql = sql & ",tb1.J101709 as tb1_J101709"
        sql = sql & ",tb1.J101801 as tb1_J101801"
        sql = sql & ",tb1.J101802 as tb1_J101802"
        sql = sql & ",tb1.J101803 as tb1_J101803"
        sql = sql & ",tb1.J101804 as tb1_J101804"
        sql = sql & ",tb1.J101805 as tb1_J101805"
        sql = sql & ",tb1.J101806 as tb1_J101806"
        sql = sql & ",tb1.J101807 as tb1_J101807"
        sql = sql & ",tb1.J101808 as tb1_J101808"
        sql = sql & ",tb1.J101809 as tb1_J101809"
        ' Group 0 sits between groups 8 and 9 in the list. All four blocks place it there.
        sql = sql & ",tb1.J101001 as tb1_J101001"
        sql = sql & ",tb1.J101002 as tb1_J101002"
        sql = sql & ",tb1.J101003 as tb1_J101003"
        sql = sql & ",tb1.J101004 as tb1_J101004"
        sql = sql & ",tb1.J101005 as tb1_J101005"
        sql = sql & ",tb1.J101006 as tb1_J101006"
        sql = sql & ",tb1.J101007 as tb1_J101007"
        sql = sql & ",tb1.J101008 as tb1_J101008"
        sql = sql & ",tb1.J101009 as tb1_J101009"
        sql = sql & ",tb1.J101901 as tb1_J101901"
        sql = sql & ",tb1.J101902 as tb1_J101902"
        sql = sql & ",tb1.J101903 as tb1_J101903"
        sql = sql & ",tb1.J101904 as tb1_J101904"
        sql = sql & ",tb1.J101905 as tb1_J101905"
        sql = sql & ",tb1.J101906 as tb1_J101906"
        sql = sql & ",tb1.J101907 as tb1_J101907"
        sql = sql & ",tb1.J101908 as tb1_J101908"
        ' J101909 closes the tb1 block. The next item switches to tb2 and also begins with a
        ' comma.
        sql = sql & ",tb1.J101909 as tb1_J101909"
        '---------------------------------------------------------------------------------------
        '① 総括表(つづき)
        sql = sql & ",tb2.J201101 as tb2_J201101"
        ' tb2 repeats the tb1 layout with J2 in place of J1: ten groups of nine, 90 columns, with
        ' group 0 again between 8 and 9.
        sql = sql & ",tb2.J201102 as tb2_J201102"
        sql = sql & ",tb2.J201103 as tb2_J201103"
        sql = sql & ",tb2.J201104 as tb2_J201104"
        sql = sql & ",tb2.J201105 as tb2_J201105"
        sql = sql & ",tb2.J201106 as tb2_J201106"
        sql = sql & ",tb2.J201107 as tb2_J201107"
        sql = sql & ",tb2.J201108 as tb2_J201108"
        sql = sql & ",tb2.J201109 as tb2_J201109"
        sql = sql & ",tb2.J201201 as tb2_J201201"
        sql = sql & ",tb2.J201202 as tb2_J201202"
        sql = sql & ",tb2.J201203 as tb2_J201203"
        sql = sql & ",tb2.J201204 as tb2_J201204"
        sql = sql & ",tb2.J201205 as tb2_J201205"
        sql = sql & ",tb2.J201206 as tb2_J201206"
        sql = sql & ",tb2.J201207 as tb2_J201207"
        sql = sql & ",tb2.J201208 as tb2_J201208"
        sql = sql & ",tb2.J201209 as tb2_J201209"
        sql = sql & ",tb2.J201301 as tb2_J201301"
        sql = sql & ",tb2.J201302 as tb2_J201302"
        sql = sql & ",tb2.J201303 as tb2_J201303"
        sql = sql & ",tb2.J201304 as tb2_J201304"
        sql = sql & ",tb2.J201305 as tb2_J201305"
        sql = sql & ",tb2.J201306 as tb2_J201306"
        sql = sql & ",tb2.J201307 as tb2_J201307"
        sql = sql & ",tb2.J201308 as tb2_J201308"
        sql = sql & ",tb2.J201309 as tb2_J201309"
        sql = sql & ",tb2.J201401 as tb2_J201401"
        sql = sql & ",tb2.J201402 as tb2_J201402"
        sql = sql & ",tb2.J201403 as tb2_J201403"
        sql = sql & ",tb2.J201404 as tb2_J201404"
        sql = sql & ",tb2.J201405 as tb2_J201405"
        sql = sql & ",tb2.J201406 as tb2_J201406"
        sql = sql & ",tb2.J201407 as tb2_J201407"
        sql = sql & ",tb2.J201408 as tb2_J201408"
        sql = sql & ",tb2.J201409 as tb2_J201409"
        sql = sql & ",tb2.J201501 as tb2_J201501"
        sql = sql & ",tb2.J201502 as tb2_J201502"
        sql = sql & ",tb2.J201503 as tb2_J201503"
        sql = sql & ",tb2.J201504 as tb2_J201504"
        sql = sql & ",tb2.J201505 as tb2_J201505"
        sql = sql & ",tb2.J201506 as tb2_J201506"
        sql = sql & ",tb2.J201507 as tb2_J201507"
        sql = sql & ",tb2.J201508 as tb2_J201508"
        sql = sql & ",tb2.J201509 as tb2_J201509"
        sql = sql & ",tb2.J201601 as tb2_J201601"
        sql = sql & ",tb2.J201602 as tb2_J201602"
        sql = sql & ",tb2.J201603 as tb2_J201603"
        sql = sql & ",tb2.J201604 as tb2_J201604"
        sql = sql & ",tb2.J201605 as tb2_J201605"
        sql = sql & ",tb2.J201606 as tb2_J201606"
        sql = sql & ",tb2.J201607 as tb2_J201607"
        sql = sql & ",tb2.J201608 as tb2_J201608"
        sql = sql & ",tb2.J201609 as tb2_J201609"
        sql = sql & ",tb2.J201701 as tb2_J201701"
        sql = sql & ",tb2.J201702 as tb2_J201702"
        sql = sql & ",tb2.J201703 as tb2_J201703"
        sql = sql & ",tb2.J201704 as tb2_J201704"
        sql = sql & ",tb2.J201705 as tb2_J201705"
        sql = sql & ",tb2.J201706 as tb2_J201706"
        sql = sql & ",tb2.J201707 as tb2_J201707"
        sql = sql & ",tb2.J201708 as tb2_J201708"
        sql = sql & ",tb2.J201709 as tb2_J201709"
        sql = sql & ",tb2.J201801 as tb2_J201801"
        sql = sql & ",tb2.J201802 as tb2_J201802"
        sql = sql & ",tb2.J201803 as tb2_J201803"
        sql = sql & ",tb2.J201804 as tb2_J201804"
        sql = sql & ",tb2.J201805 as tb2_J201805"
        sql = sql & ",tb2.J201806 as tb2_J201806"
        sql = sql & ",tb2.J201807 as tb2_J201807"
        sql = sql & ",tb2.J201808 as tb2_J201808"
        sql = sql & ",tb2.J201809 as tb2_J201809"
        sql = sql & ",tb2.J201001 as tb2_J201001"
        sql = sql & ",tb2.J201002 as tb2_J201002"
        sql = sql & ",tb2.J201003 as tb2_J201003"
        sql = sql & ",tb2.J201004 as tb2_J201004"
        sql = sql & ",tb2.J201005 as tb2_J201005"
        sql = sql & ",tb2.J201006 as tb2_J201006"
        sql = sql & ",tb2.J201007 as tb2_J201007"
        sql = sql & ",tb2.J201008 as tb2_J201008"
        sql = sql & ",tb2.J201009 as tb2_J201009"
        sql = sql & ",tb2.J201901 as tb2_J201901"
        sql = sql & ",tb2.J201902 as tb2_J201902"
        sql = sql & ",tb2.J201903 as tb2_J201903"
        sql = sql & ",tb2.J201904 as tb2_J201904"
        sql = sql & ",tb2.J201905 as tb2_J201905"
        sql = sql & ",tb2.J201906 as tb2_J201906"
        sql = sql & ",tb2.J201907 as tb2_J201907"
        sql = sql & ",tb2.J201908 as tb2_J201908"
        sql = sql & ",tb2.J201909 as tb2_J201909"
        '---------------------------------------------------------------------------------------
        '② 再掲
        sql = sql & ",tb3.J301101 as tb3_J301101"
        ' tb3 has no group 6: after the J3015xx run the list goes straight to J3017xx. This gives
        ' 81 columns (nine groups of nine), against 90 for tb1 and tb2.
        sql = sql & ",tb3.J301102 as tb3_J301102"
        sql = sql & ",tb3.J301103 as tb3_J301103"
        sql = sql & ",tb3.J301104 as tb3_J301104"
        sql = sql & ",tb3.J301105 as tb3_J301105"
        sql = sql & ",tb3.J301106 as tb3_J301106"
        sql = sql & ",tb3.J301107 as tb3_J301107"
        sql = sql & ",tb3.J301108 as tb3_J301108"
        sql = sql & ",tb3.J301109 as tb3_J301109"
        sql = sql & ",tb3.J301201 as tb3_J301201"
        sql = sql & ",tb3.J301202 as tb3_J301202"
        sql = sql & ",tb3.J301203 as tb3_J301203"
        sql = sql & ",tb3.J301204 as tb3_J301204"
        sql = sql & ",tb3.J301205 as tb3_J301205"
        sql = sql & ",tb3.J301206 as tb3_J301206"
        sql = sql & ",tb3.J301207 as tb3_J301207"
        sql = sql & ",tb3.J301208 as tb3_J301208"
        sql = sql & ",tb3.J301209 as tb3_J301209"
        sql = sql & ",tb3.J301301 as tb3_J301301"
        sql = sql & ",tb3.J301302 as tb3_J301302"
        sql = sql & ",tb3.J301303 as tb3_J301303"
        sql = sql & ",tb3.J301304 as tb3_J301304"
        sql = sql & ",tb3.J301305 as tb3_J301305"
        sql = sql & ",tb3.J301306 as tb3_J301306"
        sql = sql & ",tb3.J301307 as tb3_J301307"
        sql = sql & ",tb3.J301308 as tb3_J301308"
        sql = sql & ",tb3.J301309 as tb3_J301309"
        sql = sql & ",tb3.J301401 as tb3_J301401"
        sql = sql & ",tb3.J301402 as tb3_J301402"
        sql = sql & ",tb3.J301403 as tb3_J301403"
        sql = sql & ",tb3.J301404 as tb3_J301404"
        sql = sql & ",tb3.J301405 as tb3_J301405"
        sql = sql & ",tb3.J301406 as tb3_J301406"
        sql = sql & ",tb3.J301407 as tb3_J301407"
        sql = sql & ",tb3.J301408 as tb3_J301408"
        sql = sql & ",tb3.J301409 as tb3_J301409"
        sql = sql & ",tb3.J301501 as tb3_J301501"
        sql = sql & ",tb3.J301502 as tb3_J301502"
        sql = sql & ",tb3.J301503 as tb3_J301503"
        sql = sql & ",tb3.J301504 as tb3_J301504"
        sql = sql & ",tb3.J301505 as tb3_J301505"
        sql = sql & ",tb3.J301506 as tb3_J301506"
        sql = sql & ",tb3.J301507 as tb3_J301507"
        sql = sql & ",tb3.J301508 as tb3_J301508"
        sql = sql & ",tb3.J301509 as tb3_J301509"
        ' This is the step from group 5 to group 7. No J3016xx alias exists in the result.
        sql = sql & ",tb3.J301701 as tb3_J301701"
        sql = sql & ",tb3.J301702 as tb3_J301702"
        sql = sql & ",tb3.J301703 as tb3_J301703"
        sql = sql & ",tb3.J301704 as tb3_J301704"
        sql = sql & ",tb3.J301705 as tb3_J301705"
        sql = sql & ",tb3.J301706 as tb3_J301706"
        sql = sql & ",tb3.J301707 as tb3_J301707"
        sql = sql & ",tb3.J301708 as tb3_J301708"
        sql = sql & ",tb3.J301709 as tb3_J301709"
        sql = sql & ",tb3.J301801 as tb3_J301801"
        sql = sql & ",tb3.J301802 as tb3_J301802"
        sql = sql & ",tb3.J301803 as tb3_J301803"
        sql = sql & ",tb3.J301804 as tb3_J301804"
        sql = sql & ",tb3.J301805 as tb3_J301805"
        sql = sql & ",tb3.J301806 as tb3_J301806"
        sql = sql & ",tb3.J301807 as tb3_J301807"
        sql = sql & ",tb3.J301808 as tb3_J301808"
        sql = sql & ",tb3.J301809 as tb3_J301809"
        sql = sql & ",tb3.J301001 as tb3_J301001"
        sql = sql & ",tb3.J301002 as tb3_J301002"
        sql = sql & ",tb3.J301003 as tb3_J301003"
        sql = sql & ",tb3.J301004 as tb3_J301004"
        sql = sql & ",tb3.J301005 as tb3_J301005"
        sql = sql & ",tb3.J301006 as tb3_J301006"
        sql = sql & ",tb3.J301007 as tb3_J301007"
        sql = sql & ",tb3.J301008 as tb3_J301008"
        sql = sql & ",tb3.J301009 as tb3_J301009"
        sql = sql & ",tb3.J301901 as tb3_J301901"
        sql = sql & ",tb3.J301902 as tb3_J301902"
        sql = sql & ",tb3.J301903 as tb3_J301903"
        sql = sql & ",tb3.J301904 as tb3_J301904"
        sql = sql & ",tb3.J301905 as tb3_J301905"
        sql = sql & ",tb3.J301906 as tb3_J301906"
        sql = sql & ",tb3.J301907 as tb3_J301907"
        sql = sql & ",tb3.J301908 as tb3_J301908"
        sql = sql & ",tb3.J301909 as tb3_J301909"
        '---------------------------------------------------------------------------------------
        '② 再掲(つづき)
        sql = sql & ",tb4.J401101 as tb4_J401101"
        ' tb4 follows the tb3 shape with the J4 prefix: groups 1 to 5, 7, 8, 0 and 9, 81 columns.
        sql = sql & ",tb4.J401102 as tb4_J401102"
        sql = sql & ",tb4.J401103 as tb4_J401103"
        sql = sql & ",tb4.J401104 as tb4_J401104"
        sql = sql & ",tb4.J401105 as tb4_J401105"
        sql = sql & ",tb4.J401106 as tb4_J401106"
        sql = sql & ",tb4.J401107 as tb4_J401107"
        sql = sql & ",tb4.J401108 as tb4_J401108"
        sql = sql & ",tb4.J401109 as tb4_J401109"
        sql = sql & ",tb4.J401201 as tb4_J401201"
        sql = sql & ",tb4.J401202 as tb4_J401202"
        sql = sql & ",tb4.J401203 as tb4_J401203"
        sql = sql & ",tb4.J401204 as tb4_J401204"
        sql = sql & ",tb4.J401205 as tb4_J401205"
        sql = sql & ",tb4.J401206 as tb4_J401206"
        sql = sql & ",tb4.J401207 as tb4_J401207"
        sql = sql & ",tb4.J401208 as tb4_J401208"
        sql = sql & ",tb4.J401209 as tb4_J401209"
        sql = sql & ",tb4.J401301 as tb4_J401301"
        sql = sql & ",tb4.J401302 as tb4_J401302"
        sql = sql & ",tb4.J401303 as tb4_J401303"
        sql = sql & ",tb4.J401304 as tb4_J401304"
        sql = sql & ",tb4.J401305 as tb4_J401305"
        sql = sql & ",tb4.J401306 as tb4_J401306"
        sql = sql & ",tb4.J401307 as tb4_J401307"
        sql = sql & ",tb4.J401308 as tb4_J401308"
        sql = sql & ",tb4.J401309 as tb4_J401309"
        sql = sql & ",tb4.J401401 as tb4_J401401"
        sql = sql & ",tb4.J401402 as tb4_J401402"
        sql = sql & ",tb4.J401403 as tb4_J401403"
        sql = sql & ",tb4.J401404 as tb4_J401404"
        sql = sql & ",tb4.J401405 as tb4_J401405"
        sql = sql & ",tb4.J401406 as tb4_J401406"
        sql = sql & ",tb4.J401407 as tb4_J401407"
        sql = sql & ",tb4.J401408 as tb4_J401408"
        sql = sql & ",tb4.J401409 as tb4_J401409"
        sql = sql & ",tb4.J401501 as tb4_J401501"
        sql = sql & ",tb4.J401502 as tb4_J401502"
        sql = sql & ",tb4.J401503 as tb4_J401503"
        sql = sql & ",tb4.J401504 as tb4_J401504"
        sql = sql & ",tb4.J401505 as tb4_J401505"
        sql = sql & ",tb4.J401506 as tb4_J401506"
        sql = sql & ",tb4.J401507 as tb4_J401507"
        sql = sql & ",tb4.J401508 as tb4_J401508"
        sql = sql & ",tb4.J401509 as tb4_J401509"
        ' As in tb3, group 6 is skipped here, so no J4016xx alias is returned.
        sql = sql & ",tb4.J401701 as tb4_J401701"
        sql = sql & ",tb4.J401702 as tb4_J401702"
        sql = sql & ",tb4.J401703 as tb4_J401703"
        sql = sql & ",tb4.J401704 as tb4_J401704"
        sql = sql & ",tb4.J401705 as tb4_J401705"
        sql = sql & ",tb4.J401706 as tb4_J401706"
        sql = sql & ",tb4.J401707 as tb4_J401707"
        sql = sql & ",tb4.J401708 as tb4_J401708"
        sql = sql & ",tb4.J401709 as tb4_J401709"
        sql = sql & ",tb4.J401801 as tb4_J401801"
        sql = sql & ",tb4.J401802 as tb4_J401802"
        sql = sql & ",tb4.J401803 as tb4_J401803"
        sql = sql & ",tb4.J401804 as tb4_J401804"
        sql = sql & ",tb4.J401805 as tb4_J401805"
        sql = sql & ",tb4.J401806 as tb4_J401806"
        sql = sql & ",tb4.J401807 as tb4_J401807"
        sql = sql & ",tb4.J401808 as tb4_J401808"
        sql = sql & ",tb4.J401809 as tb4_J401809"
        sql = sql & ",tb4.J401001 as tb4_J401001"
        sql = sql & ",tb4.J401002 as tb4_J401002"
        sql = sql & ",tb4.J401003 as tb4_J401003"
        sql = sql & ",tb4.J401004 as tb4_J401004"
        sql = sql & ",tb4.J401005 as tb4_J401005"
        sql = sql & ",tb4.J401006 as tb4_J401006"
        sql = sql & ",tb4.J401007 as tb4_J401007"
        sql = sql & ",tb4.J401008 as tb4_J401008"
        sql = sql & ",tb4.J401009 as tb4_J401009"
        sql = sql & ",tb4.J401901 as tb4_J401901"
        sql = sql & ",tb4.J401902 as tb4_J401902"
        sql = sql & ",tb4.J401903 as tb4_J401903"
        sql = sql & ",tb4.J401904 as tb4_J401904"
        sql = sql & ",tb4.J401905 as tb4_J401905"
        sql = sql & ",tb4.J401906 as tb4_J401906"
        sql = sql & ",tb4.J401907 as tb4_J401907"
        sql = sql & ",tb4.J401908 as tb4_J401908"
        ' J401909 is the last block column. After it come single values: the insurer name,
        ' JISY08KF742 figures, era labels and master data.
        sql = sql & ",tb4.J401909 as tb4_J401909"

        '---------------------------------------------------------------------------------------
        '保険者名 
        sql = sql & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        '---------------------------------------------------------------------------------------
        '事業年報より
        '被保険者（特例退職被保険者を除く。）及び被扶養者の医療給付費等
        sql = sql & ",(select J1501 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1501"
        ' Each JISY08KF742 subquery is matched on year, prefecture, insurer and KBN = gskbn1, so
        ' the annual-report figures come from the same sub-form code that picks the title below.
        ' Each subquery must find at most one row or the database raises an error. With no row the
        ' column is null and the insurer is still printed.
        sql = sql & ",(select J1502 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1502"
        ' J1507 is not selected, so this run covers 01 to 06, 08 and 09. Each value reaches the
        ' result as stored, null included. Nothing is summed or converted here.
        sql = sql & ",(select J1503 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1503"
        sql = sql & ",(select J1504 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1504"
        sql = sql & ",(select J1505 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1505"
        sql = sql & ",(select J1506 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1506"
        sql = sql & ",(select J1508 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1508"
        sql = sql & ",(select J1509 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1509"
        '被扶養者の医療給付費等
        sql = sql & ",(select J3501 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3501"
        ' The J35 run skips both 06 and 07, unlike J15, which skips only 07. Every subquery
        ' repeats the full four-part filter, so a change to the key must be made in each of these
        ' lines.
        sql = sql & ",(select J3502 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3502"
        sql = sql & ",(select J3503 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3503"
        sql = sql & ",(select J3504 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3504"
        sql = sql & ",(select J3505 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3505"
        sql = sql & ",(select J3508 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3508"
        sql = sql & ",(select J3509 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3509"

        '一部負担金等額（再掲）被保険者
        sql = sql & ",(select J2501 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2501"
        ' J25 follows the J15 pattern (01 to 06, 08, 09). The J45 run below follows the J35
        ' pattern (01 to 05, 08, 09).
        sql = sql & ",(select J2502 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2502"
        sql = sql & ",(select J2503 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2503"
        sql = sql & ",(select J2504 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2504"
        sql = sql & ",(select J2505 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2505"
        sql = sql & ",(select J2506 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2506"
        sql = sql & ",(select J2508 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2508"
        sql = sql & ",(select J2509 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2509"
        '一部負担金等額（再掲）被扶養者
        sql = sql & ",(select J4501 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4501"
        sql = sql & ",(select J4502 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4502"
        sql = sql & ",(select J4503 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4503"
        sql = sql & ",(select J4504 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4504"
        sql = sql & ",(select J4505 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4505"
        sql = sql & ",(select J4508 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4508"
        ' After J4509 comes the single J0151 subquery, for 31 JISY08KF742 subqueries in all. Each
        ' is correlated to tb1 and yields one value per output row.
        sql = sql & ",(select J4509 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4509"
        '入院日数
        sql = sql & ",(select J0151 from JISY08KF742 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J0151"

        '年度
        sql = sql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' These are era labels for the surrounding years: WarekiN is gﾈﾝﾄﾞ plus N years and
        ' Wareki0N is gﾈﾝﾄﾞ minus N, with spaces removed. DateAdd keeps month and day, so a gﾈﾝﾄﾞ
        ' of 2020-04-01 gives 2023-04-01 for Wareki3 and 2017-04-01 for Wareki03. A 29 February
        ' moves to the 28th in a non-leap year.
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' The negative offsets use the aliases Wareki01 to Wareki05; the leading zero marks years
        ' before gﾈﾝﾄﾞ. Wareki1 and Wareki01 are separate columns.
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        ' Each of the eleven labels is computed once in the application and inlined as a quoted
        ' literal. Every output row therefore carries the same eleven values, whatever its own
        ' NENDO.
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        '保険者・都道府県
        sql = sql & ", hm1.TNM as hm1_TNM"
        ' hm1 is a left join, so these columns are null when the insurer is missing from the
        ' master; the HNAME subquery above reads the same master.
        sql = sql & ", hm1.HNM as hm1_HNM"
        ' Two prefecture names are returned. hm1_TNM comes from the insurer master row. tm1_TNM
        ' comes from 都道府県ﾏｽﾀ matched by TCD alone, so it can be present even when hm1 found no
        ' insurer.
        sql = sql & ", tm1.TNM as tm1_TNM"
        ' The insurer code shown is oldhcd when it is above zero, otherwise hcd, as three digits
        ' with leading zeros; FM drops the sign space, so 7 prints as '007'. A null oldhcd fails
        ' the test and falls back to hcd.
        sql = sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        '状況Fは印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 
        sql = sql & ", jm1.印刷F as jm1_印刷F"
        ' jm1 is a grouped read of 状況F over every column it returns, which merges only exact
        ' duplicates. Two 状況F rows with the same year, prefecture and insurer and DIV 'J' that
        ' differ in 印刷F, ﾁｪｯｸ日付 or ﾁｪｯｸ時間 both survive, and that insurer prints twice. With no
        ' match, all three jm1 columns are null.
        sql = sql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the check time is formatted, as 24-hour HH:MI:SS text; the check date is passed as
        ' stored.
        sql = sql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1 is the era for gﾈﾝﾄﾞ, gm2 the era for gﾈﾝｹﾞﾂ and gm3 the era for special_stuki, as
        ' set by the joins below.
        sql = sql & ", gm1.GENGO as gm1_GENGO"
        ' No GENGO join refers to tb1, so each join condition is a constant and the same era row
        ' attaches to every insurer. If no GENGO range covers the date, the columns are null. If
        ' two ranges cover it, every insurer row is repeated.
        sql = sql & ", gm1.SDATE as gm1_SDATE"
        sql = sql & ", gm2.GENGO as gm2_GENGO"
        ' gm2 is matched on gﾈﾝｹﾞﾂ, while gm3 uses special_stuki, which is two or three months
        ' earlier. Near the start of an era the two can return different GENGO rows.
        sql = sql & ", gm2.SDATE as gm2_SDATE"
        sql = sql & ", gm3.GENGO as gm3_GENGO"
        sql = sql & ", gm3.SDATE as gm3_SDATE"

        ' The insurer number decides how far back the period month goes: 0, 999 and 1 to 299 step
        ' back three months from gﾈﾝｹﾞﾂ, any other number steps back two. And binds tighter than
        ' Or, so the test reads (1 to 299) Or 0 Or 999. Example: a gﾈﾝｹﾞﾂ of 2024-06-01 gives
        ' 2024-03-01 for insurer 150 and 2024-04-01 for insurer 300. IIf evaluates both DateAdd
        ' calls and returns Object, which is converted to Date here.
        Dim special_stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' special_stuki is written with the default Date-to-string conversion of the current
        ' culture, not in the yyyyMMdd form that the gm3 join below uses for the same date.
        sql = sql & ",'" & special_stuki & "' as stuki"

        ' gskbn1 picks the form title and the target-year caption. An unknown code still runs the
        ' query with both captions empty, and the KBN subqueries above use that same code.
        Select Case gskbn1
            ' Each caption is a fixed text literal per code. Nothing here derives the year in 対象年度
            ' from gﾈﾝﾄﾞ.
            Case "7411"
                sql = sql & ",'様式第７－４（その１－１）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（平成27年度以前分再掲）/未就学児分）' as 対象年度"
            ' Codes 7411 to 7419 map digit for digit to その１－１ to その１－９ in the title.
            Case "7412"
                sql = sql & ",'様式第７－４（その１－２）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（平成28年度分再掲）/未就学児分）' as 対象年度"
            Case "7413"
                sql = sql & ",'様式第７－４（その１－３）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（平成29年度分再掲）/未就学児分）' as 対象年度"
            Case "7414"
                sql = sql & ",'様式第７－４（その１－４）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（平成30年度分再掲）/未就学児分）' as 対象年度"
            Case "7415"
                sql = sql & ",'様式第７－４（その１－５）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和１年度分再掲）/未就学児分）' as 対象年度"
            Case "7416"
                sql = sql & ",'様式第７－４（その１－６）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和２年度分再掲）/未就学児分）' as 対象年度"
            Case "7417"
                sql = sql & ",'様式第７－４（その１－７）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和３年度分再掲）/未就学児分）' as 対象年度"
            Case "7418"
                sql = sql & ",'様式第７－４（その１－８）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和４年度分再掲）/未就学児分）' as 対象年度"
            Case "7419"
                sql = sql & ",'様式第７－４（その１－９）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和５年度分再掲）/未就学児分）' as 対象年度"
            ' The tenth sub-form code is "741A". Codes are compared as strings, and all ten are
            ' four characters long.
            Case "741A"
                sql = sql & ",'様式第７－４（その１－１０）附表' as 様式名"
                sql = sql & ",'（国保組合従来分（令和６年度分再掲）/未就学児分）' as 対象年度"
            ' Both aliases are still emitted here, so the result always has the 様式名 and 対象年度
            ' columns, whatever gskbn1 holds.
            Case Else
                sql = sql & ",'' as 様式名"
                sql = sql & ",'' as 対象年度"
        End Select

        ' tb1 is the driving table. The where clause and the sort key both use its columns, and
        ' every other source is matched on its NENDO, TCD or HCD.
        sql = sql & " from JISYFINP1 as tb1"
        ' These are inner joins, so an insurer is printed only if JISYFINP1 to JISYFINP4 all hold
        ' a row for the same NENDO, TCD and HCD. A row missing from any one of them drops that
        ' insurer from the output.
        sql = sql & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' If a JISYFINP table holds more than one row for a key, the inner join pairs them all.
        ' The insurer then comes out once per combination.
        sql = sql & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sql = sql & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        '保険者名
        sql = sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' This join is keyed on TCD alone, so every insurer row of the prefecture carries the same
        ' prefecture name.
        sql = sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '状況F(存在しない場合があるため)
        sql = sql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        '年号
        sql = sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' The era joins compare dates as eight-character text. A gﾈﾝｹﾞﾂ of 2024-06-01 becomes
        ' '20240601', and a GENGO row matches when SDATE is at most and EDATE at least that text.
        ' This works because yyyyMMdd text sorts in the same order as the dates.
        sql = sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' special_stuki must be computed before this line uses it. With the earlier example,
        ' insurer 150 and a gﾈﾝｹﾞﾂ of 2024-06-01, gm3 is matched against '20240301'.
        sql = sql & " left join GENGO as gm3 on gm3.SDATE <= '" & special_stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & special_stuki.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is joined here by its default string conversion, not in the yyyyMMdd form used in
        ' the era joins. NENDO only matches rows stored in that text form, so changing either
        ' format changes which rows are selected.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' TCD is compared as a number, without quotes.
        sql = sql & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows come out in insurer-number order.
        sql = sql & " order by tb1.hcd"
        ' The trailing semicolon ends the statement text passed to PrintExec.
        sql = sql & ";"

        ' Only the PrintExec call is inside Try. An exception raised while the string was being
        ' built above propagates unchanged, without the "J070411F印(...)" prefix.
        Try
            ' The report name is the same for every sub-form. Only the 様式名 and 対象年度 columns and
            ' the KBN filter differ between sub-forms.
            If PrintExec("J070411F印", sql) = True Then
                ' Any result from PrintExec other than True leaves PrintFlg False.
                PrintFlg = True
            End If

        Catch ex As Exception
            ' This rethrows with the report name and sub-form code in front of the message,
            ' keeping the original exception as the inner one.
            Throw New Exception("J070411F印(" & gskbn1 & ") " & ex.Message, ex)
        End Try

        ' False means PrintExec returned without reporting success. A failure inside it arrives as
        ' the wrapped exception instead of a return value.
        Return PrintFlg

    End Function

End Class
