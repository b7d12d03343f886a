' Builds one report query from the session's selection values, runs it over ODBC and sends the
' rendered result to the browser as a PDF. Page_Load copies the session parameter structure into
' fields. Sql_Select_Set then turns those fields into a single SELECT with the values written
' straight into the text. The first table of the result is bound to a local report definition and
' rendered by ReportViewer1. The fields must be filled before Sql_Select_Set runs, because the
' query reads them directly. On any error other than the thread abort raised by Response.End,
' JMsgBox writes a script alert into the response instead of the PDF.
Imports System.Data.Odbc
Imports JBA.ClsdbCommon
Imports JBA.DatabaseIfw

''' <summary>
''' Derives from Page, so ASP.NET raises Load once per request and Page_Load produces the whole
''' response; there is no postback branch.
''' </summary>
Public Class J060113印
  Inherits System.Web.UI.Page

  ''' <summary>
  ''' These fields are refilled from the session on every request and live only for that request;
  ''' Sql_Select_Set reads them rather than pm.
  ''' </summary>
  Private guserid As String
  Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
  Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
  Private gﾈﾝｹﾞﾂ As Date
  Private gﾈﾝﾄﾞ As Date
  Private gdiv As Integer
  Private gmenu As String
  Private gikbn1 As Integer
  Private gikbn2 As Integer
  Private gikbn3 As Integer
  Private gskbn1 As String
  Private gskbn2 As String
  Private gskbn3 As String
  Private gchkkey As String
  Private gupdchk(8) As String

  ''' <summary>
  ''' The query builder calls GetWarekiR on this instance to produce the era labels written into the
  ''' SELECT list.
  ''' </summary>
  Dim cm As New ClsCommon
  Dim pm As ClsCommon.Param_Struct

  ''' <summary>
  ''' Every hit on this page runs the query and returns a PDF, so the page never renders its own
  ''' markup on success.
  ''' </summary>
  Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    If Session("Param") Is Nothing Then
      ' Response.Redirect with one argument ends the request, so the copying below only runs when
      ' a Param object is in the session.
      Response.Redirect("../KLKYO/login.aspx?mode=timeout")
    Else
      pm = Session("Param")
    End If
    ' Copying must finish before Sql_Select_Set is called; an unset Date field would put the
    ' default date into the WHERE clause and GENGO joins.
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

    '入力ﾁｪｯｸ用キーセット
    gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

    ' Resolves the application root to a physical folder; the report definition file is loaded
    ' from there, so it must sit at the application root.
    Dim root As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
    Dim MyOdbc As New OdbcDbIf

    Dim Ds As New System.Data.DataSet("DataSet1")
    Dim rd As New Microsoft.Reporting.WebForms.ReportDataSource

    Dim sql As String
    sql = Sql_Select_Set()

    Try
      'データベースに接続する
      MyOdbc.Connect("kokuho", "kokuho", "kokuho")
      ' Only Tables(0) of the returned DataSet is used below; zero matching rows still renders a
      ' report, just with no detail rows.
      Ds = MyOdbc.ExecuteSql3(sql)

      ' Reset clears any earlier report definition and data sources, so the path and the single
      ' data source below are the only ones in effect.
      ReportViewer1.Reset()

      ReportViewer1.LocalReport.ReportPath = root & "J060113印.rdlc"

      ' A ReportDataSource binds by name, so "DataSet1" must match the dataset name declared
      ' inside the rdlc file or rendering fails.
      rd.Name = "DataSet1"
      rd.Value = Ds.Tables(0)
      ReportViewer1.LocalReport.DataSources.Add(rd)

      Dim mimeType As String = Nothing
      Dim encoding As String = Nothing
      Dim extension As String = Nothing
      Dim streamids As String() = Nothing
      Dim warnings As Microsoft.Reporting.WebForms.Warning() = Nothing
      ' Device info is Nothing, so the PDF renderer's default page settings apply; the ByRef
      ' arguments receive the MIME type, encoding, extension, stream ids and warnings, none of
      ' which are read afterwards.
      Dim bytes As Byte() = ReportViewer1.LocalReport.Render( _
         "PDF", Nothing, mimeType, encoding, extension, streamids, warnings)

      ' The PDF bytes replace the page output, and Response.End stops the request by throwing
      ' ThreadAbortException, which the first Catch absorbs.
      Response.ContentType = "Application/pdf"
      Response.BinaryWrite(bytes)
      Response.End()

      Ds.Dispose()
      rd = Nothing

    Catch ex As System.Threading.ThreadAbortException
    Catch ex As Exception
      ' Reached for connection, query or rendering failures; the client then gets an HTML alert
      ' containing the exception text rather than a PDF.
      JMsgBox("Page_Load", ex.Message)
    Finally
        ' Runs on every path, including the abort from Response.End, so the ODBC connection is
        ' released even after a successful send.
        MyOdbc.Disconnect()
    End Try

  End Sub

  '***************************************************************************************
  '   関数名：Sql_Select_Set()       
  '   機能　：データセット（ﾌﾟﾀﾞﾝｼｬｰ）用クエリの作成
  '***************************************************************************************
  Private Function Sql_Select_Set() As String
    ' Every column is aliased with its table prefix so the names from tb1 and tb2 stay distinct in
    ' the single DataTable the report reads.
    Dim Sql As String = ""


    Sql = "select "
    Sql += " tb1.J1021 as tb1_J1021"
    Sql += ",tb1.J1031 as tb1_J1031"
    Sql += ",tb1.J1201 as tb1_J1201"
    Sql += ",tb1.J1211 as tb1_J1211"
    Sql += ",tb1.NENDO as tb1_NENDO"
    Sql += ",tb1.TCD as tb1_TCD"
    Sql += ",tb1.HCD as tb1_HCD"
    Sql += ",tb1.J2021 as tb1_J2021"
    Sql += ",tb1.J2031 as tb1_J2031"
    Sql += ",tb1.J2201 as tb1_J2201"
    Sql += ",tb1.J2211 as tb1_J2211"
    Sql += ",tb1.J1205 as tb1_J1205"
    Sql += ",tb1.J1215 as tb1_J1215"
    Sql += ",tb1.J1505 as tb1_J1505"
    Sql += ",tb1.J1515 as tb1_J1515"
    Sql += ",tb1.J1321 as tb1_J1321"
    Sql += ",tb1.J1331 as tb1_J1331"
    Sql += ",tb1.J1501 as tb1_J1501"
    Sql += ",tb1.J1511 as tb1_J1511"
    Sql += ",tb1.J2205 as tb1_J2205"
    Sql += ",tb1.J2215 as tb1_J2215"
    Sql += ",tb1.J2511 as tb1_J2511"
    Sql += ",tb1.J2515 as tb1_J2515"
    Sql += ",tb1.J2321 as tb1_J2321"
    Sql += ",tb1.J2331 as tb1_J2331"
    Sql += ",tb1.J2501 as tb1_J2501"
    Sql += ",tb1.J2505 as tb1_J2505"
    Sql += ",tb1.J1621 as tb1_J1621"
    Sql += ",tb1.J1631 as tb1_J1631"
    Sql += ",tb1.J1801 as tb1_J1801"
    Sql += ",tb1.J1805 as tb1_J1805"
    Sql += ",tb1.J1811 as tb1_J1811"
    Sql += ",tb1.J1815 as tb1_J1815"
    Sql += ",tb1.J2621 as tb1_J2621"
    Sql += ",tb1.J2631 as tb1_J2631"
    Sql += ",tb1.J2801 as tb1_J2801"
    Sql += ",tb1.J2805 as tb1_J2805"
    Sql += ",tb1.J2811 as tb1_J2811"
    Sql += ",tb1.J2815 as tb1_J2815"
    Sql += ",tb1.J104001 as tb1_J104001"
    Sql += ",tb1.J104002 as tb1_J104002"
    Sql += ",tb1.J104003 as tb1_J104003"
    Sql += ",tb1.J104004 as tb1_J104004"
    Sql += ",tb1.J104005 as tb1_J104005"
    Sql += ",tb1.J104006 as tb1_J104006"
    Sql += ",tb1.J104007 as tb1_J104007"
    Sql += ",tb1.J104008 as tb1_J104008"
    Sql += ",tb1.J104009 as tb1_J104009"
    Sql += ",tb1.J104101 as tb1_J104101"
    Sql += ",tb1.J104102 as tb1_J104102"
    Sql += ",tb1.J104103 as tb1_J104103"
    Sql += ",tb1.J104104 as tb1_J104104"
    Sql += ",tb1.J104105 as tb1_J104105"
    Sql += ",tb1.J104106 as tb1_J104106"
    Sql += ",tb1.J104107 as tb1_J104107"
    Sql += ",tb1.J104108 as tb1_J104108"
    Sql += ",tb1.J104109 as tb1_J104109"
    Sql += ",tb1.J104401 as tb1_J104401"
    Sql += ",tb1.J104402 as tb1_J104402"
    Sql += ",tb1.J104403 as tb1_J104403"
    Sql += ",tb1.J104404 as tb1_J104404"
    Sql += ",tb1.J104405 as tb1_J104405"
    Sql += ",tb1.J104406 as tb1_J104406"
    Sql += ",tb1.J104407 as tb1_J104407"
    Sql += ",tb1.J104408 as tb1_J104408"
    Sql += ",tb1.J104409 as tb1_J104409"
    Sql += ",tb1.J104501 as tb1_J104501"
    Sql += ",tb1.J104502 as tb1_J104502"
    Sql += ",tb1.J104503 as tb1_J104503"
    Sql += ",tb1.J104504 as tb1_J104504"
    Sql += ",tb1.J104505 as tb1_J104505"
    Sql += ",tb1.J104506 as tb1_J104506"
    Sql += ",tb1.J104507 as tb1_J104507"
    Sql += ",tb1.J104508 as tb1_J104508"
    Sql += ",tb1.J104509 as tb1_J104509"
    Sql += ",tb1.J204001 as tb1_J204001"
    Sql += ",tb1.J204002 as tb1_J204002"
    Sql += ",tb1.J204003 as tb1_J204003"
    Sql += ",tb1.J204004 as tb1_J204004"
    Sql += ",tb1.J204005 as tb1_J204005"
    Sql += ",tb1.J204006 as tb1_J204006"
    Sql += ",tb1.J204007 as tb1_J204007"
    Sql += ",tb1.J204008 as tb1_J204008"
    Sql += ",tb1.J204009 as tb1_J204009"
    Sql += ",tb1.J204101 as tb1_J204101"
    Sql += ",tb1.J204102 as tb1_J204102"
    Sql += ",tb1.J204103 as tb1_J204103"
    Sql += ",tb1.J204104 as tb1_J204104"
    Sql += ",tb1.J204105 as tb1_J204105"
    Sql += ",tb1.J204106 as tb1_J204106"
    Sql += ",tb1.J204107 as tb1_J204107"
    Sql += ",tb1.J204108 as tb1_J204108"
    Sql += ",tb1.J204109 as tb1_J204109"
    Sql += ",tb1.J204401 as tb1_J204401"
    Sql += ",tb1.J204402 as tb1_J204402"
    Sql += ",tb1.J204403 as tb1_J204403"
    Sql += ",tb1.J204404 as tb1_J204404"
    Sql += ",tb1.J204405 as tb1_J204405"
    Sql += ",tb1.J204406 as tb1_J204406"
    Sql += ",tb1.J204407 as tb1_J204407"
    Sql += ",tb1.J204408 as tb1_J204408"
    Sql += ",tb1.J204409 as tb1_J204409"

    Sql += ",tb1.J134101 as tb1_J134101"
    Sql += ",tb1.J134102 as tb1_J134102"
    Sql += ",tb1.J134103 as tb1_J134103"
    Sql += ",tb1.J134104 as tb1_J134104"
    Sql += ",tb1.J134105 as tb1_J134105"
    Sql += ",tb1.J134106 as tb1_J134106"
    Sql += ",tb1.J134107 as tb1_J134107"
    Sql += ",tb1.J134108 as tb1_J134108"
    Sql += ",tb1.J134109 as tb1_J134109"
    Sql += ",tb1.J134501 as tb1_J134501"
    Sql += ",tb1.J134502 as tb1_J134502"
    Sql += ",tb1.J134503 as tb1_J134503"
    Sql += ",tb1.J134504 as tb1_J134504"
    Sql += ",tb1.J134505 as tb1_J134505"
    Sql += ",tb1.J134506 as tb1_J134506"
    Sql += ",tb1.J134507 as tb1_J134507"
    Sql += ",tb1.J134508 as tb1_J134508"
    Sql += ",tb1.J134509 as tb1_J134509"
    Sql += ",tb1.J204501 as tb1_J204501"
    Sql += ",tb1.J204502 as tb1_J204502"
    Sql += ",tb1.J204503 as tb1_J204503"
    Sql += ",tb1.J204504 as tb1_J204504"
    Sql += ",tb1.J204505 as tb1_J204505"
    Sql += ",tb1.J204506 as tb1_J204506"
    Sql += ",tb1.J204507 as tb1_J204507"
    Sql += ",tb1.J204508 as tb1_J204508"
    Sql += ",tb1.J204509 as tb1_J204509"
    Sql += ",tb1.J234101 as tb1_J234101"
    Sql += ",tb1.J234102 as tb1_J234102"
    Sql += ",tb1.J234103 as tb1_J234103"
    Sql += ",tb1.J234104 as tb1_J234104"
    Sql += ",tb1.J234105 as tb1_J234105"
    Sql += ",tb1.J234106 as tb1_J234106"
    Sql += ",tb1.J234107 as tb1_J234107"
    Sql += ",tb1.J234108 as tb1_J234108"
    Sql += ",tb1.J234109 as tb1_J234109"
    Sql += ",tb1.J234501 as tb1_J234501"
    Sql += ",tb1.J234502 as tb1_J234502"
    Sql += ",tb1.J234503 as tb1_J234503"
    Sql += ",tb1.J234504 as tb1_J234504"
    Sql += ",tb1.J234505 as tb1_J234505"
    Sql += ",tb1.J234506 as tb1_J234506"
    Sql += ",tb1.J234507 as tb1_J234507"
    Sql += ",tb1.J234508 as tb1_J234508"
    Sql += ",tb1.J234509 as tb1_J234509"
    Sql += ",tb1.J164101 as tb1_J164101"
    Sql += ",tb1.J164102 as tb1_J164102"
    Sql += ",tb1.J164103 as tb1_J164103"
    Sql += ",tb1.J164104 as tb1_J164104"
    Sql += ",tb1.J164105 as tb1_J164105"
    Sql += ",tb1.J164106 as tb1_J164106"
    Sql += ",tb1.J164107 as tb1_J164107"
    Sql += ",tb1.J164108 as tb1_J164108"
    Sql += ",tb1.J164109 as tb1_J164109"
    Sql += ",tb1.J164501 as tb1_J164501"
    Sql += ",tb1.J164502 as tb1_J164502"
    Sql += ",tb1.J164503 as tb1_J164503"
    Sql += ",tb1.J164504 as tb1_J164504"
    Sql += ",tb1.J164505 as tb1_J164505"
    Sql += ",tb1.J164506 as tb1_J164506"
    Sql += ",tb1.J164507 as tb1_J164507"
    Sql += ",tb1.J164508 as tb1_J164508"
    Sql += ",tb1.J164509 as tb1_J164509"
    Sql += ",tb1.J264101 as tb1_J264101"
    Sql += ",tb1.J264102 as tb1_J264102"
    Sql += ",tb1.J264103 as tb1_J264103"
    Sql += ",tb1.J264104 as tb1_J264104"
    Sql += ",tb1.J264105 as tb1_J264105"
    Sql += ",tb1.J264106 as tb1_J264106"
    Sql += ",tb1.J264107 as tb1_J264107"
    Sql += ",tb1.J264108 as tb1_J264108"
    Sql += ",tb1.J264109 as tb1_J264109"
    Sql += ",tb1.J264501 as tb1_J264501"
    Sql += ",tb1.J264502 as tb1_J264502"
    Sql += ",tb1.J264503 as tb1_J264503"
    Sql += ",tb1.J264504 as tb1_J264504"
    Sql += ",tb1.J264505 as tb1_J264505"
    Sql += ",tb1.J264506 as tb1_J264506"
    Sql += ",tb1.J264507 as tb1_J264507"
    Sql += ",tb1.J264508 as tb1_J264508"
    Sql += ",tb1.J264509 as tb1_J264509"
    ' From here the columns come from tb2, which the inner join below pairs with tb1 on NENDO,
    ' TCD, HCD and DIV.
    Sql += ",tb2.J3021 as tb2_J3021"
    Sql += ",tb2.J3031 as tb2_J3031"
    Sql += ",tb2.J3201 as tb2_J3201"
    Sql += ",tb2.J1191 as tb2_J1191"
    Sql += ",tb2.J2191 as tb2_J2191"
    Sql += ",tb2.J3191 as tb2_J3191"
    Sql += ",tb2.J4191 as tb2_J4191"
    Sql += ",tb2.J5191 as tb2_J5191"
    Sql += ",tb2.J3331 as tb2_J3331"
    Sql += ",tb2.J3321 as tb2_J3321"
    Sql += ",tb2.J3205 as tb2_J3205"
    Sql += ",tb2.J3501 as tb2_J3501"
    Sql += ",tb2.J3505 as tb2_J3505"
    Sql += ",tb2.J3211 as tb2_J3211"
    Sql += ",tb2.J3215 as tb2_J3215"
    Sql += ",tb2.J3511 as tb2_J3511"
    Sql += ",tb2.J3515 as tb2_J3515"
    Sql += ",tb2.J4021 as tb2_J4021"
    Sql += ",tb2.J4321 as tb2_J4321"
    Sql += ",tb2.J4031 as tb2_J4031"
    Sql += ",tb2.J4331 as tb2_J4331"
    Sql += ",tb2.J4201 as tb2_J4201"
    Sql += ",tb2.J4205 as tb2_J4205"
    Sql += ",tb2.J4501 as tb2_J4501"
    Sql += ",tb2.J4505 as tb2_J4505"
    Sql += ",tb2.J4211 as tb2_J4211"
    Sql += ",tb2.J4215 as tb2_J4215"
    Sql += ",tb2.J4511 as tb2_J4511"
    Sql += ",tb2.J4515 as tb2_J4515"
    Sql += ",tb2.J5211 as tb2_J5211"
    Sql += ",tb2.J5215 as tb2_J5215"
    Sql += ",tb2.J5515 as tb2_J5515"
    Sql += ",tb2.J5511 as tb2_J5511"
    Sql += ",tb2.J1491 as tb2_J1491"
    Sql += ",tb2.J2491 as tb2_J2491"
    Sql += ",tb2.J3491 as tb2_J3491"
    Sql += ",tb2.J4491 as tb2_J4491"
    Sql += ",tb2.J5491 as tb2_J5491"
    Sql += ",tb2.J3621 as tb2_J3621"
    Sql += ",tb2.J3631 as tb2_J3631"
    Sql += ",tb2.J3801 as tb2_J3801"
    Sql += ",tb2.J3805 as tb2_J3805"
    Sql += ",tb2.J3811 as tb2_J3811"
    Sql += ",tb2.J3815 as tb2_J3815"
    Sql += ",tb2.J4621 as tb2_J4621"
    Sql += ",tb2.J4631 as tb2_J4631"
    Sql += ",tb2.J4801 as tb2_J4801"
    Sql += ",tb2.J4805 as tb2_J4805"
    Sql += ",tb2.J4811 as tb2_J4811"
    Sql += ",tb2.J4815 as tb2_J4815"
    Sql += ",tb2.J5811 as tb2_J5811"
    Sql += ",tb2.J5815 as tb2_J5815"
    Sql += ",tb2.J1791 as tb2_J1791"
    Sql += ",tb2.J2791 as tb2_J2791"
    Sql += ",tb2.J3791 as tb2_J3791"
    Sql += ",tb2.J4791 as tb2_J4791"
    Sql += ",tb2.J5791 as tb2_J5791"
    Sql += ",tb2.J304001 as tb2_J304001"
    Sql += ",tb2.J304002 as tb2_J304002"
    Sql += ",tb2.J304003 as tb2_J304003"
    Sql += ",tb2.J304004 as tb2_J304004"
    Sql += ",tb2.J304005 as tb2_J304005"
    Sql += ",tb2.J304006 as tb2_J304006"
    Sql += ",tb2.J304007 as tb2_J304007"
    Sql += ",tb2.J304101 as tb2_J304101"
    Sql += ",tb2.J304102 as tb2_J304102"
    Sql += ",tb2.J304103 as tb2_J304103"
    Sql += ",tb2.J304104 as tb2_J304104"
    Sql += ",tb2.J304105 as tb2_J304105"
    Sql += ",tb2.J304106 as tb2_J304106"
    Sql += ",tb2.J304107 as tb2_J304107"
    Sql += ",tb2.J304401 as tb2_J304401"
    Sql += ",tb2.J304402 as tb2_J304402"
    Sql += ",tb2.J304403 as tb2_J304403"
    Sql += ",tb2.J304404 as tb2_J304404"
    Sql += ",tb2.J304405 as tb2_J304405"
    Sql += ",tb2.J304406 as tb2_J304406"
    Sql += ",tb2.J304407 as tb2_J304407"
    Sql += ",tb2.J404001 as tb2_J404001"
    Sql += ",tb2.J404002 as tb2_J404002"
    Sql += ",tb2.J404003 as tb2_J404003"
    Sql += ",tb2.J404004 as tb2_J404004"
    Sql += ",tb2.J404005 as tb2_J404005"
    Sql += ",tb2.J404006 as tb2_J404006"
    Sql += ",tb2.J404007 as tb2_J404007"
    Sql += ",tb2.J404401 as tb2_J404401"
    Sql += ",tb2.J404402 as tb2_J404402"
    Sql += ",tb2.J404403 as tb2_J404403"
    Sql += ",tb2.J404404 as tb2_J404404"
    Sql += ",tb2.J404405 as tb2_J404405"
    Sql += ",tb2.J404406 as tb2_J404406"
    Sql += ",tb2.J404407 as tb2_J404407"
    Sql += ",tb2.J304501 as tb2_J304501"
    Sql += ",tb2.J304502 as tb2_J304502"
    Sql += ",tb2.J304503 as tb2_J304503"
    Sql += ",tb2.J304504 as tb2_J304504"
    Sql += ",tb2.J304505 as tb2_J304505"
    Sql += ",tb2.J304506 as tb2_J304506"
    Sql += ",tb2.J304507 as tb2_J304507"
    Sql += ",tb2.J334101 as tb2_J334101"
    Sql += ",tb2.J334102 as tb2_J334102"
    Sql += ",tb2.J334103 as tb2_J334103"
    Sql += ",tb2.J334104 as tb2_J334104"
    Sql += ",tb2.J334105 as tb2_J334105"
    Sql += ",tb2.J334106 as tb2_J334106"
    Sql += ",tb2.J334107 as tb2_J334107"
    Sql += ",tb2.J334501 as tb2_J334501"
    Sql += ",tb2.J334502 as tb2_J334502"
    Sql += ",tb2.J334503 as tb2_J334503"
    Sql += ",tb2.J334504 as tb2_J334504"
    Sql += ",tb2.J334505 as tb2_J334505"
    Sql += ",tb2.J334506 as tb2_J334506"
    Sql += ",tb2.J334507 as tb2_J334507"
    Sql += ",tb2.J404101 as tb2_J404101"
    Sql += ",tb2.J404102 as tb2_J404102"
    Sql += ",tb2.J404103 as tb2_J404103"
    Sql += ",tb2.J404104 as tb2_J404104"
    Sql += ",tb2.J404105 as tb2_J404105"
    Sql += ",tb2.J404106 as tb2_J404106"
    Sql += ",tb2.J404107 as tb2_J404107"
    Sql += ",tb2.J404501 as tb2_J404501"
    Sql += ",tb2.J404502 as tb2_J404502"
    Sql += ",tb2.J404503 as tb2_J404503"
    Sql += ",tb2.J404504 as tb2_J404504"
    Sql += ",tb2.J404505 as tb2_J404505"
    Sql += ",tb2.J404506 as tb2_J404506"
    Sql += ",tb2.J404507 as tb2_J404507"
    Sql += ",tb2.J434101 as tb2_J434101"
    Sql += ",tb2.J434102 as tb2_J434102"
    Sql += ",tb2.J434103 as tb2_J434103"
    Sql += ",tb2.J434104 as tb2_J434104"
    Sql += ",tb2.J434105 as tb2_J434105"
    Sql += ",tb2.J434106 as tb2_J434106"
    Sql += ",tb2.J434107 as tb2_J434107"
    Sql += ",tb2.J434501 as tb2_J434501"
    Sql += ",tb2.J434502 as tb2_J434502"
    Sql += ",tb2.J434503 as tb2_J434503"
    Sql += ",tb2.J434504 as tb2_J434504"
    Sql += ",tb2.J434505 as tb2_J434505"
    Sql += ",tb2.J434506 as tb2_J434506"
    Sql += ",tb2.J434507 as tb2_J434507"
    Sql += ",tb2.J364101 as tb2_J364101"
    Sql += ",tb2.J364102 as tb2_J364102"
    Sql += ",tb2.J364103 as tb2_J364103"
    Sql += ",tb2.J364104 as tb2_J364104"
    Sql += ",tb2.J364105 as tb2_J364105"
    Sql += ",tb2.J364106 as tb2_J364106"
    Sql += ",tb2.J364107 as tb2_J364107"
    Sql += ",tb2.J364501 as tb2_J364501"
    Sql += ",tb2.J364502 as tb2_J364502"
    Sql += ",tb2.J364503 as tb2_J364503"
    Sql += ",tb2.J364504 as tb2_J364504"
    Sql += ",tb2.J364505 as tb2_J364505"
    Sql += ",tb2.J364506 as tb2_J364506"
    Sql += ",tb2.J364507 as tb2_J364507"
    Sql += ",tb2.J464101 as tb2_J464101"
    Sql += ",tb2.J464102 as tb2_J464102"
    Sql += ",tb2.J464103 as tb2_J464103"
    Sql += ",tb2.J464104 as tb2_J464104"
    Sql += ",tb2.J464105 as tb2_J464105"
    Sql += ",tb2.J464106 as tb2_J464106"
    Sql += ",tb2.J464107 as tb2_J464107"
    Sql += ",tb2.J464501 as tb2_J464501"
    Sql += ",tb2.J464502 as tb2_J464502"
    Sql += ",tb2.J464503 as tb2_J464503"
    Sql += ",tb2.J464504 as tb2_J464504"
    Sql += ",tb2.J464505 as tb2_J464505"
    Sql += ",tb2.J464506 as tb2_J464506"
    Sql += ",tb2.J464507 as tb2_J464507"

    ' A correlated subquery per row; if 保険者マスタ had two rows for one TCD and HCD the database would
    ' raise an error instead of choosing one.
    Sql += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD " _
         & " and  HCD=tb1.HCD) as HNAME"
    ' The era texts are constant string literals, so every row carries the same labels. Spaces are
    ' stripped from each text, and the dates run from five years before to five years after gﾈﾝﾄﾞ
    ' (Wareki01 to Wareki05 are the minus offsets).
    Sql += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
    Sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
    Sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
    Sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
    Sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
    Sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
    Sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
    Sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
    Sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
    Sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
    Sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

    Sql += ", hm1.TNM as hm1_TNM"
    Sql += ", hm1.HNM as hm1_HNM"
    Sql += ", tm1.TNM as tm1_TNM"
    ' Prefers oldhcd when it is positive, and to_char with 'FM000' pads to three digits without a
    ' leading sign blank; for example, oldhcd 0 and hcd 45 give '045', while oldhcd 12 gives
    ' '012'.
    Sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
    Sql += ", jm1.印刷F as jm1_印刷F"
    Sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
    ' The time column is turned into HH24:MI:SS text so the report receives a plain string.
    Sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
    ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
    ' wstuki respectively; the joins are built further down.
    Sql += ", gm1.GENGO as gm1_GENGO"
    Sql += ", gm1.SDATE as gm1_SDATE"

    Sql += ", gm2.GENGO as gm2_GENGO"
    Sql += ", gm2.SDATE as gm2_SDATE"

    Sql += ", gm3.GENGO as gm3_GENGO"
    Sql += ", gm3.SDATE as gm3_SDATE"

    Dim wstuki As Date
    ' In VB, And binds tighter than Or, so this reads (1..299) Or 0 Or 999. For example, 150 or
    ' 999 step gﾈﾝｹﾞﾂ back three months, while 500 steps back two. IIf evaluates both DateAdd
    ' calls and returns Object, which is converted to Date here. The value depends on the
    ' session's gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not on each row's HCD.
    wstuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

    ' The date is turned into text with the current culture's default format, unlike the yyyyMMdd
    ' form used in the gm3 join.
    Sql += ",'" & wstuki & "' as stuki"

    Sql += " from JISY07011 as tb1"
    ' Being an inner join, a tb1 row with no matching tb2 row is dropped from the report entirely.
    Sql += " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
    ' The left joins keep tb1 rows whose master rows are missing; their name columns simply come
    ' back null.
    Sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
    Sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
    ' Grouping on every selected column removes exact duplicates. A key with several distinct 印刷F,
    ' ﾁｪｯｸ日付 or ﾁｪｯｸ時間 combinations still yields one output row per combination. The join takes
    ' only status rows whose DIV is 'J', not tb1's DIV.
    Sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='" & "J" & "'"
    ' Dates are compared as fixed-width yyyyMMdd text, which sorts the same as the dates
    ' themselves. If no GENGO range covers the date, the gm1 columns are null.
    Sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

    Sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

    Sql += " left join GENGO as gm3 on gm3.SDATE <= '" & wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wstuki.ToString("yyyyMMdd") & "'"

    ' The HCD filter has two modes chosen by gikbn1, which is written into the SQL as a constant.
    ' With 0, only the session's gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1, every HCD whose 保険者マスタ SEL is 1 is
    ' taken. With any other value, no rows match. Either mode is further limited to HCD 300
    ' through 887, so gikbn1 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 150 returns nothing.
    Sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
         & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
         & "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
         & "   and    " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
           & "  and   HCD = tb1.HCD) " _
           & " = 1 " _
           & "  and    " & gikbn1.ToString & "= 1)) " _
           & "  and   tb1.HCD between 300 and 887 " _
           & "  and   tb1.DIV = 09"

    ' Detail rows reach the report in ascending HCD order, which matters when the gikbn1 = 1 mode
    ' returns many HCDs.
    Sql += " ORDER BY tb1.hcd "

    Sql += ";"

    Return Sql

  End Function

  '***************************************************************************************
  '   関数名：JMsgBox()       メッセージボックス
  '   機能　：JAVAｽｸﾘﾌﾟﾄでメッセージを表示します
  '   戻り値：なし
  '***************************************************************************************
  Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

    ' Writes the script straight into the response stream, so it only shows if the response has
    ' not already been ended or replaced by binary output.
    Dim jscript As String = "<script language=javascript>"
    ' JavaScriptStringEncode escapes quotes, backslashes and control characters so each text stays
    ' inside the single-quoted literal. The \n is a JavaScript escape that puts the two texts on
    ' separate lines of the alert.
    jscript &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
    jscript &= "</script>"

    'メッセージをポップアップ表示するコードをレスポンスストリームに書き込む
    Response.Write(jscript)

  End Sub

End Class
