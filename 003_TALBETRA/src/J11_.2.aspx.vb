' Declares the controls and per-request state of an ASP.NET Web Forms page class, J11画, which
' derives from System.Web.UI.Page. Each Protected WithEvents field gives page code typed access to
' one control in the page's control tree. The private g-prefixed fields below hold user, code,
' date and key values for use within a request. With Option Strict On, moving a TextBox's Text
' string into any of the Integer or Date fields requires an explicit conversion.
Option Strict On
Option Explicit On

Partial Public Class J11画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ASP.NET assigns each of these protected fields only when a control's ID exactly matches the
    ''' field name. If a field and its control are not renamed together, the field stays Nothing and
    ''' any access to it throws NullReferenceException.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' WithEvents is what lets a method subscribe through a Handles ButtonDefault.Click clause.
    ''' Removing it makes any such clause fail to compile.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' TextBox.Text is always a String, so converting it to the Integer or Date fields below needs
    ''' CInt, Date.Parse or similar. Those calls throw on empty or malformed text unless a TryParse
    ''' form is used.
    ''' </summary>
    Protected WithEvents J0917 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0916 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0918 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0919 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0914 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0915 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0901 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0902 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0903 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0912 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0905 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0906 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0907 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0910 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0911 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text001 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0023 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0913 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label77 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label78 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label79 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label80 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0032 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0033 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label86 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label87 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label88 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label89 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label90 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label95 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label96 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label97 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label98 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label99 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label100 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label101 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0224 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0229 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0230 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0233 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0234 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0235 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label108 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private. ASP.NET builds a new page instance for every
    ''' request, so values set here are lost on postback unless they are saved to ViewState, Session
    ''' or similar and restored on each request.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Until assigned, Date fields hold Date.MinValue, Integer fields hold 0 and String fields hold
    ''' Nothing. Code that reads them first sees these defaults rather than an error.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' These three are typed Integer, unlike gskbn1 to gskbn3, so text assigned to them needs an
    ''' explicit conversion, while the gskbn fields accept text directly.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' This field starts as Nothing. In VB, Nothing = "" evaluates True with the = operator, but
    ''' calling a String method such as Length or Trim on it before assignment throws.
    ''' </summary>
    Dim gchkkey As String

End Class
