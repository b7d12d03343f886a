' Serves a report as a PDF download. On load it copies the user's selection from the session
' parameter block into page fields and builds one SELECT from those fields. That query joins the
' two JISY0700x tables with several lookup tables and runs through OdbcDbIf. The first result
' table is bound to the local RDLC report, and the rendered bytes are written back as the whole
' response. Sql_Select_Set reads the page fields that Page_Load fills, so it must run after those
' assignments. Any error other than the thread abort from ending the response is shown through
' JMsgBox as a browser alert, and the connection is closed in the Finally block.
Option Strict Off
Option Explicit On

Imports Microsoft.Reporting.WebForms
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class J06003印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' These fields are filled from the session block on each load. A new page instance serves
    ''' every request, so nothing here carries over between requests.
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
    ''' <summary>
    ''' This is a fixed-width key built in Page_Load from the year, the month, the prefecture
    ''' number, the insurer number and the division.
    ''' </summary>
    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' This ClsCommon instance is used here only for the GetWareki calls that label the year
    ''' columns in the query.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' This holds the parameter block taken from the session, and each g-field below is read from
    ''' it.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With no parameter block the user is sent to the login page in timeout mode. The
        ' one-argument Response.Redirect ends the response, so the copying below never runs with
        ' pm unset.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx" & "?mode=timeout")
        Else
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

        ' The key concatenates a 4-digit year, a 6-digit year-month and zero-padded 2-, 3- and
        ' 2-digit numbers. For example, year 2020, month 2021-03, prefecture 13, insurer 5 and
        ' division 2 give "20202021031300502".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' This is the physical folder of the application root, where the .rdlc report definition
        ' is expected.
        Dim path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim db As OdbcDbIf = New OdbcDbIf
        Dim ds As DataSet = New DataSet("DataSet1")
        Dim rptds As ReportDataSource = New ReportDataSource

        ' The SQL is built outside the Try, so an exception while building it bypasses the alert
        ' handler and the Finally block.
        Dim SQL As String = Sql_Select_Set()

        ' エラー時の処理 
        Try
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            ds = db.ExecuteSql3(SQL, -1)


            ' Reset drops any earlier report definition and data sources before the path and the
            ' new data source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = path & "J06003印.rdlc"

            ' The data source name must match the dataset name declared inside J06003印.rdlc. The
            ' report fields bind to the tb1_/tb2_/hm1_ column aliases produced by Sql_Select_Set.
            rptds.Name = "DataSet1"
            rptds.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rptds)


            ' The six Nothing arguments take the default device info and ignore the returned MIME
            ' type, encoding, extension, streams and warnings.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End flushes the PDF and raises a ThreadAbortException. The empty catch
            ' below absorbs it so that no alert script is appended to the PDF bytes.
            Response.End()

            ds.Dispose()
            rptds = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, such as a connection, query or render error, is reported as a
            ' script alert written into the response.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Disconnect runs on success, on error and on the abort raised by Response.End.
            db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT statement as plain text, with the page's numbers, dates and year labels
    ''' written straight into the string rather than passed as parameters.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim SQL As String = ""

        SQL = "select "

        ' Every column is aliased with its table prefix, so same-named columns from the joined
        ' tables stay distinct in the result table the report reads.
        SQL = SQL & " tb1.J1021 as tb1_J1021"
        SQL = SQL & ",tb1.J1031 as tb1_J1031"
        SQL = SQL & ",tb1.J1201 as tb1_J1201"
        SQL = SQL & ",tb1.J1205 as tb1_J1205"
        SQL = SQL & ",tb1.J1211 as tb1_J1211"
        SQL = SQL & ",tb1.J1215 as tb1_J1215"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.J2021 as tb1_J2021"
        SQL = SQL & ",tb1.J2031 as tb1_J2031"
        SQL = SQL & ",tb1.J2201 as tb1_J2201"
        SQL = SQL & ",tb1.J2205 as tb1_J2205"
        SQL = SQL & ",tb1.J2211 as tb1_J2211"
        SQL = SQL & ",tb1.J2215 as tb1_J2215"
        SQL = SQL & ",tb1.J104001 as tb1_J104001"
        SQL = SQL & ",tb1.J104002 as tb1_J104002"
        SQL = SQL & ",tb1.J104003 as tb1_J104003"
        SQL = SQL & ",tb1.J104004 as tb1_J104004"
        SQL = SQL & ",tb1.J104005 as tb1_J104005"
        SQL = SQL & ",tb1.J104006 as tb1_J104006"
        SQL = SQL & ",tb1.J104007 as tb1_J104007"
        SQL = SQL & ",tb1.J104008 as tb1_J104008"
        SQL = SQL & ",tb1.J104009 as tb1_J104009"
        SQL = SQL & ",tb1.J104010 as tb1_J104010"
        SQL = SQL & ",tb1.J104011 as tb1_J104011"
        SQL = SQL & ",tb1.J104012 as tb1_J104012"
        SQL = SQL & ",tb1.J104013 as tb1_J104013"
        SQL = SQL & ",tb1.J104014 as tb1_J104014"
        SQL = SQL & ",tb1.J104015 as tb1_J104015"
        SQL = SQL & ",tb1.J104101 as tb1_J104101"
        SQL = SQL & ",tb1.J104102 as tb1_J104102"
        SQL = SQL & ",tb1.J104103 as tb1_J104103"
        SQL = SQL & ",tb1.J104104 as tb1_J104104"
        SQL = SQL & ",tb1.J104105 as tb1_J104105"
        SQL = SQL & ",tb1.J104106 as tb1_J104106"
        SQL = SQL & ",tb1.J104107 as tb1_J104107"
        SQL = SQL & ",tb1.J104108 as tb1_J104108"
        SQL = SQL & ",tb1.J104109 as tb1_J104109"
        SQL = SQL & ",tb1.J104110 as tb1_J104110"
        SQL = SQL & ",tb1.J104111 as tb1_J104111"
        SQL = SQL & ",tb1.J104112 as tb1_J104112"
        SQL = SQL & ",tb1.J104113 as tb1_J104113"
        SQL = SQL & ",tb1.J104114 as tb1_J104114"
        SQL = SQL & ",tb1.J104115 as tb1_J104115"
        SQL = SQL & ",tb1.J104401 as tb1_J104401"
        SQL = SQL & ",tb1.J104402 as tb1_J104402"
        SQL = SQL & ",tb1.J104403 as tb1_J104403"
        SQL = SQL & ",tb1.J104404 as tb1_J104404"
        SQL = SQL & ",tb1.J104405 as tb1_J104405"
        SQL = SQL & ",tb1.J104406 as tb1_J104406"
        SQL = SQL & ",tb1.J104407 as tb1_J104407"
        SQL = SQL & ",tb1.J104408 as tb1_J104408"
        SQL = SQL & ",tb1.J104409 as tb1_J104409"
        SQL = SQL & ",tb1.J104410 as tb1_J104410"
        SQL = SQL & ",tb1.J104411 as tb1_J104411"
        SQL = SQL & ",tb1.J104412 as tb1_J104412"
        SQL = SQL & ",tb1.J104413 as tb1_J104413"
        SQL = SQL & ",tb1.J104414 as tb1_J104414"
        SQL = SQL & ",tb1.J104415 as tb1_J104415"
        SQL = SQL & ",tb1.J104501 as tb1_J104501"
        SQL = SQL & ",tb1.J104502 as tb1_J104502"
        SQL = SQL & ",tb1.J104503 as tb1_J104503"
        SQL = SQL & ",tb1.J104504 as tb1_J104504"
        SQL = SQL & ",tb1.J104505 as tb1_J104505"
        SQL = SQL & ",tb1.J104506 as tb1_J104506"
        SQL = SQL & ",tb1.J104507 as tb1_J104507"
        SQL = SQL & ",tb1.J104508 as tb1_J104508"
        SQL = SQL & ",tb1.J104509 as tb1_J104509"
        SQL = SQL & ",tb1.J104510 as tb1_J104510"
        SQL = SQL & ",tb1.J104511 as tb1_J104511"
        SQL = SQL & ",tb1.J104512 as tb1_J104512"
        SQL = SQL & ",tb1.J104513 as tb1_J104513"
        SQL = SQL & ",tb1.J104514 as tb1_J104514"
        SQL = SQL & ",tb1.J104515 as tb1_J104515"
        SQL = SQL & ",tb1.J204001 as tb1_J204001"
        SQL = SQL & ",tb1.J204002 as tb1_J204002"
        SQL = SQL & ",tb1.J204003 as tb1_J204003"
        SQL = SQL & ",tb1.J204004 as tb1_J204004"
        SQL = SQL & ",tb1.J204005 as tb1_J204005"
        SQL = SQL & ",tb1.J204006 as tb1_J204006"
        SQL = SQL & ",tb1.J204007 as tb1_J204007"
        SQL = SQL & ",tb1.J204008 as tb1_J204008"
        SQL = SQL & ",tb1.J204009 as tb1_J204009"
        SQL = SQL & ",tb1.J204101 as tb1_J204101"
        SQL = SQL & ",tb1.J204102 as tb1_J204102"
        SQL = SQL & ",tb1.J204103 as tb1_J204103"
        SQL = SQL & ",tb1.J204104 as tb1_J204104"
        SQL = SQL & ",tb1.J204105 as tb1_J204105"
        SQL = SQL & ",tb1.J204106 as tb1_J204106"
        SQL = SQL & ",tb1.J204107 as tb1_J204107"
        SQL = SQL & ",tb1.J204108 as tb1_J204108"
        SQL = SQL & ",tb1.J204109 as tb1_J204109"
        SQL = SQL & ",tb1.J204401 as tb1_J204401"
        SQL = SQL & ",tb1.J204402 as tb1_J204402"
        SQL = SQL & ",tb1.J204403 as tb1_J204403"
        SQL = SQL & ",tb1.J204404 as tb1_J204404"
        SQL = SQL & ",tb1.J204405 as tb1_J204405"
        SQL = SQL & ",tb1.J204406 as tb1_J204406"
        SQL = SQL & ",tb1.J204407 as tb1_J204407"
        SQL = SQL & ",tb1.J204408 as tb1_J204408"
        SQL = SQL & ",tb1.J204409 as tb1_J204409"
        SQL = SQL & ",tb1.J204501 as tb1_J204501"
        SQL = SQL & ",tb1.J204502 as tb1_J204502"
        SQL = SQL & ",tb1.J204503 as tb1_J204503"
        SQL = SQL & ",tb1.J204504 as tb1_J204504"
        SQL = SQL & ",tb1.J204505 as tb1_J204505"
        SQL = SQL & ",tb1.J204506 as tb1_J204506"
        SQL = SQL & ",tb1.J204507 as tb1_J204507"
        SQL = SQL & ",tb1.J204508 as tb1_J204508"
        SQL = SQL & ",tb1.J204509 as tb1_J204509"
        SQL = SQL & ",tb2.J3021 as tb2_J3021"
        SQL = SQL & ",tb2.J3031 as tb2_J3031"
        SQL = SQL & ",tb2.J3201 as tb2_J3201"
        SQL = SQL & ",tb2.J3205 as tb2_J3205"
        SQL = SQL & ",tb2.J3211 as tb2_J3211"
        SQL = SQL & ",tb2.J3215 as tb2_J3215"
        SQL = SQL & ",tb2.J4021 as tb2_J4021"
        SQL = SQL & ",tb2.J4031 as tb2_J4031"
        SQL = SQL & ",tb2.J4201 as tb2_J4201"
        SQL = SQL & ",tb2.J4205 as tb2_J4205"
        SQL = SQL & ",tb2.J4215 as tb2_J4215"
        SQL = SQL & ",tb2.J5211 as tb2_J5211"
        SQL = SQL & ",tb2.J5215 as tb2_J5215"
        SQL = SQL & ",tb2.J1191 as tb2_J1191"
        SQL = SQL & ",tb2.J2191 as tb2_J2191"
        SQL = SQL & ",tb2.J3191 as tb2_J3191"
        SQL = SQL & ",tb2.J4191 as tb2_J4191"
        SQL = SQL & ",tb2.J5191 as tb2_J5191"
        SQL = SQL & ",tb2.J4211 as tb2_J4211"

        SQL = SQL & ",tb2.J304001 as tb2_J304001"
        SQL = SQL & ",tb2.J304002 as tb2_J304002"
        SQL = SQL & ",tb2.J304003 as tb2_J304003"
        SQL = SQL & ",tb2.J304004 as tb2_J304004"
        SQL = SQL & ",tb2.J304005 as tb2_J304005"
        SQL = SQL & ",tb2.J304006 as tb2_J304006"
        SQL = SQL & ",tb2.J304007 as tb2_J304007"
        SQL = SQL & ",tb2.J304008 as tb2_J304008"
        SQL = SQL & ",tb2.J304009 as tb2_J304009"
        SQL = SQL & ",tb2.J304101 as tb2_J304101"
        SQL = SQL & ",tb2.J304102 as tb2_J304102"
        SQL = SQL & ",tb2.J304103 as tb2_J304103"
        SQL = SQL & ",tb2.J304104 as tb2_J304104"
        SQL = SQL & ",tb2.J304105 as tb2_J304105"
        SQL = SQL & ",tb2.J304106 as tb2_J304106"
        SQL = SQL & ",tb2.J304107 as tb2_J304107"
        SQL = SQL & ",tb2.J304108 as tb2_J304108"
        SQL = SQL & ",tb2.J304109 as tb2_J304109"
        SQL = SQL & ",tb2.J304401 as tb2_J304401"
        SQL = SQL & ",tb2.J304402 as tb2_J304402"
        SQL = SQL & ",tb2.J304403 as tb2_J304403"
        SQL = SQL & ",tb2.J304404 as tb2_J304404"
        SQL = SQL & ",tb2.J304405 as tb2_J304405"
        SQL = SQL & ",tb2.J304406 as tb2_J304406"
        SQL = SQL & ",tb2.J304407 as tb2_J304407"
        SQL = SQL & ",tb2.J304408 as tb2_J304408"
        SQL = SQL & ",tb2.J304409 as tb2_J304409"
        SQL = SQL & ",tb2.J304501 as tb2_J304501"
        SQL = SQL & ",tb2.J304502 as tb2_J304502"
        SQL = SQL & ",tb2.J304503 as tb2_J304503"
        SQL = SQL & ",tb2.J304504 as tb2_J304504"
        SQL = SQL & ",tb2.J304505 as tb2_J304505"
        SQL = SQL & ",tb2.J304506 as tb2_J304506"
        SQL = SQL & ",tb2.J304507 as tb2_J304507"
        SQL = SQL & ",tb2.J304508 as tb2_J304508"
        SQL = SQL & ",tb2.J304509 as tb2_J304509"

        SQL = SQL & ",tb2.J404001 as tb2_J404001"
        SQL = SQL & ",tb2.J404002 as tb2_J404002"
        SQL = SQL & ",tb2.J404003 as tb2_J404003"
        SQL = SQL & ",tb2.J404004 as tb2_J404004"
        SQL = SQL & ",tb2.J404005 as tb2_J404005"
        SQL = SQL & ",tb2.J404006 as tb2_J404006"
        SQL = SQL & ",tb2.J404007 as tb2_J404007"
        SQL = SQL & ",tb2.J404008 as tb2_J404008"
        SQL = SQL & ",tb2.J404009 as tb2_J404009"
        SQL = SQL & ",tb2.J404101 as tb2_J404101"
        SQL = SQL & ",tb2.J404102 as tb2_J404102"
        SQL = SQL & ",tb2.J404103 as tb2_J404103"
        SQL = SQL & ",tb2.J404104 as tb2_J404104"
        SQL = SQL & ",tb2.J404105 as tb2_J404105"
        SQL = SQL & ",tb2.J404106 as tb2_J404106"
        SQL = SQL & ",tb2.J404107 as tb2_J404107"
        SQL = SQL & ",tb2.J404108 as tb2_J404108"
        SQL = SQL & ",tb2.J404109 as tb2_J404109"
        SQL = SQL & ",tb2.J404401 as tb2_J404401"
        SQL = SQL & ",tb2.J404402 as tb2_J404402"
        SQL = SQL & ",tb2.J404403 as tb2_J404403"
        SQL = SQL & ",tb2.J404404 as tb2_J404404"
        SQL = SQL & ",tb2.J404405 as tb2_J404405"
        SQL = SQL & ",tb2.J404406 as tb2_J404406"
        SQL = SQL & ",tb2.J404407 as tb2_J404407"
        SQL = SQL & ",tb2.J404408 as tb2_J404408"
        SQL = SQL & ",tb2.J404409 as tb2_J404409"
        SQL = SQL & ",tb2.J404501 as tb2_J404501"
        SQL = SQL & ",tb2.J404502 as tb2_J404502"
        SQL = SQL & ",tb2.J404503 as tb2_J404503"
        SQL = SQL & ",tb2.J404504 as tb2_J404504"
        SQL = SQL & ",tb2.J404505 as tb2_J404505"
        SQL = SQL & ",tb2.J404506 as tb2_J404506"
        SQL = SQL & ",tb2.J404507 as tb2_J404507"
        SQL = SQL & ",tb2.J404508 as tb2_J404508"
        SQL = SQL & ",tb2.J404509 as tb2_J404509"
        ' Four literal label columns hold GetWareki of the fiscal-year date shifted by -2, -1, 0
        ' and +1 years, with all spaces removed.
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL = SQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQL = SQL & ", hm1.TNM as hm1_TNM"
        SQL = SQL & ", hm1.HNM as hm1_HNM"
        SQL = SQL & ", tm1.TNM as tm1_TNM"
        ' The output is a 3-digit zero-padded code. It uses oldhcd when that is above zero and
        ' falls back to hcd otherwise, including when oldhcd is null. For example, oldhcd 7 gives
        ' "007", and oldhcd 0 with hcd 12 gives "012".
        SQL = SQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQL = SQL & ", jm1.印刷F as jm1_印刷F"
        SQL = SQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time of day is kept, formatted as 24-hour HH:MM:SS text.
        SQL = SQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQL = SQL & ", gm1.GENGO as gm1_GENGO"
        SQL = SQL & ", gm1.SDATE as gm1_SDATE"

        SQL = SQL & ", gm2.GENGO as gm2_GENGO"
        SQL = SQL & ", gm2.SDATE as gm2_SDATE"

        SQL = SQL & ", gm3.GENGO as gm3_GENGO"
        SQL = SQL & ", gm3.SDATE as gm3_SDATE"

        Dim st As New Date
        ' And binds tighter than Or, so the test is (1..299) or 0 or 999. Those insurer numbers
        ' start the period three months before gﾈﾝｹﾞﾂ, and all others start two months before. For
        ' example, month 2021-06-01 with insurer 5 gives 2021-03-01, and with insurer 300 gives
        ' 2021-04-01.
        st = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' st is written into the SQL with the default Date-to-string conversion, which follows the
        ' server culture rather than a fixed format.
        SQL = SQL & ",'" & st & "' as stuki"

        SQL = SQL & " from JISY07001 as tb1"
        ' The inner join keeps only keys present in both tables. The left joins that follow keep a
        ' row even when its lookup is missing and leave those columns null.
        SQL = SQL & " inner join JISY07002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        SQL = SQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL = SQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GROUP BY reduces 状況F to its distinct key, flag and check-time rows. It matches only
        ' rows whose DIV is 'J', and a key with several distinct check rows repeats the joined row
        ' once per check row.
        SQL = SQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the row whose SDATE..EDATE range contains a date: gm1 for the
        ' fiscal year, gm2 for the month and gm3 for the start month. The yyyyMMdd strings compare
        ' in the same order as the dates they encode.
        SQL = SQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL = SQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL = SQL & " left join GENGO as gm3 on gm3.SDATE <= '" & st.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & st.ToString("yyyyMMdd") & "'"

        SQL = SQL & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'"
        SQL = SQL & "  and  tb1.TCD =  " & CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString)
        ' When gikbn1 is 0, only the chosen insurer number matches. When it is 1, every insurer
        ' whose 保険者マスタ row has SEL = 1 matches. Any other gikbn1 matches neither branch and yields
        ' no rows.
        SQL = SQL & "  and  ((tb1.HCD =  " & CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) & "  and   " & CStr(gikbn1.ToString) & " = 0)"
        SQL = SQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & CStr(gikbn1.ToString) & "= 1))"
        ' This range applies in both branches. For example, gikbn1 = 0 with insurer 999 returns an
        ' empty table, because 999 lies outside 1..299.
        SQL = SQL & "  and  tb1.HCD between 001 and 299 "
        SQL = SQL & "  and  tb1.DIV = 02"

        ' Sorting by hcd sets the order in which the report lists the insurers.
        SQL = SQL & " order by tb1.hcd"

        SQL = SQL & ";"

        Sql_Select_Set = SQL

    End Function

    ''' <summary>
    ''' Both texts are JavaScript-string-encoded and joined by an escaped newline inside one alert()
    ''' call. The script is written straight into the response at the moment of the call.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim wMsg As String
        wMsg = "<script language=javascript>" & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');" & "</script>"
        Response.Write(wMsg)
    End Sub

End Class
