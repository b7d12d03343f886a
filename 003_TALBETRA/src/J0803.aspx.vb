' Renders a PDF report for one fiscal year and prefecture, covering either a single insurer or
' every insurer flagged as selected. Page_Load copies the session parameter block into page
' fields. It calls Sql_Select_Set, which builds one SQL string from those fields, runs it over
' ODBC, binds the result to an RDLC local report and writes the rendered PDF straight into the
' response. JMsgBox is the only error path, writing a browser alert for failures. The fields must
' be set before Sql_Select_Set runs, because the query reads them directly.
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc
Partial Public Class J08032印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are refilled from the session parameter block on every request, since ASP.NET
    ''' creates a new page instance each time. Sql_Select_Set reads them directly, so they must be
    ''' assigned before it is called.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer         '--- 道道府県  
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer           '--- 保険者     
    Dim gﾈﾝｹﾞﾂ As Date          '--- 計画年月  
    Dim gﾈﾝﾄﾞ As Date           '--- 年度        
    Dim gdiv As Integer                '--- ﾃﾞｰﾀ区分     
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Used by Sql_Select_Set to produce the Wareki text columns.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without the session block there are no query parameters. Response.Redirect ends the
        ' response here, so the rest of the load does not run for a timed-out user.
        If Session("Param") Is Nothing Then                                             '20080131
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")                       '20080131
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
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' The physical application root; the RDLC file is expected to sit directly in it.
        Dim strpath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim objDb As New OdbcDbIf
        Dim ds1 As DataSet = New DataSet("DataSet1")
        Dim ds1DataSource As ReportDataSource = New ReportDataSource
        Dim sqlDb As String = Sql_Select_Set()

        Try
            objDb.Connect("kokuho", "kokuho", "kokuho", -1)
            ds1 = objDb.ExecuteSql3(sqlDb, -1)

            ' Reset clears any earlier report definition and data sources before the path is set
            ' and DataSet1 is added.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = strpath & "J08032印.rdlc"

            ' This name must match the dataset name declared inside the RDLC, or the report finds
            ' no data.
            ds1DataSource.Name = "DataSet1"
            ds1DataSource.Value = ds1.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(ds1DataSource)
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Renders the whole report to PDF in memory. It then replaces the page output with
            ' those bytes as an application/pdf response.
            Dim pdfContent As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(pdfContent)
            ' Response.End raises ThreadAbortException to stop the page. The empty catch below
            ' absorbs it so a normal finish is not shown as an error. The Finally block still
            ' disconnects.
            Response.End()

            ds1.Dispose()
            ds1DataSource = Nothing
        Catch exp As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, whether connecting, querying or rendering, is shown as a browser
            ' alert.
            JMsgBox("Page_Load", ex.Message)
        Finally
            objDb.Disconnect()
        End Try
    End Sub

    '---------------------------------------------------------------------------
    '   選択データ取得用SQL文作成 
    '---------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String

        ' The column aliases become the DataTable column names handed to the report. Renaming an
        ' alias changes the field name the RDLC sees.
        Dim sql_add As String = ""
        Dim sel_stuki As DateTime
        sql_add = "select "
        sql_add = sql_add & " tb1.NENDO as tb1_NENDO"
        sql_add = sql_add & ",tb1.TCD as tb1_TCD"
        sql_add = sql_add & ",tb1.HCD as tb1_HCD"
        sql_add = sql_add & ",tb1.J0011 as tb1_J0011"
        sql_add = sql_add & ",tb1.J0012 as tb1_J0012"
        sql_add = sql_add & ",tb1.J0013 as tb1_J0013"
        sql_add = sql_add & ",tb1.J0015 as tb1_J0015"
        sql_add = sql_add & ",tb1.J0016 as tb1_J0016"
        sql_add = sql_add & ",tb1.J0017 as tb1_J0017"
        sql_add = sql_add & ",tb1.J0018 as tb1_J0018"
        sql_add = sql_add & ",tb1.J0019 as tb1_J0019"
        sql_add = sql_add & ",tb1.J0021 as tb1_J0021"
        sql_add = sql_add & ",tb1.J0022 as tb1_J0022"
        sql_add = sql_add & ",tb1.J0023 as tb1_J0023"
        sql_add = sql_add & ",tb1.J0029 as tb1_J0029"
        sql_add = sql_add & ",tb1.J0025 as tb1_J0025"
        sql_add = sql_add & ",tb1.J0026 as tb1_J0026"
        sql_add = sql_add & ",tb1.J0027 as tb1_J0027"
        sql_add = sql_add & ",tb1.J0028 as tb1_J0028"
        sql_add = sql_add & ",tb1.J0031 as tb1_J0031"
        sql_add = sql_add & ",tb1.J0032 as tb1_J0032"
        sql_add = sql_add & ",tb1.J0033 as tb1_J0033"
        sql_add = sql_add & ",tb1.J0039 as tb1_J0039"
        sql_add = sql_add & ",tb1.J0035 as tb1_J0035"
        sql_add = sql_add & ",tb1.J0036 as tb1_J0036"
        sql_add = sql_add & ",tb1.J0037 as tb1_J0037"
        sql_add = sql_add & ",tb1.J0038 as tb1_J0038"
        sql_add = sql_add & ",tb1.J0041 as tb1_J0041"
        sql_add = sql_add & ",tb1.J0042 as tb1_J0042"
        sql_add = sql_add & ",tb1.J0043 as tb1_J0043"
        sql_add = sql_add & ",tb1.J0049 as tb1_J0049"
        sql_add = sql_add & ",tb1.J0045 as tb1_J0045"
        sql_add = sql_add & ",tb1.J0046 as tb1_J0046"
        sql_add = sql_add & ",tb1.J0047 as tb1_J0047"
        sql_add = sql_add & ",tb1.J0048 as tb1_J0048"
        sql_add = sql_add & ",tb1.J0051 as tb1_J0051"
        sql_add = sql_add & ",tb1.J0052 as tb1_J0052"
        sql_add = sql_add & ",tb1.J0053 as tb1_J0053"
        sql_add = sql_add & ",tb1.J0059 as tb1_J0059"
        sql_add = sql_add & ",tb1.J0055 as tb1_J0055"
        sql_add = sql_add & ",tb1.J0056 as tb1_J0056"
        sql_add = sql_add & ",tb1.J0057 as tb1_J0057"
        sql_add = sql_add & ",tb1.J0058 as tb1_J0058"
        sql_add = sql_add & ",tb1.J0061 as tb1_J0061"
        sql_add = sql_add & ",tb1.J0062 as tb1_J0062"
        sql_add = sql_add & ",tb1.J0071 as tb1_J0071"
        sql_add = sql_add & ",tb1.J0072 as tb1_J0072"
        sql_add = sql_add & ",tb1.J0073 as tb1_J0073"
        sql_add = sql_add & ",tb1.J0075 as tb1_J0075"
        sql_add = sql_add & ",tb1.J0076 as tb1_J0076"
        sql_add = sql_add & ",tb1.J0078 as tb1_J0078"
        sql_add = sql_add & ",tb1.J0079 as tb1_J0079"
        sql_add = sql_add & ",tb1.J0081 as tb1_J0081"
        sql_add = sql_add & ",tb1.J0082 as tb1_J0082"
        sql_add = sql_add & ",tb1.J0083 as tb1_J0083"
        sql_add = sql_add & ",tb1.J0085 as tb1_J0085"
        sql_add = sql_add & ",tb1.J0086 as tb1_J0086"
        sql_add = sql_add & ",tb1.J0088 as tb1_J0088"
        sql_add = sql_add & ",tb1.J0089 as tb1_J0089"
        sql_add = sql_add & ",tb1.J0091 as tb1_J0091"
        sql_add = sql_add & ",tb1.J0092 as tb1_J0092"
        sql_add = sql_add & ",tb1.J0093 as tb1_J0093"
        sql_add = sql_add & ",tb1.J0095 as tb1_J0095"
        sql_add = sql_add & ",tb1.J0096 as tb1_J0096"
        sql_add = sql_add & ",tb1.J0098 as tb1_J0098"
        sql_add = sql_add & ",tb1.J0099 as tb1_J0099"
        sql_add = sql_add & ",tb1.J0101 as tb1_J0101"
        sql_add = sql_add & ",tb1.J0102 as tb1_J0102"
        sql_add = sql_add & ",tb1.J0103 as tb1_J0103"
        sql_add = sql_add & ",tb1.J0105 as tb1_J0105"
        sql_add = sql_add & ",tb1.J0106 as tb1_J0106"
        sql_add = sql_add & ",tb1.J0108 as tb1_J0108"
        sql_add = sql_add & ",tb1.J0109 as tb1_J0109"
        sql_add = sql_add & ",tb1.J0111 as tb1_J0111"
        sql_add = sql_add & ",tb1.J0112 as tb1_J0112"
        sql_add = sql_add & ",tb1.J0113 as tb1_J0113"
        sql_add = sql_add & ",tb1.J0115 as tb1_J0115"
        sql_add = sql_add & ",tb1.J0116 as tb1_J0116"
        sql_add = sql_add & ",tb1.J0118 as tb1_J0118"
        sql_add = sql_add & ",tb1.J0119 as tb1_J0119"
        sql_add = sql_add & ",tb1.J0121 as tb1_J0121"
        sql_add = sql_add & ",tb1.J0122 as tb1_J0122"
        sql_add = sql_add & ",tb1.J0131 as tb1_J0131"
        sql_add = sql_add & ",tb1.J0132 as tb1_J0132"
        sql_add = sql_add & ",tb1.J0133 as tb1_J0133"
        sql_add = sql_add & ",tb1.J0139 as tb1_J0139"
        sql_add = sql_add & ",tb1.J0135 as tb1_J0135"
        sql_add = sql_add & ",tb1.J0136 as tb1_J0136"
        sql_add = sql_add & ",tb1.J0137 as tb1_J0137"
        sql_add = sql_add & ",tb1.J0138 as tb1_J0138"
        sql_add = sql_add & ",tb1.J0141 as tb1_J0141"
        sql_add = sql_add & ",tb1.J0142 as tb1_J0142"
        sql_add = sql_add & ",tb1.J0143 as tb1_J0143"
        sql_add = sql_add & ",tb1.J0149 as tb1_J0149"
        sql_add = sql_add & ",tb1.J0145 as tb1_J0145"
        sql_add = sql_add & ",tb1.J0146 as tb1_J0146"
        sql_add = sql_add & ",tb1.J0147 as tb1_J0147"
        sql_add = sql_add & ",tb1.J0148 as tb1_J0148"
        sql_add = sql_add & ",tb1.J0151 as tb1_J0151"
        sql_add = sql_add & ",tb1.J0152 as tb1_J0152"

        sql_add = sql_add & ",tb1.J0161 as tb1_J0161"
        sql_add = sql_add & ",tb1.J0162 as tb1_J0162"
        sql_add = sql_add & ",tb1.J0163 as tb1_J0163"
        sql_add = sql_add & ",tb1.J0165 as tb1_J0165"
        sql_add = sql_add & ",tb1.J0166 as tb1_J0166"
        sql_add = sql_add & ",tb1.J0167 as tb1_J0167"
        sql_add = sql_add & ",tb1.J0168 as tb1_J0168"
        sql_add = sql_add & ",tb1.J0169 as tb1_J0169"
        sql_add = sql_add & ",tb1.J0171 as tb1_J0171"
        sql_add = sql_add & ",tb1.J0172 as tb1_J0172"
        sql_add = sql_add & ",tb1.J0173 as tb1_J0173"
        sql_add = sql_add & ",tb1.J0175 as tb1_J0175"
        sql_add = sql_add & ",tb1.J0176 as tb1_J0176"
        sql_add = sql_add & ",tb1.J0177 as tb1_J0177"
        sql_add = sql_add & ",tb1.J0178 as tb1_J0178"
        sql_add = sql_add & ",tb1.J0179 as tb1_J0179"

        sql_add = sql_add & ",tb1.J0181 as tb1_J0181"
        sql_add = sql_add & ",tb1.J0182 as tb1_J0182"

        sql_add = sql_add & ",tb1.J0191 as tb1_J0191"
        sql_add = sql_add & ",tb1.J0192 as tb1_J0192"
        sql_add = sql_add & ",tb1.J0193 as tb1_J0193"
        sql_add = sql_add & ",tb1.J0001 as tb1_J0001"

        ' Correlated lookup of the insurer name for each row. If the master has no matching
        ' TCD/HCD, HNAME is null.
        sql_add = sql_add & ",(select HNM from 保険者マスタ where " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as HNAME"

        ' The year text is computed in .NET and embedded as a constant string column, so every row
        ' carries the same value. Spaces returned by GetWareki are removed first.
        sql_add = sql_add & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"

        ' Wareki1 to Wareki5 hold gﾈﾝﾄﾞ plus 1 to 5 years. Wareki01 to Wareki05 hold minus 1 to 5
        ' years; for example, Wareki03 is built from gﾈﾝﾄﾞ three years back.
        sql_add = sql_add & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql_add = sql_add & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql_add = sql_add & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql_add = sql_add & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql_add = sql_add & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sql_add = sql_add & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql_add = sql_add & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql_add = sql_add & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql_add = sql_add & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql_add = sql_add & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        sql_add = sql_add & ", hm1.TNM as hm1_TNM"
        sql_add = sql_add & ", hm1.HNM as hm1_HNM"
        sql_add = sql_add & ", tm1.TNM as tm1_TNM"
        ' Prefers the old code when one is set. For example, an oldhcd of 5 yields '005', while
        ' oldhcd 0 with hcd 412 yields '412'. FM000 pads to three digits without a leading space.
        sql_add = sql_add & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' These three values come from the grouped 状況F rows joined below with DIV='J'. They are
        ' null when no such row exists.
        sql_add = sql_add & ", jm1.印刷F as jm1_印刷F"
        sql_add = sql_add & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql_add = sql_add & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        sql_add = sql_add & ", gm1.GENGO as gm1_GENGO"
        sql_add = sql_add & ", gm1.SDATE as gm1_SDATE"
        sql_add = sql_add & ", gm2.GENGO as gm2_GENGO"
        sql_add = sql_add & ", gm2.SDATE as gm2_SDATE"
        sql_add = sql_add & ", gm3.GENGO as gm3_GENGO"
        sql_add = sql_add & ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test is (1..299) or 0 or 999. Those codes step back
        ' three months from gﾈﾝｹﾞﾂ, and all others step back two. For example, a June gﾈﾝｹﾞﾂ gives
        ' March for code 100 and April for code 350. IIf evaluates both DateAdd calls either way.
        sel_stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or
                        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The stuki column uses the default date-to-string conversion, while the gm3 join below
        ' uses yyyyMMdd.
        sql_add = sql_add & ",'" & sel_stuki & "' as stuki"

        sql_add = sql_add & " from JISY08B as tb1"
        sql_add = sql_add & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & " hm1.HCD = tb1.HCD"
        sql_add = sql_add & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses duplicate 状況F rows. Distinct rows that still
        ' differ, for example in check time, each match and repeat the tb1 row.
        sql_add = sql_add & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each GENGO alias picks the row whose SDATE..EDATE range contains a date: gm1 for gﾈﾝﾄﾞ,
        ' gm2 for gﾈﾝｹﾞﾂ, and gm3 for sel_stuki. The yyyyMMdd text sorts in date order, so string
        ' comparison works when the stored columns use the same form.
        sql_add = sql_add & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql_add = sql_add & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql_add = sql_add & " left join GENGO as gm3 on gm3.SDATE <= '" & sel_stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sel_stuki.ToString("yyyyMMdd") & "'"

        ' When gikbn1 is 0, only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. When it is 1, every
        ' insurer whose master SEL is 1 matches. Any other value matches neither branch and
        ' returns no rows. The final range then keeps only HCD 300 to 887, so a single-insurer run
        ' for code 100 returns nothing.
        sql_add = sql_add & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
    "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
    "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  " & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1  and  " & " " & gikbn1.ToString & "= 1))" &
    "  and  tb1.HCD between 300 and 887"           '20190801
        ' Sorts the report rows by insurer code.
        sql_add = sql_add & " order by tb1.hcd"   '2008117
        sql_add = sql_add & ";"

        Sql_Select_Set = sql_add
    End Function

    ''' <summary>
    ''' Escaping each part keeps quotes or line breaks in an exception message from ending the
    ''' script literal early. The \n is emitted literally, so the browser shows the two parts on
    ''' separate lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"
        Response.Write(msg)
    End Sub

End Class
