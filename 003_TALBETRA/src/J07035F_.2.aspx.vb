' Declares the server-side fields of a web form page: the form, one button, thirty-six numbered
' text boxes and a set of labels, plus private fields that hold page state during a request.
' Because the class is Partial, these declarations join any other parts of J07035F画 into one class
' at compile time, so code there can use these fields directly. The page framework binds each
' WithEvents field to the markup control whose ID matches the field name. A new page instance is
' created for every request, so the Dim fields start at their default values each time rather than
' surviving a postback.
Imports System.Data.SqlClient

Partial Public Class J07035F画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' This is the server form that hosts the page's controls; text boxes and buttons that post
    ''' back must sit inside it for their values to reach the server.
    ''' </summary>
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' WithEvents lets a method in any part of this class handle this button's events through a
    ''' Handles clause, and the field name must match the control ID in the markup for that binding
    ''' to work.
    ''' </summary>
    Protected WithEvents ButtonDefault As System.Web.UI.WebControls.Button
    ''' <summary>
    ''' DIV01 through DIV36 are thirty-six text boxes declared as separate fields rather than an
    ''' array, so code that treats them as a sequence has to name each one or look it up by ID.
    ''' </summary>
    Protected WithEvents DIV01 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV02 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV03 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV04 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV05 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV06 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV07 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV08 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV09 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label10 As System.Web.UI.WebControls.Label
    Protected WithEvents DIV10 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV11 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV12 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV13 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV14 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV15 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV16 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV17 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV18 As System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' A non-ASCII field name is valid in Visual Basic, but it must match the control ID in the
    ''' markup character for character.
    ''' </summary>
    Protected WithEvents 見出し As System.Web.UI.WebControls.Label
    Protected WithEvents DIV19 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV20 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV21 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV22 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV23 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV24 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV25 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV26 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV27 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV28 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV29 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV30 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV31 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV32 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV33 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV34 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV35 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV36 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label47 As System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As System.Web.UI.WebControls.Label
    Protected WithEvents J1011MK As System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As System.Web.UI.WebControls.Label

    '******************************************************************************
    '**  変　数　定　義                                                          **
    '******************************************************************************

    Dim gﾈﾝｹﾞﾂ As Date                          '現在月

    ''' <summary>
    ''' A class-level Dim makes this field Private, and an Integer field like this one and the three
    ''' below starts at 0 on every request until code assigns it.
    ''' </summary>
    Dim gdiv As Integer                         'DIV番号

    Dim gikbn1 As Integer                       '移動先区分１
    Dim gikbn2 As Integer                       '移動先区分２
    Dim gikbn3 As Integer                       '移動先区分３

    ''' <summary>
    ''' These String fields start as Nothing; Visual Basic's = comparison treats Nothing as equal to
    ''' an empty string, but calling a method such as Trim on one before it is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim gskbn1 As String                        '保健所用参照区分１
    Dim gskbn2 As String                        '保健所用参照区分２
    Dim gskbn3 As String                        '保健所用参照区分３

    ''' <summary>
    ''' Like the other fields here, this value is lost when the request ends, so anything that must
    ''' survive a postback has to be kept in ViewState, Session or a form field.
    ''' </summary>
    Dim gchkkey As String                       'チェックキー

End Class
