' ASP.NET page whose fields are created anew for each page instance.
Partial Public Class JT022画61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine slots, indexed 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String                'チェックボックス チェック時の値
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

End Class
