' Stand-in for Microsoft.Reporting.WebForms (ReportViewer). The real renderer needs Windows and the
' .rdlc layouts, which this tree does not have. Render("PDF") writes a plain PDF with the report's
' name and the rows of each data source, so the output is the job's own data. Only the members the
' project calls are here.
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.IO
Imports System.Web.UI
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Namespace Microsoft.Reporting.WebForms

    ''' <summary>Web control that holds a LocalReport; it shows nothing on the page.</summary>
    Public Class ReportViewer
        Inherits System.Web.UI.WebControls.WebControl

        Private _report As New LocalReport

        Public ReadOnly Property LocalReport As LocalReport
            Get
                Return _report
            End Get
        End Property

        Public Sub Reset()
            _report = New LocalReport
        End Sub

        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)
    End Class

    Public Class ReportParameter
        Public Property Name As String
        Public Property Values As New List(Of String)

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As String)
            Me.Name = name
            Values.Add(value)
        End Sub
    End Class

    Public Class ReportParameterCollection
        Inherits Collection(Of ReportParameter)
    End Class

    Public Class Warning
        Public Property Message As String
    End Class

    ''' <summary>A report: the layout path, its data sources and parameters, rendered to PDF.</summary>
    Public Class LocalReport
        Public Property ReportPath As String
        Public Property DisplayName As String
        Public ReadOnly Property DataSources As New ReportDataSourceCollection
        Private ReadOnly _params As New ReportParameterCollection

        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In parameters
                _params.Add(p)
            Next
        End Sub

        Public Sub SetParameters(parameter As ReportParameter)
            _params.Add(parameter)
        End Sub

        Public Sub Refresh()
        End Sub

        Public Function Render(format As String, Optional deviceInfo As String = Nothing) As Byte()
            Return Render(format, deviceInfo, Nothing, Nothing, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>
        ''' deviceInfo is ignored in this stub, and streams and warnings always come back empty.
        ''' </summary>
        Public Function Render(format As String, deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                               ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            If Not String.Equals(format, "PDF", StringComparison.OrdinalIgnoreCase) Then
                ' This stub renders only PDF. The real LocalReport.Render also accepts other
                ' formats such as Excel, Word and Image.
                Throw New NotSupportedException("Only PDF is rendered: " & format)
            End If
            mimeType = "application/pdf"
            encoding = Nothing
            fileNameExtension = "pdf"
            streams = New String() {}
            warnings = New Warning() {}

            Dim font As Font = JapaneseFont(9)
            Using ms As New MemoryStream()
                Dim doc As New Document(PageSize.A4.Rotate(), 20, 20, 20, 20)
                PdfWriter.GetInstance(doc, ms)
                doc.Open()
                ' This stub never reads the .rdlc layout at ReportPath; only its file name is used
                ' as the title. Each data row is printed as column=value text, leaving out DBNull
                ' columns, whereas the real LocalReport lays the data out with that file.
                Dim title As String = If(DisplayName, Path.GetFileNameWithoutExtension(If(ReportPath, "").Replace("\", "/")))
                doc.Add(New Paragraph(title, JapaneseFont(14)))
                For Each p As ReportParameter In _params
                    doc.Add(New Paragraph(p.Name & ": " & String.Join(", ", p.Values), font))
                Next
                For Each ds As ReportDataSource In DataSources
                    doc.Add(New Paragraph(ds.Name, font))
                    Dim table As DataTable = AsTable(ds.Value)
                    If table Is Nothing OrElse table.Columns.Count = 0 Then Continue For
                    For Each row As DataRow In table.Rows
                        Dim line As New List(Of String)
                        For Each col As DataColumn In table.Columns
                            If Not IsDBNull(row(col)) Then line.Add(col.ColumnName & "=" & Convert.ToString(row(col)))
                        Next
                        doc.Add(New Paragraph(String.Join("  ", line), font))
                    Next
                Next
                If DataSources.Count = 0 Then doc.Add(New Paragraph(" ", font))
                doc.Close()
                Return ms.ToArray()
            End Using
        End Function

        Private Shared Function AsTable(value As Object) As DataTable
            If TypeOf value Is DataTable Then Return DirectCast(value, DataTable)
            If TypeOf value Is DataSet AndAlso DirectCast(value, DataSet).Tables.Count > 0 Then Return DirectCast(value, DataSet).Tables(0)
            If TypeOf value Is DataView Then Return DirectCast(value, DataView).ToTable()
            Return Nothing
        End Function

        Private Shared Function JapaneseFont(size As Single) As Font
            For Each f As String In {"/usr/share/fonts/opentype/ipafont-gothic/ipag.ttf", "/usr/share/fonts/truetype/fonts-japanese-gothic.ttf"}
                If File.Exists(f) Then
                    Return New Font(BaseFont.CreateFont(f, BaseFont.IDENTITY_H, BaseFont.EMBEDDED), size)
                End If
            Next
            Return New Font(Font.HELVETICA, size)
        End Function
    End Class

End Namespace
