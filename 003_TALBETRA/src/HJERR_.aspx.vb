' Page state is created fresh with each instance: nine string slots (indices 0 to 8) plus a
' ClsCommon helper and its Param_Struct.
Partial Public Class HJERR様
    Inherits System.Web.UI.Page

    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    'エラー印刷を行う印刷画面（業務ごとに違う）
    Dim gPrint As String = "JPRINT.aspx"
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
