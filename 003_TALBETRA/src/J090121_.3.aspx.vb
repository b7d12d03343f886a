' ASP.NET Web Forms page class that holds per-request fields: a nine-slot string array, a
' ClsCommon instance and a Param_Struct value.
Partial Public Class J090121画
    Inherits System.Web.UI.Page

    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}   '更新権限
    Dim cm As New ClsCommon                       '共通クラス
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct     '汎用渡し値パラメータ

End Class
