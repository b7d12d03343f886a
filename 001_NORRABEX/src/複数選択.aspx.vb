''' <summary>
''' 複数保険者設定：ログイン中の都道府県（TCD）の保険者から対象を選び、保険者マスタ.SEL = 1 にする。
''' 呼び出し元メニューは Param.gmenu を置いてから来る（MenuF.再設F = 1 で画面を戻す）。
''' </summary>
Partial Public Class 複数選択
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Filled from Session in Page_Load. Its prefecture number filters both queries, and gmenu is
    ''' the URL that both buttons go back to.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' The list is built only on first load. On postback the items and the user's ticks come
        ' back from view state, and 設定_Click reads them from there.
        If Not IsPostBack Then
            Dim db As New OdbcDbIf
            Try
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Dim dt As DataTable = db.ExecuteParam("Select HCD, HNM, SEL From 保険者マスタ Where TCD = ? And HCD Between 1 And 887 Order By HCD", pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                db.Disconnect()
                For Each r As DataRow In dt.Rows
                    Dim it As New ListItem(CInt(r("HCD")).ToString("000") & " " & r("HNM").ToString(), r("HCD").ToString())
                    ' Rows whose SEL is 1 are ticked beforehand, so the screen opens showing the
                    ' current setting.
                    it.Selected = (r("SEL").ToString() = "1")
                    HCDLIST.Items.Add(it)
                Next
            Finally
                db.Dispose()
            End Try
        End If
    End Sub

    Protected Sub 設定_Click(sender As Object, e As EventArgs) Handles 設定.Click
        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            db.BeginTransaction()
            ' Every insurer in range is reset to 0 first, then only ticked ones are set to 1.
            ' Unticked insurers therefore end at 0, all inside one transaction.
            db.ExecuteParam("Update 保険者マスタ Set SEL = 0 Where TCD = ? And HCD Between 1 And 887", pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            For Each it As ListItem In HCDLIST.Items
                If it.Selected Then
                    db.ExecuteParam("Update 保険者マスタ Set SEL = 1 Where TCD = ? And HCD = ?", pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, CInt(it.Value))
                End If
            Next
            ' If any Update throws, this commit is skipped, control goes to Finally, and the
            ' redirect below is never reached.
            db.CommitTransaction()
            db.Disconnect()
        Finally
            '確定していなければ Dispose で取り消される
            db.Dispose()
        End Try
        ' The redirect runs only after Finally, so the connection has already been released.
        Response.Redirect(pm.gmenu)
    End Sub

    Protected Sub 戻る_Click(sender As Object, e As EventArgs) Handles 戻る.Click
        Response.Redirect(pm.gmenu)
    End Sub

End Class
