''' <summary>
''' Produces a PDF report for one prefecture and year/month. On load, the page copies the search
''' parameters from the session block into fields. Sql_Select_Set then builds one SELECT over
''' GETUB0, joined with GETUB02 and several master tables. The query runs over ODBC, and the result
''' goes through a local RDLC report into the response as PDF. Sql_Select_Set reads those fields, so
''' it must run after they are copied. Apart from the thread abort that ends the response, errors
''' appear as a JavaScript alert through JMsgBox, and Finally closes the connection only if it was
''' opened.
''' </summary>
Public Class GB0印812
    Inherits System.Web.UI.Page

    Private guserid As String  'ユーザーID

    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer    '印刷するデータの都道府県コード
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer        '印刷するデータの保険者番号
    Private gﾈﾝｹﾞﾂ As DateTime            '検索対象の年月
    Private gﾈﾝﾄﾞ As DateTime             '検索データの年度
    Private gdiv As Integer             '検索データの種類
    Private gmenu As String

    Private gikbn1 As Integer               '一般条件区分
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String                '正・準特区分
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String               'チェックキー

    Private gupdchk(8) As String

    'クラスのオブジェクトを生成
    Private cm As New ClsCommon

    'パラメータ領域
    Private pm As New ClsCommon.Param_Struct


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        '戻り時と初期起動時の処理
        If Session("Param") Is Nothing Then
            ' Without the session parameter block there is nothing to print, so the user goes back
            ' to login in timeout mode. Redirect with one argument ends the response, so the code
            ' below does not run.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        '起動メニューパラメータの取得
        guserid = pm.guserid                       'ログインユーザーID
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
        ' The key has fixed widths: 4 digits of the fiscal year, 6 of year and month, then
        ' zero-padded prefecture, insurer and kind. For example, prefecture 7, insurer 5 and kind
        ' 1 add "07", "005" and "01", giving 17 characters in all.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        'Server.MapPath() は物理名を返す
        Dim sPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim odbdb As New OdbcDbIf
        Dim pData As New System.Data.DataSet("DataSet1")
        Dim datasource As New Microsoft.Reporting.WebForms.ReportDataSource

        ' The SQL is built here from the fields just set.
        Dim sqlstr As String = Sql_Select_Set()
        ' Disconnect in Finally runs only when this flag shows that Connect succeeded.
        Dim connected As Boolean = False

        Try

            odbdb.Connect("kokuho", "kokuho", "<password>", -1)
            connected = True

            ' Only the first table of the returned DataSet is bound to the report.
            pData = odbdb.ExecuteSql3(sqlstr, -1)

            ' Reset clears any earlier report definition and data sources, so the Add below leaves
            ' exactly one source.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = sPath & "GB0印812.rdlc"
            ' This name must match the dataset name used inside the RDLC file, or the report finds
            ' no data.
            datasource.Name = "DataSet1"
            datasource.Value = pData.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(datasource)

            ' Rendering with the "PDF" format and no device info returns the whole file as one
            ' byte array.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render(
                "PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException, which is caught
            ' below; Finally still disconnects.
            Response.End()

            pData.Dispose()
            datasource = Nothing


        Catch ex As System.Threading.ThreadAbortException
            ' The abort from Response.End is normal here, so the method leaves without showing an
            ' alert.
            Exit Sub
        Catch ex As Exception
            ' Any other failure is written to the page as an alert that carries the method name
            ' and the exception text.
            JMsgBox("Page_Load", ex.Message)
        Finally
            If connected Then
                odbdb.Disconnect()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' The column aliases carry a table prefix such as tb1_ and must match the field names the RDLC
    ''' report expects.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sqlstr As String = ""

        sqlstr = "select "
        sqlstr += " tb1.TUKI as tb1_TUKI"
        sqlstr += ",tb1.NENDO as tb1_NENDO"
        sqlstr += ",tb1.TCD as tb1_TCD"
        sqlstr += ",tb1.HCD as tb1_HCD"
        sqlstr += ",tb1.G0B096 as tb1_G0B096"
        sqlstr += ",tb1.G0B097 as tb1_G0B097"
        sqlstr += ",tb1.G0B098 as tb1_G0B098"
        sqlstr += ",tb1.G0B099 as tb1_G0B099"
        sqlstr += ",tb1.G0B100 as tb1_G0B100"
        sqlstr += ",tb1.G0B101 as tb1_G0B101"
        sqlstr += ",tb1.G0B102 as tb1_G0B102"
        sqlstr += ",tb1.G0B103 as tb1_G0B103"
        sqlstr += ",tb1.G0B104 as tb1_G0B104"
        sqlstr += ",tb1.G0B105 as tb1_G0B105"
        sqlstr += ",tb1.G0B106 as tb1_G0B106"
        sqlstr += ",tb1.G0B107 as tb1_G0B107"
        sqlstr += ",tb1.G0B108 as tb1_G0B108"
        sqlstr += ",tb1.G0B109 as tb1_G0B109"
        sqlstr += ",tb1.G0B110 as tb1_G0B110"
        sqlstr += ",tb1.G0B111 as tb1_G0B111"
        sqlstr += ",tb1.G0B112 as tb1_G0B112"
        sqlstr += ",tb1.G0B113 as tb1_G0B113"
        sqlstr += ",tb1.G0B114 as tb1_G0B114"
        sqlstr += ",tb1.G0B115 as tb1_G0B115"
        sqlstr += ",tb1.G0B116 as tb1_G0B116"
        sqlstr += ",tb1.G0B117 as tb1_G0B117"
        sqlstr += ",tb1.G0B118 as tb1_G0B118"
        sqlstr += ",tb1.G0B119 as tb1_G0B119"
        sqlstr += ",tb1.G0B120 as tb1_G0B120"
        sqlstr += ",tb1.G0B121 as tb1_G0B121"
        sqlstr += ",tb1.G0B122 as tb1_G0B122"
        sqlstr += ",tb1.G0B123 as tb1_G0B123"
        sqlstr += ",tb1.G0B124 as tb1_G0B124"
        sqlstr += ",tb1.G0B125 as tb1_G0B125"
        sqlstr += ",tb1.G0B126 as tb1_G0B126"
        sqlstr += ",tb1.G0B127 as tb1_G0B127"
        sqlstr += ",tb1.G0B128 as tb1_G0B128"
        sqlstr += ",tb1.G0B129 as tb1_G0B129"
        sqlstr += ",tb1.G0B130 as tb1_G0B130"
        sqlstr += ",tb1.G0B131 as tb1_G0B131"
        sqlstr += ",tb1.G0B132 as tb1_G0B132"
        sqlstr += ",tb1.G0B133 as tb1_G0B133"
        sqlstr += ",tb1.G0B134 as tb1_G0B134"
        sqlstr += ",tb1.G0B135 as tb1_G0B135"
        sqlstr += ",tb1.G0B136 as tb1_G0B136"
        sqlstr += ",tb1.G0B137 as tb1_G0B137"
        sqlstr += ",tb1.G0B138 as tb1_G0B138"
        sqlstr += ",tb1.G0B159 as tb1_G0B159"
        sqlstr += ",tb1.G0B160 as tb1_G0B160"
        sqlstr += ",tb1.G0B161 as tb1_G0B161"
        sqlstr += ",tb1.G0B162 as tb1_G0B162"
        sqlstr += ",tb1.G0B163 as tb1_G0B163"
        sqlstr += ",tb1.G0B139 as tb1_G0B139"
        sqlstr += ",tb1.G0B140 as tb1_G0B140"
        sqlstr += ",tb1.G0B141 as tb1_G0B141"
        sqlstr += ",tb1.G0B142 as tb1_G0B142"
        sqlstr += ",tb1.G0B143 as tb1_G0B143"
        sqlstr += ",tb1.GYB7_1 as tb1_GYB7_1"
        sqlstr += ",tb1.GYB7_2 as tb1_GYB7_2"
        sqlstr += ",tb1.GYB8_1 as tb1_GYB8_1"
        sqlstr += ",tb1.GYB8_2 as tb1_GYB8_2"
        sqlstr += ",tb1.GYB9_1 as tb1_GYB9_1"
        sqlstr += ",tb1.RITU01 as tb1_RITU01"
        sqlstr += ",tb1.RITU02 as tb1_RITU02"
        sqlstr += ",tb1.RITU03 as tb1_RITU03"
        sqlstr += ",tb1.MSG101 as tb1_MSG101"
        sqlstr += ",tb1.MSG102 as tb1_MSG102"
        sqlstr += ",tb1.MSG103 as tb1_MSG103"
        sqlstr += ",tb2.G0B278 as tb2_G0B278"
        sqlstr += ",tb2.G0B279 as tb2_G0B279"
        sqlstr += ",tb2.G0B280 as tb2_G0B280"
        sqlstr += ",tb2.G0B281 as tb2_G0B281"
        sqlstr += ",tb2.G0B282 as tb2_G0B282"

        sqlstr += ", hm1.TNM as hm1_TNM"
        sqlstr += ", hm1.HNM as hm1_HNM"
        sqlstr += ", tm1.TNM as tm1_TNM"
        ' The old insurer code is shown when it is positive, otherwise the current one, padded to
        ' three digits; oldhcd 0 with hcd 7 gives "007".
        sqlstr += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sqlstr += ", jm1.印刷F as jm1_印刷F"
        sqlstr += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sqlstr += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sqlstr += ", sm1.NAME as sm1_NAME"
        sqlstr += ", gm1.GENGO as gm1_GENGO"
        sqlstr += ", gm1.SDATE as gm1_SDATE"
        sqlstr += ", gm2.GENGO as gm2_GENGO"
        sqlstr += ", gm2.SDATE as gm2_SDATE"

        sqlstr += " from GETUB0 as tb1"
        ' Because this is an inner join, GETUB0 rows with no GETUB02 row for the same prefecture,
        ' insurer, year and month are dropped.
        sqlstr += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"

        sqlstr += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sqlstr += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses duplicate 状況F rows, and only rows with DIV
        ' 'G' are joined. Different print flags or check times for one month would still yield
        ' several rows each.
        sqlstr += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        sqlstr += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' This picks the GENGO row whose SDATE to EDATE range holds the fiscal-year date, by
        ' comparing yyyyMMdd strings; gm2 below does the same for the target month.
        sqlstr += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        sqlstr += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' HCD is limited to 1 through 299. When gikbn1 is 0, only the chosen insurer is selected;
        ' when it is 1, every insurer of the prefecture whose SEL is 1 is selected; any other
        ' value matches no rows. NENDO and TUKI receive the DateTime through VB's default string
        ' conversion, not the yyyyMMdd form used above.
        sqlstr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                & " and  tb1.HCD between 001 and 299 " _
                & " and  (( " & gikbn1.ToString() & " = 0 " _
                & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" _
                & " or  ( " & gikbn1.ToString() & "= 1 " _
                & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        ' Rows come out per prefecture, then by insurer code.
        sqlstr += " order by tb1.tcd, tb1.hcd"
        sqlstr += ";"

        Sql_Select_Set = sqlstr

    End Function

    '-------------------------------------------------------------------------------
    'Javascriptメッセージ出力
    '-------------------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strMsg As String

        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks, so each text stays
        ' inside the single-quoted alert argument; \n puts the two parts on separate lines.
        strMsg = "<script language=javascript>"
        strMsg = strMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMsg = strMsg & "</script>"
        ' The script goes straight into the response stream, next to whatever page output is being
        ' written.
        Response.Write(strMsg)

    End Sub

End Class
