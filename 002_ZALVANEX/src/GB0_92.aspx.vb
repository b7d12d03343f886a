' Serves a report as a PDF download. On load it restores the session parameters into page fields.
' Sql_Select_Set reads those fields to build one SELECT, which joins the two GETUB tables with
' several master tables, so it has to run after they are copied. The query runs over ODBC, and its
' first result table is bound to a local RDLC report. The report is rendered to PDF and written as
' the whole response. Failures other than the thread abort from ending the response are shown
' through JMsgBox, and the Finally block closes any opened connection.
Imports Microsoft.Reporting.WebForms

Public Partial Class GB0印92
    Inherits System.Web.UI.Page

    ''保険者用パラメータ
    Dim guserid As String
    ''' <summary>
    ''' Copied from the session parameter structure in Page_Load and read by Sql_Select_Set when it
    ''' builds the query, so they must be set before it runs.
    ''' </summary>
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

    '.......共通クラス定義...............
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced with the copy held in session at the start of Page_Load.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'セッションチェック
        If Session("Param") Is Nothing Then
            ' Redirect with the default endResponse ends the request by raising
            ' ThreadAbortException, so nothing below runs when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '保険者用パラメータの保持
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

        ' Key made of year, year-month, prefecture (two digits), insurer (three digits) and div
        ' (two digits). For example, fiscal date 2023-04-01, month 2023-06-01, 5, 12 and 1 give
        ' "20232023060501201". Values wider than their format just add digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + _
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + _
                  gdiv.ToString("d2")


        'ローカル変数の定義
        Dim gStrFolderPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        ' Local to this request, so each load opens and closes its own connection.
        Dim gDbClass As OdbcDbIf = New OdbcDbIf
        Dim gDs As DataSet = New DataSet("DataSet1")
        Dim ReportDs As New ReportDataSource
        Dim SqlTxt As String
        ' Lets Finally call Disconnect only when Connect has succeeded.
        Dim connected As Boolean = False


        '印刷対象データの取得()
        SqlTxt = Sql_Select_Set()

        'データベース接続処理。
        Try
            ' If Connect throws, connected stays False and the exception goes to the generic Catch
            ' below.
            gDbClass.Connect("kokuho", "kokuho", "kokuho", -1)
            connected = True
            ' Replaces the empty DataSet above with the query result, and the report binds only to
            ' its first table.
            gDs = gDbClass.ExecuteSql3(SqlTxt, -1)


            'レポートビューワー
            Me.ReportViewer1.Reset()
            ' The report definition is loaded from the application root, with the same name as
            ' this page class.
            Me.ReportViewer1.LocalReport.ReportPath = gStrFolderPath & "GB0印92.rdlc"
            'データセットの連携
            ReportDs.Name = "DataSet1"
            ' The data source name must match the dataset name inside the RDLC. A result with no
            ' tables raises an exception that the generic Catch reports.
            ReportDs.Value = gDs.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(ReportDs)

            ' PDFファイル作成
            Dim bytes As Byte() = Me.ReportViewer1.LocalReport.Render( _
               "PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            '印刷処理
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException, which the empty Catch swallows so the user
            ' gets no alert. The cleanup lines after it are skipped on this path, but Finally
            ' still disconnects.
            Response.End()

            '終了処理
            gDs.Dispose()
            ReportDs = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other error, including SQL or rendering failures, becomes a browser alert
            ' written into the response.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            If connected Then
                ' Runs on success, on the abort from Response.End and on errors alike.
                gDbClass.Disconnect()
            End If
        End Try
    End Sub
    'データの取得処理
    Private Function Sql_Select_Set() As String
        ' Builds the statement by concatenation. Each column alias is prefixed with its table
        ' alias, so columns with the same name from different tables, such as TNM, stay distinct
        ' report fields.
        Dim sqlTxt As String = ""

        sqlTxt = "select "
        sqlTxt = sqlTxt & " tb1.TUKI as tb1_TUKI"
        sqlTxt = sqlTxt & ",tb1.NENDO as tb1_NENDO"
        sqlTxt = sqlTxt & ",tb1.TCD as tb1_TCD"
        sqlTxt = sqlTxt & ",tb1.HCD as tb1_HCD"
        sqlTxt = sqlTxt & ",tb1.G0B023 as tb1_G0B023"
        sqlTxt = sqlTxt & ",tb1.G0B036 as tb1_G0B036"
        sqlTxt = sqlTxt & ",tb1.G0B037 as tb1_G0B037"
        sqlTxt = sqlTxt & ",tb1.G0B038 as tb1_G0B038"
        sqlTxt = sqlTxt & ",tb1.G0B039 as tb1_G0B039"
        sqlTxt = sqlTxt & ",tb1.G0B040 as tb1_G0B040"
        sqlTxt = sqlTxt & ",tb1.G0B041 as tb1_G0B041"
        sqlTxt = sqlTxt & ",tb1.G0B042 as tb1_G0B042"
        sqlTxt = sqlTxt & ",tb1.G0B043 as tb1_G0B043"
        sqlTxt = sqlTxt & ",tb1.G0B044 as tb1_G0B044"
        sqlTxt = sqlTxt & ",tb1.G0B071 as tb1_G0B071"
        sqlTxt = sqlTxt & ",tb1.G0B072 as tb1_G0B072"
        sqlTxt = sqlTxt & ",tb1.G0B073 as tb1_G0B073"
        sqlTxt = sqlTxt & ",tb1.G0B074 as tb1_G0B074"
        sqlTxt = sqlTxt & ",tb1.G0B075 as tb1_G0B075"
        sqlTxt = sqlTxt & ",tb1.G0B152 as tb1_G0B152"
        sqlTxt = sqlTxt & ",tb1.G0B154 as tb1_G0B154"
        sqlTxt = sqlTxt & ",tb1.G0B077 as tb1_G0B077"
        sqlTxt = sqlTxt & ",tb1.G0B078 as tb1_G0B078"
        sqlTxt = sqlTxt & ",tb1.G0B079 as tb1_G0B079"
        sqlTxt = sqlTxt & ",tb1.G0B080 as tb1_G0B080"
        sqlTxt = sqlTxt & ",tb1.G0B084 as tb1_G0B084"
        sqlTxt = sqlTxt & ",tb1.G0B085 as tb1_G0B085"
        sqlTxt = sqlTxt & ",tb1.G0B091 as tb1_G0B091"
        sqlTxt = sqlTxt & ",tb1.G0B092 as tb1_G0B092"
        sqlTxt = sqlTxt & ",tb1.G0B093 as tb1_G0B093"
        sqlTxt = sqlTxt & ",tb1.G0B094 as tb1_G0B094"
        sqlTxt = sqlTxt & ",tb1.G0B095 as tb1_G0B095"
        sqlTxt = sqlTxt & ",tb1.G0B174 as tb1_G0B174"
        sqlTxt = sqlTxt & ",tb1.G0B175 as tb1_G0B175"
        sqlTxt = sqlTxt & ",tb1.G0B186 as tb1_G0B186"
        sqlTxt = sqlTxt & ",tb1.G0B190 as tb1_G0B190"
        sqlTxt = sqlTxt & ",tb1.G0B201 as tb1_G0B201"
        sqlTxt = sqlTxt & ",tb1.G0B185 as tb1_G0B185"
        sqlTxt = sqlTxt & ",tb1.G0B030 as tb1_G0B030"
        sqlTxt = sqlTxt & ",tb1.G0B207 as tb1_G0B207"
        sqlTxt = sqlTxt & ",tb1.G0B090 as tb1_G0B090"
        sqlTxt = sqlTxt & ",tb1.G0B024 as tb1_G0B024"
        sqlTxt = sqlTxt & ",tb1.G0B025 as tb1_G0B025"
        sqlTxt = sqlTxt & ",tb1.G0B028 as tb1_G0B028"
        sqlTxt = sqlTxt & ",tb1.G0B205 as tb1_G0B205"
        sqlTxt = sqlTxt & ",tb1.G0B215 as tb1_G0B215"
        sqlTxt = sqlTxt & ",tb1.G0B179 as tb1_G0B179"
        sqlTxt = sqlTxt & ",tb1.G0B217 as tb1_G0B217"
        sqlTxt = sqlTxt & ",tb1.G0B191 as tb1_G0B191"
        sqlTxt = sqlTxt & ",tb1.G0B192 as tb1_G0B192"
        sqlTxt = sqlTxt & ",tb1.G0B195 as tb1_G0B195"
        sqlTxt = sqlTxt & ",tb1.G0B200 as tb1_G0B200"
        sqlTxt = sqlTxt & ",tb1.MSG101 as tb1_MSG101"
        sqlTxt = sqlTxt & ",tb1.MSG102 as tb1_MSG102"
        sqlTxt = sqlTxt & ",tb1.MSG103 as tb1_MSG103"
        sqlTxt = sqlTxt & ",tb2.G0B231 as tb2_G0B231"
        sqlTxt = sqlTxt & ",tb2.G0B260 as tb2_G0B260"
        sqlTxt = sqlTxt & ",tb2.G0B220 as tb2_G0B220"
        sqlTxt = sqlTxt & ",tb2.G0B226 as tb2_G0B226"
        sqlTxt = sqlTxt & ",tb2.G0B229 as tb2_G0B229"
        sqlTxt = sqlTxt & ",tb2.G0B235 as tb2_G0B235"
        sqlTxt = sqlTxt & ",tb2.G0B244 as tb2_G0B244"
        sqlTxt = sqlTxt & ",tb2.G0B246 as tb2_G0B246"
        sqlTxt = sqlTxt & ",tb2.G0B256 as tb2_G0B256"
        sqlTxt = sqlTxt & ",tb2.G0B257 as tb2_G0B257"
        sqlTxt = sqlTxt & ",tb2.G0B259 as tb2_G0B259"
        sqlTxt = sqlTxt & ",tb2.G0B299 as tb2_G0B299"
        sqlTxt = sqlTxt & ",tb2.G0B255 as tb2_G0B255"
        sqlTxt = sqlTxt & ",tb2.G0B316 as tb2_G0B316"
        sqlTxt = sqlTxt & ",tb2.G0B254 as tb2_G0B254"
        sqlTxt = sqlTxt & ",tb2.G0B479 as tb2_G0B479"
        sqlTxt = sqlTxt & ",tb2.G0B480 as tb2_G0B480"
        sqlTxt = sqlTxt & ",tb2.G0B481 as tb2_G0B481"
        sqlTxt = sqlTxt & ",tb2.G0B487 as tb2_G0B487"
        sqlTxt = sqlTxt & ",tb2.G0B491 as tb2_G0B491"
        sqlTxt = sqlTxt & ",tb2.G0B492 as tb2_G0B492"
        sqlTxt = sqlTxt & ",tb2.G0B328 as tb2_G0B328"
        sqlTxt = sqlTxt & ",tb2.G0B331 as tb2_G0B331"
        sqlTxt = sqlTxt & ",tb2.G0B222 as tb2_G0B222"
        sqlTxt = sqlTxt & ",tb2.G0B224 as tb2_G0B224"
        sqlTxt = sqlTxt & ",tb2.G0B228 as tb2_G0B228"
        sqlTxt = sqlTxt & ",tb2.G0B236 as tb2_G0B236"
        sqlTxt = sqlTxt & ",tb2.G0B237 as tb2_G0B237"
        sqlTxt = sqlTxt & ",tb2.G0B329 as tb2_G0B329"
        sqlTxt = sqlTxt & ",tb2.G0B241 as tb2_G0B241"
        sqlTxt = sqlTxt & ",tb2.G0B243 as tb2_G0B243"
        sqlTxt = sqlTxt & ",tb2.G0B248 as tb2_G0B248"
        sqlTxt = sqlTxt & ",tb2.G0B249 as tb2_G0B249"
        sqlTxt = sqlTxt & ",tb2.G0B250 as tb2_G0B250"
        sqlTxt = sqlTxt & ",tb2.G0B251 as tb2_G0B251"
        sqlTxt = sqlTxt & ",tb2.G0B252 as tb2_G0B252"
        sqlTxt = sqlTxt & ",tb2.G0B253 as tb2_G0B253"
        sqlTxt = sqlTxt & ",tb2.G0B258 as tb2_G0B258"
        sqlTxt = sqlTxt & ",tb2.G0B332 as tb2_G0B332"
        sqlTxt = sqlTxt & ",tb2.G0B330 as tb2_G0B330"
        sqlTxt = sqlTxt & ",tb2.G0B334 as tb2_G0B334"
        sqlTxt = sqlTxt & ",tb2.G0B333 as tb2_G0B333"
        sqlTxt = sqlTxt & ",tb2.G0B223 as tb2_G0B223"
        sqlTxt = sqlTxt & ",tb2.G0B494 as tb2_G0B494"
        sqlTxt = sqlTxt & ",tb2.G0B495 as tb2_G0B495"
        sqlTxt = sqlTxt & ",tb2.G0B496 as tb2_G0B496"
        sqlTxt = sqlTxt & ",tb2.G0B497 as tb2_G0B497"
        sqlTxt = sqlTxt & ",tb2.G0B498 as tb2_G0B498"
        sqlTxt = sqlTxt & ",tb2.G0B499 as tb2_G0B499"
        sqlTxt = sqlTxt & ",tb2.G0B500 as tb2_G0B500"
        sqlTxt = sqlTxt & ",tb2.G0B506 as tb2_G0B506"
        sqlTxt = sqlTxt & ",tb2.G0B501 as tb2_G0B501"
        sqlTxt = sqlTxt & ",tb2.G0B502 as tb2_G0B502"
        sqlTxt = sqlTxt & ",tb2.G0B507 as tb2_G0B507"
        sqlTxt = sqlTxt & ",tb2.G0B503 as tb2_G0B503"
        sqlTxt = sqlTxt & ",tb2.G0B504 as tb2_G0B504"
        sqlTxt = sqlTxt & ",tb2.G0B505 as tb2_G0B505"
        sqlTxt = sqlTxt & ", hm1.TNM as hm1_TNM"
        sqlTxt = sqlTxt & ", hm1.HNM as hm1_HNM"
        sqlTxt = sqlTxt & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is positive, otherwise the current one, padded to
        ' three digits: 7 becomes "007". With no master row, both are null and so is the result.
        sqlTxt = sqlTxt & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sqlTxt = sqlTxt & ", jm1.印刷F as jm1_印刷F"
        sqlTxt = sqlTxt & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sqlTxt = sqlTxt & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sqlTxt = sqlTxt & ", sm1.NAME as sm1_NAME"
        ' Era names and start dates are looked up for three dates: the fiscal year, the month, and
        ' the derived start month below.
        sqlTxt = sqlTxt & ", gm1.GENGO as gm1_GENGO"
        sqlTxt = sqlTxt & ", gm1.SDATE as gm1_SDATE"
        sqlTxt = sqlTxt & ", gm2.GENGO as gm2_GENGO"
        sqlTxt = sqlTxt & ", gm2.SDATE as gm2_SDATE"
        sqlTxt = sqlTxt & ", gm3.GENGO as gm3_GENGO"
        sqlTxt = sqlTxt & ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so insurers 1 to 299, 0 and 999 go back three months and all
        ' others two. For example, month 2024-06-01 gives 2024-03-01 for insurer 5 and 2024-04-01
        ' for insurer 500. IIf evaluates both branches.
        Dim stuki As Date = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' The date is embedded as a literal column, formatted with the current culture's default
        ' date format.
        sqlTxt = sqlTxt & ",'" & stuki & "' as stuki"

        sqlTxt = sqlTxt & " from GETUB0 as tb1"
        ' The inner join keeps only rows that exist in both tables with matching prefecture,
        ' insurer, year and month.
        sqlTxt = sqlTxt & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        sqlTxt = sqlTxt & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sqlTxt = sqlTxt & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column makes the subquery distinct. If 状況F still has several
        ' different 'G' rows for one key, each matching tb1 row appears once per such row.
        sqlTxt = sqlTxt & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator row with SCD 1 and DIV 'B' is joined, and its name is null when absent.
        sqlTxt = sqlTxt & " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' Era ranges are compared as yyyyMMdd strings. If no era covers the date, the era columns
        ' are null.
        sqlTxt = sqlTxt & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sqlTxt = sqlTxt & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sqlTxt = sqlTxt & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' NENDO and TUKI are compared against Date values in their default string form. Only
        ' insurers 300 to 887 qualify. gikbn1 = 0 selects just the session insurer, so an insurer
        ' outside that range yields no rows. gikbn1 = 1 selects every insurer whose master SEL is
        ' 1. Any other value matches nothing. The SEL subquery must return at most one row per
        ' key.
        sqlTxt = sqlTxt & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
               "  and   tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & _
               "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
               "  and   tb1.HCD between 300 and 887 " & _
               "  and   (( " & gikbn1.ToString() & " = 0  " & _
               " and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" & _
               " or " & _
               " ( " & gikbn1.ToString() & "= 1  " & _
               " and    (select SEL from 保険者マスタ where  TCD = tb1.TCD " & _
               " and  HCD = tb1.HCD)  = 1))"

        ' Report rows come out in insurer-number order.
        sqlTxt = sqlTxt & " ORDER BY tb1.hcd "
        sqlTxt = sqlTxt & ";"

        ' Assigning to the function name sets the return value.
        Sql_Select_Set = sqlTxt
    End Function

    ''' <summary>
    ''' Shows two messages in one browser alert by writing a script block into the response.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim wMsg As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters so the text cannot end the
        ' string literal early. The literal \n becomes a line break inside the alert.
        wMsg = wMsg + "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        wMsg = wMsg + "</script>"
        Response.Write(wMsg)
    End Sub
End Class
