''' <summary>
''' Produces a PDF error-check report page. On load it copies filter values from the session
''' parameter structure into fields, and Sql_Select_Set builds a SELECT from those fields, so the
''' copy must come first. The query runs against GNERR, joined to the insurer, prefecture and era
''' masters. OdbcDbIf fills a DataSet, and its first table is bound to ReportViewer1 under the name
''' "DataSet1". The rendered bytes are written straight to the response, and errors other than a
''' thread abort are shown through JMsgBox as a browser alert.
''' </summary>
Public Class GNERR印2
    Inherits System.Web.UI.Page

    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer   '   /* 都道府県番号           */
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer      '/* 保険者番号             */
    Dim gﾈﾝｹﾞﾂ As Date      '/* 審査年月               */
    Dim gﾈﾝﾄﾞ As Date      '/* 審査年度               */
    Dim gdiv As Integer             '/* 帳票タイプ             */
    Dim gikbn1 As Integer           '/* 条件区分１             */
    Dim gikbn2 As Integer           '/* 条件区分２             */
    Dim gikbn3 As Integer           '/* 条件区分３             */
    Dim gskbn1 As String            '/* 処理区分               */
    Dim gskbn2 As String            '/* 処理区分２             */
    Dim gskbn3 As String            '/* 処理区分３             */
    Dim gopt1 As Integer           '/*               */

    Dim gchkkey As String       'チェック用キー項目
    Dim gupdchk(8) As String   '更新データチェック

    Dim cm As New ClsCommon             '共通クラス
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim RepDir As String
        Dim w_OdbcDbIf As OdbcDbIf
        Dim w_DataSet As DataSet
        Dim w_ReportDataSource As Microsoft.Reporting.WebForms.ReportDataSource
        Dim w_Sql As String

        ' With no "Param" in session, pm keeps its freshly constructed value, so every field below
        ' receives that default.
        If Session("Param") IsNot Nothing Then
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        gopt1 = CInt(pm.gopt1)
        ' Key is the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, then zero-padded numbers; for
        ' example prefecture 1, insurer 12 and div 3 add "01", "012" and "03".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")


        ' Physical path of the application root; the .rdlc file must sit there.
        RepDir = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        w_OdbcDbIf = New OdbcDbIf
        w_DataSet = New DataSet("DataSet1")
        w_ReportDataSource = New Microsoft.Reporting.WebForms.ReportDataSource

        w_Sql = Sql_Select_Set()

        Try

            w_OdbcDbIf.Connect("kokuho", "kokuho", "YOUR_PASSWORD", -1)
            w_DataSet = w_OdbcDbIf.ExecuteSql3(w_Sql, -1)

            ' Reset clears any earlier report definition and data sources before this request adds
            ' its own.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = RepDir + "GNERR印2.rdlc"
            ' This name must match the dataset name declared inside the .rdlc, or the report finds
            ' no data.
            w_ReportDataSource.Name = "DataSet1"
            w_ReportDataSource.Value = w_DataSet.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(w_ReportDataSource)

            Dim bytes As Byte() = ReportViewer1.LocalReport.Render(
                        "PDF",
                        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End ends the request by raising ThreadAbortException, which the empty Catch
            ' below absorbs so it is not shown as an error; Finally still disconnects.
            Response.[End]()

            w_DataSet.Dispose()
            w_ReportDataSource = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            w_OdbcDbIf.Disconnect()
        End Try

    End Sub

    '****************************************************************************
    '   機能：帳票出力用のＳＱＬ文を生成する
    '   引数：なし
    '   戻値：ＳＱＬ文
    '****************************************************************************
    Private Function Sql_Select_Set() As String

        Dim psql As String = ""

        psql = "select "
        psql = psql & " tb1.TCD as tb1_TCD"
        psql = psql & ",tb1.HCD as tb1_HCD"
        psql = psql & ",tb1.NENDO as tb1_NENDO"
        psql = psql & ",tb1.TUKI as tb1_TUKI"
        psql = psql & ",tb1.ERRCD as tb1_ERRCD"
        psql = psql & ",tb1.様式 as tb1_様式"
        psql = psql & ",tb1.ﾁｪｯｸ内容 as tb1_ﾁｪｯｸ内容"
        psql = psql & ",tb1.左辺 as tb1_左辺"
        psql = psql & ",tb1.右辺 as tb1_右辺"
        psql = psql & ",tb1.差額 as tb1_差額"
        psql = psql & ",tb1.正誤 as tb1_正誤"

        ' Filter values are emitted as constant columns so the report can read them from every
        ' row.
        psql = psql & "," & gikbn1.ToString & " as tb1_GNKBN"
        psql = psql & "," & gopt1.ToString & " as tb1_GNOPT"

        psql = psql & ", hm1.TNM as hm1_TNM"
        psql = psql & ", hm1.HNM as hm1_HNM"
        psql = psql & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is positive, otherwise the current one, padded to
        ' three digits; oldhcd 0 with hcd 7 gives "007".
        psql = psql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        psql = psql & ", gm1.GENGO as gm1_GENGO"
        psql = psql & ", gm1.SDATE as gm1_SDATE"
        psql = psql & ", gm2.GENGO as gm2_GENGO"
        psql = psql & ", gm2.SDATE as gm2_SDATE"

        psql = psql & " from GNERR as tb1"
        psql = psql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        psql = psql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Picks the era whose start and end range contains the date. The dates are fixed-width
        ' yyyyMMdd strings, so string comparison orders them correctly. Left joins keep the row
        ' with null era columns when nothing matches.
        psql = psql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        psql = psql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"


        ' Insurer numbers 0, 888 and 999 filter only on prefecture and insurer, skipping the 状況F
        ' check.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            psql = psql & "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  And  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        Else
            If gikbn3 = 0 Then
                ' Keeps rows whose 状況F flag for DIV gskbn1 is 1. The flag is matched by month when
                ' gikbn1 is 1 and by year when it is 2; any other gikbn1 makes both branches
                ' false, so no rows return. Each subquery must yield at most one row.
                psql = psql & "  where (( " & gikbn1.ToString & " = 1 and (select ﾁｪｯｸF from 状況F where TUKI = tb1.TUKI and TCD = tb1.TCD and HCD = tb1.HCD and  DIV = '" & Replace(gskbn1, "'", "''") & "') = 1)  or  (" & gikbn1.ToString & " = 2  And (Select ﾁｪｯｸF from 状況F where  NENDO = tb1.NENDO  And  TCD = tb1.TCD  And  HCD = tb1.HCD  And  DIV =  '" & Replace(gskbn1, "'", "''") & "')  = 1))  And  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  And  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            Else
                psql = psql & "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  And  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            End If
        End If
        ' Zero means no KBN filter.
        If gikbn2 <> 0 Then
            psql = psql & "  And  tb1.KBN =  " & gikbn2.ToString
        End If
        ' In VB, Nothing compares equal to "", so an unset gskbn3 also adds no filter.
        If gskbn3 <> "" Then
            ' Single quotes are doubled to stay inside the SQL string literal.
            psql = psql & "  And  tb1.正誤 =  " & "'" & Replace(gskbn3, "'", "''") & "'"
        End If

        psql = psql & "  order by tb1.nendo,tb1.tcd,tb1.hcd,tb1.kbn,tb1.errcd"

        psql = psql & ";"

        Return psql
    End Function


    '****************************************************************************
    '   機能：メッセージボックス表示
    '   引数：
    '         pMsg1     入力  処理名称
    '         pMsg2     入力  メッセージ
    '   戻値：なし
    '****************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String

        '入力された値をスクリプトに生成. 
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so the text cannot end the alert
        ' literal early; the literal \n puts the process name and message on separate lines.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"

        Response.Write(msg)
    End Sub


End Class
