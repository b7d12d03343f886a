' Declares the private fields of a partial ASP.NET page class: linked input values, menu and
' option strings, flag arrays, helper objects created with the page, and insurer code range
' constants.
Partial Public Class JMENU2_K731
    Inherits System.Web.UI.Page
#Region "変数宣言"
    '連携項目
    Dim guserid As String           'ﾕｰｻﾞｰID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer '市町村会コード
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer    '保健者コード
    Dim gﾈﾝｹﾞﾂ As Date              '処理年月
    Dim gﾈﾝﾄﾞ As Date               '処理年度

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
    ''' VB array bounds give the upper index, so this holds 9 elements, indices 0 to 8.
    ''' </summary>
    Dim gupdchk As String() = New String(8) {}
    ''' <summary>
    ''' Holds 100 elements, indices 0 to 99, all starting at 0; the next two arrays match.
    ''' </summary>
    Dim g有無f1 As Integer() = New Integer(99) {}
    Dim g有無f2 As Integer() = New Integer(99) {}
    Dim g有無f3 As Integer() = New Integer(99) {}

    Dim g状況f As Integer() = New Integer(10) {}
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
    ''' Both ranges span codes 1 through 887 inclusive.
    ''' </summary>
    Const StHcd全 As Integer = 1    '保険者開始コード：全
    Const EdHcd全 As Integer = 887  '保険者終了コード：全
    Const StHcd市 As Integer = 1    '保険者開始コード：市
    Const EdHcd組 As Integer = 887  '保険者終了コード：組合
    Dim Psel As New ClsCommon.PriSel_Struct
#End Region
End Class
