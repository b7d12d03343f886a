' Drives an ASP.NET entry page whose J-numbered text boxes are filled from one ODBC query row and
' saved by two update statements. Each request rebuilds the g-prefixed fields from the
' Param_Struct and the UpdChk array held in Session; the first request also sets read-only flags,
' focus scripts, the heading and the focused box, then calls Data_Set. Data_Set and Data_Update
' each have one form that opens its own connection and shows errors, and one that uses the
' caller's connection, logs and rethrows. Data_Update stamps gupdchk and saves it to Session after
' both statements succeed; Data_Check rebuilds the ERR and CHK labels and opens the error print
' page.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math
Imports System.Web.UI.WebControls

Partial Public Class TALRORA11画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' A new page object serves each request, so the g-prefixed fields are rebuilt here every time,
    ''' postbacks included; control setup and the data load happen only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Session("Param") Is Nothing Then
            ' A missing Session("Param") is handled as a timeout, as the mode query value shows,
            ' instead of going on with an empty pm.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These copies are what Data_Check hands to its ClsCheck instance and what the error log
        ' lines use for the user id.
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

        gskbn1 = pm.gskbn1  '処理区分
        gskbn2 = pm.gskbn2  '操作区分
        ' Once gskbn3 is copied, gchkkey is joined from five parts with no separators: gﾈﾝﾄﾞ as
        ' yyyy, gﾈﾝｹﾞﾂ as yyyyMM, then the two codes and gdiv padded to 2, 3 and 2 digits. If
        ' gﾈﾝﾄﾞ formats to 2020, gﾈﾝｹﾞﾂ to 202004, the codes are 3 and 45 and gdiv is 1, the key
        ' is 2020 + 202004 + 03 + 045 + 01 = "20202020040304501", 17 characters; a value wider
        ' than its pad adds digits rather than being cut.
        gskbn3 = pm.gskbn3

        'チェックキーの生成
        '    年度・検収月・都道府県番号・保険者番号・事業所番号・
        'チェックキー= 2014101420011021
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        '更新チェック用
        If Not Session("UpdChk") Is Nothing Then
            ' When UpdChk is absent gupdchk keeps its current value; Data_Update writes elements 0
            ' to 2, so it needs an array of at least three elements here.
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' This block runs only on the first request; on postbacks the ReadOnly flags and onfocus
        ' attributes set here are carried by view state, and the boxes keep the values the user
        ' posted rather than being reloaded by Data_Set.
        If IsPostBack = False Then
            '前頁へ戻るボタン
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'ロックが掛かっている時は登録ボタン、チェックボタンを使用不可とする。
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' ASP.NET ignores posted text for a ReadOnly TextBox, so these boxes change only when
            ' server code sets them; an edit made by script in the browser does not reach the
            ' server.
            J1013.ReadOnly = True
            J1023.ReadOnly = True
            J1033.ReadOnly = True
            J1043.ReadOnly = True

            J1103.ReadOnly = True
            J1113.ReadOnly = True
            J1123.ReadOnly = True
            J1133.ReadOnly = True

            J1053.ReadOnly = True
            J1061.ReadOnly = True
            J1062.ReadOnly = True
            J1063.ReadOnly = True
            J1066.ReadOnly = True

            J1083.ReadOnly = True
            J1091.ReadOnly = True
            J1092.ReadOnly = True
            J1093.ReadOnly = True
            J1096.ReadOnly = True

            J6013.ReadOnly = True
            J6023.ReadOnly = True
            J6033.ReadOnly = True

            J6063.ReadOnly = True

            J6083.ReadOnly = True
            J6091.ReadOnly = True
            J6092.ReadOnly = True
            J6093.ReadOnly = True
            J6096.ReadOnly = True

            J2013.ReadOnly = True
            J2023.ReadOnly = True
            J2033.ReadOnly = True

            J2063.ReadOnly = True

            J2083.ReadOnly = True
            J2091.ReadOnly = True
            J2092.ReadOnly = True
            J2093.ReadOnly = True
            J2096.ReadOnly = True

            J7013.ReadOnly = True
            J7023.ReadOnly = True
            J7033.ReadOnly = True

            J7063.ReadOnly = True

            J7083.ReadOnly = True
            J7091.ReadOnly = True
            J7092.ReadOnly = True
            J7093.ReadOnly = True
            J7096.ReadOnly = True

            J3013.ReadOnly = True
            J3023.ReadOnly = True
            J3033.ReadOnly = True

            J3063.ReadOnly = True

            J3083.ReadOnly = True
            J3091.ReadOnly = True
            J3092.ReadOnly = True
            J3093.ReadOnly = True
            J3096.ReadOnly = True

            J5013.ReadOnly = True
            J5023.ReadOnly = True
            J5033.ReadOnly = True

            J5063.ReadOnly = True

            J5083.ReadOnly = True
            J5091.ReadOnly = True
            J5092.ReadOnly = True
            J5093.ReadOnly = True
            J5096.ReadOnly = True

            J4013.ReadOnly = True
            J4023.ReadOnly = True
            J4033.ReadOnly = True

            J4063.ReadOnly = True

            J4083.ReadOnly = True
            J4091.ReadOnly = True
            J4092.ReadOnly = True
            J4093.ReadOnly = True
            J4096.ReadOnly = True


            ' Selecting the whole content on focus lets a typed number replace the old value
            ' instead of being inserted into it; read-only boxes get the handler too, where it
            ' only highlights their text.
            J1011.Attributes.Add("onfocus", "this.select();")
            J1012.Attributes.Add("onfocus", "this.select();")
            J1013.Attributes.Add("onfocus", "this.select();")
            J1016.Attributes.Add("onfocus", "this.select();")
            J1021.Attributes.Add("onfocus", "this.select();")
            J1022.Attributes.Add("onfocus", "this.select();")
            J1023.Attributes.Add("onfocus", "this.select();")
            J1026.Attributes.Add("onfocus", "this.select();")
            J1032.Attributes.Add("onfocus", "this.select();")
            J1033.Attributes.Add("onfocus", "this.select();")
            J1036.Attributes.Add("onfocus", "this.select();")
            J1041.Attributes.Add("onfocus", "this.select();")
            J1042.Attributes.Add("onfocus", "this.select();")
            J1043.Attributes.Add("onfocus", "this.select();")
            J1046.Attributes.Add("onfocus", "this.select();")
            J1101.Attributes.Add("onfocus", "this.select();")
            J1102.Attributes.Add("onfocus", "this.select();")
            J1103.Attributes.Add("onfocus", "this.select();")
            J1106.Attributes.Add("onfocus", "this.select();")
            J1111.Attributes.Add("onfocus", "this.select();")
            J1112.Attributes.Add("onfocus", "this.select();")
            J1113.Attributes.Add("onfocus", "this.select();")
            J1116.Attributes.Add("onfocus", "this.select();")
            J1121.Attributes.Add("onfocus", "this.select();")
            J1122.Attributes.Add("onfocus", "this.select();")
            J1123.Attributes.Add("onfocus", "this.select();")
            J1126.Attributes.Add("onfocus", "this.select();")
            J1131.Attributes.Add("onfocus", "this.select();")
            J1132.Attributes.Add("onfocus", "this.select();")
            J1133.Attributes.Add("onfocus", "this.select();")
            J1136.Attributes.Add("onfocus", "this.select();")
            J1051.Attributes.Add("onfocus", "this.select();")
            J1052.Attributes.Add("onfocus", "this.select();")
            J1053.Attributes.Add("onfocus", "this.select();")
            J1056.Attributes.Add("onfocus", "this.select();")
            J1061.Attributes.Add("onfocus", "this.select();")
            J1062.Attributes.Add("onfocus", "this.select();")
            J1063.Attributes.Add("onfocus", "this.select();")
            J1066.Attributes.Add("onfocus", "this.select();")
            J1081.Attributes.Add("onfocus", "this.select();")
            J1082.Attributes.Add("onfocus", "this.select();")
            J1083.Attributes.Add("onfocus", "this.select();")
            J1086.Attributes.Add("onfocus", "this.select();")
            J1091.Attributes.Add("onfocus", "this.select();")
            J1092.Attributes.Add("onfocus", "this.select();")
            J1093.Attributes.Add("onfocus", "this.select();")
            J1096.Attributes.Add("onfocus", "this.select();")

            J6011.Attributes.Add("onfocus", "this.select();")
            J6012.Attributes.Add("onfocus", "this.select();")
            J6013.Attributes.Add("onfocus", "this.select();")
            J6016.Attributes.Add("onfocus", "this.select();")
            J6021.Attributes.Add("onfocus", "this.select();")
            J6022.Attributes.Add("onfocus", "this.select();")
            J6023.Attributes.Add("onfocus", "this.select();")
            J6026.Attributes.Add("onfocus", "this.select();")
            J6032.Attributes.Add("onfocus", "this.select();")
            J6033.Attributes.Add("onfocus", "this.select();")
            J6036.Attributes.Add("onfocus", "this.select();")
            J6061.Attributes.Add("onfocus", "this.select();")
            J6062.Attributes.Add("onfocus", "this.select();")
            J6063.Attributes.Add("onfocus", "this.select();")
            J6066.Attributes.Add("onfocus", "this.select();")
            J6081.Attributes.Add("onfocus", "this.select();")
            J6082.Attributes.Add("onfocus", "this.select();")
            J6083.Attributes.Add("onfocus", "this.select();")
            J6086.Attributes.Add("onfocus", "this.select();")
            J6091.Attributes.Add("onfocus", "this.select();")
            J6092.Attributes.Add("onfocus", "this.select();")
            J6093.Attributes.Add("onfocus", "this.select();")
            J6096.Attributes.Add("onfocus", "this.select();")

            J2011.Attributes.Add("onfocus", "this.select();")
            J2012.Attributes.Add("onfocus", "this.select();")
            J2013.Attributes.Add("onfocus", "this.select();")
            J2016.Attributes.Add("onfocus", "this.select();")
            J2021.Attributes.Add("onfocus", "this.select();")
            J2022.Attributes.Add("onfocus", "this.select();")
            J2023.Attributes.Add("onfocus", "this.select();")
            J2026.Attributes.Add("onfocus", "this.select();")
            J2032.Attributes.Add("onfocus", "this.select();")
            J2033.Attributes.Add("onfocus", "this.select();")
            J2036.Attributes.Add("onfocus", "this.select();")
            J2061.Attributes.Add("onfocus", "this.select();")
            J2062.Attributes.Add("onfocus", "this.select();")
            J2063.Attributes.Add("onfocus", "this.select();")
            J2066.Attributes.Add("onfocus", "this.select();")
            J2081.Attributes.Add("onfocus", "this.select();")
            J2082.Attributes.Add("onfocus", "this.select();")
            J2083.Attributes.Add("onfocus", "this.select();")
            J2086.Attributes.Add("onfocus", "this.select();")
            J2091.Attributes.Add("onfocus", "this.select();")
            J2092.Attributes.Add("onfocus", "this.select();")
            J2093.Attributes.Add("onfocus", "this.select();")
            J2096.Attributes.Add("onfocus", "this.select();")

            J7011.Attributes.Add("onfocus", "this.select();")
            J7012.Attributes.Add("onfocus", "this.select();")
            J7013.Attributes.Add("onfocus", "this.select();")
            J7016.Attributes.Add("onfocus", "this.select();")
            J7021.Attributes.Add("onfocus", "this.select();")
            J7022.Attributes.Add("onfocus", "this.select();")
            J7023.Attributes.Add("onfocus", "this.select();")
            J7026.Attributes.Add("onfocus", "this.select();")
            J7032.Attributes.Add("onfocus", "this.select();")
            J7033.Attributes.Add("onfocus", "this.select();")
            J7036.Attributes.Add("onfocus", "this.select();")
            J7061.Attributes.Add("onfocus", "this.select();")
            J7062.Attributes.Add("onfocus", "this.select();")
            J7063.Attributes.Add("onfocus", "this.select();")
            J7066.Attributes.Add("onfocus", "this.select();")
            J7081.Attributes.Add("onfocus", "this.select();")
            J7082.Attributes.Add("onfocus", "this.select();")
            J7083.Attributes.Add("onfocus", "this.select();")
            J7086.Attributes.Add("onfocus", "this.select();")
            J7091.Attributes.Add("onfocus", "this.select();")
            J7092.Attributes.Add("onfocus", "this.select();")
            J7093.Attributes.Add("onfocus", "this.select();")
            J7096.Attributes.Add("onfocus", "this.select();")

            J3011.Attributes.Add("onfocus", "this.select();")
            J3012.Attributes.Add("onfocus", "this.select();")
            J3013.Attributes.Add("onfocus", "this.select();")
            J3016.Attributes.Add("onfocus", "this.select();")
            J3021.Attributes.Add("onfocus", "this.select();")
            J3022.Attributes.Add("onfocus", "this.select();")
            J3023.Attributes.Add("onfocus", "this.select();")
            J3026.Attributes.Add("onfocus", "this.select();")
            J3032.Attributes.Add("onfocus", "this.select();")
            J3033.Attributes.Add("onfocus", "this.select();")
            J3036.Attributes.Add("onfocus", "this.select();")
            J3061.Attributes.Add("onfocus", "this.select();")
            J3062.Attributes.Add("onfocus", "this.select();")
            J3063.Attributes.Add("onfocus", "this.select();")
            J3066.Attributes.Add("onfocus", "this.select();")
            J3081.Attributes.Add("onfocus", "this.select();")
            J3082.Attributes.Add("onfocus", "this.select();")
            J3083.Attributes.Add("onfocus", "this.select();")
            J3086.Attributes.Add("onfocus", "this.select();")
            J3091.Attributes.Add("onfocus", "this.select();")
            J3092.Attributes.Add("onfocus", "this.select();")
            J3093.Attributes.Add("onfocus", "this.select();")
            J3096.Attributes.Add("onfocus", "this.select();")

            J5011.Attributes.Add("onfocus", "this.select();")
            J5012.Attributes.Add("onfocus", "this.select();")
            J5013.Attributes.Add("onfocus", "this.select();")
            J5016.Attributes.Add("onfocus", "this.select();")
            J5021.Attributes.Add("onfocus", "this.select();")
            J5022.Attributes.Add("onfocus", "this.select();")
            J5023.Attributes.Add("onfocus", "this.select();")
            J5026.Attributes.Add("onfocus", "this.select();")
            J5032.Attributes.Add("onfocus", "this.select();")
            J5033.Attributes.Add("onfocus", "this.select();")
            J5036.Attributes.Add("onfocus", "this.select();")
            J5061.Attributes.Add("onfocus", "this.select();")
            J5062.Attributes.Add("onfocus", "this.select();")
            J5063.Attributes.Add("onfocus", "this.select();")
            J5066.Attributes.Add("onfocus", "this.select();")
            J5081.Attributes.Add("onfocus", "this.select();")
            J5082.Attributes.Add("onfocus", "this.select();")
            J5083.Attributes.Add("onfocus", "this.select();")
            J5086.Attributes.Add("onfocus", "this.select();")
            J5091.Attributes.Add("onfocus", "this.select();")
            J5092.Attributes.Add("onfocus", "this.select();")
            J5093.Attributes.Add("onfocus", "this.select();")
            J5096.Attributes.Add("onfocus", "this.select();")

            J4011.Attributes.Add("onfocus", "this.select();")
            J4012.Attributes.Add("onfocus", "this.select();")
            J4013.Attributes.Add("onfocus", "this.select();")
            J4016.Attributes.Add("onfocus", "this.select();")
            J4021.Attributes.Add("onfocus", "this.select();")
            J4022.Attributes.Add("onfocus", "this.select();")
            J4023.Attributes.Add("onfocus", "this.select();")
            J4026.Attributes.Add("onfocus", "this.select();")
            J4032.Attributes.Add("onfocus", "this.select();")
            J4033.Attributes.Add("onfocus", "this.select();")
            J4036.Attributes.Add("onfocus", "this.select();")
            J4061.Attributes.Add("onfocus", "this.select();")
            J4062.Attributes.Add("onfocus", "this.select();")
            J4063.Attributes.Add("onfocus", "this.select();")
            J4066.Attributes.Add("onfocus", "this.select();")
            J4081.Attributes.Add("onfocus", "this.select();")
            J4082.Attributes.Add("onfocus", "this.select();")
            J4083.Attributes.Add("onfocus", "this.select();")
            J4086.Attributes.Add("onfocus", "this.select();")
            J4091.Attributes.Add("onfocus", "this.select();")
            J4092.Attributes.Add("onfocus", "this.select();")
            J4093.Attributes.Add("onfocus", "this.select();")
            J4096.Attributes.Add("onfocus", "this.select();")


            '初期画面(Data_Set())表示時年度を和暦変換して表示
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            ' NENDO gets its text but stays hidden; the year the user sees is in 見出し, built by
            ' GetWarekiR from the same yyyyMMdd input.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度" + "　　" + "国民健康保険事業年報Ｃ表（１）［実績報告用］"
            ' TCD and HCD must be filled before the two lookups, because their conditions are
            ' built from these texts: codes 3 and 45 give TCD "03", HCD "045", and the conditions
            ' "TCD = 03" and "HCD = 045 and TCD = 03".
            TCD.Text = CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00"))
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000"))
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' The Boolean result is ignored: if loading fails the user sees the JMsgBox message
            ' and the page still renders with its header. When the query returns no rows the boxes
            ' stay as they are, yet Data_Set still reports success.
            Call Data_Set()

            ' Finds a visible, editable TextBox to focus. Only the page's top-level controls and
            ' their direct children are searched, so deeper boxes are not found, and the exact
            ' type-name comparison skips classes derived from TextBox. Exit For leaves only the
            ' inner loop, so each top-level container with a match gets its own Focus call. contr
            ' and ctr are untyped, so ReadOnly is resolved at run time, and the nested If reads it
            ' only after the type test passes.
            Dim contr
            For Each contr In Me.Page.Controls
                For Each ctr In contr.Controls
                    If ctr.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctr.Visible = True And ctr.ReadOnly = False Then
                            ctr.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads the page's record on its own connection: runs the query from Sql_Select_Set and, when
    ''' rows come back, reads only the first one into the controls through Gamen_Set. It returns
    ''' False only when something throws, and then shows the error with JMsgBox instead of passing
    ''' it on.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dt As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim odbc As New OdbcDbIf
        Data_Set = False

        strSQL = Sql_Select_Set() 'SQL文設定

        Try
            'データベースに接続
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)

            dt = odbc.ExecuteSql2(strSQL, -1)
            ' HasRows guards the Read, so an empty result leaves the controls untouched instead of
            ' handing Gamen_Set a reader with no current row.
            If dt.HasRows Then
                'データを取得
                dt.Read()

                '画面にデータを設定
                Gamen_Set(dt)
            End If

            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message) 'メッセージ表示
        Finally
            ' dt is still Nothing when Connect or ExecuteSql2 throws, hence the check before
            ' Dispose; Disconnect runs on every path, success or failure.
            If Not dt Is Nothing Then dt.Dispose()
            'データベースの切断
            odbc.Disconnect()
        End Try
    End Function

    'オーバーロード
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Same load as Data_Set(), but on a connection the caller has opened and will close, so it
        ' neither connects nor disconnects. Errors are logged with host, browser, user and method
        ' name and then rethrown; nothing is shown to the user here.
        Dim dt As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False

        ' GetCurrentMethod().Name yields "Data_Set" for both overloads, so their log lines carry
        ' the same method name.
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name 'メソッド名取得

        strSQL = Sql_Select_Set() 'SQL文設定

        Try
            dt = db.ExecuteSql2(strSQL, -1)
            If dt.HasRows Then
                'データを取得
                dt.Read()

                '画面にデータを設定
                Gamen_Set(dt)
            End If

            ' The reader is disposed before returning so no open reader is left on the caller's
            ' connection; the catch disposes it as well when the failure came after it was
            ' created.
            dt.Dispose()

            Data_Set = True
        Catch ex As Exception
            If dt IsNot Nothing Then dt.Dispose()
            '2016.08 Ver7.0.0.0 log出力情報見直し
            Dim UserHostAddress = System.Web.HttpContext.Current.Request.UserHostAddress()
            Dim BrowserInfo = Request.Browser.Browser + Request.Browser.Version
            ' The seven arguments fill the placeholders of cm.ErrorLogMessageFormat by position,
            ' so their order has to match that format.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, BrowserInfo, guserid, "TALRORA11画", msg, ex.Source, ex.Message))

            Throw ex ' 呼び出し元にスロー
        End Try
    End Function

    ''' <summary>
    ''' Saves the page in one transaction on its own connection: stamps gupdchk(0), runs the
    ''' statements from Sql_Update_Set_01 and Sql_Update_Set_02, commits, and then copies the stamp
    ''' into gupdchk(1) and gupdchk(2) and stores the array in Session. On failure it rolls back,
    ''' shows the message with JMsgBox and returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim odbc As New OdbcDbIf
        ' blnTran becomes True once the connection is opened; the catch rolls back and disconnects
        ' only then, so a failure inside Connect skips both.
        Dim blnTran As Boolean = False
        Data_Update = False

        '更新チェック用
        Dim UpTime As Date = DateTime.Now '更新時刻退避
        '↓↓↓更新時にこれを行う↓↓↓
        gupdchk(0) = UpTime.ToString("yyyy/MM/dd HH:mm:ss") & UpTime.Millisecond.ToString("000")

        ' "yyyy/MM/dd HH:mm:ss" is 19 characters and the millisecond is padded to 3 digits,
        ' so cutting to 20 keeps only its first digit. 13:04:05 with 123 ms gives "13:04:051", and
        ' with 7 ms gives "13:04:050". The string is never shorter than 20, so Substring cannot
        ' throw.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データベースに接続
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)

            blnTran = True 'トランザクション開始
            odbc.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            ' A result of 0 from either statement becomes an exception whose message says another
            ' user has already processed the data and the user should return to the menu. Both
            ' statements share one transaction, so a zero on the second also undoes the first
            ' through the rollback in the catch.
            If odbc.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strSQL = Sql_Update_Set_02()
            If odbc.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit comes before the Session write, so on this path UpdChk receives a stamp
            ' only after its data has been committed.
            odbc.CommitTransaction()

            'データベースの切断
            odbc.Disconnect()

            '更新チェック用
            gupdchk(1) = gupdchk(0)
            ' Elements 1 and 2 get the same 20-character stamp as element 0; storing the array in
            ' Session is what lets the next Page_Load read it back from UpdChk.
            gupdchk(2) = gupdchk(0)            '集計用
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            'データベースの切断
            If blnTran = True Then
                odbc.RollbackTransaction()
                odbc.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function

    'オーバーロード
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Runs the same two statements and stamp handling as Data_Update(), but on the caller's
        ' connection: it begins no transaction and neither commits nor rolls back, so whether the
        ' updates last is up to the caller. Failures are logged and rethrown rather than shown.
        Dim strSQL As String = ""
        Data_Update = False

        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name 'メソッド名取得

        Dim UpTime As Date = DateTime.Now
        ' Builds the same 20-character stamp as the other overload, ending in the first digit of
        ' the millisecond.
        gupdchk(0) = UpTime.ToString("yyyy/MM/dd HH:mm:ss") & UpTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            strSQL = Sql_Update_Set_01()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック用
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)            '集計用
            ' Session is written here, while the caller's work is still open, rather than after a
            ' commit made in this method.
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            '2016.08 Ver7.0.0.0 log出力情報見直し
            Dim UserHostAddress = System.Web.HttpContext.Current.Request.UserHostAddress()
            Dim BrowserInfo = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, BrowserInfo, guserid, "TALRORA11画", msg, ex.Source, ex.Message))

            Throw ex ' 呼び出し元にスロー
        End Try
    End Function

    ''' <summary>
    ''' Runs the page's error check and marks the results beside the fields. It returns True
    ''' whenever the check completes, whether or not errors were found, and False only when
    ''' something throws, after showing the message with JMsgBox.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False
        Dim cc As New ClsCheck ' チェッククラス

        ' Open is called before the Try, so the Close in the Finally always has a matching Open;
        ' if Open itself throws, the exception goes to the caller.
        cc.Open()

        ' 2011/07/26 課題№37 -------------------------------- START
        cc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cc.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cc.gdiv = gdiv

        Dim objTB As TextBox = Nothing

        Try
            'チェックマークを消す'
            J1011MK.Text = ""
            J1012MK.Text = ""
            J1032MK.Text = ""
            J1062MK.Text = ""
            J1063MK.Text = ""
            J1082MK.Text = ""
            J1093MK.Text = ""
            J2011MK.Text = ""
            J2063MK.Text = ""
            J2093MK.Text = ""
            J3011MK.Text = ""
            J3063MK.Text = ""
            J3093MK.Text = ""
            J4011MK.Text = ""
            J4063MK.Text = ""
            J4093MK.Text = ""
            J5011MK.Text = ""
            J5063MK.Text = ""
            J5093MK.Text = ""
            J6011MK.Text = ""
            J6063MK.Text = ""
            J6093MK.Text = ""
            J7011MK.Text = ""
            J7063MK.Text = ""
            J7093MK.Text = ""

            objTB = Nothing

            ' エラーワークの削除( 追加登録 ) '
            cc.HJERR削()
            cc.HJERRW削()
            cc.TALRORA11CHK(0) '全クリア

            cc.HJERR作(24)

            ' Only these first nine checks, in this order, can choose the box to focus: objTB
            ' takes the first one that finds its code, and later hits leave it alone. If EJ0C013
            ' and EJ0C010 are both found, J1012, J1032 and J2011 are marked ERR and focus goes to
            ' J1012.
            If cc.Exist(1, "EJ0C009", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J1011
                J1011MK.Text = "ERR"
                If objTB Is Nothing Then objTB = J1011
            End If

            If cc.Exist(1, "EJ0C013", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J1012,J1032
                J1012MK.Text = "ERR"
                J1032MK.Text = "ERR"
                If objTB Is Nothing Then objTB = J1012
            End If

            If cc.Exist(1, "EJ0C015", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J1082
                J1082MK.Text = "ERR"
                If objTB Is Nothing Then objTB = J1082
            End If

            If cc.Exist(1, "EJ0C023", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J6011
                J6011MK.Text = "ERR"
                If objTB Is Nothing Then objTB = J6011
            End If

            If cc.Exist(1, "EJ0C010", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J2011
                J2011MK.Text = "ERR"
                If objTB Is Nothing Then objTB = J2011
            End If

            If cc.Exist(1, "EJ0C024", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J7011
                J7011MK.Text = "ERR"
                If objTB Is Nothing Then objTB = J7011
            End If

            If cc.Exist(1, "EJ0C011", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J3011
                J3011MK.Text = "ERR"
                If objTB Is Nothing Then objTB = J3011
            End If

            If cc.Exist(1, "EJ0C018", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J5011
                J5011MK.Text = "ERR"
                If objTB Is Nothing Then objTB = J5011
            End If

            If cc.Exist(1, "EJ0C012", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J4011
                J4011MK.Text = "ERR"
                If objTB Is Nothing Then objTB = J4011
            End If

            ' From here on a hit only sets a label and never moves the focus, so when only these
            ' codes are found this method focuses no box.
            If cc.Exist(1, "EJ0C001", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J1063
                J1063MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C002", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J1093
                J1093MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C003", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J2063
                J2063MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C004", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J2093
                J2093MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C005", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J3063
                J3063MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C006", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J3093
                J3093MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C007", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J4063
                J4063MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C008", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J4093
                J4093MK.Text = "ERR"
            End If

            ' This is the one check that counts rows with 正誤 = '△' instead of '×', and it marks
            ' CHK instead of ERR.
            If cc.Exist(1, "EJ0C014", "HJERR", "ERRCD", "正誤 = '△' ") = True Then  'J1062
                J1062MK.Text = "CHK"
            End If

            If cc.Exist(1, "EJ0C016", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J5063
                J5063MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C017", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J5093
                J5093MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C019", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J6063
                J6063MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C020", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J6093
                J6093MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C021", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J7063
                J7063MK.Text = "ERR"
            End If

            If cc.Exist(1, "EJ0C022", "HJERR", "ERRCD", "正誤 = '×' ") = True Then  'J7093
                J7093MK.Text = "ERR"
            End If

            ' Focus is set after every check has run, on the box of the earliest hit among the
            ' first nine checks.
            If Not objTB Is Nothing Then objTB.Focus()

            ' 2011/07/26 課題№37 ----------------------------------------- END

            pm.gikbn1 = 2
            ' pm, with gikbn1 now 2, is written back to Session before Window_Open, so the next
            ' request that loads Param sees the new value; the print page opens whenever the check
            ' completes, errors or not.
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message) 'メッセージ表示
        Finally
            ' Close runs on success and on failure, pairing the Open made before the Try.
            cc.Close()
        End Try
    End Function
End Class
