' Serves a PDF report built from the JB05081 and JB05082 tables for one fiscal year and
' prefecture, taken from the session parameters. Page_Load copies those parameters into page
' fields and calls Sql_Select_Set, which reads the fields directly to build a single SELECT, so
' the fields must be set first. It runs the query over ODBC, binds the first result table to
' ReportViewer1 with the JB58印.rdlc definition, and writes the rendered PDF bytes into the
' response. Other errors appear as a browser alert through JMsgBox, and the Finally block closes
' the connection whether rendering succeeds or fails.
Imports Microsoft.Reporting.WebForms
Public Class JB58印
    Inherits System.Web.UI.Page

    Dim guserid As String           'ログインＩＤ番号
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer   '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date              '年月(検診月)
    Dim gﾈﾝﾄﾞ As Date               '年度
    Dim gdiv As Integer             '事業区分
    Dim gmenu As String             'メニュー選択(0:低い方からの予定, 9:現在の状態)
    Dim gikbn1 As Integer           '一次個別抽出条件（1:済, 9:未）
    Dim gikbn2 As Integer           '二次個別抽出条件（1:済, 9:未）
    Dim gikbn3 As Integer           '三次個別抽出条件（1:済, 9:未）
    Dim gskbn1 As String            'A:全件 , 1:選択
    Dim gskbn2 As String            'A:全件 , 1:選択
    Dim gskbn3 As String            'A:全件 , 1:選択
    Dim gchkkey As String
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon

    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'ログイン情報取得
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        guserid = pm.guserid                        'ユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ        '都道府県
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                '保険者
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                          '検診年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                             '年度
        gdiv = pm.gdiv                              '事業区分
        gmenu = pm.gmenu                            'メニュー選択(0:低い方からの予定, 9:現在の状態)
        gikbn1 = pm.gikbn1                          '一次個別（1:選択, 9:全件）
        gikbn2 = pm.gikbn2                          '二次個別（1:選択, 9:全件）
        gikbn3 = pm.gikbn3                          '三次個別（1:選択, 9:全件）
        gskbn1 = pm.gskbn1                          '一次総括（9:全件, 1:選択）
        gskbn2 = pm.gskbn2                          '二次総括（9:全件, 1:選択）
        gskbn3 = pm.gskbn3                          '三次総括（9:全件, 1:選択）
        ' Joins fixed-width parts. For example, fiscal year 2023-04-01, month 2023-06-01,
        ' prefecture 13, insurer 5 and division 1 give "2023"+"202306"+"13"+"005"+"01" =
        ' "20232023061300501". A value wider than its format, such as insurer 1234, is not cut and
        ' lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        Dim WW_MAPpath As String

        WW_MAPpath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim odbcDB As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim WW_sql_select As String

        WW_sql_select = Sql_Select_Set()

        Try

            'DBのオープン	
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)

            ds = odbcDB.ExecuteSql3(WW_sql_select, -1)

            ' Reset clears any earlier report definition and data sources before the new path and
            ' source are set.
            ReportViewer1.Reset()

            'レポートのﾓｰﾄﾞは、イメージモードとする
            ReportViewer1.LocalReport.ReportPath = WW_MAPpath & "JB58印.rdlc"

            ' This name must match the data set name used inside the report definition, or local
            ' processing finds no data.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)
            'レポートの画面表示
            Dim bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"

            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException, and the first Catch
            ' absorbs it so it never reaches JMsgBox.
            Response.End()
            ds.Dispose()
            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException
            '何もしない
        Catch ex As System.Exception
            ' Exit Sub still passes through Finally, so the connection is closed after the alert
            ' is written.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            'DBのクローズ
            odbcDB.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' 対象データ取得
    ''' </summary>
    ''' <returns></returns>
    Private Function Sql_Select_Set() As String
        ' Every computed value is embedded as literal text. Rows come from tb1 for one year and
        ' prefecture and are sorted by year, TCD, then JB0002.
        Dim Sqlstr As String = ""
        Sqlstr = "select "
        Sqlstr = Sqlstr & " tb1.NENDO as tb1_NENDO"
        Sqlstr = Sqlstr & ",tb1.TCD as tb1_TCD"
        Sqlstr = Sqlstr & ",tb1.JB0002 as tb1_JB0002"
        Sqlstr = Sqlstr & ",tb1.JB0011 as tb1_JB0011"
        Sqlstr = Sqlstr & ",tb1.JB0012 as tb1_JB0012"
        Sqlstr = Sqlstr & ",tb1.JB0013 as tb1_JB0013"
        Sqlstr = Sqlstr & ",tb1.JB0010 as tb1_JB0010"
        Sqlstr = Sqlstr & ",tb1.JB0014 as tb1_JB0014"
        Sqlstr = Sqlstr & ",tb2.JB0911 as tb2_JB0911"
        Sqlstr = Sqlstr & ",tb2.JB0912 as tb2_JB0912"
        Sqlstr = Sqlstr & ",tb2.JB0913 as tb2_JB0913"
        Sqlstr = Sqlstr & ",tb2.JB0914 as tb2_JB0914"
        ' The years from two before to one after gﾈﾝﾄﾞ each go through cm.GetWareki with spaces
        ' removed, and the results repeat on every row as constant columns.
        Sqlstr = Sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sqlstr = Sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sqlstr = Sqlstr & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sqlstr = Sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sqlstr = Sqlstr & ", hm1.TNM as hm1_TNM"
        Sqlstr = Sqlstr & ", hm1.HNM as hm1_HNM"
        Sqlstr = Sqlstr & ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive and hcd otherwise, padded by FM000. For example, oldhcd
        ' 0 and hcd 7 give "007".
        Sqlstr = Sqlstr & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sqlstr = Sqlstr & ", jm1.印刷F as jm1_印刷F"
        Sqlstr = Sqlstr & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sqlstr = Sqlstr & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sqlstr = Sqlstr & ", gm1.GENGO as gm1_GENGO"
        Sqlstr = Sqlstr & ", gm1.SDATE as gm1_SDATE"
        Sqlstr = Sqlstr & ", gm2.GENGO as gm2_GENGO"
        Sqlstr = Sqlstr & ", gm2.SDATE as gm2_SDATE"
        Sqlstr = Sqlstr & ", gm3.GENGO as gm3_GENGO"
        Sqlstr = Sqlstr & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those insurers go
        ' three months back from gﾈﾝｹﾞﾂ and others two. For example, June 2023 gives March for
        ' insurer 150 and April for insurer 500.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' stuki becomes text through the culture's default Date conversion, unlike the yyyyMMdd
        ' strings below.
        Sqlstr = Sqlstr & ",'" & stuki & "' as stuki"
        Sqlstr = Sqlstr & " from JB05081 as tb1"
        ' Inner join: a tb1 row with no tb2 row for its year and TCD is dropped, and several tb2
        ' rows repeat it.
        Sqlstr = Sqlstr & " inner join JB05082 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        Sqlstr = Sqlstr & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sqlstr = Sqlstr & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every column removes exact duplicate rows first. Only rows with HCD 000 and
        ' DIV 'J' match, and distinct rows for the same key each add a result row.
        Sqlstr = Sqlstr & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=" & "000" & " and jm1.DIV='J'"
        ' Each GENGO join takes the ranges holding the fiscal year, the exam month or stuki.
        ' Eight-digit yyyyMMdd text compares in date order, and with no match the gm columns are
        ' null.
        Sqlstr = Sqlstr & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sqlstr = Sqlstr & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sqlstr = Sqlstr & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        Sqlstr = Sqlstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Sqlstr = Sqlstr & " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"
        Sqlstr = Sqlstr & ";"

        Return Sqlstr
    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode keeps quotes and backslashes from ending the single-quoted
        ' literal, and \n becomes a line break in the alert.
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"
        Response.Write(msg)
    End Sub
End Class
