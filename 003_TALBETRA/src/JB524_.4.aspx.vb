' Code-behind for a data-entry form whose heading is a national health insurance subsidy cost
' summary table (part 2). Each request, Page_Load copies the session parameters into the page's
' g-fields, and everything later depends on them. On the first request it also marks the period
' boxes read-only, adds select-on-focus, builds the heading and period labels, and calls Data_Set.
' Data_Set runs the joined query from Sql_Select_Set and passes the first row to Gamen_Set.
' Data_Update stamps gupdchk and runs two updates in one transaction, treating an update that
' reports 0 as another user's change. It then stores the stamp back in the session, where the next
' Page_Load reads it.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class JB524画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, including postbacks, so the g-fields and gupdchk are refreshed before
    ''' any event handler or SQL builder reads them.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load


        'セッションタイムアウトチェック
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL also ends the response, so nothing below runs
            ' without a Param object in the session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' These copies of the session parameters are what Sql_Select_Set and the rest of the page
        ' read; a new field used in SQL must be copied here too, or it keeps its default value on
        ' postbacks.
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

        ' The key joins fixed-width pieces: 4 year digits, 6 year-month digits, then the
        ' prefecture code padded to 2, the insurer code to 3 and gdiv to 2. For prefecture 5,
        ' insurer 12 and gdiv 4, the tail after the 10 date digits is 0501204, giving 17
        ' characters.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        '更新チェック用テーブル
        If Not Session("UpdChk") Is Nothing Then
            ' When the session has no UpdChk entry, gupdchk keeps whatever it held before, and
            ' Data_Update writes into it by index.
            gupdchk = Session("UpdChk")
        End If

        ' The setup below runs only on the first request; on postbacks the boxes keep their
        ' read-only state, attributes and values through view state and posted data, so redoing it
        ' would overwrite what the user typed with database values.
        If Not IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With gLock equal to 1 the register button is hidden and the back button's
            ' unsaved-data confirmation is cleared, since nothing can be registered from a locked
            ' screen.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '見出し 年度
            NENDO.ReadOnly = True
            ' NENDO still receives the fiscal-year date below but is hidden, so it carries the
            ' value without showing it.
            NENDO.Visible = False

            '日時設定 --2015/12/25 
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
            JB1288.ReadOnly = True
            JB1289.ReadOnly = True


            ' Selecting the whole text on focus means typing replaces the current value instead of
            ' appending to it; the read-only boxes get the same handler, so their text is selected
            ' for copying.
            JB1011.Attributes.Add("onfocus", "this.select();")
            JB1012.Attributes.Add("onfocus", "this.select();")
            JB1013.Attributes.Add("onfocus", "this.select();")
            JB1015.Attributes.Add("onfocus", "this.select();")
            JB1016.Attributes.Add("onfocus", "this.select();")
            JB1017.Attributes.Add("onfocus", "this.select();")
            JB1018.Attributes.Add("onfocus", "this.select();")
            JB1019.Attributes.Add("onfocus", "this.select();")
            JB1021.Attributes.Add("onfocus", "this.select();")
            JB1022.Attributes.Add("onfocus", "this.select();")
            JB1023.Attributes.Add("onfocus", "this.select();")
            JB1025.Attributes.Add("onfocus", "this.select();")
            JB1026.Attributes.Add("onfocus", "this.select();")
            JB1027.Attributes.Add("onfocus", "this.select();")
            JB1028.Attributes.Add("onfocus", "this.select();")
            JB1029.Attributes.Add("onfocus", "this.select();")
            JB1031.Attributes.Add("onfocus", "this.select();")
            JB1032.Attributes.Add("onfocus", "this.select();")
            JB1033.Attributes.Add("onfocus", "this.select();")
            JB1035.Attributes.Add("onfocus", "this.select();")
            JB1036.Attributes.Add("onfocus", "this.select();")
            JB1037.Attributes.Add("onfocus", "this.select();")
            JB1038.Attributes.Add("onfocus", "this.select();")
            JB1039.Attributes.Add("onfocus", "this.select();")
            JB1041.Attributes.Add("onfocus", "this.select();")
            JB1042.Attributes.Add("onfocus", "this.select();")
            JB1043.Attributes.Add("onfocus", "this.select();")
            JB1045.Attributes.Add("onfocus", "this.select();")
            JB1046.Attributes.Add("onfocus", "this.select();")
            JB1047.Attributes.Add("onfocus", "this.select();")
            JB1048.Attributes.Add("onfocus", "this.select();")
            JB1049.Attributes.Add("onfocus", "this.select();")
            JB1051.Attributes.Add("onfocus", "this.select();")
            JB1052.Attributes.Add("onfocus", "this.select();")
            JB1053.Attributes.Add("onfocus", "this.select();")
            JB1055.Attributes.Add("onfocus", "this.select();")
            JB1056.Attributes.Add("onfocus", "this.select();")
            JB1057.Attributes.Add("onfocus", "this.select();")
            JB1058.Attributes.Add("onfocus", "this.select();")
            JB1059.Attributes.Add("onfocus", "this.select();")
            JB1061.Attributes.Add("onfocus", "this.select();")
            JB1062.Attributes.Add("onfocus", "this.select();")
            JB1063.Attributes.Add("onfocus", "this.select();")
            JB1065.Attributes.Add("onfocus", "this.select();")
            JB1066.Attributes.Add("onfocus", "this.select();")
            JB1067.Attributes.Add("onfocus", "this.select();")
            JB1068.Attributes.Add("onfocus", "this.select();")
            JB1069.Attributes.Add("onfocus", "this.select();")
            JB1071.Attributes.Add("onfocus", "this.select();")
            JB1072.Attributes.Add("onfocus", "this.select();")
            JB1073.Attributes.Add("onfocus", "this.select();")
            JB1075.Attributes.Add("onfocus", "this.select();")
            JB1076.Attributes.Add("onfocus", "this.select();")
            JB1077.Attributes.Add("onfocus", "this.select();")
            JB1078.Attributes.Add("onfocus", "this.select();")
            JB1079.Attributes.Add("onfocus", "this.select();")
            JB1081.Attributes.Add("onfocus", "this.select();")
            JB1082.Attributes.Add("onfocus", "this.select();")
            JB1083.Attributes.Add("onfocus", "this.select();")
            JB1085.Attributes.Add("onfocus", "this.select();")
            JB1086.Attributes.Add("onfocus", "this.select();")
            JB1087.Attributes.Add("onfocus", "this.select();")
            JB1088.Attributes.Add("onfocus", "this.select();")
            JB1089.Attributes.Add("onfocus", "this.select();")
            JB1091.Attributes.Add("onfocus", "this.select();")
            JB1092.Attributes.Add("onfocus", "this.select();")
            JB1093.Attributes.Add("onfocus", "this.select();")
            JB1095.Attributes.Add("onfocus", "this.select();")
            JB1096.Attributes.Add("onfocus", "this.select();")
            JB1097.Attributes.Add("onfocus", "this.select();")
            JB1098.Attributes.Add("onfocus", "this.select();")
            JB1099.Attributes.Add("onfocus", "this.select();")
            JB1101.Attributes.Add("onfocus", "this.select();")
            JB1102.Attributes.Add("onfocus", "this.select();")
            JB1103.Attributes.Add("onfocus", "this.select();")
            JB1105.Attributes.Add("onfocus", "this.select();")
            JB1106.Attributes.Add("onfocus", "this.select();")
            JB1107.Attributes.Add("onfocus", "this.select();")
            JB1108.Attributes.Add("onfocus", "this.select();")
            JB1109.Attributes.Add("onfocus", "this.select();")
            JB1111.Attributes.Add("onfocus", "this.select();")
            JB1112.Attributes.Add("onfocus", "this.select();")
            JB1113.Attributes.Add("onfocus", "this.select();")
            JB1115.Attributes.Add("onfocus", "this.select();")
            JB1116.Attributes.Add("onfocus", "this.select();")
            JB1117.Attributes.Add("onfocus", "this.select();")
            JB1118.Attributes.Add("onfocus", "this.select();")
            JB1119.Attributes.Add("onfocus", "this.select();")
            JB1122.Attributes.Add("onfocus", "this.select();")
            JB1123.Attributes.Add("onfocus", "this.select();")
            JB1125.Attributes.Add("onfocus", "this.select();")
            JB1126.Attributes.Add("onfocus", "this.select();")
            JB1127.Attributes.Add("onfocus", "this.select();")
            JB1128.Attributes.Add("onfocus", "this.select();")
            JB1129.Attributes.Add("onfocus", "this.select();")
            JB1121.Attributes.Add("onfocus", "this.select();")
            JB1131.Attributes.Add("onfocus", "this.select();")
            JB1132.Attributes.Add("onfocus", "this.select();")
            JB1133.Attributes.Add("onfocus", "this.select();")
            JB1135.Attributes.Add("onfocus", "this.select();")
            JB1136.Attributes.Add("onfocus", "this.select();")
            JB1137.Attributes.Add("onfocus", "this.select();")
            JB1138.Attributes.Add("onfocus", "this.select();")
            JB1139.Attributes.Add("onfocus", "this.select();")
            JB1141.Attributes.Add("onfocus", "this.select();")
            JB1142.Attributes.Add("onfocus", "this.select();")
            JB1143.Attributes.Add("onfocus", "this.select();")
            JB1145.Attributes.Add("onfocus", "this.select();")
            JB1146.Attributes.Add("onfocus", "this.select();")
            JB1147.Attributes.Add("onfocus", "this.select();")
            JB1148.Attributes.Add("onfocus", "this.select();")
            JB1149.Attributes.Add("onfocus", "this.select();")
            JB1151.Attributes.Add("onfocus", "this.select();")
            JB1152.Attributes.Add("onfocus", "this.select();")
            JB1153.Attributes.Add("onfocus", "this.select();")
            JB1155.Attributes.Add("onfocus", "this.select();")
            JB1156.Attributes.Add("onfocus", "this.select();")
            JB1157.Attributes.Add("onfocus", "this.select();")
            JB1158.Attributes.Add("onfocus", "this.select();")
            JB1159.Attributes.Add("onfocus", "this.select();")
            JB1161.Attributes.Add("onfocus", "this.select();")
            JB1162.Attributes.Add("onfocus", "this.select();")
            JB1163.Attributes.Add("onfocus", "this.select();")
            JB1165.Attributes.Add("onfocus", "this.select();")
            JB1166.Attributes.Add("onfocus", "this.select();")
            JB1167.Attributes.Add("onfocus", "this.select();")
            JB1168.Attributes.Add("onfocus", "this.select();")
            JB1169.Attributes.Add("onfocus", "this.select();")
            JB1171.Attributes.Add("onfocus", "this.select();")
            JB1172.Attributes.Add("onfocus", "this.select();")
            JB1173.Attributes.Add("onfocus", "this.select();")
            JB1175.Attributes.Add("onfocus", "this.select();")
            JB1176.Attributes.Add("onfocus", "this.select();")
            JB1177.Attributes.Add("onfocus", "this.select();")
            JB1178.Attributes.Add("onfocus", "this.select();")
            JB1179.Attributes.Add("onfocus", "this.select();")
            JB1281.Attributes.Add("onfocus", "this.select();")
            JB1282.Attributes.Add("onfocus", "this.select();")
            JB1283.Attributes.Add("onfocus", "this.select();")
            JB1285.Attributes.Add("onfocus", "this.select();")
            JB1286.Attributes.Add("onfocus", "this.select();")
            JB1287.Attributes.Add("onfocus", "this.select();")
            JB1288.Attributes.Add("onfocus", "this.select();")
            JB1289.Attributes.Add("onfocus", "this.select();")


            ''見出し 年度
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　国民健康保険療養給付費負担（補助）金補助対象費用額集計表（その２）"

            '抽出ｷｰ 都道府県
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' TCD has just been set to the two-digit code, so the condition string becomes, for
            ' code 5, TCD = 05, compared without quotes.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")


            '月表示設定 --2015/12/25 
            ''月の表示文字設定
            Dim dstr(1) As String
            ' Each template keeps a {0} slot, and the first two returned strings fill the two
            ' period labels in order.
            Dim rstr As String()
            dstr(0) = "{0}年 3月から"
            dstr(1) = "{0}年 2月迄の"
            rstr = cm.CreateItemStringWithPeriod(dstr, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)

            label1000.Text = rstr(0)
            Label1001.Text = rstr(1)


            'データセット
            Call Data_Set()

            '画面項目にフォーカスを設定
            For Each ctl As Object In Page.Controls
                For Each cl As Object In ctl.Controls
                    ' The type name must match exactly, so a class derived from TextBox is not
                    ' picked. ReadOnly and Focus are reached through late binding on Object.
                    If cl.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If cl.Visible = True And cl.ReadOnly = False Then
                            cl.Focus()
                            ' Exit For leaves only the inner loop, so each top-level container can
                            ' still call Focus once for its own first editable box.
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the query ran, whether or not a row came back, and False only when an
    ''' exception was caught and reported through JMsgBox.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim ODR As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim cn As New OdbcDbIf
        Dim rtn As Boolean = False

        'セッティング
        strSQL = Sql_Select_Set()

        Try

            ' The connection is opened inside the Try so that a failure here is reported the same
            ' way as a query failure, and Finally still reaches Disconnect.
            cn.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)

            ODR = cn.ExecuteSql2(strSQL, -1)

            ' The inner join in Sql_Select_Set returns no row unless both tables have a matching
            ' entry; in that case Gamen_Set is skipped and the form stays empty.
            If ODR.HasRows Then

                'データリードと画面セット
                ODR.Read()

                '画面セット
                Gamen_Set(ODR)
            End If

            rtn = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before the connection is closed. When Connect or ExecuteSql2
            ' throws, ODR is still Nothing and only Disconnect runs.
            If Not ODR Is Nothing Then ODR.Dispose()
            cn.Disconnect()
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Returns True only after both updates and the commit succeed. On any failure the transaction
    ''' is rolled back, the message is shown through JMsgBox, and the session copy of UpdChk is left
    ''' as it was.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim cn As New OdbcDbIf
        Dim tran As Boolean = False
        Dim rtn As Boolean = False

        '更新チェック用テーブルの更新
        Dim st As Date = DateTime.Now
        ' The stamp is 19 characters of date and time followed by the milliseconds padded to 3
        ' digits. Cutting to 20 keeps only the first millisecond digit, so 470 ms leaves 4, and
        ' 47 ms and 7 ms leave 0.
        gupdchk(0) = st.ToString("yyyy/MM/dd HH:mm:ss") & st.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            cn.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)

            ' tran is set before BeginTransaction, so a failure inside BeginTransaction still
            ' leads to a rollback attempt; a failure in Connect leaves tran False, and the catch
            ' block then neither rolls back nor disconnects.
            tran = True
            cn.BeginTransaction()


            strSQL = Sql_Update_Set_01()

            ' A result of 0 from either statement is treated as another user having processed the
            ' record first: the exception aborts the transaction, and its message tells the user
            ' to return to the menu.
            If cn.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The second statement runs in the same transaction, so a 0 here also undoes the first
            ' update.
            strSQL = Sql_Update_Set_02()

            If cn.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Commit happens before the session is touched, so UpdChk records the new stamp only
            ' once both updates are durable.
            cn.CommitTransaction()
            cn.Disconnect()
            ' After a successful save, all three slots hold the same stamp, and the array is
            ' written back to the session, where Page_Load reloads it into gupdchk on the next
            ' request.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            Session("UpdChk") = gupdchk

            rtn = True
        Catch ex As Exception
            If tran Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Builds a single SELECT joining JB05001 (tb1) and JB050012 (tb2). Every column is aliased
    ''' with a tb1_ or tb2_ prefix, so the reader's column names show which table each value came
    ''' from and the two UPDCHK columns do not clash.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""


        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.JB1012 as tb1_JB1012"
        strSQL = strSQL & ",tb1.JB1013 as tb1_JB1013"
        strSQL = strSQL & ",tb1.JB1015 as tb1_JB1015"
        strSQL = strSQL & ",tb1.JB1016 as tb1_JB1016"
        strSQL = strSQL & ",tb1.JB1017 as tb1_JB1017"
        strSQL = strSQL & ",tb1.JB1019 as tb1_JB1019"
        strSQL = strSQL & ",tb1.JB1022 as tb1_JB1022"
        strSQL = strSQL & ",tb1.JB1023 as tb1_JB1023"
        strSQL = strSQL & ",tb1.JB1025 as tb1_JB1025"
        strSQL = strSQL & ",tb1.JB1026 as tb1_JB1026"
        strSQL = strSQL & ",tb1.JB1027 as tb1_JB1027"
        strSQL = strSQL & ",tb1.JB1029 as tb1_JB1029"
        strSQL = strSQL & ",tb1.JB1032 as tb1_JB1032"
        strSQL = strSQL & ",tb1.JB1033 as tb1_JB1033"
        strSQL = strSQL & ",tb1.JB1035 as tb1_JB1035"
        strSQL = strSQL & ",tb1.JB1036 as tb1_JB1036"
        strSQL = strSQL & ",tb1.JB1037 as tb1_JB1037"
        strSQL = strSQL & ",tb1.JB1039 as tb1_JB1039"
        strSQL = strSQL & ",tb1.JB1042 as tb1_JB1042"
        strSQL = strSQL & ",tb1.JB1043 as tb1_JB1043"
        strSQL = strSQL & ",tb1.JB1045 as tb1_JB1045"
        strSQL = strSQL & ",tb1.JB1046 as tb1_JB1046"
        strSQL = strSQL & ",tb1.JB1047 as tb1_JB1047"
        strSQL = strSQL & ",tb1.JB1049 as tb1_JB1049"
        strSQL = strSQL & ",tb1.JB1052 as tb1_JB1052"
        strSQL = strSQL & ",tb1.JB1053 as tb1_JB1053"
        strSQL = strSQL & ",tb1.JB1055 as tb1_JB1055"
        strSQL = strSQL & ",tb1.JB1056 as tb1_JB1056"
        strSQL = strSQL & ",tb1.JB1057 as tb1_JB1057"
        strSQL = strSQL & ",tb1.JB1059 as tb1_JB1059"
        strSQL = strSQL & ",tb1.JB1062 as tb1_JB1062"
        strSQL = strSQL & ",tb1.JB1063 as tb1_JB1063"
        strSQL = strSQL & ",tb1.JB1065 as tb1_JB1065"
        strSQL = strSQL & ",tb1.JB1066 as tb1_JB1066"
        strSQL = strSQL & ",tb1.JB1067 as tb1_JB1067"
        strSQL = strSQL & ",tb1.JB1069 as tb1_JB1069"
        strSQL = strSQL & ",tb1.JB1072 as tb1_JB1072"
        strSQL = strSQL & ",tb1.JB1073 as tb1_JB1073"
        strSQL = strSQL & ",tb1.JB1075 as tb1_JB1075"
        strSQL = strSQL & ",tb1.JB1076 as tb1_JB1076"
        strSQL = strSQL & ",tb1.JB1077 as tb1_JB1077"
        strSQL = strSQL & ",tb1.JB1079 as tb1_JB1079"
        strSQL = strSQL & ",tb1.JB1082 as tb1_JB1082"
        strSQL = strSQL & ",tb1.JB1083 as tb1_JB1083"
        strSQL = strSQL & ",tb1.JB1085 as tb1_JB1085"
        strSQL = strSQL & ",tb1.JB1086 as tb1_JB1086"
        strSQL = strSQL & ",tb1.JB1087 as tb1_JB1087"
        strSQL = strSQL & ",tb1.JB1089 as tb1_JB1089"
        strSQL = strSQL & ",tb1.JB1092 as tb1_JB1092"
        strSQL = strSQL & ",tb1.JB1093 as tb1_JB1093"
        strSQL = strSQL & ",tb1.JB1095 as tb1_JB1095"
        strSQL = strSQL & ",tb1.JB1096 as tb1_JB1096"
        strSQL = strSQL & ",tb1.JB1097 as tb1_JB1097"
        strSQL = strSQL & ",tb1.JB1099 as tb1_JB1099"

        ' The columns are grouped by role, not by number: the xx8 columns, then the JB110x row,
        ' then the xx1 columns that fill the read-only boxes. Reordering them changes ordinal
        ' positions, but the aliases stay the same.
        strSQL = strSQL & ",tb1.JB1018 as tb1_JB1018"
        strSQL = strSQL & ",tb1.JB1028 as tb1_JB1028"
        strSQL = strSQL & ",tb1.JB1038 as tb1_JB1038"
        strSQL = strSQL & ",tb1.JB1048 as tb1_JB1048"
        strSQL = strSQL & ",tb1.JB1058 as tb1_JB1058"
        strSQL = strSQL & ",tb1.JB1068 as tb1_JB1068"
        strSQL = strSQL & ",tb1.JB1078 as tb1_JB1078"
        strSQL = strSQL & ",tb1.JB1088 as tb1_JB1088"
        strSQL = strSQL & ",tb1.JB1098 as tb1_JB1098"

        strSQL = strSQL & ",tb1.JB1102 as tb1_JB1102"
        strSQL = strSQL & ",tb1.JB1103 as tb1_JB1103"
        strSQL = strSQL & ",tb1.JB1105 as tb1_JB1105"
        strSQL = strSQL & ",tb1.JB1106 as tb1_JB1106"
        strSQL = strSQL & ",tb1.JB1107 as tb1_JB1107"
        strSQL = strSQL & ",tb1.JB1109 as tb1_JB1109"
        strSQL = strSQL & ",tb1.JB1108 as tb1_JB1108"

        strSQL = strSQL & ",tb1.JB1011 as tb1_JB1011"
        strSQL = strSQL & ",tb1.JB1021 as tb1_JB1021"
        strSQL = strSQL & ",tb1.JB1031 as tb1_JB1031"
        strSQL = strSQL & ",tb1.JB1041 as tb1_JB1041"
        strSQL = strSQL & ",tb1.JB1051 as tb1_JB1051"
        strSQL = strSQL & ",tb1.JB1061 as tb1_JB1061"
        strSQL = strSQL & ",tb1.JB1071 as tb1_JB1071"
        strSQL = strSQL & ",tb1.JB1081 as tb1_JB1081"
        strSQL = strSQL & ",tb1.JB1091 as tb1_JB1091"
        strSQL = strSQL & ",tb1.JB1101 as tb1_JB1101"

        ' Rows JB111x to JB117x and JB128x come from the second table. JB112x is also read here,
        ' even though tb1 has no JB112x columns in this list.
        strSQL = strSQL & ",tb2.JB1112 as tb2_JB1112"
        strSQL = strSQL & ",tb2.JB1113 as tb2_JB1113"
        strSQL = strSQL & ",tb2.JB1115 as tb2_JB1115"
        strSQL = strSQL & ",tb2.JB1116 as tb2_JB1116"
        strSQL = strSQL & ",tb2.JB1117 as tb2_JB1117"
        strSQL = strSQL & ",tb2.JB1119 as tb2_JB1119"
        strSQL = strSQL & ",tb2.JB1118 as tb2_JB1118"

        strSQL = strSQL & ",tb2.JB1122 as tb2_JB1122"
        strSQL = strSQL & ",tb2.JB1123 as tb2_JB1123"
        strSQL = strSQL & ",tb2.JB1125 as tb2_JB1125"
        strSQL = strSQL & ",tb2.JB1126 as tb2_JB1126"
        strSQL = strSQL & ",tb2.JB1127 as tb2_JB1127"
        strSQL = strSQL & ",tb2.JB1129 as tb2_JB1129"
        strSQL = strSQL & ",tb2.JB1128 as tb2_JB1128"

        strSQL = strSQL & ",tb2.JB1132 as tb2_JB1132"
        strSQL = strSQL & ",tb2.JB1133 as tb2_JB1133"
        strSQL = strSQL & ",tb2.JB1135 as tb2_JB1135"
        strSQL = strSQL & ",tb2.JB1136 as tb2_JB1136"
        strSQL = strSQL & ",tb2.JB1137 as tb2_JB1137"
        strSQL = strSQL & ",tb2.JB1139 as tb2_JB1139"
        strSQL = strSQL & ",tb2.JB1138 as tb2_JB1138"

        strSQL = strSQL & ",tb2.JB1142 as tb2_JB1142"
        strSQL = strSQL & ",tb2.JB1143 as tb2_JB1143"
        strSQL = strSQL & ",tb2.JB1145 as tb2_JB1145"
        strSQL = strSQL & ",tb2.JB1146 as tb2_JB1146"
        strSQL = strSQL & ",tb2.JB1147 as tb2_JB1147"
        strSQL = strSQL & ",tb2.JB1149 as tb2_JB1149"
        strSQL = strSQL & ",tb2.JB1148 as tb2_JB1148"

        strSQL = strSQL & ",tb2.JB1152 as tb2_JB1152"
        strSQL = strSQL & ",tb2.JB1153 as tb2_JB1153"
        strSQL = strSQL & ",tb2.JB1155 as tb2_JB1155"
        strSQL = strSQL & ",tb2.JB1156 as tb2_JB1156"
        strSQL = strSQL & ",tb2.JB1157 as tb2_JB1157"
        strSQL = strSQL & ",tb2.JB1159 as tb2_JB1159"
        strSQL = strSQL & ",tb2.JB1158 as tb2_JB1158"

        strSQL = strSQL & ",tb2.JB1162 as tb2_JB1162"
        strSQL = strSQL & ",tb2.JB1163 as tb2_JB1163"
        strSQL = strSQL & ",tb2.JB1165 as tb2_JB1165"
        strSQL = strSQL & ",tb2.JB1166 as tb2_JB1166"
        strSQL = strSQL & ",tb2.JB1167 as tb2_JB1167"
        strSQL = strSQL & ",tb2.JB1169 as tb2_JB1169"
        strSQL = strSQL & ",tb2.JB1168 as tb2_JB1168"

        strSQL = strSQL & ",tb2.JB1172 as tb2_JB1172"
        strSQL = strSQL & ",tb2.JB1173 as tb2_JB1173"
        strSQL = strSQL & ",tb2.JB1175 as tb2_JB1175"
        strSQL = strSQL & ",tb2.JB1176 as tb2_JB1176"
        strSQL = strSQL & ",tb2.JB1177 as tb2_JB1177"
        strSQL = strSQL & ",tb2.JB1179 as tb2_JB1179"
        strSQL = strSQL & ",tb2.JB1178 as tb2_JB1178"

        strSQL = strSQL & ",tb2.JB1111 as tb2_JB1111"
        strSQL = strSQL & ",tb2.JB1121 as tb2_JB1121"
        strSQL = strSQL & ",tb2.JB1131 as tb2_JB1131"
        strSQL = strSQL & ",tb2.JB1141 as tb2_JB1141"
        strSQL = strSQL & ",tb2.JB1151 as tb2_JB1151"
        strSQL = strSQL & ",tb2.JB1161 as tb2_JB1161"
        strSQL = strSQL & ",tb2.JB1171 as tb2_JB1171"

        strSQL = strSQL & ",tb2.JB1281 as tb2_JB1281"
        strSQL = strSQL & ",tb2.JB1282 as tb2_JB1282"
        strSQL = strSQL & ",tb2.JB1283 as tb2_JB1283"
        strSQL = strSQL & ",tb2.JB1285 as tb2_JB1285"
        strSQL = strSQL & ",tb2.JB1286 as tb2_JB1286"
        strSQL = strSQL & ",tb2.JB1287 as tb2_JB1287"
        strSQL = strSQL & ",tb2.JB1288 as tb2_JB1288"
        strSQL = strSQL & ",tb2.JB1289 as tb2_JB1289"


        ' Both tables' UPDCHK values are selected under separate aliases, so each table's current
        ' value is available from the same row.
        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL = strSQL & ",tb2.UPDCHK as tb2_UPDCHK"
        strSQL = strSQL & " from JB05001 as tb1"
        ' The join matches on NENDO, TCD and DIV, so the tb2 columns always come from the same
        ' year, prefecture and division as the tb1 row.
        strSQL = strSQL & " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"
        ' gﾈﾝﾄﾞ is turned into text by string concatenation and quoted, while the prefecture code
        ' below is compared as an unquoted number.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The division is fixed at 4 in this query; gdiv is used only when building gchkkey.
        strSQL = strSQL & "  and   tb1.DIV = 4"
        strSQL = strSQL & ";"

        Return strSQL
    End Function
End Class
