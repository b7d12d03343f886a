' Builds one SQL select for a single NENDO and TCD and passes it with the layout name "J07036F印"
' to PrintExec, whose Boolean result becomes this function's result. Each result row joins the
' four JISYFINP tables on NENDO, TCD and HCD. It adds master names, a grouped status row, per-row
' values from JISY08F32B, three GENGO era lookups and a computed reference month. The shared
' values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ are only read here, so they must hold the
' wanted year, month and codes before the call. Option Explicit makes every name below either
' declared or a compile error.
Option Explicit On

Imports Microsoft.VisualBasic

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Builds one SQL statement that returns a row per insurer of the chosen TCD and passes it to
    ''' PrintExec. It returns True only when PrintExec returns True.
    ''' </summary>
    Public Function J07036F印_Print() As Boolean
        ' The False default stays when PrintExec returns False. Exceptions are rethrown, not
        ' turned into False.
        J07036F印_Print = False
        ' The statement is built by appending to this one string in a fixed order: the select
        ' list, then the stuki literal column, then FROM with joins and WHERE, then ORDER BY and
        ' the terminator. Each step extends the text left by the one before, so moving a step
        ' would produce invalid SQL. In the select list, hm1_hcd prefers oldhcd when it is above
        ' zero and is otherwise the current hcd. With FM000, oldhcd 7 gives '007', while oldhcd 0
        ' or null with hcd 12 gives '012'. When no hm1 row matches, both are null and hm1_hcd is
        ' null.
        Dim w_SQL As String


        w_SQL = ""
        ' The aliases (tb1_J101101, J1501, hm1_hcd, stuki and so on) are the column names handed
        ' to PrintExec. Renaming or dropping one changes what the "J07036F印" layout receives. The
        ' tbN_ prefixes keep the four tables' identical column names apart. Each JISY08F32B
        ' subquery must return at most one row for NENDO, TCD and HCD. More than one row makes the
        ' whole query fail, and no row gives null.
        w_SQL = "select " _
              & " tb1.TCD as tb1_TCD" _
              & ",tb1.HCD as tb1_HCD" _
              & ",tb1.NENDO as tb1_NENDO" _
              & ",tb1.J101101 as tb1_J101101" _
              & ",tb1.J101102 as tb1_J101102" _
              & ",tb1.J101103 as tb1_J101103" _
              & ",tb1.J101104 as tb1_J101104" _
              & ",tb1.J101105 as tb1_J101105" _
              & ",tb1.J101106 as tb1_J101106" _
              & ",tb1.J101107 as tb1_J101107" _
              & ",tb1.J101108 as tb1_J101108" _
              & ",tb1.J101109 as tb1_J101109" _
              & ",tb1.J101201 as tb1_J101201" _
              & ",tb1.J101202 as tb1_J101202" _
              & ",tb1.J101203 as tb1_J101203" _
              & ",tb1.J101204 as tb1_J101204" _
              & ",tb1.J101205 as tb1_J101205" _
              & ",tb1.J101206 as tb1_J101206" _
              & ",tb1.J101207 as tb1_J101207" _
              & ",tb1.J101208 as tb1_J101208" _
              & ",tb1.J101209 as tb1_J101209" _
              & ",tb1.J101301 as tb1_J101301" _
              & ",tb1.J101302 as tb1_J101302" _
              & ",tb1.J101303 as tb1_J101303" _
              & ",tb1.J101304 as tb1_J101304" _
              & ",tb1.J101305 as tb1_J101305" _
              & ",tb1.J101306 as tb1_J101306" _
              & ",tb1.J101307 as tb1_J101307" _
              & ",tb1.J101308 as tb1_J101308" _
              & ",tb1.J101309 as tb1_J101309" _
              & ",tb1.J101401 as tb1_J101401" _
              & ",tb1.J101402 as tb1_J101402" _
              & ",tb1.J101403 as tb1_J101403" _
              & ",tb1.J101404 as tb1_J101404" _
              & ",tb1.J101405 as tb1_J101405" _
              & ",tb1.J101406 as tb1_J101406" _
              & ",tb1.J101407 as tb1_J101407" _
              & ",tb1.J101408 as tb1_J101408" _
              & ",tb1.J101409 as tb1_J101409" _
              & ",tb1.J101501 as tb1_J101501" _
              & ",tb1.J101502 as tb1_J101502" _
              & ",tb1.J101503 as tb1_J101503" _
              & ",tb1.J101504 as tb1_J101504" _
              & ",tb1.J101505 as tb1_J101505" _
              & ",tb1.J101506 as tb1_J101506" _
              & ",tb1.J101507 as tb1_J101507" _
              & ",tb1.J101508 as tb1_J101508" _
              & ",tb1.J101509 as tb1_J101509" _
              & ",tb1.J101601 as tb1_J101601" _
              & ",tb1.J101602 as tb1_J101602" _
              & ",tb1.J101603 as tb1_J101603" _
              & ",tb1.J101604 as tb1_J101604" _
              & ",tb1.J101605 as tb1_J101605" _
              & ",tb1.J101606 as tb1_J101606" _
              & ",tb1.J101607 as tb1_J101607" _
              & ",tb1.J101608 as tb1_J101608" _
              & ",tb1.J101609 as tb1_J101609" _
              & ",tb1.J101701 as tb1_J101701" _
              & ",tb1.J101702 as tb1_J101702" _
              & ",tb1.J101703 as tb1_J101703" _
              & ",tb1.J101704 as tb1_J101704" _
              & ",tb1.J101705 as tb1_J101705" _
              & ",tb1.J101706 as tb1_J101706" _
              & ",tb1.J101707 as tb1_J101707" _
              & ",tb1.J101708 as tb1_J101708" _
              & ",tb1.J101709 as tb1_J101709" _
              & ",tb1.J101801 as tb1_J101801" _
              & ",tb1.J101802 as tb1_J101802" _
              & ",tb1.J101803 as tb1_J101803" _
              & ",tb1.J101804 as tb1_J101804" _
              & ",tb1.J101805 as tb1_J101805" _
              & ",tb1.J101806 as tb1_J101806" _
              & ",tb1.J101807 as tb1_J101807" _
              & ",tb1.J101808 as tb1_J101808" _
              & ",tb1.J101809 as tb1_J101809" _
              & ",tb1.J101001 as tb1_J101001" _
              & ",tb1.J101002 as tb1_J101002" _
              & ",tb1.J101003 as tb1_J101003" _
              & ",tb1.J101004 as tb1_J101004" _
              & ",tb1.J101005 as tb1_J101005" _
              & ",tb1.J101006 as tb1_J101006" _
              & ",tb1.J101007 as tb1_J101007" _
              & ",tb1.J101008 as tb1_J101008" _
              & ",tb1.J101009 as tb1_J101009" _
              & ",tb1.J101901 as tb1_J101901" _
              & ",tb1.J101902 as tb1_J101902" _
              & ",tb1.J101903 as tb1_J101903" _
              & ",tb1.J101904 as tb1_J101904" _
              & ",tb1.J101905 as tb1_J101905" _
              & ",tb1.J101906 as tb1_J101906" _
              & ",tb1.J101907 as tb1_J101907" _
              & ",tb1.J101908 as tb1_J101908" _
              & ",tb1.J101909 as tb1_J101909" _
              & ",tb2.J201101 as tb2_J201101" _
              & ",tb2.J201102 as tb2_J201102" _
              & ",tb2.J201103 as tb2_J201103" _
              & ",tb2.J201104 as tb2_J201104" _
              & ",tb2.J201105 as tb2_J201105" _
              & ",tb2.J201106 as tb2_J201106" _
              & ",tb2.J201107 as tb2_J201107" _
              & ",tb2.J201108 as tb2_J201108" _
              & ",tb2.J201109 as tb2_J201109" _
              & ",tb2.J201201 as tb2_J201201" _
              & ",tb2.J201202 as tb2_J201202" _
              & ",tb2.J201203 as tb2_J201203" _
              & ",tb2.J201204 as tb2_J201204" _
              & ",tb2.J201205 as tb2_J201205" _
              & ",tb2.J201206 as tb2_J201206" _
              & ",tb2.J201207 as tb2_J201207" _
              & ",tb2.J201208 as tb2_J201208" _
              & ",tb2.J201209 as tb2_J201209" _
              & ",tb2.J201301 as tb2_J201301" _
              & ",tb2.J201302 as tb2_J201302" _
              & ",tb2.J201303 as tb2_J201303" _
              & ",tb2.J201304 as tb2_J201304" _
              & ",tb2.J201305 as tb2_J201305" _
              & ",tb2.J201306 as tb2_J201306" _
              & ",tb2.J201307 as tb2_J201307" _
              & ",tb2.J201308 as tb2_J201308" _
              & ",tb2.J201309 as tb2_J201309" _
              & ",tb2.J201401 as tb2_J201401" _
              & ",tb2.J201402 as tb2_J201402" _
              & ",tb2.J201403 as tb2_J201403" _
              & ",tb2.J201404 as tb2_J201404" _
              & ",tb2.J201405 as tb2_J201405" _
              & ",tb2.J201406 as tb2_J201406" _
              & ",tb2.J201407 as tb2_J201407" _
              & ",tb2.J201408 as tb2_J201408" _
              & ",tb2.J201409 as tb2_J201409" _
              & ",tb2.J201501 as tb2_J201501" _
              & ",tb2.J201502 as tb2_J201502" _
              & ",tb2.J201503 as tb2_J201503" _
              & ",tb2.J201504 as tb2_J201504" _
              & ",tb2.J201505 as tb2_J201505" _
              & ",tb2.J201506 as tb2_J201506" _
              & ",tb2.J201507 as tb2_J201507" _
              & ",tb2.J201508 as tb2_J201508" _
              & ",tb2.J201509 as tb2_J201509" _
              & ",tb2.J201601 as tb2_J201601" _
              & ",tb2.J201602 as tb2_J201602" _
              & ",tb2.J201603 as tb2_J201603" _
              & ",tb2.J201604 as tb2_J201604" _
              & ",tb2.J201605 as tb2_J201605" _
              & ",tb2.J201606 as tb2_J201606" _
              & ",tb2.J201607 as tb2_J201607" _
              & ",tb2.J201608 as tb2_J201608" _
              & ",tb2.J201609 as tb2_J201609" _
              & ",tb2.J201701 as tb2_J201701" _
              & ",tb2.J201702 as tb2_J201702" _
              & ",tb2.J201703 as tb2_J201703" _
              & ",tb2.J201704 as tb2_J201704" _
              & ",tb2.J201705 as tb2_J201705" _
              & ",tb2.J201706 as tb2_J201706" _
              & ",tb2.J201707 as tb2_J201707" _
              & ",tb2.J201708 as tb2_J201708" _
              & ",tb2.J201709 as tb2_J201709" _
              & ",tb2.J201801 as tb2_J201801" _
              & ",tb2.J201802 as tb2_J201802" _
              & ",tb2.J201803 as tb2_J201803" _
              & ",tb2.J201804 as tb2_J201804" _
              & ",tb2.J201805 as tb2_J201805" _
              & ",tb2.J201806 as tb2_J201806" _
              & ",tb2.J201807 as tb2_J201807" _
              & ",tb2.J201808 as tb2_J201808" _
              & ",tb2.J201809 as tb2_J201809" _
              & ",tb2.J201001 as tb2_J201001" _
              & ",tb2.J201002 as tb2_J201002" _
              & ",tb2.J201003 as tb2_J201003" _
              & ",tb2.J201004 as tb2_J201004" _
              & ",tb2.J201005 as tb2_J201005" _
              & ",tb2.J201006 as tb2_J201006" _
              & ",tb2.J201007 as tb2_J201007" _
              & ",tb2.J201008 as tb2_J201008" _
              & ",tb2.J201009 as tb2_J201009" _
              & ",tb2.J201901 as tb2_J201901" _
              & ",tb2.J201902 as tb2_J201902" _
              & ",tb2.J201903 as tb2_J201903" _
              & ",tb2.J201904 as tb2_J201904" _
              & ",tb2.J201905 as tb2_J201905" _
              & ",tb2.J201906 as tb2_J201906" _
              & ",tb2.J201907 as tb2_J201907" _
              & ",tb2.J201908 as tb2_J201908" _
              & ",tb2.J201909 as tb2_J201909" _
              & ",tb3.J301101 as tb3_J301101" _
              & ",tb3.J301102 as tb3_J301102" _
              & ",tb3.J301103 as tb3_J301103" _
              & ",tb3.J301104 as tb3_J301104" _
              & ",tb3.J301105 as tb3_J301105" _
              & ",tb3.J301106 as tb3_J301106" _
              & ",tb3.J301107 as tb3_J301107" _
              & ",tb3.J301108 as tb3_J301108" _
              & ",tb3.J301109 as tb3_J301109" _
              & ",tb3.J301201 as tb3_J301201" _
              & ",tb3.J301202 as tb3_J301202" _
              & ",tb3.J301203 as tb3_J301203" _
              & ",tb3.J301204 as tb3_J301204" _
              & ",tb3.J301205 as tb3_J301205" _
              & ",tb3.J301206 as tb3_J301206" _
              & ",tb3.J301207 as tb3_J301207" _
              & ",tb3.J301208 as tb3_J301208" _
              & ",tb3.J301209 as tb3_J301209" _
              & ",tb3.J301301 as tb3_J301301" _
              & ",tb3.J301302 as tb3_J301302" _
              & ",tb3.J301303 as tb3_J301303" _
              & ",tb3.J301304 as tb3_J301304" _
              & ",tb3.J301305 as tb3_J301305" _
              & ",tb3.J301306 as tb3_J301306" _
              & ",tb3.J301307 as tb3_J301307" _
              & ",tb3.J301308 as tb3_J301308" _
              & ",tb3.J301309 as tb3_J301309" _
              & ",tb3.J301401 as tb3_J301401" _
              & ",tb3.J301402 as tb3_J301402" _
              & ",tb3.J301403 as tb3_J301403" _
              & ",tb3.J301404 as tb3_J301404" _
              & ",tb3.J301405 as tb3_J301405" _
              & ",tb3.J301406 as tb3_J301406" _
              & ",tb3.J301407 as tb3_J301407" _
              & ",tb3.J301408 as tb3_J301408" _
              & ",tb3.J301409 as tb3_J301409" _
              & ",tb3.J301501 as tb3_J301501" _
              & ",tb3.J301502 as tb3_J301502" _
              & ",tb3.J301503 as tb3_J301503" _
              & ",tb3.J301504 as tb3_J301504" _
              & ",tb3.J301505 as tb3_J301505" _
              & ",tb3.J301506 as tb3_J301506" _
              & ",tb3.J301507 as tb3_J301507" _
              & ",tb3.J301508 as tb3_J301508" _
              & ",tb3.J301509 as tb3_J301509" _
              & ",tb3.J301701 as tb3_J301701" _
              & ",tb3.J301702 as tb3_J301702" _
              & ",tb3.J301703 as tb3_J301703" _
              & ",tb3.J301704 as tb3_J301704" _
              & ",tb3.J301705 as tb3_J301705" _
              & ",tb3.J301706 as tb3_J301706" _
              & ",tb3.J301707 as tb3_J301707" _
              & ",tb3.J301708 as tb3_J301708" _
              & ",tb3.J301709 as tb3_J301709" _
              & ",tb3.J301801 as tb3_J301801" _
              & ",tb3.J301802 as tb3_J301802" _
              & ",tb3.J301803 as tb3_J301803" _
              & ",tb3.J301804 as tb3_J301804" _
              & ",tb3.J301805 as tb3_J301805" _
              & ",tb3.J301806 as tb3_J301806" _
              & ",tb3.J301807 as tb3_J301807" _
              & ",tb3.J301808 as tb3_J301808" _
              & ",tb3.J301809 as tb3_J301809" _
              & ",tb3.J301001 as tb3_J301001" _
              & ",tb3.J301002 as tb3_J301002" _
              & ",tb3.J301003 as tb3_J301003" _
              & ",tb3.J301004 as tb3_J301004" _
              & ",tb3.J301005 as tb3_J301005" _
              & ",tb3.J301006 as tb3_J301006" _
              & ",tb3.J301007 as tb3_J301007" _
              & ",tb3.J301008 as tb3_J301008" _
              & ",tb3.J301009 as tb3_J301009" _
              & ",tb3.J301901 as tb3_J301901" _
              & ",tb3.J301902 as tb3_J301902" _
              & ",tb3.J301903 as tb3_J301903" _
              & ",tb3.J301904 as tb3_J301904" _
              & ",tb3.J301905 as tb3_J301905" _
              & ",tb3.J301906 as tb3_J301906" _
              & ",tb3.J301907 as tb3_J301907" _
              & ",tb3.J301908 as tb3_J301908" _
              & ",tb3.J301909 as tb3_J301909" _
              & ",tb4.J401101 as tb4_J401101" _
              & ",tb4.J401102 as tb4_J401102" _
              & ",tb4.J401103 as tb4_J401103" _
              & ",tb4.J401104 as tb4_J401104" _
              & ",tb4.J401105 as tb4_J401105" _
              & ",tb4.J401106 as tb4_J401106" _
              & ",tb4.J401107 as tb4_J401107" _
              & ",tb4.J401108 as tb4_J401108" _
              & ",tb4.J401109 as tb4_J401109" _
              & ",tb4.J401201 as tb4_J401201" _
              & ",tb4.J401202 as tb4_J401202" _
              & ",tb4.J401203 as tb4_J401203" _
              & ",tb4.J401204 as tb4_J401204" _
              & ",tb4.J401205 as tb4_J401205" _
              & ",tb4.J401206 as tb4_J401206" _
              & ",tb4.J401207 as tb4_J401207" _
              & ",tb4.J401208 as tb4_J401208" _
              & ",tb4.J401209 as tb4_J401209" _
              & ",tb4.J401301 as tb4_J401301" _
              & ",tb4.J401302 as tb4_J401302" _
              & ",tb4.J401303 as tb4_J401303" _
              & ",tb4.J401304 as tb4_J401304" _
              & ",tb4.J401305 as tb4_J401305" _
              & ",tb4.J401306 as tb4_J401306" _
              & ",tb4.J401307 as tb4_J401307" _
              & ",tb4.J401308 as tb4_J401308" _
              & ",tb4.J401309 as tb4_J401309" _
              & ",tb4.J401401 as tb4_J401401" _
              & ",tb4.J401402 as tb4_J401402" _
              & ",tb4.J401403 as tb4_J401403" _
              & ",tb4.J401404 as tb4_J401404" _
              & ",tb4.J401405 as tb4_J401405" _
              & ",tb4.J401406 as tb4_J401406" _
              & ",tb4.J401407 as tb4_J401407" _
              & ",tb4.J401408 as tb4_J401408" _
              & ",tb4.J401409 as tb4_J401409" _
              & ",tb4.J401501 as tb4_J401501" _
              & ",tb4.J401502 as tb4_J401502" _
              & ",tb4.J401503 as tb4_J401503" _
              & ",tb4.J401504 as tb4_J401504" _
              & ",tb4.J401505 as tb4_J401505" _
              & ",tb4.J401506 as tb4_J401506" _
              & ",tb4.J401507 as tb4_J401507" _
              & ",tb4.J401508 as tb4_J401508" _
              & ",tb4.J401509 as tb4_J401509" _
              & ",tb4.J401701 as tb4_J401701" _
              & ",tb4.J401702 as tb4_J401702" _
              & ",tb4.J401703 as tb4_J401703" _
              & ",tb4.J401704 as tb4_J401704" _
              & ",tb4.J401705 as tb4_J401705" _
              & ",tb4.J401706 as tb4_J401706" _
              & ",tb4.J401707 as tb4_J401707" _
              & ",tb4.J401708 as tb4_J401708" _
              & ",tb4.J401709 as tb4_J401709" _
              & ",tb4.J401801 as tb4_J401801" _
              & ",tb4.J401802 as tb4_J401802" _
              & ",tb4.J401803 as tb4_J401803" _
              & ",tb4.J401804 as tb4_J401804" _
              & ",tb4.J401805 as tb4_J401805" _
              & ",tb4.J401806 as tb4_J401806" _
              & ",tb4.J401807 as tb4_J401807" _
              & ",tb4.J401808 as tb4_J401808" _
              & ",tb4.J401809 as tb4_J401809" _
              & ",tb4.J401001 as tb4_J401001" _
              & ",tb4.J401002 as tb4_J401002" _
              & ",tb4.J401003 as tb4_J401003" _
              & ",tb4.J401004 as tb4_J401004" _
              & ",tb4.J401005 as tb4_J401005" _
              & ",tb4.J401006 as tb4_J401006" _
              & ",tb4.J401007 as tb4_J401007" _
              & ",tb4.J401008 as tb4_J401008" _
              & ",tb4.J401009 as tb4_J401009" _
              & ",tb4.J401901 as tb4_J401901" _
              & ",tb4.J401902 as tb4_J401902" _
              & ",tb4.J401903 as tb4_J401903" _
              & ",tb4.J401904 as tb4_J401904" _
              & ",tb4.J401905 as tb4_J401905" _
              & ",tb4.J401906 as tb4_J401906" _
              & ",tb4.J401907 as tb4_J401907" _
              & ",tb4.J401908 as tb4_J401908" _
              & ",tb4.J401909 as tb4_J401909" _
              & ",(select J1501 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J1501" _
              & ",(select J1502 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J1502" _
              & ",(select J1503 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J1503" _
              & ",(select J1504 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J1504" _
              & ",(select J1505 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J1505" _
              & ",(select J1506 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J1506" _
              & ",(select J1508 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J1508" _
              & ",(select J1509 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J1509" _
              & ",(select J3501 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J3501" _
              & ",(select J3502 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J3502" _
              & ",(select J3503 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J3503" _
              & ",(select J3504 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J3504" _
              & ",(select J3505 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J3505" _
              & ",(select J3508 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J3508" _
              & ",(select J3509 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J3509" _
              & ",(select J2501 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J2501" _
              & ",(select J2502 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J2502" _
              & ",(select J2503 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J2503" _
              & ",(select J2504 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J2504" _
              & ",(select J2505 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J2505" _
              & ",(select J2506 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J2506" _
              & ",(select J2508 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J2508" _
              & ",(select J2509 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J2509" _
              & ",(select J4501 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J4501" _
              & ",(select J4502 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J4502" _
              & ",(select J4503 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J4503" _
              & ",(select J4504 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J4504" _
              & ",(select J4505 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J4505" _
              & ",(select J4508 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J4508" _
              & ",(select J4509 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J4509" _
              & ",(select J0151 from JISY08F32B where " _
              & " NENDO=tb1.NENDO " _
              & " and  TCD=tb1.TCD " _
              & " and  HCD=tb1.HCD" _
              & ") as J0151" _
              & ", hm1.TNM as hm1_TNM" _
              & ", hm1.HNM as hm1_HNM" _
              & ", tm1.TNM as tm1_TNM" _
              & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" _
              & ", jm1.印刷F as jm1_印刷F" _
              & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付" _
              & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間" _
              & ", gm1.GENGO as gm1_GENGO" _
              & ", gm1.SDATE as gm1_SDATE" _
              & ", gm2.GENGO as gm2_GENGO" _
              & ", gm2.SDATE as gm2_SDATE" _
              & ", gm3.GENGO as gm3_GENGO" _
              & ", gm3.SDATE as gm3_SDATE"

        ' The reference month, printed as stuki and used for the gm3 era lookup.
        Dim w_StukiDate As Date
        ' Only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ picks the offset here; the query itself is not filtered by it. And
        ' binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. Those values step back
        ' 3 months from gﾈﾝｹﾞﾂ and every other value steps back 2. For a June gﾈﾝｹﾞﾂ, 150, 0 and
        ' 999 give March, while 300 gives April. IIf evaluates both DateAdd calls every time and
        ' returns Object, so CDate turns the result back into a Date.
        w_StukiDate = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                                DateAdd("m", -3, gﾈﾝｹﾞﾂ),
                                DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' The date is added through the default Date-to-String conversion, so its text follows the
        ' current culture. It reaches the query as a string literal, not a typed date.
        w_SQL = w_SQL _
        & ",'" & w_StukiDate & "' as stuki"

        ' Because of the inner joins, an insurer is printed only when JISYFINP1 to 4 all have a
        ' row for the same NENDO, TCD and HCD. The left joins keep the row when a master, status
        ' or era row is missing, and those columns are then null. tm1 matches on TCD alone.
        ' DIV='J' sits in the ON clause, not in WHERE, so a missing status leaves jm1 columns null
        ' and still keeps the insurer. GROUP BY only folds identical status rows. Several distinct
        ' 'J' rows for one key, or overlapping GENGO ranges, repeat the insurer row. The GENGO
        ' joins compare SDATE and EDATE with yyyyMMdd text. NENDO, by contrast, is compared with
        ' gﾈﾝﾄﾞ in its default Date-to-String form. TCD is inserted unquoted as an integer.
        w_SQL = w_SQL _
        & " from JISYFINP1 as tb1" _
        & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD" _
        & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD" _
        & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD" _
        & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD" _
        & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD" _
        & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'" _
        & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" _
        & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" _
        & " left join GENGO as gm3 on gm3.SDATE <= '" & w_StukiDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & w_StukiDate.ToString("yyyyMMdd") & "'" _
        & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
        & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows are sorted by the current hcd, while hm1_hcd may show oldhcd. The printed codes
        ' therefore need not appear in ascending order.
        w_SQL = w_SQL _
        & " order by tb1.hcd"

        ' The semicolon ends the single statement and must stay last, after ORDER BY. PrintExec
        ' therefore receives exactly one statement, with a trailing terminator.
        w_SQL = w_SQL _
        & ";"

        ' Only the PrintExec call is wrapped. Errors before it are not prefixed with the report
        ' name.
        Try
            ' PrintExec receives the same layout name that is used as the error prefix below,
            ' together with the finished text. Only its True return changes the result, while a
            ' False return leaves the False set at the top.
            If PrintExec("J07036F印", w_SQL) Then


                ' Assigning to the function name sets the return value without leaving the
                ' function. Execution continues past End Try to End Function, which returns True.
                J07036F印_Print = True

            End If

        Catch ex As Exception
            ' The inner exception is kept, and its message is prefixed with "J07036F印" with no
            ' separator. Callers see an exception instead of a False return.
            Throw New Exception("J07036F印" & ex.Message, ex)

        End Try

    End Function


End Class
