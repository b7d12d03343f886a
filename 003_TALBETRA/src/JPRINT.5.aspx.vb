' Runs one of two report print routines on pr1 and returns a comma-prefixed status string, and
' also registers browser scripts for opening windows and showing alerts. PrintER1 and PrintER2
' follow the same steps: they Open pr1, call a print method, keep the resulting gPdfFile in an
' array, and pass the array to Pdf_Add. They return "0,<gPdfFileUrl>" on success, "1,<no print
' data message>" when the print method returns False, and "9,<exception message>" when an
' exception occurs. pr1.Close runs in Finally on every path.
Imports TALBETRA.ClsCommon
Imports TALBETRA.PrintCommon
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class JPRINT
    Inherits System.Web.UI.Page

    Private Function PrintER1()
        Dim ret As String = ""
        Try
            Dim x As Integer = 0
            Dim aryPdfFile(0) As String

            pr1.Open()
            ' x counts the collected files, so with this single call it ends as 0 or 1.
            If pr1.HJERR印_Print Then
                ReDim Preserve aryPdfFile(x)
                aryPdfFile(x) = pr1.gPdfFile
                x = x + 1
            End If

            If x = 0 Then
                ret = "1,印刷データが有りません。"
            Else
                ' PDF
                If pr1.Pdf_Add(aryPdfFile) = True Then
                    ' If Pdf_Add returns False, ret stays the empty string and that is what the
                    ' caller receives.
                    ret = "0," + pr1.gPdfFileUrl
                End If
            End If
        Catch ex As System.Exception
            ret = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        Return ret
    End Function
    Private Function PrintER2()
        Dim ret As String = ""
        Try
            Dim x As Integer = 0
            Dim aryPdfFile(0) As String

            pr1.Open()
            ' The only difference from PrintER1 is this call to HJERR印2_Print.
            If pr1.HJERR印2_Print Then
                ReDim Preserve aryPdfFile(x)
                aryPdfFile(x) = pr1.gPdfFile
                x = x + 1
            End If

            If x = 0 Then
                ret = "1,印刷データが有りません。"
            Else
                ' PDF
                If pr1.Pdf_Add(aryPdfFile) = True Then
                    ret = "0," + pr1.gPdfFileUrl
                End If
            End If
        Catch ex As System.Exception
            ret = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        Return ret
    End Function
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim MyRandom As New Random
        ' A random key lets several windows be registered in one request without colliding on the
        ' same key; the key ranges from 00000 to 99998.
        Dim vMyKEY As Integer = MyRandom.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType, "Key" + vMyKEY.ToString("00000"), "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote characters are removed so pMsg2 cannot end the JavaScript string
        ' literal or split the alert.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        Dim Script As String = "alert('" & pMsg1 & "\n" & pMsg2 & "');window.close();"
        ' Because the key is the fixed "Error", a second call in the same request is not
        ' registered again.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Error", Script, True)
    End Sub
End Class
