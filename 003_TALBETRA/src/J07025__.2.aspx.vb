' Serves a PDF report. On load, the page takes the user's parameters from session state and builds
' a SELECT over JISY0822 joined to insurer, prefecture, status and GENGO tables. It runs the query
' through OdbcDbIf, binds the first result table to the local report J07025印.rdlc as DataSet1 and
' writes the rendered PDF as the response. Sql_Select_Set reads the page fields that Page_Load
' fills, so those fields must be assigned before the query is built. Other errors are shown in the
' browser by JMsgBox as a JavaScript alert, and the Finally block closes the database connection.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.HttpContext
Imports System.Web.UI.WebControls
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports iTextSharp.text.html
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.Page
Imports System.Threading
Imports System.DateTime
Imports Microsoft.VisualBasic


Partial Public Class J07025印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are per-request copies of the session parameter values, assigned at the start
    ''' of Page_Load and read by Sql_Select_Set when it builds the query.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As DateTime
    Dim gﾈﾝﾄﾞ As DateTime
    Dim gdiv As Integer
    Dim gmenu As String

    ''' <summary>
    ''' gikbn1 chooses the WHERE branch in Sql_Select_Set: 0 limits the rows to the single insurer
    ''' in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 takes every insurer whose master row has SEL = 1.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer

    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String

    ''' <summary>
    ''' A VB array declared with upper bound 8 holds nine elements, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' This default value is replaced by the session copy in Page_Load whenever a session parameter
    ''' exists.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Get start
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the response, so the rest of Page_Load
            ' does not run once the session has expired.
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

        ' The key joins the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, a two-digit prefecture
        ' number, a three-digit insurer number and a two-digit gdiv. For example, 2019, 2020-01,
        ' 13, 5 and 1 give "2019"+"202001"+"13"+"005"+"01" = "20192020011300501". Wider numbers
        ' are not cut, so 123 formatted with "d2" stays "123".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '帳票出力（PDF）
        'Get end

        Dim Server_Map_Path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim dbif As New OdbcDbIf
        Dim returnDataSet As New DataSet("DataSet1")
        Dim returnDataSource As New ReportDataSource
        ' The SQL is built only after the g fields are set, because Sql_Select_Set reads them.
        Dim DB_Select As String = Sql_Select_Set()
        Try
            dbif.Connect("kokuho", "kokuho", "kokuho", -1)
            returnDataSet = dbif.ExecuteSql3(DB_Select, -1)
            ' Reset clears any earlier report definition and data sources, so only the DataSet1
            ' source added below is bound.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = Server_Map_Path & "J07025印.rdlc"
            ' The data source name must match the dataset name declared in the .rdlc file, or the
            ' report finds no data for it.
            returnDataSource.Name = "DataSet1"
            returnDataSource.Value = returnDataSet.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(returnDataSource)
            Dim bytes As Byte()
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Passing Nothing as device info renders with default PDF settings, and the whole
            ' document is returned as one byte array.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises a ThreadAbortException; the first Catch absorbs it so no alert
            ' is written after the PDF, and Finally still disconnects.
            Response.End()
            returnDataSet.Dispose()
            returnDataSource = Nothing
        Catch ex As System.Threading.ThreadAbortException
            'Responce.End時に発生するExceptionはキャッチしない
        Catch ex As Exception
            ' The alert shows "Page_Load" on its first line and the exception text on its second.
            JMsgBox("Page_Load", ex.Message)
        Finally
            dbif.Disconnect()
        End Try
    End Sub

    'SQL文設定
    Private Function Sql_Select_Set() As String
        Dim pSql As String = ""
        pSql = "select "
        ' Each column is aliased with its table prefix, so same-named columns from different
        ' tables, such as TNM in hm1 and tm1, stay distinct in the result table.
        pSql = pSql & " tb1.NENDO as tb1_NENDO"
        pSql = pSql & ",tb1.TCD as tb1_TCD"
        pSql = pSql & ",tb1.HCD as tb1_HCD"
        pSql = pSql & ",tb1.J0011 as tb1_J0011"
        pSql = pSql & ",tb1.J0012 as tb1_J0012"
        pSql = pSql & ",tb1.J0013 as tb1_J0013"
        pSql = pSql & ",tb1.J0015 as tb1_J0015"
        pSql = pSql & ",tb1.J0016 as tb1_J0016"
        pSql = pSql & ",tb1.J0017 as tb1_J0017"
        pSql = pSql & ",tb1.J0018 as tb1_J0018"
        pSql = pSql & ",tb1.J0019 as tb1_J0019"
        pSql = pSql & ",tb1.J0021 as tb1_J0021"
        pSql = pSql & ",tb1.J0022 as tb1_J0022"
        pSql = pSql & ",tb1.J0023 as tb1_J0023"
        pSql = pSql & ",tb1.J0029 as tb1_J0029"
        pSql = pSql & ",tb1.J0025 as tb1_J0025"
        pSql = pSql & ",tb1.J0026 as tb1_J0026"
        pSql = pSql & ",tb1.J0027 as tb1_J0027"
        pSql = pSql & ",tb1.J0028 as tb1_J0028"
        pSql = pSql & ",tb1.J0031 as tb1_J0031"
        pSql = pSql & ",tb1.J0032 as tb1_J0032"
        pSql = pSql & ",tb1.J0033 as tb1_J0033"
        pSql = pSql & ",tb1.J0039 as tb1_J0039"
        pSql = pSql & ",tb1.J0035 as tb1_J0035"
        pSql = pSql & ",tb1.J0036 as tb1_J0036"
        pSql = pSql & ",tb1.J0037 as tb1_J0037"
        pSql = pSql & ",tb1.J0038 as tb1_J0038"
        pSql = pSql & ",tb1.J0041 as tb1_J0041"
        pSql = pSql & ",tb1.J0042 as tb1_J0042"
        pSql = pSql & ",tb1.J0043 as tb1_J0043"
        pSql = pSql & ",tb1.J0049 as tb1_J0049"
        pSql = pSql & ",tb1.J0045 as tb1_J0045"
        pSql = pSql & ",tb1.J0046 as tb1_J0046"
        pSql = pSql & ",tb1.J0047 as tb1_J0047"
        pSql = pSql & ",tb1.J0048 as tb1_J0048"
        pSql = pSql & ",tb1.J0051 as tb1_J0051"
        pSql = pSql & ",tb1.J0052 as tb1_J0052"
        pSql = pSql & ",tb1.J0053 as tb1_J0053"
        pSql = pSql & ",tb1.J0059 as tb1_J0059"
        pSql = pSql & ",tb1.J0055 as tb1_J0055"
        pSql = pSql & ",tb1.J0056 as tb1_J0056"
        pSql = pSql & ",tb1.J0057 as tb1_J0057"
        pSql = pSql & ",tb1.J0058 as tb1_J0058"
        pSql = pSql & ",tb1.J0061 as tb1_J0061"
        pSql = pSql & ",tb1.J0062 as tb1_J0062"
        pSql = pSql & ",tb1.J0071 as tb1_J0071"
        pSql = pSql & ",tb1.J0072 as tb1_J0072"
        pSql = pSql & ",tb1.J0073 as tb1_J0073"
        pSql = pSql & ",tb1.J0075 as tb1_J0075"
        pSql = pSql & ",tb1.J0076 as tb1_J0076"
        pSql = pSql & ",tb1.J0078 as tb1_J0078"
        pSql = pSql & ",tb1.J0079 as tb1_J0079"
        pSql = pSql & ",tb1.J0081 as tb1_J0081"
        pSql = pSql & ",tb1.J0082 as tb1_J0082"
        pSql = pSql & ",tb1.J0083 as tb1_J0083"
        pSql = pSql & ",tb1.J0085 as tb1_J0085"
        pSql = pSql & ",tb1.J0086 as tb1_J0086"
        pSql = pSql & ",tb1.J0088 as tb1_J0088"
        pSql = pSql & ",tb1.J0089 as tb1_J0089"
        pSql = pSql & ",tb1.J0091 as tb1_J0091"
        pSql = pSql & ",tb1.J0092 as tb1_J0092"
        pSql = pSql & ",tb1.J0093 as tb1_J0093"
        pSql = pSql & ",tb1.J0095 as tb1_J0095"
        pSql = pSql & ",tb1.J0096 as tb1_J0096"
        pSql = pSql & ",tb1.J0098 as tb1_J0098"
        pSql = pSql & ",tb1.J0099 as tb1_J0099"
        pSql = pSql & ",tb1.J0101 as tb1_J0101"
        pSql = pSql & ",tb1.J0102 as tb1_J0102"
        pSql = pSql & ",tb1.J0103 as tb1_J0103"
        pSql = pSql & ",tb1.J0105 as tb1_J0105"
        pSql = pSql & ",tb1.J0106 as tb1_J0106"
        pSql = pSql & ",tb1.J0108 as tb1_J0108"
        pSql = pSql & ",tb1.J0109 as tb1_J0109"
        pSql = pSql & ",tb1.J0111 as tb1_J0111"
        pSql = pSql & ",tb1.J0112 as tb1_J0112"
        pSql = pSql & ",tb1.J0113 as tb1_J0113"
        pSql = pSql & ",tb1.J0115 as tb1_J0115"
        pSql = pSql & ",tb1.J0116 as tb1_J0116"
        pSql = pSql & ",tb1.J0118 as tb1_J0118"
        pSql = pSql & ",tb1.J0119 as tb1_J0119"
        pSql = pSql & ",tb1.J0121 as tb1_J0121"
        pSql = pSql & ",tb1.J0122 as tb1_J0122"
        pSql = pSql & ",tb1.J0131 as tb1_J0131"
        pSql = pSql & ",tb1.J0132 as tb1_J0132"
        pSql = pSql & ",tb1.J0133 as tb1_J0133"
        pSql = pSql & ",tb1.J0139 as tb1_J0139"
        pSql = pSql & ",tb1.J0135 as tb1_J0135"
        pSql = pSql & ",tb1.J0136 as tb1_J0136"
        pSql = pSql & ",tb1.J0137 as tb1_J0137"
        pSql = pSql & ",tb1.J0138 as tb1_J0138"
        pSql = pSql & ",tb1.J0141 as tb1_J0141"
        pSql = pSql & ",tb1.J0142 as tb1_J0142"
        pSql = pSql & ",tb1.J0143 as tb1_J0143"
        pSql = pSql & ",tb1.J0149 as tb1_J0149"
        pSql = pSql & ",tb1.J0145 as tb1_J0145"
        pSql = pSql & ",tb1.J0146 as tb1_J0146"
        pSql = pSql & ",tb1.J0147 as tb1_J0147"
        pSql = pSql & ",tb1.J0148 as tb1_J0148"
        pSql = pSql & ",tb1.J0151 as tb1_J0151"
        pSql = pSql & ",tb1.J0152 as tb1_J0152"
        pSql = pSql & ",tb1.J0161 as tb1_J0161"
        pSql = pSql & ",tb1.J0162 as tb1_J0162"
        pSql = pSql & ",tb1.J0163 as tb1_J0163"
        pSql = pSql & ",tb1.J0165 as tb1_J0165"
        pSql = pSql & ",tb1.J0166 as tb1_J0166"
        pSql = pSql & ",tb1.J0167 as tb1_J0167"
        pSql = pSql & ",tb1.J0168 as tb1_J0168"
        pSql = pSql & ",tb1.J0169 as tb1_J0169"
        pSql = pSql & ",tb1.J0171 as tb1_J0171"
        pSql = pSql & ",tb1.J0172 as tb1_J0172"
        pSql = pSql & ",tb1.J0173 as tb1_J0173"
        pSql = pSql & ",tb1.J0175 as tb1_J0175"
        pSql = pSql & ",tb1.J0176 as tb1_J0176"
        pSql = pSql & ",tb1.J0177 as tb1_J0177"
        pSql = pSql & ",tb1.J0178 as tb1_J0178"
        pSql = pSql & ",tb1.J0179 as tb1_J0179"
        pSql = pSql & ",tb1.J0181 as tb1_J0181"
        pSql = pSql & ",tb1.J0182 as tb1_J0182"
        pSql = pSql & ",tb1.J0191 as tb1_J0191"
        pSql = pSql & ",tb1.J0192 as tb1_J0192"
        pSql = pSql & ",tb1.J0193 as tb1_J0193"
        pSql = pSql & ",tb1.J0001 as tb1_J0001"
        pSql = pSql & ", hm1.TNM as hm1_TNM"
        pSql = pSql & ", hm1.HNM as hm1_HNM"
        pSql = pSql & ", tm1.TNM as tm1_TNM"
        ' The old insurer number is preferred when it is positive; either way it is zero-padded to
        ' three digits, so 7 becomes '007'.
        pSql = pSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        pSql = pSql & ", jm1.印刷F as jm1_印刷F"
        pSql = pSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is returned as text such as '09:05:30' rather than as a time value.
        pSql = pSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        pSql = pSql & ", gm1.GENGO as gm1_GENGO"
        pSql = pSql & ", gm1.SDATE as gm1_SDATE"
        pSql = pSql & ", gm2.GENGO as gm2_GENGO"
        pSql = pSql & ", gm2.SDATE as gm2_SDATE"
        pSql = pSql & ", gm3.GENGO as gm3_GENGO"
        pSql = pSql & ", gm3.SDATE as gm3_SDATE"
        '↓2020/01/28 令和2年1月10日交付開始（紙レセ）対応
        Dim dteNengetsu As DateTime
        ' VB gives And higher precedence than Or, so the test reads (1..299) Or 0 Or 999. With
        ' gﾈﾝｹﾞﾂ 2020-03-01, insurer 5 gives 2019-12-01 (three months back), while insurer 301
        ' gives 2020-01-01 (two months back).
        dteNengetsu = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is spliced in through the default DateTime-to-string conversion of the current
        ' culture, not the yyyyMMdd format used in the GENGO joins below.
        pSql = pSql & ",'" & dteNengetsu & "' as stuki"
        '↑2020/01/28 令和2年1月10日交付開始（紙レセ）対応
        pSql = pSql & " from JISY0822 as tb1"
        ' Left joins keep every JISY0822 row even when a master row is missing; the joined columns
        ' then come back null.
        pSql = pSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        pSql = pSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on all seven selected columns reduces the status table to distinct rows, and
        ' only rows with DIV 'J' are joined. Two distinct status rows for the same NENDO, TCD and
        ' HCD would still yield two output rows.
        pSql = pSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The GENGO row whose SDATE to EDATE range contains the date is picked. Dates as yyyyMMdd
        ' text, such as '20190401', sort in date order, so string comparison works here.
        pSql = pSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        pSql = pSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        '↓2020/01/28 令和2年1月10日交付開始（紙レセ）対応
        pSql = pSql & " left join GENGO as gm3 on gm3.SDATE <= '" & dteNengetsu.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dteNengetsu.ToString("yyyyMMdd") & "'"
        '↑2020/01/28 令和2年1月10日交付開始（紙レセ）対応
        pSql = pSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299"
        ' Ordering by insurer number puts the rows in the report in that order.
        pSql = pSql & " order by tb1.hcd"
        pSql = pSql & ";"
        Return pSql
    End Function


    '===========================================================================================
    '　機能：アラートメッセージ設定処理
    '　引数：１．pMsg1 = エラー発生関数、２．pMsg2 = エラーメッセージ
    '　備考：
    '===========================================================================================
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' The alert is written straight into the response output as an inline script block.
        Dim strScript As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks, so a message cannot
        ' end the quoted string early. The literal \n becomes a line break inside the alert text.
        strScript = strScript & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript = strScript & "</script>"
        Response.Write(strScript)
    End Sub

End Class
