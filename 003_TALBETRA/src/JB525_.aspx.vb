' Generates a PDF report and streams it to the browser in place of a normal page. Page_Load copies
' the session parameter block into fields, builds a query with Sql_Select_Set, runs it over ODBC,
' binds the first result table to a local RDLC report and renders that as PDF. The query depends
' on the fields being filled first, because it reads the year, month, prefecture code and insurer
' code from them. On failure, JMsgBox writes an alert script into the response, and the database
' connection is closed in every path through the Try block.
Imports Microsoft.Reporting.WebForms
Imports Microsoft.VisualBasic.Strings
Imports System.Data.Odbc

Public Class JB525印
    Inherits System.Web.UI.Page

    Private guserid As String
    ''' <summary>
    ''' Zero-padded to two digits in the parameter key, and used as the TCD filter for the main
    ''' table and its joins.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Decides whether the base month in Sql_Select_Set is moved back three months or two.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Drives the GENGO join gm2 and the base month d derived in Sql_Select_Set.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Becomes the NENDO filter and the anchor for the four Wareki columns and the gm1 join.
    ''' </summary>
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
    ''' Used here only for GetWareki when the Wareki columns are built.
    ''' </summary>
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' ページロード時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect ends the request by raising ThreadAbortException, so the field copies
        ' below are reached only when a parameter block exists.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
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

        ' Resolves the physical folder of the application root, where the .rdlc report definition
        ' is expected.
        Dim reppath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim cn As OdbcDbIf
        cn = New OdbcDbIf()
        Dim DS As New Data.DataSet("DataSet1")
        Dim RDS As New ReportDataSource()
        Dim strsql As String
        strsql = Sql_Select_Set()

        Try
            ' The connection is opened inside Try, so the Finally block runs Disconnect even when
            ' Connect itself throws.
            cn.Connect("kokuho", "kokuho", "<db-password>", -1)
            DS = cn.ExecuteSql3(strsql, -1)

            ' Reset clears any report definition and data sources left from an earlier use before
            ' the new path and source are assigned.
            Me.ReportViewer1.Reset()
            Me.ReportViewer1.LocalReport.ReportPath = reppath & "JB525印.rdlc"
            ' The ReportDataSource name must match the dataset name declared in the .rdlc file, or
            ' the report finds no data.
            RDS.Name = "DataSet1"
            ' Only the first table of the result set is bound, so the query must produce a single
            ' flat row set.
            RDS.Value = DS.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(RDS)

            ' The PDF is rendered entirely in memory and returned as one byte array, with no
            ' device settings.
            Dim bytes As Byte() = Me.ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            'クライアントへ出力
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            ' Response.End stops the request by raising ThreadAbortException, which the first
            ' Catch absorbs so that it is not reported as an error.
            Response.End()
            DS.Dispose()
            RDS = Nothing
        Catch ex2 As System.Threading.ThreadAbortException
            Return
        Catch ex As Exception
            ' Any other error shows an alert with the method name and message, and Finally still
            ' disconnects.
            JMsgBox("Page_Load", ex.Message)
            Return
        Finally
            cn.Disconnect()
        End Try


    End Sub

    ''' <summary>
    ''' Builds the full SELECT as a single string. Session values are embedded as literals, and
    ''' every tb1 and tb2 column is aliased with its table prefix so that the report sees unique
    ''' flat field names.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""
        Dim d As Date

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.JB1011 as tb1_JB1011"
        strSQL = strSQL & ",tb1.JB1012 as tb1_JB1012"
        strSQL = strSQL & ",tb1.JB1013 as tb1_JB1013"
        strSQL = strSQL & ",tb1.JB1015 as tb1_JB1015"
        strSQL = strSQL & ",tb1.JB1016 as tb1_JB1016"
        strSQL = strSQL & ",tb1.JB1017 as tb1_JB1017"
        strSQL = strSQL & ",tb1.JB1019 as tb1_JB1019"
        strSQL = strSQL & ",tb1.JB1021 as tb1_JB1021"
        strSQL = strSQL & ",tb1.JB1022 as tb1_JB1022"
        strSQL = strSQL & ",tb1.JB1023 as tb1_JB1023"
        strSQL = strSQL & ",tb1.JB1025 as tb1_JB1025"
        strSQL = strSQL & ",tb1.JB1026 as tb1_JB1026"
        strSQL = strSQL & ",tb1.JB1027 as tb1_JB1027"
        strSQL = strSQL & ",tb1.JB1029 as tb1_JB1029"
        strSQL = strSQL & ",tb1.JB1031 as tb1_JB1031"
        strSQL = strSQL & ",tb1.JB1032 as tb1_JB1032"
        strSQL = strSQL & ",tb1.JB1033 as tb1_JB1033"
        strSQL = strSQL & ",tb1.JB1035 as tb1_JB1035"
        strSQL = strSQL & ",tb1.JB1036 as tb1_JB1036"
        strSQL = strSQL & ",tb1.JB1037 as tb1_JB1037"
        strSQL = strSQL & ",tb1.JB1039 as tb1_JB1039"
        strSQL = strSQL & ",tb1.JB1041 as tb1_JB1041"
        strSQL = strSQL & ",tb1.JB1042 as tb1_JB1042"
        strSQL = strSQL & ",tb1.JB1043 as tb1_JB1043"
        strSQL = strSQL & ",tb1.JB1045 as tb1_JB1045"
        strSQL = strSQL & ",tb1.JB1046 as tb1_JB1046"
        strSQL = strSQL & ",tb1.JB1047 as tb1_JB1047"
        strSQL = strSQL & ",tb1.JB1049 as tb1_JB1049"
        strSQL = strSQL & ",tb1.JB1051 as tb1_JB1051"
        strSQL = strSQL & ",tb1.JB1052 as tb1_JB1052"
        strSQL = strSQL & ",tb1.JB1053 as tb1_JB1053"
        strSQL = strSQL & ",tb1.JB1055 as tb1_JB1055"
        strSQL = strSQL & ",tb1.JB1056 as tb1_JB1056"
        strSQL = strSQL & ",tb1.JB1057 as tb1_JB1057"
        strSQL = strSQL & ",tb1.JB1059 as tb1_JB1059"
        strSQL = strSQL & ",tb1.JB1061 as tb1_JB1061"
        strSQL = strSQL & ",tb1.JB1062 as tb1_JB1062"
        strSQL = strSQL & ",tb1.JB1063 as tb1_JB1063"
        strSQL = strSQL & ",tb1.JB1065 as tb1_JB1065"
        strSQL = strSQL & ",tb1.JB1066 as tb1_JB1066"
        strSQL = strSQL & ",tb1.JB1067 as tb1_JB1067"
        strSQL = strSQL & ",tb1.JB1069 as tb1_JB1069"
        strSQL = strSQL & ",tb1.JB1071 as tb1_JB1071"
        strSQL = strSQL & ",tb1.JB1072 as tb1_JB1072"
        strSQL = strSQL & ",tb1.JB1073 as tb1_JB1073"
        strSQL = strSQL & ",tb1.JB1075 as tb1_JB1075"
        strSQL = strSQL & ",tb1.JB1076 as tb1_JB1076"
        strSQL = strSQL & ",tb1.JB1077 as tb1_JB1077"
        strSQL = strSQL & ",tb1.JB1079 as tb1_JB1079"
        strSQL = strSQL & ",tb1.JB1081 as tb1_JB1081"
        strSQL = strSQL & ",tb1.JB1082 as tb1_JB1082"
        strSQL = strSQL & ",tb1.JB1083 as tb1_JB1083"
        strSQL = strSQL & ",tb1.JB1085 as tb1_JB1085"
        strSQL = strSQL & ",tb1.JB1086 as tb1_JB1086"
        strSQL = strSQL & ",tb1.JB1087 as tb1_JB1087"
        strSQL = strSQL & ",tb1.JB1089 as tb1_JB1089"
        strSQL = strSQL & ",tb1.JB1091 as tb1_JB1091"
        strSQL = strSQL & ",tb1.JB1092 as tb1_JB1092"
        strSQL = strSQL & ",tb1.JB1093 as tb1_JB1093"
        strSQL = strSQL & ",tb1.JB1095 as tb1_JB1095"
        strSQL = strSQL & ",tb1.JB1096 as tb1_JB1096"
        strSQL = strSQL & ",tb1.JB1097 as tb1_JB1097"
        strSQL = strSQL & ",tb1.JB1099 as tb1_JB1099"
        strSQL = strSQL & ",tb1.JB1101 as tb1_JB1101"
        strSQL = strSQL & ",tb1.JB1102 as tb1_JB1102"
        strSQL = strSQL & ",tb1.JB1103 as tb1_JB1103"
        strSQL = strSQL & ",tb1.JB1105 as tb1_JB1105"
        strSQL = strSQL & ",tb1.JB1106 as tb1_JB1106"
        strSQL = strSQL & ",tb1.JB1107 as tb1_JB1107"
        strSQL = strSQL & ",tb1.JB1109 as tb1_JB1109"
        strSQL = strSQL & ",tb2.JB1111 as tb2_JB1111"
        strSQL = strSQL & ",tb2.JB1112 as tb2_JB1112"
        strSQL = strSQL & ",tb2.JB1113 as tb2_JB1113"
        strSQL = strSQL & ",tb2.JB1115 as tb2_JB1115"
        strSQL = strSQL & ",tb2.JB1116 as tb2_JB1116"
        strSQL = strSQL & ",tb2.JB1117 as tb2_JB1117"
        strSQL = strSQL & ",tb2.JB1119 as tb2_JB1119"
        strSQL = strSQL & ",tb2.JB1121 as tb2_JB1121"
        strSQL = strSQL & ",tb2.JB1122 as tb2_JB1122"
        strSQL = strSQL & ",tb2.JB1123 as tb2_JB1123"
        strSQL = strSQL & ",tb2.JB1125 as tb2_JB1125"
        strSQL = strSQL & ",tb2.JB1126 as tb2_JB1126"
        strSQL = strSQL & ",tb2.JB1127 as tb2_JB1127"
        strSQL = strSQL & ",tb2.JB1129 as tb2_JB1129"
        strSQL = strSQL & ",tb2.JB1131 as tb2_JB1131"
        strSQL = strSQL & ",tb2.JB1132 as tb2_JB1132"
        strSQL = strSQL & ",tb2.JB1133 as tb2_JB1133"
        strSQL = strSQL & ",tb2.JB1135 as tb2_JB1135"
        strSQL = strSQL & ",tb2.JB1136 as tb2_JB1136"
        strSQL = strSQL & ",tb2.JB1137 as tb2_JB1137"
        strSQL = strSQL & ",tb2.JB1139 as tb2_JB1139"
        strSQL = strSQL & ",tb2.JB1141 as tb2_JB1141"
        strSQL = strSQL & ",tb2.JB1142 as tb2_JB1142"
        strSQL = strSQL & ",tb2.JB1143 as tb2_JB1143"
        strSQL = strSQL & ",tb2.JB1145 as tb2_JB1145"
        strSQL = strSQL & ",tb2.JB1146 as tb2_JB1146"
        strSQL = strSQL & ",tb2.JB1147 as tb2_JB1147"
        strSQL = strSQL & ",tb2.JB1149 as tb2_JB1149"
        strSQL = strSQL & ",tb2.JB1151 as tb2_JB1151"
        strSQL = strSQL & ",tb2.JB1152 as tb2_JB1152"
        strSQL = strSQL & ",tb2.JB1153 as tb2_JB1153"
        strSQL = strSQL & ",tb2.JB1155 as tb2_JB1155"
        strSQL = strSQL & ",tb2.JB1156 as tb2_JB1156"
        strSQL = strSQL & ",tb2.JB1157 as tb2_JB1157"
        strSQL = strSQL & ",tb2.JB1159 as tb2_JB1159"
        strSQL = strSQL & ",tb2.JB1161 as tb2_JB1161"
        strSQL = strSQL & ",tb2.JB1162 as tb2_JB1162"
        strSQL = strSQL & ",tb2.JB1163 as tb2_JB1163"
        strSQL = strSQL & ",tb2.JB1165 as tb2_JB1165"
        strSQL = strSQL & ",tb2.JB1166 as tb2_JB1166"
        strSQL = strSQL & ",tb2.JB1167 as tb2_JB1167"
        strSQL = strSQL & ",tb2.JB1169 as tb2_JB1169"
        strSQL = strSQL & ",tb2.JB1171 as tb2_JB1171"
        strSQL = strSQL & ",tb2.JB1172 as tb2_JB1172"
        strSQL = strSQL & ",tb2.JB1173 as tb2_JB1173"
        strSQL = strSQL & ",tb2.JB1175 as tb2_JB1175"
        strSQL = strSQL & ",tb2.JB1176 as tb2_JB1176"
        strSQL = strSQL & ",tb2.JB1177 as tb2_JB1177"
        strSQL = strSQL & ",tb2.JB1179 as tb2_JB1179"
        strSQL = strSQL & ",tb2.JB1281 as tb2_JB1281"
        strSQL = strSQL & ",tb2.JB1282 as tb2_JB1282"
        strSQL = strSQL & ",tb2.JB1283 as tb2_JB1283"
        strSQL = strSQL & ",tb2.JB1285 as tb2_JB1285"
        strSQL = strSQL & ",tb2.JB1286 as tb2_JB1286"
        strSQL = strSQL & ",tb2.JB1287 as tb2_JB1287"
        strSQL = strSQL & ",tb2.JB1289 as tb2_JB1289"
        ' Four era labels are built for the years around gﾈﾝﾄﾞ, with spaces removed, and returned
        ' as constant columns. For gﾈﾝﾄﾞ 2020-04-01, GetWareki receives 2018-04-01, 2019-04-01,
        ' 2020-04-01 and 2021-04-01.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Shows the old code when oldhcd is positive and hcd otherwise, zero-padded to three
        ' digits, so hcd 7 with oldhcd 0 gives "007". A null oldhcd fails the comparison and falls
        ' to hcd.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is formatted as text on the database side, so the report receives a fixed
        ' HH24:MI:SS string.
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"
        ' VB's And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. With gﾈﾝｹﾞﾂ
        ' 2020-06-01, an insurer code of 150 gives 2020-03-01 and a code of 300 gives 2020-04-01.
        ' IIf evaluates both DateAdd calls and returns Object, which is converted implicitly to
        ' Date.
        d = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' CType turns the date into text in the current culture's format, which is what the report
        ' receives as stuki.
        strSQL = strSQL & ",'" & CType(d, String) & "' as stuki"

        strSQL = strSQL & " from JB05001 as tb1"
        ' The inner join keeps only tb1 rows that have a JB050012 row with the same NENDO, TCD and
        ' DIV.
        strSQL = strSQL & " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"
        ' The left joins keep every main row even when no master row matches, leaving nulls in the
        ' hm1 and tm1 columns.
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column collapses identical status rows into one. The join
        ' takes only the HCD 000, DIV 'J' rows, and several distinct matches would repeat each
        ' main row.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' The era rows are found by comparing yyyyMMdd strings, which order correctly because they
        ' have a fixed width. gm1, gm2 and gm3 look up gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and d respectively.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & d.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & d.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is concatenated through VB's default Date-to-string conversion, and the division
        ' filter is always 5.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.DIV = " & 5
        strSQL = strSQL & ";"

        Return strSQL

    End Function

    ''' <summary>
    ''' メッセージボックスの表示
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Writes an alert script straight into the response. pMsg1 and pMsg2 go inside a
        ' single-quoted JavaScript string, JavaScript-encoded.
        Dim msg As String
        msg = "<script language=javascript>"
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"
        ' Response.Write appends the script to whatever output is already buffered, and the page
        ' then continues its normal lifecycle.
        Response.Write(msg)

    End Sub

End Class
