' Builds one SELECT over two joined result tables plus lookup masters for the fiscal year and
' prefecture taken from the session, runs it over ODBC, and feeds the first result table to a
' local RDLC report that is streamed back as PDF. Page_Load copies the session parameters into the
' page fields, and Sql_Select_Set reads those fields, so the copying must happen before the query
' is built. Errors other than the thread abort raised by ending the response are shown to the user
' through JMsgBox as a script alert.
Imports Microsoft.Reporting.WebForms
Imports System.Data
Imports System.Data.Odbc
Public Class JB524印
    Inherits System.Web.UI.Page

    '共通クラス
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Filled from Session("Param") on each load; every g field below is a per-request copy of one
    ''' of its members.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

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
    ''' Key made of the year, year-month, prefecture, insurer and division, each padded to fixed
    ''' width. Example: year 2020, month 2021-05, prefecture 13, insurer 5, division 4 gives "2020"
    ''' &amp; "202105" &amp; "13" &amp; "005" &amp; "04" = "20202021051300504".
    ''' </summary>
    Dim gchkkey As String '状況F用key年月保険者数分
    Dim gupdchk(8) As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim rptPath As String
        Dim odb As OdbcDbIf
        Dim ds1 As DataSet
        Dim rds As Microsoft.Reporting.WebForms.ReportDataSource
        Dim strPrivate As String

        ' Response.Redirect with only a URL ends the response by throwing ThreadAbortException, so
        ' the lines below do not run for a timed-out session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout") '客用画面を表示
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical path of the application root; the RDLC file is expected directly inside it.
        rptPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        odb = New OdbcDbIf
        ' The name "DataSet1" here matters only until the query's result replaces ds1.
        ds1 = New DataSet("DataSet1")
        rds = New Microsoft.Reporting.WebForms.ReportDataSource

        ' The SQL is built before connecting, so a failure while building it happens outside the
        ' Try and outside the Finally that disconnects.
        strPrivate = Sql_Select_Set()

        Try
            'DB接続 
            odb.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Only the first table of the returned set is handed to the report below.
            ds1 = odb.ExecuteSql3(strPrivate, -1)

            ' Reset clears the previous report definition and data sources so that the path and
            ' data source set below take effect, including for subreports.
            ReportViewer1.Reset() ' アクティベートサブレポート対応

            '印刷元rdlcファイルを指定
            ReportViewer1.LocalReport.ReportPath = rptPath & "JB524印.rdlc"

            'ReportViewer のプロパティを設定 
            '印刷用データセット名（rdlcファイル内のデータセット名と同じ）
            rds.Name = "DataSet1"

            '上記データセットに戻る
            rds.Value = ds1.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rds)

            Dim bytes As Byte()
            ' Renders the whole report to PDF bytes with default device info; the other out values
            ' are not used.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the page by throwing ThreadAbortException, which the empty catch
            ' below ignores so it is not shown as an error, while Finally still disconnects.
            Response.End()
            ds1.Dispose()
            rds = Nothing
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, including a missing RDLC or a bad query, is reported as an alert
            ' instead of a PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            odb.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the report query as a single string; every column is aliased with a tb1_, tb2_, hm1_,
    ''' tm1_, jm1_ or gm prefix so that report fields can name a source table without clashes.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim rtn As String = ""

        Dim 押印y1 As Date
        'sql文(Select)の設定
        rtn = "select "
        rtn = rtn & " tb1.NENDO as tb1_NENDO"
        rtn = rtn & ",tb1.TCD as tb1_TCD"

        rtn = rtn & ",tb1.JB1011 as tb1_JB1011"
        rtn = rtn & ",tb1.JB1012 as tb1_JB1012"
        rtn = rtn & ",tb1.JB1013 as tb1_JB1013"
        rtn = rtn & ",tb1.JB1015 as tb1_JB1015"
        rtn = rtn & ",tb1.JB1016 as tb1_JB1016"

        rtn = rtn & ",tb1.JB1017 as tb1_JB1017"
        rtn = rtn & ",tb1.JB1019 as tb1_JB1019"
        rtn = rtn & ",tb1.JB1021 as tb1_JB1021"
        rtn = rtn & ",tb1.JB1022 as tb1_JB1022"
        rtn = rtn & ",tb1.JB1023 as tb1_JB1023"

        rtn = rtn & ",tb1.JB1025 as tb1_JB1025"
        rtn = rtn & ",tb1.JB1026 as tb1_JB1026"
        rtn = rtn & ",tb1.JB1027 as tb1_JB1027"
        rtn = rtn & ",tb1.JB1029 as tb1_JB1029"
        rtn = rtn & ",tb1.JB1031 as tb1_JB1031"

        rtn = rtn & ",tb1.JB1032 as tb1_JB1032"
        rtn = rtn & ",tb1.JB1033 as tb1_JB1033"
        rtn = rtn & ",tb1.JB1035 as tb1_JB1035"
        rtn = rtn & ",tb1.JB1036 as tb1_JB1036"
        rtn = rtn & ",tb1.JB1037 as tb1_JB1037"

        rtn = rtn & ",tb1.JB1039 as tb1_JB1039"
        rtn = rtn & ",tb1.JB1041 as tb1_JB1041"
        rtn = rtn & ",tb1.JB1042 as tb1_JB1042"
        rtn = rtn & ",tb1.JB1043 as tb1_JB1043"
        rtn = rtn & ",tb1.JB1045 as tb1_JB1045"

        rtn = rtn & ",tb1.JB1046 as tb1_JB1046"
        rtn = rtn & ",tb1.JB1047 as tb1_JB1047"
        rtn = rtn & ",tb1.JB1049 as tb1_JB1049"
        rtn = rtn & ",tb1.JB1051 as tb1_JB1051"
        rtn = rtn & ",tb1.JB1052 as tb1_JB1052"

        rtn = rtn & ",tb1.JB1053 as tb1_JB1053"
        rtn = rtn & ",tb1.JB1055 as tb1_JB1055"
        rtn = rtn & ",tb1.JB1056 as tb1_JB1056"
        rtn = rtn & ",tb1.JB1057 as tb1_JB1057"
        rtn = rtn & ",tb1.JB1059 as tb1_JB1059"

        rtn = rtn & ",tb1.JB1061 as tb1_JB1061"
        rtn = rtn & ",tb1.JB1062 as tb1_JB1062"
        rtn = rtn & ",tb1.JB1063 as tb1_JB1063"
        rtn = rtn & ",tb1.JB1065 as tb1_JB1065"
        rtn = rtn & ",tb1.JB1066 as tb1_JB1066"

        rtn = rtn & ",tb1.JB1067 as tb1_JB1067"
        rtn = rtn & ",tb1.JB1069 as tb1_JB1069"
        rtn = rtn & ",tb1.JB1071 as tb1_JB1071"
        rtn = rtn & ",tb1.JB1072 as tb1_JB1072"
        rtn = rtn & ",tb1.JB1073 as tb1_JB1073"

        rtn = rtn & ",tb1.JB1075 as tb1_JB1075"
        rtn = rtn & ",tb1.JB1076 as tb1_JB1076"
        rtn = rtn & ",tb1.JB1077 as tb1_JB1077"
        rtn = rtn & ",tb1.JB1079 as tb1_JB1079"
        rtn = rtn & ",tb1.JB1081 as tb1_JB1081"

        rtn = rtn & ",tb1.JB1082 as tb1_JB1082"
        rtn = rtn & ",tb1.JB1083 as tb1_JB1083"
        rtn = rtn & ",tb1.JB1085 as tb1_JB1085"
        rtn = rtn & ",tb1.JB1086 as tb1_JB1086"
        rtn = rtn & ",tb1.JB1087 as tb1_JB1087"

        rtn = rtn & ",tb1.JB1089 as tb1_JB1089"
        rtn = rtn & ",tb1.JB1091 as tb1_JB1091"
        rtn = rtn & ",tb1.JB1092 as tb1_JB1092"
        rtn = rtn & ",tb1.JB1093 as tb1_JB1093"
        rtn = rtn & ",tb1.JB1095 as tb1_JB1095"

        rtn = rtn & ",tb1.JB1096 as tb1_JB1096"
        rtn = rtn & ",tb1.JB1097 as tb1_JB1097"
        rtn = rtn & ",tb1.JB1099 as tb1_JB1099"
        rtn = rtn & ",tb1.JB1101 as tb1_JB1101"
        rtn = rtn & ",tb1.JB1102 as tb1_JB1102"

        rtn = rtn & ",tb1.JB1103 as tb1_JB1103"
        rtn = rtn & ",tb1.JB1105 as tb1_JB1105"
        rtn = rtn & ",tb1.JB1106 as tb1_JB1106"
        rtn = rtn & ",tb1.JB1107 as tb1_JB1107"
        rtn = rtn & ",tb1.JB1109 as tb1_JB1109"


        ' These tb1 columns come after the rest of the tb1 group, so the result column order does
        ' not follow their numbering; the report reaches them by alias.
        rtn = rtn & ",tb1.JB1018 as tb1_JB1018"
        rtn = rtn & ",tb1.JB1028 as tb1_JB1028"
        rtn = rtn & ",tb1.JB1038 as tb1_JB1038"
        rtn = rtn & ",tb1.JB1048 as tb1_JB1048"
        rtn = rtn & ",tb1.JB1058 as tb1_JB1058"
        rtn = rtn & ",tb1.JB1068 as tb1_JB1068"
        rtn = rtn & ",tb1.JB1078 as tb1_JB1078"
        rtn = rtn & ",tb1.JB1088 as tb1_JB1088"
        rtn = rtn & ",tb1.JB1098 as tb1_JB1098"
        rtn = rtn & ",tb1.JB1108 as tb1_JB1108"

        ' JB05001 2
        rtn = rtn & ",tb2.JB1111 as tb2_JB1111"
        rtn = rtn & ",tb2.JB1112 as tb2_JB1112"
        rtn = rtn & ",tb2.JB1113 as tb2_JB1113"
        rtn = rtn & ",tb2.JB1115 as tb2_JB1115"
        rtn = rtn & ",tb2.JB1116 as tb2_JB1116"

        rtn = rtn & ",tb2.JB1117 as tb2_JB1117"
        rtn = rtn & ",tb2.JB1118 as tb2_JB1118"
        rtn = rtn & ",tb2.JB1119 as tb2_JB1119"
        rtn = rtn & ",tb2.JB1121 as tb2_JB1121"
        rtn = rtn & ",tb2.JB1122 as tb2_JB1122"

        rtn = rtn & ",tb2.JB1123 as tb2_JB1123"
        rtn = rtn & ",tb2.JB1125 as tb2_JB1125"
        rtn = rtn & ",tb2.JB1126 as tb2_JB1126"
        rtn = rtn & ",tb2.JB1127 as tb2_JB1127"
        rtn = rtn & ",tb2.JB1128 as tb2_JB1128"

        rtn = rtn & ",tb2.JB1129 as tb2_JB1129"
        rtn = rtn & ",tb2.JB1131 as tb2_JB1131"
        rtn = rtn & ",tb2.JB1132 as tb2_JB1132"
        rtn = rtn & ",tb2.JB1133 as tb2_JB1133"
        rtn = rtn & ",tb2.JB1135 as tb2_JB1135"

        rtn = rtn & ",tb2.JB1136 as tb2_JB1136"
        rtn = rtn & ",tb2.JB1137 as tb2_JB1137"
        rtn = rtn & ",tb2.JB1138 as tb2_JB1138"
        rtn = rtn & ",tb2.JB1139 as tb2_JB1139"
        rtn = rtn & ",tb2.JB1141 as tb2_JB1141"

        rtn = rtn & ",tb2.JB1142 as tb2_JB1142"
        rtn = rtn & ",tb2.JB1143 as tb2_JB1143"
        rtn = rtn & ",tb2.JB1145 as tb2_JB1145"
        rtn = rtn & ",tb2.JB1146 as tb2_JB1146"
        rtn = rtn & ",tb2.JB1147 as tb2_JB1147"

        rtn = rtn & ",tb2.JB1148 as tb2_JB1148"
        rtn = rtn & ",tb2.JB1149 as tb2_JB1149"
        rtn = rtn & ",tb2.JB1151 as tb2_JB1151"
        rtn = rtn & ",tb2.JB1152 as tb2_JB1152"
        rtn = rtn & ",tb2.JB1153 as tb2_JB1153"

        rtn = rtn & ",tb2.JB1155 as tb2_JB1155"
        rtn = rtn & ",tb2.JB1156 as tb2_JB1156"
        rtn = rtn & ",tb2.JB1157 as tb2_JB1157"
        rtn = rtn & ",tb2.JB1158 as tb2_JB1158"
        rtn = rtn & ",tb2.JB1159 as tb2_JB1159"

        rtn = rtn & ",tb2.JB1161 as tb2_JB1161"
        rtn = rtn & ",tb2.JB1162 as tb2_JB1162"
        rtn = rtn & ",tb2.JB1163 as tb2_JB1163"
        rtn = rtn & ",tb2.JB1165 as tb2_JB1165"
        rtn = rtn & ",tb2.JB1166 as tb2_JB1166"

        rtn = rtn & ",tb2.JB1167 as tb2_JB1167"
        rtn = rtn & ",tb2.JB1168 as tb2_JB1168"
        rtn = rtn & ",tb2.JB1169 as tb2_JB1169"
        rtn = rtn & ",tb2.JB1171 as tb2_JB1171"
        rtn = rtn & ",tb2.JB1172 as tb2_JB1172"
        rtn = rtn & ",tb2.JB1173 as tb2_JB1173"
        rtn = rtn & ",tb2.JB1175 as tb2_JB1175"
        rtn = rtn & ",tb2.JB1176 as tb2_JB1176"
        rtn = rtn & ",tb2.JB1177 as tb2_JB1177"
        rtn = rtn & ",tb2.JB1178 as tb2_JB1178"
        rtn = rtn & ",tb2.JB1179 as tb2_JB1179"

        rtn = rtn & ",tb2.JB1281 as tb2_JB1281"
        rtn = rtn & ",tb2.JB1282 as tb2_JB1282"
        rtn = rtn & ",tb2.JB1283 as tb2_JB1283"
        rtn = rtn & ",tb2.JB1285 as tb2_JB1285"
        rtn = rtn & ",tb2.JB1286 as tb2_JB1286"
        rtn = rtn & ",tb2.JB1287 as tb2_JB1287"
        rtn = rtn & ",tb2.JB1288 as tb2_JB1288"
        rtn = rtn & ",tb2.JB1289 as tb2_JB1289"

        '2年前年度まで
        rtn = rtn & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        '1年前年度まで
        rtn = rtn & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        '今年度まで
        rtn = rtn & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        '1年後年度まで
        rtn = rtn & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        ' Insurer and prefecture names come from left joins, so they are NULL when no master row
        ' matches.
        rtn = rtn & ", hm1.TNM as hm1_TNM"
        rtn = rtn & ", hm1.HNM as hm1_HNM"
        rtn = rtn & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is positive, otherwise the current one, padded to
        ' three digits: oldhcd 7 gives "007", oldhcd 0 with hcd 42 gives "042".
        rtn = rtn & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        rtn = rtn & ", jm1.印刷F as jm1_印刷F"
        rtn = rtn & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is formatted as HH24:MI:SS text, so the report receives a string rather
        ' than a time value.
        rtn = rtn & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' 現在年月の和暦を出力
        rtn = rtn & ", gm1.GENGO as gm1_GENGO"
        rtn = rtn & ", gm1.SDATE as gm1_SDATE"

        ' 現在システム年月の和暦を出力
        rtn = rtn & ", gm2.GENGO as gm2_GENGO"
        rtn = rtn & ", gm2.SDATE as gm2_SDATE"

        ' 現在システム年月－２か月の月,年の和暦を出力
        rtn = rtn & ", gm3.GENGO as gm3_GENGO"
        rtn = rtn & ", gm3.SDATE as gm3_SDATE"
        '押印年月をセット2021/02/19追加
        押印y1 = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is written with VB's default Date-to-String conversion, so the text in stuki
        ' follows the server culture's format.
        rtn = rtn & ",'" & 押印y1 & "' as stuki"

        'sql文(from)の設定
        rtn = rtn & " from JB05001 as tb1"
        ' Inner join, so a tb1 row with no tb2 row of the same year, prefecture and division is
        ' dropped from the report.
        rtn = rtn & " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"

        rtn = rtn & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        rtn = rtn & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GROUP BY collapses identical rows of the status table; distinct combinations of
        ' flag, date and time for the same year and prefecture each still join, giving one output
        ' row apiece.
        rtn = rtn & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        ' Picks the era row whose start and end bracket the fiscal year's date, compared as
        ' yyyyMMdd strings; gm2 and gm3 do the same for the month and the stamp date computed
        ' above.
        rtn = rtn & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        rtn = rtn & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        rtn = rtn & " left join GENGO as gm3 on gm3.SDATE <= '" & 押印y1.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & 押印y1.ToString("yyyyMMdd") & "'"

        'sql文(Where)の設定
        rtn = rtn & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.DIV = 4"

        rtn = rtn & ";"

        Return rtn

    End Function

    ''' <summary>
    ''' Writes an inline script that raises a browser alert with the caller name and message on two
    ''' lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String

        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and backslashes so that the message cannot end the
        ' single-quoted literal early, and the literal \n becomes a line break in the alert.
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"
        Response.Write(msg)

    End Sub
End Class
