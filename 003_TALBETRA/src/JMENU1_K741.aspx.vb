' Holds the server controls, per-request state fields, helper object instances and fixed range
' constants for this page, with an empty constructor.
Imports System
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO.File
Imports System.IO.StreamReader
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports iTextSharp.text.html

Partial Public Class JMENU1_K741
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses, and the page
    ''' assigns each field to the markup control with the same ID.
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
    ''' These are instance fields, so every request's new page object starts from these initial
    ''' values.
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
    ''' VB upper bounds are inclusive, so gupdchk has 9 slots (0 to 8), each 有無 array has 100, and
    ''' g状況f has 11.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim g有無f1(99) As Integer
    Dim g有無f2(99) As Integer
    Dim g有無f3(99) As Integer
    Dim g状況f(10) As Integer

    ''' <summary>
    ''' Each page instance creates its own set of helper objects.
    ''' </summary>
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
    ''' Both start/end pairs cover 1 through 887 inclusive, which is 887 values.
    ''' </summary>
    Const StHcd全 = 1
    Const EdHcd全 = 887
    Const StHcd市 = 1
    Const EdHcd組 = 887
    Dim Psel As New ClsCommon.PriSel_Struct

    ''' <summary>
    ''' Field initializers still run before this empty body.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
