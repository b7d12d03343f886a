' Builds a PDF for three print requests, all through the shared pr1 object. Each function opens
' pr1 and calls one or more of its print methods. After each call that returns True, it saves the
' path in pr1.gPdfFile. It then merges the saved files with pr1.Pdf_Add and closes pr1 in a
' Finally block. The result is a string whose part before the comma is a status: 0 with the merged
' file's URL, 1 when nothing printed, or 9 with an exception message.
Imports TALBETRA.ClsCommon
Imports System.Drawing.Printing
Imports System.Web.UI

Partial Public Class JPRINT
    Inherits System.Web.UI.Page

#Region "帳票処理"
    '通帳印刷処理
    Private Function PrintJB()
        ' Stays empty when Pdf_Add returns False, so callers can also get an empty string besides
        ' the 0, 1 and 9 forms.
        Dim wMsg As String = ""
        Try
            Dim tPdfFile As Integer = 0
            ' Starts with one slot. ReDim Preserve pdffiles(tPdfFile) keeps size one for the first
            ' file (index 0) and grows to two for the second, so the array passed to Pdf_Add never
            ' has an unused slot.
            Dim pdffiles(0) As String

            pr1.Open()

            If pr1.JNB0印1_Print = True Then
                ReDim Preserve pdffiles(tPdfFile)
                pdffiles(tPdfFile) = pr1.gPdfFile
                tPdfFile += 1
            End If
            If pr1.JNB0印2_Print = True Then
                ReDim Preserve pdffiles(tPdfFile)
                pdffiles(tPdfFile) = pr1.gPdfFile
                tPdfFile += 1
            End If

            If tPdfFile = 0 Then
                wMsg = "1,印刷データが有りません。"
            Else
                If pr1.Pdf_Add(pdffiles) = True Then
                    wMsg = "0," & pr1.gPdfFileUrl
                End If
            End If
        Catch ex As Exception
            wMsg = "9," & ex.Message
        Finally
            ' Runs on every path, including when Open itself throws.
            pr1.Close()
        End Try
        Return wMsg
    End Function
    Private Function PrintJ1()
        Dim wMsg As String = ""
        Try
            Dim tPdfFile As Integer = 0
            Dim pdffiles(0) As String

            pr1.Open()

            If pr1.J01印1_Print = True Then
                ReDim Preserve pdffiles(tPdfFile)
                pdffiles(tPdfFile) = pr1.gPdfFile
                tPdfFile += 1
            End If
            If pr1.J01印2_Print = True Then
                ReDim Preserve pdffiles(tPdfFile)
                pdffiles(tPdfFile) = pr1.gPdfFile
                tPdfFile += 1
            End If

            If tPdfFile = 0 Then
                wMsg = "1,印刷データが有りません。"
            Else
                If pr1.Pdf_Add(pdffiles) = True Then
                    wMsg = "0," & pr1.gPdfFileUrl
                End If
            End If
        Catch ex As Exception
            wMsg = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        Return wMsg
    End Function
    Private Function PrintJJ()
        Dim wMsg As String = ""
        Try
            Dim tPdfFile As Integer = 0
            Dim pdffiles(0) As String

            pr1.Open()
            ' Psel is replaced by the session's PriSel selection, and Sel(48) to Sel(51) each
            ' switch one of the four print calls below.
            Psel = Session("PriSel")

            If Psel.Sel(48) = 1 Then
                ' The property is set just before each print call, so Sel(48) and Sel(50) run with
                ' 999 and Sel(49) and Sel(51) with 888. This lets the same print method add up to
                ' two files.
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999

                If pr1.JB61印_Print = True Then
                    ReDim Preserve pdffiles(tPdfFile)
                    pdffiles(tPdfFile) = pr1.gPdfFile
                    tPdfFile += 1
                End If

            End If

            If Psel.Sel(49) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888

                If pr1.JB61印_Print = True Then
                    ReDim Preserve pdffiles(tPdfFile)
                    pdffiles(tPdfFile) = pr1.gPdfFile
                    tPdfFile += 1
                End If

            End If


            If Psel.Sel(50) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999

                If pr1.JB62印_Print = True Then
                    ReDim Preserve pdffiles(tPdfFile)
                    pdffiles(tPdfFile) = pr1.gPdfFile
                    tPdfFile += 1
                End If

            End If

            If Psel.Sel(51) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888

                If pr1.JB62印_Print = True Then
                    ReDim Preserve pdffiles(tPdfFile)
                    pdffiles(tPdfFile) = pr1.gPdfFile
                    tPdfFile += 1
                End If

            End If

            ' Checked only after all four selections, so one unselected or failed print still lets
            ' the others be merged.
            If tPdfFile = 0 Then
                wMsg = "1,印刷データが有りません。"
            Else
                If pr1.Pdf_Add(pdffiles) = True Then
                    wMsg = "0," & pr1.gPdfFileUrl
                End If
            End If
        Catch ex As Exception
            wMsg = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        Return wMsg
    End Function


#End Region

End Class
