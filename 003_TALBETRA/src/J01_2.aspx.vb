' Produces a PDF report for one prefecture and fiscal year and writes it straight into the HTTP
' response instead of rendering a page. Page_Load copies the logged-in context from the Param
' session object into page fields. Sql_Select_Set turns those fields into one SELECT over JISY01
' with master, status and era joins, and the result table feeds the local report J01印2.rdlc. The
' fields must be filled before Sql_Select_Set runs, because it reads them directly. Any error
' other than the abort raised by Response.End is shown through JMsgBox as a browser alert, and the
' database connection is closed in every case.
Imports Microsoft.Reporting.WebForms
Imports System.Data.OleDb
Imports System.Web
Imports System.IO

Partial Public Class J01印2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Per-request copies of the session parameters; the page object is created anew for each
    ''' request, so every Page_Load refills them.
    ''' </summary>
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
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' A missing Param entry means the session has expired. Response.Redirect with its default
        ' arguments ends the response by raising ThreadAbortException, so the field copies below
        ' are not reached in that case.
        If Session.Item("Param") Is Nothing Then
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

        ' Concatenates fixed-width parts: a four-digit year, a six-digit year-month, a two-digit
        ' prefecture, a three-digit insurer and a two-digit division. For prefecture 5, insurer 12
        ' and division 1 the tail reads "05" "012" "01", giving a 17-character key. A number wider
        ' than its format width, such as 123 under "d2", lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                  gdiv.ToString("d2")
        '-------------------------------------------------------------------------

        Dim path As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim odbc As New OdbcDbIf
        Dim ds1 As New DataSet("DataSet1")
        Dim rds As New ReportDataSource


        Dim Sql As String
        ' Built only after the fields above are set, because the statement embeds their values as
        ' literals.
        Sql = Sql_Select_Set()

        Try
            ' The Finally block disconnects on every exit path, including the ThreadAbortException
            ' that Response.End raises after the PDF is written.
            Call odbc.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ds1 = odbc.ExecuteSql3(Sql, -1)

            ' Reset clears any earlier report definition and data sources, so the single data
            ' source added below is the only one. The .rdlc file is read from the application root
            ' returned by MapPath.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = path & "J01印2.rdlc"

            ' The name must match the dataset name declared inside the report definition, or the
            ' report cannot bind its fields; only the first table of the query result is used.
            rds.Name = "DataSet1"
            rds.Value = ds1.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)


            'PDF出力する場合 
            'レポートの作成 
            Dim byteViewer As Byte()
            ' Renders the whole report to PDF bytes in memory with default device settings; the
            ' Nothing arguments discard the returned MIME type, encoding, extension, stream list
            ' and warnings.
            byteViewer = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            '作成したレポートを返す 
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(byteViewer)
            ' Response.End stops the request by raising ThreadAbortException, which the first
            ' Catch below ignores so that it is not reported as an error.
            Response.End()


            ds1.Dispose()
            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException
            ''ここでは何もしない
        Catch ex As Exception
            ' Other failures, such as a failed connection or query, are reported as an alert
            ' script written into the response.
            JMsgBox("Page_Load", ex.Message)
        Finally
            Call odbc.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the full statement text: one row per JISY01 record of the selected year and
    ''' prefecture, carrying insurer and prefecture names, status timestamps, era names and
    ''' precomputed era-year labels. Every session value is concatenated in as a literal rather than
    ''' passed as a parameter.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""

        Sql_Select_Set = "select "
        Sql_Select_Set += " tb1.J0061 as tb1_J0061"
        Sql_Select_Set += ",tb1.J0064 as tb1_J0064"
        Sql_Select_Set += ",tb1.J0065 as tb1_J0065"
        Sql_Select_Set += ",tb1.J0066 as tb1_J0066"
        Sql_Select_Set += ",tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set += ",tb1.J0032_A as tb1_J0032_A"
        Sql_Select_Set += ",tb1.J0036_A as tb1_J0036_A"
        Sql_Select_Set += ",tb1.J0042_A as tb1_J0042_A"
        Sql_Select_Set += ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set += ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set += ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set += ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set += ",tb1.J0054 as tb1_J0054"
        Sql_Select_Set += ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set += ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set += ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set += ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set += ",tb1.J0024 as tb1_J0024"

        Sql_Select_Set += ",tb1.J0035_A as tb1_J0035_A"
        Sql_Select_Set += ",tb1.J0041_A as tb1_J0041_A"
        Sql_Select_Set += ",tb1.J0023_A as tb1_J0023_A"
        Sql_Select_Set += ",tb1.J0034 as tb1_J0034"
        Sql_Select_Set += ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set += ",tb1.J0134 as tb1_J0134"
        Sql_Select_Set += ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set += ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set += ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set += ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set += ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set += ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set += ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set += ",tb1.J0063 as tb1_J0063"
        Sql_Select_Set += ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set += ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set += ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set += ",tb1.J0074 as tb1_J0074"
        Sql_Select_Set += ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set += ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set += ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set += ",tb1.J0084 as tb1_J0084"
        Sql_Select_Set += ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set += ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set += ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set += ",tb1.J0094 as tb1_J0094"

        Sql_Select_Set += ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set += ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set += ",tb1.J0123 as tb1_J0123"
        Sql_Select_Set += ",tb1.J0124 as tb1_J0124"

        Sql_Select_Set += ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set += ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set += ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set += ",tb1.J0144 as tb1_J0144"
        Sql_Select_Set += ",tb1.J0160 as tb1_J0160"
        Sql_Select_Set += ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set += ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set += ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set += ",tb1.J0174 as tb1_J0174"

        ' Correlated lookups keyed on the same TCD and HCD as the hm1 join below; they repeat the
        ' insurer name and add the master's DIV value.
        Sql_Select_Set += ",(select HNM from 保険者マスタ where " & _
                          " TCD=tb1.TCD " & _
                          " and " & _
                          " HCD=tb1.HCD" & _
                          ") as HNAME"
        Sql_Select_Set += ",(select DIV from 保険者マスタ where " & _
                  " TCD=tb1.TCD " & _
                  " and " & _
                  " HCD=tb1.HCD" & _
                  ") as DIV"

        '和暦取得
        Sql_Select_Set += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' These and the Wareki column above are computed in VB, not in the database. Each shifts
        ' the fiscal-year date by whole years, from minus five to plus five, and strips spaces
        ' from the era string, so every row carries the same eleven labels.
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"


        Sql_Select_Set += ", hm1.TNM as hm1_TNM"
        Sql_Select_Set += ", hm1.HNM as hm1_HNM"
        Sql_Select_Set += ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when one is set, zero-padded to three digits (oldhcd 7 gives
        ' "007"); otherwise the current code is padded the same way.
        Sql_Select_Set += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ''印刷F,更新日付(作成日時),更新時間(作成時刻)
        Sql_Select_Set += ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql_Select_Set += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        '年度末(3月分)の元号
        Sql_Select_Set += ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set += ", gm1.SDATE as gm1_SDATE"

        '年度末-4(1月分)の元号
        Sql_Select_Set += ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set += ", gm2.SDATE as gm2_SDATE"

        '発行月の元号
        Sql_Select_Set += ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set += ", gm3.SDATE as gm3_SDATE"
        ' The issue month depends on the session insurer number: 0, 999 or 1 to 299 give three
        ' months before gﾈﾝｹﾞﾂ, and any other value gives two months before. And binds tighter
        ' than Or, so the range test is one group. Insurer 150 goes three months back; insurer 500
        ' goes two.
        Dim hakoup月 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is written in the current culture's default Date format, unlike the era joins
        ' below, which use yyyyMMdd.
        Sql_Select_Set += ",'" & hakoup月 & "' as stuki"

        ' Only left joins follow, so a JISY01 row is kept even when master, status or era rows are
        ' missing, and their columns come back null. The status subquery reduces to distinct
        ' combinations and joins only DIV 'J' rows, so several distinct stamps for one insurer
        ' yield several output rows. Each era join picks the GENGO row whose SDATE–EDATE range
        ' contains the given yyyyMMdd date.
        Sql_Select_Set += " from JISY01 as tb1"
        Sql_Select_Set += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '状況管理データからタイムスタンプ取得
        Sql_Select_Set += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        '年度分
        Sql_Select_Set += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '基準月分
        Sql_Select_Set += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        '発行月分
        Sql_Select_Set += " left join GENGO as gm3 on gm3.SDATE <= '" & hakoup月.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & hakoup月.ToString("yyyyMMdd") & "'"

        ' Rows are limited to the fiscal year, inserted in the default Date string form, and to
        ' the prefecture. gikbn1 acts as a switch: 0 selects only the session insurer, 1 selects
        ' every insurer flagged SEL = 1 in the master, and any other value matches nothing. In
        ' both cases HCD must lie between 300 and 887.
        Sql_Select_Set += "  where tb1.NENDO = " & _
        " '" & gﾈﾝﾄﾞ & "' " & _
        " and " & _
        " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
        "  and " & _
        " (" & _
               "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
               "  and   " & gikbn1.ToString & " = 0)" & _
        " or ( " & _
                    "(select SEL from 保険者マスタ where " & _
                    " TCD = tb1.TCD " & _
                    " and " & _
                    " HCD = tb1.HCD) " & _
               " = 1" & _
               "  and   " & gikbn1.ToString & "= 1))" & _
        " " & _
        " and  tb1.HCD between 300 and 887"
        ' The report receives rows in insurer-code order.
        Sql_Select_Set += " order by tb1.hcd"
        Sql_Select_Set += ";"

    End Function

    ''' <summary>
    ''' Writes an inline alert script into the response. JavaScriptStringEncode escapes quotes and
    ''' control characters in both parts, and the literal \n in the script places the two parts on
    ''' separate alert lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim sMsg As String

        sMsg = "<script language=javascript>"
        sMsg = sMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sMsg = sMsg & "</script>"
        Response.Write(sMsg)
    End Sub

End Class
