' Serves the entry page for one prefecture's and fiscal year's national health insurance
' care-benefit subsidy cost summary sheet (part two). Page_Load copies the session parameter
' structure into page-level fields on every request. On the first request only, it also sets up
' the fields, fills the heading and period labels, loads the stored row through Data_Set and
' focuses the first editable box. Data_Update writes the screen back with two statements in one
' transaction. It then stores a fresh timestamp in gupdchk and Session("UpdChk"), which Page_Load
' reads back on every later request.
Imports System.Data.Odbc

Partial Public Class JB526画
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Late-bound holder for each top-level page control in the focus search below; because it
        ' is an Object, its Controls member is resolved at run time.
        Dim WR_体協計画 As Object

        'セッションタイムアウト
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so the parameter copying below
            ' runs only when the session still holds the parameter structure.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        'ページ初期処理
        'パラメータ＆セッションデータの取得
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
        ' Builds a fixed-position key from fiscal year, month, prefecture code, insurer number and
        ' division. For year 2023, month 2024/02, prefecture 7, insurer 12 and division 1 it is
        ' "2023"+"202402"+"07"+"012"+"01" = "20232024020701201". The d2 and d3 formats only pad,
        ' so a code above 99 (or 999) widens its part and shifts every later position.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        If Session("UpdChk") IsNot Nothing Then
            ' Restores the update-check stamps saved by a successful Data_Update; when the session
            ' has none, gupdchk keeps whatever it already held.
            gupdchk = Session("UpdChk")
        End If
        If Not IsPostBack Then
            '初期表示
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When the parameters mark the data as locked (gLock = 1), the register button is
            ' hidden and the back button leaves without the unsaved-data prompt.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            '会計年度
            NENDO.ReadOnly = True
            ' NENDO stays on the page hidden and read-only, holding the fiscal-year date that is
            ' set further down.
            NENDO.Visible = False

            ' The fields ending in 1 for rows 101 to 117, and the 128 group, are made read-only,
            ' so the user cannot type into them and the focus search below passes over them.
            JB1011.ReadOnly = True
            JB1021.ReadOnly = True
            JB1031.ReadOnly = True
            JB1041.ReadOnly = True
            JB1051.ReadOnly = True
            JB1061.ReadOnly = True
            JB1071.ReadOnly = True
            JB1081.ReadOnly = True
            JB1091.ReadOnly = True
            JB1101.ReadOnly = True
            JB1111.ReadOnly = True
            JB1121.ReadOnly = True
            JB1131.ReadOnly = True
            JB1141.ReadOnly = True
            JB1151.ReadOnly = True
            JB1161.ReadOnly = True
            JB1171.ReadOnly = True
            JB1281.ReadOnly = True
            JB1282.ReadOnly = True
            JB1283.ReadOnly = True
            JB1285.ReadOnly = True
            JB1286.ReadOnly = True
            JB1287.ReadOnly = True
            JB1289.ReadOnly = True

            ' Each of these fields, read-only ones included, selects its whole text on focus, so a
            ' typed value replaces the old one instead of being appended to it.
            JB1011.Attributes.Add("onfocus", "this.select();")
            JB1012.Attributes.Add("onfocus", "this.select();")
            JB1013.Attributes.Add("onfocus", "this.select();")
            JB1015.Attributes.Add("onfocus", "this.select();")
            JB1016.Attributes.Add("onfocus", "this.select();")
            JB1017.Attributes.Add("onfocus", "this.select();")
            JB1019.Attributes.Add("onfocus", "this.select();")
            JB1021.Attributes.Add("onfocus", "this.select();")
            JB1022.Attributes.Add("onfocus", "this.select();")
            JB1023.Attributes.Add("onfocus", "this.select();")
            JB1025.Attributes.Add("onfocus", "this.select();")
            JB1026.Attributes.Add("onfocus", "this.select();")
            JB1027.Attributes.Add("onfocus", "this.select();")
            JB1029.Attributes.Add("onfocus", "this.select();")
            JB1031.Attributes.Add("onfocus", "this.select();")
            JB1032.Attributes.Add("onfocus", "this.select();")
            JB1033.Attributes.Add("onfocus", "this.select();")
            JB1035.Attributes.Add("onfocus", "this.select();")
            JB1036.Attributes.Add("onfocus", "this.select();")
            JB1037.Attributes.Add("onfocus", "this.select();")
            JB1039.Attributes.Add("onfocus", "this.select();")
            JB1041.Attributes.Add("onfocus", "this.select();")
            JB1042.Attributes.Add("onfocus", "this.select();")
            JB1043.Attributes.Add("onfocus", "this.select();")
            JB1045.Attributes.Add("onfocus", "this.select();")
            JB1046.Attributes.Add("onfocus", "this.select();")
            JB1047.Attributes.Add("onfocus", "this.select();")
            JB1049.Attributes.Add("onfocus", "this.select();")
            JB1051.Attributes.Add("onfocus", "this.select();")
            JB1052.Attributes.Add("onfocus", "this.select();")
            JB1053.Attributes.Add("onfocus", "this.select();")
            JB1055.Attributes.Add("onfocus", "this.select();")
            JB1056.Attributes.Add("onfocus", "this.select();")
            JB1057.Attributes.Add("onfocus", "this.select();")
            JB1059.Attributes.Add("onfocus", "this.select();")
            JB1061.Attributes.Add("onfocus", "this.select();")
            JB1062.Attributes.Add("onfocus", "this.select();")
            JB1063.Attributes.Add("onfocus", "this.select();")
            JB1065.Attributes.Add("onfocus", "this.select();")
            JB1066.Attributes.Add("onfocus", "this.select();")
            JB1067.Attributes.Add("onfocus", "this.select();")
            JB1069.Attributes.Add("onfocus", "this.select();")
            JB1071.Attributes.Add("onfocus", "this.select();")
            JB1072.Attributes.Add("onfocus", "this.select();")
            JB1073.Attributes.Add("onfocus", "this.select();")
            JB1075.Attributes.Add("onfocus", "this.select();")
            JB1076.Attributes.Add("onfocus", "this.select();")
            JB1077.Attributes.Add("onfocus", "this.select();")
            JB1079.Attributes.Add("onfocus", "this.select();")
            JB1081.Attributes.Add("onfocus", "this.select();")
            JB1082.Attributes.Add("onfocus", "this.select();")
            JB1083.Attributes.Add("onfocus", "this.select();")
            JB1085.Attributes.Add("onfocus", "this.select();")
            JB1086.Attributes.Add("onfocus", "this.select();")
            JB1087.Attributes.Add("onfocus", "this.select();")
            JB1089.Attributes.Add("onfocus", "this.select();")
            JB1091.Attributes.Add("onfocus", "this.select();")
            JB1092.Attributes.Add("onfocus", "this.select();")
            JB1093.Attributes.Add("onfocus", "this.select();")
            JB1095.Attributes.Add("onfocus", "this.select();")
            JB1096.Attributes.Add("onfocus", "this.select();")
            JB1097.Attributes.Add("onfocus", "this.select();")
            JB1099.Attributes.Add("onfocus", "this.select();")
            JB1101.Attributes.Add("onfocus", "this.select();")
            JB1102.Attributes.Add("onfocus", "this.select();")
            JB1103.Attributes.Add("onfocus", "this.select();")
            JB1105.Attributes.Add("onfocus", "this.select();")
            JB1106.Attributes.Add("onfocus", "this.select();")
            JB1107.Attributes.Add("onfocus", "this.select();")
            JB1109.Attributes.Add("onfocus", "this.select();")
            JB1111.Attributes.Add("onfocus", "this.select();")
            JB1112.Attributes.Add("onfocus", "this.select();")
            JB1113.Attributes.Add("onfocus", "this.select();")
            JB1115.Attributes.Add("onfocus", "this.select();")
            JB1116.Attributes.Add("onfocus", "this.select();")
            JB1117.Attributes.Add("onfocus", "this.select();")
            JB1119.Attributes.Add("onfocus", "this.select();")
            JB1122.Attributes.Add("onfocus", "this.select();")
            JB1123.Attributes.Add("onfocus", "this.select();")
            JB1125.Attributes.Add("onfocus", "this.select();")
            JB1126.Attributes.Add("onfocus", "this.select();")
            JB1127.Attributes.Add("onfocus", "this.select();")
            JB1129.Attributes.Add("onfocus", "this.select();")
            JB1121.Attributes.Add("onfocus", "this.select();")
            JB1131.Attributes.Add("onfocus", "this.select();")
            JB1132.Attributes.Add("onfocus", "this.select();")
            JB1133.Attributes.Add("onfocus", "this.select();")
            JB1135.Attributes.Add("onfocus", "this.select();")
            JB1136.Attributes.Add("onfocus", "this.select();")
            JB1137.Attributes.Add("onfocus", "this.select();")
            JB1139.Attributes.Add("onfocus", "this.select();")
            JB1141.Attributes.Add("onfocus", "this.select();")
            JB1142.Attributes.Add("onfocus", "this.select();")
            JB1143.Attributes.Add("onfocus", "this.select();")
            JB1145.Attributes.Add("onfocus", "this.select();")
            JB1146.Attributes.Add("onfocus", "this.select();")
            JB1147.Attributes.Add("onfocus", "this.select();")
            JB1149.Attributes.Add("onfocus", "this.select();")
            JB1151.Attributes.Add("onfocus", "this.select();")
            JB1152.Attributes.Add("onfocus", "this.select();")
            JB1153.Attributes.Add("onfocus", "this.select();")
            JB1155.Attributes.Add("onfocus", "this.select();")
            JB1156.Attributes.Add("onfocus", "this.select();")
            JB1157.Attributes.Add("onfocus", "this.select();")
            JB1159.Attributes.Add("onfocus", "this.select();")
            JB1161.Attributes.Add("onfocus", "this.select();")
            JB1162.Attributes.Add("onfocus", "this.select();")
            JB1163.Attributes.Add("onfocus", "this.select();")
            JB1165.Attributes.Add("onfocus", "this.select();")
            JB1166.Attributes.Add("onfocus", "this.select();")
            JB1167.Attributes.Add("onfocus", "this.select();")
            JB1169.Attributes.Add("onfocus", "this.select();")
            JB1171.Attributes.Add("onfocus", "this.select();")
            JB1172.Attributes.Add("onfocus", "this.select();")
            JB1173.Attributes.Add("onfocus", "this.select();")
            JB1175.Attributes.Add("onfocus", "this.select();")
            JB1176.Attributes.Add("onfocus", "this.select();")
            JB1177.Attributes.Add("onfocus", "this.select();")
            JB1179.Attributes.Add("onfocus", "this.select();")
            JB1281.Attributes.Add("onfocus", "this.select();")
            JB1282.Attributes.Add("onfocus", "this.select();")
            JB1283.Attributes.Add("onfocus", "this.select();")
            JB1285.Attributes.Add("onfocus", "this.select();")
            JB1286.Attributes.Add("onfocus", "this.select();")
            JB1287.Attributes.Add("onfocus", "this.select();")
            JB1289.Attributes.Add("onfocus", "this.select();")



            ' Holds the full fiscal-year date in yyyy/MM/dd form, unlike the year-only parts of
            ' the check key.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　国民健康保険療養給付費負担（補助）金補助対象費用額集計表（その２）"
            ' The prefecture code is zero-padded to at least two digits; for example, 7 becomes
            ' "07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' TNM is looked up through cm.Refer with a condition built from TCD.Text, so the line
            ' above must run first.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            ' The two templates, one for the March start and one for the February end of the
            ' period, are passed with the fiscal-year date and 1 to cm.CreateItemStringWithPeriod,
            ' and its results are used in the same order.
            Dim wk_array As String() = New String() {"{0}年 3月から", "{0}年 2月迄の"}
            Dim rtn_wk As String() = cm.CreateItemStringWithPeriod(wk_array, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)

            Label1000.Text = rtn_wk(0)
            Label1001.Text = rtn_wk(1)

            ' Data_Set runs before the focus search so the loaded values are in place; its return
            ' value is ignored here, so a failed load still renders the page with the controls'
            ' default values.
            Call Data_Set()
            ' Only the direct children of each top-level control are searched, and the match
            ' compares the exact type name, so a class derived from TextBox is not chosen. Exit
            ' For leaves only the inner loop, so later containers are still searched.
            For Each WR_体協計画 In Page.Controls
                For Each ctl As Object In WR_体協計画.Controls
                    If ctl.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (ctl.Visible = True And ctl.ReadOnly = False) Then
                        ctl.Focus()
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Reads the screen's row with the query from Sql_Select_Set and hands only the first row to
    ''' Gamen_Set. Returns True whenever the query ran, even with no rows, in which case the
    ''' controls keep their defaults; any exception is shown through JMsgBox and gives False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        'データセット
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = Nothing
        Dim cn As OdbcDbIf = New OdbcDbIf
        Data_Set = False
        strSQL = Sql_Select_Set()
        Try
            cn.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            dbReader = cn.ExecuteSql2(strSQL, -1)
            If dbReader.HasRows = True Then
                dbReader.Read()
                Gamen_Set(dbReader)    '画面表示
            End If
            Data_Set = True
        Catch ex As Exception
            'テーブル排他中 が発生したときの処理
            'CTI-SePT対応（10月版該当機能）--------------------------Start
            Call JMsgBox("Data_Set", ex.Message)
            'CTI-SePT対応（10月版該当機能）--------------------------End
        Finally
            ' Runs on success and failure alike; the reader is disposed only if one was returned,
            ' while Disconnect is called even when Connect itself failed.
            If Not dbReader Is Nothing Then dbReader.Dispose()
            cn.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Runs the statements from Sql_Update_Set_01 and Sql_Update_Set_02 in one transaction. A zero
    ''' result from either is treated as another user having already changed the data: the exception
    ''' rolls back both statements, shows the message through JMsgBox, and the method returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        '画面データをDBにupdate
        Dim strSQL As String = Nothing
        Dim cn As OdbcDbIf = New OdbcDbIf
        Dim start As Boolean

        Dim wk_datetime As DateTime = DateTime.Now
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, and the millisecond is padded to 3 digits, so
        ' cutting to 20 keeps only its first digit. For example 14:07:09 and 45 ms gives
        ' "2024/03/05 14:07:090".
        gupdchk(0) = wk_datetime.ToString("yyyy/MM/dd HH:mm:ss") & wk_datetime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Data_Update = False
        start = False
        Try
            cn.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            ' start becomes True only once Connect has returned, so the Catch rolls back and
            ' disconnects only a connection that was actually opened.
            start = True
            cn.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            If cn.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If


            strSQL = Sql_Update_Set_02()
            ' Throwing here, rather than returning, makes the first statement's changes roll back
            ' as well.
            If cn.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            cn.CommitTransaction()
            cn.Disconnect()
            ' Only after the commit do slots 1 and 2 and the session copy take the new stamp; on
            ' failure they keep their old values while slot 0 already holds the new one.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            If start = True Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            'テーブル排他中 が発生したときの処理
            'CTI-SePT対応（10月版該当機能）--------------------------Start
            Call JMsgBox("Data_Updatet", ex.Message)
            'CTI-SePT対応（10月版該当機能）--------------------------End
        End Try
    End Function

End Class
