' Page_Load takes the prefecture from Session Param and, on the first request only, lists insurers
' 1–887 from 報告マスタ with names from 保険者マスタ. Boxes are checked where G_ADD is 1. Postbacks keep the
' items and checks from view state. 実行 writes every item back in one transaction and returns to
' gmenu. 中断 returns without writing anything.
Imports System.Data.Odbc

''' <summary>
''' 集計対象保険者選択（GMENU31 の集計）：報告マスタの保険者から県の集計に入れる保険者（G_ADD = 1）を選ぶ。
''' 実行で報告マスタ.G_ADD を更新してメニュー（Param.gmenu）へ戻り、メニューが集計（ClsSumm）をする。
''' 中断はメニューの状態（Session のメニュー名）を消して戻るので、集計をしない。
''' </summary>
Public Class 報告選択GS
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents HCDLIST As Global.System.Web.UI.WebControls.CheckBoxList
    Protected WithEvents 実行ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 中断ボタン As Global.System.Web.UI.WebControls.Button

    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        If IsPostBack Then Exit Sub

        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The Left Join keeps insurers that are missing from 保険者マスタ; their DBNull name becomes
            ' empty text through ToString.
            Dim dt As DataTable = db.ExecuteParam("Select h.HCD, m.HNM, h.G_ADD From 報告マスタ h" &
                " Left Join 保険者マスタ m On m.TCD = h.TCD And m.HCD = h.HCD" &
                " Where h.TCD = ? And h.HCD Between 1 And 887 Order By h.HCD", pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            db.Disconnect()
            For Each r As DataRow In dt.Rows
                Dim it As New ListItem(CInt(r("HCD")).ToString("000") & " " & r("HNM").ToString(), r("HCD").ToString())
                ' Comparing as text accepts either a numeric or a string 1; a Null or 0 leaves the
                ' box clear.
                it.Selected = (r("G_ADD").ToString() = "1")
                HCDLIST.Items.Add(it)
            Next
        Finally
            db.Dispose()
        End Try
    End Sub

    Protected Sub 実行ボタン_Click(sender As Object, e As EventArgs) Handles 実行ボタン.Click
        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            db.BeginTransaction()
            For Each it As ListItem In HCDLIST.Items
                ' Every item is written: checked as 1 and unchecked as 0. Clearing a box therefore
                ' takes that insurer out of the total.
                db.ExecuteParam("Update 報告マスタ Set G_ADD = ? Where TCD = ? And HCD = ?", If(it.Selected, 1, 0), pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, CInt(it.Value))
            Next
            db.CommitTransaction()
            db.Disconnect()
        Finally
            '確定していなければ Dispose で取り消される
            db.Dispose()
        End Try
        ' This line is reached only after the commit; any exception above skips the redirect.
        Response.Redirect(pm.gmenu)
    End Sub

    Protected Sub 中断ボタン_Click(sender As Object, e As EventArgs) Handles 中断ボタン.Click
        ' The key is the menu page's file name without folder or extension, for example
        ' GMENU31.aspx → GMENU31.
        Session.Remove(IO.Path.GetFileNameWithoutExtension(pm.gmenu))
        Response.Redirect(pm.gmenu)
    End Sub

End Class
