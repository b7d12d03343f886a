' Builds a PDF report for one request. Page_Load reads the selection saved in the session and
' copies it into page fields. Sql_Select_Set turns those fields into one SELECT that joins the two
' monthly tables with several master tables. The first result table is bound to ReportViewer1 as
' the local report GB0印81.rdlc, rendered to PDF and written straight to the response, which ends
' the request. Other errors are shown through JMsgBox as a browser alert, and the database
' connection is closed in Finally.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Web.HttpContext
Imports jp.co.calbetor.common.report
Imports Microsoft.Reporting.WebForms


Public Class GB0印81
    Inherits System.Web.UI.Page
    Private guserid As String                       '作成者
    ''' <summary>
    ''' Besides gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gikbn1, this is one of the fields that
    ''' Sql_Select_Set reads, so they must be set before it is called.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As DateTime
    Private gﾈﾝﾄﾞ As DateTime
    ''' <summary>
    ''' Used here only as the last two digits of gchkkey.
    ''' </summary>
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer                       '選択チェック抽出区分（"0" or "1"）
    Private gikbn2 As Integer                       '選択チェック抽出区分（"0" or "1"）
    Private gikbn3 As Integer                       '選択チェック抽出区分（"0" or "1"）
    Private gskbn1 As String                        '並び順1（"1"～"12"）
    Private gskbn2 As String                        '並び順2（"1"～"12"）
    Private gskbn3 As String                        '並び順3（"1"～"12"）
    Private gchkkey As String                       '更新チェックキー
    Private gupdchk(8) As String                    '更新チェック退避用
    Dim cm As ClsCommon = New ClsCommon()
    ''' <summary>
    ''' This default instance is replaced on every load by the structure stored in Session("Param").
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '******************************************************************
        'ページロード時処理
        '******************************************************************

        '画面パラメーターの設定

        If Session("Param") Is Nothing Then
            ' With no session parameters, the user is sent to login. Redirect ends the request,
            ' so nothing below runs in that case.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' DirectCast throws if the session holds some other type, and this line sits outside
            ' the Try block.
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Copies the session values into fields so that Sql_Select_Set, which takes no arguments,
        ' can build its filter from them.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                             '都道府県コード取得
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                                  '保険者コード取得
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                               '作成年月取得
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Fixed-width key made of 4 + 6 + 2 + 3 + 2 = 17 characters, with the codes zero-padded.
        ' For example, a prefecture code of 7 becomes "07", an insurer code of 12 becomes "012",
        ' and a gdiv of 1 becomes "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        ' Maps the application root to a physical folder, so the .rdlc file is looked up directly
        ' in that folder.
        Dim RPATH As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim DBm As OdbcDbIf = New OdbcDbIf()
        Dim ds As DataSet = New DataSet("DataSet1")
        Dim rptDs As Microsoft.Reporting.WebForms.ReportDataSource = New Microsoft.Reporting.WebForms.ReportDataSource()


        Dim Sqlstr As String

        ' The SQL text is built before connecting, from the fields assigned above.
        Sqlstr = Sql_Select_Set()

        Try
            DBm.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' The data set starts as an empty "DataSet1" and is replaced by the query result; only
            ' its first table is passed to the report.
            ds = DBm.ExecuteSql3(Sqlstr, -1)

            'レポートオブジェクトをリセット

            ReportViewer1.Reset()
            'ローカルモードで処理（レポートファイルパスをセット）

            ReportViewer1.LocalReport.ReportPath = RPATH & "GB0印81.rdlc"

            'データソース名は、VB側で定義したものと一致させる必要あり！

            rptDs.Name = "DataSet1"

            'VB側でのデータソースのインスタンス名

            rptDs.Value = ds.Tables(0)

            'ローカルレポートにデータソースを追加

            ReportViewer1.LocalReport.DataSources.Add(rptDs)

            ' Renders the whole local report in memory and returns the finished PDF as a byte
            ' array.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF")

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException. The first Catch
            ' swallows it, so it is not reported as an error, and Finally still disconnects.
            Response.End()

            ds.Dispose()
            rptDs = Nothing

        Catch ex As System.Threading.ThreadAbortException
            '処理なし（本処理には無関係の例外）

        Catch ex As Exception
            ' Runs for query, report-path or rendering failures; the exception message is sent to
            ' the browser as an alert.
            JMsgBox("Page_Load", ex.Message)
        Finally
            '電団ＤＢクローズ
            DBm.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns one SELECT statement with a trailing semicolon. Every column is aliased with its
    ''' table prefix (tb1_, tb2_, hm1_ and so on), so columns with the same name in different tables
    ''' stay distinct in the DataTable.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strsel As String = ""

        strsel = "select "
        strsel += " tb1.TUKI as tb1_TUKI"
        strsel += ",tb1.NENDO as tb1_NENDO"
        strsel += ",tb1.TCD as tb1_TCD"
        strsel += ",tb1.HCD as tb1_HCD"
        strsel += ",tb1.G0B021 as tb1_G0B021"
        strsel += ",tb1.G0B022 as tb1_G0B022"
        strsel += ",tb1.G0B023 as tb1_G0B023"
        strsel += ",tb1.G0B033 as tb1_G0B033"
        strsel += ",tb1.GYB4_2 as tb1_GYB4_2"
        strsel += ",tb1.GYB5_2 as tb1_GYB5_2"
        strsel += ",tb1.GYB6_2 as tb1_GYB6_2"
        strsel += ",tb1.G0B035 as tb1_G0B035"
        strsel += ",tb1.G0B036 as tb1_G0B036"
        strsel += ",tb1.G0B037 as tb1_G0B037"
        strsel += ",tb1.G0B038 as tb1_G0B038"
        strsel += ",tb1.G0B039 as tb1_G0B039"
        strsel += ",tb1.G0B040 as tb1_G0B040"
        strsel += ",tb1.G0B041 as tb1_G0B041"
        strsel += ",tb1.G0B042 as tb1_G0B042"
        strsel += ",tb1.G0B043 as tb1_G0B043"
        strsel += ",tb1.G0B044 as tb1_G0B044"
        strsel += ",tb1.G0B071 as tb1_G0B071"
        strsel += ",tb1.G0B072 as tb1_G0B072"
        strsel += ",tb1.G0B073 as tb1_G0B073"
        strsel += ",tb1.G0B074 as tb1_G0B074"
        strsel += ",tb1.G0B075 as tb1_G0B075"
        strsel += ",tb1.G0B152 as tb1_G0B152"
        strsel += ",tb1.G0B154 as tb1_G0B154"
        strsel += ",tb1.G0B077 as tb1_G0B077"
        strsel += ",tb1.G0B078 as tb1_G0B078"
        strsel += ",tb1.G0B079 as tb1_G0B079"
        strsel += ",tb1.G0B080 as tb1_G0B080"
        strsel += ",tb1.G0B081 as tb1_G0B081"
        strsel += ",tb1.G0B082 as tb1_G0B082"
        strsel += ",tb1.G0B156 as tb1_G0B156"
        strsel += ",tb1.G0B083 as tb1_G0B083"
        strsel += ",tb1.G0B084 as tb1_G0B084"
        strsel += ",tb1.G0B085 as tb1_G0B085"
        strsel += ",tb1.G0B091 as tb1_G0B091"
        strsel += ",tb1.G0B092 as tb1_G0B092"
        strsel += ",tb1.G0B093 as tb1_G0B093"
        strsel += ",tb1.G0B094 as tb1_G0B094"
        strsel += ",tb1.G0B095 as tb1_G0B095"
        strsel += ",tb1.G0B174 as tb1_G0B174"
        strsel += ",tb1.G0B175 as tb1_G0B175"
        strsel += ",tb1.G0B176 as tb1_G0B176"
        strsel += ",tb1.G0B177 as tb1_G0B177"
        strsel += ",tb1.G0B186 as tb1_G0B186"
        strsel += ",tb1.G0B187 as tb1_G0B187"
        strsel += ",tb1.G0B188 as tb1_G0B188"
        strsel += ",tb1.G0B189 as tb1_G0B189"
        strsel += ",tb1.G0B190 as tb1_G0B190"
        strsel += ",tb1.G0B210 as tb1_G0B210"
        strsel += ",tb1.G0B211 as tb1_G0B211"
        strsel += ",tb1.G0B201 as tb1_G0B201"
        strsel += ",tb1.G0B185 as tb1_G0B185"
        strsel += ",tb1.G0B208 as tb1_G0B208"
        strsel += ",tb1.G0B209 as tb1_G0B209"
        strsel += ",tb1.G0B030 as tb1_G0B030"
        strsel += ",tb1.G0B207 as tb1_G0B207"
        strsel += ",tb1.G0B090 as tb1_G0B090"
        strsel += ",tb1.MSG101 as tb1_MSG101"
        strsel += ",tb1.MSG102 as tb1_MSG102"
        strsel += ",tb1.MSG103 as tb1_MSG103"
        strsel += ",tb2.G0B300 as tb2_G0B300"
        strsel += ",tb2.G0B231 as tb2_G0B231"
        strsel += ",tb2.G0B260 as tb2_G0B260"
        strsel += ",tb2.G0B220 as tb2_G0B220"
        strsel += ",tb2.G0B221 as tb2_G0B221"
        strsel += ",tb2.G0B226 as tb2_G0B226"
        strsel += ",tb2.G0B229 as tb2_G0B229"
        strsel += ",tb2.G0B232 as tb2_G0B232"
        strsel += ",tb2.G0B233 as tb2_G0B233"
        strsel += ",tb2.G0B234 as tb2_G0B234"
        strsel += ",tb2.G0B235 as tb2_G0B235"
        strsel += ",tb2.G0B244 as tb2_G0B244"
        strsel += ",tb2.G0B246 as tb2_G0B246"
        strsel += ",tb2.G0B247 as tb2_G0B247"
        strsel += ",tb2.G0B256 as tb2_G0B256"
        strsel += ",tb2.G0B257 as tb2_G0B257"
        strsel += ",tb2.G0B259 as tb2_G0B259"
        strsel += ",tb2.G0B325 as tb2_G0B325"
        strsel += ",tb2.G0B296 as tb2_G0B296"
        strsel += ",tb2.G0B299 as tb2_G0B299"
        strsel += ",tb2.G0B293 as tb2_G0B293"
        strsel += ",tb2.G0B295 as tb2_G0B295"
        strsel += ",tb2.G0B473 as tb2_G0B473"
        strsel += ",tb2.G0B298 as tb2_G0B298"
        strsel += ",tb2.G0B294 as tb2_G0B294"
        strsel += ",tb2.G0B297 as tb2_G0B297"
        strsel += ",tb2.G0B301 as tb2_G0B301"
        strsel += ",tb2.G0B302 as tb2_G0B302"
        strsel += ",tb2.G0B304 as tb2_G0B304"
        strsel += ",tb2.G0B303 as tb2_G0B303"
        strsel += ",tb2.G0B305 as tb2_G0B305"
        strsel += ",tb2.G0B306 as tb2_G0B306"
        strsel += ",tb2.G0B307 as tb2_G0B307"
        strsel += ",tb2.G0B308 as tb2_G0B308"
        strsel += ",tb2.G0B309 as tb2_G0B309"
        strsel += ",tb2.G0B310 as tb2_G0B310"
        strsel += ",tb2.G0B312 as tb2_G0B312"
        strsel += ",tb2.G0B311 as tb2_G0B311"
        strsel += ",tb2.G0B313 as tb2_G0B313"
        strsel += ",tb2.G0B314 as tb2_G0B314"
        strsel += ",tb2.G0B323 as tb2_G0B323"
        strsel += ",tb2.G0B321 as tb2_G0B321"
        strsel += ",tb2.G0B322 as tb2_G0B322"
        strsel += ",tb2.G0B318 as tb2_G0B318"
        strsel += ",tb2.G0B319 as tb2_G0B319"
        strsel += ",tb2.G0B320 as tb2_G0B320"
        strsel += ",tb2.G0B315 as tb2_G0B315"
        strsel += ",tb2.G0B255 as tb2_G0B255"
        strsel += ",tb2.G0B316 as tb2_G0B316"
        strsel += ",tb2.G0B254 as tb2_G0B254"
        strsel += ",tb2.G0B317 as tb2_G0B317"
        strsel += ", hm1.TNM as hm1_TNM"
        strsel += ", hm1.HNM as hm1_HNM"
        strsel += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd whenever it is above zero. For example, oldhcd 45 gives "045", while
        ' oldhcd 0 with hcd 7 gives "007"; FM000 pads to three digits without a leading space.
        strsel += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsel += ", jm1.印刷F as jm1_印刷F"
        strsel += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsel += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsel += ", sm1.NAME as sm1_NAME"
        strsel += ", gm1.GENGO as gm1_GENGO"
        strsel += ", gm1.SDATE as gm1_SDATE"
        strsel += ", gm2.GENGO as gm2_GENGO"
        strsel += ", gm2.SDATE as gm2_SDATE"

        strsel += " from GETUB0 as tb1"
        ' Inner join, so a tb1 row with no GETUB02 row for the same TCD, HCD, NENDO and TUKI is
        ' left out of the report.
        strsel += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strsel += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsel += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column turns 状況F into distinct rows. Only rows with DIV
        ' 'G' match, and a tb1 row appears once for each distinct match, or once with nulls if
        ' there is none.
        strsel += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        strsel += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"

        ' The GENGO row whose SDATE..EDATE range contains the date is picked. The yyyyMMdd text
        ' compares in date order because it has a fixed width. These joins do not reference tb1,
        ' so every report row gets the same gm1 and gm2 values.
        strsel += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsel += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' NENDO and TUKI are compared with the dates converted by VB's default string conversion,
        ' not a fixed format as in the GENGO joins.
        strsel += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
            & " and  tb1.HCD between " & "001" & " and " & "299" & " " _
            & " and  (( " & gikbn1.ToString() & " = 0 " _
            & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " _
            & " or  ( " & gikbn1.ToString() & "= 1 " _
            & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"
        ' Sorts by prefecture, then insurer.
        strsel += " order by tb1.tcd, tb1.hcd"
        strsel += ";"

        Return strsel
    End Function
    ''' <summary>
    ''' Emits an inline script that shows pMsg1 and pMsg2 on two lines of one alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'メッセージボックス表示関数

        Dim sMsg As String
        sMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks, so the message cannot end the
        ' single-quoted literal early. The literal \n becomes a line break inside the alert.
        sMsg += "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sMsg += "</script>"
        ' The script is written into the response output at the point where the error occurred.
        Response.Write(sMsg)
    End Sub

End Class
