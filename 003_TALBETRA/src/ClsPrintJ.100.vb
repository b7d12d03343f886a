' Builds one SQL query and passes it to PrintExec under the report key "J08031F印"; the function
' reports whether PrintExec succeeded. The query joins four yearly data tables on year, prefecture
' and insurer, and adds several things to each row: the insurer and prefecture names, figures from
' JISY09F32, status flags from 状況F, and era records for three reference dates. It also adds
' literal Japanese-era year labels computed in VB from gﾈﾝﾄﾞ. The shared values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must be set before the call, because they are read only while
' the SQL text is built.
Option Explicit On

Imports System.Drawing
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "J-08-03-1F印"

    ''' <summary>
    ''' Returns True only when PrintExec returns True for the built query. It returns False when
    ''' PrintExec returns False. Any exception from building the query or from PrintExec is rethrown
    ''' with the report key in front of its message.
    ''' </summary>
    Function J08031F印_Print() As Boolean
        ' Assigning to the function name sets the default result, so every path that does not
        ' reach the success branch returns False.
        J08031F印_Print = False

        ' The whole statement is built as one string by appending pieces in order; the select list
        ' must be complete before the from clause is appended.
        Dim str_SQL As String = ""

        'SQL作成
        str_SQL = "select "
        ' Each output column is aliased with a tb1_, tb2_, tb3_ or tb4_ prefix; the result set
        ' exposes the alias, so renaming one changes the name any reader of the results must use.
        str_SQL &= " tb1.TCD as tb1_TCD"
        str_SQL &= ",tb1.HCD as tb1_HCD"
        str_SQL &= ",tb1.NENDO as tb1_NENDO"
        ' tb1 contributes groups of seven columns, J1011xx through J1018xx, then J10100x, then
        ' J1019xx, each group numbered 01 to 07; the select order follows that sequence, not
        ' numeric order.
        str_SQL &= ",tb1.J101101 as tb1_J101101"
        str_SQL &= ",tb1.J101102 as tb1_J101102"
        str_SQL &= ",tb1.J101103 as tb1_J101103"
        str_SQL &= ",tb1.J101104 as tb1_J101104"
        str_SQL &= ",tb1.J101105 as tb1_J101105"
        str_SQL &= ",tb1.J101106 as tb1_J101106"
        str_SQL &= ",tb1.J101107 as tb1_J101107"
        str_SQL &= ",tb1.J101201 as tb1_J101201"
        str_SQL &= ",tb1.J101202 as tb1_J101202"
        str_SQL &= ",tb1.J101203 as tb1_J101203"
        str_SQL &= ",tb1.J101204 as tb1_J101204"
        str_SQL &= ",tb1.J101205 as tb1_J101205"
        str_SQL &= ",tb1.J101206 as tb1_J101206"
        str_SQL &= ",tb1.J101207 as tb1_J101207"
        str_SQL &= ",tb1.J101301 as tb1_J101301"
        str_SQL &= ",tb1.J101302 as tb1_J101302"
        str_SQL &= ",tb1.J101303 as tb1_J101303"
        str_SQL &= ",tb1.J101304 as tb1_J101304"
        str_SQL &= ",tb1.J101305 as tb1_J101305"
        str_SQL &= ",tb1.J101306 as tb1_J101306"
        str_SQL &= ",tb1.J101307 as tb1_J101307"
        str_SQL &= ",tb1.J101401 as tb1_J101401"
        str_SQL &= ",tb1.J101402 as tb1_J101402"
        str_SQL &= ",tb1.J101403 as tb1_J101403"
        str_SQL &= ",tb1.J101404 as tb1_J101404"
        str_SQL &= ",tb1.J101405 as tb1_J101405"
        str_SQL &= ",tb1.J101406 as tb1_J101406"
        str_SQL &= ",tb1.J101407 as tb1_J101407"
        str_SQL &= ",tb1.J101501 as tb1_J101501"
        str_SQL &= ",tb1.J101502 as tb1_J101502"
        str_SQL &= ",tb1.J101503 as tb1_J101503"
        str_SQL &= ",tb1.J101504 as tb1_J101504"
        str_SQL &= ",tb1.J101505 as tb1_J101505"
        str_SQL &= ",tb1.J101506 as tb1_J101506"
        str_SQL &= ",tb1.J101507 as tb1_J101507"
        str_SQL &= ",tb1.J101601 as tb1_J101601"
        str_SQL &= ",tb1.J101602 as tb1_J101602"
        str_SQL &= ",tb1.J101603 as tb1_J101603"
        str_SQL &= ",tb1.J101604 as tb1_J101604"
        str_SQL &= ",tb1.J101605 as tb1_J101605"
        str_SQL &= ",tb1.J101606 as tb1_J101606"
        str_SQL &= ",tb1.J101607 as tb1_J101607"
        str_SQL &= ",tb1.J101701 as tb1_J101701"
        str_SQL &= ",tb1.J101702 as tb1_J101702"
        str_SQL &= ",tb1.J101703 as tb1_J101703"
        str_SQL &= ",tb1.J101704 as tb1_J101704"
        str_SQL &= ",tb1.J101705 as tb1_J101705"
        str_SQL &= ",tb1.J101706 as tb1_J101706"
        str_SQL &= ",tb1.J101707 as tb1_J101707"
        str_SQL &= ",tb1.J101801 as tb1_J101801"
        str_SQL &= ",tb1.J101802 as tb1_J101802"
        str_SQL &= ",tb1.J101803 as tb1_J101803"
        str_SQL &= ",tb1.J101804 as tb1_J101804"
        str_SQL &= ",tb1.J101805 as tb1_J101805"
        str_SQL &= ",tb1.J101806 as tb1_J101806"
        str_SQL &= ",tb1.J101807 as tb1_J101807"
        ' The J10100x group is placed between the 8 and 9 groups, matching the same position in
        ' the tb2, tb3 and tb4 lists below.
        str_SQL &= ",tb1.J101001 as tb1_J101001"
        str_SQL &= ",tb1.J101002 as tb1_J101002"
        str_SQL &= ",tb1.J101003 as tb1_J101003"
        str_SQL &= ",tb1.J101004 as tb1_J101004"
        str_SQL &= ",tb1.J101005 as tb1_J101005"
        str_SQL &= ",tb1.J101006 as tb1_J101006"
        str_SQL &= ",tb1.J101007 as tb1_J101007"
        str_SQL &= ",tb1.J101901 as tb1_J101901"
        str_SQL &= ",tb1.J101902 as tb1_J101902"
        str_SQL &= ",tb1.J101903 as tb1_J101903"
        str_SQL &= ",tb1.J101904 as tb1_J101904"
        str_SQL &= ",tb1.J101905 as tb1_J101905"
        str_SQL &= ",tb1.J101906 as tb1_J101906"
        str_SQL &= ",tb1.J101907 as tb1_J101907"
        ' tb2 repeats tb1's layout exactly, with J2 in place of J1, giving the same ten groups of
        ' seven columns.
        str_SQL &= ",tb2.J201101 as tb2_J201101"
        str_SQL &= ",tb2.J201102 as tb2_J201102"
        str_SQL &= ",tb2.J201103 as tb2_J201103"
        str_SQL &= ",tb2.J201104 as tb2_J201104"
        str_SQL &= ",tb2.J201105 as tb2_J201105"
        str_SQL &= ",tb2.J201106 as tb2_J201106"
        str_SQL &= ",tb2.J201107 as tb2_J201107"
        str_SQL &= ",tb2.J201201 as tb2_J201201"
        str_SQL &= ",tb2.J201202 as tb2_J201202"
        str_SQL &= ",tb2.J201203 as tb2_J201203"
        str_SQL &= ",tb2.J201204 as tb2_J201204"
        str_SQL &= ",tb2.J201205 as tb2_J201205"
        str_SQL &= ",tb2.J201206 as tb2_J201206"
        str_SQL &= ",tb2.J201207 as tb2_J201207"
        str_SQL &= ",tb2.J201301 as tb2_J201301"
        str_SQL &= ",tb2.J201302 as tb2_J201302"
        str_SQL &= ",tb2.J201303 as tb2_J201303"
        str_SQL &= ",tb2.J201304 as tb2_J201304"
        str_SQL &= ",tb2.J201305 as tb2_J201305"
        str_SQL &= ",tb2.J201306 as tb2_J201306"
        str_SQL &= ",tb2.J201307 as tb2_J201307"
        str_SQL &= ",tb2.J201401 as tb2_J201401"
        str_SQL &= ",tb2.J201402 as tb2_J201402"
        str_SQL &= ",tb2.J201403 as tb2_J201403"
        str_SQL &= ",tb2.J201404 as tb2_J201404"
        str_SQL &= ",tb2.J201405 as tb2_J201405"
        str_SQL &= ",tb2.J201406 as tb2_J201406"
        str_SQL &= ",tb2.J201407 as tb2_J201407"
        str_SQL &= ",tb2.J201501 as tb2_J201501"
        str_SQL &= ",tb2.J201502 as tb2_J201502"
        str_SQL &= ",tb2.J201503 as tb2_J201503"
        str_SQL &= ",tb2.J201504 as tb2_J201504"
        str_SQL &= ",tb2.J201505 as tb2_J201505"
        str_SQL &= ",tb2.J201506 as tb2_J201506"
        str_SQL &= ",tb2.J201507 as tb2_J201507"
        str_SQL &= ",tb2.J201601 as tb2_J201601"
        str_SQL &= ",tb2.J201602 as tb2_J201602"
        str_SQL &= ",tb2.J201603 as tb2_J201603"
        str_SQL &= ",tb2.J201604 as tb2_J201604"
        str_SQL &= ",tb2.J201605 as tb2_J201605"
        str_SQL &= ",tb2.J201606 as tb2_J201606"
        str_SQL &= ",tb2.J201607 as tb2_J201607"
        str_SQL &= ",tb2.J201701 as tb2_J201701"
        str_SQL &= ",tb2.J201702 as tb2_J201702"
        str_SQL &= ",tb2.J201703 as tb2_J201703"
        str_SQL &= ",tb2.J201704 as tb2_J201704"
        str_SQL &= ",tb2.J201705 as tb2_J201705"
        str_SQL &= ",tb2.J201706 as tb2_J201706"
        str_SQL &= ",tb2.J201707 as tb2_J201707"
        str_SQL &= ",tb2.J201801 as tb2_J201801"
        str_SQL &= ",tb2.J201802 as tb2_J201802"
        str_SQL &= ",tb2.J201803 as tb2_J201803"
        str_SQL &= ",tb2.J201804 as tb2_J201804"
        str_SQL &= ",tb2.J201805 as tb2_J201805"
        str_SQL &= ",tb2.J201806 as tb2_J201806"
        str_SQL &= ",tb2.J201807 as tb2_J201807"
        str_SQL &= ",tb2.J201001 as tb2_J201001"
        str_SQL &= ",tb2.J201002 as tb2_J201002"
        str_SQL &= ",tb2.J201003 as tb2_J201003"
        str_SQL &= ",tb2.J201004 as tb2_J201004"
        str_SQL &= ",tb2.J201005 as tb2_J201005"
        str_SQL &= ",tb2.J201006 as tb2_J201006"
        str_SQL &= ",tb2.J201007 as tb2_J201007"
        str_SQL &= ",tb2.J201901 as tb2_J201901"
        str_SQL &= ",tb2.J201902 as tb2_J201902"
        str_SQL &= ",tb2.J201903 as tb2_J201903"
        str_SQL &= ",tb2.J201904 as tb2_J201904"
        str_SQL &= ",tb2.J201905 as tb2_J201905"
        str_SQL &= ",tb2.J201906 as tb2_J201906"
        str_SQL &= ",tb2.J201907 as tb2_J201907"
        ' tb3 has groups 1 to 5, then 7, 8, 0 and 9; there is no J3016xx group, so tb3 yields nine
        ' groups of seven columns.
        str_SQL &= ",tb3.J301101 as tb3_J301101"
        str_SQL &= ",tb3.J301102 as tb3_J301102"
        str_SQL &= ",tb3.J301103 as tb3_J301103"
        str_SQL &= ",tb3.J301104 as tb3_J301104"
        str_SQL &= ",tb3.J301105 as tb3_J301105"
        str_SQL &= ",tb3.J301106 as tb3_J301106"
        str_SQL &= ",tb3.J301107 as tb3_J301107"
        str_SQL &= ",tb3.J301201 as tb3_J301201"
        str_SQL &= ",tb3.J301202 as tb3_J301202"
        str_SQL &= ",tb3.J301203 as tb3_J301203"
        str_SQL &= ",tb3.J301204 as tb3_J301204"
        str_SQL &= ",tb3.J301205 as tb3_J301205"
        str_SQL &= ",tb3.J301206 as tb3_J301206"
        str_SQL &= ",tb3.J301207 as tb3_J301207"
        str_SQL &= ",tb3.J301301 as tb3_J301301"
        str_SQL &= ",tb3.J301302 as tb3_J301302"
        str_SQL &= ",tb3.J301303 as tb3_J301303"
        str_SQL &= ",tb3.J301304 as tb3_J301304"
        str_SQL &= ",tb3.J301305 as tb3_J301305"
        str_SQL &= ",tb3.J301306 as tb3_J301306"
        str_SQL &= ",tb3.J301307 as tb3_J301307"
        str_SQL &= ",tb3.J301401 as tb3_J301401"
        str_SQL &= ",tb3.J301402 as tb3_J301402"
        str_SQL &= ",tb3.J301403 as tb3_J301403"
        str_SQL &= ",tb3.J301404 as tb3_J301404"
        str_SQL &= ",tb3.J301405 as tb3_J301405"
        str_SQL &= ",tb3.J301406 as tb3_J301406"
        str_SQL &= ",tb3.J301407 as tb3_J301407"
        str_SQL &= ",tb3.J301501 as tb3_J301501"
        str_SQL &= ",tb3.J301502 as tb3_J301502"
        str_SQL &= ",tb3.J301503 as tb3_J301503"
        str_SQL &= ",tb3.J301504 as tb3_J301504"
        str_SQL &= ",tb3.J301505 as tb3_J301505"
        str_SQL &= ",tb3.J301506 as tb3_J301506"
        str_SQL &= ",tb3.J301507 as tb3_J301507"
        ' The list jumps from the J30150x group straight to J30170x.
        str_SQL &= ",tb3.J301701 as tb3_J301701"
        str_SQL &= ",tb3.J301702 as tb3_J301702"
        str_SQL &= ",tb3.J301703 as tb3_J301703"
        str_SQL &= ",tb3.J301704 as tb3_J301704"
        str_SQL &= ",tb3.J301705 as tb3_J301705"
        str_SQL &= ",tb3.J301706 as tb3_J301706"
        str_SQL &= ",tb3.J301707 as tb3_J301707"
        str_SQL &= ",tb3.J301801 as tb3_J301801"
        str_SQL &= ",tb3.J301802 as tb3_J301802"
        str_SQL &= ",tb3.J301803 as tb3_J301803"
        str_SQL &= ",tb3.J301804 as tb3_J301804"
        str_SQL &= ",tb3.J301805 as tb3_J301805"
        str_SQL &= ",tb3.J301806 as tb3_J301806"
        str_SQL &= ",tb3.J301807 as tb3_J301807"
        str_SQL &= ",tb3.J301001 as tb3_J301001"
        str_SQL &= ",tb3.J301002 as tb3_J301002"
        str_SQL &= ",tb3.J301003 as tb3_J301003"
        str_SQL &= ",tb3.J301004 as tb3_J301004"
        str_SQL &= ",tb3.J301005 as tb3_J301005"
        str_SQL &= ",tb3.J301006 as tb3_J301006"
        str_SQL &= ",tb3.J301007 as tb3_J301007"
        str_SQL &= ",tb3.J301901 as tb3_J301901"
        str_SQL &= ",tb3.J301902 as tb3_J301902"
        str_SQL &= ",tb3.J301903 as tb3_J301903"
        str_SQL &= ",tb3.J301904 as tb3_J301904"
        str_SQL &= ",tb3.J301905 as tb3_J301905"
        str_SQL &= ",tb3.J301906 as tb3_J301906"
        str_SQL &= ",tb3.J301907 as tb3_J301907"
        ' tb4 follows tb3's layout with J4 in place of J3, also without a 6 group.
        str_SQL &= ",tb4.J401101 as tb4_J401101"
        str_SQL &= ",tb4.J401102 as tb4_J401102"
        str_SQL &= ",tb4.J401103 as tb4_J401103"
        str_SQL &= ",tb4.J401104 as tb4_J401104"
        str_SQL &= ",tb4.J401105 as tb4_J401105"
        str_SQL &= ",tb4.J401106 as tb4_J401106"
        str_SQL &= ",tb4.J401107 as tb4_J401107"
        str_SQL &= ",tb4.J401201 as tb4_J401201"
        str_SQL &= ",tb4.J401202 as tb4_J401202"
        str_SQL &= ",tb4.J401203 as tb4_J401203"
        str_SQL &= ",tb4.J401204 as tb4_J401204"
        str_SQL &= ",tb4.J401205 as tb4_J401205"
        str_SQL &= ",tb4.J401206 as tb4_J401206"
        str_SQL &= ",tb4.J401207 as tb4_J401207"
        str_SQL &= ",tb4.J401301 as tb4_J401301"
        str_SQL &= ",tb4.J401302 as tb4_J401302"
        str_SQL &= ",tb4.J401303 as tb4_J401303"
        str_SQL &= ",tb4.J401304 as tb4_J401304"
        str_SQL &= ",tb4.J401305 as tb4_J401305"
        str_SQL &= ",tb4.J401306 as tb4_J401306"
        str_SQL &= ",tb4.J401307 as tb4_J401307"
        str_SQL &= ",tb4.J401401 as tb4_J401401"
        str_SQL &= ",tb4.J401402 as tb4_J401402"
        str_SQL &= ",tb4.J401403 as tb4_J401403"
        str_SQL &= ",tb4.J401404 as tb4_J401404"
        str_SQL &= ",tb4.J401405 as tb4_J401405"
        str_SQL &= ",tb4.J401406 as tb4_J401406"
        str_SQL &= ",tb4.J401407 as tb4_J401407"
        str_SQL &= ",tb4.J401501 as tb4_J401501"
        str_SQL &= ",tb4.J401502 as tb4_J401502"
        str_SQL &= ",tb4.J401503 as tb4_J401503"
        str_SQL &= ",tb4.J401504 as tb4_J401504"
        str_SQL &= ",tb4.J401505 as tb4_J401505"
        str_SQL &= ",tb4.J401506 as tb4_J401506"
        str_SQL &= ",tb4.J401507 as tb4_J401507"
        str_SQL &= ",tb4.J401701 as tb4_J401701"
        str_SQL &= ",tb4.J401702 as tb4_J401702"
        str_SQL &= ",tb4.J401703 as tb4_J401703"
        str_SQL &= ",tb4.J401704 as tb4_J401704"
        str_SQL &= ",tb4.J401705 as tb4_J401705"
        str_SQL &= ",tb4.J401706 as tb4_J401706"
        str_SQL &= ",tb4.J401707 as tb4_J401707"
        str_SQL &= ",tb4.J401801 as tb4_J401801"
        str_SQL &= ",tb4.J401802 as tb4_J401802"
        str_SQL &= ",tb4.J401803 as tb4_J401803"
        str_SQL &= ",tb4.J401804 as tb4_J401804"
        str_SQL &= ",tb4.J401805 as tb4_J401805"
        str_SQL &= ",tb4.J401806 as tb4_J401806"
        str_SQL &= ",tb4.J401807 as tb4_J401807"
        str_SQL &= ",tb4.J401001 as tb4_J401001"
        str_SQL &= ",tb4.J401002 as tb4_J401002"
        str_SQL &= ",tb4.J401003 as tb4_J401003"
        str_SQL &= ",tb4.J401004 as tb4_J401004"
        str_SQL &= ",tb4.J401005 as tb4_J401005"
        str_SQL &= ",tb4.J401006 as tb4_J401006"
        str_SQL &= ",tb4.J401007 as tb4_J401007"
        str_SQL &= ",tb4.J401901 as tb4_J401901"
        str_SQL &= ",tb4.J401902 as tb4_J401902"
        str_SQL &= ",tb4.J401903 as tb4_J401903"
        str_SQL &= ",tb4.J401904 as tb4_J401904"
        str_SQL &= ",tb4.J401905 as tb4_J401905"
        str_SQL &= ",tb4.J401906 as tb4_J401906"
        str_SQL &= ",tb4.J401907 as tb4_J401907"
        ' HNAME looks up 保険者マスタ with the same TCD and HCD condition as the hm1 join below, so it
        ' names the same insurer row as hm1_HNM. If no row matches, the scalar subquery yields
        ' NULL. If more than one row matches, the database rejects the query at run time.
        str_SQL &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Each JISY09F32 value is a separate scalar subquery keyed on tb1's NENDO, TCD and HCD. A
        ' missing row gives NULL for that column, and more than one matching row makes the
        ' statement fail. Per prefix, the columns taken are 01 to 06, 08 and 09 for J1 and J2, and
        ' 01 to 05, 08 and 09 for J3 and J4.
        str_SQL &= ",(select J1501 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1501"
        str_SQL &= ",(select J1502 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1502"
        str_SQL &= ",(select J1503 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1503"
        str_SQL &= ",(select J1504 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1504"
        str_SQL &= ",(select J1505 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1505"
        str_SQL &= ",(select J1506 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1506"
        str_SQL &= ",(select J1508 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1508"
        str_SQL &= ",(select J1509 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1509"
        str_SQL &= ",(select J2501 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2501"
        str_SQL &= ",(select J2502 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2502"
        str_SQL &= ",(select J2503 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2503"
        str_SQL &= ",(select J2504 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2504"
        str_SQL &= ",(select J2505 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2505"
        str_SQL &= ",(select J2506 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2506"
        str_SQL &= ",(select J2508 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2508"
        str_SQL &= ",(select J2509 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2509"
        str_SQL &= ",(select J3501 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3501"
        str_SQL &= ",(select J3502 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3502"
        str_SQL &= ",(select J3503 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3503"
        str_SQL &= ",(select J3504 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3504"
        str_SQL &= ",(select J3505 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3505"
        str_SQL &= ",(select J3508 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3508"
        str_SQL &= ",(select J3509 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3509"
        str_SQL &= ",(select J4501 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4501"
        str_SQL &= ",(select J4502 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4502"
        str_SQL &= ",(select J4503 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4503"
        str_SQL &= ",(select J4504 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4504"
        str_SQL &= ",(select J4505 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4505"
        str_SQL &= ",(select J4508 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4508"
        str_SQL &= ",(select J4509 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4509"
        ' J0151 uses the same key as the other JISY09F32 lookups, so it reads the same row.
        str_SQL &= ",(select J0151 from JISY09F32 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J0151"
        '基準日(年度)から和暦年
        str_SQL &= ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        ' Each WarekiN label is computed once in VB and embedded as a quoted literal, so every
        ' result row carries the same text. DateAdd with "yyyy" shifts gﾈﾝﾄﾞ by N whole years; for
        ' example, N = 3 labels the year three after the base. Spaces returned by GetWareki are
        ' removed before embedding.
        str_SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        str_SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        str_SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        str_SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        str_SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        '基準日(年度)から和暦年
        str_SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        ' The backward labels mirror the forward ones. Wareki01, just above, is one year before
        ' gﾈﾝﾄﾞ, and Wareki05 is five years before.
        str_SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        str_SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        str_SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        str_SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' hm1 and tm1 are left joins, so these name columns are NULL when the insurer or
        ' prefecture master has no matching row, and the data row is still returned.
        str_SQL &= ", hm1.TNM as hm1_TNM"
        str_SQL &= ", hm1.HNM as hm1_HNM"
        str_SQL &= ", tm1.TNM as tm1_TNM"
        '↓2023/09/28 四役統合システム開発
        str_SQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '↑2023/09/28 四役統合システム開発
        str_SQL &= ", jm1.印刷F as jm1_印刷F"
        ' The check date is returned as stored, while the check time is formatted by to_char as a
        ' 24-hour HH24:MI:SS string.
        str_SQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        str_SQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1 is the era record whose SDATE to EDATE range covers gﾈﾝﾄﾞ, per the join further
        ' down.
        str_SQL &= ", gm1.GENGO as gm1_GENGO"
        str_SQL &= ", gm1.SDATE as gm1_SDATE"

        ' gm2 is the era record covering gﾈﾝｹﾞﾂ.
        str_SQL &= ", gm2.GENGO as gm2_GENGO"
        str_SQL &= ", gm2.SDATE as gm2_SDATE"

        ' gm3 is the era record covering w_stuki, the shifted month computed next.
        str_SQL &= ", gm3.GENGO as gm3_GENGO"
        str_SQL &= ", gm3.SDATE as gm3_SDATE"

        ' w_stuki is set from gﾈﾝｹﾞﾂ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. It feeds both the stuki column and the gm3
        ' era join, so both reflect the same shifted month.
        Dim w_stuki As Date
        ' In VB, And binds tighter than Or, so the condition reads (1 to 299) Or 0 Or 999. Those
        ' insurer numbers move gﾈﾝｹﾞﾂ back three months, and every other number moves it back two.
        ' For example, with a June base, number 150 gives March and number 300 gives April. IIf
        ' evaluates both DateAdd calls whichever branch is chosen.
        w_stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or
                           gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or
                           gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is embedded using the default string conversion of a VB Date, whereas the gm3 join
        ' below uses the yyyyMMdd form of the same value.
        str_SQL &= ",'" & w_stuki & "' as stuki"

        ' The inner joins keep only tb1 rows that also have a row with the same NENDO, TCD and HCD
        ' in tb2, tb3 and tb4. A key missing from any of them drops that row from the output.
        str_SQL &= " from JISYFINP1 as tb1"
        str_SQL &= " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        str_SQL &= " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        str_SQL &= " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' Insurer master rows are matched on TCD and HCD only, not on year.
        str_SQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' The prefecture master is matched on TCD alone.
        str_SQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery removes exact duplicate status rows before joining. DIV = 'J' sits
        ' in the join condition rather than the where clause, so rows without a J status still
        ' appear with NULL status columns. Status rows for one key that differ in any column each
        ' produce a separate output row.
        str_SQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The era joins have no condition on tb1, so each data row pairs with every GENGO row
        ' whose range covers the date. The dates are compared as yyyyMMdd strings, which sort in
        ' date order. No covering range gives NULL era columns, and overlapping ranges repeat the
        ' data row.
        str_SQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same range test as gm1, applied to gﾈﾝｹﾞﾂ.
        str_SQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Same range test, applied to the shifted w_stuki date.
        str_SQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & w_stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & w_stuki.ToString("yyyyMMdd") & "'"

        ' 基準日(年度)指定
        str_SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        ' 都道府県指定
        str_SQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        '↓2023/09/28 四役統合システム開発
        str_SQL &= " ORDER BY tb1.hcd "
        '↑2023/09/28 四役統合システム開発
        str_SQL &= ";"

        ' Both the PrintExec call and its result handling sit inside this block, so a failure
        ' there reaches the rethrow below.
        Try

            'PDF作成起動
            If PrintExec("J08031F印", str_SQL) Then
                ' Reached only when PrintExec reports success; otherwise the False set at the top
                ' stands.
                J08031F印_Print = True
            End If

        Catch ex As Exception
            ' The new exception's message is the report key followed directly by the original
            ' message, with no separator. The original exception is kept as InnerException, so its
            ' stack trace is preserved for the caller.
            Throw New Exception("J08031F印" & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
