' Declares the server controls and per-request fields of a Partial ASP.NET page class. The
' compiler merges this block with any other Partial block of HT012画53 into one class. Code reaches
' the markup controls only through the WithEvents fields below. ASP.NET builds a fresh page object
' on every request, so the private fields start at their type defaults each time. Nothing in this
' block assigns them, so any reader must set or restore them first.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class HT012画53
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Code-behind half of the entry page. ASP.NET fills each WithEvents field from the markup
    ''' control whose ID matches the field name exactly, and the page's Inherits attribute must name
    ''' ZALVANEX.HT012画53. If a field name and a control ID drift apart, that field stays Nothing and
    ''' throws on first use. A Handles clause can only name a control that is declared WithEvents.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' ButtonDefault is the only Button declared, so it is the only control here that raises a
    ''' Click event for a Handles clause on this class.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' DIV is a TextBox, not an HTML div, so its value is read and written as a string through
    ''' Text. An empty box gives an empty string, and numeric use needs explicit parsing.
    ''' </summary>
    Protected WithEvents DIV As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' 年月 is a Label, while TUKI and 診療月 are TextBoxes, so only the latter two carry user input
    ''' back on postback. A Label keeps its text across postbacks only through view state.
    ''' </summary>
    Protected WithEvents 年月 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 診療月 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Label numbers skip values such as 18 and 20 to 22. A markup control with no matching field
    ''' still renders, but it cannot be referenced by name here.
    ''' </summary>
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The TextBoxes are declared in seven sets of three, from H181 to H183 up to H241 to H243,
    ''' each set using the suffixes 1, 2 and 3.
    ''' </summary>
    Protected WithEvents H181 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H182 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H183 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents H191 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H192 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H193 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents H201 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H202 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H203 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents H211 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H212 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H213 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents H221 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H222 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H223 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' H231MK and H233MK are Labels, so they only display text. No such Label exists for suffix 2
    ''' or for any other set.
    ''' </summary>
    Protected WithEvents H231MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents H233MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents H231 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H232 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H233 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents H241 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H242 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents H243 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' guserid is Nothing until set. VB's = operator treats Nothing as equal to an empty string,
    ''' but calling a method on it throws.
    ''' </summary>
    Private guserid As String

    ''' <summary>
    ''' Both Integer fields start at 0, which cannot be told apart from a real 0 without a separate
    ''' flag.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Date is a value type, so these two fields start at Date.MinValue, not Nothing, and IsNothing
    ''' on them is always False.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' gdiv is a separate field from the DIV TextBox, and nothing in this class copies DIV's text
    ''' into it.
    ''' </summary>
    Private gdiv As Integer
    Private gmenu As String

    ''' <summary>
    ''' The three Integer slots and the three String slots share the suffixes 1 to 3 and start at 0
    ''' and Nothing respectively.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    ''' <summary>
    ''' gchkkey, like every private field here, is lost when the request ends. A value needed on
    ''' postback has to be kept in view state or session.
    ''' </summary>
    Private gchkkey As String

    ' 共通クラス

    ' パラメータ構造体

End Class
