''' <summary>
''' Builds a PDF report for the current session and sends it as the whole response. Page_Load copies
''' the search parameters from the "Param" session entry into page fields and has Sql_Select_Set
''' build one SELECT from those fields. It runs that SELECT over ODBC and gives the first result
''' table to ReportViewer1's local report J060123印.rdlc. Sql_Select_Set reads the fields that
''' Page_Load fills, so it must run after they are loaded. A failure in the query or the rendering
''' is shown through JMsgBox as a JavaScript alert, and the Finally block closes the connection
''' whether rendering succeeds or fails.
''' </summary>
Public Class J060123印
    Inherits System.Web.UI.Page

    Dim guserid As String                  ''//ﾕｰｻﾞｰID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer         ''//道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer            ''//保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                     ''//年月
    Dim gﾈﾝﾄﾞ As Date                      ''//年度
    Dim gdiv As Integer                    ''//帳票種別
    Dim gmenu As String                    ''//処理名
    Dim gikbn1 As Integer                  '広域事業従事者
    Dim gikbn2 As Integer                  '担当者データ
    Dim gikbn3 As Integer                  '都道府県提出データ
    Dim gskbn1 As String                   '国保
    Dim gskbn2 As String                   '後期
    Dim gskbn3 As String                   '介護
    Dim gchkkey As String                  '作業年月+道府県番号(2)+保険者番号(3)+識別区分(2)
    ''' <summary>
    ''' Declared with upper bound 8, so it holds nine elements, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String               '更新チェック判断用
    ''' <summary>
    ''' Supplies GetWarekiR, which Sql_Select_Set uses for the year label columns.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as a fresh value and is replaced by the session's copy in Page_Load whenever a
    ''' session exists.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ''//ｾｯｼｮﾝありませんの場合、ログインページへ
        If Session("Param") Is Nothing Then
            ' Redirect with the default endResponse ends the request by raising
            ' ThreadAbortException, so the rest of Page_Load never runs without a session and pm
            ' keeps its empty initial value.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ''//パラメータをセッションから取得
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

        ''//更新チェック判断用変数設定（作業年月+道府県番号(2)+保険者番号(3)+識別区分(2)）
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The report definition is expected in the application root, because its path is built
        ' from this mapped root folder.
        Dim DirPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim dbif As OdbcDbIf = New OdbcDbIf()

        Dim ds1 As DataSet = New DataSet("DataSet1")

        Dim rptDs As Microsoft.Reporting.WebForms.ReportDataSource = New Microsoft.Reporting.WebForms.ReportDataSource

        Dim sSql As String

        ' The SQL is built before the Try, so it is built before any connection is opened.
        sSql = Sql_Select_Set()

        Try
            dbif.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Only Tables(0) of the returned set is used below.
            ds1 = dbif.ExecuteSql3(sSql, -1)
            ' Reset clears any earlier report definition and data sources, so that the path and
            ' the single data source set next are the only ones in effect.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = DirPath & "J060123印.rdlc"

            ' This name must match the dataset name declared inside the .rdlc, or the report
            ' cannot bind its fields.
            rptDs.Name = "DataSet1"

            rptDs.Value = ds1.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rptDs)
            Dim byteViewer As Byte()
            ' The Nothing arguments leave device info at its defaults and ignore the mime type,
            ' encoding, extension, stream and warning outputs.
            byteViewer = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(byteViewer)
            ' Response.End raises ThreadAbortException to stop the request after the PDF bytes.
            ' The first Catch swallows it so that it is not reported as an error.
            Response.End()

            ds1.Dispose()
            rptDs = Nothing

        Catch thx As Threading.ThreadAbortException
            '' Do nothing
        Catch ex As Exception
            '''' ｴﾗｰ処理()
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Finally still runs during the ThreadAbortException raised by Response.End, so the
            ' connection is closed on success, on error and on abort.
            dbif.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT with all filter values written into the text as literals. Each result row
    ''' is one insurer whose JISY07011 row (tb1) has a JISY07012 partner (tb2) with the same NENDO,
    ''' TCD, HCD and DIV. Master names, status flags and GENGO rows are attached by left joins.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sSql As String = ""

        sSql = "select "
        sSql &= " tb1.NENDO as tb1_NENDO"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"

        sSql &= ",tb1.J2021 as tb1_J2021"
        sSql &= ",tb1.J2031 as tb1_J2031"

        sSql &= ",tb1.J2201 as tb1_J2201"
        sSql &= ",tb1.J2211 as tb1_J2211"
        sSql &= ",tb1.J2205 as tb1_J2205"
        sSql &= ",tb1.J2215 as tb1_J2215"
        sSql &= ",tb1.J2511 as tb1_J2511"
        sSql &= ",tb1.J2515 as tb1_J2515"


        sSql &= ",tb1.J2321 as tb1_J2321"
        sSql &= ",tb1.J2331 as tb1_J2331"

        sSql &= ",tb1.J2501 as tb1_J2501"
        sSql &= ",tb1.J2505 as tb1_J2505"

        sSql &= ",tb1.J2621 as tb1_J2621"
        sSql &= ",tb1.J2631 as tb1_J2631"

        sSql &= ",tb1.J2801 as tb1_J2801"
        sSql &= ",tb1.J2805 as tb1_J2805"
        sSql &= ",tb1.J2811 as tb1_J2811"
        sSql &= ",tb1.J2815 as tb1_J2815"

        sSql &= ",tb1.J204001 as tb1_J204001"
        sSql &= ",tb1.J204002 as tb1_J204002"
        sSql &= ",tb1.J204003 as tb1_J204003"
        sSql &= ",tb1.J204004 as tb1_J204004"
        sSql &= ",tb1.J204005 as tb1_J204005"
        sSql &= ",tb1.J204006 as tb1_J204006"
        sSql &= ",tb1.J204007 as tb1_J204007"

        sSql &= ",tb1.J204101 as tb1_J204101"
        sSql &= ",tb1.J204102 as tb1_J204102"
        sSql &= ",tb1.J204103 as tb1_J204103"
        sSql &= ",tb1.J204104 as tb1_J204104"
        sSql &= ",tb1.J204105 as tb1_J204105"
        sSql &= ",tb1.J204106 as tb1_J204106"
        sSql &= ",tb1.J204107 as tb1_J204107"

        sSql &= ",tb1.J204401 as tb1_J204401"
        sSql &= ",tb1.J204402 as tb1_J204402"
        sSql &= ",tb1.J204403 as tb1_J204403"
        sSql &= ",tb1.J204404 as tb1_J204404"
        sSql &= ",tb1.J204405 as tb1_J204405"
        sSql &= ",tb1.J204406 as tb1_J204406"
        sSql &= ",tb1.J204407 as tb1_J204407"

        sSql &= ",tb1.J204501 as tb1_J204501"
        sSql &= ",tb1.J204502 as tb1_J204502"
        sSql &= ",tb1.J204503 as tb1_J204503"
        sSql &= ",tb1.J204504 as tb1_J204504"
        sSql &= ",tb1.J204505 as tb1_J204505"
        sSql &= ",tb1.J204506 as tb1_J204506"
        sSql &= ",tb1.J204507 as tb1_J204507"

        sSql &= ",tb1.J234101 as tb1_J234101"
        sSql &= ",tb1.J234102 as tb1_J234102"
        sSql &= ",tb1.J234103 as tb1_J234103"
        sSql &= ",tb1.J234104 as tb1_J234104"
        sSql &= ",tb1.J234105 as tb1_J234105"
        sSql &= ",tb1.J234106 as tb1_J234106"
        sSql &= ",tb1.J234107 as tb1_J234107"

        sSql &= ",tb1.J234501 as tb1_J234501"
        sSql &= ",tb1.J234502 as tb1_J234502"
        sSql &= ",tb1.J234503 as tb1_J234503"
        sSql &= ",tb1.J234504 as tb1_J234504"
        sSql &= ",tb1.J234505 as tb1_J234505"
        sSql &= ",tb1.J234506 as tb1_J234506"
        sSql &= ",tb1.J234507 as tb1_J234507"

        sSql &= ",tb1.J264101 as tb1_J264101"
        sSql &= ",tb1.J264102 as tb1_J264102"
        sSql &= ",tb1.J264103 as tb1_J264103"
        sSql &= ",tb1.J264104 as tb1_J264104"
        sSql &= ",tb1.J264105 as tb1_J264105"
        sSql &= ",tb1.J264106 as tb1_J264106"
        sSql &= ",tb1.J264107 as tb1_J264107"

        sSql &= ",tb1.J264501 as tb1_J264501"
        sSql &= ",tb1.J264502 as tb1_J264502"
        sSql &= ",tb1.J264503 as tb1_J264503"
        sSql &= ",tb1.J264504 as tb1_J264504"
        sSql &= ",tb1.J264505 as tb1_J264505"
        sSql &= ",tb1.J264506 as tb1_J264506"
        sSql &= ",tb1.J264507 as tb1_J264507"


        sSql &= ",tb2.J3021 as tb2_J3021"
        sSql &= ",tb2.J3031 as tb2_J3031"

        sSql &= ",tb2.J3201 as tb2_J3201"
        sSql &= ",tb2.J2191 as tb2_J2191"
        sSql &= ",tb2.J3191 as tb2_J3191"
        sSql &= ",tb2.J5191 as tb2_J5191"
        sSql &= ",tb2.J3331 as tb2_J3331"
        sSql &= ",tb2.J3321 as tb2_J3321"
        sSql &= ",tb2.J3205 as tb2_J3205"

        sSql &= ",tb2.J3501 as tb2_J3501"
        sSql &= ",tb2.J3505 as tb2_J3505"
        sSql &= ",tb2.J3211 as tb2_J3211"
        sSql &= ",tb2.J3215 as tb2_J3215"
        sSql &= ",tb2.J3511 as tb2_J3511"
        sSql &= ",tb2.J3515 as tb2_J3515"


        sSql &= ",tb2.J5211 as tb2_J5211"
        sSql &= ",tb2.J5215 as tb2_J5215"
        sSql &= ",tb2.J5515 as tb2_J5515"
        sSql &= ",tb2.J5511 as tb2_J5511"


        sSql &= ",tb2.J2491 as tb2_J2491"
        sSql &= ",tb2.J3491 as tb2_J3491"
        sSql &= ",tb2.J5491 as tb2_J5491"

        sSql &= ",tb2.J3621 as tb2_J3621"
        sSql &= ",tb2.J3631 as tb2_J3631"

        sSql &= ",tb2.J3801 as tb2_J3801"
        sSql &= ",tb2.J3805 as tb2_J3805"
        sSql &= ",tb2.J3811 as tb2_J3811"
        sSql &= ",tb2.J3815 as tb2_J3815"

        sSql &= ",tb2.J5811 as tb2_J5811"
        sSql &= ",tb2.J5815 as tb2_J5815"

        sSql &= ",tb2.J2791 as tb2_J2791"
        sSql &= ",tb2.J3791 as tb2_J3791"
        sSql &= ",tb2.J5791 as tb2_J5791"

        sSql &= ",tb2.J304001 as tb2_J304001"
        sSql &= ",tb2.J304002 as tb2_J304002"
        sSql &= ",tb2.J304003 as tb2_J304003"
        sSql &= ",tb2.J304004 as tb2_J304004"
        sSql &= ",tb2.J304005 as tb2_J304005"
        sSql &= ",tb2.J304006 as tb2_J304006"
        sSql &= ",tb2.J304007 as tb2_J304007"

        sSql &= ",tb2.J304101 as tb2_J304101"
        sSql &= ",tb2.J304102 as tb2_J304102"
        sSql &= ",tb2.J304103 as tb2_J304103"
        sSql &= ",tb2.J304104 as tb2_J304104"
        sSql &= ",tb2.J304105 as tb2_J304105"
        sSql &= ",tb2.J304106 as tb2_J304106"
        sSql &= ",tb2.J304107 as tb2_J304107"

        sSql &= ",tb2.J304401 as tb2_J304401"
        sSql &= ",tb2.J304402 as tb2_J304402"
        sSql &= ",tb2.J304403 as tb2_J304403"
        sSql &= ",tb2.J304404 as tb2_J304404"
        sSql &= ",tb2.J304405 as tb2_J304405"
        sSql &= ",tb2.J304406 as tb2_J304406"
        sSql &= ",tb2.J304407 as tb2_J304407"

        sSql &= ",tb2.J304501 as tb2_J304501"
        sSql &= ",tb2.J304502 as tb2_J304502"
        sSql &= ",tb2.J304503 as tb2_J304503"
        sSql &= ",tb2.J304504 as tb2_J304504"
        sSql &= ",tb2.J304505 as tb2_J304505"
        sSql &= ",tb2.J304506 as tb2_J304506"
        sSql &= ",tb2.J304507 as tb2_J304507"

        sSql &= ",tb2.J334101 as tb2_J334101"
        sSql &= ",tb2.J334102 as tb2_J334102"
        sSql &= ",tb2.J334103 as tb2_J334103"
        sSql &= ",tb2.J334104 as tb2_J334104"
        sSql &= ",tb2.J334105 as tb2_J334105"
        sSql &= ",tb2.J334106 as tb2_J334106"
        sSql &= ",tb2.J334107 as tb2_J334107"

        sSql &= ",tb2.J334501 as tb2_J334501"
        sSql &= ",tb2.J334502 as tb2_J334502"
        sSql &= ",tb2.J334503 as tb2_J334503"
        sSql &= ",tb2.J334504 as tb2_J334504"
        sSql &= ",tb2.J334505 as tb2_J334505"
        sSql &= ",tb2.J334506 as tb2_J334506"
        sSql &= ",tb2.J334507 as tb2_J334507"

        sSql &= ",tb2.J364101 as tb2_J364101"
        sSql &= ",tb2.J364102 as tb2_J364102"
        sSql &= ",tb2.J364103 as tb2_J364103"
        sSql &= ",tb2.J364104 as tb2_J364104"
        sSql &= ",tb2.J364105 as tb2_J364105"
        sSql &= ",tb2.J364106 as tb2_J364106"
        sSql &= ",tb2.J364107 as tb2_J364107"

        sSql &= ",tb2.J364501 as tb2_J364501"
        sSql &= ",tb2.J364502 as tb2_J364502"
        sSql &= ",tb2.J364503 as tb2_J364503"
        sSql &= ",tb2.J364504 as tb2_J364504"
        sSql &= ",tb2.J364505 as tb2_J364505"
        sSql &= ",tb2.J364506 as tb2_J364506"
        sSql &= ",tb2.J364507 as tb2_J364507"


        ' This scalar subquery must find at most one 保険者マスタ row per TCD/HCD pair; more than one
        ' row makes the database reject the whole query.
        sSql &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Eleven constant label columns are computed in VB, not SQL, for the fiscal year and for
        ' each of the five years before and after it. Spaces are removed from each label before it
        ' is quoted into the SELECT.
        sSql &= ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sSql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sSql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sSql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sSql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sSql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        sSql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sSql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sSql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sSql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sSql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        ' Prints the old code when it is positive and the current code otherwise, zero-padded to
        ' three digits by 'FM000': oldhcd 0 with hcd 45 gives "045", and oldhcd 12 gives "012".
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql &= ", jm1.印刷F as jm1_印刷F"
        sSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as 24-hour text, for example 14:05:09, so the report gets a
        ' string and not a time value.
        sSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        sSql &= ", gm1.GENGO as gm1_GENGO"
        sSql &= ", gm1.SDATE as gm1_SDATE"

        sSql &= ", gm2.GENGO as gm2_GENGO"
        sSql &= ", gm2.SDATE as gm2_SDATE"

        sSql &= ", gm3.GENGO as gm3_GENGO"
        sSql &= ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so the test is (1..299) Or 0 Or 999. Those insurer
        ' numbers go back three months and every other number goes back two: for month 2020-06-01,
        ' insurer 150 gives 2020-03-01 and insurer 400 gives 2020-04-01.
        Dim ss As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The date is turned into text by VB's default Date-to-String conversion, so its format
        ' follows the server's current culture.
        sSql &= ",'" & ss & "' as stuki"

        sSql &= " from JISY07011 as tb1"
        ' An inner join, so a tb1 row with no tb2 row of the same key produces no report line.
        sSql &= " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        ' Left joins keep the row when the master data is missing; the name columns are then NULL.
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column yields the distinct status rows. Only rows with DIV
        ' 'J' can match, and a key with several distinct rows repeats the report line once per
        ' row.
        sSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each GENGO alias picks the row whose SDATE..EDATE span contains the given date, compared
        ' as yyyyMMdd text. gm1 uses the fiscal year, gm2 the month and gm3 the shifted month ss.
        ' When no span matches, the columns are NULL.
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & ss.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & ss.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is concatenated through VB's default Date-to-String conversion, so this comparison
        ' depends on NENDO being stored in that same text form.
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sSql &= "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' When gikbn1 is 0, only the session's own insurer is selected. When gikbn1 is 1, every
        ' insurer in the prefecture whose master SEL is 1 is selected. Any other gikbn1 value
        ' matches no rows.
        sSql &= "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sSql &= "   and    " & gikbn1.ToString & " = 0)"
        sSql &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1"
        sSql &= "   and    " & gikbn1.ToString & "= 1))"
        ' Whichever branch applies, the insurer code must also lie between 300 and 887 and DIV
        ' must be 11. An insurer of 150 with gikbn1 = 0 therefore returns an empty table.
        sSql &= "   and   tb1.HCD between 300 and 887"
        sSql &= "   and   tb1.DIV = 11"
        sSql &= " ORDER BY tb1.hcd "
        sSql &= ";"

        ' Assigning to the function name sets the return value.
        Sql_Select_Set = sSql

    End Function

    '''' <summary>
    '''' ﾒｯｾｰｼﾞﾎﾞｯｸｽを表示します
    '''' </summary>
    '''' <param name="pMsg1"></param>
    '''' <param name="pMsg2"></param>
    '''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ''//javascriptでｱﾗｰﾄ表示
        Dim ﾒｯｾｰｼﾞ As String
        ﾒｯｾｰｼﾞ = "<script language=javascript>"
        ﾒｯｾｰｼﾞ += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        ﾒｯｾｰｼﾞ += "<" & "/script>"

        ' JavaScriptStringEncode escapes quotes and control characters in both parts, so each part
        ' stays inside the alert's single-quoted string literal. The "\n" between them is a
        ' literal JavaScript escape that puts the two parts on separate lines in the alert.
        Response.Write(ﾒｯｾｰｼﾞ)

    End Sub
End Class
