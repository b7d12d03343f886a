' Generates a PDF report for one fiscal year, prefecture and insurer, taking its selections from
' the session. Page_Load loads the session's Param_Struct into the page fields, redirecting to the
' login page if the session has timed out. Sql_Select_Set reads those fields, so it must run after
' they are filled. The resulting query runs over ODBC, its first table is bound to a local RDLC
' report, and the rendered PDF is written straight into the response. Any failure other than the
' thread abort raised when the response ends is reported as a browser alert through JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Security.Claims
Imports System.IO
Imports System.Data.Odbc
Imports System.Data.SqlClient


Public Class J06004印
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
    Dim gchkkey As String
    ''' <summary>
    ''' Array of nine strings, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Response.Redirect ends the response by default, so nothing below runs when the session
        ' parameters are gone.
        If Session.Item("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                                        'ログインユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                        '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                              '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                            '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                              '年度
        gdiv = pm.gdiv                                              '処理区分
        gmenu = pm.gmenu                                            '遷移先の処理
        gikbn1 = pm.gikbn1                                          '突合区分(0:しない、1:する)
        gikbn2 = pm.gikbn2                                          '負担区分(0:しない、1:する)
        gikbn3 = pm.gikbn3                                          '本人・家族区分(0:しない、1:する)
        gskbn1 = pm.gskbn1                                          '世帯主の選択文字列(本人・家族ソート)
        gskbn2 = pm.gskbn2                                          '性別の選択文字列(本人・家族ソート)
        gskbn3 = pm.gskbn3                                          '生年月日選択用文字列（本人・家族データソート）
        ' Key made of the year (4 digits), year and month (6), prefecture (2 digits), insurer (3
        ' digits) and division (2 digits). For example, prefecture 1, insurer 5 and division 3 end
        ' the key with "01", "005" and "03", giving 17 characters when each number fits its width.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")  'チェックデータ検索キー

        ' Physical path of the application root, used below to find the .rdlc file.
        Dim path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim Odbc As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rd As New ReportDataSource

        Dim sqlstr As String = Sql_Select_Set()

        Try

            Odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The returned DataSet replaces the empty one created above, and only its first table
            ' is bound to the report.
            ds = Odbc.ExecuteSql3(sqlstr, -1)

            ' Reset drops any earlier report definition and data sources, so the path and data
            ' source set next start from a clean viewer.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = path & "J06004印.rdlc"

            ' This name has to match the dataset name defined inside the RDLC, or the report
            ' cannot find its data.
            rd.Name = "DataSet1"
            rd.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)

            ' Renders the whole report to PDF bytes; the Nothing arguments leave the device
            ' settings at their defaults and ignore the returned MIME type, encoding, extension,
            ' streams and warnings.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, so the two cleanup lines after it do not
            ' run on success; the first Catch swallows that exception and Finally still
            ' disconnects.
            Response.End()

            ds.Dispose()
            rd = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any real error is sent to the browser as an alert labelled with the method name.
            JMsgBox("Page_Load", ex.Message)

        Finally
            Odbc.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds one SELECT that inner-joins JISY07001 and JISY07002 on year, prefecture, insurer and
    ''' division. Each column is prefixed with its table alias so the report sees distinct field
    ''' names.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J2021 as tb1_J2021"
        strSQL = strSQL & ",tb1.J2031 as tb1_J2031"
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.J2211 as tb1_J2211"
        strSQL = strSQL & ",tb1.J2215 as tb1_J2215"
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204008 as tb1_J204008"
        strSQL = strSQL & ",tb1.J204009 as tb1_J204009"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"

        strSQL = strSQL & ",tb2.J3021 as tb2_J3021"
        strSQL = strSQL & ",tb2.J3031 as tb2_J3031"
        strSQL = strSQL & ",tb2.J3201 as tb2_J3201"
        strSQL = strSQL & ",tb2.J3205 as tb2_J3205"
        strSQL = strSQL & ",tb2.J3211 as tb2_J3211"
        strSQL = strSQL & ",tb2.J3215 as tb2_J3215"
        strSQL = strSQL & ",tb2.J5211 as tb2_J5211"
        strSQL = strSQL & ",tb2.J5215 as tb2_J5215"
        strSQL = strSQL & ",tb2.J3191 as tb2_J3191"
        strSQL = strSQL & ",tb2.J5191 as tb2_J5191"
        strSQL = strSQL & ",tb2.J2191 as tb2_J2191"
        strSQL = strSQL & ",tb2.J304001 as tb2_J304001"
        strSQL = strSQL & ",tb2.J304002 as tb2_J304002"
        strSQL = strSQL & ",tb2.J304003 as tb2_J304003"
        strSQL = strSQL & ",tb2.J304004 as tb2_J304004"
        strSQL = strSQL & ",tb2.J304005 as tb2_J304005"
        strSQL = strSQL & ",tb2.J304006 as tb2_J304006"
        strSQL = strSQL & ",tb2.J304007 as tb2_J304007"
        strSQL = strSQL & ",tb2.J304008 as tb2_J304008"
        strSQL = strSQL & ",tb2.J304009 as tb2_J304009"
        strSQL = strSQL & ",tb2.J304101 as tb2_J304101"
        strSQL = strSQL & ",tb2.J304102 as tb2_J304102"
        strSQL = strSQL & ",tb2.J304103 as tb2_J304103"
        strSQL = strSQL & ",tb2.J304104 as tb2_J304104"
        strSQL = strSQL & ",tb2.J304105 as tb2_J304105"
        strSQL = strSQL & ",tb2.J304106 as tb2_J304106"
        strSQL = strSQL & ",tb2.J304107 as tb2_J304107"
        strSQL = strSQL & ",tb2.J304108 as tb2_J304108"
        strSQL = strSQL & ",tb2.J304109 as tb2_J304109"
        strSQL = strSQL & ",tb2.J304401 as tb2_J304401"
        strSQL = strSQL & ",tb2.J304402 as tb2_J304402"
        strSQL = strSQL & ",tb2.J304403 as tb2_J304403"
        strSQL = strSQL & ",tb2.J304404 as tb2_J304404"
        strSQL = strSQL & ",tb2.J304405 as tb2_J304405"
        strSQL = strSQL & ",tb2.J304406 as tb2_J304406"
        strSQL = strSQL & ",tb2.J304407 as tb2_J304407"
        strSQL = strSQL & ",tb2.J304408 as tb2_J304408"
        strSQL = strSQL & ",tb2.J304409 as tb2_J304409"
        strSQL = strSQL & ",tb2.J304501 as tb2_J304501"
        strSQL = strSQL & ",tb2.J304502 as tb2_J304502"
        strSQL = strSQL & ",tb2.J304503 as tb2_J304503"
        strSQL = strSQL & ",tb2.J304504 as tb2_J304504"
        strSQL = strSQL & ",tb2.J304505 as tb2_J304505"
        strSQL = strSQL & ",tb2.J304506 as tb2_J304506"
        strSQL = strSQL & ",tb2.J304507 as tb2_J304507"
        strSQL = strSQL & ",tb2.J304508 as tb2_J304508"
        strSQL = strSQL & ",tb2.J304509 as tb2_J304509"

        ' Four literal columns carry the era-style year labels for the year two before, one
        ' before, the current year and the next, with spaces removed.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when it is above zero, otherwise the current one, as three
        ' zero-padded digits: oldhcd 0 and hcd 7 give "007".
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so insurers 1 to 299, 0 or 999 go back three months from the
        ' selected month, and any other insurer, such as 350, goes back two. IIf evaluates both
        ' DateAdd calls before it picks one.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is inserted through the default Date-to-String conversion, so its text follows
        ' the current culture, not the yyyyMMdd form used for the GENGO joins.
        strSQL = strSQL & ",'" & stuki & "' as stuki"

        strSQL = strSQL & " from JISY07001 as tb1"
        strSQL = strSQL & " inner join JISY07002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical rows of 状況F before the join, and
        ' only rows whose DIV is 'J' are matched.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the row whose SDATE to EDATE range contains a date given as
        ' yyyyMMdd text: the year here, then the month, then stuki.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' When gikbn1 is 0, only the selected insurer is kept; when it is 1, every insurer flagged
        ' SEL = 1 in the master is kept; any other value matches nothing. Rows must also have an
        ' insurer between 1 and 299 and division 3, so gikbn1 = 0 with insurer 350 returns no
        ' rows.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299  and  tb1.DIV = 03"
        ' Rows come out in insurer order.
        strSQL = strSQL & " order by tb1.hcd"
        strSQL = strSQL & ";"

        Return strSQL
    End Function

    ''' <summary>
    ''' Writes a script block that shows both messages in one alert.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        Dim strWrite As String
        strWrite = "<script language=javascript>"
        ' Both texts are encoded with JavaScriptStringEncode, so quotes or line breaks in an
        ' exception message cannot end the literal early. The "\n" is a literal backslash-n in VB,
        ' which JavaScript reads as a line break.
        strWrite = strWrite & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strWrite = strWrite & "</script>"
        Response.Write(strWrite)
    End Sub

End Class
