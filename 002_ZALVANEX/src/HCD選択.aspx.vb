' Page_Load takes the prefecture from Session Param and reads the table that gskbn1 selects. It
' fills the list with one line per insurer: code, name and worst mark. 表示 stores the chosen code
' in Param, writes Param back to Session and then redirects. 終了 redirects with Param unchanged.
Imports System.Data.Odbc

''' <summary>
''' 複数保険者・県計の一括チェック後の保険者選択（GCHECK / BCHECK の結果 gmenu1）。
''' チェック結果（月報 GNERR、別添１ gskbn1 = B は HJERR）のある保険者（県計 000・組合計 888・市町村計 999 を含む）を
''' 正誤（× / △ / ○）つきで示し、選んだ保険者のエラー一覧（gmenu2）へ、終了でチェック終了画面（gmenu3）へ進む。
''' </summary>
Public Class HCD選択
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents HCDLIST As Global.System.Web.UI.WebControls.ListBox
    Protected WithEvents 表示 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button

    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' The list is built only on the first request; on postbacks the items and the selection
        ' come from view state.
        If IsPostBack Then Exit Sub

        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' MK ranks × as 2, △ as 1 and anything else as 0, and Max keeps each insurer's worst
            ' rank. Max(HNM) just yields one name per group.
            Dim dt As DataTable = db.ExecuteParam("Select e.HCD, Max(m.HNM) As HNM" &
                ", Max(Case When e.正誤 = '×' Then 2 When e.正誤 = '△' Then 1 Else 0 End) As MK" &
                " From " & If(pm.gskbn1 = "B", "HJERR", "GNERR") & " e Left Join 保険者マスタ m On m.TCD = e.TCD And m.HCD = e.HCD" &
                " Where e.TCD = ? Group By e.HCD Order By e.HCD", pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            db.Disconnect()
            For Each r As DataRow In dt.Rows
                Dim hcd As Integer = CInt(r("HCD"))
                Dim hnm As String = If(IsDBNull(r("HNM")), "", r("HNM").ToString())
                If hcd = 0 Then hnm = "県計"
                If hcd = 888 Then hnm = "組合計"
                If hcd = 999 Then hnm = "市町村計"
                ' Choose is 1-based, so MK + 1 maps 0 → ○, 1 → △ and 2 → ×. An insurer with one △
                ' row and one × row shows ×. The text pads the code (5 → 005), but the value does
                ' not.
                HCDLIST.Items.Add(New ListItem(hcd.ToString("000") & " " & hnm & " " & Choose(CInt(r("MK")) + 1, "○", "△", "×"), hcd.ToString()))
            Next
        Finally
            db.Dispose()
        End Try
    End Sub

    Protected Sub 表示_Click(sender As Object, e As EventArgs) Handles 表示.Click
        If HCDLIST.SelectedIndex < 0 Then Exit Sub
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCDLIST.SelectedValue)
        Session("Param") = pm
        Response.Redirect(pm.gmenu2)
    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        Response.Redirect(pm.gmenu3)
    End Sub

End Class
