' Builds one SELECT over JBNC12 and its related master, status and era tables, runs it over ODBC,
' binds the first result table to a local RDLC report and streams that report back as a PDF.
' Page_Load drives the whole flow. It copies the session parameter bundle into the page fields,
' which Sql_Select_Set then reads, so those fields must be filled before the SQL is built.
' Exceptions other than the thread abort raised by Response.End are shown through JMsgBox as a
' browser alert, and the ODBC connection is closed in the Finally block.
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing.Printing


Public Class JBC12印
    Inherits System.Web.UI.Page

    Private guserid As String                   'ユーザーＩＤ
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer           '都道府県コード
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer              '保険者コード
    Private gﾈﾝｹﾞﾂ As Date                      '年月
    Private gﾈﾝﾄﾞ As Date                      '年度
    Private gdiv As Integer                     '区分
    Private gmenu As String                     'パスワード
    Private gikbn1 As Integer                   '一覧表印刷順序区分１
    Private gikbn2 As Integer                   '一覧表印刷順序区分２
    Private gikbn3 As Integer                   '一覧表印刷順序区分３
    Private gskbn1 As String                    '一覧表集計区分１
    Private gskbn2 As String                    '一覧表集計区分２
    Private gskbn3 As String                    '一覧表集計区分３
    ''' <summary>
    ''' Key made in Page_Load from the fiscal year (yyyy), month (yyyyMM), prefecture (d2), insurer
    ''' (d3) and division (d2); for example 2017, 2018-01, 5, 12 and 3 give "20172018010501203".
    ''' </summary>
    Private gchkkey As String

    ''' <summary>
    ''' Nine slots, indexes 0 to 8.
    ''' </summary>
    Private gupdchk(8) As String                '更新ﾁｪｯｸ

    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim savePath As String
        Dim objOdbc As OdbcDbIf
        Dim ds As DataSet
        Dim dsRpt As ReportDataSource
        Dim sqlString As String

        '-------------------------------------
        ' 初期処理
        '-------------------------------------
        'セッションがタイムアウトの場合
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response by throwing a thread abort, so
            ' the code below does not run for an expired session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                        'ユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '都道府県コード
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ          '保険者コード
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                          '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                              '年度
        gdiv = pm.gdiv                              '区分
        gmenu = pm.gmenu                             'パスワード
        gikbn1 = pm.gikbn1                          '一覧表印刷順序区分１
        gikbn2 = pm.gikbn2                          '一覧表印刷順序区分２
        gikbn3 = pm.gikbn3                          '一覧表印刷順序区分３
        gskbn1 = pm.gskbn1                          '一覧表集計区分１
        gskbn2 = pm.gskbn2                          '一覧表集計区分２
        gskbn3 = pm.gskbn3                          '一覧表集計区分３

        ' Every part is zero-padded to a fixed width, so the key always has the same length for
        ' in-range codes.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical root of the application; the .rdlc report file is loaded from this folder.
        savePath = Context.Current.Server.MapPath(Request.ApplicationPath & "/")
        objOdbc = New OdbcDbIf
        ds = New DataSet("DataSet1")
        dsRpt = New ReportDataSource
        sqlString = Sql_Select_Set()

        Try
            objOdbc.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' The DataSet created above is replaced by the one the query returns.
            ds = objOdbc.ExecuteSql3(sqlString, -1)

            ' Reset clears any earlier report definition and data sources, so the Add below does
            ' not stack a second source on a reused viewer.
            ReportViewer1.Reset()                                                           'Report Viewer のリセット
            ReportViewer1.LocalReport.ReportPath = savePath + "JBC12印.rdlc"

            ' This name must match the dataset name used inside the RDLC definition, or the report
            ' finds no data.
            dsRpt.Name = "DataSet1"
            dsRpt.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(dsRpt)
            '出力
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The report was rendered to PDF bytes with default device settings. No file name
            ' header is sent, so the browser receives the bytes as an inline PDF.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End throws ThreadAbortException; the empty handler below catches it so it
            ' does not reach JMsgBox as an error.
            Response.End()
            ds.Dispose()

            dsRpt = Nothing
        Catch ex2 As System.Threading.ThreadAbortException
        Catch ex As Exception
            '２重trap回避
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs even after the abort from Response.End, so the connection is released on
            ' success and on failure.
            objOdbc.Disconnect()
        End Try

    End Sub

    'Sql文設定
    Private Function Sql_Select_Set() As String
        Dim sql As String = ""

        ' And binds tighter than Or, so the three-month offset applies to insurer codes 1 to 299,
        ' 0 and 999, and every other code gets two months. For example, month 2018-01-01 with
        ' insurer 12 gives 2017-10-01, and insurer 300 gives 2017-11-01.
        Dim dateS As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' Each column alias carries its table prefix, so same-named columns such as TNM from hm1
        ' and tm1 stay distinct in the result table.
        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.JB1014 as tb1_JB1014"
        sql += ",tb1.JB1015 as tb1_JB1015"
        sql += ",tb1.JB1016 as tb1_JB1016"
        sql += ",tb1.JB1018 as tb1_JB1018"
        sql += ",tb1.JB1017 as tb1_JB1017"
        sql += ",tb1.JB1019 as tb1_JB1019"
        sql += ",tb1.JB2014 as tb1_JB2014"
        sql += ",tb1.JB2015 as tb1_JB2015"
        sql += ",tb1.JB2018 as tb1_JB2018"
        sql += ",tb1.JB2017 as tb1_JB2017"
        sql += ",tb1.JB2019 as tb1_JB2019"
        sql += ",tb1.JB3014 as tb1_JB3014"
        sql += ",tb1.JB3015 as tb1_JB3015"
        sql += ",tb1.JB3018 as tb1_JB3018"
        sql += ",tb1.JB3017 as tb1_JB3017"
        sql += ",tb1.JB3019 as tb1_JB3019"
        sql += ",tb1.JB4015 as tb1_JB4015"
        sql += ",tb1.JB4016 as tb1_JB4016"
        sql += ",tb1.JB4018 as tb1_JB4018"
        sql += ",tb1.JB4014 as tb1_JB4014"
        sql += ",tb1.JB4017 as tb1_JB4017"
        '≪254 ADD START≫
        sql += ",tb1.JB4019 as tb1_JB4019"
        '≪254 ADD E N D≫
        sql += ",tb1.JB1040 as tb1_JB1040"
        sql += ",tb1.JB1041 as tb1_JB1041"
        sql += ",tb1.JB2016 as tb1_JB2016"
        sql += ",tb1.JB2040 as tb1_JB2040"
        sql += ",tb1.JB2041 as tb1_JB2041"
        sql += ",tb1.JB3016 as tb1_JB3016"
        sql += ",tb1.JB3040 as tb1_JB3040"
        sql += ",tb1.JB3041 as tb1_JB3041"
        sql += ",tb1.JB4040 as tb1_JB4040"
        sql += ",tb1.JB4041 as tb1_JB4041"
        '2015/03
        sql += ",tb1.JB1042 as tb1_JB1042"
        sql += ",tb1.JB6014 as tb1_JB6014"
        sql += ",tb1.JB6015 as tb1_JB6015"
        sql += ",tb1.JB6016 as tb1_JB6016"
        sql += ",tb1.JB6017 as tb1_JB6017"
        sql += ",tb1.JB6040 as tb1_JB6040"
        sql += ",tb1.JB6018 as tb1_JB6018"
        sql += ",tb1.JB6041 as tb1_JB6041"
        sql += ",tb1.JB6019 as tb1_JB6019"
        '2015/03
        sql += ",tb1.JB7014 as tb1_JB7014"

        'ADD 2018/01/12 02-08
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ' With Wareki02 above, these literal columns give the era-year labels for two years before
        ' through one year after the fiscal year, spaces removed, repeated on every row.
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"


        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when it is positive, otherwise the current one, padded to
        ' three digits; 7 becomes "007".
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql += ", jm1.印刷F as jm1_印刷F"
        sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"

        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"

        ' The Date is joined into the string with the default conversion, so its text format
        ' follows the current culture.
        sql += ",'" & dateS & "' as stuki"

        '必須テーブルを記述
        sql += " from JBNC12 as tb1"

        '必須テーブルにリンクするテーブルを記述
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column removes duplicate status rows so the join does not
        ' multiply tb1 rows. The match is always the prefecture-level row (HCD 000, DIV 'J'),
        ' whatever tb1.HCD is.
        sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        'ADD 2018/02/27 
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join picks the era whose SDATE–EDATE range covers one date, compared as
        ' yyyyMMdd strings: gm1 the fiscal year, gm2 the month and gm3 dateS. If no era covers the
        ' date, the left join leaves those columns null.
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & dateS.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dateS.ToString("yyyyMMdd") & "'"

        'Where条件を記述
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & _
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        'Order By句の記述
        sql += " ORDER BY  tb1.DIV ASC"
        sql += ";"

        ' The where clause limits rows to the session's fiscal year, prefecture and insurer only.
        ' gdiv does not filter, so every DIV is returned in ascending order.
        Sql_Select_Set = sql

        Return Sql_Select_Set

    End Function

#Region "メッセージボックス処理"
    '//==============================================================
    '//機能:メッセージボックスを表示する
    '//引数:メッセージボックスに表示する文字列
    '//戻値:なし
    '//==============================================================
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String

        '---------------------------------------------------------------------------------------
        'OnLoadでのスクリプト実行になるため最後にRegisterStartupScriptする必要あり
        '---------------------------------------------------------------------------------------
        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks, so the caller's label and the
        ' exception text stay inside the alert literal, shown on two lines.
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"

        Response.Write(msg)

    End Sub
#End Region

End Class
