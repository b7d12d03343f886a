' Builds a PDF report when the page loads. Page_Load copies the session's parameter structure into
' fields, and Sql_Select_Set reads those fields directly to build the query, so the fields must be
' set first. Page_Load runs that query over ODBC, binds the first result table to an RDLC local
' report and writes the rendered PDF as the whole response. Any error other than the thread abort
' from ending the response is shown through JMsgBox as a browser alert.
Imports System.Web
Imports Microsoft.Reporting.WebForms

Public Class HT01印9
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String

    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    Private gchkkey As String 'チェック用キー
    Private gupdchk(8) As String    '更新権限

    Private cm As New ClsCommon
    Private pm As ClsCommon.Param_Struct = Nothing

#Region " Page_Load Establishment of Web Frame work "
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim StrRdlcPath As String   'RDLCﾌｧｲﾙ置き場所
        Dim objDbCls As OdbcDbIf = Nothing 'OdbcDbIf Connect
        Dim DtTbl As System.Data.DataSet = Nothing
        Dim rdsD As ReportDataSource = Nothing
        Dim StrSql As String = Nothing
        Dim bytResult As Byte() = Nothing

        ' With no parameter set in the session, Response.Redirect ends the request, so pm is not
        ' read.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            Me.pm = Session("Param")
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

        ' Joins the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, and then the prefecture number,
        ' insurer number and div, zero-padded to 2, 3 and 2 digits; for example prefecture 7,
        ' insurer 45 and div 1 end the key with 0704501.
        gchkkey = (gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2"))

        ' This is the physical path of the application root with a trailing separator, so the rdlc
        ' file name can be appended directly.
        StrRdlcPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        objDbCls = New OdbcDbIf

        '格納用オブジェクト生成
        DtTbl = New DataSet("DataSet1")
        rdsD = New ReportDataSource


        StrSql = Sql_Select_Set()

        Try
            'DB接続
            objDbCls.Connect("kokuho", "kokuho", "kokuho", -1)

            'データ抽出実行

            DtTbl = objDbCls.ExecuteSql3(StrSql, -1)

            ' Reset clears any earlier definition and data sources; the source name "DataSet1"
            ' must match the dataset name declared inside the rdlc.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = StrRdlcPath & "HT01印9.rdlc" '帳票の定義ファイルパス指定
            rdsD.Name = "DataSet1" '帳票に渡すデータセットの名前(定義時に指定)
            rdsD.Value = DtTbl.Tables(0) '作成したデータセットのテーブルを設定

            ReportViewer1.LocalReport.DataSources.Add(rdsD) 'データセットの追加

            'レポート作成
            bytResult = ReportViewer1.LocalReport.Render("PDF") 'PDFに変換

            'このスレッドが持つレスポンスストリームにバイナリデータ書き込み
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytResult)

            ' Response.End raises ThreadAbortException, which the first Catch absorbs so it never
            ' reaches JMsgBox; the Finally block still disconnects.
            Response.End()

            DtTbl.Dispose()
            rdsD = Nothing

        Catch Exp As Threading.ThreadAbortException
        Catch Exp As Exception
            ' Other failures, such as connection or rendering errors, are written into the
            ' response as an alert script.
            JMsgBox("Page_Load", Exp.Message)

        Finally
            'DB切断
            objDbCls.Disconnect()
        End Try

    End Sub
#End Region

