Option Explicit On

Imports Microsoft.Reporting.WebForms
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JB526印
    Inherits System.Web.UI.Page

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


    Private gupdchk(8) As String
    Private cm As New ClsCommon
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect ends the request by raising ThreadAbortException, so nothing below
        ' runs for an expired session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)  'receiveパラメータ取得
        End If

        'システム設定マスタ情報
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")


        ' The report file is looked up in the application's physical root folder.
        Dim rptFilePath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim oDbAccess As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")

        Dim reportDatas As New ReportDataSource

        'ﾚﾎﾟｰﾄに渡すﾃﾞｰﾀ取得
        Dim strSQL As String = Sql_Select_Set() 'SQL

        Try
            oDbAccess.Connect("kokuho", "kokuho", "kokuho", -1)
            ds = oDbAccess.ExecuteSql3(strSQL, -1)

            ' Reset clears any report definition and data sources already on the viewer before the
            ' path and data are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = rptFilePath + "JB526印.rdlc"

            ' This name has to match the dataset name declared inside JB526印.rdlc, or rendering
            ' fails.
            reportDatas.Name = "DataSet1"
            ' Only the first result table is bound. An empty table still renders, as a report with
            ' no detail rows.
            reportDatas.Value = ds.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(reportDatas)

            Dim bytePDF As Byte()
            ' Passing Nothing for device info and the out parameters uses default PDF settings and
            ' returns the whole document as one byte array.
            bytePDF = Me.ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytePDF)
            ' Response.End raises ThreadAbortException, which the first Catch absorbs so that it
            ' is not shown as an error alert.
            Response.End()

            ds.Dispose()
            reportDatas = Nothing

        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other failure is reported to the browser as a JavaScript alert headed by the
            ' method name.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            oDbAccess.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' SELECT文設定
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        'SELECT
        strSQL = "select "
        ' Each column is aliased as tableAlias_column, and the report binds its fields by these
        ' alias names. Renaming an alias means changing the rdlc field as well.
        strSQL &= " tb1.NENDO as tb1_NENDO"                   '年度
        strSQL &= ",tb1.TCD as tb1_TCD"                       '都道府県コード
        strSQL &= ",tb1.JB1011 as tb1_JB1011"                 'Ｘ65．年間事業費 小客保険者  昨年
        strSQL &= ",tb1.JB1012 as tb1_JB1012"                 'Ｘ65．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1013 as tb1_JB1013"                 'Ｘ65．〃 小客保険者 当年
        strSQL &= ",tb1.JB1015 as tb1_JB1015"                 'Ｘ66．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1016 as tb1_JB1016"                 'Ｘ66．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1017 as tb1_JB1017"                 'Ｘ66．〃 小客保険者 当年
        strSQL &= ",tb1.JB1019 as tb1_JB1019"                 'Ｘ67．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1021 as tb1_JB1021"                 'Ｘ67．〃 小客保険者 前年
        strSQL &= ",tb1.JB1022 as tb1_JB1022"                 'Ｘ67．〃 小客保険者 当年
        strSQL &= ",tb1.JB1023 as tb1_JB1023"                 'Ｘ68．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1025 as tb1_JB1025"                 'Ｘ68．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1026 as tb1_JB1026"                 'Ｘ68．〃 小客保険者 当年
        strSQL &= ",tb1.JB1027 as tb1_JB1027"                 'Ｘ69．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1029 as tb1_JB1029"                 'Ｘ69．〃 小客保険者 前年
        strSQL &= ",tb1.JB1031 as tb1_JB1031"                 'Ｘ70．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1032 as tb1_JB1032"                 'Ｘ70．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1033 as tb1_JB1033"                 'Ｘ70．〃 小客保険者 当年
        strSQL &= ",tb1.JB1035 as tb1_JB1035"                 'Ｘ71．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1036 as tb1_JB1036"                 'Ｘ71．〃 小客保険者 前年
        strSQL &= ",tb1.JB1037 as tb1_JB1037"                 'Ｘ71．〃 小客保険者 当年
        strSQL &= ",tb1.JB1039 as tb1_JB1039"                 'Ｘ72．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1041 as tb1_JB1041"                 'Ｘ72．〃 小客保険者 前年
        strSQL &= ",tb1.JB1042 as tb1_JB1042"                 'Ｘ72．〃 小客保険者 当年
        strSQL &= ",tb1.JB1043 as tb1_JB1043"                 'Ｘ73．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1045 as tb1_JB1045"                 'Ｘ73．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1046 as tb1_JB1046"                 'Ｘ73．〃 小客保険者 当年
        strSQL &= ",tb1.JB1047 as tb1_JB1047"                 'Ｘ74．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1049 as tb1_JB1049"                 'Ｘ74．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1051 as tb1_JB1051"                 'Ｘ75．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1052 as tb1_JB1052"                 'Ｘ75．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1053 as tb1_JB1053"                 'Ｘ75．〃 小客保険者 当年
        strSQL &= ",tb1.JB1055 as tb1_JB1055"                 'Ｘ76．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1056 as tb1_JB1056"                 'Ｘ76．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1057 as tb1_JB1057"                 'Ｘ76．〃 小客保険者 当年
        strSQL &= ",tb1.JB1059 as tb1_JB1059"                 'Ｘ77．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1061 as tb1_JB1061"                 'Ｘ77．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1062 as tb1_JB1062"                 'Ｘ77．〃 小客保険者 当年
        strSQL &= ",tb1.JB1063 as tb1_JB1063"                 'Ｘ78．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1065 as tb1_JB1065"                 'Ｘ78．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1066 as tb1_JB1066"                 'Ｘ78．〃 小客保険者 当年
        strSQL &= ",tb1.JB1067 as tb1_JB1067"                 'Ｘ79．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1069 as tb1_JB1069"                 'Ｘ79．〃 小客保険者 前年
        strSQL &= ",tb1.JB1071 as tb1_JB1071"                 'Ｘ80．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1072 as tb1_JB1072"                 'Ｘ80．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1073 as tb1_JB1073"                 'Ｘ80．〃 小客保険者 当年
        strSQL &= ",tb1.JB1075 as tb1_JB1075"                 'Ｘ81．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1076 as tb1_JB1076"                 'Ｘ81．〃 小客保険者 前年
        strSQL &= ",tb1.JB1077 as tb1_JB1077"                 'Ｘ81．〃 小客保険者 当年
        strSQL &= ",tb1.JB1079 as tb1_JB1079"                 'Ｘ82．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1081 as tb1_JB1081"                 'Ｘ82．〃 小客保険者 前年
        strSQL &= ",tb1.JB1082 as tb1_JB1082"                 'Ｘ82．〃 小客保険者 当年
        strSQL &= ",tb1.JB1083 as tb1_JB1083"                 'Ｘ83．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1085 as tb1_JB1085"                 'Ｘ83．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1086 as tb1_JB1086"                 'Ｘ83．〃 小客保険者 当年
        strSQL &= ",tb1.JB1087 as tb1_JB1087"                 'Ｘ84．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1089 as tb1_JB1089"                 'Ｘ84．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1091 as tb1_JB1091"                 'Ｘ85．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1092 as tb1_JB1092"                 'Ｘ85．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1093 as tb1_JB1093"                 'Ｘ85．〃 小客保険者 当年
        strSQL &= ",tb1.JB1095 as tb1_JB1095"                 'Ｘ86．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1096 as tb1_JB1096"                 'Ｘ86．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1097 as tb1_JB1097"                 'Ｘ86．〃 小客保険者 当年
        strSQL &= ",tb1.JB1099 as tb1_JB1099"                 'Ｘ87．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1101 as tb1_JB1101"                 'Ｘ87．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1102 as tb1_JB1102"                 'Ｘ87．〃 小客保険者 当年
        strSQL &= ",tb1.JB1103 as tb1_JB1103"                 'Ｘ88．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1105 as tb1_JB1105"                 'Ｘ88．〃 小客保険者 前年 
        strSQL &= ",tb1.JB1106 as tb1_JB1106"                 'Ｘ88．〃 小客保険者 当年
        strSQL &= ",tb1.JB1107 as tb1_JB1107"                 'Ｘ89．年間事業費 小客保険者 昨年 
        strSQL &= ",tb1.JB1109 as tb1_JB1109"                 'Ｘ89．〃 小客保険者 前年
        strSQL &= ",tb2.JB1111 as tb2_JB1111"                 'Ｘ上段1．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1112 as tb2_JB1112"                 'Ｘ上段1．〃 小客保険者 前年 
        strSQL &= ",tb2.JB1113 as tb2_JB1113"                 'Ｘ上段1．〃 小客保険者 当年 
        strSQL &= ",tb2.JB1115 as tb2_JB1115"                 'Ｘ上段2．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1116 as tb2_JB1116"                 'Ｘ上段2．〃 小客保険者 前年
        strSQL &= ",tb2.JB1117 as tb2_JB1117"                 'Ｘ上段2．〃 小客保険者 当年
        strSQL &= ",tb2.JB1119 as tb2_JB1119"                 'Ｘ上段3．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1121 as tb2_JB1121"                 'Ｘ上段3．〃 小客保険者 前年
        strSQL &= ",tb2.JB1122 as tb2_JB1122"                 'Ｘ上段3．〃 小客保険者 当年
        strSQL &= ",tb2.JB1123 as tb2_JB1123"                 'Ｘ上段4．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1125 as tb2_JB1125"                 'Ｘ上段4．〃 小客保険者 前年 
        strSQL &= ",tb2.JB1126 as tb2_JB1126"                 'Ｘ上段4．〃 小客保険者 当年
        strSQL &= ",tb2.JB1127 as tb2_JB1127"                 'Ｘ上段5．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1129 as tb2_JB1129"                 'Ｘ上段5．〃 小客保険者 前年 
        strSQL &= ",tb2.JB1131 as tb2_JB1131"                 'Ｘ上段6．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1132 as tb2_JB1132"                 'Ｘ上段6．〃 小客保険者 前年 
        strSQL &= ",tb2.JB1133 as tb2_JB1133"                 'Ｘ上段6．〃 小客保険者 当年
        strSQL &= ",tb2.JB1135 as tb2_JB1135"                 'Ｘ上段7．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1136 as tb2_JB1136"                 'Ｘ上段7．〃 小客保険者 前年
        strSQL &= ",tb2.JB1137 as tb2_JB1137"                 'Ｘ上段7．〃 小客保険者 当年
        strSQL &= ",tb2.JB1139 as tb2_JB1139"                 'Ｘ上段8．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1141 as tb2_JB1141"                 'Ｘ上段8．〃 小客保険者 前年
        strSQL &= ",tb2.JB1142 as tb2_JB1142"                 'Ｘ上段8．〃 小客保険者 当年
        strSQL &= ",tb2.JB1143 as tb2_JB1143"                 'Ｘ上段9．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1145 as tb2_JB1145"                 'Ｘ上段9．〃 小客保険者 前年 
        strSQL &= ",tb2.JB1146 as tb2_JB1146"                 'Ｘ上段9．〃 小客保険者 当年
        strSQL &= ",tb2.JB1147 as tb2_JB1147"                 'Ｘ上段10．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1149 as tb2_JB1149"                 'Ｘ上段10．〃 小客保険者 前年 
        strSQL &= ",tb2.JB1151 as tb2_JB1151"                 'Ｘ上段11．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1152 as tb2_JB1152"                 'Ｘ上段11．〃 小客保険者 前年 
        strSQL &= ",tb2.JB1153 as tb2_JB1153"                 'Ｘ上段11．〃 小客保険者 当年
        strSQL &= ",tb2.JB1155 as tb2_JB1155"                 'Ｘ上段12．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1156 as tb2_JB1156"                 'Ｘ上段12．〃 小客保険者 前年
        strSQL &= ",tb2.JB1157 as tb2_JB1157"                 'Ｘ上段12．〃 小客保険者 当年
        strSQL &= ",tb2.JB1159 as tb2_JB1159"                 'Ｘ上段13．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1161 as tb2_JB1161"                 'Ｘ上段13．〃 小客保険者 前年
        strSQL &= ",tb2.JB1162 as tb2_JB1162"                 'Ｘ上段13．〃 小客保険者 当年
        strSQL &= ",tb2.JB1163 as tb2_JB1163"                 'Ｘ上段14．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1165 as tb2_JB1165"                 'Ｘ上段14．〃 小客保険者 前年 
        strSQL &= ",tb2.JB1166 as tb2_JB1166"                 'Ｘ上段14．〃 小客保険者 当年
        strSQL &= ",tb2.JB1167 as tb2_JB1167"                 'Ｘ上段15．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1169 as tb2_JB1169"                 'Ｘ上段15．〃 小客保険者 前年 
        strSQL &= ",tb2.JB1171 as tb2_JB1171"                 'Ｘ上段16．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1172 as tb2_JB1172"                 'Ｘ上段16．〃 小客保険者 前年 
        strSQL &= ",tb2.JB1173 as tb2_JB1173"                 'Ｘ上段16．〃 小客保険者 当年
        strSQL &= ",tb2.JB1175 as tb2_JB1175"                 'Ｘ上段17．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1176 as tb2_JB1176"                 'Ｘ上段17．〃 小客保険者 前年
        strSQL &= ",tb2.JB1177 as tb2_JB1177"                 'Ｘ上段17．〃 小客保険者 当年
        strSQL &= ",tb2.JB1179 as tb2_JB1179"                 'Ｘ上段18．年間事業費　小客保険者  昨年

        strSQL &= ",tb2.JB1281 as tb2_JB1281"                 'Ｘ中段1．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1282 as tb2_JB1282"                 'Ｘ中段1．〃 小客保険者 前年 
        strSQL &= ",tb2.JB1283 as tb2_JB1283"                 'Ｘ中段1．〃 小客保険者 当年 
        strSQL &= ",tb2.JB1285 as tb2_JB1285"                 'Ｘ中段2．年間事業費　小客保険者  昨年
        strSQL &= ",tb2.JB1286 as tb2_JB1286"                 'Ｘ中段2．〃 小客保険者 前年
        strSQL &= ",tb2.JB1287 as tb2_JB1287"                 'Ｘ中段2．〃 小客保険者 当年
        strSQL &= ",tb2.JB1289 as tb2_JB1289"                 'Ｘ中段3．年間事業費　小客保険者  昨年

        ' Era labels for two years back, one year back, the fiscal year and the next year are sent
        ' as constant columns, so every row carries the same four labels. For example, gﾈﾝﾄﾞ
        ' 2023-04-01 yields labels for 2021-04-01, 2022-04-01, 2023-04-01 and 2024-04-01. Spaces
        ' are removed before the labels are embedded.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strSQL += ", hm1.TNM as hm1_TNM"                      '保険者名
        strSQL += ", hm1.HNM as hm1_HNM"                      '健保組合名
        strSQL += ", tm1.TNM as tm1_TNM"                      '都道府県名
        ' When oldhcd is greater than 0 it is shown, and otherwise hcd is shown. A null oldhcd
        ' fails the test and falls back to hcd. FM000 pads to three digits without a leading
        ' blank, so 5 becomes "005".
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"                       '保険者コード
        strSQL += ", jm1.印刷F as jm1_印刷F"             '状況都県_印刷FLG
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"      '状況都県_日付
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"      '状況都県_時間
        strSQL += ", gm1.GENGO as gm1_GENGO"              '元号名_年度
        strSQL += ", gm1.SDATE as gm1_SDATE"              '元号開始日付_年度
        strSQL += ", gm2.GENGO as gm2_GENGO"              '元号名_年月
        strSQL += ", gm2.SDATE as gm2_SDATE"              '元号開始日付_年月
        strSQL += ", gm3.GENGO as gm3_GENGO"              '元号名_集計月
        strSQL += ", gm3.SDATE as gm3_SDATE"              '元号開始日付_集計月

        ' Insurer numbers 1 to 299, 0 and 999 take the month three months before gﾈﾝｹﾞﾂ, and all
        ' others take two months before. And binds tighter than Or, so the range test is grouped
        ' first. For example, gﾈﾝｹﾞﾂ 2023-06-01 gives 2023-03-01 for insurer 150 and 2023-04-01
        ' for insurer 300. IIf evaluates both DateAdd calls every time.
        Dim wSyukei As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & wSyukei & "' as stuki"

        'FROM
        strSQL += " from JB05001 as tb1"
        strSQL += " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column acts as DISTINCT. The join ignores tb1.HCD and takes
        ' only the HCD 000, DIV 'J' status rows for the year and prefecture. Each distinct flag,
        ' date and time combination there yields its own report row.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' GENGO ranges are compared as yyyyMMdd strings, which sort in date order because the
        ' width is fixed. If no era covers the date, the GENGO columns come back null. If two eras
        ' overlap the date, the rows are duplicated.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & wSyukei.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wSyukei.ToString("yyyyMMdd") & "'"

        'WHERE
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.DIV = 6"

        ' The statement is sent as a single command ending in a semicolon.
        strSQL += ";"

        Return strSQL
    End Function
    ''' <summary>
    ''' JavaScriptアラートメッセージ編集
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String,
                        ByVal pMsg2 As String)

        Dim strScript As String = "<script language=javascript>"
        ' The two parts are joined with a JavaScript newline escape, so the alert shows them on
        ' separate lines.
        strScript += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript += "</script>"
        Response.Write(strScript)
    End Sub

End Class
