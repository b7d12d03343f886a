' Declares, inside the page class, a structure pairing a number with a name, both set by its
' constructor.
Partial Public Class 実行中
    Inherits System.Web.UI.Page

    Public Structure ErrorYoshikiInfo
        Public _Hno As Integer
        Public _YoshikiName As String

        Public Sub New(ByVal Hno As Integer, ByVal YoshikiName As String)
            _Hno = Hno
            _YoshikiName = YoshikiName
        End Sub
    End Structure

End Class
