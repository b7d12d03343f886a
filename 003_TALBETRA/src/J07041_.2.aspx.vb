' Declares the fields this page's partial class shares across its other parts.
Option Strict On
Option Explicit On

Partial Public Class J07041画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String                      '更新権限チェック用
    Dim cm As New ClsCommon                       '共通クラス

    Dim pm As New ClsCommon.Param_Struct          'Param構造体変数

End Class
