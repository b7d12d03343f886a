' Produces a PDF report for the logged-in session: the page copies its selection parameters out of
' session state, builds one SQL query over JISY0814 joined to insurer, prefecture, status and
' GENGO tables, runs it over ODBC, binds the first result table to a local RDLC report and streams
' the rendered bytes to the browser. Page_Load is the only entry point, and it must fill the
' private fields before Sql_Select_Set runs, because the query text is built from them. Failures
' other than the thread abort from Response.End are reported as a script alert through JMsgBox,
' and the Finally block always disconnects.
Imports System.Data.Odbc
Public Class J07041印
    Inherits System.Web.UI.Page
    Private guserid As String
    ''' <summary>
    ''' These selection values, like the ones below, are copied from the session Param structure on
    ''' every request and then read by Sql_Select_Set.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    Private pm As ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole request in order: session check, copying parameters, building the SQL,
    ''' connecting, querying, rendering and writing the PDF.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with one argument ends the request, so the copies below run only when
        ' a Param structure is in session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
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
        ' The key joins the year of gﾈﾝﾄﾞ (4 digits), gﾈﾝｹﾞﾂ as yyyyMM (6), the prefecture code
        ' padded to 2, the insurer code padded to 3 and gdiv padded to 2, giving 17 characters;
        ' for example codes 13, 5 and 1 contribute "1300501". The d formats pad but never
        ' truncate, so larger numbers make the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'Generate PDF file
        Dim strPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & ("/"))

        Dim oraDB As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As Microsoft.Reporting.WebForms.ReportDataSource = New Microsoft.Reporting.WebForms.ReportDataSource
        ' The SQL text is built before the connection opens, so it depends only on the fields set
        ' above.
        Dim sqlstr As String = Sql_Select_Set()

        Try
            'DBOpen
            oraDB.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Only Tables(0) of the returned DataSet is handed to the report, so the query must
            ' yield its rows in the first table.
            ds = oraDB.ExecuteSql3(sqlstr, -1)

            'Set report path
            ReportViewer1.Reset()

            '帳票パスの設定
            ReportViewer1.LocalReport.ReportPath = strPath & "J07041印.rdlc"

            '帳票にデータセットの名前を設定
            rds.Name = "DataSet1"

            'DataSetの値を設定
            rds.Value = ds.Tables(0)

            'DATASETの設定
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'Run report
            'Return rpt byte
            Dim rpt As Byte() = ReportViewer1.LocalReport.Render("PDF")

            'ブラウザに出力
            Response.ContentType = "Application/pdf"
            ' The PDF bytes go out with an application/pdf content type; nothing else may be
            ' written to the response before this or the file would be corrupted.
            Response.BinaryWrite(rpt)
            ' Response.End raises ThreadAbortException, which the first Catch swallows so that a
            ' normal finish is not shown as an error; the Finally block still disconnects.
            Response.End()

            ds.Dispose()
            rds = Nothing
            'End report

        Catch ex As System.Threading.ThreadAbortException
            'Do nothing
        Catch ex As Exception
            ' Any other failure, for example in the connection, the query or rendering, is
            ' reported as a browser alert instead of a PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            'DBClose
            oraDB.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the complete SELECT as one string, with the session values written straight into it
    ''' as literals. The where clause keeps rows of year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ; with
    ''' gikbn1 = 0 only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept, with gikbn1 = 1 every insurer whose master
    ''' row has SEL = 1, and with any other value no row matches. Only HCD 1 to 887 is ever kept,
    ''' and rows are sorted by hcd.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSql As String
        Dim strWhere As String
        Dim strTaisho As String
        Dim strOrder As String

        Sql_Select_Set = ""
        strSql = ""
        strWhere = ""
        strOrder = ""
        strTaisho = ""

        'DB項目
        strSql = "select "
        ' Every column gets a prefixed alias, and the RDLC report reads fields by these names, so
        ' renaming an alias requires the same change in the report definition.
        strSql = strSql & " tb1.NENDO as tb1_NENDO"
        strSql = strSql & ",tb1.TCD as tb1_TCD"
        strSql = strSql & ",tb1.HCD as tb1_HCD"
        strSql = strSql & ",tb1.J0011 as tb1_J0011"
        strSql = strSql & ",tb1.J0012 as tb1_J0012"
        strSql = strSql & ",tb1.J0013 as tb1_J0013"
        strSql = strSql & ",tb1.J0015 as tb1_J0015"
        strSql = strSql & ",tb1.J0016 as tb1_J0016"
        strSql = strSql & ",tb1.J0017 as tb1_J0017"
        strSql = strSql & ",tb1.J0018 as tb1_J0018"
        strSql = strSql & ",tb1.J0019 as tb1_J0019"

        strSql = strSql & ",tb1.J0021 as tb1_J0021"
        strSql = strSql & ",tb1.J0022 as tb1_J0022"
        strSql = strSql & ",tb1.J0023 as tb1_J0023"
        strSql = strSql & ",tb1.J0029 as tb1_J0029"
        strSql = strSql & ",tb1.J0025 as tb1_J0025"
        strSql = strSql & ",tb1.J0026 as tb1_J0026"
        strSql = strSql & ",tb1.J0027 as tb1_J0027"
        strSql = strSql & ",tb1.J0028 as tb1_J0028"

        strSql = strSql & ",tb1.J0031 as tb1_J0031"
        strSql = strSql & ",tb1.J0032 as tb1_J0032"
        strSql = strSql & ",tb1.J0033 as tb1_J0033"
        strSql = strSql & ",tb1.J0039 as tb1_J0039"
        strSql = strSql & ",tb1.J0035 as tb1_J0035"
        strSql = strSql & ",tb1.J0036 as tb1_J0036"
        strSql = strSql & ",tb1.J0037 as tb1_J0037"
        strSql = strSql & ",tb1.J0038 as tb1_J0038"

        strSql = strSql & ",tb1.J0041 as tb1_J0041"
        strSql = strSql & ",tb1.J0042 as tb1_J0042"
        strSql = strSql & ",tb1.J0043 as tb1_J0043"
        strSql = strSql & ",tb1.J0049 as tb1_J0049"
        strSql = strSql & ",tb1.J0045 as tb1_J0045"
        strSql = strSql & ",tb1.J0046 as tb1_J0046"
        strSql = strSql & ",tb1.J0047 as tb1_J0047"
        strSql = strSql & ",tb1.J0048 as tb1_J0048"

        strSql = strSql & ",tb1.J0051 as tb1_J0051"
        strSql = strSql & ",tb1.J0052 as tb1_J0052"
        strSql = strSql & ",tb1.J0053 as tb1_J0053"
        strSql = strSql & ",tb1.J0059 as tb1_J0059"
        strSql = strSql & ",tb1.J0055 as tb1_J0055"
        strSql = strSql & ",tb1.J0056 as tb1_J0056"
        strSql = strSql & ",tb1.J0057 as tb1_J0057"
        strSql = strSql & ",tb1.J0058 as tb1_J0058"

        strSql = strSql & ",tb1.J0061 as tb1_J0061"
        strSql = strSql & ",tb1.J0062 as tb1_J0062"

        strSql = strSql & ",tb1.J0071 as tb1_J0071"
        strSql = strSql & ",tb1.J0072 as tb1_J0072"
        strSql = strSql & ",tb1.J0073 as tb1_J0073"
        strSql = strSql & ",tb1.J0075 as tb1_J0075"
        strSql = strSql & ",tb1.J0076 as tb1_J0076"
        strSql = strSql & ",tb1.J0078 as tb1_J0078"
        strSql = strSql & ",tb1.J0079 as tb1_J0079"

        strSql = strSql & ",tb1.J0081 as tb1_J0081"
        strSql = strSql & ",tb1.J0082 as tb1_J0082"
        strSql = strSql & ",tb1.J0083 as tb1_J0083"
        strSql = strSql & ",tb1.J0085 as tb1_J0085"
        strSql = strSql & ",tb1.J0086 as tb1_J0086"
        strSql = strSql & ",tb1.J0088 as tb1_J0088"
        strSql = strSql & ",tb1.J0089 as tb1_J0089"

        strSql = strSql & ",tb1.J0091 as tb1_J0091"
        strSql = strSql & ",tb1.J0092 as tb1_J0092"
        strSql = strSql & ",tb1.J0093 as tb1_J0093"
        strSql = strSql & ",tb1.J0095 as tb1_J0095"
        strSql = strSql & ",tb1.J0096 as tb1_J0096"
        strSql = strSql & ",tb1.J0098 as tb1_J0098"
        strSql = strSql & ",tb1.J0099 as tb1_J0099"

        strSql = strSql & ",tb1.J0101 as tb1_J0101"
        strSql = strSql & ",tb1.J0102 as tb1_J0102"
        strSql = strSql & ",tb1.J0103 as tb1_J0103"
        strSql = strSql & ",tb1.J0105 as tb1_J0105"
        strSql = strSql & ",tb1.J0106 as tb1_J0106"
        strSql = strSql & ",tb1.J0108 as tb1_J0108"
        strSql = strSql & ",tb1.J0109 as tb1_J0109"

        strSql = strSql & ",tb1.J0111 as tb1_J0111"
        strSql = strSql & ",tb1.J0112 as tb1_J0112"
        strSql = strSql & ",tb1.J0113 as tb1_J0113"
        strSql = strSql & ",tb1.J0115 as tb1_J0115"
        strSql = strSql & ",tb1.J0116 as tb1_J0116"
        strSql = strSql & ",tb1.J0118 as tb1_J0118"
        strSql = strSql & ",tb1.J0119 as tb1_J0119"

        strSql = strSql & ",tb1.J0121 as tb1_J0121"
        strSql = strSql & ",tb1.J0122 as tb1_J0122"

        strSql = strSql & ",tb1.J0131 as tb1_J0131"
        strSql = strSql & ",tb1.J0132 as tb1_J0132"
        strSql = strSql & ",tb1.J0133 as tb1_J0133"
        strSql = strSql & ",tb1.J0139 as tb1_J0139"
        strSql = strSql & ",tb1.J0135 as tb1_J0135"
        strSql = strSql & ",tb1.J0136 as tb1_J0136"
        strSql = strSql & ",tb1.J0137 as tb1_J0137"
        strSql = strSql & ",tb1.J0138 as tb1_J0138"

        strSql = strSql & ",tb1.J0141 as tb1_J0141"
        strSql = strSql & ",tb1.J0142 as tb1_J0142"
        strSql = strSql & ",tb1.J0143 as tb1_J0143"
        strSql = strSql & ",tb1.J0149 as tb1_J0149"
        strSql = strSql & ",tb1.J0145 as tb1_J0145"
        strSql = strSql & ",tb1.J0146 as tb1_J0146"
        strSql = strSql & ",tb1.J0147 as tb1_J0147"
        strSql = strSql & ",tb1.J0148 as tb1_J0148"

        strSql = strSql & ",tb1.J0151 as tb1_J0151"
        strSql = strSql & ",tb1.J0152 as tb1_J0152"

        strSql = strSql & ",tb1.J0161 as tb1_J0161"
        strSql = strSql & ",tb1.J0162 as tb1_J0162"
        strSql = strSql & ",tb1.J0163 as tb1_J0163"
        strSql = strSql & ",tb1.J0165 as tb1_J0165"
        strSql = strSql & ",tb1.J0166 as tb1_J0166"
        strSql = strSql & ",tb1.J0167 as tb1_J0167"
        strSql = strSql & ",tb1.J0168 as tb1_J0168"
        strSql = strSql & ",tb1.J0169 as tb1_J0169"

        strSql = strSql & ",tb1.J0171 as tb1_J0171"
        strSql = strSql & ",tb1.J0172 as tb1_J0172"
        strSql = strSql & ",tb1.J0173 as tb1_J0173"
        strSql = strSql & ",tb1.J0175 as tb1_J0175"
        strSql = strSql & ",tb1.J0176 as tb1_J0176"
        strSql = strSql & ",tb1.J0177 as tb1_J0177"
        strSql = strSql & ",tb1.J0178 as tb1_J0178"
        strSql = strSql & ",tb1.J0179 as tb1_J0179"

        strSql = strSql & ",tb1.J0181 as tb1_J0181"
        strSql = strSql & ",tb1.J0182 as tb1_J0182"

        strSql = strSql & ",tb1.J0191 as tb1_J0191"
        strSql = strSql & ",tb1.J0192 as tb1_J0192"
        strSql = strSql & ",tb1.J0193 as tb1_J0193"

        strSql = strSql & ",tb1.J0001 as tb1_J0001"
        strSql = strSql & ",tb1.J0063 as tb1_J0063"
        strSql = strSql & ",tb1.J0123 as tb1_J0123"

        ' The hm1 and tm1 names come from left joins, so they are null when no matching insurer or
        ' prefecture master row exists.
        strSql = strSql & ", hm1.TNM as hm1_TNM"
        strSql = strSql & ", hm1.HNM as hm1_HNM"
        strSql = strSql & ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, as three digits with zero padding
        ' and no leading blank; hcd 7 gives "007", and oldhcd 12 gives "012" whatever hcd is.
        strSql = strSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The status columns come from a grouped subquery on 状況F limited to DIV 'J', so each
        ' distinct combination of 印刷F, date and time yields its own output row for the same tb1
        ' row.
        strSql = strSql & ", jm1.印刷F as jm1_印刷F"
        strSql = strSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is formatted as 24-hour HH:MI:SS text before it reaches the report.
        strSql = strSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' The three GENGO joins find the era whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki, each compared as a yyyyMMdd string.
        strSql = strSql & ", gm1.GENGO as gm1_GENGO"
        strSql = strSql & ", gm1.SDATE as gm1_SDATE"
        strSql = strSql & ", gm2.GENGO as gm2_GENGO"
        strSql = strSql & ", gm2.SDATE as gm2_SDATE"
        strSql = strSql & ", gm3.GENGO as gm3_GENGO"
        strSql = strSql & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999; insurer 150 gives
        ' gﾈﾝｹﾞﾂ minus three months, while insurer 300 gives minus two. DateAdd clamps the day to
        ' the end of a shorter month.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is written with the Date's default string conversion, which follows the current
        ' culture, so its text here differs from the yyyyMMdd form used in the gm3 join.
        strSql = strSql & ",'" & stuki & "' as stuki"


        'DB名
        strSql = strSql & " from JISY0814 as tb1"

        '保険者マスタから事業所名
        strSql = strSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        '都道府県MTから都道府県名
        strSql = strSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        '状況ファイルから印刷Fとチェック日付
        strSql = strSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        '元号マスタから年度の元号名
        strSql = strSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        '元号マスタから月の元号名
        strSql = strSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        '元号マスタからstukiの元号名
        strSql = strSql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        '抽出条件
        strSql = strSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 887"

        '並び順
        strSql = strSql & " order by tb1.hcd"

        'SQL文完成
        strSql = strSql & ";"

        ' The statement ends with a semicolon and is passed unchanged to ExecuteSql3.
        Return strSql
    End Function

    ''' <summary>
    ''' Writes a script block that shows pMsg1 and pMsg2 on two lines of an alert box.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim p_Title_Msg As String

        p_Title_Msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks in both messages, so an exception
        ' text cannot close the string literal; the literal \n reaches the script as a line break
        ' inside the alert.
        p_Title_Msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        p_Title_Msg += "</script>"

        ' The script is written straight into the response ahead of the page markup rendered
        ' later.
        Response.Write(p_Title_Msg)
    End Sub

End Class
