''' <summary>
''' Builds a report for one fiscal year and prefecture as a PDF and writes it straight into the HTTP
''' response, so no page markup is sent. Page_Load copies the session's shared parameter structure
''' into page fields. Sql_Select_Set then turns those fields into one SELECT over JISY21, joined to
''' the insurer, prefecture, status and era tables. The resulting table feeds the local report
''' J21印.rdlc, so the query must only be built after the fields are filled. Any failure other than
''' the request abort is shown as a browser alert through JMsgBox.
''' </summary>
Public Class J21印
    Inherits System.Web.UI.Page
    Dim guserid As String                                           'ログインユーザＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                                   '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                                     '保健者番号
    Dim gﾈﾝｹﾞﾂ As Date                                              '年月（実質２月後）
    Dim gﾈﾝﾄﾞ As Date                                               '年度
    Dim gdiv As Integer                                             '事業区分('10'高齢者　'20'後期高齢者　'30'国保連)
    Dim gmenu As String                                             'メニュー(returnで設定されたもの)
    Dim gikbn1 As Integer                                           '共同データ区分(共同データを保持する人だけ参照可)
    Dim gikbn2 As Integer                                           '中間サーバー区分(中間サーバーを保持する人だけ参照可)
    Dim gikbn3 As Integer                                           '国保組合区分(国保組合を保持する人だけ参照可)
    Dim gskbn1 As String                                            '共同処理フラグ('00':正常処理済  '01'～'99':処理済・エラーあり '10':未処理)
    Dim gskbn2 As String                                            '中間サーバー処理フラグ('00':正常処理済  '01'～'99':処理済・エラーあり '10':未処理)
    Dim gskbn3 As String                                            '国保組合処理フラグ('00':正常処理済  '01'～'99':処理済・エラーあり '10':未処理)
    Dim gchkkey As String                                           'チェックキー(年度[yyyy]+処理年月[yyyymm]+都道府県番号[2]+保険者番号[3]+事業区分[2])
    Dim gupdchk(8) As String                                        '排他制御配列
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct   '共通パラメータ

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '共通パラメータの取得
        If Session("Param") Is Nothing Then
            ' Redirect with the default end-response behaviour stops the request here, so the
            ' copying below never runs against a missing parameter set.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '画面表示用パラメータに置き換え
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
        ' The key is fixed width: the four-digit fiscal year and six-digit processing month, then
        ' prefecture, insurer and division zero-padded to 2, 3 and 2 digits. For example,
        ' prefecture 1, insurer 7 and division 10 end the key with "0100710".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        Dim Server_local = System.Web.HttpContext.Current.Server
        ' This is the physical folder of the application root, and the .rdlc file is loaded from
        ' it.
        Dim path = Server_local.MapPath(Request.ApplicationPath & "/")

        Dim dbif As OdbcDbIf = New OdbcDbIf
        Dim odataset As DataSet = New DataSet("DataSet1")
        Dim DataSource As New Microsoft.Reporting.WebForms.ReportDataSource

        Dim sqltxt As String = Sql_Select_Set()

        Try
            dbif.Connect("kokuho", "kokuho", "<password>", -1)
            ' Only the first table of the returned DataSet is bound, under the name DataSet1,
            ' which must match the dataset name the report definition expects.
            odataset = dbif.ExecuteSql3(sqltxt, -1)
            ' Reset clears any earlier report definition and data sources, so the path and the
            ' single source set below are the only ones in use.
            Me.ReportViewer1.Reset()
            Me.ReportViewer1.LocalReport.ReportPath = path & "J21印.rdlc"
            DataSource.Name = "DataSet1"
            DataSource.Value = odataset.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(DataSource)

            ' Rendering happens in memory, and these bytes become the whole response body.
            Dim renderBytes As [Byte]() = Me.ReportViewer1.LocalReport.Render("PDF")

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(renderBytes)
            ' Response.End finishes the request by raising ThreadAbortException, which is why the
            ' first Catch below is reached after a successful PDF write.
            Response.End()

            odataset.Dispose()
            DataSource = Nothing
        Catch ex As System.Threading.ThreadAbortException
            'スレッドの例外はキャッチしてはいけないが、PDFを選択すると例外はここにくる・・・なぜ？
        Catch ex As Exception
            ' A query or rendering failure is reported as an alert script written to the response,
            ' with the method name as its first line.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' This runs on success, on failure and after the abort raised by Response.End, so the
            ' connection is closed on every path.
            Call dbif.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Returns the complete SQL text as one string. Every filter value is read from the page fields
    ''' set in Page_Load, so this must not be called before they are copied.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        'SQL文の設定
        Sql_Select_Set = "select "
        Sql_Select_Set = Sql_Select_Set & " tb1.J0011 as tb1_J0011"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0063 as tb1_J0063"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0014 as tb1_J0014"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0084 as tb1_J0084"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0034 as tb1_J0034"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0044 as tb1_J0044"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0054 as tb1_J0054"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0064 as tb1_J0064"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0074 as tb1_J0074"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0066 as tb1_J0066"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set = Sql_Select_Set & ",tb1.NENDO as tb1_NENDO"
        ' The scalar subquery gives the insurer name for each row and yields null when no master
        ' row matches.
        Sql_Select_Set = Sql_Select_Set & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        '年度の和暦変換
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        Sql_Select_Set = Sql_Select_Set & ", hm1.TNM as hm1_TNM"
        Sql_Select_Set = Sql_Select_Set & ", hm1.HNM as hm1_HNM"
        Sql_Select_Set = Sql_Select_Set & ", tm1.TNM as tm1_TNM"
        ' A positive old insurer code takes precedence over the current one, and both are
        ' formatted as three digits, so oldhcd 12 becomes "012".
        Sql_Select_Set = Sql_Select_Set & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql_Select_Set = Sql_Select_Set & ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set = Sql_Select_Set & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql_Select_Set = Sql_Select_Set & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql_Select_Set = Sql_Select_Set & ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm3.SDATE as gm3_SDATE"
        ' In VB, And binds tighter than Or, so insurers 1 to 299, 0 and 999 go back three months
        ' and all others go back two. For processing month June, insurer 150 gives March and
        ' insurer 400 gives April.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is embedded as text in the server's default date format, not as yyyyMMdd.
        Sql_Select_Set = Sql_Select_Set & ",'" & stuki & "' as stuki"

        Sql_Select_Set = Sql_Select_Set & " from JISY21 as tb1"
        Sql_Select_Set = Sql_Select_Set & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set = Sql_Select_Set & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column reduces 状況F to distinct rows, and only those with DIV
        ' 'J' join. Rows without such a status record keep a null print flag, check date and check
        ' time.
        Sql_Select_Set = Sql_Select_Set & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The three GENGO joins pick the era whose start and end dates bracket the fiscal year,
        ' the processing month and stuki in turn. Dates are compared as yyyyMMdd strings, which
        ' sort the same way as the dates. When no era brackets a date, its columns are null.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Rows must match the fiscal year (as default-format text) and the prefecture. When gikbn1
        ' is 0, only the session's insurer qualifies; when it is 1, every insurer flagged SEL = 1
        ' in the master does. Either way, only insurer codes 300 to 887 remain, so insurer 150
        ' with gikbn1 0 yields no rows.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
            & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and   " & gikbn1.ToString() & " = 0) or " _
            & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = " & "1" & " " & " and   " & gikbn1.ToString() & "= 1))" _
            & "  and  tb1.HCD between 300 and 887"
        Sql_Select_Set = Sql_Select_Set & " order by tb1.hcd"
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function
    ''' <summary>
    ''' Writes an inline script that alerts both texts on separate lines. JavaScriptStringEncode
    ''' escapes quotes and line breaks, so a message cannot end the string literal early.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim JScript As String = "<script language=javascript>"
        JScript &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        JScript &= "</script>"
        Response.Write(JScript)

    End Sub

End Class
