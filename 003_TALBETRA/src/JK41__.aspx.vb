''' <summary>
''' Streams a PDF report to the browser for a logged-in session. On load, the page copies the
''' session parameter structure into fields and builds one SELECT statement from those fields. It
''' runs that statement over ODBC, binds the first result table to a local RDLC report and writes
''' the rendered PDF as the response. Page_Load must fill the fields before it calls Sql_Select_Set,
''' because the SQL text embeds them. Failures other than the thread abort raised by Response.End
''' are shown through a script alert written by JMsgBox.
''' </summary>
Public Class JK41公印
    Inherits System.Web.UI.Page

    Private guserid As String                   ' ユーザーID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                     ' 道府県 _Session("gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ")
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                    ' 保険者 _Session("gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ")
    Private gﾈﾝｹﾞﾂ As Date                          ' 年月 _Session("yyyymm")
    Private gﾈﾝﾄﾞ As Date                            ' 年度 _Session("gcmb2")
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

    '共通クラス
    Private cm As ClsCommon = New ClsCommon

    'パラメータ受渡し用
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        '未ログインの場合、ログインページヘ遷移
        If Session("Param") Is Nothing Then
            ' Redirect with only a URL also ends the response, so the rest of Page_Load does not
            ' run when no session parameters exist.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '保険者・支所 パラメータ計算値

        guserid = pm.guserid                                        ' ユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                    ' 道府県 _Session("gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ")
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                          ' 保険者 _Session("gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ")
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                             ' 年月 _Session("yyyymm")
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                               ' 年度 _Session("gcmb2")
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' The key joins the four-digit fiscal year, the six-digit year-month, the prefecture
        ' padded to 2 digits, the insurer padded to 3 and gdiv padded to 2. For example,
        ' prefecture 5 gives "05" and insurer 7 gives "007".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & _
                       gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                       gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                       gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                       gdiv.ToString("d2")

        '****************************
        '*    Reportへのデータセット  sql select 
        '****************************
        Dim path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim odbn As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource
        ' This runs before the Try, so an exception while building the SQL leaves Page_Load
        ' directly instead of reaching JMsgBox, and no connection has been opened yet.
        Dim sql8 As String = Sql_Select_Set()    'SQL設定

        Try
            odbn.Connect("kokuho", "kokuho", "kokuho", -1)
            ds = odbn.ExecuteSql3(sql8, -1)

            ' Reset clears any earlier report definition and data sources before the path and the
            ' single source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = path & "JK41公印.rdlc"

            ' For a local report, this name must match the dataset name declared inside the RDLC
            ' file, or the report finds no data.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'PDFファイル出力
            Dim mypdf As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Response.End stops the request by raising ThreadAbortException, and the first Catch
            ' swallows it so a normal finish is not reported as an error. On this path the two
            ' cleanup lines below are not reached, but the Finally block still disconnects.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(mypdf)
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Writes an alert script into the response that carries the method name and the
            ' exception text.
            JMsgBox("Page_Load", ex.Message)
        Finally
            'データベースからの切断
            odbn.Disconnect()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the fields set in Page_Load, so it is only meaningful after they are assigned. Date
    ''' and code values are concatenated straight into the statement text.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        'SQL設定
        Dim c_Sql As String = ""

        c_Sql = "select "
        c_Sql += " tb1.J0002 as tb1_J0002"
        c_Sql += ",tb1.J0003 as tb1_J0003"
        c_Sql += ",tb1.J0004 as tb1_J0004"
        c_Sql += ",tb1.J0021 as tb1_J0021"
        c_Sql += ",tb1.J0022 as tb1_J0022"
        c_Sql += ",tb1.J0023 as tb1_J0023"
        c_Sql += ",tb1.J0024 as tb1_J0024"
        c_Sql += ",tb1.J0031 as tb1_J0031"
        c_Sql += ",tb1.J0032 as tb1_J0032"
        c_Sql += ",tb1.J0033 as tb1_J0033"
        c_Sql += ",tb1.J0034 as tb1_J0034"
        c_Sql += ",tb1.J0151 as tb1_J0151"
        c_Sql += ",tb1.J0152 as tb1_J0152"
        c_Sql += ",tb1.J0153 as tb1_J0153"
        c_Sql += ",tb1.J0154 as tb1_J0154"
        c_Sql += ",tb1.NENDO as tb1_NENDO"
        c_Sql += ",tb1.TCD as tb1_TCD"
        c_Sql += ",tb1.HCD as tb1_HCD"
        c_Sql += ",tb1.J0011 as tb1_J0011"
        c_Sql += ",tb1.J0012 as tb1_J0012"
        c_Sql += ",tb1.J0013 as tb1_J0013"
        c_Sql += ",tb1.J0014 as tb1_J0014"
        c_Sql += ",tb1.J0101 as tb1_J0101"
        c_Sql += ",tb1.J0102 as tb1_J0102"
        c_Sql += ",tb1.J0103 as tb1_J0103"
        c_Sql += ",tb1.J0104 as tb1_J0104"
        c_Sql += ",tb1.J0111 as tb1_J0111"
        c_Sql += ",tb1.J0112 as tb1_J0112"
        c_Sql += ",tb1.J0113 as tb1_J0113"
        c_Sql += ",tb1.J0114 as tb1_J0114"

        c_Sql += ",gm10.GENGO as gm10_GENGO"
        ' Gives an era-style date for J0004: its calendar year minus the start year of the
        ' matching era, plus one, then the month and day without padding. A J0004 in the year
        ' after the era's start year gives "2年".
        c_Sql += ",to_char(to_number(to_char(tb1.J0004,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0004,'FMMM月FMDD日') as gm10_WAREKI"

        ' Era labels for the fiscal year and for one to five years either side are computed here,
        ' stripped of spaces and returned as constant columns on every row.
        c_Sql += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        c_Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        c_Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        c_Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        c_Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        c_Sql += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        c_Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        c_Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        c_Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        c_Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        c_Sql += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        c_Sql += ", hm1.TNM as hm1_TNM"
        c_Sql += ", hm1.HNM as hm1_HNM"
        ''''2018追加開始
        c_Sql += ", tm1.TNM as tm1_TNM"

        ' Shows oldhcd when it is positive, otherwise hcd, as three zero-padded digits; oldhcd 0
        ' with hcd 7 gives "007".
        c_Sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ''''End
        c_Sql += ", gm1.GENGO as gm1_GENGO"
        c_Sql += ", gm1.SDATE as gm1_SDATE"
        c_Sql += ", gm2.GENGO as gm2_GENGO"
        c_Sql += ", gm2.SDATE as gm2_SDATE"
        c_Sql += ", gm3.GENGO as gm3_GENGO"
        c_Sql += ", gm3.SDATE as gm3_SDATE"

        Dim dNenGetu As Date
        ' And binds tighter than Or, so insurers 1 to 299, 0 and 999 go back three months and all
        ' others go back two; insurer 150 goes back three and 300 goes back two. IIf evaluates
        ' both branches and returns Object, which is converted to Date.
        dNenGetu = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 _
                                    , DateAdd("m", -3, gﾈﾝｹﾞﾂ) _
                                    , DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The date is turned into text with the default conversion, so its format follows the
        ' current culture.
        c_Sql += ",'" & dNenGetu & "' as stuki"

        c_Sql += " from JISK04公 as tb1"
        c_Sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ''''2018追加開始
        c_Sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Each GENGO join picks the era whose SDATE to EDATE range holds a date, compared as
        ' yyyyMMdd strings: gm1 for the fiscal year, gm2 for the year-month and gm3 for the
        ' shifted month. When no era matches, the joined columns are null.
        c_Sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") _
                                   & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        c_Sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") _
                                   & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        c_Sql += " left join GENGO as gm3 on gm3.SDATE <= '" & dNenGetu.ToString("yyyyMMdd") _
                                   & "' AND gm3.EDATE >= '" & dNenGetu.ToString("yyyyMMdd") & "'"

        ' Matches an era for each row's own J0004, which feeds gm10_WAREKI above.
        c_Sql += " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0004, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0004, 'YYYYMMDD')"

        ' NENDO is compared with the default text form of the fiscal-year date, and HCD is fixed
        ' at 999, so only the prefecture's 999 rows are read.
        c_Sql += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
               & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
               & " and  tb1.HCD = " & "999"

        c_Sql += " ORDER BY tb1.hcd "

        c_Sql += ";"

        Return c_Sql

    End Function

    ''' <summary>
    ''' JavaScriptStringEncode escapes quotes and backslashes, so both messages stay inside the
    ''' alert literal; the literal \n puts them on separate lines of the alert.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        Dim strMBox As String
        strMBox = "<script language=javascript>" &
            "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');" &
            "</script>"
        Response.Write(strMBox)
    End Sub

End Class
