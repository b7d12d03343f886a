' Builds PDF reports for a web page and returns where each file was written. Each *_Print method
' assembles one SQL query from the public g* fields and passes it, with a report layout name, to
' PrintExec. PrintExec runs the query over the ODBC connection, binds the first result table to a
' local RDLC report, renders it to PDF and writes the file under PdfPath. Callers set gdsn, call
' Open, call print methods, then call Close; results come back through gPdfFile (disk path) and
' gPdfFileUrl (web path). Pdf_Add merges PDFs that have already been written into one new file and
' deletes the inputs.
Imports Microsoft.VisualBasic
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web
Imports System.Configuration

Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.WebControls
Imports System.Web.UI

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer ' 都道府県番号
    ''' <summary>
    ''' Formatted with "d3" in every generated file name: 7 gives "007", while 1234 stays "1234"
    ''' because d3 only pads. The values 0, 888 and 999 select different query branches below.
    ''' </summary>
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer   ' 保険者番号
    ''' <summary>
    ''' Its yyyyMMdd text picks the gm2 era row, and it is the base from which sQuki is counted back
    ''' in months.
    ''' </summary>
    Public gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Picks the gm1 era row, is matched against NENDO in the JISY queries, and is shifted from -2
    ''' to +1 years for the Wareki labels.
    ''' </summary>
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer
    ''' <summary>
    ''' Emitted as a constant column tb1_GNKBN in the HJERR reports; in the JISY queries, 0 selects
    ''' the single insurer and 1 selects every insurer flagged SEL = 1.
    ''' </summary>
    Public gikbn1 As Integer
    ''' <summary>
    ''' When non-zero, HJERR印2 also filters on tb1.KBN.
    ''' </summary>
    Public gikbn2 As Integer
    Public gikbn3 As Integer
    ''' <summary>
    ''' Used by HJERR印2 as the 状況F DIV value, with quotes doubled before it is embedded.
    ''' </summary>
    Public gskbn1 As String
    Public gskbn2 As String
    ''' <summary>
    ''' An empty value skips the 正誤 filter; VB string comparison also treats Nothing as "", so
    ''' Nothing skips it too.
    ''' </summary>
    Public gskbn3 As String

    ''' <summary>
    ''' Both are cleared at the start of PrintExec and Pdf_Add and set only after a file has been
    ''' written, so they stay empty when a query returns no rows.
    ''' </summary>
    Public gPdfFile As String
    Public gPdfFileUrl As String
    ''' <summary>
    ''' Concatenated directly with the layout name, so it must end with its own path separator.
    ''' </summary>
    Public gCurrentDir As String
    ''' <summary>
    ''' Must be set before Open, which uses it for the connection and hands it to cm.
    ''' </summary>
    Public gdsn As String

    Private gchkkey As String

    Private cm As ClsCommon2 = New ClsCommon2()
    Private db As OdbcDbIf2 = New OdbcDbIf2()
    ''' <summary>
    ''' True between a successful Open and Close.
    ''' </summary>
    Private ConFlg As Boolean = False

    ''' <summary>
    ''' Loaded from appSettings in Open; file names are joined to these with "/".
    ''' </summary>
    Private PdfPath As String
    Private PdfUrl As String

