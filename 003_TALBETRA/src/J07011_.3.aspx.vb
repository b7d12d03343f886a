' Page class that holds update field values and a ClsCommon instance.
Imports System.Data.SqlClient

Partial Public Class J07011画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine slots, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String 'アップデート時使用フィールドプロパティ値格納先

    Private cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
