' Produces a PDF report for one fiscal year, month and prefecture, using parameters kept in the
' session. Page_Load reads the parameter structure from the session, copies its values into the
' page fields, and builds a SELECT with Sql_Select_Set, which reads those fields, so the copying
' must come first. The query runs over ODBC, its first result table is bound to the local RDLC
' report, and the rendered PDF bytes are written as the whole response. Errors other than the
' thread abort raised by ending the response reach the browser through JMsgBox as a script alert.
Imports Microsoft.Reporting.WebForms
Imports System.Data
Imports System.Data.Odbc

Public Class GB0印82
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page instances are created per request, so these fields are refilled from the session on
    ''' every load and carry nothing between requests.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer     '作業用 登録番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer        '作業用 保険者番号
    Dim gﾈﾝｹﾞﾂ As Date          '作業用 年月
    Dim gﾈﾝﾄﾞ As Date               '作業用 年度
    Dim gdiv As Integer             '作業用 分割
    Dim gmenu As String             '作業用 処理名
    Dim gikbn1 As Integer           '作業用 一般
    Dim gikbn2 As Integer           '作業用 退職者
    Dim gikbn3 As Integer           '作業用 後期
    Dim gskbn1 As String            '作業用 一般
    Dim gskbn2 As String            '作業用 退職者
    Dim gskbn3 As String            '作業用 後期
    Dim gchkkey As String           '作業用 チェックキー
    ''' <summary>
    ''' Upper bound 8, so the array has nine elements, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String        '更新チェック

    Dim cm As ClsCommon = New ClsCommon
    ''' <summary>
    ''' Replaced by the session copy in Page_Load; this fresh instance only matters before that
    ''' assignment.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' セッション処理

        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so none of the code below
            ' runs when the session has no parameters.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            'パラメータから各値を取得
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

        ' Fixed-width key: the four-digit year of gﾈﾝﾄﾞ, then year and month of gﾈﾝｹﾞﾂ, then
        ' prefecture as two digits, insurer as three and division as two. For example, prefecture
        ' 5, insurer 42 and division 1 add "05", "042" and "01", giving 17 characters in all.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim appPath As String
        ' The trailing "/" lets the report file name be appended directly to form the full
        ' physical path.
        appPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        'DB接続クラス生成
        Dim DbCls As New OdbcDbIf
        'データセット生成
        Dim ds As New DataSet("DataSet1")
        'データテーブル生成
        Dim objDr As ReportDataSource

        Dim strSQL As String

        objDr = New ReportDataSource
        ' Built before the Try, from fields filled above, so the SQL text is fixed before any
        ' connection is opened.
        strSQL = Sql_Select_Set()

        Try
            DbCls.Connect("kokuho", "kokuho", "kokuho", -1)
            ds = DbCls.ExecuteSql3(strSQL, -1)

            'ReportViewer側の設定
            ReportViewer1.Reset()
            ' Reset comes before setting the path and data source, so each render starts from an
            ' empty report definition.
            ReportViewer1.LocalReport.ReportPath = appPath & "GB0印82.rdlc"

            'RDLC側を見てください。
            objDr.Name = "DataSet1"
            ' The name must match the dataset name defined in the RDLC, or the report finds no
            ' data. Only the first table of the result set is used.
            objDr.Value = ds.Tables(0)

            'ReportViewerしたのRDLCを追加してください
            ReportViewer1.LocalReport.DataSources.Add(objDr)

            'PDF作成
            Dim output As Byte()
            ' The Nothing arguments leave device info and the output parameters at their defaults;
            ' only the byte array is kept.
            output = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(output)

            '後処理
            DbCls.Disconnect()

            ds.Dispose()
            objDr = Nothing

            ' Response.End raises ThreadAbortException. The empty handler below catches it first,
            ' so a normal finish is not reported as an error. It must stay ahead of the general
            ' Exception handler, because ThreadAbortException derives from Exception.
            Response.End()

        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception
            ' The alert text is written into the response after any output already sent, then the
            ' connection is closed.
            Call JMsgBox("Page_Load", ex.Message)
            DbCls.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Reads gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, so it is only meaningful after
    ''' Page_Load has copied them from the session.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        'SQL文に条件、ソート順などを追加してください。
        strSQL = "select "
        ' Each column is aliased with its table prefix, giving unique names in the DataTable. The
        ' RDLC fields refer to these aliased names.
        strSQL = strSQL & " tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.G0B023 as tb1_G0B023"
        strSQL = strSQL & ",tb1.G0B024 as tb1_G0B024"
        strSQL = strSQL & ",tb1.G0B025 as tb1_G0B025"
        strSQL = strSQL & ",tb1.G0B028 as tb1_G0B028"
        strSQL = strSQL & ",tb1.G0B030 as tb1_G0B030"
        strSQL = strSQL & ",tb1.G0B205 as tb1_G0B205"
        strSQL = strSQL & ",tb1.G0B215 as tb1_G0B215"
        strSQL = strSQL & ",tb1.G0B036 as tb1_G0B036"
        strSQL = strSQL & ",tb1.G0B038 as tb1_G0B038"
        strSQL = strSQL & ",tb1.G0B039 as tb1_G0B039"
        strSQL = strSQL & ",tb1.G0B040 as tb1_G0B040"
        strSQL = strSQL & ",tb1.G0B041 as tb1_G0B041"
        strSQL = strSQL & ",tb1.G0B042 as tb1_G0B042"
        strSQL = strSQL & ",tb1.G0B043 as tb1_G0B043"
        strSQL = strSQL & ",tb1.G0B044 as tb1_G0B044"
        strSQL = strSQL & ",tb1.G0B071 as tb1_G0B071"
        strSQL = strSQL & ",tb1.G0B072 as tb1_G0B072"
        strSQL = strSQL & ",tb1.G0B073 as tb1_G0B073"
        strSQL = strSQL & ",tb1.G0B074 as tb1_G0B074"
        strSQL = strSQL & ",tb1.G0B075 as tb1_G0B075"
        strSQL = strSQL & ",tb1.G0B152 as tb1_G0B152"
        strSQL = strSQL & ",tb1.G0B154 as tb1_G0B154"
        strSQL = strSQL & ",tb1.G0B077 as tb1_G0B077"
        strSQL = strSQL & ",tb1.G0B078 as tb1_G0B078"
        strSQL = strSQL & ",tb1.G0B079 as tb1_G0B079"
        strSQL = strSQL & ",tb1.G0B080 as tb1_G0B080"
        strSQL = strSQL & ",tb1.G0B084 as tb1_G0B084"
        strSQL = strSQL & ",tb1.G0B085 as tb1_G0B085"
        strSQL = strSQL & ",tb1.G0B179 as tb1_G0B179"
        strSQL = strSQL & ",tb1.G0B217 as tb1_G0B217"
        strSQL = strSQL & ",tb1.G0B090 as tb1_G0B090"
        strSQL = strSQL & ",tb1.G0B091 as tb1_G0B091"
        strSQL = strSQL & ",tb1.G0B092 as tb1_G0B092"
        strSQL = strSQL & ",tb1.G0B093 as tb1_G0B093"
        strSQL = strSQL & ",tb1.G0B094 as tb1_G0B094"
        strSQL = strSQL & ",tb1.G0B095 as tb1_G0B095"
        strSQL = strSQL & ",tb1.G0B174 as tb1_G0B174"
        strSQL = strSQL & ",tb1.G0B175 as tb1_G0B175"
        strSQL = strSQL & ",tb1.G0B186 as tb1_G0B186"
        strSQL = strSQL & ",tb1.G0B190 as tb1_G0B190"
        strSQL = strSQL & ",tb1.G0B191 as tb1_G0B191"
        strSQL = strSQL & ",tb1.G0B192 as tb1_G0B192"
        strSQL = strSQL & ",tb1.G0B195 as tb1_G0B195"
        strSQL = strSQL & ",tb1.G0B200 as tb1_G0B200"
        strSQL = strSQL & ",tb1.G0B201 as tb1_G0B201"
        strSQL = strSQL & ",tb1.G0B185 as tb1_G0B185"
        strSQL = strSQL & ",tb1.G0B207 as tb1_G0B207"
        strSQL = strSQL & ",tb1.G0B037 as tb1_G0B037"
        strSQL = strSQL & ",tb1.MSG101 as tb1_MSG101"
        strSQL = strSQL & ",tb1.MSG102 as tb1_MSG102"
        strSQL = strSQL & ",tb1.MSG103 as tb1_MSG103"
        strSQL = strSQL & ",tb2.G0B328 as tb2_G0B328"
        strSQL = strSQL & ",tb2.G0B331 as tb2_G0B331"
        strSQL = strSQL & ",tb2.G0B231 as tb2_G0B231"
        strSQL = strSQL & ",tb2.G0B260 as tb2_G0B260"
        strSQL = strSQL & ",tb2.G0B220 as tb2_G0B220"
        strSQL = strSQL & ",tb2.G0B222 as tb2_G0B222"
        strSQL = strSQL & ",tb2.G0B223 as tb2_G0B223"
        strSQL = strSQL & ",tb2.G0B224 as tb2_G0B224"
        strSQL = strSQL & ",tb2.G0B226 as tb2_G0B226"
        strSQL = strSQL & ",tb2.G0B228 as tb2_G0B228"
        strSQL = strSQL & ",tb2.G0B229 as tb2_G0B229"
        strSQL = strSQL & ",tb2.G0B235 as tb2_G0B235"
        strSQL = strSQL & ",tb2.G0B236 as tb2_G0B236"
        strSQL = strSQL & ",tb2.G0B237 as tb2_G0B237"
        strSQL = strSQL & ",tb2.G0B329 as tb2_G0B329"
        strSQL = strSQL & ",tb2.G0B241 as tb2_G0B241"
        strSQL = strSQL & ",tb2.G0B243 as tb2_G0B243"
        strSQL = strSQL & ",tb2.G0B244 as tb2_G0B244"
        strSQL = strSQL & ",tb2.G0B246 as tb2_G0B246"
        strSQL = strSQL & ",tb2.G0B248 as tb2_G0B248"
        strSQL = strSQL & ",tb2.G0B249 as tb2_G0B249"
        strSQL = strSQL & ",tb2.G0B250 as tb2_G0B250"
        strSQL = strSQL & ",tb2.G0B251 as tb2_G0B251"
        strSQL = strSQL & ",tb2.G0B252 as tb2_G0B252"
        strSQL = strSQL & ",tb2.G0B253 as tb2_G0B253"
        strSQL = strSQL & ",tb2.G0B254 as tb2_G0B254"
        strSQL = strSQL & ",tb2.G0B255 as tb2_G0B255"
        strSQL = strSQL & ",tb2.G0B256 as tb2_G0B256"
        strSQL = strSQL & ",tb2.G0B257 as tb2_G0B257"
        strSQL = strSQL & ",tb2.G0B258 as tb2_G0B258"
        strSQL = strSQL & ",tb2.G0B259 as tb2_G0B259"
        strSQL = strSQL & ",tb2.G0B299 as tb2_G0B299"
        strSQL = strSQL & ",tb2.G0B332 as tb2_G0B332"
        strSQL = strSQL & ",tb2.G0B330 as tb2_G0B330"
        strSQL = strSQL & ",tb2.G0B334 as tb2_G0B334"
        strSQL = strSQL & ",tb2.G0B333 as tb2_G0B333"
        strSQL = strSQL & ",tb2.G0B316 as tb2_G0B316"
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when oldhcd is positive, otherwise the current one, padded to
        ' three digits; FM drops the sign space. For example, oldhcd 0 and hcd 42 give "042", and
        ' oldhcd 7 gives "007". A NULL oldhcd makes the test unknown, so it falls to hcd.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL = strSQL & ", sm1.NAME as sm1_NAME"
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        ' The inner join keeps only rows of GETUB0 that have a GETUB02 row with the same TCD, HCD,
        ' NENDO and TUKI.
        strSQL = strSQL & " from GETUB0 as tb1"
        strSQL = strSQL & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column yields distinct rows of 状況F. Because DIV='G' sits in
        ' the join condition, a tb1 row without a match keeps its place with NULL jm1 columns.
        ' Several distinct matching rows would repeat that tb1 row.
        strSQL = strSQL & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        strSQL = strSQL & " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' The era row is found by range. yyyyMMdd strings sort in date order, so the text
        ' comparison against SDATE and EDATE matches by date.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " "
        ' Here the Date values are concatenated directly, so VB's default Date-to-String
        ' conversion for the current culture forms the literal, unlike the yyyyMMdd format used
        ' above.
        strSQL = strSQL & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' Both selection modes below are limited to this range. With gikbn1 = 0 and insurer 350,
        ' only HCD 350 is returned; insurer 250 returns no rows.
        strSQL = strSQL & " and  tb1.HCD between 300 and 887 "
        ' gikbn1 picks the mode. A value of 0 selects only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 selects every
        ' insurer flagged SEL = 1 in 保険者マスタ. Any other value matches neither branch and yields no
        ' rows.
        strSQL = strSQL & " and  (( " & gikbn1.ToString & " = 0 "
        strSQL = strSQL & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
        strSQL = strSQL & " or  ( " & gikbn1.ToString & "= 1 "
        strSQL = strSQL & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        strSQL = strSQL & " order by tb1.tcd, tb1.hcd"
        strSQL = strSQL & ";"

        Return strSQL
    End Function

    ''' <summary>
    ''' JavaScriptStringEncode escapes quotes and control characters, so neither message can end the
    ''' alert string early. The literal \n becomes a line break between the two parts in the
    ''' browser.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strScript As String

        'メッセージボックスにてメッセージを表示
        strScript = "<script language=javascript>"
        strScript = strScript & "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript = strScript & "<" & "/script>"
        Response.Write(strScript)
    End Sub

End Class
