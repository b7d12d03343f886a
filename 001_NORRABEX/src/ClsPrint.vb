' Builds statistics reports and error lists as PDF files for a web page. Each report method
' assembles one SQL statement from the public selection fields and passes it, with an rdlc layout
' name, to PrintExec. PrintExec runs the statement over the shared ODBC connection, binds the
' first result table to the layout and writes the rendered PDF under the configured folder. Open
' must run first, since it reads the folder settings and connects db with gdsn; Close releases
' that connection. After each report call, gPdfFile and gPdfFileUrl name the new file, or are
' empty when no rows matched, and Pdf_Add can join several such files into one.
Imports Microsoft.Reporting.WebForms.ReportDataSource
Imports Microsoft.Reporting.WebForms.LocalReport
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Configuration

''' <summary>
''' Holds the selection set by the caller in public fields, runs one query per report and renders it
''' through Report Viewer to a PDF under PdfPath. The result's path and URL are left in gPdfFile and
''' gPdfFileUrl.
''' </summary>
Public Class ClsPrint
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Written unquoted as tb1.TCD = n in every report except HJERR印, which ignores it. Because it
    ''' is an Integer, it can add only digits and possibly a minus sign to the SQL text.
    ''' </summary>
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Goes into every output file name with at least three digits and chooses the day8 offset in
    ''' each report.
    ''' </summary>
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Drives day8, which is two or three months earlier, and the gm2 era lookup. The HJERR reports
    ''' use it only for gm2.
    ''' </summary>
    Public gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Used in two forms: as yyyyMMdd text for the gm1 era lookup, and through the default
    ''' Date-to-text conversion as the NENDO value that every statistics report filters on.
    ''' </summary>
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer
    ''' <summary>
    ''' 0 limits the statistics reports to the single code in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; 1 takes every code whose
    ''' master SEL is 1.
    ''' </summary>
    Public gikbn1 As Integer
    ''' <summary>
    ''' Read only by HJERR印2, as an unquoted KBN literal. For example, 3 adds And tb1.KBN = 3 to the
    ''' WHERE clause.
    ''' </summary>
    Public gikbn2 As Integer
    Public gikbn3 As Integer
    ''' <summary>
    ''' Read only by HJERR印2, as the 状況F DIV value in the ﾁｪｯｸF subquery. That subquery is used when
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is not 0, 888 or 999.
    ''' </summary>
    Public gskbn1 As String
    Public gskbn2 As String
    ''' <summary>
    ''' Read only by HJERR印2, as the exact 正誤 text a row must carry. The test is plain equality, so
    ''' the value has to match the stored text exactly.
    ''' </summary>
    Public gskbn3 As String
    ''' <summary>
    ''' Full path of the last PDF written. It is emptied when a print or merge starts and set only
    ''' once it succeeds.
    ''' </summary>
    Public gPdfFile As String
    ''' <summary>
    ''' Set and cleared together with gPdfFile, using the same file name joined to PdfUrl instead of
    ''' PdfPath. Whenever both are set, they name the same file.
    ''' </summary>
    Public gPdfFileUrl As String
    ''' <summary>
    ''' Prepended directly to the rdlc name, so it must end with a path separator.
    ''' </summary>
    Public gCurrentDir As String
  ''' <summary>
  ''' Must be set before Open; it is passed to Connect2.
  ''' </summary>
  Public gdsn As String                 'DSN情報

  Private gchkkey As String
  Private cm As New ClsCommon
  ''' <summary>
  ''' The one ODBC interface object behind every report. Open connects it, PrintExec runs each query
  ''' through ExecuteSql3, and Close disconnects and disposes it.
  ''' </summary>
  Private db As New OdbcDbIf
  ''' <summary>
  ''' True from a successful Open until a successful Close.
  ''' </summary>
  Private ConFlg As Boolean = False

#Region "Open"
  ''' <summary>
  ''' Must run before Pdf_Add or PrintExec, since both build file paths from PdfPath and PdfUrl read
  ''' here. A missing appSettings key gives Nothing, and the paths then start with "/". gdsn has to
  ''' be set beforehand.
  ''' </summary>
  Public Function Open() As Boolean
    ' Open either returns True or throws, so a caller never sees this False.
    Open = False

    ' Both settings are read before connecting, so PdfPath and PdfUrl are already assigned even
    ' when Connect2 then throws.
    Try
            'PDF保存先パス
            PdfPath = System.Configuration.ConfigurationManager.AppSettings("PdfPath")
            'PDF取得フォルダー
            PdfUrl = System.Configuration.ConfigurationManager.AppSettings("PdfUrl")

            'DB接続
        db.Connect2(gdsn, "kokuho", "YOUR_DB_PASSWORD", -1)
            ' ConFlg turns True only if Connect2 returned without throwing.
            ConFlg = True
            ' Set last, so True means both settings were read and Connect2 returned.
            Open = True

        Catch ex As Exception
            ' The inner exception is kept, and the message is prefixed with "Open " to show where
            ' it failed.
            Throw New Exception("Open " & ex.Message, ex)

        End Try
    End Function
