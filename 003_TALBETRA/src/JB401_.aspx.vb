' Renders the JB401印 local report as PDF and sends it to the browser as the whole response.
' Page_Load copies the filter values from the session parameter structure into page fields and
' builds one SELECT through Sql_Select_Set, which reads those fields. It then binds the first
' result table to the report's DataSet1 and writes the rendered bytes. A failure other than the
' response being ended becomes a browser alert through JMsgBox. The Finally block disconnects
' whether rendering succeeds or fails.
Imports Microsoft.Reporting.WebForms   '"WebForms"に修正
Imports Microsoft.AspNet.FriendlyUrls.ModelBinding

Public Class JB401印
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

        Dim Title As String
        Dim sqlstr As String

        Dim rpath As String
        Dim dba As OdbcDbIf
        Dim ds As DataSet
        Dim rds As ReportDataSource
        Dim pdfByte As Byte()

        ' Response.Redirect given only a URL ends the request by throwing ThreadAbortException.
        ' The parameter copies below therefore run only when the session holds a parameter
        ' structure.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)   'パラメータ情報取得
        End If

        '初期処理
        'ユーザーIDをセット
        guserid = pm.guserid

        '各パラメータ変数をセット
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

        'チェックキーをセット
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' This is the physical path of the application root, with a trailing separator. The .rdlc
        ' file name is appended to it, so the report file has to sit in that folder.
        rpath = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        dba = New OdbcDbIf
        ds = New DataSet("DataSet1")
        rds = New ReportDataSource
        ' The SQL is built from the fields assigned above, so those assignments must stay ahead of
        ' this call.
        sqlstr = Sql_Select_Set()    ' SQL生成

        Try
            dba.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            ' DB処理 ＳＥＬＥＣＴ
            ds = dba.ExecuteSql3(sqlstr, -1)
            ' Reset clears any report definition and data sources left on the viewer before the
            ' path and DataSet1 are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = rpath + "JB401印.rdlc"

            ' データソース定義
            rds.Name = "DataSet1"
            ' The source name DataSet1 has to match the dataset name inside JB401印.rdlc. Only the
            ' first table returned by the query is bound.
            rds.Value = ds.Tables(0)
            ' データセットを画面に
            ReportViewer1.LocalReport.DataSources.Add(rds)
            ' レポートの描画とＰＤＦバイナリへの変換

            pdfByte = ReportViewer1.LocalReport.Render("PDF")

            Response.ContentType = "Application/pdf"
            ' PDFを文書としてブラウザに書き出し
            Response.BinaryWrite(pdfByte)
            ' End stops the request by raising ThreadAbortException. The empty handler below keeps
            ' that exception from reaching the alert path, and the Finally block still
            ' disconnects.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch te As System.Threading.ThreadAbortException
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            dba.Disconnect()
        End Try

    End Sub

    '*******************************************************************
    'select文の作成()                                                  *
    '引数    : 無し                                                    *
    '戻り値  : SQL文                                                   *
    '機能説明: 指定した条件によりデータを取得するSQL文を作成する。    *
    '*******************************************************************
    Private Function Sql_Select_Set() As String
        Dim SqlState As String = ""

        ' Each alias is a field name the report binds to, so renaming one breaks the matching
        ' report field.
        SqlState = "select "
        SqlState = SqlState & " tb1.NENDO as tb1_NENDO"
        SqlState = SqlState & ",tb1.TCD as tb1_TCD"
        SqlState = SqlState & ",tb1.HCD as tb1_HCD"
        SqlState = SqlState & ",tb1.JB0012 as tb1_JB0012"
        SqlState = SqlState & ",tb1.JB0013 as tb1_JB0013"
        SqlState = SqlState & ",tb1.JB0015 as tb1_JB0015"
        SqlState = SqlState & ",tb1.JB0016 as tb1_JB0016"
        SqlState = SqlState & ",tb1.JB0017 as tb1_JB0017"
        SqlState = SqlState & ",tb1.JB0018 as tb1_JB0018"
        SqlState = SqlState & ",tb1.JB0019 as tb1_JB0019"
        SqlState = SqlState & ",tb1.JB0020 as tb1_JB0020"
        SqlState = SqlState & ",tb1.JB0021 as tb1_JB0021"
        SqlState = SqlState & ",tb2.件数01 as tb2_件数01"
        SqlState = SqlState & ",tb2.件数02 as tb2_件数02"
        SqlState = SqlState & ",tb2.件数03 as tb2_件数03"
        SqlState = SqlState & ",tb2.JB001201 as tb2_JB001201"
        SqlState = SqlState & ",tb2.JB001202 as tb2_JB001202"
        SqlState = SqlState & ",tb2.JB001203 as tb2_JB001203"
        SqlState = SqlState & ",tb2.JB001301 as tb2_JB001301"
        SqlState = SqlState & ",tb2.JB001302 as tb2_JB001302"
        SqlState = SqlState & ",tb2.JB001303 as tb2_JB001303"
        SqlState = SqlState & ",tb2.JB001501 as tb2_JB001501"
        SqlState = SqlState & ",tb2.JB001502 as tb2_JB001502"
        SqlState = SqlState & ",tb2.JB001503 as tb2_JB001503"
        SqlState = SqlState & ",tb2.JB001601 as tb2_JB001601"
        SqlState = SqlState & ",tb2.JB001602 as tb2_JB001602"
        SqlState = SqlState & ",tb2.JB001603 as tb2_JB001603"
        SqlState = SqlState & ",tb2.JB001701 as tb2_JB001701"
        SqlState = SqlState & ",tb2.JB001801 as tb2_JB001801"
        SqlState = SqlState & ",tb2.JB001702 as tb2_JB001702"
        SqlState = SqlState & ",tb2.JB001802 as tb2_JB001802"
        SqlState = SqlState & ",tb2.JB001703 as tb2_JB001703"
        SqlState = SqlState & ",tb2.JB001803 as tb2_JB001803"
        SqlState = SqlState & ",tb2.JB001901 as tb2_JB001901"
        SqlState = SqlState & ",tb2.JB001902 as tb2_JB001902"
        SqlState = SqlState & ",tb2.JB001903 as tb2_JB001903"
        SqlState = SqlState & ",tb2.JB002001 as tb2_JB002001"
        SqlState = SqlState & ",tb2.JB002002 as tb2_JB002002"
        SqlState = SqlState & ",tb2.JB002003 as tb2_JB002003"
        SqlState = SqlState & ",tb2.JB002101 as tb2_JB002101"
        SqlState = SqlState & ",tb2.JB002102 as tb2_JB002102"
        SqlState = SqlState & ",tb2.JB002103 as tb2_JB002103"

        ' These four literal columns hold the string cm.GetWareki returns for gﾈﾝﾄﾞ two years
        ' back, one year back, the year itself and one year ahead, with every space removed. The
        ' same values repeat on every row.
        SqlState = SqlState & ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        SqlState = SqlState & ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        SqlState = SqlState & ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        SqlState = SqlState & ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        SqlState = SqlState & ", hm1.TNM as hm1_TNM"
        SqlState = SqlState & ", hm1.HNM as hm1_HNM"
        SqlState = SqlState & ", tm1.TNM as tm1_TNM"

        ' Prefers oldhcd when it is above zero and otherwise uses hcd, padded to three digits. For
        ' example, oldhcd 12 gives 012, while oldhcd 0 or null with hcd 7 gives 007.
        SqlState = SqlState & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        SqlState = SqlState & ", jm1.印刷F as jm1_印刷F"
        SqlState = SqlState & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SqlState = SqlState & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SqlState = SqlState & ", gm1.GENGO as gm1_GENGO"
        SqlState = SqlState & ", gm1.SDATE as gm1_SDATE"
        SqlState = SqlState & ", gm2.GENGO as gm2_GENGO"
        SqlState = SqlState & ", gm2.SDATE as gm2_SDATE"
        SqlState = SqlState & ", gm3.GENGO as gm3_GENGO"
        SqlState = SqlState & ", gm3.SDATE as gm3_SDATE"

        ' VB evaluates And before Or, so the three-month offset applies when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0 to
        ' 299 or exactly 999. For example, 150 gives gﾈﾝｹﾞﾂ minus three months and 300 gives minus
        ' two.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Concatenating the Date converts it with the current culture's date format, unlike the
        ' yyyyMMdd form used in the GENGO joins.
        SqlState = SqlState & ",'" + stuki + "' as stuki"

        SqlState = SqlState & " from JB04001 as tb1"
        ' This is an inner join: a tb1 row is left out when no tb2 row has the same NENDO and TCD
        ' and a DIV01 equal to its DIV.
        SqlState = SqlState & " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"

        SqlState = SqlState & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        SqlState = SqlState & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The grouped subquery yields distinct status rows, and only those with HCD 000 and DIV J
        ' for the year and TCD are joined. Every tb1 row gets the same values and appears once per
        ' distinct match.
        SqlState = SqlState & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        ' Each GENGO join takes the rows whose SDATE to EDATE range contains the date as a
        ' yyyyMMdd string: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for stuki. When nothing matches,
        ' the columns are null.
        SqlState = SqlState & " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        SqlState = SqlState & " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        SqlState = SqlState & " left join GENGO as gm3 on gm3.SDATE <= '" + stuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + stuki.ToString("yyyyMMdd") + "'"

        ' Only DIV 01 rows of the chosen year and TCD are reported, ordered by HCD below. gﾈﾝﾄﾞ is
        ' again concatenated in the current culture's date format.
        SqlState = SqlState & "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "'  and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " and  tb1.DIV = 01"

        SqlState = SqlState & " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"

        SqlState = SqlState & ";"
        Return SqlState

    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim vbMsg As String
        vbMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks in both messages so they stay
        ' inside the alert string. The literal \n puts the two messages on separate lines.
        vbMsg = vbMsg + "alert('" + HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        vbMsg = vbMsg + "</" & "script>"
        Response.Write(vbMsg)
    End Sub

End Class
