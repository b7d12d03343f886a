' Declares the server-side fields of an ASP.NET web form: one form, one button, a set of text
' boxes and labels, and a block of private string, integer and date fields. ASP.NET ties each
' Protected WithEvents field to the markup control whose ID matches its name, so renaming either
' side breaks that link. The page lifecycle builds a fresh instance for each request, so the
' private fields start at their defaults every time and keep values only within one request.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing
Imports System.Data.Entity

Partial Public Class GC0画61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Server-side handle for the page's form element. Because it is declared WithEvents, its
    ''' events can be wired with Handles clauses.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Declared WithEvents, so its Click event can be handled through a Handles clause.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Its Text property returns a string, so any numeric or date use needs a conversion that copes
    ''' with empty input.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 集計表 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 年月 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 診療月 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Each of these letter-plus-number text boxes must match a control ID in the markup. Nothing
    ''' in the declarations ties them to any order.
    ''' </summary>
    Protected WithEvents C001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C002 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C003 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C004 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C006 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Names ending in MK are Labels, not TextBoxes, so they show text set on the server and do not
    ''' post back user input.
    ''' </summary>
    Protected WithEvents C01MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C02MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C181 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C182 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C183 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C184 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C186 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C181MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C182MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C094 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C095 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C096 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C098 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C007 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C008 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C009 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C010 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C08MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C510 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C511 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C512 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C513 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C514 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C511MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

#Region "グローバル変数"

    ''' <summary>
    ''' Dim at class level means Private, so these fields are visible only inside this class. A
    ''' String field starts as Nothing until it is assigned.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Integer fields default to 0, so code that reads one before it is set gets 0.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Date is a value type, so these fields default to the minimum Date value and never to
    ''' Nothing. A check for "unset" must compare against that value rather than test for Nothing.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' The three Integer fields and the three String fields after them form numbered sets with
    ''' matching suffixes. Nothing shown links them, so each one must be set separately.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Like the other String fields, it holds Nothing until it is assigned.
    ''' </summary>
    Dim gchkkey As String

#End Region

End Class
