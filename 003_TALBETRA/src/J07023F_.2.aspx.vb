Imports System.Data.SqlClient

Partial Public Class J07023F画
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
    '''NENDO コントロール。
    '''</summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''見出し コントロール。
    '''</summary>
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label47 コントロール。
    '''</summary>
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1 コントロール。
    '''</summary>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label40 コントロール。
    '''</summary>
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label41 コントロール。
    '''</summary>
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0151 コントロール。
    '''</summary>
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label43 コントロール。
    '''</summary>
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label44 コントロール。
    '''</summary>
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label46 コントロール。
    '''</summary>
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label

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
    '''Label52 コントロール。
    '''</summary>
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label53 コントロール。
    '''</summary>
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label54 コントロール。
    '''</summary>
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label55 コントロール。
    '''</summary>
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label56 コントロール。
    '''</summary>
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label57 コントロール。
    '''</summary>
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label58 コントロール。
    '''</summary>
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label59 コントロール。
    '''</summary>
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label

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
    '''Label68 コントロール。
    '''</summary>
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label69 コントロール。
    '''</summary>
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label70 コントロール。
    '''</summary>
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label71 コントロール。
    '''</summary>
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label72 コントロール。
    '''</summary>
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1011MK コントロール。
    '''</summary>
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label74 コントロール。
    '''</summary>
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label75 コントロール。
    '''</summary>
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Dim with an upper bound of 8 gives nine slots, indexes 0 through 8, so a loop over it must
    ''' run to 8 inclusive or use UBound rather than stopping at 8 exclusive.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' A fresh ClsCommon is made each time the page object is built, which is once per request.
    ''' State kept inside it does not carry over between requests.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' No initializer is given, so pm holds the default for its type until it is assigned. It is
    ''' rebuilt with each page object, so it must be set again on every request before anything
    ''' reads it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct
End Class
