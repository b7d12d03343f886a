Imports System.Data.SqlClient

Partial Public Class J07013F画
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
    '''DIV01 コントロール。
    '''</summary>
    Protected WithEvents DIV01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV02 コントロール。
    '''</summary>
    Protected WithEvents DIV02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV03 コントロール。
    '''</summary>
    Protected WithEvents DIV03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV04 コントロール。
    '''</summary>
    Protected WithEvents DIV04 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV05 コントロール。
    '''</summary>
    Protected WithEvents DIV05 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV06 コントロール。
    '''</summary>
    Protected WithEvents DIV06 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV07 コントロール。
    '''</summary>
    Protected WithEvents DIV07 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV08 コントロール。
    '''</summary>
    Protected WithEvents DIV08 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV09 コントロール。
    '''</summary>
    Protected WithEvents DIV09 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV10 コントロール。
    '''</summary>
    Protected WithEvents DIV10 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV11 コントロール。
    '''</summary>
    Protected WithEvents DIV11 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV12 コントロール。
    '''</summary>
    Protected WithEvents DIV12 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV13 コントロール。
    '''</summary>
    Protected WithEvents DIV13 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV14 コントロール。
    '''</summary>
    Protected WithEvents DIV14 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV15 コントロール。
    '''</summary>
    Protected WithEvents DIV15 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label16 コントロール。
    '''</summary>
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''DIV16 コントロール。
    '''</summary>
    Protected WithEvents DIV16 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV17 コントロール。
    '''</summary>
    Protected WithEvents DIV17 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV18 コントロール。
    '''</summary>
    Protected WithEvents DIV18 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV19 コントロール。
    '''</summary>
    Protected WithEvents DIV19 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV20 コントロール。
    '''</summary>
    Protected WithEvents DIV20 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV21 コントロール。
    '''</summary>
    Protected WithEvents DIV21 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV22 コントロール。
    '''</summary>
    Protected WithEvents DIV22 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV23 コントロール。
    '''</summary>
    Protected WithEvents DIV23 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV24 コントロール。
    '''</summary>
    Protected WithEvents DIV24 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV25 コントロール。
    '''</summary>
    Protected WithEvents DIV25 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV26 コントロール。
    '''</summary>
    Protected WithEvents DIV26 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV27 コントロール。
    '''</summary>
    Protected WithEvents DIV27 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV28 コントロール。
    '''</summary>
    Protected WithEvents DIV28 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV29 コントロール。
    '''</summary>
    Protected WithEvents DIV29 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV30 コントロール。
    '''</summary>
    Protected WithEvents DIV30 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''見出し コントロール。
    '''</summary>
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''DIV31 コントロール。
    '''</summary>
    Protected WithEvents DIV31 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV32 コントロール。
    '''</summary>
    Protected WithEvents DIV32 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV33 コントロール。
    '''</summary>
    Protected WithEvents DIV33 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV34 コントロール。
    '''</summary>
    Protected WithEvents DIV34 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV35 コントロール。
    '''</summary>
    Protected WithEvents DIV35 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV36 コントロール。
    '''</summary>
    Protected WithEvents DIV36 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV37 コントロール。
    '''</summary>
    Protected WithEvents DIV37 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV38 コントロール。
    '''</summary>
    Protected WithEvents DIV38 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV39 コントロール。
    '''</summary>
    Protected WithEvents DIV39 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV40 コントロール。
    '''</summary>
    Protected WithEvents DIV40 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV41 コントロール。
    '''</summary>
    Protected WithEvents DIV41 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV42 コントロール。
    '''</summary>
    Protected WithEvents DIV42 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV43 コントロール。
    '''</summary>
    Protected WithEvents DIV43 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV44 コントロール。
    '''</summary>
    Protected WithEvents DIV44 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV45 コントロール。
    '''</summary>
    Protected WithEvents DIV45 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV46 コントロール。
    '''</summary>
    Protected WithEvents DIV46 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV47 コントロール。
    '''</summary>
    Protected WithEvents DIV47 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV48 コントロール。
    '''</summary>
    Protected WithEvents DIV48 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV49 コントロール。
    '''</summary>
    Protected WithEvents DIV49 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV50 コントロール。
    '''</summary>
    Protected WithEvents DIV50 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV51 コントロール。
    '''</summary>
    Protected WithEvents DIV51 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV52 コントロール。
    '''</summary>
    Protected WithEvents DIV52 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV53 コントロール。
    '''</summary>
    Protected WithEvents DIV53 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV54 コントロール。
    '''</summary>
    Protected WithEvents DIV54 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV55 コントロール。
    '''</summary>
    Protected WithEvents DIV55 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV56 コントロール。
    '''</summary>
    Protected WithEvents DIV56 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV57 コントロール。
    '''</summary>
    Protected WithEvents DIV57 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV58 コントロール。
    '''</summary>
    Protected WithEvents DIV58 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV59 コントロール。
    '''</summary>
    Protected WithEvents DIV59 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV60 コントロール。
    '''</summary>
    Protected WithEvents DIV60 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label71 コントロール。
    '''</summary>
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label17 コントロール。
    '''</summary>
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label19 コントロール。
    '''</summary>
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label35 コントロール。
    '''</summary>
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0151 コントロール。
    '''</summary>
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label37 コントロール。
    '''</summary>
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label39 コントロール。
    '''</summary>
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label70 コントロール。
    '''</summary>
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label72 コントロール。
    '''</summary>
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label73 コントロール。
    '''</summary>
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label74 コントロール。
    '''</summary>
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' The upper bound is 8, so this array has nine slots, indices 0 through 8. A loop over the
    ''' pre-update values must use 0 To 8 or UBound(gupdchk), not 1 To 8 or 0 To 7, or one slot is
    ''' skipped. Every slot starts as Nothing, not an empty string, until something is written to
    ''' it. A comparison must handle Nothing explicitly if an unfilled slot is not meant to count as
    ''' unchanged. The field belongs to this page instance, and a new instance is created for each
    ''' request. A value written here during one request is therefore gone on the next postback
    ''' unless it is saved elsewhere first. Code that compares captured values with new input must
    ''' refill the array, or reload it, in the same request.
    ''' </summary>
    Dim gupdchk(8) As String        '更新前チェック項目

    ''' <summary>
    ''' One ClsCommon object is created for each page instance, before any event handler runs. It is
    ''' not shared between requests or users.
    ''' </summary>
    Dim cm As New ClsCommon              '共通定数ModuleのNEW
    ''' <summary>
    ''' pm is declared without New, so it holds its type's default until something assigns it. Code
    ''' that reads pm before that point gets that default, not real parameters.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct     'パラメータ用

    ''' <summary>
    ''' VB runs the field initializers at the start of this constructor, so gupdchk and cm are
    ''' created here even though the body is empty. ASP.NET builds the page through a public
    ''' parameterless constructor, so if a constructor with parameters is added, this one must stay
    ''' or the page cannot be created.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
