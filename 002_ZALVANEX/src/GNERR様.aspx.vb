' Shows one list entry per form code KBN from the error table for the prefecture and insurer in
' the session parameters, each marked with the worst result found, and lets the user open an
' error-list print window or leave. The first load reads Param_Struct from Session, saves the
' original gskbn1 in ViewState and fills the list from a grouped query; later requests only reread
' the session. All three print buttons go through エラー印刷, which changes several Param_Struct fields
' and writes them back to Session before opening the print page. 終了 restores gskbn1 from ViewState
' before it chooses where to redirect. The table name, status division and print URL come from
' overridable properties, so a subclass can change them.
Imports System.Data.Odbc

''' <summary>
''' 一括チェックの結果（GCHECK の結果 gmenu2）：ログイン中（または HCD選択 で選んだ）保険者の GNERR を様式（KBN）ごとに
''' 正誤（× / △ / ○）で示す。詳細・全エラー・×エラーは GPRINT（ERR2）でエラー一覧を印刷する。
''' 終了は、保険者の一括チェックで印刷F が立っていなければチェック終了画面（gmenu3）へ、立っていればメニュー（gmenu）へ、
''' 複数保険者・県計（gskbn2 = F、GMENU31）は保険者選択（gmenu1）へ、特殊チェック（gskbn1 = GT）はメニュー（gmenu）へ戻る。
''' HTERR様（別添１、HJERR）はこのクラスを継ぎ、表・区分・印刷を替える。
''' </summary>
Public Class GNERR様
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents KBNLIST As Global.System.Web.UI.WebControls.ListBox
    Protected WithEvents 詳細 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 全エラー1 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 全エラー2 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button

    ''' <summary>
    ''' Used only for single-value lookups through Refer, in the heading and in 終了_Click.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced from Session("Param") on every load; handlers that change it must store it back
    ''' into Session for later requests to see the change.
    ''' </summary>
    Protected pm As New ClsCommon.Param_Struct

    ''' <summary>エラーの表</summary>
    Protected Overridable ReadOnly Property 表 As String
        Get
            Return "GNERR"
        End Get
    End Property
    ''' <summary>状況F の区分</summary>
    Protected Overridable ReadOnly Property 区分 As String
        Get
            Return "G"
        End Get
    End Property
    ''' <summary>エラー一覧の印刷</summary>
    Protected Overridable ReadOnly Property 印刷 As String
        Get
            Return "GPRINT.aspx?P=ERR2"
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With no session parameters the user is sent to the login page in timeout mode; by
        ' default Response.Redirect ends the response, so pm is not used empty.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' The heading, list and ViewState are set only on the first load; postbacks only refresh
        ' pm.
        If IsPostBack Then Exit Sub

        '一括チェックの区分（G / GT / B）：印刷で gskbn1 を状況F の区分に替えるので、画面に持つ
        ViewState("gskbn1") = pm.gskbn1
        見出し.Text = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00") & " " & pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000") & " " &
                     cm.Refer("保険者マスタ", "HNM", "TCD = " & pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") & "　チェック結果"
        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Returns one row per KBN with the largest 様式 text and MK, the worst result in the
            ' group: × scores 2, △ 1 and anything else 0. TCD and HCD are bound as parameters,
            ' while the table name comes from 表.
            Dim dt As DataTable = db.ExecuteParam("Select KBN, Max(様式) As 様式" &
                ", Max(Case When 正誤 = '×' Then 2 When 正誤 = '△' Then 1 Else 0 End) As MK" &
                " From " & 表 & " Where TCD = ? And HCD = ? Group By KBN Order By KBN", pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            db.Disconnect()
            For Each r As DataRow In dt.Rows
                ' Choose is 1-based, so MK + 1 picks the mark: MK 2 picks the third item, ×, and
                ' MK 0 picks the first, ○. The item value is the KBN that 詳細 later passes on.
                KBNLIST.Items.Add(New ListItem(r("様式").ToString() & " " & Choose(CInt(r("MK")) + 1, "○", "△", "×"), r("KBN").ToString()))
            Next
        Finally
            ' Dispose runs even if Connect or the query throws; Disconnect is reached only on
            ' success.
            db.Dispose()
        End Try
        詳細.Enabled = KBNLIST.Items.Count > 0
    End Sub

    Protected Sub 詳細_Click(sender As Object, e As EventArgs) Handles 詳細.Click
        ' With nothing selected nothing is printed; SelectedValue is the KBN stored when the list
        ' was filled.
        If KBNLIST.SelectedIndex < 0 Then Exit Sub
        Call エラー印刷(CInt(KBNLIST.SelectedValue), "")
    End Sub

    Protected Sub 全エラー1_Click(sender As Object, e As EventArgs) Handles 全エラー1.Click
        Call エラー印刷(0, "")
    End Sub

    Protected Sub 全エラー2_Click(sender As Object, e As EventArgs) Handles 全エラー2.Click
        ' Same as all errors, but limited to rows marked ×.
        Call エラー印刷(0, "×")
    End Sub

    ''' <summary>エラー一覧の印刷：年月の状況F（区分）でﾁｪｯｸF の立った保険者の、様式 KBN（0 はすべて）、正誤（"" はすべて）</summary>
    Private Sub エラー印刷(ByVal kbn As Integer, ByVal seigo As String)
        ' These fields carry the print filter: gikbn1 is set to 1, gskbn1 is replaced by the
        ' status division, gikbn2 holds the KBN and gskbn3 holds 正誤. Writing pm back to Session
        ' makes them visible to later requests.
        pm.gikbn1 = 1
        pm.gskbn1 = 区分
        pm.gikbn2 = kbn
        pm.gskbn3 = seigo
        Session("Param") = pm
        ' The print page opens in a separate browser window from a script emitted into this
        ' response, so this page stays where it is.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & 印刷 & "','エラー印刷','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        ' エラー印刷 may have replaced gskbn1 with 区分, so the value saved at first load is put back
        ' into pm and Session before leaving.
        Dim kbn As String = CStr(ViewState("gskbn1"))
        pm.gskbn1 = kbn
        Session("Param") = pm
        ' Order matters: a multi-insurer or prefecture run is sent to gmenu1 before the GT test is
        ' reached.
        If pm.gskbn2 = "F" Or pm.gmenu = "GMENU31.aspx" Then
            Response.Redirect(pm.gmenu1)
        ElseIf kbn = "GT" Then
            Response.Redirect(pm.gmenu)
        ElseIf cm.Refer("状況F", "印刷F", "TUKI = '" & pm.gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd") & "' And TCD = " & pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
                        " And HCD = " & pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = '" & 区分 & "'", "") = "1" Then
            ' Reached when the 状況F row for this month, insurer and 区分 has 印刷F equal to "1"; the
            ' month key is formatted as yyyy/MM/dd text.
            Response.Redirect(pm.gmenu)
        Else
            ' Any other Refer result, including its default when no row matches, leads to the
            ' check-end screen.
            Response.Redirect(pm.gmenu3)
        End If
    End Sub

End Class
