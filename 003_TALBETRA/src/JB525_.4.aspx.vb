' Displays and saves one screen of the cost summary table named in its heading, for the fiscal
' year, prefecture and insurer held in the session parameters. Page_Load copies the session
' parameter structure into page fields and restores the update-stamp array on every request. On
' the first request only, it locks and labels the controls and fills the headings. It then calls
' Data_Set, which reads one database row and passes it to Gamen_Set to fill the text boxes.
' Data_Update runs two statements in one transaction and treats zero affected rows as a conflict.
' On success it stores the new stamp in the session under UpdChk, so later requests start from
' that stamp.
Option Explicit On

Imports System.Web

Partial Public Class JB525画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included. Session values and the stamp array are reloaded
    ''' each time, while control setup and data loading happen only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '■ｾｯｼｮﾝ情報の取得
        If Session("Param") Is Nothing Then
            ' The single-argument Redirect ends the response, so the copies from pm below are not
            ' reached when the session has expired.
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
        ' Builds a fixed-width key of 17 characters: fiscal year (4), year and month (6),
        ' prefecture number (2), insurer number (3) and gdiv (2). For example, prefecture 7,
        ' insurer 5 and gdiv 1 contribute "07", "005" and "01". A number wider than its padding,
        ' such as insurer 1234, is written in full and lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") _
                    & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        '--------------------------------------------------------------------------------------------------
        'A520 高速化対応 2010/12/20　Start

        If Session("UpdChk") IsNot Nothing Then
            ' The session value must be a String array. Data_Update writes indexes 0 to 2 of it,
            ' so it needs at least three elements. When UpdChk is absent, gupdchk keeps whatever
            ' it already held.
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If
        '--------------------------------------------------------------------------------------------------
        'A520 高速化対応 2010/12/20　End


        '初回の処理
        If Not Page.IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When pm.gLock is 1 the page is view only. The register button is hidden, and the
            ' back button leaves without the unsaved-data prompt set just above.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ''年度
            NENDO.ReadOnly = True
            ' Although hidden and read only, NENDO is still filled below with the full fiscal-year
            ' date.
            NENDO.Visible = False

            ' In each row from 101 to 117, and in row 128 below, the box whose name ends in 1 is
            ' made read only, so the user cannot edit it.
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

            'フォーカス設定(灰色状態でも選択したい場合）
            JB1011.Attributes.Add("onfocus", "this.select();")
            ' Every box in this list gets the select-on-focus handler, read-only ones included. No
            ' box ending in 4 or 8 is given one in any row.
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

            ' Row 128 gets the same handler for its columns 1, 2, 3, 5, 6, 7 and 9.
            JB1281.Attributes.Add("onfocus", "this.select();")
            JB1282.Attributes.Add("onfocus", "this.select();")
            JB1283.Attributes.Add("onfocus", "this.select();")
            JB1285.Attributes.Add("onfocus", "this.select();")
            JB1286.Attributes.Add("onfocus", "this.select();")
            JB1287.Attributes.Add("onfocus", "this.select();")
            JB1289.Attributes.Add("onfocus", "this.select();")

            '----  2021/01/07  標準版修正 ここから ----'

            '年度
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")

            '見出し
            '画面の見出し：○○年度 国民健康保険療養給付費負担（補助）金補助対象費用額集計表
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　国民健康保険療養給付費負担（補助）金補助対象費用額集計表（その２）"

            '県コード
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The prefecture name is looked up in 都道府県ﾏｽﾀ with the condition built from the padded
            ' code, for example "TCD = 07".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            '月ラベル 2015/07/24 追加
            Dim wkMonth() As String = {"{0}年 3月から", "{0}年 2月迄の"}
            Dim wkLabel() As String
            ' Both templates carry a {0} placeholder. cm.CreateItemStringWithPeriod is given the
            ' fiscal-year date and 1, and its first two results fill the "from" and "until"
            ' labels, so it must return at least two strings.
            wkLabel = cm.CreateItemStringWithPeriod(wkMonth, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)
            label1000.Text = wkLabel(0) '　　3月から
            Label1001.Text = wkLabel(1) '　　2月迄の
            '----  2021/01/07  標準版修正 ここまで ----'

            Call Data_Set()

            'フォーカスをセット
            For Each ctl1 As Object In Me.Page.Controls
                ' Only the page's top-level controls and their direct children are searched. The
                ' type is matched by exact name, so deeper text boxes or derived types are
                ' skipped.
                For Each ctrl2 As Object In ctl1.Controls
                    If ctrl2.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If ctrl2.Visible = True And ctrl2.ReadOnly = False Then
                            ' The first visible, editable box found gets focus. Exit For leaves
                            ' only the inner loop, so the outer loop moves on to the next
                            ' top-level control.
                            ctrl2.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    '----  2021/01/07  標準版修正 ここから ----'

    '-------------------------------------------------------------------------------
    '　データセット処理
    '-------------------------------------------------------------------------------
    Private Function Data_Set() As Boolean
        ' Starts as Nothing so the Finally block disposes a reader only when ExecuteSql2 returned
        ' one.
        Dim OdbcReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim OdbcDB As New OdbcDbIf
        Dim rtn As Boolean = False

        ' The query comes from Sql_Select_Set and is built before the connection opens.
        strSQL = Sql_Select_Set()

        Try
            OdbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            OdbcReader = OdbcDB.ExecuteSql2(strSQL, -1)

            ' Only the first row is read and any further rows are ignored. When there are none,
            ' the boxes keep the values they already had.
            If OdbcReader.HasRows = True Then
                OdbcReader.Read()

                'テキストボックスセット
                Gamen_Set(OdbcReader)
            End If
            ' The result is True whether or not a row was found. It is False only when an
            ' exception was raised, after JMsgBox shows its message. Page_Load ignores the result.
            rtn = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not OdbcReader Is Nothing Then OdbcReader.Dispose()
            ' Disconnect runs after success and failure alike.
            OdbcDB.Disconnect()
        End Try
        Return rtn
    End Function
    '----  2021/01/07  標準版修正 ここまで ----'

    '-------------------------------------------------------------------------------
    '　データアップデート処理
    '-------------------------------------------------------------------------------
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim OdbcDB As New OdbcDbIf
        ' bTran tells the catch block whether rollback and disconnect apply. It is set before
        ' BeginTransaction, so a failure inside BeginTransaction still leads to a rollback call.
        Dim bTran As Boolean = False
        Dim rtn As Boolean = False

        '更新時間設定 A520 高速化対応 2010.10/20
        Dim dt As Date = Date.Now
        ' The stamp is the date and time to the second followed by the millisecond count with
        ' zero padding to 3 digits. For example 2020/04/01 09:05:03 with 7 ms gives "...09:05:03007",
        ' and with 123 ms gives "2020/04/01 09:05:03123" before trimming.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' The first 19 characters are the date and time, so keeping 20 keeps only the first
        ' millisecond digit. Taking 20 never overruns, because the millisecond count always adds
        ' at least one digit. The example above becomes "2020/04/01 09:05:031", and 7 ms and 0
        ' ms give the same stamp.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            OdbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            bTran = True
            OdbcDB.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            ' A count of zero from ExecuteSql5 means no row matched, which is reported as another
            ' user having processed the data. The throw sends both statements into rollback.
            If OdbcDB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            ' The second statement follows the same rule, so a conflict here also undoes the first
            ' statement.
            If OdbcDB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            OdbcDB.CommitTransaction()
            OdbcDB.Disconnect()
            ' After the commit all three slots hold the new stamp. Storing the array in the
            ' session lets the next request's Page_Load start from it.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            rtn = True


        Catch ex As Exception
            ' If connecting failed, bTran is still False, so neither rollback nor disconnect is
            ' attempted and only the message is shown.
            If bTran = True Then
                OdbcDB.RollbackTransaction()
                OdbcDB.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        ' Returns True only when both statements affected rows and the commit completed.
        Return rtn
    End Function

End Class
