Imports System.Web.UI
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    '---------------------------------------------------------------------------------
    '   データ表示用のグローバル変数の定義
    '---------------------------------------------------------------------------------
    '
    Dim gklpara As String = ""
    Dim gken As String = ""
    Dim ggap As String = ""
    Dim gopt1 As String = ""
    Dim gopt2 As String = ""
    Dim gopt3 As String = ""
    Dim gLock As Integer = 0
    ''' <summary>
    ''' VB array bounds give the top index, so this holds 9 entries, 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Each of these three holds 100 entries, indexes 0 to 99.
    ''' </summary>
    Dim g有無f1(99) As Integer
    Dim g有無f2(99) As Integer
    Dim g有無f3(99) As Integer
    ''' <summary>
    ''' Holds 11 entries, indexes 0 to 10.
    ''' </summary>
    Dim g状況f(10) As Integer

    '   汎用版クラスのインスタンス作成
    '
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
    Dim mae As New ClsMaej
    Dim jan As New ClsJan
    Dim chk As New ClsCheck
    Dim kou As New ClsKousin
    Dim ten As New ClsTenki

    '   汎用画面制御構造体
    '
    Dim Mn As New ClsCommon.MenuF

    '   印刷用変数
    '
    Dim pt As New ClsPrtput

    '   事前処理用
    '
    Dim gJizen As Integer = 0
    Dim Psel As New ClsCommon.PriSel_Struct

End Class
