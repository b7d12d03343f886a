' Produces a PDF report for a single year, prefecture and insurer, and writes it straight to the
' HTTP response. Page_Load copies the session parameter structure into the page fields, then calls
' Sql_Select_Set, which reads those fields while building the query, so the fields must be filled
' before that call. The query result goes through OdbcDbIf, and its first table is bound as
' "DataSet1" to a local RDLC report rendered by ReportViewer1. Errors other than the thread abort
' raised by Response.End are shown as a browser alert through JMsgBox.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web

Imports System.Web.HttpContext
Imports Microsoft.Reporting.WebForms

Public Class JBC11印
    Inherits System.Web.UI.Page

    Private guserid As String                               'ログインユーザID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer               '都道府県
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                     '保険者
    Private gﾈﾝｹﾞﾂ As Date          '集計月
    Private gﾈﾝﾄﾞ As Date           '年度
    Private gdiv As Integer
    Private gmenu As String           'メニュー
    Private gikbn1, gikbn2, gikbn3 As Integer
    Private gskbn1, gskbn2, gskbn3 As String

    ''' <summary>
    ''' Composite key of fiscal year, month, prefecture, insurer and division, assembled in
    ''' Page_Load.
    ''' </summary>
    Private gchkkey As String
    ''' <summary>
    ''' Array bounds are 0 to 8, giving nine elements.
    ''' </summary>
    Private gupdchk(8) As String
    ''' <summary>
    ''' Used by Sql_Select_Set to turn dates into era-year labels.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty structure and is replaced by the session copy in Page_Load.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Sessionのﾁｪｯｸ
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        guserid = pm.guserid                                       'ログインユーザID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                              'ﾛｸﾞｲﾝ会社	
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                             'ﾛｸﾞｲﾝ計理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                                 'ﾛｸﾞｲﾝ計理年度
        gdiv = pm.gdiv
        gmenu = pm.gmenu                                           'ﾛｸﾞｲﾝﾒﾆｭｰ

        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' Fixed-width key from "yyyy" of the year, "yyyyMM" of the month, the prefecture padded to
        ' 2 digits, the insurer padded to 3 and gdiv padded to 2. For example, prefecture 7,
        ' insurer 45 and gdiv 3 contribute "07", "045" and "03".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical folder of the application root; the .rdlc file is expected directly inside it.
        Dim strReportpathBase As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim op As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource()
        Dim strSql As String

        ' The SQL is built outside the Try, so an exception while building it bypasses the JMsgBox
        ' handler and the Finally below.
        strSql = Sql_Select_Set()

        Try
            '明細情報取得
            op.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Returns a DataSet; only Tables(0) is handed to the report.
            ds = op.ExecuteSql3(strSql, -1)

            'ReportServerのリソースを指定
            ReportViewer1.Reset()
            'リソース、行列の種類を検索
            ReportViewer1.LocalReport.ReportPath = strReportpathBase & "JBC11印.rdlc"
            'データソースに登録
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'PDFを苅ってきて表示させる
            Dim bytes As Byte()
            ' Renders with default device info, and the output parameters (mime type, encoding,
            ' extension, streams, warnings) are discarded.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException, which is why the
            ' first Catch below exists even on success.
            Response.End()

            ds.Dispose()
            rds = Nothing
        Catch ex As System.Threading.ThreadAbortException
            '<<重要>>  
            '通常のPDFの生成であってもThreadAbortExceptionが発生したことになります。
            '上位で、ThreadAbortExceptionを処理するか、本エラーを表示させない設定
            '(thrErrered = False)にすることを推奨します。
        Catch ex As Exception
            ' Writes an alert script into the response naming the method and the exception text.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' Runs on success, on error and on the Response.End abort, so the ODBC connection is
            ' released in every case.
            op.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds one SELECT that joins JBNC11 to JBNC11A and adds lookup columns from the insurer,
    ''' prefecture, status and era tables. It is filtered to the current year, prefecture and
    ''' insurer, and sorted by DIV. Each column gets an alias with a table prefix (tb1_, tb2_, hm1_
    ''' and so on), so same-named columns such as TCD do not collide. The report fields bind to
    ''' these alias names, so renaming one here must be matched in the report definition.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim rSql As String = ""

        rSql = "select "
        rSql = rSql & " tb1.NENDO as tb1_NENDO"
        rSql = rSql & ",tb1.JB1012 as tb1_JB1012"
        rSql = rSql & ",tb1.JB1013 as tb1_JB1013"
        rSql = rSql & ",tb1.JB1016 as tb1_JB1016"
        rSql = rSql & ",tb1.JB1011 as tb1_JB1011"
        rSql = rSql & ",tb1.JB1033 as tb1_JB1033"
        rSql = rSql & ",tb1.JB1032 as tb1_JB1032"
        rSql = rSql & ",tb1.JB1036 as tb1_JB1036"
        rSql = rSql & ",tb1.JB1041 as tb1_JB1041"
        rSql = rSql & ",tb1.JB1042 as tb1_JB1042"
        rSql = rSql & ",tb1.JB1043 as tb1_JB1043"
        rSql = rSql & ",tb1.JB1046 as tb1_JB1046"
        rSql = rSql & ",tb1.JB1051 as tb1_JB1051"
        rSql = rSql & ",tb1.JB1052 as tb1_JB1052"
        rSql = rSql & ",tb1.JB1053 as tb1_JB1053"
        rSql = rSql & ",tb1.JB1056 as tb1_JB1056"
        rSql = rSql & ",tb1.JB1061 as tb1_JB1061"
        rSql = rSql & ",tb1.JB1062 as tb1_JB1062"
        rSql = rSql & ",tb1.JB1063 as tb1_JB1063"
        rSql = rSql & ",tb1.JB1066 as tb1_JB1066"
        rSql = rSql & ",tb1.JB1081 as tb1_JB1081"
        rSql = rSql & ",tb1.JB1082 as tb1_JB1082"
        rSql = rSql & ",tb1.JB1083 as tb1_JB1083"
        rSql = rSql & ",tb1.JB1086 as tb1_JB1086"
        rSql = rSql & ",tb1.JB1091 as tb1_JB1091"
        rSql = rSql & ",tb1.JB1092 as tb1_JB1092"
        rSql = rSql & ",tb1.JB1093 as tb1_JB1093"
        rSql = rSql & ",tb1.JB1096 as tb1_JB1096"
        rSql = rSql & ",tb1.HCD as tb1_HCD"
        rSql = rSql & ",tb1.JB1021 as tb1_JB1021"
        rSql = rSql & ",tb1.JB1022 as tb1_JB1022"
        rSql = rSql & ",tb1.JB1023 as tb1_JB1023"
        rSql = rSql & ",tb1.JB1026 as tb1_JB1026"
        rSql = rSql & ",tb1.JB2012 as tb1_JB2012"
        rSql = rSql & ",tb1.JB2013 as tb1_JB2013"
        rSql = rSql & ",tb1.JB2016 as tb1_JB2016"
        rSql = rSql & ",tb1.JB2011 as tb1_JB2011"
        rSql = rSql & ",tb1.JB2033 as tb1_JB2033"
        rSql = rSql & ",tb1.JB2036 as tb1_JB2036"
        rSql = rSql & ",tb1.JB2061 as tb1_JB2061"
        rSql = rSql & ",tb1.JB2062 as tb1_JB2062"
        rSql = rSql & ",tb1.JB2063 as tb1_JB2063"
        rSql = rSql & ",tb1.JB2066 as tb1_JB2066"
        rSql = rSql & ",tb1.JB2081 as tb1_JB2081"
        rSql = rSql & ",tb1.JB2082 as tb1_JB2082"
        rSql = rSql & ",tb1.JB2083 as tb1_JB2083"
        rSql = rSql & ",tb1.JB2086 as tb1_JB2086"
        rSql = rSql & ",tb1.JB2091 as tb1_JB2091"
        rSql = rSql & ",tb1.JB2092 as tb1_JB2092"
        rSql = rSql & ",tb1.JB2093 as tb1_JB2093"
        rSql = rSql & ",tb1.JB2096 as tb1_JB2096"
        rSql = rSql & ",tb1.JB2021 as tb1_JB2021"
        rSql = rSql & ",tb1.JB2022 as tb1_JB2022"
        rSql = rSql & ",tb1.JB2023 as tb1_JB2023"
        rSql = rSql & ",tb1.JB2026 as tb1_JB2026"
        rSql = rSql & ",tb1.JB3012 as tb1_JB3012"
        rSql = rSql & ",tb1.JB3013 as tb1_JB3013"
        rSql = rSql & ",tb1.JB3016 as tb1_JB3016"
        rSql = rSql & ",tb1.JB3011 as tb1_JB3011"
        rSql = rSql & ",tb1.JB3033 as tb1_JB3033"
        rSql = rSql & ",tb1.JB3032 as tb1_JB3032"
        rSql = rSql & ",tb1.JB3036 as tb1_JB3036"
        rSql = rSql & ",tb1.JB3061 as tb1_JB3061"
        rSql = rSql & ",tb1.JB3062 as tb1_JB3062"
        rSql = rSql & ",tb1.JB3063 as tb1_JB3063"
        rSql = rSql & ",tb1.JB3066 as tb1_JB3066"
        rSql = rSql & ",tb1.JB3081 as tb1_JB3081"
        rSql = rSql & ",tb1.JB3082 as tb1_JB3082"
        rSql = rSql & ",tb1.JB3083 as tb1_JB3083"
        rSql = rSql & ",tb1.JB3086 as tb1_JB3086"
        rSql = rSql & ",tb1.JB3091 as tb1_JB3091"
        rSql = rSql & ",tb1.JB3092 as tb1_JB3092"
        rSql = rSql & ",tb1.JB3093 as tb1_JB3093"
        rSql = rSql & ",tb1.JB3096 as tb1_JB3096"
        rSql = rSql & ",tb1.JB3021 as tb1_JB3021"
        rSql = rSql & ",tb1.JB3022 as tb1_JB3022"
        rSql = rSql & ",tb1.JB3023 as tb1_JB3023"
        rSql = rSql & ",tb1.JB3026 as tb1_JB3026"
        rSql = rSql & ",tb1.JB4012 as tb1_JB4012"
        rSql = rSql & ",tb1.JB4013 as tb1_JB4013"
        rSql = rSql & ",tb1.JB4016 as tb1_JB4016"
        rSql = rSql & ",tb1.JB4011 as tb1_JB4011"
        rSql = rSql & ",tb1.JB4033 as tb1_JB4033"
        rSql = rSql & ",tb1.JB4032 as tb1_JB4032"
        rSql = rSql & ",tb1.JB4036 as tb1_JB4036"
        rSql = rSql & ",tb1.JB4061 as tb1_JB4061"
        rSql = rSql & ",tb1.JB4062 as tb1_JB4062"
        rSql = rSql & ",tb1.JB4063 as tb1_JB4063"
        rSql = rSql & ",tb1.JB4066 as tb1_JB4066"
        rSql = rSql & ",tb1.JB4081 as tb1_JB4081"
        rSql = rSql & ",tb1.JB4082 as tb1_JB4082"
        rSql = rSql & ",tb1.JB4083 as tb1_JB4083"
        rSql = rSql & ",tb1.JB4086 as tb1_JB4086"
        rSql = rSql & ",tb1.JB4091 as tb1_JB4091"
        rSql = rSql & ",tb1.JB4092 as tb1_JB4092"
        rSql = rSql & ",tb1.JB4093 as tb1_JB4093"
        rSql = rSql & ",tb1.JB4096 as tb1_JB4096"
        rSql = rSql & ",tb1.JB4021 as tb1_JB4021"
        rSql = rSql & ",tb1.JB4022 as tb1_JB4022"
        rSql = rSql & ",tb1.JB4023 as tb1_JB4023"
        rSql = rSql & ",tb1.JB4026 as tb1_JB4026"
        rSql = rSql & ",tb1.JB5012 as tb1_JB5012"
        rSql = rSql & ",tb1.JB5013 as tb1_JB5013"
        rSql = rSql & ",tb1.JB5016 as tb1_JB5016"
        rSql = rSql & ",tb1.JB5011 as tb1_JB5011"
        rSql = rSql & ",tb1.JB5033 as tb1_JB5033"
        rSql = rSql & ",tb1.JB5032 as tb1_JB5032"
        rSql = rSql & ",tb1.JB5036 as tb1_JB5036"
        rSql = rSql & ",tb1.JB5061 as tb1_JB5061"
        rSql = rSql & ",tb1.JB5062 as tb1_JB5062"
        rSql = rSql & ",tb1.JB5063 as tb1_JB5063"
        rSql = rSql & ",tb1.JB5066 as tb1_JB5066"
        rSql = rSql & ",tb1.JB5081 as tb1_JB5081"
        rSql = rSql & ",tb1.JB5082 as tb1_JB5082"
        rSql = rSql & ",tb1.JB5083 as tb1_JB5083"
        rSql = rSql & ",tb1.JB5086 as tb1_JB5086"
        rSql = rSql & ",tb1.JB5091 as tb1_JB5091"
        rSql = rSql & ",tb1.JB5092 as tb1_JB5092"
        rSql = rSql & ",tb1.JB5093 as tb1_JB5093"
        rSql = rSql & ",tb1.JB5096 as tb1_JB5096"
        rSql = rSql & ",tb1.JB5021 as tb1_JB5021"
        rSql = rSql & ",tb1.JB5022 as tb1_JB5022"
        rSql = rSql & ",tb1.JB5023 as tb1_JB5023"
        rSql = rSql & ",tb1.JB5026 as tb1_JB5026"
        rSql = rSql & ",tb1.JB2032 as tb1_JB2032"
        rSql = rSql & ",tb1.TCD as tb1_TCD"
        rSql = rSql & ",tb1.DIV as tb1_DIV"

        rSql = rSql & ",tb2.JB6012 as tb2_JB6012"
        rSql = rSql & ",tb2.JB6013 as tb2_JB6013"
        rSql = rSql & ",tb2.JB6016 as tb2_JB6016"
        rSql = rSql & ",tb2.JB6011 as tb2_JB6011"
        rSql = rSql & ",tb2.JB6033 as tb2_JB6033"
        rSql = rSql & ",tb2.JB6036 as tb2_JB6036"
        rSql = rSql & ",tb2.JB6061 as tb2_JB6061"
        rSql = rSql & ",tb2.JB6062 as tb2_JB6062"
        rSql = rSql & ",tb2.JB6063 as tb2_JB6063"
        rSql = rSql & ",tb2.JB6066 as tb2_JB6066"
        rSql = rSql & ",tb2.JB6081 as tb2_JB6081"
        rSql = rSql & ",tb2.JB6082 as tb2_JB6082"
        rSql = rSql & ",tb2.JB6083 as tb2_JB6083"
        rSql = rSql & ",tb2.JB6086 as tb2_JB6086"
        rSql = rSql & ",tb2.JB6091 as tb2_JB6091"
        rSql = rSql & ",tb2.JB6092 as tb2_JB6092"
        rSql = rSql & ",tb2.JB6093 as tb2_JB6093"
        rSql = rSql & ",tb2.JB6096 as tb2_JB6096"
        rSql = rSql & ",tb2.JB6021 as tb2_JB6021"
        rSql = rSql & ",tb2.JB6022 as tb2_JB6022"
        rSql = rSql & ",tb2.JB6023 as tb2_JB6023"
        rSql = rSql & ",tb2.JB6026 as tb2_JB6026"
        rSql = rSql & ",tb2.JB6032 as tb2_JB6032"
        rSql = rSql & ",tb2.JB7012 as tb2_JB7012"
        rSql = rSql & ",tb2.JB7013 as tb2_JB7013"
        rSql = rSql & ",tb2.JB7016 as tb2_JB7016"
        rSql = rSql & ",tb2.JB7011 as tb2_JB7011"
        rSql = rSql & ",tb2.JB7033 as tb2_JB7033"
        rSql = rSql & ",tb2.JB7036 as tb2_JB7036"
        rSql = rSql & ",tb2.JB7061 as tb2_JB7061"
        rSql = rSql & ",tb2.JB7062 as tb2_JB7062"
        rSql = rSql & ",tb2.JB7063 as tb2_JB7063"
        rSql = rSql & ",tb2.JB7066 as tb2_JB7066"
        rSql = rSql & ",tb2.JB7081 as tb2_JB7081"
        rSql = rSql & ",tb2.JB7082 as tb2_JB7082"
        rSql = rSql & ",tb2.JB7083 as tb2_JB7083"
        rSql = rSql & ",tb2.JB7086 as tb2_JB7086"
        rSql = rSql & ",tb2.JB7091 as tb2_JB7091"
        rSql = rSql & ",tb2.JB7092 as tb2_JB7092"
        rSql = rSql & ",tb2.JB7093 as tb2_JB7093"
        rSql = rSql & ",tb2.JB7096 as tb2_JB7096"
        rSql = rSql & ",tb2.JB7021 as tb2_JB7021"
        rSql = rSql & ",tb2.JB7022 as tb2_JB7022"
        rSql = rSql & ",tb2.JB7023 as tb2_JB7023"
        rSql = rSql & ",tb2.JB7026 as tb2_JB7026"
        rSql = rSql & ",tb2.JB7032 as tb2_JB7032"
        rSql = rSql & ",tb2.JB1101 as tb2_JB1101"
        rSql = rSql & ",tb2.JB1102 as tb2_JB1102"
        rSql = rSql & ",tb2.JB1103 as tb2_JB1103"
        rSql = rSql & ",tb2.JB1106 as tb2_JB1106"
        rSql = rSql & ",tb2.JB1116 as tb2_JB1116"
        rSql = rSql & ",tb2.JB1113 as tb2_JB1113"
        rSql = rSql & ",tb2.JB1112 as tb2_JB1112"
        rSql = rSql & ",tb2.JB1111 as tb2_JB1111"
        rSql = rSql & ",tb2.JB1121 as tb2_JB1121"
        rSql = rSql & ",tb2.JB1122 as tb2_JB1122"
        rSql = rSql & ",tb2.JB1123 as tb2_JB1123"
        rSql = rSql & ",tb2.JB1126 as tb2_JB1126"
        rSql = rSql & ",tb2.JB1136 as tb2_JB1136"
        rSql = rSql & ",tb2.JB1133 as tb2_JB1133"
        rSql = rSql & ",tb2.JB1132 as tb2_JB1132"
        rSql = rSql & ",tb2.JB1131 as tb2_JB1131"
        ' Era-year labels for the year two before, one before, the current one and the one after,
        ' computed in .NET with spaces removed and sent as string literals. The report receives
        ' them as constant columns repeated on every row.
        rSql = rSql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        rSql = rSql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        rSql = rSql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        rSql = rSql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        rSql = rSql & ", hm1.TNM as hm1_TNM"
        rSql = rSql & ", hm1.HNM as hm1_HNM"
        rSql = rSql & ", tm1.TNM as tm1_TNM"
        ' Three-digit insurer code, preferring oldhcd when it is above zero. For example, oldhcd
        ' 12 gives "012". An oldhcd of 0 or NULL falls to the else branch and formats hcd instead.
        rSql = rSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        rSql = rSql & ", jm1.印刷F as jm1_印刷F"
        rSql = rSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time becomes text in 24-hour HH:MI:SS form.
        rSql = rSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        rSql = rSql & ", gm1.GENGO as gm1_GENGO"
        rSql = rSql & ", gm1.SDATE as gm1_SDATE"
        rSql = rSql & ", gm2.GENGO as gm2_GENGO"
        rSql = rSql & ", gm2.SDATE as gm2_SDATE"
        rSql = rSql & ", gm3.GENGO as gm3_GENGO"
        rSql = rSql & ", gm3.SDATE as gm3_SDATE"
        ' Reference month is three months before gﾈﾝｹﾞﾂ for insurer code 0, codes 1 to 299, or
        ' code 999, and two months before for any other code. With gﾈﾝｹﾞﾂ in month 6, code 150
        ' gives month 3 and code 300 gives month 4. IIf evaluates both DateAdd calls before
        ' choosing.
        Dim stkdt As Date = CDate(IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' The date is concatenated through the default Date-to-String conversion, so its text
        ' follows the current thread culture.
        rSql = rSql & ",'" & stkdt & "' as stuki"
        rSql = rSql & " from JBNC11 as tb1"

        ' Inner join, so a JBNC11 row without a matching JBNC11A row for the same year, prefecture
        ' and insurer is dropped from the report.
        rSql = rSql & " inner join JBNC11A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        rSql = rSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        rSql = rSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column reduces the status table to distinct rows. The
        ' join takes only the prefecture-level entry (HCD 000, DIV 'J') whatever the insurer being
        ' printed. Several distinct matching rows would repeat each tb1 row.
        rSql = rSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        ' Each GENGO join picks the era whose SDATE to EDATE range covers a date written as
        ' yyyyMMdd text: the year here, the month in gm2 and the reference month in gm3. If no era
        ' matches, the columns come back NULL because the joins are left joins.
        rSql = rSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        rSql = rSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        rSql = rSql & " left join GENGO as gm3 on gm3.SDATE <= '" & stkdt.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stkdt.ToString("yyyyMMdd") & "'"

        ' The year is compared using its culture-dependent string form, while prefecture and
        ' insurer are inserted as plain integers.
        rSql = rSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        ' Rows reach the report in ascending division order.
        rSql = rSql & " ORDER BY  tb1.DIV ASC"


        rSql = rSql & ";"

        Return rSql

    End Function

    ''' <summary>
    ''' Writes an inline script that alerts two lines, the caller's label and the message.
    ''' JavaScriptStringEncode escapes quotes and line breaks in both parts, so a message containing
    ''' an apostrophe still yields a valid string literal. The "\n" is a literal backslash-n, which
    ''' JavaScript reads as a newline.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strScript As String = "<script language=javascript>"
        strScript += "alert('" + HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        strScript += "</script>"

        ' Response.Write puts the script into the response ahead of the page's normal markup.
        Response.Write(strScript)


    End Sub


End Class
