' Declares the server controls of a web page and a set of per-request working values, as one part
' of a partial Page class. ASP.NET assigns each Protected WithEvents field the control in the page
' markup whose ID matches the field name, so methods of the class can attach event handlers to
' them with Handles clauses. The controls fall into groups that share a name stem: text boxes such
' as J5291 to J5293 sit beside Labels such as J5291MK and J5292MK. The Dim fields are private
' instance state that lasts for a single request, because each request builds a new page object.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J0604画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The server-side form, which renders as one HTML form that posts back to this page; the
    ''' button and text boxes must sit inside it for ASP.NET to process them.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' WithEvents is what allows a method to declare Handles ButtonDefault.Click; if this field's
    ''' name and the control ID in markup drift apart, the field stays Nothing at run time.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J5251 to J5253 are editable text boxes; the browser posts back whatever the user typed, and
    ''' ASP.NET loads it into Text before the page's Load event runs.
    ''' </summary>
    Protected WithEvents J5251 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J5252 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J5253 As Global.System.Web.UI.WebControls.TextBox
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
    ''' J5291MK and J5292MK are Labels, not inputs, so their text is sent to the browser but never
    ''' posted back; it survives a postback only through ViewState.
    ''' </summary>
    Protected WithEvents J5291MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J5292MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Text003 through Text008 are Labels despite their names, so setting them changes displayed
    ''' text only and the user cannot edit them.
    ''' </summary>
    Protected WithEvents Text003 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text004 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J5291 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J5292 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J5293 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J5331MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J5332MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text005 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text006 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J5331 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J5332 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J5333 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J5441MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J5442MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text007 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text008 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label144 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label145 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private, and they are reset on every postback;
    ''' anything that must carry over between requests has to be stored again, for example in
    ''' ViewState or Session.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Integer fields start at 0 until assigned, so a 0 here cannot be told apart from a value that
    ''' was never set.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Date fields start at Date.MinValue, midnight on 1 January of year 1, which any comparison or
    ''' formatting must allow for if assignment is skipped.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    ''' <summary>
    ''' String fields start as Nothing, so calling an instance member such as Length before
    ''' assignment throws a NullReferenceException.
    ''' </summary>
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String

End Class
