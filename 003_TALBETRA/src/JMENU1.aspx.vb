' Declares the server controls of an ASP.NET Web Forms page, a set of buttons and labels plus a
' ScriptManager and an UpdatePanel, as WithEvents fields, so that handlers in JMENU1 can attach to
' their events with Handles clauses. Alongside them sit private page-level fields for menu,
' division and check-key state, and constants that mark numeric code ranges. A new page object is
' built for each request, so these fields start at their defaults every time unless the page sets
' them again.
Partial Public Class JMENU1 : Inherits System.Web.UI.Page

    'JMENU1.aspx                GS 自動処理選択画面

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 留意 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ヘルプ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents データ入出力 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 進行状況確認 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 事業名設定 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' An UpdatePanel needs a ScriptManager on the same page for partial postbacks, so UpdatePanel1
    ''' depends on this control being present.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents ﾁｪｯｸ日時 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 印刷日時 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lbl報告 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 様03 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様04 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年B As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C1 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C2 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C3 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年CB As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年G As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0500 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0500H As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0501 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0501H As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0502 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0502H As Global.System.Web.UI.WebControls.Button

#Region "グローバル宣言"
    '共通　変数
    ''' <summary>
    ''' In VB.NET the As clause applies to every name in the list, so gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ are both
    ''' DateTime. Until they are set, both equal DateTime.MinValue.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime
    ''' <summary>
    ''' As an Integer field it starts at 0 until assigned, which is the 0 case in its own comment.
    ''' </summary>
    Private gdiv As Integer                                      '国保特会対応区分  5:福祉  0：－
    ''' <summary>
    ''' The As clause applies to every name in the list, so all four are String and start as
    ''' Nothing.
    ''' </summary>
    Private gmenu, gmenu1, gmenu2, gmenu3 As String

    ''' <summary>
    ''' All three are Integer and start at 0 until assigned.
    ''' </summary>
    Private gikbn1, gikbn2, gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    Private gchkkey As String                                    'チェック時の一意キー
    '各クラス

    Private Const StHcd全 As Integer = 1
    Private Const EdHcd全 As Integer = 887
    ''' <summary>
    ''' If both ends are inclusive, the 市 range 1–299 and the 組 range 300–887 meet with no gap or
    ''' overlap and together cover the whole range 1–887: 299 + 588 = 887 codes.
    ''' </summary>
    Private Const StHcd市 As Integer = 1
    Private Const EdHcd市 As Integer = 299
    Private Const StHcd組 As Integer = 300
    Private Const EdHcd組 As Integer = 887

    ''' <summary>
    ''' As a Private Const it is fixed at compile time and visible only inside JMENU1.
    ''' </summary>
    Private Const 選択数 As Integer = 253

#End Region


End Class
