' Web Forms page class declaring a nine-entry empty string array and ClsCommon helper fields.
Partial Public Class GB0画111
    Inherits System.Web.UI.Page

    Private gupdchk() As String = New String() {"", "", "", "", "", "", "", "", ""}      '更新チェック用
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

End Class
