Imports System.Data.SqlClient

Partial Public Class J070111画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Visual Basic reads 8 as the upper bound, not the length, so this array has nine slots,
    ''' indexes 0 through 8. A loop over it should run to 8 or use UBound, or the last slot is
    ''' skipped. Every slot starts as Nothing until it is assigned, so calling a String method on a
    ''' slot that was never set fails.
    ''' </summary>
    Dim gupdchk(8) As String


    ''' <summary>
    ''' ASP.NET builds a new page object for each request, so this instance is created again on
    ''' every first load and every postback. Anything it holds is lost when the response ends unless
    ''' it is kept in view state or session.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' This field has no initializer, so it keeps its type's default value until code assigns it.
    ''' Like the other fields, it starts over on each request.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    ''' <summary>
    ''' The field initializers above run inside this constructor before its body, so code added here
    ''' can already use cm and gupdchk. The class built from the .aspx markup derives from this one
    ''' and calls a constructor with no arguments, so one must stay available to it.
    ''' </summary>
    Public Sub New()
    End Sub

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Label1 コントロール。
    '''</summary>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''KBN コントロール。
    '''</summary>
    Protected WithEvents KBN As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''見出し コントロール。
    '''</summary>
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label19 コントロール。
    '''</summary>
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0001MK コントロール。
    '''</summary>
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label3 コントロール。
    '''</summary>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label5 コントロール。
    '''</summary>
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0001 コントロール。
    '''</summary>
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label8 コントロール。
    '''</summary>
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label9 コントロール。
    '''</summary>
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label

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
    '''Label17 コントロール。
    '''</summary>
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label18 コントロール。
    '''</summary>
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label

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
    '''J0011MK コントロール。
    '''</summary>
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0013MK コントロール。
    '''</summary>
    Protected WithEvents J0013MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label26 コントロール。
    '''</summary>
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label27 コントロール。
    '''</summary>
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label28 コントロール。
    '''</summary>
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label29 コントロール。
    '''</summary>
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label30 コントロール。
    '''</summary>
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label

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
    '''Label38 コントロール。
    '''</summary>
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label39 コントロール。
    '''</summary>
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label40 コントロール。
    '''</summary>
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label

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
    '''J0011 コントロール。
    '''</summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0012 コントロール。
    '''</summary>
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0013 コントロール。
    '''</summary>
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0014 コントロール。
    '''</summary>
    Protected WithEvents J0014 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0015 コントロール。
    '''</summary>
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0016 コントロール。
    '''</summary>
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0017 コントロール。
    '''</summary>
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力01 コントロール。
    '''</summary>
    Protected WithEvents 入力01 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J0018 コントロール。
    '''</summary>
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0019 コントロール。
    '''</summary>
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0021MK コントロール。
    '''</summary>
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0022MK コントロール。
    '''</summary>
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0023MK コントロール。
    '''</summary>
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0024MK コントロール。
    '''</summary>
    Protected WithEvents J0024MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0025MK コントロール。
    '''</summary>
    Protected WithEvents J0025MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0026MK コントロール。
    '''</summary>
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0027MK コントロール。
    '''</summary>
    Protected WithEvents J0027MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0028MK コントロール。
    '''</summary>
    Protected WithEvents J0028MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0029MK コントロール。
    '''</summary>
    Protected WithEvents J0029MK As Global.System.Web.UI.WebControls.Label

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
    '''Label73 コントロール。
    '''</summary>
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label74 コントロール。
    '''</summary>
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
End Class
