' Declares the server-side state of an ASP.NET Web Forms page class derived from
' System.Web.UI.Page: a form, one button, sixty text boxes numbered DIV01 to DIV60, one more text
' box J0151 and a set of labels, plus three private fields. ASP.NET binds each control field to
' the markup control with the same ID. Because a new page object is built for every request, the
' private fields start again from their initializers on each postback unless some code saves and
' restores them.
Imports System.Data.SqlClient
Imports TALBETRA.ClsCommon


Partial Public Class J07021F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets methods attach to this control's events through Handles clauses; renaming a
    ''' field without renaming the markup ID breaks that binding.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Declared WithEvents like the other controls, so a handler for its click can be attached with
    ''' a Handles clause.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' The DIV text boxes are numbered 01 to 60 across these declarations, and labels are mixed in
    ''' between. The order of declaration has no effect on the page, so new fields can go anywhere.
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
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 前年MSG As Global.System.Web.UI.WebControls.Label
    Protected WithEvents MSG As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Numbering picks up at DIV16 after the labels above, and every number from DIV01 to DIV60 is
    ''' declared once.
    ''' </summary>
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
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' This is the only text box outside the DIV series, so code that walks DIV01 to DIV60 by
    ''' number would not reach it.
    ''' </summary>
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' In VB the (8) sets the upper bound, giving nine strings at indexes 0 through 8; each element
    ''' starts as Nothing until it is assigned.
    ''' </summary>
    Private gupdchk(8) As String
    ''' <summary>
    ''' A new ClsCommon is built with each page object, so nothing held in it carries over from one
    ''' request to the next.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' Like cm, this is rebuilt on every request, so anything stored in pm from an earlier postback
    ''' is gone unless it is kept elsewhere.
    ''' </summary>
    Private pm As Param_Struct = New Param_Struct

    ''' <summary>
    ''' The body is empty, but the initializers for cm and pm still run as part of construction,
    ''' after the base Page constructor and before this body.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
