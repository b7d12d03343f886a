' Renders a report as a PDF download. On load, the page copies the session parameter structure
' into its fields. Sql_Select_Set then uses those fields to build one SELECT over the JBNC13 table
' joined to several master tables. The query runs over an ODBC connection, and the first result
' table is bound to the local RDLC report and rendered. The PDF bytes are written straight to the
' response, and other errors are shown through JMsgBox as a JavaScript alert.
Option Explicit On
Option Strict Off

Imports Microsoft.Reporting.WebForms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Web
Imports System.Web.UI

Public Class JBC13印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page-level copies of the session parameters, filled at the start of Page_Load.
    ''' Sql_Select_Set reads them, so it is only meaningful after that copy.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date                      '処理年月
    Dim gﾈﾝﾄﾞ As Date                      '処理年
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1, gikbn2, gikbn3 As Integer
    Dim gskbn1, gskbn2, gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Supplies GetWareki for the year labels that Sql_Select_Set embeds in the query.
    ''' </summary>
    Dim cm As New ClsCommon
    'ﾊﾟﾗﾒｰﾀ用：構造体（共通）
    ' Session("PARAM")
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole request in a fixed order: check the session, copy the parameters, build the
    ''' SQL, query and disconnect, bind the data, then render and stream the PDF.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim appldir As String
        Dim cn As OdbcDbIf
        Dim ds As DataSet
        Dim rd As ReportDataSource
        Dim stmt1 As String

        'ｾｯｼｮﾝTimeOutﾁｪｯｸ
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the request, so the field copies below
            ' run only when the session holds parameters.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            'sesson情報を取得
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
        ' Concatenates fixed-width parts: the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, the
        ' prefecture number padded to 2 digits, the insurer number padded to 3, and gdiv padded to
        ' 2. For example, prefecture 7, insurer 12 and div 3 contribute "07", "012" and "03".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical path of the application root, used below to locate the JBC13印.rdlc definition
        ' file.
        appldir = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        cn = New OdbcDbIf
        ds = New DataSet("DataSet1")
        rd = New ReportDataSource
        stmt1 = Sql_Select_Set()

        Try
            cn.Connect("kokuho", "kokuho", "<password>", -1)
            Try
                ' The inner Try/Finally disconnects even when the query throws. The exception then
                ' reaches the outer handler and is shown as an alert.
                ds = cn.ExecuteSql3(stmt1, -1)
            Finally
                cn.Disconnect()
            End Try

            ' Reset clears any earlier report definition and data sources before the path and data
            ' source are set again.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = appldir + "JBC13印.rdlc"

            ' The data source name has to match the dataset name inside the RDLC file, because the
            ' report binds its data by that name.
            rd.Name = "DataSet1"
            ' Only the first table of the returned DataSet reaches the report.
            rd.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rd)

            'PDF
            Dim bytesPdf As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytesPdf)
            ' Response.End ends the request by raising ThreadAbortException. The empty catch below
            ' absorbs it so that a normal finish is not reported as an error.
            Response.End()

            ds.Dispose()
            rd = Nothing

        Catch ex1 As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, whether in connecting, querying, loading the report or rendering,
            ' becomes a JavaScript alert written into the response.
            Call JMsgBox("Page_Load", ex.Message)
        End Try

    End Sub

#Region "SELECT文作成 関数"
    ''' <summary>
    ''' Builds the SQL by string concatenation. Every JBNC13 column gets a tb1_ alias, and computed
    ''' labels and joined master columns follow. Parameter values are inserted as literals rather
    ''' than bound parameters, so each value's string form decides the text of the query.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim wk_sql As String = ""

        wk_sql = "select "
        wk_sql &= " tb1.NENDO as tb1_NENDO"
        wk_sql &= ",tb1.HCD as tb1_HCD"
        wk_sql &= ",tb1.TCD as tb1_TCD"
        wk_sql &= ",tb1.DIV as tb1_DIV"
        wk_sql &= ",tb1.JB1011 as tb1_JB1011"
        wk_sql &= ",tb1.JB1012 as tb1_JB1012"
        wk_sql &= ",tb1.JB1013 as tb1_JB1013"
        wk_sql &= ",tb1.JB1021 as tb1_JB1021"
        wk_sql &= ",tb1.JB1022 as tb1_JB1022"
        wk_sql &= ",tb1.JB1023 as tb1_JB1023"
        wk_sql &= ",tb1.JB1031 as tb1_JB1031"
        wk_sql &= ",tb1.JB1032 as tb1_JB1032"
        wk_sql &= ",tb1.JB1033 as tb1_JB1033"
        wk_sql &= ",tb1.JB1041 as tb1_JB1041"
        wk_sql &= ",tb1.JB1042 as tb1_JB1042"
        wk_sql &= ",tb1.JB1043 as tb1_JB1043"
        wk_sql &= ",tb1.JB1051 as tb1_JB1051"
        wk_sql &= ",tb1.JB1052 as tb1_JB1052"
        wk_sql &= ",tb1.JB1053 as tb1_JB1053"
        wk_sql &= ",tb1.JB1061 as tb1_JB1061"
        wk_sql &= ",tb1.JB1062 as tb1_JB1062"
        wk_sql &= ",tb1.JB1063 as tb1_JB1063"
        wk_sql &= ",tb1.JB1071 as tb1_JB1071"
        wk_sql &= ",tb1.JB1072 as tb1_JB1072"
        wk_sql &= ",tb1.JB1073 as tb1_JB1073"
        wk_sql &= ",tb1.JB1081 as tb1_JB1081"
        wk_sql &= ",tb1.JB1082 as tb1_JB1082"
        wk_sql &= ",tb1.JB1083 as tb1_JB1083"
        wk_sql &= ",tb1.JB2011 as tb1_JB2011"
        wk_sql &= ",tb1.JB2012 as tb1_JB2012"
        wk_sql &= ",tb1.JB2013 as tb1_JB2013"
        wk_sql &= ",tb1.JB2021 as tb1_JB2021"
        wk_sql &= ",tb1.JB2022 as tb1_JB2022"
        wk_sql &= ",tb1.JB2023 as tb1_JB2023"
        wk_sql &= ",tb1.JB2031 as tb1_JB2031"
        wk_sql &= ",tb1.JB2032 as tb1_JB2032"
        wk_sql &= ",tb1.JB2033 as tb1_JB2033"
        wk_sql &= ",tb1.JB2041 as tb1_JB2041"
        wk_sql &= ",tb1.JB2042 as tb1_JB2042"
        wk_sql &= ",tb1.JB2043 as tb1_JB2043"
        wk_sql &= ",tb1.JB2051 as tb1_JB2051"
        wk_sql &= ",tb1.JB2052 as tb1_JB2052"
        wk_sql &= ",tb1.JB2053 as tb1_JB2053"
        wk_sql &= ",tb1.JB2061 as tb1_JB2061"
        wk_sql &= ",tb1.JB2062 as tb1_JB2062"
        wk_sql &= ",tb1.JB2063 as tb1_JB2063"
        wk_sql &= ",tb1.JB2071 as tb1_JB2071"
        wk_sql &= ",tb1.JB2072 as tb1_JB2072"
        wk_sql &= ",tb1.JB2073 as tb1_JB2073"
        wk_sql &= ",tb1.JB2081 as tb1_JB2081"
        wk_sql &= ",tb1.JB2082 as tb1_JB2082"
        wk_sql &= ",tb1.JB2083 as tb1_JB2083"
        wk_sql &= ",tb1.JB3011 as tb1_JB3011"
        wk_sql &= ",tb1.JB3012 as tb1_JB3012"
        wk_sql &= ",tb1.JB3013 as tb1_JB3013"
        wk_sql &= ",tb1.JB3021 as tb1_JB3021"
        wk_sql &= ",tb1.JB3022 as tb1_JB3022"
        wk_sql &= ",tb1.JB3023 as tb1_JB3023"
        wk_sql &= ",tb1.JB3031 as tb1_JB3031"
        wk_sql &= ",tb1.JB3032 as tb1_JB3032"
        wk_sql &= ",tb1.JB3033 as tb1_JB3033"
        wk_sql &= ",tb1.JB3041 as tb1_JB3041"
        wk_sql &= ",tb1.JB3042 as tb1_JB3042"
        wk_sql &= ",tb1.JB3043 as tb1_JB3043"
        wk_sql &= ",tb1.JB3051 as tb1_JB3051"
        wk_sql &= ",tb1.JB3052 as tb1_JB3052"
        wk_sql &= ",tb1.JB3053 as tb1_JB3053"
        wk_sql &= ",tb1.JB3061 as tb1_JB3061"
        wk_sql &= ",tb1.JB3062 as tb1_JB3062"
        wk_sql &= ",tb1.JB3063 as tb1_JB3063"
        wk_sql &= ",tb1.JB3071 as tb1_JB3071"
        wk_sql &= ",tb1.JB3072 as tb1_JB3072"
        wk_sql &= ",tb1.JB3073 as tb1_JB3073"
        wk_sql &= ",tb1.JB3081 as tb1_JB3081"
        wk_sql &= ",tb1.JB3082 as tb1_JB3082"
        wk_sql &= ",tb1.JB3083 as tb1_JB3083"
        wk_sql &= ",tb1.JB4011 as tb1_JB4011"
        wk_sql &= ",tb1.JB4012 as tb1_JB4012"
        wk_sql &= ",tb1.JB4013 as tb1_JB4013"
        wk_sql &= ",tb1.JB4021 as tb1_JB4021"
        wk_sql &= ",tb1.JB4022 as tb1_JB4022"
        wk_sql &= ",tb1.JB4023 as tb1_JB4023"
        wk_sql &= ",tb1.JB4031 as tb1_JB4031"
        wk_sql &= ",tb1.JB4032 as tb1_JB4032"
        wk_sql &= ",tb1.JB4033 as tb1_JB4033"
        wk_sql &= ",tb1.JB4041 as tb1_JB4041"
        wk_sql &= ",tb1.JB4042 as tb1_JB4042"
        wk_sql &= ",tb1.JB4043 as tb1_JB4043"
        wk_sql &= ",tb1.JB4051 as tb1_JB4051"
        wk_sql &= ",tb1.JB4052 as tb1_JB4052"
        wk_sql &= ",tb1.JB4053 as tb1_JB4053"
        wk_sql &= ",tb1.JB4061 as tb1_JB4061"
        wk_sql &= ",tb1.JB4062 as tb1_JB4062"
        wk_sql &= ",tb1.JB4063 as tb1_JB4063"
        wk_sql &= ",tb1.JB4071 as tb1_JB4071"
        wk_sql &= ",tb1.JB4072 as tb1_JB4072"
        wk_sql &= ",tb1.JB4073 as tb1_JB4073"
        wk_sql &= ",tb1.JB4081 as tb1_JB4081"
        wk_sql &= ",tb1.JB4082 as tb1_JB4082"
        wk_sql &= ",tb1.JB4083 as tb1_JB4083"
        wk_sql &= ",tb1.JB5011 as tb1_JB5011"
        wk_sql &= ",tb1.JB5012 as tb1_JB5012"
        wk_sql &= ",tb1.JB5013 as tb1_JB5013"
        wk_sql &= ",tb1.JB5021 as tb1_JB5021"
        wk_sql &= ",tb1.JB5022 as tb1_JB5022"
        wk_sql &= ",tb1.JB5023 as tb1_JB5023"
        wk_sql &= ",tb1.JB5031 as tb1_JB5031"
        wk_sql &= ",tb1.JB5032 as tb1_JB5032"
        wk_sql &= ",tb1.JB5033 as tb1_JB5033"
        wk_sql &= ",tb1.JB5041 as tb1_JB5041"
        wk_sql &= ",tb1.JB5042 as tb1_JB5042"
        wk_sql &= ",tb1.JB5043 as tb1_JB5043"
        wk_sql &= ",tb1.JB5051 as tb1_JB5051"
        wk_sql &= ",tb1.JB5052 as tb1_JB5052"
        wk_sql &= ",tb1.JB5053 as tb1_JB5053"
        wk_sql &= ",tb1.JB5061 as tb1_JB5061"
        wk_sql &= ",tb1.JB5062 as tb1_JB5062"
        wk_sql &= ",tb1.JB5063 as tb1_JB5063"
        wk_sql &= ",tb1.JB5071 as tb1_JB5071"
        wk_sql &= ",tb1.JB5072 as tb1_JB5072"
        wk_sql &= ",tb1.JB5073 as tb1_JB5073"
        wk_sql &= ",tb1.JB5081 as tb1_JB5081"
        wk_sql &= ",tb1.JB5082 as tb1_JB5082"
        wk_sql &= ",tb1.JB5083 as tb1_JB5083"
        wk_sql &= ",tb1.JB6011 as tb1_JB6011"
        wk_sql &= ",tb1.JB6012 as tb1_JB6012"
        wk_sql &= ",tb1.JB6013 as tb1_JB6013"
        wk_sql &= ",tb1.JB6021 as tb1_JB6021"
        wk_sql &= ",tb1.JB6022 as tb1_JB6022"
        wk_sql &= ",tb1.JB6023 as tb1_JB6023"
        wk_sql &= ",tb1.JB6031 as tb1_JB6031"
        wk_sql &= ",tb1.JB6032 as tb1_JB6032"
        wk_sql &= ",tb1.JB6033 as tb1_JB6033"
        wk_sql &= ",tb1.JB6041 as tb1_JB6041"
        wk_sql &= ",tb1.JB6042 as tb1_JB6042"
        wk_sql &= ",tb1.JB6043 as tb1_JB6043"
        wk_sql &= ",tb1.JB6051 as tb1_JB6051"
        wk_sql &= ",tb1.JB6052 as tb1_JB6052"
        wk_sql &= ",tb1.JB6053 as tb1_JB6053"
        wk_sql &= ",tb1.JB6061 as tb1_JB6061"
        wk_sql &= ",tb1.JB6062 as tb1_JB6062"
        wk_sql &= ",tb1.JB6063 as tb1_JB6063"
        wk_sql &= ",tb1.JB6071 as tb1_JB6071"
        wk_sql &= ",tb1.JB6072 as tb1_JB6072"
        wk_sql &= ",tb1.JB6073 as tb1_JB6073"
        wk_sql &= ",tb1.JB6081 as tb1_JB6081"
        wk_sql &= ",tb1.JB6082 as tb1_JB6082"
        wk_sql &= ",tb1.JB6083 as tb1_JB6083"
        wk_sql &= ",tb1.JB7021 as tb1_JB7021"
        wk_sql &= ",tb1.JB7011 as tb1_JB7011"
        wk_sql &= ",tb1.JB7031 as tb1_JB7031"
        wk_sql &= ",tb1.JB7041 as tb1_JB7041"
        wk_sql &= ",tb1.JB7051 as tb1_JB7051"
        wk_sql &= ",tb1.JB7061 as tb1_JB7061"
        wk_sql &= ",tb1.JB7071 as tb1_JB7071"
        wk_sql &= ",tb1.JB7081 as tb1_JB7081"
        wk_sql &= ",tb1.JB7082 as tb1_JB7082"
        wk_sql &= ",tb1.JB7072 as tb1_JB7072"
        wk_sql &= ",tb1.JB7062 as tb1_JB7062"
        wk_sql &= ",tb1.JB7052 as tb1_JB7052"
        wk_sql &= ",tb1.JB7042 as tb1_JB7042"
        wk_sql &= ",tb1.JB7032 as tb1_JB7032"
        wk_sql &= ",tb1.JB7022 as tb1_JB7022"
        wk_sql &= ",tb1.JB7012 as tb1_JB7012"
        wk_sql &= ",tb1.JB7013 as tb1_JB7013"
        wk_sql &= ",tb1.JB7023 as tb1_JB7023"
        wk_sql &= ",tb1.JB7033 as tb1_JB7033"
        wk_sql &= ",tb1.JB7053 as tb1_JB7053"
        wk_sql &= ",tb1.JB7043 as tb1_JB7043"
        wk_sql &= ",tb1.JB7063 as tb1_JB7063"
        wk_sql &= ",tb1.JB7073 as tb1_JB7073"
        wk_sql &= ",tb1.JB7083 as tb1_JB7083"

        Dim wareki As String
        ' Adds four constant columns for the year of gﾈﾝﾄﾞ and its neighbours: two years back
        ' (Wareki02), one back (Wareki01), the year itself (Wareki) and one ahead (Wareki1).
        ' Spaces are removed from each GetWareki result before it is embedded.
        wareki = cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)) : wareki = wareki.Replace(" ", "")
        wk_sql &= ",'" & wareki & "' as Wareki02"
        wareki = cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)) : wareki = wareki.Replace(" ", "")
        wk_sql &= ",'" & wareki & "' as Wareki01"
        wareki = cm.GetWareki(gﾈﾝﾄﾞ) : wareki = wareki.Replace(" ", "")
        wk_sql &= ",'" & wareki & "' as Wareki"
        wareki = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)) : wareki = wareki.Replace(" ", "")
        wk_sql &= ",'" & wareki & "' as Wareki1"
        wk_sql &= ", hm1.TNM as hm1_TNM"
        wk_sql &= ", hm1.HNM as hm1_HNM"
        wk_sql &= ", tm1.TNM as tm1_TNM"
        ' Prefers the old insurer code when it is positive and otherwise uses hcd, zero-padded to
        ' three digits. For example, oldhcd 0 with hcd 7 gives '007', and oldhcd 45 gives '045'.
        wk_sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        wk_sql &= ", jm1.印刷F as jm1_印刷F"
        wk_sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        wk_sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        wk_sql &= ", gm1.GENGO as gm1_GENGO"
        wk_sql &= ", gm1.SDATE as gm1_SDATE"
        wk_sql &= ", gm2.GENGO as gm2_GENGO"
        wk_sql &= ", gm2.SDATE as gm2_SDATE"
        wk_sql &= ", gm3.GENGO as gm3_GENGO"
        wk_sql &= ", gm3.SDATE as gm3_SDATE"

        Dim nengetu As Date
        ' And binds tighter than Or, so the test reads as (1 to 299) or 0 or 999. Those insurer
        ' numbers go back three months from gﾈﾝｹﾞﾂ, and any other number, such as 350, goes back
        ' two. IIf evaluates both DateAdd calls and returns an Object that Option Strict Off
        ' converts to Date.
        nengetu = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is embedded using the default string conversion of Date, so the text of stuki
        ' follows the current culture's format.
        wk_sql &= ",'" & nengetu & "' as stuki"

        wk_sql &= " from JBNC13 as tb1"
        wk_sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        wk_sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The subquery groups by every column it selects, which merges identical status rows. The
        ' join is fixed to HCD 000 and DIV 'J', so it matches on year and prefecture only,
        ' whatever tb1.HCD is. If several distinct rows remain, each tb1 row is repeated once per
        ' match.
        wk_sql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' Picks the GENGO row whose SDATE to EDATE range contains the date, which is compared as
        ' yyyyMMdd text. These joins do not reference tb1, so the same era columns attach to every
        ' row. When no range matches, the gm columns are null because the joins are left joins.
        wk_sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        wk_sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        wk_sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & nengetu.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & nengetu.ToString("yyyyMMdd") & "'"
        ' Filters to the selected year, prefecture and insurer. The year uses the default string
        ' form of the date, while the prefecture and insurer numbers are inserted unquoted.
        wk_sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The report receives its rows ordered by DIV.
        wk_sql &= " ORDER BY  tb1.DIV ASC"
        wk_sql &= ";"

        Return wk_sql

    End Function
#End Region

    ''' <summary>
    ''' 関数名     : JMsgBox
    ''' 機能説明   : JavaScriptによるメッセージボックスの表示をする関数
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Writes an inline script into the response. Both message parts pass through
        ' JavaScriptStringEncode so that quotes or line breaks in an exception message cannot end
        ' the alert's string literal, and the parts are joined by an escaped newline inside the
        ' alert.
        Dim sb As String = "<script language=javascript>"

        sb = sb & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sb &= "</script>"
        Response.Write(sb)
    End Sub

End Class
