' Builds a PDF report from database rows picked by the parameters stored in session. Page_Load
' copies the session parameter structure into page fields, and Sql_Select_Set reads those fields
' to build one SELECT statement. The rows fill the local report J06005印.rdlc, and the rendered PDF
' bytes are written straight to the response. Any error other than the thread abort from ending
' the response is shown to the user through JMsgBox as a script alert. The connection is closed in
' every case.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

Public Class J06005印
    Inherits System.Web.UI.Page

    Dim guserid As String

    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer        '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer        '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                '年月度
    Dim gﾈﾝﾄﾞ As Date                   '年度
    ''' <summary>
    ''' gdiv is also the last two digits of gchkkey.
    ''' </summary>
    Dim gdiv As Integer             '抽出区分 0:被保者証一覧(マスター)  1:月審査状況一覧
    Dim gmenu As String
    ''' <summary>
    ''' Sets the WHERE mode in Sql_Select_Set: 0 picks the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
    ''' picks every insurer whose 保険者マスタ row has SEL = 1.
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
    ''' Supplies GetWareki, which turns a date into the era-year text used in the query.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' A default value that Page_Load replaces with the structure held in Session("Param").
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct



    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' With a single argument, Response.Redirect ends the request. So the field copying below
        ' only runs when a parameter structure exists.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If


        ' These fields must be filled before Sql_Select_Set is called at the Rsql line, because
        ' the query text is built from them.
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

        ' Joins fixed-width parts. For example, year 2023, month 2023-04, prefecture 5, insurer 12
        ' and div 1 give "2023" & "202304" & "05" & "012" & "01" = "20232023040501201". A value
        ' wider than its format, such as insurer 1000, lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim sMapPath As String
        Dim MF As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim Rsql As String

        ' The physical path of the application root, where the .rdlc file is expected.
        sMapPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Rsql = Sql_Select_Set()

        Try
            MF.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Replaces the empty DataSet created above with the query result. Only its first table
            ' is bound to the report.
            ds = MF.ExecuteSql3(Rsql, -1)

            ' Reset clears any earlier report definition and data sources, so the path and the
            ' single data source set below are the only ones in use.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = sMapPath & "J06005印.rdlc"

            ' A ReportDataSource name must match the dataset name defined in the report. The
            ' report fields bind to the column aliases built in Sql_Select_Set.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rds)

            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Renders the whole report as PDF with no device settings. The other arguments are
            ' filled in by Render and are not read afterwards.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
            Response.ContentType = "Application/pdf"

            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException. The first Catch swallows it so a normal
            ' finish is not shown as an error, and Finally still disconnects.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch ex As Threading.ThreadAbortException
            'ignore
        Catch ex As Exception
            ' Any other failure (connection, query, rendering) becomes a script alert that names
            ' the method and gives the exception text.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path, including the thread abort caused by Response.End.
            MF.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns one statement that joins the two year tables on NENDO, TCD and HCD. It adds insurer
    ''' and prefecture names, check status, era rows and four era-year labels. Each column alias
    ''' carries its table alias as a prefix, and these aliases are the column names the report sees,
    ''' so renaming one means changing the report fields too.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sSQL As String = ""

        sSQL = "select "
        sSQL = sSQL & " tb1.J1021 as tb1_J1021"
        sSQL = sSQL & ",tb1.J1031 as tb1_J1031"
        sSQL = sSQL & ",tb1.J1201 as tb1_J1201"
        sSQL = sSQL & ",tb1.J1205 as tb1_J1205"
        sSQL = sSQL & ",tb1.J1211 as tb1_J1211"
        sSQL = sSQL & ",tb1.J1215 as tb1_J1215"

        sSQL = sSQL & ",tb1.NENDO as tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD as tb1_TCD"
        sSQL = sSQL & ",tb1.HCD as tb1_HCD"

        sSQL = sSQL & ",tb1.J2021 as tb1_J2021"
        sSQL = sSQL & ",tb1.J2031 as tb1_J2031"
        sSQL = sSQL & ",tb1.J2201 as tb1_J2201"
        sSQL = sSQL & ",tb1.J2205 as tb1_J2205"
        sSQL = sSQL & ",tb1.J2211 as tb1_J2211"
        sSQL = sSQL & ",tb1.J2215 as tb1_J2215"

        sSQL = sSQL & ",tb1.J104001 as tb1_J104001"
        sSQL = sSQL & ",tb1.J104002 as tb1_J104002"
        sSQL = sSQL & ",tb1.J104003 as tb1_J104003"
        sSQL = sSQL & ",tb1.J104004 as tb1_J104004"
        sSQL = sSQL & ",tb1.J104005 as tb1_J104005"
        sSQL = sSQL & ",tb1.J104006 as tb1_J104006"
        sSQL = sSQL & ",tb1.J104007 as tb1_J104007"
        sSQL = sSQL & ",tb1.J104008 as tb1_J104008"
        sSQL = sSQL & ",tb1.J104009 as tb1_J104009"
        sSQL = sSQL & ",tb1.J104010 as tb1_J104010"
        sSQL = sSQL & ",tb1.J104011 as tb1_J104011"
        sSQL = sSQL & ",tb1.J104012 as tb1_J104012"
        sSQL = sSQL & ",tb1.J104013 as tb1_J104013"
        sSQL = sSQL & ",tb1.J104014 as tb1_J104014"
        sSQL = sSQL & ",tb1.J104015 as tb1_J104015"

        sSQL = sSQL & ",tb1.J104101 as tb1_J104101"
        sSQL = sSQL & ",tb1.J104102 as tb1_J104102"
        sSQL = sSQL & ",tb1.J104103 as tb1_J104103"
        sSQL = sSQL & ",tb1.J104104 as tb1_J104104"
        sSQL = sSQL & ",tb1.J104105 as tb1_J104105"
        sSQL = sSQL & ",tb1.J104106 as tb1_J104106"
        sSQL = sSQL & ",tb1.J104107 as tb1_J104107"
        sSQL = sSQL & ",tb1.J104108 as tb1_J104108"
        sSQL = sSQL & ",tb1.J104109 as tb1_J104109"
        sSQL = sSQL & ",tb1.J104110 as tb1_J104110"
        sSQL = sSQL & ",tb1.J104111 as tb1_J104111"
        sSQL = sSQL & ",tb1.J104112 as tb1_J104112"
        sSQL = sSQL & ",tb1.J104113 as tb1_J104113"
        sSQL = sSQL & ",tb1.J104114 as tb1_J104114"
        sSQL = sSQL & ",tb1.J104115 as tb1_J104115"

        sSQL = sSQL & ",tb1.J104401 as tb1_J104401"
        sSQL = sSQL & ",tb1.J104402 as tb1_J104402"
        sSQL = sSQL & ",tb1.J104403 as tb1_J104403"
        sSQL = sSQL & ",tb1.J104404 as tb1_J104404"
        sSQL = sSQL & ",tb1.J104405 as tb1_J104405"
        sSQL = sSQL & ",tb1.J104406 as tb1_J104406"
        sSQL = sSQL & ",tb1.J104407 as tb1_J104407"
        sSQL = sSQL & ",tb1.J104408 as tb1_J104408"
        sSQL = sSQL & ",tb1.J104409 as tb1_J104409"
        sSQL = sSQL & ",tb1.J104410 as tb1_J104410"
        sSQL = sSQL & ",tb1.J104411 as tb1_J104411"
        sSQL = sSQL & ",tb1.J104412 as tb1_J104412"
        sSQL = sSQL & ",tb1.J104413 as tb1_J104413"
        sSQL = sSQL & ",tb1.J104414 as tb1_J104414"
        sSQL = sSQL & ",tb1.J104415 as tb1_J104415"

        sSQL = sSQL & ",tb1.J104501 as tb1_J104501"
        sSQL = sSQL & ",tb1.J104502 as tb1_J104502"
        sSQL = sSQL & ",tb1.J104503 as tb1_J104503"
        sSQL = sSQL & ",tb1.J104504 as tb1_J104504"
        sSQL = sSQL & ",tb1.J104505 as tb1_J104505"
        sSQL = sSQL & ",tb1.J104506 as tb1_J104506"
        sSQL = sSQL & ",tb1.J104507 as tb1_J104507"
        sSQL = sSQL & ",tb1.J104508 as tb1_J104508"
        sSQL = sSQL & ",tb1.J104509 as tb1_J104509"
        sSQL = sSQL & ",tb1.J104510 as tb1_J104510"
        sSQL = sSQL & ",tb1.J104511 as tb1_J104511"
        sSQL = sSQL & ",tb1.J104512 as tb1_J104512"
        sSQL = sSQL & ",tb1.J104513 as tb1_J104513"
        sSQL = sSQL & ",tb1.J104514 as tb1_J104514"
        sSQL = sSQL & ",tb1.J104515 as tb1_J104515"

        sSQL = sSQL & ",tb1.J204001 as tb1_J204001"
        sSQL = sSQL & ",tb1.J204002 as tb1_J204002"
        sSQL = sSQL & ",tb1.J204003 as tb1_J204003"
        sSQL = sSQL & ",tb1.J204004 as tb1_J204004"
        sSQL = sSQL & ",tb1.J204005 as tb1_J204005"
        sSQL = sSQL & ",tb1.J204006 as tb1_J204006"
        sSQL = sSQL & ",tb1.J204007 as tb1_J204007"
        sSQL = sSQL & ",tb1.J204008 as tb1_J204008"
        sSQL = sSQL & ",tb1.J204009 as tb1_J204009"

        sSQL = sSQL & ",tb1.J204101 as tb1_J204101"
        sSQL = sSQL & ",tb1.J204102 as tb1_J204102"
        sSQL = sSQL & ",tb1.J204103 as tb1_J204103"
        sSQL = sSQL & ",tb1.J204104 as tb1_J204104"
        sSQL = sSQL & ",tb1.J204105 as tb1_J204105"
        sSQL = sSQL & ",tb1.J204106 as tb1_J204106"
        sSQL = sSQL & ",tb1.J204107 as tb1_J204107"
        sSQL = sSQL & ",tb1.J204108 as tb1_J204108"
        sSQL = sSQL & ",tb1.J204109 as tb1_J204109"

        sSQL = sSQL & ",tb1.J204401 as tb1_J204401"
        sSQL = sSQL & ",tb1.J204402 as tb1_J204402"
        sSQL = sSQL & ",tb1.J204403 as tb1_J204403"
        sSQL = sSQL & ",tb1.J204404 as tb1_J204404"
        sSQL = sSQL & ",tb1.J204405 as tb1_J204405"
        sSQL = sSQL & ",tb1.J204406 as tb1_J204406"
        sSQL = sSQL & ",tb1.J204407 as tb1_J204407"
        sSQL = sSQL & ",tb1.J204408 as tb1_J204408"
        sSQL = sSQL & ",tb1.J204409 as tb1_J204409"

        sSQL = sSQL & ",tb1.J204501 as tb1_J204501"
        sSQL = sSQL & ",tb1.J204502 as tb1_J204502"
        sSQL = sSQL & ",tb1.J204503 as tb1_J204503"
        sSQL = sSQL & ",tb1.J204504 as tb1_J204504"
        sSQL = sSQL & ",tb1.J204505 as tb1_J204505"
        sSQL = sSQL & ",tb1.J204506 as tb1_J204506"
        sSQL = sSQL & ",tb1.J204507 as tb1_J204507"
        sSQL = sSQL & ",tb1.J204508 as tb1_J204508"
        sSQL = sSQL & ",tb1.J204509 as tb1_J204509"

        sSQL = sSQL & ",tb2.J3021 as tb2_J3021"
        sSQL = sSQL & ",tb2.J3031 as tb2_J3031"
        sSQL = sSQL & ",tb2.J3201 as tb2_J3201"
        sSQL = sSQL & ",tb2.J3205 as tb2_J3205"
        sSQL = sSQL & ",tb2.J3211 as tb2_J3211"
        sSQL = sSQL & ",tb2.J3215 as tb2_J3215"

        sSQL = sSQL & ",tb2.J4021 as tb2_J4021"
        sSQL = sSQL & ",tb2.J4031 as tb2_J4031"
        sSQL = sSQL & ",tb2.J4201 as tb2_J4201"
        sSQL = sSQL & ",tb2.J4205 as tb2_J4205"
        sSQL = sSQL & ",tb2.J4211 as tb2_J4211"
        sSQL = sSQL & ",tb2.J4215 as tb2_J4215"

        sSQL = sSQL & ",tb2.J5211 as tb2_J5211"
        sSQL = sSQL & ",tb2.J5215 as tb2_J5215"

        sSQL = sSQL & ",tb2.J1191 as tb2_J1191"
        sSQL = sSQL & ",tb2.J2191 as tb2_J2191"
        sSQL = sSQL & ",tb2.J3191 as tb2_J3191"
        sSQL = sSQL & ",tb2.J4191 as tb2_J4191"
        sSQL = sSQL & ",tb2.J5191 as tb2_J5191"

        sSQL = sSQL & ",tb2.J304001 as tb2_J304001"
        sSQL = sSQL & ",tb2.J304002 as tb2_J304002"
        sSQL = sSQL & ",tb2.J304003 as tb2_J304003"
        sSQL = sSQL & ",tb2.J304004 as tb2_J304004"
        sSQL = sSQL & ",tb2.J304005 as tb2_J304005"
        sSQL = sSQL & ",tb2.J304006 as tb2_J304006"
        sSQL = sSQL & ",tb2.J304007 as tb2_J304007"
        sSQL = sSQL & ",tb2.J304008 as tb2_J304008"
        sSQL = sSQL & ",tb2.J304009 as tb2_J304009"

        sSQL = sSQL & ",tb2.J304101 as tb2_J304101"
        sSQL = sSQL & ",tb2.J304102 as tb2_J304102"
        sSQL = sSQL & ",tb2.J304103 as tb2_J304103"
        sSQL = sSQL & ",tb2.J304104 as tb2_J304104"
        sSQL = sSQL & ",tb2.J304105 as tb2_J304105"
        sSQL = sSQL & ",tb2.J304106 as tb2_J304106"
        sSQL = sSQL & ",tb2.J304107 as tb2_J304107"
        sSQL = sSQL & ",tb2.J304108 as tb2_J304108"
        sSQL = sSQL & ",tb2.J304109 as tb2_J304109"

        sSQL = sSQL & ",tb2.J304401 as tb2_J304401"
        sSQL = sSQL & ",tb2.J304402 as tb2_J304402"
        sSQL = sSQL & ",tb2.J304403 as tb2_J304403"
        sSQL = sSQL & ",tb2.J304404 as tb2_J304404"
        sSQL = sSQL & ",tb2.J304405 as tb2_J304405"
        sSQL = sSQL & ",tb2.J304406 as tb2_J304406"
        sSQL = sSQL & ",tb2.J304407 as tb2_J304407"
        sSQL = sSQL & ",tb2.J304408 as tb2_J304408"
        sSQL = sSQL & ",tb2.J304409 as tb2_J304409"

        sSQL = sSQL & ",tb2.J304501 as tb2_J304501"
        sSQL = sSQL & ",tb2.J304502 as tb2_J304502"
        sSQL = sSQL & ",tb2.J304503 as tb2_J304503"
        sSQL = sSQL & ",tb2.J304504 as tb2_J304504"
        sSQL = sSQL & ",tb2.J304505 as tb2_J304505"
        sSQL = sSQL & ",tb2.J304506 as tb2_J304506"
        sSQL = sSQL & ",tb2.J304507 as tb2_J304507"
        sSQL = sSQL & ",tb2.J304508 as tb2_J304508"
        sSQL = sSQL & ",tb2.J304509 as tb2_J304509"

        sSQL = sSQL & ",tb2.J404001 as tb2_J404001"
        sSQL = sSQL & ",tb2.J404002 as tb2_J404002"
        sSQL = sSQL & ",tb2.J404003 as tb2_J404003"
        sSQL = sSQL & ",tb2.J404004 as tb2_J404004"
        sSQL = sSQL & ",tb2.J404005 as tb2_J404005"
        sSQL = sSQL & ",tb2.J404006 as tb2_J404006"
        sSQL = sSQL & ",tb2.J404007 as tb2_J404007"
        sSQL = sSQL & ",tb2.J404008 as tb2_J404008"
        sSQL = sSQL & ",tb2.J404009 as tb2_J404009"

        sSQL = sSQL & ",tb2.J404101 as tb2_J404101"
        sSQL = sSQL & ",tb2.J404102 as tb2_J404102"
        sSQL = sSQL & ",tb2.J404103 as tb2_J404103"
        sSQL = sSQL & ",tb2.J404104 as tb2_J404104"
        sSQL = sSQL & ",tb2.J404105 as tb2_J404105"
        sSQL = sSQL & ",tb2.J404106 as tb2_J404106"
        sSQL = sSQL & ",tb2.J404107 as tb2_J404107"
        sSQL = sSQL & ",tb2.J404108 as tb2_J404108"
        sSQL = sSQL & ",tb2.J404109 as tb2_J404109"

        sSQL = sSQL & ",tb2.J404401 as tb2_J404401"
        sSQL = sSQL & ",tb2.J404402 as tb2_J404402"
        sSQL = sSQL & ",tb2.J404403 as tb2_J404403"
        sSQL = sSQL & ",tb2.J404404 as tb2_J404404"
        sSQL = sSQL & ",tb2.J404405 as tb2_J404405"
        sSQL = sSQL & ",tb2.J404406 as tb2_J404406"
        sSQL = sSQL & ",tb2.J404407 as tb2_J404407"
        sSQL = sSQL & ",tb2.J404408 as tb2_J404408"
        sSQL = sSQL & ",tb2.J404409 as tb2_J404409"

        sSQL = sSQL & ",tb2.J404501 as tb2_J404501"
        sSQL = sSQL & ",tb2.J404502 as tb2_J404502"
        sSQL = sSQL & ",tb2.J404503 as tb2_J404503"
        sSQL = sSQL & ",tb2.J404504 as tb2_J404504"
        sSQL = sSQL & ",tb2.J404505 as tb2_J404505"
        sSQL = sSQL & ",tb2.J404506 as tb2_J404506"
        sSQL = sSQL & ",tb2.J404507 as tb2_J404507"
        sSQL = sSQL & ",tb2.J404508 as tb2_J404508"
        sSQL = sSQL & ",tb2.J404509 as tb2_J404509"

        ' Four era-year labels for two years before, one year before, the same year and one year
        ' after gﾈﾝﾄﾞ. They are computed in .NET with spaces removed and added as string literals,
        ' so every row carries the same four values. For example, gﾈﾝﾄﾞ 2020-04-01 gives labels
        ' for the 2018, 2019, 2020 and 2021 dates.
        sSQL = sSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sSQL = sSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sSQL = sSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sSQL = sSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        sSQL = sSQL & ", hm1.TNM as hm1_TNM"
        sSQL = sSQL & ", hm1.HNM as hm1_HNM"
        sSQL = sSQL & ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, as three zero-padded digits with FM
        ' suppressing the sign space. For example, oldhcd 0 and hcd 7 give '007'.
        sSQL = sSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSQL = sSQL & ", jm1.印刷F as jm1_印刷F"

        sSQL = sSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time-of-day part is formatted, as 24-hour text.
        sSQL = sSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ
        ' and wym. The comparison is between strings, so it follows date order only while SDATE
        ' and EDATE hold 8-digit yyyyMMdd text.
        sSQL = sSQL & ", gm1.GENGO as gm1_GENGO"
        sSQL = sSQL & ", gm1.SDATE as gm1_SDATE"
        sSQL = sSQL & ", gm2.GENGO as gm2_GENGO"
        sSQL = sSQL & ", gm2.SDATE as gm2_SDATE"
        sSQL = sSQL & ", gm3.GENGO as gm3_GENGO"
        sSQL = sSQL & ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test is (1 to 299) Or 0 Or 999, which steps back three
        ' months; any other insurer number steps back two. For example, with gﾈﾝｹﾞﾂ 2023-06-01,
        ' insurer 150 gives 2023-03-01 and insurer 300 gives 2023-04-01. IIf returns Object, which
        ' is converted back to Date.
        Dim wym As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' wym is turned into text by the default Date-to-String conversion, so stuki follows the
        ' server culture, unlike the yyyyMMdd form used for the gm3 join.
        sSQL = sSQL & ",'" & wym & "' as stuki"

        sSQL = sSQL & " from JISY07001A as tb1"
        ' The inner join keeps only keys that exist in both tables, so an insurer missing from
        ' JISY07002A is dropped from the report.
        sSQL = sSQL & " inner join JISY07002A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Left joins keep the row when the master has no match. The name columns then come back
        ' null.
        sSQL = sSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSQL = sSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The grouping on every selected column makes the subquery distinct rows. The DIV = 'J'
        ' test sits in the join condition, so a missing status leaves the jm1 columns null instead
        ' of dropping the row. Several distinct status rows for one key repeat the tb1 row.
        sSQL = sSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        sSQL = sSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSQL = sSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSQL = sSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & wym.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wym.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0 only the selected insurer matches, and with 1 every insurer marked SEL =
        ' 1 does. Any other gikbn1 value matches nothing. In both modes the between clause limits
        ' HCD to 1 to 299, so gikbn1 = 0 with insurer 350 returns no rows. gﾈﾝﾄﾞ is inserted with
        ' the default date text.
        sSQL = sSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                        "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & _
                        "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" & _
                        " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & _
                        "  and  tb1.HCD between 001 and 299"


        ' Ascending insurer number gives the order of the report rows.
        sSQL = sSQL & " order by tb1.hcd"

        sSQL = sSQL & ";"

        Return sSQL

    End Function

    ''' <summary>
    ''' Writes a script alert with the two messages on separate lines. JavaScriptStringEncode
    ''' escapes quotes and line breaks so the messages cannot end the string literal, and "\n" stays
    ''' a JavaScript escape inside the VB string. The script is written wherever the response output
    ''' currently stands.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        Dim sMsg As String

        sMsg = "<script language=javascript>"
        sMsg = sMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sMsg = sMsg & "</script>"

        Response.Write(sMsg)

    End Sub


End Class
