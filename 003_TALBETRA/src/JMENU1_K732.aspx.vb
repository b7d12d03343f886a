' ASP.NET code-behind that only declares the page's server controls, per-request working fields,
' helper instances and insurer-number range constants; the constructor adds no logic.
Imports System
Imports System.Web
Imports System.Data.SqlClient
Imports System.Transactions
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Security.Cryptography
Imports System.Web.UI.WebControls.WebControl

Partial Public Class JMENU1_K732
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets ASP.NET bind each field to the markup control with the same ID and lets
    ''' Handles clauses attach, so the IDs must match.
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

    'ローカル画面項目
    Private guserid As String
    ''' <summary>
    ''' ASP.NET builds a new page instance for each request, so these fields do not survive
    ''' postbacks on their own.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As DateTime
    Private gﾈﾝﾄﾞ As DateTime
    Private gdiv As Integer
    ''' <summary>
    ''' String fields from here to gopt3 start as empty strings, while gmenu through gskbn3 start as
    ''' Nothing.
    ''' </summary>
    Private gklpara As String = ""
    Private gken As String = ""
    Private ggap As String = ""
    Private gopt1 As String = ""
    Private gopt2 As String = ""
    Private gopt3 As String = ""
    Private gLock As Integer = 0
    Private gmenu As String
    Private gmenu1 As String
    Private gmenu2 As String
    Private gmenu3 As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    ''' <summary>
    ''' VB array bounds are upper indices: gupdchk holds 9 entries (0–8), each 有無 array holds 100
    ''' (0–99), and g状況f holds 11 (0–10).
    ''' </summary>
    Private gupdchk(8) As String
    Private g有無f1(99) As Integer
    Private g有無f2(99) As Integer
    Private g有無f3(99) As Integer
    Private g状況f(10) As Integer

    Private cm As New ClsCommon
    Private pm As ClsCommon.Param_Struct
    Private mae As New ClsMaej
    Private jan As New ClsJan
    Private chk As New ClsCheck
    Private kou As New ClsKousin
    Private ten As New ClsTenki
    Private Mn As ClsCommon.MenuF
    Private pt As New ClsPrtput
    Private gJizen As Integer = 0

    ''' <summary>
    ''' The two sub-ranges 1–299 and 300–887 meet without overlap, so each number in 1–887 falls in
    ''' exactly one of them.
    ''' </summary>
    Private Const StHcd全 As Integer = 1        '保険者先頭
    Private Const EdHcd全 As Integer = 887      '保険者最終
    Private Const StHcd市 As Integer = 1        '保険者先頭
    Private Const EdHcd市 As Integer = 299      '保険者最終
    Private Const StHcd組 As Integer = 300      '保険者先頭
    Private Const EdHcd組 As Integer = 887      '保険者最終
    Private Psel As New ClsCommon.PriSel_Struct
    '検索選択数
    Private Const 選択数 As Integer = 253

    ''' <summary>
    ''' Field initializers, including the New helper instances, run before this empty body, so each
    ''' request gets fresh helpers.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
