' Renders a PDF report on page load. Page_Load copies the session parameters into page fields.
' Sql_Select_Set reads those fields to build one SELECT over JISY10A joined to insurer,
' prefecture, 状況F and GENGO rows. The first result table is bound as DataSet1 to J09005印.rdlc, and
' the rendered bytes replace the page output. Because Sql_Select_Set reads the fields and takes no
' parameters, the copy must come first. A missing session redirects to the login page, other
' exceptions become a browser alert through JMsgBox, and the ODBC connection is closed in Finally.
Imports Microsoft.Reporting.WebForms

Public Class J09005印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Per-request copies of the session parameters; of these, the query reads only gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gikbn1.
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

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect ends the request by raising ThreadAbortException, so without a session
        ' the field copies below never run against the empty pm.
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
        ' Fixed-width key made of the four-digit year of gﾈﾝﾄﾞ and the year and month of gﾈﾝｹﾞﾂ,
        ' followed by prefecture, insurer and gdiv zero-padded to 2, 3 and 2 digits; for
        ' prefecture 5, insurer 12 and gdiv 1 the tail is 0501201.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")


        Dim dirPath As String = Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim odbdb As New OdbcDbIf
        Dim DS As New System.Data.DataSet("DataSet1")
        Dim rds As New ReportDataSource

        Dim stSQL_Select As String

        ' The SQL is built before the Try, so an exception here is not shown through JMsgBox; no
        ' connection is open yet, so there is nothing to disconnect.
        stSQL_Select = Sql_Select_Set()

        Try
            Call odbdb.Connect("kokuho", "kokuho", "kokuho", -1)

            '-- DB処理(READ)
            DS = odbdb.ExecuteSql3(stSQL_Select, -1)

            ' Reset clears any earlier report definition and data sources, so DataSet1 below is
            ' the only source bound.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = dirPath & "J09005印.rdlc"
            ' ReportViewer binds a ReportDataSource by name, so this name must match the dataset
            ' name defined in the .rdlc. Only the first table of the result is used.
            rds.Name = "DataSet1"
            rds.Value = DS.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException. The first Catch below swallows it so that
            ' a normal finish is not reported as an error, and the Finally still disconnects.
            Response.End()

            DS.Dispose()
            rds = Nothing


        Catch ex2 As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' The alert script is written into the page output; Page_Load's name becomes the first
            ' line and the exception message the second.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            ' DB切断
            Call odbdb.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the whole SELECT as one string, with every parameter and Wareki text embedded as a
    ''' literal; rows come back ordered by HCD.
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

        '基準日付（作成年度[年度]より2年前の4月1日）
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki02"

        ' The Wareki columns are computed in .NET, not by the database. GetWareki's text for gﾈﾝﾄﾞ
        ' shifted by -2, -1, 0 and +1 years has its spaces removed and becomes a quoted literal,
        ' so every row carries the same four values.
        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki01"

        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "'" & " as Wareki"

        stSQL_Select = stSQL_Select & ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") & "'" & " as Wareki1"

        stSQL_Select = stSQL_Select & ", hm1.TNM as hm1_TNM"                                                          '都道府県名称
        stSQL_Select = stSQL_Select & ", hm1.HNM as hm1_HNM"                                                          '保険者名称
        stSQL_Select = stSQL_Select & ", tm1.TNM as tm1_TNM"                                                          '都道府県名称
        ' Uses the old insurer number when it is greater than 0, else the current one, as a
        ' three-digit zero-padded string: 7 becomes 007.
        stSQL_Select = stSQL_Select & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        stSQL_Select = stSQL_Select & ", jm1.印刷F as jm1_印刷F"
        stSQL_Select = stSQL_Select & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        stSQL_Select = stSQL_Select & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        stSQL_Select = stSQL_Select & ", gm1.GENGO as gm1_GENGO"                                                          '元号
        stSQL_Select = stSQL_Select & ", gm1.SDATE as gm1_SDATE"                                                          '開始日付
        stSQL_Select = stSQL_Select & ", gm2.GENGO as gm2_GENGO"
        stSQL_Select = stSQL_Select & ", gm2.SDATE as gm2_SDATE"
        stSQL_Select = stSQL_Select & ", gm3.GENGO as gm3_GENGO"
        stSQL_Select = stSQL_Select & ", gm3.SDATE as gm3_SDATE"

        ' VB gives And higher precedence than Or, so the test reads (1 to 299) Or 0 Or 999. Those
        ' insurer numbers take gﾈﾝｹﾞﾂ minus three months and any other number takes minus two: 150
        ' gives minus three, 300 gives minus two. IIf evaluates both DateAdd calls and returns
        ' Object, which is converted back to Date.
        Dim west As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))


        ' Unlike the GENGO joins, west goes through VB's default Date-to-String conversion here,
        ' so stuki holds culture-dependent date text.
        stSQL_Select = stSQL_Select & ",'" & west & "'" & " as stuki"                                                                                                   '外れデータ月
        stSQL_Select = stSQL_Select & " from JISY10A as tb1"
        stSQL_Select = stSQL_Select & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        stSQL_Select = stSQL_Select & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The inner GROUP BY over every selected column yields distinct 状況F rows, and only those
        ' with DIV 'J' join. Each distinct 印刷F and check date/time combination for a key gives its
        ' own output row.
        stSQL_Select = stSQL_Select & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO alias matches rows whose SDATE to EDATE span contains a date given as a
        ' yyyyMMdd literal: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ, gm3 for west. If no row matches, the gm
        ' columns are null.
        stSQL_Select = stSQL_Select & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        stSQL_Select = stSQL_Select & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        stSQL_Select = stSQL_Select & " left join GENGO as gm3 on gm3.SDATE <= '" & west.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & west.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with the culture-dependent text of gﾈﾝﾄﾞ, not with a yyyyMMdd string.
        stSQL_Select = stSQL_Select & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        stSQL_Select = stSQL_Select & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 picks the scope. A value of 0 selects only the session's insurer, 1 selects every
        ' insurer whose 保険者マスタ SEL is 1, and any other value matches nothing.
        stSQL_Select = stSQL_Select & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        stSQL_Select = stSQL_Select & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' The range applies in both scopes, so with gikbn1 at 0 a session insurer outside 1 to
        ' 299, such as 999, returns no rows.
        stSQL_Select = stSQL_Select & "  and  tb1.HCD between 001 and 299"

        stSQL_Select = stSQL_Select & " order by tb1.hcd"
        stSQL_Select = stSQL_Select & ";"

        Sql_Select_Set = stSQL_Select
    End Function

    ''' <summary>
    ''' Builds a script block that shows pMsg1 and pMsg2 as a two-line browser alert and appends it
    ''' to whatever the response already holds.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim mstr As String

        mstr = "<script language=javascript>"
        ' "\n" reaches the browser unchanged, and JavaScript splits the two messages onto two
        ' lines. Both messages are JavaScript-encoded, so a quote or line break cannot end it.
        mstr = mstr + "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        mstr = mstr + "</script>"
        Response.Write(mstr)
    End Sub

End Class
