' Builds the GE0印42.rdlc PDF with the same flow as the GE0印41 page. Page_Load copies the session
' values into fields, Sql_Select_Set builds the query from them, and the result table is bound to
' the report and rendered as the whole response. This query selects a smaller set of GETUE0
' columns with the same joins and filters. Failures surface as a browser alert via JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Threading

''' <summary>
''' Fields are per request and are refilled from the session on every load.
''' </summary>
Public Class GE0印42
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

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' ｾｯｼｮﾝが無ければタイムアウト
        If Session("Param") Is Nothing Then
            ' The redirect throws ThreadAbortException outside the Try, so the rest of the load is
            ' skipped when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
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
        ' The report definition is expected in the application's root folder.
        Dim strPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim tOdbcDbIf As New OdbcDbIf
        Dim Ds As New DataSet("DataSet1")
        Dim rdsDataSource As New ReportDataSource
        ' The query text is built only after the fields above are set, since it reads them
        ' directly.
        Dim sqlstr As String = Sql_Select_Set()

        Try
            ' 接続                connection，user 名，passﾜｰﾄﾞ
            Call tOdbcDbIf.Connect("kokuho", "kokuho", "<db-password>", -1)
            ' SQL実行
            Ds = tOdbcDbIf.ExecuteSql3(sqlstr, -1)

            ' Clearing the viewer first keeps exactly one data source, the one added below.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = strPath & "GE0印42.rdlc"
            ' Must match the dataset name declared in GE0印42.rdlc. The first table of the query
            ' result supplies the rows.
            rdsDataSource.Name = "DataSet1"
            rdsDataSource.Value = Ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rdsDataSource)

            Dim renderedBytes As Byte()
            renderedBytes = ReportViewer1.LocalReport.Render("PDF")
            ' 切断
            Call tOdbcDbIf.Disconnect()
            Ds.Dispose()
            rdsDataSource = Nothing
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(renderedBytes)
            ' Response.End throws ThreadAbortException, which the first Catch takes so it is not
            ' alerted. The runtime raises it again afterwards, so the response still ends after
            ' the PDF bytes.
            Response.End()

        Catch tex As ThreadAbortException
            '----------------------------------------------------------------------------------
            ' ＰＤＦ表示では認証されない為、こちらが表示される
            '----------------------------------------------------------------------------------
        Catch ex As Exception
            ' 切断
            Call tOdbcDbIf.Disconnect()
            ' MSG
            Call JMsgBox("Page_Load", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the query text with the filter values embedded as literals. The aliases, prefixed
    ''' with the table alias, become the column names the report fields bind to.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sqlstr As String = ""

        sqlstr = "select "
        sqlstr = sqlstr & " tb1.TUKI as tb1_TUKI"
        sqlstr = sqlstr & ",tb1.NENDO as tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD as tb1_TCD"
        sqlstr = sqlstr & ",tb1.HCD as tb1_HCD"

        sqlstr = sqlstr & ",tb1.G0E162 as tb1_G0E162"
        sqlstr = sqlstr & ",tb1.G0E165 as tb1_G0E165"
        sqlstr = sqlstr & ",tb1.G0E004 as tb1_G0E004"
        sqlstr = sqlstr & ",tb1.G0E008 as tb1_G0E008"
        sqlstr = sqlstr & ",tb1.G0E012 as tb1_G0E012"
        sqlstr = sqlstr & ",tb1.G0E016 as tb1_G0E016"
        sqlstr = sqlstr & ",tb1.G0E020 as tb1_G0E020"

        sqlstr = sqlstr & ",tb1.MSG101 as tb1_MSG101"
        sqlstr = sqlstr & ",tb1.MSG102 as tb1_MSG102"
        sqlstr = sqlstr & ",tb1.MSG103 as tb1_MSG103"

        sqlstr = sqlstr & ", hm1.TNM as hm1_TNM"
        sqlstr = sqlstr & ", hm1.HNM as hm1_HNM"
        sqlstr = sqlstr & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when positive, else the current one, always three digits. For
        ' example, oldhcd 0 with hcd 45 gives "045".
        sqlstr = sqlstr & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sqlstr = sqlstr & ", jm1.印刷F as jm1_印刷F"
        sqlstr = sqlstr & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sqlstr = sqlstr & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sqlstr = sqlstr & ", sm1.NAME as sm1_NAME"
        sqlstr = sqlstr & ", gm1.GENGO as gm1_GENGO"
        sqlstr = sqlstr & ", gm1.SDATE as gm1_SDATE"
        sqlstr = sqlstr & ", gm2.GENGO as gm2_GENGO"
        sqlstr = sqlstr & ", gm2.SDATE as gm2_SDATE"

        sqlstr = sqlstr & " from GETUE0 as tb1"
        sqlstr = sqlstr & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sqlstr = sqlstr & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Identical status rows are collapsed by the GROUP BY. Only DIV 'G' rows join, and
        ' differing rows for the same month and insurer still multiply the output.
        sqlstr = sqlstr & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"

        sqlstr = sqlstr & " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='E'"

        ' Matches the GENGO range covering each date by comparing yyyyMMdd text. No match gives
        ' null era columns.
        sqlstr = sqlstr & " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        sqlstr = sqlstr & " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"

        ' The dates are embedded using Visual Basic's default conversion, not an explicit format.
        sqlstr = sqlstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sqlstr = sqlstr & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        sqlstr = sqlstr & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' Limits rows to insurer codes 1 through 299, inclusive.
        sqlstr = sqlstr & " and  tb1.HCD between 001 and 299 "

        '保険者抽出（単一か全てか）
        sqlstr = sqlstr & " and  (( " & gikbn1.ToString() & " = 0 "
        sqlstr = sqlstr & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") "
        sqlstr = sqlstr & " or  ( " & gikbn1.ToString() & "= 1 "
        ' The subquery must yield at most one SEL per insurer, or the statement fails.
        sqlstr = sqlstr & " and   (select SEL from 保険者マスタ where "
        sqlstr = sqlstr & " TCD = tb1.TCD and"
        sqlstr = sqlstr & " HCD = tb1.HCD) "
        sqlstr = sqlstr & " = 1)) "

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
        ' Stripping line breaks and quotes keeps the text inside the single-quoted JavaScript
        ' string.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        Dim strScript As String = "<script language=javascript>"
        ' The literal backslash-n becomes a line break inside the alert.
        strScript += "alert('" & pMsg1 + "\n" + pMsg2 & "');"
        strScript += "</script>"
        Response.Write(strScript)
    End Sub

End Class
