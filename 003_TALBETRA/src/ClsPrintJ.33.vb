' Builds one SQL query and passes it to PrintExec under the report id J07033F印. For each insurer
' of the chosen prefecture and year, the query returns the progress columns of four tables joined
' on NENDO, TCD and HCD. Alongside them come amounts looked up from JISY08F32C, master names, a
' status row, era data and a title date. The query is built by appending fragments to one string
' in a fixed order: select list, then from and joins, then where and order by. It reads gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are not declared in this method and must be set
' before the call.
Imports System.Web.UI

Partial Public Class ClsPrintJ
    Inherits Page

    '---------------------------------------------------------------------------------------
    '   機能：ﾘｽＤﾌｧｲﾙを基準とする帳票印刷（本土帳票）
    '   戻値：True:印刷完了、False:印刷失敗
    '---------------------------------------------------------------------------------------
    Public Function J07033F印_Print() As Boolean

        ' Assigning to the function name sets the default result. Any way out of the function
        ' other than the Return True below yields False, including a False reply from PrintExec.
        J07033F印_Print = False
        Dim strSQL As String = ""

        ' Every later fragment starts with a comma or a space, so this opening keyword and the
        ' first column, which has no leading comma, must stay first. Moving an append out of order
        ' produces invalid SQL.
        strSQL = "select "
        ' ◇JISYFINP1（保険者基本情報）：所得申告変更進捗管理
        strSQL += " tb1.TCD as tb1_TCD" '	都道府県番号
        ' Each column gets an alias with its source prefix (tb1_, tb2_, hm1_, tm1_, jm1_, gm1_
        ' ...), so result names stay unique. hm1 and tm1 both have a TNM column, which hm1_TNM and
        ' tm1_TNM keep apart.
        strSQL += ",tb1.HCD as tb1_HCD" '	保険者番号
        ' NENDO, TCD and HCD together are the key that every inner join and every JISY08F32C
        ' subquery below matches on. Only tb1's copies of these three columns are selected.
        strSQL += ",tb1.NENDO as tb1_NENDO" '	年度内部処理用
        ' Progress columns are named J + table digit + 01 + group digit + step digit. J101203 is
        ' table 1, group 2 (labelled H4.12), step 3 (受領). Each group has steps 01 to 09.
        strSQL += ",tb1.J101101 as tb1_J101101" '	H4.11計画
        ' Steps run 計画, 点検, 受領, 現認, スキャ, データ化, 突合, 点検, 詳査. Steps 02 and 08 share the label 点検, so
        ' only the step number tells them apart.
        strSQL += ",tb1.J101102 as tb1_J101102" '	H4.11点検
        strSQL += ",tb1.J101103 as tb1_J101103" '	H4.11受領
        strSQL += ",tb1.J101104 as tb1_J101104" '	H4.11現認
        strSQL += ",tb1.J101105 as tb1_J101105" '	H4.11スキャ
        strSQL += ",tb1.J101106 as tb1_J101106" '	H4.11データ化
        strSQL += ",tb1.J101107 as tb1_J101107" '	H4.11突合
        strSQL += ",tb1.J101108 as tb1_J101108" '	H4.11点検
        strSQL += ",tb1.J101109 as tb1_J101109" '	H4.11詳査
        strSQL += ",tb1.J101201 as tb1_J101201" '	H4.12計画
        strSQL += ",tb1.J101202 as tb1_J101202" '	H4.12点検
        strSQL += ",tb1.J101203 as tb1_J101203" '	H4.12受領
        strSQL += ",tb1.J101204 as tb1_J101204" '	H4.12現認
        strSQL += ",tb1.J101205 as tb1_J101205" '	H4.12スキャ
        strSQL += ",tb1.J101206 as tb1_J101206" '	H4.12データ化
        strSQL += ",tb1.J101207 as tb1_J101207" '	H4.12突合
        strSQL += ",tb1.J101208 as tb1_J101208" '	H4.12点検
        strSQL += ",tb1.J101209 as tb1_J101209" '	H4.12詳査
        strSQL += ",tb1.J101301 as tb1_J101301" '	H5.01計画
        strSQL += ",tb1.J101302 as tb1_J101302" '	H5.01点検
        strSQL += ",tb1.J101303 as tb1_J101303" '	H5.01受領
        strSQL += ",tb1.J101304 as tb1_J101304" '	H5.01現認
        strSQL += ",tb1.J101305 as tb1_J101305" '	H5.01スキャ
        strSQL += ",tb1.J101306 as tb1_J101306" '	H5.01データ化
        strSQL += ",tb1.J101307 as tb1_J101307" '	H5.01突合
        strSQL += ",tb1.J101308 as tb1_J101308" '	H5.01点検
        strSQL += ",tb1.J101309 as tb1_J101309" '	H5.01詳査
        strSQL += ",tb1.J101401 as tb1_J101401" '	H5.02計画
        strSQL += ",tb1.J101402 as tb1_J101402" '	H5.02点検
        strSQL += ",tb1.J101403 as tb1_J101403" '	H5.02受領
        strSQL += ",tb1.J101404 as tb1_J101404" '	H5.02現認
        strSQL += ",tb1.J101405 as tb1_J101405" '	H5.02スキャ
        strSQL += ",tb1.J101406 as tb1_J101406" '	H5.02データ化
        strSQL += ",tb1.J101407 as tb1_J101407" '	H5.02突合
        strSQL += ",tb1.J101408 as tb1_J101408" '	H5.02点検
        strSQL += ",tb1.J101409 as tb1_J101409" '	H5.02詳査
        strSQL += ",tb1.J101501 as tb1_J101501" '	H5.03計画
        strSQL += ",tb1.J101502 as tb1_J101502" '	H5.03点検
        strSQL += ",tb1.J101503 as tb1_J101503" '	H5.03受領
        strSQL += ",tb1.J101504 as tb1_J101504" '	H5.03現認
        strSQL += ",tb1.J101505 as tb1_J101505" '	H5.03スキャ
        strSQL += ",tb1.J101506 as tb1_J101506" '	H5.03データ化
        strSQL += ",tb1.J101507 as tb1_J101507" '	H5.03突合
        strSQL += ",tb1.J101508 as tb1_J101508" '	H5.03点検
        strSQL += ",tb1.J101509 as tb1_J101509" '	H5.03詳査
        strSQL += ",tb1.J101601 as tb1_J101601" '	H5.04計画
        strSQL += ",tb1.J101602 as tb1_J101602" '	H5.04点検
        strSQL += ",tb1.J101603 as tb1_J101603" '	H5.04受領
        strSQL += ",tb1.J101604 as tb1_J101604" '	H5.04現認
        strSQL += ",tb1.J101605 as tb1_J101605" '	H5.04スキャ
        strSQL += ",tb1.J101606 as tb1_J101606" '	H5.04データ化
        strSQL += ",tb1.J101607 as tb1_J101607" '	H5.04突合
        strSQL += ",tb1.J101608 as tb1_J101608" '	H5.04点検
        strSQL += ",tb1.J101609 as tb1_J101609" '	H5.04詳査
        strSQL += ",tb1.J101701 as tb1_J101701" '	H5.05計画
        strSQL += ",tb1.J101702 as tb1_J101702" '	H5.05点検
        strSQL += ",tb1.J101703 as tb1_J101703" '	H5.05受領
        strSQL += ",tb1.J101704 as tb1_J101704" '	H5.05現認
        strSQL += ",tb1.J101705 as tb1_J101705" '	H5.05スキャ
        strSQL += ",tb1.J101706 as tb1_J101706" '	H5.05データ化
        strSQL += ",tb1.J101707 as tb1_J101707" '	H5.05突合
        strSQL += ",tb1.J101708 as tb1_J101708" '	H5.05点検
        strSQL += ",tb1.J101709 as tb1_J101709" '	H5.05詳査
        strSQL += ",tb1.J101801 as tb1_J101801" '	H5.06計画
        strSQL += ",tb1.J101802 as tb1_J101802" '	H5.06点検
        strSQL += ",tb1.J101803 as tb1_J101803" '	H5.06受領
        strSQL += ",tb1.J101804 as tb1_J101804" '	H5.06現認
        strSQL += ",tb1.J101805 as tb1_J101805" '	H5.06スキャ
        strSQL += ",tb1.J101806 as tb1_J101806" '	H5.06データ化
        strSQL += ",tb1.J101807 as tb1_J101807" '	H5.06突合
        strSQL += ",tb1.J101808 as tb1_J101808" '	H5.06点検
        strSQL += ",tb1.J101809 as tb1_J101809" '	H5.06詳査
        ' Group 0 (H3.10) comes after group 8, and group 9 (R F.) comes last. The result's column
        ' order follows this append order, not the numeric suffix.
        strSQL += ",tb1.J101001 as tb1_J101001" '	H3.10計画
        strSQL += ",tb1.J101002 as tb1_J101002" '	H3.10点検
        strSQL += ",tb1.J101003 as tb1_J101003" '	H3.10受領
        strSQL += ",tb1.J101004 as tb1_J101004" '	H3.10現認
        strSQL += ",tb1.J101005 as tb1_J101005" '	H3.10スキャ
        strSQL += ",tb1.J101006 as tb1_J101006" '	H3.10データ化
        strSQL += ",tb1.J101007 as tb1_J101007" '	H3.10突合
        strSQL += ",tb1.J101008 as tb1_J101008" '	H3.10点検
        strSQL += ",tb1.J101009 as tb1_J101009" '	H3.10詳査
        ' Group 9 closes the tb1 block at ten groups of nine, 90 columns. The same pattern repeats
        ' for tb2, tb3 and tb4 with the table digit changed.
        strSQL += ",tb1.J101901 as tb1_J101901" '	R F.計画
        strSQL += ",tb1.J101902 as tb1_J101902" '	R F.点検
        strSQL += ",tb1.J101903 as tb1_J101903" '	R F.受領
        strSQL += ",tb1.J101904 as tb1_J101904" '	R F.現認
        strSQL += ",tb1.J101905 as tb1_J101905" '	R F.スキャ
        strSQL += ",tb1.J101906 as tb1_J101906" '	R F.データ化
        strSQL += ",tb1.J101907 as tb1_J101907" '	R F.突合
        strSQL += ",tb1.J101908 as tb1_J101908" '	R F.点検
        strSQL += ",tb1.J101909 as tb1_J101909" '	R F.詳査
        ' ◇JISYFINP2（保険者負担金基本情報）：所得申告変更進捗管理
        strSQL += ",tb2.J201101 as tb2_J201101" '	H4.11計画
        ' tb2 repeats tb1's 90 columns with J2 names. It adds no key columns, because its inner
        ' join already equates its NENDO, TCD and HCD with tb1's.
        strSQL += ",tb2.J201102 as tb2_J201102" '	H4.11点検
        strSQL += ",tb2.J201103 as tb2_J201103" '	H4.11受領
        strSQL += ",tb2.J201104 as tb2_J201104" '	H4.11現認
        strSQL += ",tb2.J201105 as tb2_J201105" '	H4.11スキャ
        strSQL += ",tb2.J201106 as tb2_J201106" '	H4.11データ化
        strSQL += ",tb2.J201107 as tb2_J201107" '	H4.11突合
        strSQL += ",tb2.J201108 as tb2_J201108" '	H4.11点検
        strSQL += ",tb2.J201109 as tb2_J201109" '	H4.11詳査
        strSQL += ",tb2.J201201 as tb2_J201201" '	H4.12計画
        strSQL += ",tb2.J201202 as tb2_J201202" '	H4.12点検
        strSQL += ",tb2.J201203 as tb2_J201203" '	H4.12受領
        strSQL += ",tb2.J201204 as tb2_J201204" '	H4.12現認
        strSQL += ",tb2.J201205 as tb2_J201205" '	H4.12スキャ
        strSQL += ",tb2.J201206 as tb2_J201206" '	H4.12データ化
        strSQL += ",tb2.J201207 as tb2_J201207" '	H4.12突合
        strSQL += ",tb2.J201208 as tb2_J201208" '	H4.12点検
        strSQL += ",tb2.J201209 as tb2_J201209" '	H4.12詳査
        strSQL += ",tb2.J201301 as tb2_J201301" '	H5.01計画
        strSQL += ",tb2.J201302 as tb2_J201302" '	H5.01点検
        strSQL += ",tb2.J201303 as tb2_J201303" '	H5.01受領
        strSQL += ",tb2.J201304 as tb2_J201304" '	H5.01現認
        strSQL += ",tb2.J201305 as tb2_J201305" '	H5.01スキャ
        strSQL += ",tb2.J201306 as tb2_J201306" '	H5.01データ化
        strSQL += ",tb2.J201307 as tb2_J201307" '	H5.01突合
        strSQL += ",tb2.J201308 as tb2_J201308" '	H5.01点検
        strSQL += ",tb2.J201309 as tb2_J201309" '	H5.01詳査
        strSQL += ",tb2.J201401 as tb2_J201401" '	H5.02計画
        strSQL += ",tb2.J201402 as tb2_J201402" '	H5.02点検
        strSQL += ",tb2.J201403 as tb2_J201403" '	H5.02受領
        strSQL += ",tb2.J201404 as tb2_J201404" '	H5.02現認
        strSQL += ",tb2.J201405 as tb2_J201405" '	H5.02スキャ
        strSQL += ",tb2.J201406 as tb2_J201406" '	H5.02データ化
        strSQL += ",tb2.J201407 as tb2_J201407" '	H5.02突合
        strSQL += ",tb2.J201408 as tb2_J201408" '	H5.02点検
        strSQL += ",tb2.J201409 as tb2_J201409" '	H5.02詳査
        strSQL += ",tb2.J201501 as tb2_J201501" '	H5.03計画
        strSQL += ",tb2.J201502 as tb2_J201502" '	H5.03点検
        strSQL += ",tb2.J201503 as tb2_J201503" '	H5.03受領
        strSQL += ",tb2.J201504 as tb2_J201504" '	H5.03現認
        strSQL += ",tb2.J201505 as tb2_J201505" '	H5.03スキャ
        strSQL += ",tb2.J201506 as tb2_J201506" '	H5.03データ化
        strSQL += ",tb2.J201507 as tb2_J201507" '	H5.03突合
        strSQL += ",tb2.J201508 as tb2_J201508" '	H5.03点検
        strSQL += ",tb2.J201509 as tb2_J201509" '	H5.03詳査
        strSQL += ",tb2.J201601 as tb2_J201601" '	H5.04計画
        strSQL += ",tb2.J201602 as tb2_J201602" '	H5.04点検
        strSQL += ",tb2.J201603 as tb2_J201603" '	H5.04受領
        strSQL += ",tb2.J201604 as tb2_J201604" '	H5.04現認
        strSQL += ",tb2.J201605 as tb2_J201605" '	H5.04スキャ
        strSQL += ",tb2.J201606 as tb2_J201606" '	H5.04データ化
        strSQL += ",tb2.J201607 as tb2_J201607" '	H5.04突合
        strSQL += ",tb2.J201608 as tb2_J201608" '	H5.04点検
        strSQL += ",tb2.J201609 as tb2_J201609" '	H5.04詳査
        strSQL += ",tb2.J201701 as tb2_J201701" '	H5.05計画
        strSQL += ",tb2.J201702 as tb2_J201702" '	H5.05点検
        strSQL += ",tb2.J201703 as tb2_J201703" '	H5.05受領
        strSQL += ",tb2.J201704 as tb2_J201704" '	H5.05現認
        strSQL += ",tb2.J201705 as tb2_J201705" '	H5.05スキャ
        strSQL += ",tb2.J201706 as tb2_J201706" '	H5.05データ化
        strSQL += ",tb2.J201707 as tb2_J201707" '	H5.05突合
        strSQL += ",tb2.J201708 as tb2_J201708" '	H5.05点検
        strSQL += ",tb2.J201709 as tb2_J201709" '	H5.05詳査
        strSQL += ",tb2.J201801 as tb2_J201801" '	H5.06計画
        strSQL += ",tb2.J201802 as tb2_J201802" '	H5.06点検
        strSQL += ",tb2.J201803 as tb2_J201803" '	H5.06受領
        strSQL += ",tb2.J201804 as tb2_J201804" '	H5.06現認
        strSQL += ",tb2.J201805 as tb2_J201805" '	H5.06スキャ
        strSQL += ",tb2.J201806 as tb2_J201806" '	H5.06データ化
        strSQL += ",tb2.J201807 as tb2_J201807" '	H5.06突合
        strSQL += ",tb2.J201808 as tb2_J201808" '	H5.06点検
        strSQL += ",tb2.J201809 as tb2_J201809" '	H5.06詳査
        strSQL += ",tb2.J201001 as tb2_J201001" '	H3.10計画
        strSQL += ",tb2.J201002 as tb2_J201002" '	H3.10点検
        strSQL += ",tb2.J201003 as tb2_J201003" '	H3.10受領
        strSQL += ",tb2.J201004 as tb2_J201004" '	H3.10現認
        strSQL += ",tb2.J201005 as tb2_J201005" '	H3.10スキャ
        strSQL += ",tb2.J201006 as tb2_J201006" '	H3.10データ化
        strSQL += ",tb2.J201007 as tb2_J201007" '	H3.10突合
        strSQL += ",tb2.J201008 as tb2_J201008" '	H3.10点検
        strSQL += ",tb2.J201009 as tb2_J201009" '	H3.10詳査
        strSQL += ",tb2.J201901 as tb2_J201901" '	R F.計画
        strSQL += ",tb2.J201902 as tb2_J201902" '	R F.点検
        strSQL += ",tb2.J201903 as tb2_J201903" '	R F.受領
        strSQL += ",tb2.J201904 as tb2_J201904" '	R F.現認
        strSQL += ",tb2.J201905 as tb2_J201905" '	R F.スキャ
        strSQL += ",tb2.J201906 as tb2_J201906" '	R F.データ化
        strSQL += ",tb2.J201907 as tb2_J201907" '	R F.突合
        strSQL += ",tb2.J201908 as tb2_J201908" '	R F.点検
        strSQL += ",tb2.J201909 as tb2_J201909" '	R F.詳査
        ' ◇JISYFINP3（保険者負担金基本情報）：所得申告変更進捗管理
        strSQL += ",tb3.J301101 as tb3_J301101" '	H4.11計画
        ' tb3 follows the same naming with J3 names, but its group list differs from tb1 and tb2,
        ' as noted at group 7.
        strSQL += ",tb3.J301102 as tb3_J301102" '	H4.11点検
        strSQL += ",tb3.J301103 as tb3_J301103" '	H4.11受領
        strSQL += ",tb3.J301104 as tb3_J301104" '	H4.11現認
        strSQL += ",tb3.J301105 as tb3_J301105" '	H4.11スキャ
        strSQL += ",tb3.J301106 as tb3_J301106" '	H4.11データ化
        strSQL += ",tb3.J301107 as tb3_J301107" '	H4.11突合
        strSQL += ",tb3.J301108 as tb3_J301108" '	H4.11点検
        strSQL += ",tb3.J301109 as tb3_J301109" '	H4.11詳査
        strSQL += ",tb3.J301201 as tb3_J301201" '	H4.12計画
        strSQL += ",tb3.J301202 as tb3_J301202" '	H4.12点検
        strSQL += ",tb3.J301203 as tb3_J301203" '	H4.12受領
        strSQL += ",tb3.J301204 as tb3_J301204" '	H4.12現認
        strSQL += ",tb3.J301205 as tb3_J301205" '	H4.12スキャ
        strSQL += ",tb3.J301206 as tb3_J301206" '	H4.12データ化
        strSQL += ",tb3.J301207 as tb3_J301207" '	H4.12突合
        strSQL += ",tb3.J301208 as tb3_J301208" '	H4.12点検
        strSQL += ",tb3.J301209 as tb3_J301209" '	H4.12詳査
        strSQL += ",tb3.J301301 as tb3_J301301" '	H5.01計画
        strSQL += ",tb3.J301302 as tb3_J301302" '	H5.01点検
        strSQL += ",tb3.J301303 as tb3_J301303" '	H5.01受領
        strSQL += ",tb3.J301304 as tb3_J301304" '	H5.01現認
        strSQL += ",tb3.J301305 as tb3_J301305" '	H5.01スキャ
        strSQL += ",tb3.J301306 as tb3_J301306" '	H5.01データ化
        strSQL += ",tb3.J301307 as tb3_J301307" '	H5.01突合
        strSQL += ",tb3.J301308 as tb3_J301308" '	H5.01点検
        strSQL += ",tb3.J301309 as tb3_J301309" '	H5.01詳査
        strSQL += ",tb3.J301401 as tb3_J301401" '	H5.02計画
        strSQL += ",tb3.J301402 as tb3_J301402" '	H5.02点検
        strSQL += ",tb3.J301403 as tb3_J301403" '	H5.02受領
        strSQL += ",tb3.J301404 as tb3_J301404" '	H5.02現認
        strSQL += ",tb3.J301405 as tb3_J301405" '	H5.02スキャ
        strSQL += ",tb3.J301406 as tb3_J301406" '	H5.02データ化
        strSQL += ",tb3.J301407 as tb3_J301407" '	H5.02突合
        strSQL += ",tb3.J301408 as tb3_J301408" '	H5.02点検
        strSQL += ",tb3.J301409 as tb3_J301409" '	H5.02詳査
        strSQL += ",tb3.J301501 as tb3_J301501" '	H5.03計画
        strSQL += ",tb3.J301502 as tb3_J301502" '	H5.03点検
        strSQL += ",tb3.J301503 as tb3_J301503" '	H5.03受領
        strSQL += ",tb3.J301504 as tb3_J301504" '	H5.03現認
        strSQL += ",tb3.J301505 as tb3_J301505" '	H5.03スキャ
        strSQL += ",tb3.J301506 as tb3_J301506" '	H5.03データ化
        strSQL += ",tb3.J301507 as tb3_J301507" '	H5.03突合
        strSQL += ",tb3.J301508 as tb3_J301508" '	H5.03点検
        strSQL += ",tb3.J301509 as tb3_J301509" '	H5.03詳査
        ' No group 6 (J3016xx) columns are selected for tb3: the list goes from group 5 straight
        ' to group 7. tb3 therefore contributes 81 columns, against 90 for tb1 and tb2.
        strSQL += ",tb3.J301701 as tb3_J301701" '	H5.05計画
        strSQL += ",tb3.J301702 as tb3_J301702" '	H5.05点検
        strSQL += ",tb3.J301703 as tb3_J301703" '	H5.05受領
        strSQL += ",tb3.J301704 as tb3_J301704" '	H5.05現認
        strSQL += ",tb3.J301705 as tb3_J301705" '	H5.05スキャ
        strSQL += ",tb3.J301706 as tb3_J301706" '	H5.05データ化
        strSQL += ",tb3.J301707 as tb3_J301707" '	H5.05突合
        strSQL += ",tb3.J301708 as tb3_J301708" '	H5.05点検
        strSQL += ",tb3.J301709 as tb3_J301709" '	H5.05詳査
        strSQL += ",tb3.J301801 as tb3_J301801" '	H5.06計画
        strSQL += ",tb3.J301802 as tb3_J301802" '	H5.06点検
        strSQL += ",tb3.J301803 as tb3_J301803" '	H5.06受領
        strSQL += ",tb3.J301804 as tb3_J301804" '	H5.06現認
        strSQL += ",tb3.J301805 as tb3_J301805" '	H5.06スキャ
        strSQL += ",tb3.J301806 as tb3_J301806" '	H5.06データ化
        strSQL += ",tb3.J301807 as tb3_J301807" '	H5.06突合
        strSQL += ",tb3.J301808 as tb3_J301808" '	H5.06点検
        strSQL += ",tb3.J301809 as tb3_J301809" '	H5.06詳査
        strSQL += ",tb3.J301001 as tb3_J301001" '	H3.10計画
        strSQL += ",tb3.J301002 as tb3_J301002" '	H3.10点検
        strSQL += ",tb3.J301003 as tb3_J301003" '	H3.10受領
        strSQL += ",tb3.J301004 as tb3_J301004" '	H3.10現認
        strSQL += ",tb3.J301005 as tb3_J301005" '	H3.10スキャ
        strSQL += ",tb3.J301006 as tb3_J301006" '	H3.10データ化
        strSQL += ",tb3.J301007 as tb3_J301007" '	H3.10突合
        strSQL += ",tb3.J301008 as tb3_J301008" '	H3.10点検
        strSQL += ",tb3.J301009 as tb3_J301009" '	H3.10詳査
        strSQL += ",tb3.J301901 as tb3_J301901" '	R F.計画
        strSQL += ",tb3.J301902 as tb3_J301902" '	R F.点検
        strSQL += ",tb3.J301903 as tb3_J301903" '	R F.受領
        strSQL += ",tb3.J301904 as tb3_J301904" '	R F.現認
        strSQL += ",tb3.J301905 as tb3_J301905" '	R F.スキャ
        strSQL += ",tb3.J301906 as tb3_J301906" '	R F.データ化
        strSQL += ",tb3.J301907 as tb3_J301907" '	R F.突合
        strSQL += ",tb3.J301908 as tb3_J301908" '	R F.点検
        strSQL += ",tb3.J301909 as tb3_J301909" '	R F.詳査
        ' ◇JISYFINP4（保険者負担金基本情報）：所得申告変更進捗管理
        strSQL += ",tb4.J401101 as tb4_J401101" '	H4.11計画
        ' tb4 uses J4 names and, like tb3, has a block per group except group 6.
        strSQL += ",tb4.J401102 as tb4_J401102" '	H4.11点検
        strSQL += ",tb4.J401103 as tb4_J401103" '	H4.11受領
        strSQL += ",tb4.J401104 as tb4_J401104" '	H4.11現認
        strSQL += ",tb4.J401105 as tb4_J401105" '	H4.11スキャ
        strSQL += ",tb4.J401106 as tb4_J401106" '	H4.11データ化
        strSQL += ",tb4.J401107 as tb4_J401107" '	H4.11突合
        strSQL += ",tb4.J401108 as tb4_J401108" '	H4.11点検
        strSQL += ",tb4.J401109 as tb4_J401109" '	H4.11詳査
        strSQL += ",tb4.J401201 as tb4_J401201" '	H4.12計画
        strSQL += ",tb4.J401202 as tb4_J401202" '	H4.12点検
        strSQL += ",tb4.J401203 as tb4_J401203" '	H4.12受領
        strSQL += ",tb4.J401204 as tb4_J401204" '	H4.12現認
        strSQL += ",tb4.J401205 as tb4_J401205" '	H4.12スキャ
        strSQL += ",tb4.J401206 as tb4_J401206" '	H4.12データ化
        strSQL += ",tb4.J401207 as tb4_J401207" '	H4.12突合
        strSQL += ",tb4.J401208 as tb4_J401208" '	H4.12点検
        strSQL += ",tb4.J401209 as tb4_J401209" '	H4.12詳査
        strSQL += ",tb4.J401301 as tb4_J401301" '	H5.01計画
        strSQL += ",tb4.J401302 as tb4_J401302" '	H5.01点検
        strSQL += ",tb4.J401303 as tb4_J401303" '	H5.01受領
        strSQL += ",tb4.J401304 as tb4_J401304" '	H5.01現認
        strSQL += ",tb4.J401305 as tb4_J401305" '	H5.01スキャ
        strSQL += ",tb4.J401306 as tb4_J401306" '	H5.01データ化
        strSQL += ",tb4.J401307 as tb4_J401307" '	H5.01突合
        strSQL += ",tb4.J401308 as tb4_J401308" '	H5.01点検
        strSQL += ",tb4.J401309 as tb4_J401309" '	H5.01詳査
        strSQL += ",tb4.J401401 as tb4_J401401" '	H5.02計画
        strSQL += ",tb4.J401402 as tb4_J401402" '	H5.02点検
        strSQL += ",tb4.J401403 as tb4_J401403" '	H5.02受領
        strSQL += ",tb4.J401404 as tb4_J401404" '	H5.02現認
        strSQL += ",tb4.J401405 as tb4_J401405" '	H5.02スキャ
        strSQL += ",tb4.J401406 as tb4_J401406" '	H5.02データ化
        strSQL += ",tb4.J401407 as tb4_J401407" '	H5.02突合
        strSQL += ",tb4.J401408 as tb4_J401408" '	H5.02点検
        strSQL += ",tb4.J401409 as tb4_J401409" '	H5.02詳査
        strSQL += ",tb4.J401501 as tb4_J401501" '	H5.03計画
        strSQL += ",tb4.J401502 as tb4_J401502" '	H5.03点検
        strSQL += ",tb4.J401503 as tb4_J401503" '	H5.03受領
        strSQL += ",tb4.J401504 as tb4_J401504" '	H5.03現認
        strSQL += ",tb4.J401505 as tb4_J401505" '	H5.03スキャ
        strSQL += ",tb4.J401506 as tb4_J401506" '	H5.03データ化
        strSQL += ",tb4.J401507 as tb4_J401507" '	H5.03突合
        strSQL += ",tb4.J401508 as tb4_J401508" '	H5.03点検
        strSQL += ",tb4.J401509 as tb4_J401509" '	H5.03詳査
        ' As in tb3, group 6 (J4016xx) is not selected, so tb4 also contributes 81 columns.
        strSQL += ",tb4.J401701 as tb4_J401701" '	H5.05計画
        strSQL += ",tb4.J401702 as tb4_J401702" '	H5.05点検
        strSQL += ",tb4.J401703 as tb4_J401703" '	H5.05受領
        strSQL += ",tb4.J401704 as tb4_J401704" '	H5.05現認
        strSQL += ",tb4.J401705 as tb4_J401705" '	H5.05スキャ
        strSQL += ",tb4.J401706 as tb4_J401706" '	H5.05データ化
        strSQL += ",tb4.J401707 as tb4_J401707" '	H5.05突合
        strSQL += ",tb4.J401708 as tb4_J401708" '	H5.05点検
        strSQL += ",tb4.J401709 as tb4_J401709" '	H5.05詳査
        strSQL += ",tb4.J401801 as tb4_J401801" '	H5.06計画
        strSQL += ",tb4.J401802 as tb4_J401802" '	H5.06点検
        strSQL += ",tb4.J401803 as tb4_J401803" '	H5.06受領
        strSQL += ",tb4.J401804 as tb4_J401804" '	H5.06現認
        strSQL += ",tb4.J401805 as tb4_J401805" '	H5.06スキャ
        strSQL += ",tb4.J401806 as tb4_J401806" '	H5.06データ化
        strSQL += ",tb4.J401807 as tb4_J401807" '	H5.06突合
        strSQL += ",tb4.J401808 as tb4_J401808" '	H5.06点検
        strSQL += ",tb4.J401809 as tb4_J401809" '	H5.06詳査
        strSQL += ",tb4.J401001 as tb4_J401001" '	H3.10計画
        strSQL += ",tb4.J401002 as tb4_J401002" '	H3.10点検
        strSQL += ",tb4.J401003 as tb4_J401003" '	H3.10受領
        strSQL += ",tb4.J401004 as tb4_J401004" '	H3.10現認
        strSQL += ",tb4.J401005 as tb4_J401005" '	H3.10スキャ
        strSQL += ",tb4.J401006 as tb4_J401006" '	H3.10データ化
        strSQL += ",tb4.J401007 as tb4_J401007" '	H3.10突合
        strSQL += ",tb4.J401008 as tb4_J401008" '	H3.10点検
        strSQL += ",tb4.J401009 as tb4_J401009" '	H3.10詳査
        strSQL += ",tb4.J401901 as tb4_J401901" '	R F.計画
        strSQL += ",tb4.J401902 as tb4_J401902" '	R F.点検
        strSQL += ",tb4.J401903 as tb4_J401903" '	R F.受領
        strSQL += ",tb4.J401904 as tb4_J401904" '	R F.現認
        strSQL += ",tb4.J401905 as tb4_J401905" '	R F.スキャ
        strSQL += ",tb4.J401906 as tb4_J401906" '	R F.データ化
        strSQL += ",tb4.J401907 as tb4_J401907" '	R F.突合
        strSQL += ",tb4.J401908 as tb4_J401908" '	R F.点検
        strSQL += ",tb4.J401909 as tb4_J401909" '	R F.詳査
        ' JISY08F32C（当初支払基金・国保組合徴収義務者納付金額・割合）（保険者）
        strSQL += ",(select J1501 from JISY08F32C where " & _
         " NENDO=tb1.NENDO " & _
        " and  TCD=tb1.TCD " & _
         " and  HCD=tb1.HCD) as J1501" 'H31
        ' Each JISY08F32C value comes from its own scalar subquery, correlated on tb1's NENDO, TCD
        ' and HCD. A missing row gives NULL for that column and keeps the insurer in the result.
        ' More than one matching row makes the database reject the whole query, so the table must
        ' hold at most one row per key.
        strSQL += ",(select J1502 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J1502" '納付金額
        strSQL += ",(select J1503 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J1503" '納付金額
        strSQL += ",(select J1504 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J1504" '納付金額
        strSQL += ",(select J1505 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J1505" '納付金額
        strSQL += ",(select J1506 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J1506" '納付金額
        ' The J15xx block selects suffixes 01 to 06, then 08 and 09. J1507 is not fetched.
        strSQL += ",(select J1508 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J1508" 'H31
        strSQL += ",(select J1509 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J1509" 'H31
        ' JISY08F32C（当初支払基金・国保組合徴収義務者納付金額・割合）（共済）
        strSQL += ",(select J3501 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J3501" 'H31
        ' The 共済 blocks (J35xx here, J45xx below) select 01 to 05, then 08 and 09. That is one
        ' column fewer than the J15xx and J25xx blocks, which also have 06.
        strSQL += ",(select J3502 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J3502" '納付金額
        strSQL += ",(select J3503 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J3503" '納付金額
        strSQL += ",(select J3504 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J3504" '納付金額
        strSQL += ",(select J3505 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J3505" '納付金額
        strSQL += ",(select J3508 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J3508" 'H31
        strSQL += ",(select J3509 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J3509" 'H31
        ' JISY08F32C（変更支払基金・国保組合徴収義務者納付金額・割合）（保険者）
        strSQL += ",(select J2501 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J2501" 'H31
        ' J25xx mirrors J15xx suffix for suffix, with the same 07 gap, under the 変更 heading.
        strSQL += ",(select J2502 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J2502" '納付金額
        strSQL += ",(select J2503 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J2503" '納付金額
        strSQL += ",(select J2504 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J2504" '納付金額
        strSQL += ",(select J2505 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J2505" '納付金額
        strSQL += ",(select J2506 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J2506" '納付金額
        strSQL += ",(select J2508 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J2508" 'H31
        strSQL += ",(select J2509 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J2509" 'H31
        ' JISY08F32C（当初支払基金・国保組合徴収義務者納付金額・割合）（共済）
        strSQL += ",(select J4501 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J4501" 'H31
        ' J45xx mirrors J35xx, with suffixes 01 to 05, 08 and 09.
        strSQL += ",(select J4502 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J4502" '納付金額
        strSQL += ",(select J4503 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J4503" '納付金額
        strSQL += ",(select J4504 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J4504" '納付金額
        strSQL += ",(select J4505 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J4505" '納付金額
        strSQL += ",(select J4508 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J4508" 'H31
        strSQL += ",(select J4509 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J4509" 'H31
        '本県の交付金試算
        strSQL += ",(select J0151 from JISY08F32C where " & _
                 " NENDO=tb1.NENDO " & _
                " and  TCD=tb1.TCD " & _
                 " and  HCD=tb1.HCD) as J0151"
        ' 保険者マスタ
        strSQL += ", hm1.TNM as hm1_TNM" '都道府県名
        ' The next column, hm1_hcd, prints oldhcd when it is above zero and hcd otherwise,
        ' zero-padded to three digits by the FM000 mask. For example, oldhcd 7 gives '007', and
        ' oldhcd 0 with hcd 123 gives '123'. A NULL oldhcd fails the > 0 test and also falls back
        ' to hcd.
        strSQL += ", hm1.HNM as hm1_HNM" '保険者名
        ' 都道府県マスタ
        strSQL += ", tm1.TNM as tm1_TNM" '都道府県名
        '保険者情報
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" '保険者コード
        '状況F
        strSQL += ", jm1.印刷F as jm1_印刷F" '印刷F
        ' jm1 is left-joined, so an insurer with no 状況F row of division 'J' still appears, with
        ' its 印刷F, ﾁｪｯｸ日付 and ﾁｪｯｸ時間 columns NULL.
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付" 'チェック日付
        ' The check time is turned into 24-hour HH:MI:SS text by to_char, while the check date is
        ' returned as stored.
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間" 'ﾁｪｯｸ時間
        ' 元号マスタ
        strSQL += ", gm1.GENGO as gm1_GENGO" '伊暦月の元号
        ' gm1, gm2 and gm3 each pick the era row whose SDATE to EDATE range contains one date:
        ' gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and calcDate respectively. Each GENGO is paired with the SDATE of the same
        ' row.
        strSQL += ", gm1.SDATE as gm1_SDATE" '伊暦月の元号開始日
        strSQL += ", gm2.GENGO as gm2_GENGO" '和暦月の元号
        strSQL += ", gm2.SDATE as gm2_SDATE" '和暦月の元号開始日
        strSQL += ", gm3.GENGO as gm3_GENGO" '次年度の元号
        strSQL += ", gm3.SDATE as gm3_SDATE" '次年度の元号開始日
        '帳票タイトル用
        Dim calcDate As DateTime = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 _
                                                Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
                                                Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                                             DateAdd("m", -3, gﾈﾝｹﾞﾂ), _
                                             DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' calcDate is gﾈﾝｹﾞﾂ moved back three months when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or from 1 to 299,
        ' and back two months for any other value. And binds tighter than Or, so the test reads (1
        ' to 299) Or 0 Or 999. With gﾈﾝｹﾞﾂ in month 6, a value of 150 gives month 3 and 300 gives
        ' month 4. IIf evaluates both DateAdd calls before choosing. DateAdd clamps the day to the
        ' target month's last day. The date enters the SQL through its default string conversion,
        ' so the text of stuki follows the current culture.
        strSQL += ",'" & calcDate & "' as stuki" '帳票タイトル用
        ' tb1 drives the query. Its keys feed every join and subquery, and the where and order by
        ' clauses test only tb1.
        strSQL += " from JISYFINP1 as tb1" '保険者基本情報
        ' These inner joins print an insurer only when it has a row in all four tables, so a
        ' missing JISYFINP2, 3 or 4 row drops it from the report. Several rows for one key in any
        ' of them would repeat the insurer's row.
        strSQL += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD" '保険者負担金
        strSQL += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD" '共済組合等負担金
        ' The joins after this one are left joins, so missing master, status or era data leaves
        ' NULL columns instead of dropping the insurer. The 状況F subquery groups by every column it
        ' selects, which removes exact duplicates only. Two rows for one key that differ in 印刷F or
        ' the check values still give that insurer two result rows. DIV='J' sits in the on clause,
        ' so rows of other divisions are ignored without excluding the insurer.
        strSQL += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD" '国保組合負担金
        ' 保険者マスタ
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' 都道府県マスタ
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '状況ファイル
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' 元号マスタ
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' The GENGO joins have no condition on tb1, so each one attaches the same era row to every
        ' insurer. The bounds are compared with yyyyMMdd text. If no range covers the date, the
        ' era columns are NULL; if two ranges both covered it, every result row would appear
        ' twice.
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 is looked up with calcDate, the same shifted month written into stuki, so its era
        ' matches the title month. It can differ from gm2 when the two- or three-month shift
        ' crosses an era start.
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & calcDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & calcDate.ToString("yyyyMMdd") & "'"
        ' Only rows of the chosen year and prefecture are kept. TCD is compared as an unquoted
        ' number. NENDO is compared with the default string conversion of gﾈﾝﾄﾞ, not the yyyyMMdd
        ' form used in the era joins, so that conversion has to produce the text stored in NENDO.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Sorting on tb1.hcd orders rows by the current insurer number. Where the printed code
        ' comes from oldhcd, the printed codes need not appear in ascending order.
        strSQL += " order by tb1.hcd" ' ソートは保険者番号
        ' The semicolon ends the single statement that PrintExec receives.
        strSQL += ";"

        ' Only the PrintExec call is inside the Try. An exception raised while building the query,
        ' such as in the date calculation, propagates without the report id prefix.
        Try

            ' PrintExec receives the report id and the finished SQL, and its Boolean reply decides
            ' the result. A False reply falls through to End Function with the False set at the
            ' top.
            If PrintExec("J07033F印", strSQL) = True Then
                ' Return True leaves at once, replacing the default False.
                Return True
            End If

        Catch ex As Exception
            ' The new exception puts the report id directly in front of the original message, with
            ' no separator. It keeps the caught exception as InnerException, so the caller can
            ' still reach its type and stack trace.
            Throw New Exception("J07033F印" & ex.Message, ex)
        End Try

    End Function

End Class
