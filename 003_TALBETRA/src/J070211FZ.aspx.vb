' Declares the server controls of a Web Forms page as protected WithEvents fields, plus a small
' set of per-request helper objects. At runtime ASP.NET assigns each field the control in the page
' markup whose ID matches the field name, so renaming a field without changing that ID leaves it
' as Nothing. Because a new page object is built for each request, every field here, including the
' helper instances, starts fresh for each request and holds no state between requests unless it is
' saved elsewhere, such as view state or session.
Partial Public Class J070211FZ画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets methods attach to this control's events through Handles clauses, and the
    ''' same holds for every control field below. Declaring a control as a plain field would remove
    ''' that option.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' DIV01 through DIV60 form one numbered run of text boxes, declared in two blocks with labels
    ''' between them. The order of declaration has no effect, because each binding is made by name.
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
    ''' These labels and the numbered labels further down are matched to markup by name like the
    ''' text boxes. Their type is Label, so page code assigns their Text but the user cannot edit
    ''' them.
    ''' </summary>
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し２ As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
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
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J0151 is the only text box outside the numbered DIV run. It is bound by the same
    ''' name-matching rule as the others.
    ''' </summary>
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' VB array bounds are upper indexes, so gupdchk holds nine strings at indexes 0 through 8, and
    ''' each starts as Nothing. Dim at class level makes it private to this page.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' The ClsCommon instance is created when the page object is constructed, so each request gets
    ''' its own copy rather than one shared between requests.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' Like cm, this Param_Struct value is created with the page object, so any values set on it
    ''' last only for the current request.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' The constructor takes no parameters and has an empty body. Field initializers such as cm and
    ''' pm run as part of construction before this body. ASP.NET needs a public parameterless
    ''' constructor to create the page, so adding required parameters would stop the page from
    ''' loading.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
