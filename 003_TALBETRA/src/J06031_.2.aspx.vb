' Declares the server controls of an ASP.NET Web Forms page, together with a few per-request
' working fields, as one part of a partial page class. Each control field is Protected WithEvents,
' so the page framework binds it to the markup control with the same ID, and event handlers can
' attach to it through Handles clauses. The controls are one server form, one button, many labels
' and several text boxes that take user input.
Partial Public Class J06031画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The server form must enclose the button and text boxes, because ASP.NET only posts back and
    ''' restores server controls that sit inside a runat server form.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Being WithEvents, this button's Click can be handled by a method declared with a Handles
    ''' ButtonDefault.Click clause, with no manual AddHandler call needed.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 記入例1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 記入例2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0019MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Text boxes are the input fields of the page; on postback ASP.NET fills their Text from the
    ''' posted form data before control events are raised, so handlers read the user's latest entry.
    ''' </summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Text002 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0020MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0015MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0020 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0024MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0024 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text003 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text004 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text006 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text009 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text005 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1021MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1031MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1042MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1047MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1048MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' The bound 8 is the upper index, so the array holds nine strings, indexes 0 to 8, each
    ''' starting as Nothing. A new page object is built for every request, so this array starts
    ''' empty on each postback and anything meant to survive must be stored elsewhere, such as
    ''' ViewState or Session.
    ''' </summary>
    Dim gupdchk(8) As String            '更新日付セット用配列
    ''' <summary>
    ''' The New runs as a field initializer each time the page object is constructed, so every
    ''' request gets its own instance, created before Page_Init or Page_Load can run.
    ''' </summary>
    Dim cm As New ClsCommon 'フォーム共通クラス
    ''' <summary>
    ''' Declared without New, so it holds its type's default value until code assigns it; like the
    ''' other fields it lives only for the current request.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct    'CALLフォームから受け取ったパラメータ

    ''' <summary>
    ''' Although empty, this constructor still runs the field initializers, so cm is created here,
    ''' after the implicit call to the base Page constructor.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
