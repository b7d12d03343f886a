' Renders a PDF report on page load for the insurer row numbered 999 of the session's prefecture
' and year. Page_Load copies the session parameters into page fields. Sql_Select_Set reads them to
' build one SELECT over JISY10A公 joined to insurer, prefecture and GENGO rows, and the first
' result table is bound as DataSet1 to J09005公印.rdlc. Because the fields are read rather than
' passed, the copy must precede the query build. A missing session redirects to the login page,
' other exceptions become a browser alert through JMsgBox, and Finally always closes the ODBC
' connection.
Imports Microsoft.Reporting.WebForms

Public Class J09005公印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Per-request copies of the session parameters; of these, the query reads only gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ.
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
    ''' <summary>
    ''' An upper bound of 8 gives the array nine elements, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect ends the request by raising ThreadAbortException, so the copies from
        ' pm below are reached only when a session parameter exists.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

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
        ' The key concatenates the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, and zero-padded
        ' prefecture, insurer and gdiv; prefecture 13, insurer 999 and gdiv 2 end the key with
        ' 1399902.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")


        ' Physical folder of the application root; J09005公印.rdlc is loaded from here.
        Dim dirPath As String = Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim odbdb As New OdbcDbIf
        Dim DS As New System.Data.DataSet("DataSet1")
        Dim rds As New ReportDataSource

        Dim stSQL_Select As String

        ' Built outside the Try, so an exception during query building bypasses JMsgBox; the
        ' connection has not been opened at this point.
        stSQL_Select = Sql_Select_Set()

        Try
            Call odbdb.Connect("kokuho", "kokuho", "kokuho", -1)

            '-- DB処理(READ)
            DS = odbdb.ExecuteSql3(stSQL_Select, -1)

            ' Reset drops any previous report definition and data sources before the new path and
            ' DataSet1 are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = dirPath & "J09005公印.rdlc"
            ' The ReportDataSource name must equal the dataset name inside the .rdlc for the
            ' report to find its rows.
            rds.Name = "DataSet1"
            rds.Value = DS.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Nothing is passed for the device info and for the mime type, encoding, extension,
            ' stream and warning outputs, which the page does not read.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException; the empty Catch below keeps it from
            ' reaching the general handler, which would add an alert to the output.
            Response.End()

            DS.Dispose()
            rds = Nothing


        Catch ex2 As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Page_Load's name and the exception message reach the browser as the two lines of an
            ' alert.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            ' DB切断
            Call odbdb.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns one SELECT string with all values embedded as literals. It has no gikbn1 scope: only
    ''' the row for insurer 999 is requested.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim stSQL_Select As String = ""

        stSQL_Select = "select "
        stSQL_Select = stSQL_Select & " tb1.J0132 as tb1_J0132"                                                         '特記事項1
        stSQL_Select = stSQL_Select & ",tb1.J0111 as tb1_J0111"                                                         '退職者給付金等実績額
        stSQL_Select = stSQL_Select & ",tb1.NENDO as tb1_NENDO"                                                         '年度
        stSQL_Select = stSQL_Select & ",tb1.TCD as tb1_TCD"                                                             '都道府県番号
        stSQL_Select = stSQL_Select & ",tb1.HCD as tb1_HCD"                                                             '保険者番号
        stSQL_Select = stSQL_Select & ",tb1.J0232 as tb1_J0232"                                                         '特記事項２
        stSQL_Select = stSQL_Select & ",tb1.J0332 as tb1_J0332"                                                         '特記事項３
        stSQL_Select = stSQL_Select & ",tb1.J0432 as tb1_J0432"                                                         '特記事項４
        stSQL_Select = stSQL_Select & ",tb1.J0532 as tb1_J0532"                                                         '特記事項５

        '前期高齢者関係拠出金
        stSQL_Select = stSQL_Select & ",tb1.J0121 as tb1_J0121"                                                         '療養給付費
        stSQL_Select = stSQL_Select & ",tb1.J0131 as tb1_J0131"                                                         '退職分合計
        stSQL_Select = stSQL_Select & ",tb1.J0211 as tb1_J0211"                                                         '療養給付費
        stSQL_Select = stSQL_Select & ",tb1.J0221 as tb1_J0221"                                                         '高額医療費
        stSQL_Select = stSQL_Select & ",tb1.J0231 as tb1_J0231"                                                         '退職分合計
        stSQL_Select = stSQL_Select & ",tb1.J0311 as tb1_J0311"                                                         '療養給付費
        stSQL_Select = stSQL_Select & ",tb1.J0321 as tb1_J0321"                                                         '高額医療費
        stSQL_Select = stSQL_Select & ",tb1.J0331 as tb1_J0331"                                                         '退職分合計
        stSQL_Select = stSQL_Select & ",tb1.J0411 as tb1_J0411"                                                         '療養給付費
        stSQL_Select = stSQL_Select & ",tb1.J0421 as tb1_J0421"                                                         '高額医療費
        stSQL_Select = stSQL_Select & ",tb1.J0431 as tb1_J0431"                                                         '退職分合計
        stSQL_Select = stSQL_Select & ",tb1.J0511 as tb1_J0511"                                                         '療養給付費
        stSQL_Select = stSQL_Select & ",tb1.J0521 as tb1_J0521"                                                         '高額医療費
        stSQL_Select = stSQL_Select & ",tb1.J0531 as tb1_J0531"                                                         '退職分合計

        '後期高齢者関係拠出金
        stSQL_Select = stSQL_Select & ",tb1.J0133 as tb1_J0133"                                                         '療養給付費
        stSQL_Select = stSQL_Select & ",tb1.J0233 as tb1_J0233"                                                         '退職分合計
        stSQL_Select = stSQL_Select & ",tb1.J0333 as tb1_J0333"                                                         '療養給付費
        stSQL_Select = stSQL_Select & ",tb1.J0433 as tb1_J0433"                                                         '退職分合計
        stSQL_Select = stSQL_Select & ",tb1.J0533 as tb1_J0533"                                                         '療養給付費

        '基準日付（作成年度）
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "'" & " as Wareki"

        ' Together with Wareki above, these columns hold GetWareki's text for gﾈﾝﾄﾞ shifted by 0
        ' to +5 and -1 to -5 years, eleven literals in all with spaces removed, identical on every
        ' row.
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki1"
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 2, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki2"
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 3, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki3"
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 4, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki4"
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 5, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki5"

        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki01"
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki02"
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki03"
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki04"
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki05"

        stSQL_Select = stSQL_Select & ", hm1.TNM as hm1_TNM"                                                          '都道府県名称
        stSQL_Select = stSQL_Select & ", hm1.HNM as hm1_HNM"                                                          '保険者名称
        stSQL_Select = stSQL_Select & ", tm1.TNM as tm1_TNM"                                                          '都道府県名称
        ' Uses the old insurer number when it is above 0, otherwise the current one, zero-padded
        ' to three digits: 45 becomes 045.
        stSQL_Select = stSQL_Select & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        stSQL_Select = stSQL_Select & ", gm1.GENGO as gm1_GENGO"                                                          '元号
        stSQL_Select = stSQL_Select & ", gm1.SDATE as gm1_SDATE"                                                          '開始日付
        stSQL_Select = stSQL_Select & ", gm2.GENGO as gm2_GENGO"
        stSQL_Select = stSQL_Select & ", gm2.SDATE as gm2_SDATE"
        stSQL_Select = stSQL_Select & ", gm3.GENGO as gm3_GENGO"
        stSQL_Select = stSQL_Select & ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so insurer numbers 1 to 299, 0 and 999 take gﾈﾝｹﾞﾂ minus
        ' three months and every other number takes minus two. The test reads the session's
        ' insurer number, not the 999 used in the WHERE, so a session insurer of 400 gives minus
        ' two.
        Dim west As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))


        ' west is concatenated through VB's default Date-to-String conversion, so stuki holds
        ' culture-dependent date text, unlike the yyyyMMdd form used in the joins below.
        stSQL_Select = stSQL_Select & ",'" & west & "'" & " as stuki"                                                                                                   '外れデータ月
        stSQL_Select = stSQL_Select & " from JISY10A公 as tb1"
        stSQL_Select = stSQL_Select & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        stSQL_Select = stSQL_Select & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO alias keeps rows whose SDATE to EDATE span contains the given yyyyMMdd date:
        ' gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for west. Where no row matches, the gm columns
        ' stay null.
        stSQL_Select = stSQL_Select & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        stSQL_Select = stSQL_Select & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        stSQL_Select = stSQL_Select & " left join GENGO as gm3 on gm3.SDATE <= '" & west.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & west.ToString("yyyyMMdd") & "'"

        ' NENDO is matched against gﾈﾝﾄﾞ in its culture-dependent string form.
        stSQL_Select = stSQL_Select & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        stSQL_Select = stSQL_Select & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Fixed at 999 regardless of the session's insurer number, so at most the rows of that one
        ' insurer code are returned.
        stSQL_Select = stSQL_Select & " and  tb1.HCD = 999"
        stSQL_Select = stSQL_Select & " ORDER BY tb1.hcd "

        stSQL_Select = stSQL_Select & ";"

        Sql_Select_Set = stSQL_Select
    End Function

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 as two lines of a browser alert by appending a script block to the
    ''' response.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim mstr As String

        mstr = "<script language=javascript>"
        ' VB does not interpret "\n", so the two characters reach the browser and JavaScript turns
        ' them into a line break. The messages are JavaScript-encoded, so a single quote or a
        ' line break in them cannot end the string literal.
        mstr = mstr + "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        mstr = mstr + "</script>"
        Response.Write(mstr)
    End Sub

End Class
