' Runs a data-entry web page for one prefecture's yearly aggregate figures. Page_Load restores the
' caller's parameters from Session("Param") and builds a check key. On the first request it also
' sets up the text boxes, heading and period labels, then calls Data_Set. Data_Set runs the
' two-table join built by Sql_Select_Set and passes the first row to Gamen_Set. Data_Update writes
' back through Sql_Update_Set_01 and Sql_Update_Set_02 in one transaction, then stores the new
' stamps in gupdchk and Session("UpdChk") for the next request. Both database methods report
' errors through JMsgBox and return False rather than throwing.
Imports TALBETRA.ClsCommon
Imports TALBETRA.OdbcDbIf
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web
Imports System.Web.SessionState
Imports System.Data
Imports System.Data.Odbc
Imports System.Math

Partial Public Class JB521画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included, so the parameter copy and check key are rebuilt
    ''' each time. The page setup and the data load happen only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both loop variables are typed Object, so Controls, Visible, ReadOnly and Focus in the
        ' focus loop are resolved at run time.
        Dim ctl As Object
        Dim wobj As Object

        ' Response.Redirect with one argument ends the response, so a missing or expired session
        ' never reaches the code that reads pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' These page-level fields are read later by the SQL builders; Sql_Select_Set uses gﾈﾝﾄﾞ
        ' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so this copy must come before Data_Set.
        guserid = pm.guserid                              'ユーザーid

        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ        '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                        '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Joins fixed-width parts into one key. Example: fiscal year 2020, year-month 2020-05,
        ' prefecture 7, insurer 12 and div 1 give "2020" + "202005" + "07" + "012" + "01" =
        ' "20202020050701201", which is 17 characters. A number wider than its format simply
        ' widens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' gupdchk is replaced only when the session holds a value; otherwise it keeps whatever it
        ' already had.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Because the setup and Data_Set are skipped on postbacks, values the user has typed are
        ' not overwritten by a reload from the database.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When locked, saving is impossible, so the register button is hidden and the
            ' unsaved-data confirmation on the back button is removed.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO carries the fiscal-year date but is hidden and not editable.
            NENDO.ReadOnly = True
            NENDO.Visible = False
            'テキストボックス・READONLY制御
            '4行目
            JB1011.ReadOnly = True
            '5行目
            JB1021.ReadOnly = True
            '6行目
            JB1031.ReadOnly = True
            '7行目
            JB1041.ReadOnly = True
            ' The boxes ending in 1 (JB1011 through JB1171) and all JB128x boxes are display-only.
            ' The focus loop below skips them.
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

            ' Selecting the whole content on focus means typing replaces the shown value instead
            ' of appending to it. Read-only boxes get this too.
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

            ' The JB1121 line sits after the JB112x group; the order of these calls has no effect.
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

            '更新ボタン用（表示処理）
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　　国民健康保険療養給付費負担（補助）金補助対象費用額集計表（その２）"

            ' Example: prefecture number 7 becomes "07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")

            ' The filter is plain text with the padded value unquoted, for example "TCD = 07".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            ' Two templates, each with a {0} slot for a year. The result is read at indexes 0 and
            ' 1, so the call must return at least two strings.
            Dim arystr(1) As String

            arystr(0) = "{0}年 3月から"
            arystr(1) = "{0}年 2月迄の"

            Dim str() As String = cm.CreateItemStringWithPeriod(arystr, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)
            Label1000.Text = str(0)
            Label1001.Text = str(1)

            'データセット
            Data_Set()

            '起動時のフォーカス制御
            For Each ctl In Me.Page.Controls
                ' Searches only the children of the page's top-level controls, so text boxes
                ' nested deeper, for example inside a panel, are never found.
                For Each wobj In ctl.Controls
                    ' Comparing the exact type name means only plain TextBox controls match, not
                    ' types derived from TextBox.
                    If wobj.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' Visible and not read-only means the first box the user can actually type
                        ' in.
                        If wobj.Visible = True And wobj.ReadOnly = False Then
                            wobj.Focus()
                            ' Exit For leaves only the inner loop, so the search goes on into the
                            ' next top-level control.
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True once the query has run, whether or not a row came back. It returns False only
    ''' when an exception was caught and shown. Page_Load does not use the result.
    ''' </summary>
    Private Function Data_Set() As Boolean
        'データセット

        '引き数なし
        '戻り値として、true、false

        Dim MyDataReader As OdbcDataReader = Nothing

        Dim SQLStr As String = ""

        ' The local cm is the ODBC helper for this function alone. It is connected here and
        ' released in Finally.
        Dim cm As New OdbcDbIf
        Dim rtn As Boolean = False

        SQLStr = Sql_Select_Set()

        Try

            ' The connection is opened inside Try, so a failed connect is reported through JMsgBox
            ' like any other error.
            cm.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            MyDataReader = cm.ExecuteSql2(SQLStr, -1)

            ' Only the first row is used. With no row, the inner join found no matching pair of
            ' records, Gamen_Set is not called and the controls keep their markup values.
            If MyDataReader.HasRows Then
                'データを読み込む
                MyDataReader.Read()

                Gamen_Set(MyDataReader) '画面セット

            End If

            ' Reached only when nothing above threw, including inside Gamen_Set.
            rtn = True

        Catch ex As Exception
            ' The exception goes no further. The message box is the only sign of failure, and rtn
            ' stays False.
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before the connection is closed, and both happen whether the
            ' query succeeded or not.
            If Not MyDataReader Is Nothing Then MyDataReader.Dispose()
            cm.Disconnect()
        End Try

        Data_Set = rtn

    End Function

    ''' <summary>
    ''' All-or-nothing save: both updates must each affect at least one row, or the transaction is
    ''' rolled back. Returns True only after a commit.
    ''' </summary>
    Private Function Data_Update() As Boolean
        'データ更新処理
        '引き数なし
        '戻り値として、true、false

        Dim SQLStr As String = ""
        Dim cm As New OdbcDbIf

        ' Set to True only after Connect returns. The Catch block therefore rolls back and
        ' disconnects only when a connection was actually opened.
        Dim wTrn As Boolean = False
        Dim rtn As Boolean = False

        ' The new stamp is computed before Try, so gupdchk(0) holds it even when the save later
        ' fails.
        Dim wDt As Date = Date.Now
        ' Builds the new check stamp: the 19-character "yyyy/MM/dd HH:mm:ss" text plus the
        ' millisecond count padded to 3 digits, cut to 20 characters. With 789 ms the 22-character text
        ' keeps only the "7". With 5 ms the text is also 22 characters and keeps the "0".
        gupdchk(0) = wDt.ToString("yyyy/MM/dd HH:mm:ss") & wDt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' There is no Finally, so both the success path and the failure path disconnect on their
        ' own.
        Try

            cm.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            wTrn = True
            'トランザクション開始
            cm.BeginTransaction()

            '国保集約情報テーブル登録
            SQLStr = Sql_Update_Set_01()
            ' A count of zero rows is treated as the record having been changed by someone else.
            ' The exception jumps to Catch, which rolls back.
            If cm.ExecuteSql5(SQLStr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' If this second update affects nothing, the rollback also undoes the first update, so
            ' neither table is left half-saved.
            SQLStr = Sql_Update_Set_02()
            If cm.ExecuteSql5(SQLStr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'トランザクション終了
            cm.CommitTransaction()
            cm.Disconnect()
            ' Slots 1 and 2 take the new stamp only after the commit succeeded. The array is then
            ' stored in Session("UpdChk"), which Page_Load reads into gupdchk on the next request.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            rtn = True

        Catch ex As Exception
            ' Rolls back and disconnects only if Connect had succeeded. If Connect itself threw,
            ' the message is shown without either call.
            If wTrn = True Then
                cm.RollbackTransaction()
                cm.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        ' False means a message was already shown and nothing was committed.
        Data_Update = rtn

    End Function

    ''' <summary>
    ''' Builds a single-row query joining the two tables for the current fiscal year and prefecture.
    ''' The prefixes tb1 and tb2 show which table each column comes from.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        '検索用SQL文作成処理

        Dim SQLStr As String = ""
        ' Every column is aliased with its table prefix. This keeps tb1_UPDCHK and tb2_UPDCHK
        ' apart, since both tables have an UPDCHK column.
        SQLStr = "select "
        SQLStr += " tb1.NENDO as tb1_NENDO"
        SQLStr += ",tb1.TCD as tb1_TCD"
        SQLStr += ",tb1.JB1012 as tb1_JB1012"
        SQLStr += ",tb1.JB1013 as tb1_JB1013"
        SQLStr += ",tb1.JB1015 as tb1_JB1015"
        SQLStr += ",tb1.JB1016 as tb1_JB1016"
        SQLStr += ",tb1.JB1017 as tb1_JB1017"
        SQLStr += ",tb1.JB1019 as tb1_JB1019"
        SQLStr += ",tb1.JB1022 as tb1_JB1022"
        SQLStr += ",tb1.JB1023 as tb1_JB1023"
        SQLStr += ",tb1.JB1025 as tb1_JB1025"
        SQLStr += ",tb1.JB1026 as tb1_JB1026"
        SQLStr += ",tb1.JB1027 as tb1_JB1027"
        SQLStr += ",tb1.JB1029 as tb1_JB1029"
        SQLStr += ",tb1.JB1032 as tb1_JB1032"
        SQLStr += ",tb1.JB1033 as tb1_JB1033"
        SQLStr += ",tb1.JB1035 as tb1_JB1035"
        SQLStr += ",tb1.JB1036 as tb1_JB1036"
        SQLStr += ",tb1.JB1037 as tb1_JB1037"
        SQLStr += ",tb1.JB1039 as tb1_JB1039"
        SQLStr += ",tb1.JB1042 as tb1_JB1042"
        SQLStr += ",tb1.JB1043 as tb1_JB1043"
        SQLStr += ",tb1.JB1045 as tb1_JB1045"
        SQLStr += ",tb1.JB1046 as tb1_JB1046"
        SQLStr += ",tb1.JB1047 as tb1_JB1047"
        SQLStr += ",tb1.JB1049 as tb1_JB1049"
        SQLStr += ",tb1.JB1052 as tb1_JB1052"
        SQLStr += ",tb1.JB1053 as tb1_JB1053"
        SQLStr += ",tb1.JB1055 as tb1_JB1055"
        SQLStr += ",tb1.JB1056 as tb1_JB1056"
        SQLStr += ",tb1.JB1057 as tb1_JB1057"
        SQLStr += ",tb1.JB1059 as tb1_JB1059"
        SQLStr += ",tb1.JB1062 as tb1_JB1062"
        SQLStr += ",tb1.JB1063 as tb1_JB1063"
        SQLStr += ",tb1.JB1065 as tb1_JB1065"
        SQLStr += ",tb1.JB1066 as tb1_JB1066"
        SQLStr += ",tb1.JB1067 as tb1_JB1067"
        SQLStr += ",tb1.JB1069 as tb1_JB1069"
        SQLStr += ",tb1.JB1072 as tb1_JB1072"
        SQLStr += ",tb1.JB1073 as tb1_JB1073"
        SQLStr += ",tb1.JB1075 as tb1_JB1075"
        SQLStr += ",tb1.JB1076 as tb1_JB1076"
        SQLStr += ",tb1.JB1077 as tb1_JB1077"
        SQLStr += ",tb1.JB1079 as tb1_JB1079"
        SQLStr += ",tb1.JB1082 as tb1_JB1082"
        SQLStr += ",tb1.JB1083 as tb1_JB1083"
        SQLStr += ",tb1.JB1085 as tb1_JB1085"
        SQLStr += ",tb1.JB1086 as tb1_JB1086"
        SQLStr += ",tb1.JB1087 as tb1_JB1087"
        SQLStr += ",tb1.JB1089 as tb1_JB1089"
        SQLStr += ",tb1.JB1092 as tb1_JB1092"
        SQLStr += ",tb1.JB1093 as tb1_JB1093"
        SQLStr += ",tb1.JB1095 as tb1_JB1095"
        SQLStr += ",tb1.JB1096 as tb1_JB1096"
        SQLStr += ",tb1.JB1097 as tb1_JB1097"
        SQLStr += ",tb1.JB1099 as tb1_JB1099"

        ' The x8 columns of rows 101 to 109 are listed apart from the other columns. Column order
        ' matters only to a reader that uses positions, not names.
        SQLStr += ",tb1.JB1018 as tb1_JB1018"
        SQLStr += ",tb1.JB1028 as tb1_JB1028"
        SQLStr += ",tb1.JB1038 as tb1_JB1038"
        SQLStr += ",tb1.JB1048 as tb1_JB1048"
        SQLStr += ",tb1.JB1058 as tb1_JB1058"
        SQLStr += ",tb1.JB1068 as tb1_JB1068"
        SQLStr += ",tb1.JB1078 as tb1_JB1078"
        SQLStr += ",tb1.JB1088 as tb1_JB1088"
        SQLStr += ",tb1.JB1098 as tb1_JB1098"

        SQLStr += ",tb1.JB1102 as tb1_JB1102"
        SQLStr += ",tb1.JB1103 as tb1_JB1103"
        SQLStr += ",tb1.JB1105 as tb1_JB1105"
        SQLStr += ",tb1.JB1106 as tb1_JB1106"
        SQLStr += ",tb1.JB1107 as tb1_JB1107"
        SQLStr += ",tb1.JB1109 as tb1_JB1109"

        SQLStr += ",tb1.JB1108 as tb1_JB1108"

        ' These are the tb1 columns that feed the read-only boxes ending in 1 that Page_Load sets
        ' up.
        SQLStr += ",tb1.JB1011 as tb1_JB1011"
        SQLStr += ",tb1.JB1021 as tb1_JB1021"
        SQLStr += ",tb1.JB1031 as tb1_JB1031"
        SQLStr += ",tb1.JB1041 as tb1_JB1041"
        SQLStr += ",tb1.JB1051 as tb1_JB1051"
        SQLStr += ",tb1.JB1061 as tb1_JB1061"
        SQLStr += ",tb1.JB1071 as tb1_JB1071"
        SQLStr += ",tb1.JB1081 as tb1_JB1081"
        SQLStr += ",tb1.JB1091 as tb1_JB1091"
        SQLStr += ",tb1.JB1101 as tb1_JB1101"
        ' Columns from JB1112 onward come from the second table, JB050012.
        SQLStr += ",tb2.JB1112 as tb2_JB1112"
        SQLStr += ",tb2.JB1113 as tb2_JB1113"
        SQLStr += ",tb2.JB1115 as tb2_JB1115"
        SQLStr += ",tb2.JB1116 as tb2_JB1116"
        SQLStr += ",tb2.JB1117 as tb2_JB1117"
        SQLStr += ",tb2.JB1119 as tb2_JB1119"

        SQLStr += ",tb2.JB1118 as tb2_JB1118"

        SQLStr += ",tb2.JB1122 as tb2_JB1122"
        SQLStr += ",tb2.JB1123 as tb2_JB1123"
        SQLStr += ",tb2.JB1125 as tb2_JB1125"
        SQLStr += ",tb2.JB1126 as tb2_JB1126"
        SQLStr += ",tb2.JB1127 as tb2_JB1127"
        SQLStr += ",tb2.JB1129 as tb2_JB1129"

        SQLStr += ",tb2.JB1128 as tb2_JB1128"

        SQLStr += ",tb2.JB1132 as tb2_JB1132"
        SQLStr += ",tb2.JB1133 as tb2_JB1133"
        SQLStr += ",tb2.JB1135 as tb2_JB1135"
        SQLStr += ",tb2.JB1136 as tb2_JB1136"
        SQLStr += ",tb2.JB1137 as tb2_JB1137"
        SQLStr += ",tb2.JB1139 as tb2_JB1139"

        SQLStr += ",tb2.JB1138 as tb2_JB1138"

        SQLStr += ",tb2.JB1142 as tb2_JB1142"
        SQLStr += ",tb2.JB1143 as tb2_JB1143"
        SQLStr += ",tb2.JB1145 as tb2_JB1145"
        SQLStr += ",tb2.JB1146 as tb2_JB1146"
        SQLStr += ",tb2.JB1147 as tb2_JB1147"
        SQLStr += ",tb2.JB1149 as tb2_JB1149"

        SQLStr += ",tb2.JB1148 as tb2_JB1148"

        SQLStr += ",tb2.JB1152 as tb2_JB1152"
        SQLStr += ",tb2.JB1153 as tb2_JB1153"
        SQLStr += ",tb2.JB1155 as tb2_JB1155"
        SQLStr += ",tb2.JB1156 as tb2_JB1156"
        SQLStr += ",tb2.JB1157 as tb2_JB1157"
        SQLStr += ",tb2.JB1159 as tb2_JB1159"

        SQLStr += ",tb2.JB1158 as tb2_JB1158"

        SQLStr += ",tb2.JB1162 as tb2_JB1162"
        SQLStr += ",tb2.JB1163 as tb2_JB1163"
        SQLStr += ",tb2.JB1165 as tb2_JB1165"
        SQLStr += ",tb2.JB1166 as tb2_JB1166"
        SQLStr += ",tb2.JB1167 as tb2_JB1167"
        SQLStr += ",tb2.JB1169 as tb2_JB1169"

        SQLStr += ",tb2.JB1168 as tb2_JB1168"

        SQLStr += ",tb2.JB1172 as tb2_JB1172"
        SQLStr += ",tb2.JB1173 as tb2_JB1173"
        SQLStr += ",tb2.JB1175 as tb2_JB1175"
        SQLStr += ",tb2.JB1176 as tb2_JB1176"
        SQLStr += ",tb2.JB1177 as tb2_JB1177"
        SQLStr += ",tb2.JB1179 as tb2_JB1179"

        SQLStr += ",tb2.JB1178 as tb2_JB1178"

        ' These are the tb2 columns that feed the read-only boxes JB1111 through JB1171.
        SQLStr += ",tb2.JB1111 as tb2_JB1111"
        SQLStr += ",tb2.JB1121 as tb2_JB1121"
        SQLStr += ",tb2.JB1131 as tb2_JB1131"
        SQLStr += ",tb2.JB1141 as tb2_JB1141"
        SQLStr += ",tb2.JB1151 as tb2_JB1151"
        SQLStr += ",tb2.JB1161 as tb2_JB1161"
        SQLStr += ",tb2.JB1171 as tb2_JB1171"

        ' The JB128x columns feed the boxes that Page_Load makes entirely read-only.
        SQLStr += ",tb2.JB1281 as tb2_JB1281"
        SQLStr += ",tb2.JB1282 as tb2_JB1282"
        SQLStr += ",tb2.JB1283 as tb2_JB1283"
        SQLStr += ",tb2.JB1285 as tb2_JB1285"
        SQLStr += ",tb2.JB1286 as tb2_JB1286"
        SQLStr += ",tb2.JB1287 as tb2_JB1287"
        SQLStr += ",tb2.JB1288 as tb2_JB1288"
        SQLStr += ",tb2.JB1289 as tb2_JB1289"
        ' Both tables' check stamps are selected, so each table's stamp can be read from the
        ' loaded row.
        SQLStr += ",tb1.UPDCHK as tb1_UPDCHK"
        SQLStr += ",tb2.UPDCHK as tb2_UPDCHK"
        SQLStr += " from JB05001 as tb1"
        ' The join requires matching NENDO, TCD and DIV. A record present in only one table yields
        ' no row.
        SQLStr += " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"
        ' gﾈﾝﾄﾞ is joined in with &, so its text is VB's default date-to-string conversion, not an
        ' explicit format. TCD is an unquoted number, and DIV is always 1 here whatever gdiv
        ' holds.
        SQLStr += " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and   tb1.DIV = 1"

        SQLStr += ";"

        ' Returns the finished text; this function does not run it.
        Sql_Select_Set = SQLStr
    End Function


End Class
