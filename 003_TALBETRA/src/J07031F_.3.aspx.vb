' Part of a web page class, adding per-instance fields and an empty parameterless constructor.
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Security.Cryptography
Imports Common
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.UI


Partial Public Class J07031F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexed 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub
End Class
