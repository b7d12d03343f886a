' Builds one PDF report per request and streams it straight to the browser. Page_Load reads the
' Param_Struct from session into the page fields. Sql_Select_Set builds one SELECT from those
' fields, and the rows it returns over ODBC feed the local report J05H印.rdlc. The rendered PDF
' bytes are written as the response. Any failure other than the response ending is reported by
' JMsgBox as a browser alert, and the connection is closed in every case.
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc

Public Class J05H印
    Inherits System.Web.UI.Page

    '共通定数
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As DateTime
    Private gﾈﾝﾄﾞ As DateTime
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String

    Private gupdchk(8) As String
    Private cm As New ClsCommon
    ''' <summary>
    ''' Replaced by the session copy on each load; Sql_Select_Set depends on the fields filled from
    ''' it, so it must run after Page_Load copies them.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole report on every load, with no postback check: read session, build SQL, query,
    ''' bind, render, write PDF.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'sessionがタイムアウトした場合は、ログインに戻る
        If Session.Item("Param") Is Nothing Then
            ' Redirect ends the request by default, so the code below only runs when a session
            ' Param exists.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout") 'ログイン画面に遷移
        Else
            pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)   'セッションを取得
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
        'ﾁｪｯｸキー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' Physical folder of the application root; the .rdlc file is expected there.
        Dim rptPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim odbcCon = New OdbcDbIf        '接続クラス
        Dim DsRptt As New DataSet("DataSet1")
        Dim rptDataSource As New ReportDataSource
        Dim sqlstr As String

        sqlstr = Sql_Select_Set()
        Try

            odbcCon.Connect("kokuho", "kokuho", "<password>", -1)

            '帳票出力データの抽出
            DsRptt = odbcCon.ExecuteSql3(sqlstr, -1)

            '帳票定義ファイル読み込み
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = rptPath & "J05H印.rdlc"
            ' This name is matched against the dataset name in the report definition; if it
            ' differs, the report finds no data.
            rptDataSource.Name = "DataSet1"
            rptDataSource.Value = DsRptt.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rptDataSource)

            'PDF形式で書き出し
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            'PDFを閲覧
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End aborts the thread by raising ThreadAbortException, which is caught
            ' below.
            Response.End()

            DsRptt.Dispose()
            'キャッシュ削除
            rptDataSource = Nothing

        Catch ex As System.Threading.ThreadAbortException
            ' Expected after Response.End, so it is swallowed silently instead of being shown as
            ' an error.
            Exit Sub
        Catch ex As Exception
            ' Shows the error as a browser alert through a script written to the response.
            Call JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' '接続を閉じる
            odbcCon.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the full SQL text with the session values placed straight into it; the year,
    ''' prefecture, insurer, month and gikbn1 fields decide the result.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSql As String

        strSql = ""
        strSql = "select "

        strSql &= " tb1.NENDO as tb1_NENDO"
        strSql &= ",tb1.TCD as tb1_TCD"
        strSql &= ",tb1.HCD as tb1_HCD"
        strSql &= ",tb1.J0011 as tb1_J0011"
        strSql &= ",tb1.J0012 as tb1_J0012"
        strSql &= ",tb1.J0013 as tb1_J0013"
        strSql &= ",tb1.J0016 as tb1_J0016"
        strSql &= ",tb1.J0021 as tb1_J0021"
        strSql &= ",tb1.J0022 as tb1_J0022"
        strSql &= ",tb1.J0023 as tb1_J0023"
        strSql &= ",tb1.J0026 as tb1_J0026"
        strSql &= ",tb1.J0032 as tb1_J0032"
        strSql &= ",tb1.J0042 as tb1_J0042"
        strSql &= ",tb1.J0051 as tb1_J0051"
        strSql &= ",tb1.J0052 as tb1_J0052"
        strSql &= ",tb1.J0053 as tb1_J0053"
        strSql &= ",tb1.J0056 as tb1_J0056"
        strSql &= ",tb1.J0061 as tb1_J0061"
        strSql &= ",tb1.J0062 as tb1_J0062"
        strSql &= ",tb1.J0063 as tb1_J0063"
        strSql &= ",tb1.J0066 as tb1_J0066"
        strSql &= ",tb1.J0071 as tb1_J0071"
        strSql &= ",tb1.J0072 as tb1_J0072"
        strSql &= ",tb1.J0073 as tb1_J0073"
        strSql &= ",tb1.J0076 as tb1_J0076"
        strSql &= ",tb1.J0081 as tb1_J0081"
        strSql &= ",tb1.J0082 as tb1_J0082"
        strSql &= ",tb1.J0083 as tb1_J0083"
        strSql &= ",tb1.J0086 as tb1_J0086"
        strSql &= ",tb1.J0091 as tb1_J0091"
        strSql &= ",tb1.J0092 as tb1_J0092"
        strSql &= ",tb1.J0093 as tb1_J0093"
        strSql &= ",tb1.J0096 as tb1_J0096"
        strSql &= ",tb1.J0101 as tb1_J0101"
        strSql &= ",tb1.J0102 as tb1_J0102"
        strSql &= ",tb1.J0103 as tb1_J0103"
        strSql &= ",tb1.J0106 as tb1_J0106"
        strSql &= ",tb1.J0111 as tb1_J0111"
        strSql &= ",tb1.J0112 as tb1_J0112"
        strSql &= ",tb1.J0113 as tb1_J0113"
        strSql &= ",tb1.J0114 as tb1_J0114"
        strSql &= ",tb1.J0115 as tb1_J0115"
        strSql &= ",tb1.J0121 as tb1_J0121"
        strSql &= ",tb1.J0122 as tb1_J0122"
        strSql &= ",tb1.J0123 as tb1_J0123"
        strSql &= ",tb1.J0124 as tb1_J0124"
        strSql &= ",tb1.J0125 as tb1_J0125"
        strSql &= ",tb1.J0132 as tb1_J0132"
        strSql &= ",tb1.J0142 as tb1_J0142"
        strSql &= ",tb1.J0151 as tb1_J0151"
        strSql &= ",tb1.J0152 as tb1_J0152"
        strSql &= ",tb1.J0153 as tb1_J0153"
        strSql &= ",tb1.J0154 as tb1_J0154"
        strSql &= ",tb1.J0155 as tb1_J0155"
        strSql &= ",tb1.J0161 as tb1_J0161"
        strSql &= ",tb1.J0162 as tb1_J0162"
        strSql &= ",tb1.J0163 as tb1_J0163"
        strSql &= ",tb1.J0164 as tb1_J0164"
        strSql &= ",tb1.J0165 as tb1_J0165"
        strSql &= ",tb1.J0171 as tb1_J0171"
        strSql &= ",tb1.J0172 as tb1_J0172"
        strSql &= ",tb1.J0173 as tb1_J0173"
        strSql &= ",tb1.J0174 as tb1_J0174"
        strSql &= ",tb1.J0175 as tb1_J0175"
        strSql &= ",tb1.J0181 as tb1_J0181"
        strSql &= ",tb1.J0182 as tb1_J0182"
        strSql &= ",tb1.J0183 as tb1_J0183"
        strSql &= ",tb1.J0184 as tb1_J0184"
        strSql &= ",tb1.J0185 as tb1_J0185"
        strSql &= ",tb1.J0191 as tb1_J0191"
        strSql &= ",tb1.J0192 as tb1_J0192"
        strSql &= ",tb1.J0193 as tb1_J0193"
        strSql &= ",tb1.J0194 as tb1_J0194"
        strSql &= ",tb1.J0195 as tb1_J0195"
        strSql &= ",tb1.J0201 as tb1_J0201"
        strSql &= ",tb1.J0202 as tb1_J0202"
        strSql &= ",tb1.J0203 as tb1_J0203"
        strSql &= ",tb1.J0204 as tb1_J0204"
        strSql &= ",tb1.J0205 as tb1_J0205"

        ' Four era-style year labels for the fiscal year minus 2, minus 1, current and plus 1,
        ' each from cm.GetWareki with spaces removed.
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strSql &= ", hm1.TNM as hm1_TNM"
        strSql &= ", hm1.HNM as hm1_HNM"
        strSql &= ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is above zero, otherwise the current one, padded to
        ' three digits (5 becomes "005").
        strSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSql &= ", jm1.印刷F as jm1_印刷F"
        strSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strSql &= ", gm1.GENGO as gm1_GENGO"
        strSql &= ", gm1.SDATE as gm1_SDATE"
        strSql &= ", gm2.GENGO as gm2_GENGO"
        strSql &= ", gm2.SDATE as gm2_SDATE"
        strSql &= ", gm3.GENGO as gm3_GENGO"
        strSql &= ", gm3.SDATE as gm3_SDATE"

        ' Insurer codes 0, 1 to 299 and 999 go back three months; all others go back two. For a
        ' month of 2024-06-01, HCD 12 gives 2024-03-01 and HCD 300 gives 2024-04-01.
        Dim ld As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Uses the default Date-to-string form, while the gm3 join below uses yyyyMMdd.
        strSql &= ",'" & ld & "' as stuki"

        strSql &= " from JISY06 as tb1"

        strSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GROUP BY over every selected column acts as DISTINCT, so identical 状況F rows add only
        ' one join match; only rows with DIV 'J' match.
        strSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each GENGO join picks the era row whose SDATE..EDATE range holds the date, compared as
        ' yyyyMMdd strings: gm1 for the fiscal year, gm2 for the month, gm3 for ld.
        strSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & ld.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & ld.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0 only the single session insurer is read; with gikbn1 = 1 every insurer
        ' whose SEL in 保険者マスタ is 1 is read; any other value matches no rows. Both cases stay
        ' within HCD 1 to 299 and DIV 01.
        strSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299  and  tb1.DIV = 01"

        strSql &= " order by tb1.hcd"
        strSql &= ";"

        Return strSql

    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim JscriptS As String
        JscriptS = "<script language=javascript>"
        ' Both parts are JavaScript-string encoded so quotes in an error message cannot end the
        ' literal; the \n puts them on two lines in the alert.
        JscriptS &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        JscriptS &= "<" & "/script>"

        Response.Write(JscriptS)
    End Sub

End Class
