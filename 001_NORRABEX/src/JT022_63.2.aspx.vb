' Partial ASP.NET page class holding nine update strings and two ClsCommon-typed fields, created
' anew per request.
Partial Public Class JT022画63
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Nine entries, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String    '更新用日付チェック

    Dim cm As New ClsCommon

    Dim pm As New ClsCommon.Param_Struct
End Class
