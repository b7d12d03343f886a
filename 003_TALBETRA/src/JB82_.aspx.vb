' Produces the JB82印 PDF report from the JB08021 and JB08022 tables for one prefecture and fiscal
' year and returns it as the whole response. Page_Load loads the session parameters into fields,
' builds the query through Sql_Select_Set, fetches it over ODBC, feeds the first table to the
' local report and writes the rendered bytes. Sql_Select_Set depends on those fields, so the
' copies must come first. Errors other than the thread abort from ending the response are shown
' with JMsgBox.
Imports System.Data.Odbc
Imports TALBETRA.ClsCommon.Param_Struct
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Public Class JB82印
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
    Dim gchkkey As String      '排他制御用キー      yyyymm+都道府県(2)+番号(3)+敬老(2)
    Dim gupdchk(8) As String   '更新対象ﾃｰﾌﾞﾙ管理テーブル・被保険者台帳F・訪問指導(データ有無)
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'パラメータ取得
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        Me.guserid = pm.guserid
        Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Me.gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        Me.gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        Me.gdiv = pm.gdiv
        Me.gmenu = pm.gmenu
        Me.gikbn1 = pm.gikbn1
        Me.gikbn2 = pm.gikbn2
        Me.gikbn3 = pm.gikbn3
        Me.gskbn1 = pm.gskbn1
        Me.gskbn2 = pm.gskbn2           '1:医療扶養者あり, 2:国保未加入者あり
        Me.gskbn3 = pm.gskbn3           '1:健康診査計上あり
        ' Seventeen characters: year of gﾈﾝﾄﾞ (4), year and month of gﾈﾝｹﾞﾂ (6), prefecture (2),
        ' insurer (3) and gdiv (2), zero-padded, so prefecture 13, insurer 42 and gdiv 2 give a
        ' tail of "1304202".
        Me.gchkkey = Me.gﾈﾝﾄﾞ.ToString("yyyy") & Me.gﾈﾝｹﾞﾂ.ToString("yyyyMM") & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & Me.gdiv.ToString("d2")   '排他制御用キー      yyyymm+都道府県(2)+番号(3)+敬老(2)

        Dim wstr1 As String
        Dim mydb As OdbcDbIf
        Dim ds As System.Data.DataSet
        Dim DataSource As Microsoft.Reporting.WebForms.ReportDataSource
        Dim prvSql As String

        ' Application root on disk; the .rdlc file name is appended to it.
        wstr1 = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        mydb = New OdbcDbIf
        ds = New System.Data.DataSet("DataSet1")
        DataSource = New Microsoft.Reporting.WebForms.ReportDataSource

        prvSql = Me.Sql_Select_Set()

        Try
            mydb.Connect("kokuho", "kokuho", "<db-password>", -1)
            ds = mydb.ExecuteSql3(prvSql, -1)

            '帳票
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = wstr1 & "JB82印.rdlc"

            'データセットを設定
            DataSource.Name = "DataSet1"
            DataSource.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(DataSource)

            'PDF出力
            Dim b() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(b)
            ' Ending the response throws ThreadAbortException; the empty Catch below receives it
            ' so no alert script is added after the PDF bytes.
            Response.End()


            ds.Dispose()
            DataSource = Nothing

        Catch ex As System.Threading.ThreadAbortException
            '
            '   System.Threading.Thread.ResetAbortを実行してはいけない
            '
        Catch ex As Exception
            ' Other exceptions become a browser alert naming the procedure and the message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Executes even during the abort from Response.End, releasing the connection once the
            ' PDF has gone out.
            mydb.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one select listing every insurer of the prefecture for the year, ordered by code;
    ''' era labels for gﾈﾝﾄﾞ minus two through plus one are computed in code, spaces removed, and
    ''' hm1_hcd falls back from oldhcd to hcd when oldhcd is not above zero, always three digits
    ''' (hcd 7 gives "007").
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim wsql As String = ""

        wsql = "select "
        wsql &= " tb1.NENDO as tb1_NENDO"
        wsql &= ",tb1.TCD as tb1_TCD"
        wsql &= ",tb1.HCD as tb1_HCD"
        wsql &= ",tb1.JB0011 as tb1_JB0011"
        wsql &= ",tb1.JB0012 as tb1_JB0012"
        wsql &= ",tb1.JB0013 as tb1_JB0013"
        wsql &= ",tb1.JB0014 as tb1_JB0014"
        wsql &= ",tb2.件数03 as tb2_件数03"
        wsql &= ",tb2.JB001103 as tb2_JB001103"
        wsql &= ",tb2.JB001203 as tb2_JB001203"
        wsql &= ",tb2.JB001303 as tb2_JB001303"
        wsql &= ",tb2.JB001403 as tb2_JB001403"

        ' 和暦取得
        wsql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ' 和暦取得
        wsql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        ' 和暦取得
        wsql &= ",'" & cm.GetWareki(Me.gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        '和暦取得
        wsql &= ",'" & cm.GetWareki(DateAdd("yyyy", +1, Me.gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        '保険者名
        wsql &= ", hm1.TNM as hm1_TNM"
        '保険者名
        wsql &= ", hm1.HNM as hm1_HNM"
        '都道府県名
        wsql &= ", tm1.TNM as tm1_TNM"

        '県コード
        wsql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        wsql &= ", jm1.印刷F as jm1_印刷F"
        wsql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        wsql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        '月名称
        wsql &= ", gm1.GENGO as gm1_GENGO"
        ' The three GENGO joins pick the era whose start and end dates enclose gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' wstuki, with dates compared as yyyyMMdd strings.
        wsql &= ", gm1.SDATE as gm1_SDATE"

        '月名称
        wsql &= ", gm2.GENGO as gm2_GENGO"
        wsql &= ", gm2.SDATE as gm2_SDATE"

        '月名称
        wsql &= ", gm3.GENGO as gm3_GENGO"
        wsql &= ", gm3.SDATE as gm3_SDATE"

        'データ基準月の２か月前を求める
        Dim wstuki As Date = IIf(Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, Me.gﾈﾝｹﾞﾂ), DateAdd("m", -2, Me.gﾈﾝｹﾞﾂ))
        wsql &= ",'" & wstuki & "' as stuki"

        wsql &= " from JB08021 as tb1"
        ' The join uses year and prefecture only, so each tb1 row appears once for every tb2 row
        ' sharing them.
        wsql &= " inner join JB08022 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"

        '機関マスターから名称取得
        wsql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        '都道府県名を取得
        wsql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The grouped subquery removes duplicate status rows, and only the prefecture-level entry
        ' (HCD 000, DIV 'J') is joined, giving each row the same print flag and check time.
        wsql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        'GENGOテーブルからレコードを取得
        wsql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        'GENGOテーブルからレコードを取得
        wsql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        'GENGOテーブルからレコードを取得
        wsql &= " left join GENGO as gm3 on gm3.SDATE <= '" & wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wstuki.ToString("yyyyMMdd") & "'"

        ' The filter takes the chosen year, in gﾈﾝﾄﾞ's default string form, and the prefecture
        ' number.
        wsql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        wsql &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        wsql &= ";"
        Return wsql
    End Function

    ''' <summary>
    ''' メッセージ出力処理
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim o_show As String
        o_show = "<script language=javascript>"
        ' Escaping both strings keeps quotes or newlines in the exception text from breaking out
        ' of the alert literal.
        o_show += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        o_show += "</script>"
        Response.Write(o_show)
    End Sub

End Class
