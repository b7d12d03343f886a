' Produces a PDF report on page load. The page reads a parameter structure from session and copies
' its values into page fields. Sql_Select_Set then turns those fields into one SELECT over JISY01公
' and several master tables, run through an ODBC connection. The result is bound to a local RDLC
' report, rendered as PDF and written straight to the response. A missing session sends the
' browser to the login page, and query or render errors are shown as a script alert.
Imports Microsoft.Reporting.WebForms


Partial Public Class J01公印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are refilled from the session structure on every load, and Sql_Select_Set reads
    ''' them, so they must be assigned before the query is built.
    ''' </summary>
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

    ''' <summary>
    ''' cm supplies GetWareki, which Sql_Select_Set uses for the Wareki columns.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '***** セッション情報取得＆存在チェック   *****
        If Session.Item("Param") Is Nothing Then
            '   セッション情報が取得できなかった場合にはログイン画面に誘導（ログインから）
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session.Item("Param")
        End If

        ' Reached only when the session held Param, because Response.Redirect with one argument
        ' ends the response.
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
        ' The key joins the four-digit year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' padded to 2, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to 3 and gdiv padded to 2. Codes 5, 12 and 3 become 05,
        ' 012 and 03, giving 17 characters when each number fits its width.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        '****************************************
        '　レポート表示
        '****************************************
        Dim strFilePath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' oDsObj is replaced by the DataSet that ExecuteSql3 returns.
        Dim oDbIfObj As New TALBETRA.OdbcDbIf
        Dim oDsObj As New DataSet("DataSet1")
        Dim oRdsObj As ReportDataSource
        oRdsObj = New ReportDataSource()

        Dim tmpSql As String
        tmpSql = Sql_Select_Set()

        Try
            ' The connection is opened inside Try so that the Finally block disconnects whether
            ' the query or the rendering fails.
            oDbIfObj.Connect("kokuho", "kokuho", "kokuho", -1)
            oDsObj = oDbIfObj.ExecuteSql3(tmpSql, -1)

            'ReportViewerのリセット
            ReportViewer1.Reset()
            ' The report definition is looked up in the application root, the folder mapped above.
            ReportViewer1.LocalReport.ReportPath = strFilePath & "J01公印.rdlc"

            ' The data source name must match the dataset name the RDLC file refers to, and only
            ' the first returned table is bound.
            oRdsObj.Name = "DataSet1"
            oRdsObj.Value = oDsObj.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(oRdsObj)


            Dim bytes As Byte()

            ' With PDF as the format and every other argument Nothing, Render returns the whole
            ' document as a byte array.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            ' Response.End raises ThreadAbortException, so the two cleanup lines after it are
            ' skipped. That exception is caught with an empty handler so it is not reported as an
            ' error.
            Response.End()

            oDsObj.Dispose()
            oRdsObj = Nothing

        Catch exTh As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure is written into the response as an alert showing the method name
            ' and the message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            oDbIfObj.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the whole query as one string, with field values pasted in as literals. Each table
    ''' column is aliased with its table prefix (tb1_, hm1_, tm1_, gm1_ and so on) so the names
    ''' match the report fields.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSql_Select As String = ""

        strSql_Select = "select "

        strSql_Select = strSql_Select & " tb1.J0061 as tb1_J0061"
        strSql_Select = strSql_Select & ",tb1.J0062 as tb1_J0062"
        strSql_Select = strSql_Select & ",tb1.J0063 as tb1_J0063"
        strSql_Select = strSql_Select & ",tb1.J0064 as tb1_J0064"
        strSql_Select = strSql_Select & ",tb1.J0065 as tb1_J0065"
        strSql_Select = strSql_Select & ",tb1.J0066 as tb1_J0066"
        strSql_Select = strSql_Select & ",tb1.J0071 as tb1_J0071"
        strSql_Select = strSql_Select & ",tb1.J0072 as tb1_J0072"
        strSql_Select = strSql_Select & ",tb1.J0073 as tb1_J0073"
        strSql_Select = strSql_Select & ",tb1.J0074 as tb1_J0074"
        strSql_Select = strSql_Select & ",tb1.J0081 as tb1_J0081"
        strSql_Select = strSql_Select & ",tb1.J0082 as tb1_J0082"
        strSql_Select = strSql_Select & ",tb1.J0083 as tb1_J0083"
        strSql_Select = strSql_Select & ",tb1.J0084 as tb1_J0084"
        strSql_Select = strSql_Select & ",tb1.J0091 as tb1_J0091"
        strSql_Select = strSql_Select & ",tb1.J0092 as tb1_J0092"
        strSql_Select = strSql_Select & ",tb1.J0093 as tb1_J0093"
        strSql_Select = strSql_Select & ",tb1.J0094 as tb1_J0094"
        strSql_Select = strSql_Select & ",tb1.NENDO as tb1_NENDO"
        strSql_Select = strSql_Select & ",tb1.TCD as tb1_TCD"
        strSql_Select = strSql_Select & ",tb1.HCD as tb1_HCD"
        strSql_Select = strSql_Select & ",tb1.J0121 as tb1_J0121"
        strSql_Select = strSql_Select & ",tb1.J0122 as tb1_J0122"
        strSql_Select = strSql_Select & ",tb1.J0123 as tb1_J0123"
        strSql_Select = strSql_Select & ",tb1.J0124 as tb1_J0124"
        strSql_Select = strSql_Select & ",tb1.J0141 as tb1_J0141"
        strSql_Select = strSql_Select & ",tb1.J0142 as tb1_J0142"
        strSql_Select = strSql_Select & ",tb1.J0143 as tb1_J0143"
        strSql_Select = strSql_Select & ",tb1.J0144 as tb1_J0144"
        strSql_Select = strSql_Select & ",tb1.J0171 as tb1_J0171"
        strSql_Select = strSql_Select & ",tb1.J0172 as tb1_J0172"
        strSql_Select = strSql_Select & ",tb1.J0173 as tb1_J0173"
        strSql_Select = strSql_Select & ",tb1.J0174 as tb1_J0174"


        '   年度変換サンプル用   西暦→和暦   -------------------------
        strSql_Select = strSql_Select & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Each row also carries constant era-year strings for gﾈﾝﾄﾞ shifted from +1 to +5 and from
        ' -1 to -5 years, with spaces removed from the GetWareki result.
        strSql_Select = strSql_Select & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSql_Select = strSql_Select & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSql_Select = strSql_Select & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSql_Select = strSql_Select & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSql_Select = strSql_Select & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSql_Select = strSql_Select & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSql_Select = strSql_Select & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSql_Select = strSql_Select & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSql_Select = strSql_Select & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSql_Select = strSql_Select & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        '   年度変換サンプル用   終了　----------------------------------------------------------


        strSql_Select = strSql_Select & ", hm1.TNM as hm1_TNM"
        strSql_Select = strSql_Select & ", hm1.HNM as hm1_HNM"
        strSql_Select = strSql_Select & ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive, otherwise hcd. Either value is zero-padded to three
        ' digits by 'FM000', so 7 becomes 007.
        strSql_Select = strSql_Select & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ
        ' and stuki, as set in the joins below.
        strSql_Select = strSql_Select & ", gm1.GENGO as gm1_GENGO"
        strSql_Select = strSql_Select & ", gm1.SDATE as gm1_SDATE"
        strSql_Select = strSql_Select & ", gm2.GENGO as gm2_GENGO"
        strSql_Select = strSql_Select & ", gm2.SDATE as gm2_SDATE"
        strSql_Select = strSql_Select & ", gm3.GENGO as gm3_GENGO"
        strSql_Select = strSql_Select & ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test is 1 to 299, or 0, or 999. Those codes take
        ' gﾈﾝｹﾞﾂ back three months and every other code two. For a June month, code 12 gives March
        ' and code 300 gives April.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or _
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or _
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                       DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is inserted through the default Date-to-string conversion, so its text follows the
        ' server culture, unlike the yyyyMMdd form used in the join below.
        strSql_Select = strSql_Select & ",'" & stuki & "' as stuki"

        strSql_Select = strSql_Select & " from JISY01公 as tb1"
        strSql_Select = strSql_Select & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSql_Select = strSql_Select & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Dates are compared as fixed-width yyyyMMdd strings, so text order matches date order. A
        ' date that no GENGO row covers leaves that join's columns null.
        strSql_Select = strSql_Select & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql_Select = strSql_Select & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSql_Select = strSql_Select & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with gﾈﾝﾄﾞ in its default string form, and HCD is fixed at 999, so
        ' only rows for that code and the session's TCD are returned.
        strSql_Select = strSql_Select & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                                        " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                                        " and  tb1.HCD = " & 999

        strSql_Select = strSql_Select & " ORDER BY tb1.hcd "
        strSql_Select = strSql_Select & ";"

        Return strSql_Select

    End Function
    ''' <summary>
    ''' Both parts pass through JavaScriptStringEncode so quotes and line breaks cannot end the
    ''' script string early. They appear on two lines of one alert, written into the response
    ''' output.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strScript As String = "<script language=javascript>"
        strScript = strScript & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript = strScript & "</script>"
        Response.Write(strScript)
    End Sub

End Class
