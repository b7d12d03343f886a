' A page whose back button returns the user to a menu page and may first run one of two other
' steps. If pm.gLock is 1, it redirects at once. Otherwise the button's client-click script picks
' the path. With no script, it calls a GanClass method and writes a log entry. With a script, it
' deletes stored rows for the current year, month, prefecture and insurer numbers, then writes a
' cancel log entry. The fields and pm must hold their values before the click, because the handler
' only reads them. Two helpers register startup script for a pop-up window and an alert.
Partial Public Class GF0画61
    Inherits System.Web.UI.Page

    Private guserid As String               'ユーザーＩＤ 1.1.0.0
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer      ' 都道府県番号 1.1.0.0
    ''' <summary>
    ''' Values 1 to 887 choose the insurer-specific branch in the back button handler; any other
    ''' value, such as 0, takes the other branch.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer       ' 保険者番号 1.1.0.0
    Private gﾈﾝｹﾞﾂ As Date                  ' 年月 1.1.0.0
    Private gﾈﾝﾄﾞ As Date                   ' 年度 1.1.0.0
    Private gmenu As String                 ' メニュー判断 1.1.0.0

    Dim pm As ClsCommon.Param_Struct        ' Form間パラメタークラス

    '************************************************************************************************
    '* 機能      : 前の画面へ戻る処理
    '* 返り値    : なし
    '* 機能説明  : 前の画面へ戻る
    '* 注意事項  : なし
    '************************************************************************************************
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        'メニューからパラメタークラスを引っ張ってきている場合
        If pm.gLock = 1 Then
            'メニューへ移動
            If gmenu = "" Then
                ' An empty gmenu falls back to GMENU11.aspx. Redirect with one argument ends the
                ' response, so the steps below do not run when gLock is 1.
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If


        ' An empty client-click script means a normal return. Any script set on the button leads
        ' to the cancel branch, which deletes data.
        If Me.戻るボタン.OnClientClick = "" Then
            ''－－－－－－－－－－－－－－－－－－－－－－－－－－
            '' 初期表示月に戻す　1.4.0.0
            ''－－－－－－－－－－－－－－－－－－－－－－－－－－
            Dim str As New GanClass       'クラス名　変更  1.2.0.0
            '★画面固定作成に伴う修正
            '-------------------------------
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                '指定した月に戻る
                str.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                ' Outside the 1 to 887 range, only the prefecture number and month are passed.
                str.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)       'クラス名　変更  1.2.0.0
            End If
            '-------------------------------
            ''－－－－－－－－－－－－－－－－－－－－－－－－－－
            ''ログ書込処理
            ''－－－－－－－－－－－－－－－－－－－－－－－－－－
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, Me.HNM.Text, "事業月報", "入力処理　Ｆ表（１）", "")
        Else
            ''－－－－－－－－－－－－－－－－－－－－－－－－－－
            '' 初期表示月に戻す　1.4.0.0
            ''－－－－－－－－－－－－－－－－－－－－－－－－－－
            Dim cb As New OdbcDbIf
            ' Rows are deleted only for insurer numbers 1 to 887. Other numbers go straight to the
            ' cancel log entry.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Dim strSQLMSG As String = ""
                ' テーブル名を追加する時はSQL分で”GETUF02”を追加すればOK
                strSQLMSG = "Delete From GETUF0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                ' The five DELETE statements share one condition and are joined with semicolons
                ' into a single batch. NENDO and TUKI are Date values concatenated as text, so the
                ' current culture's date format decides their form.
                strSQLMSG &= "Delete From GETUF02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                strSQLMSG &= "Delete From GETUF03 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                strSQLMSG &= "Delete From GETUF04 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                strSQLMSG &= "Delete From GETUF05 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                ' The batch runs only when Refer2 returns 0 for FLG06 of 月年有無表 with DIV = 1 for
                ' this month, prefecture and insurer.
                If cm.Refer2("月年有無表", "FLG06", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                    cb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                    Try
                        ' Finally closes and disposes the connection even if the batch throws. The
                        ' exception still propagates, so the log entry and redirect are skipped.
                        cb.ExecuteSql5(strSQLMSG, -1)
                    Finally
                        cb.Disconnect()
                        cb.Dispose()
                    End Try
                End If
            End If
            ''－－－－－－－－－－－－－－－－－－－－－－－－－－
            ''ログ書込処理
            '' - 1.0.0.7
            ''－－－－－－－－－－－－－－－－－－－－－－－－－－
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, Me.HNM.Text, "事業月報", "入力処理　Ｆ表（１）（キャンセル）", "")
        End If

        'ページ移動
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''************************************************************************
    ''*  機能：新しい処理用のウィンドウを表示する　1.0.0.0
    ''*  引数：pName  [I/ ] pName  : aspxファイル名
    ''*        pTitle [I/ ] pTitle : 印刷画面
    ''*  戻値：なし
    ''*
    ''************************************************************************
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Next(99999) gives 0 to 99998, formatted to five digits, so 42 becomes "Key00042". The
        ' loop draws again until the key is unused, which lets several windows be registered in
        ' one response.
        Dim random As New System.Random()
        Dim MyKey As Integer = random.Next(99999)
        Do While ClientScript.IsStartupScriptRegistered(Me.GetType(), "Key" + MyKey.ToString("00000"))
            MyKey = random.Next(99999)
        Loop

        ' Opens pName in a 900 by 750 resizable, scrollable window at the top-left corner, using
        ' pTitle as the window name.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + MyKey.ToString("00000"), "<script type='text/javascript'>" +
                    "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" +
                    "</script>")
    End Sub

    ''************************************************************************
    ''*  機能：メッセージボックス表示　1.0.0.0
    ''*  引数：pMsg1  [I/ ] pMsg1  : GRID行番号
    ''*        pMsg2  [I/ ] pMsg2  : WK番号
    ''*  戻値：なし
    ''*
    ''************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ''－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
        ''　変換
        ''－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")    'vbCr:キャリッジリターン、vbLf:改行
        ' The fixed key "Mess1" means only the first call in a response registers an alert; later
        ' calls with the same key are ignored. CR, LF and quotes were stripped from pMsg2 so it
        ' fits inside the single-quoted JavaScript string, and "\n" puts pMsg2 on its own line.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>" +
                            "alert('" & pMsg1 + "\n" + pMsg2 & "'); " +
                    "</script>")
    End Sub
End Class
