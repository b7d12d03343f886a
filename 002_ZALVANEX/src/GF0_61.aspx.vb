' Serves a PDF report: on load it takes the parameter block from the session, builds one SQL
' select for the chosen month, prefecture and insurer, runs it over ODBC, binds the first result
' table to a local RDLC report and writes the rendered PDF as the whole response. If the session
' holds no "Param", the page redirects to login instead. Sql_Select_Set reads the fields Page_Load
' copies from the session, so it must run after that copy. Errors other than the abort raised by
' Response.End are shown to the user through JMsgBox as a JavaScript alert, and the ODBC
' connection is closed in Finally on every path.
Imports System.Web
Imports System.Web.UI.WebControls
Public Class GF0印61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields mirror the session parameter block and are filled at the start of Page_Load;
    ''' Sql_Select_Set reads them, so it must run after that copy.
    ''' </summary>
    Dim guserid As String = ""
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

    ''' <summary>
    ''' Key laid out as the year of gﾈﾝﾄﾞ (4 digits), then year and month of gﾈﾝｹﾞﾂ (6), prefecture
    ''' (2), insurer (3) and gdiv (2), 17 characters in all; for example prefecture 5, insurer 12
    ''' and gdiv 3 add "05", "012" and "03".
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' A VB array bound of 8 gives nine elements, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Private cm As New ClsCommon
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A request without the session parameter block cannot build the query, so it goes to the
        ' login page; Response.Redirect with one argument ends the response, so the code below
        ' does not run for it.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1              ' 1:一覧 , 0:単体
        gikbn2 = pm.gikbn2              ' 1:委託 , 0:一般
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1              ' "on":ｶｽﾀﾑﾚﾎﾟｰﾄ有り "off":ｶｽﾀﾑﾚﾎﾟｰﾄ無し
        gskbn2 = pm.gskbn2              ' "on":見計Ⅰ有り   "off":見計Ⅰ無し
        gskbn3 = pm.gskbn3              ' "on":対象者処理有り "off":対象者処理無し

        '更新日チェック用キー作成
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                  gdiv.ToString("d2")

        ' Physical folder of the application root; the .rdlc file is looked up there.
        Dim rptPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim ODBC As New OdbcDbIf
        Dim DS As New DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource

        Dim strSelect As String

        ' The SQL is built outside the Try, so a failure while building it is not turned into an
        ' alert by the handler below.
        strSelect = Sql_Select_Set()

        Try
            ODBC.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The DataSet returned here replaces the empty one created above; only its first table
            ' feeds the report.
            DS = ODBC.ExecuteSql3(strSelect, -1)
            ' Reset clears any earlier report definition and data sources, so the single Add below
            ' leaves exactly one source.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = rptPath & "GF0印61.rdlc"
            ' The data source name must match the dataset name defined in the .rdlc, or the report
            ' finds no data.
            rds.Name = "DataSet1"
            rds.Value = DS.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)
            ' Passing Nothing for the device info and the out parameters renders PDF with the
            ' renderer's default settings.
            Dim Bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(Bytes)
            ' Response.End aborts the thread with ThreadAbortException; the first Catch absorbs it
            ' so a finished PDF is not reported as an error, and Finally still disconnects.
            Response.End()

            DS.Dispose()
            rds = Nothing
        Catch ex1 As Threading.ThreadAbortException
            ' Response.End()による例外の場合、何もしない

        Catch ex As Exception
            ' The alert is written into the response; Exit Sub leaves through Finally, so the
            ' connection is still closed.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ODBC.Disconnect()
        End Try
    End Sub

    ' 要介護者データ_テーブル検索用SQL

    Private Function Sql_Select_Set() As String
        ' Every column gets an alias prefixed with its table alias (tb1_, tb2_, hm1_ and so on),
        ' so the result column names stay unique across the joined tables.
        Dim w_str As String = ""
        w_str = "select "

        ' tb1 is GETUF0; GETUF04 (tb2) and GETUF05 (tb3) are inner-joined on TCD, HCD and TUKI, so
        ' a row appears only when all three tables hold that month for that insurer.
        w_str = w_str + " tb1.TUKI as tb1_TUKI"
        w_str = w_str + ",tb1.NENDO as tb1_NENDO"
        w_str = w_str + ",tb1.TCD as tb1_TCD"
        w_str = w_str + ",tb1.HCD as tb1_HCD"
        w_str = w_str + ",tb1.G0F002 as tb1_G0F002"
        w_str = w_str + ",tb1.G0F001 as tb1_G0F001"
        w_str = w_str + ",tb1.G0F109 as tb1_G0F109"
        w_str = w_str + ",tb1.G0F007 as tb1_G0F007"
        w_str = w_str + ",tb1.G0F013 as tb1_G0F013"
        w_str = w_str + ",tb1.G0F019 as tb1_G0F019"
        w_str = w_str + ",tb1.G0F114 as tb1_G0F114"
        w_str = w_str + ",tb1.G0F025 as tb1_G0F025"
        w_str = w_str + ",tb1.G0F003 as tb1_G0F003"
        w_str = w_str + ",tb1.G0F004 as tb1_G0F004"
        w_str = w_str + ",tb1.G0F006 as tb1_G0F006"
        w_str = w_str + ",tb1.G0F110 as tb1_G0F110"
        w_str = w_str + ",tb1.G0F111 as tb1_G0F111"
        w_str = w_str + ",tb1.G0F113 as tb1_G0F113"
        w_str = w_str + ",tb1.G0F008 as tb1_G0F008"
        w_str = w_str + ",tb1.G0F009 as tb1_G0F009"
        w_str = w_str + ",tb1.G0F010 as tb1_G0F010"
        w_str = w_str + ",tb1.G0F012 as tb1_G0F012"
        w_str = w_str + ",tb1.G0F014 as tb1_G0F014"
        w_str = w_str + ",tb1.G0F015 as tb1_G0F015"
        w_str = w_str + ",tb1.G0F016 as tb1_G0F016"
        w_str = w_str + ",tb1.G0F018 as tb1_G0F018"
        w_str = w_str + ",tb1.G0F020 as tb1_G0F020"
        w_str = w_str + ",tb1.G0F021 as tb1_G0F021"
        w_str = w_str + ",tb1.G0F022 as tb1_G0F022"
        w_str = w_str + ",tb1.G0F024 as tb1_G0F024"
        w_str = w_str + ",tb1.G0F115 as tb1_G0F115"
        w_str = w_str + ",tb1.G0F116 as tb1_G0F116"
        w_str = w_str + ",tb1.G0F117 as tb1_G0F117"
        w_str = w_str + ",tb1.G0F119 as tb1_G0F119"
        w_str = w_str + ",tb1.G0F026 as tb1_G0F026"
        w_str = w_str + ",tb1.G0F027 as tb1_G0F027"
        w_str = w_str + ",tb1.G0F028 as tb1_G0F028"
        w_str = w_str + ",tb1.G0F030 as tb1_G0F030"
        w_str = w_str + ",tb1.G0F211 as tb1_G0F211"
        w_str = w_str + ",tb1.G0F212 as tb1_G0F212"
        w_str = w_str + ",tb1.G0F213 as tb1_G0F213"
        w_str = w_str + ",tb1.G0F214 as tb1_G0F214"
        w_str = w_str + ",tb1.G0F216 as tb1_G0F216"
        w_str = w_str + ",tb1.G0F064 as tb1_G0F064"
        w_str = w_str + ",tb1.G0F031 as tb1_G0F031"
        w_str = w_str + ",tb1.G0F032 as tb1_G0F032"
        w_str = w_str + ",tb1.G0F033 as tb1_G0F033"
        w_str = w_str + ",tb1.G0F034 as tb1_G0F034"
        w_str = w_str + ",tb1.G0F035 as tb1_G0F035"
        w_str = w_str + ",tb1.G0F036 as tb1_G0F036"
        w_str = w_str + ",tb1.G0F043 as tb1_G0F043"
        w_str = w_str + ",tb1.G0F044 as tb1_G0F044"
        w_str = w_str + ",tb1.G0F045 as tb1_G0F045"
        w_str = w_str + ",tb1.G0F046 as tb1_G0F046"
        w_str = w_str + ",tb1.G0F047 as tb1_G0F047"
        w_str = w_str + ",tb1.G0F048 as tb1_G0F048"
        w_str = w_str + ",tb1.G0F176 as tb1_G0F176"
        w_str = w_str + ",tb1.G0F177 as tb1_G0F177"
        w_str = w_str + ",tb1.G0F178 as tb1_G0F178"
        w_str = w_str + ",tb1.G0F179 as tb1_G0F179"
        w_str = w_str + ",tb1.G0F182 as tb1_G0F182"
        w_str = w_str + ",tb1.MSG101 as tb1_MSG101"
        w_str = w_str + ",tb1.MSG102 as tb1_MSG102"
        w_str = w_str + ",tb1.MSG103 as tb1_MSG103"

        w_str = w_str + ",tb2.G0F326 as tb2_G0F326"
        w_str = w_str + ",tb2.G0F325 as tb2_G0F325"
        w_str = w_str + ",tb2.G0F337 as tb2_G0F337"
        w_str = w_str + ",tb2.G0F354 as tb2_G0F354"
        w_str = w_str + ",tb2.G0F366 as tb2_G0F366"
        w_str = w_str + ",tb2.G0F372 as tb2_G0F372"
        w_str = w_str + ",tb2.G0F327 as tb2_G0F327"
        w_str = w_str + ",tb2.G0F328 as tb2_G0F328"
        w_str = w_str + ",tb2.G0F330 as tb2_G0F330"
        w_str = w_str + ",tb2.G0F338 as tb2_G0F338"
        w_str = w_str + ",tb2.G0F339 as tb2_G0F339"
        w_str = w_str + ",tb2.G0F341 as tb2_G0F341"
        w_str = w_str + ",tb2.G0F355 as tb2_G0F355"
        w_str = w_str + ",tb2.G0F356 as tb2_G0F356"
        w_str = w_str + ",tb2.G0F357 as tb2_G0F357"
        w_str = w_str + ",tb2.G0F359 as tb2_G0F359"
        w_str = w_str + ",tb2.G0F367 as tb2_G0F367"
        w_str = w_str + ",tb2.G0F368 as tb2_G0F368"
        w_str = w_str + ",tb2.G0F369 as tb2_G0F369"
        w_str = w_str + ",tb2.G0F371 as tb2_G0F371"
        w_str = w_str + ",tb2.G0F373 as tb2_G0F373"
        w_str = w_str + ",tb2.G0F374 as tb2_G0F374"
        w_str = w_str + ",tb2.G0F375 as tb2_G0F375"
        w_str = w_str + ",tb2.G0F377 as tb2_G0F377"
        w_str = w_str + ",tb2.G0F331 as tb2_G0F331"
        w_str = w_str + ",tb2.G0F332 as tb2_G0F332"
        w_str = w_str + ",tb2.G0F333 as tb2_G0F333"
        w_str = w_str + ",tb2.G0F334 as tb2_G0F334"
        w_str = w_str + ",tb2.G0F336 as tb2_G0F336"
        w_str = w_str + ",tb2.G0F450 as tb2_G0F450"
        w_str = w_str + ",tb2.G0F452 as tb2_G0F452"
        w_str = w_str + ",tb2.G0F451 as tb2_G0F451"
        w_str = w_str + ",tb2.G0F453 as tb2_G0F453"
        w_str = w_str + ",tb2.G0F455 as tb2_G0F455"
        w_str = w_str + ",tb2.G0F454 as tb2_G0F454"
        w_str = w_str + ",tb2.G0F462 as tb2_G0F462"
        w_str = w_str + ",tb2.G0F463 as tb2_G0F463"
        w_str = w_str + ",tb2.G0F465 as tb2_G0F465"
        w_str = w_str + ",tb2.G0F464 as tb2_G0F464"
        w_str = w_str + ",tb2.G0F466 as tb2_G0F466"
        w_str = w_str + ",tb2.G0F467 as tb2_G0F467"
        w_str = w_str + ",tb2.G0F566 as tb2_G0F566"
        w_str = w_str + ",tb2.G0F568 as tb2_G0F568"
        w_str = w_str + ",tb2.G0F567 as tb2_G0F567"
        w_str = w_str + ",tb2.G0F569 as tb2_G0F569"
        w_str = w_str + ",tb2.G0F360 as tb2_G0F360"
        w_str = w_str + ",tb2.G0F361 as tb2_G0F361"
        w_str = w_str + ",tb2.G0F362 as tb2_G0F362"
        w_str = w_str + ",tb2.G0F363 as tb2_G0F363"
        w_str = w_str + ",tb2.G0F365 as tb2_G0F365"

        w_str = w_str + ",tb3.G0F562 as tb3_G0F562"
        w_str = w_str + ",tb3.G0F565 as tb3_G0F565"
        w_str = w_str + ",tb3.G0F540 as tb3_G0F540"
        w_str = w_str + ",tb3.G0F541 as tb3_G0F541"
        w_str = w_str + ",tb3.G0F542 as tb3_G0F542"
        w_str = w_str + ",tb3.G0F543 as tb3_G0F543"
        w_str = w_str + ",tb3.G0F544 as tb3_G0F544"
        w_str = w_str + ",tb3.G0F545 as tb3_G0F545"
        w_str = w_str + ",tb3.G0F546 as tb3_G0F546"
        w_str = w_str + ",tb3.G0F547 as tb3_G0F547"
        w_str = w_str + ",tb3.G0F548 as tb3_G0F548"
        w_str = w_str + ",tb3.G0F549 as tb3_G0F549"
        w_str = w_str + ",tb3.G0F550 as tb3_G0F550"
        w_str = w_str + ",tb3.G0F551 as tb3_G0F551"
        w_str = w_str + ",tb3.G0F552 as tb3_G0F552"
        w_str = w_str + ",tb3.G0F553 as tb3_G0F553"
        w_str = w_str + ",tb3.G0F554 as tb3_G0F554"
        w_str = w_str + ",tb3.G0F555 as tb3_G0F555"
        w_str = w_str + ",tb3.G0F556 as tb3_G0F556"
        w_str = w_str + ",tb3.G0F557 as tb3_G0F557"
        w_str = w_str + ",tb3.G0F558 as tb3_G0F558"
        w_str = w_str + ",tb3.G0F559 as tb3_G0F559"
        w_str = w_str + ",tb3.G0F560 as tb3_G0F560"
        w_str = w_str + ",tb3.G0F563 as tb3_G0F563"
        w_str = w_str + ",tb3.G0F561 as tb3_G0F561"
        w_str = w_str + ",tb3.G0F564 as tb3_G0F564"
        w_str = w_str + ",tb3.G0F570 as tb3_G0F570"
        w_str = w_str + ",tb3.G0F571 as tb3_G0F571"

        w_str = w_str + ", hm1.TNM as hm1_TNM"
        w_str = w_str + ", hm1.HNM as hm1_HNM"
        w_str = w_str + ", tm1.TNM as tm1_TNM"
        ' Prints the insurer code as three digits, using oldhcd when it is above zero: oldhcd 0
        ' and hcd 7 give "007", oldhcd 15 gives "015".
        w_str = w_str + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        w_str = w_str + ", jm1.印刷F as jm1_印刷F"
        w_str = w_str + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as text in 24-hour HH:MI:SS form rather than as a time value.
        w_str = w_str + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        w_str = w_str + ", sm1.NAME as sm1_NAME"

        w_str = w_str + ", gm1.GENGO as gm1_GENGO"
        w_str = w_str + ", gm1.SDATE as gm1_SDATE"
        w_str = w_str + ", gm2.GENGO as gm2_GENGO"
        w_str = w_str + ", gm2.SDATE as gm2_SDATE"

        ' The three monthly tables are inner-joined; the master tables below are left-joined, so a
        ' missing master row leaves its columns null instead of dropping the row.
        w_str = w_str + " from GETUF0 as tb1"
        w_str = w_str + " inner join GETUF04 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        w_str = w_str + " inner join GETUF05 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"

        w_str = w_str + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        w_str = w_str + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column folds identical 状況F rows into one before the join, and
        ' only DIV 'G' rows match; rows that differ in any of these columns still each join and
        ' repeat the tb1 row.
        w_str = w_str + " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator row with SCD 1 and DIV 'F' for the same prefecture and insurer is
        ' joined.
        w_str = w_str + " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='F'"

        ' Finds the era whose SDATE to EDATE range holds gﾈﾝﾄﾞ; comparing fixed-width yyyyMMdd
        ' strings orders the same way as the dates themselves.
        w_str = w_str + " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same lookup for gﾈﾝｹﾞﾂ, so the report gets the era of the fiscal-year date (gm1) and of
        ' the month (gm2) separately.
        w_str = w_str + " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"


        ' HCD is limited to 1 to 299. With gikbn1 = 0 only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches: for
        ' insurer 12 the text reads "(( 0 = 0 and tb1.HCD = 12) or ( 0= 1 and ...))". With gikbn1
        ' = 1 every insurer whose 保険者マスタ SEL is 1 matches; any other value makes both branches
        ' false and returns no rows. The SEL subquery must return one row per TCD and HCD.
        w_str = w_str + "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  tb1.HCD between 001 and 299 " & " and  (( " & gikbn1.ToString & " = 0 " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" & " or  ( " & gikbn1.ToString & "= 1 " & " and   " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)" & " = 1))"

        ' Rows come back grouped by prefecture, then insurer, in that order.
        w_str = w_str + " order by tb1.tcd, tb1.hcd"
        w_str = w_str + ";"

        Return (w_str)
    End Function

    ' MsgBoxの代わり

    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        '文字列中に存在する改行コードを削除
        pMsg2 = pMsg2.Replace("\", "\\")
        ' CR and LF are removed because a raw line break inside the JavaScript string literal
        ' would end the script with a syntax error; the backslash doubling on the line before
        ' keeps backslashes in the message from being read as escapes.
        pMsg2 = pMsg2.Replace(vbCr, "")
        pMsg2 = pMsg2.Replace(vbLf, "")
        ' Single and double quotes are dropped so the message cannot close the single-quoted alert
        ' literal early.
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace(Chr(34), "")

        Dim script As String
        script = "<script language=javascript>"
        ' In VB "\n" is a plain backslash and n, which the browser's JavaScript reads as a line
        ' break between the two parts of the message.
        script = script + "alert('" + pMsg1 + "\n" + pMsg2 + "');"
        script = script + "<" + "/script>"
        ' The script is written straight into the response at the point of the call, so it reaches
        ' the browser ahead of the page markup.
        Response.Write(script)
    End Sub

End Class
