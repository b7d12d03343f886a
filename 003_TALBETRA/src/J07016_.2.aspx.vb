' Declares the server controls and per-page state for an ASP.NET Web Forms page: a form, a button,
' many labels, several text boxes and one check box, each declared WithEvents so that event
' handlers in the same class can bind to them with Handles clauses. Because the class is Partial,
' these fields merge with any other declarations of the same class into a single page type. The
' private fields below the controls are plain instance state. ASP.NET builds a new page object for
' every request, so these fields start at their defaults on each postback unless they are
' reloaded.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Web.UI.WebControls


Partial Public Class J07016画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The form that wraps every control below; posted values reach the controls only if those
    ''' controls render inside it.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Declared WithEvents, so a method in this class can handle its Click event through a Handles
    ''' clause.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' A Label's text is not posted back by the browser; text set in code survives a postback only
    ''' through view state.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' A TextBox posts its Text on every submit, so user edits arrive even with view state off; the
    ''' value is always a string and must be parsed before any numeric use.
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
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0012MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0013MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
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
    ''' <summary>
    ''' The text boxes in this block behave like J0001: their posted text overwrites whatever the
    ''' page set before the round trip.
    ''' </summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0014 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' A browser sends nothing for an unchecked box, and ASP.NET reads that absence as Checked =
    ''' False.
    ''' </summary>
    Protected WithEvents 入力01 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' These labels only display values; nothing typed by the user comes back through them.
    ''' </summary>
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0024MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0025MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0027MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0028MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0029MK As Global.System.Web.UI.WebControls.Label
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

    ''' <summary>
    ''' A String field starts as Nothing, not an empty string, until code assigns it.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' The Integer fields start at 0, so an unassigned value cannot be told apart from a real 0.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer '汎用２月報update用
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer    '汎用２月報update用
    ''' <summary>
    ''' The Date fields start at Date.MinValue, not Nothing, because Date is a value type.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date         '汎用２月報update用
    Private gﾈﾝﾄﾞ As Date           '汎用２月報update用
    ''' <summary>
    ''' This field also starts at 0 on each request.
    ''' </summary>
    Private gdiv As Integer         '汎用２日付update用
    Private gmenu As String
    ''' <summary>
    ''' The three input fields are Integers, unlike the String fields gskbn1 to gskbn3 below, so
    ''' comparing across the two groups needs a conversion.
    ''' </summary>
    Private gikbn1 As Integer       '入力区分
    Private gikbn2 As Integer       '入力区分
    Private gikbn3 As Integer       '入力区分
    ''' <summary>
    ''' These three String fields start as Nothing on each new page instance.
    ''' </summary>
    Private gskbn1 As String        '諸口区分１
    Private gskbn2 As String        '諸口区分２
    Private gskbn3 As String        '諸口区分3
    ''' <summary>
    ''' This field starts as Nothing until assigned and is not carried across requests.
    ''' </summary>
    Private gchkkey As String       'チェックキー
    ''' <summary>
    ''' Declared without New, so it holds the default value of its type until code assigns it.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct  'Param_Structクラス

End Class
