' Declares what a Web Forms page holds on the server: references to its form, button, labels and
' text boxes, plus private values of String, Integer and Date type. Because the class derives from
' System.Web.UI.Page, ASP.NET builds a new instance for each request, and the framework assigns
' the control fields before Init runs. The SqlClient import lets ADO.NET's SQL Server types be
' named without their namespace.
Imports System.Data.SqlClient
Partial Public Class J07021画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Every control field here is filled by the page framework from the control with the same ID
    ''' in the markup. The field name and the markup ID must stay identical; renaming only one side
    ''' leaves the field Nothing at run time or breaks the page build. The fields are Protected
    ''' rather than Private because the class generated from the markup derives from this one and
    ''' must reach them. The Global prefix resolves System from the root namespace, so a type or
    ''' namespace called System inside TALBETRA cannot shadow it.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' WithEvents lets a method subscribe to this button with a Handles ButtonDefault.Click clause.
    ''' A method with no such clause, and no AddHandler call, is never run by a click.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' NENDO and 見出し are Labels, so they only display text. View state carries their Text across
    ''' postbacks, but a Label never returns anything the user typed.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J0001MK is a Label and J0001 is a TextBox, so of the two fields only J0001 can bring user
    ''' input back to the server.
    ''' </summary>
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' On each postback, a TextBox's Text is reloaded from the posted form, so it holds what the
    ''' user typed as a String. That String may be empty. Code that parses it as a number or date
    ''' must handle empty or malformed text, or the conversion will throw.
    ''' </summary>
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0012MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0013MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0017MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The J00 text boxes run J0011, J0012, J0013, then J0015 through J0019, with no J0014. Among
    ''' these fields, only J0011, J0012, J0013 and J0017 have a matching MK label.
    ''' </summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' J0021MK through J0029MK, skipping J0024, are Labels with no TextBox field of the same
    ''' prefix. The values shown in them cannot be edited through these fields.
    ''' </summary>
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0025MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0027MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0028MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0029MK As Global.System.Web.UI.WebControls.Label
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
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Each private field starts at its type's default on every new page instance: Nothing for
    ''' String, 0 for Integer and Date.MinValue for Date. A value set during one request is gone on
    ''' the next postback unless it is restored again, for example from session, view state or the
    ''' query string.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ are Date values, so comparisons and formatting follow Date rules. Until
    ''' they are assigned they equal Date.MinValue, which sorts before any real date.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' With an Integer default of 0, a check such as gdiv = 0 cannot tell an assigned zero from a
    ''' field that was never set.
    ''' </summary>
    Private gdiv As Integer
    ''' <summary>
    ''' In VB, comparing a String with = treats Nothing as equal to "". However, calling a member
    ''' such as gmenu.Length or gmenu.Trim() on Nothing throws.
    ''' </summary>
    Private gmenu As String        '//20170612
    ''' <summary>
    ''' gikbn1 to gikbn3 are Integers and gskbn1 to gskbn3 are Strings. Both sets are numbered in
    ''' parallel, but nothing in these declarations ties slot n of one set to slot n of the other.
    ''' </summary>
    Private gikbn1 As Integer      '//20170612
    Private gikbn2 As Integer      '//20170612
    Private gikbn3 As Integer      '//20170612
    Private gskbn1 As String       '//20170612
    Private gskbn2 As String       '//20170612
    Private gskbn3 As String       '//20170612
    ''' <summary>
    ''' gchkkey is a String like the others, so it follows the same Nothing rules until it is
    ''' assigned.
    ''' </summary>
    Private gchkkey As String      '//20170612

End Class
