' Builds a PDF report from one SELECT and streams it back as the response. Page_Load copies the
' session parameter structure into fields, and Sql_Select_Set reads those fields to build the SQL.
' The query result is bound to an RDLC local report, rendered to PDF and written out. Any failure
' other than the thread abort raised by Response.End is shown to the user through JMsgBox.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient

Public Class JB522印
    Inherits System.Web.UI.Page

    Private guserid As String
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
    ''' <summary>
    ''' Composite key: year of gﾈﾝﾄﾞ, yyyyMM of gﾈﾝｹﾞﾂ, 2-digit prefecture, 3-digit insurer, then
    ''' 2-digit gdiv. For example 2020, 2020-05, 13, 5 and 2 give "20202020051300502".
    ''' </summary>
    Private gchkkey As String

    '** 排他キーを格納する配列インデックス **
    '{都道府県コード,保険者コード,処理年月,事業所番号,事業所記号,帳票名}
    Private gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Overwritten by the structure stored in Session("Param") on each load, so the value created
    ''' here is only a placeholder until then.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Every request does the whole job here: it validates the session, loads the parameters,
    ''' queries the database, renders the report and ends the response. The page has no postback
    ''' handling of its own.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッション情報確認
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so the field copying below
            ' only runs when a session parameter structure exists.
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

        ' ToString("d2") and ("d3") left-pad with zeros, which keeps each part a fixed width, as
        ' long as the numbers stay within 2 and 3 digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")


        ' Physical path of the application root with a trailing separator, so the .rdlc file name
        ' can be appended directly.
        Dim Rep_Base_Fn As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim ODBCDB As New OdbcDbIf
        Dim DSet1 As New DataSet("DataSet1")
        Dim DSource As New ReportDataSource
        Dim Sql As String = Nothing

        ' The SQL is built before the Try block, so an exception thrown while building it is not
        ' caught by the handlers below.
        Sql = Sql_Select_Set()

        Try
            '***ODBCオープン
            ODBCDB.Connect("kokuho", "kokuho", "kokuho", -1)

            'データセット取得
            DSet1 = ODBCDB.ExecuteSql3(Sql, -1)

            ' Reset clears any earlier report definition and data sources before the path and the
            ' single data source are set.
            With ReportViewer1
                .Reset()

                .LocalReport.ReportPath = Rep_Base_Fn + "JB522印.rdlc"

                ' This name must match the dataset name defined inside JB522印.rdlc, or the report
                ' cannot find its data.
                DSource.Name = "DataSet1"
                ' Only the first table of the result is bound. A query that returns no rows still
                ' renders, with empty data fields.
                DSource.Value = DSet1.Tables(0)

                .LocalReport.DataSources.Add(DSource)

                Dim byteViewer As Byte()
                ' The Nothing arguments take the renderer's default device info and discard the
                ' returned MIME type, encoding, extension, stream and warning information.
                byteViewer = .LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

                ' Setting the content type before BinaryWrite makes the browser treat the bytes as
                ' a PDF document rather than HTML.
                Response.ContentType = "Application/pdf"
                Response.BinaryWrite(byteViewer)



            End With
            'FINALLY
            Response.End()
            ' Response.End above raises ThreadAbortException, so execution jumps to the matching
            ' Catch and then to Finally.
            DSet1.Dispose()
            DSource = Nothing

        Catch ex As System.Threading.ThreadAbortException
            'Response.End()によりスレッドが中止
        Catch ex As Exception
            ' The page's method name is passed as the first line of the alert and the exception
            ' text as the second.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on the thread abort and on any other error, so the ODBC connection
            ' is released in every case.
            ODBCDB.Disconnect()
        End Try

    End Sub


    ''' <summary>
    ''' Returns one SELECT statement. It takes year-level data from JB05001 and JB050012, adds
    ''' master names and status columns through left joins, and embeds era labels and the start
    ''' month computed in VB as string literals. The filter uses gﾈﾝﾄﾞ, the prefecture code and DIV
    ''' = 2.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim WkSql As String = ""

        WkSql = "select "
        WkSql += " tb1.NENDO as tb1_NENDO"
        WkSql += ",tb1.TCD as tb1_TCD"
        WkSql += ",tb1.JB1011 as tb1_JB1011"
        WkSql += ",tb1.JB1012 as tb1_JB1012"
        WkSql += ",tb1.JB1013 as tb1_JB1013"
        WkSql += ",tb1.JB1015 as tb1_JB1015"
        WkSql += ",tb1.JB1016 as tb1_JB1016"
        WkSql += ",tb1.JB1019 as tb1_JB1019"
        WkSql += ",tb1.JB1021 as tb1_JB1021"
        WkSql += ",tb1.JB1022 as tb1_JB1022"
        WkSql += ",tb1.JB1023 as tb1_JB1023"
        WkSql += ",tb1.JB1025 as tb1_JB1025"
        WkSql += ",tb1.JB1026 as tb1_JB1026"
        WkSql += ",tb1.JB1029 as tb1_JB1029"
        WkSql += ",tb1.JB1031 as tb1_JB1031"
        WkSql += ",tb1.JB1032 as tb1_JB1032"
        WkSql += ",tb1.JB1033 as tb1_JB1033"
        WkSql += ",tb1.JB1035 as tb1_JB1035"
        WkSql += ",tb1.JB1036 as tb1_JB1036"
        WkSql += ",tb1.JB1039 as tb1_JB1039"
        WkSql += ",tb1.JB1041 as tb1_JB1041"
        WkSql += ",tb1.JB1042 as tb1_JB1042"
        WkSql += ",tb1.JB1043 as tb1_JB1043"
        WkSql += ",tb1.JB1045 as tb1_JB1045"
        WkSql += ",tb1.JB1046 as tb1_JB1046"
        WkSql += ",tb1.JB1049 as tb1_JB1049"
        WkSql += ",tb1.JB1051 as tb1_JB1051"
        WkSql += ",tb1.JB1052 as tb1_JB1052"
        WkSql += ",tb1.JB1053 as tb1_JB1053"
        WkSql += ",tb1.JB1055 as tb1_JB1055"
        WkSql += ",tb1.JB1056 as tb1_JB1056"
        WkSql += ",tb1.JB1059 as tb1_JB1059"
        WkSql += ",tb1.JB1061 as tb1_JB1061"
        WkSql += ",tb1.JB1062 as tb1_JB1062"
        WkSql += ",tb1.JB1063 as tb1_JB1063"
        WkSql += ",tb1.JB1065 as tb1_JB1065"
        WkSql += ",tb1.JB1066 as tb1_JB1066"
        WkSql += ",tb1.JB1069 as tb1_JB1069"
        WkSql += ",tb1.JB1071 as tb1_JB1071"
        WkSql += ",tb1.JB1072 as tb1_JB1072"
        WkSql += ",tb1.JB1073 as tb1_JB1073"
        WkSql += ",tb1.JB1075 as tb1_JB1075"
        WkSql += ",tb1.JB1076 as tb1_JB1076"
        WkSql += ",tb1.JB1079 as tb1_JB1079"
        WkSql += ",tb1.JB1081 as tb1_JB1081"
        WkSql += ",tb1.JB1082 as tb1_JB1082"
        WkSql += ",tb1.JB1083 as tb1_JB1083"
        WkSql += ",tb1.JB1085 as tb1_JB1085"
        WkSql += ",tb1.JB1086 as tb1_JB1086"
        WkSql += ",tb1.JB1089 as tb1_JB1089"
        WkSql += ",tb1.JB1091 as tb1_JB1091"
        WkSql += ",tb1.JB1092 as tb1_JB1092"
        WkSql += ",tb1.JB1093 as tb1_JB1093"
        WkSql += ",tb1.JB1095 as tb1_JB1095"
        WkSql += ",tb1.JB1096 as tb1_JB1096"
        WkSql += ",tb1.JB1099 as tb1_JB1099"
        WkSql += ",tb1.JB1101 as tb1_JB1101"
        WkSql += ",tb1.JB1102 as tb1_JB1102"
        WkSql += ",tb1.JB1103 as tb1_JB1103"
        WkSql += ",tb1.JB1105 as tb1_JB1105"
        WkSql += ",tb1.JB1106 as tb1_JB1106"
        WkSql += ",tb1.JB1109 as tb1_JB1109"
        WkSql += ",tb1.JB1017 as tb1_JB1017"
        WkSql += ",tb1.JB1027 as tb1_JB1027"
        WkSql += ",tb1.JB1037 as tb1_JB1037"
        WkSql += ",tb1.JB1047 as tb1_JB1047"
        WkSql += ",tb1.JB1057 as tb1_JB1057"
        WkSql += ",tb1.JB1067 as tb1_JB1067"
        WkSql += ",tb1.JB1077 as tb1_JB1077"
        WkSql += ",tb1.JB1087 as tb1_JB1087"
        WkSql += ",tb1.JB1097 as tb1_JB1097"
        WkSql += ",tb1.JB1107 as tb1_JB1107"
        WkSql += ",tb1.JB1018 as tb1_JB1018"
        WkSql += ",tb1.JB1028 as tb1_JB1028"
        WkSql += ",tb1.JB1038 as tb1_JB1038"
        WkSql += ",tb1.JB1048 as tb1_JB1048"
        WkSql += ",tb1.JB1058 as tb1_JB1058"
        WkSql += ",tb1.JB1068 as tb1_JB1068"
        WkSql += ",tb1.JB1078 as tb1_JB1078"
        WkSql += ",tb1.JB1088 as tb1_JB1088"
        WkSql += ",tb1.JB1098 as tb1_JB1098"
        WkSql += ",tb1.JB1108 as tb1_JB1108"
        WkSql += ",tb1.JB1020 as tb1_JB1020"
        WkSql += ",tb1.JB1030 as tb1_JB1030"
        WkSql += ",tb1.JB1040 as tb1_JB1040"
        WkSql += ",tb1.JB1050 as tb1_JB1050"
        WkSql += ",tb1.JB1060 as tb1_JB1060"
        WkSql += ",tb1.JB1070 as tb1_JB1070"
        WkSql += ",tb1.JB1080 as tb1_JB1080"
        WkSql += ",tb1.JB1090 as tb1_JB1090"
        WkSql += ",tb1.JB1100 as tb1_JB1100"
        WkSql += ",tb1.JB1110 as tb1_JB1110"

        ' The second table's columns come through the inner join at the end, so a tb1 row with no
        ' matching NENDO/TCD/DIV row in JB050012 yields no output row.
        WkSql += ",tb2.JB1111 as tb2_JB1111"
        WkSql += ",tb2.JB1112 as tb2_JB1112"
        WkSql += ",tb2.JB1113 as tb2_JB1113"
        WkSql += ",tb2.JB1115 as tb2_JB1115"
        WkSql += ",tb2.JB1116 as tb2_JB1116"
        WkSql += ",tb2.JB1119 as tb2_JB1119"
        WkSql += ",tb2.JB1121 as tb2_JB1121"
        WkSql += ",tb2.JB1122 as tb2_JB1122"
        WkSql += ",tb2.JB1123 as tb2_JB1123"
        WkSql += ",tb2.JB1125 as tb2_JB1125"
        WkSql += ",tb2.JB1126 as tb2_JB1126"
        WkSql += ",tb2.JB1129 as tb2_JB1129"
        WkSql += ",tb2.JB1131 as tb2_JB1131"
        WkSql += ",tb2.JB1132 as tb2_JB1132"
        WkSql += ",tb2.JB1133 as tb2_JB1133"
        WkSql += ",tb2.JB1135 as tb2_JB1135"
        WkSql += ",tb2.JB1136 as tb2_JB1136"
        WkSql += ",tb2.JB1139 as tb2_JB1139"
        WkSql += ",tb2.JB1141 as tb2_JB1141"
        WkSql += ",tb2.JB1142 as tb2_JB1142"
        WkSql += ",tb2.JB1143 as tb2_JB1143"
        WkSql += ",tb2.JB1145 as tb2_JB1145"
        WkSql += ",tb2.JB1146 as tb2_JB1146"
        WkSql += ",tb2.JB1149 as tb2_JB1149"
        WkSql += ",tb2.JB1151 as tb2_JB1151"
        WkSql += ",tb2.JB1152 as tb2_JB1152"
        WkSql += ",tb2.JB1153 as tb2_JB1153"
        WkSql += ",tb2.JB1155 as tb2_JB1155"
        WkSql += ",tb2.JB1156 as tb2_JB1156"
        WkSql += ",tb2.JB1159 as tb2_JB1159"
        WkSql += ",tb2.JB1161 as tb2_JB1161"
        WkSql += ",tb2.JB1162 as tb2_JB1162"
        WkSql += ",tb2.JB1163 as tb2_JB1163"
        WkSql += ",tb2.JB1165 as tb2_JB1165"
        WkSql += ",tb2.JB1166 as tb2_JB1166"
        WkSql += ",tb2.JB1169 as tb2_JB1169"
        WkSql += ",tb2.JB1171 as tb2_JB1171"
        WkSql += ",tb2.JB1172 as tb2_JB1172"
        WkSql += ",tb2.JB1173 as tb2_JB1173"
        WkSql += ",tb2.JB1175 as tb2_JB1175"
        WkSql += ",tb2.JB1176 as tb2_JB1176"
        WkSql += ",tb2.JB1179 as tb2_JB1179"
        WkSql += ",tb2.JB1281 as tb2_JB1281"
        WkSql += ",tb2.JB1282 as tb2_JB1282"
        WkSql += ",tb2.JB1283 as tb2_JB1283"
        WkSql += ",tb2.JB1285 as tb2_JB1285"
        WkSql += ",tb2.JB1286 as tb2_JB1286"
        WkSql += ",tb2.JB1289 as tb2_JB1289"
        WkSql += ",tb2.JB1117 as tb2_JB1117"
        WkSql += ",tb2.JB1127 as tb2_JB1127"
        WkSql += ",tb2.JB1137 as tb2_JB1137"
        WkSql += ",tb2.JB1147 as tb2_JB1147"
        WkSql += ",tb2.JB1157 as tb2_JB1157"
        WkSql += ",tb2.JB1167 as tb2_JB1167"
        WkSql += ",tb2.JB1177 as tb2_JB1177"
        WkSql += ",tb2.JB1287 as tb2_JB1287"
        WkSql += ",tb2.JB1118 as tb2_JB1118"
        WkSql += ",tb2.JB1128 as tb2_JB1128"
        WkSql += ",tb2.JB1138 as tb2_JB1138"
        WkSql += ",tb2.JB1148 as tb2_JB1148"
        WkSql += ",tb2.JB1158 as tb2_JB1158"
        WkSql += ",tb2.JB1168 as tb2_JB1168"
        WkSql += ",tb2.JB1178 as tb2_JB1178"
        WkSql += ",tb2.JB1288 as tb2_JB1288"
        WkSql += ",tb2.JB1120 as tb2_JB1120"
        WkSql += ",tb2.JB1130 as tb2_JB1130"
        WkSql += ",tb2.JB1140 as tb2_JB1140"
        WkSql += ",tb2.JB1150 as tb2_JB1150"
        WkSql += ",tb2.JB1160 as tb2_JB1160"
        WkSql += ",tb2.JB1170 as tb2_JB1170"
        WkSql += ",tb2.JB1180 as tb2_JB1180"
        WkSql += ",tb2.JB1290 as tb2_JB1290"

        '西暦を和暦で表示
        WkSql += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki02"
        WkSql += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki01"
        WkSql += ",'" + cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki"
        WkSql += ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki1"

        WkSql += ", hm1.TNM as hm1_TNM"
        WkSql += ", hm1.HNM as hm1_HNM"
        WkSql += ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when it is positive and the current code otherwise, padded to
        ' three digits. For example, oldhcd 0 and hcd 7 give "007".
        WkSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        WkSql += ", jm1.印刷F as jm1_印刷F"
        WkSql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        WkSql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        WkSql += ", gm1.GENGO as gm1_GENGO"
        WkSql += ", gm1.SDATE as gm1_SDATE"
        WkSql += ", gm2.GENGO as gm2_GENGO"
        WkSql += ", gm2.SDATE as gm2_SDATE"
        WkSql += ", gm3.GENGO as gm3_GENGO"
        WkSql += ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so the condition is (1 to 299) or 0 or 999. For gﾈﾝｹﾞﾂ
        ' 2021-04-01, insurer 150 gives 2021-01-01 and insurer 300 gives 2021-02-01.
        Dim stuki As Date = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or _
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))

        ' CStr formats the date with the server's current culture, so the text the report receives
        ' depends on that setting.
        WkSql += ",'" + CStr(stuki) + "' as stuki"
        WkSql += " from JB05001 as tb1"
        WkSql += " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"
        WkSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        WkSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY lists every selected column, so it removes duplicate rows. The join uses
        ' only the status row with HCD 000 and DIV 'J' for the same year and prefecture.
        WkSql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        '和暦検索テーブル
        WkSql += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        ' Each GENGO alias finds the era row whose SDATE–EDATE range contains the given date,
        ' compared as yyyyMMdd strings: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for stuki. No match
        ' leaves that era's columns null.
        WkSql += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        WkSql += " left join GENGO as gm3 on gm3.SDATE <= '" + stuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + stuki.ToString("yyyyMMdd") + "'"
        ' NENDO is compared with the culture-formatted date string of gﾈﾝﾄﾞ, while TCD and DIV are
        ' compared as numbers.
        WkSql += "  where tb1.NENDO =  '" + CStr(gﾈﾝﾄﾞ) + "'  and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " and  tb1.DIV = 2"
        WkSql += ";"

        Sql_Select_Set = WkSql
    End Function

    ''' <summary>
    ''' Writes an inline script that shows the two messages in a browser alert on separate lines.
    ''' JavaScriptStringEncode escapes quotes and line breaks so the text cannot end the alert
    ''' string early.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim tMsg As String = "<script language=javascript>"
        tMsg += "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        tMsg += "</script>"
        Response.Write(tMsg)
    End Sub

End Class
