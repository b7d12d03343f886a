' Declares the server controls and per-request fields behind a Web Forms page: a form, a default
' button, sixty text boxes DIV01 through DIV60, and a set of labels. Each control field is
' Protected WithEvents, so ASP.NET binds it to the markup control with the same ID and event
' handlers in the class can attach to it through Handles clauses. A fresh page object is built for
' every request, so the string array and the ClsCommon instance start over each time and keep
' nothing between postbacks. With Option Strict On, reading a text box's Text into a number needs
' an explicit conversion.
Option Strict On
Option Explicit On

Partial Public Class J07016F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The form control wraps the inputs below, so their values post back together when the page is
    ''' submitted.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' The default button is bound like the other controls; an event handler attaches to it only
    ''' through a Handles clause naming this field.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' DIV01 through DIV60 are separate fields rather than an array, so code that treats them alike
    ''' must name each one or look them up by ID.
    ''' </summary>
    Protected WithEvents DIV01 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV02 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV03 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV04 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV05 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV06 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV07 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV08 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV09 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV10 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV11 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV12 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV13 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV14 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV15 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Field order does not set the rendering order; the markup decides where this label appears
    ''' among the text boxes.
    ''' </summary>
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents DIV16 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV17 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV18 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV19 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV20 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV21 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV22 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV23 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV24 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV25 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV26 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV27 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV28 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV29 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV30 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' A label is typed as Label, so code can set its Text, but ASP.NET HTML-encodes none of it,
    ''' and it has no input value to post back.
    ''' </summary>
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents DIV31 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV32 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV33 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV34 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV35 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV36 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV37 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV38 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV39 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV40 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV41 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV42 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV43 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV44 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV45 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV46 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV47 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV48 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV49 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV50 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV51 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV52 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV53 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV54 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV55 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV56 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV57 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV58 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV59 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV60 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' These labels are bound by ID like the text boxes; renaming a field without renaming the
    ''' markup ID leaves the field Nothing at run time.
    ''' </summary>
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' The upper bound of 8 gives nine slots, indexed 0 to 8, each Nothing until assigned; indexing
    ''' 9 throws IndexOutOfRangeException.
    ''' </summary>
    Private gupdchk(8) As String

    ''' <summary>
    ''' The initializer runs as each page object is built, before the constructor body, so every
    ''' request gets its own ClsCommon instance.
    ''' </summary>
    Private cm As New ClsCommon

    ''' <summary>
    ''' The body is empty, so setup comes from the field initializers above and from the page
    ''' lifecycle events.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
