' Renders the J0501H印 report as a PDF and writes it straight into the HTTP response when the page
' loads. Page_Load reads the selection values from the Param_Struct kept in Session, copies them
' into page fields, then calls Sql_Select_Set, which builds one SELECT over JISY061 from those
' fields. The first table of the result is bound to a ReportViewer local report loaded from the
' application root, rendered to PDF bytes and written out before the response is ended. Errors
' other than the thread abort raised by ending the response go to JMsgBox as a browser alert, and
' the connection is closed in Finally.
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports System
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Data.Odbc

Imports Microsoft.Reporting
Imports Microsoft.Reporting.WebForms
Imports App_Code


Public Class J0501H印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page-level copies of the session parameters, refilled on every load; Sql_Select_Set reads
    ''' these fields rather than pm.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Int32
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Int32
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Int32
    Dim gmenu As String
    Dim gikbn1 As Int32
    Dim gikbn2 As Int32
    Dim gikbn3 As Int32
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' pm starts as an empty instance and is replaced by the Session value in Page_Load before any
    ''' field is read.
    ''' </summary>
    Dim cm As ClsCommon = New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Redirect with the default end-response behaviour stops the request here, so the
            ' field copies below only run when Session holds a Param_Struct.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        ' パラメータ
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

        ' チェックキー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' Physical path of the application root with a trailing slash; the .rdlc file is expected
        ' directly in that folder.
        Dim path As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim cn As OdbcDbIf = New OdbcDbIf()
        Dim ds As DataSet = New DataSet("DataSet1")
        Dim rd As ReportDataSource = New ReportDataSource
        Dim strSQL As String

        ' The SQL is built before the Try, so any exception raised while building it is not
        ' handled by this method's Catch blocks.
        strSQL = Sql_Select_Set()

        Try
            '↓↓SQLSERVER,ODBC共通↓↓
            cn.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            ds = cn.ExecuteSql3(strSQL, -1)

            ' Reset clears the earlier report definition and data sources before the path and the
            ' single source are set again.
            Me.ReportViewer1.Reset()

            ' rdlcファイルの再指定
            Me.ReportViewer1.LocalReport.ReportPath = path & "J0501H印.rdlc"

            ' The data source name has to match the data set name used inside the .rdlc
            ' definition, or the report finds no data.
            rd.Name = "DataSet1"
            rd.Value = ds.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(rd)

            ' Variables
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Render fills the ByRef variables above; only the returned byte array is used.
            Dim Bytes As Byte() = Me.ReportViewer1.LocalReport.Render("PDF",
                                                          Nothing, mimeType, encoding, extension, streamids, warnings)
            ' Now that you have all the bytes representing the PDF report, buffer it and send it to the client.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(Bytes)
            ' Response.End raises ThreadAbortException, which the empty Catch below swallows so
            ' that a normal finish is not reported as an error; Finally still runs.
            Response.End()
            '↑↑SQLSERVER,ODBC共通↑↑

            ds.Dispose()
            rd = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, such as a connection, query or render error, is reported as an
            ' alert instead of the PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            cn.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns one SELECT over JISY061 with lookup joins and constant label columns; every filter
    ''' value is concatenated into the text from the page fields.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim SQLtxt As String = ""
        Dim addDate As Date

        SQLtxt = ""
        SQLtxt = "select "
        SQLtxt &= " " & "tb1.NENDO as tb1_NENDO"

        SQLtxt &= "," & "tb1.TCD as tb1_TCD"
        SQLtxt &= "," & "tb1.HCD as tb1_HCD"
        SQLtxt &= "," & "tb1.J0011 as tb1_J0011"
        SQLtxt &= "," & "tb1.J0012 as tb1_J0012"
        SQLtxt &= "," & "tb1.J0013 as tb1_J0013"
        SQLtxt &= "," & "tb1.J0016 as tb1_J0016"
        SQLtxt &= "," & "tb1.J0021 as tb1_J0021"
        SQLtxt &= "," & "tb1.J0022 as tb1_J0022"
        SQLtxt &= "," & "tb1.J0023 as tb1_J0023"
        SQLtxt &= "," & "tb1.J0026 as tb1_J0026"
        SQLtxt &= "," & "tb1.J0032 as tb1_J0032"
        SQLtxt &= "," & "tb1.J0042 as tb1_J0042"
        SQLtxt &= "," & "tb1.J0051 as tb1_J0051"
        SQLtxt &= "," & "tb1.J0052 as tb1_J0052"
        SQLtxt &= "," & "tb1.J0053 as tb1_J0053"
        SQLtxt &= "," & "tb1.J0056 as tb1_J0056"
        SQLtxt &= "," & "tb1.J0061 as tb1_J0061"
        SQLtxt &= "," & "tb1.J0062 as tb1_J0062"
        SQLtxt &= "," & "tb1.J0063 as tb1_J0063"
        SQLtxt &= "," & "tb1.J0066 as tb1_J0066"
        SQLtxt &= "," & "tb1.J0071 as tb1_J0071"
        SQLtxt &= "," & "tb1.J0072 as tb1_J0072"
        SQLtxt &= "," & "tb1.J0073 as tb1_J0073"
        SQLtxt &= "," & "tb1.J0076 as tb1_J0076"
        SQLtxt &= "," & "tb1.J0081 as tb1_J0081"
        SQLtxt &= "," & "tb1.J0082 as tb1_J0082"
        SQLtxt &= "," & "tb1.J0083 as tb1_J0083"
        SQLtxt &= "," & "tb1.J0086 as tb1_J0086"
        SQLtxt &= "," & "tb1.J0091 as tb1_J0091"
        SQLtxt &= "," & "tb1.J0092 as tb1_J0092"
        SQLtxt &= "," & "tb1.J0093 as tb1_J0093"
        SQLtxt &= "," & "tb1.J0096 as tb1_J0096"
        SQLtxt &= "," & "tb1.J0101 as tb1_J0101"
        SQLtxt &= "," & "tb1.J0102 as tb1_J0102"
        SQLtxt &= "," & "tb1.J0103 as tb1_J0103"
        SQLtxt &= "," & "tb1.J0106 as tb1_J0106"
        SQLtxt &= "," & "tb1.J0111 as tb1_J0111"
        SQLtxt &= "," & "tb1.J0112 as tb1_J0112"
        SQLtxt &= "," & "tb1.J0113 as tb1_J0113"
        SQLtxt &= "," & "tb1.J0114 as tb1_J0114"
        SQLtxt &= "," & "tb1.J0115 as tb1_J0115"
        SQLtxt &= "," & "tb1.J0121 as tb1_J0121"
        SQLtxt &= "," & "tb1.J0122 as tb1_J0122"
        SQLtxt &= "," & "tb1.J0123 as tb1_J0123"
        SQLtxt &= "," & "tb1.J0124 as tb1_J0124"
        SQLtxt &= "," & "tb1.J0125 as tb1_J0125"
        SQLtxt &= "," & "tb1.J0132 as tb1_J0132"
        SQLtxt &= "," & "tb1.J0142 as tb1_J0142"
        SQLtxt &= "," & "tb1.J0151 as tb1_J0151"
        SQLtxt &= "," & "tb1.J0152 as tb1_J0152"
        SQLtxt &= "," & "tb1.J0153 as tb1_J0153"
        SQLtxt &= "," & "tb1.J0154 as tb1_J0154"
        SQLtxt &= "," & "tb1.J0155 as tb1_J0155"
        SQLtxt &= "," & "tb1.J0161 as tb1_J0161"
        SQLtxt &= "," & "tb1.J0162 as tb1_J0162"
        SQLtxt &= "," & "tb1.J0163 as tb1_J0163"
        SQLtxt &= "," & "tb1.J0164 as tb1_J0164"
        SQLtxt &= "," & "tb1.J0165 as tb1_J0165"
        SQLtxt &= "," & "tb1.J0171 as tb1_J0171"
        SQLtxt &= "," & "tb1.J0172 as tb1_J0172"
        SQLtxt &= "," & "tb1.J0173 as tb1_J0173"
        SQLtxt &= "," & "tb1.J0174 as tb1_J0174"
        SQLtxt &= "," & "tb1.J0175 as tb1_J0175"
        SQLtxt &= "," & "tb1.J0181 as tb1_J0181"
        SQLtxt &= "," & "tb1.J0182 as tb1_J0182"
        SQLtxt &= "," & "tb1.J0183 as tb1_J0183"
        SQLtxt &= "," & "tb1.J0184 as tb1_J0184"
        SQLtxt &= "," & "tb1.J0185 as tb1_J0185"
        SQLtxt &= "," & "tb1.J0191 as tb1_J0191"
        SQLtxt &= "," & "tb1.J0192 as tb1_J0192"
        SQLtxt &= "," & "tb1.J0193 as tb1_J0193"
        SQLtxt &= "," & "tb1.J0194 as tb1_J0194"
        SQLtxt &= "," & "tb1.J0195 as tb1_J0195"
        SQLtxt &= "," & "tb1.J0201 as tb1_J0201"
        SQLtxt &= "," & "tb1.J0202 as tb1_J0202"
        SQLtxt &= "," & "tb1.J0203 as tb1_J0203"
        SQLtxt &= "," & "tb1.J0204 as tb1_J0204"
        SQLtxt &= "," & "tb1.J0205 as tb1_J0205"

        ' HNAME comes from a correlated subquery on the same keys as the hm1 join, so it matches
        ' hm1_HNM.
        SQLtxt &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' Era labels are computed in .NET and embedded as string literals, so every row carries
        ' the same values; spaces are removed.
        SQLtxt &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"

        ' DateAdd keeps month and day but clamps invalid days, so a 29 February base maps to 28
        ' February in a non-leap year.
        addDate = DateAdd("yyyy", 1, gﾈﾝﾄﾞ)
        SQLtxt &= ",'" & cm.GetWareki(addDate).Replace(" ", "") & "' as Wareki1"
        addDate = DateAdd("yyyy", 2, gﾈﾝﾄﾞ)
        SQLtxt &= ",'" & cm.GetWareki(addDate).Replace(" ", "") & "' as Wareki2"
        addDate = DateAdd("yyyy", 3, gﾈﾝﾄﾞ)
        SQLtxt &= ",'" & cm.GetWareki(addDate).Replace(" ", "") & "' as Wareki3"
        addDate = DateAdd("yyyy", 4, gﾈﾝﾄﾞ)
        SQLtxt &= ",'" & cm.GetWareki(addDate).Replace(" ", "") & "' as Wareki4"
        addDate = DateAdd("yyyy", 5, gﾈﾝﾄﾞ)
        SQLtxt &= ",'" & cm.GetWareki(addDate).Replace(" ", "") & "' as Wareki5"

        addDate = DateAdd("yyyy", -1, gﾈﾝﾄﾞ)
        SQLtxt &= ",'" & cm.GetWareki(addDate).Replace(" ", "") & "' as Wareki01"
        addDate = DateAdd("yyyy", -2, gﾈﾝﾄﾞ)
        SQLtxt &= ",'" & cm.GetWareki(addDate).Replace(" ", "") & "' as Wareki02"
        addDate = DateAdd("yyyy", -3, gﾈﾝﾄﾞ)
        SQLtxt &= ",'" & cm.GetWareki(addDate).Replace(" ", "") & "' as Wareki03"
        addDate = DateAdd("yyyy", -4, gﾈﾝﾄﾞ)
        SQLtxt &= ",'" & cm.GetWareki(addDate).Replace(" ", "") & "' as Wareki04"
        addDate = DateAdd("yyyy", -5, gﾈﾝﾄﾞ)
        SQLtxt &= ",'" & cm.GetWareki(addDate).Replace(" ", "") & "' as Wareki05"

        SQLtxt &= ", hm1.TNM as hm1_TNM"
        SQLtxt &= ", hm1.HNM as hm1_HNM"
        SQLtxt &= ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive, otherwise hcd, padded to three digits, e.g. oldhcd 0
        ' and hcd 45 give "045".
        SQLtxt &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLtxt &= ", jm1.印刷F as jm1_印刷F"
        SQLtxt &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLtxt &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        SQLtxt &= ", gm1.GENGO as gm1_GENGO"
        SQLtxt &= ", gm1.SDATE as gm1_SDATE"
        SQLtxt &= ", gm2.GENGO as gm2_GENGO"
        SQLtxt &= ", gm2.SDATE as gm2_SDATE"
        SQLtxt &= ", gm3.GENGO as gm3_GENGO"
        SQLtxt &= ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999: gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 150
        ' sets stuki three months before gﾈﾝｹﾞﾂ, while 400 sets it two months before.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is inserted using the default Date-to-String conversion of the current culture,
        ' unlike the yyyyMMdd form used in the GENGO joins.
        SQLtxt &= ",'" & stuki & "' as stuki"

        SQLtxt &= " from JISY061 as tb1"
        SQLtxt &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLtxt &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery acts like DISTINCT over all its columns, and only rows with DIV 'J'
        ' match, so each distinct print flag and check date/time for a key yields its own joined
        ' row.
        SQLtxt &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' yyyyMMdd strings sort in date order, so the string range test picks the GENGO row whose
        ' SDATE to EDATE span contains the date; gm2 does this for gﾈﾝｹﾞﾂ and gm3 for stuki.
        SQLtxt &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' gikbn1 picks the mode: 0 keeps only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every
        ' insurer whose SEL is 1, and any other value matches neither branch. HCD must also lie
        ' between 300 and 887, so with gikbn1 0 and a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 150 no rows return.
        SQLtxt &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0" & ") or ( " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1" & "))" & " and  " & "tb1.HCD between 300 and 887" & " and  " & "tb1.DIV = 01"

        SQLtxt &= " order by tb1.hcd"

        SQLtxt &= ";"
        Return SQLtxt

    End Function

    '//-- ﾒｯｾｰｼﾞｰﾎﾞｯｸｽ表示
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and backslashes so each message stays inside the
        ' alert string literal; the VB "\n" is a literal backslash-n, which JavaScript reads as a
        ' line break between the two parts.
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"
        Response.Write(msg)
    End Sub

End Class
