Imports System.Threading
Imports System.Web
Imports Microsoft.Reporting.WebForms

Partial Public Class GB0印101
    Inherits System.Web.UI.Page

    '共通パラメーター
    Dim guserid As String
    ''' <summary>
    ''' In VB each name in this list is declared Integer, not only the last one, so the prefecture
    ''' and insurer numbers can be zero-padded with "d2"/"d3" and compared numerically in the SQL.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv As Integer
    ''' <summary>
    ''' The fiscal year and the processing month are held as Date values; Sql_Select_Set formats
    ''' them several ways, both as yyyyMMdd strings and through default Date-to-string conversion.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ As Date
    Dim gmenu As String
    ''' <summary>
    ''' Of these flags, the report query reads only gikbn1, which picks between one insurer and all
    ''' insurers marked selected in the insurer master.
    ''' </summary>
    Dim gikbn1, gikbn2, gikbn3 As Integer
    Dim gskbn1, gskbn2, gskbn3 As String

    Dim gchkkey As String
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Loads the shared parameters from session, runs one query, renders the RDLC report to PDF and
    ''' writes it straight to the response, so this page returns a file rather than HTML.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect with one argument ends the response, so when the session has expired
        ' nothing below runs.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        guserid = pm.guserid : gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ : gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ : gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ : gdiv = pm.gdiv
        gmenu = pm.gmenu : gikbn1 = pm.gikbn1 : gikbn2 = pm.gikbn2 : gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1 : gskbn2 = pm.gskbn2 : gskbn3 = pm.gskbn3

        ' Joins five fixed-width parts: the four-digit year, then year and month, then a two-digit
        ' prefecture number, a three-digit insurer number and a two-digit division. With
        ' prefecture 5, insurer 7 and division 1, the tail is "0500701".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The trailing slash lets the report file name be appended directly to the application's
        ' physical root folder.
        Dim ReportPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim OdbcDbIf As New OdbcDbIf
        Dim Sql_Select As String
        Dim ds As System.Data.DataSet
        Dim rds As ReportDataSource
        ds = New System.Data.DataSet("DataSet1")
        rds = New ReportDataSource()
        ' The SQL is built outside the Try, so an error while building it is not shown through
        ' JMsgBox.
        Sql_Select = Sql_Select_Set()
        Try
            'DB 接続
            OdbcDbIf.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Only the first table of the returned DataSet is bound to the report.
            ds = OdbcDbIf.ExecuteSql3(Sql_Select, -1)

            ' Reset clears any earlier report definition and data sources, so the path and the
            ' single data source set below are the only ones in use.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = ReportPath + "GB0印101.rdlc"

            ' ReportViewer binds data by name, so this must match the dataset name defined inside
            ' GB0印101.rdlc.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rds)

            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamIds As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Renders the whole report to PDF in memory. The out arguments receive the MIME type,
            ' encoding, extension, stream ids and warnings, none of which are read afterwards.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render(
                "PDF", Nothing, mimeType, encoding, extension, streamIds, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, which the first Catch absorbs so a normal
            ' finish is not reported as an error.
            Response.End()

            ds.Dispose()
            rds = Nothing
        Catch ex As ThreadAbortException
            '※Responce.End で発生
        Catch ex As Exception
            ' Any other failure, such as a connection, SQL or rendering error, is shown to the
            ' user as a browser alert instead of a PDF.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path out of the Try, including the abort raised by Response.End, so
            ' the connection is always released.
            OdbcDbIf.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one SELECT joining the two monthly tables with the master tables. Every column is
    ''' aliased with its table prefix (tb1_, tb2_, hm1_ and so on), and these aliases are the field
    ''' names the report reads.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim Sql As String = ""

        Sql = "select "
        Sql += " tb1.TUKI as tb1_TUKI"
        Sql += ",tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.G0B021 as tb1_G0B021"
        Sql += ",tb1.G0B022 as tb1_G0B022"
        Sql += ",tb1.G0B023 as tb1_G0B023"
        Sql += ",tb1.G0B033 as tb1_G0B033"
        Sql += ",tb1.GYB4_2 as tb1_GYB4_2"
        Sql += ",tb1.GYB5_2 as tb1_GYB5_2"
        Sql += ",tb1.GYB6_2 as tb1_GYB6_2"
        Sql += ",tb1.G0B035 as tb1_G0B035"
        Sql += ",tb1.G0B036 as tb1_G0B036"
        Sql += ",tb1.G0B037 as tb1_G0B037"
        Sql += ",tb1.G0B038 as tb1_G0B038"
        Sql += ",tb1.G0B039 as tb1_G0B039"
        Sql += ",tb1.G0B040 as tb1_G0B040"
        Sql += ",tb1.G0B041 as tb1_G0B041"
        Sql += ",tb1.G0B042 as tb1_G0B042"
        Sql += ",tb1.G0B043 as tb1_G0B043"
        Sql += ",tb1.G0B044 as tb1_G0B044"
        Sql += ",tb1.G0B071 as tb1_G0B071"
        Sql += ",tb1.G0B072 as tb1_G0B072"
        Sql += ",tb1.G0B073 as tb1_G0B073"
        Sql += ",tb1.G0B074 as tb1_G0B074"
        Sql += ",tb1.G0B075 as tb1_G0B075"
        Sql += ",tb1.G0B152 as tb1_G0B152"
        Sql += ",tb1.G0B154 as tb1_G0B154"
        Sql += ",tb1.G0B077 as tb1_G0B077"
        Sql += ",tb1.G0B078 as tb1_G0B078"
        Sql += ",tb1.G0B079 as tb1_G0B079"
        Sql += ",tb1.G0B080 as tb1_G0B080"
        Sql += ",tb1.G0B081 as tb1_G0B081"
        Sql += ",tb1.G0B082 as tb1_G0B082"
        Sql += ",tb1.G0B156 as tb1_G0B156"
        Sql += ",tb1.G0B083 as tb1_G0B083"
        Sql += ",tb1.G0B084 as tb1_G0B084"
        Sql += ",tb1.G0B085 as tb1_G0B085"
        Sql += ",tb1.G0B091 as tb1_G0B091"
        Sql += ",tb1.G0B092 as tb1_G0B092"
        Sql += ",tb1.G0B093 as tb1_G0B093"
        Sql += ",tb1.G0B094 as tb1_G0B094"
        Sql += ",tb1.G0B095 as tb1_G0B095"
        Sql += ",tb1.G0B174 as tb1_G0B174"
        Sql += ",tb1.G0B175 as tb1_G0B175"
        Sql += ",tb1.G0B176 as tb1_G0B176"
        Sql += ",tb1.G0B177 as tb1_G0B177"
        Sql += ",tb1.G0B186 as tb1_G0B186"
        Sql += ",tb1.G0B187 as tb1_G0B187"
        Sql += ",tb1.G0B188 as tb1_G0B188"
        Sql += ",tb1.G0B189 as tb1_G0B189"
        Sql += ",tb1.G0B190 as tb1_G0B190"
        Sql += ",tb1.G0B210 as tb1_G0B210"
        Sql += ",tb1.G0B211 as tb1_G0B211"
        Sql += ",tb1.G0B201 as tb1_G0B201"
        Sql += ",tb1.G0B185 as tb1_G0B185"
        Sql += ",tb1.G0B208 as tb1_G0B208"
        Sql += ",tb1.G0B209 as tb1_G0B209"
        Sql += ",tb1.G0B030 as tb1_G0B030"
        Sql += ",tb1.G0B207 as tb1_G0B207"
        Sql += ",tb1.G0B090 as tb1_G0B090"
        Sql += ",tb1.MSG101 as tb1_MSG101"
        Sql += ",tb1.MSG102 as tb1_MSG102"
        Sql += ",tb1.MSG103 as tb1_MSG103"
        Sql += ",tb2.G0B300 as tb2_G0B300"
        Sql += ",tb2.G0B231 as tb2_G0B231"
        Sql += ",tb2.G0B260 as tb2_G0B260"
        Sql += ",tb2.G0B220 as tb2_G0B220"
        Sql += ",tb2.G0B221 as tb2_G0B221"
        Sql += ",tb2.G0B226 as tb2_G0B226"
        Sql += ",tb2.G0B229 as tb2_G0B229"
        Sql += ",tb2.G0B232 as tb2_G0B232"
        Sql += ",tb2.G0B233 as tb2_G0B233"
        Sql += ",tb2.G0B234 as tb2_G0B234"
        Sql += ",tb2.G0B235 as tb2_G0B235"
        Sql += ",tb2.G0B244 as tb2_G0B244"
        Sql += ",tb2.G0B246 as tb2_G0B246"
        Sql += ",tb2.G0B247 as tb2_G0B247"
        Sql += ",tb2.G0B256 as tb2_G0B256"
        Sql += ",tb2.G0B257 as tb2_G0B257"
        Sql += ",tb2.G0B259 as tb2_G0B259"
        Sql += ",tb2.G0B325 as tb2_G0B325"
        Sql += ",tb2.G0B296 as tb2_G0B296"
        Sql += ",tb2.G0B299 as tb2_G0B299"
        Sql += ",tb2.G0B293 as tb2_G0B293"
        Sql += ",tb2.G0B295 as tb2_G0B295"
        Sql += ",tb2.G0B473 as tb2_G0B473"
        Sql += ",tb2.G0B298 as tb2_G0B298"
        Sql += ",tb2.G0B294 as tb2_G0B294"
        Sql += ",tb2.G0B297 as tb2_G0B297"
        Sql += ",tb2.G0B301 as tb2_G0B301"
        Sql += ",tb2.G0B302 as tb2_G0B302"
        Sql += ",tb2.G0B304 as tb2_G0B304"
        Sql += ",tb2.G0B303 as tb2_G0B303"
        Sql += ",tb2.G0B305 as tb2_G0B305"
        Sql += ",tb2.G0B306 as tb2_G0B306"
        Sql += ",tb2.G0B307 as tb2_G0B307"
        Sql += ",tb2.G0B308 as tb2_G0B308"
        Sql += ",tb2.G0B309 as tb2_G0B309"
        Sql += ",tb2.G0B310 as tb2_G0B310"
        Sql += ",tb2.G0B312 as tb2_G0B312"
        Sql += ",tb2.G0B311 as tb2_G0B311"
        Sql += ",tb2.G0B313 as tb2_G0B313"
        Sql += ",tb2.G0B314 as tb2_G0B314"
        Sql += ",tb2.G0B323 as tb2_G0B323"
        Sql += ",tb2.G0B321 as tb2_G0B321"
        Sql += ",tb2.G0B322 as tb2_G0B322"
        Sql += ",tb2.G0B318 as tb2_G0B318"
        Sql += ",tb2.G0B319 as tb2_G0B319"
        Sql += ",tb2.G0B320 as tb2_G0B320"
        Sql += ",tb2.G0B315 as tb2_G0B315"
        Sql += ",tb2.G0B255 as tb2_G0B255"
        Sql += ",tb2.G0B316 as tb2_G0B316"
        Sql += ",tb2.G0B254 as tb2_G0B254"
        Sql += ",tb2.G0B317 as tb2_G0B317"
        Sql += ",tb2.G0B474 as tb2_G0B474"
        Sql += ",tb2.G0B475 as tb2_G0B475"
        Sql += ",tb2.G0B476 as tb2_G0B476"
        Sql += ",tb2.G0B477 as tb2_G0B477"

        Sql += ", hm1.TNM as hm1_TNM"
        Sql += ", hm1.HNM as hm1_HNM"

        Sql += ", tm1.TNM as tm1_TNM"

        ' Shows the old insurer code when it is positive, otherwise the current one, as three
        ' digits; FM drops the leading sign space, so hcd 7 with oldhcd 0 gives '007'.
        Sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql += ", jm1.印刷F as jm1_印刷F"
        Sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time of day is kept as text, so the report receives HH24:MI:SS rather than a
        ' full timestamp.
        Sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql += ", sm1.NAME as sm1_NAME"

        Sql += ", gm1.GENGO as gm1_GENGO"
        Sql += ", gm1.SDATE as gm1_SDATE"

        Sql += ", gm2.GENGO as gm2_GENGO"
        Sql += ", gm2.SDATE as gm2_SDATE"

        Sql += ", gm3.GENGO as gm3_GENGO"
        Sql += ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so insurer numbers 1–299, 0 or 999 go back three months from
        ' the processing month and any other number goes back two. For example, insurer 50 gives
        ' three months earlier and insurer 500 gives two. IIf evaluates both DateAdd calls before
        ' choosing one.
        Dim cstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' cstuki is embedded as a literal using the default Date-to-string conversion, so the text
        ' of stuki follows the server's culture settings.
        Sql += ",'" & cstuki & "' as stuki"

        Sql += " from GETUB0 as tb1"
        ' The inner join keeps only rows present in both monthly tables for the same prefecture,
        ' insurer, year and month.
        Sql += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"

        Sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        Sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GROUP BY collapses identical status rows before joining, and only division 'G' rows
        ' match. If several distinct rows remain for one key, the tb1 row appears once per match.
        Sql += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"

        ' Only the creator row with SCD 1 and division 'B' is joined.
        Sql += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"

        ' Each era lookup matches whichever GENGO row's SDATE–EDATE range contains the given
        ' yyyyMMdd date. It has no key to tb1, so it adds era columns to every row.
        Sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql += " left join GENGO as gm3 on gm3.SDATE <= '" & cstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & cstuki.ToString("yyyyMMdd") & "'"

        ' Year and month are compared with default Date-to-string text. With gikbn1 = 0 only the
        ' session's insurer is selected; with 1, every insurer 1–299 whose master SEL is 1 is
        ' selected. Any other value matches no rows.
        Sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & "  and   tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
             & "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
             & "  and   tb1.HCD between 001 and 299 " _
             & "  and   (( " & gikbn1.ToString() & " = 0   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " _
             & " or " & " ( " & gikbn1.ToString() & "= 1 " _
             & "  and    (select SEL from 保険者マスタ where " _
             & " TCD = tb1.TCD " _
             & " and " & " HCD = tb1.HCD) " _
             & " = 1))"

        ' Ordering by insurer code gives the report a stable page order when several insurers are
        ' selected.
        Sql += " ORDER BY tb1.hcd "

        Sql += ";"

        Return Sql
    End Function

    ''' <summary>
    ''' Sends a JavaScript alert showing the method name and the message on two lines.
    ''' JavaScriptStringEncode escapes quotes and control characters so the text cannot break the
    ''' script literal.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, pMsg2 As String) 'ひとつのメッセージ

        Dim strMsg As String = "<script language=javascript>"
        ' The VB string "\n" holds a backslash and n, which JavaScript reads as a line break
        ' inside the alert text.
        strMsg = strMsg + "alert('" + HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        strMsg = strMsg & "</" & "script>"

        ' The script is written into the response ahead of any page markup.
        Response.Write(strMsg)

    End Sub

End Class
