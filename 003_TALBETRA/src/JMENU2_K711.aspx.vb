' Declares the page's per-request state: identifiers, dates, option strings, fixed-size flag
' arrays, helper-class instances and constant bounds for a code range split into two adjacent
' parts.
Imports System.Net.Mail
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K711 : Inherits System.Web.UI.Page


    ''' <summary>
    ''' ASP.NET builds a new page object for each request, so these fields do not keep their values
    ''' across postbacks on their own.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer 'hidden 所属
    Dim gklpara As String = ""
    Dim gken As String = ""
    Dim ggap As String = ""
    Dim gopt1 As String = ""
    Dim gopt3 As String = ""
    Dim gLock As Integer = 0 '0:UnLock 1:Lock 2:保留

    Dim gmenu As String 'hidden menu取得
    Dim gmenu1 As String 'hidden menu取得
    Dim gmenu2 As String 'hidden menu取得
    Dim gmenu3 As String 'hidden menu取得
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String 'ﾁｪｯｸ管理ｷｰ
    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds nine keys, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String 'ｺｰｽごとのﾁｪｯｸ管理ｷｰ

    ''' <summary>
    ''' Each of these flag arrays has 100 slots, indexes 0 to 99.
    ''' </summary>
    Dim g有無f1(99) As Integer '有無ﾌﾗｸﾞ用　通常 粗利関連
    Dim g有無f2(99) As Integer '有無ﾌﾗｸﾞ用　進捗状況
    Dim g有無f3(99) As Integer '有無ﾌﾗｸﾞ用　資料作成日時
    Dim g状況f(10) As Integer '自動ｺｰｽの状況フラグ処理5/6の状況をみる
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
    Dim mae As New ClsMaej
    Dim jan As New ClsJan
    Dim chk As New ClsCheck
    Dim kou As New ClsKousin
    Dim ten As New ClsTenki
    Dim Mn As New ClsCommon.MenuF
    Dim pt As New ClsPrtput
    Dim gJizen As Integer = 0 'ｸﾘｯｸされた要素のｲﾝﾃﾞｯｸｽを返します 0から始まります ないときは-1になります
    ''' <summary>
    ''' The full range 1 to 887 is exactly the 市 range 1 to 299 plus the 組 range 300 to 887, with no
    ''' gap or overlap.
    ''' </summary>
    Private Const StHcd全 As Integer = 1
    Private Const EdHcd全 As Integer = 887
    Private Const StHcd市 As Integer = 1
    Private Const EdHcd市 As Integer = 299
    Private Const StHcd組 As Integer = 300
    Private Const EdHcd組 As Integer = 887

    Dim Psel As New ClsCommon.PriSel_Struct
    Private Const 選択数 As Integer = 253 'hidden.Valueはグリッドから取得するので注意

End Class
