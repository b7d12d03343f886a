Partial Public Class J07011F画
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
    '''前年MSG コントロール。
    '''</summary>
    Protected WithEvents 前年MSG As Global.System.Web.UI.WebControls.Label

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
    '''Label72 コントロール。
    '''</summary>
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label18 コントロール。
    '''</summary>
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label20 コントロール。
    '''</summary>
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label36 コントロール。
    '''</summary>
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label38 コントロール。
    '''</summary>
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label40 コントロール。
    '''</summary>
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label71 コントロール。
    '''</summary>
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label73 コントロール。
    '''</summary>
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label74 コントロール。
    '''</summary>
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Upper bound 8 gives nine slots, indexes 0 through 8; a loop over them should run To 8 or To
    ''' UBound(gupdchk), not To 9. Every slot starts as Nothing rather than an empty string, so code
    ''' that reads a slot before anything is stored must allow for Nothing. Dim at class level makes
    ''' the array Private: code in this partial class can reach it, but the page class built from
    ''' the markup cannot.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Web Forms builds a new page object for each request, so this helper is created again on
    ''' every request and nothing kept in it lasts across postbacks. Anything that must survive a
    ''' round trip has to be stored elsewhere, such as view state or session.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Created alongside cm and just as new on each request, so the parameter block starts from its
    ''' initial state every time. The New here is needed even if the type turns out to be a
    ''' structure, because the initializer keeps the field filled before any handler reads it.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Visual Basic runs the three field initializers above inside this constructor, before its own
    ''' body, so cm, pm and gupdchk are ready before any page event fires. The page class generated
    ''' from the markup derives from this one and calls this constructor, so it must stay Public and
    ''' take no parameters. The WithEvents control fields are still Nothing at this point, because
    ''' the control tree is built after construction, so code placed here must not touch them.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
