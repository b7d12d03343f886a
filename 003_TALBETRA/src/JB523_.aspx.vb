' Serves a single printable report as a PDF. On every load the page reads a parameter structure
' from session state and copies its values into page fields. It then builds one SELECT statement
' from those values, runs it over ODBC, and binds the first result table to a local report
' definition. The report is rendered to PDF bytes and written straight to the response. Any other
' error is shown to the user as a browser alert, and the database connection is closed in every
' case.
Imports Microsoft.Reporting.WebForms
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Data
Imports System.Text.RegularExpressions

Public Class JB523印
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Filled from the session parameter structure at the start of each request; none of these
    ''' values survive between requests.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As DateTime
    Private gﾈﾝﾄﾞ As DateTime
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
    ''' Supplies GetWareki, which produces the year labels in the query; pm is replaced by the
    ''' session copy before any field is read.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole request in order: read session parameters, build the SQL, connect, fetch,
    ''' render, write the PDF, then disconnect.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without session parameters nothing can be queried, so the request is sent back to login
        ' with a timeout mode; Response.Redirect ends the response here.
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
        ' Concatenates zero-padded parts, e.g. fiscal year 2020, month 2020-05, prefecture 13,
        ' insurer 5, div 3 give "2020"+"202005"+"13"+"005"+"03" = "20202020051300503".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim strPath As String

        Dim Conn As OdbcDbIf
        Dim ds As New DataSet("DataSet1")

        Dim rd As ReportDataSource = New ReportDataSource()

        Dim mySql As String


        ' レポートファイルパスは Web アプリケーション ルートからの絶対パスで指定
        strPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' 接続オブジェクトの生成
        Conn = New OdbcDbIf()

        'ｾﾚｸﾄSQL文の取得
        mySql = Sql_Select_Set()

        ' Connect, query and render all sit inside one Try, so the Finally block disconnects
        ' whether rendering succeeds, fails or the response is ended.
        Try

            'ローカルデータベース接続
            Conn.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' 帳票データを取得
            ds = Conn.ExecuteSql3(mySql, -1)

            ' Clears any earlier report definition and data sources, so that only the path and
            ' source set below are used.
            ReportViewer1.Reset()

            ' ローカルレポート指定
            ReportViewer1.LocalReport.ReportPath = strPath & "JB523印.rdlc"

            ' 使用するデータソースを設定　DataSet4.add()でデータソースを追加できる
            rd.Name = "DataSet1"
            ' Only the first table of the result set is bound; the name "DataSet1" must match the
            ' dataset name inside the report definition, or the report finds no data.
            rd.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)
            'PDFファイルに変換
            Dim pdf As Byte()

            ' Renders the whole report in memory as a PDF byte array before anything is sent, so a
            ' rendering error reaches the catch before any output.
            pdf = ReportViewer1.LocalReport.Render("PDF")
            Response.ContentType = "Application/pdf"

            Response.BinaryWrite(pdf)
            ' Response.End raises ThreadAbortException, which the first Catch handles by leaving
            ' the method quietly instead of reporting it as an error.
            Response.End()

            ds.Dispose()
            rd = Nothing

        Catch ex As Threading.ThreadAbortException

            '別処理を可能とする為、例外処理にて"Return"する(.net2.0限定)
            Exit Sub
        Catch ex As Exception
            '他の例外に対する処理
            JMsgBox("Page_Load", ex.Message)

        Finally
            'データベース切断
            Conn.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SQL statement in which every filter value is inlined as literal text; the query
    ''' takes no bound parameters.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        strSQL = "select "
        ' Each column is aliased with its table prefix, so the report can tell the two joined
        ' tables' columns apart by name.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.JB1011 as tb1_JB1011"
        strSQL += ",tb1.JB1012 as tb1_JB1012"
        strSQL += ",tb1.JB1013 as tb1_JB1013"
        strSQL += ",tb1.JB1015 as tb1_JB1015"
        strSQL += ",tb1.JB1016 as tb1_JB1016"
        strSQL += ",tb1.JB1019 as tb1_JB1019"
        strSQL += ",tb1.JB1021 as tb1_JB1021"
        strSQL += ",tb1.JB1022 as tb1_JB1022"
        strSQL += ",tb1.JB1023 as tb1_JB1023"
        strSQL += ",tb1.JB1025 as tb1_JB1025"
        strSQL += ",tb1.JB1026 as tb1_JB1026"
        strSQL += ",tb1.JB1029 as tb1_JB1029"
        strSQL += ",tb1.JB1031 as tb1_JB1031"
        strSQL += ",tb1.JB1032 as tb1_JB1032"
        strSQL += ",tb1.JB1033 as tb1_JB1033"
        strSQL += ",tb1.JB1035 as tb1_JB1035"
        strSQL += ",tb1.JB1036 as tb1_JB1036"
        strSQL += ",tb1.JB1039 as tb1_JB1039"
        strSQL += ",tb1.JB1041 as tb1_JB1041"
        strSQL += ",tb1.JB1042 as tb1_JB1042"
        strSQL += ",tb1.JB1043 as tb1_JB1043"
        strSQL += ",tb1.JB1045 as tb1_JB1045"
        strSQL += ",tb1.JB1046 as tb1_JB1046"
        strSQL += ",tb1.JB1049 as tb1_JB1049"
        strSQL += ",tb1.JB1051 as tb1_JB1051"
        strSQL += ",tb1.JB1052 as tb1_JB1052"
        strSQL += ",tb1.JB1053 as tb1_JB1053"
        strSQL += ",tb1.JB1055 as tb1_JB1055"
        strSQL += ",tb1.JB1056 as tb1_JB1056"
        strSQL += ",tb1.JB1059 as tb1_JB1059"
        strSQL += ",tb1.JB1061 as tb1_JB1061"
        strSQL += ",tb1.JB1062 as tb1_JB1062"
        strSQL += ",tb1.JB1063 as tb1_JB1063"
        strSQL += ",tb1.JB1065 as tb1_JB1065"
        strSQL += ",tb1.JB1066 as tb1_JB1066"
        strSQL += ",tb1.JB1069 as tb1_JB1069"
        strSQL += ",tb1.JB1071 as tb1_JB1071"
        strSQL += ",tb1.JB1072 as tb1_JB1072"
        strSQL += ",tb1.JB1073 as tb1_JB1073"
        strSQL += ",tb1.JB1075 as tb1_JB1075"
        strSQL += ",tb1.JB1076 as tb1_JB1076"
        strSQL += ",tb1.JB1079 as tb1_JB1079"
        strSQL += ",tb1.JB1081 as tb1_JB1081"
        strSQL += ",tb1.JB1082 as tb1_JB1082"
        strSQL += ",tb1.JB1083 as tb1_JB1083"
        strSQL += ",tb1.JB1085 as tb1_JB1085"
        strSQL += ",tb1.JB1086 as tb1_JB1086"
        strSQL += ",tb1.JB1089 as tb1_JB1089"
        strSQL += ",tb1.JB1091 as tb1_JB1091"
        strSQL += ",tb1.JB1092 as tb1_JB1092"
        strSQL += ",tb1.JB1093 as tb1_JB1093"
        strSQL += ",tb1.JB1095 as tb1_JB1095"
        strSQL += ",tb1.JB1096 as tb1_JB1096"
        strSQL += ",tb1.JB1099 as tb1_JB1099"
        strSQL += ",tb1.JB1101 as tb1_JB1101"
        strSQL += ",tb1.JB1102 as tb1_JB1102"
        strSQL += ",tb1.JB1103 as tb1_JB1103"
        strSQL += ",tb1.JB1105 as tb1_JB1105"
        strSQL += ",tb1.JB1106 as tb1_JB1106"
        strSQL += ",tb1.JB1109 as tb1_JB1109"
        strSQL += ",tb2.JB1111 as tb2_JB1111"
        strSQL += ",tb2.JB1112 as tb2_JB1112"
        strSQL += ",tb2.JB1113 as tb2_JB1113"
        strSQL += ",tb2.JB1115 as tb2_JB1115"
        strSQL += ",tb2.JB1116 as tb2_JB1116"
        strSQL += ",tb2.JB1119 as tb2_JB1119"
        strSQL += ",tb2.JB1121 as tb2_JB1121"
        strSQL += ",tb2.JB1122 as tb2_JB1122"
        strSQL += ",tb2.JB1123 as tb2_JB1123"
        strSQL += ",tb2.JB1125 as tb2_JB1125"
        strSQL += ",tb2.JB1126 as tb2_JB1126"
        strSQL += ",tb2.JB1129 as tb2_JB1129"
        strSQL += ",tb2.JB1131 as tb2_JB1131"
        strSQL += ",tb2.JB1132 as tb2_JB1132"
        strSQL += ",tb2.JB1133 as tb2_JB1133"
        strSQL += ",tb2.JB1135 as tb2_JB1135"
        strSQL += ",tb2.JB1136 as tb2_JB1136"
        strSQL += ",tb2.JB1139 as tb2_JB1139"
        strSQL += ",tb2.JB1141 as tb2_JB1141"
        strSQL += ",tb2.JB1142 as tb2_JB1142"
        strSQL += ",tb2.JB1143 as tb2_JB1143"
        strSQL += ",tb2.JB1145 as tb2_JB1145"
        strSQL += ",tb2.JB1146 as tb2_JB1146"
        strSQL += ",tb2.JB1149 as tb2_JB1149"
        strSQL += ",tb2.JB1151 as tb2_JB1151"
        strSQL += ",tb2.JB1152 as tb2_JB1152"
        strSQL += ",tb2.JB1153 as tb2_JB1153"
        strSQL += ",tb2.JB1155 as tb2_JB1155"
        strSQL += ",tb2.JB1156 as tb2_JB1156"
        strSQL += ",tb2.JB1159 as tb2_JB1159"
        strSQL += ",tb2.JB1161 as tb2_JB1161"
        strSQL += ",tb2.JB1162 as tb2_JB1162"
        strSQL += ",tb2.JB1163 as tb2_JB1163"
        strSQL += ",tb2.JB1165 as tb2_JB1165"
        strSQL += ",tb2.JB1166 as tb2_JB1166"
        strSQL += ",tb2.JB1169 as tb2_JB1169"
        strSQL += ",tb2.JB1171 as tb2_JB1171"
        strSQL += ",tb2.JB1172 as tb2_JB1172"
        strSQL += ",tb2.JB1173 as tb2_JB1173"
        strSQL += ",tb2.JB1175 as tb2_JB1175"
        strSQL += ",tb2.JB1176 as tb2_JB1176"
        strSQL += ",tb2.JB1179 as tb2_JB1179"
        strSQL += ",tb2.JB1281 as tb2_JB1281"
        strSQL += ",tb2.JB1282 as tb2_JB1282"
        strSQL += ",tb2.JB1283 as tb2_JB1283"
        strSQL += ",tb2.JB1285 as tb2_JB1285"
        strSQL += ",tb2.JB1286 as tb2_JB1286"
        strSQL += ",tb2.JB1289 as tb2_JB1289"

        ' Era-year labels for two years before, one year before, the given year and one year after
        ' are computed in .NET, stripped of spaces, and returned as constant columns.
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"

        strSQL += ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when it is positive, otherwise the current one, always as
        ' three digits; e.g. oldhcd 0 and hcd 7 give '007'.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Three lookups into GENGO find the era row covering the fiscal year date, the month date
        ' and the computed stuki date.
        strSQL += ", gm1.GENGO as gm1_GENGO"    '年度
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"    '月
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"    '審査月
        strSQL += ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the three-month shift applies to insurer numbers 1 to 299,
        ' 0 or 999, and any other number gets two months; e.g. month 2020-05-01 with insurer 150
        ' gives 2020-02-01, and with insurer 300 gives 2020-03-01.
        Dim stuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is inlined with the default DateTime string format, which follows the server's
        ' current culture.
        strSQL += ",'" & stuki & "' as stuki"

        strSQL += " from JB05001 as tb1"
        ' The inner join keeps only rows that exist in both tables with the same NENDO, TCD and
        ' DIV.
        strSQL += " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & _
                                            " hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping by every selected column collapses identical status rows; the left join matches
        ' only HCD 000 with DIV 'J', and yields nulls when no such row exists.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 " & _
                            "from 状況県F " & _
                            "group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO " & _
                            "and jm1.TCD=tb1.TCD " & _
                            "and jm1.HCD=000 " & _
                            "and jm1.DIV='J'"

        ' The date bounds are compared as yyyyMMdd strings, which sort the same way as the dates
        ' themselves because the width is fixed.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Rows are limited to the session's fiscal year and prefecture, with DIV fixed at 3.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL += " and  tb1.DIV = 3" '点検内容

        strSQL += ";"
        Return strSQL

    End Function

#Region "MSGBOX"
    '*********************************************************************************
    '　処 理 名：MSGBOXを表示
    '　機能説明：MSGBOXを表示
    '　備    考：
    '
    '*********************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Writes an inline script that raises a browser alert with the two messages on separate
        ' lines.
        Dim strScript As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters, so message text cannot end
        ' the JavaScript string early; the VB literal "\n" becomes a line break in the alert.
        strScript += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript += "<" & "/script>"

        Response.Write(strScript)
    End Sub
#End Region

End Class
