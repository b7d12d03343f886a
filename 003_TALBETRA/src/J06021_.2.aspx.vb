' Declares the server controls and page-level variables of the ASP.NET Web Forms page J06021画,
' with no methods or event handlers in this declaration. Each control field is Protected
' WithEvents, so the page framework assigns it the control whose ID in the markup matches the
' field name, and a handler can attach to it with a Handles clause. The Dim fields are
' per-instance state. A Page object is created for each request, so their values do not survive a
' postback unless they are restored from view state, session or a query.
Imports System.Data.SqlClient

Partial Public Class J06021画
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Because the field is WithEvents, its Click event can be handled with Handles
    ''' ButtonDefault.Click. The field name and the markup ID must stay identical for the field to
    ''' refer to the rendered button.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text002 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Text007 is a TextBox, so the user can edit it. Text002 to Text005 are Labels and only
    ''' display text set by code.
    ''' </summary>
    Protected WithEvents Text007 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text003 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text005 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text004 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J1021 and J1031 are single editable boxes, separate from the five-row J104 grid declared
    ''' below.
    ''' </summary>
    Protected WithEvents J1021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The J104 text boxes form a grid of five rows by four columns. The last two digits give the
    ''' row, 01 to 05, and the prefixes J1040, J1041, J1044 and J1045 repeat in that order within
    ''' each row. For example, J104403 is the third box, in declaration order, of row 03.
    ''' </summary>
    Protected WithEvents J104001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104401 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104002 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104402 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104502 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104003 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104103 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104403 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104503 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104004 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104104 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104404 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104504 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104005 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104105 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104405 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104505 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label137 As Global.System.Web.UI.WebControls.Label

    ''⑨　変数の定義
    Dim guserid As String
    ''' <summary>
    ''' Declared Integer, so a value parsed from text with leading zeros, such as "01", is stored as
    ''' 1. It must be padded again if it is shown or compared as text.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer '共通項目用のﾊﾟﾗﾒｰﾀでは持っていない
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Both Date fields start at Date.MinValue, 1/1/0001, until assigned. A "not yet set" check
    ''' must compare against that value, because a Date is never Nothing.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date '1030325
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' gikbn1 to gikbn3 default to 0, and gskbn1 to gskbn3 default to Nothing. A stored 0 or
    ''' Nothing therefore cannot be told apart from a field that was never assigned.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Nothing until assigned. Calling a string method on it before then throws
    ''' NullReferenceException, so test it with String.IsNullOrEmpty first.
    ''' </summary>
    Dim gchkkey As String '2017/11/20

End Class
