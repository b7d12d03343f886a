' Partial page class declaring fields visible to its other partial parts.
Imports System.Web.UI

Partial Public Class J07023画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexed 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon                     '共通クラス

End Class
