' Produces a PDF report for the prefecture, insurer and fiscal year chosen earlier in the session.
' Page_Load first copies the session's Param_Struct into the page fields. Sql_Select_Set then
' reads those fields to build one SELECT that joins JISY07011 with JISY07012 and with the insurer,
' prefecture, status and era lookups. Page_Load runs that SELECT over ODBC and binds the first
' result table to the local report J06011印.rdlc as DataSet1. It renders the report to PDF bytes
' and writes them as the whole response. Any other failure becomes a browser alert through
' JMsgBox, and the connection is closed in every case.
Imports System.IO
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.HttpContext
Imports System.Text
Imports Microsoft.Reporting.WebForms

Imports System.Web.UI
Imports System.Web.UI.WebControls
''' <summary>
''' Page state lives only in instance fields, which are filled afresh on each request from
''' Session("Param").
''' </summary>
Public Class J06011印
    Inherits System.Web.UI.Page

    '20200419クラス化

    Dim guserid As String               'ユーザーＩＤ
    ''' <summary>
    ''' Of these copies, Sql_Select_Set reads only the prefecture number, the insurer number,
    ''' gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gikbn1.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' gikbn1 goes into the WHERE clause as a literal. With 0 only the session insurer's rows are
    ''' read; with 1, every insurer whose SEL flag is 1. Any other value makes both branches false,
    ''' so the report has no rows.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    ''' <summary>
    ''' Built in Page_Load from year, month, prefecture, insurer and division.
    ''' </summary>
    Dim gchkkey As String
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Sql_Select_Set uses cm only for GetWareki, to turn dates into the era strings placed in the
    ''' SQL.
    ''' </summary>
    Dim cm As ClsCommon = New ClsCommon   '共通クラス
    ''' <summary>
    ''' Page_Load replaces this with the session copy before any field is read.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect(string) ends the response, so a timed-out session never reaches the
        ' query.
        If (Session("Param") Is Nothing) Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        'グローバル変数にセット
        guserid = pm.guserid                                        '更新者ＩＤ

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

        ' Example: gﾈﾝﾄﾞ in 2020, gﾈﾝｹﾞﾂ April 2020, prefecture 13, insurer 5 and div 0 give
        ' "2020"+"202004"+"13"+"005"+"00" = "20202020041300500". The padding is a minimum width,
        ' so a prefecture above 99 makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        Dim path As String
        ' The physical application root, with a trailing separator, so the .rdlc file name can be
        ' appended directly.
        path = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        'ODBC接続クラス
        Dim con1 As OdbcDbIf = New OdbcDbIf
        ' This empty DataSet is replaced by whatever ExecuteSql3 returns.
        Dim ds As New DataSet("DataSet1")
        Dim RDS As New Microsoft.Reporting.WebForms.ReportDataSource

        Dim strSQL As String
        ' The SQL is built before connecting, so it uses the field values set just above.
        strSQL = Sql_Select_Set()

        Try
            'ODBC(ldbase.ini参照)
            con1.Connect("kokuho", "kokuho", "kokuho", -1)

            'SQL文を実行し、Datasetに内容をセット
            ds = con1.ExecuteSql3(strSQL, -1)

            '帳票を作成
            ReportViewer1.Reset()
            ' Reset drops any earlier report definition before the path is set. The .rdlc must sit
            ' in the application root.
            ReportViewer1.LocalReport.ReportPath = path & "J06011印.rdlc"


            'DataTable1をDataSet1としてMyReportに渡すために、reportdatasourceに設定
            RDS.Name = "DataSet1"
            ' Only the first result table is bound. The name "DataSet1" must match the dataset
            ' name declared inside the .rdlc, or rendering fails.
            RDS.Value = ds.Tables(0)

            'PDFの時
            ReportViewer1.LocalReport.DataSources.Add(RDS)
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Passing Nothing as device info renders the PDF with default settings. The encoding,
            ' extension and warning details come back through the ByRef arguments but are not used
            ' afterwards.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)

            ' The PDF bytes are the only body written on success.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            'Dispose
            ds.Dispose()
            RDS = Nothing
            ' Response.End stops the page by raising ThreadAbortException. The empty catch below
            ' swallows it, which keeps normal page markup from being appended after the PDF.
            Response.End()
        Catch tex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other exception is reported as a script alert written into the response, and the
            ' method returns.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' Runs after both success and failure, including the abort raised by Response.End.
            con1.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Each column alias is prefixed with its source alias (tb1_, tb2_, hm1_ and so on), so that
    ''' same-named columns from different tables stay distinct report fields. All session values are
    ''' spliced into the text as literals.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""

        strSQL = "select "
        strSQL += " tb1.J1021 as tb1_J1021"
        strSQL += ",tb1.J1031 as tb1_J1031"
        strSQL += ",tb1.J1201 as tb1_J1201"
        strSQL += ",tb1.J1205 as tb1_J1205"
        strSQL += ",tb1.J1211 as tb1_J1211"
        strSQL += ",tb1.J1215 as tb1_J1215"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J2021 as tb1_J2021"
        strSQL += ",tb1.J2031 as tb1_J2031"
        strSQL += ",tb1.J2201 as tb1_J2201"
        strSQL += ",tb1.J2205 as tb1_J2205"
        strSQL += ",tb1.J2211 as tb1_J2211"
        strSQL += ",tb1.J2215 as tb1_J2215"
        strSQL += ",tb1.J104001 as tb1_J104001"
        strSQL += ",tb1.J104002 as tb1_J104002"
        strSQL += ",tb1.J104003 as tb1_J104003"
        strSQL += ",tb1.J104004 as tb1_J104004"
        strSQL += ",tb1.J104005 as tb1_J104005"
        strSQL += ",tb1.J104006 as tb1_J104006"
        strSQL += ",tb1.J104007 as tb1_J104007"
        strSQL += ",tb1.J104008 as tb1_J104008"
        strSQL += ",tb1.J104009 as tb1_J104009"
        strSQL += ",tb1.J104101 as tb1_J104101"
        strSQL += ",tb1.J104102 as tb1_J104102"
        strSQL += ",tb1.J104103 as tb1_J104103"
        strSQL += ",tb1.J104104 as tb1_J104104"
        strSQL += ",tb1.J104105 as tb1_J104105"
        strSQL += ",tb1.J104106 as tb1_J104106"
        strSQL += ",tb1.J104107 as tb1_J104107"
        strSQL += ",tb1.J104108 as tb1_J104108"
        strSQL += ",tb1.J104109 as tb1_J104109"
        strSQL += ",tb1.J104401 as tb1_J104401"
        strSQL += ",tb1.J104402 as tb1_J104402"
        strSQL += ",tb1.J104403 as tb1_J104403"
        strSQL += ",tb1.J104404 as tb1_J104404"
        strSQL += ",tb1.J104405 as tb1_J104405"
        strSQL += ",tb1.J104406 as tb1_J104406"
        strSQL += ",tb1.J104407 as tb1_J104407"
        strSQL += ",tb1.J104408 as tb1_J104408"
        strSQL += ",tb1.J104409 as tb1_J104409"
        strSQL += ",tb1.J104501 as tb1_J104501"
        strSQL += ",tb1.J104502 as tb1_J104502"
        strSQL += ",tb1.J104503 as tb1_J104503"
        strSQL += ",tb1.J104504 as tb1_J104504"
        strSQL += ",tb1.J104505 as tb1_J104505"
        strSQL += ",tb1.J104506 as tb1_J104506"
        strSQL += ",tb1.J104507 as tb1_J104507"
        strSQL += ",tb1.J104508 as tb1_J104508"
        strSQL += ",tb1.J104509 as tb1_J104509"
        strSQL += ",tb1.J204001 as tb1_J204001"
        strSQL += ",tb1.J204002 as tb1_J204002"
        strSQL += ",tb1.J204003 as tb1_J204003"
        strSQL += ",tb1.J204004 as tb1_J204004"
        strSQL += ",tb1.J204005 as tb1_J204005"
        strSQL += ",tb1.J204006 as tb1_J204006"
        strSQL += ",tb1.J204007 as tb1_J204007"
        strSQL += ",tb1.J204008 as tb1_J204008"
        strSQL += ",tb1.J204009 as tb1_J204009"
        strSQL += ",tb1.J204101 as tb1_J204101"
        strSQL += ",tb1.J204102 as tb1_J204102"
        strSQL += ",tb1.J204103 as tb1_J204103"
        strSQL += ",tb1.J204104 as tb1_J204104"
        strSQL += ",tb1.J204105 as tb1_J204105"
        strSQL += ",tb1.J204106 as tb1_J204106"
        strSQL += ",tb1.J204107 as tb1_J204107"
        strSQL += ",tb1.J204108 as tb1_J204108"
        strSQL += ",tb1.J204109 as tb1_J204109"
        strSQL += ",tb1.J204401 as tb1_J204401"
        strSQL += ",tb1.J204402 as tb1_J204402"
        strSQL += ",tb1.J204403 as tb1_J204403"
        strSQL += ",tb1.J204404 as tb1_J204404"
        strSQL += ",tb1.J204405 as tb1_J204405"
        strSQL += ",tb1.J204406 as tb1_J204406"
        strSQL += ",tb1.J204407 as tb1_J204407"
        strSQL += ",tb1.J204408 as tb1_J204408"
        strSQL += ",tb1.J204409 as tb1_J204409"
        strSQL += ",tb1.J204501 as tb1_J204501"
        strSQL += ",tb1.J204502 as tb1_J204502"
        strSQL += ",tb1.J204503 as tb1_J204503"
        strSQL += ",tb1.J204504 as tb1_J204504"
        strSQL += ",tb1.J204505 as tb1_J204505"
        strSQL += ",tb1.J204506 as tb1_J204506"
        strSQL += ",tb1.J204507 as tb1_J204507"
        strSQL += ",tb1.J204508 as tb1_J204508"
        strSQL += ",tb1.J204509 as tb1_J204509"
        strSQL += ",tb2.J3021 as tb2_J3021"
        strSQL += ",tb2.J3031 as tb2_J3031"
        strSQL += ",tb2.J3201 as tb2_J3201"
        strSQL += ",tb2.J3205 as tb2_J3205"
        strSQL += ",tb2.J3211 as tb2_J3211"
        strSQL += ",tb2.J3215 as tb2_J3215"
        strSQL += ",tb2.J4021 as tb2_J4021"
        strSQL += ",tb2.J4031 as tb2_J4031"
        strSQL += ",tb2.J4201 as tb2_J4201"
        strSQL += ",tb2.J4205 as tb2_J4205"
        strSQL += ",tb2.J4211 as tb2_J4211"
        strSQL += ",tb2.J4215 as tb2_J4215"
        strSQL += ",tb2.J5211 as tb2_J5211"
        strSQL += ",tb2.J5215 as tb2_J5215"
        strSQL += ",tb2.J1191 as tb2_J1191"
        strSQL += ",tb2.J2191 as tb2_J2191"
        strSQL += ",tb2.J3191 as tb2_J3191"
        strSQL += ",tb2.J4191 as tb2_J4191"
        strSQL += ",tb2.J5191 as tb2_J5191"
        strSQL += ",tb2.J304001 as tb2_J304001"
        strSQL += ",tb2.J304002 as tb2_J304002"
        strSQL += ",tb2.J304003 as tb2_J304003"
        strSQL += ",tb2.J304004 as tb2_J304004"
        strSQL += ",tb2.J304005 as tb2_J304005"
        strSQL += ",tb2.J304006 as tb2_J304006"
        strSQL += ",tb2.J304007 as tb2_J304007"
        strSQL += ",tb2.J304101 as tb2_J304101"
        strSQL += ",tb2.J304102 as tb2_J304102"
        strSQL += ",tb2.J304103 as tb2_J304103"
        strSQL += ",tb2.J304104 as tb2_J304104"
        strSQL += ",tb2.J304105 as tb2_J304105"
        strSQL += ",tb2.J304106 as tb2_J304106"
        strSQL += ",tb2.J304107 as tb2_J304107"
        strSQL += ",tb2.J304401 as tb2_J304401"
        strSQL += ",tb2.J304402 as tb2_J304402"
        strSQL += ",tb2.J304403 as tb2_J304403"
        strSQL += ",tb2.J304404 as tb2_J304404"
        strSQL += ",tb2.J304405 as tb2_J304405"
        strSQL += ",tb2.J304406 as tb2_J304406"
        strSQL += ",tb2.J304407 as tb2_J304407"
        strSQL += ",tb2.J304501 as tb2_J304501"
        strSQL += ",tb2.J304502 as tb2_J304502"
        strSQL += ",tb2.J304503 as tb2_J304503"
        strSQL += ",tb2.J304504 as tb2_J304504"
        strSQL += ",tb2.J304505 as tb2_J304505"
        strSQL += ",tb2.J304506 as tb2_J304506"
        strSQL += ",tb2.J304507 as tb2_J304507"
        strSQL += ",tb2.J404001 as tb2_J404001"
        strSQL += ",tb2.J404002 as tb2_J404002"
        strSQL += ",tb2.J404003 as tb2_J404003"
        strSQL += ",tb2.J404004 as tb2_J404004"
        strSQL += ",tb2.J404005 as tb2_J404005"
        strSQL += ",tb2.J404006 as tb2_J404006"
        strSQL += ",tb2.J404007 as tb2_J404007"
        strSQL += ",tb2.J404101 as tb2_J404101"
        strSQL += ",tb2.J404102 as tb2_J404102"
        strSQL += ",tb2.J404103 as tb2_J404103"
        strSQL += ",tb2.J404104 as tb2_J404104"
        strSQL += ",tb2.J404105 as tb2_J404105"
        strSQL += ",tb2.J404106 as tb2_J404106"
        strSQL += ",tb2.J404107 as tb2_J404107"
        strSQL += ",tb2.J404401 as tb2_J404401"
        strSQL += ",tb2.J404402 as tb2_J404402"
        strSQL += ",tb2.J404403 as tb2_J404403"
        strSQL += ",tb2.J404404 as tb2_J404404"
        strSQL += ",tb2.J404405 as tb2_J404405"
        strSQL += ",tb2.J404406 as tb2_J404406"
        strSQL += ",tb2.J404407 as tb2_J404407"
        strSQL += ",tb2.J404501 as tb2_J404501"
        strSQL += ",tb2.J404502 as tb2_J404502"
        strSQL += ",tb2.J404503 as tb2_J404503"
        strSQL += ",tb2.J404504 as tb2_J404504"
        strSQL += ",tb2.J404505 as tb2_J404505"
        strSQL += ",tb2.J404506 as tb2_J404506"
        strSQL += ",tb2.J404507 as tb2_J404507"
        ' This correlated lookup puts the insurer name on each row, matched on the row's own
        ' prefecture and insurer codes.
        strSQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' Eleven era labels, for gﾈﾝﾄﾞ shifted by -5 to +5 years, are computed here in code with
        ' spaces removed. Each is embedded as a constant column, so every row carries the same
        ' values.
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' The insurer code is shown as three digits, taking oldhcd when it is positive and hcd
        ' otherwise. Example: oldhcd 0 and hcd 45 give "045"; oldhcd 12 gives "012".
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' Printing flag and last check date/time come from the status table via jm1. The time is
        ' formatted as HH24:MI:SS text.
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 give the era name and start date for gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and d1 respectively.
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"

        ' d1 depends on the session insurer number, not on each row. A session insurer of 0, 1–299
        ' or 999 gives three months before gﾈﾝｹﾞﾂ; any other gives two months. Example: gﾈﾝｹﾞﾂ
        ' 2020-04-01 with insurer 350 gives 2020-02-01, and with insurer 100 gives 2020-01-01.
        Dim d1 As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' d1 is turned into text by the default Date conversion, so its format follows the
        ' server's culture settings.
        strSQL += ",'" & d1 & "' as stuki"

        strSQL += " from JISY07011 as tb1"
        ' The inner join keeps only rows present in both tables with equal year, prefecture,
        ' insurer and division.
        strSQL += " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouping collapses duplicate status rows before the join. The join matches only
        ' status rows whose DIV is 'J'; without one, the jm1 columns are null.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each era row is chosen by comparing yyyyMMdd strings against its SDATE–EDATE range. If
        ' no range covers the date, the era columns are null.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & d1.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & d1.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is compared through its default string conversion, not a fixed format.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' The EXISTS-like subquery reads SEL for the row's own insurer. Under selection mode 1,
        ' only rows of insurers flagged 1 survive.
        strSQL += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))"

        ' Whatever the mode, rows are limited to insurer codes 300 through 887 inclusive. In mode
        ' 0, a session insurer outside that range therefore yields an empty report.
        strSQL += "  and  tb1.HCD between 300 and 887"

        strSQL += "  and  tb1.DIV = 00"
        ' Rows reach the report sorted by insurer code.
        strSQL += " order by tb1.hcd"
        strSQL += ";"

        Return strSQL

    End Function

    ''' <summary>
    ''' Both messages pass through JavaScriptStringEncode, so quotes or line breaks in them cannot
    ''' end the string literal early. The "\n" between them is a JavaScript escape that puts them on
    ''' two lines of the alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        msg += "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        msg += "<" & "/script>"
        Response.Write(msg)
    End Sub
End Class
