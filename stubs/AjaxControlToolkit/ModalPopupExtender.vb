' Stand-in for AjaxControlToolkit's ModalPopupExtender. It shows the panel named by PopupControlID
' on the response of a request that called Show(), and hides it otherwise. Only the members the
' project's code and markup use are here.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace AjaxControlToolkit

    Public Class ModalPopupExtender
        Inherits Control

        Private _shown As Boolean

        Public Property TargetControlID As String
        Public Property PopupControlID As String
        Public Property OkControlID As String
        Public Property CancelControlID As String
        Public Property BackgroundCssClass As String
        Public Property BehaviorID As String
        Public Property DropShadow As Boolean

        Public Sub Show()
            _shown = True
        End Sub

        Public Sub Hide()
            _shown = False
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Dim popup As WebControl = TryCast(NamingContainer.FindControl(If(PopupControlID, "")), WebControl)
            If popup IsNot Nothing Then
                popup.Style("display") = If(_shown, "block", "none")
                popup.Style("position") = "fixed"
                popup.Style("top") = "30%"
                popup.Style("left") = "30%"
                popup.Style("z-index") = "100"
                popup.Style("background-color") = "white"
                popup.Style("border") = "1px solid gray"
            End If
        End Sub

        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub
    End Class

End Namespace
