' Holds the state of one ASP.NET page: server controls declared WithEvents, fields for the login
' user and menu selection, flag arrays and helper-class instances. Fields here are only declared
' and initialized, and the constructor adds nothing. Every field therefore starts from its
' initializer or its type default: Nothing for strings without one, and 0 for integers.
Imports System.Web.UI

Partial Public Class JMENU2_K741
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each control field is declared WithEvents so that methods with Handles clauses can attach to
    ''' its events.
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

    Private guserid As String           'ユーザーＩＤ
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer    'ログインユーザー都道府県コード
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer     'ログインユーザー保険者コード
    Private gﾈﾝｹﾞﾂ As Date              '現在月
    Private gﾈﾝﾄﾞ As Date              '現在年
    Private gdiv As Integer             '1:都道府県,2:保険者
    Private gklpara As String = ""
    Private gken As String = ""
    Private ggap As String = ""
    Private gopt1 As String = ""
    Private gopt3 As String = ""
    Private gLock As Integer = 0
    Private gmenu As String             'メニューパス
    Private gmenu1 As String            '業務
    Private gmenu2 As String            'システム
    Private gmenu3 As String            '画面
    Private gikbn1 As Integer           '業務区分
    Private gikbn2 As Integer           'システム区分
    Private gikbn3 As Integer           '画面区分
    Private gskbn1 As String            '業務選択区分
    Private gskbn2 As String            'システム選択区分
    Private gskbn3 As String            '画面選択区分
    Private gchkkey As String           'チェックキー
    ''' <summary>
    ''' VB array bounds are upper indexes, so gupdchk(8) holds nine strings, indexes 0 to 8.
    ''' </summary>
    Private gupdchk(8) As String        '更新チェック用

    ''' <summary>
    ''' Each of these flag arrays has 100 elements, indexes 0 to 99; g状況f below has 11, indexes 0 to
    ''' 10.
    ''' </summary>
    Private g有無f1(99) As Integer      '様式有無フラグ１（メニューファイル）
    Private g有無f2(99) As Integer      '様式有無フラグ２（有無フラグマスター有無テーブル）
    Private g有無f3(99) As Integer      '様式有無フラグ３（有無フラグマスター状況テーブル）
    Private g状況f(10) As Integer        '様式状況　　　　（有無フラグマスター状況テーブル）

    ''' <summary>
    ''' These New initializers run whenever the page object is constructed, so each page instance
    ''' gets its own helper objects.
    ''' </summary>
    Private cm As New ClsCommon         '共通処理用クラス
    Private pm As New ClsCommon.Param_Struct    '印刷パラメータ用

    Private mae As New ClsMaej          '前準備印刷用クラス
    Private jan As New ClsJan           '事業確認表印刷用クラス
    Private chk As New ClsCheck         '点検リスト印刷用クラス
    Private kou As New ClsKousin        '編集用クラス
    Private ten As New ClsTenki         '転記処理用クラス
    Private Mn As New ClsCommon.MenuF   'メニューファイル関数戻り値移送用
    Private pt As New ClsPrtput         '印刷出力確認用クラス

    Private gJizen As Integer = 0       '前年度選択処理用　0:通常,1:前年度選択

    '選択方法用領域設定
    Const StHcd全 = 1
    ''' <summary>
    ''' The whole range and the 市 to 組 range share the same bounds, 1 to 887.
    ''' </summary>
    Const EdHcd全 = 887
    Const StHcd市 = 1
    Const EdHcd組 = 887

    Private Psel As New ClsCommon.PriSel_Struct

    ''' <summary>
    ''' Field initializers run before this empty body, so every helper instance already exists when
    ''' it returns.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
