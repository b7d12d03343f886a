' Declares the server controls of an ASP.NET Web Forms page and a set of private fields that page
' logic can fill during a request. Each control is a Protected WithEvents field, so the page class
' ASP.NET builds from the markup can assign the control whose ID matches the field name, and
' Handles clauses can attach to its events. Apart from the form, the controls are labels, seven
' text boxes and one button. Five text boxes have a label sharing their ID plus MK, and two have
' none. Because a Page object is created fresh for each request, the private fields start at their
' type defaults on every postback.
Imports System.Data.SqlClient
Imports Microsoft.Owin.Security
Imports System.Web.UI

Partial Public Class J06032画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Web Forms allows only one visible server-side form per page, so every input control below
    ''' posts its values back through this one.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' This is the only Button field, and because it is WithEvents, a method marked Handles
    ''' ButtonDefault.Click would run on the postback that a click triggers.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0019MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J0011 and J0011MK share an ID prefix, as do J0015, J0019, J0020 and J0024 with their MK
    ''' labels. Each field name must match the control ID in the markup, or the field is never
    ''' assigned and stays Nothing.
    ''' </summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Text002 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0015MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0020MK As Global.System.Web.UI.WebControls.Label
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
    ''' <summary>
    ''' J0012 has no MK label among these fields, and neither does J0021, which is declared further
    ''' down.
    ''' </summary>
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0020 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 記入例1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 記入例2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0024MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0024 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text003 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text004 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text006 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text008 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text005 As Global.System.Web.UI.WebControls.Label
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
    Protected WithEvents Label82 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label83 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label86 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label87 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private, so only this class sees them, and String
    ''' fields start as Nothing until assigned.
    ''' </summary>
    Dim guserid As String              'ログインユーザーID
    ''' <summary>
    ''' Integer fields such as this one and the insurer number start at 0 on each request, so 0 is
    ''' what code reads before anything sets them.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer    '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer    '保健者番号
    ''' <summary>
    ''' Both Date fields hold Date.MinValue until assigned, so an unset value reads as that minimum
    ''' and does not raise an error.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date           '年月(解析用)
    Dim gﾈﾝﾄﾞ As Date           '年度(解析用)
    ''' <summary>
    ''' gdiv and gmenu get no value in their declarations; gdiv reads 0 and gmenu reads Nothing
    ''' until code assigns them.
    ''' </summary>
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' gikbn1 to gikbn3 are Integers and gskbn1 to gskbn3 are Strings with the same numbering, and
    ''' none of them is initialized here.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' gchkkey starts as Nothing. As with every field here, a value set during one request is lost
    ''' before the next unless it is kept in ViewState, Session or similar storage.
    ''' </summary>
    Dim gchkkey As String

    '共通処理クラス変数設定

End Class
