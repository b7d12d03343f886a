' Builds a single SQL query as text and hands it, with the report name "J08022F印", to PrintExec;
' the Boolean result of that call becomes the result of J08022F印_Print. The query joins four
' tables on NENDO, TCD and HCD. It adds master-table names, per-key values from JISY09F22A, and
' eleven year-offset strings as constant columns. It also adds era rows from GENGO and a status
' row from 状況F. The method reads gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ when it is called,
' so those must already hold the wanted values before it runs.
Imports System.Web.UI
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Text.RegularExpressions
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrintJ : Inherits System.Web.UI.Page
#Region "クラス宣言"

#End Region

#Region "Printメソッド"

    ''' <summary>
    ''' Returns True only when PrintExec returns True for the built query; it returns False when
    ''' PrintExec returns False, and it rethrows when anything inside the Try fails.
    ''' </summary>
    Public Function J08022F印_Print() As Boolean

        ' The default result is False, so a PrintExec call that returns False leaves the method
        ' reporting failure without any other action.
        J08022F印_Print = False

        ' The statement is assembled in a fixed order: the select list, then the FROM and JOIN
        ' clauses, then WHERE and ORDER BY. Anything appended out of this order produces invalid
        ' SQL.
        Dim SQL As String
        SQL = ""
        SQL = "select "
        SQL += " tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.NENDO as tb1_NENDO"
        ' The tb1 columns run over groups 1 to 8, then 0, then 9, with suffixes 01 to 07 in each,
        ' 70 columns in all. Each column is renamed with a tb1_ prefix, for example J101101
        ' becomes tb1_J101101.
        SQL += ",tb1.J101101 as tb1_J101101"
        SQL += ",tb1.J101102 as tb1_J101102"
        SQL += ",tb1.J101103 as tb1_J101103"
        SQL += ",tb1.J101104 as tb1_J101104"
        SQL += ",tb1.J101105 as tb1_J101105"
        SQL += ",tb1.J101106 as tb1_J101106"
        SQL += ",tb1.J101107 as tb1_J101107"
        SQL += ",tb1.J101201 as tb1_J101201"
        SQL += ",tb1.J101202 as tb1_J101202"
        SQL += ",tb1.J101203 as tb1_J101203"
        SQL += ",tb1.J101204 as tb1_J101204"
        SQL += ",tb1.J101205 as tb1_J101205"
        SQL += ",tb1.J101206 as tb1_J101206"
        SQL += ",tb1.J101207 as tb1_J101207"
        SQL += ",tb1.J101301 as tb1_J101301"
        SQL += ",tb1.J101302 as tb1_J101302"
        SQL += ",tb1.J101303 as tb1_J101303"
        SQL += ",tb1.J101304 as tb1_J101304"
        SQL += ",tb1.J101305 as tb1_J101305"
        SQL += ",tb1.J101306 as tb1_J101306"
        SQL += ",tb1.J101307 as tb1_J101307"
        SQL += ",tb1.J101401 as tb1_J101401"
        SQL += ",tb1.J101402 as tb1_J101402"
        SQL += ",tb1.J101403 as tb1_J101403"
        SQL += ",tb1.J101404 as tb1_J101404"
        SQL += ",tb1.J101405 as tb1_J101405"
        SQL += ",tb1.J101406 as tb1_J101406"
        SQL += ",tb1.J101407 as tb1_J101407"
        SQL += ",tb1.J101501 as tb1_J101501"
        SQL += ",tb1.J101502 as tb1_J101502"
        SQL += ",tb1.J101503 as tb1_J101503"
        SQL += ",tb1.J101504 as tb1_J101504"
        SQL += ",tb1.J101505 as tb1_J101505"
        SQL += ",tb1.J101506 as tb1_J101506"
        SQL += ",tb1.J101507 as tb1_J101507"
        SQL += ",tb1.J101601 as tb1_J101601"
        SQL += ",tb1.J101602 as tb1_J101602"
        SQL += ",tb1.J101603 as tb1_J101603"
        SQL += ",tb1.J101604 as tb1_J101604"
        SQL += ",tb1.J101605 as tb1_J101605"
        SQL += ",tb1.J101606 as tb1_J101606"
        SQL += ",tb1.J101607 as tb1_J101607"
        SQL += ",tb1.J101701 as tb1_J101701"
        SQL += ",tb1.J101702 as tb1_J101702"
        SQL += ",tb1.J101703 as tb1_J101703"
        SQL += ",tb1.J101704 as tb1_J101704"
        SQL += ",tb1.J101705 as tb1_J101705"
        SQL += ",tb1.J101706 as tb1_J101706"
        SQL += ",tb1.J101707 as tb1_J101707"
        SQL += ",tb1.J101801 as tb1_J101801"
        SQL += ",tb1.J101802 as tb1_J101802"
        SQL += ",tb1.J101803 as tb1_J101803"
        SQL += ",tb1.J101804 as tb1_J101804"
        SQL += ",tb1.J101805 as tb1_J101805"
        SQL += ",tb1.J101806 as tb1_J101806"
        SQL += ",tb1.J101807 as tb1_J101807"
        SQL += ",tb1.J101001 as tb1_J101001"
        SQL += ",tb1.J101002 as tb1_J101002"
        SQL += ",tb1.J101003 as tb1_J101003"
        SQL += ",tb1.J101004 as tb1_J101004"
        SQL += ",tb1.J101005 as tb1_J101005"
        SQL += ",tb1.J101006 as tb1_J101006"
        SQL += ",tb1.J101007 as tb1_J101007"
        SQL += ",tb1.J101901 as tb1_J101901"
        SQL += ",tb1.J101902 as tb1_J101902"
        SQL += ",tb1.J101903 as tb1_J101903"
        SQL += ",tb1.J101904 as tb1_J101904"
        SQL += ",tb1.J101905 as tb1_J101905"
        SQL += ",tb1.J101906 as tb1_J101906"
        SQL += ",tb1.J101907 as tb1_J101907"
        ' tb2 repeats the tb1 pattern with the J20 prefix: groups 1 to 8, 0 and 9, each with
        ' suffixes 01 to 07, 70 columns, aliased tb2_.
        SQL += ",tb2.J201101 as tb2_J201101"
        SQL += ",tb2.J201102 as tb2_J201102"
        SQL += ",tb2.J201103 as tb2_J201103"
        SQL += ",tb2.J201104 as tb2_J201104"
        SQL += ",tb2.J201105 as tb2_J201105"
        SQL += ",tb2.J201106 as tb2_J201106"
        SQL += ",tb2.J201107 as tb2_J201107"
        SQL += ",tb2.J201201 as tb2_J201201"
        SQL += ",tb2.J201202 as tb2_J201202"
        SQL += ",tb2.J201203 as tb2_J201203"
        SQL += ",tb2.J201204 as tb2_J201204"
        SQL += ",tb2.J201205 as tb2_J201205"
        SQL += ",tb2.J201206 as tb2_J201206"
        SQL += ",tb2.J201207 as tb2_J201207"
        SQL += ",tb2.J201301 as tb2_J201301"
        SQL += ",tb2.J201302 as tb2_J201302"
        SQL += ",tb2.J201303 as tb2_J201303"
        SQL += ",tb2.J201304 as tb2_J201304"
        SQL += ",tb2.J201305 as tb2_J201305"
        SQL += ",tb2.J201306 as tb2_J201306"
        SQL += ",tb2.J201307 as tb2_J201307"
        SQL += ",tb2.J201401 as tb2_J201401"
        SQL += ",tb2.J201402 as tb2_J201402"
        SQL += ",tb2.J201403 as tb2_J201403"
        SQL += ",tb2.J201404 as tb2_J201404"
        SQL += ",tb2.J201405 as tb2_J201405"
        SQL += ",tb2.J201406 as tb2_J201406"
        SQL += ",tb2.J201407 as tb2_J201407"
        SQL += ",tb2.J201501 as tb2_J201501"
        SQL += ",tb2.J201502 as tb2_J201502"
        SQL += ",tb2.J201503 as tb2_J201503"
        SQL += ",tb2.J201504 as tb2_J201504"
        SQL += ",tb2.J201505 as tb2_J201505"
        SQL += ",tb2.J201506 as tb2_J201506"
        SQL += ",tb2.J201507 as tb2_J201507"
        SQL += ",tb2.J201601 as tb2_J201601"
        SQL += ",tb2.J201602 as tb2_J201602"
        SQL += ",tb2.J201603 as tb2_J201603"
        SQL += ",tb2.J201604 as tb2_J201604"
        SQL += ",tb2.J201605 as tb2_J201605"
        SQL += ",tb2.J201606 as tb2_J201606"
        SQL += ",tb2.J201607 as tb2_J201607"
        SQL += ",tb2.J201701 as tb2_J201701"
        SQL += ",tb2.J201702 as tb2_J201702"
        SQL += ",tb2.J201703 as tb2_J201703"
        SQL += ",tb2.J201704 as tb2_J201704"
        SQL += ",tb2.J201705 as tb2_J201705"
        SQL += ",tb2.J201706 as tb2_J201706"
        SQL += ",tb2.J201707 as tb2_J201707"
        SQL += ",tb2.J201801 as tb2_J201801"
        SQL += ",tb2.J201802 as tb2_J201802"
        SQL += ",tb2.J201803 as tb2_J201803"
        SQL += ",tb2.J201804 as tb2_J201804"
        SQL += ",tb2.J201805 as tb2_J201805"
        SQL += ",tb2.J201806 as tb2_J201806"
        SQL += ",tb2.J201807 as tb2_J201807"
        SQL += ",tb2.J201001 as tb2_J201001"
        SQL += ",tb2.J201002 as tb2_J201002"
        SQL += ",tb2.J201003 as tb2_J201003"
        SQL += ",tb2.J201004 as tb2_J201004"
        SQL += ",tb2.J201005 as tb2_J201005"
        SQL += ",tb2.J201006 as tb2_J201006"
        SQL += ",tb2.J201007 as tb2_J201007"
        SQL += ",tb2.J201901 as tb2_J201901"
        SQL += ",tb2.J201902 as tb2_J201902"
        SQL += ",tb2.J201903 as tb2_J201903"
        SQL += ",tb2.J201904 as tb2_J201904"
        SQL += ",tb2.J201905 as tb2_J201905"
        SQL += ",tb2.J201906 as tb2_J201906"
        SQL += ",tb2.J201907 as tb2_J201907"
        ' tb3 has no group 6 (J3016xx), so it contributes 63 columns: groups 1 to 5, 7, 8, 0 and 9
        ' with suffixes 01 to 07.
        SQL += ",tb3.J301101 as tb3_J301101"
        SQL += ",tb3.J301102 as tb3_J301102"
        SQL += ",tb3.J301103 as tb3_J301103"
        SQL += ",tb3.J301104 as tb3_J301104"
        SQL += ",tb3.J301105 as tb3_J301105"
        SQL += ",tb3.J301106 as tb3_J301106"
        SQL += ",tb3.J301107 as tb3_J301107"
        SQL += ",tb3.J301201 as tb3_J301201"
        SQL += ",tb3.J301202 as tb3_J301202"
        SQL += ",tb3.J301203 as tb3_J301203"
        SQL += ",tb3.J301204 as tb3_J301204"
        SQL += ",tb3.J301205 as tb3_J301205"
        SQL += ",tb3.J301206 as tb3_J301206"
        SQL += ",tb3.J301207 as tb3_J301207"
        SQL += ",tb3.J301301 as tb3_J301301"
        SQL += ",tb3.J301302 as tb3_J301302"
        SQL += ",tb3.J301303 as tb3_J301303"
        SQL += ",tb3.J301304 as tb3_J301304"
        SQL += ",tb3.J301305 as tb3_J301305"
        SQL += ",tb3.J301306 as tb3_J301306"
        SQL += ",tb3.J301307 as tb3_J301307"
        SQL += ",tb3.J301401 as tb3_J301401"
        SQL += ",tb3.J301402 as tb3_J301402"
        SQL += ",tb3.J301403 as tb3_J301403"
        SQL += ",tb3.J301404 as tb3_J301404"
        SQL += ",tb3.J301405 as tb3_J301405"
        SQL += ",tb3.J301406 as tb3_J301406"
        SQL += ",tb3.J301407 as tb3_J301407"
        SQL += ",tb3.J301501 as tb3_J301501"
        SQL += ",tb3.J301502 as tb3_J301502"
        SQL += ",tb3.J301503 as tb3_J301503"
        SQL += ",tb3.J301504 as tb3_J301504"
        SQL += ",tb3.J301505 as tb3_J301505"
        SQL += ",tb3.J301506 as tb3_J301506"
        SQL += ",tb3.J301507 as tb3_J301507"
        SQL += ",tb3.J301701 as tb3_J301701"
        SQL += ",tb3.J301702 as tb3_J301702"
        SQL += ",tb3.J301703 as tb3_J301703"
        SQL += ",tb3.J301704 as tb3_J301704"
        SQL += ",tb3.J301705 as tb3_J301705"
        SQL += ",tb3.J301706 as tb3_J301706"
        SQL += ",tb3.J301707 as tb3_J301707"
        SQL += ",tb3.J301801 as tb3_J301801"
        SQL += ",tb3.J301802 as tb3_J301802"
        SQL += ",tb3.J301803 as tb3_J301803"
        SQL += ",tb3.J301804 as tb3_J301804"
        SQL += ",tb3.J301805 as tb3_J301805"
        SQL += ",tb3.J301806 as tb3_J301806"
        SQL += ",tb3.J301807 as tb3_J301807"
        SQL += ",tb3.J301001 as tb3_J301001"
        SQL += ",tb3.J301002 as tb3_J301002"
        SQL += ",tb3.J301003 as tb3_J301003"
        SQL += ",tb3.J301004 as tb3_J301004"
        SQL += ",tb3.J301005 as tb3_J301005"
        SQL += ",tb3.J301006 as tb3_J301006"
        SQL += ",tb3.J301007 as tb3_J301007"
        SQL += ",tb3.J301901 as tb3_J301901"
        SQL += ",tb3.J301902 as tb3_J301902"
        SQL += ",tb3.J301903 as tb3_J301903"
        SQL += ",tb3.J301904 as tb3_J301904"
        SQL += ",tb3.J301905 as tb3_J301905"
        SQL += ",tb3.J301906 as tb3_J301906"
        SQL += ",tb3.J301907 as tb3_J301907"
        ' tb4 follows the same 63-column layout as tb3, with no group 6, and uses the tb4_ alias
        ' prefix.
        SQL += ",tb4.J401101 as tb4_J401101"
        SQL += ",tb4.J401102 as tb4_J401102"
        SQL += ",tb4.J401103 as tb4_J401103"
        SQL += ",tb4.J401104 as tb4_J401104"
        SQL += ",tb4.J401105 as tb4_J401105"
        SQL += ",tb4.J401106 as tb4_J401106"
        SQL += ",tb4.J401107 as tb4_J401107"
        SQL += ",tb4.J401201 as tb4_J401201"
        SQL += ",tb4.J401202 as tb4_J401202"
        SQL += ",tb4.J401203 as tb4_J401203"
        SQL += ",tb4.J401204 as tb4_J401204"
        SQL += ",tb4.J401205 as tb4_J401205"
        SQL += ",tb4.J401206 as tb4_J401206"
        SQL += ",tb4.J401207 as tb4_J401207"
        SQL += ",tb4.J401301 as tb4_J401301"
        SQL += ",tb4.J401302 as tb4_J401302"
        SQL += ",tb4.J401303 as tb4_J401303"
        SQL += ",tb4.J401304 as tb4_J401304"
        SQL += ",tb4.J401305 as tb4_J401305"
        SQL += ",tb4.J401306 as tb4_J401306"
        SQL += ",tb4.J401307 as tb4_J401307"
        SQL += ",tb4.J401401 as tb4_J401401"
        SQL += ",tb4.J401402 as tb4_J401402"
        SQL += ",tb4.J401403 as tb4_J401403"
        SQL += ",tb4.J401404 as tb4_J401404"
        SQL += ",tb4.J401405 as tb4_J401405"
        SQL += ",tb4.J401406 as tb4_J401406"
        SQL += ",tb4.J401407 as tb4_J401407"
        SQL += ",tb4.J401501 as tb4_J401501"
        SQL += ",tb4.J401502 as tb4_J401502"
        SQL += ",tb4.J401503 as tb4_J401503"
        SQL += ",tb4.J401504 as tb4_J401504"
        SQL += ",tb4.J401505 as tb4_J401505"
        SQL += ",tb4.J401506 as tb4_J401506"
        SQL += ",tb4.J401507 as tb4_J401507"
        SQL += ",tb4.J401701 as tb4_J401701"
        SQL += ",tb4.J401702 as tb4_J401702"
        SQL += ",tb4.J401703 as tb4_J401703"
        SQL += ",tb4.J401704 as tb4_J401704"
        SQL += ",tb4.J401705 as tb4_J401705"
        SQL += ",tb4.J401706 as tb4_J401706"
        SQL += ",tb4.J401707 as tb4_J401707"
        SQL += ",tb4.J401801 as tb4_J401801"
        SQL += ",tb4.J401802 as tb4_J401802"
        SQL += ",tb4.J401803 as tb4_J401803"
        SQL += ",tb4.J401804 as tb4_J401804"
        SQL += ",tb4.J401805 as tb4_J401805"
        SQL += ",tb4.J401806 as tb4_J401806"
        SQL += ",tb4.J401807 as tb4_J401807"
        SQL += ",tb4.J401001 as tb4_J401001"
        SQL += ",tb4.J401002 as tb4_J401002"
        SQL += ",tb4.J401003 as tb4_J401003"
        SQL += ",tb4.J401004 as tb4_J401004"
        SQL += ",tb4.J401005 as tb4_J401005"
        SQL += ",tb4.J401006 as tb4_J401006"
        SQL += ",tb4.J401007 as tb4_J401007"
        SQL += ",tb4.J401901 as tb4_J401901"
        SQL += ",tb4.J401902 as tb4_J401902"
        SQL += ",tb4.J401903 as tb4_J401903"
        SQL += ",tb4.J401904 as tb4_J401904"
        SQL += ",tb4.J401905 as tb4_J401905"
        SQL += ",tb4.J401906 as tb4_J401906"
        SQL += ",tb4.J401907 as tb4_J401907"

        '保険者名項目
        SQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        '検査区分 0:無検査 / 1:簡易検査 / 2:詳細検査
        SQL += ",(select J1501 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1501"
        ' Each of these is a scalar subquery keyed on the same NENDO, TCD and HCD as the tb1 row.
        ' If JISY09F22A has no matching row, the column is NULL. If it has more than one matching
        ' row, the database rejects the whole query, because a scalar subquery must return at most
        ' one row.
        SQL += ",(select J1502 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1502"
        SQL += ",(select J1503 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1503"
        SQL += ",(select J1504 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1504"
        SQL += ",(select J1505 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1505"
        SQL += ",(select J1506 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1506"
        SQL += ",(select J1508 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1508"
        SQL += ",(select J1509 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1509"
        '本人・家族
        SQL += ",(select J2501 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2501"
        ' The J2 group takes the same suffix set as J1: 01 to 06, 08 and 09.
        SQL += ",(select J2502 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2502"
        SQL += ",(select J2503 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2503"
        SQL += ",(select J2504 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2504"
        SQL += ",(select J2505 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2505"
        SQL += ",(select J2506 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2506"
        SQL += ",(select J2508 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2508"
        SQL += ",(select J2509 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2509"
        '生活習慣病
        SQL += ",(select J3501 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3501"
        ' The J3 group has no 06, so it takes 01 to 05, 08 and 09, seven columns against eight for
        ' J1 and J2.
        SQL += ",(select J3502 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3502"
        SQL += ",(select J3503 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3503"
        SQL += ",(select J3504 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3504"
        SQL += ",(select J3505 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3505"
        SQL += ",(select J3508 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3508"
        SQL += ",(select J3509 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3509"
        '人間ドック
        SQL += ",(select J4501 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4501"
        ' The J4 group matches J3, with suffixes 01 to 05, 08 and 09.
        SQL += ",(select J4502 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4502"
        SQL += ",(select J4503 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4503"
        SQL += ",(select J4504 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4504"
        SQL += ",(select J4505 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4505"
        SQL += ",(select J4508 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4508"
        SQL += ",(select J4509 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4509"
        ' J0151 is a single extra column from the same JISY09F22A row and sits outside the four
        ' numbered groups.
        SQL += ",(select J0151 from JISY09F22A where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J0151"

        '年度項目
        SQL += ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' DateAdd with "yyyy" moves gﾈﾝﾄﾞ by whole years, so Wareki1 to Wareki5 are built from
        ' gﾈﾝﾄﾞ plus 1 to 5 years. Each string has all its spaces removed and is embedded as a
        ' quoted literal, so every result row carries the same value.
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Wareki01 to Wareki05 are the matching strings for 1 to 5 years before gﾈﾝﾄﾞ. With Wareki
        ' and Wareki1 to Wareki5, they cover an eleven-year span centred on gﾈﾝﾄﾞ.
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        ' hm1 and tm1 come from left joins, so these name columns are NULL when no master row
        ' matches, and the data row is still returned.
        SQL += ", hm1.TNM as hm1_TNM"
        SQL += ", hm1.HNM as hm1_HNM"

        SQL += ", tm1.TNM as tm1_TNM"

        ' The result is a three-digit, zero-padded code. If oldhcd is 7, it gives '007'. If oldhcd
        ' is 0 or NULL, the test is not true and hcd is used instead, so hcd 12 gives '012'. The
        ' FM prefix stops to_char adding a leading blank for the sign.
        SQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' The jm1 columns come from the status rows with DIV 'J', and they are NULL when no such
        ' row exists for the key.
        SQL += ", jm1.印刷F as jm1_印刷F"

        SQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is formatted as a 24-hour 'HH24:MI:SS' string in the database, so the
        ' time reaches the report as text and not as a time value.
        SQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the GENGO rows whose date ranges contain gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and Edate
        ' respectively. Each pair of columns is NULL when no range matches.
        SQL += ", gm1.GENGO as gm1_GENGO"
        SQL += ", gm1.SDATE as gm1_SDATE"
        SQL += ", gm2.GENGO as gm2_GENGO"
        SQL += ", gm2.SDATE as gm2_SDATE"
        SQL += ", gm3.GENGO as gm3_GENGO"
        SQL += ", gm3.SDATE as gm3_SDATE"

        ' A gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 1 to 299, 0 or 999 gives gﾈﾝｹﾞﾂ minus 3 months; any other value gives
        ' gﾈﾝｹﾞﾂ minus 2 months. For example, 150 and 999 go back three months, while 300 goes
        ' back two. IIf returns Object, and the result is converted to Date on assignment.
        Dim Edate As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And
                                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or
                                 gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or
                                 gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                                 DateAdd("m", -3, gﾈﾝｹﾞﾂ),
                                 DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' Edate is joined into the SQL through its default Date-to-string form, which depends on
        ' the current culture. This differs from the gm3 join below, which uses the fixed yyyyMMdd
        ' form.
        SQL += ",'" & Edate & "' as stuki"

        ' tb1 drives the row set. Its NENDO, TCD and HCD are the keys that every join and subquery
        ' below matches on.
        SQL += " from JISYFINP1 as tb1"
        ' These are inner joins, so a tb1 row appears only if tb2, tb3 and tb4 all have a row with
        ' the same NENDO, TCD and HCD. A key missing from any one of them drops that row from the
        ' report.
        SQL += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        SQL += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        SQL += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' These are left joins, so a missing 保険者マスタ or 都道府県ﾏｽﾀ row yields NULL names instead of
        ' removing the data row. tm1 matches on TCD alone.
        SQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping by every selected column collapses exact duplicate status rows into one. The
        ' DIV='J' test sits in the join condition, not in WHERE, so rows with no 'J' status still
        ' come through. If two different 'J' rows exist for one key, that tb1 row appears twice.
        SQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The dates are compared as yyyyMMdd strings, whose text order matches calendar order. A
        ' date falls inside a GENGO row when SDATE is on or before it and EDATE is on or after it,
        ' both ends included. If two ranges both contain the date, the row is duplicated.
        SQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 uses the Edate chosen above, so its era depends on the same gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ test that
        ' picked a two- or three-month offset.
        SQL += " left join GENGO as gm3 on gm3.SDATE <= '" & Edate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Edate.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with gﾈﾝﾄﾞ's default string form inside quotes. TCD is compared
        ' unquoted with gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so the report covers one year and one TCD value.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows are ordered by tb1.hcd, so the data reaches PrintExec in HCD order.
        SQL += " ORDER BY tb1.hcd "
        SQL += ";"

        Try
            ' The report name "J08022F印" and the finished SQL are passed together. Only a True
            ' return from PrintExec changes the result from its default False.
            If PrintExec("J08022F印", SQL) Then
                J08022F印_Print = True
            End If
        Catch ex As Exception
            ' Any failure is rethrown with the report name placed directly in front of the
            ' original message, with no separator. The original exception is kept as
            ' InnerException, so its stack trace is preserved.
            Throw New Exception("J08022F印" & ex.Message, ex)
        End Try

    End Function
#End Region

End Class
