' Serves a report as a PDF. On load it takes the user's selection from the session Param
' structure, builds one SQL query from it, runs the query over ODBC and renders the rows through
' the J04印.rdlc local report straight into the response. Page_Load copies the session values into
' page fields first, because Sql_Select_Set reads those fields to set the NENDO, TCD and HCD
' filters and to inline the cm.GetWareki strings and a derived month. A missing session redirects
' to the login page before any query runs. A failure while querying or rendering is shown in the
' browser through JMsgBox, and the Finally block calls Odbc.Disconnect once the Try has been
' entered.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web
Imports System.Web.UI
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.Odbc

Public Class J04印
    Inherits System.Web.UI.Page
    Dim guserid As String

    ''' <summary>
    ''' Copied from the session in Page_Load and used as the tb1.TCD filter in the WHERE clause.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Selects the single HCD when gikbn1 is 0, and decides whether the derived stuki month falls
    ''' three or two months before gﾈﾝｹﾞﾂ.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Month value. It picks the gm2 GENGO row whose range contains it and is the base from which
    ''' dtWork and stuki are derived.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Year value. It filters tb1.NENDO, picks the gm1 GENGO row and is the base of the eleven
    ''' Wareki columns, which run from five years back to five years ahead.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer     'ﾃﾞｨﾊﾞｯｼｭﾌﾗｸﾞ        'ADD 2015/05/29
    Dim gmenu As String     'ﾒﾆｭｰ

    ''' <summary>
    ''' Chooses the HCD filter inside the SQL: 0 keeps only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every HCD flagged
    ''' SEL = 1 in 保険者マスタ, and any other value matches no row.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Supplies GetWareki, whose results become the Wareki string columns.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the Param_Struct stored in the session; the new instance here only
    ''' holds the value until then.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs on every request, postbacks included, and answers with the PDF alone, because
    ''' Response.End after BinaryWrite stops the page before any form markup is sent.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim svPath As String
        Dim Odbc As OdbcDbIf
        Dim DsTmp As DataSet
        Dim RdsDataset As Microsoft.Reporting.WebForms.ReportDataSource
        Dim SqlStr As String

        '*** 認証タイムアウト処理の追加 ***
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response by raising
            ' ThreadAbortException, so the rest of Page_Load does not run. It sits outside the
            ' Try, so neither JMsgBox nor Disconnect is involved.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Every filter value below comes from this structure. The fields must be set before
            ' Sql_Select_Set is called, because the SQL text reads them directly.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv          'ADD 2015/05/29
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical folder of the application root; the .rdlc report definition is loaded from this
        ' folder.
        svPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Odbc = New OdbcDbIf
        DsTmp = New DataSet("DataSet1")
        RdsDataset = New Microsoft.Reporting.WebForms.ReportDataSource
        ' The SQL is built before the Try, so an exception raised while building it is not caught
        ' by the handlers below.
        SqlStr = Sql_Select_Set()

        Try

            ' Opened inside the Try so that the Finally below calls Disconnect even when Connect
            ' or the query fails.
            Odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only the first table of the returned DataSet is handed to the report.
            DsTmp = Odbc.ExecuteSql3(SqlStr, -1)
            ' Reset clears any report definition and data sources left on the viewer before the
            ' path and the single data source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = svPath & "J04印.rdlc"
            ' The data source name has to match the dataset name used inside J04印.rdlc, or the
            ' local report cannot bind its fields.
            RdsDataset.Name = "DataSet1"
            RdsDataset.Value = DsTmp.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(RdsDataset)
            ' Renders the whole report as PDF bytes in memory. The Nothing arguments leave device
            ' info at its default and ignore the out values for MIME type, encoding, extension,
            ' stream names and warnings.
            Dim bytesRtn() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytesRtn)
            ' Response.End raises ThreadAbortException. The empty Catch below swallows it so that
            ' a normal finish is not reported as an error, and the Finally still runs.
            Response.End()

            DsTmp.Dispose()
            RdsDataset = Nothing
        Catch ex2 As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure is reported in the browser as an alert, with the method name on
            ' the first line and the exception message on the second.
            JMsgBox("Page_Load", ex.Message)
        Finally
            Odbc.Disconnect()
        End Try
    End Sub

    ' ********************************************************************************************
    '   機能      : データセットテーブル作成SQL文設定
    '   返り値    : SQL文字列
    '   機能説明  : データセットテーブル作成用のSQL文を返す
    ' ********************************************************************************************
    Private Function Sql_Select_Set() As String
        Dim strSql As String
        strSql = ""
        ' The select list begins with tb1 key and summary columns, then ten blocks of twenty J001
        ' columns in the order 11, 10, 12 through 19, each aliased as tb1_ plus its column name.
        strSql = "select "
        strSql = strSql & " tb1.J0217 as tb1_J0217"
        strSql = strSql & ",tb1.NENDO as tb1_NENDO"
        strSql = strSql & ",tb1.TCD as tb1_TCD"
        strSql = strSql & ",tb1.HCD as tb1_HCD"
        strSql = strSql & ",tb1.J0219 as tb1_J0219"
        strSql = strSql & ",tb1.J0210 as tb1_J0210"
        strSql = strSql & ",tb1.J0211 as tb1_J0211"
        strSql = strSql & ",tb1.J0220 as tb1_J0220"
        strSql = strSql & ",tb1.J001101 as tb1_J001101"
        strSql = strSql & ",tb1.J001102 as tb1_J001102"
        strSql = strSql & ",tb1.J001103 as tb1_J001103"
        strSql = strSql & ",tb1.J001104 as tb1_J001104"
        strSql = strSql & ",tb1.J001105 as tb1_J001105"
        strSql = strSql & ",tb1.J001106 as tb1_J001106"
        strSql = strSql & ",tb1.J001107 as tb1_J001107"
        strSql = strSql & ",tb1.J001108 as tb1_J001108"
        strSql = strSql & ",tb1.J001109 as tb1_J001109"
        strSql = strSql & ",tb1.J001110 as tb1_J001110"
        strSql = strSql & ",tb1.J001111 as tb1_J001111"
        strSql = strSql & ",tb1.J001112 as tb1_J001112"
        strSql = strSql & ",tb1.J001113 as tb1_J001113"
        strSql = strSql & ",tb1.J001114 as tb1_J001114"
        strSql = strSql & ",tb1.J001115 as tb1_J001115"
        strSql = strSql & ",tb1.J001116 as tb1_J001116"
        strSql = strSql & ",tb1.J001117 as tb1_J001117"
        strSql = strSql & ",tb1.J001118 as tb1_J001118"
        strSql = strSql & ",tb1.J001119 as tb1_J001119"
        strSql = strSql & ",tb1.J001120 as tb1_J001120"
        strSql = strSql & ",tb1.J001001 as tb1_J001001"
        strSql = strSql & ",tb1.J001002 as tb1_J001002"
        strSql = strSql & ",tb1.J001003 as tb1_J001003"
        strSql = strSql & ",tb1.J001004 as tb1_J001004"
        strSql = strSql & ",tb1.J001005 as tb1_J001005"
        strSql = strSql & ",tb1.J001006 as tb1_J001006"
        strSql = strSql & ",tb1.J001007 as tb1_J001007"
        strSql = strSql & ",tb1.J001008 as tb1_J001008"
        strSql = strSql & ",tb1.J001009 as tb1_J001009"
        strSql = strSql & ",tb1.J001010 as tb1_J001010"
        strSql = strSql & ",tb1.J001011 as tb1_J001011"
        strSql = strSql & ",tb1.J001012 as tb1_J001012"
        strSql = strSql & ",tb1.J001013 as tb1_J001013"
        strSql = strSql & ",tb1.J001014 as tb1_J001014"
        strSql = strSql & ",tb1.J001015 as tb1_J001015"
        strSql = strSql & ",tb1.J001016 as tb1_J001016"
        strSql = strSql & ",tb1.J001017 as tb1_J001017"
        strSql = strSql & ",tb1.J001018 as tb1_J001018"
        strSql = strSql & ",tb1.J001019 as tb1_J001019"
        strSql = strSql & ",tb1.J001020 as tb1_J001020"
        strSql = strSql & ",tb1.J001201 as tb1_J001201"
        strSql = strSql & ",tb1.J001202 as tb1_J001202"
        strSql = strSql & ",tb1.J001203 as tb1_J001203"
        strSql = strSql & ",tb1.J001204 as tb1_J001204"
        strSql = strSql & ",tb1.J001205 as tb1_J001205"
        strSql = strSql & ",tb1.J001206 as tb1_J001206"
        strSql = strSql & ",tb1.J001207 as tb1_J001207"
        strSql = strSql & ",tb1.J001208 as tb1_J001208"
        strSql = strSql & ",tb1.J001209 as tb1_J001209"
        strSql = strSql & ",tb1.J001210 as tb1_J001210"
        strSql = strSql & ",tb1.J001211 as tb1_J001211"
        strSql = strSql & ",tb1.J001212 as tb1_J001212"
        strSql = strSql & ",tb1.J001213 as tb1_J001213"
        strSql = strSql & ",tb1.J001214 as tb1_J001214"
        strSql = strSql & ",tb1.J001215 as tb1_J001215"
        strSql = strSql & ",tb1.J001216 as tb1_J001216"
        strSql = strSql & ",tb1.J001217 as tb1_J001217"
        strSql = strSql & ",tb1.J001218 as tb1_J001218"
        strSql = strSql & ",tb1.J001219 as tb1_J001219"
        strSql = strSql & ",tb1.J001220 as tb1_J001220"
        strSql = strSql & ",tb1.J001301 as tb1_J001301"
        strSql = strSql & ",tb1.J001302 as tb1_J001302"
        strSql = strSql & ",tb1.J001303 as tb1_J001303"
        strSql = strSql & ",tb1.J001304 as tb1_J001304"
        strSql = strSql & ",tb1.J001305 as tb1_J001305"
        strSql = strSql & ",tb1.J001306 as tb1_J001306"
        strSql = strSql & ",tb1.J001307 as tb1_J001307"
        strSql = strSql & ",tb1.J001308 as tb1_J001308"
        strSql = strSql & ",tb1.J001309 as tb1_J001309"
        strSql = strSql & ",tb1.J001310 as tb1_J001310"
        strSql = strSql & ",tb1.J001311 as tb1_J001311"
        strSql = strSql & ",tb1.J001312 as tb1_J001312"
        strSql = strSql & ",tb1.J001313 as tb1_J001313"
        strSql = strSql & ",tb1.J001314 as tb1_J001314"
        strSql = strSql & ",tb1.J001315 as tb1_J001315"
        strSql = strSql & ",tb1.J001316 as tb1_J001316"
        strSql = strSql & ",tb1.J001317 as tb1_J001317"
        strSql = strSql & ",tb1.J001318 as tb1_J001318"
        strSql = strSql & ",tb1.J001319 as tb1_J001319"
        strSql = strSql & ",tb1.J001320 as tb1_J001320"
        strSql = strSql & ",tb1.J001401 as tb1_J001401"
        strSql = strSql & ",tb1.J001402 as tb1_J001402"
        strSql = strSql & ",tb1.J001403 as tb1_J001403"
        strSql = strSql & ",tb1.J001404 as tb1_J001404"
        strSql = strSql & ",tb1.J001405 as tb1_J001405"
        strSql = strSql & ",tb1.J001406 as tb1_J001406"
        strSql = strSql & ",tb1.J001407 as tb1_J001407"
        strSql = strSql & ",tb1.J001408 as tb1_J001408"
        strSql = strSql & ",tb1.J001409 as tb1_J001409"
        strSql = strSql & ",tb1.J001410 as tb1_J001410"
        strSql = strSql & ",tb1.J001411 as tb1_J001411"
        strSql = strSql & ",tb1.J001412 as tb1_J001412"
        strSql = strSql & ",tb1.J001413 as tb1_J001413"
        strSql = strSql & ",tb1.J001414 as tb1_J001414"
        strSql = strSql & ",tb1.J001415 as tb1_J001415"
        strSql = strSql & ",tb1.J001416 as tb1_J001416"
        strSql = strSql & ",tb1.J001417 as tb1_J001417"
        strSql = strSql & ",tb1.J001418 as tb1_J001418"
        strSql = strSql & ",tb1.J001419 as tb1_J001419"
        strSql = strSql & ",tb1.J001420 as tb1_J001420"
        strSql = strSql & ",tb1.J001501 as tb1_J001501"
        strSql = strSql & ",tb1.J001502 as tb1_J001502"
        strSql = strSql & ",tb1.J001503 as tb1_J001503"
        strSql = strSql & ",tb1.J001504 as tb1_J001504"
        strSql = strSql & ",tb1.J001505 as tb1_J001505"
        strSql = strSql & ",tb1.J001506 as tb1_J001506"
        strSql = strSql & ",tb1.J001507 as tb1_J001507"
        strSql = strSql & ",tb1.J001508 as tb1_J001508"
        strSql = strSql & ",tb1.J001509 as tb1_J001509"
        strSql = strSql & ",tb1.J001510 as tb1_J001510"
        strSql = strSql & ",tb1.J001511 as tb1_J001511"
        strSql = strSql & ",tb1.J001512 as tb1_J001512"
        strSql = strSql & ",tb1.J001513 as tb1_J001513"
        strSql = strSql & ",tb1.J001514 as tb1_J001514"
        strSql = strSql & ",tb1.J001515 as tb1_J001515"
        strSql = strSql & ",tb1.J001516 as tb1_J001516"
        strSql = strSql & ",tb1.J001517 as tb1_J001517"
        strSql = strSql & ",tb1.J001518 as tb1_J001518"
        strSql = strSql & ",tb1.J001519 as tb1_J001519"
        strSql = strSql & ",tb1.J001520 as tb1_J001520"
        strSql = strSql & ",tb1.J001601 as tb1_J001601"
        strSql = strSql & ",tb1.J001602 as tb1_J001602"
        strSql = strSql & ",tb1.J001603 as tb1_J001603"
        strSql = strSql & ",tb1.J001604 as tb1_J001604"
        strSql = strSql & ",tb1.J001605 as tb1_J001605"
        strSql = strSql & ",tb1.J001606 as tb1_J001606"
        strSql = strSql & ",tb1.J001607 as tb1_J001607"
        strSql = strSql & ",tb1.J001608 as tb1_J001608"
        strSql = strSql & ",tb1.J001609 as tb1_J001609"
        strSql = strSql & ",tb1.J001610 as tb1_J001610"
        strSql = strSql & ",tb1.J001611 as tb1_J001611"
        strSql = strSql & ",tb1.J001612 as tb1_J001612"
        strSql = strSql & ",tb1.J001613 as tb1_J001613"
        strSql = strSql & ",tb1.J001614 as tb1_J001614"
        strSql = strSql & ",tb1.J001615 as tb1_J001615"
        strSql = strSql & ",tb1.J001616 as tb1_J001616"
        strSql = strSql & ",tb1.J001617 as tb1_J001617"
        strSql = strSql & ",tb1.J001618 as tb1_J001618"
        strSql = strSql & ",tb1.J001619 as tb1_J001619"
        strSql = strSql & ",tb1.J001620 as tb1_J001620"
        strSql = strSql & ",tb1.J001701 as tb1_J001701"
        strSql = strSql & ",tb1.J001702 as tb1_J001702"
        strSql = strSql & ",tb1.J001703 as tb1_J001703"
        strSql = strSql & ",tb1.J001704 as tb1_J001704"
        strSql = strSql & ",tb1.J001705 as tb1_J001705"
        strSql = strSql & ",tb1.J001706 as tb1_J001706"
        strSql = strSql & ",tb1.J001707 as tb1_J001707"
        strSql = strSql & ",tb1.J001708 as tb1_J001708"
        strSql = strSql & ",tb1.J001709 as tb1_J001709"
        strSql = strSql & ",tb1.J001710 as tb1_J001710"
        strSql = strSql & ",tb1.J001711 as tb1_J001711"
        strSql = strSql & ",tb1.J001712 as tb1_J001712"
        strSql = strSql & ",tb1.J001713 as tb1_J001713"
        strSql = strSql & ",tb1.J001714 as tb1_J001714"
        strSql = strSql & ",tb1.J001715 as tb1_J001715"
        strSql = strSql & ",tb1.J001716 as tb1_J001716"
        strSql = strSql & ",tb1.J001717 as tb1_J001717"
        strSql = strSql & ",tb1.J001718 as tb1_J001718"
        strSql = strSql & ",tb1.J001719 as tb1_J001719"
        strSql = strSql & ",tb1.J001720 as tb1_J001720"
        strSql = strSql & ",tb1.J001801 as tb1_J001801"
        strSql = strSql & ",tb1.J001802 as tb1_J001802"
        strSql = strSql & ",tb1.J001803 as tb1_J001803"
        strSql = strSql & ",tb1.J001804 as tb1_J001804"
        strSql = strSql & ",tb1.J001805 as tb1_J001805"
        strSql = strSql & ",tb1.J001806 as tb1_J001806"
        strSql = strSql & ",tb1.J001807 as tb1_J001807"
        strSql = strSql & ",tb1.J001808 as tb1_J001808"
        strSql = strSql & ",tb1.J001809 as tb1_J001809"
        strSql = strSql & ",tb1.J001810 as tb1_J001810"
        strSql = strSql & ",tb1.J001811 as tb1_J001811"
        strSql = strSql & ",tb1.J001812 as tb1_J001812"
        strSql = strSql & ",tb1.J001813 as tb1_J001813"
        strSql = strSql & ",tb1.J001814 as tb1_J001814"
        strSql = strSql & ",tb1.J001815 as tb1_J001815"
        strSql = strSql & ",tb1.J001816 as tb1_J001816"
        strSql = strSql & ",tb1.J001817 as tb1_J001817"
        strSql = strSql & ",tb1.J001818 as tb1_J001818"
        strSql = strSql & ",tb1.J001819 as tb1_J001819"
        strSql = strSql & ",tb1.J001820 as tb1_J001820"
        strSql = strSql & ",tb1.J001901 as tb1_J001901"
        strSql = strSql & ",tb1.J001902 as tb1_J001902"
        strSql = strSql & ",tb1.J001903 as tb1_J001903"
        strSql = strSql & ",tb1.J001904 as tb1_J001904"
        strSql = strSql & ",tb1.J001905 as tb1_J001905"
        strSql = strSql & ",tb1.J001906 as tb1_J001906"
        strSql = strSql & ",tb1.J001907 as tb1_J001907"
        strSql = strSql & ",tb1.J001908 as tb1_J001908"
        strSql = strSql & ",tb1.J001909 as tb1_J001909"
        strSql = strSql & ",tb1.J001910 as tb1_J001910"
        strSql = strSql & ",tb1.J001911 as tb1_J001911"
        strSql = strSql & ",tb1.J001912 as tb1_J001912"
        strSql = strSql & ",tb1.J001913 as tb1_J001913"
        strSql = strSql & ",tb1.J001914 as tb1_J001914"
        strSql = strSql & ",tb1.J001915 as tb1_J001915"
        strSql = strSql & ",tb1.J001916 as tb1_J001916"
        strSql = strSql & ",tb1.J001917 as tb1_J001917"
        strSql = strSql & ",tb1.J001918 as tb1_J001918"
        strSql = strSql & ",tb1.J001919 as tb1_J001919"
        strSql = strSql & ",tb1.J001920 as tb1_J001920"
        ' Correlated subquery that repeats the 保険者マスタ HNM for each row as HNAME. It yields null
        ' when no master row matches and makes the query fail if more than one matches.
        strSql = strSql & ",(select HNM from 保険者マスタ where " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD" & ") as HNAME"
        ' Computed in VB, not in SQL: each Wareki column is a literal string from cm.GetWareki
        ' with all spaces removed, so every row carries the same eleven values. Wareki1 to Wareki5
        ' shift gﾈﾝﾄﾞ forward by one to five years, and Wareki01 to Wareki05 shift it back by one
        ' to five years.
        strSql = strSql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        strSql = strSql & ", hm1.TNM as hm1_TNM"
        strSql = strSql & ", hm1.HNM as hm1_HNM"
        strSql = strSql & ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive, zero-padded to three digits by FM000, so oldhcd 5
        ' gives 005. An oldhcd of 0 or null falls back to hcd, so hcd 312 gives 312.
        strSql = strSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSql = strSql & ", jm1.印刷F as jm1_印刷F"
        strSql = strSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is passed to the report as HH24:MI:SS text rather than as a time value.
        strSql = strSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSql = strSql & ", gm1.GENGO as gm1_GENGO"
        strSql = strSql & ", gm1.SDATE as gm1_SDATE"
        strSql = strSql & ", gm2.GENGO as gm2_GENGO"
        strSql = strSql & ", gm2.SDATE as gm2_SDATE"
        strSql = strSql & ", gm3.GENGO as gm3_GENGO"
        strSql = strSql & ", gm3.SDATE as gm3_SDATE"
        Dim dtWork As Date
        ' VB And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those numbers
        ' move three months before gﾈﾝｹﾞﾂ and any other moves two months, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 350
        ' with a June month value gives April.
        dtWork = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' dtWork is inlined through the default Date-to-String conversion, so the stuki text
        ' follows the server culture's format, unlike the yyyyMMdd form used for gm3 below.
        strSql = strSql & ",'" & dtWork & "' as stuki"
        strSql = strSql & " from JISY05 as tb1"
        strSql = strSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSql = strSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by all seven selected columns returns distinct 状況F rows, and only DIV 'J' rows
        ' join. If several distinct rows match one tb1 row, that row appears once per match; tb1
        ' rows with no match stay, with null jm1 columns.
        strSql = strSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"    'ADD 2015/05/29
        ' Each GENGO join picks the row whose SDATE to EDATE range holds the given date, compared
        ' against yyyyMMdd text, which orders the same way as the dates. gm1 uses gﾈﾝﾄﾞ, gm2 uses
        ' gﾈﾝｹﾞﾂ and gm3 uses the derived dtWork.
        strSql = strSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql = strSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSql = strSql & " left join GENGO as gm3 on gm3.SDATE <= '" & dtWork.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtWork.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with gﾈﾝﾄﾞ in its default string form. The closing HCD range of 300 to
        ' 887 applies under both gikbn1 branches, so gikbn1 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 100 returns no
        ' rows, and the three-month branch above only yields rows when gikbn1 is 1.
        strSql = strSql & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 300 and 887"
        ' Rows reach the report sorted by HCD.
        strSql = strSql & " order by tb1.hcd"
        strSql = strSql & ";"
        Sql_Select_Set = strSql
    End Function

    ''' <summary>
    ''' Writes an inline script that shows an alert. Both parts pass through JavaScriptStringEncode,
    ''' so quotes or line breaks in an exception message cannot end the string literal, and the \n
    ''' between them becomes a line break in the alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim j As String
        j = "<script language=javascript>"
        j = j & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        j = j & "<" & "/script>"
        ' Response.Write appends the script to whatever output is already buffered rather than
        ' replacing the page.
        Response.Write(j)
    End Sub
End Class
