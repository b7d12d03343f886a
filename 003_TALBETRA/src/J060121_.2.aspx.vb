' Declares the server-side members of an ASP.NET Web Forms page. The first group holds the form,
' one button, many labels and a set of text boxes, each as a Protected WithEvents field. The
' second group is private fields for per-request values: a user id, two Integer numbers, two Date
' values, three Integer and three String values, a menu string and a check key. The page framework
' fills each control field from the markup element with the same ID, and page code then reads and
' writes the controls through these fields. The Imports line lets SqlClient types be named without
' qualification in this class.
Imports System.Data.SqlClient

Partial Public Class J060121画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each control field must be Protected or wider and must have the same name as the control's
    ''' ID in the markup, because the framework assigns it by that ID when it builds the control
    ''' tree; renaming a field without renaming its markup ID leaves the field Nothing at run time.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' WithEvents lets a method declared with a Handles ButtonDefault.Click clause receive the
    ''' button's postback click; without WithEvents such a Handles clause would not compile.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Text001 and the J-prefixed boxes below are TextBox controls whose Text is a String on
    ''' postback, restored from the posted form data rather than from these field declarations, so
    ''' numeric use needs an explicit conversion.
    ''' </summary>
    Protected WithEvents Text001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J2021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J2321 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J2621 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J2031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J2331 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J2631 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Each of these TextBox fields is a separate WithEvents control, so any TextChanged handling
    ''' must name the specific box in its own Handles clause.
    ''' </summary>
    Protected WithEvents J204001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204401 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J234101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J234501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J264101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J264501 As Global.System.Web.UI.WebControls.TextBox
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
    Protected WithEvents J204002 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204402 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204502 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J234102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J234502 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J264102 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' These are ordinary instance fields. The framework creates a new page object for every
    ''' request, so values set here are lost on the next postback unless code saves them elsewhere,
    ''' for example in ViewState or Session.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Until they are assigned, the two Date fields hold Date.MinValue, the Integer fields hold 0
    ''' and the String fields hold Nothing, so code that reads them before setting them sees these
    ''' defaults.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String

End Class
