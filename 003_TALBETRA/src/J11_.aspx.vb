' Builds a PDF report from one SQL query and streams it straight back to the browser. On load, the
' page copies the search parameters from the session into fields and builds a SELECT over JISY12
' with Sql_Select_Set. It runs the query over ODBC and binds the first result table to the local
' report J11印.rdlc. It then renders that report as PDF and writes the bytes into the response. A
' missing session sends the user to the login page instead, and any other failure shows a
' JavaScript alert.
Imports System.Web.HttpContext                              'MapPath,Request
Imports System
Imports Microsoft.Reporting.WebForms

Public Class J11印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' These fields are filled from the session Param_Struct on every load and read by
    ''' Sql_Select_Set, so Page_Load must set them before the SQL is built.
    ''' </summary>
    Private guserid As String                           'ユーザー
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                       '道府県(都道府県マスタのキー)
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                          '保険者マスタ
    Private gﾈﾝｹﾞﾂ As Date                              '最新請求年月
    Private gﾈﾝﾄﾞ As Date                               '年度
    Private gdiv As Integer                             'データ区分
    Private gmenu As String                             '呼び出し元メニュー(メニュー毎の色分け用)
    Private gikbn1 As Integer                           '依頼元
    Private gikbn2 As Integer                           '依頼フラグ(1:依頼実施済)
    Private gikbn3 As Integer                           '依頼種類
    Private gskbn1 As String                            '選択１
    Private gskbn2 As String                            '選択２
    Private gskbn3 As String                            '選択３

    ''' <summary>
    ''' Key made of the year of gﾈﾝﾄﾞ, the yyyyMM of gﾈﾝｹﾞﾂ, then prefecture, insurer and
    ''' data-division numbers zero-padded to 2, 3 and 2 digits.
    ''' </summary>
    Private gchkkey As String

    ''' <summary>
    ''' Nine slots, indexes 0 to 8.
    ''' </summary>
    Private gupdchk(8) As String                        'checkBox更新用

    ''' <summary>
    ''' Supplies GetWarekiR, which produces the era-year text embedded in the SQL.
    ''' </summary>
    Private cm As New ClsCommon                         'オブジェクトの生成
    Public pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'PDF作成
        Dim path As String
        Dim db1 As OdbcDbIf
        Dim ds1 As DataSet
        Dim rd1 As ReportDataSource
        Dim strSql As String

        ' Response.Redirect with its default settings ends the response, so nothing below runs
        ' when the session has expired.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            'ユーザー名,更新権限,所属をセット
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                                'ユーザー
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                      '道府県(都道府県マスタのキー)
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                         '保険者マスタ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                '最新請求年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                 '年度
        gdiv = pm.gdiv                                      'データ区分
        gmenu = pm.gmenu                                    '呼び出し元メニュー(メニュー毎の色分け用)
        gikbn1 = pm.gikbn1                                  '依頼元
        gikbn2 = pm.gikbn2                                  '依頼フラグ(1:依頼実施済)
        gikbn3 = pm.gikbn3                                  '依頼種類
        gskbn1 = pm.gskbn1                                  '選択１
        gskbn2 = pm.gskbn2                                  '選択２
        gskbn3 = pm.gskbn3                                  '選択３
        ' Example: with gﾈﾝﾄﾞ in 2020, gﾈﾝｹﾞﾂ of March 2021, prefecture 7, insurer 45 and division
        ' 1, the key is "2020"+"202103"+"07"+"045"+"01" = "20202021030704501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'ローカルフォルダー
        path = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        'データベース接続文字列
        db1 = New OdbcDbIf

        'データセット インスタンス化
        ds1 = New DataSet("DataSet1")
        rd1 = New ReportDataSource

        'Sql文字列
        strSql = Sql_Select_Set()                           '更新分取得用

        ' The Finally block disconnects on every path, including the abort raised by Response.End.
        Try
            'データベースを開く
            db1.Connect("kokuho", "kokuho", "kokuho", -1)

            'SQL文実行結果取得（dataset)
            ds1 = db1.ExecuteSql3(strSql, -1)

            ' Reset clears any earlier report definition and data sources before the path and the
            ' single data source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = path & "J11印.rdlc"
            ' This name must match the dataset name the RDLC expects, or the report finds no data.
            rd1.Name = "DataSet1"
            ' Only the first table of the returned DataSet is bound to the report.
            rd1.Value = ds1.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd1)

            'PDFファイルに書き込む
            Dim extension As String
            Dim encoding As String
            Dim mimeType As String
            Dim fileext() As String
            Dim Warnings() As Warning = Nothing
            Dim Bytes As Byte()

            ' Renders with no device info, so the PDF uses the report's own page settings; the
            ' other arguments are outputs.
            Bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, extension, encoding, mimeType, fileext, Warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(Bytes)
            ' Response.End throws ThreadAbortException, so the Dispose and cleanup below do not
            ' run in the normal case.
            Response.End()

            'データセットの内容を消去
            ds1.Dispose()

            rd1 = Nothing

        Catch exth As System.Threading.ThreadAbortException
            'Response.End()で飛んでくる
        Catch ex As Exception
            ' Any other error is shown as a browser alert with the method name and the exception
            ' message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            'データベース切断
            db1.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns one SELECT statement whose columns carry tb1_, hm1_, tm1_, jm1_ and gm1_–gm3_
    ''' prefixes. It also adds literal era strings and a computed month, all of which the RDLC reads
    ''' by alias.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        Sql_Select_Set = ""

        '更新分
        ''SQL文の設定
        strSQL = "select "
        strSQL += " tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0224 as tb1_J0224"
        strSQL += ",tb1.J0229 as tb1_J0229"
        strSQL += ",tb1.J0230 as tb1_J0230"
        strSQL += ",tb1.J0233 as tb1_J0233"
        strSQL += ",tb1.J0234 as tb1_J0234"
        strSQL += ",tb1.J0235 as tb1_J0235"
        strSQL += ",tb1.J0236 as tb1_J0236"
        strSQL += ",tb1.J0237 as tb1_J0237"
        strSQL += ",tb1.J0238 as tb1_J0238"
        strSQL += ",tb1.J0807 as tb1_J0807"
        strSQL += ",tb1.J0226 as tb1_J0226"
        strSQL += ",tb1.J0228 as tb1_J0228"
        strSQL += ",tb1.J0239 as tb1_J0239"
        strSQL += ",tb1.J0801 as tb1_J0801"
        strSQL += ",tb1.J0804 as tb1_J0804"
        strSQL += ",tb1.J0240 as tb1_J0240"
        strSQL += ",tb1.J0371 as tb1_J0371"
        strSQL += ",tb1.J0376 as tb1_J0376"
        strSQL += ",tb1.J0377 as tb1_J0377"
        strSQL += ",tb1.J0372 as tb1_J0372"
        strSQL += ",tb1.J0361 as tb1_J0361"
        strSQL += ",tb1.J0362 as tb1_J0362"
        strSQL += ",tb1.J0351 as tb1_J0351"
        strSQL += ",tb1.J0352 as tb1_J0352"
        strSQL += ",tb1.J0341 as tb1_J0341"
        strSQL += ",tb1.J0342 as tb1_J0342"
        strSQL += ",tb1.J0331 as tb1_J0331"
        strSQL += ",tb1.J0332 as tb1_J0332"
        strSQL += ",tb1.J0291 as tb1_J0291"
        strSQL += ",tb1.J0292 as tb1_J0292"
        strSQL += ",tb1.J0281 as tb1_J0281"
        strSQL += ",tb1.J0282 as tb1_J0282"
        strSQL += ",tb1.J0271 as tb1_J0271"
        strSQL += ",tb1.J0272 as tb1_J0272"
        strSQL += ",tb1.J0261 as tb1_J0261"
        strSQL += ",tb1.J0262 as tb1_J0262"
        strSQL += ",tb1.J0251 as tb1_J0251"
        strSQL += ",tb1.J0252 as tb1_J0252"
        strSQL += ",tb1.J0241 as tb1_J0241"
        strSQL += ",tb1.J0242 as tb1_J0242"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0057 as tb1_J0057"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0601 as tb1_J0601"
        strSQL += ",tb1.J0606 as tb1_J0606"
        strSQL += ",tb1.J0607 as tb1_J0607"
        strSQL += ",tb1.J0602 as tb1_J0602"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0064 as tb1_J0064"
        strSQL += ",tb1.J0065 as tb1_J0065"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0075 as tb1_J0075"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0084 as tb1_J0084"
        strSQL += ",tb1.J0085 as tb1_J0085"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"

        ' Insurer name looked up per row by prefecture and insurer code, returned as HNAME.
        strSQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ''和暦用の年号を取得
        strSQL += ",'" + cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        ' Era text for the fiscal year shifted by 1 to 5 years forward (Wareki1–Wareki5) and,
        ' below, 1 to 5 years back (Wareki01–Wareki05), each with all spaces removed.
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"

        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"
        strSQL += ",'" + cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is greater than 0, otherwise the current one, as
        ' three digits; oldhcd 0 with hcd 45 gives "045".
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '状況
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"

        '３ヶ月前、ただし被保険者証一部の時が2ヶ月前！！！
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is turned into text by implicit conversion, so its format follows the current
        ' culture.
        strSQL += ",'" & stuki & "' as stuki"

        'FROM分設定
        strSQL += " from JISY12 as tb1"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '状況F
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F"
        ' Grouping by every selected column collapses identical 状況F rows into one before the join.
        strSQL += " group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1"
        ' Only status rows whose DIV is 'J' match, so jm1 columns are null when no such row
        ' exists.
        strSQL += " on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each GENGO join picks the era whose SDATE–EDATE range contains the date, compared as
        ' yyyyMMdd text; gm1 uses the fiscal year, gm2 the billing month and gm3 stuki.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        'WHERE分設定
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" _
                & "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
                & "   and    " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD" _
                & "   and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString & "= 1))" _
                & "   and   tb1.HCD between 300 and 887 and tb1.DIV=00"

        'ORDER分設定
        strSQL += " ORDER BY tb1.hcd "

        'ステートメントの終了
        strSQL += ";"

        ' The statement ends with a semicolon and is returned whole.
        Sql_Select_Set = strSQL
    End Function

    ''' <summary>
    ''' Writes an inline script that alerts both messages on two lines; each part is
    ''' JavaScript-string-encoded so quotes in an exception message cannot break the alert call.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim JmsgS As String = "<script language=javascript>"

        JmsgS = JmsgS & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        JmsgS = JmsgS & "<" & "/script>"

        Response.Write(JmsgS)
    End Sub

End Class
