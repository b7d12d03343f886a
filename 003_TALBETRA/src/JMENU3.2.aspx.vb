' Holds per-instance page state: table-status strings, a lock flag, check-state and flag arrays,
' and common helper objects.
Imports System.Web
Imports System.Web.UI

Partial Public Class JMENU3
    Inherits System.Web.UI.Page

#Region "宣言"
    Dim gklpara As String = ""   '検診データテーブル状況
    Dim gken As String = ""   '検診データテーブル状況
    Dim ggap As String = ""   '保険者保険者番号テーブル状況
    Dim gopt1 As String = ""   '最終処理テーブル状況
    Dim gopt3 As String = ""   '最終処理テーブル状況
    Dim gLock As Integer = 0   '再チェックロック状況
    ' ﾁｪｯｸ状態（全体・マス・ｼｽﾃﾑ・外氏名)
    Dim gupdchk(8) As String   ' 1:未, 0:チェック済,  9=無し
    ''' <summary>
    ''' VB bounds are inclusive upper indices, so this array has 91 elements, indices 0 through 90.
    ''' </summary>
    Dim g有無f(90) As Integer
    Dim g状況f(10) As Integer


    'Common関数
    Dim cm As New ClsCommon
    Dim jan As New ClsJan       '健保組合・対象者情報関数
    Dim sm As New ClsSumm
    Dim gJizen As Integer = 0
#End Region

End Class