#End Region
#Region "Close"
    ''' <summary>
    ''' Disconnects and then disposes db; the connection is released before the object.
    ''' </summary>
    Public Function Close() As Boolean
    ' Like Open, this either returns True or throws.
    Close = False

    Try

      'DB切断
      db.Disconnect()
      db.Dispose()
      ' Cleared only after Disconnect and Dispose both return; if either one throws, ConFlg stays
      ' True.
      ConFlg = False
      Return True

    Catch ex As Exception
      ' The inner exception is kept, and the message is prefixed with "Close ".
      Throw New Exception("Close " & ex.Message, ex)

    End Try
  End Function
#End Region

    ''' <summary>
    ''' Disk folder read from appSettings in Open. A "/" is always placed between it and the file
    ''' name, so a trailing separator in the setting produces a doubled one.
    ''' </summary>
    Private PdfPath As String
    ''' <summary>
    ''' Public URL folder for the same files. The caller receives PdfUrl, "/" and the file name in
    ''' gPdfFileUrl.
    ''' </summary>
    Private PdfUrl As String
    ''' <summary>
    ''' Merges the PDFs in pPdf, in array order, into one new file under PdfPath and deletes each
    ''' input once its pages are copied. On success gPdfFile and gPdfFileUrl name the merged file.
    ''' An empty array opens no document and writes no file.
    ''' </summary>
    Public Function Pdf_Add(pPdf() As String) As Boolean
        ' The method returns True or throws, so a caller never receives this False.
        Pdf_Add = False

        ' Declared outside the Try so the Finally can close whatever was opened before a failure.
        Dim doc As Document = Nothing
        Dim copy As PdfCopy = Nothing

        'ファイル名編集
        Dim OutFile As String = ""
        ' The prefix "Pdfg" keeps merged files apart from single reports named "Pdf". gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' 5 gives "Pdfg005" followed by the 17-digit stamp.
        OutFile = "Pdfg" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & System.DateTime.Now.ToString("yyyyMMddHHmmssfff") & ".pdf"
        ' The name is fixed before the loop, so every input lands in one file with one timestamp.
        ' A second merge within the same millisecond and for the same code would reuse the name.
        Try

            '配列のPDFをすべて結合する
            For i As Integer = 0 To pPdf.Count - 1

                '初回はドキュメント作成
                If i = 0 Then

                    ' Cleared before anything is written, so a failure part way through the merge
                    ' leaves both outputs empty.
                    gPdfFile = ""
                    gPdfFileUrl = ""

                    ' The document and PdfCopy are created only for the first input; every later
                    ' input appends to the same output.
                    doc = New Document()
                    ' FileMode.Create overwrites an existing file of the same name in PdfPath.
                    copy = New PdfCopy(doc, New FileStream(PdfPath & "/" & OutFile, FileMode.Create))

                    'オープン
                    doc.Open()
                    'プロパティセット
                    doc.AddKeywords("Keywords")
                    ' Fixed placeholder metadata strings. AddProducer stamps the library's own
                    ' producer entry.
                    doc.AddAuthor("Author")
                    doc.AddTitle("Title")
                    doc.AddCreator("Creator")
                    doc.AddSubject("Subject")
                    doc.AddProducer()

                End If

                'ｉ番目のPDFを読み込む
                Dim rd As New PdfReader(pPdf(i))
                ' iTextSharp numbers pages from 1 to NumberOfPages, hence y starts at 1 and the
                ' loop test is <=.
                Dim n As Integer = rd.NumberOfPages
                ' Pages are copied one at a time in page order, and inputs follow array order. An
                ' input of 3 pages followed by one of 2 gives 5 output pages in that sequence.
                Dim y As Integer
                y = 1
                While y <= n
                    Dim page As PdfImportedPage
                    page = copy.GetImportedPage(rd, y)
                    'コピー先のドキュメントに1ページづつ追加する
                    copy.AddPage(page)
                    y += 1
                End While

                ' Form fields are copied only from inputs that carry an AcroForm; pages alone are
                ' copied from the rest.
                If IsNothing(rd.AcroForm) = False Then

                    '書式フィールドコピー
                    copy.CopyAcroForm(rd)
                    rd.Close()
                    rd = Nothing

                End If

                '中間ファイル削除
                File.Delete(pPdf(i))

            Next

            ' By this point every input has been deleted. If an input fails to read, the earlier
            ' ones are already gone and that one and the later ones remain on disk.
            gPdfFile = PdfPath & "/" & OutFile
            gPdfFileUrl = PdfUrl & "/" & OutFile

            ' The Finally still runs after this Return and closes copy and doc. The merged file is
            ' therefore complete before the caller opens gPdfFile.
            Return True

        Catch ex As Exception
            ' The caught exception becomes InnerException, and its message follows the "Pdf_Add "
            ' prefix, so the original cause is kept twice.
            Throw New Exception("Pdf_Add " & ex.Message, ex)

        Finally
            ' Closing copy first finishes the output file; this also runs after a failure.
            If IsNothing(copy) = False Then
                copy.Close()
            End If
            If IsNothing(doc) = False Then
                doc.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' pFormat is the rdlc base name, appended straight to gCurrentDir, so gCurrentDir must end
    ''' with a path separator. Returns False with gPdfFile and gPdfFileUrl left empty when the query
    ''' finds no rows. Returns True after the PDF is written. Any failure is thrown.
    ''' </summary>
    Public Function PrintExec(ByVal pFormat As String, ByVal pSql As String) As Boolean
        ' This initial value is the result on the no-row exit, where the method returns False
        ' without throwing.
        PrintExec = False

        Dim ret As Boolean = False
        ' The variable is replaced by what ExecuteSql3 returns. The Finally disposes the returned
        ' set, or this initial one if the query throws first.
        Dim ds As New DataSet("DataSet1")
        ' Created up front so the Finally can drop the reference whether or not a report was
        ' built.
        Dim rd As New Microsoft.Reporting.WebForms.ReportDataSource
        ' Both outputs are cleared first, so a no-row return or an exception never leaves a
        ' previous report's path behind.
        gPdfFile = ""       'PDFファイル
        gPdfFileUrl = ""       'PDFファイル

        ' Declared outside the Try so the Finally can dispose the stream if Write throws after the
        ' file was opened.
        Dim fo As FileStream = Nothing
        'SQL実行
        Try
            ' Only the first table of the result is rendered; the query must return its report
            ' rows first.
            ds = db.ExecuteSql3(pSql, -1)

            'データテーブルの行数をチェック
            If ds.Tables(0).Rows.Count = 0 Then
                ' Zero rows is not an error: the method returns False, and no report or file is
                ' produced.
                ds.Dispose()
                Return ret 'レコード無し終了
            End If

            ' A LocalReport renders without a viewer control. A new one is built on every call, so
            ' no layout or data source carries over from the previous report.
            Dim rpt As New Microsoft.Reporting.WebForms.LocalReport
            ' The rdlc must sit in gCurrentDir under exactly the name the caller passes, including
            ' the Japanese characters.
            rpt.ReportPath = gCurrentDir & pFormat & ".rdlc"


            ' This name must match the dataset name inside every rdlc. Each report's field names
            ' must equal the query aliases, such as tb1_H0014 or WarekiS.
            rd.Name = "DataSet1"
            ' The DataTable itself is bound. The report reads it during Render, which happens
            ' before the Finally disposes ds.
            rd.Value = ds.Tables(0)
            rpt.DataSources.Add(rd)
            rpt.Refresh()

            'PDF変換
            Dim bytes As Byte() = rpt.Render("PDF")

            'ファイル名編集
            Dim OutFile As String = ""
            ' Same scheme as Pdf_Add with prefix "Pdf": gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 5 gives "Pdf005" plus a
            ' 17-digit stamp. "d3" is a minimum width, so 1234 stays "1234". The name is unique
            ' only to the millisecond, and FileMode.Create overwrites a file of the same name.
            OutFile = "Pdf" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & System.DateTime.Now.ToString("yyyyMMddHHmmssfff") & ".pdf"

            ' The target folder must already exist; FileStream does not create it.
            fo = New FileStream(PdfPath & "/" & OutFile, FileMode.Create)

            'ストリームに書き込む
            fo.Write(bytes, 0, bytes.Length)

            ' Close flushes the bytes to disk before the output fields are set. The Dispose calls
            ' that follow do nothing further on a closed stream.
            fo.Close()
            fo.Dispose()

            ' The outputs are set only after the file is written and closed, so a caller never
            ' gets a path to a half-written file.
            gPdfFile = PdfPath & "/" & OutFile    'PDFファイル
            gPdfFileUrl = PdfUrl & "/" & OutFile    'PDFファイル

            ' The Finally runs after this Return. It disposes ds, and it disposes the stream that
            ' is already closed, which has no effect.
            Return True
        Catch ex As Exception
            ' The message is just "PrintExec"; the real cause is in InnerException. Report methods
            ' prefix their name, giving messages such as "HT02印6PrintExec".
            Throw New Exception("PrintExec", ex)
        Finally
            ' fo is still Nothing when the method left before creating the file, as on the no-row
            ' exit or when Render throws.
            If fo IsNot Nothing Then fo.Dispose()
            rd = Nothing
            ' ds is disposed on every path. The no-row exit has already disposed it once, and a
            ' second Dispose does nothing further.
            ds.Dispose()
        End Try

    End Function

#Region "HT02印6_Print"
    ''' <summary>
    ''' Statistics report from HENKT02 for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with 状況F division 'K'. Returns
    ''' False when no rows match. HT02印7 runs the identical query through another layout, so a
    ''' change here must be repeated there.
    ''' </summary>
    Public Function HT02印6_Print() As Boolean
        ' The SQL is built from the public fields at call time, so every field it reads must be
        ' set before the call; nothing is cached between calls.
        HT02印6_Print = False

        Dim sSql As String = ""
        '抽出
        sSql = "select "
        ' Each alias is the table alias, an underscore and the column name, so tb1.H0014 becomes
        ' tb1_H0014. Columns with the same name in two joined tables therefore stay apart.
        sSql &= " tb1.H0014 as tb1_H0014"
        sSql &= ",tb1.H0004 as tb1_H0004"
        sSql &= ",tb1.H0294 as tb1_H0294"
        sSql &= ",tb1.H0101 as tb1_H0101"
        sSql &= ",tb1.H0102 as tb1_H0102"
        sSql &= ",tb1.H0103 as tb1_H0103"
        sSql &= ",tb1.H0061 as tb1_H0061"
        sSql &= ",tb1.H0062 as tb1_H0062"
        sSql &= ",tb1.H0063 as tb1_H0063"
        sSql &= ",tb1.H0064 as tb1_H0064"
        sSql &= ",tb1.H0065 as tb1_H0065"
        sSql &= ",tb1.H0071 as tb1_H0071"
        sSql &= ",tb1.H0072 as tb1_H0072"
        sSql &= ",tb1.H0073 as tb1_H0073"
        sSql &= ",tb1.H0074 as tb1_H0074"
        sSql &= ",tb1.H0075 as tb1_H0075"
        sSql &= ",tb1.H0081 as tb1_H0081"
        sSql &= ",tb1.H0082 as tb1_H0082"
        sSql &= ",tb1.H0083 as tb1_H0083"
        sSql &= ",tb1.H0084 as tb1_H0084"
        sSql &= ",tb1.H0085 as tb1_H0085"
        sSql &= ",tb1.H0091 as tb1_H0091"
        sSql &= ",tb1.H0092 as tb1_H0092"
        sSql &= ",tb1.H0093 as tb1_H0093"
        sSql &= ",tb1.H0094 as tb1_H0094"
        sSql &= ",tb1.H0095 as tb1_H0095"
        sSql &= ",tb1.H0015 as tb1_H0015"
        sSql &= ",tb1.H0005 as tb1_H0005"
        sSql &= ",tb1.H0295 as tb1_H0295"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        ' STUKI and ETUKI are selected as raw values and are also turned into era text as WarekiS
        ' and WarekiE further down.
        sSql &= ",tb1.STUKI as tb1_STUKI"
        sSql &= ",tb1.ETUKI as tb1_ETUKI"
        sSql &= ",tb1.H0105 as tb1_H0105"
        sSql &= ",tb1.H0121 as tb1_H0121"
        sSql &= ",tb1.H0123 as tb1_H0123"
        sSql &= ",tb1.H0124 as tb1_H0124"
        sSql &= ",tb1.H0122 as tb1_H0122"
        sSql &= ",tb1.H0141 as tb1_H0141"
        sSql &= ",tb1.H0142 as tb1_H0142"
        sSql &= ",tb1.H0143 as tb1_H0143"
        sSql &= ",tb1.H0144 as tb1_H0144"
        sSql &= ",tb1.H0145 as tb1_H0145"
        ' NENDO is selected as well as filtered on, so each row carries the year it matched.
        sSql &= ",tb1.NENDO as tb1_NENDO"
        ' hm1_TNM and tm1_TNM both come from a TNM column, one from each master, and their aliases
        ' keep them apart. Without a matching master row each is NULL.
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        ' tm1 depends only on TCD, and the WHERE fixes TCD to one value, so every row gets the
        ' same 都道府県ﾏｽﾀ data.
        sSql &= ", tm1.TNM as tm1_TNM"
        ' Prints oldhcd when it is positive, otherwise hcd, as three digits with FM suppressing
        ' the sign blank. For example, oldhcd 0 and hcd 305 give "305", and oldhcd 12 gives "012".
        ' With no matching master row both are NULL and so is the result.
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' 印刷F, ﾁｪｯｸ日付 and ﾁｪｯｸ時間 come from the grouped 状況F row for division 'K'. When no such row
        ' exists, all three are NULL and the HENKT02 row still prints.
        sSql &= ", jm1.印刷F as jm1_印刷F"
        sSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' HH24 gives a 24-hour clock, so a check time of 2:05:09 in the afternoon prints as
        ' 14:05:09. A NULL time stays NULL.
        sSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Era year = year of STUKI minus the first four characters of the era's SDATE, plus 1, so
        ' the era's first year prints as 1. If SDATE starts with Y and STUKI falls in Y + 3, the
        ' result is GENGO followed by "4". ltrim strips the blank that the '999' mask leaves for
        ' the sign. No GENGO row covering STUKI gives NULL.
        sSql &= ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        ' Uses the same era arithmetic as WarekiS but on ETUKI through gg2. A span that crosses
        ' into a new era therefore shows a different era name at each end.
        sSql &= ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        ' gm1 is the era row covering gﾈﾝﾄﾞ, gm2 the one covering gﾈﾝｹﾞﾂ and gm3 the one covering
        ' day8. Only each era's name and start date are selected.
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        sSql &= ", gm3.GENGO as gm3_GENGO"
        sSql &= ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so this reads (1 to 299) Or 0 Or 999. Those codes step gﾈﾝｹﾞﾂ
        ' back three months, every other code two. For a gﾈﾝｹﾞﾂ in month 6 that gives month 3 or
        ' month 4. IIf evaluates both DateAdd calls and returns Object, which is converted back to
        ' Date here. A day 31 moved into a 30-day month lands on the 30th.
        Dim day8 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' day8 is turned into text by the default Date conversion, so this column follows the
        ' thread's culture, unlike the yyyyMMdd strings used in the joins. Its alias "stuki" is
        ' separate from tb1_STUKI.
        sSql &= ",'" & day8 & "' as stuki"
        ' HENKT02 decides which rows exist. Every join after it is a left join, so none of them
        ' removes a row.
        sSql &= " from HENKT02 as tb1"
        ' Joined on both TCD and HCD, the same key the SEL subquery in the WHERE uses.
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' Keyed on TCD alone.
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column removes exact duplicate 状況F rows. Rows that
        ' differ in any of these columns still multiply the report line. DIV 'K' is used for the
        ' HENKT reports and 'S' for the JISKT reports.
        sSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='K'"
        ' gm1, gm2 and gm3 are not tied to tb1, so each adds the same era columns to every row. If
        ' none matches, those columns are NULL. If two GENGO ranges contain the date, every row is
        ' doubled.
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' gm2 depends only on gﾈﾝｹﾞﾂ, and gm3 below only on day8, so each is a constant for the
        ' whole query.
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' day8 enters this lookup through ToString("yyyyMMdd"). Unlike the stuki column, this
        ' comparison therefore does not depend on culture.
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & day8.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & day8.ToString("yyyyMMdd") & "'"
        ' GENGO.SDATE and EDATE are compared as text against yyyymmdd strings. That ordering is
        ' chronological only while both sides are eight-digit yyyymmdd. Overlapping era ranges
        ' would match twice and duplicate the report row.
        sSql &= " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        sSql &= " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        ' gﾈﾝﾄﾞ is also turned into text by the default Date conversion, so the NENDO match
        ' depends on the culture's date format agreeing with how NENDO is stored.
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' ToString on an Integer gives plain digits, so 13 becomes tb1.TCD = 13.
        sSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' Only codes 300 to 887 are read, so 888 and 999 never appear here. With gikbn1 = 0 and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at 0, 1 to 299 or 999, no row can match. The three-month branch of day8
        ' therefore shows in output only when gikbn1 = 1.
        sSql &= " and  tb1.HCD between 300 and 887 "
        ' The parenthesis opened here keeps the OR below inside the AND chain. Without it, "A and
        ' B or C" would let the gikbn1 = 1 branch bypass the NENDO, TCD and HCD range tests.
        sSql &= " and  ("
        ' gikbn1 is written into the SQL as a literal, so the database sees "0 = 0" or "1 = 0" and
        ' exactly one branch can hold. Any value other than 0 or 1 makes both branches false, and
        ' the query returns no rows; PrintExec then returns False.
        sSql &= " (  " & gikbn1 & " = 0 " '状況対象が個別は保険者コードが条件にいる
        ' With gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 350, this adds tb1.HCD = 350, so at most one insurer's
        ' rows print.
        sSql &= " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sSql &= " ) "
        sSql &= " or  ("
        ' In this branch gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plays no part in choosing rows; it still sets day8 and the
        ' output file name.
        sSql &= "  " & gikbn1 & " = 1 " '状況対象が一括は選択フラグが１かどうか
        sSql &= " and  "
        ' This is a scalar subquery, so 保険者マスタ must hold at most one row per TCD and HCD or the
        ' statement fails. A missing master row yields NULL, which is not 1, so that insurer is
        ' left out.
        sSql &= " (select SEL from 保険者マスタ where "
        sSql &= " TCD = tb1.TCD"
        sSql &= " and HCD = tb1.HCD"
        sSql &= ")"
        ' SEL is compared with the number 1, so an insurer whose SEL is 0 or NULL is dropped.
        sSql &= "  = 1"
        sSql &= " ) "
        sSql &= ")"

        ' Sorting by code keeps the insurers in code order in the rendered report.
        sSql &= " ORDER BY tb1.hcd "
        ' The trailing semicolon is part of the text handed to ExecuteSql3.
        sSql &= ";"

        ' Only the PrintExec call is inside the Try. Anything that throws while the string is
        ' built reaches the caller without the report-name prefix.
        Try
            '印刷
            If PrintExec("HT02印6", sSql) = True Then
                ' False from PrintExec means no rows and falls through to the initial False;
                ' exceptions are rethrown with the report name before the inner message.
                Return True
            End If
        Catch ex As Exception
            ' The chain becomes report name, then PrintExec, then the original error. The database
            ' or rendering cause sits two InnerException levels down.
            Throw New Exception("HT02印6" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "HT02印7_Print"
    ''' <summary>
    ''' Same query as HT02印6 with layout HT02印7; keep the two in step.
    ''' </summary>
    Public Function HT02印7_Print() As Boolean
        HT02印7_Print = False

        Dim sSql As String = ""
        '抽出
        sSql = "select "
        ' The select list, joins and filters repeat HT02印6 exactly. The 印7 layout must therefore
        ' declare fields for these same aliases.
        sSql &= " tb1.H0014 as tb1_H0014"
        sSql &= ",tb1.H0004 as tb1_H0004"
        sSql &= ",tb1.H0294 as tb1_H0294"
        sSql &= ",tb1.H0101 as tb1_H0101"
        sSql &= ",tb1.H0102 as tb1_H0102"
        sSql &= ",tb1.H0103 as tb1_H0103"
        sSql &= ",tb1.H0061 as tb1_H0061"
        sSql &= ",tb1.H0062 as tb1_H0062"
        sSql &= ",tb1.H0063 as tb1_H0063"
        sSql &= ",tb1.H0064 as tb1_H0064"
        sSql &= ",tb1.H0065 as tb1_H0065"
        sSql &= ",tb1.H0071 as tb1_H0071"
        sSql &= ",tb1.H0072 as tb1_H0072"
        sSql &= ",tb1.H0073 as tb1_H0073"
        sSql &= ",tb1.H0074 as tb1_H0074"
        sSql &= ",tb1.H0075 as tb1_H0075"
        sSql &= ",tb1.H0081 as tb1_H0081"
        sSql &= ",tb1.H0082 as tb1_H0082"
        sSql &= ",tb1.H0083 as tb1_H0083"
        sSql &= ",tb1.H0084 as tb1_H0084"
        sSql &= ",tb1.H0085 as tb1_H0085"
        sSql &= ",tb1.H0091 as tb1_H0091"
        sSql &= ",tb1.H0092 as tb1_H0092"
        sSql &= ",tb1.H0093 as tb1_H0093"
        sSql &= ",tb1.H0094 as tb1_H0094"
        sSql &= ",tb1.H0095 as tb1_H0095"
        sSql &= ",tb1.H0015 as tb1_H0015"
        sSql &= ",tb1.H0005 as tb1_H0005"
        sSql &= ",tb1.H0295 as tb1_H0295"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.STUKI as tb1_STUKI"
        sSql &= ",tb1.ETUKI as tb1_ETUKI"
        sSql &= ",tb1.H0105 as tb1_H0105"
        sSql &= ",tb1.H0121 as tb1_H0121"
        sSql &= ",tb1.H0123 as tb1_H0123"
        sSql &= ",tb1.H0124 as tb1_H0124"
        sSql &= ",tb1.H0122 as tb1_H0122"
        sSql &= ",tb1.H0141 as tb1_H0141"
        sSql &= ",tb1.H0142 as tb1_H0142"
        sSql &= ",tb1.H0143 as tb1_H0143"
        sSql &= ",tb1.H0144 as tb1_H0144"
        sSql &= ",tb1.H0145 as tb1_H0145"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql &= ", jm1.印刷F as jm1_印刷F"
        sSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql &= ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        sSql &= ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        sSql &= ", gm3.GENGO as gm3_GENGO"
        sSql &= ", gm3.SDATE as gm3_SDATE"
        ' gﾈﾝｹﾞﾂ must be set before this runs. Left at its default, the earliest Date, stepping
        ' back months throws. That happens outside the Try, so the exception reaches the caller
        ' unwrapped.
        Dim day8 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki comes from a literal, so every row carries the same text. For example, a day8 in
        ' month 4 appears identically on every insurer's row.
        sSql &= ",'" & day8 & "' as stuki"
        sSql &= " from HENKT02 as tb1"
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='K'"
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & day8.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & day8.ToString("yyyyMMdd") & "'"
        sSql &= " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        sSql &= " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        ' A NENDO format mismatch shows up as an empty report rather than an error, because no
        ' rows only makes PrintExec return False.
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' The 300 to 887 range applies to both gikbn1 branches alike.
        sSql &= " and  tb1.HCD between 300 and 887 "
        sSql &= " and  ("
        sSql &= " (  " & gikbn1 & " = 0 " '状況対象が個別は保険者コードが条件にいる
        sSql &= " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sSql &= " ) "
        sSql &= " or  ("
        ' With gikbn1 = 1, this test reads 1 = 1 and the other branch reads 1 = 0, so only SEL
        ' decides which insurers print.
        sSql &= "  " & gikbn1 & " = 1 " '状況対象が一括は選択フラグが１かどうか
        sSql &= " and  "
        sSql &= " (select SEL from 保険者マスタ where "
        sSql &= " TCD = tb1.TCD"
        sSql &= " and HCD = tb1.HCD"
        sSql &= ")"
        sSql &= "  = 1"
        sSql &= " ) "
        sSql &= ")"

        ' hcd names the same column as tb1.HCD, since unquoted identifiers match regardless of
        ' case.
        sSql &= " ORDER BY tb1.hcd "
        sSql &= ";"

        Try
            '印刷
            If PrintExec("HT02印7", sSql) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The prefix is the only way to tell an HT02印7 failure from an HT02印6 one, since both
            ' run the same SQL.
            Throw New Exception("HT02印7" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "HT022印21_Print"
    ''' <summary>
    ''' Joins HENKT22 with HENKT222 to HENKT225 for the same year, TCD and code filters as HT02印6;
    ''' 印22 and 印23 read the same tables for other column sets.
    ''' </summary>
    Public Function HT022印21_Print() As Boolean
        ' Returns False for no rows and True after the PDF is written. Every failure is thrown
        ' with the HT022印21 prefix.
        HT022印21_Print = False

        Dim sSql As String = ""
        '抽出
        sSql = "select "
        ' The alias prefix names the source table: tb1 is HENKT22, and tb2 to tb5 are HENKT222 to
        ' HENKT225. For example, tb3_H0402 is H0402 of HENKT223.
        sSql &= " tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.H0012 as tb1_H0012"
        sSql &= ",tb1.H0011 as tb1_H0011"
        sSql &= ",tb1.H0021 as tb1_H0021"
        sSql &= ",tb1.H0031 as tb1_H0031"
        sSql &= ",tb1.H0041 as tb1_H0041"
        sSql &= ",tb1.H0051 as tb1_H0051"
        sSql &= ",tb1.H0071 as tb1_H0071"
        sSql &= ",tb1.H0081 as tb1_H0081"
        sSql &= ",tb1.H0013 as tb1_H0013"
        sSql &= ",tb1.H0014 as tb1_H0014"
        sSql &= ",tb1.H0017 as tb1_H0017"
        sSql &= ",tb1.H0023 as tb1_H0023"
        sSql &= ",tb1.H0024 as tb1_H0024"
        sSql &= ",tb1.H0027 as tb1_H0027"
        sSql &= ",tb1.H0032 as tb1_H0032"
        sSql &= ",tb1.H0033 as tb1_H0033"
        sSql &= ",tb1.H0034 as tb1_H0034"
        sSql &= ",tb1.H0037 as tb1_H0037"
        sSql &= ",tb1.H0042 as tb1_H0042"
        sSql &= ",tb1.H0043 as tb1_H0043"
        sSql &= ",tb1.H0044 as tb1_H0044"
        sSql &= ",tb1.H0047 as tb1_H0047"
        sSql &= ",tb1.H0052 as tb1_H0052"
        sSql &= ",tb1.H0053 as tb1_H0053"
        sSql &= ",tb1.H0054 as tb1_H0054"
        sSql &= ",tb1.H0057 as tb1_H0057"
        sSql &= ",tb1.H0072 as tb1_H0072"
        sSql &= ",tb1.H0073 as tb1_H0073"
        sSql &= ",tb1.H0074 as tb1_H0074"
        sSql &= ",tb1.H0077 as tb1_H0077"
        sSql &= ",tb1.H0082 as tb1_H0082"
        sSql &= ",tb1.H0083 as tb1_H0083"
        sSql &= ",tb1.H0084 as tb1_H0084"
        sSql &= ",tb1.H0087 as tb1_H0087"
        sSql &= ",tb1.H0301 as tb1_H0301"
        sSql &= ",tb1.H0302 as tb1_H0302"
        sSql &= ",tb1.H0303 as tb1_H0303"
        sSql &= ",tb1.H0304 as tb1_H0304"
        sSql &= ",tb1.H0307 as tb1_H0307"
        sSql &= ",tb1.STUKI as tb1_STUKI"
        sSql &= ",tb1.ETUKI as tb1_ETUKI"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ",tb2.H0312 as tb2_H0312"
        sSql &= ",tb2.H0311 as tb2_H0311"
        sSql &= ",tb2.H0331 as tb2_H0331"
        sSql &= ",tb2.H0361 as tb2_H0361"
        sSql &= ",tb2.H0381 as tb2_H0381"
        sSql &= ",tb2.H0391 as tb2_H0391"
        sSql &= ",tb2.H0313 as tb2_H0313"
        sSql &= ",tb2.H0314 as tb2_H0314"
        sSql &= ",tb2.H0317 as tb2_H0317"
        sSql &= ",tb2.H0333 as tb2_H0333"
        sSql &= ",tb2.H0334 as tb2_H0334"
        sSql &= ",tb2.H0337 as tb2_H0337"
        sSql &= ",tb2.H0362 as tb2_H0362"
        sSql &= ",tb2.H0363 as tb2_H0363"
        sSql &= ",tb2.H0364 as tb2_H0364"
        sSql &= ",tb2.H0367 as tb2_H0367"
        sSql &= ",tb2.H0382 as tb2_H0382"
        sSql &= ",tb2.H0383 as tb2_H0383"
        sSql &= ",tb2.H0384 as tb2_H0384"
        sSql &= ",tb2.H0387 as tb2_H0387"
        sSql &= ",tb2.H0392 as tb2_H0392"
        sSql &= ",tb2.H0393 as tb2_H0393"
        sSql &= ",tb2.H0394 as tb2_H0394"
        sSql &= ",tb2.H0397 as tb2_H0397"
        sSql &= ",tb2.H0321 as tb2_H0321"
        sSql &= ",tb2.H0322 as tb2_H0322"
        sSql &= ",tb2.H0323 as tb2_H0323"
        sSql &= ",tb2.H0324 as tb2_H0324"
        sSql &= ",tb2.H0327 as tb2_H0327"
        sSql &= ",tb3.H0402 as tb3_H0402"
        sSql &= ",tb3.H0401 as tb3_H0401"
        sSql &= ",tb3.H0421 as tb3_H0421"
        sSql &= ",tb3.H0451 as tb3_H0451"
        sSql &= ",tb3.H0471 as tb3_H0471"
        sSql &= ",tb3.H0481 as tb3_H0481"
        sSql &= ",tb3.H0403 as tb3_H0403"
        sSql &= ",tb3.H0404 as tb3_H0404"
        sSql &= ",tb3.H0407 as tb3_H0407"
        sSql &= ",tb3.H0423 as tb3_H0423"
        sSql &= ",tb3.H0424 as tb3_H0424"
        sSql &= ",tb3.H0427 as tb3_H0427"
        sSql &= ",tb3.H0452 as tb3_H0452"
        sSql &= ",tb3.H0453 as tb3_H0453"
        sSql &= ",tb3.H0454 as tb3_H0454"
        sSql &= ",tb3.H0457 as tb3_H0457"
        sSql &= ",tb3.H0472 as tb3_H0472"
        sSql &= ",tb3.H0473 as tb3_H0473"
        sSql &= ",tb3.H0474 as tb3_H0474"
        sSql &= ",tb3.H0477 as tb3_H0477"
        sSql &= ",tb3.H0482 as tb3_H0482"
        sSql &= ",tb3.H0483 as tb3_H0483"
        sSql &= ",tb3.H0484 as tb3_H0484"
        sSql &= ",tb3.H0487 as tb3_H0487"
        sSql &= ",tb3.H0411 as tb3_H0411"
        sSql &= ",tb3.H0412 as tb3_H0412"
        sSql &= ",tb3.H0413 as tb3_H0413"
        sSql &= ",tb3.H0414 as tb3_H0414"
        sSql &= ",tb3.H0417 as tb3_H0417"
        sSql &= ",tb4.H0492 as tb4_H0492"
        sSql &= ",tb4.H0491 as tb4_H0491"
        sSql &= ",tb4.H0511 as tb4_H0511"
        sSql &= ",tb4.H0541 as tb4_H0541"
        sSql &= ",tb4.H0561 as tb4_H0561"
        sSql &= ",tb4.H0571 as tb4_H0571"
        sSql &= ",tb4.H0493 as tb4_H0493"
        sSql &= ",tb4.H0494 as tb4_H0494"
        sSql &= ",tb4.H0497 as tb4_H0497"
        sSql &= ",tb4.H0513 as tb4_H0513"
        sSql &= ",tb4.H0514 as tb4_H0514"
        sSql &= ",tb4.H0517 as tb4_H0517"
        sSql &= ",tb4.H0542 as tb4_H0542"
        sSql &= ",tb4.H0543 as tb4_H0543"
        sSql &= ",tb4.H0544 as tb4_H0544"
        sSql &= ",tb4.H0547 as tb4_H0547"
        sSql &= ",tb4.H0562 as tb4_H0562"
        sSql &= ",tb4.H0563 as tb4_H0563"
        sSql &= ",tb4.H0564 as tb4_H0564"
        sSql &= ",tb4.H0567 as tb4_H0567"
        sSql &= ",tb4.H0572 as tb4_H0572"
        sSql &= ",tb4.H0573 as tb4_H0573"
        sSql &= ",tb4.H0574 as tb4_H0574"
        sSql &= ",tb4.H0577 as tb4_H0577"
        sSql &= ",tb4.H0501 as tb4_H0501"
        sSql &= ",tb4.H0502 as tb4_H0502"
        sSql &= ",tb4.H0503 as tb4_H0503"
        sSql &= ",tb4.H0504 as tb4_H0504"
        sSql &= ",tb4.H0507 as tb4_H0507"
        ' In this report the H1001 to H1057 and H1261 to H1297 groups are read from HENKT225
        ' (tb5).
        sSql &= ",tb5.H1261 as tb5_H1261"
        sSql &= ",tb5.H1262 as tb5_H1262"
        sSql &= ",tb5.H1263 as tb5_H1263"
        sSql &= ",tb5.H1264 as tb5_H1264"
        sSql &= ",tb5.H1267 as tb5_H1267"
        sSql &= ",tb5.H1271 as tb5_H1271"
        sSql &= ",tb5.H1272 as tb5_H1272"
        sSql &= ",tb5.H1273 as tb5_H1273"
        sSql &= ",tb5.H1274 as tb5_H1274"
        sSql &= ",tb5.H1277 as tb5_H1277"
        sSql &= ",tb5.H1281 as tb5_H1281"
        sSql &= ",tb5.H1282 as tb5_H1282"
        sSql &= ",tb5.H1283 as tb5_H1283"
        sSql &= ",tb5.H1284 as tb5_H1284"
        sSql &= ",tb5.H1287 as tb5_H1287"
        sSql &= ",tb5.H1291 as tb5_H1291"
        sSql &= ",tb5.H1292 as tb5_H1292"
        sSql &= ",tb5.H1293 as tb5_H1293"
        sSql &= ",tb5.H1294 as tb5_H1294"
        sSql &= ",tb5.H1297 as tb5_H1297"
        sSql &= ",tb5.H1001 as tb5_H1001"
        sSql &= ",tb5.H1002 as tb5_H1002"
        sSql &= ",tb5.H1003 as tb5_H1003"
        sSql &= ",tb5.H1004 as tb5_H1004"
        sSql &= ",tb5.H1007 as tb5_H1007"
        sSql &= ",tb5.H1011 as tb5_H1011"
        sSql &= ",tb5.H1012 as tb5_H1012"
        sSql &= ",tb5.H1013 as tb5_H1013"
        sSql &= ",tb5.H1014 as tb5_H1014"
        sSql &= ",tb5.H1017 as tb5_H1017"
        sSql &= ",tb5.H1021 as tb5_H1021"
        sSql &= ",tb5.H1023 as tb5_H1023"
        sSql &= ",tb5.H1024 as tb5_H1024"
        sSql &= ",tb5.H1027 as tb5_H1027"
        sSql &= ",tb5.H1031 as tb5_H1031"
        sSql &= ",tb5.H1032 as tb5_H1032"
        sSql &= ",tb5.H1033 as tb5_H1033"
        sSql &= ",tb5.H1034 as tb5_H1034"
        sSql &= ",tb5.H1037 as tb5_H1037"
        sSql &= ",tb5.H1041 as tb5_H1041"
        sSql &= ",tb5.H1042 as tb5_H1042"
        sSql &= ",tb5.H1043 as tb5_H1043"
        sSql &= ",tb5.H1044 as tb5_H1044"
        sSql &= ",tb5.H1047 as tb5_H1047"
        sSql &= ",tb5.H1051 as tb5_H1051"
        sSql &= ",tb5.H1052 as tb5_H1052"
        sSql &= ",tb5.H1053 as tb5_H1053"
        sSql &= ",tb5.H1054 as tb5_H1054"
        sSql &= ",tb5.H1057 as tb5_H1057"
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        ' From here the select list matches HT02印6 column for column; only the table columns above
        ' differ.
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql &= ", jm1.印刷F as jm1_印刷F"
        sSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql &= ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        sSql &= ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        sSql &= ", gm3.GENGO as gm3_GENGO"
        sSql &= ", gm3.SDATE as gm3_SDATE"
        ' For gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 350 and a gﾈﾝｹﾞﾂ in month 1, the two-month step gives month 11 of the
        ' previous year. For code 999 the three-month step gives month 10.
        Dim day8 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSql &= ",'" & day8 & "' as stuki"
        ' HENKT22 supplies the rows. As long as each table holds one row per NENDO, TCD and HCD,
        ' the inner joins below can only remove rows, never add them.
        sSql &= " from HENKT22 as tb1"
        ' Inner joins: a NENDO, TCD and HCD key missing from any of HENKT222 to HENKT225 drops the
        ' whole row from the report.
        sSql &= " inner join HENKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sSql &= " inner join HENKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sSql &= " inner join HENKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        sSql &= " inner join HENKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        ' Unlike the inner joins above, a missing 保険者マスタ row keeps the report row, with NULL names
        ' and a NULL printed code.
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='K'"
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & day8.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & day8.ToString("yyyyMMdd") & "'"
        sSql &= " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        sSql &= " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sSql &= " and  tb1.HCD between 300 and 887 "
        sSql &= " and  "
        ' gikbn1.ToString() gives the same digits as the plain concatenation used in HT02印6, so
        ' the SQL text is the same.
        sSql &= "(( " & gikbn1.ToString() & " = 0 "
        sSql &= " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        sSql &= ") "
        sSql &= "or ( " & gikbn1.ToString() & "= 1 "
        sSql &= " and   (select SEL from 保険者マスタ where "
        sSql &= " TCD = tb1.TCD"
        sSql &= " and HCD = tb1.HCD"
        sSql &= ")"
        sSql &= "  = 1"
        ' The double closing parenthesis ends both the SEL branch and the outer group opened with
        ' "((".
        sSql &= "))"

        sSql &= " ORDER BY tb1.hcd "
        sSql &= ";"

        Try
            '印刷
            If PrintExec("HT022印21", sSql) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The prefix separates this report's failures from those of 印22 and 印23, which read
            ' the same tables.
            Throw New Exception("HT022印21" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "HT022印22_Print"
    ''' <summary>
    ''' Same joins and filters as HT022印21, with a different column set for layout HT022印22.
    ''' </summary>
    Public Function HT022印22_Print() As Boolean
        HT022印22_Print = False

        Dim sSql As String = ""
        '抽出
        sSql = "select "
        ' Only the key, period and year columns repeat from HT022印21. The measures read from the
        ' five tables here are a different set.
        sSql &= " tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.STUKI as tb1_STUKI"
        sSql &= ",tb1.ETUKI as tb1_ETUKI"
        sSql &= ",tb1.H0111 as tb1_H0111"
        sSql &= ",tb1.H0112 as tb1_H0112"
        sSql &= ",tb1.H0114 as tb1_H0114"
        sSql &= ",tb1.H0115 as tb1_H0115"
        sSql &= ",tb1.H0116 as tb1_H0116"
        sSql &= ",tb1.H0118 as tb1_H0118"
        sSql &= ",tb1.H0091 as tb1_H0091"
        sSql &= ",tb1.H0092 as tb1_H0092"
        sSql &= ",tb1.H0094 as tb1_H0094"
        sSql &= ",tb1.H0095 as tb1_H0095"
        sSql &= ",tb1.H0096 as tb1_H0096"
        sSql &= ",tb1.H0098 as tb1_H0098"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ",tb2.H0694 as tb2_H0694"
        sSql &= ",tb2.H0695 as tb2_H0695"
        sSql &= ",tb2.H0697 as tb2_H0697"
        sSql &= ",tb2.H0698 as tb2_H0698"
        sSql &= ",tb2.H0699 as tb2_H0699"
        sSql &= ",tb2.H0674 as tb2_H0674"
        sSql &= ",tb2.H0675 as tb2_H0675"
        sSql &= ",tb2.H0677 as tb2_H0677"
        sSql &= ",tb2.H0678 as tb2_H0678"
        sSql &= ",tb2.H0679 as tb2_H0679"
        sSql &= ",tb2.H0676 as tb2_H0676"
        sSql &= ",tb2.H1101 as tb2_H1101"
        sSql &= ",tb2.H1102 as tb2_H1102"
        sSql &= ",tb2.H0696 as tb2_H0696"
        sSql &= ",tb2.H1111 as tb2_H1111"
        sSql &= ",tb2.H1112 as tb2_H1112"
        sSql &= ",tb3.H0724 as tb3_H0724"
        sSql &= ",tb3.H0725 as tb3_H0725"
        sSql &= ",tb3.H0727 as tb3_H0727"
        sSql &= ",tb3.H0728 as tb3_H0728"
        sSql &= ",tb3.H0729 as tb3_H0729"
        sSql &= ",tb3.H0704 as tb3_H0704"
        sSql &= ",tb3.H0705 as tb3_H0705"
        sSql &= ",tb3.H0707 as tb3_H0707"
        sSql &= ",tb3.H0708 as tb3_H0708"
        sSql &= ",tb3.H0709 as tb3_H0709"
        sSql &= ",tb3.H0706 as tb3_H0706"
        sSql &= ",tb3.H1121 as tb3_H1121"
        sSql &= ",tb3.H1122 as tb3_H1122"
        sSql &= ",tb3.H0726 as tb3_H0726"
        sSql &= ",tb3.H1131 as tb3_H1131"
        sSql &= ",tb3.H1132 as tb3_H1132"
        sSql &= ",tb4.H0754 as tb4_H0754"
        sSql &= ",tb4.H0755 as tb4_H0755"
        sSql &= ",tb4.H0756 as tb4_H0756"
        sSql &= ",tb4.H0757 as tb4_H0757"
        sSql &= ",tb4.H0758 as tb4_H0758"
        sSql &= ",tb4.H0759 as tb4_H0759"
        sSql &= ",tb4.H0734 as tb4_H0734"
        sSql &= ",tb4.H0735 as tb4_H0735"
        sSql &= ",tb4.H0736 as tb4_H0736"
        sSql &= ",tb4.H0737 as tb4_H0737"
        sSql &= ",tb4.H0738 as tb4_H0738"
        sSql &= ",tb4.H0739 as tb4_H0739"
        sSql &= ",tb4.H1141 as tb4_H1141"
        sSql &= ",tb4.H1142 as tb4_H1142"
        sSql &= ",tb4.H1151 as tb4_H1151"
        sSql &= ",tb4.H1152 as tb4_H1152"
        sSql &= ",tb5.H1061 as tb5_H1061"
        sSql &= ",tb5.H1062 as tb5_H1062"
        sSql &= ",tb5.H1063 as tb5_H1063"
        sSql &= ",tb5.H1071 as tb5_H1071"
        sSql &= ",tb5.H1072 as tb5_H1072"
        sSql &= ",tb5.H1073 as tb5_H1073"
        sSql &= ",tb5.H1081 as tb5_H1081"
        sSql &= ",tb5.H1082 as tb5_H1082"
        sSql &= ",tb5.H1083 as tb5_H1083"
        sSql &= ",tb5.H1084 as tb5_H1084"
        sSql &= ",tb5.H1085 as tb5_H1085"
        sSql &= ",tb5.H1086 as tb5_H1086"
        sSql &= ",tb5.H1087 as tb5_H1087"
        sSql &= ",tb5.H1088 as tb5_H1088"
        sSql &= ",tb5.H1091 as tb5_H1091"
        sSql &= ",tb5.H1092 as tb5_H1092"
        sSql &= ",tb5.H1093 as tb5_H1093"
        sSql &= ",tb5.H1094 as tb5_H1094"
        sSql &= ",tb5.H1095 as tb5_H1095"
        sSql &= ",tb5.H1096 as tb5_H1096"
        sSql &= ",tb5.H1097 as tb5_H1097"
        sSql &= ",tb5.H1098 as tb5_H1098"
        sSql &= ",tb5.H1161 as tb5_H1161"
        sSql &= ",tb5.H1171 as tb5_H1171"
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql &= ", jm1.印刷F as jm1_印刷F"
        sSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql &= ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        sSql &= ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        sSql &= ", gm3.GENGO as gm3_GENGO"
        sSql &= ", gm3.SDATE as gm3_SDATE"
        ' DateAdd keeps the day where it can. A gﾈﾝｹﾞﾂ on the 31st of month 5 stepped back three
        ' months lands on the last day of month 2, the 28th or 29th.
        Dim day8 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSql &= ",'" & day8 & "' as stuki"
        sSql &= " from HENKT22 as tb1"
        ' Which rows print is the same as in HT022印21, because the joins and WHERE are unchanged;
        ' only the selected columns differ.
        sSql &= " inner join HENKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sSql &= " inner join HENKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sSql &= " inner join HENKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        sSql &= " inner join HENKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='K'"
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & day8.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & day8.ToString("yyyyMMdd") & "'"
        sSql &= " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        sSql &= " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sSql &= " and  tb1.HCD between 300 and 887 "
        sSql &= " and  "
        sSql &= "(( " & gikbn1.ToString() & " = 0 "
        sSql &= " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        sSql &= ") "
        sSql &= "or ( " & gikbn1.ToString() & "= 1 "
        sSql &= " and   (select SEL from 保険者マスタ where "
        sSql &= " TCD = tb1.TCD"
        sSql &= " and HCD = tb1.HCD"
        sSql &= ")"
        sSql &= "  = 1"
        sSql &= "))"

        sSql &= " ORDER BY tb1.hcd "
        sSql &= ";"

        Try
            '印刷
            If PrintExec("HT022印22", sSql) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The prefix separates this report's failures from those of the other HT022 layouts.
            Throw New Exception("HT022印22" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "HT022印23_Print"
    ''' <summary>
    ''' Same joins and filters as HT022印21, with a different column set for layout HT022印23.
    ''' </summary>
    Public Function HT022印23_Print() As Boolean
        HT022印23_Print = False

        Dim sSql As String = ""
        '抽出
        sSql = "select "
        ' Columns come in groups of three sharing a stem, such as H0181, H0182 and H0183, in each
        ' of the five tables.
        sSql &= " tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.STUKI as tb1_STUKI"
        sSql &= ",tb1.ETUKI as tb1_ETUKI"
        sSql &= ",tb1.H0181 as tb1_H0181"
        sSql &= ",tb1.H0182 as tb1_H0182"
        sSql &= ",tb1.H0183 as tb1_H0183"
        sSql &= ",tb1.H0191 as tb1_H0191"
        sSql &= ",tb1.H0192 as tb1_H0192"
        sSql &= ",tb1.H0193 as tb1_H0193"
        sSql &= ",tb1.H0201 as tb1_H0201"
        sSql &= ",tb1.H0202 as tb1_H0202"
        sSql &= ",tb1.H0203 as tb1_H0203"
        sSql &= ",tb1.H0211 as tb1_H0211"
        sSql &= ",tb1.H0212 as tb1_H0212"
        sSql &= ",tb1.H0213 as tb1_H0213"
        sSql &= ",tb1.H0221 as tb1_H0221"
        sSql &= ",tb1.H0222 as tb1_H0222"
        sSql &= ",tb1.H0223 as tb1_H0223"
        sSql &= ",tb1.H0231 as tb1_H0231"
        sSql &= ",tb1.H0232 as tb1_H0232"
        sSql &= ",tb1.H0233 as tb1_H0233"
        sSql &= ",tb1.H0241 as tb1_H0241"
        sSql &= ",tb1.H0242 as tb1_H0242"
        sSql &= ",tb1.H0243 as tb1_H0243"
        sSql &= ",tb1.H0251 as tb1_H0251"
        sSql &= ",tb1.H0252 as tb1_H0252"
        sSql &= ",tb1.H0253 as tb1_H0253"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ",tb2.H0761 as tb2_H0761"
        sSql &= ",tb2.H0762 as tb2_H0762"
        sSql &= ",tb2.H0763 as tb2_H0763"
        sSql &= ",tb2.H0771 as tb2_H0771"
        sSql &= ",tb2.H0772 as tb2_H0772"
        sSql &= ",tb2.H0773 as tb2_H0773"
        sSql &= ",tb2.H0781 as tb2_H0781"
        sSql &= ",tb2.H0782 as tb2_H0782"
        sSql &= ",tb2.H0783 as tb2_H0783"
        sSql &= ",tb2.H0791 as tb2_H0791"
        sSql &= ",tb2.H0792 as tb2_H0792"
        sSql &= ",tb2.H0793 as tb2_H0793"
        sSql &= ",tb2.H0801 as tb2_H0801"
        sSql &= ",tb2.H0802 as tb2_H0802"
        sSql &= ",tb2.H0803 as tb2_H0803"
        sSql &= ",tb2.H0811 as tb2_H0811"
        sSql &= ",tb2.H0812 as tb2_H0812"
        sSql &= ",tb2.H0813 as tb2_H0813"
        sSql &= ",tb2.H0821 as tb2_H0821"
        sSql &= ",tb2.H0822 as tb2_H0822"
        sSql &= ",tb2.H0823 as tb2_H0823"
        sSql &= ",tb2.H0831 as tb2_H0831"
        sSql &= ",tb2.H0832 as tb2_H0832"
        sSql &= ",tb2.H0833 as tb2_H0833"
        sSql &= ",tb3.H0841 as tb3_H0841"
        sSql &= ",tb3.H0842 as tb3_H0842"
        sSql &= ",tb3.H0843 as tb3_H0843"
        sSql &= ",tb3.H0851 as tb3_H0851"
        sSql &= ",tb3.H0852 as tb3_H0852"
        sSql &= ",tb3.H0853 as tb3_H0853"
        sSql &= ",tb3.H0861 as tb3_H0861"
        sSql &= ",tb3.H0862 as tb3_H0862"
        sSql &= ",tb3.H0863 as tb3_H0863"
        sSql &= ",tb3.H0871 as tb3_H0871"
        sSql &= ",tb3.H0872 as tb3_H0872"
        sSql &= ",tb3.H0873 as tb3_H0873"
        sSql &= ",tb3.H0881 as tb3_H0881"
        sSql &= ",tb3.H0882 as tb3_H0882"
        sSql &= ",tb3.H0883 as tb3_H0883"
        sSql &= ",tb3.H0891 as tb3_H0891"
        sSql &= ",tb3.H0892 as tb3_H0892"
        sSql &= ",tb3.H0893 as tb3_H0893"
        sSql &= ",tb3.H0901 as tb3_H0901"
        sSql &= ",tb3.H0902 as tb3_H0902"
        sSql &= ",tb3.H0903 as tb3_H0903"
        sSql &= ",tb3.H0911 as tb3_H0911"
        sSql &= ",tb3.H0912 as tb3_H0912"
        sSql &= ",tb3.H0913 as tb3_H0913"
        sSql &= ",tb4.H0921 as tb4_H0921"
        sSql &= ",tb4.H0922 as tb4_H0922"
        sSql &= ",tb4.H0923 as tb4_H0923"
        sSql &= ",tb4.H0931 as tb4_H0931"
        sSql &= ",tb4.H0932 as tb4_H0932"
        sSql &= ",tb4.H0933 as tb4_H0933"
        sSql &= ",tb4.H0941 as tb4_H0941"
        sSql &= ",tb4.H0942 as tb4_H0942"
        sSql &= ",tb4.H0943 as tb4_H0943"
        sSql &= ",tb4.H0951 as tb4_H0951"
        sSql &= ",tb4.H0952 as tb4_H0952"
        sSql &= ",tb4.H0953 as tb4_H0953"
        sSql &= ",tb4.H0961 as tb4_H0961"
        sSql &= ",tb4.H0962 as tb4_H0962"
        sSql &= ",tb4.H0963 as tb4_H0963"
        sSql &= ",tb4.H0971 as tb4_H0971"
        sSql &= ",tb4.H0972 as tb4_H0972"
        sSql &= ",tb4.H0973 as tb4_H0973"
        sSql &= ",tb4.H0981 as tb4_H0981"
        sSql &= ",tb4.H0982 as tb4_H0982"
        sSql &= ",tb4.H0983 as tb4_H0983"
        sSql &= ",tb4.H0991 as tb4_H0991"
        sSql &= ",tb4.H0992 as tb4_H0992"
        sSql &= ",tb4.H0993 as tb4_H0993"
        sSql &= ",tb5.H1181 as tb5_H1181"
        sSql &= ",tb5.H1182 as tb5_H1182"
        sSql &= ",tb5.H1183 as tb5_H1183"
        sSql &= ",tb5.H1191 as tb5_H1191"
        sSql &= ",tb5.H1192 as tb5_H1192"
        sSql &= ",tb5.H1193 as tb5_H1193"
        sSql &= ",tb5.H1201 as tb5_H1201"
        sSql &= ",tb5.H1202 as tb5_H1202"
        sSql &= ",tb5.H1203 as tb5_H1203"
        sSql &= ",tb5.H1211 as tb5_H1211"
        sSql &= ",tb5.H1212 as tb5_H1212"
        sSql &= ",tb5.H1213 as tb5_H1213"
        sSql &= ",tb5.H1221 as tb5_H1221"
        sSql &= ",tb5.H1222 as tb5_H1222"
        sSql &= ",tb5.H1223 as tb5_H1223"
        sSql &= ",tb5.H1231 as tb5_H1231"
        sSql &= ",tb5.H1232 as tb5_H1232"
        sSql &= ",tb5.H1233 as tb5_H1233"
        sSql &= ",tb5.H1241 as tb5_H1241"
        sSql &= ",tb5.H1242 as tb5_H1242"
        sSql &= ",tb5.H1243 as tb5_H1243"
        sSql &= ",tb5.H1251 as tb5_H1251"
        sSql &= ",tb5.H1252 as tb5_H1252"
        sSql &= ",tb5.H1253 as tb5_H1253"
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql &= ", jm1.印刷F as jm1_印刷F"
        sSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql &= ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        sSql &= ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        sSql &= ", gm3.GENGO as gm3_GENGO"
        sSql &= ", gm3.SDATE as gm3_SDATE"
        ' The step boundary sits between 299 and 300. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 299 steps three months, and 300
        ' steps two.
        Dim day8 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSql &= ",'" & day8 & "' as stuki"
        sSql &= " from HENKT22 as tb1"
        sSql &= " inner join HENKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sSql &= " inner join HENKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sSql &= " inner join HENKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        sSql &= " inner join HENKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='K'"
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & day8.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & day8.ToString("yyyyMMdd") & "'"
        sSql &= " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        sSql &= " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sSql &= " and  tb1.HCD between 300 and 887 "
        sSql &= " and  "
        sSql &= "(( " & gikbn1.ToString() & " = 0 "
        sSql &= " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        sSql &= ") "
        sSql &= "or ( " & gikbn1.ToString() & "= 1 "
        sSql &= " and   (select SEL from 保険者マスタ where "
        sSql &= " TCD = tb1.TCD"
        sSql &= " and HCD = tb1.HCD"
        sSql &= ")"
        sSql &= "  = 1"
        sSql &= "))"

        sSql &= " ORDER BY tb1.hcd "
        sSql &= ";"

        Try
            '印刷
            If PrintExec("HT022印23", sSql) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The prefix names the third HT022 layout, which shares its joins with 印21 and 印22.
            Throw New Exception("HT022印23" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "JT02印6_Print"
    ''' <summary>
    ''' Same shape as HT02印6 but reads JISKT02 and joins 状況F on division 'S'. JT02印7 uses the
    ''' identical query.
    ''' </summary>
    Public Function JT02印6_Print() As Boolean
        JT02印6_Print = False

        Dim sSql As String = ""
        '抽出
        sSql = "select "
        ' The columns use J names, and TCD and HCD come earlier than in HT02印6. The order does not
        ' matter, because the layout binds fields by alias name.
        sSql &= " tb1.J0014 as tb1_J0014"
        sSql &= ",tb1.J0004 as tb1_J0004"
        sSql &= ",tb1.J0294 as tb1_J0294"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.J0101 as tb1_J0101"
        sSql &= ",tb1.J0102 as tb1_J0102"
        sSql &= ",tb1.J0103 as tb1_J0103"
        sSql &= ",tb1.J0061 as tb1_J0061"
        sSql &= ",tb1.J0062 as tb1_J0062"
        sSql &= ",tb1.J0063 as tb1_J0063"
        sSql &= ",tb1.J0064 as tb1_J0064"
        sSql &= ",tb1.J0065 as tb1_J0065"
        sSql &= ",tb1.J0071 as tb1_J0071"
        sSql &= ",tb1.J0072 as tb1_J0072"
        sSql &= ",tb1.J0073 as tb1_J0073"
        sSql &= ",tb1.J0074 as tb1_J0074"
        sSql &= ",tb1.J0075 as tb1_J0075"
        sSql &= ",tb1.J0081 as tb1_J0081"
        sSql &= ",tb1.J0082 as tb1_J0082"
        sSql &= ",tb1.J0083 as tb1_J0083"
        sSql &= ",tb1.J0084 as tb1_J0084"
        sSql &= ",tb1.J0085 as tb1_J0085"
        sSql &= ",tb1.J0091 as tb1_J0091"
        sSql &= ",tb1.J0092 as tb1_J0092"
        sSql &= ",tb1.J0093 as tb1_J0093"
        sSql &= ",tb1.J0094 as tb1_J0094"
        sSql &= ",tb1.J0095 as tb1_J0095"
        sSql &= ",tb1.STUKI as tb1_STUKI"
        sSql &= ",tb1.ETUKI as tb1_ETUKI"
        sSql &= ",tb1.J0015 as tb1_J0015"
        sSql &= ",tb1.J0005 as tb1_J0005"
        sSql &= ",tb1.J0295 as tb1_J0295"
        sSql &= ",tb1.J0105 as tb1_J0105"
        sSql &= ",tb1.J0121 as tb1_J0121"
        sSql &= ",tb1.J0123 as tb1_J0123"
        sSql &= ",tb1.J0124 as tb1_J0124"
        sSql &= ",tb1.J0122 as tb1_J0122"
        sSql &= ",tb1.J0141 as tb1_J0141"
        sSql &= ",tb1.J0142 as tb1_J0142"
        sSql &= ",tb1.J0143 as tb1_J0143"
        sSql &= ",tb1.J0144 as tb1_J0144"
        sSql &= ",tb1.J0145 as tb1_J0145"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql &= ", jm1.印刷F as jm1_印刷F"
        sSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql &= ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        sSql &= ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        sSql &= ", gm3.GENGO as gm3_GENGO"
        sSql &= ", gm3.SDATE as gm3_SDATE"
        ' For a gﾈﾝｹﾞﾂ in month 12 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 400, the two-month step gives month 10 of the
        ' same year.
        Dim day8 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSql &= ",'" & day8 & "' as stuki"
        ' JISKT02 takes the place of HENKT02. The rest follows the HT02印6 pattern, but joins 状況F
        ' on division 'S'.
        sSql &= " from JISKT02 as tb1"
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Division 'S' here, where the HENKT reports use 'K'; the two must not be swapped.
        sSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='S'"
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & day8.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & day8.ToString("yyyyMMdd") & "'"
        sSql &= " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        sSql &= " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sSql &= " and  tb1.HCD between 300 and 887 "
        sSql &= " and  ("
        sSql &= " (  " & gikbn1.ToString() & " = 0 " '状況対象が個別は保険者コードが条件にいる
        sSql &= " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sSql &= " ) "
        sSql &= " or  ("
        sSql &= "  " & gikbn1.ToString() & "= 1 " '状況対象が一括は選択フラグが１かどうか
        sSql &= " and  "
        sSql &= " (select SEL from 保険者マスタ where "
        sSql &= " TCD = tb1.TCD"
        sSql &= " and HCD = tb1.HCD"
        sSql &= ")"
        sSql &= "  = 1"
        sSql &= " ) "
        sSql &= ")"

        sSql &= " ORDER BY tb1.hcd "
        sSql &= ";"

        Try
            '印刷
            If PrintExec("JT02印6", sSql) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The prefix names the JISKT02 report, whose SQL JT02印7 repeats.
            Throw New Exception("JT02印6" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "JT02印7_Print"
    ''' <summary>
    ''' Same query as JT02印6 with layout JT02印7; keep the two in step.
    ''' </summary>
    Public Function JT02印7_Print() As Boolean
        JT02印7_Print = False

        Dim sSql As String = ""
        '抽出
        sSql = "select "
        ' The select list is identical to JT02印6, so the 印7 layout needs fields for the same
        ' aliases.
        sSql &= " tb1.J0014 as tb1_J0014"
        sSql &= ",tb1.J0004 as tb1_J0004"
        sSql &= ",tb1.J0294 as tb1_J0294"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.J0101 as tb1_J0101"
        sSql &= ",tb1.J0102 as tb1_J0102"
        sSql &= ",tb1.J0103 as tb1_J0103"
        sSql &= ",tb1.J0061 as tb1_J0061"
        sSql &= ",tb1.J0062 as tb1_J0062"
        sSql &= ",tb1.J0063 as tb1_J0063"
        sSql &= ",tb1.J0064 as tb1_J0064"
        sSql &= ",tb1.J0065 as tb1_J0065"
        sSql &= ",tb1.J0071 as tb1_J0071"
        sSql &= ",tb1.J0072 as tb1_J0072"
        sSql &= ",tb1.J0073 as tb1_J0073"
        sSql &= ",tb1.J0074 as tb1_J0074"
        sSql &= ",tb1.J0075 as tb1_J0075"
        sSql &= ",tb1.J0081 as tb1_J0081"
        sSql &= ",tb1.J0082 as tb1_J0082"
        sSql &= ",tb1.J0083 as tb1_J0083"
        sSql &= ",tb1.J0084 as tb1_J0084"
        sSql &= ",tb1.J0085 as tb1_J0085"
        sSql &= ",tb1.J0091 as tb1_J0091"
        sSql &= ",tb1.J0092 as tb1_J0092"
        sSql &= ",tb1.J0093 as tb1_J0093"
        sSql &= ",tb1.J0094 as tb1_J0094"
        sSql &= ",tb1.J0095 as tb1_J0095"
        sSql &= ",tb1.STUKI as tb1_STUKI"
        sSql &= ",tb1.ETUKI as tb1_ETUKI"
        sSql &= ",tb1.J0015 as tb1_J0015"
        sSql &= ",tb1.J0005 as tb1_J0005"
        sSql &= ",tb1.J0295 as tb1_J0295"
        sSql &= ",tb1.J0105 as tb1_J0105"
        sSql &= ",tb1.J0121 as tb1_J0121"
        sSql &= ",tb1.J0123 as tb1_J0123"
        sSql &= ",tb1.J0124 as tb1_J0124"
        sSql &= ",tb1.J0122 as tb1_J0122"
        sSql &= ",tb1.J0141 as tb1_J0141"
        sSql &= ",tb1.J0142 as tb1_J0142"
        sSql &= ",tb1.J0143 as tb1_J0143"
        sSql &= ",tb1.J0144 as tb1_J0144"
        sSql &= ",tb1.J0145 as tb1_J0145"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql &= ", jm1.印刷F as jm1_印刷F"
        sSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql &= ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        sSql &= ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        sSql &= ", gm3.GENGO as gm3_GENGO"
        sSql &= ", gm3.SDATE as gm3_SDATE"
        ' Same derivation as every other report. With code 0 and a gﾈﾝｹﾞﾂ in month 3, it gives
        ' month 12 of the previous year.
        Dim day8 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSql &= ",'" & day8 & "' as stuki"
        sSql &= " from JISKT02 as tb1"
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='S'"
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & day8.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & day8.ToString("yyyyMMdd") & "'"
        sSql &= " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        sSql &= " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sSql &= " and  tb1.HCD between 300 and 887 "
        sSql &= " and  ("
        sSql &= " (  " & gikbn1.ToString() & " = 0 " '状況対象が個別は保険者コードが条件にいる
        sSql &= " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sSql &= " ) "
        sSql &= " or  ("
        sSql &= "  " & gikbn1.ToString() & "= 1 " '状況対象が一括は選択フラグが１かどうか
        sSql &= " and  "
        sSql &= " (select SEL from 保険者マスタ where "
        sSql &= " TCD = tb1.TCD"
        sSql &= " and HCD = tb1.HCD"
        sSql &= ")"
        sSql &= "  = 1"
        sSql &= " ) "
        sSql &= ")"

        sSql &= " ORDER BY tb1.hcd "
        sSql &= ";"

        Try
            '印刷
            If PrintExec("JT02印7", sSql) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The prefix is the only way to tell a JT02印7 failure from a JT02印6 one.
            Throw New Exception("JT02印7" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "JT022印61_Print"
    ''' <summary>
    ''' Joins JISKT22 with JISKT222 to JISKT225, division 'S', with the same year, TCD and code
    ''' filters; 印62 and 印63 share the tables.
    ''' </summary>
    Public Function JT022印61_Print() As Boolean
        JT022印61_Print = False

        Dim sSql As String = ""
        '抽出
        sSql = "select "
        ' Here the J1261 to J1297 groups are read from JISKT22 (tb1). HT022印21 reads its H1261 to
        ' H1297 groups from HENKT225 instead.
        sSql &= " tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.J0012 as tb1_J0012"
        sSql &= ",tb1.J0011 as tb1_J0011"
        sSql &= ",tb1.J0021 as tb1_J0021"
        sSql &= ",tb1.J0051 as tb1_J0051"
        sSql &= ",tb1.J0071 as tb1_J0071"
        sSql &= ",tb1.J0081 as tb1_J0081"
        sSql &= ",tb1.J0013 as tb1_J0013"
        sSql &= ",tb1.J0014 as tb1_J0014"
        sSql &= ",tb1.J0017 as tb1_J0017"
        sSql &= ",tb1.J0023 as tb1_J0023"
        sSql &= ",tb1.J0024 as tb1_J0024"
        sSql &= ",tb1.J0027 as tb1_J0027"
        sSql &= ",tb1.J0052 as tb1_J0052"
        sSql &= ",tb1.J0053 as tb1_J0053"
        sSql &= ",tb1.J0054 as tb1_J0054"
        sSql &= ",tb1.J0057 as tb1_J0057"
        sSql &= ",tb1.J0072 as tb1_J0072"
        sSql &= ",tb1.J0073 as tb1_J0073"
        sSql &= ",tb1.J0074 as tb1_J0074"
        sSql &= ",tb1.J0077 as tb1_J0077"
        sSql &= ",tb1.J0082 as tb1_J0082"
        sSql &= ",tb1.J0083 as tb1_J0083"
        sSql &= ",tb1.J0084 as tb1_J0084"
        sSql &= ",tb1.J0087 as tb1_J0087"
        sSql &= ",tb1.J0301 as tb1_J0301"
        sSql &= ",tb1.J0302 as tb1_J0302"
        sSql &= ",tb1.J0303 as tb1_J0303"
        sSql &= ",tb1.J0304 as tb1_J0304"
        sSql &= ",tb1.J0307 as tb1_J0307"
        sSql &= ",tb1.STUKI as tb1_STUKI"
        sSql &= ",tb1.ETUKI as tb1_ETUKI"
        sSql &= ",tb1.J0031 as tb1_J0031"
        sSql &= ",tb1.J0041 as tb1_J0041"
        sSql &= ",tb1.J0032 as tb1_J0032"
        sSql &= ",tb1.J0042 as tb1_J0042"
        sSql &= ",tb1.J0033 as tb1_J0033"
        sSql &= ",tb1.J0043 as tb1_J0043"
        sSql &= ",tb1.J0034 as tb1_J0034"
        sSql &= ",tb1.J0044 as tb1_J0044"
        sSql &= ",tb1.J0037 as tb1_J0037"
        sSql &= ",tb1.J0047 as tb1_J0047"
        sSql &= ",tb1.J1261 as tb1_J1261"
        sSql &= ",tb1.J1262 as tb1_J1262"
        sSql &= ",tb1.J1263 as tb1_J1263"
        sSql &= ",tb1.J1264 as tb1_J1264"
        sSql &= ",tb1.J1267 as tb1_J1267"
        sSql &= ",tb1.J1271 as tb1_J1271"
        sSql &= ",tb1.J1272 as tb1_J1272"
        sSql &= ",tb1.J1273 as tb1_J1273"
        sSql &= ",tb1.J1274 as tb1_J1274"
        sSql &= ",tb1.J1277 as tb1_J1277"
        sSql &= ",tb1.J1281 as tb1_J1281"
        sSql &= ",tb1.J1282 as tb1_J1282"
        sSql &= ",tb1.J1283 as tb1_J1283"
        sSql &= ",tb1.J1284 as tb1_J1284"
        sSql &= ",tb1.J1287 as tb1_J1287"
        sSql &= ",tb1.J1291 as tb1_J1291"
        sSql &= ",tb1.J1292 as tb1_J1292"
        sSql &= ",tb1.J1293 as tb1_J1293"
        sSql &= ",tb1.J1294 as tb1_J1294"
        sSql &= ",tb1.J1297 as tb1_J1297"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ",tb2.J0312 as tb2_J0312"
        sSql &= ",tb2.J0311 as tb2_J0311"
        sSql &= ",tb2.J0331 as tb2_J0331"
        sSql &= ",tb2.J0361 as tb2_J0361"
        sSql &= ",tb2.J0381 as tb2_J0381"
        sSql &= ",tb2.J0391 as tb2_J0391"
        sSql &= ",tb2.J0313 as tb2_J0313"
        sSql &= ",tb2.J0314 as tb2_J0314"
        sSql &= ",tb2.J0317 as tb2_J0317"
        sSql &= ",tb2.J0333 as tb2_J0333"
        sSql &= ",tb2.J0334 as tb2_J0334"
        sSql &= ",tb2.J0337 as tb2_J0337"
        sSql &= ",tb2.J0362 as tb2_J0362"
        sSql &= ",tb2.J0363 as tb2_J0363"
        sSql &= ",tb2.J0364 as tb2_J0364"
        sSql &= ",tb2.J0367 as tb2_J0367"
        sSql &= ",tb2.J0382 as tb2_J0382"
        sSql &= ",tb2.J0383 as tb2_J0383"
        sSql &= ",tb2.J0384 as tb2_J0384"
        sSql &= ",tb2.J0387 as tb2_J0387"
        sSql &= ",tb2.J0392 as tb2_J0392"
        sSql &= ",tb2.J0393 as tb2_J0393"
        sSql &= ",tb2.J0394 as tb2_J0394"
        sSql &= ",tb2.J0397 as tb2_J0397"
        sSql &= ",tb2.J0321 as tb2_J0321"
        sSql &= ",tb2.J0322 as tb2_J0322"
        sSql &= ",tb2.J0323 as tb2_J0323"
        sSql &= ",tb2.J0324 as tb2_J0324"
        sSql &= ",tb2.J0327 as tb2_J0327"
        ' tb2 adds the J3001 to J3087 groups after the columns that follow the HENKT222 pattern.
        sSql &= ",tb2.J3001 as tb2_J3001"
        sSql &= ",tb2.J3002 as tb2_J3002"
        sSql &= ",tb2.J3003 as tb2_J3003"
        sSql &= ",tb2.J3004 as tb2_J3004"
        sSql &= ",tb2.J3007 as tb2_J3007"
        sSql &= ",tb2.J3011 as tb2_J3011"
        sSql &= ",tb2.J3012 as tb2_J3012"
        sSql &= ",tb2.J3013 as tb2_J3013"
        sSql &= ",tb2.J3014 as tb2_J3014"
        sSql &= ",tb2.J3017 as tb2_J3017"
        sSql &= ",tb2.J3021 as tb2_J3021"
        sSql &= ",tb2.J3023 as tb2_J3023"
        sSql &= ",tb2.J3024 as tb2_J3024"
        sSql &= ",tb2.J3027 as tb2_J3027"
        sSql &= ",tb2.J3051 as tb2_J3051"
        sSql &= ",tb2.J3052 as tb2_J3052"
        sSql &= ",tb2.J3053 as tb2_J3053"
        sSql &= ",tb2.J3054 as tb2_J3054"
        sSql &= ",tb2.J3057 as tb2_J3057"
        sSql &= ",tb2.J3071 as tb2_J3071"
        sSql &= ",tb2.J3072 as tb2_J3072"
        sSql &= ",tb2.J3073 as tb2_J3073"
        sSql &= ",tb2.J3074 as tb2_J3074"
        sSql &= ",tb2.J3077 as tb2_J3077"
        sSql &= ",tb2.J3081 as tb2_J3081"
        sSql &= ",tb2.J3082 as tb2_J3082"
        sSql &= ",tb2.J3083 as tb2_J3083"
        sSql &= ",tb2.J3084 as tb2_J3084"
        sSql &= ",tb2.J3087 as tb2_J3087"
        sSql &= ",tb3.J0402 as tb3_J0402"
        sSql &= ",tb3.J0401 as tb3_J0401"
        sSql &= ",tb3.J0421 as tb3_J0421"
        sSql &= ",tb3.J0451 as tb3_J0451"
        sSql &= ",tb3.J0471 as tb3_J0471"
        sSql &= ",tb3.J0481 as tb3_J0481"
        sSql &= ",tb3.J0403 as tb3_J0403"
        sSql &= ",tb3.J0404 as tb3_J0404"
        sSql &= ",tb3.J0407 as tb3_J0407"
        sSql &= ",tb3.J0423 as tb3_J0423"
        sSql &= ",tb3.J0424 as tb3_J0424"
        sSql &= ",tb3.J0427 as tb3_J0427"
        sSql &= ",tb3.J0452 as tb3_J0452"
        sSql &= ",tb3.J0453 as tb3_J0453"
        sSql &= ",tb3.J0454 as tb3_J0454"
        sSql &= ",tb3.J0457 as tb3_J0457"
        sSql &= ",tb3.J0472 as tb3_J0472"
        sSql &= ",tb3.J0473 as tb3_J0473"
        sSql &= ",tb3.J0474 as tb3_J0474"
        sSql &= ",tb3.J0477 as tb3_J0477"
        sSql &= ",tb3.J0482 as tb3_J0482"
        sSql &= ",tb3.J0483 as tb3_J0483"
        sSql &= ",tb3.J0484 as tb3_J0484"
        sSql &= ",tb3.J0487 as tb3_J0487"
        sSql &= ",tb3.J0411 as tb3_J0411"
        sSql &= ",tb3.J0412 as tb3_J0412"
        sSql &= ",tb3.J0413 as tb3_J0413"
        sSql &= ",tb3.J0414 as tb3_J0414"
        sSql &= ",tb3.J0417 as tb3_J0417"
        ' tb3 carries the J1001 to J1087 groups. HT022印21 reads its H1001 to H1057 groups from its
        ' fifth table instead.
        sSql &= ",tb3.J1002 as tb3_J1002"
        sSql &= ",tb3.J1001 as tb3_J1001"
        sSql &= ",tb3.J1021 as tb3_J1021"
        sSql &= ",tb3.J1051 as tb3_J1051"
        sSql &= ",tb3.J1071 as tb3_J1071"
        sSql &= ",tb3.J1081 as tb3_J1081"
        sSql &= ",tb3.J1003 as tb3_J1003"
        sSql &= ",tb3.J1004 as tb3_J1004"
        sSql &= ",tb3.J1007 as tb3_J1007"
        sSql &= ",tb3.J1023 as tb3_J1023"
        sSql &= ",tb3.J1024 as tb3_J1024"
        sSql &= ",tb3.J1027 as tb3_J1027"
        sSql &= ",tb3.J1052 as tb3_J1052"
        sSql &= ",tb3.J1053 as tb3_J1053"
        sSql &= ",tb3.J1054 as tb3_J1054"
        sSql &= ",tb3.J1057 as tb3_J1057"
        sSql &= ",tb3.J1072 as tb3_J1072"
        sSql &= ",tb3.J1073 as tb3_J1073"
        sSql &= ",tb3.J1074 as tb3_J1074"
        sSql &= ",tb3.J1077 as tb3_J1077"
        sSql &= ",tb3.J1082 as tb3_J1082"
        sSql &= ",tb3.J1083 as tb3_J1083"
        sSql &= ",tb3.J1084 as tb3_J1084"
        sSql &= ",tb3.J1087 as tb3_J1087"
        sSql &= ",tb3.J1011 as tb3_J1011"
        sSql &= ",tb3.J1012 as tb3_J1012"
        sSql &= ",tb3.J1013 as tb3_J1013"
        sSql &= ",tb3.J1014 as tb3_J1014"
        sSql &= ",tb3.J1017 as tb3_J1017"
        sSql &= ",tb4.J0492 as tb4_J0492"
        sSql &= ",tb4.J0491 as tb4_J0491"
        sSql &= ",tb4.J0511 as tb4_J0511"
        sSql &= ",tb4.J0541 as tb4_J0541"
        sSql &= ",tb4.J0561 as tb4_J0561"
        sSql &= ",tb4.J0571 as tb4_J0571"
        sSql &= ",tb4.J0493 as tb4_J0493"
        sSql &= ",tb4.J0494 as tb4_J0494"
        sSql &= ",tb4.J0497 as tb4_J0497"
        sSql &= ",tb4.J0513 as tb4_J0513"
        sSql &= ",tb4.J0514 as tb4_J0514"
        sSql &= ",tb4.J0517 as tb4_J0517"
        sSql &= ",tb4.J0542 as tb4_J0542"
        sSql &= ",tb4.J0543 as tb4_J0543"
        sSql &= ",tb4.J0544 as tb4_J0544"
        sSql &= ",tb4.J0547 as tb4_J0547"
        sSql &= ",tb4.J0562 as tb4_J0562"
        sSql &= ",tb4.J0563 as tb4_J0563"
        sSql &= ",tb4.J0564 as tb4_J0564"
        sSql &= ",tb4.J0567 as tb4_J0567"
        sSql &= ",tb4.J0572 as tb4_J0572"
        sSql &= ",tb4.J0573 as tb4_J0573"
        sSql &= ",tb4.J0574 as tb4_J0574"
        sSql &= ",tb4.J0577 as tb4_J0577"
        sSql &= ",tb4.J0501 as tb4_J0501"
        sSql &= ",tb4.J0502 as tb4_J0502"
        sSql &= ",tb4.J0503 as tb4_J0503"
        sSql &= ",tb4.J0504 as tb4_J0504"
        sSql &= ",tb4.J0507 as tb4_J0507"
        ' tb5 (JISKT225) supplies the J2001 to J2087 groups.
        sSql &= ",tb5.J2001 as tb5_J2001"
        sSql &= ",tb5.J2002 as tb5_J2002"
        sSql &= ",tb5.J2003 as tb5_J2003"
        sSql &= ",tb5.J2004 as tb5_J2004"
        sSql &= ",tb5.J2007 as tb5_J2007"
        sSql &= ",tb5.J2011 as tb5_J2011"
        sSql &= ",tb5.J2012 as tb5_J2012"
        sSql &= ",tb5.J2013 as tb5_J2013"
        sSql &= ",tb5.J2014 as tb5_J2014"
        sSql &= ",tb5.J2017 as tb5_J2017"
        sSql &= ",tb5.J2021 as tb5_J2021"
        sSql &= ",tb5.J2023 as tb5_J2023"
        sSql &= ",tb5.J2024 as tb5_J2024"
        sSql &= ",tb5.J2027 as tb5_J2027"
        sSql &= ",tb5.J2051 as tb5_J2051"
        sSql &= ",tb5.J2052 as tb5_J2052"
        sSql &= ",tb5.J2053 as tb5_J2053"
        sSql &= ",tb5.J2054 as tb5_J2054"
        sSql &= ",tb5.J2057 as tb5_J2057"
        sSql &= ",tb5.J2071 as tb5_J2071"
        sSql &= ",tb5.J2072 as tb5_J2072"
        sSql &= ",tb5.J2073 as tb5_J2073"
        sSql &= ",tb5.J2074 as tb5_J2074"
        sSql &= ",tb5.J2077 as tb5_J2077"
        sSql &= ",tb5.J2081 as tb5_J2081"
        sSql &= ",tb5.J2082 as tb5_J2082"
        sSql &= ",tb5.J2083 as tb5_J2083"
        sSql &= ",tb5.J2084 as tb5_J2084"
        sSql &= ",tb5.J2087 as tb5_J2087"
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql &= ", jm1.印刷F as jm1_印刷F"
        sSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql &= ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        sSql &= ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        sSql &= ", gm3.GENGO as gm3_GENGO"
        sSql &= ", gm3.SDATE as gm3_SDATE"
        ' The year wraps as expected: a gﾈﾝｹﾞﾂ in month 2 stepped back three months gives month 11
        ' of the previous year.
        Dim day8 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSql &= ",'" & day8 & "' as stuki"
        ' JISKT22 supplies the rows. The inner joins to JISKT222 to JISKT225 can only remove rows,
        ' as long as each table holds one row per key.
        sSql &= " from JISKT22 as tb1"
        ' Inner joins: a key missing from any of JISKT222 to JISKT225 drops the whole row from the
        ' report.
        sSql &= " inner join JISKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sSql &= " inner join JISKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sSql &= " inner join JISKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        sSql &= " inner join JISKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='S'"
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & day8.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & day8.ToString("yyyyMMdd") & "'"
        sSql &= " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        sSql &= " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sSql &= " and  tb1.HCD between 300 and 887 "
        sSql &= " and  "
        sSql &= "(( " & gikbn1.ToString() & " = 0 "
        sSql &= " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        sSql &= ") "
        sSql &= "or ( " & gikbn1.ToString() & "= 1 "
        sSql &= " and   (select SEL from 保険者マスタ where "
        sSql &= " TCD = tb1.TCD"
        sSql &= " and HCD = tb1.HCD"
        sSql &= ")"
        sSql &= "  = 1"
        sSql &= "))"

        sSql &= " ORDER BY tb1.hcd "
        sSql &= ";"

        Try
            '印刷
            If PrintExec("JT022印61", sSql) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The prefix separates this report's failures from those of 印62 and 印63, which read
            ' the same tables.
            Throw New Exception("JT022印61" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "JT022印62_Print"
    ''' <summary>
    ''' Same joins and filters as JT022印61, with a different column set for layout JT022印62.
    ''' </summary>
    Public Function JT022印62_Print() As Boolean
        JT022印62_Print = False

        Dim sSql As String = ""
        '抽出
        sSql = "select "
        sSql &= " tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.J0111 as tb1_J0111"
        sSql &= ",tb1.J0112 as tb1_J0112"
        sSql &= ",tb1.J0114 as tb1_J0114"
        sSql &= ",tb1.J0115 as tb1_J0115"
        sSql &= ",tb1.J0116 as tb1_J0116"
        sSql &= ",tb1.J0118 as tb1_J0118"
        sSql &= ",tb1.J0091 as tb1_J0091"
        sSql &= ",tb1.J0092 as tb1_J0092"
        sSql &= ",tb1.J0094 as tb1_J0094"
        sSql &= ",tb1.J0095 as tb1_J0095"
        sSql &= ",tb1.J0096 as tb1_J0096"
        sSql &= ",tb1.J0098 as tb1_J0098"
        sSql &= ",tb1.STUKI as tb1_STUKI"
        sSql &= ",tb1.ETUKI as tb1_ETUKI"
        ' J4061 to J4073, J4161 and J4171 come from tb1 here. The matching H1061 to H1073, H1161
        ' and H1171 columns of HT022印22 come from its tb5.
        sSql &= ",tb1.J4061 as tb1_J4061"
        sSql &= ",tb1.J4062 as tb1_J4062"
        sSql &= ",tb1.J4063 as tb1_J4063"
        sSql &= ",tb1.J4071 as tb1_J4071"
        sSql &= ",tb1.J4072 as tb1_J4072"
        sSql &= ",tb1.J4073 as tb1_J4073"
        sSql &= ",tb1.J4161 as tb1_J4161"
        sSql &= ",tb1.J4171 as tb1_J4171"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ",tb2.J0694 as tb2_J0694"
        sSql &= ",tb2.J0695 as tb2_J0695"
        sSql &= ",tb2.J0697 as tb2_J0697"
        sSql &= ",tb2.J0698 as tb2_J0698"
        sSql &= ",tb2.J0699 as tb2_J0699"
        sSql &= ",tb2.J0674 as tb2_J0674"
        sSql &= ",tb2.J0675 as tb2_J0675"
        sSql &= ",tb2.J0677 as tb2_J0677"
        sSql &= ",tb2.J0678 as tb2_J0678"
        sSql &= ",tb2.J0679 as tb2_J0679"
        sSql &= ",tb2.J0676 as tb2_J0676"
        sSql &= ",tb2.J4101 as tb2_J4101"
        sSql &= ",tb2.J4102 as tb2_J4102"
        sSql &= ",tb2.J0696 as tb2_J0696"
        sSql &= ",tb2.J4111 as tb2_J4111"
        sSql &= ",tb2.J4112 as tb2_J4112"
        sSql &= ",tb3.J0724 as tb3_J0724"
        sSql &= ",tb3.J0725 as tb3_J0725"
        sSql &= ",tb3.J0727 as tb3_J0727"
        sSql &= ",tb3.J0728 as tb3_J0728"
        sSql &= ",tb3.J0729 as tb3_J0729"
        sSql &= ",tb3.J0704 as tb3_J0704"
        sSql &= ",tb3.J0705 as tb3_J0705"
        sSql &= ",tb3.J0707 as tb3_J0707"
        sSql &= ",tb3.J0708 as tb3_J0708"
        sSql &= ",tb3.J0709 as tb3_J0709"
        sSql &= ",tb3.J0706 as tb3_J0706"
        sSql &= ",tb3.J4121 as tb3_J4121"
        sSql &= ",tb3.J4122 as tb3_J4122"
        sSql &= ",tb3.J0726 as tb3_J0726"
        sSql &= ",tb3.J4131 as tb3_J4131"
        sSql &= ",tb3.J4132 as tb3_J4132"
        sSql &= ",tb4.J0754 as tb4_J0754"
        sSql &= ",tb4.J0755 as tb4_J0755"
        sSql &= ",tb4.J0756 as tb4_J0756"
        sSql &= ",tb4.J0757 as tb4_J0757"
        sSql &= ",tb4.J0758 as tb4_J0758"
        sSql &= ",tb4.J0759 as tb4_J0759"
        sSql &= ",tb4.J0734 as tb4_J0734"
        sSql &= ",tb4.J0735 as tb4_J0735"
        sSql &= ",tb4.J0736 as tb4_J0736"
        sSql &= ",tb4.J0737 as tb4_J0737"
        sSql &= ",tb4.J0738 as tb4_J0738"
        sSql &= ",tb4.J0739 as tb4_J0739"
        sSql &= ",tb4.J4141 as tb4_J4141"
        sSql &= ",tb4.J4142 as tb4_J4142"
        sSql &= ",tb4.J4151 as tb4_J4151"
        sSql &= ",tb4.J4152 as tb4_J4152"
        ' tb5 keeps the J4081 to J4098 columns, in the same positions as H1081 to H1098 in
        ' HT022印22.
        sSql &= ",tb5.J4081 as tb5_J4081"
        sSql &= ",tb5.J4082 as tb5_J4082"
        sSql &= ",tb5.J4083 as tb5_J4083"
        sSql &= ",tb5.J4084 as tb5_J4084"
        sSql &= ",tb5.J4085 as tb5_J4085"
        sSql &= ",tb5.J4086 as tb5_J4086"
        sSql &= ",tb5.J4087 as tb5_J4087"
        sSql &= ",tb5.J4088 as tb5_J4088"
        sSql &= ",tb5.J4091 as tb5_J4091"
        sSql &= ",tb5.J4092 as tb5_J4092"
        sSql &= ",tb5.J4093 as tb5_J4093"
        sSql &= ",tb5.J4094 as tb5_J4094"
        sSql &= ",tb5.J4095 as tb5_J4095"
        sSql &= ",tb5.J4096 as tb5_J4096"
        sSql &= ",tb5.J4097 as tb5_J4097"
        sSql &= ",tb5.J4098 as tb5_J4098"
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql &= ", jm1.印刷F as jm1_印刷F"
        sSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql &= ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        sSql &= ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        sSql &= ", gm3.GENGO as gm3_GENGO"
        sSql &= ", gm3.SDATE as gm3_SDATE"
        ' For gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 887, the highest code the range admits, the two-month step applies.
        Dim day8 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSql &= ",'" & day8 & "' as stuki"
        sSql &= " from JISKT22 as tb1"
        sSql &= " inner join JISKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sSql &= " inner join JISKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sSql &= " inner join JISKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        sSql &= " inner join JISKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='S'"
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & day8.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & day8.ToString("yyyyMMdd") & "'"
        sSql &= " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        sSql &= " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sSql &= " and  tb1.HCD between 300 and 887 "
        sSql &= " and  "
        sSql &= "(( " & gikbn1.ToString() & " = 0 "
        sSql &= " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        sSql &= ") "
        sSql &= "or ( " & gikbn1.ToString() & "= 1 "
        sSql &= " and   (select SEL from 保険者マスタ where "
        sSql &= " TCD = tb1.TCD"
        sSql &= " and HCD = tb1.HCD"
        sSql &= ")"
        sSql &= "  = 1"
        sSql &= "))"

        sSql &= " ORDER BY tb1.hcd "
        sSql &= ";"

        Try
            '印刷
            If PrintExec("JT022印62", sSql) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The prefix names the second JT022 layout.
            Throw New Exception("JT022印62" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "JT022印63_Print"
    ''' <summary>
    ''' Same joins and filters as JT022印61, with a different column set for layout JT022印63.
    ''' </summary>
    Public Function JT022印63_Print() As Boolean
        JT022印63_Print = False

        Dim sSql As String = ""
        '抽出
        sSql = "select "
        sSql &= " tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.J0181 as tb1_J0181"
        sSql &= ",tb1.J0182 as tb1_J0182"
        sSql &= ",tb1.J0183 as tb1_J0183"
        sSql &= ",tb1.J0191 as tb1_J0191"
        sSql &= ",tb1.J0192 as tb1_J0192"
        sSql &= ",tb1.J0193 as tb1_J0193"
        sSql &= ",tb1.J0201 as tb1_J0201"
        sSql &= ",tb1.J0202 as tb1_J0202"
        sSql &= ",tb1.J0203 as tb1_J0203"
        sSql &= ",tb1.J0211 as tb1_J0211"
        sSql &= ",tb1.J0212 as tb1_J0212"
        sSql &= ",tb1.J0213 as tb1_J0213"
        sSql &= ",tb1.J0221 as tb1_J0221"
        sSql &= ",tb1.J0222 as tb1_J0222"
        sSql &= ",tb1.J0223 as tb1_J0223"
        sSql &= ",tb1.J0231 as tb1_J0231"
        sSql &= ",tb1.J0232 as tb1_J0232"
        sSql &= ",tb1.J0233 as tb1_J0233"
        sSql &= ",tb1.J0241 as tb1_J0241"
        sSql &= ",tb1.J0242 as tb1_J0242"
        sSql &= ",tb1.J0243 as tb1_J0243"
        sSql &= ",tb1.J0251 as tb1_J0251"
        sSql &= ",tb1.J0252 as tb1_J0252"
        sSql &= ",tb1.J0253 as tb1_J0253"
        sSql &= ",tb1.STUKI as tb1_STUKI"
        sSql &= ",tb1.ETUKI as tb1_ETUKI"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ",tb2.J0761 as tb2_J0761"
        sSql &= ",tb2.J0762 as tb2_J0762"
        sSql &= ",tb2.J0763 as tb2_J0763"
        sSql &= ",tb2.J0771 as tb2_J0771"
        sSql &= ",tb2.J0772 as tb2_J0772"
        sSql &= ",tb2.J0773 as tb2_J0773"
        sSql &= ",tb2.J0781 as tb2_J0781"
        sSql &= ",tb2.J0782 as tb2_J0782"
        sSql &= ",tb2.J0783 as tb2_J0783"
        sSql &= ",tb2.J0791 as tb2_J0791"
        sSql &= ",tb2.J0792 as tb2_J0792"
        sSql &= ",tb2.J0793 as tb2_J0793"
        sSql &= ",tb2.J0801 as tb2_J0801"
        sSql &= ",tb2.J0802 as tb2_J0802"
        sSql &= ",tb2.J0803 as tb2_J0803"
        sSql &= ",tb2.J0811 as tb2_J0811"
        sSql &= ",tb2.J0812 as tb2_J0812"
        sSql &= ",tb2.J0813 as tb2_J0813"
        sSql &= ",tb2.J0821 as tb2_J0821"
        sSql &= ",tb2.J0822 as tb2_J0822"
        sSql &= ",tb2.J0823 as tb2_J0823"
        sSql &= ",tb2.J0831 as tb2_J0831"
        sSql &= ",tb2.J0832 as tb2_J0832"
        sSql &= ",tb2.J0833 as tb2_J0833"
        ' tb2 adds the J3091 to J3163 groups to the J0761 to J0833 columns that follow the
        ' HENKT222 pattern.
        sSql &= ",tb2.J3091 as tb2_J3091"
        sSql &= ",tb2.J3092 as tb2_J3092"
        sSql &= ",tb2.J3093 as tb2_J3093"
        sSql &= ",tb2.J3101 as tb2_J3101"
        sSql &= ",tb2.J3102 as tb2_J3102"
        sSql &= ",tb2.J3103 as tb2_J3103"
        sSql &= ",tb2.J3111 as tb2_J3111"
        sSql &= ",tb2.J3112 as tb2_J3112"
        sSql &= ",tb2.J3113 as tb2_J3113"
        sSql &= ",tb2.J3121 as tb2_J3121"
        sSql &= ",tb2.J3122 as tb2_J3122"
        sSql &= ",tb2.J3123 as tb2_J3123"
        sSql &= ",tb2.J3131 as tb2_J3131"
        sSql &= ",tb2.J3132 as tb2_J3132"
        sSql &= ",tb2.J3133 as tb2_J3133"
        sSql &= ",tb2.J3141 as tb2_J3141"
        sSql &= ",tb2.J3142 as tb2_J3142"
        sSql &= ",tb2.J3143 as tb2_J3143"
        sSql &= ",tb2.J3151 as tb2_J3151"
        sSql &= ",tb2.J3152 as tb2_J3152"
        sSql &= ",tb2.J3153 as tb2_J3153"
        sSql &= ",tb2.J3161 as tb2_J3161"
        sSql &= ",tb2.J3162 as tb2_J3162"
        sSql &= ",tb2.J3163 as tb2_J3163"
        sSql &= ",tb3.J0841 as tb3_J0841"
        sSql &= ",tb3.J0842 as tb3_J0842"
        sSql &= ",tb3.J0843 as tb3_J0843"
        sSql &= ",tb3.J0851 as tb3_J0851"
        sSql &= ",tb3.J0852 as tb3_J0852"
        sSql &= ",tb3.J0853 as tb3_J0853"
        sSql &= ",tb3.J0861 as tb3_J0861"
        sSql &= ",tb3.J0862 as tb3_J0862"
        sSql &= ",tb3.J0863 as tb3_J0863"
        sSql &= ",tb3.J0871 as tb3_J0871"
        sSql &= ",tb3.J0872 as tb3_J0872"
        sSql &= ",tb3.J0873 as tb3_J0873"
        sSql &= ",tb3.J0881 as tb3_J0881"
        sSql &= ",tb3.J0882 as tb3_J0882"
        sSql &= ",tb3.J0883 as tb3_J0883"
        sSql &= ",tb3.J0891 as tb3_J0891"
        sSql &= ",tb3.J0892 as tb3_J0892"
        sSql &= ",tb3.J0893 as tb3_J0893"
        sSql &= ",tb3.J0901 as tb3_J0901"
        sSql &= ",tb3.J0902 as tb3_J0902"
        sSql &= ",tb3.J0903 as tb3_J0903"
        sSql &= ",tb3.J0911 as tb3_J0911"
        sSql &= ",tb3.J0912 as tb3_J0912"
        sSql &= ",tb3.J0913 as tb3_J0913"
        ' tb3 adds the J1091 to J1163 groups after the J0841 to J0913 columns.
        sSql &= ",tb3.J1091 as tb3_J1091"
        sSql &= ",tb3.J1092 as tb3_J1092"
        sSql &= ",tb3.J1093 as tb3_J1093"
        sSql &= ",tb3.J1101 as tb3_J1101"
        sSql &= ",tb3.J1102 as tb3_J1102"
        sSql &= ",tb3.J1103 as tb3_J1103"
        sSql &= ",tb3.J1111 as tb3_J1111"
        sSql &= ",tb3.J1112 as tb3_J1112"
        sSql &= ",tb3.J1113 as tb3_J1113"
        sSql &= ",tb3.J1121 as tb3_J1121"
        sSql &= ",tb3.J1122 as tb3_J1122"
        sSql &= ",tb3.J1123 as tb3_J1123"
        sSql &= ",tb3.J1131 as tb3_J1131"
        sSql &= ",tb3.J1132 as tb3_J1132"
        sSql &= ",tb3.J1133 as tb3_J1133"
        sSql &= ",tb3.J1141 as tb3_J1141"
        sSql &= ",tb3.J1142 as tb3_J1142"
        sSql &= ",tb3.J1143 as tb3_J1143"
        sSql &= ",tb3.J1151 as tb3_J1151"
        sSql &= ",tb3.J1152 as tb3_J1152"
        sSql &= ",tb3.J1153 as tb3_J1153"
        sSql &= ",tb3.J1161 as tb3_J1161"
        sSql &= ",tb3.J1162 as tb3_J1162"
        sSql &= ",tb3.J1163 as tb3_J1163"
        sSql &= ",tb4.J0921 as tb4_J0921"
        sSql &= ",tb4.J0922 as tb4_J0922"
        sSql &= ",tb4.J0923 as tb4_J0923"
        sSql &= ",tb4.J0931 as tb4_J0931"
        sSql &= ",tb4.J0932 as tb4_J0932"
        sSql &= ",tb4.J0933 as tb4_J0933"
        sSql &= ",tb4.J0941 as tb4_J0941"
        sSql &= ",tb4.J0942 as tb4_J0942"
        sSql &= ",tb4.J0943 as tb4_J0943"
        sSql &= ",tb4.J0951 as tb4_J0951"
        sSql &= ",tb4.J0952 as tb4_J0952"
        sSql &= ",tb4.J0953 as tb4_J0953"
        sSql &= ",tb4.J0961 as tb4_J0961"
        sSql &= ",tb4.J0962 as tb4_J0962"
        sSql &= ",tb4.J0963 as tb4_J0963"
        sSql &= ",tb4.J0971 as tb4_J0971"
        sSql &= ",tb4.J0972 as tb4_J0972"
        sSql &= ",tb4.J0973 as tb4_J0973"
        sSql &= ",tb4.J0981 as tb4_J0981"
        sSql &= ",tb4.J0982 as tb4_J0982"
        sSql &= ",tb4.J0983 as tb4_J0983"
        sSql &= ",tb4.J0991 as tb4_J0991"
        sSql &= ",tb4.J0992 as tb4_J0992"
        sSql &= ",tb4.J0993 as tb4_J0993"
        ' tb5 (JISKT225) supplies the J2091 to J2163 groups.
        sSql &= ",tb5.J2091 as tb5_J2091"
        sSql &= ",tb5.J2092 as tb5_J2092"
        sSql &= ",tb5.J2093 as tb5_J2093"
        sSql &= ",tb5.J2101 as tb5_J2101"
        sSql &= ",tb5.J2102 as tb5_J2102"
        sSql &= ",tb5.J2103 as tb5_J2103"
        sSql &= ",tb5.J2111 as tb5_J2111"
        sSql &= ",tb5.J2112 as tb5_J2112"
        sSql &= ",tb5.J2113 as tb5_J2113"
        sSql &= ",tb5.J2121 as tb5_J2121"
        sSql &= ",tb5.J2122 as tb5_J2122"
        sSql &= ",tb5.J2123 as tb5_J2123"
        sSql &= ",tb5.J2131 as tb5_J2131"
        sSql &= ",tb5.J2132 as tb5_J2132"
        sSql &= ",tb5.J2133 as tb5_J2133"
        sSql &= ",tb5.J2141 as tb5_J2141"
        sSql &= ",tb5.J2142 as tb5_J2142"
        sSql &= ",tb5.J2143 as tb5_J2143"
        sSql &= ",tb5.J2151 as tb5_J2151"
        sSql &= ",tb5.J2152 as tb5_J2152"
        sSql &= ",tb5.J2153 as tb5_J2153"
        sSql &= ",tb5.J2161 as tb5_J2161"
        sSql &= ",tb5.J2162 as tb5_J2162"
        sSql &= ",tb5.J2163 as tb5_J2163"
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql &= ", jm1.印刷F as jm1_印刷F"
        sSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSql &= ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS"
        sSql &= ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE"
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        sSql &= ", gm3.GENGO as gm3_GENGO"
        sSql &= ", gm3.SDATE as gm3_SDATE"
        ' A gﾈﾝｹﾞﾂ in month 7 gives month 4 for the three-month codes and month 5 for the rest.
        Dim day8 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSql &= ",'" & day8 & "' as stuki"
        sSql &= " from JISKT22 as tb1"
        sSql &= " inner join JISKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sSql &= " inner join JISKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sSql &= " inner join JISKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        sSql &= " inner join JISKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='S'"
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & day8.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & day8.ToString("yyyyMMdd") & "'"
        sSql &= " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        sSql &= " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sSql &= " and  tb1.HCD between 300 and 887 "
        sSql &= " and  "
        sSql &= "(( " & gikbn1.ToString() & " = 0 "
        sSql &= " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        sSql &= ") "
        sSql &= "or ( " & gikbn1.ToString() & "= 1 "
        sSql &= " and   (select SEL from 保険者マスタ where "
        sSql &= " TCD = tb1.TCD"
        sSql &= " and HCD = tb1.HCD"
        sSql &= ")"
        sSql &= "  = 1"
        sSql &= "))"

        sSql &= " ORDER BY tb1.hcd "
        sSql &= ";"

        Try
            '印刷
            If PrintExec("JT022印63", sSql) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The prefix names the third JT022 layout.
            Throw New Exception("JT022印63" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "HJERR印_Print"
    ''' <summary>
    ''' Unlike HJERR印2, this reads every HJERR row with an error code, with no TCD, HCD or year
    ''' filter. Only the era lookups use gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ.
    ''' </summary>
    Public Function HJERR印_Print() As Boolean
        HJERR印_Print = False

        Dim sSql As String = ""
        ' Rows come straight from HJERR, one per stored error, with master names attached. No 状況F
        ' or statistics table is read.
        sSql = "select "
        sSql &= " tb1.TCD as tb1_TCD" 'TCD
        sSql &= ",tb1.HCD as tb1_HCD" 'HCD
        sSql &= ",tb1.NENDO as tb1_NENDO" '年度
        sSql &= ",tb1.TUKI as tb1_TUKI" '報告年月
        sSql &= ",tb1.ERRCD as tb1_ERRCD" 'エラーコード
        ' 様式, ﾁｪｯｸ内容, 左辺, 右辺 and 正誤 are passed through as stored; nothing here computes them.
        sSql &= ",tb1.様式 as tb1_様式"
        sSql &= ",tb1.ﾁｪｯｸ内容 as tb1_ﾁｪｯｸ内容"
        sSql &= ",tb1.左辺 as tb1_左辺"
        sSql &= ",tb1.右辺 as tb1_右辺"
        sSql &= ",tb1.正誤 as tb1_正誤"
        ' gikbn1 goes in as a constant column so the report layout can branch on it; every row
        ' carries the same value.
        sSql &= "," & gikbn1.ToString & " as tb1_GNKBN" '状況区分
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        ' Uses the same printed-code rule as the statistics reports: oldhcd when it is positive,
        ' otherwise hcd.
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' Only gm1 and gm2 are joined. The error lists have no day8 and no gm3.
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        ' With no TCD or HCD filter, rows for any code, including 0, 888 and 999, can appear.
        sSql &= " from HJERR as tb1"
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' errcd <> '' also drops NULL errcd, since a comparison with NULL is never true.
        sSql &= " where errcd <> ''"
        ' kbn is sorted on but not selected, so the report sees the grouping order without the
        ' column.
        sSql &= " order by tb1.tcd , tb1.hcd , tb1.kbn , tb1.errcd , tb1.tuki"
        sSql &= ";"

        Try
            '印刷
            If PrintExec("HJERR印", sSql) = True Then
                ' False from PrintExec means no rows matched; only exceptions signal failure.
                Return True
            End If
        Catch ex As Exception
            ' The prefix separates this list's failures from those of HJERR印2, which shares its
            ' layout fields.
            Throw New Exception("HJERR印" & ex.Message, ex)
        End Try

    End Function

#End Region


#Region "HJERR印2_Print"
    ''' <summary>
    ''' Error list filtered by gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, optionally by gikbn2 and gskbn3, and
    ''' outside codes 0, 888 and 999 by the 状況F flag for division gskbn1.
    ''' </summary>
    Public Function HJERR印2_Print() As Boolean
        HJERR印2_Print = False

        Dim sSql As String = ""
        sSql = "select "
        sSql &= " tb1.TCD as tb1_TCD" 'TCD
        sSql &= ",tb1.HCD as tb1_HCD" 'HCD
        sSql &= ",tb1.NENDO as tb1_NENDO" '年度
        sSql &= ",tb1.TUKI as tb1_TUKI" '報告年月
        sSql &= ",tb1.ERRCD as tb1_ERRCD" 'エラーコード
        sSql &= ",tb1.様式 as tb1_様式"
        sSql &= ",tb1.ﾁｪｯｸ内容 as tb1_ﾁｪｯｸ内容"
        sSql &= ",tb1.左辺 as tb1_左辺"
        sSql &= ",tb1.右辺 as tb1_右辺"
        sSql &= ",tb1.正誤 as tb1_正誤"
        ' Carries the same constant GNKBN column as HJERR印, although gikbn1 does not filter this
        ' query.
        sSql &= "," & gikbn1.ToString & " as tb1_GNKBN" '状況区分
        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"
        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"
        sSql &= " from HJERR as tb1"
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' These three codes match TCD and HCD directly and skip the 状況F ﾁｪｯｸF = 1 requirement that
        ' every other code must meet.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then '全国　選択　合計
            ' Both branches start the WHERE clause, so the optional filters below can be appended
            ' with a leading And.
            sSql &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
            ' For these codes HCD must equal the code itself, so 999 reads only HJERR rows stored
            ' under HCD 999. The 300 to 887 range used by the statistics reports does not apply
            ' here.
            sSql &= " And  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        Else
            sSql &= "  where ("
            ' ﾁｪｯｸF is looked up for each error row, from the 状況F entry with that row's NENDO, TCD
            ' and HCD and with division gskbn1.
            sSql &= "Select ﾁｪｯｸF from 状況F where "
            sSql &= " NENDO = tb1.NENDO "
            sSql &= " And  TCD = tb1.TCD "
            sSql &= " And  HCD = tb1.HCD "
            ' Doubling each single quote keeps gskbn1 one SQL literal; a'b is sent as 'a''b'.
            sSql &= " And  DIV =  '" & Replace(gskbn1, "'", "''") & "' "
            ' The subquery has no ORDER BY, so with several 状況F rows for this key, the one read is
            ' not fixed. With none, it yields NULL, which fails "= 1" and drops the error row.
            sSql &= "LIMIT 1"
            sSql &= ") = 1"
            ' Both branches limit the rows to one TCD and HCD. In this branch the ﾁｪｯｸF check then
            ' decides, year by year, whether that insurer's errors print.
            sSql &= " And  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
            sSql &= " And  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        End If

        ' gikbn2 = 0 means no KBN filter; any other value must equal tb1.KBN.
        If gikbn2 <> 0 Then
            ' An unquoted Integer, so -1 gives And tb1.KBN = -1, which is still valid SQL.
            sSql &= " And  tb1.KBN =  " & gikbn2.ToString & " "
        End If
        If gskbn3 <> "" Then
            ' Same quote doubling as for gskbn1. A Nothing gskbn3 compares equal to "" in VB, so
            ' it also skips this filter.
            sSql &= " And  tb1.正誤 =  '" & Replace(gskbn3, "'", "''") & "' "
        End If
        ' Same sort as HJERR印, so the two layouts list errors in one order.
        sSql &= " order by tb1.tcd,tb1.hcd,tb1.kbn,tb1.errcd,tb1.tuki"
        sSql &= ";"

        Try
            '印刷
            If PrintExec("HJERR印2", sSql) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The prefix separates this list's failures from those of HJERR印.
            Throw New Exception("HJERR印2" & ex.Message, ex)
        End Try

    End Function

#End Region


End Class
