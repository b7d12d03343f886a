' Web page class holding per-request fields for check flags, shared helpers and parameters.
Partial Public Class J08021画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' VB array bounds are inclusive, so this holds nine flags, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String '入力チェックフラグ
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

End Class
