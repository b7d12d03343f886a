' Produces a PDF report from a single database query and sends it as the whole HTTP response. On
' load, the page copies the session's parameter structure into page fields, and Sql_Select_Set
' reads those fields to build one SELECT statement. The statement joins two data tables with
' master, status and era tables. The page runs the query through the ODBC wrapper and binds the
' first result table to a local RDLC report, then writes the rendered PDF bytes. Response.End
' finishes the request by raising ThreadAbortException, which is deliberately swallowed. Other
' errors go to JMsgBox as a browser alert, and the connection is closed in Finally on every path.
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Data.SqlClient

Public Class JB521印
    Inherits System.Web.UI.Page

    ' ユーザーID
    Dim guserid As String

    ''' <summary>
    ''' These fields are filled only in Page_Load from the session structure, so Sql_Select_Set must
    ''' not run before that copy.
    ''' </summary>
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
    ''' Supplies GetWareki, which turns a date into the era-year labels placed into the query as
    ''' literal columns.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The one-argument Response.Redirect ends the request, so the code below does not run with
        ' an unset pm when the session has expired.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' ユーザー情報
        guserid = pm.guserid

        ' 共通情報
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
        ' Each part is zero-padded to a fixed width, so the fields line up by position. For
        ' example, prefecture 5 becomes "05", insurer 12 becomes "012" and div 1 becomes "01". A
        ' value wider than its pad, such as insurer 1234, keeps all four digits and shifts every
        ' later field.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Maps the application root to its physical folder, which must end in a separator because
        ' the report file name is appended directly to it.
        Dim reportPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim dbAccess As New OdbcDbIf
        Dim todo As New DataSet("DataSet1")
        Dim reportDataSource As New ReportDataSource


        Dim sql As String
        sql = Sql_Select_Set()

        'sqlをDSに取り込む
        Try
            ' The connection is opened inside the Try so that the Finally below disconnects even
            ' when Connect or the query throws.
            dbAccess.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            ' The wrapper returns a DataSet, and only its first table is handed to the report.
            todo = dbAccess.ExecuteSql3(sql, -1)
            '"DataSet1"はﾚﾎﾟｰﾄで作成したものに合わせる
            'SQLの値をReportのDataSourceにｾｯﾄ
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = reportPath & "JB521印.rdlc"
            reportDataSource.Name = "DataSet1"
            reportDataSource.Value = todo.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(reportDataSource)

            'ReportのPDFの作成を行う
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF")

            ' The content type is set before the bytes are written, so the browser treats the
            ' response body as a PDF.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            ' This flushes the PDF and stops the request by raising ThreadAbortException, which
            ' the first Catch absorbs so it is not reported as an error.
            Response.End()
            todo.Dispose()
            reportDataSource = Nothing
        Catch ex As System.Threading.ThreadAbortException
            'Response.End()で例外発生するので、ここでExceptionを通す。
        Catch ex As Exception
            ' Any failure in connecting, querying or rendering is shown to the user as an alert
            ' script written into the response.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs after both the normal end and any caught exception, so the database connection
            ' is released in every case.
            dbAccess.Disconnect()
        End Try


    End Sub

    '------------------------------------------------
    ' select文生成
    '------------------------------------------------
    Private Function Sql_Select_Set() As String
        Dim sql As String
        sql = ""

        ' The SQL is built by plain string concatenation. Each column is aliased with its table
        ' alias as a prefix (tb1_, tb2_, hm1_ and so on), and these are the field names the RDLC
        ' report binds to.
        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.JB1011 as tb1_JB1011"
        sql += ",tb1.JB1012 as tb1_JB1012"
        sql += ",tb1.JB1013 as tb1_JB1013"
        sql += ",tb1.JB1015 as tb1_JB1015"
        sql += ",tb1.JB1016 as tb1_JB1016"
        sql += ",tb1.JB1017 as tb1_JB1017"
        sql += ",tb1.JB1019 as tb1_JB1019"
        sql += ",tb1.JB1021 as tb1_JB1021"
        sql += ",tb1.JB1022 as tb1_JB1022"
        sql += ",tb1.JB1023 as tb1_JB1023"
        sql += ",tb1.JB1025 as tb1_JB1025"
        sql += ",tb1.JB1026 as tb1_JB1026"
        sql += ",tb1.JB1027 as tb1_JB1027"
        sql += ",tb1.JB1029 as tb1_JB1029"
        sql += ",tb1.JB1031 as tb1_JB1031"
        sql += ",tb1.JB1032 as tb1_JB1032"
        sql += ",tb1.JB1033 as tb1_JB1033"
        sql += ",tb1.JB1035 as tb1_JB1035"
        sql += ",tb1.JB1036 as tb1_JB1036"
        sql += ",tb1.JB1037 as tb1_JB1037"
        sql += ",tb1.JB1039 as tb1_JB1039"
        sql += ",tb1.JB1041 as tb1_JB1041"
        sql += ",tb1.JB1042 as tb1_JB1042"
        sql += ",tb1.JB1043 as tb1_JB1043"
        sql += ",tb1.JB1045 as tb1_JB1045"
        sql += ",tb1.JB1046 as tb1_JB1046"
        sql += ",tb1.JB1047 as tb1_JB1047"
        sql += ",tb1.JB1049 as tb1_JB1049"
        sql += ",tb1.JB1051 as tb1_JB1051"
        sql += ",tb1.JB1052 as tb1_JB1052"
        sql += ",tb1.JB1053 as tb1_JB1053"
        sql += ",tb1.JB1055 as tb1_JB1055"
        sql += ",tb1.JB1056 as tb1_JB1056"
        sql += ",tb1.JB1057 as tb1_JB1057"
        sql += ",tb1.JB1059 as tb1_JB1059"
        sql += ",tb1.JB1061 as tb1_JB1061"
        sql += ",tb1.JB1062 as tb1_JB1062"
        sql += ",tb1.JB1063 as tb1_JB1063"
        sql += ",tb1.JB1065 as tb1_JB1065"
        sql += ",tb1.JB1066 as tb1_JB1066"
        sql += ",tb1.JB1067 as tb1_JB1067"
        sql += ",tb1.JB1069 as tb1_JB1069"
        sql += ",tb1.JB1071 as tb1_JB1071"
        sql += ",tb1.JB1072 as tb1_JB1072"
        sql += ",tb1.JB1073 as tb1_JB1073"
        sql += ",tb1.JB1075 as tb1_JB1075"
        sql += ",tb1.JB1076 as tb1_JB1076"
        sql += ",tb1.JB1077 as tb1_JB1077"
        sql += ",tb1.JB1079 as tb1_JB1079"
        sql += ",tb1.JB1081 as tb1_JB1081"
        sql += ",tb1.JB1082 as tb1_JB1082"
        sql += ",tb1.JB1083 as tb1_JB1083"
        sql += ",tb1.JB1085 as tb1_JB1085"
        sql += ",tb1.JB1086 as tb1_JB1086"
        sql += ",tb1.JB1087 as tb1_JB1087"
        sql += ",tb1.JB1089 as tb1_JB1089"
        sql += ",tb1.JB1091 as tb1_JB1091"
        sql += ",tb1.JB1092 as tb1_JB1092"
        sql += ",tb1.JB1093 as tb1_JB1093"
        sql += ",tb1.JB1095 as tb1_JB1095"
        sql += ",tb1.JB1096 as tb1_JB1096"
        sql += ",tb1.JB1097 as tb1_JB1097"
        sql += ",tb1.JB1099 as tb1_JB1099"
        sql += ",tb1.JB1101 as tb1_JB1101"
        sql += ",tb1.JB1102 as tb1_JB1102"
        sql += ",tb1.JB1103 as tb1_JB1103"
        sql += ",tb1.JB1105 as tb1_JB1105"
        sql += ",tb1.JB1106 as tb1_JB1106"
        sql += ",tb1.JB1107 as tb1_JB1107"
        sql += ",tb1.JB1109 as tb1_JB1109"
        sql += ",tb1.JB1018 as tb1_JB1018"
        sql += ",tb1.JB1028 as tb1_JB1028"
        sql += ",tb1.JB1038 as tb1_JB1038"
        sql += ",tb1.JB1048 as tb1_JB1048"
        sql += ",tb1.JB1058 as tb1_JB1058"
        sql += ",tb1.JB1068 as tb1_JB1068"
        sql += ",tb1.JB1078 as tb1_JB1078"
        sql += ",tb1.JB1088 as tb1_JB1088"
        sql += ",tb1.JB1098 as tb1_JB1098"
        sql += ",tb1.JB1108 as tb1_JB1108"
        sql += ",tb2.JB1111 as tb2_JB1111"
        sql += ",tb2.JB1112 as tb2_JB1112"
        sql += ",tb2.JB1113 as tb2_JB1113"
        sql += ",tb2.JB1115 as tb2_JB1115"
        sql += ",tb2.JB1116 as tb2_JB1116"
        sql += ",tb2.JB1117 as tb2_JB1117"
        sql += ",tb2.JB1118 as tb2_JB1118"
        sql += ",tb2.JB1119 as tb2_JB1119"
        sql += ",tb2.JB1121 as tb2_JB1121"
        sql += ",tb2.JB1122 as tb2_JB1122"
        sql += ",tb2.JB1123 as tb2_JB1123"
        sql += ",tb2.JB1125 as tb2_JB1125"
        sql += ",tb2.JB1126 as tb2_JB1126"
        sql += ",tb2.JB1127 as tb2_JB1127"
        sql += ",tb2.JB1128 as tb2_JB1128"
        sql += ",tb2.JB1129 as tb2_JB1129"
        sql += ",tb2.JB1131 as tb2_JB1131"
        sql += ",tb2.JB1132 as tb2_JB1132"
        sql += ",tb2.JB1133 as tb2_JB1133"
        sql += ",tb2.JB1135 as tb2_JB1135"
        sql += ",tb2.JB1136 as tb2_JB1136"
        sql += ",tb2.JB1137 as tb2_JB1137"
        sql += ",tb2.JB1138 as tb2_JB1138"
        sql += ",tb2.JB1139 as tb2_JB1139"
        sql += ",tb2.JB1141 as tb2_JB1141"
        sql += ",tb2.JB1142 as tb2_JB1142"
        sql += ",tb2.JB1143 as tb2_JB1143"
        sql += ",tb2.JB1145 as tb2_JB1145"
        sql += ",tb2.JB1146 as tb2_JB1146"
        sql += ",tb2.JB1147 as tb2_JB1147"
        sql += ",tb2.JB1148 as tb2_JB1148"
        sql += ",tb2.JB1149 as tb2_JB1149"
        sql += ",tb2.JB1151 as tb2_JB1151"
        sql += ",tb2.JB1152 as tb2_JB1152"
        sql += ",tb2.JB1153 as tb2_JB1153"
        sql += ",tb2.JB1155 as tb2_JB1155"
        sql += ",tb2.JB1156 as tb2_JB1156"
        sql += ",tb2.JB1157 as tb2_JB1157"
        sql += ",tb2.JB1158 as tb2_JB1158"
        sql += ",tb2.JB1159 as tb2_JB1159"
        sql += ",tb2.JB1161 as tb2_JB1161"
        sql += ",tb2.JB1162 as tb2_JB1162"
        sql += ",tb2.JB1163 as tb2_JB1163"
        sql += ",tb2.JB1165 as tb2_JB1165"
        sql += ",tb2.JB1166 as tb2_JB1166"
        sql += ",tb2.JB1167 as tb2_JB1167"
        sql += ",tb2.JB1168 as tb2_JB1168"
        sql += ",tb2.JB1169 as tb2_JB1169"
        sql += ",tb2.JB1171 as tb2_JB1171"
        sql += ",tb2.JB1172 as tb2_JB1172"
        sql += ",tb2.JB1173 as tb2_JB1173"
        sql += ",tb2.JB1175 as tb2_JB1175"
        sql += ",tb2.JB1176 as tb2_JB1176"
        sql += ",tb2.JB1177 as tb2_JB1177"
        sql += ",tb2.JB1178 as tb2_JB1178"
        sql += ",tb2.JB1179 as tb2_JB1179"
        sql += ",tb2.JB1281 as tb2_JB1281"
        sql += ",tb2.JB1282 as tb2_JB1282"
        sql += ",tb2.JB1283 as tb2_JB1283"
        sql += ",tb2.JB1285 as tb2_JB1285"
        sql += ",tb2.JB1286 as tb2_JB1286"
        sql += ",tb2.JB1287 as tb2_JB1287"
        sql += ",tb2.JB1288 as tb2_JB1288"
        sql += ",tb2.JB1289 as tb2_JB1289"
        '和暦
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' Prefers the old insurer code when it is positive and otherwise uses the current code.
        ' 'FM000' pads to three digits with no leading space, so 7 becomes "007".
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql += ", jm1.印刷F as jm1_印刷F"
        sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"

        ' VB evaluates And before Or, so the test reads (1..299) Or 0 Or 999. For example, insurer
        ' 150 or 999 gives the month three before gﾈﾝｹﾞﾂ, while insurer 300 gives the month two
        ' before. IIf evaluates both DateAdd calls and returns Object, which is converted to Date
        ' here.
        Dim stukijyouken As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is inserted using its default string conversion, so the literal's form follows
        ' the server culture rather than a fixed format.
        sql += ",'" & stukijyouken & "' as stuki"

        sql += " from JB05001 as tb1"

        ' An inner join, so a tb1 row with no matching tb2 row on year, prefecture and division is
        ' left out of the report.
        sql += " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column collapses identical status rows. The join is fixed to
        ' HCD 000 and DIV 'J', and each distinct remaining row still yields its own result row.
        sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        ' Each GENGO join picks the rows whose SDATE..EDATE range contains the given date. The
        ' date is written as an eight-digit yyyyMMdd literal, so comparison with columns stored in
        ' the same form follows calendar order.
        sql += " left join GENGO as gm1 on gm1.SDATE <= " & "'" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= " & "'" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm2 on gm2.SDATE <= " & "'" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= " & "'" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm3 on gm3.SDATE <= " & "'" & stukijyouken.ToString("yyyyMMdd") & "' AND gm3.EDATE >= " & "'" & stukijyouken.ToString("yyyyMMdd") & "'"

        ' The year is compared against the default string form of gﾈﾝﾄﾞ. The prefecture is
        ' compared as a bare number, and the division is fixed at 1.
        sql += "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        sql += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sql += " and  tb1.DIV = 1"
        sql += ";"
        Return sql
    End Function

    '******************************************************************************
    '機能：メッセージボックス関数
    '引数：MSG1 (I)  メッセージ１
    '戻値：無し
    '******************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Writes an inline script into the response that shows both messages in one alert,
        ' separated by a line break.
        Dim msg As String
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters, so each
        ' message stays inside the single-quoted alert literal.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "</script>"

        Response.Write(msg)

    End Sub

End Class
