' Declares the typed fields for an ASP.NET page: its server form, a default-named button, many
' labels, several text boxes and one check box, followed by private fields for a user ID,
' registration codes, dates, era settings and an update-check key. Every control field is
' Protected WithEvents, so handlers can attach to its events with Handles clauses, and each field
' must keep the same name as the ID of its control so that the page can assign it. The private
' fields live on a single Page instance, and ASP.NET creates a new instance for each request. Any
' value they need therefore has to be set again on every request, postbacks included, before it is
' read.
Partial Public Class J070112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The text boxes and check box are input Web controls, which ASP.NET requires to render inside
    ''' one server-side form like this one for their values to post back.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Because it is declared WithEvents, a Click handler can be bound to this button with a
    ''' Handles clause rather than wired by hand.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し２ As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' KBN and the J00xx text boxes return whatever the browser posted in Text, so a value must be
    ''' checked before it is converted to a number or date.
    ''' </summary>
    Protected WithEvents KBN As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0013MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' 入力01 is the only CheckBox here; an unchecked box sends nothing in the posted form, and the
    ''' control reads that as Checked = False.
    ''' </summary>
    Protected WithEvents 入力01 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0025MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0027MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0028MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0029MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label77 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label78 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label79 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label80 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' guserid is Nothing on each new page instance until the page assigns it during the current
    ''' request.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' An Integer field starts at 0, so a 0 here looks the same as a code that was never loaded.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer       '登録時の道府県コード
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer           '登録時の保険者コード
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ hold the default value of Date until assigned, and that value compares
    ''' earlier than any date set later.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String                   'メニュー判定用
    ''' <summary>
    ''' gikbn1 to gikbn3 are numeric and gskbn1 to gskbn3 are the string fields for the same three
    ''' categories, so an edit to one of a pair should be matched in the other.
    ''' </summary>
    Private gikbn1 As Integer                 '入院外元号
    Private gikbn2 As Integer                 '訪問看護元号
    Private gikbn3 As Integer                 '老人訪問元号
    Private gskbn1 As String                  '入院外西暦
    Private gskbn2 As String                  '訪問看護西暦
    Private gskbn3 As String                  '老人訪問西暦
    Private gchkkey As String                 '更新チェックキー項目
    ''' <summary>
    ''' pm is a per-instance field like the others, so it starts fresh on every request.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct
End Class
