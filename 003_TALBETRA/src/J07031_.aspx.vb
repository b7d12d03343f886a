' Serves one print request as a PDF. Page_Load copies the session's parameter structure into the
' page fields, and Sql_Select_Set turns those fields into one SQL query. The result of that query
' becomes data source DataSet1 of the local report J07031印.rdlc, which is rendered to PDF and
' written straight to the response. The fields must be filled before Sql_Select_Set runs, because
' the query text reads them directly. Errors go to JMsgBox, which shows them in the browser as a
' script alert.
Option Explicit On

Imports Microsoft.Reporting.WebForms
Imports Microsoft.Reporting.WebForms.ReportParameter
Imports System.Web

Public Class J07031印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are refilled from Session("Param") on every load, so their values last only for
    ''' the current request.
    ''' </summary>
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
    Private gchkkey As String
    ''' <summary>
    ''' The array has nine elements, with indexes 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When the session has no parameters, Response.Redirect sends the user to the login page
        ' with mode=timeout and ends the response, so the copying below does not run.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType unboxes the stored structure, and it throws if the session value is of another
            ' type.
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
        ' Builds a key from five fixed-width pieces: year, year and month, prefecture, insurer and
        ' div. For example, prefecture 7 gives "07", insurer 25 gives "025" and div 3 gives "03",
        ' so the key is 17 characters long. A value wider than its format, such as div 100, makes
        ' the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")


        Dim rptPath As String
        ' Gets the physical folder of the application root, where the .rdlc file is expected to
        ' be.
        rptPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim odb As OdbcDbIf = New OdbcDbIf()
        Dim rptTable As DataSet = New DataSet("DataSet1")
        Dim rptds As ReportDataSource = New ReportDataSource
        Dim strsql As String
        strsql = ""
        strsql = Sql_Select_Set()
        Try
            odb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only the first table of the returned DataSet is used as report data.
            rptTable = odb.ExecuteSql3(strsql, -1)

            ' Reset clears any earlier report definition and data sources before the path and data
            ' are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = rptPath + "J07031印.rdlc"

            ' The data source name has to match the dataset name defined in the .rdlc file, or the
            ' report cannot bind its fields.
            rptds.Name = "DataSet1"
            rptds.Value = rptTable.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rptds)

            Dim Bytes As Byte()
            ' Renders the whole report to PDF bytes, with no device info or other options passed.
            Bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(Bytes)
            ' Response.End stops the request by raising ThreadAbortException. The empty catch
            ' above swallows that exception so it is not reported as an error, and the Finally
            ' block still runs.
            Response.End()

            rptTable.Dispose()
            rptds = Nothing
        Catch exThreadAbort As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, including SQL or rendering errors, is shown to the user as an
            ' alert instead of a PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Disconnect runs on success, on error and on the abort raised by Response.End.
            odb.Disconnect()
        End Try
    End Sub

    Private Function Sql_Select_Set() As String
        Dim strsql As String = ""
        strsql = "select "
        strsql = strsql + " tb1.NENDO as tb1_NENDO"
        strsql = strsql + ",tb1.TCD as tb1_TCD"
        strsql = strsql + ",tb1.HCD as tb1_HCD"
        strsql = strsql + ",tb1.J0011 as tb1_J0011"
        strsql = strsql + ",tb1.J0012 as tb1_J0012"
        strsql = strsql + ",tb1.J0013 as tb1_J0013"
        strsql = strsql + ",tb1.J0015 as tb1_J0015"
        strsql = strsql + ",tb1.J0016 as tb1_J0016"
        strsql = strsql + ",tb1.J0017 as tb1_J0017"
        strsql = strsql + ",tb1.J0018 as tb1_J0018"
        strsql = strsql + ",tb1.J0019 as tb1_J0019"
        strsql = strsql + ",tb1.J0021 as tb1_J0021"
        strsql = strsql + ",tb1.J0022 as tb1_J0022"
        strsql = strsql + ",tb1.J0023 as tb1_J0023"
        strsql = strsql + ",tb1.J0029 as tb1_J0029"
        strsql = strsql + ",tb1.J0025 as tb1_J0025"
        strsql = strsql + ",tb1.J0026 as tb1_J0026"
        strsql = strsql + ",tb1.J0027 as tb1_J0027"
        strsql = strsql + ",tb1.J0028 as tb1_J0028"
        strsql = strsql + ",tb1.J0031 as tb1_J0031"
        strsql = strsql + ",tb1.J0032 as tb1_J0032"
        strsql = strsql + ",tb1.J0033 as tb1_J0033"
        strsql = strsql + ",tb1.J0039 as tb1_J0039"
        strsql = strsql + ",tb1.J0035 as tb1_J0035"
        strsql = strsql + ",tb1.J0036 as tb1_J0036"
        strsql = strsql + ",tb1.J0037 as tb1_J0037"
        strsql = strsql + ",tb1.J0038 as tb1_J0038"
        strsql = strsql + ",tb1.J0041 as tb1_J0041"
        strsql = strsql + ",tb1.J0042 as tb1_J0042"
        strsql = strsql + ",tb1.J0043 as tb1_J0043"
        strsql = strsql + ",tb1.J0049 as tb1_J0049"
        strsql = strsql + ",tb1.J0045 as tb1_J0045"
        strsql = strsql + ",tb1.J0046 as tb1_J0046"
        strsql = strsql + ",tb1.J0047 as tb1_J0047"
        strsql = strsql + ",tb1.J0048 as tb1_J0048"
        strsql = strsql + ",tb1.J0051 as tb1_J0051"
        strsql = strsql + ",tb1.J0052 as tb1_J0052"
        strsql = strsql + ",tb1.J0053 as tb1_J0053"
        strsql = strsql + ",tb1.J0059 as tb1_J0059"
        strsql = strsql + ",tb1.J0055 as tb1_J0055"
        strsql = strsql + ",tb1.J0056 as tb1_J0056"
        strsql = strsql + ",tb1.J0057 as tb1_J0057"
        strsql = strsql + ",tb1.J0058 as tb1_J0058"
        strsql = strsql + ",tb1.J0061 as tb1_J0061"
        strsql = strsql + ",tb1.J0062 as tb1_J0062"
        strsql = strsql + ",tb1.J0071 as tb1_J0071"
        strsql = strsql + ",tb1.J0072 as tb1_J0072"
        strsql = strsql + ",tb1.J0073 as tb1_J0073"
        strsql = strsql + ",tb1.J0075 as tb1_J0075"
        strsql = strsql + ",tb1.J0076 as tb1_J0076"
        strsql = strsql + ",tb1.J0078 as tb1_J0078"
        strsql = strsql + ",tb1.J0079 as tb1_J0079"
        strsql = strsql + ",tb1.J0081 as tb1_J0081"
        strsql = strsql + ",tb1.J0082 as tb1_J0082"
        strsql = strsql + ",tb1.J0083 as tb1_J0083"
        strsql = strsql + ",tb1.J0085 as tb1_J0085"
        strsql = strsql + ",tb1.J0086 as tb1_J0086"
        strsql = strsql + ",tb1.J0088 as tb1_J0088"
        strsql = strsql + ",tb1.J0089 as tb1_J0089"
        strsql = strsql + ",tb1.J0091 as tb1_J0091"
        strsql = strsql + ",tb1.J0092 as tb1_J0092"
        strsql = strsql + ",tb1.J0093 as tb1_J0093"
        strsql = strsql + ",tb1.J0095 as tb1_J0095"
        strsql = strsql + ",tb1.J0096 as tb1_J0096"
        strsql = strsql + ",tb1.J0098 as tb1_J0098"
        strsql = strsql + ",tb1.J0099 as tb1_J0099"
        strsql = strsql + ",tb1.J0101 as tb1_J0101"
        strsql = strsql + ",tb1.J0102 as tb1_J0102"
        strsql = strsql + ",tb1.J0103 as tb1_J0103"
        strsql = strsql + ",tb1.J0105 as tb1_J0105"
        strsql = strsql + ",tb1.J0106 as tb1_J0106"
        strsql = strsql + ",tb1.J0108 as tb1_J0108"
        strsql = strsql + ",tb1.J0109 as tb1_J0109"
        strsql = strsql + ",tb1.J0111 as tb1_J0111"
        strsql = strsql + ",tb1.J0112 as tb1_J0112"
        strsql = strsql + ",tb1.J0113 as tb1_J0113"
        strsql = strsql + ",tb1.J0115 as tb1_J0115"
        strsql = strsql + ",tb1.J0116 as tb1_J0116"
        strsql = strsql + ",tb1.J0118 as tb1_J0118"
        strsql = strsql + ",tb1.J0119 as tb1_J0119"
        strsql = strsql + ",tb1.J0121 as tb1_J0121"
        strsql = strsql + ",tb1.J0122 as tb1_J0122"
        strsql = strsql + ",tb1.J0131 as tb1_J0131"
        strsql = strsql + ",tb1.J0132 as tb1_J0132"
        strsql = strsql + ",tb1.J0133 as tb1_J0133"
        strsql = strsql + ",tb1.J0139 as tb1_J0139"
        strsql = strsql + ",tb1.J0135 as tb1_J0135"
        strsql = strsql + ",tb1.J0136 as tb1_J0136"
        strsql = strsql + ",tb1.J0137 as tb1_J0137"
        strsql = strsql + ",tb1.J0138 as tb1_J0138"
        strsql = strsql + ",tb1.J0141 as tb1_J0141"
        strsql = strsql + ",tb1.J0142 as tb1_J0142"
        strsql = strsql + ",tb1.J0143 as tb1_J0143"
        strsql = strsql + ",tb1.J0149 as tb1_J0149"
        strsql = strsql + ",tb1.J0145 as tb1_J0145"
        strsql = strsql + ",tb1.J0146 as tb1_J0146"
        strsql = strsql + ",tb1.J0147 as tb1_J0147"
        strsql = strsql + ",tb1.J0148 as tb1_J0148"
        strsql = strsql + ",tb1.J0151 as tb1_J0151"
        strsql = strsql + ",tb1.J0152 as tb1_J0152"
        strsql = strsql + ",tb1.J0161 as tb1_J0161"
        strsql = strsql + ",tb1.J0162 as tb1_J0162"
        strsql = strsql + ",tb1.J0163 as tb1_J0163"
        strsql = strsql + ",tb1.J0165 as tb1_J0165"
        strsql = strsql + ",tb1.J0166 as tb1_J0166"
        strsql = strsql + ",tb1.J0167 as tb1_J0167"
        strsql = strsql + ",tb1.J0168 as tb1_J0168"
        strsql = strsql + ",tb1.J0169 as tb1_J0169"
        strsql = strsql + ",tb1.J0171 as tb1_J0171"
        strsql = strsql + ",tb1.J0172 as tb1_J0172"
        strsql = strsql + ",tb1.J0173 as tb1_J0173"
        strsql = strsql + ",tb1.J0175 as tb1_J0175"
        strsql = strsql + ",tb1.J0176 as tb1_J0176"
        strsql = strsql + ",tb1.J0177 as tb1_J0177"
        strsql = strsql + ",tb1.J0178 as tb1_J0178"
        strsql = strsql + ",tb1.J0179 as tb1_J0179"
        strsql = strsql + ",tb1.J0181 as tb1_J0181"
        strsql = strsql + ",tb1.J0182 as tb1_J0182"
        strsql = strsql + ",tb1.J0191 as tb1_J0191"
        strsql = strsql + ",tb1.J0192 as tb1_J0192"
        strsql = strsql + ",tb1.J0193 as tb1_J0193"
        strsql = strsql + ",tb1.J0001 as tb1_J0001"
        strsql = strsql + ",tb1.J0063 as tb1_J0063"
        strsql = strsql + ",tb1.J0123 as tb1_J0123"

        strsql = strsql + ", hm1.TNM as hm1_TNM"
        strsql = strsql + ", hm1.HNM as hm1_HNM"
        strsql = strsql + ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is positive and the current one otherwise, padded to
        ' three digits, so 7 becomes "007".
        strsql = strsql + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql = strsql + ", jm1.印刷F as jm1_印刷F"
        strsql = strsql + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql = strsql + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsql = strsql + ", gm1.GENGO as gm1_GENGO"
        strsql = strsql + ", gm1.SDATE as gm1_SDATE"
        strsql = strsql + ", gm2.GENGO as gm2_GENGO"
        strsql = strsql + ", gm2.SDATE as gm2_SDATE"
        strsql = strsql + ", gm3.GENGO as gm3_GENGO"
        strsql = strsql + ", gm3.SDATE as gm3_SDATE"

        'ヘッダー月日の計算
        Dim dtstuki As Date
        ' VB evaluates And before Or, so the test reads (1..299) Or 0 Or 999. Insurer 150 or 999
        ' takes the month three months before gﾈﾝｹﾞﾂ, and insurer 500 takes the month two months
        ' before. IIf evaluates both DateAdd calls and returns an Object, which is then assigned
        ' back to a Date.
        dtstuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Concatenating a Date with & uses the current culture's default format, so the text of
        ' the constant column stuki depends on server settings.
        strsql = strsql + ",'" & dtstuki & "' as stuki"

        strsql = strsql + " from JISY0813 as tb1"
        strsql = strsql + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql = strsql + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses identical rows of 状況F, and only DIV 'J' rows join. If a
        ' key has several different print-flag or check-time combinations, each one still produces
        ' its own report row.
        strsql = strsql + " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='" + "J" + "'"
        ' Picks the era row whose SDATE..EDATE range contains the fiscal-year date. The join
        ' compares yyyyMMdd strings, which sort the same way as the dates.
        strsql = strsql + " left join GENGO as gm1 on gm1.SDATE <= '" + Me.gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + Me.gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        ' The same era lookup as above, for the year-month date.
        strsql = strsql + " left join GENGO as gm2 on gm2.SDATE <= '" + Me.gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + Me.gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        ' The same era lookup again, for the header month computed above.
        strsql = strsql + " left join GENGO as gm3 on gm3.SDATE <= '" + dtstuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + dtstuki.ToString("yyyyMMdd") + "'"

        ' When gikbn1 is 0, only the selected insurer matches. When gikbn1 is 1, every insurer of
        ' the prefecture whose master SEL is 1 matches. Any other gikbn1 value matches nothing,
        ' and insurer codes outside 1..887 are always excluded. NENDO is compared with gﾈﾝﾄﾞ
        ' converted by & in the current culture's format.
        strsql = strsql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 887"
        ' Report rows come out in insurer-code order.
        strsql = strsql + " order by tb1.hcd"
        strsql = strsql + ";"
        Sql_Select_Set = strsql

    End Function


    ''' <summary>
    ''' Shows two messages as lines of a single browser alert, with the first one usually naming the
    ''' failing method.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        Dim strMsg As String

        strMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks, so an exception message cannot
        ' end the JavaScript string literal early.
        strMsg = strMsg + "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        strMsg = strMsg + "</script>"

        ' The script is written into the response stream at the current position, ahead of any
        ' page markup rendered after it.
        Response.Write(strMsg)

    End Sub

End Class
