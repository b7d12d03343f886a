' Page_Load reads the parameter structure from session, copies its values into page fields, gets a
' query from Sql_Select_Set, runs it through OdbcDbIf, binds the first result table to a local
' RDLC report and streams the rendered PDF as the whole response. Sql_Select_Set reads those page
' fields directly, so it only gives a meaningful query after Page_Load has filled them. Errors
' other than the thread abort raised when the response is ended are shown to the browser through
' JMsgBox. The database connection is closed on every path that reaches the Try block.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.HtmlControls
Imports System.Threading
Imports System.Web
Imports System.Data.OleDb

''' <summary>
''' Renders a PDF of the joined JISY07021 and JISY07022 rows chosen by the session parameters, each
''' request starting from the session values.
''' </summary>
Public Class J06021印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are copied one by one from pm on every load and are read by Sql_Select_Set when
    ''' it builds the query.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    'チェック用
    Dim gchkkey As String
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Used only for GetWareki calls while the query is built.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Filled from Session("Param") at the start of Page_Load; it is never written back.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect ends the response by raising a thread abort, so nothing below runs
        ' when the session has expired.
        If Session("Param") Is Nothing Then  'タイムアウト
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' Throws an invalid cast if the session entry holds some other type.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If


        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        'チェック用キー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' This is the physical folder of the application root; the .rdlc file is expected to sit
        ' directly inside it.
        Dim strFullPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")


        Dim MC As New OdbcDbIf
        Dim DS As New DataSet("DataSet1")
        Dim rptds As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim sql As String

        ' The SQL is built before the connection is opened, so a failure while formatting it
        ' happens outside the Try and is not caught by JMsgBox.
        sql = Sql_Select_Set()

        Try
            MC.Connect("kokuho", "kokuho", "YOUR_PASSWORD", -1)
            ' Only DS.Tables(0) is used later; an empty result still renders a report, just with
            ' no detail rows.
            DS = MC.ExecuteSql3(sql, -1)

            ' Reset clears any earlier report definition and data sources before the path and the
            ' single data source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = strFullPath & "J06021印.rdlc"
            ' This name has to match the dataset name declared in the .rdlc, or the report cannot
            ' find its data.
            rptds.Name = "DataSet1"
            rptds.Value = DS.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rptds)

            'PDFへ変換する
            Dim renderBytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' レスポンスストリームに送信
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(renderBytes)
            ' Response.End stops the request by throwing ThreadAbortException, which is why the
            ' first Catch below exists and is left empty.
            Response.End()

            DS.Dispose()
            rptds = Nothing

        Catch ex As System.Threading.ThreadAbortException    ' 例外が発生した時の処理

        Catch ex As Exception    ' 例外が発生した時の処理
            ' Any database, report or rendering error is written to the page as an alert instead
            ' of a PDF.
            JMsgBox("Page_Load", ex.Message)

        Finally
            ' Runs on success, on the abort from Response.End, and on errors, so the connection is
            ' released in each case.
            MC.Disconnect()
        End Try


    End Sub

    'SELECT文の設定
    Private Function Sql_Select_Set() As String
        Dim sql As String = ""

        ' Every column is aliased with its table prefix (tb1_, tb2_, hm1_, and so on) so that the
        ' report can tell apart same-named fields from different tables.
        sql = "select "
        sql &= " tb1.J1021 as tb1_J1021"
        sql &= ",tb1.J1031 as tb1_J1031"
        sql &= ",tb1.J1201 as tb1_J1201"
        sql &= ",tb1.J1205 as tb1_J1205"
        sql &= ",tb1.J1211 as tb1_J1211"
        sql &= ",tb1.J1215 as tb1_J1215"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.J2021 as tb1_J2021"
        sql &= ",tb1.J2031 as tb1_J2031"
        sql &= ",tb1.J2201 as tb1_J2201"
        sql &= ",tb1.J2205 as tb1_J2205"
        sql &= ",tb1.J2211 as tb1_J2211"
        sql &= ",tb1.J2215 as tb1_J2215"
        sql &= ",tb1.J104001 as tb1_J104001"
        sql &= ",tb1.J104002 as tb1_J104002"
        sql &= ",tb1.J104003 as tb1_J104003"
        sql &= ",tb1.J104004 as tb1_J104004"
        sql &= ",tb1.J104005 as tb1_J104005"
        sql &= ",tb1.J104006 as tb1_J104006"
        sql &= ",tb1.J104007 as tb1_J104007"
        sql &= ",tb1.J104008 as tb1_J104008"
        sql &= ",tb1.J104009 as tb1_J104009"
        sql &= ",tb1.J104101 as tb1_J104101"
        sql &= ",tb1.J104102 as tb1_J104102"
        sql &= ",tb1.J104103 as tb1_J104103"
        sql &= ",tb1.J104104 as tb1_J104104"
        sql &= ",tb1.J104105 as tb1_J104105"
        sql &= ",tb1.J104106 as tb1_J104106"
        sql &= ",tb1.J104107 as tb1_J104107"
        sql &= ",tb1.J104108 as tb1_J104108"
        sql &= ",tb1.J104109 as tb1_J104109"
        sql &= ",tb1.J104401 as tb1_J104401"
        sql &= ",tb1.J104402 as tb1_J104402"
        sql &= ",tb1.J104403 as tb1_J104403"
        sql &= ",tb1.J104404 as tb1_J104404"
        sql &= ",tb1.J104405 as tb1_J104405"
        sql &= ",tb1.J104406 as tb1_J104406"
        sql &= ",tb1.J104407 as tb1_J104407"
        sql &= ",tb1.J104408 as tb1_J104408"
        sql &= ",tb1.J104409 as tb1_J104409"
        sql &= ",tb1.J104501 as tb1_J104501"
        sql &= ",tb1.J104502 as tb1_J104502"
        sql &= ",tb1.J104503 as tb1_J104503"
        sql &= ",tb1.J104504 as tb1_J104504"
        sql &= ",tb1.J104505 as tb1_J104505"
        sql &= ",tb1.J104506 as tb1_J104506"
        sql &= ",tb1.J104507 as tb1_J104507"
        sql &= ",tb1.J104508 as tb1_J104508"
        sql &= ",tb1.J104509 as tb1_J104509"
        sql &= ",tb1.J204001 as tb1_J204001"
        sql &= ",tb1.J204002 as tb1_J204002"
        sql &= ",tb1.J204003 as tb1_J204003"
        sql &= ",tb1.J204004 as tb1_J204004"
        sql &= ",tb1.J204005 as tb1_J204005"
        sql &= ",tb1.J204006 as tb1_J204006"
        sql &= ",tb1.J204007 as tb1_J204007"
        sql &= ",tb1.J204008 as tb1_J204008"
        sql &= ",tb1.J204009 as tb1_J204009"
        sql &= ",tb1.J204101 as tb1_J204101"
        sql &= ",tb1.J204102 as tb1_J204102"
        sql &= ",tb1.J204103 as tb1_J204103"
        sql &= ",tb1.J204104 as tb1_J204104"
        sql &= ",tb1.J204105 as tb1_J204105"
        sql &= ",tb1.J204106 as tb1_J204106"
        sql &= ",tb1.J204107 as tb1_J204107"
        sql &= ",tb1.J204108 as tb1_J204108"
        sql &= ",tb1.J204109 as tb1_J204109"
        sql &= ",tb1.J204401 as tb1_J204401"
        sql &= ",tb1.J204402 as tb1_J204402"
        sql &= ",tb1.J204403 as tb1_J204403"
        sql &= ",tb1.J204404 as tb1_J204404"
        sql &= ",tb1.J204405 as tb1_J204405"
        sql &= ",tb1.J204406 as tb1_J204406"
        sql &= ",tb1.J204407 as tb1_J204407"
        sql &= ",tb1.J204408 as tb1_J204408"
        sql &= ",tb1.J204409 as tb1_J204409"
        sql &= ",tb1.J204501 as tb1_J204501"
        sql &= ",tb1.J204502 as tb1_J204502"
        sql &= ",tb1.J204503 as tb1_J204503"
        sql &= ",tb1.J204504 as tb1_J204504"
        sql &= ",tb1.J204505 as tb1_J204505"
        sql &= ",tb1.J204506 as tb1_J204506"
        sql &= ",tb1.J204507 as tb1_J204507"
        sql &= ",tb1.J204508 as tb1_J204508"
        sql &= ",tb1.J204509 as tb1_J204509"

        sql &= ",tb2.J3021 as tb2_J3021"
        sql &= ",tb2.J3031 as tb2_J3031"
        sql &= ",tb2.J3201 as tb2_J3201"
        sql &= ",tb2.J3205 as tb2_J3205"
        sql &= ",tb2.J3211 as tb2_J3211"
        sql &= ",tb2.J3215 as tb2_J3215"
        sql &= ",tb2.J4021 as tb2_J4021"
        sql &= ",tb2.J4031 as tb2_J4031"
        sql &= ",tb2.J4201 as tb2_J4201"
        sql &= ",tb2.J4205 as tb2_J4205"
        sql &= ",tb2.J4211 as tb2_J4211"
        sql &= ",tb2.J4215 as tb2_J4215"
        sql &= ",tb2.J5211 as tb2_J5211"
        sql &= ",tb2.J5215 as tb2_J5215"
        sql &= ",tb2.J1191 as tb2_J1191"
        sql &= ",tb2.J2191 as tb2_J2191"
        sql &= ",tb2.J3191 as tb2_J3191"
        sql &= ",tb2.J4191 as tb2_J4191"
        sql &= ",tb2.J5191 as tb2_J5191"
        sql &= ",tb2.J304001 as tb2_J304001"
        sql &= ",tb2.J304002 as tb2_J304002"
        sql &= ",tb2.J304003 as tb2_J304003"
        sql &= ",tb2.J304004 as tb2_J304004"
        sql &= ",tb2.J304005 as tb2_J304005"
        sql &= ",tb2.J304006 as tb2_J304006"
        sql &= ",tb2.J304007 as tb2_J304007"
        sql &= ",tb2.J304101 as tb2_J304101"
        sql &= ",tb2.J304102 as tb2_J304102"
        sql &= ",tb2.J304103 as tb2_J304103"
        sql &= ",tb2.J304104 as tb2_J304104"
        sql &= ",tb2.J304105 as tb2_J304105"
        sql &= ",tb2.J304106 as tb2_J304106"
        sql &= ",tb2.J304107 as tb2_J304107"
        sql &= ",tb2.J304401 as tb2_J304401"
        sql &= ",tb2.J304402 as tb2_J304402"
        sql &= ",tb2.J304403 as tb2_J304403"
        sql &= ",tb2.J304404 as tb2_J304404"
        sql &= ",tb2.J304405 as tb2_J304405"
        sql &= ",tb2.J304406 as tb2_J304406"
        sql &= ",tb2.J304407 as tb2_J304407"
        sql &= ",tb2.J304501 as tb2_J304501"
        sql &= ",tb2.J304502 as tb2_J304502"
        sql &= ",tb2.J304503 as tb2_J304503"
        sql &= ",tb2.J304504 as tb2_J304504"
        sql &= ",tb2.J304505 as tb2_J304505"
        sql &= ",tb2.J304506 as tb2_J304506"
        sql &= ",tb2.J304507 as tb2_J304507"
        sql &= ",tb2.J404001 as tb2_J404001"
        sql &= ",tb2.J404002 as tb2_J404002"
        sql &= ",tb2.J404003 as tb2_J404003"
        sql &= ",tb2.J404004 as tb2_J404004"
        sql &= ",tb2.J404005 as tb2_J404005"
        sql &= ",tb2.J404006 as tb2_J404006"
        sql &= ",tb2.J404007 as tb2_J404007"
        sql &= ",tb2.J404101 as tb2_J404101"
        sql &= ",tb2.J404102 as tb2_J404102"
        sql &= ",tb2.J404103 as tb2_J404103"
        sql &= ",tb2.J404104 as tb2_J404104"
        sql &= ",tb2.J404105 as tb2_J404105"
        sql &= ",tb2.J404106 as tb2_J404106"
        sql &= ",tb2.J404107 as tb2_J404107"
        sql &= ",tb2.J404401 as tb2_J404401"
        sql &= ",tb2.J404402 as tb2_J404402"
        sql &= ",tb2.J404403 as tb2_J404403"
        sql &= ",tb2.J404404 as tb2_J404404"
        sql &= ",tb2.J404405 as tb2_J404405"
        sql &= ",tb2.J404406 as tb2_J404406"
        sql &= ",tb2.J404407 as tb2_J404407"
        sql &= ",tb2.J404501 as tb2_J404501"
        sql &= ",tb2.J404502 as tb2_J404502"
        sql &= ",tb2.J404503 as tb2_J404503"
        sql &= ",tb2.J404504 as tb2_J404504"
        sql &= ",tb2.J404505 as tb2_J404505"
        sql &= ",tb2.J404506 as tb2_J404506"
        sql &= ",tb2.J404507 as tb2_J404507"

        ' Looks up the name per row from the same TCD and HCD as the row; a missing master row
        ' leaves HNAME null.
        sql &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD "
        sql &= " and  HCD=tb1.HCD) as HNAME"
        ' Each Wareki column is a literal string built in .NET, not by the database: GetWareki
        ' output for gﾈﾝﾄﾞ shifted by whole years with DateAdd("yyyy"), with spaces removed.
        ' Offsets run from +1 to +5 here and from -1 to -5 below, so each row carries the same
        ' eleven labels.
        sql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"


        sql &= ", hm1.TNM as hm1_TNM"
        sql &= ", hm1.HNM as hm1_HNM"
        sql &= ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive, otherwise hcd, both padded to three digits; for
        ' example oldhcd 5 gives '005', and oldhcd 0 with hcd 312 gives '312'.
        sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql &= ", jm1.印刷F as jm1_印刷F"
        sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows whose date range holds gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki
        ' respectively; see the joins below.
        sql &= ", gm1.GENGO as gm1_GENGO"
        sql &= ", gm1.SDATE as gm1_SDATE"
        sql &= ", gm2.GENGO as gm2_GENGO"
        sql &= ", gm2.SDATE as gm2_SDATE"
        sql &= ", gm3.GENGO as gm3_GENGO"
        sql &= ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' In VB, And binds tighter than Or, so the test is "1 to 299, or 0, or 999", which goes
        ' back three months, and any other value goes back two. For example, with gﾈﾝｹﾞﾂ
        ' 2020-06-01, the value 100 gives 2020-03-01 and 350 gives 2020-04-01. IIf evaluates both
        ' DateAdd calls either way.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is turned into text by the default Date-to-String conversion, so its format
        ' follows the current culture, unlike the yyyyMMdd form used in the GENGO joins.
        sql &= ",'" & stuki & "' as stuki"

        ' The inner join on all four keys drops any tb1 row that has no tb2 row with the same
        ' NENDO, TCD, HCD and DIV.
        sql &= " from JISY07021 as tb1"
        sql &= " inner join JISY07022 as tb2 on tb1.NENDO =  tb2.NENDO"
        sql &= " and tb1.TCD =  tb2.TCD"
        sql &= " and tb1.HCD =  tb2.HCD"
        sql &= " and tb1.DIV =  tb2.DIV"

        sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical 状況F rows so they don't repeat
        ' report rows. Rows that differ in 印刷F or check date and time still produce one output row
        ' each.
        sql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The dates are formatted as fixed-width yyyyMMdd strings, so the string comparison orders
        ' them like dates. If no range matches, the gm columns are null; if ranges overlap, rows
        ' multiply.
        sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"


        ' gﾈﾝﾄﾞ is inserted through the default Date-to-String conversion, so this match depends
        ' on how NENDO is stored and on the current culture.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' The HCD filter has two branches: with gikbn1 = 0 only the session's own HCD is taken,
        ' and with gikbn1 = 1 every HCD whose master row has SEL = 1 is taken. Any other gikbn1
        ' value matches no rows.
        sql &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " "
        sql &= " and   " & gikbn1.ToString() & " = 0)"
        sql &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) "
        sql &= " = 1 "
        sql &= " and   " & gikbn1.ToString() & "= 1))"
        ' This range applies on top of both branches, so a session HCD outside 300 to 887 yields
        ' an empty report.
        sql &= " and  tb1.HCD between 300 and 887 "
        sql &= " and  tb1.DIV = 00"

        ' This sets the row order in the PDF.
        sql &= " order by tb1.hcd"
        sql &= ";"

        Return sql
    End Function


    'ﾒｯｾｰｼﾞﾎﾞｯｸｽ
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and backslashes so each message stays inside the
        ' single-quoted literal. The VB string "\n" is a literal backslash-n, which JavaScript
        ' reads as a line break between the two messages.
        msg &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg &= "<" & "/script>"
        ' The script is written straight into the response stream, so it lands wherever output
        ' stands at that point, ahead of the page's normal markup.
        Response.Write(msg)
    End Sub

End Class
