' Builds a PDF report for one prefecture, fiscal year and month taken from the session, and
' streams it to the browser in place of the page. Page_Load copies the session parameter struct
' into the page fields. Sql_Select_Set then builds one SQL string from those fields, and the ODBC
' wrapper runs it. The first result table is bound to the local report J060114Z印.rdlc as data
' source "DataSet1", rendered to PDF bytes and written to the response. Failures other than the
' thread abort raised by Response.End are shown through JMsgBox as a browser alert.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms


Public Class J060114Z印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Per-request copies of the session parameters. Page_Load fills them, and Sql_Select_Set reads
    ''' them, so the query can only be built after that copying.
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
    ''' Shared helper; in this page it only supplies the era-year text for the Wareki columns.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Without a "Param" entry in the session, the request is sent to the login page with
        ' mode=timeout.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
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
        'ファイルkey作成(年度+月度+都道府県番号+保険者番号+DIV)
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The key above joins fixed-width parts: fiscal year 2020-04-01, month 2020-06-01,
        ' prefecture 13, insurer 5 and DIV 2 give "2020"+"202006"+"13"+"005"+"02" =
        ' "20202020061300502". The path maps the application root, where the .rdlc file is looked
        ' up.
        Dim path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim db As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim ds1 As New Microsoft.Reporting.WebForms.ReportDataSource

        Dim Sql As String = Sql_Select_Set()

        Try
            ' The Finally block calls Disconnect whether the PDF is sent, an error is caught or
            ' Response.End aborts the thread.
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) of the returned set is bound to the report.
            ds = db.ExecuteSql3(Sql, -1)


            '以下マニュアル通り
            Me.ReportViewer1.Reset()
            ' The viewer is reset first, so the report path and data source are set up from
            ' scratch on each request.
            Me.ReportViewer1.LocalReport.ReportPath = path + "J060114Z印.rdlc"
            ' This name must match the dataset name declared inside the .rdlc, or the report
            ' cannot bind its fields.
            ds1.Name = "DataSet1"
            ds1.Value = ds.Tables(0)


            Me.ReportViewer1.LocalReport.DataSources.Add(ds1)

            ' レポートビューアの内容をPDFにエクスポート
            Dim exportType As String = "PDF"
            Dim bytes As Byte()
            ' Render with "PDF" returns the whole document as one byte array held in memory.
            bytes = Me.ReportViewer1.LocalReport.Render(exportType)
            ' ダウンロードを促す HTTP ヘッダーを出力
            Response.ContentType = "Application/pdf"
            ' レポートビューアの内容をPDFとして書き出している
            Response.BinaryWrite(bytes)
            ' Response.End stops the page by raising ThreadAbortException, which the empty first
            ' Catch absorbs so that no error alert follows the PDF.
            Response.End()

            ds.Dispose()
            ds1 = Nothing


        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Connection, SQL and render failures reach the user as an alert built by JMsgBox.
            JMsgBox("Page_Load", ex.Message)
        Finally
            db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the whole query as one string with every value written in as a literal. The column
    ''' aliases (tb1_..., HNAME, Wareki..., hm1_..., jm1_..., gm*_..., stuki) are the field names
    ''' the report reads.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""

        Sql_Select_Set = "select "
        Sql_Select_Set += " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"

        Sql_Select_Set += ",tb1.J2201 as tb1_J2201"
        Sql_Select_Set += ",tb1.J2205 as tb1_J2205"
        Sql_Select_Set += ",tb1.J2501 as tb1_J2501"
        Sql_Select_Set += ",tb1.J2505 as tb1_J2505"
        Sql_Select_Set += ",tb1.J2801 as tb1_J2801"
        Sql_Select_Set += ",tb1.J2805 as tb1_J2805"

        Sql_Select_Set += ",tb1.J204001 as tb1_J204001"
        Sql_Select_Set += ",tb1.J204002 as tb1_J204002"
        Sql_Select_Set += ",tb1.J204003 as tb1_J204003"
        Sql_Select_Set += ",tb1.J204004 as tb1_J204004"
        Sql_Select_Set += ",tb1.J204005 as tb1_J204005"
        Sql_Select_Set += ",tb1.J204006 as tb1_J204006"
        Sql_Select_Set += ",tb1.J204007 as tb1_J204007"
        Sql_Select_Set += ",tb1.J204008 as tb1_J204008"
        Sql_Select_Set += ",tb1.J204009 as tb1_J204009"

        Sql_Select_Set += ",tb1.J204101 as tb1_J204101"
        Sql_Select_Set += ",tb1.J204102 as tb1_J204102"
        Sql_Select_Set += ",tb1.J204103 as tb1_J204103"
        Sql_Select_Set += ",tb1.J204104 as tb1_J204104"
        Sql_Select_Set += ",tb1.J204105 as tb1_J204105"
        Sql_Select_Set += ",tb1.J204106 as tb1_J204106"
        Sql_Select_Set += ",tb1.J204107 as tb1_J204107"
        Sql_Select_Set += ",tb1.J204108 as tb1_J204108"
        Sql_Select_Set += ",tb1.J204109 as tb1_J204109"

        Sql_Select_Set += ",tb1.J204401 as tb1_J204401"
        Sql_Select_Set += ",tb1.J204402 as tb1_J204402"
        Sql_Select_Set += ",tb1.J204403 as tb1_J204403"
        Sql_Select_Set += ",tb1.J204404 as tb1_J204404"
        Sql_Select_Set += ",tb1.J204405 as tb1_J204405"
        Sql_Select_Set += ",tb1.J204406 as tb1_J204406"
        Sql_Select_Set += ",tb1.J204407 as tb1_J204407"
        Sql_Select_Set += ",tb1.J204408 as tb1_J204408"
        Sql_Select_Set += ",tb1.J204409 as tb1_J204409"

        Sql_Select_Set += ",tb1.J204501 as tb1_J204501"
        Sql_Select_Set += ",tb1.J204502 as tb1_J204502"
        Sql_Select_Set += ",tb1.J204503 as tb1_J204503"
        Sql_Select_Set += ",tb1.J204504 as tb1_J204504"
        Sql_Select_Set += ",tb1.J204505 as tb1_J204505"
        Sql_Select_Set += ",tb1.J204506 as tb1_J204506"
        Sql_Select_Set += ",tb1.J204507 as tb1_J204507"
        Sql_Select_Set += ",tb1.J204508 as tb1_J204508"
        Sql_Select_Set += ",tb1.J204509 as tb1_J204509"

        Sql_Select_Set += ",tb1.J234101 as tb1_J234101"
        Sql_Select_Set += ",tb1.J234102 as tb1_J234102"
        Sql_Select_Set += ",tb1.J234103 as tb1_J234103"
        Sql_Select_Set += ",tb1.J234104 as tb1_J234104"
        Sql_Select_Set += ",tb1.J234105 as tb1_J234105"
        Sql_Select_Set += ",tb1.J234106 as tb1_J234106"
        Sql_Select_Set += ",tb1.J234107 as tb1_J234107"
        Sql_Select_Set += ",tb1.J234108 as tb1_J234108"
        Sql_Select_Set += ",tb1.J234109 as tb1_J234109"

        Sql_Select_Set += ",tb1.J234501 as tb1_J234501"
        Sql_Select_Set += ",tb1.J234502 as tb1_J234502"
        Sql_Select_Set += ",tb1.J234503 as tb1_J234503"
        Sql_Select_Set += ",tb1.J234504 as tb1_J234504"
        Sql_Select_Set += ",tb1.J234505 as tb1_J234505"
        Sql_Select_Set += ",tb1.J234506 as tb1_J234506"
        Sql_Select_Set += ",tb1.J234507 as tb1_J234507"
        Sql_Select_Set += ",tb1.J234508 as tb1_J234508"
        Sql_Select_Set += ",tb1.J234509 as tb1_J234509"

        Sql_Select_Set += ",tb1.J264101 as tb1_J264101"
        Sql_Select_Set += ",tb1.J264102 as tb1_J264102"
        Sql_Select_Set += ",tb1.J264103 as tb1_J264103"
        Sql_Select_Set += ",tb1.J264104 as tb1_J264104"
        Sql_Select_Set += ",tb1.J264105 as tb1_J264105"
        Sql_Select_Set += ",tb1.J264106 as tb1_J264106"
        Sql_Select_Set += ",tb1.J264107 as tb1_J264107"
        Sql_Select_Set += ",tb1.J264108 as tb1_J264108"
        Sql_Select_Set += ",tb1.J264109 as tb1_J264109"

        Sql_Select_Set += ",tb1.J264501 as tb1_J264501"
        Sql_Select_Set += ",tb1.J264502 as tb1_J264502"
        Sql_Select_Set += ",tb1.J264503 as tb1_J264503"
        Sql_Select_Set += ",tb1.J264504 as tb1_J264504"
        Sql_Select_Set += ",tb1.J264505 as tb1_J264505"
        Sql_Select_Set += ",tb1.J264506 as tb1_J264506"
        Sql_Select_Set += ",tb1.J264507 as tb1_J264507"
        Sql_Select_Set += ",tb1.J264508 as tb1_J264508"
        Sql_Select_Set += ",tb1.J264509 as tb1_J264509"

        ' Scalar subquery giving the insurer name for the row's own TCD and HCD.
        Sql_Select_Set += ",(select HNM from 保険者マスタ where " _
                        & " TCD=tb1.TCD " _
                        & " and  HCD=tb1.HCD) as HNAME"

        ' Era labels from cm.GetWarekiR with spaces removed, returned as constant text columns.
        ' Wareki is the fiscal year itself, Wareki1 to Wareki5 are one to five years later, and
        ' Wareki01 to Wareki05 are one to five years earlier.
        Sql_Select_Set += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql_Select_Set += ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set += ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set += ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set += ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set += ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        Sql_Select_Set += ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set += ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set += ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set += ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        Sql_Select_Set += ", hm1.TNM as hm1_TNM"
        Sql_Select_Set += ", hm1.HNM as hm1_HNM"
        Sql_Select_Set += ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when it is positive, padded to three digits (oldhcd 12 gives
        ' "012"); otherwise it formats hcd the same way.
        Sql_Select_Set += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql_Select_Set += ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql_Select_Set += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the era rows matching the fiscal year, the month and wkdate
        ' respectively; they are joined further down.
        Sql_Select_Set += ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set += ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set += ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set += ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set += ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set += ", gm3.SDATE as gm3_SDATE"

        '前月のⅠの月
        Dim wkdate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' In wkdate above, And binds tighter than Or, so insurer codes 1–299, 0 and 999 step back
        ' three months and all others step back two. For month 2020-06-01, insurer 100 gives
        ' 2020-03-01 and insurer 400 gives 2020-04-01. The date is embedded using the default
        ' Date-to-string conversion.
        Sql_Select_Set += ",'" & wkdate & "' as stuki"

        ' Each returned row starts from one JISY07011 row; the left joins keep rows that have no
        ' match in the other tables.
        Sql_Select_Set += " from JISY07011 as tb1"

        Sql_Select_Set += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " _
                        & " hm1.HCD = tb1.HCD"

        Sql_Select_Set += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping collapses exact duplicate status rows, and only DIV 'J' rows take part. A tb1
        ' row whose key has several distinct print-flag or check-time combinations therefore
        ' appears once per combination.
        Sql_Select_Set += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F " _
                        & "group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) " _
                        & "as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD " _
                        & "and jm1.DIV='J'"


        ' Each era row is found by textual comparison of yyyyMMdd strings against SDATE and EDATE.
        Sql_Select_Set += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND " _
                        & "gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        Sql_Select_Set += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND " _
                        & "gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        Sql_Select_Set += " left join GENGO as gm3 on gm3.SDATE <= '" & wkdate.ToString("yyyyMMdd") & "' AND " _
                        & "gm3.EDATE >= '" & wkdate.ToString("yyyyMMdd") & "'"

        ' When gikbn1 is 0, only the session's insurer is selected; when it is 1, every insurer
        ' whose master SEL is 1 is selected; any other value matches nothing. In every case HCD
        ' must fall in 300–887 and DIV must be 13, so gikbn1 0 with insurer 100 returns no rows.
        Sql_Select_Set += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " _
                        & " and  " _
                        & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " _
                        & " and  " _
                        & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  " _
                        & " and    " _
                        & gikbn1.ToString & " = 0) " _
                        & "or " _
                        & "( (select SEL from 保険者マスタ where " _
                        & " TCD = tb1.TCD " _
                        & "  and  " _
                        & " HCD = tb1.HCD) " _
                        & " = 1 " _
                        & "  and    " _
                        & gikbn1.ToString & "= 1))   and   tb1.HCD between 300 and 887   and   " _
                        & " tb1.DIV = 13"

        ' Rows reach the report ordered by insurer code.
        Sql_Select_Set += " ORDER BY tb1.hcd "

        Sql_Select_Set += ";"

    End Function

    ''' <summary>
    ''' Shows two messages as one alert with a line break between them. JavaScriptStringEncode
    ''' escapes quotes and backslashes so the text cannot close the script string early. The VB "\n"
    ''' is a literal backslash-n, which JavaScript reads as a newline.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim sScript As String
        sScript = "<script language=javascript>"
        sScript += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sScript += "<" & "/script>"

        ' The script is written as raw HTML at the current position in the response.
        Response.Write(sScript)

    End Sub
End Class
