' Shows one joined record from tables JB05001 and JB050012 as a grid of text boxes, picked by the
' session's year, prefecture number and a fixed DIV of 3, and can write edits back in a single
' transaction. Page_Load needs the Param object in session and copies its values into page fields.
' It builds gchkkey and restores gupdchk from session. On the first request it sets up buttons,
' read-only cells, headings and labels, then calls Data_Set. Data_Set runs the query from
' Sql_Select_Set and hands the first row to Gamen_Set. Data_Update stamps gupdchk(0), runs two
' update statements together and publishes the stamp to session only after commit.
Partial Public Class JB523画
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Without Param no page field can be filled, so the user is sent back to login with a
        ' timeout flag. Response.Redirect with only a URL ends the response, so the copying below
        ' runs only when Param exists.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        ' Every value used later by the SQL and the headings comes from pm. A change made on
        ' another page reaches this one only when it is written into the session Param object.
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
        ' The key is 17 characters: 4 for the year of gﾈﾝﾄﾞ, 6 for the year and month of gﾈﾝｹﾞﾂ,
        ' then zero-padded prefecture, insurer and div numbers. Prefecture 5, insurer 7 and div 3
        ' become "05", "007" and "03".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & _
                gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                gdiv.ToString("d2")
        ' Restoring the array from session lets a stamp written by Data_Update on an earlier
        ' postback survive into this request. When the session holds nothing, gupdchk keeps
        ' whatever the field was declared with.
        If Not (Session("UpdChk") Is Nothing) Then
            gupdchk = Session("UpdChk")
        End If
        If Not IsPostBack Then
            '画面初期値設定
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When the record is locked, registering is impossible. The save button is hidden and
            ' the back button loses its confirm prompt, since there is nothing to lose.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' NENDO keeps the full year date as text but is hidden and never edited.
            NENDO.ReadOnly = True
            NENDO.Visible = False
            ' Cells whose names end in 1, and the JB128x cells, are shown but not editable. The
            ' remaining JB cells stay editable.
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
            JB1289.ReadOnly = True
            ' Focusing any cell, read-only or not, selects its whole text. Typing then replaces
            ' the value instead of appending to it.
            JB1011.Attributes.Add("onfocus", "this.select();")
            JB1012.Attributes.Add("onfocus", "this.select();")
            JB1013.Attributes.Add("onfocus", "this.select();")
            JB1015.Attributes.Add("onfocus", "this.select();")
            JB1016.Attributes.Add("onfocus", "this.select();")
            JB1019.Attributes.Add("onfocus", "this.select();")
            JB1021.Attributes.Add("onfocus", "this.select();")
            JB1022.Attributes.Add("onfocus", "this.select();")
            JB1023.Attributes.Add("onfocus", "this.select();")
            JB1025.Attributes.Add("onfocus", "this.select();")
            JB1026.Attributes.Add("onfocus", "this.select();")
            JB1029.Attributes.Add("onfocus", "this.select();")
            JB1031.Attributes.Add("onfocus", "this.select();")
            JB1032.Attributes.Add("onfocus", "this.select();")
            JB1033.Attributes.Add("onfocus", "this.select();")
            JB1035.Attributes.Add("onfocus", "this.select();")
            JB1036.Attributes.Add("onfocus", "this.select();")
            JB1039.Attributes.Add("onfocus", "this.select();")
            JB1041.Attributes.Add("onfocus", "this.select();")
            JB1042.Attributes.Add("onfocus", "this.select();")
            JB1043.Attributes.Add("onfocus", "this.select();")
            JB1045.Attributes.Add("onfocus", "this.select();")
            JB1046.Attributes.Add("onfocus", "this.select();")
            JB1049.Attributes.Add("onfocus", "this.select();")
            JB1051.Attributes.Add("onfocus", "this.select();")
            JB1052.Attributes.Add("onfocus", "this.select();")
            JB1053.Attributes.Add("onfocus", "this.select();")
            JB1055.Attributes.Add("onfocus", "this.select();")
            JB1056.Attributes.Add("onfocus", "this.select();")
            JB1059.Attributes.Add("onfocus", "this.select();")
            JB1061.Attributes.Add("onfocus", "this.select();")
            JB1062.Attributes.Add("onfocus", "this.select();")
            JB1063.Attributes.Add("onfocus", "this.select();")
            JB1065.Attributes.Add("onfocus", "this.select();")
            JB1066.Attributes.Add("onfocus", "this.select();")
            JB1069.Attributes.Add("onfocus", "this.select();")
            JB1071.Attributes.Add("onfocus", "this.select();")
            JB1072.Attributes.Add("onfocus", "this.select();")
            JB1073.Attributes.Add("onfocus", "this.select();")
            JB1075.Attributes.Add("onfocus", "this.select();")
            JB1076.Attributes.Add("onfocus", "this.select();")
            JB1079.Attributes.Add("onfocus", "this.select();")
            JB1081.Attributes.Add("onfocus", "this.select();")
            JB1082.Attributes.Add("onfocus", "this.select();")
            JB1083.Attributes.Add("onfocus", "this.select();")
            JB1085.Attributes.Add("onfocus", "this.select();")
            JB1086.Attributes.Add("onfocus", "this.select();")
            JB1089.Attributes.Add("onfocus", "this.select();")
            JB1091.Attributes.Add("onfocus", "this.select();")
            JB1092.Attributes.Add("onfocus", "this.select();")
            JB1093.Attributes.Add("onfocus", "this.select();")
            JB1095.Attributes.Add("onfocus", "this.select();")
            JB1096.Attributes.Add("onfocus", "this.select();")
            JB1099.Attributes.Add("onfocus", "this.select();")
            JB1101.Attributes.Add("onfocus", "this.select();")
            JB1102.Attributes.Add("onfocus", "this.select();")
            JB1103.Attributes.Add("onfocus", "this.select();")
            JB1105.Attributes.Add("onfocus", "this.select();")
            JB1106.Attributes.Add("onfocus", "this.select();")
            JB1109.Attributes.Add("onfocus", "this.select();")
            JB1111.Attributes.Add("onfocus", "this.select();")
            JB1112.Attributes.Add("onfocus", "this.select();")
            JB1113.Attributes.Add("onfocus", "this.select();")
            JB1115.Attributes.Add("onfocus", "this.select();")
            JB1116.Attributes.Add("onfocus", "this.select();")
            JB1119.Attributes.Add("onfocus", "this.select();")
            JB1122.Attributes.Add("onfocus", "this.select();")
            JB1123.Attributes.Add("onfocus", "this.select();")
            JB1125.Attributes.Add("onfocus", "this.select();")
            JB1126.Attributes.Add("onfocus", "this.select();")
            JB1129.Attributes.Add("onfocus", "this.select();")
            JB1121.Attributes.Add("onfocus", "this.select();")
            JB1131.Attributes.Add("onfocus", "this.select();")
            JB1132.Attributes.Add("onfocus", "this.select();")
            JB1133.Attributes.Add("onfocus", "this.select();")
            JB1135.Attributes.Add("onfocus", "this.select();")
            JB1136.Attributes.Add("onfocus", "this.select();")
            JB1139.Attributes.Add("onfocus", "this.select();")
            JB1141.Attributes.Add("onfocus", "this.select();")
            JB1142.Attributes.Add("onfocus", "this.select();")
            JB1143.Attributes.Add("onfocus", "this.select();")
            JB1145.Attributes.Add("onfocus", "this.select();")
            JB1146.Attributes.Add("onfocus", "this.select();")
            JB1149.Attributes.Add("onfocus", "this.select();")
            JB1151.Attributes.Add("onfocus", "this.select();")
            JB1152.Attributes.Add("onfocus", "this.select();")
            JB1153.Attributes.Add("onfocus", "this.select();")
            JB1155.Attributes.Add("onfocus", "this.select();")
            JB1156.Attributes.Add("onfocus", "this.select();")
            JB1159.Attributes.Add("onfocus", "this.select();")
            JB1161.Attributes.Add("onfocus", "this.select();")
            JB1162.Attributes.Add("onfocus", "this.select();")
            JB1163.Attributes.Add("onfocus", "this.select();")
            JB1165.Attributes.Add("onfocus", "this.select();")
            JB1166.Attributes.Add("onfocus", "this.select();")
            JB1169.Attributes.Add("onfocus", "this.select();")
            JB1171.Attributes.Add("onfocus", "this.select();")
            JB1172.Attributes.Add("onfocus", "this.select();")
            JB1173.Attributes.Add("onfocus", "this.select();")
            JB1175.Attributes.Add("onfocus", "this.select();")
            JB1176.Attributes.Add("onfocus", "this.select();")
            JB1179.Attributes.Add("onfocus", "this.select();")
            JB1281.Attributes.Add("onfocus", "this.select();")
            JB1282.Attributes.Add("onfocus", "this.select();")
            JB1283.Attributes.Add("onfocus", "this.select();")
            JB1285.Attributes.Add("onfocus", "this.select();")
            JB1286.Attributes.Add("onfocus", "this.select();")
            JB1289.Attributes.Add("onfocus", "this.select();")

            ' The year is rendered with cm.GetWarekiR and placed in front of the fixed title text.
            ' That call gets the year date as an eight-digit yyyyMMdd string.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　国民健康保険療養給付費負担（補助）金補助対象費用額集計表（その２）"
            ' The "00" format pads the prefecture number, so 5 becomes "05". The same text forms
            ' the lookup condition on the next line, for example "TCD = 05".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            ' Both templates carry a {0} placeholder. cm.CreateItemStringWithPeriod fills them
            ' from the year date and the argument 1, and its first two results go to the two
            ' period labels.
            Dim aryTag As String() = New String(1) {"{0}年 3月から", "{0}年 2月迄の"}
            Dim aryWk2 As String() = cm.CreateItemStringWithPeriod(aryTag, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)
            Me.Label1000.Text = aryWk2(0)
            Me.label1001.Text = aryWk2(1)

            ' The Boolean result is ignored. If loading fails, the error is shown through JMsgBox
            ' and the cells keep their markup values.
            Call Data_Set()

            'テキスト ボックス、チェック ボックス、ドロップダウンにフォーカス設定
            Dim objCtl1 As Object
            Dim objCtl2 As Object
            ' Only two levels are searched: the page's direct controls and their children. Exit
            ' For leaves only the inner loop, so each container can make its own Focus call.
            For Each objCtl1 In Me.Page.Controls
                For Each objCtl2 In objCtl1.Controls
                    ' The objects are late-bound. The type test comes first and AndAlso skips the
                    ' rest for non-TextBoxes, so ReadOnly is read only on controls that have it.
                    If objCtl2.GetType.ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (objCtl2.Visible = True And objCtl2.ReadOnly = False) Then
                        objCtl2.Focus()
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True after a successful query even when no row matches; in that case Gamen_Set is
    ''' not called and the cells stay empty. It returns False only when an exception was reported
    ''' through JMsgBox.
    ''' </summary>
    Private Function Data_Set() As Boolean
        ' Despite its name, this holds a forward-only data reader, not an adapter.
        Dim MainDataAdapter As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim win As New OdbcDbIf
        'SQLコマンドの設定
        SqlStr = Sql_Select_Set()
        ' The result is set to False before the Try, so the Exit Function in the Catch returns
        ' False.
        Data_Set = False
        Try
            '接続オープン
            win.Connect("kokuho", "kokuho", "kokuho")
            MainDataAdapter = win.ExecuteSql2(SqlStr)
            ' Only the first row is read. The query filters on year, prefecture and DIV, so any
            ' further rows for the same key would be ignored.
            If MainDataAdapter.HasRows Then
                'リーダーの読込み
                MainDataAdapter.Read()
                '画面展開
                Gamen_Set(MainDataAdapter)
            End If
            Data_Set = True
        Catch myerror As Exception
            Call JMsgBox("Data_Set", myerror.Message)
            Exit Function
        Finally
            ' The Finally block runs on both success and error, so the reader is disposed and the
            ' connection closed either way. The Nothing check covers a failure before ExecuteSql2
            ' returned.
            If Not MainDataAdapter Is Nothing Then MainDataAdapter.Dispose()
            win.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Returns True only after both updates and the commit succeed. On any failure the transaction
    ''' is rolled back when one was opened, the message goes through JMsgBox, and the result stays
    ''' False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim SQLStr As String = ""
        Dim win As New OdbcDbIf
        ' The flag turns True only after Connect returns. A failed Connect therefore skips the
        ' rollback and disconnect in the Catch.
        Dim 接続In As Boolean = False
        Dim dt As Date = Date.Now

        ' The formatted date and time are 19 characters, and the milliseconds (padded to 3 digits) are
        ' appended after them. Cutting to 20 characters keeps only the first digit: 789 ms gives
        ' "7", 5 ms gives "0".
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' gupdchk(0) is reassigned before the Try, so it keeps the new stamp even when the update
        ' is rolled back. Slots 1 and 2 and the session copy change only after commit.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            win.Connect("kokuho", "kokuho", "kokuho")
            接続In = True
            'トランザクションスタート
            win.BeginTransaction()
            SQLStr = Sql_Update_Set_01()
            ' A result of zero from either statement is treated as another user having already
            ' processed the data. The exception sends control to the Catch, so neither statement
            ' stays applied.
            If win.ExecuteSql5(SQLStr) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            SQLStr = Sql_Update_Set_02()
            If win.ExecuteSql5(SQLStr) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The commit happens before the stamps are copied. A failure in the commit itself
            ' still reaches the rollback path and leaves the session untouched.
            win.CommitTransaction()
            win.Disconnect()
            ' All three slots get the same stamp. Storing the array in session is what Page_Load
            ' restores on the next request.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch myerror As Exception
            If 接続In Then
                win.RollbackTransaction()
                win.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", myerror.Message)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Builds one SELECT over both tables. Each column is aliased with its table prefix, so the two
    ''' UPDCHK columns and the JB columns stay distinct in the result.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.JB1012 as tb1_JB1012"
        strSQL &= ",tb1.JB1013 as tb1_JB1013"
        strSQL &= ",tb1.JB1015 as tb1_JB1015"
        strSQL &= ",tb1.JB1016 as tb1_JB1016"
        strSQL &= ",tb1.JB1019 as tb1_JB1019"
        strSQL &= ",tb1.JB1022 as tb1_JB1022"
        strSQL &= ",tb1.JB1023 as tb1_JB1023"
        strSQL &= ",tb1.JB1025 as tb1_JB1025"
        strSQL &= ",tb1.JB1026 as tb1_JB1026"
        strSQL &= ",tb1.JB1029 as tb1_JB1029"
        strSQL &= ",tb1.JB1032 as tb1_JB1032"
        strSQL &= ",tb1.JB1033 as tb1_JB1033"
        strSQL &= ",tb1.JB1035 as tb1_JB1035"
        strSQL &= ",tb1.JB1036 as tb1_JB1036"
        strSQL &= ",tb1.JB1039 as tb1_JB1039"
        strSQL &= ",tb1.JB1042 as tb1_JB1042"
        strSQL &= ",tb1.JB1043 as tb1_JB1043"
        strSQL &= ",tb1.JB1045 as tb1_JB1045"
        strSQL &= ",tb1.JB1046 as tb1_JB1046"
        strSQL &= ",tb1.JB1049 as tb1_JB1049"
        strSQL &= ",tb1.JB1052 as tb1_JB1052"
        strSQL &= ",tb1.JB1053 as tb1_JB1053"
        strSQL &= ",tb1.JB1055 as tb1_JB1055"
        strSQL &= ",tb1.JB1056 as tb1_JB1056"
        strSQL &= ",tb1.JB1059 as tb1_JB1059"
        strSQL &= ",tb1.JB1062 as tb1_JB1062"
        strSQL &= ",tb1.JB1063 as tb1_JB1063"
        strSQL &= ",tb1.JB1065 as tb1_JB1065"
        strSQL &= ",tb1.JB1066 as tb1_JB1066"
        strSQL &= ",tb1.JB1069 as tb1_JB1069"
        strSQL &= ",tb1.JB1072 as tb1_JB1072"
        strSQL &= ",tb1.JB1073 as tb1_JB1073"
        strSQL &= ",tb1.JB1075 as tb1_JB1075"
        strSQL &= ",tb1.JB1076 as tb1_JB1076"
        strSQL &= ",tb1.JB1079 as tb1_JB1079"
        strSQL &= ",tb1.JB1082 as tb1_JB1082"
        strSQL &= ",tb1.JB1083 as tb1_JB1083"
        strSQL &= ",tb1.JB1085 as tb1_JB1085"
        strSQL &= ",tb1.JB1086 as tb1_JB1086"
        strSQL &= ",tb1.JB1089 as tb1_JB1089"
        strSQL &= ",tb1.JB1092 as tb1_JB1092"
        strSQL &= ",tb1.JB1093 as tb1_JB1093"
        strSQL &= ",tb1.JB1095 as tb1_JB1095"
        strSQL &= ",tb1.JB1096 as tb1_JB1096"
        strSQL &= ",tb1.JB1099 as tb1_JB1099"
        strSQL &= ",tb1.JB1102 as tb1_JB1102"
        strSQL &= ",tb1.JB1103 as tb1_JB1103"
        strSQL &= ",tb1.JB1105 as tb1_JB1105"
        strSQL &= ",tb1.JB1106 as tb1_JB1106"
        strSQL &= ",tb1.JB1109 as tb1_JB1109"
        ' These tb1 columns share names with the cells Page_Load makes read-only, JB1011 through
        ' JB1101.
        strSQL &= ",tb1.JB1011 as tb1_JB1011"
        strSQL &= ",tb1.JB1021 as tb1_JB1021"
        strSQL &= ",tb1.JB1031 as tb1_JB1031"
        strSQL &= ",tb1.JB1041 as tb1_JB1041"
        strSQL &= ",tb1.JB1051 as tb1_JB1051"
        strSQL &= ",tb1.JB1061 as tb1_JB1061"
        strSQL &= ",tb1.JB1071 as tb1_JB1071"
        strSQL &= ",tb1.JB1081 as tb1_JB1081"
        strSQL &= ",tb1.JB1091 as tb1_JB1091"
        strSQL &= ",tb1.JB1101 as tb1_JB1101"
        strSQL &= ",tb2.JB1112 as tb2_JB1112"
        strSQL &= ",tb2.JB1113 as tb2_JB1113"
        strSQL &= ",tb2.JB1115 as tb2_JB1115"
        strSQL &= ",tb2.JB1116 as tb2_JB1116"
        strSQL &= ",tb2.JB1119 as tb2_JB1119"
        strSQL &= ",tb2.JB1122 as tb2_JB1122"
        strSQL &= ",tb2.JB1123 as tb2_JB1123"
        strSQL &= ",tb2.JB1125 as tb2_JB1125"
        strSQL &= ",tb2.JB1126 as tb2_JB1126"
        strSQL &= ",tb2.JB1129 as tb2_JB1129"
        strSQL &= ",tb2.JB1132 as tb2_JB1132"
        strSQL &= ",tb2.JB1133 as tb2_JB1133"
        strSQL &= ",tb2.JB1135 as tb2_JB1135"
        strSQL &= ",tb2.JB1136 as tb2_JB1136"
        strSQL &= ",tb2.JB1139 as tb2_JB1139"
        strSQL &= ",tb2.JB1142 as tb2_JB1142"
        strSQL &= ",tb2.JB1143 as tb2_JB1143"
        strSQL &= ",tb2.JB1145 as tb2_JB1145"
        strSQL &= ",tb2.JB1146 as tb2_JB1146"
        strSQL &= ",tb2.JB1149 as tb2_JB1149"
        strSQL &= ",tb2.JB1152 as tb2_JB1152"
        strSQL &= ",tb2.JB1153 as tb2_JB1153"
        strSQL &= ",tb2.JB1155 as tb2_JB1155"
        strSQL &= ",tb2.JB1156 as tb2_JB1156"
        strSQL &= ",tb2.JB1159 as tb2_JB1159"
        strSQL &= ",tb2.JB1162 as tb2_JB1162"
        strSQL &= ",tb2.JB1163 as tb2_JB1163"
        strSQL &= ",tb2.JB1165 as tb2_JB1165"
        strSQL &= ",tb2.JB1166 as tb2_JB1166"
        strSQL &= ",tb2.JB1169 as tb2_JB1169"
        strSQL &= ",tb2.JB1172 as tb2_JB1172"
        strSQL &= ",tb2.JB1173 as tb2_JB1173"
        strSQL &= ",tb2.JB1175 as tb2_JB1175"
        strSQL &= ",tb2.JB1176 as tb2_JB1176"
        strSQL &= ",tb2.JB1179 as tb2_JB1179"
        ' From tb2 come the read-only cells JB1111 through JB1171 and the JB128x group, matching
        ' the read-only list in Page_Load.
        strSQL &= ",tb2.JB1111 as tb2_JB1111"
        strSQL &= ",tb2.JB1121 as tb2_JB1121"
        strSQL &= ",tb2.JB1131 as tb2_JB1131"
        strSQL &= ",tb2.JB1141 as tb2_JB1141"
        strSQL &= ",tb2.JB1151 as tb2_JB1151"
        strSQL &= ",tb2.JB1161 as tb2_JB1161"
        strSQL &= ",tb2.JB1171 as tb2_JB1171"
        strSQL &= ",tb2.JB1281 as tb2_JB1281"
        strSQL &= ",tb2.JB1282 as tb2_JB1282"
        strSQL &= ",tb2.JB1283 as tb2_JB1283"
        strSQL &= ",tb2.JB1285 as tb2_JB1285"
        strSQL &= ",tb2.JB1286 as tb2_JB1286"
        strSQL &= ",tb2.JB1289 as tb2_JB1289"

        ' Both tables' UPDCHK values are read, one per table, each under its own alias.
        strSQL &= ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL &= ",tb2.UPDCHK as tb2_UPDCHK"

        strSQL &= " from JB05001 as tb1"
        ' The inner join returns a row only when both tables hold a record with the same NENDO,
        ' TCD and DIV. If either is missing, the screen shows no data.
        strSQL &= " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"
        ' gﾈﾝﾄﾞ is joined into the text by VB's implicit Date-to-String conversion, so the quoted
        ' literal follows the current culture's format. TCD is compared unquoted as a number, and
        ' DIV is fixed at 3 regardless of gdiv.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and   tb1.DIV = 3"

        ' The statement ends with a semicolon before it is passed to ExecuteSql2.
        strSQL &= ";"

        Return strSQL
    End Function

End Class