#Region "Sql_Select_Set SQL生成"
    ''' <summary>
    ''' Returns one SELECT over HENKT01 with every filter value inlined as a literal; it depends on
    ''' the fields that Page_Load has already set.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim Sql As String = ""
        Dim stuki As Date
        '変更内容リスト用データ抽出
        Sql = "select "
        Sql = Sql & " tb1.H0014 as tb1_H0014"
        Sql = Sql & ",tb1.H0004 as tb1_H0004"
        Sql = Sql & ",tb1.H0294 as tb1_H0294"
        Sql = Sql & ",tb1.NENDO as tb1_NENDO"
        Sql = Sql & ",tb1.TUKI as tb1_TUKI"
        Sql = Sql & ",tb1.TCD as tb1_TCD"
        Sql = Sql & ",tb1.HCD as tb1_HCD"
        Sql = Sql & ",tb1.H0101 as tb1_H0101"
        Sql = Sql & ",tb1.H0102 as tb1_H0102"
        Sql = Sql & ",tb1.H0103 as tb1_H0103"
        Sql = Sql & ",tb1.H0061 as tb1_H0061"
        Sql = Sql & ",tb1.H0062 as tb1_H0062"
        Sql = Sql & ",tb1.H0063 as tb1_H0063"
        Sql = Sql & ",tb1.H0064 as tb1_H0064"
        Sql = Sql & ",tb1.H0065 as tb1_H0065"
        Sql = Sql & ",tb1.H0071 as tb1_H0071"
        Sql = Sql & ",tb1.H0072 as tb1_H0072"
        Sql = Sql & ",tb1.H0073 as tb1_H0073"
        Sql = Sql & ",tb1.H0074 as tb1_H0074"
        Sql = Sql & ",tb1.H0075 as tb1_H0075"
        Sql = Sql & ",tb1.H0081 as tb1_H0081"
        Sql = Sql & ",tb1.H0082 as tb1_H0082"
        Sql = Sql & ",tb1.H0083 as tb1_H0083"
        Sql = Sql & ",tb1.H0084 as tb1_H0084"
        Sql = Sql & ",tb1.H0085 as tb1_H0085"
        Sql = Sql & ",tb1.H0091 as tb1_H0091"
        Sql = Sql & ",tb1.H0092 as tb1_H0092"
        Sql = Sql & ",tb1.H0093 as tb1_H0093"
        Sql = Sql & ",tb1.H0094 as tb1_H0094"
        Sql = Sql & ",tb1.H0095 as tb1_H0095"
        Sql = Sql & ",tb1.H0105 as tb1_H0105"
        Sql = Sql & ",tb1.H0141 as tb1_H0141"
        Sql = Sql & ",tb1.H0142 as tb1_H0142"
        Sql = Sql & ",tb1.H0143 as tb1_H0143"
        Sql = Sql & ",tb1.H0144 as tb1_H0144"
        Sql = Sql & ",tb1.H0145 as tb1_H0145"

        Sql = Sql & ", hm1.TNM as hm1_TNM"
        Sql = Sql & ", hm1.HNM as hm1_HNM"
        Sql = Sql & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is positive, otherwise the current one, as three
        ' digits: 45 becomes "045".
        Sql = Sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql = Sql & ", jm1.印刷F as jm1_印刷F"
        Sql = Sql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql = Sql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        Sql = Sql & ", gm1.GENGO as gm1_GENGO"
        Sql = Sql & ", gm1.SDATE as gm1_SDATE"
        Sql = Sql & ", gm2.GENGO as gm2_GENGO"
        Sql = Sql & ", gm2.SDATE as gm2_SDATE"
        Sql = Sql & ", gm3.GENGO as gm3_GENGO"
        Sql = Sql & ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so insurer numbers 1–299, 0 and 999 step back three months
        ' and all others step back two; for example insurer 350 gives gﾈﾝｹﾞﾂ minus two months.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), _
                    DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The date goes in using the current culture's default text form, not yyyyMMdd.
        Sql = Sql & ",'" & stuki & "' as stuki"

        Sql = Sql & " from HENKT01 as tb1"

        Sql = Sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql = Sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column removes duplicate 状況F rows, and only rows with DIV 'B'
        ' join; several distinct remaining rows would repeat each tb1 row.
        Sql = Sql & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='B'"

        ' gm1, gm2 and gm3 select the GENGO row whose SDATE–EDATE range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki, comparing them as yyyyMMdd text.
        Sql = Sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql = Sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql = Sql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        Sql = Sql & "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        Sql = Sql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' Only insurer numbers 300 to 887 are reported.
        Sql = Sql & " and  tb1.HCD between 300 and 887 "

        ' When gikbn1 is 0, only the chosen insurer is kept; when it is 1, every insurer whose
        ' 保険者マスタ SEL equals 1 is kept; any other value matches no rows. The subquery must yield at
        ' most one row per TCD and HCD.
        Sql = Sql & " and  (( " & gikbn1 & " = 0 " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
        Sql = Sql & " or ( " & gikbn1 & "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        Sql = Sql & " ORDER BY tb1.hcd "
        Sql = Sql & ";"

        Return Sql

    End Function
#End Region
#Region " JMsg Scriptコード出力 "

    ''' <summary>
    ''' Both messages are JavaScript-encoded so quotes cannot break the alert literal, and a \n
    ''' joins them into two lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim script As String = "<script language=javascript>"
        script = script & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        script = script & "</script>"
        Response.Write(script)
    End Sub
#End Region


End Class
