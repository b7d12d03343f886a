' Declares the ASP.NET page's instance state (a lock flag, flag arrays and helper objects), all
' recreated with each page instance.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU1_K721
    Inherits System.Web.UI.Page

    Dim gklpara As String = ""

    Dim gLock As Integer = 0          '画面ロック用（0:false 1:true）
    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so this holds nine strings, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Each of the three arrays holds 100 Integers, indexes 0 to 99.
    ''' </summary>
    Dim g有無f1(99), g有無f2(99), g有無f3(99) As Integer  '有無ﾌﾗｸﾞ()
    Dim g状況f(10) As Integer                             '状況ﾌﾗｸﾞ()

    '　クラス設定
    Dim cm As New ClsCommon                              'クラス定義
    Dim mae As New ClsMaej
    Dim jan As New ClsJan
    Dim chk As New ClsCheck
    Dim kou As New ClsKousin
    Dim ten As New ClsTenki
    Dim pt As New ClsPrtput

    Dim gJizen As Integer = 0

    Public Sub New()
    End Sub

#Region "Handlesしている処理"

#End Region
#Region "ユーザー定義処理"


#End Region
End Class
