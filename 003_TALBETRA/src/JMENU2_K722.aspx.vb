' Declares the page-level state for an ASP.NET web form: server controls, fields for per-request
' values, helper class instances and code range constants. ASP.NET creates a new Page object for
' each request, so none of these fields keep their values between postbacks on their own. Field
' initializers run again on every construction, before the empty constructor body.
Option Explicit On
Imports System.Diagnostics.Eventing
Imports System.Reflection.Emit

Partial Public Class JMENU2_K722
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls, and each field name
    ''' must match a control ID in the markup so the framework can assign it.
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
    ''' Fields without an initializer start at the language defaults: Nothing for String, 0 for
    ''' Integer and DateTime.MinValue for DateTime.
    ''' </summary>
    Dim guserid As String                   '*******担当者ログインID＊＊＊＊＊
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer              '*******道府県コード／番号＊＊＊＊＊
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                '*******保険者コード／番号＊＊＊＊＊
    Dim gﾈﾝｹﾞﾂ As DateTime                  '*******年月＊＊＊＊＊
    Dim gﾈﾝﾄﾞ As DateTime                   '*******年月から当月の年度の１日日付を設定
    Dim gdiv As Integer                     '*******選択事業区分
    Dim gklpara As String = ""              '*******talbetra.iniファイル格納ファイル名
    Dim gken As String = ""                 '*******健診区分
    Dim ggap As String = ""                 '*******ｷﾞｬｯﾌﾟあり／なし
    Dim gopt1 As String = ""                '*******階層設定１
    Dim gopt3 As String = ""                '*******階層設定３
    Dim gLock As Integer = 0                '*******同時実行Lock

    Dim gmenu As String                     '*******メニューNO
    Dim gmenu1 As String                    '*******メニュー１
    Dim gmenu2 As String                    '*******メニュー２
    Dim gmenu3 As String                    '*******メニュー３

    Dim gikbn1 As Integer                   '*******状況1管理区分
    Dim gikbn2 As Integer                   '*******状況2管理区分
    Dim gikbn3 As Integer                   '*******状況3管理区分
    Dim gskbn1 As String                    '*******状況1値
    Dim gskbn2 As String                    '*******状況2値
    Dim gskbn3 As String                    '*******状況3値
    Dim gchkkey As String
    ''' <summary>
    ''' VB array bounds are upper indexes, so gupdchk holds 9 elements (0 to 8) and the 有無 arrays
    ''' hold 100 each (0 to 99).
    ''' </summary>
    Dim gupdchk(8) As String                '*******項目名称
    Dim g有無f1(99) As Integer              '*******有無用
    Dim g有無f2(99) As Integer              '*******有無用
    Dim g有無f3(99) As Integer              '*******有無用
    ''' <summary>
    ''' Holds 11 elements, indexes 0 to 10.
    ''' </summary>
    Dim g状況f(10) As Integer               '*******状況用

    ''' <summary>
    ''' These helpers are built once per page instance, during construction and before any page
    ''' event runs.
    ''' </summary>
    Dim cm As New ClsCommon                 '*******共通関数クラスＣｌａｓｓ
    Dim pm As ClsCommon.Param_Struct        '*******ﾊﾟﾗﾒ－ﾀｰ情報構造体
    Dim mae As New ClsMaej                  '*******前期高齢クラス
    Dim jan As New ClsJan                   '*******人間ドック支援事業クラス
    Dim chk As New ClsCheck                 '*******ﾁｪｯｸ処理クラス
    Dim kou As New ClsKousin                '*******更新処理クラス 
    Dim ten As New ClsTenki                 '*******転記クラス
    Dim Mn As ClsCommon.MenuF               '*******メニュー情報
    Dim pt As New ClsPrtput                 '*******帳票クラス
    Dim gJizen As Integer = 0               '******* 事前準備区分（固定０）

#Region "DB管理情報"
    ''' <summary>
    ''' Start and end values come in pairs; EdHcd組 has the same value as EdHcd全, 887.
    ''' </summary>
    Const StHcd全 = 1                   '*******総括表用（健保組合全て）
    Const EdHcd全 = 887                 '*******総括表用（健保組合全て）
    Const StHcd市 = 1                   '*******総括表下段用（市町村国保）
    Const EdHcd市 = 299                 '*******総括表下段用（市町村国保）
    Const EdHcd組 = 887                 '*******総括表上段用（健保組合）
    Dim Psel As ClsCommon.PriSel_Struct                 '*******印刷対象選択フラグ
#End Region

    ''' <summary>
    ''' An empty constructor still runs the base Page constructor and then every field initializer
    ''' above.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
