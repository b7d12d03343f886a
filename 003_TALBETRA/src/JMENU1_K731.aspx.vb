' Declares the state of a web page: its server controls, module-level fields, helper class
' instances and fixed code-range constants. It holds no logic, and each field starts from the
' initial value given here whenever a new page instance is created.
Imports System.Web.UI

Partial Public Class JMENU1_K731
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events with a Handles clause.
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

#Region " 変数の宣言 "
    Private guserid As String

    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer      '' ''''' 20161115

    ''' <summary>
    ''' These start as empty strings or zero, whereas gmenu through gchkkey below start as Nothing
    ''' until assigned.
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
    '-------チェック処理用変数--------
    Private gupdchk As String() = New String(8) {}                  '更新年月,削除年月,更新日,作成日 --ただし内容は１ケタ--
    ''' <summary>
    ''' VB array bounds are upper indexes, so each of these flag arrays has 100 slots, indexed 0 to
    ''' 99; likewise gupdchk above holds 9 entries, 0 to 8.
    ''' </summary>
    Private g有無f1(99) As Integer                                  '処理済フラグ
    Private g有無f2(99) As Integer                                  '処理済フラグ
    Private g有無f3(99) As Integer                                  '処理済フラグ
    ''' <summary>
    ''' New Integer(10) {} gives 11 elements, indexed 0 to 10.
    ''' </summary>
    Private g状況f As Integer() = New Integer(10) {}                 '状況フラグ
    '---------クラス定義-----------
    Private cm As New ClsCommon
    ''' <summary>
    ''' Each helper object is constructed together with the page instance, so its state lasts only
    ''' as long as that instance.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct
    Private mae As New ClsMaej
    Private jan As New ClsJan
    Private chk As New ClsCheck
    Private kou As New ClsKousin
    Private ten As New ClsTenki
    Private Mn As New ClsCommon.MenuF                               'メニュークラスの構造体定義
    Private pt As New ClsPrtput                                     '印刷クラス new

    Private gJizen As Integer = 0 'P8

    '2018追加
    Const StHcd全 As Integer = 1
    Const EdHcd全 As Integer = 887
    ''' <summary>
    ''' The 市 range 1–299 and the 組 range 300–887 meet without gap or overlap, so together they
    ''' cover exactly the 全 range 1–887.
    ''' </summary>
    Const StHcd市 As Integer = 1
    Const EdHcd市 As Integer = 299
    Const StHcd組 As Integer = 300
    Const EdHcd組 As Integer = 887

    Private Psel As New ClsCommon.PriSel_Struct 'P9追加 20190328
    Const 選択数 As Integer = 253

#End Region

End Class
