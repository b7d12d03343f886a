' Builds a PDF report on page load from the parameters kept in session, using no visible controls
' of its own. Page_Load copies the session Param_Struct into fields, and Sql_Select_Set turns
' those fields into one SQL string, so Page_Load must set them before it calls that function. The
' query runs over ODBC, and its first result table goes to the J05印.rdlc local report. The
' rendered bytes are sent as the whole response. Errors other than the end-of-response abort come
' back to the browser as a JavaScript alert.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

Public Class J05印
    Inherits System.Web.UI.Page

    Dim guserid As String
    ''' <summary>
    ''' These fields hold copies of Param_Struct values, refilled on every request in Page_Load, and
    ''' they drive both the SQL filters and the era labels.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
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

    ''' <summary>
    ''' cm supplies GetWareki for the era label columns, and pm is overwritten by the session value
    ''' on each load.
    ''' </summary>
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the request, so the code below runs only
            ' when a session value exists.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType throws if the session holds another type, and because this runs before the
            ' Try, JMsgBox does not report that error.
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
        ' The key joins fixed-width parts, e.g. year 2023, month 2023-06, TCD 5, HCD 12, gdiv 1
        ' give "2023" + "202306" + "05" + "012" + "01" = "20232023060501201".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' This is the application's physical root folder with a trailing separator, and the .rdlc
        ' file is loaded from it.
        Dim strLocalReportFilePath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim odbView As OdbcDbIf = New OdbcDbIf()
        ' This initial DataSet is replaced by the one ExecuteSql3 returns.
        Dim ds As DataSet = New DataSet("DataSet1")
        Dim rds As ReportDataSource = New ReportDataSource()

        'レポートフォームに渡すSQL文
        Dim strsql As String = Sql_Select_Set()
        '//レポート作成
        Try
            'ｵｰﾌﾟﾝ
            odbView.Connect("kokuho", "kokuho", "<db-password>", -1)
            ' Only Tables(0) of the result is passed to the report below.
            ds = odbView.ExecuteSql3(strsql, -1)

            '//レポートビューア
            ReportViewer1.Reset()
            ' The Reset above clears any earlier report definition and data sources before the
            ' path and data are set.
            ReportViewer1.LocalReport.ReportPath = strLocalReportFilePath + "J05印.rdlc"
            rds.Name = "DataSet1"   '//DataSet1の部分はデザインのデータセットの名前と同じにする必要がある
            rds.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rds)

            '//PDFファイル
            Dim bytePdf = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytePdf)
            ' Response.End raises ThreadAbortException, and the first Catch swallows it so a
            ' normal finish is not shown as an error, while Finally still disconnects.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch ex1 As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' The error text is written into the response as an alert script.
            JMsgBox("Page_Load", ex.Message)
        Finally
            '//切断
            odbView.Disconnect()
        End Try
    End Sub

    '/**********************************************************************************************/
    '   SQL文 設定                                                                               */
    '/**********************************************************************************************/
    Private Function Sql_Select_Set() As String

        Dim rtn As String = ""

        ' Builds a single SELECT whose constant columns and filters are all built from the fields
        ' Page_Load set.
        rtn = "select "
        '自動作成
        rtn &= " tb1.NENDO as tb1_NENDO"
        ' Each JISY06 column gets a tb1_ prefix so its name cannot clash with columns from the
        ' joined tables.
        rtn &= ",tb1.TCD as tb1_TCD"
        rtn &= ",tb1.HCD as tb1_HCD"
        rtn &= ",tb1.J0011 as tb1_J0011"
        rtn &= ",tb1.J0012 as tb1_J0012"
        rtn &= ",tb1.J0013 as tb1_J0013"
        rtn &= ",tb1.J0016 as tb1_J0016"
        rtn &= ",tb1.J0021 as tb1_J0021"
        rtn &= ",tb1.J0022 as tb1_J0022"
        rtn &= ",tb1.J0023 as tb1_J0023"
        rtn &= ",tb1.J0026 as tb1_J0026"
        rtn &= ",tb1.J0032 as tb1_J0032"
        rtn &= ",tb1.J0042 as tb1_J0042"
        rtn &= ",tb1.J0051 as tb1_J0051"
        rtn &= ",tb1.J0052 as tb1_J0052"
        rtn &= ",tb1.J0053 as tb1_J0053"
        rtn &= ",tb1.J0056 as tb1_J0056"
        rtn &= ",tb1.J0061 as tb1_J0061"
        rtn &= ",tb1.J0062 as tb1_J0062"
        rtn &= ",tb1.J0063 as tb1_J0063"
        rtn &= ",tb1.J0066 as tb1_J0066"
        rtn &= ",tb1.J0071 as tb1_J0071"
        rtn &= ",tb1.J0072 as tb1_J0072"
        rtn &= ",tb1.J0073 as tb1_J0073"
        rtn &= ",tb1.J0076 as tb1_J0076"
        rtn &= ",tb1.J0081 as tb1_J0081"
        rtn &= ",tb1.J0082 as tb1_J0082"
        rtn &= ",tb1.J0083 as tb1_J0083"
        rtn &= ",tb1.J0086 as tb1_J0086"
        rtn &= ",tb1.J0091 as tb1_J0091"
        rtn &= ",tb1.J0092 as tb1_J0092"
        rtn &= ",tb1.J0093 as tb1_J0093"
        rtn &= ",tb1.J0096 as tb1_J0096"
        rtn &= ",tb1.J0101 as tb1_J0101"
        rtn &= ",tb1.J0102 as tb1_J0102"
        rtn &= ",tb1.J0103 as tb1_J0103"
        rtn &= ",tb1.J0106 as tb1_J0106"
        rtn &= ",tb1.J0111 as tb1_J0111"
        rtn &= ",tb1.J0112 as tb1_J0112"
        rtn &= ",tb1.J0113 as tb1_J0113"
        rtn &= ",tb1.J0114 as tb1_J0114"
        rtn &= ",tb1.J0115 as tb1_J0115"
        rtn &= ",tb1.J0121 as tb1_J0121"
        rtn &= ",tb1.J0122 as tb1_J0122"
        rtn &= ",tb1.J0123 as tb1_J0123"
        rtn &= ",tb1.J0124 as tb1_J0124"
        rtn &= ",tb1.J0125 as tb1_J0125"
        rtn &= ",tb1.J0132 as tb1_J0132"
        rtn &= ",tb1.J0142 as tb1_J0142"
        rtn &= ",tb1.J0151 as tb1_J0151"
        rtn &= ",tb1.J0152 as tb1_J0152"
        rtn &= ",tb1.J0153 as tb1_J0153"
        rtn &= ",tb1.J0154 as tb1_J0154"
        rtn &= ",tb1.J0155 as tb1_J0155"
        rtn &= ",tb1.J0161 as tb1_J0161"
        rtn &= ",tb1.J0162 as tb1_J0162"
        rtn &= ",tb1.J0163 as tb1_J0163"
        rtn &= ",tb1.J0164 as tb1_J0164"
        rtn &= ",tb1.J0165 as tb1_J0165"
        rtn &= ",tb1.J0171 as tb1_J0171"
        rtn &= ",tb1.J0172 as tb1_J0172"
        rtn &= ",tb1.J0173 as tb1_J0173"
        rtn &= ",tb1.J0174 as tb1_J0174"
        rtn &= ",tb1.J0175 as tb1_J0175"
        rtn &= ",tb1.J0181 as tb1_J0181"
        rtn &= ",tb1.J0182 as tb1_J0182"
        rtn &= ",tb1.J0183 as tb1_J0183"
        rtn &= ",tb1.J0184 as tb1_J0184"
        rtn &= ",tb1.J0185 as tb1_J0185"
        rtn &= ",tb1.J0191 as tb1_J0191"
        rtn &= ",tb1.J0192 as tb1_J0192"
        rtn &= ",tb1.J0193 as tb1_J0193"
        rtn &= ",tb1.J0194 as tb1_J0194"
        rtn &= ",tb1.J0195 as tb1_J0195"
        rtn &= ",tb1.J0201 as tb1_J0201"
        rtn &= ",tb1.J0202 as tb1_J0202"
        rtn &= ",tb1.J0203 as tb1_J0203"
        rtn &= ",tb1.J0204 as tb1_J0204"
        rtn &= ",tb1.J0205 as tb1_J0205"

        '和暦
        rtn &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ' Four era labels for the years gﾈﾝﾄﾞ-2, -1, 0 and +1 are embedded as string literals with
        ' spaces removed, so every row carries the same labels.
        rtn &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        rtn &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        rtn &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        rtn &= ", hm1.TNM as hm1_TNM"
        rtn &= ", hm1.HNM as hm1_HNM"
        rtn &= ", tm1.TNM as tm1_TNM"
        ' If oldhcd is positive it is shown instead of hcd, and FM000 zero-pads to three digits
        ' without a leading space, e.g. 7 becomes "007".
        rtn &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        rtn &= ", jm1.印刷F as jm1_印刷F"                         'チェック
        rtn &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"                 'チェック
        rtn &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間" 'チェック
        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE–EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' iDate, as joined below.
        rtn &= ", gm1.GENGO as gm1_GENGO"                           'チェック
        rtn &= ", gm1.SDATE as gm1_SDATE"                           'チェック
        rtn &= ", gm2.GENGO as gm2_GENGO"                           'チェック
        rtn &= ", gm2.SDATE as gm2_SDATE"                           'チェック
        rtn &= ", gm3.GENGO as gm3_GENGO"                           'チェック
        rtn &= ", gm3.SDATE as gm3_SDATE"                           'チェック

        ' And binds tighter than Or, so HCD 1–299, 0 or 999 goes back three months and any other
        ' HCD goes back two: with gﾈﾝｹﾞﾂ 2023-06-01, HCD 150 gives 2023-03-01 and HCD 300 gives
        ' 2023-04-01.
        Dim iDate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' iDate is inserted in the Date's default string form under the current culture.
        rtn &= ",'" & iDate & "' as stuki"

        rtn &= " from JISY06 as tb1"
        rtn &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        rtn &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouping collapses identical 状況F rows, and only rows with DIV 'J' match, so each
        ' distinct combination of 印刷F and check date/time for a key yields one output row.
        rtn &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Dates are compared as yyyyMMdd strings, which sort the same as the dates because the
        ' width is fixed.
        rtn &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        rtn &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        rtn &= " left join GENGO as gm3 on gm3.SDATE <= '" & iDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & iDate.ToString("yyyyMMdd") & "'"

        '抽出条件
        rtn &= "  where " &
               "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
               " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
               " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " &
               " and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " &
               " and   " & gikbn1.ToString() & "= 1)) " &
               " and  tb1.HCD between 001 and 299 " &
               " and  tb1.DIV = 00"
        'ｿｰﾄ順

        rtn &= " order by tb1.hcd"

        ' The WHERE clause above keeps the gﾈﾝﾄﾞ year and TCD; gikbn1 = 0 keeps only the one HCD,
        ' gikbn1 = 1 keeps every HCD whose 保険者マスタ SEL is 1, and both keep only HCD 1–299 with DIV
        ' 0, ordered by hcd.
        rtn &= ";"

        Return rtn

    End Function

    ''' <summary>
    ''' java script のメッセージボックスを表示する 
    ''' </summary>
    ''' <param name="pMsg1">表示メッセージ１</param>
    ''' <param name="pMsg2">表示メッセージ２</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and backslashes so each message stays inside the
        ' single-quoted literal, and \n puts the two parts on separate lines of the alert.
        msg &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg &= "</script>"

        ' The script is written raw into the response at the current position.
        Response.Write(msg)
    End Sub


End Class
