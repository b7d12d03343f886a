' Serves a report as a PDF download. On each load it copies the session's Param_Struct into page
' fields, then Sql_Select_Set builds one select statement from those fields. The statement reads
' JISNC11 joined with JISNC11A and several lookup tables. The rows are fetched through OdbcDbIf,
' bound to the local RDLC report, rendered to PDF bytes and written straight into the response.
' Sql_Select_Set reads the fields, so it only gives a correct query after Page_Load has filled
' them from the session. Failures other than the thread abort raised by Response.End are shown in
' the browser as a script alert.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Public Class TALRORA11印
    Inherits System.Web.UI.Page

    Private guserid As String   'ログインユーザーＩＤ

    ''' <summary>
    ''' Filled from the session on every load; nothing carries over between requests.
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and gikbn1 decide which rows the query returns
    ''' and which GENGO rows are joined.
    ''' </summary>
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
    ''' cm supplies GetWareki for the era label columns; pm is replaced by the object stored in
    ''' Session("Param").
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing Param means the session has expired. Response.Redirect with one argument ends
        ' the response, so the copies below never run with an empty pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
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
        ' Fixed-width key: a 4-digit year, a 6-digit year-month, then the two numbers padded to 2
        ' and 3 digits and gdiv padded to 2, 17 characters in all. For example, TCD 5 gives "05",
        ' HCD 12 gives "012" and gdiv 1 gives "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim path As String
        ' Physical path of the application root; the .rdlc file is looked up directly under it.
        path = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim odbc As OdbcDbIf

        odbc = New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim strSQL As String

        ' The statement is built before the connection is opened, so a failure while building it
        ' happens outside the Try and skips Disconnect.
        strSQL = Sql_Select_Set()

        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' ds is replaced by the returned DataSet, and only its first table reaches the report.
            ds = odbc.ExecuteSql3(strSQL, -1)
            ' Reset drops any earlier report definition and data sources, so the source added
            ' below is the only one the report sees.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = path & "TALRORA11印.rdlc"
            ' This name must match the dataset name inside TALRORA11印.rdlc, or the report finds no
            ' data.
            rds.Name = "DataSet1"
            ' The DataTable's column names are the aliases from Sql_Select_Set (tb1_J1012, Wareki,
            ' stuki and so on), which are the names the report fields read.
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Passing Nothing for device info and the out parameters renders the whole report as
            ' PDF with default settings.
            Dim bytes() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException. The first Catch
            ' swallows it so that a delivered PDF is not reported as an error, and Finally still
            ' disconnects.
            Response.End()


            ds.Dispose()
            rds = Nothing
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Connection, SQL or rendering failures end here and reach the user only as an alert.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' Runs on every exit from the Try, including the thread abort from Response.End and a
            ' failed Connect.
            odbc.Disconnect()
        End Try


    End Sub

    '**************************************
    '**    抽出用sql分編集
    '**************************************
    Private Function Sql_Select_Set() As String
        ' Assembles the query by string concatenation, with the session values written in as
        ' literals. The function name doubles as the accumulator and the return value.
        Sql_Select_Set = ""
        ' Each column is aliased with its table alias as a prefix (tb1_…, tb2_…, hm1_…). This
        ' keeps names unique across the joined tables and fixes the field names the report binds
        ' to.
        Sql_Select_Set = "select "
        Sql_Select_Set += " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J1012 as tb1_J1012"
        Sql_Select_Set += ",tb1.J1013 as tb1_J1013"
        Sql_Select_Set += ",tb1.J1016 as tb1_J1016"
        Sql_Select_Set += ",tb1.J1011 as tb1_J1011"
        Sql_Select_Set += ",tb1.J1033 as tb1_J1033"
        Sql_Select_Set += ",tb1.J1032 as tb1_J1032"
        Sql_Select_Set += ",tb1.J1036 as tb1_J1036"
        Sql_Select_Set += ",tb1.J1041 as tb1_J1041"
        Sql_Select_Set += ",tb1.J1042 as tb1_J1042"
        Sql_Select_Set += ",tb1.J1043 as tb1_J1043"
        Sql_Select_Set += ",tb1.J1046 as tb1_J1046"
        Sql_Select_Set += ",tb1.J1051 as tb1_J1051"
        Sql_Select_Set += ",tb1.J1052 as tb1_J1052"
        Sql_Select_Set += ",tb1.J1053 as tb1_J1053"
        Sql_Select_Set += ",tb1.J1056 as tb1_J1056"
        Sql_Select_Set += ",tb1.J1061 as tb1_J1061"
        Sql_Select_Set += ",tb1.J1062 as tb1_J1062"
        Sql_Select_Set += ",tb1.J1063 as tb1_J1063"
        Sql_Select_Set += ",tb1.J1066 as tb1_J1066"
        Sql_Select_Set += ",tb1.J1081 as tb1_J1081"
        Sql_Select_Set += ",tb1.J1082 as tb1_J1082"
        Sql_Select_Set += ",tb1.J1083 as tb1_J1083"
        Sql_Select_Set += ",tb1.J1086 as tb1_J1086"
        Sql_Select_Set += ",tb1.J1091 as tb1_J1091"
        Sql_Select_Set += ",tb1.J1092 as tb1_J1092"
        Sql_Select_Set += ",tb1.J1093 as tb1_J1093"
        Sql_Select_Set += ",tb1.J1096 as tb1_J1096"
        Sql_Select_Set += ",tb1.J1021 as tb1_J1021"
        Sql_Select_Set += ",tb1.J1022 as tb1_J1022"
        Sql_Select_Set += ",tb1.J1023 as tb1_J1023"
        Sql_Select_Set += ",tb1.J1026 as tb1_J1026"
        Sql_Select_Set += ",tb1.J2012 as tb1_J2012"
        Sql_Select_Set += ",tb1.J2013 as tb1_J2013"
        Sql_Select_Set += ",tb1.J2016 as tb1_J2016"
        Sql_Select_Set += ",tb1.J2011 as tb1_J2011"
        Sql_Select_Set += ",tb1.J2033 as tb1_J2033"
        Sql_Select_Set += ",tb1.J2036 as tb1_J2036"
        Sql_Select_Set += ",tb1.J2061 as tb1_J2061"
        Sql_Select_Set += ",tb1.J2062 as tb1_J2062"
        Sql_Select_Set += ",tb1.J2063 as tb1_J2063"
        Sql_Select_Set += ",tb1.J2066 as tb1_J2066"
        Sql_Select_Set += ",tb1.J2081 as tb1_J2081"
        Sql_Select_Set += ",tb1.J2082 as tb1_J2082"
        Sql_Select_Set += ",tb1.J2083 as tb1_J2083"
        Sql_Select_Set += ",tb1.J2086 as tb1_J2086"
        Sql_Select_Set += ",tb1.J2091 as tb1_J2091"
        Sql_Select_Set += ",tb1.J2092 as tb1_J2092"
        Sql_Select_Set += ",tb1.J2093 as tb1_J2093"
        Sql_Select_Set += ",tb1.J2096 as tb1_J2096"
        Sql_Select_Set += ",tb1.J2021 as tb1_J2021"
        Sql_Select_Set += ",tb1.J2022 as tb1_J2022"
        Sql_Select_Set += ",tb1.J2023 as tb1_J2023"
        Sql_Select_Set += ",tb1.J2026 as tb1_J2026"
        Sql_Select_Set += ",tb1.J3012 as tb1_J3012"
        Sql_Select_Set += ",tb1.J3013 as tb1_J3013"
        Sql_Select_Set += ",tb1.J3016 as tb1_J3016"
        Sql_Select_Set += ",tb1.J3011 as tb1_J3011"
        Sql_Select_Set += ",tb1.J3033 as tb1_J3033"
        Sql_Select_Set += ",tb1.J3032 as tb1_J3032"
        Sql_Select_Set += ",tb1.J3036 as tb1_J3036"
        Sql_Select_Set += ",tb1.J3061 as tb1_J3061"
        Sql_Select_Set += ",tb1.J3062 as tb1_J3062"
        Sql_Select_Set += ",tb1.J3063 as tb1_J3063"
        Sql_Select_Set += ",tb1.J3066 as tb1_J3066"
        Sql_Select_Set += ",tb1.J3081 as tb1_J3081"
        Sql_Select_Set += ",tb1.J3082 as tb1_J3082"
        Sql_Select_Set += ",tb1.J3083 as tb1_J3083"
        Sql_Select_Set += ",tb1.J3086 as tb1_J3086"
        Sql_Select_Set += ",tb1.J3091 as tb1_J3091"
        Sql_Select_Set += ",tb1.J3092 as tb1_J3092"
        Sql_Select_Set += ",tb1.J3093 as tb1_J3093"
        Sql_Select_Set += ",tb1.J3096 as tb1_J3096"
        Sql_Select_Set += ",tb1.J3021 as tb1_J3021"
        Sql_Select_Set += ",tb1.J3022 as tb1_J3022"
        Sql_Select_Set += ",tb1.J3023 as tb1_J3023"
        Sql_Select_Set += ",tb1.J3026 as tb1_J3026"
        Sql_Select_Set += ",tb1.J4012 as tb1_J4012"
        Sql_Select_Set += ",tb1.J4013 as tb1_J4013"
        Sql_Select_Set += ",tb1.J4016 as tb1_J4016"
        Sql_Select_Set += ",tb1.J4011 as tb1_J4011"
        Sql_Select_Set += ",tb1.J4033 as tb1_J4033"
        Sql_Select_Set += ",tb1.J4032 as tb1_J4032"
        Sql_Select_Set += ",tb1.J4036 as tb1_J4036"
        Sql_Select_Set += ",tb1.J4061 as tb1_J4061"
        Sql_Select_Set += ",tb1.J4062 as tb1_J4062"
        Sql_Select_Set += ",tb1.J4063 as tb1_J4063"
        Sql_Select_Set += ",tb1.J4066 as tb1_J4066"
        Sql_Select_Set += ",tb1.J4081 as tb1_J4081"
        Sql_Select_Set += ",tb1.J4082 as tb1_J4082"
        Sql_Select_Set += ",tb1.J4083 as tb1_J4083"
        Sql_Select_Set += ",tb1.J4086 as tb1_J4086"
        Sql_Select_Set += ",tb1.J4091 as tb1_J4091"
        Sql_Select_Set += ",tb1.J4092 as tb1_J4092"
        Sql_Select_Set += ",tb1.J4093 as tb1_J4093"
        Sql_Select_Set += ",tb1.J4096 as tb1_J4096"
        Sql_Select_Set += ",tb1.J4021 as tb1_J4021"
        Sql_Select_Set += ",tb1.J4022 as tb1_J4022"
        Sql_Select_Set += ",tb1.J4023 as tb1_J4023"
        Sql_Select_Set += ",tb1.J4026 as tb1_J4026"
        Sql_Select_Set += ",tb1.J5012 as tb1_J5012"
        Sql_Select_Set += ",tb1.J5013 as tb1_J5013"
        Sql_Select_Set += ",tb1.J5016 as tb1_J5016"
        Sql_Select_Set += ",tb1.J5011 as tb1_J5011"
        Sql_Select_Set += ",tb1.J5033 as tb1_J5033"
        Sql_Select_Set += ",tb1.J5032 as tb1_J5032"
        Sql_Select_Set += ",tb1.J5036 as tb1_J5036"
        Sql_Select_Set += ",tb1.J5061 as tb1_J5061"
        Sql_Select_Set += ",tb1.J5062 as tb1_J5062"
        Sql_Select_Set += ",tb1.J5063 as tb1_J5063"
        Sql_Select_Set += ",tb1.J5066 as tb1_J5066"
        Sql_Select_Set += ",tb1.J5081 as tb1_J5081"
        Sql_Select_Set += ",tb1.J5082 as tb1_J5082"
        Sql_Select_Set += ",tb1.J5083 as tb1_J5083"
        Sql_Select_Set += ",tb1.J5086 as tb1_J5086"
        Sql_Select_Set += ",tb1.J5091 as tb1_J5091"
        Sql_Select_Set += ",tb1.J5092 as tb1_J5092"
        Sql_Select_Set += ",tb1.J5093 as tb1_J5093"
        Sql_Select_Set += ",tb1.J5096 as tb1_J5096"
        Sql_Select_Set += ",tb1.J5021 as tb1_J5021"
        Sql_Select_Set += ",tb1.J5022 as tb1_J5022"
        Sql_Select_Set += ",tb1.J5023 as tb1_J5023"
        Sql_Select_Set += ",tb1.J5026 as tb1_J5026"
        Sql_Select_Set += ",tb1.J2032 as tb1_J2032"

        ' The tb2 columns come from JISNC11A, matched one-to-one on NENDO, TCD and HCD through the
        ' inner join below.
        Sql_Select_Set += ",tb2.J6012 as tb2_J6012"
        Sql_Select_Set += ",tb2.J6013 as tb2_J6013"
        Sql_Select_Set += ",tb2.J6016 as tb2_J6016"
        Sql_Select_Set += ",tb2.J6011 as tb2_J6011"
        Sql_Select_Set += ",tb2.J6033 as tb2_J6033"
        Sql_Select_Set += ",tb2.J6036 as tb2_J6036"
        Sql_Select_Set += ",tb2.J6061 as tb2_J6061"
        Sql_Select_Set += ",tb2.J6062 as tb2_J6062"
        Sql_Select_Set += ",tb2.J6063 as tb2_J6063"
        Sql_Select_Set += ",tb2.J6066 as tb2_J6066"
        Sql_Select_Set += ",tb2.J6081 as tb2_J6081"
        Sql_Select_Set += ",tb2.J6082 as tb2_J6082"
        Sql_Select_Set += ",tb2.J6083 as tb2_J6083"
        Sql_Select_Set += ",tb2.J6086 as tb2_J6086"
        Sql_Select_Set += ",tb2.J6091 as tb2_J6091"
        Sql_Select_Set += ",tb2.J6092 as tb2_J6092"
        Sql_Select_Set += ",tb2.J6093 as tb2_J6093"
        Sql_Select_Set += ",tb2.J6096 as tb2_J6096"
        Sql_Select_Set += ",tb2.J6021 as tb2_J6021"
        Sql_Select_Set += ",tb2.J6022 as tb2_J6022"
        Sql_Select_Set += ",tb2.J6023 as tb2_J6023"
        Sql_Select_Set += ",tb2.J6026 as tb2_J6026"
        Sql_Select_Set += ",tb2.J6032 as tb2_J6032"

        Sql_Select_Set += ",tb2.J7012 as tb2_J7012"
        Sql_Select_Set += ",tb2.J7013 as tb2_J7013"
        Sql_Select_Set += ",tb2.J7016 as tb2_J7016"
        Sql_Select_Set += ",tb2.J7011 as tb2_J7011"
        Sql_Select_Set += ",tb2.J7033 as tb2_J7033"
        Sql_Select_Set += ",tb2.J7036 as tb2_J7036"
        Sql_Select_Set += ",tb2.J7061 as tb2_J7061"
        Sql_Select_Set += ",tb2.J7062 as tb2_J7062"
        Sql_Select_Set += ",tb2.J7063 as tb2_J7063"
        Sql_Select_Set += ",tb2.J7066 as tb2_J7066"
        Sql_Select_Set += ",tb2.J7081 as tb2_J7081"
        Sql_Select_Set += ",tb2.J7082 as tb2_J7082"
        Sql_Select_Set += ",tb2.J7083 as tb2_J7083"
        Sql_Select_Set += ",tb2.J7086 as tb2_J7086"
        Sql_Select_Set += ",tb2.J7091 as tb2_J7091"
        Sql_Select_Set += ",tb2.J7092 as tb2_J7092"
        Sql_Select_Set += ",tb2.J7093 as tb2_J7093"
        Sql_Select_Set += ",tb2.J7096 as tb2_J7096"
        Sql_Select_Set += ",tb2.J7021 as tb2_J7021"
        Sql_Select_Set += ",tb2.J7022 as tb2_J7022"
        Sql_Select_Set += ",tb2.J7023 as tb2_J7023"
        Sql_Select_Set += ",tb2.J7026 as tb2_J7026"
        Sql_Select_Set += ",tb2.J7032 as tb2_J7032"

        Sql_Select_Set += ",tb2.J1101 as tb2_J1101"
        Sql_Select_Set += ",tb2.J1102 as tb2_J1102"
        Sql_Select_Set += ",tb2.J1103 as tb2_J1103"
        Sql_Select_Set += ",tb2.J1106 as tb2_J1106"
        Sql_Select_Set += ",tb2.J1116 as tb2_J1116"
        Sql_Select_Set += ",tb2.J1113 as tb2_J1113"
        Sql_Select_Set += ",tb2.J1112 as tb2_J1112"
        Sql_Select_Set += ",tb2.J1111 as tb2_J1111"
        Sql_Select_Set += ",tb2.J1121 as tb2_J1121"
        Sql_Select_Set += ",tb2.J1122 as tb2_J1122"
        Sql_Select_Set += ",tb2.J1123 as tb2_J1123"
        Sql_Select_Set += ",tb2.J1126 as tb2_J1126"
        Sql_Select_Set += ",tb2.J1136 as tb2_J1136"
        Sql_Select_Set += ",tb2.J1133 as tb2_J1133"
        Sql_Select_Set += ",tb2.J1132 as tb2_J1132"
        Sql_Select_Set += ",tb2.J1131 as tb2_J1131"

        ' Four constant label columns give the era-style year text for gﾈﾝﾄﾞ minus 2, minus 1,
        ' itself and plus 1, with spaces removed. Every row carries the same four values.
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        Sql_Select_Set += ", hm1.TNM as hm1_TNM"
        Sql_Select_Set += ", hm1.HNM as hm1_HNM"

        Sql_Select_Set += ", tm1.TNM as tm1_TNM"

        ' Shows oldhcd when it is positive, otherwise hcd, padded to three digits; oldhcd 7 gives
        ' "007". A null oldhcd fails the test and falls back to hcd.
        Sql_Select_Set += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' jm1 comes from the grouped 状況F subquery, limited to DIV 'J' in the join condition. If a
        ' key has more than one distinct status row, the matching tb1 row appears once per status
        ' row.
        Sql_Select_Set += ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time-of-day part of ﾁｪｯｸ時間 is shown, in 24-hour form.
        Sql_Select_Set += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' The era rows matched to gﾈﾝﾄﾞ (gm1), gﾈﾝｹﾞﾂ (gm2) and the computed stuki date (gm3). All
        ' three are left joins, so a date outside every era range yields nulls instead of dropping
        ' the row.
        Sql_Select_Set += ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set += ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set += ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set += ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set += ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set += ", gm3.SDATE as gm3_SDATE"

        Dim wstuki As DateTime
        ' Insurer numbers 0, 1–299 and 999 step back three months from gﾈﾝｹﾞﾂ; any other number
        ' steps back two. For example, 300 gives gﾈﾝｹﾞﾂ minus 2 months. IIf evaluates both
        ' branches and returns Object, which is then converted to DateTime.
        wstuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                         DateAdd("m", -3, gﾈﾝｹﾞﾂ), _
                         DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' wstuki is written in with the default Date-to-String conversion, so the text of stuki
        ' follows the server's current culture rather than a fixed pattern.
        Sql_Select_Set += ",'" & wstuki & "' as stuki"

        Sql_Select_Set += " from JISNC11 as tb1"

        ' Inner join: a JISNC11 row with no matching JISNC11A row is left out of the report.
        Sql_Select_Set += " inner join JISNC11A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Left joins keep rows whose insurer or prefecture has no master entry; their name columns
        ' come back null.
        Sql_Select_Set += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        Sql_Select_Set += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        Sql_Select_Set += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Picks the GENGO row whose SDATE–EDATE range contains the date, with both sides compared
        ' as yyyyMMdd text.
        Sql_Select_Set += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        Sql_Select_Set += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        Sql_Select_Set += " left join GENGO as gm3 on gm3.SDATE <= '" & wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wstuki.ToString("yyyyMMdd") & "'"

        ' When gikbn1 is 0, only the single HCD from the session is selected. When gikbn1 is 1,
        ' every insurer in the prefecture whose 保険者マスタ.SEL is 1 is selected. Any other gikbn1
        ' value matches no rows. In all cases HCD must lie between 1 and 887. NENDO is compared
        ' against gﾈﾝﾄﾞ's default string form.
        Sql_Select_Set += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 887"

        ' Rows reach the report in insurer-code order, so for the gikbn1 = 1 case the output is
        ' ordered by HCD.
        Sql_Select_Set += " order by tb1.hcd"
        Sql_Select_Set += ";"

    End Function

    ''' <summary>
    ''' Writes an inline script that shows pMsg1 and pMsg2 on two lines of an alert.
    ''' JavaScriptStringEncode escapes quotes and line breaks so the texts stay inside the
    ''' JavaScript string literal.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim s As String

        s = "<script language=javascript>"
        s += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        s += "</script>"
        ' Response.Write emits the script into the response output; it reaches the browser only if
        ' the response is not ended or redirected afterwards.
        Response.Write(s)
    End Sub

End Class
