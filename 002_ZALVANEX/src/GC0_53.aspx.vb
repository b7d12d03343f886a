''' <summary>
''' Streams a PDF report built from monthly data. On load, Page_Load copies the request parameters
''' from the session into page fields, and Sql_Select_Set reads those fields to build one SELECT
''' that joins five GETUC tables with several master tables, so the fields must be filled before the
''' query is built. The query runs over ODBC, and its first result table is bound to the local
''' report GC0印53.rdlc under the data source name DataSet1. The report is rendered to PDF bytes and
''' written straight into the response. Errors other than the abort raised by ending the response
''' are shown to the user as a JavaScript alert through JMsgBox.
''' </summary>
Public Class GC0印53
    Inherits System.Web.UI.Page

    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without session parameters the user is sent to the login page in timeout mode.
        ' Response.Redirect ends the response, so the copying below does not run with an empty
        ' session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '更新系の場合はセッションからパラメータを取る。
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        gchkkey = _
                gﾈﾝﾄﾞ.ToString("yyyy") & _
                gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                gdiv.ToString("d2")

        Dim FilePath As String
        ' The report definition is looked up directly in the application's root folder on disk,
        ' whichever page folder this page sits in.
        FilePath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim odbc As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim wsql As String

        ' The SQL is built outside the Try, and every value it embeds comes from the fields set
        ' just above.
        wsql = Sql_Select_Set()

        Try
            'DB接続
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' This replaces the empty DataSet created earlier. Only Tables(0) is handed to the
            ' report.
            ds = odbc.ExecuteSql3(wsql, -1)

            'レポートのリセットとパス設定
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = FilePath & "GC0印53.rdlc"

            'レポートで設定したデータセットにデータテーブルを紐付ける
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'PDF書き出し
            Dim byteViewer As Byte()
            ' The format string "PDF" selects the renderer. The remaining arguments (device info
            ' and the output values for MIME type, encoding, extension, streams and warnings) are
            ' passed as Nothing.
            byteViewer = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(byteViewer)

            ds.Dispose()
            rds = Nothing

            ' Response.End throws ThreadAbortException. The empty Catch below swallows it, so a
            ' successful render is not reported as an error, and the Finally block still
            ' disconnects.
            Response.End()
        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other failure is reported as a browser alert carrying the method name and the
            ' exception text.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            'DB切断
            odbc.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the report query as a single string. Every column is aliased with its table alias as
    ''' a prefix (tb1_, hm1_ and so on), and these aliases become the column names of the table that
    ''' is bound to the report.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim wsql As String = ""

        wsql = "select "

        wsql += " tb1.NENDO as tb1_NENDO"
        wsql += ",tb1.TUKI as tb1_TUKI"
        wsql += ",tb1.TCD as tb1_TCD"
        wsql += ",tb1.HCD as tb1_HCD"
        wsql += ",tb1.G0C075 as tb1_G0C075"
        wsql += ",tb1.G0C076 as tb1_G0C076"
        wsql += ",tb1.G0C077 as tb1_G0C077"
        wsql += ",tb1.G0C078 as tb1_G0C078"
        wsql += ",tb1.G0C079 as tb1_G0C079"
        wsql += ",tb1.G0C080 as tb1_G0C080"

        wsql += ",tb1.G0C081 as tb1_G0C081"
        wsql += ",tb1.G0C082 as tb1_G0C082"
        wsql += ",tb1.G0C083 as tb1_G0C083"
        wsql += ",tb1.G0C084 as tb1_G0C084"
        wsql += ",tb1.G0C085 as tb1_G0C085"
        wsql += ",tb1.G0C086 as tb1_G0C086"
        wsql += ",tb1.G0C087 as tb1_G0C087"
        wsql += ",tb1.G0C088 as tb1_G0C088"
        wsql += ",tb1.G0C089 as tb1_G0C089"

        wsql += ",tb1.G0C107 as tb1_G0C107"
        wsql += ",tb1.G0C108 as tb1_G0C108"
        wsql += ",tb1.G0C109 as tb1_G0C109"
        wsql += ",tb1.G0C110 as tb1_G0C110"
        wsql += ",tb1.G0C111 as tb1_G0C111"
        wsql += ",tb1.G0C112 as tb1_G0C112"

        wsql += ",tb1.G0C090 as tb1_G0C090"
        wsql += ",tb1.G0C091 as tb1_G0C091"
        wsql += ",tb1.G0C092 as tb1_G0C092"
        wsql += ",tb1.MSG301 as tb1_MSG301"
        wsql += ",tb1.MSG302 as tb1_MSG302"
        wsql += ",tb1.MSG303 as tb1_MSG303"

        wsql += ",tb2.G0C438 as tb2_G0C438"
        wsql += ",tb2.G0C439 as tb2_G0C439"
        wsql += ",tb2.G0C440 as tb2_G0C440"
        wsql += ",tb2.G0C441 as tb2_G0C441"
        wsql += ",tb2.G0C442 as tb2_G0C442"
        wsql += ",tb2.G0C443 as tb2_G0C443"
        wsql += ",tb2.G0C444 as tb2_G0C444"
        wsql += ",tb2.G0C445 as tb2_G0C445"
        wsql += ",tb2.G0C446 as tb2_G0C446"
        wsql += ",tb2.G0C447 as tb2_G0C447"
        wsql += ",tb2.G0C448 as tb2_G0C448"
        wsql += ",tb2.G0C449 as tb2_G0C449"
        wsql += ",tb2.G0C450 as tb2_G0C450"
        wsql += ",tb2.G0C451 as tb2_G0C451"
        wsql += ",tb2.G0C452 as tb2_G0C452"

        wsql += ",tb2.G0C454 as tb2_G0C454"
        wsql += ",tb2.G0C455 as tb2_G0C455"
        wsql += ",tb2.G0C456 as tb2_G0C456"
        wsql += ",tb2.G0C457 as tb2_G0C457"
        wsql += ",tb2.G0C458 as tb2_G0C458"
        wsql += ",tb2.G0C459 as tb2_G0C459"
        wsql += ",tb2.G0C460 as tb2_G0C460"
        wsql += ",tb2.G0C461 as tb2_G0C461"
        wsql += ",tb2.G0C453 as tb2_G0C453"

        wsql += ",tb3.G0C462 as tb3_G0C462"
        wsql += ",tb3.G0C463 as tb3_G0C463"
        wsql += ",tb3.G0C464 as tb3_G0C464"
        wsql += ",tb3.G0C465 as tb3_G0C465"
        wsql += ",tb3.G0C466 as tb3_G0C466"
        wsql += ",tb3.G0C467 as tb3_G0C467"
        wsql += ",tb3.G0C468 as tb3_G0C468"
        wsql += ",tb3.G0C469 as tb3_G0C469"
        wsql += ",tb3.G0C470 as tb3_G0C470"
        wsql += ",tb3.G0C471 as tb3_G0C471"
        wsql += ",tb3.G0C472 as tb3_G0C472"
        wsql += ",tb3.G0C473 as tb3_G0C473"
        wsql += ",tb3.G0C474 as tb3_G0C474"
        wsql += ",tb3.G0C475 as tb3_G0C475"
        wsql += ",tb3.G0C476 as tb3_G0C476"
        wsql += ",tb3.G0C477 as tb3_G0C477"
        wsql += ",tb3.G0C478 as tb3_G0C478"
        wsql += ",tb3.G0C479 as tb3_G0C479"
        wsql += ",tb3.G0C480 as tb3_G0C480"
        wsql += ",tb3.G0C481 as tb3_G0C481"
        wsql += ",tb3.G0C482 as tb3_G0C482"
        wsql += ",tb3.G0C483 as tb3_G0C483"
        wsql += ",tb3.G0C484 as tb3_G0C484"
        wsql += ",tb3.G0C485 as tb3_G0C485"

        wsql += ",tb4.G0C486 as tb4_G0C486"
        wsql += ",tb4.G0C487 as tb4_G0C487"
        wsql += ",tb4.G0C488 as tb4_G0C488"
        wsql += ",tb4.G0C489 as tb4_G0C489"
        wsql += ",tb4.G0C490 as tb4_G0C490"
        wsql += ",tb4.G0C491 as tb4_G0C491"
        wsql += ",tb4.G0C492 as tb4_G0C492"
        wsql += ",tb4.G0C493 as tb4_G0C493"
        wsql += ",tb4.G0C494 as tb4_G0C494"
        wsql += ",tb4.G0C495 as tb4_G0C495"
        wsql += ",tb4.G0C496 as tb4_G0C496"
        wsql += ",tb4.G0C497 as tb4_G0C497"
        wsql += ",tb4.G0C498 as tb4_G0C498"
        wsql += ",tb4.G0C499 as tb4_G0C499"
        wsql += ",tb4.G0C500 as tb4_G0C500"
        wsql += ",tb4.G0C501 as tb4_G0C501"
        wsql += ",tb4.G0C502 as tb4_G0C502"
        wsql += ",tb4.G0C503 as tb4_G0C503"
        wsql += ",tb4.G0C504 as tb4_G0C504"
        wsql += ",tb4.G0C505 as tb4_G0C505"
        wsql += ",tb4.G0C506 as tb4_G0C506"
        wsql += ",tb4.G0C507 as tb4_G0C507"
        wsql += ",tb4.G0C508 as tb4_G0C508"
        wsql += ",tb4.G0C509 as tb4_G0C509"

        wsql += ",tb5.G0C603 as tb5_G0C603"
        wsql += ",tb5.G0C604 as tb5_G0C604"
        wsql += ",tb5.G0C605 as tb5_G0C605"
        wsql += ",tb5.G0C606 as tb5_G0C606"
        wsql += ",tb5.G0C607 as tb5_G0C607"
        wsql += ",tb5.G0C608 as tb5_G0C608"
        wsql += ",tb5.G0C609 as tb5_G0C609"
        wsql += ",tb5.G0C610 as tb5_G0C610"
        wsql += ",tb5.G0C611 as tb5_G0C611"
        wsql += ",tb5.G0C612 as tb5_G0C612"
        wsql += ",tb5.G0C613 as tb5_G0C613"
        wsql += ",tb5.G0C614 as tb5_G0C614"
        wsql += ",tb5.G0C615 as tb5_G0C615"
        wsql += ",tb5.G0C616 as tb5_G0C616"
        wsql += ",tb5.G0C617 as tb5_G0C617"
        wsql += ",tb5.G0C618 as tb5_G0C618"
        wsql += ",tb5.G0C619 as tb5_G0C619"
        wsql += ",tb5.G0C620 as tb5_G0C620"
        wsql += ",tb5.G0C621 as tb5_G0C621"
        wsql += ",tb5.G0C622 as tb5_G0C622"
        wsql += ",tb5.G0C623 as tb5_G0C623"
        wsql += ",tb5.G0C624 as tb5_G0C624"
        wsql += ",tb5.G0C625 as tb5_G0C625"
        wsql += ",tb5.G0C626 as tb5_G0C626"

        'マスター
        wsql += ", hm1.TNM as hm1_TNM"
        wsql += ", hm1.HNM as hm1_HNM"
        wsql += ", tm1.TNM as tm1_TNM"
        ' This yields a three-digit, zero-padded code, preferring oldhcd when it is positive. For
        ' example, oldhcd 12 gives '012', while oldhcd 0 with hcd 7 gives '007'. With no matching
        ' hm1 row the result is null.
        wsql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        wsql += ", jm1.印刷F as jm1_印刷F"
        wsql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is turned into HH24:MI:SS text here so the report receives a plain string.
        wsql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        wsql += ", sm1.NAME as sm1_NAME"
        wsql += ", gm1.GENGO as gm1_GENGO"
        wsql += ", gm1.SDATE as gm1_SDATE"
        wsql += ", gm2.GENGO as gm2_GENGO"
        wsql += ", gm2.SDATE as gm2_SDATE"

        ' The four GETUC0x tables are inner-joined on TCD, HCD and TUKI. A row appears only when
        ' all five tables hold that key.
        wsql += " from GETUC0 as tb1"
        wsql += " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        wsql += " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        wsql += " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        wsql += " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"

        wsql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        wsql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column removes duplicate rows. DIV='G' sits in the join
        ' condition, so a missing status row leaves these columns null instead of dropping the
        ' record. Distinct status rows for the same key would still repeat the record.
        wsql += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator row with SCD=1 and DIV='C' is joined.
        wsql += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='C'"
        ' Both dates are formatted as eight-digit yyyyMMdd text, so the range test is a string
        ' comparison. It matches chronological order only if SDATE and EDATE are stored the same
        ' way. If no era covers the date, the era columns are null.
        wsql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" '年度の元号を取得する
        wsql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" '月度の元号を取得する
        ' Unlike the era joins, TUKI is compared with the Date's default string conversion, so its
        ' text follows the thread culture. With gikbn1 = 0, only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' selected; for example, 5 gives "(( 0 = 0 and tb1.HCD = 5) or (0= 1 ...))". With gikbn1 =
        ' 1, every insurer whose 保険者マスタ SEL is 1 is selected. Any other value matches nothing, and
        ' HCD is always limited to 1–887.
        wsql += "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
                " and  tb1.HCD between 001 and 887 " & _
                " and  (( " & gikbn1.ToString() & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " & _
                " or  ( " & gikbn1.ToString() & "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        ' Rows reach the report ordered by prefecture code and then insurer code.
        wsql += " order by tb1.tcd, tb1.hcd"
        wsql += ";"

        Sql_Select_Set = wsql
    End Function

    ''' <summary>
    ''' Shows a message by writing an inline alert script into the response.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'JavaScriptに渡す文字列を調整する
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        Dim wbuf As String = "<script language=javascript>"
        ' The VB literal "\n" is a backslash followed by n, which JavaScript reads as a newline,
        ' so the method name and the message appear on separate lines of the alert.
        wbuf = wbuf & "alert('" & pMsg1 & "\n" & pMsg2 & "');"
        wbuf = wbuf & "</script>"

        Response.Write(wbuf)

    End Sub

End Class
