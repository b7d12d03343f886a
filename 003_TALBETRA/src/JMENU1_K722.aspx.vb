' Declares the server controls and the per-page state for a Web Forms page: input and option
' strings, menu and flag values, fixed-size integer arrays, helper objects and two code-range
' constants, with only an empty constructor defined here.
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Data.SqlClient

Partial Public Class JMENU1_K722
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events with Handles clauses.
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

    ''' <summary>
    ''' ASP.NET creates a new page object for each request, so these fields start fresh every time
    ''' and keep nothing between postbacks.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gklpara As String = ""
    Dim gken As String = ""
    Dim ggap As String = ""
    Dim gopt1 As String = ""
    Dim gopt2 As String = ""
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
    ''' VB array bounds are upper indexes, so this holds 9 strings, indexed 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Each array has 100 slots (0 to 99); g状況f below has 11 (0 to 10).
    ''' </summary>
    Dim g有無f1(99) As Integer
    Dim g有無f2(99) As Integer
    Dim g有無f3(99) As Integer
    Dim g状況f(10) As Integer

    ''' <summary>
    ''' Helpers are built once per page instance; pm, Mn and Psel start as Nothing until assigned.
    ''' </summary>
    Dim cm As ClsCommon = New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing
    Dim mae As ClsMaej = New ClsMaej
    Dim jan As ClsJan = New ClsJan
    Dim chk As ClsCheck = New ClsCheck
    Dim kou As ClsKousin = New ClsKousin
    Dim ten As ClsTenki = New ClsTenki
    Dim Mn As ClsCommon.MenuF = Nothing
    Dim pt As ClsPrtput = New ClsPrtput
    Dim gJizen As Integer = 0

    Dim Psel As ClsCommon.PriSel_Struct = Nothing
    ''' <summary>
    ''' Both start constants are 1 and both end constants are 887, so an inclusive range between
    ''' them covers 887 values.
    ''' </summary>
    Const StHcd全 As Integer = 1
    Const EdHcd全 As Integer = 887
    Const StHcd市 As Integer = 1
    Const EdHcd組 As Integer = 887

    ''' <summary>
    ''' Field initializers still run when this constructor is called, even though its body is empty.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
