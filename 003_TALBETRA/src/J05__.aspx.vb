' Renders a PDF on page load from one JISY06公 row and writes it straight to the browser. Page_Load
' copies the session's shared parameters into fields, and Sql_Select_Set builds the query from
' them. The first result table feeds the local report J05公印.rdlc as DataSet1. The query also adds
' master names, era rows and era-year labels as extra columns. Failures other than the response
' ending are shown as a JavaScript alert written into the output.
Partial Public Class J05公印
    Inherits System.Web.UI.Page

    Private guserid As String                   'ログインＩＤ
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer           '導入予定地都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer             '導入予定地保険者番号
    Private gﾈﾝｹﾞﾂ As Date                      '年月
    Private gﾈﾝﾄﾞ As Date                        '年度
    ''' <summary>
    ''' The division becomes the last two digits of gchkkey.
    ''' </summary>
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer                   '一時保存区分
    Private gikbn2 As Integer                   '一時保存区分
    Private gikbn3 As Integer                   '一時保存区分
    Private gskbn1 As String                    '年度・都道府県番号・保険者番号
    Private gskbn2 As String                    '年度・都道府県番号・保険者番号
    Private gskbn3 As String                    '年度・都道府県番号・保険者番号
    Private gchkkey As String                   'Session("key")
    ''' <summary>
    ''' Upper bound 8, so the array holds nine entries.
    ''' </summary>
    Private gupdchk(8) As String                '更新チェックデータ（更新前）

    Private cm As New ClsCommon
    ''' <summary>
    ''' Replaced on every load by the Param_Struct held in Session("Param").
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        '共通情報の取得
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the response here, so the fields below are never filled from
            ' a missing session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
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
        'チェックキー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '--------------------------------------------------------------------------------

        'report server/bin フォルダのパスを取得する
        Dim sv_path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        'データベースに接続
        Dim odbc As New OdbcDbIf

        'レポート用データセット作成
        Dim ds As New DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource

        'select文作成
        Dim sqlstr As String = Sql_Select_Set()

        Try
            '接続
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)

            'sql実行
            ds = odbc.ExecuteSql3(sqlstr, -1)

            'Reportパス指定
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = sv_path & "J05公印.rdlc"

            'データをレポート用データセットに設定
            rds.Name = "DataSet1"
            ' Only the first result table is bound. The name DataSet1 must match the data set name
            ' inside the .rdlc.
            rds.Value = ds.Tables(0)

            'レポートにデータソースを設定
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'レポートのPDF作成
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim fileNameExtention As String = Nothing
            Dim streamIds As String() = Nothing
            Dim warnings As Microsoft.Reporting.WebForms.Warning() = Nothing

            'レンダリング
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, _
                                    mimeType, encoding, fileNameExtention, _
                                    streamIds, warnings)
            'ブラウザに出力
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException. The first Catch
            ' swallows it, so a finished download is not reported as an error.
            Response.End()

            ds.Dispose()
            rds = Nothing
        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            '切断
            odbc.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the report's single SELECT. It returns every J0xxx amount from JISY06公 with a tb1_
    ''' prefix. It adds text computed in VB as literal columns and joins master and era rows. Each
    ''' returned row thus carries everything the report prints.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim wrkSql As String
        wrkSql = ""

        '集計テーブルから金額をとる
        wrkSql = "select "
        wrkSql &= " tb1.NENDO as tb1_NENDO"
        wrkSql &= ",tb1.TCD as tb1_TCD"
        wrkSql &= ",tb1.HCD as tb1_HCD"
        wrkSql &= ",tb1.J0011 as tb1_J0011"
        wrkSql &= ",tb1.J0012 as tb1_J0012"
        wrkSql &= ",tb1.J0013 as tb1_J0013"
        wrkSql &= ",tb1.J0016 as tb1_J0016"
        wrkSql &= ",tb1.J0021 as tb1_J0021"
        wrkSql &= ",tb1.J0022 as tb1_J0022"
        wrkSql &= ",tb1.J0023 as tb1_J0023"
        wrkSql &= ",tb1.J0026 as tb1_J0026"
        wrkSql &= ",tb1.J0032 as tb1_J0032"
        wrkSql &= ",tb1.J0042 as tb1_J0042"
        wrkSql &= ",tb1.J0051 as tb1_J0051"
        wrkSql &= ",tb1.J0052 as tb1_J0052"
        wrkSql &= ",tb1.J0053 as tb1_J0053"
        wrkSql &= ",tb1.J0056 as tb1_J0056"
        wrkSql &= ",tb1.J0061 as tb1_J0061"
        wrkSql &= ",tb1.J0062 as tb1_J0062"
        wrkSql &= ",tb1.J0063 as tb1_J0063"
        wrkSql &= ",tb1.J0066 as tb1_J0066"
        wrkSql &= ",tb1.J0071 as tb1_J0071"
        wrkSql &= ",tb1.J0072 as tb1_J0072"
        wrkSql &= ",tb1.J0073 as tb1_J0073"
        wrkSql &= ",tb1.J0076 as tb1_J0076"
        wrkSql &= ",tb1.J0081 as tb1_J0081"
        wrkSql &= ",tb1.J0082 as tb1_J0082"
        wrkSql &= ",tb1.J0083 as tb1_J0083"
        wrkSql &= ",tb1.J0086 as tb1_J0086"
        wrkSql &= ",tb1.J0091 as tb1_J0091"
        wrkSql &= ",tb1.J0092 as tb1_J0092"
        wrkSql &= ",tb1.J0093 as tb1_J0093"
        wrkSql &= ",tb1.J0096 as tb1_J0096"
        wrkSql &= ",tb1.J0101 as tb1_J0101"
        wrkSql &= ",tb1.J0102 as tb1_J0102"
        wrkSql &= ",tb1.J0103 as tb1_J0103"
        wrkSql &= ",tb1.J0106 as tb1_J0106"
        wrkSql &= ",tb1.J0111 as tb1_J0111"
        wrkSql &= ",tb1.J0112 as tb1_J0112"
        wrkSql &= ",tb1.J0113 as tb1_J0113"
        wrkSql &= ",tb1.J0114 as tb1_J0114"
        wrkSql &= ",tb1.J0115 as tb1_J0115"
        wrkSql &= ",tb1.J0121 as tb1_J0121"
        wrkSql &= ",tb1.J0122 as tb1_J0122"
        wrkSql &= ",tb1.J0123 as tb1_J0123"
        wrkSql &= ",tb1.J0124 as tb1_J0124"
        wrkSql &= ",tb1.J0125 as tb1_J0125"
        wrkSql &= ",tb1.J0132 as tb1_J0132"
        wrkSql &= ",tb1.J0142 as tb1_J0142"
        wrkSql &= ",tb1.J0151 as tb1_J0151"
        wrkSql &= ",tb1.J0152 as tb1_J0152"
        wrkSql &= ",tb1.J0153 as tb1_J0153"
        wrkSql &= ",tb1.J0154 as tb1_J0154"
        wrkSql &= ",tb1.J0155 as tb1_J0155"
        wrkSql &= ",tb1.J0161 as tb1_J0161"
        wrkSql &= ",tb1.J0162 as tb1_J0162"
        wrkSql &= ",tb1.J0163 as tb1_J0163"
        wrkSql &= ",tb1.J0164 as tb1_J0164"
        wrkSql &= ",tb1.J0165 as tb1_J0165"
        wrkSql &= ",tb1.J0171 as tb1_J0171"
        wrkSql &= ",tb1.J0172 as tb1_J0172"
        wrkSql &= ",tb1.J0173 as tb1_J0173"
        wrkSql &= ",tb1.J0174 as tb1_J0174"
        wrkSql &= ",tb1.J0175 as tb1_J0175"
        wrkSql &= ",tb1.J0181 as tb1_J0181"
        wrkSql &= ",tb1.J0182 as tb1_J0182"
        wrkSql &= ",tb1.J0183 as tb1_J0183"
        wrkSql &= ",tb1.J0184 as tb1_J0184"
        wrkSql &= ",tb1.J0185 as tb1_J0185"
        wrkSql &= ",tb1.J0191 as tb1_J0191"
        wrkSql &= ",tb1.J0192 as tb1_J0192"
        wrkSql &= ",tb1.J0193 as tb1_J0193"
        wrkSql &= ",tb1.J0194 as tb1_J0194"
        wrkSql &= ",tb1.J0195 as tb1_J0195"
        wrkSql &= ",tb1.J0201 as tb1_J0201"
        wrkSql &= ",tb1.J0202 as tb1_J0202"
        wrkSql &= ",tb1.J0203 as tb1_J0203"
        wrkSql &= ",tb1.J0204 as tb1_J0204"
        wrkSql &= ",tb1.J0205 as tb1_J0205"

        '和暦変換用monthの代わり
        wrkSql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        wrkSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        wrkSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        wrkSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        wrkSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        wrkSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        wrkSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        wrkSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        wrkSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        wrkSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        wrkSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        '保険者マスタ、都道府県マスタ
        wrkSql &= ", hm1.TNM as hm1_TNM"
        wrkSql &= ", hm1.HNM as hm1_HNM"
        wrkSql &= ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is above 0, else hcd. 'FM000' zero-pads to three digits without a
        ' leading space, so 7 becomes 007.
        wrkSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        'gengo
        wrkSql &= ", gm1.GENGO as gm1_GENGO"
        wrkSql &= ", gm1.SDATE as gm1_SDATE"
        wrkSql &= ", gm2.GENGO as gm2_GENGO"
        wrkSql &= ", gm2.SDATE as gm2_SDATE"
        wrkSql &= ", gm3.GENGO as gm3_GENGO"
        wrkSql &= ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test is 1 to 299, or 0, or 999. Those insurers get
        ' gﾈﾝｹﾞﾂ minus three months and all others minus two. With month 6, insurer 150 gets month
        ' 3 and insurer 350 gets month 4.
        Dim wstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is inlined through VB's default Date-to-String conversion, so its text follows
        ' the server culture.
        wrkSql &= ",'" & wstuki & "' as stuki"

        ' Only the row with HCD 999 and DIV 00 for this year and prefecture is read, whatever
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is. The insurer master is therefore joined on HCD 999 as well.
        wrkSql &= " from JISY06公 as tb1"
        wrkSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        wrkSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO join picks the era whose SDATE to EDATE span contains the date, given in
        ' yyyyMMdd form. When none matches, the left join returns null gm columns and the row is
        ' still kept.
        wrkSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        wrkSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        wrkSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wstuki.ToString("yyyyMMdd") & "'"

        '検索条件
        wrkSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                " and  tb1.HCD = 999 " & _
                " and  tb1.DIV = 00"

        'ORDER BY
        wrkSql &= " ORDER BY tb1.hcd "
        wrkSql &= ";"

        Return wrkSql
    End Function
    ''' <summary>
    ''' Both texts are JavaScript-encoded into a single-quoted JavaScript string, so a quote or line
    ''' break in them cannot end it.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim WORK As String = "<script language=javascript>"
        WORK &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        WORK &= "</script>"
        ' Response.Write puts the script into the output at the point of the call, ahead of markup
        ' rendered later. Each call adds its own block.
        Response.Write(WORK)
    End Sub

End Class
