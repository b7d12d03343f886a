' Builds a single SQL statement that reads one year's figures for every insurer in one prefecture
' from the four joined tables JISYFINP1 to JISYFINP4, then passes it to PrintExec under the report
' name J070311F印. Along with the figures it selects settings from JISY08KF732, names from the
' master tables, era rows from GENGO, fixed label strings and a computed reference month. The
' filters and labels come from the class members gskbn1, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so all of them must be set before the function is called. Success is reported
' through the Boolean result, and failures come back as a wrapped exception.
Option Explicit On

Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports TALBETRA.Utils.PrintUtil
Imports TALBETRA.ClsFns.c_Const.GAMEN_MODE

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '--------------------------------------------------------------------
    '　機能：J070311F印刷処理
    '　引数：なし
    '　戻値：True-正常終了、False-エラー終了
    '　備考：
    '--------------------------------------------------------------------
    Function J070311F印_Print() As Boolean

        ' The result starts as False, so it only turns True when PrintExec reports success; a
        ' False from PrintExec leaves it False.
        J070311F印_Print = False


        ' The whole statement is built by appending fragments in order: every select item after
        ' the first needs its leading comma, and all select items must be appended before the from
        ' clause further down.
        Dim strSQL As String

        '印刷対象データを取得
        strSQL = ""

        ' The first select item has no leading comma; every item appended after it starts with
        ' one.
        strSQL = "select "
        ''※非表示の項目（項番18、20～23号、↓の枠内は必要な金額）
        strSQL = strSQL & " tb1.TCD as tb1_TCD"
        ' TCD, HCD and NENDO are the keys that the joins, the correlated subqueries and the where
        ' and order by clauses all match on.
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' NENDO is selected from tb1 only; the inner joins below force tb2 to tb4 to carry the
        ' same value.
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"

        ' The digits after J give the 項 number, then 01, then the 号 number (0 for 10号), then a
        ' field number from 01 to 09. J101101 is 1項1号 field 1, and J101001 is 1項10号 field 1.
        strSQL = strSQL & ",tb1.J101101 as tb1_J101101" '1項1号
        strSQL = strSQL & ",tb1.J101102 as tb1_J101102"
        strSQL = strSQL & ",tb1.J101103 as tb1_J101103"
        strSQL = strSQL & ",tb1.J101104 as tb1_J101104"
        strSQL = strSQL & ",tb1.J101105 as tb1_J101105"
        strSQL = strSQL & ",tb1.J101106 as tb1_J101106"
        strSQL = strSQL & ",tb1.J101107 as tb1_J101107"
        strSQL = strSQL & ",tb1.J101108 as tb1_J101108"
        strSQL = strSQL & ",tb1.J101109 as tb1_J101109"

        ' Each 号 group contributes nine fields numbered 01 to 09. The tbN_ prefix on every alias
        ' marks the source table in the result columns.
        strSQL = strSQL & ",tb1.J101201 as tb1_J101201" '1項2号
        strSQL = strSQL & ",tb1.J101202 as tb1_J101202"
        strSQL = strSQL & ",tb1.J101203 as tb1_J101203"
        strSQL = strSQL & ",tb1.J101204 as tb1_J101204"
        strSQL = strSQL & ",tb1.J101205 as tb1_J101205"
        strSQL = strSQL & ",tb1.J101206 as tb1_J101206"
        strSQL = strSQL & ",tb1.J101207 as tb1_J101207"
        strSQL = strSQL & ",tb1.J101208 as tb1_J101208"
        strSQL = strSQL & ",tb1.J101209 as tb1_J101209"

        strSQL = strSQL & ",tb1.J101301 as tb1_J101301" '1項3号
        strSQL = strSQL & ",tb1.J101302 as tb1_J101302"
        strSQL = strSQL & ",tb1.J101303 as tb1_J101303"
        strSQL = strSQL & ",tb1.J101304 as tb1_J101304"
        strSQL = strSQL & ",tb1.J101305 as tb1_J101305"
        strSQL = strSQL & ",tb1.J101306 as tb1_J101306"
        strSQL = strSQL & ",tb1.J101307 as tb1_J101307"
        strSQL = strSQL & ",tb1.J101308 as tb1_J101308"
        strSQL = strSQL & ",tb1.J101309 as tb1_J101309"

        strSQL = strSQL & ",tb1.J101401 as tb1_J101401" '1項4号
        strSQL = strSQL & ",tb1.J101402 as tb1_J101402"
        strSQL = strSQL & ",tb1.J101403 as tb1_J101403"
        strSQL = strSQL & ",tb1.J101404 as tb1_J101404"
        strSQL = strSQL & ",tb1.J101405 as tb1_J101405"
        strSQL = strSQL & ",tb1.J101406 as tb1_J101406"
        strSQL = strSQL & ",tb1.J101407 as tb1_J101407"
        strSQL = strSQL & ",tb1.J101408 as tb1_J101408"
        strSQL = strSQL & ",tb1.J101409 as tb1_J101409"

        strSQL = strSQL & ",tb1.J101501 as tb1_J101501" '1項5号
        strSQL = strSQL & ",tb1.J101502 as tb1_J101502"
        strSQL = strSQL & ",tb1.J101503 as tb1_J101503"
        strSQL = strSQL & ",tb1.J101504 as tb1_J101504"
        strSQL = strSQL & ",tb1.J101505 as tb1_J101505"
        strSQL = strSQL & ",tb1.J101506 as tb1_J101506"
        strSQL = strSQL & ",tb1.J101507 as tb1_J101507"
        strSQL = strSQL & ",tb1.J101508 as tb1_J101508"
        strSQL = strSQL & ",tb1.J101509 as tb1_J101509"

        strSQL = strSQL & ",tb1.J101601 as tb1_J101601" '1項6号
        strSQL = strSQL & ",tb1.J101602 as tb1_J101602"
        strSQL = strSQL & ",tb1.J101603 as tb1_J101603"
        strSQL = strSQL & ",tb1.J101604 as tb1_J101604"
        strSQL = strSQL & ",tb1.J101605 as tb1_J101605"
        strSQL = strSQL & ",tb1.J101606 as tb1_J101606"
        strSQL = strSQL & ",tb1.J101607 as tb1_J101607"
        strSQL = strSQL & ",tb1.J101608 as tb1_J101608"
        strSQL = strSQL & ",tb1.J101609 as tb1_J101609"

        strSQL = strSQL & ",tb1.J101701 as tb1_J101701" '1項7号
        strSQL = strSQL & ",tb1.J101702 as tb1_J101702"
        strSQL = strSQL & ",tb1.J101703 as tb1_J101703"
        strSQL = strSQL & ",tb1.J101704 as tb1_J101704"
        strSQL = strSQL & ",tb1.J101705 as tb1_J101705"
        strSQL = strSQL & ",tb1.J101706 as tb1_J101706"
        strSQL = strSQL & ",tb1.J101707 as tb1_J101707"
        strSQL = strSQL & ",tb1.J101708 as tb1_J101708"
        strSQL = strSQL & ",tb1.J101709 as tb1_J101709"

        strSQL = strSQL & ",tb1.J101801 as tb1_J101801" '1項8号
        strSQL = strSQL & ",tb1.J101802 as tb1_J101802"
        strSQL = strSQL & ",tb1.J101803 as tb1_J101803"
        strSQL = strSQL & ",tb1.J101804 as tb1_J101804"
        strSQL = strSQL & ",tb1.J101805 as tb1_J101805"
        strSQL = strSQL & ",tb1.J101806 as tb1_J101806"
        strSQL = strSQL & ",tb1.J101807 as tb1_J101807"
        strSQL = strSQL & ",tb1.J101808 as tb1_J101808"
        strSQL = strSQL & ",tb1.J101809 as tb1_J101809"


        ' For 10号 the 号 digit is written as 0, so these columns sort as J1010xx even though they
        ' stand for the tenth group.
        strSQL = strSQL & ",tb1.J101001 as tb1_J101001" '1項10号
        strSQL = strSQL & ",tb1.J101002 as tb1_J101002"
        strSQL = strSQL & ",tb1.J101003 as tb1_J101003"
        strSQL = strSQL & ",tb1.J101004 as tb1_J101004"
        strSQL = strSQL & ",tb1.J101005 as tb1_J101005"
        strSQL = strSQL & ",tb1.J101006 as tb1_J101006"
        strSQL = strSQL & ",tb1.J101007 as tb1_J101007"
        strSQL = strSQL & ",tb1.J101008 as tb1_J101008"
        strSQL = strSQL & ",tb1.J101009 as tb1_J101009"

        ' ADD START 2014/03/10
        strSQL = strSQL & ",tb1.J101901 as tb1_J101901" '1項9号
        ' The 9号 group is appended after the 10号 group, so in the result it comes last among the
        ' tb1 columns.
        strSQL = strSQL & ",tb1.J101902 as tb1_J101902"
        strSQL = strSQL & ",tb1.J101903 as tb1_J101903"
        strSQL = strSQL & ",tb1.J101904 as tb1_J101904"
        strSQL = strSQL & ",tb1.J101905 as tb1_J101905"
        strSQL = strSQL & ",tb1.J101906 as tb1_J101906"
        strSQL = strSQL & ",tb1.J101907 as tb1_J101907"
        strSQL = strSQL & ",tb1.J101908 as tb1_J101908"
        strSQL = strSQL & ",tb1.J101909 as tb1_J101909"
        ' ADD END

        strSQL = strSQL & ",tb2.J201101 as tb2_J201101" '2項1号
        ' tb2 follows the same naming pattern as tb1, with 2 as the 項 digit (J201101 is 2項1号 field
        ' 1).
        strSQL = strSQL & ",tb2.J201102 as tb2_J201102"
        strSQL = strSQL & ",tb2.J201103 as tb2_J201103"
        strSQL = strSQL & ",tb2.J201104 as tb2_J201104"
        strSQL = strSQL & ",tb2.J201105 as tb2_J201105"
        strSQL = strSQL & ",tb2.J201106 as tb2_J201106"
        strSQL = strSQL & ",tb2.J201107 as tb2_J201107"
        strSQL = strSQL & ",tb2.J201108 as tb2_J201108"
        strSQL = strSQL & ",tb2.J201109 as tb2_J201109"


        ' Each tb2 group again holds nine consecutive fields, 01 to 09.
        strSQL = strSQL & ",tb2.J201201 as tb2_J201201" '2項2号
        strSQL = strSQL & ",tb2.J201202 as tb2_J201202"
        strSQL = strSQL & ",tb2.J201203 as tb2_J201203"
        strSQL = strSQL & ",tb2.J201204 as tb2_J201204"
        strSQL = strSQL & ",tb2.J201205 as tb2_J201205"
        strSQL = strSQL & ",tb2.J201206 as tb2_J201206"
        strSQL = strSQL & ",tb2.J201207 as tb2_J201207"
        strSQL = strSQL & ",tb2.J201208 as tb2_J201208"
        strSQL = strSQL & ",tb2.J201209 as tb2_J201209"

        strSQL = strSQL & ",tb2.J201301 as tb2_J201301" '2項3号
        strSQL = strSQL & ",tb2.J201302 as tb2_J201302"
        strSQL = strSQL & ",tb2.J201303 as tb2_J201303"
        strSQL = strSQL & ",tb2.J201304 as tb2_J201304"
        strSQL = strSQL & ",tb2.J201305 as tb2_J201305"
        strSQL = strSQL & ",tb2.J201306 as tb2_J201306"
        strSQL = strSQL & ",tb2.J201307 as tb2_J201307"
        strSQL = strSQL & ",tb2.J201308 as tb2_J201308"
        strSQL = strSQL & ",tb2.J201309 as tb2_J201309"

        strSQL = strSQL & ",tb2.J201401 as tb2_J201401" '2項4号
        strSQL = strSQL & ",tb2.J201402 as tb2_J201402"
        strSQL = strSQL & ",tb2.J201403 as tb2_J201403"
        strSQL = strSQL & ",tb2.J201404 as tb2_J201404"
        strSQL = strSQL & ",tb2.J201405 as tb2_J201405"
        strSQL = strSQL & ",tb2.J201406 as tb2_J201406"
        strSQL = strSQL & ",tb2.J201407 as tb2_J201407"
        strSQL = strSQL & ",tb2.J201408 as tb2_J201408"
        strSQL = strSQL & ",tb2.J201409 as tb2_J201409"

        strSQL = strSQL & ",tb2.J201501 as tb2_J201501" '2項5号
        strSQL = strSQL & ",tb2.J201502 as tb2_J201502"
        strSQL = strSQL & ",tb2.J201503 as tb2_J201503"
        strSQL = strSQL & ",tb2.J201504 as tb2_J201504"
        strSQL = strSQL & ",tb2.J201505 as tb2_J201505"
        strSQL = strSQL & ",tb2.J201506 as tb2_J201506"
        strSQL = strSQL & ",tb2.J201507 as tb2_J201507"
        strSQL = strSQL & ",tb2.J201508 as tb2_J201508"
        strSQL = strSQL & ",tb2.J201509 as tb2_J201509"

        strSQL = strSQL & ",tb2.J201601 as tb2_J201601" '2項6号
        strSQL = strSQL & ",tb2.J201602 as tb2_J201602"
        strSQL = strSQL & ",tb2.J201603 as tb2_J201603"
        strSQL = strSQL & ",tb2.J201604 as tb2_J201604"
        strSQL = strSQL & ",tb2.J201605 as tb2_J201605"
        strSQL = strSQL & ",tb2.J201606 as tb2_J201606"
        strSQL = strSQL & ",tb2.J201607 as tb2_J201607"
        strSQL = strSQL & ",tb2.J201608 as tb2_J201608"
        strSQL = strSQL & ",tb2.J201609 as tb2_J201609"

        strSQL = strSQL & ",tb2.J201701 as tb2_J201701" '2項7号
        strSQL = strSQL & ",tb2.J201702 as tb2_J201702"
        strSQL = strSQL & ",tb2.J201703 as tb2_J201703"
        strSQL = strSQL & ",tb2.J201704 as tb2_J201704"
        strSQL = strSQL & ",tb2.J201705 as tb2_J201705"
        strSQL = strSQL & ",tb2.J201706 as tb2_J201706"
        strSQL = strSQL & ",tb2.J201707 as tb2_J201707"
        strSQL = strSQL & ",tb2.J201708 as tb2_J201708"
        strSQL = strSQL & ",tb2.J201709 as tb2_J201709"

        strSQL = strSQL & ",tb2.J201801 as tb2_J201801" '2項8号
        strSQL = strSQL & ",tb2.J201802 as tb2_J201802"
        strSQL = strSQL & ",tb2.J201803 as tb2_J201803"
        strSQL = strSQL & ",tb2.J201804 as tb2_J201804"
        strSQL = strSQL & ",tb2.J201805 as tb2_J201805"
        strSQL = strSQL & ",tb2.J201806 as tb2_J201806"
        strSQL = strSQL & ",tb2.J201807 as tb2_J201807"
        strSQL = strSQL & ",tb2.J201808 as tb2_J201808"
        strSQL = strSQL & ",tb2.J201809 as tb2_J201809"

        ' 2項10号 uses the same 0 digit for the 号 position as 1項10号.
        strSQL = strSQL & ",tb2.J201001 as tb2_J201001" '2項10号
        strSQL = strSQL & ",tb2.J201002 as tb2_J201002"
        strSQL = strSQL & ",tb2.J201003 as tb2_J201003"
        strSQL = strSQL & ",tb2.J201004 as tb2_J201004"
        strSQL = strSQL & ",tb2.J201005 as tb2_J201005"
        strSQL = strSQL & ",tb2.J201006 as tb2_J201006"
        strSQL = strSQL & ",tb2.J201007 as tb2_J201007"
        strSQL = strSQL & ",tb2.J201008 as tb2_J201008"
        strSQL = strSQL & ",tb2.J201009 as tb2_J201009"

        ' ADD START 2014/03/10
        strSQL = strSQL & ",tb2.J201901 as tb2_J201901" '2項9号
        ' As in tb1, the 9号 group for tb2 follows the 10号 group.
        strSQL = strSQL & ",tb2.J201902 as tb2_J201902"
        strSQL = strSQL & ",tb2.J201903 as tb2_J201903"
        strSQL = strSQL & ",tb2.J201904 as tb2_J201904"
        strSQL = strSQL & ",tb2.J201905 as tb2_J201905"
        strSQL = strSQL & ",tb2.J201906 as tb2_J201906"
        strSQL = strSQL & ",tb2.J201907 as tb2_J201907"
        strSQL = strSQL & ",tb2.J201908 as tb2_J201908"
        strSQL = strSQL & ",tb2.J201909 as tb2_J201909"
        ' ADD END 

        strSQL = strSQL & ",tb3.J301101 as tb3_J301101" '3項1号
        ' tb3 uses the same pattern with 3 as the 項 digit. Unlike tb1 and tb2, it has no 6号 group
        ' in this select list.
        strSQL = strSQL & ",tb3.J301102 as tb3_J301102"
        strSQL = strSQL & ",tb3.J301103 as tb3_J301103"
        strSQL = strSQL & ",tb3.J301104 as tb3_J301104"
        strSQL = strSQL & ",tb3.J301105 as tb3_J301105"
        strSQL = strSQL & ",tb3.J301106 as tb3_J301106"
        strSQL = strSQL & ",tb3.J301107 as tb3_J301107"
        strSQL = strSQL & ",tb3.J301108 as tb3_J301108"
        strSQL = strSQL & ",tb3.J301109 as tb3_J301109"

        strSQL = strSQL & ",tb3.J301201 as tb3_J301201" '3項2号
        strSQL = strSQL & ",tb3.J301202 as tb3_J301202"
        strSQL = strSQL & ",tb3.J301203 as tb3_J301203"
        strSQL = strSQL & ",tb3.J301204 as tb3_J301204"
        strSQL = strSQL & ",tb3.J301205 as tb3_J301205"
        strSQL = strSQL & ",tb3.J301206 as tb3_J301206"
        strSQL = strSQL & ",tb3.J301207 as tb3_J301207"
        strSQL = strSQL & ",tb3.J301208 as tb3_J301208"
        strSQL = strSQL & ",tb3.J301209 as tb3_J301209"

        strSQL = strSQL & ",tb3.J301301 as tb3_J301301" '3項3号
        strSQL = strSQL & ",tb3.J301302 as tb3_J301302"
        strSQL = strSQL & ",tb3.J301303 as tb3_J301303"
        strSQL = strSQL & ",tb3.J301304 as tb3_J301304"
        strSQL = strSQL & ",tb3.J301305 as tb3_J301305"
        strSQL = strSQL & ",tb3.J301306 as tb3_J301306"
        strSQL = strSQL & ",tb3.J301307 as tb3_J301307"
        strSQL = strSQL & ",tb3.J301308 as tb3_J301308"
        strSQL = strSQL & ",tb3.J301309 as tb3_J301309"

        strSQL = strSQL & ",tb3.J301401 as tb3_J301401" '3項4号
        strSQL = strSQL & ",tb3.J301402 as tb3_J301402"
        strSQL = strSQL & ",tb3.J301403 as tb3_J301403"
        strSQL = strSQL & ",tb3.J301404 as tb3_J301404"
        strSQL = strSQL & ",tb3.J301405 as tb3_J301405"
        strSQL = strSQL & ",tb3.J301406 as tb3_J301406"
        strSQL = strSQL & ",tb3.J301407 as tb3_J301407"
        strSQL = strSQL & ",tb3.J301408 as tb3_J301408"
        strSQL = strSQL & ",tb3.J301409 as tb3_J301409"

        strSQL = strSQL & ",tb3.J301501 as tb3_J301501" '3項5号
        strSQL = strSQL & ",tb3.J301502 as tb3_J301502"
        strSQL = strSQL & ",tb3.J301503 as tb3_J301503"
        strSQL = strSQL & ",tb3.J301504 as tb3_J301504"
        strSQL = strSQL & ",tb3.J301505 as tb3_J301505"
        strSQL = strSQL & ",tb3.J301506 as tb3_J301506"
        strSQL = strSQL & ",tb3.J301507 as tb3_J301507"
        strSQL = strSQL & ",tb3.J301508 as tb3_J301508"
        strSQL = strSQL & ",tb3.J301509 as tb3_J301509"

        ' The tb3 groups go from 5号 straight to 7号; no J3016xx columns are read.
        strSQL = strSQL & ",tb3.J301701 as tb3_J301701" '3項7号
        strSQL = strSQL & ",tb3.J301702 as tb3_J301702"
        strSQL = strSQL & ",tb3.J301703 as tb3_J301703"
        strSQL = strSQL & ",tb3.J301704 as tb3_J301704"
        strSQL = strSQL & ",tb3.J301705 as tb3_J301705"
        strSQL = strSQL & ",tb3.J301706 as tb3_J301706"
        strSQL = strSQL & ",tb3.J301707 as tb3_J301707"
        strSQL = strSQL & ",tb3.J301708 as tb3_J301708"
        strSQL = strSQL & ",tb3.J301709 as tb3_J301709"

        strSQL = strSQL & ",tb3.J301801 as tb3_J301801" '3項8号
        strSQL = strSQL & ",tb3.J301802 as tb3_J301802"
        strSQL = strSQL & ",tb3.J301803 as tb3_J301803"
        strSQL = strSQL & ",tb3.J301804 as tb3_J301804"
        strSQL = strSQL & ",tb3.J301805 as tb3_J301805"
        strSQL = strSQL & ",tb3.J301806 as tb3_J301806"
        strSQL = strSQL & ",tb3.J301807 as tb3_J301807"
        strSQL = strSQL & ",tb3.J301808 as tb3_J301808"
        strSQL = strSQL & ",tb3.J301809 as tb3_J301809"

        ' 3項10号 columns follow the 8号 group, with 0 in the 号 position.
        strSQL = strSQL & ",tb3.J301001 as tb3_J301001" '3項10号
        strSQL = strSQL & ",tb3.J301002 as tb3_J301002"
        strSQL = strSQL & ",tb3.J301003 as tb3_J301003"
        strSQL = strSQL & ",tb3.J301004 as tb3_J301004"
        strSQL = strSQL & ",tb3.J301005 as tb3_J301005"
        strSQL = strSQL & ",tb3.J301006 as tb3_J301006"
        strSQL = strSQL & ",tb3.J301007 as tb3_J301007"
        strSQL = strSQL & ",tb3.J301008 as tb3_J301008"
        strSQL = strSQL & ",tb3.J301009 as tb3_J301009"

        ' ADD START 2014/03/10
        strSQL = strSQL & ",tb3.J301901 as tb3_J301901" '3項9号
        ' The tb3 9号 group comes after 10号, as in the other tables.
        strSQL = strSQL & ",tb3.J301902 as tb3_J301902"
        strSQL = strSQL & ",tb3.J301903 as tb3_J301903"
        strSQL = strSQL & ",tb3.J301904 as tb3_J301904"
        strSQL = strSQL & ",tb3.J301905 as tb3_J301905"
        strSQL = strSQL & ",tb3.J301906 as tb3_J301906"
        strSQL = strSQL & ",tb3.J301907 as tb3_J301907"
        strSQL = strSQL & ",tb3.J301908 as tb3_J301908"
        strSQL = strSQL & ",tb3.J301909 as tb3_J301909"
        ' ADD END

        strSQL = strSQL & ",tb4.J401101 as tb4_J401101" '4項1号
        ' tb4 uses the same pattern with 4 as the 項 digit and, like tb3, skips the 6号 group.
        strSQL = strSQL & ",tb4.J401102 as tb4_J401102"
        strSQL = strSQL & ",tb4.J401103 as tb4_J401103"
        strSQL = strSQL & ",tb4.J401104 as tb4_J401104"
        strSQL = strSQL & ",tb4.J401105 as tb4_J401105"
        strSQL = strSQL & ",tb4.J401106 as tb4_J401106"
        strSQL = strSQL & ",tb4.J401107 as tb4_J401107"
        strSQL = strSQL & ",tb4.J401108 as tb4_J401108"
        strSQL = strSQL & ",tb4.J401109 as tb4_J401109"

        strSQL = strSQL & ",tb4.J401201 as tb4_J401201" '4項2号
        strSQL = strSQL & ",tb4.J401202 as tb4_J401202"
        strSQL = strSQL & ",tb4.J401203 as tb4_J401203"
        strSQL = strSQL & ",tb4.J401204 as tb4_J401204"
        strSQL = strSQL & ",tb4.J401205 as tb4_J401205"
        strSQL = strSQL & ",tb4.J401206 as tb4_J401206"
        strSQL = strSQL & ",tb4.J401207 as tb4_J401207"
        strSQL = strSQL & ",tb4.J401208 as tb4_J401208"
        strSQL = strSQL & ",tb4.J401209 as tb4_J401209"

        strSQL = strSQL & ",tb4.J401301 as tb4_J401301" '4項3号
        strSQL = strSQL & ",tb4.J401302 as tb4_J401302"
        strSQL = strSQL & ",tb4.J401303 as tb4_J401303"
        strSQL = strSQL & ",tb4.J401304 as tb4_J401304"
        strSQL = strSQL & ",tb4.J401305 as tb4_J401305"
        strSQL = strSQL & ",tb4.J401306 as tb4_J401306"
        strSQL = strSQL & ",tb4.J401307 as tb4_J401307"
        strSQL = strSQL & ",tb4.J401308 as tb4_J401308"
        strSQL = strSQL & ",tb4.J401309 as tb4_J401309"

        strSQL = strSQL & ",tb4.J401401 as tb4_J401401" '4項4号
        strSQL = strSQL & ",tb4.J401402 as tb4_J401402"
        strSQL = strSQL & ",tb4.J401403 as tb4_J401403"
        strSQL = strSQL & ",tb4.J401404 as tb4_J401404"
        strSQL = strSQL & ",tb4.J401405 as tb4_J401405"
        strSQL = strSQL & ",tb4.J401406 as tb4_J401406"
        strSQL = strSQL & ",tb4.J401407 as tb4_J401407"
        strSQL = strSQL & ",tb4.J401408 as tb4_J401408"
        strSQL = strSQL & ",tb4.J401409 as tb4_J401409"

        strSQL = strSQL & ",tb4.J401501 as tb4_J401501" '4項5号
        strSQL = strSQL & ",tb4.J401502 as tb4_J401502"
        strSQL = strSQL & ",tb4.J401503 as tb4_J401503"
        strSQL = strSQL & ",tb4.J401504 as tb4_J401504"
        strSQL = strSQL & ",tb4.J401505 as tb4_J401505"
        strSQL = strSQL & ",tb4.J401506 as tb4_J401506"
        strSQL = strSQL & ",tb4.J401507 as tb4_J401507"
        strSQL = strSQL & ",tb4.J401508 as tb4_J401508"
        strSQL = strSQL & ",tb4.J401509 as tb4_J401509"

        ' The tb4 groups also jump from 5号 to 7号; no J4016xx columns are selected.
        strSQL = strSQL & ",tb4.J401701 as tb4_J401701" '4項7号
        strSQL = strSQL & ",tb4.J401702 as tb4_J401702"
        strSQL = strSQL & ",tb4.J401703 as tb4_J401703"
        strSQL = strSQL & ",tb4.J401704 as tb4_J401704"
        strSQL = strSQL & ",tb4.J401705 as tb4_J401705"
        strSQL = strSQL & ",tb4.J401706 as tb4_J401706"
        strSQL = strSQL & ",tb4.J401707 as tb4_J401707"
        strSQL = strSQL & ",tb4.J401708 as tb4_J401708"
        strSQL = strSQL & ",tb4.J401709 as tb4_J401709"

        strSQL = strSQL & ",tb4.J401801 as tb4_J401801" '4項8号
        strSQL = strSQL & ",tb4.J401802 as tb4_J401802"
        strSQL = strSQL & ",tb4.J401803 as tb4_J401803"
        strSQL = strSQL & ",tb4.J401804 as tb4_J401804"
        strSQL = strSQL & ",tb4.J401805 as tb4_J401805"
        strSQL = strSQL & ",tb4.J401806 as tb4_J401806"
        strSQL = strSQL & ",tb4.J401807 as tb4_J401807"
        strSQL = strSQL & ",tb4.J401808 as tb4_J401808"
        strSQL = strSQL & ",tb4.J401809 as tb4_J401809"

        ' 4項10号 columns use 0 in the 号 position, like the other tables.
        strSQL = strSQL & ",tb4.J401001 as tb4_J401001" '4項10号
        strSQL = strSQL & ",tb4.J401002 as tb4_J401002"
        strSQL = strSQL & ",tb4.J401003 as tb4_J401003"
        strSQL = strSQL & ",tb4.J401004 as tb4_J401004"
        strSQL = strSQL & ",tb4.J401005 as tb4_J401005"
        strSQL = strSQL & ",tb4.J401006 as tb4_J401006"
        strSQL = strSQL & ",tb4.J401007 as tb4_J401007"
        strSQL = strSQL & ",tb4.J401008 as tb4_J401008"
        strSQL = strSQL & ",tb4.J401009 as tb4_J401009"

        ' ADD START 2014/03/10
        strSQL = strSQL & ",tb4.J401901 as tb4_J401901" '4項9号
        ' The tb4 9号 group is the last block of figure columns; every select item after it is a
        ' lookup or a label.
        strSQL = strSQL & ",tb4.J401902 as tb4_J401902"
        strSQL = strSQL & ",tb4.J401903 as tb4_J401903"
        strSQL = strSQL & ",tb4.J401904 as tb4_J401904"
        strSQL = strSQL & ",tb4.J401905 as tb4_J401905"
        strSQL = strSQL & ",tb4.J401906 as tb4_J401906"
        strSQL = strSQL & ",tb4.J401907 as tb4_J401907"
        strSQL = strSQL & ",tb4.J401908 as tb4_J401908"
        strSQL = strSQL & ",tb4.J401909 as tb4_J401909"
        ' ADD END

        strSQL = strSQL & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        '強制記載項目(Javascript判定)(1項1号～1項6号、10号)
        strSQL = strSQL & ",(select J1501 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1501"
        ' Each JISY08KF732 value is its own correlated scalar subquery with the same filter: the
        ' row's NENDO, TCD and HCD plus KBN equal to gskbn1. If no settings row matches, the
        ' column is null. More than one matching row would make the scalar subquery fail. In this
        ' J15xx set, 07 is not selected.
        strSQL = strSQL & ",(select J1502 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1502"
        strSQL = strSQL & ",(select J1503 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1503"
        strSQL = strSQL & ",(select J1504 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1504"
        strSQL = strSQL & ",(select J1505 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1505"
        strSQL = strSQL & ",(select J1506 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1506"
        strSQL = strSQL & ",(select J1508 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1508"
        strSQL = strSQL & ",(select J1509 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J1509"
        ' The J35xx set selects 01 to 05, 08 and 09, so it omits both 06 and 07.
        strSQL = strSQL & ",(select J3501 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3501"
        strSQL = strSQL & ",(select J3502 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3502"
        strSQL = strSQL & ",(select J3503 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3503"
        strSQL = strSQL & ",(select J3504 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3504"
        strSQL = strSQL & ",(select J3505 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3505"
        strSQL = strSQL & ",(select J3508 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3508"
        strSQL = strSQL & ",(select J3509 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J3509"

        ' The J25xx set is appended after J35xx in the select list. Like J15xx, it selects 01 to
        ' 06, 08 and 09.
        strSQL = strSQL & ",(select J2501 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2501"
        strSQL = strSQL & ",(select J2502 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2502"
        strSQL = strSQL & ",(select J2503 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2503"
        strSQL = strSQL & ",(select J2504 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2504"
        strSQL = strSQL & ",(select J2505 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2505"
        strSQL = strSQL & ",(select J2506 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2506"
        strSQL = strSQL & ",(select J2508 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2508"
        strSQL = strSQL & ",(select J2509 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J2509"

        ' The J45xx set matches J35xx: 01 to 05, 08 and 09.
        strSQL = strSQL & ",(select J4501 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4501"
        strSQL = strSQL & ",(select J4502 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4502"
        strSQL = strSQL & ",(select J4503 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4503"
        strSQL = strSQL & ",(select J4504 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4504"
        strSQL = strSQL & ",(select J4505 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4505"
        strSQL = strSQL & ",(select J4508 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4508"
        strSQL = strSQL & ",(select J4509 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J4509"
        ' J0151 comes from the same settings row as the other J-prefixed subqueries above it.
        strSQL = strSQL & ",(select J0151 from JISY08KF732 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & gskbn1 & "') as J0151"
        ' The Wareki columns are literals computed once in .NET, with spaces stripped from the
        ' string returned by cm.GetWareki. Every result row therefore carries the same value, and
        ' the database does no date work for them.
        strSQL = strSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 use gﾈﾝﾄﾞ moved forward by one to five years through DateAdd with the
        ' "yyyy" interval.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' Wareki01 to Wareki05 mirror the forward columns, moving backward by one to five years.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        ' ADD START 2015/12/22
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        ' hm1_HNM comes from the same master and the same TCD and HCD keys as the HNAME subquery,
        ' but through the left join, so a missing master row gives null in both.
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' A positive oldhcd takes priority over hcd; either one is formatted as three zero-padded
        ' digits, so 12 becomes 012. A zero or null oldhcd fails the > 0 test and falls back to
        ' hcd.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The jm1 columns come from the 状況F left join below and are null when no status row
        ' matches.
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' ﾁｪｯｸ時間 is formatted to a 24-hour HH24:MI:SS string in the query instead of being
        ' returned as a raw time value.
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the GENGO rows whose date range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki,
        ' respectively.
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        ' stuki is three months before gﾈﾝｹﾞﾂ when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or from 1 to 299, and
        ' two months before it otherwise. And binds tighter than Or, so the range test is grouped
        ' first. For example, with gﾈﾝｹﾞﾂ in month 6, number 150 gives month 3 and number 300
        ' gives month 4. IIf evaluates both DateAdd calls, but neither has side effects.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 _
            Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
            Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 _
            , DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' stuki is turned into text by implicit Date-to-String conversion, so this literal follows
        ' the current culture's format. The gm3 join below formats the same value explicitly as
        ' yyyyMMdd.
        strSQL = strSQL & ",'" & stuki & "' as stuki"
        ' ADD END

        '↑項目が増えたらココも増やす
        Select Case gskbn1
            ' gskbn1 picks the form title and target-year label. The codes 7311 to 7319 and 731A
            ' each give one fixed pair of strings.
            Case "7311" : strSQL = strSQL & ",'様式第７－３（その１－１）附表' as 様式名" : strSQL = strSQL & ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7312" : strSQL = strSQL & ",'様式第７－３（その１－２）附表' as 様式名" : strSQL = strSQL & ",'（国保組合従来分（平成28年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7313" : strSQL = strSQL & ",'様式第７－３（その１－３）附表' as 様式名" : strSQL = strSQL & ",'（国保組合従来分（平成29年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7314" : strSQL = strSQL & ",'様式第７－３（その１－４）附表' as 様式名" : strSQL = strSQL & ",'（国保組合従来分（平成30年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7315" : strSQL = strSQL & ",'様式第７－３（その１－５）附表' as 様式名" : strSQL = strSQL & ",'（国保組合従来分（令和１年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7316" : strSQL = strSQL & ",'様式第７－３（その１－６）附表' as 様式名" : strSQL = strSQL & ",'（国保組合従来分（令和２年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7317" : strSQL = strSQL & ",'様式第７－３（その１－７）附表' as 様式名" : strSQL = strSQL & ",'（国保組合従来分（令和３年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7318" : strSQL = strSQL & ",'様式第７－３（その１－８）附表' as 様式名" : strSQL = strSQL & ",'（国保組合従来分（令和４年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7319" : strSQL = strSQL & ",'様式第７－３（その１－９）附表' as 様式名" : strSQL = strSQL & ",'（国保組合従来分（令和５年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "731A" : strSQL = strSQL & ",'様式第７－３（その１－１０）附表' as 様式名" : strSQL = strSQL & ",'（国保組合従来分（令和６年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            ' Any other code still produces both columns, as empty strings, so the result has the
            ' same column set whatever gskbn1 holds.
            Case Else
                strSQL = strSQL & ",'' as 様式名" : strSQL = strSQL & ",'' as 対象年度"
        End Select

        ' tb1 is the driving table; its NENDO, TCD and HCD feed every join and subquery.
        strSQL = strSQL & " from JISYFINP1 as tb1"
        ' The joins to tb2, tb3 and tb4 are inner joins, so an insurer is printed only if it has a
        ' row for the year in all four tables.
        strSQL = strSQL & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL = strSQL & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSQL = strSQL & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' ADD START 2015/12/22
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & " hm1.HCD = tb1.HCD"
        ' The prefecture master is matched on TCD alone, so every row in one prefecture gets the
        ' same tm1_TNM.
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The group by over every selected column makes jm1 a distinct list of status rows.
        ' DIV='J' sits in the ON clause, not in a where clause, so the join stays a left join. If
        ' one key has several distinct status rows, the tb1 row appears once for each of them.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The GENGO joins do not refer to tb1, so each one adds the same era row to every result
        ' row. The dates are compared as yyyyMMdd strings, which order the same way as the dates
        ' themselves. If no era range covers the date, the gm columns are null; if ranges overlap,
        ' rows are repeated.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' gm2 applies the same range test to gﾈﾝｹﾞﾂ.
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 applies the same range test to the derived stuki, so it can fall in a different era
        ' from gm2 when the month shift crosses an era boundary.
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' ADD END

        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' The where clause above limits the rows to the gﾈﾝﾄﾞ year and to the prefecture in
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Rows are then ordered by insurer code, and that order decides the print
        ' order.
        strSQL = strSQL & " order by tb1.hcd"

        ' The statement is closed with a semicolon before it is handed to PrintExec.
        strSQL = strSQL & ";"
        ' Only the PrintExec call is inside the Try; the string building above runs outside it.
        Try

            ' PrintExec receives the report name and the finished SQL. Its Boolean result alone
            ' decides the return value.
            If PrintExec("J070311F印", strSQL) = True Then
                ' True is set only on this path; a False from PrintExec leaves the False set at
                ' the top.
                J070311F印_Print = True
            End If
        Catch ex As Exception
            ' The exception is rethrown with the report name and gskbn1 prefixed to the message,
            ' and the original is kept as the inner exception, so callers see the failure and not
            ' a False result.
            Throw New Exception("J070311F印(" & gskbn1 & ") " & ex.Message, ex)
        End Try
    End Function

End Class
