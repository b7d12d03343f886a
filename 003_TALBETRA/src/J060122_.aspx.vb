' Builds and streams a PDF report when the page loads. Page_Load copies the session's Param_Struct
' values into page fields, and Sql_Select_Set builds one SELECT from those fields, so the fields
' must be set before the query is built. The query joins JISY07011 and JISY07012 with several
' lookup tables. The rows are read through OdbcDbIf, and the first result table is bound to the
' local report J060122印.rdlc under the name "DataSet1". The report is then rendered to PDF and
' written straight to the response. A missing session sends the user to the login page, and other
' errors reach the browser as a JavaScript alert.
Imports System.Data.Odbc                                                        'OdbcConnection,OdbcCommand,OdbcDataAdapter,OdbcParameter用
Imports TALBETRA.ClsCommon
Imports Microsoft.Reporting.WebForms

''' <summary>
''' A page with no postback handling: each request runs the whole query-and-render sequence in
''' Page_Load.
''' </summary>
Public Class J060122印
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
    ''' <summary>
    ''' Concatenation of the fields' formatted parts; for example gﾈﾝﾄﾞ in 2016, gﾈﾝｹﾞﾂ in May 2016,
    ''' prefecture 1, insurer 12 and gdiv 8 give "2016"+"201605"+"01"+"012"+"08" =
    ''' "20162016050101208".
    ''' </summary>
    Dim gchkkey As String
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced by the session's "Param" object in Page_Load whenever one exists.
    ''' </summary>
    Dim pm As Param_Struct = New Param_Struct

    ''' <summary>
    ''' ページロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect with one argument ends the response, so none of the report code runs
        ' when the session has expired.
        If Session.Item("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session.Item("Param")
        End If

        guserid = pm.guserid

        '初期値設定(2016/12/29)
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

        'キー設定
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                gdiv.ToString("d2")


        ' Physical path of the application root; the .rdlc file must sit directly in that folder.
        Dim ﾊﾟｽ As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        'データセット
        Dim cn As OdbcDbIf = New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim sql As String

        'データソース
        sql = Sql_Select_Set()

        Try
            'Odbc DBｵｰﾌﾟﾝ
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) of the returned DataSet is handed to the report.
            ds = cn.ExecuteSql3(sql, -1)

            'レポートビューアの設定
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = ﾊﾟｽ & "J060122印.rdlc"
            ' A ReportDataSource binds to the report dataset whose name it shares, so this must
            ' equal the dataset name defined inside the .rdlc.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'レポート出力（PDF）
            Dim bytes() As Byte
            ' Null device info and out parameters make the report use its default PDF settings;
            ' the whole document is returned as one byte array.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, and the empty Catch below absorbs it so
            ' that a successful download is not reported as an error; Finally still disconnects.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other failure, such as a connection, SQL or report error, is shown in the
            ' browser as an alert instead of a PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            '　DBクローズ
            cn.Disconnect()
        End Try
        Exit Sub
    End Sub
    ''' <summary>
    ''' データソース（選択）
    ''' </summary>
    ''' <returns></returns>
    Private Function Sql_Select_Set() As String
        Dim sql As String = ""

        sql = "select "

        ' Each column gets a tb1_ or tb2_ alias, so columns from both tables stay distinct in the
        ' DataTable and match the report's field names.
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.J2021 as tb1_J2021"
        sql &= ",tb1.J2031 as tb1_J2031"
        sql &= ",tb1.J2201 as tb1_J2201"
        sql &= ",tb1.J2211 as tb1_J2211"
        sql &= ",tb1.J2205 as tb1_J2205"
        sql &= ",tb1.J2215 as tb1_J2215"
        sql &= ",tb1.J2511 as tb1_J2511"
        sql &= ",tb1.J2515 as tb1_J2515"
        sql &= ",tb1.J2321 as tb1_J2321"
        sql &= ",tb1.J2331 as tb1_J2331"
        sql &= ",tb1.J2501 as tb1_J2501"
        sql &= ",tb1.J2505 as tb1_J2505"
        sql &= ",tb1.J2621 as tb1_J2621"
        sql &= ",tb1.J2631 as tb1_J2631"
        sql &= ",tb1.J2801 as tb1_J2801"
        sql &= ",tb1.J2805 as tb1_J2805"
        sql &= ",tb1.J2811 as tb1_J2811"
        sql &= ",tb1.J2815 as tb1_J2815"
        sql &= ",tb1.J204001 as tb1_J204001"
        sql &= ",tb1.J204002 as tb1_J204002"
        sql &= ",tb1.J204003 as tb1_J204003"
        sql &= ",tb1.J204004 as tb1_J204004"
        sql &= ",tb1.J204005 as tb1_J204005"
        sql &= ",tb1.J204006 as tb1_J204006"
        sql &= ",tb1.J204007 as tb1_J204007"
        sql &= ",tb1.J204101 as tb1_J204101"
        sql &= ",tb1.J204102 as tb1_J204102"
        sql &= ",tb1.J204103 as tb1_J204103"
        sql &= ",tb1.J204104 as tb1_J204104"
        sql &= ",tb1.J204105 as tb1_J204105"
        sql &= ",tb1.J204106 as tb1_J204106"
        sql &= ",tb1.J204107 as tb1_J204107"
        sql &= ",tb1.J204401 as tb1_J204401"
        sql &= ",tb1.J204402 as tb1_J204402"
        sql &= ",tb1.J204403 as tb1_J204403"
        sql &= ",tb1.J204404 as tb1_J204404"
        sql &= ",tb1.J204405 as tb1_J204405"
        sql &= ",tb1.J204406 as tb1_J204406"
        sql &= ",tb1.J204407 as tb1_J204407"
        sql &= ",tb1.J204501 as tb1_J204501"
        sql &= ",tb1.J204502 as tb1_J204502"
        sql &= ",tb1.J204503 as tb1_J204503"
        sql &= ",tb1.J204504 as tb1_J204504"
        sql &= ",tb1.J204505 as tb1_J204505"
        sql &= ",tb1.J204506 as tb1_J204506"
        sql &= ",tb1.J204507 as tb1_J204507"
        sql &= ",tb1.J234101 as tb1_J234101"
        sql &= ",tb1.J234102 as tb1_J234102"
        sql &= ",tb1.J234103 as tb1_J234103"
        sql &= ",tb1.J234104 as tb1_J234104"
        sql &= ",tb1.J234105 as tb1_J234105"
        sql &= ",tb1.J234106 as tb1_J234106"
        sql &= ",tb1.J234107 as tb1_J234107"
        sql &= ",tb1.J234501 as tb1_J234501"
        sql &= ",tb1.J234502 as tb1_J234502"
        sql &= ",tb1.J234503 as tb1_J234503"
        sql &= ",tb1.J234504 as tb1_J234504"
        sql &= ",tb1.J234505 as tb1_J234505"
        sql &= ",tb1.J234506 as tb1_J234506"
        sql &= ",tb1.J234507 as tb1_J234507"
        sql &= ",tb1.J264101 as tb1_J264101"
        sql &= ",tb1.J264102 as tb1_J264102"
        sql &= ",tb1.J264103 as tb1_J264103"
        sql &= ",tb1.J264104 as tb1_J264104"
        sql &= ",tb1.J264105 as tb1_J264105"
        sql &= ",tb1.J264106 as tb1_J264106"
        sql &= ",tb1.J264107 as tb1_J264107"
        sql &= ",tb1.J264501 as tb1_J264501"
        sql &= ",tb1.J264502 as tb1_J264502"
        sql &= ",tb1.J264503 as tb1_J264503"
        sql &= ",tb1.J264504 as tb1_J264504"
        sql &= ",tb1.J264505 as tb1_J264505"
        sql &= ",tb1.J264506 as tb1_J264506"
        sql &= ",tb1.J264507 as tb1_J264507"
        sql &= ",tb2.J3021 as tb2_J3021"
        sql &= ",tb2.J3031 as tb2_J3031"
        sql &= ",tb2.J3201 as tb2_J3201"
        sql &= ",tb2.J2191 as tb2_J2191"
        sql &= ",tb2.J3191 as tb2_J3191"
        sql &= ",tb2.J5191 as tb2_J5191"
        sql &= ",tb2.J3331 as tb2_J3331"
        sql &= ",tb2.J3321 as tb2_J3321"
        sql &= ",tb2.J3205 as tb2_J3205"
        sql &= ",tb2.J3501 as tb2_J3501"
        sql &= ",tb2.J3505 as tb2_J3505"
        sql &= ",tb2.J3211 as tb2_J3211"
        sql &= ",tb2.J3215 as tb2_J3215"
        sql &= ",tb2.J3511 as tb2_J3511"
        sql &= ",tb2.J3515 as tb2_J3515"
        sql &= ",tb2.J5211 as tb2_J5211"
        sql &= ",tb2.J5215 as tb2_J5215"
        sql &= ",tb2.J5515 as tb2_J5515"
        sql &= ",tb2.J5511 as tb2_J5511"
        sql &= ",tb2.J2491 as tb2_J2491"
        sql &= ",tb2.J3491 as tb2_J3491"
        sql &= ",tb2.J5491 as tb2_J5491"
        sql &= ",tb2.J3621 as tb2_J3621"
        sql &= ",tb2.J3631 as tb2_J3631"
        sql &= ",tb2.J3801 as tb2_J3801"
        sql &= ",tb2.J3805 as tb2_J3805"
        sql &= ",tb2.J3811 as tb2_J3811"
        sql &= ",tb2.J3815 as tb2_J3815"
        sql &= ",tb2.J5811 as tb2_J5811"
        sql &= ",tb2.J5815 as tb2_J5815"
        sql &= ",tb2.J2791 as tb2_J2791"
        sql &= ",tb2.J3791 as tb2_J3791"
        sql &= ",tb2.J5791 as tb2_J5791"
        sql &= ",tb2.J304001 as tb2_J304001"
        sql &= ",tb2.J304002 as tb2_J304002"
        sql &= ",tb2.J304003 as tb2_J304003"
        sql &= ",tb2.J304004 as tb2_J304004"
        sql &= ",tb2.J304005 as tb2_J304005"
        sql &= ",tb2.J304006 as tb2_J304006"
        sql &= ",tb2.J304007 as tb2_J304007"
        sql &= ",tb2.J304101 as tb2_J304101"
        sql &= ",tb2.J304102 as tb2_J304102"
        sql &= ",tb2.J304103 as tb2_J304103"
        sql &= ",tb2.J304104 as tb2_J304104"
        sql &= ",tb2.J304105 as tb2_J304105"
        sql &= ",tb2.J304106 as tb2_J304106"
        sql &= ",tb2.J304107 as tb2_J304107"
        sql &= ",tb2.J304401 as tb2_J304401"
        sql &= ",tb2.J304402 as tb2_J304402"
        sql &= ",tb2.J304403 as tb2_J304403"
        sql &= ",tb2.J304404 as tb2_J304404"
        sql &= ",tb2.J304405 as tb2_J304405"
        sql &= ",tb2.J304406 as tb2_J304406"
        sql &= ",tb2.J304407 as tb2_J304407"
        sql &= ",tb2.J304501 as tb2_J304501"
        sql &= ",tb2.J304502 as tb2_J304502"
        sql &= ",tb2.J304503 as tb2_J304503"
        sql &= ",tb2.J304504 as tb2_J304504"
        sql &= ",tb2.J304505 as tb2_J304505"
        sql &= ",tb2.J304506 as tb2_J304506"
        sql &= ",tb2.J304507 as tb2_J304507"
        sql &= ",tb2.J334101 as tb2_J334101"
        sql &= ",tb2.J334102 as tb2_J334102"
        sql &= ",tb2.J334103 as tb2_J334103"
        sql &= ",tb2.J334104 as tb2_J334104"
        sql &= ",tb2.J334105 as tb2_J334105"
        sql &= ",tb2.J334106 as tb2_J334106"
        sql &= ",tb2.J334107 as tb2_J334107"
        sql &= ",tb2.J334501 as tb2_J334501"
        sql &= ",tb2.J334502 as tb2_J334502"
        sql &= ",tb2.J334503 as tb2_J334503"
        sql &= ",tb2.J334504 as tb2_J334504"
        sql &= ",tb2.J334505 as tb2_J334505"
        sql &= ",tb2.J334506 as tb2_J334506"
        sql &= ",tb2.J334507 as tb2_J334507"
        sql &= ",tb2.J364101 as tb2_J364101"
        sql &= ",tb2.J364102 as tb2_J364102"
        sql &= ",tb2.J364103 as tb2_J364103"
        sql &= ",tb2.J364104 as tb2_J364104"
        sql &= ",tb2.J364105 as tb2_J364105"
        sql &= ",tb2.J364106 as tb2_J364106"
        sql &= ",tb2.J364107 as tb2_J364107"
        sql &= ",tb2.J364501 as tb2_J364501"
        sql &= ",tb2.J364502 as tb2_J364502"
        sql &= ",tb2.J364503 as tb2_J364503"
        sql &= ",tb2.J364504 as tb2_J364504"
        sql &= ",tb2.J364505 as tb2_J364505"
        sql &= ",tb2.J364506 as tb2_J364506"
        sql &= ",tb2.J364507 as tb2_J364507"

        ' Scalar subquery for the insurer name of each row's TCD/HCD pair.
        sql &= ",(select HNM from 保険者マスタ where " & _
                " TCD=tb1.TCD " & _
                " and " & _
                " HCD=tb1.HCD) as HNAME"

        ' Era labels are computed in .NET with spaces removed and embedded as string literals, so
        ' every row carries the same values: Wareki for gﾈﾝﾄﾞ, Wareki1 to Wareki5 for 1 to 5 years
        ' later, and Wareki01 to Wareki05 for 1 to 5 years earlier.
        sql &= ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        sql &= ", hm1.TNM as hm1_TNM"
        sql &= ", hm1.HNM as hm1_HNM"
        sql &= ", tm1.TNM as tm1_TNM"
        ' Three-digit, zero-padded insurer code that prefers oldhcd when it is positive; for
        ' example oldhcd 0 with hcd 45 gives "045", and oldhcd 7 gives "007".
        sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql &= ", jm1.印刷F as jm1_印刷F"
        sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is formatted as 24-hour text so the report shows a fixed format.
        sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sql &= ", gm1.GENGO as gm1_GENGO"
        sql &= ", gm1.SDATE as gm1_SDATE"
        sql &= ", gm2.GENGO as gm2_GENGO"
        sql &= ", gm2.SDATE as gm2_SDATE"
        sql &= ", gm3.GENGO as gm3_GENGO"
        sql &= ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so the test is (1 to 299) or 0 or 999. Those insurers go
        ' back 3 months from gﾈﾝｹﾞﾂ and all others go back 2; for example, March 2017 gives
        ' December 2016 for insurer 100 and January 2017 for insurer 350.
        Dim nJNDate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)) '***H28
        ' The Date is turned into text with the current culture's default format before being
        ' placed in the literal.
        sql &= ",'" & nJNDate & "' as stuki"

        sql &= " from JISY07011 as tb1"
        ' Inner join: a JISY07011 row without a JISY07012 row on all four keys is left out of the
        ' report.
        sql &= " inner join JISY07012 as tb2" &
                " on tb1.NENDO =  tb2.NENDO" &
                " and tb1.TCD =  tb2.TCD" &
                " and tb1.HCD =  tb2.HCD" &
                " and tb1.DIV =  tb2.DIV"

        ' The left joins keep a data row even when it has no master entry; the master columns then
        ' come back null.
        sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & _
               " hm1.HCD = tb1.HCD"

        sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping by every selected column gives distinct status rows. Only status rows with DIV
        ' 'J' are joined, and if one key has several distinct flag/date/time combinations, the
        ' data row appears once for each.
        sql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F" & _
               " group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間)" & _
               " as jm1 on jm1.NENDO=tb1.NENDO" & _
               " and jm1.TCD=tb1.TCD" & _
               " and jm1.HCD=tb1.HCD" & _
               " and jm1.DIV='J'"

        ' Each GENGO alias picks the era whose SDATE..EDATE range holds the given date, compared
        ' as yyyyMMdd strings: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ, gm3 for nJNDate.
        sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & nJNDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & nJNDate.ToString("yyyyMMdd") & "'"

        ' When gikbn1 is 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected; when it is 1, every
        ' insurer whose master SEL is 1 is selected; any other value matches nothing. Either way,
        ' HCD must also lie between 300 and 887 with DIV 08, so gikbn1 = 0 with insurer 120
        ' returns no rows.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
              "   and " & _
              "  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
              "   and " & _
              "  (" & _
              "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
              "   and " & _
              "   " & gikbn1.ToString() & " = 0)" & _
              " or" & _
              " (" & _
              " (select SEL from 保険者マスタ where " & _
              " TCD = tb1.TCD " & _
              "  and " & _
              "  HCD = tb1.HCD) " & _
              " = 1 " & _
              "  and " & _
              "   " & gikbn1.ToString() & "= 1)" & _
              ")" & _
              "   and " & _
              "  tb1.HCD between 300 and 887" & _
              "   and " & _
              "  tb1.DIV = 08"

        ' Rows come out in ascending insurer code, which sets their order in the report.
        sql &= " ORDER BY tb1.hcd "

        sql &= ";"
        ' The function returns its result by assigning the string to the function name.
        Sql_Select_Set = sql

    End Function

    ''' <summary>
    ''' Activeなメッセージを表示する
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Builds an inline script that runs alert when the page output reaches the browser.
        Dim msg As String
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so each text fits inside the
        ' single-quoted literal; \n puts the two texts on separate lines of the alert.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"
        ' The script is appended to whatever output the response already holds.
        Response.Write(msg)

    End Sub


End Class
