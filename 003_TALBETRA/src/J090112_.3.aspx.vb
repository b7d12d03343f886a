' ASP.NET page class whose fields are created anew with each page instance.
Partial Public Class J090112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds nine entries, each starting as an empty string rather than Nothing.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

End Class
