' Renders a report as a PDF and sends it straight back to the browser. Page_Load reads the search
' conditions from the Param structure kept in session and copies them into page fields.
' Sql_Select_Set builds the query text from those fields, so they must be filled before it is
' called. The query runs over ODBC, and its first result table feeds the local report GA0印4.rdlc.
' Any error other than the abort raised by ending the response is shown as a JavaScript alert
' through JMsgBox.
Imports System.Data.Odbc
Imports System.Web
Imports Microsoft.Reporting.WebForms
Imports Microsoft.Win32

Public Class GA0印4
    Inherits System.Web.UI.Page
    Dim guserid As String

    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer             '/* 道府県番号       */
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer               '/* 保健者番号       */
    Dim gﾈﾝｹﾞﾂ As Date                       '/* 審査年月          */
    Dim gﾈﾝﾄﾞ As Date                        '/* 年度(西暦)        */
    Dim gdiv As Integer                      '/* 事業区分 10:鍼灸 20:柔整 30:あへ－ */
    Dim gmenu As String                      '/* メニュー        */
    Dim gikbn1 As Integer                    '/* 抽出区分１      */
    Dim gikbn2 As Integer                    '/* 抽出区分２      */
    Dim gikbn3 As Integer                    '/* 抽出区分３      */
    Dim gskbn1 As String                     '/* 出力順序区分１  */
    Dim gskbn2 As String                     '/* 出力順序区分２  */
    Dim gskbn3 As String                     '/* 出力順序区分３  */
    ''' <summary>
    ''' Built in Page_Load from five zero-padded parts: the year (4 digits), the review year-month
    ''' (6), the prefecture (2), the insurer (3) and the division (2). For example, 2023, 2023-04,
    ''' 13, 5 and 10 give 20232023041300510.
    ''' </summary>
    Dim gchkkey As String                    '/* チェックキー    */
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' This default instance is replaced in Page_Load by the structure stored in Session("Param").
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Response.Redirect with only a URL ends the response, so nothing below runs without the
        ' session parameters.
        If Session("Param") Is Nothing Then
            ' タイムアウト等でパラメータが取得できていない場合、セッションタイムアウトとする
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

        '七情報キーセット
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                  gdiv.ToString("d2")

        Dim LocalPath As String
        Dim db As OdbcDbIf
        Dim ds As System.Data.DataSet
        Dim datasource As ReportDataSource
        Dim sqlstr As String

        ' The physical path of the application root, where the .rdlc file is expected.
        LocalPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        db = New OdbcDbIf()
        ds = New DataSet("DataSet1")

        datasource = New ReportDataSource

        ' Built before the connection opens, from the fields copied above.
        sqlstr = Sql_Select_Set()
        Try
            db.Connect("kokuho", "kokuho", "<db-password>", -1)                                                            ' NOCOMMIT設定の場合　追加必要
            ds = db.ExecuteSql3(sqlstr, -1)
            ' Reset clears any earlier report definition and data sources before the new path and
            ' source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = LocalPath & "GA0印4.rdlc"

            ' This name must match the dataset name declared inside the .rdlc, or the report finds
            ' no data.
            datasource.Name = "DataSet1"                                        ' rdlc の名称
            datasource.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(datasource)

            ' PDFで返送
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The rendered PDF bytes replace the page output. Response.End then stops the request
            ' by raising ThreadAbortException, which the next Catch ignores.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            Response.End()
            ds.Dispose()
            datasource = Nothing
        Catch ex As System.Threading.ThreadAbortException
            ' なにもしない
        Catch ex As Exception
            ' The error message goes to the browser as an alert instead of a PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' This runs on every path, including the abort raised by Response.End, so the
            ' connection is always released.
            db.Disconnect()
        End Try
    End Sub
    Private Function Sql_Select_Set() As String

        Dim Sql As String
        Sql = ""
        Sql = "select "
        Sql += " tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TUKI as tb1_TUKI"
        Sql += ",tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.G0A008 as tb1_G0A008"
        Sql += ",tb1.G0A016 as tb1_G0A016"
        Sql += ",tb1.G0A120 as tb1_G0A120"
        Sql += ",tb1.G0A121 as tb1_G0A121"
        Sql += ",tb1.G0A122 as tb1_G0A122"
        Sql += ",tb1.G0A020 as tb1_G0A020"
        Sql += ",tb1.G0A123 as tb1_G0A123"
        Sql += ",tb1.G0A036 as tb1_G0A036"
        Sql += ",tb1.G0A126 as tb1_G0A126"
        Sql += ",tb1.G0A127 as tb1_G0A127"
        Sql += ",tb1.G0A128 as tb1_G0A128"
        Sql += ",tb1.G0A037 as tb1_G0A037"
        Sql += ",tb1.G0A038 as tb1_G0A038"
        Sql += ",tb1.G0A039 as tb1_G0A039"
        Sql += ",tb1.G0A040 as tb1_G0A040"
        Sql += ",tb1.G0A041 as tb1_G0A041"
        Sql += ",tb1.G0A042 as tb1_G0A042"
        Sql += ",tb1.G0A044 as tb1_G0A044"
        Sql += ",tb1.G0A045 as tb1_G0A045"
        Sql += ",tb1.G0A046 as tb1_G0A046"
        Sql += ",tb1.G0A047 as tb1_G0A047"
        Sql += ",tb1.G0A048 as tb1_G0A048"
        Sql += ",tb1.G0A043 as tb1_G0A043"
        Sql += ",tb1.G0A056 as tb1_G0A056"
        Sql += ",tb1.G0A057 as tb1_G0A057"
        Sql += ",tb1.G0A058 as tb1_G0A058"
        Sql += ",tb1.G0A113 as tb1_G0A113"
        Sql += ",tb1.G0A151 as tb1_G0A151"
        Sql += ",tb1.G0A152 as tb1_G0A152"
        Sql += ",tb1.G0A170 as tb1_G0A170"
        Sql += ",tb1.G0A171 as tb1_G0A171"
        Sql += ",tb1.G0A153 as tb1_G0A153"
        Sql += ",tb1.MSG201 as tb1_MSG201"
        Sql += ",tb1.MSG202 as tb1_MSG202"
        Sql += ",tb1.MSG203 as tb1_MSG203"

        Sql += ", hm1.TNM as hm1_TNM"
        Sql += ", hm1.HNM as hm1_HNM"
        Sql += ", tm1.TNM as tm1_TNM"
        ' Reports the old insurer code when one is set (above 0), otherwise the current code,
        ' padded to three digits. For example, an oldhcd of 12 gives "012".
        Sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        '状況Ｆ取得
        Sql += ", jm1.印刷F as jm1_印刷F"
        Sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        '作成者マスタ
        Sql += ", sm1.NAME as sm1_NAME"

        '元号マスタ
        Sql += ", gm1.GENGO as gm1_GENGO"
        Sql += ", gm1.SDATE as gm1_SDATE"
        Sql += ", gm2.GENGO as gm2_GENGO"
        Sql += ", gm2.SDATE as gm2_SDATE"

        Sql += " from GETUA0 as tb1"
        Sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses duplicate status rows. The join keeps only
        ' rows with DIV 'G'.
        Sql += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        Sql += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='A'"
        ' Picks the era row whose SDATE to EDATE range contains the year date. The next join does
        ' the same for the review month, so the report can show both in era form.
        Sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. With gikbn1 = 1,
        ' every insurer from 1 to 887 whose master row has SEL = 1 is selected. Any other value
        ' matches no rows.
        Sql += "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " &
               " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
               " and  tb1.HCD between 001 and 887 " &
               " and  (( " & gikbn1.ToString & " = 0 " &
               " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") " &
               " or  ( " & gikbn1.ToString & "= 1 " &
               " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        Sql += " order by tb1.tcd, tb1.hcd"
        Sql += ";"
        Return Sql

    End Function
    ''' <summary>
    '''   Java Scriptを利用したMessage BOX表示処理 
    ''' </summary>
    ''' <param name="pMsg1">タイトル</param>
    ''' <param name="pMsg2">内容</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim Msg As String

        ' Carriage returns, line feeds and both quote characters are removed so the text cannot
        ' end the JavaScript string literal in the alert below.
        pMsg2 = pMsg2.Replace(Chr(&HD), "").Replace(Chr(&HA), "").Replace("'", "").Replace(Chr(&H22), "")

        Msg = "<script language=javascript>"
        Msg += "alert('" & pMsg1 & "\n" & pMsg2 & "');"
        Msg += "<" & "/script>"

        Response.Write(Msg)

    End Sub
End Class
