' Declares the server controls and private fields of a Web Forms page class, and holds no logic.
' ASP.NET assigns each WithEvents field the control whose ID matches in the page markup.
' WithEvents lets a Sub in the class attach to that control's events through a Handles clause. The
' Dim fields are per-instance state shared by the class's members. A new page object serves each
' request, so their values do not carry across a postback unless the page's code restores them.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient

Partial Public Class J060123画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ASP.NET requires TextBox and Button controls to sit inside a server-side form, and this
    ''' field refers to that form by the ID form1.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' A click posts the page back and raises the Button's Click event. Because the field is
    ''' WithEvents, a method with Handles ButtonDefault.Click can receive it.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Labels only render text. Text set on them in code is kept across postbacks through view
    ''' state, unless view state is disabled.
    ''' </summary>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' On postback, ASP.NET refills a TextBox's Text from the posted form data, so code reads the
    ''' user's edit rather than the value first rendered.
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
    ''' <summary>
    ''' The J-prefixed TextBoxes are separate fields with related digit patterns, so code that
    ''' treats one column or row alike must name each control individually.
    ''' </summary>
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
    ''' These eight TextBoxes share the same final digits, and the next group repeats the same
    ''' pattern with another ending.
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
    ''' A class-level Dim is Private to the page. Each request starts these fields at their type
    ''' defaults until the page's code assigns them.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Integer fields start at 0, so reading one before it is assigned gives 0 and raises no error.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Date is a value type, so gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ hold Date.MinValue until assigned and can never be
    ''' null.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' gikbn1 to gikbn3 are Integers and start at 0 on each request.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    ''' <summary>
    ''' String fields start as Nothing, so calling a method such as Trim on one before it is
    ''' assigned throws NullReferenceException.
    ''' </summary>
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' gchkkey is also a String, so it is Nothing on every new request until code sets it.
    ''' </summary>
    Dim gchkkey As String

End Class
