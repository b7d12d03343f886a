' Edits one memo row in the MEMO table, chosen by the month, prefecture number and insurer number
' carried in the session parameter, with DIV fixed at 1. Page_Load copies the session values into
' fields. On first display, Data_Set reads the row, inserting an empty one first if none exists,
' and Gamen_Set fills the text box and stores the row's UPDCHK token in ViewState. On save,
' Gamen_Check trims the text, and Data_Update writes it only where UPDCHK still equals that token,
' replacing it with a new one. A row changed by another session in the meantime is therefore left
' alone. Both buttons then make the opener window resubmit its form and close this window.
Imports System.Data.Odbc

''' <summary>
''' Runs as a child window. Both button handlers call window.opener.form1.submit() before closing,
''' so the opening page must have a form named form1.
''' </summary>
Public Class 月報メモ
    Inherits System.Web.UI.Page
    '-----------------------------------------------------------------------------------
    ' Private Class
    '-----------------------------------------------------------------------------------
    '
    ' | ClsCommon | Common Class                     |
    '
    '-----------------------------------------------------------------------------------
    ' Private Structure
    '-----------------------------------------------------------------------------------
    '
    ' | Param_Struct | Request/Response/Session 受渡しパラメーター |
    '
    '-----------------------------------------------------------------------------------

    '-----------------------------------------------------------------------------------
    ' アプリケーション内に 
    '  Namespace ZALVANEX は汎用
    '  Namespace KL?編  は開発量平準化の観点から５分割
    ' とする。各編共通は以下とする。
    '-----------------------------------------------------------------------------------
    '
    ' KL1編：請求状況一覧表
    ' KL2編：ファイル出力関連
    ' KL3編：マスタ関連
    ' KL4編：連合会照会
    ' KL5編：事業月報
    '
    '-----------------------------------------------------------------------------------
    ' Private Const
    '-----------------------------------------------------------------------------------
    '
    '-----------------------------------------------------------------------------------
    ' Private Enum
    '-----------------------------------------------------------------------------------
    '
    '-----------------------------------------------------------------------------------
    ' Class Variable
    '-----------------------------------------------------------------------------------
    '
    '-----------------------------------------------------------------------------------
    ' Private Subroutine
    '-----------------------------------------------------------------------------------
    '
    ' | Window_Open    | 画面イメージを作る                        |
    ' | JMsgBox        | MessageBoxを表示する。                    |
    '
    '-----------------------------------------------------------------------------------
    ' Private Function
    '-----------------------------------------------------------------------------------
    '
    ' | Data_Set           | データセット												|
    '
    ' | Data_Insert        | データインサート											|
    ' | Data_Update        | データアップデート										|
    '
    ' | Sql_Insert_Set_01  | インサート文セット										|
    ' | Sql_Select_Set     | セレクト文セット											|
    ' | Sql_Update_Set_01  | アップデート文セット										|
    '
    ' | Gamen_Set          | 画面項目セット											|
    ' | Gamen_Check        | 画面項目チェック											|
    ' 
    '-----------------------------------------------------------------------------------
    ' Event Procedure
    '-----------------------------------------------------------------------------------
    '
    ' | Page_Load              | Page_Loadイベント（起動時処理）        |
    '
    '-----------------------------------------------------------------------------------
    ' Private Variable
    '-----------------------------------------------------------------------------------
    Private guserid As String
    ''' <summary>
    ''' Prefecture number, insurer number, target month and fiscal year are copied from the session
    ''' on every request. The first three select the MEMO row, and the fiscal year is only passed to
    ''' the log.
    ''' </summary>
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
    ''' Key written into CHKKEY on insert: "0000", then the month as yyyyMM, the prefecture number
    ''' padded to 2 digits, the insurer number padded to 3, and finally "01". Prefecture 7 and
    ''' insurer 5 give "07005" just before the closing "01".
    ''' </summary>
    Private gchkkey As String
    ''' <summary>
    ''' This page uses slot 0 for the token it is about to write and slot 8 for the token last read
    ''' or written. The array travels between postbacks in ViewState("UpdChk").
    ''' </summary>
    Private gupdchk(8) As String

    Private cm As New ClsCommon			' 共通処理クラス

    ''' <summary>
    ''' Replaced by the session's Param_Struct in Page_Load; the New instance here only lasts until
    ''' then.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Request/Response/Session 受渡しパラメーター クラスへの取込み
		
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the request, so the field copying below runs
            ' only when the session holds the parameter.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")  ' ログインページへ遷移　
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
        gchkkey = "0000" & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & "01"

        '更新チェック用
        If Not ViewState("UpdChk") Is Nothing Then
            ' Restores the token pair saved by Gamen_Set or Data_Update. Without this, a
            ' postback's update would compare UPDCHK against an empty slot 8 instead of the token
            ' that was read.
            gupdchk = CType(ViewState("UpdChk"), String())
        End If

        ' The row is read only on first display. On postbacks the memo text comes from the posted
        ' form and the token comes from ViewState.
        If Not IsPostBack Then
            年月.ReadOnly = True
            年月.Text = cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")

            ' The returned flag is not checked; on failure JMsgBox has already queued an alert.
            Data_Set()

            ' フォーカスセット
            For Each Frm In Me.Page.Controls
                For Each c1 In Frm.Controls
                    If c1.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        If c1.Visible = True And c1.ReadOnly = False Then
                            c1.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads the row over one connection. When none exists, Data_Insert adds it over its own
    ''' connection and the same select runs again here. Returns True once the reads finish, even if
    ''' the second select found nothing; in that case the memo box stays blank and no token is
    ''' stored.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim db_reader As OdbcDbIf = New OdbcDbIf

        Data_Set = False

        sSql = Sql_Select_Set()
        Try
            db_reader.Connect("kokuho", "kokuho", "kokuho", -1)
            rs = db_reader.ExecuteSql2(sSql, -1)
            ' Only the first row is used; the select's four conditions are expected to identify a
            ' single row.
            If rs.HasRows = True Then
                rs.Read()                                       ' 最初の１件を読込
                Call Gamen_Set(rs)                              ' 画面項目セット
            Else
                ' If the insert fails, Data_Insert shows its own alert and this method still
                ' re-selects. A row added by another session at the same moment is therefore still
                ' displayed.
                Data_Insert()

                sSql = Sql_Select_Set()

                rs = db_reader.ExecuteSql2(sSql, -1)
                If rs.HasRows = True Then
                    rs.Read()                                       ' 最初の１件を読込
                    Call Gamen_Set(rs)                              ' 画面項目セット
                End If
            End If
            db_reader.Disconnect()
            rs.Dispose()
            Data_Set = True
        Catch ex As Exception
            ' Any failure while connecting, reading or in Gamen_Set ends here, and Data_Set then
            ' returns False.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            db_reader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns False through the function's default value on any failure. Every failure, whatever
    ''' its cause, shows the same message saying another user has processed the row.
    ''' </summary>
    Private Function Data_Insert() As Boolean
        '-----------------------------------------------------------------------------------
        '	機能		：	データインサート
        '-----------------------------------------------------------------------------------
        '	返送値		：	True		:インサート成功
        '				：	False		:インサート失敗
        '-----------------------------------------------------------------------------------
        Dim WW_Sql As String = ""
        Dim db_insert As OdbcDbIf = New OdbcDbIf
        Dim bTran As Boolean = False

        WW_Sql = Sql_Insert_Set_01()                            ' SQL文（インサート文）セット
        Try
            '       DB処理
            db_insert.Connect("kokuho", "kokuho", "kokuho", -1) ' DB接続

            ' Set before BeginTransaction, so a failure from here on rolls back and disconnects; a
            ' failed Connect skips both.
            bTran = True
            db_insert.BeginTransaction()                        ' トランザクション開始

            db_insert.ExecuteSql(WW_Sql, -1)                    ' SQL文実行

            db_insert.CommitTransaction()                       ' コミット 
            db_insert.Disconnect()                              ' DB切断

            Data_Insert = True
        Catch ex As Exception
            If bTran = True Then
                db_insert.RollbackTransaction()                 ' ロールバック 
                db_insert.Disconnect()                          ' DB切断
            End If
            Call JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")
        Finally
            db_insert.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Saves the memo as a compare-and-set. The row is written only while its UPDCHK still equals
    ''' gupdchk(8), which is the token read by Gamen_Set or left by this method's last success. The
    ''' button handler ignores the return value.
    ''' </summary>
    Private Function Data_Update() As Boolean
        '-----------------------------------------------------------------------------------
        '	機能		：	データアップデート
        '-----------------------------------------------------------------------------------
        '	返送値		：	True		:アップデート成功
        '				：	False		:アップデート失敗
        '-----------------------------------------------------------------------------------
        Dim WW_Sql As String = ""
        Dim db_update As OdbcDbIf = New OdbcDbIf
        Dim bTran As Boolean = False
        Dim dtNow As DateTime = DateTime.Now

        '更新用パラメータ
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, and milliseconds are appended padded to 3
        ' digits. Cutting to 20 keeps the tenths of a second, so 7 ms gives "0" and 700 ms
        ' gives "7". Three digits are always present, so the Substring cannot fail.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '       DB処理
            db_update.Connect("kokuho", "kokuho", "kokuho", -1) ' DB接続

            bTran = True
            db_update.BeginTransaction()                        ' トランザクション開始

            'レコードが存在しないまたは他で更新された場合
            WW_Sql = Sql_Update_Set_01()
            ' ExecuteSql5's result is treated as the count of changed rows. Zero means the row is
            ' gone or another save has already replaced its UPDCHK, and throwing sends control to
            ' the rollback.
            If db_update.ExecuteSql5(WW_Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db_update.CommitTransaction()                       ' コミット 
            db_update.Disconnect()

            ' Moves the new token into slot 8 and back into ViewState. A second save from this
            ' window without reloading then still matches the row it just wrote.
            gupdchk(8) = gupdchk(0)
            ViewState("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            If bTran = True Then
                db_update.RollbackTransaction()                 ' ロールバック 
                db_update.Disconnect()
            End If
            ' In the zero-row case the alert shows the message thrown above; for other errors it
            ' shows the exception's own text.
            Call JMsgBox("Data_Updatet", ex.Message)
        Finally
            db_update.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Builds the select for Data_Set. The prefecture and insurer numbers are Integers, so they go
    ''' in unquoted, while the month is quoted.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        '-----------------------------------------------------------------------------------
        '	機能		：	セレクト文セット
        '-----------------------------------------------------------------------------------
        '	返送値		：	セレクト文
        '-----------------------------------------------------------------------------------
        Sql_Select_Set = ""
        '
        Sql_Select_Set = Sql_Select_Set & "select "
        Sql_Select_Set = Sql_Select_Set & " tb1.TCD    as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD    as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TUKI   as tb1_TUKI"
        Sql_Select_Set = Sql_Select_Set & ",tb1.NENDO  as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.MOJI   as tb1_MOJI"
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & " from MEMO  as tb1"
        Sql_Select_Set = Sql_Select_Set & "  where tb1.TUKI = '" & gﾈﾝｹﾞﾂ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and tb1.DIV = 1"
        Sql_Select_Set = Sql_Select_Set & ";"
    End Function

    ''' <summary>
    ''' Fills the memo box, treating a null MOJI as empty, and clears slot 0 so no pending new token
    ''' carries over. Always returns True.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        '-----------------------------------------------------------------------------------
        '	機能		：	画面項目セット
        '-----------------------------------------------------------------------------------
        '	引数		：	Rd : MEMO
        '-----------------------------------------------------------------------------------
        '	返送値		：	True
        '-----------------------------------------------------------------------------------
        MOJI.Text = IIf(Not IsDBNull(Rd("tb1_MOJI")), Rd("tb1_MOJI"), "")
        gupdchk(0) = ""
        ' This token is the WHERE condition for the next update. It is kept in ViewState because
        ' postbacks do not re-read the row.
        gupdchk(8) = CType(Rd("tb1_UPDCHK"), String)
        ViewState("UpdChk") = gupdchk
        Return True
    End Function

    ''' <summary>
    ''' Passes the memo and its MaxLength to cm.StrCut and writes the result back before
    ''' Sql_Update_Set_01 reads MOJI.Text. iGCnt is never changed here, so the function returns
    ''' True.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim iGCnt As Integer = 0     ' NGの時セット
        Dim bException As System.Web.UI.WebControls.TextBox = Nothing

        MOJI.Text = cm.StrCut(MOJI.Text, MOJI.MaxLength)

        If iGCnt <> 0 Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            bException.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If
    End Function

    Private Function Sql_Insert_Set_01() As String
        '-----------------------------------------------------------------------------------
        '	機能		：	インサート文セット
        '-----------------------------------------------------------------------------------
        '	返送値		：	インサート文
        '-----------------------------------------------------------------------------------
        Sql_Insert_Set_01 = ""
        ' Creates the row with an empty memo, NENDO null and DIV 1. UPDCHK is not listed, so the
        ' new row's token is whatever the table gives it, and Gamen_Set reads that value back as
        ' the first token.
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & "INSERT INTO MEMO ("
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & " nendo"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ",tuki"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ",tcd"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ",hcd"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ",div"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ",chkkey"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ",moji"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ")"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & " VALUES("
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & " null"
        ' The month goes in through VB's default Date-to-String conversion. The select and the
        ' update use the same form for TUKI, so all three statements must keep rendering it the
        ' same way.
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ",'" & gﾈﾝｹﾞﾂ & "'"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ",1"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ",'" & gchkkey & "'"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ",''"
        Sql_Insert_Set_01 = Sql_Insert_Set_01 & ");"
    End Function

    ''' <summary>
    ''' Requires gupdchk(0) to hold the new token before the call, which Data_Update sets first.
    ''' Only the memo text goes through cm.SanitizeSQL; the other values are numbers, the month and
    ''' the generated tokens. The final UPDCHK condition makes the statement affect no row once
    ''' another save has replaced the token.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        '-----------------------------------------------------------------------------------
        '	機能		：	アップデート文セット
        '-----------------------------------------------------------------------------------
        '	返送値		：	アップデート文
        '-----------------------------------------------------------------------------------
        Sql_Update_Set_01 = "UPDATE MEMO SET "
        Sql_Update_Set_01 = Sql_Update_Set_01 & " MOJI   = '" & cm.SanitizeSQL(MOJI.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & "  where TUKI = '" & gﾈﾝｹﾞﾂ & "' and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and DIV = 1"
        Sql_Update_Set_01 = Sql_Update_Set_01 & " AND UPDCHK = '" & gupdchk(8) & "';"
    End Function

    ''' <summary>
    ''' Continues to the log entry and the window close whether or not Data_Update succeeded. A
    ''' failure alert is registered as a script block, which renders before the startup script, so
    ''' it shows before the window closes.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        'チェック
        If Gamen_Check() = False Then
            Exit Sub
        End If

        'データ更新
        Data_Update()

		'ログ出力
		cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, cm.Refer("保険者マスタ", "HNM", "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, ""), "事業月報", "メモ入力", "")
	
        '呼び出し元を再表示
        Dim script As String = ""
        ' Resubmits the opener's form1 so it redisplays with the saved memo, then closes this
        ' window.
        script = "<script type='text/javascript'>"
        script += "window.opener.form1.submit();"
        script += "window.close();"
        script += "</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Rtn", script)
    End Sub

    ''' <summary>
    ''' Closes without saving, but still makes the opener resubmit so it redisplays.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        'サブウィンドゥ終了時に呼び出し元を再表示
        Dim script As String = ""
        script = "<script type='text/javascript'>"
        script += "window.opener.form1.submit();"
        script += "window.close();"
        script += "</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Rtn", script)
    End Sub

    ''' <summary>
    ''' A random suffix on the script key lets several calls in one request register separate
    ''' scripts, since a second registration with the same type and key is ignored. Next(99999)
    ''' gives 0 to 99998, padded to five digits.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        '-----------------------------------------------------------------------------------
        '	機能		：	画面イメージを作る
        '-----------------------------------------------------------------------------------
        '	引数		：	pName		:新しいページ
        '-----------------------------------------------------------------------------------
        'Showウインドウを作る
        Dim rnd As New Random()                                         ' 乱数
        Dim intRndValue As Integer = rnd.Next(99999)                    ' 乱数取得
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & intRndValue.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Strips line breaks and both quote characters from the message so it stays inside the
    ''' single-quoted alert string; the title is inserted as given. The key is fixed at "Mess1", so
    ''' only the first message registered in a request is shown.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        '-----------------------------------------------------------------------------------
        '	機能		：	MessageBoxを表示する。
        '-----------------------------------------------------------------------------------
        '	引数		：	pMsg1		:pMsg2のタイトル
        '			：	pMsg2		:メッセージ文字列
        '-----------------------------------------------------------------------------------
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub


End Class
