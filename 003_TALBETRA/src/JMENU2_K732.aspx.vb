' Declares an ASP.NET page's event-bound controls, page-scoped fields, helper objects and fixed
' code ranges, with an empty constructor. ASP.NET builds a new page instance for each request, so
' these fields start fresh every time.
Imports System.Data.SqlClient

Partial Public Class JMENU2_K732
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Protected WithEvents lets controls in the page markup bind to these fields and lets Handles
    ''' clauses attach to their events.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Fields without an initializer start at their type default: Nothing for String, 0 for Integer
    ''' and the minimum Date for Date.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gklpara As String = ""
    Dim gken As String = ""
    Dim ggap As String = ""
    Dim gopt1 As String = ""
    Dim gopt3 As String = ""
    Dim gLock As Integer = 0
    Dim gmenu As String
    Dim gmenu1 As String
    Dim gmenu2 As String
    Dim gmenu3 As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    ''' <summary>
    ''' A VB array bound is the top index, so this holds 9 entries, 0 through 8; the arrays below
    ''' hold 100 and 11.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim g有無f1(99) As Integer
    Dim g有無f2(99) As Integer
    Dim g有無f3(99) As Integer
    Dim g状況f(10) As Integer

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
    Dim mae As New ClsMaej
    Dim jan As New ClsJan
    Dim chk As New ClsCheck
    Dim kou As New ClsKousin
    Dim ten As New ClsTenki
    Dim Mn As New ClsCommon.MenuF
    Dim pt As New ClsPrtput

    Dim gJizen As Integer = 0

    ''' <summary>
    ''' If these are used as inclusive bounds, 1 to 887 spans 887 codes and 1 to 299 lies inside
    ''' that range.
    ''' </summary>
    Const StHcd全 As Integer = 1
    Const EdHcd全 As Integer = 887

    Const StHcd市 As Integer = 1
    Const EdHcd市 As Integer = 299

    Const EdHcd組 As Integer = 887

    Dim Psel As New ClsCommon.PriSel_Struct
    Const 選択数 As Integer = 253

    ''' <summary>
    ''' The field initializers above run before this empty body.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
