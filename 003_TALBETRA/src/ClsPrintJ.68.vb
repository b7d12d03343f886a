' Builds one SQL query that gathers the stored figures for a single report and hands it to
' PrintExec with the report id "J060112印". The query joins JISY07011 (tb1) to JISY07012 (tb2) on
' the shared key. It looks up insurer, prefecture, status and era rows for each record. It also
' adds era-year labels and a derived month, both computed in VB from the shared values gﾈﾝﾄﾞ and
' gﾈﾝｹﾞﾂ. The filter depends on the shared values gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, so
' these must be set before the call. The function returns True only when PrintExec reports
' success, and it rethrows any failure with the report id prefixed.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms


Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Returns False when PrintExec returns anything other than True, and True otherwise. The query
    ''' text is rebuilt on every call, so each call picks up the current values of the shared
    ''' fields.
    ''' </summary>
    Public Function J060112印_Print() As Boolean

        ' Stays False unless PrintExec returns True inside the Try block.
        Dim flg As Boolean = False
        Dim strsql As String = ""

        ' Every tb1 column is aliased with a "tb1_" prefix, and every tb2 column gets "tb2_"
        ' further down. Each result column therefore names the table it came from, and a renamed
        ' alias changes the field name that PrintExec receives.
        strsql = "select "
        strsql &= " tb1.J1021 as tb1_J1021"
        strsql &= ",tb1.J1031 as tb1_J1031"
        strsql &= ",tb1.J1201 as tb1_J1201"
        strsql &= ",tb1.J1211 as tb1_J1211"
        strsql &= ",tb1.NENDO as tb1_NENDO"
        strsql &= ",tb1.TCD as tb1_TCD"
        strsql &= ",tb1.HCD as tb1_HCD"
        strsql &= ",tb1.J2021 as tb1_J2021"
        strsql &= ",tb1.J2031 as tb1_J2031"
        strsql &= ",tb1.J2201 as tb1_J2201"
        strsql &= ",tb1.J2211 as tb1_J2211"
        strsql &= ",tb1.J1205 as tb1_J1205"
        strsql &= ",tb1.J1215 as tb1_J1215"
        strsql &= ",tb1.J1505 as tb1_J1505"
        strsql &= ",tb1.J1515 as tb1_J1515"
        strsql &= ",tb1.J1321 as tb1_J1321"
        strsql &= ",tb1.J1331 as tb1_J1331"
        strsql &= ",tb1.J1501 as tb1_J1501"
        strsql &= ",tb1.J1511 as tb1_J1511"
        strsql &= ",tb1.J2205 as tb1_J2205"
        strsql &= ",tb1.J2215 as tb1_J2215"
        strsql &= ",tb1.J2511 as tb1_J2511"
        strsql &= ",tb1.J2515 as tb1_J2515"
        strsql &= ",tb1.J2321 as tb1_J2321"
        strsql &= ",tb1.J2331 as tb1_J2331"
        strsql &= ",tb1.J2501 as tb1_J2501"
        strsql &= ",tb1.J2505 as tb1_J2505"
        strsql &= ",tb1.J1621 as tb1_J1621"
        strsql &= ",tb1.J1631 as tb1_J1631"
        strsql &= ",tb1.J1801 as tb1_J1801"
        strsql &= ",tb1.J1805 as tb1_J1805"
        strsql &= ",tb1.J1811 as tb1_J1811"
        strsql &= ",tb1.J1815 as tb1_J1815"
        strsql &= ",tb1.J2621 as tb1_J2621"
        strsql &= ",tb1.J2631 as tb1_J2631"
        strsql &= ",tb1.J2801 as tb1_J2801"
        strsql &= ",tb1.J2805 as tb1_J2805"
        strsql &= ",tb1.J2811 as tb1_J2811"
        strsql &= ",tb1.J2815 as tb1_J2815"
        strsql &= ",tb1.J104001 as tb1_J104001"
        strsql &= ",tb1.J104002 as tb1_J104002"
        strsql &= ",tb1.J104003 as tb1_J104003"
        strsql &= ",tb1.J104004 as tb1_J104004"
        strsql &= ",tb1.J104005 as tb1_J104005"
        strsql &= ",tb1.J104006 as tb1_J104006"
        strsql &= ",tb1.J104007 as tb1_J104007"
        strsql &= ",tb1.J104008 as tb1_J104008"
        strsql &= ",tb1.J104009 as tb1_J104009"
        strsql &= ",tb1.J104101 as tb1_J104101"
        strsql &= ",tb1.J104102 as tb1_J104102"
        strsql &= ",tb1.J104103 as tb1_J104103"
        strsql &= ",tb1.J104104 as tb1_J104104"
        strsql &= ",tb1.J104105 as tb1_J104105"
        strsql &= ",tb1.J104106 as tb1_J104106"
        strsql &= ",tb1.J104107 as tb1_J104107"
        strsql &= ",tb1.J104108 as tb1_J104108"
        strsql &= ",tb1.J104109 as tb1_J104109"
        strsql &= ",tb1.J104401 as tb1_J104401"
        strsql &= ",tb1.J104402 as tb1_J104402"
        strsql &= ",tb1.J104403 as tb1_J104403"
        strsql &= ",tb1.J104404 as tb1_J104404"
        strsql &= ",tb1.J104405 as tb1_J104405"
        strsql &= ",tb1.J104406 as tb1_J104406"
        strsql &= ",tb1.J104407 as tb1_J104407"
        strsql &= ",tb1.J104408 as tb1_J104408"
        strsql &= ",tb1.J104409 as tb1_J104409"
        strsql &= ",tb1.J104501 as tb1_J104501"
        strsql &= ",tb1.J104502 as tb1_J104502"
        strsql &= ",tb1.J104503 as tb1_J104503"
        strsql &= ",tb1.J104504 as tb1_J104504"
        strsql &= ",tb1.J104505 as tb1_J104505"
        strsql &= ",tb1.J104506 as tb1_J104506"
        strsql &= ",tb1.J104507 as tb1_J104507"
        strsql &= ",tb1.J104508 as tb1_J104508"
        strsql &= ",tb1.J104509 as tb1_J104509"
        strsql &= ",tb1.J204001 as tb1_J204001"
        strsql &= ",tb1.J204002 as tb1_J204002"
        strsql &= ",tb1.J204003 as tb1_J204003"
        strsql &= ",tb1.J204004 as tb1_J204004"
        strsql &= ",tb1.J204005 as tb1_J204005"
        strsql &= ",tb1.J204006 as tb1_J204006"
        strsql &= ",tb1.J204007 as tb1_J204007"
        strsql &= ",tb1.J204008 as tb1_J204008"
        strsql &= ",tb1.J204009 as tb1_J204009"
        strsql &= ",tb1.J204101 as tb1_J204101"
        strsql &= ",tb1.J204102 as tb1_J204102"
        strsql &= ",tb1.J204103 as tb1_J204103"
        strsql &= ",tb1.J204104 as tb1_J204104"
        strsql &= ",tb1.J204105 as tb1_J204105"
        strsql &= ",tb1.J204106 as tb1_J204106"
        strsql &= ",tb1.J204107 as tb1_J204107"
        strsql &= ",tb1.J204108 as tb1_J204108"
        strsql &= ",tb1.J204109 as tb1_J204109"
        strsql &= ",tb1.J204401 as tb1_J204401"
        strsql &= ",tb1.J204402 as tb1_J204402"
        strsql &= ",tb1.J204403 as tb1_J204403"
        strsql &= ",tb1.J204404 as tb1_J204404"
        strsql &= ",tb1.J204405 as tb1_J204405"
        strsql &= ",tb1.J204406 as tb1_J204406"
        strsql &= ",tb1.J204407 as tb1_J204407"
        strsql &= ",tb1.J204408 as tb1_J204408"
        strsql &= ",tb1.J204409 as tb1_J204409"
        strsql &= ",tb1.J134101 as tb1_J134101"
        strsql &= ",tb1.J134102 as tb1_J134102"
        strsql &= ",tb1.J134103 as tb1_J134103"
        strsql &= ",tb1.J134104 as tb1_J134104"
        strsql &= ",tb1.J134105 as tb1_J134105"
        strsql &= ",tb1.J134106 as tb1_J134106"
        strsql &= ",tb1.J134107 as tb1_J134107"
        strsql &= ",tb1.J134108 as tb1_J134108"
        strsql &= ",tb1.J134109 as tb1_J134109"
        strsql &= ",tb1.J134501 as tb1_J134501"
        strsql &= ",tb1.J134502 as tb1_J134502"
        strsql &= ",tb1.J134503 as tb1_J134503"
        strsql &= ",tb1.J134504 as tb1_J134504"
        strsql &= ",tb1.J134505 as tb1_J134505"
        strsql &= ",tb1.J134506 as tb1_J134506"
        strsql &= ",tb1.J134507 as tb1_J134507"
        strsql &= ",tb1.J134508 as tb1_J134508"
        strsql &= ",tb1.J134509 as tb1_J134509"
        strsql &= ",tb1.J204501 as tb1_J204501"
        strsql &= ",tb1.J204502 as tb1_J204502"
        strsql &= ",tb1.J204503 as tb1_J204503"
        strsql &= ",tb1.J204504 as tb1_J204504"
        strsql &= ",tb1.J204505 as tb1_J204505"
        strsql &= ",tb1.J204506 as tb1_J204506"
        strsql &= ",tb1.J204507 as tb1_J204507"
        strsql &= ",tb1.J204508 as tb1_J204508"
        strsql &= ",tb1.J204509 as tb1_J204509"
        strsql &= ",tb1.J234101 as tb1_J234101"
        strsql &= ",tb1.J234102 as tb1_J234102"
        strsql &= ",tb1.J234103 as tb1_J234103"
        strsql &= ",tb1.J234104 as tb1_J234104"
        strsql &= ",tb1.J234105 as tb1_J234105"
        strsql &= ",tb1.J234106 as tb1_J234106"
        strsql &= ",tb1.J234107 as tb1_J234107"
        strsql &= ",tb1.J234108 as tb1_J234108"
        strsql &= ",tb1.J234109 as tb1_J234109"
        strsql &= ",tb1.J234501 as tb1_J234501"
        strsql &= ",tb1.J234502 as tb1_J234502"
        strsql &= ",tb1.J234503 as tb1_J234503"
        strsql &= ",tb1.J234504 as tb1_J234504"
        strsql &= ",tb1.J234505 as tb1_J234505"
        strsql &= ",tb1.J234506 as tb1_J234506"
        strsql &= ",tb1.J234507 as tb1_J234507"
        strsql &= ",tb1.J234508 as tb1_J234508"
        strsql &= ",tb1.J234509 as tb1_J234509"
        strsql &= ",tb1.J164101 as tb1_J164101"
        strsql &= ",tb1.J164102 as tb1_J164102"
        strsql &= ",tb1.J164103 as tb1_J164103"
        strsql &= ",tb1.J164104 as tb1_J164104"
        strsql &= ",tb1.J164105 as tb1_J164105"
        strsql &= ",tb1.J164106 as tb1_J164106"
        strsql &= ",tb1.J164107 as tb1_J164107"
        strsql &= ",tb1.J164108 as tb1_J164108"
        strsql &= ",tb1.J164109 as tb1_J164109"
        strsql &= ",tb1.J164501 as tb1_J164501"
        strsql &= ",tb1.J164502 as tb1_J164502"
        strsql &= ",tb1.J164503 as tb1_J164503"
        strsql &= ",tb1.J164504 as tb1_J164504"
        strsql &= ",tb1.J164505 as tb1_J164505"
        strsql &= ",tb1.J164506 as tb1_J164506"
        strsql &= ",tb1.J164507 as tb1_J164507"
        strsql &= ",tb1.J164508 as tb1_J164508"
        strsql &= ",tb1.J164509 as tb1_J164509"
        strsql &= ",tb1.J264101 as tb1_J264101"
        strsql &= ",tb1.J264102 as tb1_J264102"
        strsql &= ",tb1.J264103 as tb1_J264103"
        strsql &= ",tb1.J264104 as tb1_J264104"
        strsql &= ",tb1.J264105 as tb1_J264105"
        strsql &= ",tb1.J264106 as tb1_J264106"
        strsql &= ",tb1.J264107 as tb1_J264107"
        strsql &= ",tb1.J264108 as tb1_J264108"
        strsql &= ",tb1.J264109 as tb1_J264109"
        strsql &= ",tb1.J264501 as tb1_J264501"
        strsql &= ",tb1.J264502 as tb1_J264502"
        strsql &= ",tb1.J264503 as tb1_J264503"
        strsql &= ",tb1.J264504 as tb1_J264504"
        strsql &= ",tb1.J264505 as tb1_J264505"
        strsql &= ",tb1.J264506 as tb1_J264506"
        strsql &= ",tb1.J264507 as tb1_J264507"
        strsql &= ",tb1.J264508 as tb1_J264508"
        strsql &= ",tb1.J264509 as tb1_J264509"


        ' tb2 columns start here. tb2 is inner-joined on NENDO, TCD, HCD and DIV, so each value
        ' belongs to the same year, prefecture, insurer and division as the tb1 row beside it.
        strsql &= ",tb2.J3021 as tb2_J3021"
        strsql &= ",tb2.J3031 as tb2_J3031"
        strsql &= ",tb2.J3201 as tb2_J3201"
        strsql &= ",tb2.J1191 as tb2_J1191"
        strsql &= ",tb2.J2191 as tb2_J2191"
        strsql &= ",tb2.J3191 as tb2_J3191"
        strsql &= ",tb2.J4191 as tb2_J4191"
        strsql &= ",tb2.J5191 as tb2_J5191"
        strsql &= ",tb2.J3331 as tb2_J3331"
        strsql &= ",tb2.J3321 as tb2_J3321"
        strsql &= ",tb2.J3205 as tb2_J3205"
        strsql &= ",tb2.J3501 as tb2_J3501"
        strsql &= ",tb2.J3505 as tb2_J3505"
        strsql &= ",tb2.J3211 as tb2_J3211"
        strsql &= ",tb2.J3215 as tb2_J3215"
        strsql &= ",tb2.J3511 as tb2_J3511"
        strsql &= ",tb2.J3515 as tb2_J3515"
        strsql &= ",tb2.J4021 as tb2_J4021"
        strsql &= ",tb2.J4321 as tb2_J4321"
        strsql &= ",tb2.J4031 as tb2_J4031"
        strsql &= ",tb2.J4331 as tb2_J4331"
        strsql &= ",tb2.J4201 as tb2_J4201"
        strsql &= ",tb2.J4205 as tb2_J4205"
        strsql &= ",tb2.J4501 as tb2_J4501"
        strsql &= ",tb2.J4505 as tb2_J4505"
        strsql &= ",tb2.J4211 as tb2_J4211"
        strsql &= ",tb2.J4215 as tb2_J4215"
        strsql &= ",tb2.J4511 as tb2_J4511"
        strsql &= ",tb2.J4515 as tb2_J4515"
        strsql &= ",tb2.J5211 as tb2_J5211"
        strsql &= ",tb2.J5215 as tb2_J5215"
        strsql &= ",tb2.J5515 as tb2_J5515"
        strsql &= ",tb2.J5511 as tb2_J5511"
        strsql &= ",tb2.J1491 as tb2_J1491"
        strsql &= ",tb2.J2491 as tb2_J2491"
        strsql &= ",tb2.J3491 as tb2_J3491"
        strsql &= ",tb2.J4491 as tb2_J4491"
        strsql &= ",tb2.J5491 as tb2_J5491"
        strsql &= ",tb2.J3621 as tb2_J3621"
        strsql &= ",tb2.J3631 as tb2_J3631"
        strsql &= ",tb2.J3801 as tb2_J3801"
        strsql &= ",tb2.J3805 as tb2_J3805"
        strsql &= ",tb2.J3811 as tb2_J3811"
        strsql &= ",tb2.J3815 as tb2_J3815"
        strsql &= ",tb2.J4621 as tb2_J4621"
        strsql &= ",tb2.J4631 as tb2_J4631"
        strsql &= ",tb2.J4801 as tb2_J4801"
        strsql &= ",tb2.J4805 as tb2_J4805"
        strsql &= ",tb2.J4811 as tb2_J4811"
        strsql &= ",tb2.J4815 as tb2_J4815"
        strsql &= ",tb2.J5811 as tb2_J5811"
        strsql &= ",tb2.J5815 as tb2_J5815"
        strsql &= ",tb2.J1791 as tb2_J1791"
        strsql &= ",tb2.J2791 as tb2_J2791"
        strsql &= ",tb2.J3791 as tb2_J3791"
        strsql &= ",tb2.J4791 as tb2_J4791"
        strsql &= ",tb2.J5791 as tb2_J5791"
        strsql &= ",tb2.J304001 as tb2_J304001"
        strsql &= ",tb2.J304002 as tb2_J304002"
        strsql &= ",tb2.J304003 as tb2_J304003"
        strsql &= ",tb2.J304004 as tb2_J304004"
        strsql &= ",tb2.J304005 as tb2_J304005"
        strsql &= ",tb2.J304006 as tb2_J304006"
        strsql &= ",tb2.J304007 as tb2_J304007"
        strsql &= ",tb2.J304101 as tb2_J304101"
        strsql &= ",tb2.J304102 as tb2_J304102"
        strsql &= ",tb2.J304103 as tb2_J304103"
        strsql &= ",tb2.J304104 as tb2_J304104"
        strsql &= ",tb2.J304105 as tb2_J304105"
        strsql &= ",tb2.J304106 as tb2_J304106"
        strsql &= ",tb2.J304107 as tb2_J304107"
        strsql &= ",tb2.J304401 as tb2_J304401"
        strsql &= ",tb2.J304402 as tb2_J304402"
        strsql &= ",tb2.J304403 as tb2_J304403"
        strsql &= ",tb2.J304404 as tb2_J304404"
        strsql &= ",tb2.J304405 as tb2_J304405"
        strsql &= ",tb2.J304406 as tb2_J304406"
        strsql &= ",tb2.J304407 as tb2_J304407"
        strsql &= ",tb2.J404001 as tb2_J404001"
        strsql &= ",tb2.J404002 as tb2_J404002"
        strsql &= ",tb2.J404003 as tb2_J404003"
        strsql &= ",tb2.J404004 as tb2_J404004"
        strsql &= ",tb2.J404005 as tb2_J404005"
        strsql &= ",tb2.J404006 as tb2_J404006"
        strsql &= ",tb2.J404007 as tb2_J404007"
        strsql &= ",tb2.J404401 as tb2_J404401"
        strsql &= ",tb2.J404402 as tb2_J404402"
        strsql &= ",tb2.J404403 as tb2_J404403"
        strsql &= ",tb2.J404404 as tb2_J404404"
        strsql &= ",tb2.J404405 as tb2_J404405"
        strsql &= ",tb2.J404406 as tb2_J404406"
        strsql &= ",tb2.J404407 as tb2_J404407"
        strsql &= ",tb2.J304501 as tb2_J304501"
        strsql &= ",tb2.J304502 as tb2_J304502"
        strsql &= ",tb2.J304503 as tb2_J304503"
        strsql &= ",tb2.J304504 as tb2_J304504"
        strsql &= ",tb2.J304505 as tb2_J304505"
        strsql &= ",tb2.J304506 as tb2_J304506"
        strsql &= ",tb2.J304507 as tb2_J304507"
        strsql &= ",tb2.J334101 as tb2_J334101"
        strsql &= ",tb2.J334102 as tb2_J334102"
        strsql &= ",tb2.J334103 as tb2_J334103"
        strsql &= ",tb2.J334104 as tb2_J334104"
        strsql &= ",tb2.J334105 as tb2_J334105"
        strsql &= ",tb2.J334106 as tb2_J334106"
        strsql &= ",tb2.J334107 as tb2_J334107"
        strsql &= ",tb2.J334501 as tb2_J334501"
        strsql &= ",tb2.J334502 as tb2_J334502"
        strsql &= ",tb2.J334503 as tb2_J334503"
        strsql &= ",tb2.J334504 as tb2_J334504"
        strsql &= ",tb2.J334505 as tb2_J334505"
        strsql &= ",tb2.J334506 as tb2_J334506"
        strsql &= ",tb2.J334507 as tb2_J334507"
        strsql &= ",tb2.J404101 as tb2_J404101"
        strsql &= ",tb2.J404102 as tb2_J404102"
        strsql &= ",tb2.J404103 as tb2_J404103"
        strsql &= ",tb2.J404104 as tb2_J404104"
        strsql &= ",tb2.J404105 as tb2_J404105"
        strsql &= ",tb2.J404106 as tb2_J404106"
        strsql &= ",tb2.J404107 as tb2_J404107"
        strsql &= ",tb2.J404501 as tb2_J404501"
        strsql &= ",tb2.J404502 as tb2_J404502"
        strsql &= ",tb2.J404503 as tb2_J404503"
        strsql &= ",tb2.J404504 as tb2_J404504"
        strsql &= ",tb2.J404505 as tb2_J404505"
        strsql &= ",tb2.J404506 as tb2_J404506"
        strsql &= ",tb2.J404507 as tb2_J404507"
        strsql &= ",tb2.J434101 as tb2_J434101"
        strsql &= ",tb2.J434102 as tb2_J434102"
        strsql &= ",tb2.J434103 as tb2_J434103"
        strsql &= ",tb2.J434104 as tb2_J434104"
        strsql &= ",tb2.J434105 as tb2_J434105"
        strsql &= ",tb2.J434106 as tb2_J434106"
        strsql &= ",tb2.J434107 as tb2_J434107"
        strsql &= ",tb2.J434501 as tb2_J434501"
        strsql &= ",tb2.J434502 as tb2_J434502"
        strsql &= ",tb2.J434503 as tb2_J434503"
        strsql &= ",tb2.J434504 as tb2_J434504"
        strsql &= ",tb2.J434505 as tb2_J434505"
        strsql &= ",tb2.J434506 as tb2_J434506"
        strsql &= ",tb2.J434507 as tb2_J434507"
        strsql &= ",tb2.J364101 as tb2_J364101"
        strsql &= ",tb2.J364102 as tb2_J364102"
        strsql &= ",tb2.J364103 as tb2_J364103"
        strsql &= ",tb2.J364104 as tb2_J364104"
        strsql &= ",tb2.J364105 as tb2_J364105"
        strsql &= ",tb2.J364106 as tb2_J364106"
        strsql &= ",tb2.J364107 as tb2_J364107"
        strsql &= ",tb2.J364501 as tb2_J364501"
        strsql &= ",tb2.J364502 as tb2_J364502"
        strsql &= ",tb2.J364503 as tb2_J364503"
        strsql &= ",tb2.J364504 as tb2_J364504"
        strsql &= ",tb2.J364505 as tb2_J364505"
        strsql &= ",tb2.J364506 as tb2_J364506"
        strsql &= ",tb2.J364507 as tb2_J364507"
        strsql &= ",tb2.J464101 as tb2_J464101"
        strsql &= ",tb2.J464102 as tb2_J464102"
        strsql &= ",tb2.J464103 as tb2_J464103"
        strsql &= ",tb2.J464104 as tb2_J464104"
        strsql &= ",tb2.J464105 as tb2_J464105"
        strsql &= ",tb2.J464106 as tb2_J464106"
        strsql &= ",tb2.J464107 as tb2_J464107"
        strsql &= ",tb2.J464501 as tb2_J464501"
        strsql &= ",tb2.J464502 as tb2_J464502"
        strsql &= ",tb2.J464503 as tb2_J464503"
        strsql &= ",tb2.J464504 as tb2_J464504"
        strsql &= ",tb2.J464505 as tb2_J464505"
        strsql &= ",tb2.J464506 as tb2_J464506"
        strsql &= ",tb2.J464507 as tb2_J464507"

        ' This correlated lookup reads HNM for the same TCD and HCD as the current tb1 row and
        ' yields NULL when no master row exists. It draws on the same table and key as the hm1
        ' join, so HNAME carries the same value as hm1_HNM.
        strsql &= ",(select HNM from 保険者マスタ where "
        strsql &= " TCD=tb1.TCD "
        strsql &= " and "
        strsql &= " HCD=tb1.HCD"
        strsql &= ") as HNAME"

        ' The era-year labels are computed in VB, not SQL, and are embedded as quoted string
        ' literals. Every row therefore carries the same label text. Spaces are stripped from each
        ' label returned by cm.GetWarekiR.
        strsql &= ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 label the years one to five after gﾈﾝﾄﾞ. DateAdd("yyyy", n, d) shifts
        ' d by n whole years, so Wareki3 is the label for gﾈﾝﾄﾞ plus three years.
        strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' Wareki01 to Wareki05 use negative offsets, so they label the years one to five before
        ' gﾈﾝﾄﾞ. The leading zero in the alias marks the earlier years; it is not a separate
        ' index.
        strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strsql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strsql &= ", hm1.TNM as hm1_TNM"
        strsql &= ", hm1.HNM as hm1_HNM"
        strsql &= ", tm1.TNM as tm1_TNM"
        ' Shows the older insurer code when oldhcd is positive and the current hcd otherwise. If
        ' oldhcd is 0 or NULL, the comparison is not true, so hcd is used. The 'FM000' format
        ' gives three digits with zero padding and no pad spaces, so hcd 7 becomes '007' and
        ' oldhcd 45 becomes '045'.
        strsql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql &= ", jm1.印刷F as jm1_印刷F"
        strsql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as 24-hour text, so 14:05:09 appears as '14:05:09' rather
        ' than as a raw time value.
        strsql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are era rows matched to three different dates: gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and dT.
        ' Each pair gives the era name and start date in effect on that date.
        strsql &= ", gm1.GENGO as gm1_GENGO"
        strsql &= ", gm1.SDATE as gm1_SDATE"
        strsql &= ", gm2.GENGO as gm2_GENGO"
        strsql &= ", gm2.SDATE as gm2_SDATE"
        strsql &= ", gm3.GENGO as gm3_GENGO"
        strsql &= ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so the test reads as (1 to 299) Or 0 Or 999. For insurer
        ' number 150, 0 or 999, dT is gﾈﾝｹﾞﾂ moved back three months. For 300 through 998 it is
        ' moved back two months. IIf evaluates both DateAdd branches and returns an Object, which
        ' is converted to Date here.
        Dim dT As Date =
            IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ),
                DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' dT is concatenated with the default VB Date-to-string conversion, so the text in the
        ' stuki column follows the current culture's date format. It does not use the yyyyMMdd
        ' form used in the GENGO joins below.
        strsql &= ",'" & dT & "' as stuki"

        ' The inner join drops any tb1 row that has no tb2 row with the same NENDO, TCD, HCD and
        ' DIV. Such an insurer does not appear in the output at all.
        strsql &= " from JISY07011 as tb1"
        strsql &= " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        ' The master tables are left-joined, so a tb1 row without a matching insurer or prefecture
        ' row is still returned, with NULL in those columns.
        strsql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column collapses exact duplicate rows of 状況F. The join
        ' matches only status rows whose DIV is 'J', independent of tb1.DIV. If several distinct
        ' flag, date and time combinations exist for one key, the tb1 row is repeated once for
        ' each combination.
        strsql &=
            " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Era rows are matched by range. The date is written as eight-digit year-month-day text
        ' and tested against SDATE and EDATE, so the era whose span contains gﾈﾝﾄﾞ is joined. If
        ' no span contains it, the gm1 columns are NULL. If two spans both contain it, the row is
        ' repeated.
        strsql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" &
                  gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' This is the same range match, but against gﾈﾝｹﾞﾂ, so gm2 can differ from gm1 when the
        ' month falls in another era than the year value.
        strsql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" &
                  gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' This match uses the shifted date dT from above, so gm3 gives the era in effect two or
        ' three months before gﾈﾝｹﾞﾂ, depending on the insurer number.
        strsql &= " left join GENGO as gm3 on gm3.SDATE <= '" & dT.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" &
                  dT.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0, only the insurer numbered gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. With gikbn1 = 1,
        ' every insurer whose master SEL is 1 is selected. Any other gikbn1 value matches no rows.
        ' Both cases are further limited to HCD 300 through 887 and DIV 06. For example, gikbn1 =
        ' 0 with insurer 150 returns nothing, because 150 lies outside that range. NENDO is
        ' compared with gﾈﾝﾄﾞ in its default string form.
        strsql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                  & "  and " _
                  & "  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                  & "   and " _
                  & "  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                  & "   and " _
                  & "   " & gikbn1.ToString & " = 0) or" _
                  & " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
                  & "  and   HCD = tb1.HCD)  = 1 " _
                  & "  and " _
                  & "   " & gikbn1.ToString & "= 1)) " _
                  & "  and " _
                  & "  tb1.HCD between 300 and 887 " _
                  & "  and " _
                  & "  tb1.DIV = 06"

        ' Rows are returned in ascending insurer code, which fixes the order in which insurers
        ' reach PrintExec.
        strsql &= " ORDER BY tb1.hcd "
        strsql &= ";"

        ' PrintExec receives the report id and the finished query text. Only a True result marks
        ' success.
        Try
            If PrintExec("J060112印", strsql) = True Then
                flg = True
            End If
        Catch ex As Exception
            ' Any exception from PrintExec is rethrown with the report id prefixed to its message,
            ' and the original exception is kept as the inner exception. Callers therefore see an
            ' exception, not a False return, for failures raised inside PrintExec.
            Throw New Exception("J060112印" + ex.Message, ex)
        End Try
        ' Returns False when PrintExec completed without throwing but did not return True.
        Return flg
    End Function

End Class
