''' <summary>
''' 複数保険者の一括チェック後の保険者選択（BCHECK の結果 gmenu1）。
''' 選択保険者（保険者マスタ.SEL = 1）ごとに HJERR の正誤（× / △ / ○）を示し、
''' 選んだ保険者のエラー一覧（gmenu2）へ、終了でチェック終了画面（gmenu3）へ進む。
''' </summary>
Partial Public Class HCD選択
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' pm is a copy of the session Param; 表示 stores the changed copy back.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        If Not IsPostBack Then
            Dim db As New OdbcDbIf
            Try
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                ' The left join keeps insurers without HJERR rows, which get MK 0. MK is the worst
                ' mark found: × gives 2, △ gives 1, anything else 0.
                Dim dt As DataTable = db.ExecuteParam("Select m.HCD, m.HNM" &
                    ", Max(Case When e.正誤 = '×' Then 2 When e.正誤 = '△' Then 1 Else 0 End) As MK" &
                    " From 保険者マスタ m Left Join HJERR e On e.TCD = m.TCD And e.HCD = m.HCD" &
                    " Where m.TCD = ? And m.SEL = 1 And m.HCD Between 1 And 887" &
                    " Group By m.HCD, m.HNM Order By m.HCD", pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                db.Disconnect()
                For Each r As DataRow In dt.Rows
                    ' Choose is 1-based, so MK + 1 maps 0 to ○, 1 to △ and 2 to ×; the text looks
                    ' like "001 name ○" and the value is the HCD.
                    HCDLIST.Items.Add(New ListItem(CInt(r("HCD")).ToString("000") & " " & r("HNM").ToString() & " " &
                                                   Choose(CInt(r("MK")) + 1, "○", "△", "×"), r("HCD").ToString()))
                Next
            Finally
                db.Dispose()
            End Try
        End If
    End Sub

    Protected Sub 表示_Click(sender As Object, e As EventArgs) Handles 表示.Click
        ' Without a selected item the click does nothing.
        If HCDLIST.SelectedIndex < 0 Then Exit Sub
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCDLIST.SelectedValue)
        ' The session must be updated because pm is a structure copy; gmenu2 then reads the chosen
        ' HCD.
        Session("Param") = pm
        Response.Redirect(pm.gmenu2)
    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        Response.Redirect(pm.gmenu3)
    End Sub

End Class
