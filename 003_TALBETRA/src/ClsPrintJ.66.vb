' Builds one SQL query that reads paired rows from JISY07011 and JISY07012 for the selected year
' and prefecture code. Each row is widened with many aliased columns, master-table names, a status
' record, three GENGO rows and precomputed year labels. The finished text goes, together with the
' report name "J060111印", to PrintExec. Control runs one way: the string is built fragment by
' fragment, executed once, and PrintExec's Boolean becomes the result. The method reads the shared
' globals gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gikbn1, so they must be set before the
' call.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO.Compression

Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


    '計画 
    Public Function J060111印_Print() As Boolean

        ' Stays False unless PrintExec returns True; the Try block is the only place that sets it.
        Dim OK_flg As Boolean = False
        ' The SQL text is assembled by appending fragments in order; each column fragment after
        ' the first starts with a comma, so a new column line must keep that leading comma or the
        ' statement will not parse.
        Dim strSQL As String = ""
        '############################################################################################################
        'ﾃﾞｰﾀｾｯﾄ作成
        strSQL = "select "

        'PAGE１ 
        strSQL = strSQL & " tb1.J1021 as tb1_J1021"
        ' Every column is aliased as its source table prefix (tb1_ or tb2_) plus the column name,
        ' which keeps result names distinct; renaming an alias changes the name the consumer of
        ' the result set sees.
        strSQL = strSQL & ",tb1.J1031 as tb1_J1031"
        strSQL = strSQL & ",tb1.J1201 as tb1_J1201"
        strSQL = strSQL & ",tb1.J1211 as tb1_J1211"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J2021 as tb1_J2021"
        strSQL = strSQL & ",tb1.J2031 as tb1_J2031"
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2211 as tb1_J2211"
        strSQL = strSQL & ",tb1.J1205 as tb1_J1205"
        strSQL = strSQL & ",tb1.J1215 as tb1_J1215"
        strSQL = strSQL & ",tb1.J1505 as tb1_J1505"
        strSQL = strSQL & ",tb1.J1515 as tb1_J1515"
        strSQL = strSQL & ",tb1.J1321 as tb1_J1321"
        strSQL = strSQL & ",tb1.J1331 as tb1_J1331"
        strSQL = strSQL & ",tb1.J1501 as tb1_J1501"
        strSQL = strSQL & ",tb1.J1511 as tb1_J1511"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.J2215 as tb1_J2215"
        strSQL = strSQL & ",tb1.J2511 as tb1_J2511"
        strSQL = strSQL & ",tb1.J2515 as tb1_J2515"
        strSQL = strSQL & ",tb1.J2321 as tb1_J2321"
        strSQL = strSQL & ",tb1.J2331 as tb1_J2331"
        strSQL = strSQL & ",tb1.J2501 as tb1_J2501"
        strSQL = strSQL & ",tb1.J2505 as tb1_J2505"
        strSQL = strSQL & ",tb1.J1621 as tb1_J1621"
        strSQL = strSQL & ",tb1.J1631 as tb1_J1631"
        strSQL = strSQL & ",tb1.J1801 as tb1_J1801"
        strSQL = strSQL & ",tb1.J1805 as tb1_J1805"
        strSQL = strSQL & ",tb1.J1811 as tb1_J1811"
        strSQL = strSQL & ",tb1.J1815 as tb1_J1815"
        strSQL = strSQL & ",tb1.J2621 as tb1_J2621"
        strSQL = strSQL & ",tb1.J2631 as tb1_J2631"
        strSQL = strSQL & ",tb1.J2801 as tb1_J2801"
        strSQL = strSQL & ",tb1.J2805 as tb1_J2805"
        strSQL = strSQL & ",tb1.J2811 as tb1_J2811"
        strSQL = strSQL & ",tb1.J2815 as tb1_J2815"


        'PAGE2 GAKU _TIKU  
        strSQL = strSQL & ",tb1.J104001 as tb1_J104001"
        strSQL = strSQL & ",tb1.J104002 as tb1_J104002"
        strSQL = strSQL & ",tb1.J104003 as tb1_J104003"
        strSQL = strSQL & ",tb1.J104004 as tb1_J104004"
        strSQL = strSQL & ",tb1.J104005 as tb1_J104005"
        strSQL = strSQL & ",tb1.J104006 as tb1_J104006"
        strSQL = strSQL & ",tb1.J104007 as tb1_J104007"
        strSQL = strSQL & ",tb1.J104008 as tb1_J104008"
        strSQL = strSQL & ",tb1.J104009 as tb1_J104009"

        strSQL = strSQL & ",tb1.J104101 as tb1_J104101"
        strSQL = strSQL & ",tb1.J104102 as tb1_J104102"
        strSQL = strSQL & ",tb1.J104103 as tb1_J104103"
        strSQL = strSQL & ",tb1.J104104 as tb1_J104104"
        strSQL = strSQL & ",tb1.J104105 as tb1_J104105"
        strSQL = strSQL & ",tb1.J104106 as tb1_J104106"
        strSQL = strSQL & ",tb1.J104107 as tb1_J104107"
        strSQL = strSQL & ",tb1.J104108 as tb1_J104108"
        strSQL = strSQL & ",tb1.J104109 as tb1_J104109"

        strSQL = strSQL & ",tb1.J104401 as tb1_J104401"
        strSQL = strSQL & ",tb1.J104402 as tb1_J104402"
        strSQL = strSQL & ",tb1.J104403 as tb1_J104403"
        strSQL = strSQL & ",tb1.J104404 as tb1_J104404"
        strSQL = strSQL & ",tb1.J104405 as tb1_J104405"
        strSQL = strSQL & ",tb1.J104406 as tb1_J104406"
        strSQL = strSQL & ",tb1.J104407 as tb1_J104407"
        strSQL = strSQL & ",tb1.J104408 as tb1_J104408"
        strSQL = strSQL & ",tb1.J104409 as tb1_J104409"

        strSQL = strSQL & ",tb1.J104501 as tb1_J104501"
        strSQL = strSQL & ",tb1.J104502 as tb1_J104502"
        strSQL = strSQL & ",tb1.J104503 as tb1_J104503"
        strSQL = strSQL & ",tb1.J104504 as tb1_J104504"
        strSQL = strSQL & ",tb1.J104505 as tb1_J104505"
        strSQL = strSQL & ",tb1.J104506 as tb1_J104506"
        strSQL = strSQL & ",tb1.J104507 as tb1_J104507"
        strSQL = strSQL & ",tb1.J104508 as tb1_J104508"
        strSQL = strSQL & ",tb1.J104509 as tb1_J104509"

        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204008 as tb1_J204008"
        strSQL = strSQL & ",tb1.J204009 as tb1_J204009"

        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"

        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"

        strSQL = strSQL & ",tb1.J134101 as tb1_J134101"
        strSQL = strSQL & ",tb1.J134102 as tb1_J134102"
        strSQL = strSQL & ",tb1.J134103 as tb1_J134103"
        strSQL = strSQL & ",tb1.J134104 as tb1_J134104"
        strSQL = strSQL & ",tb1.J134105 as tb1_J134105"
        strSQL = strSQL & ",tb1.J134106 as tb1_J134106"
        strSQL = strSQL & ",tb1.J134107 as tb1_J134107"
        strSQL = strSQL & ",tb1.J134108 as tb1_J134108"
        strSQL = strSQL & ",tb1.J134109 as tb1_J134109"

        strSQL = strSQL & ",tb1.J134501 as tb1_J134501"
        strSQL = strSQL & ",tb1.J134502 as tb1_J134502"
        strSQL = strSQL & ",tb1.J134503 as tb1_J134503"
        strSQL = strSQL & ",tb1.J134504 as tb1_J134504"
        strSQL = strSQL & ",tb1.J134505 as tb1_J134505"
        strSQL = strSQL & ",tb1.J134506 as tb1_J134506"
        strSQL = strSQL & ",tb1.J134507 as tb1_J134507"
        strSQL = strSQL & ",tb1.J134508 as tb1_J134508"
        strSQL = strSQL & ",tb1.J134509 as tb1_J134509"

        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"

        strSQL = strSQL & ",tb1.J234101 as tb1_J234101"
        strSQL = strSQL & ",tb1.J234102 as tb1_J234102"
        strSQL = strSQL & ",tb1.J234103 as tb1_J234103"
        strSQL = strSQL & ",tb1.J234104 as tb1_J234104"
        strSQL = strSQL & ",tb1.J234105 as tb1_J234105"
        strSQL = strSQL & ",tb1.J234106 as tb1_J234106"
        strSQL = strSQL & ",tb1.J234107 as tb1_J234107"
        strSQL = strSQL & ",tb1.J234108 as tb1_J234108"
        strSQL = strSQL & ",tb1.J234109 as tb1_J234109"

        strSQL = strSQL & ",tb1.J234501 as tb1_J234501"
        strSQL = strSQL & ",tb1.J234502 as tb1_J234502"
        strSQL = strSQL & ",tb1.J234503 as tb1_J234503"
        strSQL = strSQL & ",tb1.J234504 as tb1_J234504"
        strSQL = strSQL & ",tb1.J234505 as tb1_J234505"
        strSQL = strSQL & ",tb1.J234506 as tb1_J234506"
        strSQL = strSQL & ",tb1.J234507 as tb1_J234507"
        strSQL = strSQL & ",tb1.J234508 as tb1_J234508"
        strSQL = strSQL & ",tb1.J234509 as tb1_J234509"

        strSQL = strSQL & ",tb1.J164101 as tb1_J164101"
        strSQL = strSQL & ",tb1.J164102 as tb1_J164102"
        strSQL = strSQL & ",tb1.J164103 as tb1_J164103"
        strSQL = strSQL & ",tb1.J164104 as tb1_J164104"
        strSQL = strSQL & ",tb1.J164105 as tb1_J164105"
        strSQL = strSQL & ",tb1.J164106 as tb1_J164106"
        strSQL = strSQL & ",tb1.J164107 as tb1_J164107"
        strSQL = strSQL & ",tb1.J164108 as tb1_J164108"
        strSQL = strSQL & ",tb1.J164109 as tb1_J164109"

        strSQL = strSQL & ",tb1.J164501 as tb1_J164501"
        strSQL = strSQL & ",tb1.J164502 as tb1_J164502"
        strSQL = strSQL & ",tb1.J164503 as tb1_J164503"
        strSQL = strSQL & ",tb1.J164504 as tb1_J164504"
        strSQL = strSQL & ",tb1.J164505 as tb1_J164505"
        strSQL = strSQL & ",tb1.J164506 as tb1_J164506"
        strSQL = strSQL & ",tb1.J164507 as tb1_J164507"
        strSQL = strSQL & ",tb1.J164508 as tb1_J164508"
        strSQL = strSQL & ",tb1.J164509 as tb1_J164509"

        strSQL = strSQL & ",tb1.J264101 as tb1_J264101"
        strSQL = strSQL & ",tb1.J264102 as tb1_J264102"
        strSQL = strSQL & ",tb1.J264103 as tb1_J264103"
        strSQL = strSQL & ",tb1.J264104 as tb1_J264104"
        strSQL = strSQL & ",tb1.J264105 as tb1_J264105"
        strSQL = strSQL & ",tb1.J264106 as tb1_J264106"
        strSQL = strSQL & ",tb1.J264107 as tb1_J264107"
        strSQL = strSQL & ",tb1.J264108 as tb1_J264108"
        strSQL = strSQL & ",tb1.J264109 as tb1_J264109"

        strSQL = strSQL & ",tb1.J264501 as tb1_J264501"
        strSQL = strSQL & ",tb1.J264502 as tb1_J264502"
        strSQL = strSQL & ",tb1.J264503 as tb1_J264503"
        strSQL = strSQL & ",tb1.J264504 as tb1_J264504"
        strSQL = strSQL & ",tb1.J264505 as tb1_J264505"
        strSQL = strSQL & ",tb1.J264506 as tb1_J264506"
        strSQL = strSQL & ",tb1.J264507 as tb1_J264507"
        strSQL = strSQL & ",tb1.J264508 as tb1_J264508"
        strSQL = strSQL & ",tb1.J264509 as tb1_J264509"

        'PAGE３　
        strSQL = strSQL & ",tb2.J3021 as tb2_J3021"
        ' From here the columns come from tb2, the inner-joined JISY07012 row, so they only exist
        ' for keys present in both tables.
        strSQL = strSQL & ",tb2.J3031 as tb2_J3031"
        strSQL = strSQL & ",tb2.J3201 as tb2_J3201"
        ' J1191 to J5191 form a run whose leading digit goes from 1 to 5; the J1491..J5491 and
        ' J1791..J5791 runs below follow the same pattern.
        strSQL = strSQL & ",tb2.J1191 as tb2_J1191"
        strSQL = strSQL & ",tb2.J2191 as tb2_J2191"
        strSQL = strSQL & ",tb2.J3191 as tb2_J3191"
        strSQL = strSQL & ",tb2.J4191 as tb2_J4191"
        strSQL = strSQL & ",tb2.J5191 as tb2_J5191"
        strSQL = strSQL & ",tb2.J3331 as tb2_J3331"
        strSQL = strSQL & ",tb2.J3321 as tb2_J3321"
        strSQL = strSQL & ",tb2.J3205 as tb2_J3205"
        strSQL = strSQL & ",tb2.J3501 as tb2_J3501"
        strSQL = strSQL & ",tb2.J3505 as tb2_J3505"
        strSQL = strSQL & ",tb2.J3211 as tb2_J3211"
        strSQL = strSQL & ",tb2.J3215 as tb2_J3215"
        strSQL = strSQL & ",tb2.J3511 as tb2_J3511"
        strSQL = strSQL & ",tb2.J3515 as tb2_J3515"
        strSQL = strSQL & ",tb2.J4021 as tb2_J4021"
        strSQL = strSQL & ",tb2.J4321 as tb2_J4321"
        strSQL = strSQL & ",tb2.J4031 as tb2_J4031"
        strSQL = strSQL & ",tb2.J4331 as tb2_J4331"
        strSQL = strSQL & ",tb2.J4201 as tb2_J4201"
        strSQL = strSQL & ",tb2.J4205 as tb2_J4205"
        strSQL = strSQL & ",tb2.J4501 as tb2_J4501"
        strSQL = strSQL & ",tb2.J4505 as tb2_J4505"
        strSQL = strSQL & ",tb2.J4211 as tb2_J4211"
        strSQL = strSQL & ",tb2.J4215 as tb2_J4215"
        strSQL = strSQL & ",tb2.J4511 as tb2_J4511"
        strSQL = strSQL & ",tb2.J4515 as tb2_J4515"
        strSQL = strSQL & ",tb2.J5211 as tb2_J5211"
        strSQL = strSQL & ",tb2.J5215 as tb2_J5215"
        strSQL = strSQL & ",tb2.J5515 as tb2_J5515"
        strSQL = strSQL & ",tb2.J5511 as tb2_J5511"
        strSQL = strSQL & ",tb2.J1491 as tb2_J1491"
        strSQL = strSQL & ",tb2.J2491 as tb2_J2491"
        strSQL = strSQL & ",tb2.J3491 as tb2_J3491"
        strSQL = strSQL & ",tb2.J4491 as tb2_J4491"
        strSQL = strSQL & ",tb2.J5491 as tb2_J5491"
        strSQL = strSQL & ",tb2.J3621 as tb2_J3621"
        strSQL = strSQL & ",tb2.J3631 as tb2_J3631"
        strSQL = strSQL & ",tb2.J3801 as tb2_J3801"
        strSQL = strSQL & ",tb2.J3805 as tb2_J3805"
        strSQL = strSQL & ",tb2.J3811 as tb2_J3811"
        strSQL = strSQL & ",tb2.J3815 as tb2_J3815"
        strSQL = strSQL & ",tb2.J4621 as tb2_J4621"
        strSQL = strSQL & ",tb2.J4631 as tb2_J4631"
        strSQL = strSQL & ",tb2.J4801 as tb2_J4801"
        strSQL = strSQL & ",tb2.J4805 as tb2_J4805"
        strSQL = strSQL & ",tb2.J4811 as tb2_J4811"
        strSQL = strSQL & ",tb2.J4815 as tb2_J4815"
        strSQL = strSQL & ",tb2.J5811 as tb2_J5811"
        strSQL = strSQL & ",tb2.J5815 as tb2_J5815"
        strSQL = strSQL & ",tb2.J1791 as tb2_J1791"
        strSQL = strSQL & ",tb2.J2791 as tb2_J2791"
        strSQL = strSQL & ",tb2.J3791 as tb2_J3791"
        strSQL = strSQL & ",tb2.J4791 as tb2_J4791"
        strSQL = strSQL & ",tb2.J5791 as tb2_J5791"


        'PAGE４　GAKU _TIKU 
        strSQL = strSQL & ",tb2.J304001 as tb2_J304001"
        ' The tb2 groups have seven members with suffixes 01 to 07, not nine; their stems mirror
        ' the tb1 ones with leading digit 3 or 4, e.g. J304001 and J404001 beside J104001 and
        ' J204001.
        strSQL = strSQL & ",tb2.J304002 as tb2_J304002"
        strSQL = strSQL & ",tb2.J304003 as tb2_J304003"
        strSQL = strSQL & ",tb2.J304004 as tb2_J304004"
        strSQL = strSQL & ",tb2.J304005 as tb2_J304005"
        strSQL = strSQL & ",tb2.J304006 as tb2_J304006"
        strSQL = strSQL & ",tb2.J304007 as tb2_J304007"

        strSQL = strSQL & ",tb2.J304101 as tb2_J304101"
        strSQL = strSQL & ",tb2.J304102 as tb2_J304102"
        strSQL = strSQL & ",tb2.J304103 as tb2_J304103"
        strSQL = strSQL & ",tb2.J304104 as tb2_J304104"
        strSQL = strSQL & ",tb2.J304105 as tb2_J304105"
        strSQL = strSQL & ",tb2.J304106 as tb2_J304106"
        strSQL = strSQL & ",tb2.J304107 as tb2_J304107"

        strSQL = strSQL & ",tb2.J304401 as tb2_J304401"
        strSQL = strSQL & ",tb2.J304402 as tb2_J304402"
        strSQL = strSQL & ",tb2.J304403 as tb2_J304403"
        strSQL = strSQL & ",tb2.J304404 as tb2_J304404"
        strSQL = strSQL & ",tb2.J304405 as tb2_J304405"
        strSQL = strSQL & ",tb2.J304406 as tb2_J304406"
        strSQL = strSQL & ",tb2.J304407 as tb2_J304407"

        strSQL = strSQL & ",tb2.J404001 as tb2_J404001"
        strSQL = strSQL & ",tb2.J404002 as tb2_J404002"
        strSQL = strSQL & ",tb2.J404003 as tb2_J404003"
        strSQL = strSQL & ",tb2.J404004 as tb2_J404004"
        strSQL = strSQL & ",tb2.J404005 as tb2_J404005"
        strSQL = strSQL & ",tb2.J404006 as tb2_J404006"
        strSQL = strSQL & ",tb2.J404007 as tb2_J404007"

        strSQL = strSQL & ",tb2.J404401 as tb2_J404401"
        strSQL = strSQL & ",tb2.J404402 as tb2_J404402"
        strSQL = strSQL & ",tb2.J404403 as tb2_J404403"
        strSQL = strSQL & ",tb2.J404404 as tb2_J404404"
        strSQL = strSQL & ",tb2.J404405 as tb2_J404405"
        strSQL = strSQL & ",tb2.J404406 as tb2_J404406"
        strSQL = strSQL & ",tb2.J404407 as tb2_J404407"

        strSQL = strSQL & ",tb2.J304501 as tb2_J304501"
        strSQL = strSQL & ",tb2.J304502 as tb2_J304502"
        strSQL = strSQL & ",tb2.J304503 as tb2_J304503"
        strSQL = strSQL & ",tb2.J304504 as tb2_J304504"
        strSQL = strSQL & ",tb2.J304505 as tb2_J304505"
        strSQL = strSQL & ",tb2.J304506 as tb2_J304506"
        strSQL = strSQL & ",tb2.J304507 as tb2_J304507"


        strSQL = strSQL & ",tb2.J334101 as tb2_J334101"
        strSQL = strSQL & ",tb2.J334102 as tb2_J334102"
        strSQL = strSQL & ",tb2.J334103 as tb2_J334103"
        strSQL = strSQL & ",tb2.J334104 as tb2_J334104"
        strSQL = strSQL & ",tb2.J334105 as tb2_J334105"
        strSQL = strSQL & ",tb2.J334106 as tb2_J334106"
        strSQL = strSQL & ",tb2.J334107 as tb2_J334107"

        strSQL = strSQL & ",tb2.J334501 as tb2_J334501"
        strSQL = strSQL & ",tb2.J334502 as tb2_J334502"
        strSQL = strSQL & ",tb2.J334503 as tb2_J334503"
        strSQL = strSQL & ",tb2.J334504 as tb2_J334504"
        strSQL = strSQL & ",tb2.J334505 as tb2_J334505"
        strSQL = strSQL & ",tb2.J334506 as tb2_J334506"
        strSQL = strSQL & ",tb2.J334507 as tb2_J334507"

        strSQL = strSQL & ",tb2.J404101 as tb2_J404101"
        strSQL = strSQL & ",tb2.J404102 as tb2_J404102"
        strSQL = strSQL & ",tb2.J404103 as tb2_J404103"
        strSQL = strSQL & ",tb2.J404104 as tb2_J404104"
        strSQL = strSQL & ",tb2.J404105 as tb2_J404105"
        strSQL = strSQL & ",tb2.J404106 as tb2_J404106"
        strSQL = strSQL & ",tb2.J404107 as tb2_J404107"

        strSQL = strSQL & ",tb2.J404501 as tb2_J404501"
        strSQL = strSQL & ",tb2.J404502 as tb2_J404502"
        strSQL = strSQL & ",tb2.J404503 as tb2_J404503"
        strSQL = strSQL & ",tb2.J404504 as tb2_J404504"
        strSQL = strSQL & ",tb2.J404505 as tb2_J404505"
        strSQL = strSQL & ",tb2.J404506 as tb2_J404506"
        strSQL = strSQL & ",tb2.J404507 as tb2_J404507"

        strSQL = strSQL & ",tb2.J434101 as tb2_J434101"
        strSQL = strSQL & ",tb2.J434102 as tb2_J434102"
        strSQL = strSQL & ",tb2.J434103 as tb2_J434103"
        strSQL = strSQL & ",tb2.J434104 as tb2_J434104"
        strSQL = strSQL & ",tb2.J434105 as tb2_J434105"
        strSQL = strSQL & ",tb2.J434106 as tb2_J434106"
        strSQL = strSQL & ",tb2.J434107 as tb2_J434107"

        strSQL = strSQL & ",tb2.J434501 as tb2_J434501"
        strSQL = strSQL & ",tb2.J434502 as tb2_J434502"
        strSQL = strSQL & ",tb2.J434503 as tb2_J434503"
        strSQL = strSQL & ",tb2.J434504 as tb2_J434504"
        strSQL = strSQL & ",tb2.J434505 as tb2_J434505"
        strSQL = strSQL & ",tb2.J434506 as tb2_J434506"
        strSQL = strSQL & ",tb2.J434507 as tb2_J434507"


        strSQL = strSQL & ",tb2.J364101 as tb2_J364101"
        strSQL = strSQL & ",tb2.J364102 as tb2_J364102"
        strSQL = strSQL & ",tb2.J364103 as tb2_J364103"
        strSQL = strSQL & ",tb2.J364104 as tb2_J364104"
        strSQL = strSQL & ",tb2.J364105 as tb2_J364105"
        strSQL = strSQL & ",tb2.J364106 as tb2_J364106"
        strSQL = strSQL & ",tb2.J364107 as tb2_J364107"

        strSQL = strSQL & ",tb2.J364501 as tb2_J364501"
        strSQL = strSQL & ",tb2.J364502 as tb2_J364502"
        strSQL = strSQL & ",tb2.J364503 as tb2_J364503"
        strSQL = strSQL & ",tb2.J364504 as tb2_J364504"
        strSQL = strSQL & ",tb2.J364505 as tb2_J364505"
        strSQL = strSQL & ",tb2.J364506 as tb2_J364506"
        strSQL = strSQL & ",tb2.J364507 as tb2_J364507"


        strSQL = strSQL & ",tb2.J464101 as tb2_J464101"
        strSQL = strSQL & ",tb2.J464102 as tb2_J464102"
        strSQL = strSQL & ",tb2.J464103 as tb2_J464103"
        strSQL = strSQL & ",tb2.J464104 as tb2_J464104"
        strSQL = strSQL & ",tb2.J464105 as tb2_J464105"
        strSQL = strSQL & ",tb2.J464106 as tb2_J464106"
        strSQL = strSQL & ",tb2.J464107 as tb2_J464107"

        strSQL = strSQL & ",tb2.J464501 as tb2_J464501"
        strSQL = strSQL & ",tb2.J464502 as tb2_J464502"
        strSQL = strSQL & ",tb2.J464503 as tb2_J464503"
        strSQL = strSQL & ",tb2.J464504 as tb2_J464504"
        strSQL = strSQL & ",tb2.J464505 as tb2_J464505"
        strSQL = strSQL & ",tb2.J464506 as tb2_J464506"
        strSQL = strSQL & ",tb2.J464507 as tb2_J464507"



        ' 保険者名
        strSQL = strSQL & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD " _
                & " and  HCD=tb1.HCD) as HNAME"

        ' Each Wareki column is a constant repeated on every row: the text cm.GetWareki returns
        ' for gﾈﾝﾄﾞ, spaces removed, placed in single quotes as a string literal. Wareki uses no
        ' shift, and Wareki1 to Wareki5 add 1 to 5 years with DateAdd.
        strSQL = strSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"

        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' The Wareki0N columns use negative shifts, so Wareki03 is built from gﾈﾝﾄﾞ moved back
        ' three years before it is passed to cm.GetWareki.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"

        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' hm1 and tm1 come from left joins, so these columns are null when the master has no row
        ' for the TCD/HCD pair or for the TCD.
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Outputs hm1.oldhcd when it is greater than zero, otherwise hm1.hcd, as three zero-padded
        ' digits; FM suppresses the leading blank. With oldhcd 0 and hcd 45 the result is "045";
        ' with oldhcd 7 it is "007". A null oldhcd fails the > 0 test, so hcd is used.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' ﾁｪｯｸ時間 is returned as 24-hour text such as 14:05:09, not as a time value.
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are GENGO rows whose SDATE..EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki respectively; the joins below choose them.
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date

        ' VB evaluates And before Or, so this reads (number from 1 to 299) Or number = 0 Or number
        ' = 999. For example, 150, 0 and 999 take the first branch, while 300 and 500 take the
        ' second.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            ' Three months before gﾈﾝｹﾞﾂ. An April gﾈﾝｹﾞﾂ gives January of the same year; a
            ' February one gives November of the previous year, because DateAdd rolls the year
            ' over.
            stuki = DateAdd("m", -3, gﾈﾝｹﾞﾂ)
        Else
            ' Two months before gﾈﾝｹﾞﾂ; for example, April gives February.
            stuki = DateAdd("m", -2, gﾈﾝｹﾞﾂ)
        End If

        ' stuki is written with the default Date-to-String conversion, so this column follows the
        ' current culture's date format, unlike the yyyyMMdd form used in the GENGO joins.
        strSQL = strSQL & ",'" & stuki & "' as stuki"

        ' tb1 drives the query, and the where clause filters only on tb1 columns and the master
        ' table.
        strSQL = strSQL & " from JISY07011 as tb1"
        ' Inner join on all four key columns. A tb1 row without a tb2 row having the same NENDO,
        ' TCD, HCD and DIV is left out of the report.
        strSQL = strSQL & " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The subquery groups by every column it returns, which collapses exact duplicate 状況F
        ' rows. jm1 is matched on tb1's NENDO, TCD and HCD but on the fixed DIV 'J', not tb1.DIV.
        ' Several distinct 印刷F/ﾁｪｯｸ日付/ﾁｪｯｸ時間 combinations for one key each yield their own output
        ' row; with none, the jm1 columns are null.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The row is picked by comparing SDATE and EDATE with the date written as an eight-digit
        ' yyyyMMdd literal. When no range contains the date, the gm1 columns are null; if ranges
        ' overlap, the tb1 row is repeated once per match.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Same lookup for stuki, so gm3 can differ from gm2 when the month shift in stuki crosses
        ' an SDATE boundary.
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' gikbn1 is pasted into the SQL as a literal and selects the mode. With 0, only the row
        ' whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With 1, every HCD whose 保険者マスタ row has SEL = 1
        ' qualifies, and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ then only affects stuki. Any other value makes both branches
        ' false. In both modes HCD must also lie between 300 and 887 inclusive, so gikbn1 = 0 with
        ' number 150 returns no row. NENDO is compared with gﾈﾝﾄﾞ's default string form.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & " and   tb1.DIV = 03 " _
                & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
                & " and   " & gikbn1.ToString() & " = 0) " _
                & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD)  = 1 " _
                & " and   " & gikbn1.ToString() & "= 1)) " _
                & " and  tb1.HCD between 300 and 887"
        ' Rows ascend by tb1.hcd, which fixes the order when gikbn1 = 1 selects several HCDs.
        strSQL = strSQL & " order by tb1.hcd"
        ' The statement ends with a semicolon and is passed whole to PrintExec as a single query.
        strSQL = strSQL & ";"

        '############################################################################################################
        'ﾚﾎﾟｰﾄ作成
        Try
            ' PrintExec receives the report name and the finished SQL. Only a True result marks
            ' success; False falls through, and the method returns False without raising.
            If PrintExec("J060111印", strSQL) = True Then
                OK_flg = True
            End If

        Catch ex As Exception
            ' The original exception stays as InnerException. The new message is the report name
            ' directly followed by the original message, with no separator.
            Throw New Exception("J060111印" & ex.Message, ex)
        Finally

        End Try

        ' False here means PrintExec returned something other than True; failures that threw never
        ' reach this line.
        Return OK_flg

    End Function


End Class
