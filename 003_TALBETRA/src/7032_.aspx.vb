' Declares the server controls of an ASP.NET Web Forms page, along with the per-request state its
' code-behind works with: a form, a button, text boxes DIV01 through DIV36 plus J0151, and a set
' of labels. The page framework assigns each control field after construction and before page
' events run, so the constructor must not read them. The page also keeps a nine-slot string array,
' a ClsCommon instance and a ClsCommon.Param_Struct value, all new for each request. Option Strict
' On rejects implicit narrowing conversions and late binding, so a value read from a control's
' Text must be converted explicitly.
Option Strict On
Option Explicit On

Partial Public Class J07032F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each field name must match the ID of a control in the page markup. The page binds controls
    ''' to fields by that ID, so renaming one side alone leaves the field Nothing at run time.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' WithEvents lets methods of this class attach to ButtonDefault.Click with a Handles clause.
    ''' If the field is later assigned another control, those handlers are detached from the old
    ''' control and attached to the new one.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' DIV01 to DIV36 are numbered in sequence, but the number exists only in the ID string. A loop
    ''' that builds "DIV" plus an index and calls FindControl must pad single digits, giving DIV01
    ''' rather than DIV1, or FindControl returns Nothing.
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
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' By default, Label text set in code is kept across postbacks in view state, so a message set
    ''' on one request still shows on the next until code clears it.
    ''' </summary>
    Protected WithEvents 前年MSG As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The order of these fields has no effect on binding or layout. DIV10 comes after three labels
    ''' only in this declaration list; the markup alone decides where each control renders.
    ''' </summary>
    Protected WithEvents DIV10 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV11 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV12 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV13 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV14 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV15 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV16 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV17 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV18 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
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
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Among the Label fields, J0151 is a TextBox, so it accepts user input and posts its Text
    ''' back, while the Labels around it only display text.
    ''' </summary>
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' The bound 8 is the upper index, not the count: this array holds nine slots, indices 0 to 8,
    ''' each Nothing until assigned.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Because a new page object exists per request, this instance is never shared between requests
    ''' or users.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Because it is declared without New, pm starts at the default value of its type. Like cm, it
    ''' lives only as long as this page object, so anything stored in it is lost when the request
    ''' ends.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    ''' <summary>
    ''' ASP.NET creates a new page object for every request through a public parameterless
    ''' constructor, so this signature has to stay. Field initializers such as the one for cm run as
    ''' part of this call.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
