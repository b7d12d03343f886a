' Builds a PDF report for one month's rows of the HENKT01 table and streams it to the browser.
' Page_Load reads the selection values from the Param_Struct kept in session and copies them into
' fields. Sql_Select_Set then turns those fields into one query. Page_Load runs that query over
' ODBC, binds the first result table to the HT01印8.rdlc local report, renders it as PDF and ends
' the response. Errors are shown through JMsgBox as a script alert.
Imports Microsoft.Reporting.WebForms

Public Class HT01印8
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
    ''' Holds nine strings, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing


    ''' <summary>
    ''' Page_Load must copy the session values into the fields before Sql_Select_Set is called,
    ''' because the query text is built only from those fields.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '----------------------
        'ｾｯｼｮﾝ情報 退避
        '----------------------
        If Session("Param") Is Nothing Then
            ' This overload of Redirect ends the response, so the session values below are not
            ' read when the session has expired.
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
        ' The key joins these parts in order: the fiscal-year year, the target month as yyyyMM,
        ' the prefecture number padded to two digits, the insurer number padded to three digits,
        ' and the division padded to two digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'ﾚﾎﾟｰﾄ用の変数宣言
        Dim RptPath As String
        ' Maps the application root to a physical path, so the .rdlc file is expected directly in
        ' the application root folder.
        RptPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        'DB用の変数宣言
        Dim L_DB As New OdbcDbIf        'DBｲﾝﾀｰﾌｪｰｽｸﾗｽ

        Dim prtDs As New DataSet("DataSet1")
        Dim DataSource1 As ReportDataSource = New ReportDataSource

        Dim sSql As String

        sSql = Sql_Select_Set()

        Try

            'MyDBｵｰﾌﾟﾝ
            L_DB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) of the returned DataSet is used for the report.
            prtDs = L_DB.ExecuteSql3(sSql, -1)

            '帳票処理
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = (RptPath & "HT01印8.rdlc")

            DataSource1.Name = "DataSet1"       'rdlcのﾃﾞｰﾀｾｯﾄ1を設定する(rdlcのﾃﾞｰﾀｾｯﾄ名)
            DataSource1.Value = prtDs.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(DataSource1)

            Dim mimeType, encoding, extension As String

            Dim streamids() As String = Nothing
            Dim warnings() As Global.Microsoft.Reporting.WebForms.Warning = Nothing

            ' Rendering happens in memory, and the bytes are written out only after the render
            ' succeeds.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)

            'MyDBｸﾛｰｽﾞ
            prtDs.Dispose()
            DataSource1 = Nothing

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            Response.End()

        Catch thex As Threading.ThreadAbortException
            'Response.End()実行時のThreadAbortExceptionは無視する。
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path, including the ThreadAbortException that Response.End raises.
            L_DB.Disconnect()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the query text, with every selection value embedded as a literal rather than passed
    ''' as a parameter.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sSql As String = ""

        sSql = "select "
        sSql = sSql & " tb1.H0014 as tb1_H0014"
        sSql = sSql & ",tb1.H0004 as tb1_H0004"
        sSql = sSql & ",tb1.H0294 as tb1_H0294"
        sSql = sSql & ",tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TUKI as tb1_TUKI"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.H0101 as tb1_H0101"
        sSql = sSql & ",tb1.H0102 as tb1_H0102"
        sSql = sSql & ",tb1.H0103 as tb1_H0103"
        sSql = sSql & ",tb1.H0061 as tb1_H0061"
        sSql = sSql & ",tb1.H0062 as tb1_H0062"
        sSql = sSql & ",tb1.H0063 as tb1_H0063"
        sSql = sSql & ",tb1.H0064 as tb1_H0064"
        sSql = sSql & ",tb1.H0065 as tb1_H0065"
        sSql = sSql & ",tb1.H0071 as tb1_H0071"
        sSql = sSql & ",tb1.H0072 as tb1_H0072"
        sSql = sSql & ",tb1.H0073 as tb1_H0073"
        sSql = sSql & ",tb1.H0074 as tb1_H0074"
        sSql = sSql & ",tb1.H0075 as tb1_H0075"
        sSql = sSql & ",tb1.H0081 as tb1_H0081"
        sSql = sSql & ",tb1.H0082 as tb1_H0082"
        sSql = sSql & ",tb1.H0083 as tb1_H0083"
        sSql = sSql & ",tb1.H0084 as tb1_H0084"
        sSql = sSql & ",tb1.H0085 as tb1_H0085"
        sSql = sSql & ",tb1.H0091 as tb1_H0091"
        sSql = sSql & ",tb1.H0092 as tb1_H0092"
        sSql = sSql & ",tb1.H0093 as tb1_H0093"
        sSql = sSql & ",tb1.H0094 as tb1_H0094"
        sSql = sSql & ",tb1.H0095 as tb1_H0095"
        sSql = sSql & ",tb1.H0105 as tb1_H0105"
        sSql = sSql & ",tb1.H0141 as tb1_H0141"
        sSql = sSql & ",tb1.H0142 as tb1_H0142"
        sSql = sSql & ",tb1.H0143 as tb1_H0143"
        sSql = sSql & ",tb1.H0144 as tb1_H0144"
        sSql = sSql & ",tb1.H0145 as tb1_H0145"


        sSql = sSql & ", hm1.TNM as hm1_TNM"
        sSql = sSql & ", hm1.HNM as hm1_HNM"
        sSql = sSql & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is greater than zero, otherwise the current code, in
        ' both cases padded to three digits, such as 7 becoming 007.
        sSql = sSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql = sSql & ", jm1.印刷F as jm1_印刷F"

        sSql = sSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sSql = sSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        sSql = sSql & ", gm1.GENGO as gm1_GENGO"
        sSql = sSql & ", gm1.SDATE as gm1_SDATE"
        sSql = sSql & ", gm2.GENGO as gm2_GENGO"
        sSql = sSql & ", gm2.SDATE as gm2_SDATE"
        sSql = sSql & ", gm3.GENGO as gm3_GENGO"
        sSql = sSql & ", gm3.SDATE as gm3_SDATE"
        Dim stuki As Date
        ' And binds tighter than Or, so this reads (1 to 299) or 0 or 999. For example, insurer
        ' 150 or 999 gives three months before the target month, while insurer 400 gives two
        ' months before it.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is embedded in its default string form as a constant column that every row
        ' repeats.
        sSql = sSql & ",'" & stuki & "' as stuki"


        sSql = sSql & " from HENKT01 as tb1"
        sSql = sSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql = sSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on all the selected columns removes duplicate status rows before the join. Only
        ' status rows of division 'B' are matched.
        sSql = sSql & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='B'"

        ' Each GENGO join picks the era row whose start and end range covers the given date,
        ' compared as yyyyMMdd strings. The three joins cover the fiscal year, the target month
        ' and the shifted month.
        sSql = sSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql = sSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql = sSql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Because gikbn1 is written in as a number, a value of 0 keeps only the single session
        ' insurer, and 1 keeps every insurer flagged SEL = 1 in the master. Any other value
        ' matches no rows. In both cases the insurer number must be between 300 and 887.
        sSql = sSql & "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & " tb1.HCD between 300 and 887 " & " and " & " (( " & gikbn1 & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") or ( " & gikbn1 & "= 1  and  " & " (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"


        sSql = sSql & " ORDER BY tb1.hcd "
        sSql = sSql & ";"

        Return sSql

    End Function

    ''' <summary>
    ''' JavaScriptStringEncode escapes quotes and line breaks, so neither message can end the alert
    ''' string early. The two messages are shown on separate lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim mErr As String = "<script language=javascript>"
        mErr = mErr & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        mErr = mErr & "</script>"
        Response.Write(mErr)
    End Sub
End Class
