' Web page class declaring private fields: a string array, a ClsCommon instance and a
' ClsCommon.Param_Struct instance.
Partial Class JB521画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexes 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

End Class