#Region "Open"
    ''' <summary>
    ''' Returns True or throws: any failure is rethrown with an "Open " prefix, so a False result
    ''' never reaches the caller.
    ''' </summary>
    Public Function Open() As Boolean
        Open = False
        Try
            ' The settings are read before connecting, so the paths stay loaded even when the
            ' connect call throws.
            PdfPath = System.Configuration.ConfigurationManager.AppSettings("PdfPath")
            PdfUrl = System.Configuration.ConfigurationManager.AppSettings("PdfUrl")
            db.Connect(gdsn, "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Gives the ClsCommon2 helper the same data source name as this connection.
            cm.gDsn = gdsn
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Close"
    ''' <summary>
    ''' Like Open, returns True or throws a wrapped exception.
    ''' </summary>
    Public Function Close() As Boolean
        Close = False
        Try
            db.Disconnect()
            ConFlg = False
            Close = True
        Catch ex As Exception
            Throw New Exception("Close " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Pdf_Add"
    ''' <summary>
    ''' Merges the files in array order into one new PDF, appending each input's pages from first to
    ''' last. Each input is deleted right after it is copied, so when a later input fails, the
    ''' earlier ones are already gone. With an empty array nothing is opened or written, yet both
    ''' output fields are still set and True is returned.
    ''' </summary>
    Public Function Pdf_Add(ByVal pPdf() As String) As Boolean
        Pdf_Add = False

        Dim doc As iTextSharp.text.Document = Nothing
        Dim writer As iTextSharp.text.pdf.PdfCopy = Nothing
        ' The "Pdfg" prefix keeps merged names apart from PrintExec's "Pdf" files; the rest is the
        ' d3 insurer number plus a 17-digit timestamp down to milliseconds.
        Dim GenFileName As String = "Pdfg" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & System.DateTime.Now().ToString("yyyyMMddHHmmssfff") & ".pdf"

        Try
            For i As Integer = 0 To pPdf.Count - 1 Step 1
                ' The document and writer are created only on the first pass, so every input lands
                ' in the same output file.
                If i = 0 Then
                    gPdfFile = ""
                    gPdfFileUrl = ""

                    doc = New iTextSharp.text.Document
                    ' FileMode.Create replaces any existing file of the same name.
                    writer = New iTextSharp.text.pdf.PdfCopy(doc, New System.IO.FileStream(PdfPath & "/" & GenFileName, System.IO.FileMode.Create))

                    doc.Open()

                    doc.AddKeywords("Keywords")
                    doc.AddAuthor("Author")
                    doc.AddTitle("Title")
                    doc.AddCreator("Creator")
                    doc.AddSubject("Subject")

                    ' With no argument, the producer is set to the library's own value.
                    doc.AddProducer()
                End If

                Dim reader As iTextSharp.text.pdf.PdfReader
                reader = New iTextSharp.text.pdf.PdfReader(pPdf(i))

                Dim p As Integer = reader.NumberOfPages

                ' iText page numbers start at 1, so the loop runs from 1 to NumberOfPages
                ' inclusive.
                For n As Integer = 1 To p Step 1
                    Dim page As iTextSharp.text.pdf.PdfImportedPage = writer.GetImportedPage(reader, n)
                    writer.AddPage(page)
                Next

                ' Form fields are copied only from inputs that have an AcroForm.
                If Not IsNothing(reader.AcroForm) Then
                    writer.CopyAcroForm(reader)
                End If

                ' The reader is closed before the delete so that its handle on the file is
                ' released.
                reader.Close()
                reader = Nothing

                ' 出力後ファイル消去
                System.IO.File.Delete(pPdf(i))
            Next

            ' Set only after every input has been copied.
            gPdfFile = PdfPath & "/" & GenFileName
            gPdfFileUrl = PdfUrl & "/" & GenFileName

            Pdf_Add = True
        Catch ex As Exception
            Throw New Exception("Pdf_Add " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the output stream is closed even when an input
            ' fails partway through.
            If Not IsNothing(writer) Then
                writer.Close()
            End If
            If Not IsNothing(doc) Then
                doc.Close()
            End If
        End Try
    End Function
#End Region

#Region "PrintExec"
    ''' <summary>
    ''' pFormat is the .rdlc base name and pSql a complete query. When the query returns no rows it
    ''' returns False and leaves gPdfFile empty, so callers must check the result. Only Tables(0) is
    ''' used, bound under the name "DataSet1", which the layout's dataset must match.
    ''' </summary>
    Public Function PrintExec(ByVal pFormat As String, ByVal pSql As String) As Boolean
        PrintExec = False

        ' This DataSet is replaced at once by the ExecuteSql3 result; only that result is
        ' disposed.
        Dim ds As DataSet = New DataSet("DataSet1")
        Dim dr As Microsoft.Reporting.WebForms.ReportDataSource

        gPdfFile = ""
        gPdfFileUrl = ""

        dr = New Microsoft.Reporting.WebForms.ReportDataSource

        Try
            ' DB参照処理
            ds = db.ExecuteSql3(pSql, -1)
            If ds.Tables(0).Rows.Count = 0 Then
                ds.Dispose()
                ' The Finally block still runs on this exit.
                Exit Function
            End If

            ' 　TS作成
            With (New Microsoft.Reporting.WebForms.LocalReport)
                ' 　データテーブル定義
                .ReportPath = gCurrentDir & pFormat & ".rdlc"
                dr.Name = "DataSet1"
                dr.Value = ds.Tables(0)
                .DataSources.Add(dr)
                .Refresh()
                ' Pdf生成
                Dim mineType As String
                Dim encoding As String
                Dim fExtentsion As String
                Dim data As Byte()

                ' Render returns the whole PDF as one in-memory byte array, which is then written
                ' out in a single call.
                data = .Render("PDF")

                ' Names are unique only to the millisecond per insurer number, and FileMode.Create
                ' overwrites a file with the same name.
                Dim GenFileName As String = "Pdf" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & System.DateTime.Now().ToString("yyyyMMddHHmmssfff") & ".pdf"

                Using oWrite As System.IO.FileStream = New System.IO.FileStream(PdfPath & "/" & GenFileName, System.IO.FileMode.Create)
                    oWrite.Write(data, 0, data.Length)
                End Using

                gPdfFile = PdfPath & "/" & GenFileName
                gPdfFileUrl = PdfUrl & "/" & GenFileName

            End With

            PrintExec = True
        Catch ex As Exception
            ' Unlike the other wrappers, no inner message text is added, so the cause is reachable
            ' only through InnerException.
            Throw New Exception("PrintExec", ex)
        Finally
            dr = Nothing
            ds.Dispose()
        End Try
    End Function
#End Region

#Region "HJERR印_Print"
    ''' <summary>
    ''' Lists every HJERR row with an error code, across all prefectures and insurers; only the era
    ''' rows depend on the g* dates. The rows are then passed to the HJERR印 layout.
    ''' </summary>
    Public Function HJERR印_Print() As Boolean
        HJERR印_Print = False
        Dim Sql As String = ""

        Sql = "select "
        Sql += " tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TUKI as tb1_TUKI"
        Sql += ",tb1.ERRCD as tb1_ERRCD"
        Sql += ",tb1.様式 as tb1_様式"
        Sql += ",tb1.ﾁｪｯｸ内容 as tb1_ﾁｪｯｸ内容"
        Sql += ",tb1.左辺 as tb1_左辺"
        Sql += ",tb1.右辺 as tb1_右辺"
        Sql += ",tb1.正誤 as tb1_正誤"
        Sql += "," & gikbn1.ToString & " as tb1_GNKBN"
        Sql += ", hm1.TNM as hm1_TNM"
        Sql += ", hm1.HNM as hm1_HNM"
        Sql += ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, zero-padded to three digits with
        ' FM000: hcd 5 with oldhcd 0 gives "005", and oldhcd 12 gives "012".
        Sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql += ", gm1.GENGO as gm1_GENGO"
        Sql += ", gm1.SDATE as gm1_SDATE"
        Sql += ", gm2.GENGO as gm2_GENGO"
        Sql += ", gm2.SDATE as gm2_SDATE"
        '　基本情報
        Sql += " from HJERR as tb1"
        Sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The join is not tied to tb1, so every row gets the GENGO row whose SDATE to EDATE range
        ' contains the date. The comparison is on yyyyMMdd text, whose order matches date order.
        ' If two ranges both contain the date, the rows are duplicated.
        Sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' NULL error codes are dropped along with empty ones, because NULL <> '' is never true.
        Sql += " where errcd <> '' order by tb1.tcd , tb1.hcd , tb1.kbn , tb1.errcd , tb1.tuki"
        Sql += ";"

        Try
            '　ＰＤＦ作成処理 
            If PrintExec("HJERR印", Sql) Then
                HJERR印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("HJERR印" & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "HJERR印2_Print"
    ''' <summary>
    ''' Same columns as HJERR印_Print, but limited to one prefecture and insurer, with optional KBN
    ''' and 正誤 filters, and passed to the HJERR印2 layout.
    ''' </summary>
    Public Function HJERR印2_Print() As Boolean
        HJERR印2_Print = False
        Dim Sql As String = ""

        Sql = "select "
        Sql += " tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TUKI as tb1_TUKI"
        Sql += ",tb1.ERRCD as tb1_ERRCD"
        Sql += ",tb1.様式 as tb1_様式"
        Sql += ",tb1.ﾁｪｯｸ内容 as tb1_ﾁｪｯｸ内容"
        Sql += ",tb1.左辺 as tb1_左辺"
        Sql += ",tb1.右辺 as tb1_右辺"
        Sql += ",tb1.正誤 as tb1_正誤"
        Sql += "," & gikbn1.ToString & " as tb1_GNKBN"
        Sql += ", hm1.TNM as hm1_TNM"
        Sql += ", hm1.HNM as hm1_HNM"
        Sql += ", tm1.TNM as tm1_TNM"
        Sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql += ", gm1.GENGO as gm1_GENGO"
        Sql += ", gm1.SDATE as gm1_SDATE"
        Sql += ", gm2.GENGO as gm2_GENGO"
        Sql += ", gm2.SDATE as gm2_SDATE"
        '　基本情報
        Sql += " from HJERR as tb1"
        Sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        Sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' For insurer 0, 888 or 999 only TCD and HCD are matched. Any other insurer also needs a
        ' 状況F row with ﾁｪｯｸF = 1 for the same NENDO, TCD, HCD and DIV = gskbn1. When no such row
        ' exists, the subquery yields NULL and the row is excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            ' 府県単位
            Sql += "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  And  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        Else
            ' LIMIT 1 takes just one 状況F row when several match.
            Sql += "  where (Select ﾁｪｯｸF from 状況F where  NENDO = tb1.NENDO  And  TCD = tb1.TCD  And  HCD = tb1.HCD  And  DIV =  " & "'" & Replace(gskbn1, "'", "''") & "' LIMIT 1) = 1" &
                   " And  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  And  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        End If
        '  入力区分２
        If gikbn2 <> 0 Then
            Sql += "  And  tb1.KBN =  " & gikbn2.ToString
        End If
        '  入力区分３
        If gskbn3 <> "" Then
            ' Single quotes are doubled so that the value stays one string literal.
            Sql += "  And  tb1.正誤 =  " & "'" & Replace(gskbn3, "'", "''") & "'"
        End If
        Sql += "  order by tb1.tcd,tb1.hcd,tb1.kbn,tb1.errcd,tb1.tuki"
        Sql += ";"

        Try
            '　ＰＤＦ作成処理 
            If PrintExec("HJERR印2", Sql) Then
                HJERR印2_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("HJERR印2" & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "J01印1_Print"
    ''' <summary>
    ''' Reads JISY01 rows for fiscal year gﾈﾝﾄﾞ in one prefecture, limited to insurers 001 to 299.
    ''' It adds era year labels, 状況F status for DIV 'J', three era rows and a start-month value
    ''' stuki. The rows go to the J01印1 layout.
    ''' </summary>
    Public Function J01印1_Print() As Boolean
        J01印1_Print = False
        Dim Sql As String = ""

        Sql = "select "
        Sql += " tb1.J0061 as tb1_J0061"
        Sql += ",tb1.J0062 as tb1_J0062"
        Sql += ",tb1.J0063 as tb1_J0063"
        Sql += ",tb1.J0064 as tb1_J0064"
        Sql += ",tb1.J0065 as tb1_J0065"
        Sql += ",tb1.J0066 as tb1_J0066"
        Sql += ",tb1.J0071 as tb1_J0071"
        Sql += ",tb1.J0072 as tb1_J0072"
        Sql += ",tb1.J0073 as tb1_J0073"
        Sql += ",tb1.J0074 as tb1_J0074"
        Sql += ",tb1.J0081 as tb1_J0081"
        Sql += ",tb1.J0082 as tb1_J0082"
        Sql += ",tb1.J0083 as tb1_J0083"
        Sql += ",tb1.J0084 as tb1_J0084"
        Sql += ",tb1.J0091 as tb1_J0091"
        Sql += ",tb1.J0092 as tb1_J0092"
        Sql += ",tb1.J0093 as tb1_J0093"
        Sql += ",tb1.J0094 as tb1_J0094"
        Sql += ",tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.J0121 as tb1_J0121"
        Sql += ",tb1.J0122 as tb1_J0122"
        Sql += ",tb1.J0123 as tb1_J0123"
        Sql += ",tb1.J0124 as tb1_J0124"
        Sql += ",tb1.J0141 as tb1_J0141"
        Sql += ",tb1.J0142 as tb1_J0142"
        Sql += ",tb1.J0143 as tb1_J0143"
        Sql += ",tb1.J0144 as tb1_J0144"
        Sql += ",tb1.J0171 as tb1_J0171"
        Sql += ",tb1.J0172 as tb1_J0172"
        Sql += ",tb1.J0173 as tb1_J0173"
        Sql += ",tb1.J0174 as tb1_J0174"
        ' A scalar subquery, so it raises an error if more than one master row matches the TCD and
        ' HCD.
        Sql += ",(select DIV from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as DIV"
        '　年月
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        '　基本情報
        Sql += ", hm1.TNM as hm1_TNM"
        Sql += ", hm1.HNM as hm1_HNM"
        Sql += ", tm1.TNM as tm1_TNM"
        Sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '　状況F
        Sql += ", jm1.印刷F as jm1_印刷F"
        Sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        '　元号テーブル1
        Sql += ", gm1.GENGO as gm1_GENGO"
        Sql += ", gm1.SDATE as gm1_SDATE"
        '　元号テーブル2
        Sql += ", gm2.GENGO as gm2_GENGO"
        Sql += ", gm2.SDATE as gm2_SDATE"
        '　元号テーブル3
        Sql += ", gm3.GENGO as gm3_GENGO"
        Sql += ", gm3.SDATE as gm3_SDATE"
        ' Insurer 0, 999, or 1 to 299 goes back three months from gﾈﾝｹﾞﾂ; any other value, such as
        ' 888, goes back two. A June gﾈﾝｹﾞﾂ gives March or April. DateAdd clamps to the end of the
        ' month, so the 31st minus three months can land on the 28th or 29th.
        Dim sQuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, Microsoft.VisualBasic.DateAndTime.DateAdd("m", -3, gﾈﾝｹﾞﾂ), Microsoft.VisualBasic.DateAndTime.DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Uses the default Date-to-string conversion, so the stuki text follows the current
        ' culture, unlike the gm3 join, which uses yyyyMMdd.
        Sql += ",'" & sQuki & "' as stuki"

        Sql += " from JISY01 as tb1"
        Sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column works like DISTINCT. 状況F rows that differ in 印刷F or in
        ' check date or time still yield one tb1 row each.
        Sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        Sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql += " left join GENGO as gm3 on gm3.SDATE <= '" & sQuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sQuki.ToString("yyyyMMdd") & "'"

        ' When gikbn1 = 0, only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ's row is kept; when gikbn1 = 1, every SEL = 1 insurer
        ' is kept. Any other value matches nothing. HCD must also be between 1 and 299, so insurer
        ' 888 or 999 with gikbn1 = 0 returns no rows and PrintExec returns False.
        Sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                           "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
               "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" &
                " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1))" &
           "  and  tb1.HCD between 001 and 299"
        Sql += " order by tb1.hcd"

        Sql += ";"

        Try
            '　ＰＤＦ作成処理 
            If PrintExec("J01印1", Sql) Then
                J01印1_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("J01印1" & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "J05H印_Print"
    ''' <summary>
    ''' Same structure as J01印1_Print, but reads JISY06 with a wider column set and sends the rows
    ''' to the J05H印 layout.
    ''' </summary>
    Public Function J05H印_Print() As Boolean
        J05H印_Print = False
        Dim Sql As String = ""

        Sql = "select "
        Sql += " tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.J0011 as tb1_J0011"
        Sql += ",tb1.J0012 as tb1_J0012"
        Sql += ",tb1.J0013 as tb1_J0013"
        Sql += ",tb1.J0016 as tb1_J0016"
        Sql += ",tb1.J0021 as tb1_J0021"
        Sql += ",tb1.J0022 as tb1_J0022"
        Sql += ",tb1.J0023 as tb1_J0023"
        Sql += ",tb1.J0026 as tb1_J0026"
        Sql += ",tb1.J0032 as tb1_J0032"
        Sql += ",tb1.J0042 as tb1_J0042"
        Sql += ",tb1.J0051 as tb1_J0051"
        Sql += ",tb1.J0052 as tb1_J0052"
        Sql += ",tb1.J0053 as tb1_J0053"
        Sql += ",tb1.J0056 as tb1_J0056"
        Sql += ",tb1.J0061 as tb1_J0061"
        Sql += ",tb1.J0062 as tb1_J0062"
        Sql += ",tb1.J0063 as tb1_J0063"
        Sql += ",tb1.J0066 as tb1_J0066"
        Sql += ",tb1.J0071 as tb1_J0071"
        Sql += ",tb1.J0072 as tb1_J0072"
        Sql += ",tb1.J0073 as tb1_J0073"
        Sql += ",tb1.J0076 as tb1_J0076"
        Sql += ",tb1.J0081 as tb1_J0081"
        Sql += ",tb1.J0082 as tb1_J0082"
        Sql += ",tb1.J0083 as tb1_J0083"
        Sql += ",tb1.J0086 as tb1_J0086"
        Sql += ",tb1.J0091 as tb1_J0091"
        Sql += ",tb1.J0092 as tb1_J0092"
        Sql += ",tb1.J0093 as tb1_J0093"
        Sql += ",tb1.J0096 as tb1_J0096"
        Sql += ",tb1.J0101 as tb1_J0101"
        Sql += ",tb1.J0102 as tb1_J0102"
        Sql += ",tb1.J0103 as tb1_J0103"
        Sql += ",tb1.J0106 as tb1_J0106"
        Sql += ",tb1.J0111 as tb1_J0111"
        Sql += ",tb1.J0112 as tb1_J0112"
        Sql += ",tb1.J0113 as tb1_J0113"
        Sql += ",tb1.J0114 as tb1_J0114"
        Sql += ",tb1.J0115 as tb1_J0115"
        Sql += ",tb1.J0121 as tb1_J0121"
        Sql += ",tb1.J0122 as tb1_J0122"
        Sql += ",tb1.J0123 as tb1_J0123"
        Sql += ",tb1.J0124 as tb1_J0124"
        Sql += ",tb1.J0125 as tb1_J0125"
        Sql += ",tb1.J0132 as tb1_J0132"
        Sql += ",tb1.J0142 as tb1_J0142"
        Sql += ",tb1.J0151 as tb1_J0151"
        Sql += ",tb1.J0152 as tb1_J0152"
        Sql += ",tb1.J0153 as tb1_J0153"
        Sql += ",tb1.J0154 as tb1_J0154"
        Sql += ",tb1.J0155 as tb1_J0155"
        Sql += ",tb1.J0161 as tb1_J0161"
        Sql += ",tb1.J0162 as tb1_J0162"
        Sql += ",tb1.J0163 as tb1_J0163"
        Sql += ",tb1.J0164 as tb1_J0164"
        Sql += ",tb1.J0165 as tb1_J0165"
        Sql += ",tb1.J0171 as tb1_J0171"
        Sql += ",tb1.J0172 as tb1_J0172"
        Sql += ",tb1.J0173 as tb1_J0173"
        Sql += ",tb1.J0174 as tb1_J0174"
        Sql += ",tb1.J0175 as tb1_J0175"
        Sql += ",tb1.J0181 as tb1_J0181"
        Sql += ",tb1.J0182 as tb1_J0182"
        Sql += ",tb1.J0183 as tb1_J0183"
        Sql += ",tb1.J0184 as tb1_J0184"
        Sql += ",tb1.J0185 as tb1_J0185"
        Sql += ",tb1.J0191 as tb1_J0191"
        Sql += ",tb1.J0192 as tb1_J0192"
        Sql += ",tb1.J0193 as tb1_J0193"
        Sql += ",tb1.J0194 as tb1_J0194"
        Sql += ",tb1.J0195 as tb1_J0195"
        Sql += ",tb1.J0201 as tb1_J0201"
        Sql += ",tb1.J0202 as tb1_J0202"
        Sql += ",tb1.J0203 as tb1_J0203"
        Sql += ",tb1.J0204 as tb1_J0204"
        Sql += ",tb1.J0205 as tb1_J0205"
        '　年月
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        '　基本情報
        Sql += ", hm1.TNM as hm1_TNM"
        Sql += ", hm1.HNM as hm1_HNM"
        Sql += ", tm1.TNM as tm1_TNM"
        Sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '　状況F
        Sql += ", jm1.印刷F as jm1_印刷F"
        Sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        '　元号テーブル1
        Sql += ", gm1.GENGO as gm1_GENGO"
        Sql += ", gm1.SDATE as gm1_SDATE"
        '　元号テーブル2
        Sql += ", gm2.GENGO as gm2_GENGO"
        Sql += ", gm2.SDATE as gm2_SDATE"
        '　元号テーブル3
        Sql += ", gm3.GENGO as gm3_GENGO"
        Sql += ", gm3.SDATE as gm3_SDATE"
        ' Same start-month rule as in J01印1_Print: three months back for insurer 0, 999 or 1 to
        ' 299, two months back otherwise.
        Dim sQuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, Microsoft.VisualBasic.DateAndTime.DateAdd("m", -3, gﾈﾝｹﾞﾂ), Microsoft.VisualBasic.DateAndTime.DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        Sql += ",'" & sQuki & "' as stuki"

        Sql += " from JISY06 as tb1"
        Sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        Sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        Sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql += " left join GENGO as gm3 on gm3.SDATE <= '" & sQuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sQuki.ToString("yyyyMMdd") & "'"

        ' Same year, prefecture, gikbn1 and HCD range rules as J01印1_Print, plus a filter that
        ' keeps only rows whose DIV equals the literal 01.
        Sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                           "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
               "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" &
                " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1))" &
           "  and  tb1.HCD between 001 and 299" &
           "  and  tb1.DIV = 01"
        Sql += " order by tb1.hcd"

        Sql += ";"

        Try
            '　ＰＤＦ作成処理 
            If PrintExec("J05H印", Sql) Then
                J05H印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("J05H印" & ex.Message, ex)
        End Try
    End Function
#End Region

End Class
