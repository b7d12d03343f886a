' Builds one SQL statement for a single report and passes it to PrintExec under the key
' "J060114印". The function returns True only when PrintExec reports success. The query pairs each
' JISY07011 row with its JISY07012 row for the same insurer. It adds insurer and prefecture names,
' a status row, three era rows and eleven era-style year labels. Filter values and header labels
' are pasted into the SQL text as literals, so gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gikbn1 must be set before the call.
Option Explicit On

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI


Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''パラメタ----------------------

    ''---------------------------

    ''システム６０１－１年２月
    Public Function J060114印_Print() As Boolean
        ' The result stays False unless PrintExec succeeds, so an unsuccessful PrintExec falls
        ' through to End Function and returns False without raising anything.
        J060114印_Print = False
        ' s accumulates the whole statement in a fixed order: select list, from, joins, where,
        ' then order by. Nothing is passed as a parameter, so every value must already be valid
        ' SQL text when it is appended.
        Dim s As String = ""

        ''ＳＱＬ
        s = "select "
        ' Each tb1 column is renamed with a tb1_ prefix and each tb2 column with a tb2_ prefix, so
        ' the result columns carry names like tb1_J1021. Renaming an alias changes the column name
        ' the query returns.
        s &= " tb1.J1021 as tb1_J1021"
        s &= ",tb1.J1031 as tb1_J1031"
        s &= ",tb1.J1201 as tb1_J1201"
        s &= ",tb1.J1211 as tb1_J1211"
        s &= ",tb1.NENDO as tb1_NENDO"
        s &= ",tb1.TCD as tb1_TCD"
        s &= ",tb1.HCD as tb1_HCD"
        s &= ",tb1.J2021 as tb1_J2021"
        s &= ",tb1.J2031 as tb1_J2031"
        s &= ",tb1.J2201 as tb1_J2201"
        s &= ",tb1.J2211 as tb1_J2211"
        s &= ",tb1.J1205 as tb1_J1205"
        s &= ",tb1.J1215 as tb1_J1215"
        s &= ",tb1.J1505 as tb1_J1505"
        s &= ",tb1.J1515 as tb1_J1515"
        s &= ",tb1.J1321 as tb1_J1321"
        s &= ",tb1.J1331 as tb1_J1331"
        s &= ",tb1.J1501 as tb1_J1501"
        s &= ",tb1.J1511 as tb1_J1511"
        s &= ",tb1.J2205 as tb1_J2205"
        s &= ",tb1.J2215 as tb1_J2215"
        s &= ",tb1.J2511 as tb1_J2511"
        s &= ",tb1.J2515 as tb1_J2515"
        s &= ",tb1.J2321 as tb1_J2321"
        s &= ",tb1.J2331 as tb1_J2331"
        s &= ",tb1.J2501 as tb1_J2501"
        s &= ",tb1.J2505 as tb1_J2505"
        s &= ",tb1.J1621 as tb1_J1621"
        s &= ",tb1.J1631 as tb1_J1631"
        s &= ",tb1.J1801 as tb1_J1801"
        s &= ",tb1.J1805 as tb1_J1805"
        s &= ",tb1.J1811 as tb1_J1811"
        s &= ",tb1.J1815 as tb1_J1815"
        s &= ",tb1.J2621 as tb1_J2621"
        s &= ",tb1.J2631 as tb1_J2631"
        s &= ",tb1.J2801 as tb1_J2801"
        s &= ",tb1.J2805 as tb1_J2805"
        s &= ",tb1.J2811 as tb1_J2811"
        s &= ",tb1.J2815 as tb1_J2815"

        '' 衛生材料費根拠 男性給付割合
        s &= ",tb1.J104001 as tb1_J104001"
        ' The tb1 groups under each heading run suffixes 01 to 09, nine columns per group, for
        ' example J104001 to J104009.
        s &= ",tb1.J104002 as tb1_J104002"
        s &= ",tb1.J104003 as tb1_J104003"
        s &= ",tb1.J104004 as tb1_J104004"
        s &= ",tb1.J104005 as tb1_J104005"
        s &= ",tb1.J104006 as tb1_J104006"
        s &= ",tb1.J104007 as tb1_J104007"
        s &= ",tb1.J104008 as tb1_J104008"
        s &= ",tb1.J104009 as tb1_J104009"
        '' 衛生材料費根拠 男性総件
        s &= ",tb1.J104101 as tb1_J104101"
        s &= ",tb1.J104102 as tb1_J104102"
        s &= ",tb1.J104103 as tb1_J104103"
        s &= ",tb1.J104104 as tb1_J104104"
        s &= ",tb1.J104105 as tb1_J104105"
        s &= ",tb1.J104106 as tb1_J104106"
        s &= ",tb1.J104107 as tb1_J104107"
        s &= ",tb1.J104108 as tb1_J104108"
        s &= ",tb1.J104109 as tb1_J104109"
        '' 衛生材料費根拠 男性医療費
        s &= ",tb1.J104401 as tb1_J104401"
        s &= ",tb1.J104402 as tb1_J104402"
        s &= ",tb1.J104403 as tb1_J104403"
        s &= ",tb1.J104404 as tb1_J104404"
        s &= ",tb1.J104405 as tb1_J104405"
        s &= ",tb1.J104406 as tb1_J104406"
        s &= ",tb1.J104407 as tb1_J104407"
        s &= ",tb1.J104408 as tb1_J104408"
        s &= ",tb1.J104409 as tb1_J104409"
        '' 衛生材料費根拠 男性地域差
        s &= ",tb1.J104501 as tb1_J104501"
        s &= ",tb1.J104502 as tb1_J104502"
        s &= ",tb1.J104503 as tb1_J104503"
        s &= ",tb1.J104504 as tb1_J104504"
        s &= ",tb1.J104505 as tb1_J104505"
        s &= ",tb1.J104506 as tb1_J104506"
        s &= ",tb1.J104507 as tb1_J104507"
        s &= ",tb1.J104508 as tb1_J104508"
        s &= ",tb1.J104509 as tb1_J104509"
        '' 衛生材料費根拠 女性給付割合
        s &= ",tb1.J204001 as tb1_J204001"
        s &= ",tb1.J204002 as tb1_J204002"
        s &= ",tb1.J204003 as tb1_J204003"
        s &= ",tb1.J204004 as tb1_J204004"
        s &= ",tb1.J204005 as tb1_J204005"
        s &= ",tb1.J204006 as tb1_J204006"
        s &= ",tb1.J204007 as tb1_J204007"
        s &= ",tb1.J204008 as tb1_J204008"
        s &= ",tb1.J204009 as tb1_J204009"
        '' 衛生材料費根拠 女性総件
        s &= ",tb1.J204101 as tb1_J204101"
        s &= ",tb1.J204102 as tb1_J204102"
        s &= ",tb1.J204103 as tb1_J204103"
        s &= ",tb1.J204104 as tb1_J204104"
        s &= ",tb1.J204105 as tb1_J204105"
        s &= ",tb1.J204106 as tb1_J204106"
        s &= ",tb1.J204107 as tb1_J204107"
        s &= ",tb1.J204108 as tb1_J204108"
        s &= ",tb1.J204109 as tb1_J204109"
        '' 衛生材料費根拠 女性医療費
        s &= ",tb1.J204401 as tb1_J204401"
        s &= ",tb1.J204402 as tb1_J204402"
        s &= ",tb1.J204403 as tb1_J204403"
        s &= ",tb1.J204404 as tb1_J204404"
        s &= ",tb1.J204405 as tb1_J204405"
        s &= ",tb1.J204406 as tb1_J204406"
        s &= ",tb1.J204407 as tb1_J204407"
        s &= ",tb1.J204408 as tb1_J204408"
        s &= ",tb1.J204409 as tb1_J204409"
        '' 食事比 男性総件
        s &= ",tb1.J134101 as tb1_J134101"
        s &= ",tb1.J134102 as tb1_J134102"
        s &= ",tb1.J134103 as tb1_J134103"
        s &= ",tb1.J134104 as tb1_J134104"
        s &= ",tb1.J134105 as tb1_J134105"
        s &= ",tb1.J134106 as tb1_J134106"
        s &= ",tb1.J134107 as tb1_J134107"
        s &= ",tb1.J134108 as tb1_J134108"
        s &= ",tb1.J134109 as tb1_J134109"
        '' 食事比 男性医療費
        s &= ",tb1.J134501 as tb1_J134501"
        s &= ",tb1.J134502 as tb1_J134502"
        s &= ",tb1.J134503 as tb1_J134503"
        s &= ",tb1.J134504 as tb1_J134504"
        s &= ",tb1.J134505 as tb1_J134505"
        s &= ",tb1.J134506 as tb1_J134506"
        s &= ",tb1.J134507 as tb1_J134507"
        s &= ",tb1.J134508 as tb1_J134508"
        s &= ",tb1.J134509 as tb1_J134509"
        s &= ",tb1.J204501 as tb1_J204501"
        s &= ",tb1.J204502 as tb1_J204502"
        s &= ",tb1.J204503 as tb1_J204503"
        s &= ",tb1.J204504 as tb1_J204504"
        s &= ",tb1.J204505 as tb1_J204505"
        s &= ",tb1.J204506 as tb1_J204506"
        s &= ",tb1.J204507 as tb1_J204507"
        s &= ",tb1.J204508 as tb1_J204508"
        s &= ",tb1.J204509 as tb1_J204509"
        '' 食事比 女性食事量
        s &= ",tb1.J234101 as tb1_J234101"
        s &= ",tb1.J234102 as tb1_J234102"
        s &= ",tb1.J234103 as tb1_J234103"
        s &= ",tb1.J234104 as tb1_J234104"
        s &= ",tb1.J234105 as tb1_J234105"
        s &= ",tb1.J234106 as tb1_J234106"
        s &= ",tb1.J234107 as tb1_J234107"
        s &= ",tb1.J234108 as tb1_J234108"
        s &= ",tb1.J234109 as tb1_J234109"
        '' 食事比 女性食事額
        s &= ",tb1.J234501 as tb1_J234501"
        s &= ",tb1.J234502 as tb1_J234502"
        s &= ",tb1.J234503 as tb1_J234503"
        s &= ",tb1.J234504 as tb1_J234504"
        s &= ",tb1.J234505 as tb1_J234505"
        s &= ",tb1.J234506 as tb1_J234506"
        s &= ",tb1.J234507 as tb1_J234507"
        s &= ",tb1.J234508 as tb1_J234508"
        s &= ",tb1.J234509 as tb1_J234509"
        '' 入院時食事療養費の推移 男性総件
        s &= ",tb1.J164101 as tb1_J164101"
        s &= ",tb1.J164102 as tb1_J164102"
        s &= ",tb1.J164103 as tb1_J164103"
        s &= ",tb1.J164104 as tb1_J164104"
        s &= ",tb1.J164105 as tb1_J164105"
        s &= ",tb1.J164106 as tb1_J164106"
        s &= ",tb1.J164107 as tb1_J164107"
        s &= ",tb1.J164108 as tb1_J164108"
        s &= ",tb1.J164109 as tb1_J164109"
        '' 入院時食事療養費の推移 男性医療費
        s &= ",tb1.J164501 as tb1_J164501"
        s &= ",tb1.J164502 as tb1_J164502"
        s &= ",tb1.J164503 as tb1_J164503"
        s &= ",tb1.J164504 as tb1_J164504"
        s &= ",tb1.J164505 as tb1_J164505"
        s &= ",tb1.J164506 as tb1_J164506"
        s &= ",tb1.J164507 as tb1_J164507"
        s &= ",tb1.J164508 as tb1_J164508"
        s &= ",tb1.J164509 as tb1_J164509"
        '' 入院時食事療養費の推移 女性総件
        s &= ",tb1.J264101 as tb1_J264101"
        s &= ",tb1.J264102 as tb1_J264102"
        s &= ",tb1.J264103 as tb1_J264103"
        s &= ",tb1.J264104 as tb1_J264104"
        s &= ",tb1.J264105 as tb1_J264105"
        s &= ",tb1.J264106 as tb1_J264106"
        s &= ",tb1.J264107 as tb1_J264107"
        s &= ",tb1.J264108 as tb1_J264108"
        s &= ",tb1.J264109 as tb1_J264109"
        '' 入院時食事療養費の推移 女性医療費
        s &= ",tb1.J264501 as tb1_J264501"
        s &= ",tb1.J264502 as tb1_J264502"
        s &= ",tb1.J264503 as tb1_J264503"
        s &= ",tb1.J264504 as tb1_J264504"
        s &= ",tb1.J264505 as tb1_J264505"
        s &= ",tb1.J264506 as tb1_J264506"
        s &= ",tb1.J264507 as tb1_J264507"
        s &= ",tb1.J264508 as tb1_J264508"
        s &= ",tb1.J264509 as tb1_J264509"

        ''JISY07012
        s &= ",tb2.J3021 as tb2_J3021"
        s &= ",tb2.J3031 as tb2_J3031"
        s &= ",tb2.J3201 as tb2_J3201"
        s &= ",tb2.J1191 as tb2_J1191"
        s &= ",tb2.J2191 as tb2_J2191"
        s &= ",tb2.J3191 as tb2_J3191"
        s &= ",tb2.J4191 as tb2_J4191"
        s &= ",tb2.J5191 as tb2_J5191"
        s &= ",tb2.J3331 as tb2_J3331"
        s &= ",tb2.J3321 as tb2_J3321"
        s &= ",tb2.J3205 as tb2_J3205"
        s &= ",tb2.J3501 as tb2_J3501"
        s &= ",tb2.J3505 as tb2_J3505"
        s &= ",tb2.J3211 as tb2_J3211"
        s &= ",tb2.J3215 as tb2_J3215"
        s &= ",tb2.J3511 as tb2_J3511"
        s &= ",tb2.J3515 as tb2_J3515"
        s &= ",tb2.J4021 as tb2_J4021"
        s &= ",tb2.J4321 as tb2_J4321"
        s &= ",tb2.J4031 as tb2_J4031"
        s &= ",tb2.J4331 as tb2_J4331"
        s &= ",tb2.J4201 as tb2_J4201"
        s &= ",tb2.J4205 as tb2_J4205"
        s &= ",tb2.J4501 as tb2_J4501"
        s &= ",tb2.J4505 as tb2_J4505"
        s &= ",tb2.J4211 as tb2_J4211"
        s &= ",tb2.J4215 as tb2_J4215"
        s &= ",tb2.J4511 as tb2_J4511"
        s &= ",tb2.J4515 as tb2_J4515"
        s &= ",tb2.J5211 as tb2_J5211"
        s &= ",tb2.J5215 as tb2_J5215"
        s &= ",tb2.J5515 as tb2_J5515"
        s &= ",tb2.J5511 as tb2_J5511"
        s &= ",tb2.J1491 as tb2_J1491"
        s &= ",tb2.J2491 as tb2_J2491"
        s &= ",tb2.J3491 as tb2_J3491"
        s &= ",tb2.J4491 as tb2_J4491"
        s &= ",tb2.J5491 as tb2_J5491"
        s &= ",tb2.J3621 as tb2_J3621"
        s &= ",tb2.J3631 as tb2_J3631"
        s &= ",tb2.J3801 as tb2_J3801"
        s &= ",tb2.J3805 as tb2_J3805"
        s &= ",tb2.J3811 as tb2_J3811"
        s &= ",tb2.J3815 as tb2_J3815"
        s &= ",tb2.J4621 as tb2_J4621"
        s &= ",tb2.J4631 as tb2_J4631"
        s &= ",tb2.J4801 as tb2_J4801"
        s &= ",tb2.J4805 as tb2_J4805"
        s &= ",tb2.J4811 as tb2_J4811"
        s &= ",tb2.J4815 as tb2_J4815"
        s &= ",tb2.J5811 as tb2_J5811"
        s &= ",tb2.J5815 as tb2_J5815"
        s &= ",tb2.J1791 as tb2_J1791"
        s &= ",tb2.J2791 as tb2_J2791"
        s &= ",tb2.J3791 as tb2_J3791"
        s &= ",tb2.J4791 as tb2_J4791"
        s &= ",tb2.J5791 as tb2_J5791"

        '' 衛生材料費根拠 男性給付割合
        s &= ",tb2.J304001 as tb2_J304001"
        ' The tb2 groups stop at suffix 07, seven columns each, so they do not pair one-to-one
        ' with the nine-column tb1 groups above.
        s &= ",tb2.J304002 as tb2_J304002"
        s &= ",tb2.J304003 as tb2_J304003"
        s &= ",tb2.J304004 as tb2_J304004"
        s &= ",tb2.J304005 as tb2_J304005"
        s &= ",tb2.J304006 as tb2_J304006"
        s &= ",tb2.J304007 as tb2_J304007"
        '' 衛生材料費根拠 男性総件
        s &= ",tb2.J304101 as tb2_J304101"
        s &= ",tb2.J304102 as tb2_J304102"
        s &= ",tb2.J304103 as tb2_J304103"
        s &= ",tb2.J304104 as tb2_J304104"
        s &= ",tb2.J304105 as tb2_J304105"
        s &= ",tb2.J304106 as tb2_J304106"
        s &= ",tb2.J304107 as tb2_J304107"
        '' 衛生材料費根拠 男性医療費
        s &= ",tb2.J304401 as tb2_J304401"
        s &= ",tb2.J304402 as tb2_J304402"
        s &= ",tb2.J304403 as tb2_J304403"
        s &= ",tb2.J304404 as tb2_J304404"
        s &= ",tb2.J304405 as tb2_J304405"
        s &= ",tb2.J304406 as tb2_J304406"
        s &= ",tb2.J304407 as tb2_J304407"
        '' 衛生材料費根拠 女性給付割合
        s &= ",tb2.J404001 as tb2_J404001"
        s &= ",tb2.J404002 as tb2_J404002"
        s &= ",tb2.J404003 as tb2_J404003"
        s &= ",tb2.J404004 as tb2_J404004"
        s &= ",tb2.J404005 as tb2_J404005"
        s &= ",tb2.J404006 as tb2_J404006"
        s &= ",tb2.J404007 as tb2_J404007"
        '' 衛生材料費根拠 女性医療費
        s &= ",tb2.J404401 as tb2_J404401"
        s &= ",tb2.J404402 as tb2_J404402"
        s &= ",tb2.J404403 as tb2_J404403"
        s &= ",tb2.J404404 as tb2_J404404"
        s &= ",tb2.J404405 as tb2_J404405"
        s &= ",tb2.J404406 as tb2_J404406"
        s &= ",tb2.J404407 as tb2_J404407"

        '' 衛生材料費根拠 男性地域差
        s &= ",tb2.J304501 as tb2_J304501"
        s &= ",tb2.J304502 as tb2_J304502"
        s &= ",tb2.J304503 as tb2_J304503"
        s &= ",tb2.J304504 as tb2_J304504"
        s &= ",tb2.J304505 as tb2_J304505"
        s &= ",tb2.J304506 as tb2_J304506"
        s &= ",tb2.J304507 as tb2_J304507"
        '' 食事療養費根拠
        s &= ",tb2.J334101 as tb2_J334101"
        s &= ",tb2.J334102 as tb2_J334102"
        s &= ",tb2.J334103 as tb2_J334103"
        s &= ",tb2.J334104 as tb2_J334104"
        s &= ",tb2.J334105 as tb2_J334105"
        s &= ",tb2.J334106 as tb2_J334106"
        s &= ",tb2.J334107 as tb2_J334107"
        '' 食事療養費根拠
        s &= ",tb2.J334501 as tb2_J334501"
        s &= ",tb2.J334502 as tb2_J334502"
        s &= ",tb2.J334503 as tb2_J334503"
        s &= ",tb2.J334504 as tb2_J334504"
        s &= ",tb2.J334505 as tb2_J334505"
        s &= ",tb2.J334506 as tb2_J334506"
        s &= ",tb2.J334507 as tb2_J334507"
        s &= ",tb2.J404101 as tb2_J404101"
        s &= ",tb2.J404102 as tb2_J404102"
        s &= ",tb2.J404103 as tb2_J404103"
        s &= ",tb2.J404104 as tb2_J404104"
        s &= ",tb2.J404105 as tb2_J404105"
        s &= ",tb2.J404106 as tb2_J404106"
        s &= ",tb2.J404107 as tb2_J404107"
        s &= ",tb2.J404501 as tb2_J404501"
        s &= ",tb2.J404502 as tb2_J404502"
        s &= ",tb2.J404503 as tb2_J404503"
        s &= ",tb2.J404504 as tb2_J404504"
        s &= ",tb2.J404505 as tb2_J404505"
        s &= ",tb2.J404506 as tb2_J404506"
        s &= ",tb2.J404507 as tb2_J404507"

        s &= ",tb2.J434101 as tb2_J434101"
        s &= ",tb2.J434102 as tb2_J434102"
        s &= ",tb2.J434103 as tb2_J434103"
        s &= ",tb2.J434104 as tb2_J434104"
        s &= ",tb2.J434105 as tb2_J434105"
        s &= ",tb2.J434106 as tb2_J434106"
        s &= ",tb2.J434107 as tb2_J434107"
        s &= ",tb2.J434501 as tb2_J434501"
        s &= ",tb2.J434502 as tb2_J434502"
        s &= ",tb2.J434503 as tb2_J434503"
        s &= ",tb2.J434504 as tb2_J434504"
        s &= ",tb2.J434505 as tb2_J434505"
        s &= ",tb2.J434506 as tb2_J434506"
        s &= ",tb2.J434507 as tb2_J434507"

        s &= ",tb2.J364101 as tb2_J364101"
        s &= ",tb2.J364102 as tb2_J364102"
        s &= ",tb2.J364103 as tb2_J364103"
        s &= ",tb2.J364104 as tb2_J364104"
        s &= ",tb2.J364105 as tb2_J364105"
        s &= ",tb2.J364106 as tb2_J364106"
        s &= ",tb2.J364107 as tb2_J364107"
        s &= ",tb2.J364501 as tb2_J364501"
        s &= ",tb2.J364502 as tb2_J364502"
        s &= ",tb2.J364503 as tb2_J364503"
        s &= ",tb2.J364504 as tb2_J364504"
        s &= ",tb2.J364505 as tb2_J364505"
        s &= ",tb2.J364506 as tb2_J364506"
        s &= ",tb2.J364507 as tb2_J364507"

        s &= ",tb2.J464101 as tb2_J464101"
        s &= ",tb2.J464102 as tb2_J464102"
        s &= ",tb2.J464103 as tb2_J464103"
        s &= ",tb2.J464104 as tb2_J464104"
        s &= ",tb2.J464105 as tb2_J464105"
        s &= ",tb2.J464106 as tb2_J464106"
        s &= ",tb2.J464107 as tb2_J464107"
        '' 入院時食事療養費の推移 女性医療費
        s &= ",tb2.J464501 as tb2_J464501"
        s &= ",tb2.J464502 as tb2_J464502"
        s &= ",tb2.J464503 as tb2_J464503"
        s &= ",tb2.J464504 as tb2_J464504"
        s &= ",tb2.J464505 as tb2_J464505"
        s &= ",tb2.J464506 as tb2_J464506"
        s &= ",tb2.J464507 as tb2_J464507"

        ' This scalar subquery looks up the insurer name by the row's TCD and HCD. SQL allows it
        ' at most one row, so a duplicated (TCD, HCD) in 保険者マスタ makes the whole statement fail. A
        ' missing entry just gives NULL for HNAME.
        s &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ''ヘッダー
        s &= ",'" & cm.GetWarekiR(Me.gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        s &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        s &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        s &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        s &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        s &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' The aliases with a leading 0 hold years before the base year: Wareki01 is one year back
        ' and Wareki05 is five back. Wareki1 to Wareki5 hold the years after, so the eleven labels
        ' cover five years on each side.
        s &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        s &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        s &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        s &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        s &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' hm1 and tm1 are left joins, so an insurer or prefecture with no master row still
        ' appears, with NULL names.
        s &= ", hm1.TNM as hm1_TNM"
        s &= ", hm1.HNM as hm1_HNM"
        s &= ", tm1.TNM as tm1_TNM"
        ' Uses the older insurer code when it is greater than zero, otherwise the current code,
        ' zero-padded to three digits by 'FM000' (7 becomes 007, 45 becomes 045). A NULL oldhcd
        ' makes the comparison unknown, so it also falls to the current code.
        s &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        s &= ", jm1.印刷F as jm1_印刷F"
        s &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' ﾁｪｯｸ時間 is returned as 24-hour text rather than as a time value.
        s &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 give the era name and start date for three different dates: the year,
        ' the month and stukiSaki.
        s &= ", gm1.GENGO as gm1_GENGO"
        s &= ", gm1.SDATE as gm1_SDATE"
        s &= ", gm2.GENGO as gm2_GENGO"
        s &= ", gm2.SDATE as gm2_SDATE"
        s &= ", gm3.GENGO as gm3_GENGO"
        s &= ", gm3.SDATE as gm3_SDATE"

        ' VB evaluates And before Or, so the test reads as (1 to 299) or 0 or 999. Those insurer
        ' numbers move gﾈﾝｹﾞﾂ back three months and any other number moves it back two; insurer
        ' 150 gives three months earlier, insurer 400 gives two. IIf evaluates both DateAdd calls
        ' before choosing one.
        Dim stukiSaki As Date = IIf(Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, Me.gﾈﾝｹﾞﾂ), DateAdd("m", -2, Me.gﾈﾝｹﾞﾂ))
        ' The chosen date is embedded as text using VB's default Date-to-String conversion. The
        ' GENGO join for the same date below uses yyyyMMdd instead.
        s &= ",'" & stukiSaki & "' as stuki"

        ''from
        s &= " from JISY07011 as tb1"
        ' This is an inner join on all four keys (year, prefecture, insurer, DIV), so a tb1 row
        ' with no matching JISY07012 row is dropped from the result.
        s &= " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        s &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        s &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column reduces 状況F to distinct rows. The join takes the 'J'
        ' division whatever tb1.DIV is. If several distinct status rows exist for one year,
        ' prefecture and insurer, each tb1 row repeats once per status row.
        s &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The three GENGO joins depend only on a date, not on tb1. Each picks the era whose SDATE
        ' to EDATE range contains the yyyyMMdd text of its date, compared as text. A date covered
        ' by no era leaves that era's columns NULL. Two eras covering the same date would
        ' duplicate every row.
        s &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        s &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        s &= " left join GENGO as gm3 on gm3.SDATE <= '" & stukiSaki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stukiSaki.ToString("yyyyMMdd") & "'"

        ''where
        s &= "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "'"
        ' The NENDO test just above compares against gﾈﾝﾄﾞ concatenated with the default
        ' Date-to-String conversion, so stored NENDO values must match that exact text.
        s &= "   and   tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' gikbn1 is written into the SQL as a constant, which turns it into a mode switch. With 0,
        ' only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1, every insurer whose 保険者マスタ SEL is 1 is
        ' kept. Any other value makes both branches false, and the query returns no rows.
        s &= "   and   ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "   and    " & Me.gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD" & "   and   HCD = tb1.HCD)  = 1   and    " & Me.gikbn1.ToString() & "= 1))"
        ' This range applies in both modes, so with gikbn1 = 0 an insurer number outside 300 to
        ' 887 returns nothing. DIV = 12 then picks the division in tb1, and tb2 must match it
        ' through the join.
        s &= "   and   tb1.HCD between 300 and 887"
        s &= "   and   tb1.DIV = 12"
        ''order
        s &= " ORDER BY tb1.hcd "
        s &= ";"


        ' Only PrintExec runs inside Try. An exception it raises is rethrown with "J060114印"
        ' prepended to its message, and the original is kept as InnerException. Errors while
        ' building s, such as from GetWarekiR, propagate unwrapped.
        Try
            ''SQL実行他 戻値の代入 
            If PrintExec("J060114印", s) Then
                J060114印_Print = True
                Exit Function
            End If
        Catch ex As Exception
            Throw New Exception("J060114印" & ex.Message, ex)
        End Try
    End Function

End Class
