Option Strict On
Option Explicit On

Partial Public Class J060111画
    Inherits System.Web.UI.Page

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Label2 コントロール。
    '''</summary>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''見出し コントロール。
    '''</summary>
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label17 コントロール。
    '''</summary>
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1 コントロール。
    '''</summary>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Text001 コントロール。
    '''</summary>
    Protected WithEvents Text001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label5 コントロール。
    '''</summary>
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label6 コントロール。
    '''</summary>
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label7 コントロール。
    '''</summary>
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label9 コントロール。
    '''</summary>
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label10 コントロール。
    '''</summary>
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label11 コントロール。
    '''</summary>
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label12 コントロール。
    '''</summary>
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label13 コントロール。
    '''</summary>
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label14 コントロール。
    '''</summary>
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label15 コントロール。
    '''</summary>
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label16 コントロール。
    '''</summary>
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label18 コントロール。
    '''</summary>
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label19 コントロール。
    '''</summary>
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label20 コントロール。
    '''</summary>
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label21 コントロール。
    '''</summary>
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label22 コントロール。
    '''</summary>
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label23 コントロール。
    '''</summary>
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label24 コントロール。
    '''</summary>
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label25 コントロール。
    '''</summary>
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label26 コントロール。
    '''</summary>
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label27 コントロール。
    '''</summary>
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1021 コントロール。
    '''</summary>
    Protected WithEvents J1021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1321 コントロール。
    '''</summary>
    Protected WithEvents J1321 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1621 コントロール。
    '''</summary>
    Protected WithEvents J1621 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label31 コントロール。
    '''</summary>
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label32 コントロール。
    '''</summary>
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label33 コントロール。
    '''</summary>
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label34 コントロール。
    '''</summary>
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label35 コントロール。
    '''</summary>
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label36 コントロール。
    '''</summary>
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label37 コントロール。
    '''</summary>
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1031 コントロール。
    '''</summary>
    Protected WithEvents J1031 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1331 コントロール。
    '''</summary>
    Protected WithEvents J1331 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1631 コントロール。
    '''</summary>
    Protected WithEvents J1631 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label41 コントロール。
    '''</summary>
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label42 コントロール。
    '''</summary>
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label43 コントロール。
    '''</summary>
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label44 コントロール。
    '''</summary>
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label45 コントロール。
    '''</summary>
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label46 コントロール。
    '''</summary>
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label47 コントロール。
    '''</summary>
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label48 コントロール。
    '''</summary>
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label49 コントロール。
    '''</summary>
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label50 コントロール。
    '''</summary>
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label51 コントロール。
    '''</summary>
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J104001 コントロール。
    '''</summary>
    Protected WithEvents J104001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104401 コントロール。
    '''</summary>
    Protected WithEvents J104401 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104101 コントロール。
    '''</summary>
    Protected WithEvents J104101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104501 コントロール。
    '''</summary>
    Protected WithEvents J104501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J134101 コントロール。
    '''</summary>
    Protected WithEvents J134101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J134501 コントロール。
    '''</summary>
    Protected WithEvents J134501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J164101 コントロール。
    '''</summary>
    Protected WithEvents J164101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J164501 コントロール。
    '''</summary>
    Protected WithEvents J164501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label60 コントロール。
    '''</summary>
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label61 コントロール。
    '''</summary>
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label62 コントロール。
    '''</summary>
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label63 コントロール。
    '''</summary>
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label64 コントロール。
    '''</summary>
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label65 コントロール。
    '''</summary>
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label66 コントロール。
    '''</summary>
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label67 コントロール。
    '''</summary>
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J104002 コントロール。
    '''</summary>
    Protected WithEvents J104002 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104402 コントロール。
    '''</summary>
    Protected WithEvents J104402 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104102 コントロール。
    '''</summary>
    Protected WithEvents J104102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J104502 コントロール。
    '''</summary>
    Protected WithEvents J104502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J134102 コントロール。
    '''</summary>
    Protected WithEvents J134102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J134502 コントロール。
    '''</summary>
    Protected WithEvents J134502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J164102 コントロール。
    '''</summary>
    Protected WithEvents J164102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J164502 コントロール。
    '''</summary>
    Protected WithEvents J164502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label76 コントロール。
    '''</summary>
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' The bound 8 gives nine slots, 0 through 8, and each holds Nothing until assigned. The field
    ''' is Private and lives only as long as this page instance. ASP.NET builds a new page object
    ''' for every request, so anything put here on one request is gone on the postback. A change
    ''' check that compares against earlier values must store them somewhere that lasts between
    ''' requests and copy them back in. Indexing at 9 or above throws IndexOutOfRangeException, so
    ''' code that walks the list should loop to UBound rather than a fixed count.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' A new helper object is made for each page instance rather than shared across requests. Any
    ''' state it holds is therefore private to one request and is dropped when the page is released.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' This is built fresh with each page instance, like cm, so its members start at their defaults
    ''' on every request. Whatever a helper call reads from it must be filled in on that same
    ''' request before the call. Values set on an earlier request do not carry over.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' ASP.NET creates the page through a parameterless constructor, so this one must stay public
    ''' and take no arguments. The field initializers for cm and pm run before this body, so both
    ''' objects are ready as soon as construction ends. Code added here can use them, but the
    ''' controls declared above are not yet tied to the markup at this point.
    ''' </summary>
    Public Sub New()
    End Sub

    'ユーザー名やコントロールの値を保持
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String

End Class
