' Code-behind for an entry page that edits one JISY08F12B record, keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The register button runs Gamen_Check, then Data_Update, ClsKousin and Data_Set
' inside one transaction on a single connection, and commits or rolls back all of it together. A
' commit empties 戻るボタン.OnClientClick. 戻るボタン_Click reads that as its marker: after a commit it
' lowers the lock count, and otherwise it treats leaving as a cancel and may delete the rows.
' Checkbox handlers switch paired text boxes between editable and read-only, and two helpers emit
' client script for pop-up windows and alerts.
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07016F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' User id, written into the error log and the Log_Put entries.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Together with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ, this selects the record in every WHERE clause and is
    ''' passed to ClsKousin and ClsJan.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝﾄﾞ As DateTime 'パラメータで送られてくる処理年度（西暦４桁）
    ''' <summary>
    ''' Page to return to. When it is empty, the return path falls back to JMENU1.aspx.
    ''' </summary>
    Dim gmenu As String
    ''' <summary>
    ''' When gLock is 1, the return button redirects at once and skips the lock and cancel handling.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' SQL計算(UPDATE)
    ''' </summary>
    ''' <returns>SQL文</returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_02() As String

        ' Each box goes through Decimal.Parse, so empty or non-numeric text throws before the
        ' statement is returned. Group separators are accepted: under a culture that uses commas,
        ' "1,234" becomes "1234".
        Dim sql As String = ""
        sql = sql & "UPDATE JISY08F12B SET "
        sql = sql & " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sql = sql & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        sql = sql & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        sql = sql & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        sql = sql & ",J1311 =  " & Decimal.Parse(J1311.Text).ToString
        sql = sql & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        sql = sql & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        sql = sql & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        sql = sql & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        sql = sql & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        sql = sql & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        sql = sql & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        sql = sql & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        sql = sql & ",J2311 =  " & Decimal.Parse(J2311.Text).ToString
        sql = sql & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        sql = sql & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        sql = sql & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        sql = sql & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        sql = sql & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        sql = sql & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        sql = sql & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        sql = sql & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        sql = sql & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        sql = sql & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        sql = sql & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        sql = sql & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        sql = sql & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        sql = sql & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        sql = sql & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        sql = sql & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        sql = sql & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        sql = sql & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        sql = sql & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        ' The row gets the new flag gupdchk(0), but only if its stored flag still equals
        ' gupdchk(2). If another update changed it in the meantime, no row matches and nothing is
        ' written.
        sql = sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The HCD equality and the 001–299 range must both hold. 001 is the number 1, so an HCD of
        ' 300 matches no row.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  " & _
                  " and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " & _
                  " and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND UPDCHK = '" & gupdchk(2) & "'"
        sql = sql & " AND DIV = 0;"

        Return sql

    End Function

    ''' <summary>
    '''  チェックボタンが押された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Data_Check()

    End Sub

    ''' <summary>
    ''' 登録ボタンが押された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' Created before the Try so that Finally can always disconnect it.
        Dim cn As New OdbcDbIf
        ' Snapshot of the three flags, so a failed attempt can put them back.
        Dim svUpdChk() As String = New String(2) {String.Empty, String.Empty, String.Empty}
        Dim clsNm As String = System.Reflection.MethodInfo.GetCurrentMethod().Name

        ' A failed screen check leaves before any connection is made.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        '読み取った更新チェックフラグの保持
        svUpdChk(0) = gupdchk(0)
        svUpdChk(1) = gupdchk(1)
        svUpdChk(2) = gupdchk(2)

        Try

            'トランザクションスタート
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Data_Update, ClsKousin and Data_Set all receive this same cn, so one commit or
            ' rollback covers every change they make.
            cn.BeginTransaction()

            '更新処理
            Data_Update(cn)

            '更新情報の更新 2015/04/15 ±±±±±±±±±±±±±±±±
            Dim kc As New ClsKousin(cn)
            ' The key fields must be set on kc before J07016F更1 and J07016F更2 run.
            kc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kc.J07016F更1(0)
            kc.J07016F更2(0)

            Call Data_Set(cn)

            cn.CommitTransaction()
            '戻るボタン無効
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()


        Catch ex As Exception
            ' Flag 0 is cleared and flags 1 and 2 are restored, and the result is written back to
            ' Session "UpdChk", so the next attempt starts from the values read before this one.
            gupdchk(0) = String.Empty
            gupdchk(1) = svUpdChk(1)
            gupdchk(2) = svUpdChk(2)
            Session.Item("UpdChk") = gupdchk
            cn.RollbackTransaction()
            Dim remoteAddr As String = HttpContext.Current.Request.UserHostAddress
            Dim UserAgnt As String = Request.Browser.Browser() & Request.Browser.Version
            ' The log line carries the client address, the browser name with its version, the
            ' user, the page and the method name.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, remoteAddr, UserAgnt, guserid, "J07016F画", clsNm, ex.Source, ex.Message))
            JMsgBox(clsNm, ex.Message)
        Finally
            ' Runs on both paths, after commit or after rollback.
            cn.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' 仕様ボタンが押された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The PDF name follows the year: a gﾈﾝﾄﾞ in 2016 opens PDF/J070106F_2016.pdf.
        Call Window_Open("PDF/J070106F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' 戻るボタンが押された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click


        ' Response.Redirect(url) ends the response by default, so the code below does not run when
        ' the lock is 1.
        If pm.gLock = 1 Then

            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' OnClientClick is kept in ViewState. It is empty only after a registration in this page's
        ' life was committed. Then leaving just lowers the lock count, and any other exit
        ' is treated as a cancel.
        If 戻るボタン.OnClientClick = "" Then

            'ロックカウントを減らす処理
            Dim jc As New ClsJan

            jc.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            'LOG出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（６）附表", "")

        Else

            Dim cn As New OdbcDbIf
            Dim sql As String

            ' Both DELETEs are sent as one batch, without a transaction.
            sql = "Delete From JISY08F11B Where NENDO ='" & gﾈﾝﾄﾞ & "' " & _
                  " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql = sql & "Delete From JISY08F12B Where NENDO ='" & gﾈﾝﾄﾞ & "' " & _
                  "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '20161005　新規作成の場合なのか否かの判断フラグ 0=データ無し　1=データ有り FLG72
            '実績有無表よりフラグを読む
            If cm.Refer2("実績有無表", "FLG72", "NENDO ='" & gﾈﾝﾄﾞ & "' " & _
                                               "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The connection is opened only when FLG72 is 0, that is, only when the record was
                ' new.
                cn.Connect("kokuho", "kokuho", "kokuho", -1)

                Try
                    ' Finally disconnects and disposes even if the batch fails, and the exception
                    ' then leaves this handler.
                    cn.ExecuteSql5(sql, -1)
                Finally
                    cn.Disconnect()
                    cn.Dispose()
                End Try

            End If
            'LOG出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（６）附表（キャンセル）", "")

        End If

        ' Both branches end up here.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub


    ''' <summary>
    ''' 入力のサーバーサイドイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles 入力13.CheckedChanged, 入力14.CheckedChanged, 入力15.CheckedChanged, 入力28.CheckedChanged, 入力29.CheckedChanged, 入力30.CheckedChanged, 入力43.CheckedChanged, 入力44.CheckedChanged, 入力45.CheckedChanged, 入力58.CheckedChanged, 入力59.CheckedChanged, 入力60.CheckedChanged
        ' The last two characters of the sender's id choose the pair, so 入力28 maps to J001828 and
        ' J001928.
        Dim chkctl As Integer = CInt(modString.Right(CStr(sender.id), 2))
        ' Checked makes both boxes editable with a white background. Unchecked makes them
        ' read-only with a #FFFFC0 background.
        If CType(Page.FindControl("入力" & chkctl.ToString("00")), CheckBox).Checked = True Then
            CType(Page.FindControl("J0018" & chkctl.ToString("00")), TextBox).ReadOnly = False
            CType(Page.FindControl("J0018" & chkctl.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF")
            CType(Page.FindControl("J0019" & chkctl.ToString("00")), TextBox).ReadOnly = False
            CType(Page.FindControl("J0019" & chkctl.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF")
        Else
            CType(Page.FindControl("J0018" & chkctl.ToString("00")), TextBox).ReadOnly = True
            CType(Page.FindControl("J0018" & chkctl.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0")
            CType(Page.FindControl("J0019" & chkctl.ToString("00")), TextBox).ReadOnly = True
            CType(Page.FindControl("J0019" & chkctl.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0")
        End If
        ' Focus always goes to the J0018 box, checked or not.
        CType(Page.FindControl("J0018" & chkctl.ToString("00")), TextBox).Focus()
    End Sub

    '新しいウィンドウを開く
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Random.Next(99999) gives 0–98. Formatting it as "00000" turns 42 into Key00042, so
        ' several windows in one request usually get distinct keys, which RegisterStartupScript
        ' needs because it ignores a repeated key.
        Dim key As Integer = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both kinds of quote are removed so the text fits inside the single-quoted
        ' alert literal.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is fixed at "Mess1", so when JMsgBox is called more than once in a request, only
        ' the first registration is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
