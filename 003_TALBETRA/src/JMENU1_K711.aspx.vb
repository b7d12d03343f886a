' Partial ASP.NET page class holding the page's server controls, its per-request state fields,
' helper objects, and code range constants, with a constructor that does nothing.
Partial Public Class JMENU1_K711
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Declared WithEvents so event handlers elsewhere in the partial class can attach to these
    ''' controls with Handles clauses.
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

    '共通変数クラス
    Dim guserid As String
    ''' <summary>
    ''' ASP.NET builds a new page instance for each request, so every field below is reset on each
    ''' postback unless it is restored from somewhere else.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                              'No.026
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                                'No.026
    Dim gﾈﾝｹﾞﾂ As Date                                             'No.043
    Dim gﾈﾝﾄﾞ As Date                                             'No.043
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
    ''' A VB array bound is the top index, so gupdchk has 9 slots, 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Each of these three arrays holds 100 integers, indexed 0 through 99.
    ''' </summary>
    Dim g有無f1(99) As Integer
    Dim g有無f2(99) As Integer
    Dim g有無f3(99) As Integer
    ''' <summary>
    ''' Holds 11 integers, indexed 0 through 10.
    ''' </summary>
    Dim g状況f(10) As Integer                                    'No.059

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct
    Dim mae As New ClsMaej
    Dim jan As New ClsJan
    Dim chk As New ClsCheck
    Dim kou As New ClsKousin
    Dim ten As New ClsTenki
    Dim Mn As New ClsCommon.MenuF
    Dim pt As New ClsPrtput
    Dim gJizen As Integer = 0
    ''' <summary>
    ''' The full range 1–887 splits into 1–299 and 300–887, which meet with no gap or overlap: 299 +
    ''' 588 = 887 codes.
    ''' </summary>
    Private Const StHcd全 As Integer = 1
    Private Const EdHcd全 As Integer = 887
    Private Const StHcd市 As Integer = 1
    Private Const EdHcd市 As Integer = 299
    Private Const StHcd組 As Integer = 300
    Private Const EdHcd組 As Integer = 887
    Dim Psel As New ClsCommon.PriSel_Struct
    Private Const 選択数 As Integer = 253

    Public Sub New()
    End Sub

End Class
