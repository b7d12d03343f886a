' Builds PDF reports from GETUA0 rows and can merge several PDFs into one file. A caller sets the
' public g-fields and calls Open to load the output folder and URL settings and connect with gdsn.
' It then calls a *_Print method, which builds a SELECT from those fields and passes it with its
' report name to PrintExec. PrintExec renders the matching .rdlc to PDF and records the file's
' path and URL in gPdfFile and gPdfFileUrl. Each PrintExec call clears those two fields, so a
' caller collecting several reports must read them after each call before passing the paths to
' Pdf_Add. Close ends the connection.
Imports ZALVANEX.Constantes
Imports ZALVANEX.ConstData

Imports System.Data
Imports System.Data.Odbc
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.IO
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports System.Drawing.Printing

Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Numeric key compared with tb1.TCD in the WHERE clause of all four queries.
    ''' </summary>
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Compared with tb1.HCD when gikbn1 is 0. It is also formatted with at least three digits
    ''' ("d3") in every generated file name: 5 becomes 005, and 1234 stays 1234.
    ''' </summary>
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Supplies the tb1.TUKI filter, and as a yyyyMMdd literal supplies the date that picks the gm2
    ''' GENGO row.
    ''' </summary>
    Public gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Used only as the yyyyMMdd date whose SDATE..EDATE range picks the gm1 GENGO row.
    ''' </summary>
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer
    ''' <summary>
    ''' Read by the WHERE clause of every query, including GAS印4_Print, where mode 1 also applies
    ''' the SEL check.
    ''' </summary>
    Public gikbn1 As Integer
    Public gikbn2 As Integer
    Public gikbn3 As Integer
    Public gskbn1 As String
    Public gskbn2 As String
    Public gskbn3 As String
    Public gopt1 As Integer
    ''' <summary>
    ''' Full path of the last PDF written by PrintExec or Pdf_Add. Each of them empties it at the
    ''' start, so an empty value after a call means no file was produced.
    ''' </summary>
    Public gPdfFile As String
    ''' <summary>
    ''' Points to the same file as gPdfFile, addressed under the PdfUrl setting instead of the
    ''' PdfPath folder.
    ''' </summary>
    Public gPdfFileUrl As String
    ''' <summary>
    ''' Joined directly to the report name and ".rdlc", so it must already end with a path
    ''' separator.
    ''' </summary>
    Public gCurrentDir As String
    ''' <summary>
    ''' Data source name passed to the connect call in Open.
    ''' </summary>
    Public gdsn As String
    Private gchkkey As String

    Private cm As New ClsCommon
    Private db As New OdbcDbIf2
    ''' <summary>
    ''' Set after the connect call in Open succeeds and cleared in Close.
    ''' </summary>
    Private ConFlg As Boolean = False
    ''' <summary>
    ''' Both are loaded from app settings in Open and are Nothing until then, so Open must run
    ''' before any method that writes a PDF.
    ''' </summary>
    Private PdfPath As String
    Private PdfUrl As String

    ''' <summary>
    ''' Loads the PdfPath and PdfUrl settings, then connects with gdsn. Any failure is rethrown with
    ''' an "Open " prefix, so the method either returns True or throws; the initial False is never
    ''' returned.
    ''' </summary>
    Function Open() As Boolean

        Open = False
        Try
            PdfPath = System.Configuration.ConfigurationManager.AppSettings("PdfPath")
            PdfUrl = System.Configuration.ConfigurationManager.AppSettings("PdfUrl")

            db.Connect(gdsn, "kokuho", "DB_PASSWORD", -1)
            ConFlg = True

            Return True
        Catch ex As Exception
            Throw New Exception("Open " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Disconnects and clears ConFlg. Like Open, it either returns True or throws, here with a
    ''' "Close " prefix.
    ''' </summary>
    Function Close() As Boolean

        Close = False
        Try
            db.Disconnect()
            ConFlg = False

            Return True

        Catch ex As Exception
            Throw New Exception("Close " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Merges the given PDF files, in array order, into one new file under PdfPath. Every page of
    ''' each source is imported, form fields are copied when present, and each source is deleted as
    ''' soon as its pages are taken. An empty array returns False, creates no file and leaves
    ''' gPdfFile unchanged. On success gPdfFile and gPdfFileUrl point to the merged file. Errors are
    ''' rethrown with a "Pdf_Add " prefix.
    ''' </summary>
    Public Function Pdf_Add(ByVal pPdf() As String) As Boolean
        Pdf_Add = False

        Dim aDocuments As Document = Nothing
        Dim aCopy As PdfCopy = Nothing

        ' Name is Pdfg, then the three-digit gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, then a 17-digit timestamp down to the
        ' millisecond. It is fixed before the loop even though the file is only created at the
        ' first source.
        Dim fname As String = "Pdfg" + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + DateTime.Now.ToString("yyyyMMddHHmmssfff") + ".pdf"

        Try
            If pPdf.Count = 0 Then
                Return False
            End If
            For i As Integer = 0 To pPdf.Count - 1
                ' The output is created at the first source, so an empty array never leaves a file
                ' behind. Clearing both outputs here keeps them empty if a later step throws.
                If i = 0 Then
                    gPdfFile = ""
                    gPdfFileUrl = ""
                    'ドキュメントの生成
                    aDocuments = New Document()
                    aCopy = New PdfCopy(aDocuments, New FileStream(PdfPath + "/" + fname, FileMode.Create))

                    'ドキュメントの書き込み開始
                    aDocuments.Open()

                    'ドキュメントのプロパティ設定
                    aDocuments.AddKeywords("Keywords")
                    aDocuments.AddAuthor("Author")
                    aDocuments.AddTitle("Title")
                    aDocuments.AddCreator("Creator")
                    aDocuments.AddSubject("Subject")
                    aDocuments.AddProducer()
                End If

                ' Each source is opened on its own and closed before the next one. Pages are
                ' numbered from 1, so a three-page file imports pages 1, 2 and 3 in that order.
                Dim pdfReader As New PdfReader(pPdf(i))
                Dim n As Integer = pdfReader.NumberOfPages
                Dim page As Integer = 1

                While page <= n
                    Dim page1 As PdfImportedPage = aCopy.GetImportedPage(pdfReader, page)
                    aCopy.AddPage(page1)
                    page += 1
                End While
                ' Only sources that have an AcroForm get their form fields copied; the others
                ' contribute pages only.
                If Not IsNothing(pdfReader.AcroForm) Then
                    aCopy.CopyAcroForm(pdfReader)
                End If
                pdfReader.Close()
                pdfReader = Nothing
                ' Deletion happens per file inside the loop. If a later source fails, the earlier
                ' sources are already gone while gPdfFile stays empty.
                File.Delete(pPdf(i))
            Next
            ' Set only after every source has been copied.
            gPdfFile = PdfPath + "/" + fname
            gPdfFileUrl = PdfUrl + "/" + fname
            Return True
        Catch ex As Exception
            Throw New Exception("Pdf_Add " + ex.Message, ex)
        Finally
            ' aCopy is closed before aDocuments, on success and on failure alike. Both are skipped
            ' for an empty array because neither was created.
            If Not IsNothing(aCopy) Then
                aCopy.Close()
            End If
            If Not IsNothing(aDocuments) Then
                aDocuments.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs pSql and binds the first result table to gCurrentDir + pFormat + ".rdlc", then renders
    ''' it to PDF and writes it under PdfPath. Returns True only when a file was written; zero rows
    ''' gives False. Errors are rethrown with the bare message "PrintExec", and the cause is kept as
    ''' the inner exception.
    ''' </summary>
    Function PrintExec(ByVal pFormat As String, ByVal pSql As String) As Boolean
        PrintExec = False
        Dim ds As DataSet = New DataSet("DataSet1")
        Dim reportDataSource As ReportDataSource = New ReportDataSource()

        ' Cleared before the query, so a False return or an exception leaves no path from an
        ' earlier call.
        gPdfFile = ""
        gPdfFileUrl = ""
        Try
            ds = db.ExecuteSql3(pSql, -1)
            ' An empty first table stops here with no report rendered, so callers get False rather
            ' than a blank PDF.
            If ds.Tables(0).Rows.Count = 0 Then
                ds.Dispose()
                Exit Function
            End If

            Dim lr As LocalReport = New LocalReport()
            ' For pFormat GA0印4, with gCurrentDir ending in a separator, this resolves to
            ' GA0印4.rdlc in that folder.
            lr.ReportPath = gCurrentDir + pFormat + ".rdlc"
            ' The name must match the dataset name declared inside the .rdlc, or rendering fails
            ' because no data source was supplied for it.
            reportDataSource.Name = "DataSet1"
            reportDataSource.Value = ds.Tables(0)
            lr.DataSources.Add(reportDataSource)
            lr.Refresh()
            Dim bytes() As Byte = lr.Render("PDF")
            ' The "Pdf" prefix differs from the "Pdfg" prefix used by Pdf_Add, so single reports
            ' and merged files can be told apart by name.
            Dim fname As String = "Pdf" + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + DateTime.Now.ToString("yyyyMMddHHmmssfff") + ".pdf"

            Using fs As New System.IO.FileStream(PdfPath + "/" + fname, IO.FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            End Using
            gPdfFile = PdfPath + "/" + fname
            gPdfFileUrl = PdfUrl + "/" + fname

            PrintExec = True
        Catch ex As Exception
            Throw New Exception("PrintExec", ex)
        Finally
            reportDataSource = Nothing
            ' ds is disposed on every path, including the early exit on zero rows.
            ds.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Selects GETUA0 rows for gﾈﾝｹﾞﾂ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ with HCD from 1 to 887. Joined to each row
    ''' are master names, the 状況F status with DIV G, the 作成者マスタ entry with SCD 1 and DIV A, and the
    ''' GENGO rows covering gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ. The rows are rendered with GA0印4.rdlc, and the method
    ''' returns True only if PrintExec wrote a file.
    ''' </summary>
    Public Function GA0印4_Print() As Boolean

        GA0印4_Print = False
        Dim sSql As String = ""
        sSql = "Select "
        ' Each column gets an alias prefixed by its table alias. Report fields bind by these
        ' names, so renaming an alias needs the same change in the .rdlc.
        sSql += " tb1.NENDO As tb1_NENDO"
        sSql += ", tb1.TUKI As tb1_TUKI"
        sSql += ", tb1.TCD As tb1_TCD"
        sSql += ", tb1.HCD As tb1_HCD"
        sSql += ", tb1.G0A008 As tb1_G0A008"
        sSql += ", tb1.G0A016 As tb1_G0A016"
        sSql += ", tb1.G0A120 As tb1_G0A120"
        sSql += ", tb1.G0A121 As tb1_G0A121"
        sSql += ", tb1.G0A122 As tb1_G0A122"
        sSql += ", tb1.G0A020 As tb1_G0A020"
        sSql += ", tb1.G0A123 As tb1_G0A123"
        sSql += ", tb1.G0A036 As tb1_G0A036"
        sSql += ", tb1.G0A126 As tb1_G0A126"
        sSql += ", tb1.G0A127 As tb1_G0A127"
        sSql += ", tb1.G0A128 As tb1_G0A128"
        sSql += ", tb1.G0A037 As tb1_G0A037"
        sSql += ", tb1.G0A038 As tb1_G0A038"
        sSql += ", tb1.G0A039 As tb1_G0A039"
        sSql += ", tb1.G0A040 As tb1_G0A040"
        sSql += ", tb1.G0A041 As tb1_G0A041"
        sSql += ", tb1.G0A042 As tb1_G0A042"
        sSql += ", tb1.G0A044 As tb1_G0A044"
        sSql += ", tb1.G0A045 As tb1_G0A045"
        sSql += ", tb1.G0A046 As tb1_G0A046"
        sSql += ", tb1.G0A047 As tb1_G0A047"
        sSql += ", tb1.G0A048 As tb1_G0A048"
        sSql += ", tb1.G0A043 As tb1_G0A043"
        sSql += ", tb1.G0A056 As tb1_G0A056"
        sSql += ", tb1.G0A057 As tb1_G0A057"
        sSql += ", tb1.G0A058 As tb1_G0A058"
        sSql += ", tb1.G0A113 As tb1_G0A113"
        sSql += ", tb1.G0A151 As tb1_G0A151"
        sSql += ", tb1.G0A152 As tb1_G0A152"
        sSql += ", tb1.G0A170 As tb1_G0A170"
        sSql += ", tb1.G0A171 As tb1_G0A171"
        sSql += ", tb1.G0A153 As tb1_G0A153"
        sSql += ", tb1.MSG201 As tb1_MSG201"
        sSql += ", tb1.MSG202 As tb1_MSG202"
        sSql += ", tb1.MSG203 As tb1_MSG203"
        sSql += ", hm1.TNM As hm1_TNM"
        sSql += ", hm1.HNM As hm1_HNM"
        sSql += ", tm1.TNM As tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, as three zero-padded digits. With
        ' oldhcd 0 and hcd 7 the result is 007; with oldhcd 12 it is 012.
        sSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql += ", jm1.印刷F as jm1_印刷F"
        sSql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql += ", sm1.NAME as sm1_NAME"
        sSql += ", gm1.GENGO as gm1_GENGO"
        sSql += ", gm1.SDATE as gm1_SDATE"
        sSql += ", gm2.GENGO as gm2_GENGO"
        sSql += ", gm2.SDATE as gm2_SDATE"
        sSql += " from GETUA0 as tb1"
        sSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical 状況F rows into one. Rows that still
        ' differ in any column each join, which repeats the tb1 row.
        sSql += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        sSql += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='A'"
        ' gm1 has no key tying it to tb1. It is the GENGO row whose SDATE..EDATE range contains
        ' gﾈﾝﾄﾞ, attached to every result row. Overlapping ranges repeat rows, and a date no range
        ' covers leaves the gm1 columns null.
        sSql += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        ' gm2 does the same for gﾈﾝｹﾞﾂ.
        sSql += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        ' The TUKI filter formats gﾈﾝｹﾞﾂ as yyyy/MM/dd with the invariant culture, not the
        ' yyyyMMdd format used above. gikbn1 = 0 selects only insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 = 1 selects every insurer whose 保険者マスタ.SEL is 1. Any other
        ' value matches nothing.
        sSql += "  where tb1.TUKI =  '" + gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + "'  and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + "  and  tb1.HCD between 001 and 887  and  (( " + gikbn1.ToString + " = 0  and  tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + ")  or  ( " + gikbn1.ToString + "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        ' When gikbn1 is 1 and several HCD values match, the report lists them by TCD and then
        ' HCD.
        sSql += " order by tb1.tcd, tb1.hcd"
        sSql += ";"

        Try
            If PrintExec("GA0印4", sSql) Then
                GA0印4_Print = True
            End If

        Catch ex As Exception
            ' The report name is joined to the inner message with no separator, so a failure
            ' inside PrintExec reads GA0印4PrintExec.
            Throw New Exception("GA0印4" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same joins and filter as GA0印4_Print, with G0A172, G0A174, G0A176, G0A178, G0A179 and G0A180
    ''' added to the columns, rendered with GA0印5.rdlc.
    ''' </summary>
    Public Function GA0印5_Print() As Boolean

        GA0印5_Print = False
        Dim sSql As String = ""
        sSql = "Select "
        sSql += " tb1.NENDO As tb1_NENDO"
        sSql += ", tb1.TUKI As tb1_TUKI"
        sSql += ", tb1.TCD As tb1_TCD"
        sSql += ", tb1.HCD As tb1_HCD"
        sSql += ", tb1.G0A008 As tb1_G0A008"
        sSql += ", tb1.G0A016 As tb1_G0A016"
        sSql += ", tb1.G0A120 As tb1_G0A120"
        sSql += ", tb1.G0A121 As tb1_G0A121"
        sSql += ", tb1.G0A122 As tb1_G0A122"
        sSql += ", tb1.G0A020 As tb1_G0A020"
        sSql += ", tb1.G0A123 As tb1_G0A123"
        sSql += ", tb1.G0A036 As tb1_G0A036"
        sSql += ", tb1.G0A126 As tb1_G0A126"
        sSql += ", tb1.G0A127 As tb1_G0A127"
        sSql += ", tb1.G0A128 As tb1_G0A128"
        sSql += ", tb1.G0A037 As tb1_G0A037"
        sSql += ", tb1.G0A038 As tb1_G0A038"
        sSql += ", tb1.G0A039 As tb1_G0A039"
        sSql += ", tb1.G0A040 As tb1_G0A040"
        sSql += ", tb1.G0A041 As tb1_G0A041"
        sSql += ", tb1.G0A042 As tb1_G0A042"
        sSql += ", tb1.G0A044 As tb1_G0A044"
        sSql += ", tb1.G0A045 As tb1_G0A045"
        sSql += ", tb1.G0A046 As tb1_G0A046"
        sSql += ", tb1.G0A047 As tb1_G0A047"
        sSql += ", tb1.G0A048 As tb1_G0A048"
        sSql += ", tb1.G0A043 As tb1_G0A043"
        sSql += ", tb1.G0A056 As tb1_G0A056"
        sSql += ", tb1.G0A057 As tb1_G0A057"
        sSql += ", tb1.G0A058 As tb1_G0A058"
        sSql += ", tb1.G0A113 As tb1_G0A113"
        sSql += ", tb1.G0A151 As tb1_G0A151"
        sSql += ", tb1.G0A152 As tb1_G0A152"
        sSql += ", tb1.G0A170 As tb1_G0A170"
        sSql += ", tb1.G0A171 As tb1_G0A171"
        sSql += ", tb1.G0A153 As tb1_G0A153"
        sSql += ", tb1.G0A172 As tb1_G0A172"
        sSql += ", tb1.G0A174 As tb1_G0A174"
        sSql += ", tb1.G0A176 As tb1_G0A176"
        sSql += ", tb1.G0A178 As tb1_G0A178"
        sSql += ", tb1.G0A179 As tb1_G0A179"
        sSql += ", tb1.G0A180 As tb1_G0A180"
        sSql += ", tb1.MSG201 As tb1_MSG201"
        sSql += ", tb1.MSG202 As tb1_MSG202"
        sSql += ", tb1.MSG203 As tb1_MSG203"
        sSql += ", hm1.TNM As hm1_TNM"
        sSql += ", hm1.HNM As hm1_HNM"
        sSql += ", tm1.TNM As tm1_TNM"
        sSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql += ", jm1.印刷F as jm1_印刷F"
        sSql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql += ", sm1.NAME as sm1_NAME"
        sSql += ", gm1.GENGO as gm1_GENGO"
        sSql += ", gm1.SDATE as gm1_SDATE"
        sSql += ", gm2.GENGO as gm2_GENGO"
        sSql += ", gm2.SDATE as gm2_SDATE"
        sSql += " from GETUA0 as tb1"
        sSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        sSql += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='A'"
        sSql += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        sSql += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        ' With gikbn1 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 900, the 1 to 887 HCD range excludes every row, so the
        ' method returns False.
        sSql += "  where tb1.TUKI =  '" + gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + "'  and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + "  and  tb1.HCD between 001 and 887  and  (( " + gikbn1.ToString + " = 0  and  tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + ")  or  ( " + gikbn1.ToString + "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        sSql += " order by tb1.tcd, tb1.hcd"
        sSql += ";"

        Try
            If PrintExec("GA0印5", sSql) Then
                GA0印5_Print = True
            End If

        Catch ex As Exception
            Throw New Exception("GA0印5" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same joins and filter as GA0印4_Print but with a different column set. G0A020, G0A123,
    ''' G0A036, G0A126, G0A127, G0A128, G0A152 and G0A170 are left out. The six columns that
    ''' GA0印5_Print adds are included, plus G0A184. Rendered with GA0印6.rdlc.
    ''' </summary>
    Public Function GA0印6_Print() As Boolean

        GA0印6_Print = False
        Dim sSql As String = ""
        sSql = "select "
        sSql += " tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TUKI as tb1_TUKI"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        sSql += ",tb1.G0A008 as tb1_G0A008"
        sSql += ",tb1.G0A016 as tb1_G0A016"
        sSql += ",tb1.G0A120 as tb1_G0A120"
        sSql += ",tb1.G0A121 as tb1_G0A121"
        sSql += ",tb1.G0A122 as tb1_G0A122"
        sSql += ",tb1.G0A037 as tb1_G0A037"
        sSql += ",tb1.G0A038 as tb1_G0A038"
        sSql += ",tb1.G0A039 as tb1_G0A039"
        sSql += ",tb1.G0A040 as tb1_G0A040"
        sSql += ",tb1.G0A041 as tb1_G0A041"
        sSql += ",tb1.G0A042 as tb1_G0A042"
        sSql += ",tb1.G0A044 as tb1_G0A044"
        sSql += ",tb1.G0A045 as tb1_G0A045"
        sSql += ",tb1.G0A046 as tb1_G0A046"
        sSql += ",tb1.G0A047 as tb1_G0A047"
        sSql += ",tb1.G0A048 as tb1_G0A048"
        sSql += ",tb1.G0A043 as tb1_G0A043"
        sSql += ",tb1.G0A056 as tb1_G0A056"
        sSql += ",tb1.G0A057 as tb1_G0A057"
        sSql += ",tb1.G0A058 as tb1_G0A058"
        sSql += ",tb1.G0A113 as tb1_G0A113"
        sSql += ",tb1.G0A151 as tb1_G0A151"
        sSql += ",tb1.G0A171 as tb1_G0A171"
        sSql += ",tb1.G0A153 as tb1_G0A153"
        sSql += ",tb1.G0A179 as tb1_G0A179"
        sSql += ",tb1.G0A180 as tb1_G0A180"
        sSql += ",tb1.G0A178 as tb1_G0A178"
        sSql += ",tb1.G0A174 as tb1_G0A174"
        sSql += ",tb1.G0A172 as tb1_G0A172"
        sSql += ",tb1.G0A176 as tb1_G0A176"
        sSql += ",tb1.G0A184 as tb1_G0A184"
        sSql += ",tb1.MSG201 as tb1_MSG201"
        sSql += ",tb1.MSG202 as tb1_MSG202"
        sSql += ",tb1.MSG203 as tb1_MSG203"
        sSql += ", hm1.TNM as hm1_TNM"
        sSql += ", hm1.HNM as hm1_HNM"
        sSql += ", tm1.TNM as tm1_TNM"
        sSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql += ", jm1.印刷F as jm1_印刷F"
        sSql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql += ", sm1.NAME as sm1_NAME"
        sSql += ", gm1.GENGO as gm1_GENGO"
        sSql += ", gm1.SDATE as gm1_SDATE"
        sSql += ", gm2.GENGO as gm2_GENGO"
        sSql += ", gm2.SDATE as gm2_SDATE"
        sSql += " from GETUA0 as tb1"
        sSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        sSql += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='A'"
        sSql += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        sSql += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        sSql += "  where tb1.TUKI =  '" + gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + "'  and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + "  and  tb1.HCD between 001 and 887  and  (( " + gikbn1.ToString + " = 0  and  tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + ")  or  ( " + gikbn1.ToString + "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        sSql += " order by tb1.tcd, tb1.hcd"
        sSql += ";"

        Try
            If PrintExec("GA0印6", sSql) Then
                GA0印6_Print = True
            End If

        Catch ex As Exception
            Throw New Exception("GA0印6" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Takes the GETUA0 rows the GA0 reports leave out: HCD 0 or HCD above 887. Status comes from
    ''' 状況県F rather than 状況F. There is no 作成者マスタ join, so sm1_NAME is absent. G0A150 is added to the
    ''' GA0印4 columns, and the result is rendered with GAS印4.rdlc.
    ''' </summary>
    Public Function GAS印4_Print() As Boolean

        GAS印4_Print = False
        Dim sSql As String = ""
        sSql = "select "
        sSql += " tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TUKI as tb1_TUKI"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        sSql += ",tb1.G0A037 as tb1_G0A037"
        sSql += ",tb1.G0A038 as tb1_G0A038"
        sSql += ",tb1.G0A039 as tb1_G0A039"
        sSql += ",tb1.G0A040 as tb1_G0A040"
        sSql += ",tb1.G0A041 as tb1_G0A041"
        sSql += ",tb1.G0A042 as tb1_G0A042"
        sSql += ",tb1.G0A044 as tb1_G0A044"
        sSql += ",tb1.G0A045 as tb1_G0A045"
        sSql += ",tb1.G0A046 as tb1_G0A046"
        sSql += ",tb1.G0A047 as tb1_G0A047"
        sSql += ",tb1.G0A048 as tb1_G0A048"
        sSql += ",tb1.G0A043 as tb1_G0A043"
        sSql += ",tb1.G0A056 as tb1_G0A056"
        sSql += ",tb1.G0A057 as tb1_G0A057"
        sSql += ",tb1.G0A058 as tb1_G0A058"
        sSql += ",tb1.G0A113 as tb1_G0A113"
        sSql += ",tb1.G0A008 as tb1_G0A008"
        sSql += ",tb1.G0A016 as tb1_G0A016"
        sSql += ",tb1.G0A120 as tb1_G0A120"
        sSql += ",tb1.G0A121 as tb1_G0A121"
        sSql += ",tb1.G0A122 as tb1_G0A122"
        sSql += ",tb1.G0A020 as tb1_G0A020"
        sSql += ",tb1.G0A123 as tb1_G0A123"
        sSql += ",tb1.G0A036 as tb1_G0A036"
        sSql += ",tb1.G0A126 as tb1_G0A126"
        sSql += ",tb1.G0A127 as tb1_G0A127"
        sSql += ",tb1.G0A128 as tb1_G0A128"
        sSql += ",tb1.G0A150 as tb1_G0A150"
        sSql += ",tb1.G0A151 as tb1_G0A151"
        sSql += ",tb1.G0A152 as tb1_G0A152"
        sSql += ",tb1.G0A170 as tb1_G0A170"
        sSql += ",tb1.G0A171 as tb1_G0A171"
        sSql += ",tb1.G0A153 as tb1_G0A153"
        sSql += ",tb1.MSG201 as tb1_MSG201"
        sSql += ",tb1.MSG202 as tb1_MSG202"
        sSql += ",tb1.MSG203 as tb1_MSG203"
        sSql += ", hm1.TNM as hm1_TNM"
        sSql += ", hm1.HNM as hm1_HNM"
        sSql += ", tm1.TNM as tm1_TNM"
        sSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql += ", jm1.印刷F as jm1_印刷F"
        sSql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql += ", gm1.GENGO as gm1_GENGO"
        sSql += ", gm1.SDATE as gm1_SDATE"
        sSql += ", gm2.GENGO as gm2_GENGO"
        sSql += ", gm2.SDATE as gm2_SDATE"
        sSql += " from GETUA0 as tb1"
        sSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Joins on jm1.HCD = 000 rather than tb1.HCD. A row with HCD 900 therefore shows the
        ' status stored under HCD 0 for its TUKI and TCD.
        sSql += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        sSql += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        sSql += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        ' With gikbn1 0, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be 0 or above 887 to match. A value of 5 returns no
        ' rows here, although it would match in the GA0 reports.
        sSql += "  where tb1.TUKI =  '" + gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + "'  and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + "  and  (tb1.HCD = 000 or tb1.HCD>887)  and  (( " + gikbn1.ToString + " = 0  and  tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + ")  or  ( " + gikbn1.ToString + "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        sSql += " order by tb1.tcd, tb1.hcd"
        sSql += ";"

        Try
            If PrintExec("GAS印4", sSql) Then
                GAS印4_Print = True
            End If

        Catch ex As Exception
            ' As in the GA0 methods, a failure inside PrintExec reads GAS印4PrintExec.
            Throw New Exception("GAS印4" & ex.Message, ex)
        End Try

    End Function
End Class
