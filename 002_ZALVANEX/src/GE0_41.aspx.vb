' Builds a PDF report for the fiscal year, month, prefecture and insurer held in the session, and
' sends it as the whole HTTP response. Page_Load copies the session values into page fields, then
' calls Sql_Select_Set, which turns those fields into one SELECT string. The rows are bound to the
' report definition GE0印41.rdlc, rendered as PDF and written out. The fields must be filled before
' Sql_Select_Set runs, because the SQL text reads them directly. Any failure is shown to the user
' as a browser alert through JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Threading

''' <summary>
''' A new page instance serves each request, so every field below is refilled from the session on
''' each load and is never carried over.
''' </summary>
Public Class GE0印41
    Inherits System.Web.UI.Page

    Dim guserid As String                       ' ログインユーザーＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer               ' 選択された都道府県
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                  ' 選択された保険者
    Dim gﾈﾝｹﾞﾂ As Date                         ' 選択された年月
    Dim gﾈﾝﾄﾞ As Date                         ' 選択された年度
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk() As String = New String(8) {}  ' 更新チェック用

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' The whole work happens on load: no postback handling exists, and on success the response
    ''' ends before the page's own markup is rendered.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' ｾｯｼｮﾝが無ければタイムアウト
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the response by throwing ThreadAbortException. This happens
            ' outside the Try, so nothing below runs when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' DirectCast throws if the session holds a different type, and this line sits outside
            ' the Try's error alert.
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                                 ' ログインユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                     ' 選択された都道府県
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                        ' 選択された保険者
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                   ' 選択された年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                    ' 選択された年度
        gdiv = pm.gdiv                                       ' 選択されたdiv
        gmenu = pm.gmenu                                     ' 選択されたメニュー
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1          '保険者
        gskbn2 = pm.gskbn2          '支部
        gskbn3 = pm.gskbn3          '作業
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") +
                 gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' Maps the application root to a physical folder. The .rdlc file is therefore looked up
        ' directly in that root folder.
        Dim strPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim tOdbcDbIf As New OdbcDbIf
        Dim Ds As New DataSet("DataSet1")
        Dim rdsDataSource As New ReportDataSource
        ' The SQL is built here, after the fields were copied above, so it reflects this request's
        ' selection.
        Dim sqlstr As String = Sql_Select_Set()
        ' Tracks whether a connection is open, so the error path disconnects only after Connect
        ' succeeded and before the normal Disconnect ran.
        Dim blnConnected As Boolean = False

        Try
            ' 接続                connection，user 名，passﾜｰﾄﾞ
            Call tOdbcDbIf.Connect("kokuho", "kokuho", "<db-password>", -1)
            blnConnected = True
            ' SQL実行
            Ds = tOdbcDbIf.ExecuteSql3(sqlstr, -1)

            ' Reset clears any report definition and data sources already on the viewer, so after
            ' the Add below the report has exactly one source.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = strPath & "GE0印41.rdlc"
            ' This name must equal the dataset name declared inside the .rdlc, or rendering fails.
            ' Tables(0) is the first table returned by the query.
            rdsDataSource.Name = "DataSet1"
            rdsDataSource.Value = Ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rdsDataSource)

            Dim renderedBytes As Byte()
            renderedBytes = ReportViewer1.LocalReport.Render("PDF")
            ' 切断
            Call tOdbcDbIf.Disconnect()
            ' The flag is cleared as soon as Disconnect returns, so a later failure while writing
            ' the response does not disconnect a second time.
            blnConnected = False
            Ds.Dispose()
            rdsDataSource = Nothing
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(renderedBytes)
            ' Response.End throws ThreadAbortException. The first Catch below takes it, so it is
            ' not reported as an error. The runtime raises it again after that handler, so the
            ' request still ends.
            Response.End()

        Catch tex As ThreadAbortException
            '----------------------------------------------------------------------------------
            ' ＰＤＦ表示では認証されない為、こちらが表示される
            '----------------------------------------------------------------------------------
        Catch ex As Exception
            ' On any other exception, the connection is closed only if the flag says it is open.
            ' The message then goes out as an alert written ahead of the normal page markup.
            If blnConnected Then Call tOdbcDbIf.Disconnect()
            ' MSG
            Call JMsgBox("Page_Load", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the full query text with every filter value embedded as a literal. The column
    ''' aliases become the DataTable column names that the report fields bind to, so renaming an
    ''' alias changes what the report sees.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sqlstr As String = ""

        sqlstr = "select "
        ' Every alias is prefixed with its table alias and an underscore. This keeps same-named
        ' columns from different tables apart, such as TNM from hm1 and from tm1.
        sqlstr = sqlstr & " tb1.TUKI as tb1_TUKI"
        sqlstr = sqlstr & ",tb1.NENDO as tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD as tb1_TCD"
        sqlstr = sqlstr & ",tb1.HCD as tb1_HCD"

        '弱視，難聴
        sqlstr = sqlstr & ",tb1.G0E027 as tb1_G0E027"
        sqlstr = sqlstr & ",tb1.G0E028 as tb1_G0E028"
        sqlstr = sqlstr & ",tb1.G0E029 as tb1_G0E029"
        sqlstr = sqlstr & ",tb1.G0E030 as tb1_G0E030"

        '脊柱の側弯症のレントゲン撮影
        sqlstr = sqlstr & ",tb1.G0E040 as tb1_G0E040"
        sqlstr = sqlstr & ",tb1.G0E041 as tb1_G0E041"
        sqlstr = sqlstr & ",tb1.G0E042 as tb1_G0E042"
        sqlstr = sqlstr & ",tb1.G0E043 as tb1_G0E043"
        sqlstr = sqlstr & ",tb1.G0E136 as tb1_G0E136"
        '要指導者
        sqlstr = sqlstr & ",tb1.G0E044 as tb1_G0E044"
        sqlstr = sqlstr & ",tb1.G0E045 as tb1_G0E045"
        sqlstr = sqlstr & ",tb1.G0E046 as tb1_G0E046"
        sqlstr = sqlstr & ",tb1.G0E047 as tb1_G0E047"
        '軽度
        sqlstr = sqlstr & ",tb1.G0E048 as tb1_G0E048"
        sqlstr = sqlstr & ",tb1.G0E049 as tb1_G0E049"
        sqlstr = sqlstr & ",tb1.G0E050 as tb1_G0E050"
        sqlstr = sqlstr & ",tb1.G0E051 as tb1_G0E051"
        sqlstr = sqlstr & ",tb1.G0E052 as tb1_G0E052"
        sqlstr = sqlstr & ",tb1.G0E137 as tb1_G0E137"
        '中等度
        sqlstr = sqlstr & ",tb1.G0E054 as tb1_G0E054"
        sqlstr = sqlstr & ",tb1.G0E055 as tb1_G0E055"
        sqlstr = sqlstr & ",tb1.G0E056 as tb1_G0E056"
        sqlstr = sqlstr & ",tb1.G0E057 as tb1_G0E057"
        sqlstr = sqlstr & ",tb1.G0E058 as tb1_G0E058"
        sqlstr = sqlstr & ",tb1.G0E138 as tb1_G0E138"
        '高度
        sqlstr = sqlstr & ",tb1.G0E060 as tb1_G0E060"
        sqlstr = sqlstr & ",tb1.G0E061 as tb1_G0E061"
        sqlstr = sqlstr & ",tb1.G0E062 as tb1_G0E062"
        sqlstr = sqlstr & ",tb1.G0E063 as tb1_G0E063"
        sqlstr = sqlstr & ",tb1.G0E064 as tb1_G0E064"
        sqlstr = sqlstr & ",tb1.G0E139 as tb1_G0E139"
        '受診後の経過
        sqlstr = sqlstr & ",tb1.G0E066 as tb1_G0E066"
        sqlstr = sqlstr & ",tb1.G0E067 as tb1_G0E067"
        sqlstr = sqlstr & ",tb1.G0E068 as tb1_G0E068"
        sqlstr = sqlstr & ",tb1.G0E069 as tb1_G0E069"
        sqlstr = sqlstr & ",tb1.G0E070 as tb1_G0E070"
        sqlstr = sqlstr & ",tb1.G0E071 as tb1_G0E071"
        sqlstr = sqlstr & ",tb1.G0E072 as tb1_G0E072"
        sqlstr = sqlstr & ",tb1.G0E073 as tb1_G0E073"
        sqlstr = sqlstr & ",tb1.G0E074 as tb1_G0E074"
        sqlstr = sqlstr & ",tb1.G0E075 as tb1_G0E075"
        sqlstr = sqlstr & ",tb1.G0E076 as tb1_G0E076"
        sqlstr = sqlstr & ",tb1.G0E077 as tb1_G0E077"
        sqlstr = sqlstr & ",tb1.G0E078 as tb1_G0E078"
        sqlstr = sqlstr & ",tb1.G0E079 as tb1_G0E079"
        sqlstr = sqlstr & ",tb1.G0E080 as tb1_G0E080"
        sqlstr = sqlstr & ",tb1.G0E081 as tb1_G0E081"
        sqlstr = sqlstr & ",tb1.G0E082 as tb1_G0E082"
        sqlstr = sqlstr & ",tb1.G0E083 as tb1_G0E083"
        sqlstr = sqlstr & ",tb1.G0E084 as tb1_G0E084"
        sqlstr = sqlstr & ",tb1.G0E085 as tb1_G0E085"
        sqlstr = sqlstr & ",tb1.G0E086 as tb1_G0E086"
        sqlstr = sqlstr & ",tb1.G0E087 as tb1_G0E087"
        sqlstr = sqlstr & ",tb1.G0E088 as tb1_G0E088"
        sqlstr = sqlstr & ",tb1.G0E089 as tb1_G0E089"
        sqlstr = sqlstr & ",tb1.G0E090 as tb1_G0E090"
        'その他の疾病と異常
        '1
        sqlstr = sqlstr & ",tb1.G0E140 as tb1_G0E140"
        sqlstr = sqlstr & ",tb1.G0E141 as tb1_G0E141"
        sqlstr = sqlstr & ",tb1.G0E142 as tb1_G0E142"
        sqlstr = sqlstr & ",tb1.G0E143 as tb1_G0E143"
        sqlstr = sqlstr & ",tb1.G0E144 as tb1_G0E144"
        '2
        sqlstr = sqlstr & ",tb1.G0E148 as tb1_G0E148"
        sqlstr = sqlstr & ",tb1.G0E149 as tb1_G0E149"
        sqlstr = sqlstr & ",tb1.G0E150 as tb1_G0E150"

        sqlstr = sqlstr & ",tb1.G0E147 as tb1_G0E147"   '現在，又は過去の疾病又は異常
        sqlstr = sqlstr & ",tb1.G0E162 as tb1_G0E162"   '現在，又は過去の疾病又は異常
        sqlstr = sqlstr & ",tb1.G0E165 as tb1_G0E165"   '現在，又は過去の疾病又は異常

        sqlstr = sqlstr & ",tb1.G0E156 as tb1_G0E156"   '診察所見

        'すべてｺｰﾄﾞ配列追加（20180731）
        sqlstr = sqlstr & ",tb1.G0E004 as tb1_G0E004"
        sqlstr = sqlstr & ",tb1.G0E008 as tb1_G0E008"
        sqlstr = sqlstr & ",tb1.G0E012 as tb1_G0E012"
        sqlstr = sqlstr & ",tb1.G0E016 as tb1_G0E016"
        sqlstr = sqlstr & ",tb1.G0E020 as tb1_G0E020"

        '上段配列追加（20190618）
        sqlstr = sqlstr & ",tb1.G0E177 as tb1_G0E177"
        sqlstr = sqlstr & ",tb1.G0E178 as tb1_G0E178"
        sqlstr = sqlstr & ",tb1.G0E179 as tb1_G0E179"
        '下段配列追加（20190618）
        sqlstr = sqlstr & ",tb1.G0E180 as tb1_G0E180"
        sqlstr = sqlstr & ",tb1.G0E181 as tb1_G0E181"
        sqlstr = sqlstr & ",tb1.G0E182 as tb1_G0E182"

        '処置導入率
        sqlstr = sqlstr & ",tb1.RITU01 as tb1_RITU01"
        sqlstr = sqlstr & ",tb1.RITU02 as tb1_RITU02"
        sqlstr = sqlstr & ",tb1.RITU03 as tb1_RITU03"

        sqlstr = sqlstr & ",tb1.MSG101 as tb1_MSG101"
        sqlstr = sqlstr & ",tb1.MSG102 as tb1_MSG102"
        sqlstr = sqlstr & ",tb1.MSG103 as tb1_MSG103"

        sqlstr = sqlstr & ", hm1.TNM as hm1_TNM"
        sqlstr = sqlstr & ", hm1.HNM as hm1_HNM"
        sqlstr = sqlstr & ", tm1.TNM as tm1_TNM"
        ' Prefers the old insurer code when it is positive and formats either code as three
        ' digits. For example, oldhcd 12 gives "012", and oldhcd 0 with hcd 7 gives "007".
        sqlstr = sqlstr & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sqlstr = sqlstr & ", jm1.印刷F as jm1_印刷F"
        sqlstr = sqlstr & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is sent as text in 24-hour form, such as "14:05:09", not as a time value.
        sqlstr = sqlstr & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sqlstr = sqlstr & ", sm1.NAME as sm1_NAME"
        sqlstr = sqlstr & ", gm1.GENGO as gm1_GENGO"
        sqlstr = sqlstr & ", gm1.SDATE as gm1_SDATE"
        sqlstr = sqlstr & ", gm2.GENGO as gm2_GENGO"
        sqlstr = sqlstr & ", gm2.SDATE as gm2_SDATE"

        sqlstr = sqlstr & " from GETUE0 as tb1"
        sqlstr = sqlstr & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sqlstr = sqlstr & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GROUP BY over every selected column collapses identical status rows before the join.
        ' Only rows with DIV 'G' attach, and distinct status rows for one month and insurer still
        ' multiply the output rows.
        sqlstr = sqlstr & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"

        ' Attaches the creator row with SCD 1 and DIV 'E'. Where none exists, sm1_NAME is null.
        sqlstr = sqlstr & " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='E'"

        ' Picks the GENGO row whose SDATE to EDATE range covers the fiscal-year date (gm1) or the
        ' month date (gm2). The comparison is on yyyyMMdd text, whose character order matches date
        ' order. No match leaves nulls, and overlapping ranges would multiply rows.
        sqlstr = sqlstr & " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        sqlstr = sqlstr & " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"

        ' The Date values are turned into text by Visual Basic's default date conversion, not by
        ' the explicit yyyyMMdd format used in the joins above.
        sqlstr = sqlstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sqlstr = sqlstr & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        sqlstr = sqlstr & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' The numeric literals mean insurer codes 1 through 299, inclusive.
        sqlstr = sqlstr & " and  tb1.HCD between 001 and 299 "

        '保険者抽出（単一か全てか）
        sqlstr = sqlstr & " and  (( " & gikbn1.ToString() & " = 0 "
        sqlstr = sqlstr & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") "
        sqlstr = sqlstr & " or  ( " & gikbn1.ToString() & "= 1 "
        ' The scalar subquery may return at most one row per TCD and HCD. More than one makes the
        ' statement fail, and none yields null, which drops that insurer.
        sqlstr = sqlstr & " and   (select SEL from 保険者マスタ where "
        sqlstr = sqlstr & " TCD = tb1.TCD and"
        sqlstr = sqlstr & " HCD = tb1.HCD) "
        sqlstr = sqlstr & " = 1)) "

        ' Output is sorted by prefecture then insurer code, which is the order the report receives
        ' its rows in.
        sqlstr = sqlstr & " order by tb1.tcd, tb1.hcd"

        sqlstr = sqlstr & ";"

        Return sqlstr
    End Function

    '************************************************************************************************
    '　処理概要   :  MsgBox
    '　引数　     : （I）pMsg1：メッセージ
    '　戻り値　   : なし
    '************************************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Removes CR, LF and both quote characters from the message, so it cannot end the
        ' single-quoted JavaScript string early. pMsg1 is left as is and receives the literal
        ' "Page_Load".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        Dim strScript As String = "<script language=javascript>"
        ' The Visual Basic text "\n" is a plain backslash and n. JavaScript reads that as a line
        ' break, so the alert shows two lines.
        strScript += "alert('" & pMsg1 + "\n" + pMsg2 & "');"
        strScript += "</script>"
        ' Written straight into the response during load, so the script lands before the page's
        ' rendered markup.
        Response.Write(strScript)
    End Sub

End Class
