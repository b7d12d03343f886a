' Builds one PDF report per request. Page_Load copies the session parameters into the page fields,
' then Sql_Select_Set reads those fields to build a SELECT over GETUE0 joined to several lookup
' tables. The query runs over ODBC, and its first table feeds the local report GE0印51.rdlc. That
' report is rendered to PDF and written straight to the response. A missing session redirects to
' the login page, and other errors are shown through a script alert.
Imports Microsoft.Reporting.WebForms

Public Class GE0印51
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page controls declared with WithEvents. Only ReportViewer1 is used in code, as the rendering
    ''' engine for the report.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    '共通パラメータ
    Dim guserid As String                       'ﾕｰｻﾞID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                'ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                  '保険者番号
    ''' <summary>
    ''' Only the year and month of this value reach the check key. The joins to GENGO use its full
    ''' yyyyMMdd form.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                          '年月
    Dim gﾈﾝﾄﾞ As Date                           '年度
    Dim gdiv As Integer                         '作業区分NO
    Dim gmenu As String                         'ﾒﾆｭｰ選択値
    Dim gikbn1 As Integer                       '対象argﾄﾞﾛｯﾌﾟ選択HCD
    Dim gikbn2 As Integer                       '対象argﾄﾞﾛｯﾌﾟ選択sub
    Dim gikbn3 As Integer                       '対象argﾄﾞﾛｯﾌﾟ選択TYPE
    Dim gskbn1 As String                      '作業区分1
    Dim gskbn2 As String                      '作業区分2
    Dim gskbn3 As String                      '作業区分3
    Dim gchkkey As String                       'ﾁｪｯｸキー
    ''' <summary>
    ''' VB sizes arrays by their upper bound, so this array holds nine elements, indexed 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String                    '出力後ﾁｪｯｸAry

    Dim cm As New ClsCommon                     'クラス
    ''' <summary>
    ''' Stays Nothing until Page_Load copies it from Session("Param"). Every g field below is filled
    ''' from it, so Sql_Select_Set must not run before that copy.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = Nothing  '共通クラスパラメータレイアウト

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッション情報破棄の場合は再度ログイン画面に戻す
        If Session("Param") Is Nothing Then
            ' Redirect with its default arguments ends the response by throwing
            ' ThreadAbortException, so the field copying below runs only when a session exists.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                            'ﾕｰｻﾞｰID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ        'ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ          '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                             '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                              '年度
        gdiv = pm.gdiv                                  '作業区分NO
        gmenu = pm.gmenu                                'ﾒﾆｭｰ選択値
        gikbn1 = pm.gikbn1                              '対象argﾄﾞﾛｯﾌﾟ選択HCD
        gikbn2 = pm.gikbn2                              '対象argﾄﾞﾛｯﾌﾟ選択sub
        gikbn3 = pm.gikbn3                              '対象argﾄﾞﾛｯﾌﾟ選択TYPE
        gskbn1 = pm.gskbn1                            '作業区分1
        gskbn2 = pm.gskbn2                            '作業区分2
        gskbn3 = pm.gskbn3                            '作業区分3

        ' Concatenates fixed-width parts. For example, year 2023, month 2023-05, prefecture 7,
        ' insurer 12 and division 3 give "2023" & "202305" & "07" & "012" & "03" =
        ' "20232023050701203".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2") 'ﾁｪｯｸキー

        Dim psMapPath As String
        ' Maps the application root with a trailing slash, so the report file name can be appended
        ' directly to form a physical path.
        psMapPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim oDb As New OdbcDbIf
        Dim oDataSet As New DataSet("DataSet1")       'データセット
        Dim rds As New ReportDataSource
        Dim strSQL As String
        ' Built here, after the fields above are set, because the SQL text embeds their current
        ' values.
        strSQL = Sql_Select_Set()

        Try
            ' The Finally block calls Disconnect whether the query, the render or the write fails.
            oDb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            'Access
            oDataSet = oDb.ExecuteSql3(strSQL, -1)

            'ReportViewer リセット処理(前に表示した内容を一旦なかった事にする)
            ReportViewer1.Reset()

            'ReportViewerの設定
            ReportViewer1.LocalReport.ReportPath = psMapPath & "GE0印51.rdlc"      'リポートフォーム設定
            ' The name must match the dataset name defined inside the rdlc file, or the report
            ' finds no data for its fields.
            rds.Name = "DataSet1"
            ' Only the first result table is bound. With no matching rows, the report renders with
            ' an empty dataset.
            rds.Value = oDataSet.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'PDF形式に設定
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing,
                                                               Nothing, Nothing)

            'ブラウザに画面を表示(PDF)（コントロールを使用しない場合）
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' End stops the request by throwing ThreadAbortException. That exception is caught at
            ' 93, so the statements after this line in the Try are not reached.
            Response.End()

            oDataSet.Dispose()
            rds = Nothing

        Catch exThread As Threading.ThreadAbortException
            ' Catching the abort separately keeps the normal end of a successful download from
            ' reaching the general handler and producing an alert.
            Dim ex As Threading.ThreadAbortException = exThread
        Catch ex As Exception
            ' Sends any other failure to the browser as an alert, with the method name on the
            ' first line and the exception text on the second.
            JMsgBox("Page_Load", ex.Message)
        Finally
            'Close
            oDb.Disconnect()
        End Try

    End Sub


    '==========================================================================================
    '　機能：レポートの項目を設定するセレクト文を作成する関数
    '　戻値：作成したSelect文
    '==========================================================================================
    Private Function Sql_Select_Set() As String
        ' The SQL text is produced by concatenation. Each date and number is formatted into the
        ' string from the page fields, so the result depends on Page_Load having run first.
        Dim strSQL As String = ""

        strSQL = "select "

        strSQL += " tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.G0E183 as tb1_G0E183"
        strSQL += ",tb1.G0E029 as tb1_G0E029"
        strSQL += ",tb1.G0E030 as tb1_G0E030"
        strSQL += ",tb1.G0E040 as tb1_G0E040"
        strSQL += ",tb1.G0E041 as tb1_G0E041"
        strSQL += ",tb1.G0E042 as tb1_G0E042"
        strSQL += ",tb1.G0E043 as tb1_G0E043"
        strSQL += ",tb1.G0E136 as tb1_G0E136"
        strSQL += ",tb1.G0E044 as tb1_G0E044"
        strSQL += ",tb1.G0E045 as tb1_G0E045"
        strSQL += ",tb1.G0E046 as tb1_G0E046"
        strSQL += ",tb1.G0E047 as tb1_G0E047"
        strSQL += ",tb1.G0E048 as tb1_G0E048"
        strSQL += ",tb1.G0E049 as tb1_G0E049"
        strSQL += ",tb1.G0E050 as tb1_G0E050"
        strSQL += ",tb1.G0E051 as tb1_G0E051"
        strSQL += ",tb1.G0E052 as tb1_G0E052"
        strSQL += ",tb1.G0E137 as tb1_G0E137"
        strSQL += ",tb1.G0E054 as tb1_G0E054"
        strSQL += ",tb1.G0E055 as tb1_G0E055"
        strSQL += ",tb1.G0E056 as tb1_G0E056"
        strSQL += ",tb1.G0E057 as tb1_G0E057"
        strSQL += ",tb1.G0E058 as tb1_G0E058"
        strSQL += ",tb1.G0E138 as tb1_G0E138"
        strSQL += ",tb1.G0E060 as tb1_G0E060"
        strSQL += ",tb1.G0E061 as tb1_G0E061"
        strSQL += ",tb1.G0E062 as tb1_G0E062"
        strSQL += ",tb1.G0E063 as tb1_G0E063"
        strSQL += ",tb1.G0E064 as tb1_G0E064"
        strSQL += ",tb1.G0E139 as tb1_G0E139"
        strSQL += ",tb1.G0E066 as tb1_G0E066"
        strSQL += ",tb1.G0E067 as tb1_G0E067"
        strSQL += ",tb1.G0E068 as tb1_G0E068"
        strSQL += ",tb1.G0E069 as tb1_G0E069"
        strSQL += ",tb1.G0E070 as tb1_G0E070"
        strSQL += ",tb1.G0E071 as tb1_G0E071"
        strSQL += ",tb1.G0E072 as tb1_G0E072"
        strSQL += ",tb1.G0E073 as tb1_G0E073"
        strSQL += ",tb1.G0E074 as tb1_G0E074"
        strSQL += ",tb1.G0E075 as tb1_G0E075"
        strSQL += ",tb1.G0E076 as tb1_G0E076"
        strSQL += ",tb1.G0E077 as tb1_G0E077"
        strSQL += ",tb1.G0E078 as tb1_G0E078"
        strSQL += ",tb1.G0E079 as tb1_G0E079"
        strSQL += ",tb1.G0E080 as tb1_G0E080"
        strSQL += ",tb1.G0E081 as tb1_G0E081"
        strSQL += ",tb1.G0E082 as tb1_G0E082"
        strSQL += ",tb1.G0E083 as tb1_G0E083"
        strSQL += ",tb1.G0E084 as tb1_G0E084"
        strSQL += ",tb1.G0E085 as tb1_G0E085"
        strSQL += ",tb1.G0E086 as tb1_G0E086"
        strSQL += ",tb1.G0E087 as tb1_G0E087"
        strSQL += ",tb1.G0E088 as tb1_G0E088"
        strSQL += ",tb1.G0E089 as tb1_G0E089"
        strSQL += ",tb1.G0E090 as tb1_G0E090"
        strSQL += ",tb1.G0E140 as tb1_G0E140"
        strSQL += ",tb1.G0E141 as tb1_G0E141"
        strSQL += ",tb1.G0E142 as tb1_G0E142"
        strSQL += ",tb1.G0E143 as tb1_G0E143"
        strSQL += ",tb1.G0E144 as tb1_G0E144"
        strSQL += ",tb1.G0E148 as tb1_G0E148"
        strSQL += ",tb1.G0E149 as tb1_G0E149"
        strSQL += ",tb1.G0E150 as tb1_G0E150"
        strSQL += ",tb1.G0E147 as tb1_G0E147"
        strSQL += ",tb1.G0E162 as tb1_G0E162"
        strSQL += ",tb1.G0E165 as tb1_G0E165"
        strSQL += ",tb1.G0E156 as tb1_G0E156"
        strSQL += ",tb1.G0E004 as tb1_G0E004"
        strSQL += ",tb1.G0E008 as tb1_G0E008"
        strSQL += ",tb1.G0E012 as tb1_G0E012"
        strSQL += ",tb1.G0E016 as tb1_G0E016"
        strSQL += ",tb1.G0E020 as tb1_G0E020"
        strSQL += ",tb1.G0E177 as tb1_G0E177"
        strSQL += ",tb1.G0E178 as tb1_G0E178"
        strSQL += ",tb1.G0E179 as tb1_G0E179"
        strSQL += ",tb1.G0E180 as tb1_G0E180"
        strSQL += ",tb1.G0E181 as tb1_G0E181"
        strSQL += ",tb1.G0E182 as tb1_G0E182"
        strSQL += ",tb1.G0E184 as tb1_G0E184"
        strSQL += ",tb1.RITU01 as tb1_RITU01"
        strSQL += ",tb1.RITU02 as tb1_RITU02"
        strSQL += ",tb1.RITU03 as tb1_RITU03"
        strSQL += ",tb1.MSG101 as tb1_MSG101"
        strSQL += ",tb1.MSG102 as tb1_MSG102"
        strSQL += ",tb1.MSG103 as tb1_MSG103"
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Gives a three-digit, zero-padded insurer code and prefers oldhcd when it is positive.
        ' For example, oldhcd 5 gives "005". Otherwise hcd 12 gives "012".
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL += ", sm1.NAME as sm1_NAME"
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += " from GETUE0 as tb1"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column removes exact duplicate rows of 状況F. Rows that still
        ' differ in 印刷F or the check date or time each match, so they would repeat the GETUE0 row.
        ' The DIV='G' test sits in the join condition, so a missing status row leaves these
        ' columns null instead of dropping the row.
        strSQL += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        strSQL += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='E'"
        ' Picks the GENGO row whose date range covers the year value, compared as yyyyMMdd text.
        ' For example, 2023-04-01 becomes '20230401'. No covering row leaves gm1 null, and
        ' overlapping rows would repeat the result rows.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' These NENDO and TUKI comparisons build their text with VB's default Date-to-String
        ' conversion, not the explicit formats used in the joins above.
        strSQL += " " & " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" _
            & " " & " and  tb1.TUKI = " & " '" & gﾈﾝｹﾞﾂ & "'" _
            & " " & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & " " & " and  tb1.HCD between 001 and 299" _
            & " " & " and  (( " & gikbn1.ToString & " = 0 " & " and  tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" _
            & " " & " or  ( " & gikbn1.ToString & "= 1 " & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        ' The ordering fixes the sequence in which the report receives its rows.
        strSQL += " order by tb1.tcd, tb1.hcd"
        strSQL += ";"

        Sql_Select_Set = strSQL

    End Function

    ''' <summary>
    ''' Writes the script into the response during Page_Load, so it is emitted ahead of the page
    ''' markup and the alert runs as the page loads.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msTxt As String

        'メッセージを作成します。
        msTxt = "<script language=javascript>"
        ' The message is placed inside a single-quoted JavaScript string, escaped so quotes and
        ' line breaks in it cannot end that string. "\n" is sent as written and becomes a line
        ' break only inside alert.
        msTxt = msTxt & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msTxt = msTxt & "</script>"

        '画面にメッセージを表示します。
        Response.Write(msTxt)
    End Sub

End Class
