' Renders a PDF report for the year and codes held in the session. On load the page copies the
' values from the Param_Struct stored in session into its fields. It builds one SQL select from
' them with Sql_Select_Set, runs it through OdbcDbIf, and binds the first result table to the
' local rdlc report as DataSet1. The rendered PDF is written straight into the response. The
' fields must be filled before Sql_Select_Set is called, because the query text embeds their
' values as literals; errors other than the abort raised by ending the response are shown through
' JMsgBox.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Public Class J06006印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Per-request copies of the session parameters, filled at the start of Page_Load and read by
    ''' Sql_Select_Set when it builds the query text.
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

    Dim gchkkey As String
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Used by Sql_Select_Set for GetWareki, which produces the four Wareki literal columns.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty structure and is replaced by the session copy in Page_Load; only fields
    ''' read from it afterwards matter.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The one-argument Response.Redirect ends the response, so the code below only runs when a
        ' session parameter set exists.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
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

        ' Fixed-width key of 17 characters; for example year 2023-04-01, month 2023-05-01, codes 7
        ' and 12 and div 1 give "2023" + "202305" + "07" + "012" + "01" = "20232023050701201".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        '帳票ファイルの実サーバー上パス作成
        Dim rpath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' Created outside the Try so that the Finally block can always reach it and call
        ' Disconnect.
        Dim db1 As New OdbcDbIf

        Dim dt As New DataSet("DataSet1")

        Dim rds As New ReportDataSource

        ' The query text is built before connecting, so its literals come from the fields set
        ' above.
        Dim sSqlSelect As String = Sql_Select_Set()

        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) of the returned set is bound to the report below.
            dt = db1.ExecuteSql3(sSqlSelect, -1)

            ' Reset clears any earlier report definition and data sources before the path and the
            ' single source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = rpath & "J06006印.rdlc"

            ' This name has to match the dataset name used inside J06006印.rdlc, or the report
            ' finds no data for its fields.
            rds.Name = "DataSet1"

            rds.Value = dt.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Renders the whole report to PDF bytes in memory with default device info, before
            ' anything is written to the response.
            Dim xResponse As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(xResponse)

            ' Response.End stops the request by raising ThreadAbortException, which the first
            ' Catch swallows as the normal path.
            Response.End()

            dt.Dispose()
            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException
            'Response.End()を実行したときにスレッドで例外が発生する（正常な処理）

        Catch ex As Exception
            ' Any other failure, whether connecting, querying or rendering, becomes a browser
            ' alert naming Page_Load and the exception message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs after both the normal abort and errors, so the connection is released whichever
            ' way the Try exits.
            db1.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT statement as a string, built by appending to the function's own result
    ''' variable; tb1 and tb2 columns are aliased with their table prefix so matching names stay
    ''' distinct as DataTable columns and report fields.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        Sql_Select_Set = "select "
        Sql_Select_Set &= " tb1.J1021 as tb1_J1021"
        Sql_Select_Set &= ",tb1.J1031 as tb1_J1031"
        Sql_Select_Set &= ",tb1.J1201 as tb1_J1201"
        Sql_Select_Set &= ",tb1.J1205 as tb1_J1205"
        Sql_Select_Set &= ",tb1.J1211 as tb1_J1211"
        Sql_Select_Set &= ",tb1.J1215 as tb1_J1215"
        Sql_Select_Set &= ",tb1.NENDO as tb1_NENDO"
        Sql_Select_Set &= ",tb1.TCD as tb1_TCD"
        Sql_Select_Set &= ",tb1.HCD as tb1_HCD"
        Sql_Select_Set &= ",tb1.J2021 as tb1_J2021"
        Sql_Select_Set &= ",tb1.J2031 as tb1_J2031"
        Sql_Select_Set &= ",tb1.J2201 as tb1_J2201"
        Sql_Select_Set &= ",tb1.J2205 as tb1_J2205"
        Sql_Select_Set &= ",tb1.J2211 as tb1_J2211"
        Sql_Select_Set &= ",tb1.J2215 as tb1_J2215"
        Sql_Select_Set &= ",tb1.J104001 as tb1_J104001"
        Sql_Select_Set &= ",tb1.J104002 as tb1_J104002"
        Sql_Select_Set &= ",tb1.J104003 as tb1_J104003"
        Sql_Select_Set &= ",tb1.J104004 as tb1_J104004"
        Sql_Select_Set &= ",tb1.J104005 as tb1_J104005"
        Sql_Select_Set &= ",tb1.J104006 as tb1_J104006"
        Sql_Select_Set &= ",tb1.J104007 as tb1_J104007"
        Sql_Select_Set &= ",tb1.J104008 as tb1_J104008"
        Sql_Select_Set &= ",tb1.J104009 as tb1_J104009"
        Sql_Select_Set &= ",tb1.J104010 as tb1_J104010"
        Sql_Select_Set &= ",tb1.J104011 as tb1_J104011"
        Sql_Select_Set &= ",tb1.J104012 as tb1_J104012"
        Sql_Select_Set &= ",tb1.J104013 as tb1_J104013"
        Sql_Select_Set &= ",tb1.J104014 as tb1_J104014"
        Sql_Select_Set &= ",tb1.J104015 as tb1_J104015"
        Sql_Select_Set &= ",tb1.J104101 as tb1_J104101"
        Sql_Select_Set &= ",tb1.J104102 as tb1_J104102"
        Sql_Select_Set &= ",tb1.J104103 as tb1_J104103"
        Sql_Select_Set &= ",tb1.J104104 as tb1_J104104"
        Sql_Select_Set &= ",tb1.J104105 as tb1_J104105"
        Sql_Select_Set &= ",tb1.J104106 as tb1_J104106"
        Sql_Select_Set &= ",tb1.J104107 as tb1_J104107"
        Sql_Select_Set &= ",tb1.J104108 as tb1_J104108"
        Sql_Select_Set &= ",tb1.J104109 as tb1_J104109"
        Sql_Select_Set &= ",tb1.J104110 as tb1_J104110"
        Sql_Select_Set &= ",tb1.J104111 as tb1_J104111"
        Sql_Select_Set &= ",tb1.J104112 as tb1_J104112"
        Sql_Select_Set &= ",tb1.J104113 as tb1_J104113"
        Sql_Select_Set &= ",tb1.J104114 as tb1_J104114"
        Sql_Select_Set &= ",tb1.J104115 as tb1_J104115"
        Sql_Select_Set &= ",tb1.J104401 as tb1_J104401"
        Sql_Select_Set &= ",tb1.J104402 as tb1_J104402"
        Sql_Select_Set &= ",tb1.J104403 as tb1_J104403"
        Sql_Select_Set &= ",tb1.J104404 as tb1_J104404"
        Sql_Select_Set &= ",tb1.J104405 as tb1_J104405"
        Sql_Select_Set &= ",tb1.J104406 as tb1_J104406"
        Sql_Select_Set &= ",tb1.J104407 as tb1_J104407"
        Sql_Select_Set &= ",tb1.J104408 as tb1_J104408"
        Sql_Select_Set &= ",tb1.J104409 as tb1_J104409"
        Sql_Select_Set &= ",tb1.J104410 as tb1_J104410"
        Sql_Select_Set &= ",tb1.J104411 as tb1_J104411"
        Sql_Select_Set &= ",tb1.J104412 as tb1_J104412"
        Sql_Select_Set &= ",tb1.J104413 as tb1_J104413"
        Sql_Select_Set &= ",tb1.J104414 as tb1_J104414"
        Sql_Select_Set &= ",tb1.J104415 as tb1_J104415"
        Sql_Select_Set &= ",tb1.J104501 as tb1_J104501"
        Sql_Select_Set &= ",tb1.J104502 as tb1_J104502"
        Sql_Select_Set &= ",tb1.J104503 as tb1_J104503"
        Sql_Select_Set &= ",tb1.J104504 as tb1_J104504"
        Sql_Select_Set &= ",tb1.J104505 as tb1_J104505"
        Sql_Select_Set &= ",tb1.J104506 as tb1_J104506"
        Sql_Select_Set &= ",tb1.J104507 as tb1_J104507"
        Sql_Select_Set &= ",tb1.J104508 as tb1_J104508"
        Sql_Select_Set &= ",tb1.J104509 as tb1_J104509"
        Sql_Select_Set &= ",tb1.J104510 as tb1_J104510"
        Sql_Select_Set &= ",tb1.J104511 as tb1_J104511"
        Sql_Select_Set &= ",tb1.J104512 as tb1_J104512"
        Sql_Select_Set &= ",tb1.J104513 as tb1_J104513"
        Sql_Select_Set &= ",tb1.J104514 as tb1_J104514"
        Sql_Select_Set &= ",tb1.J104515 as tb1_J104515"
        Sql_Select_Set &= ",tb1.J204001 as tb1_J204001"
        Sql_Select_Set &= ",tb1.J204002 as tb1_J204002"
        Sql_Select_Set &= ",tb1.J204003 as tb1_J204003"
        Sql_Select_Set &= ",tb1.J204004 as tb1_J204004"
        Sql_Select_Set &= ",tb1.J204005 as tb1_J204005"
        Sql_Select_Set &= ",tb1.J204006 as tb1_J204006"
        Sql_Select_Set &= ",tb1.J204007 as tb1_J204007"
        Sql_Select_Set &= ",tb1.J204008 as tb1_J204008"
        Sql_Select_Set &= ",tb1.J204009 as tb1_J204009"
        Sql_Select_Set &= ",tb1.J204101 as tb1_J204101"
        Sql_Select_Set &= ",tb1.J204102 as tb1_J204102"
        Sql_Select_Set &= ",tb1.J204103 as tb1_J204103"
        Sql_Select_Set &= ",tb1.J204104 as tb1_J204104"
        Sql_Select_Set &= ",tb1.J204105 as tb1_J204105"
        Sql_Select_Set &= ",tb1.J204106 as tb1_J204106"
        Sql_Select_Set &= ",tb1.J204107 as tb1_J204107"
        Sql_Select_Set &= ",tb1.J204108 as tb1_J204108"
        Sql_Select_Set &= ",tb1.J204109 as tb1_J204109"
        Sql_Select_Set &= ",tb1.J204401 as tb1_J204401"
        Sql_Select_Set &= ",tb1.J204402 as tb1_J204402"
        Sql_Select_Set &= ",tb1.J204403 as tb1_J204403"
        Sql_Select_Set &= ",tb1.J204404 as tb1_J204404"
        Sql_Select_Set &= ",tb1.J204405 as tb1_J204405"
        Sql_Select_Set &= ",tb1.J204406 as tb1_J204406"
        Sql_Select_Set &= ",tb1.J204407 as tb1_J204407"
        Sql_Select_Set &= ",tb1.J204408 as tb1_J204408"
        Sql_Select_Set &= ",tb1.J204409 as tb1_J204409"
        Sql_Select_Set &= ",tb1.J204501 as tb1_J204501"
        Sql_Select_Set &= ",tb1.J204502 as tb1_J204502"
        Sql_Select_Set &= ",tb1.J204503 as tb1_J204503"
        Sql_Select_Set &= ",tb1.J204504 as tb1_J204504"
        Sql_Select_Set &= ",tb1.J204505 as tb1_J204505"
        Sql_Select_Set &= ",tb1.J204506 as tb1_J204506"
        Sql_Select_Set &= ",tb1.J204507 as tb1_J204507"
        Sql_Select_Set &= ",tb1.J204508 as tb1_J204508"
        Sql_Select_Set &= ",tb1.J204509 as tb1_J204509"
        ' Second block of columns from tb2, which is joined to tb1 on NENDO, TCD and HCD, so there
        ' is one tb2 row per tb1 row when the keys match.
        Sql_Select_Set &= ",tb2.J3021 as tb2_J3021"
        Sql_Select_Set &= ",tb2.J3031 as tb2_J3031"
        Sql_Select_Set &= ",tb2.J3201 as tb2_J3201"
        Sql_Select_Set &= ",tb2.J3205 as tb2_J3205"
        Sql_Select_Set &= ",tb2.J3211 as tb2_J3211"
        Sql_Select_Set &= ",tb2.J3215 as tb2_J3215"
        Sql_Select_Set &= ",tb2.J4021 as tb2_J4021"
        Sql_Select_Set &= ",tb2.J4031 as tb2_J4031"
        Sql_Select_Set &= ",tb2.J4201 as tb2_J4201"
        Sql_Select_Set &= ",tb2.J4205 as tb2_J4205"
        Sql_Select_Set &= ",tb2.J4211 as tb2_J4211"
        Sql_Select_Set &= ",tb2.J4215 as tb2_J4215"
        Sql_Select_Set &= ",tb2.J5211 as tb2_J5211"
        Sql_Select_Set &= ",tb2.J5215 as tb2_J5215"
        Sql_Select_Set &= ",tb2.J1191 as tb2_J1191"
        Sql_Select_Set &= ",tb2.J2191 as tb2_J2191"
        Sql_Select_Set &= ",tb2.J3191 as tb2_J3191"
        Sql_Select_Set &= ",tb2.J4191 as tb2_J4191"
        Sql_Select_Set &= ",tb2.J5191 as tb2_J5191"
        Sql_Select_Set &= ",tb2.J304001 as tb2_J304001"
        Sql_Select_Set &= ",tb2.J304002 as tb2_J304002"
        Sql_Select_Set &= ",tb2.J304003 as tb2_J304003"
        Sql_Select_Set &= ",tb2.J304004 as tb2_J304004"
        Sql_Select_Set &= ",tb2.J304005 as tb2_J304005"
        Sql_Select_Set &= ",tb2.J304006 as tb2_J304006"
        Sql_Select_Set &= ",tb2.J304007 as tb2_J304007"
        Sql_Select_Set &= ",tb2.J304008 as tb2_J304008"
        Sql_Select_Set &= ",tb2.J304009 as tb2_J304009"
        Sql_Select_Set &= ",tb2.J304101 as tb2_J304101"
        Sql_Select_Set &= ",tb2.J304102 as tb2_J304102"
        Sql_Select_Set &= ",tb2.J304103 as tb2_J304103"
        Sql_Select_Set &= ",tb2.J304104 as tb2_J304104"
        Sql_Select_Set &= ",tb2.J304105 as tb2_J304105"
        Sql_Select_Set &= ",tb2.J304106 as tb2_J304106"
        Sql_Select_Set &= ",tb2.J304107 as tb2_J304107"
        Sql_Select_Set &= ",tb2.J304108 as tb2_J304108"
        Sql_Select_Set &= ",tb2.J304109 as tb2_J304109"
        Sql_Select_Set &= ",tb2.J304401 as tb2_J304401"
        Sql_Select_Set &= ",tb2.J304402 as tb2_J304402"
        Sql_Select_Set &= ",tb2.J304403 as tb2_J304403"
        Sql_Select_Set &= ",tb2.J304404 as tb2_J304404"
        Sql_Select_Set &= ",tb2.J304405 as tb2_J304405"
        Sql_Select_Set &= ",tb2.J304406 as tb2_J304406"
        Sql_Select_Set &= ",tb2.J304407 as tb2_J304407"
        Sql_Select_Set &= ",tb2.J304408 as tb2_J304408"
        Sql_Select_Set &= ",tb2.J304409 as tb2_J304409"
        Sql_Select_Set &= ",tb2.J304501 as tb2_J304501"
        Sql_Select_Set &= ",tb2.J304502 as tb2_J304502"
        Sql_Select_Set &= ",tb2.J304503 as tb2_J304503"
        Sql_Select_Set &= ",tb2.J304504 as tb2_J304504"
        Sql_Select_Set &= ",tb2.J304505 as tb2_J304505"
        Sql_Select_Set &= ",tb2.J304506 as tb2_J304506"
        Sql_Select_Set &= ",tb2.J304507 as tb2_J304507"
        Sql_Select_Set &= ",tb2.J304508 as tb2_J304508"
        Sql_Select_Set &= ",tb2.J304509 as tb2_J304509"
        Sql_Select_Set &= ",tb2.J404001 as tb2_J404001"
        Sql_Select_Set &= ",tb2.J404002 as tb2_J404002"
        Sql_Select_Set &= ",tb2.J404003 as tb2_J404003"
        Sql_Select_Set &= ",tb2.J404004 as tb2_J404004"
        Sql_Select_Set &= ",tb2.J404005 as tb2_J404005"
        Sql_Select_Set &= ",tb2.J404006 as tb2_J404006"
        Sql_Select_Set &= ",tb2.J404007 as tb2_J404007"
        Sql_Select_Set &= ",tb2.J404008 as tb2_J404008"
        Sql_Select_Set &= ",tb2.J404009 as tb2_J404009"
        Sql_Select_Set &= ",tb2.J404101 as tb2_J404101"
        Sql_Select_Set &= ",tb2.J404102 as tb2_J404102"
        Sql_Select_Set &= ",tb2.J404103 as tb2_J404103"
        Sql_Select_Set &= ",tb2.J404104 as tb2_J404104"
        Sql_Select_Set &= ",tb2.J404105 as tb2_J404105"
        Sql_Select_Set &= ",tb2.J404106 as tb2_J404106"
        Sql_Select_Set &= ",tb2.J404107 as tb2_J404107"
        Sql_Select_Set &= ",tb2.J404108 as tb2_J404108"
        Sql_Select_Set &= ",tb2.J404109 as tb2_J404109"
        Sql_Select_Set &= ",tb2.J404401 as tb2_J404401"
        Sql_Select_Set &= ",tb2.J404402 as tb2_J404402"
        Sql_Select_Set &= ",tb2.J404403 as tb2_J404403"
        Sql_Select_Set &= ",tb2.J404404 as tb2_J404404"
        Sql_Select_Set &= ",tb2.J404405 as tb2_J404405"
        Sql_Select_Set &= ",tb2.J404406 as tb2_J404406"
        Sql_Select_Set &= ",tb2.J404407 as tb2_J404407"
        Sql_Select_Set &= ",tb2.J404408 as tb2_J404408"
        Sql_Select_Set &= ",tb2.J404409 as tb2_J404409"
        Sql_Select_Set &= ",tb2.J404501 as tb2_J404501"
        Sql_Select_Set &= ",tb2.J404502 as tb2_J404502"
        Sql_Select_Set &= ",tb2.J404503 as tb2_J404503"
        Sql_Select_Set &= ",tb2.J404504 as tb2_J404504"
        Sql_Select_Set &= ",tb2.J404505 as tb2_J404505"
        Sql_Select_Set &= ",tb2.J404506 as tb2_J404506"
        Sql_Select_Set &= ",tb2.J404507 as tb2_J404507"
        Sql_Select_Set &= ",tb2.J404508 as tb2_J404508"
        Sql_Select_Set &= ",tb2.J404509 as tb2_J404509"


        ' Four constant text columns computed in VB, not in SQL: the GetWareki text for two years
        ' before, one year before, the year of and one year after gﾈﾝﾄﾞ, with spaces removed and
        ' repeated on every row.
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql_Select_Set &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        Sql_Select_Set &= ", hm1.TNM as hm1_TNM"
        Sql_Select_Set &= ", hm1.HNM as hm1_HNM"
        Sql_Select_Set &= ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is above zero, otherwise hcd, as three digits; oldhcd 7 gives
        ' "007", while oldhcd 0 or null falls to the else branch and formats hcd instead.
        Sql_Select_Set &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql_Select_Set &= ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Returns only the time of day as HH24:MI:SS text, so the report gets a string rather than
        ' a date value.
        Sql_Select_Set &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql_Select_Set &= ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set &= ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set &= ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set &= ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set &= ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set &= ", gm3.SDATE as gm3_SDATE"

        Dim dtmStuki As DateTime
        ' Both branches of IIf are evaluated and the Object result is converted to a date; codes
        ' 0, 1 to 299 and 999 go back three months from gﾈﾝｹﾞﾂ, others two. For example 2020-06-01
        ' with code 5 gives 2020-03-01, and with code 300 gives 2020-04-01.
        dtmStuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' Embedded as text produced by the default date-to-string conversion, unlike the yyyyMMdd
        ' form used for the GENGO joins below.
        Sql_Select_Set &= ",'" & dtmStuki & "' as stuki"

        Sql_Select_Set &= " from JISY07001B as tb1"
        ' Inner join, so a tb1 row without a matching tb2 row on all three keys is left out of the
        ' report.
        Sql_Select_Set &= " inner join JISY07002B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Left joins keep every tb1/tb2 row even when no master row exists; the name columns are
        ' then null.
        Sql_Select_Set &= " left join 保険者マスタ as hm1 on " &
                          "hm1.TCD = tb1.TCD and " &
                          " hm1.HCD = tb1.HCD"
        Sql_Select_Set &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GROUP BY over every selected column collapses identical rows only; two rows that
        ' differ in 印刷F or check date or time still both join and duplicate the report row.
        Sql_Select_Set &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 " &
                          "from 状況F " &
                          "group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on " &
                          "jm1.NENDO=tb1.NENDO and " &
                          "jm1.TCD=tb1.TCD and " &
                          "jm1.HCD=tb1.HCD and " &
                          "jm1.DIV='J'"

        ' Each GENGO alias picks the row whose SDATE to EDATE range contains the given date,
        ' written as an eight-digit yyyyMMdd literal whose text order matches date order. No match
        ' leaves gm columns null, and overlapping ranges would multiply rows.
        Sql_Select_Set &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set &= " left join GENGO as gm3 on gm3.SDATE <= '" & dtmStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtmStuki.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0 only the single gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected; with gikbn1 = 1 every HCD
        ' whose 保険者マスタ.SEL is 1 is selected, and any other gikbn1 value matches nothing. The
        ' scalar subquery must return at most one master row per TCD and HCD, and HCD is further
        ' limited to 1 through 299.
        Sql_Select_Set &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                          "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                          "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( " &
                          "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" &
                          "  and  tb1.HCD between 001 and 299"

        ' Rows reach the report sorted by tb1.hcd, which sets the page order of the PDF.
        Sql_Select_Set &= " order by tb1.hcd"

        Sql_Select_Set &= ";"

    End Function

    ''' <summary>
    ''' Writes an inline script that pops up an alert with the two texts on separate lines; the
    ''' response output is not cleared first.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim xscript As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks in each part so that they cannot
        ' end the single-quoted literal, and the literal \n becomes the newline inside the alert
        ' text.
        xscript &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        xscript &= "</script>"

        Response.Write(xscript)
    End Sub

End Class
