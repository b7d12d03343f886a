' Builds a PDF report for the year, month, prefecture and insurer held in the session parameters
' and sends it as the whole response. Page_Load copies those parameters into fields and then calls
' Sql_Select_Set, which reads the fields directly, so the fields must be filled first. The query
' runs over ODBC, and its first result table is bound to a local RDLC report. The rendered PDF
' bytes are written straight to the response. Any other error is shown to the user as a browser
' alert through JMsgBox.
Imports Microsoft.Reporting.WebForms

Public Class GB0印91
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ As DateTime
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1, gikbn2, gikbn3 As Integer
    Private gskbn1, gskbn2, gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced on every load by the structure stored in Session("Param"); the g-prefixed fields
    ''' above are copies of its members, taken before the query is built.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without the session structure none of the query fields can be filled, so the user is
        ' sent to the login page and Redirect ends the request there.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        '変数に格納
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
        ' Concatenates fixed-width parts: the 4-digit year of gﾈﾝﾄﾞ, yyyyMM of gﾈﾝｹﾞﾂ, the
        ' prefecture padded to 2 digits, the insurer to 3 and gdiv to 2. For example, prefecture
        ' 13, insurer 5 and gdiv 1 give "13", "005" and "01", so the key is 17 characters long
        ' while every value fits its width.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        Dim server As String
        ' Maps the application root with a trailing slash, so appending the .rdlc file name below
        ' points at a file in that root folder.
        server = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim odbc As New OdbcDbIf
        Dim ds1 As New DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim sqlstr As String

        sqlstr = Sql_Select_Set()

        Try
            '接続
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            'SQL実行関数
            ds1 = odbc.ExecuteSql3(sqlstr, -1)

            'レポートビュワーのリセット
            ReportViewer1.Reset()
            'レポートデータの設定
            ReportViewer1.LocalReport.ReportPath = server & "GB0印91.rdlc"
            'データソースの指定
            ' データソースの名前を指定
            rds.Name = "DataSet1"
            ' オブジェクトデータソースをデータソースに設定
            rds.Value = ds1.Tables(0)
            ' ローカルレポートにデータソースを登録
            ReportViewer1.LocalReport.DataSources.Add(rds)

            '**********
            'PDFの作成
            '**********
            Dim renderedBytes As Byte()
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim fileNameExtension As String = Nothing
            Dim streams As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Renders the report using the table registered under the name "DataSet1". That name
            ' has to match the dataset name in the report definition, or the report cannot find
            ' its data.
            renderedBytes = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, fileNameExtension, streams, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(renderedBytes)
            ' Response.End finishes the request by raising ThreadAbortException, which the first
            ' Catch absorbs. The runtime raises it again after that block, so on success the
            ' connection is closed by the Finally block.
            Response.End()

            '切断
            odbc.Disconnect()

            'リソース破棄
            ds1.Dispose()
            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException
            '正常の場合も通る。
        Catch ex As Exception
            ' Writes an alert script into the response with the method name and the error text,
            ' then leaves; Finally still disconnects.
            JMsgBox("Page_Load", ex.Message)
            Return
        Finally
            '切断
            odbc.Disconnect()
        End Try

    End Sub

    '一覧用SQL
    Private Function Sql_Select_Set() As String
        Dim wsql As String = ""
        ' Month used for the stuki column and the gm3 era lookup; it is set relative to gﾈﾝｹﾞﾂ,
        ' depending on the insurer number.
        Dim wstuki As Date

        '基本SQL
        wsql = "select "
        ' Every column gets an alias prefixed with its table alias, so same-named columns from
        ' different tables stay distinct in the single result table the report reads.
        wsql = wsql + " tb1.TUKI as tb1_TUKI"
        wsql = wsql + ",tb1.NENDO as tb1_NENDO"
        wsql = wsql + ",tb1.TCD as tb1_TCD"
        wsql = wsql + ",tb1.HCD as tb1_HCD"
        wsql = wsql + ",tb1.G0B021 as tb1_G0B021"
        wsql = wsql + ",tb1.G0B022 as tb1_G0B022"
        wsql = wsql + ",tb1.G0B023 as tb1_G0B023"
        wsql = wsql + ",tb1.G0B033 as tb1_G0B033"
        wsql = wsql + ",tb1.GYB4_2 as tb1_GYB4_2"
        wsql = wsql + ",tb1.GYB5_2 as tb1_GYB5_2"
        wsql = wsql + ",tb1.GYB6_2 as tb1_GYB6_2"
        wsql = wsql + ",tb1.G0B035 as tb1_G0B035"
        wsql = wsql + ",tb1.G0B036 as tb1_G0B036"
        wsql = wsql + ",tb1.G0B037 as tb1_G0B037"
        wsql = wsql + ",tb1.G0B038 as tb1_G0B038"
        wsql = wsql + ",tb1.G0B039 as tb1_G0B039"
        wsql = wsql + ",tb1.G0B040 as tb1_G0B040"
        wsql = wsql + ",tb1.G0B041 as tb1_G0B041"
        wsql = wsql + ",tb1.G0B042 as tb1_G0B042"
        wsql = wsql + ",tb1.G0B043 as tb1_G0B043"
        wsql = wsql + ",tb1.G0B044 as tb1_G0B044"

        wsql = wsql + ",tb1.G0B071 as tb1_G0B071"
        wsql = wsql + ",tb1.G0B072 as tb1_G0B072"
        wsql = wsql + ",tb1.G0B073 as tb1_G0B073"
        wsql = wsql + ",tb1.G0B074 as tb1_G0B074"
        wsql = wsql + ",tb1.G0B075 as tb1_G0B075"
        wsql = wsql + ",tb1.G0B152 as tb1_G0B152"
        wsql = wsql + ",tb1.G0B154 as tb1_G0B154"
        wsql = wsql + ",tb1.G0B077 as tb1_G0B077"
        wsql = wsql + ",tb1.G0B078 as tb1_G0B078"
        wsql = wsql + ",tb1.G0B079 as tb1_G0B079"
        wsql = wsql + ",tb1.G0B080 as tb1_G0B080"
        wsql = wsql + ",tb1.G0B081 as tb1_G0B081"
        wsql = wsql + ",tb1.G0B082 as tb1_G0B082"
        wsql = wsql + ",tb1.G0B156 as tb1_G0B156"
        wsql = wsql + ",tb1.G0B083 as tb1_G0B083"
        wsql = wsql + ",tb1.G0B084 as tb1_G0B084"
        wsql = wsql + ",tb1.G0B085 as tb1_G0B085"
        wsql = wsql + ",tb1.G0B091 as tb1_G0B091"
        wsql = wsql + ",tb1.G0B092 as tb1_G0B092"
        wsql = wsql + ",tb1.G0B093 as tb1_G0B093"
        wsql = wsql + ",tb1.G0B094 as tb1_G0B094"
        wsql = wsql + ",tb1.G0B095 as tb1_G0B095"

        wsql = wsql + ",tb1.G0B174 as tb1_G0B174"
        wsql = wsql + ",tb1.G0B175 as tb1_G0B175"
        wsql = wsql + ",tb1.G0B176 as tb1_G0B176"
        wsql = wsql + ",tb1.G0B177 as tb1_G0B177"

        wsql = wsql + ",tb1.G0B186 as tb1_G0B186"
        wsql = wsql + ",tb1.G0B187 as tb1_G0B187"
        wsql = wsql + ",tb1.G0B188 as tb1_G0B188"
        wsql = wsql + ",tb1.G0B189 as tb1_G0B189"
        wsql = wsql + ",tb1.G0B190 as tb1_G0B190"
        wsql = wsql + ",tb1.G0B210 as tb1_G0B210"
        wsql = wsql + ",tb1.G0B211 as tb1_G0B211"
        wsql = wsql + ",tb1.G0B201 as tb1_G0B201"
        wsql = wsql + ",tb1.G0B185 as tb1_G0B185"
        wsql = wsql + ",tb1.G0B208 as tb1_G0B208"
        wsql = wsql + ",tb1.G0B209 as tb1_G0B209"
        wsql = wsql + ",tb1.G0B030 as tb1_G0B030"
        wsql = wsql + ",tb1.G0B207 as tb1_G0B207"
        wsql = wsql + ",tb1.G0B090 as tb1_G0B090"
        wsql = wsql + ",tb1.MSG101 as tb1_MSG101"
        wsql = wsql + ",tb1.MSG102 as tb1_MSG102"
        wsql = wsql + ",tb1.MSG103 as tb1_MSG103"

        wsql = wsql + ",tb2.G0B300 as tb2_G0B300"
        wsql = wsql + ",tb2.G0B231 as tb2_G0B231"
        wsql = wsql + ",tb2.G0B260 as tb2_G0B260"
        wsql = wsql + ",tb2.G0B220 as tb2_G0B220"
        wsql = wsql + ",tb2.G0B221 as tb2_G0B221"
        wsql = wsql + ",tb2.G0B226 as tb2_G0B226"
        wsql = wsql + ",tb2.G0B229 as tb2_G0B229"
        wsql = wsql + ",tb2.G0B232 as tb2_G0B232"
        wsql = wsql + ",tb2.G0B233 as tb2_G0B233"
        wsql = wsql + ",tb2.G0B234 as tb2_G0B234"
        wsql = wsql + ",tb2.G0B235 as tb2_G0B235"
        wsql = wsql + ",tb2.G0B244 as tb2_G0B244"
        wsql = wsql + ",tb2.G0B246 as tb2_G0B246"
        wsql = wsql + ",tb2.G0B247 as tb2_G0B247"
        wsql = wsql + ",tb2.G0B256 as tb2_G0B256"
        wsql = wsql + ",tb2.G0B257 as tb2_G0B257"
        wsql = wsql + ",tb2.G0B259 as tb2_G0B259"
        wsql = wsql + ",tb2.G0B325 as tb2_G0B325"
        wsql = wsql + ",tb2.G0B296 as tb2_G0B296"
        wsql = wsql + ",tb2.G0B299 as tb2_G0B299"
        wsql = wsql + ",tb2.G0B293 as tb2_G0B293"
        wsql = wsql + ",tb2.G0B295 as tb2_G0B295"
        wsql = wsql + ",tb2.G0B473 as tb2_G0B473"
        wsql = wsql + ",tb2.G0B298 as tb2_G0B298"
        wsql = wsql + ",tb2.G0B294 as tb2_G0B294"
        wsql = wsql + ",tb2.G0B297 as tb2_G0B297"
        wsql = wsql + ",tb2.G0B301 as tb2_G0B301"
        wsql = wsql + ",tb2.G0B302 as tb2_G0B302"
        wsql = wsql + ",tb2.G0B304 as tb2_G0B304"
        wsql = wsql + ",tb2.G0B303 as tb2_G0B303"
        wsql = wsql + ",tb2.G0B305 as tb2_G0B305"
        wsql = wsql + ",tb2.G0B306 as tb2_G0B306"
        wsql = wsql + ",tb2.G0B307 as tb2_G0B307"
        wsql = wsql + ",tb2.G0B308 as tb2_G0B308"
        wsql = wsql + ",tb2.G0B309 as tb2_G0B309"
        wsql = wsql + ",tb2.G0B310 as tb2_G0B310"
        wsql = wsql + ",tb2.G0B312 as tb2_G0B312"
        wsql = wsql + ",tb2.G0B311 as tb2_G0B311"
        wsql = wsql + ",tb2.G0B313 as tb2_G0B313"
        wsql = wsql + ",tb2.G0B314 as tb2_G0B314"
        wsql = wsql + ",tb2.G0B323 as tb2_G0B323"
        wsql = wsql + ",tb2.G0B321 as tb2_G0B321"
        wsql = wsql + ",tb2.G0B322 as tb2_G0B322"
        wsql = wsql + ",tb2.G0B318 as tb2_G0B318"
        wsql = wsql + ",tb2.G0B319 as tb2_G0B319"
        wsql = wsql + ",tb2.G0B320 as tb2_G0B320"
        wsql = wsql + ",tb2.G0B315 as tb2_G0B315"
        wsql = wsql + ",tb2.G0B255 as tb2_G0B255"
        wsql = wsql + ",tb2.G0B316 as tb2_G0B316"
        wsql = wsql + ",tb2.G0B254 as tb2_G0B254"
        wsql = wsql + ",tb2.G0B317 as tb2_G0B317"
        wsql = wsql + ",tb2.G0B474 as tb2_G0B474"
        wsql = wsql + ",tb2.G0B475 as tb2_G0B475"

        wsql = wsql + ", hm1.TNM as hm1_TNM"
        wsql = wsql + ", hm1.HNM as hm1_HNM"
        wsql = wsql + ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when one is set (greater than zero), otherwise the current
        ' code, always as three zero-padded digits; for example, an oldhcd of 7 gives "007" and an
        ' oldhcd of 0 with an hcd of 12 gives "012".
        wsql = wsql + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        wsql = wsql + ", jm1.印刷F as jm1_印刷F"
        wsql = wsql + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as HH24:MI:SS text rather than as a time value.
        wsql = wsql + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        wsql = wsql + ", sm1.NAME as sm1_NAME"
        ' Each gm pair is the era name and start date of the era covering one date (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ
        ' and wstuki, in that order), joined below.
        wsql = wsql + ", gm1.GENGO as gm1_GENGO"
        wsql = wsql + ", gm1.SDATE as gm1_SDATE"
        wsql = wsql + ", gm2.GENGO as gm2_GENGO"
        wsql = wsql + ", gm2.SDATE as gm2_SDATE"
        wsql = wsql + ", gm3.GENGO as gm3_GENGO"
        wsql = wsql + ", gm3.SDATE as gm3_SDATE"

        '医療保険の場合
        wstuki = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' wstuki is three months before gﾈﾝｹﾞﾂ for insurer numbers 1–299, 0 or 999 (And binds
        ' tighter than Or), and two months before otherwise; insurer 5 goes back three months,
        ' insurer 300 two. The date is inserted as a quoted constant column, so its text follows
        ' the current culture's Date-to-String conversion.
        wsql = wsql + ",'" & wstuki & "' as stuki"

        '基本SQL
        wsql = wsql + " from GETUB0 as tb1"
        ' Inner join: only months and insurers that have rows in both tables appear in the report.
        wsql = wsql + " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"

        ' Left joins keep each tb1 row even when a lookup row is missing; the lookup columns are
        ' then null.
        wsql = wsql + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        wsql = wsql + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical 状況F rows, so exact duplicates do
        ' not repeat report rows; only rows with DIV 'G' are matched.
        wsql = wsql + " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator with SCD 1 and DIV 'B' for the same prefecture and insurer is joined.
        wsql = wsql + " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' These era joins have no condition on tb1, so the matching GENGO row is attached to every
        ' result row. If two rows cover the date, every result row is doubled. If none cover it,
        ' the era columns are null.
        wsql = wsql + " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        wsql = wsql + " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        wsql = wsql + " left join GENGO as gm3 on gm3.SDATE <= '" + wstuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + wstuki.ToString("yyyyMMdd") + "'"

        ' Year and month are compared as CStr text of the dates. HCD must lie in 1–299. When
        ' gikbn1 is 0, only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. When it is 1, every insurer whose
        ' 保険者マスタ.SEL is 1 matches. Any other value matches no rows, because gikbn1 is pasted in as
        ' a constant comparison.
        wsql = wsql + "  where tb1.NENDO =  '" + CStr(gﾈﾝﾄﾞ) + "'" _
                    + "   and   tb1.TUKI =  '" + CStr(gﾈﾝｹﾞﾂ) + "'" _
                    + "   and   tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                    + "   and   tb1.HCD between 001 and 299" _
                    + "   and   (( " + gikbn1.ToString() + " = 0" _
                    + "   and   tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + ")" _
                    + "  or  ( " + gikbn1.ToString() + "= 1" _
                    + "   and    (select SEL from 保険者マスタ where  TCD = tb1.TCD" _
                    + "  and  HCD = tb1.HCD)  = 1))"

        ' Rows come back in insurer-code order, which is the order the report receives them.
        wsql = wsql + " ORDER BY tb1.hcd "
        wsql = wsql + ";"

        Sql_Select_Set = wsql
    End Function

    ''' <summary>
    ''' Shows two messages, one above the other, in a browser alert by writing a script block into
    ''' the response output.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim wScript As String

        wScript = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and other special characters, so a message cannot
        ' end the alert's string literal early. The VB text "\n" is a backslash followed by n,
        ' which JavaScript reads as a line break between the two messages.
        wScript = wScript + "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        wScript = wScript + "</script>"
        Response.Write(wScript)

    End Sub

End Class
