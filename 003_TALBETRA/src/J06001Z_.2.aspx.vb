' Declares the server controls of an ASP.NET Web Forms page and a handful of page-level working
' values, as one part of a partial class derived from Page. Each control is a protected WithEvents
' field, so any method in this class can attach to its events with a Handles clause and read or
' write it directly. The Imports line lets this file name SqlClient types such as SqlConnection
' without the namespace prefix.
Imports System.Data.SqlClient

Partial Public Class J06001Z画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each control field is set by ASP.NET from the control in the page markup that has the same
    ''' ID. Renaming a field therefore means renaming that ID too, or the field stays Nothing and
    ''' the first access throws NullReferenceException.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Being declared WithEvents, this button can raise Click into a handler that names it in a
    ''' Handles clause.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text001 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text002 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text004 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text005 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text003 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2000 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2002 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2003 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2004 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2001 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1042MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1047MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1048MK As Global.System.Web.UI.WebControls.Label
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
    ''' <summary>
    ''' These text boxes form a set ending in 01, and the block starting at J104002 repeats the same
    ''' prefixes ending in 02. Adding a control to one set without its partner breaks that pairing
    ''' for any code that walks the sets in step.
    ''' </summary>
    Protected WithEvents J104001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J200101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104201 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104701 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104801 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104401 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1052MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1057MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1058MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104002 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J200102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104202 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104702 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104802 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104402 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104502 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1062MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1067MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1068MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label629 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label630 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Like ButtonDefault, these three buttons are declared WithEvents, so their Click events can
    ''' bind to handlers through Handles clauses.
    ''' </summary>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label264 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label265 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' These are plain instance fields. ASP.NET builds a new page object for every request,
    ''' postbacks included, so each value starts again at its default on every round trip unless it
    ''' is reloaded. For a Date that default is DateTime.MinValue, midnight on 1 January of year 1.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' The Integer fields start at 0 on every request, so a 0 here cannot tell "not yet set" apart
    ''' from a real zero.
    ''' </summary>
    Dim gdiv As Integer
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    ''' <summary>
    ''' The String fields start as Nothing, not as an empty string. The VB = operator treats Nothing
    ''' as equal to "", but calling a String method such as Trim or Length on an unset field throws
    ''' NullReferenceException.
    ''' </summary>
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Like the other String fields, this one starts as Nothing on each request, so it holds a
    ''' value only after code in this class assigns it during the current request.
    ''' </summary>
    Dim gchkkey As String

End Class
