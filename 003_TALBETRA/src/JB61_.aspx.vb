' Renders one PDF report from session-held selection values and streams it as the page response.
' Page_Load reads the parameters from the session, has Sql_Select_Set build a single SELECT from
' them, runs it over ODBC and binds the first result table to a local RDLC report. The report is
' rendered to PDF bytes and written straight to the response. A missing session sends the user to
' the login page, errors are shown through JMsgBox as a script alert, and the connection is closed
' in the Finally block.
Option Strict Off
Option Explicit On

Imports System.Data
Imports Microsoft.Reporting.WebForms
Imports System.Threading

Public Class JB61印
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

    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect with one argument ends the response, so nothing below runs when there
        ' is no session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                     '入力している年月の呼び分け
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                       '年度
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3


        ' Key layout is year, year and month, 2-digit prefecture, 3-digit insurer, 2-digit
        ' division; e.g. 2023, 2023-05, 7, 12, 3 gives "20232023050701203".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' サーバー上のパスを取得するマップパス

        Dim sv As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")


        Dim obj As OdbcDbIf = New OdbcDbIf
        Dim rs As DataSet = New DataSet("DataSet1")
        Dim rd As New ReportDataSource


        ' The SQL is built before connecting, so it uses the fields just copied from the session.
        Dim SqlSelect As String = Sql_Select_Set()

        Try
            'データベースに接続する
            obj.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            rs = obj.ExecuteSql3(SqlSelect, -1)


            ' Reset clears any earlier report definition and data sources before the path and data
            ' are set.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = sv & "JB61印.rdlc"

            ' This name must match the dataset name the RDLC expects, and the query aliases must
            ' match its field names.
            rd.Name = "DataSet1"
            rd.Value = rs.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)

            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF")

            Response.ContentType = "Application/pdf"

            Response.BinaryWrite(bytes)
            ' Response.End aborts the thread, which is caught below and ignored, so the two
            ' cleanup lines after it do not run on success.
            Response.End()

            rs.Dispose()

            rd = Nothing

        Catch ex1 As ThreadAbortException
            '正常処理なのでスルー

        Catch ex As Exception
            'エラー処理
            JMsgBox("Page_Load", ex.Message)
        Finally
            'データベースを切断
            obj.Disconnect()
        End Try


    End Sub



    ''' <summary>
    ''' Every column is aliased with its table prefix, e.g. tb1_JB0011, so the same column names
    ''' from different joins stay distinct.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim wSql As String = ""

        wSql = "select "
        wSql &= " tb1.NENDO as tb1_NENDO"
        wSql &= ",tb1.TCD as tb1_TCD"
        wSql &= ",tb1.JB0011 as tb1_JB0011"
        wSql &= ",tb1.JB0012 as tb1_JB0012"
        wSql &= ",tb1.JB0013 as tb1_JB0013"
        wSql &= ",tb1.JB0021 as tb1_JB0021"
        wSql &= ",tb1.JB0022 as tb1_JB0022"
        wSql &= ",tb1.JB0023 as tb1_JB0023"
        wSql &= ",tb1.JB0024 as tb1_JB0024"
        wSql &= ",tb1.JB0025 as tb1_JB0025"
        wSql &= ",tb1.JB0026 as tb1_JB0026"
        wSql &= ",tb1.JB0028 as tb1_JB0028"
        wSql &= ",tb1.JB0031 as tb1_JB0031"
        wSql &= ",tb1.JB0032 as tb1_JB0032"
        wSql &= ",tb1.JB0033 as tb1_JB0033"
        wSql &= ",tb1.JB0034 as tb1_JB0034"
        wSql &= ",tb1.JB0035 as tb1_JB0035"
        wSql &= ",tb1.JB0036 as tb1_JB0036"
        wSql &= ",tb1.JB0038 as tb1_JB0038"
        wSql &= ",tb1.JB0043 as tb1_JB0043"
        wSql &= ",tb1.JB0044 as tb1_JB0044"
        wSql &= ",tb1.JB0045 as tb1_JB0045"
        wSql &= ",tb1.JB0046 as tb1_JB0046"
        wSql &= ",tb1.JB0047 as tb1_JB0047"
        wSql &= ",tb1.JB0048 as tb1_JB0048"
        wSql &= ",tb1.JB0051 as tb1_JB0051"
        wSql &= ",tb1.JB0052 as tb1_JB0052"
        wSql &= ",tb1.JB0053 as tb1_JB0053"
        wSql &= ",tb1.JB0054 as tb1_JB0054"
        wSql &= ",tb1.JB0055 as tb1_JB0055"
        wSql &= ",tb1.JB0056 as tb1_JB0056"
        wSql &= ",tb1.JB0057 as tb1_JB0057"
        wSql &= ",tb1.JB0058 as tb1_JB0058"
        wSql &= ",tb1.JB0061 as tb1_JB0061"
        wSql &= ",tb1.JB0062 as tb1_JB0062"
        wSql &= ",tb1.JB0063 as tb1_JB0063"
        wSql &= ",tb1.JB0064 as tb1_JB0064"
        wSql &= ",tb1.JB0065 as tb1_JB0065"
        wSql &= ",tb1.JB0066 as tb1_JB0066"
        wSql &= ",tb1.JB0067 as tb1_JB0067"
        wSql &= ",tb1.JB0068 as tb1_JB0068"
        wSql &= ",tb1.JB0071 as tb1_JB0071"
        wSql &= ",tb1.JB0072 as tb1_JB0072"
        wSql &= ",tb1.JB0073 as tb1_JB0073"
        wSql &= ",tb1.HCD as tb1_HCD"
        wSql &= ",tb1.JB0081 as tb1_JB0081"
        wSql &= ",tb1.JB0082 as tb1_JB0082"
        wSql &= ",tb1.JB0083 as tb1_JB0083"
        wSql &= ",tb1.JB0091 as tb1_JB0091"
        wSql &= ",tb1.JB0092 as tb1_JB0092"
        wSql &= ",tb1.JB0093 as tb1_JB0093"
        wSql &= ", hm1.TNM as hm1_TNM"
        wSql &= ", hm1.HNM as hm1_HNM"
        wSql &= ", tm1.TNM as tm1_TNM"
        ' Prints the old insurer code when one is set, else the current one, zero-padded to three
        ' digits, e.g. 5 gives "005".
        wSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        wSql &= ", jm1.印刷F as jm1_印刷F"
        wSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
    wSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
    wSql &= ", gm1.GENGO as gm1_GENGO"
        wSql &= ", gm1.SDATE as gm1_SDATE"
        wSql &= ", gm2.GENGO as gm2_GENGO"
        wSql &= ", gm2.SDATE as gm2_SDATE"
        wSql &= ", gm3.GENGO as gm3_GENGO"
        wSql &= ", gm3.SDATE as gm3_SDATE"

    

    ' And binds tighter than Or, so insurers 1–299, 0 and 999 step back three months and all
    ' others two; gﾈﾝｹﾞﾂ 2023-05-01 with insurer 100 gives 2023-02-01, with 300 gives 2023-03-01.
    Dim wstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

    ' The date is turned into text with the current culture's format and returned as a constant
    ' column.
    wSql &= ",'" & wstuki & "' as stuki"


    wSql &= " from JB06011 as tb1"
    wSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
    wSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
    ' The grouped subquery yields distinct status rows, joined on insurer 000 and division 'J'
    ' rather than the record's insurer; several matching rows would repeat each tb1 row.
    wSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
    ' Each GENGO join picks the era whose SDATE–EDATE range covers a yyyyMMdd string: gm1 for the
    ' year, gm2 for the month, gm3 for the shifted month.
    wSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
    wSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
    wSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wstuki.ToString("yyyyMMdd") & "'"

    ' Limits rows to the selected year, prefecture and insurer; the year is compared using the
    ' Date's default string form.
    wSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
        & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
        & " and  tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
        & ""

    wSql &= ";"


        Return wSql

    End Function

    'MsgBoxの替り
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' JavaScriptStringEncode escapes quotes and backslashes so each message stays inside the
        ' alert's string literal, with \n putting the two messages on separate lines.
        Dim m As String = "<script language=javascript>"
        m = m + "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        m = m + "</script>"
        Response.Write(m)

    End Sub

End Class
