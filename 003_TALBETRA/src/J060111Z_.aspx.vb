' Produces a PDF report for the current session. Page_Load copies the selection values stored in
' Session("Param") into page fields, and Sql_Select_Set turns those fields into one query over
' JISY07011 joined to the insurer, prefecture, status and era tables. The first result table is
' bound as "DataSet1" to J060111Z印.rdlc, rendered to PDF and written as the whole response.
' Sql_Select_Set reads the fields rather than taking arguments, so it must run after Page_Load has
' filled them. Errors other than the abort that ends the response are shown as a browser alert
' through JMsgBox.
Option Explicit On

Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc

Public Class J060111Z印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copies of the session parameters, refreshed on every load.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Only formatted parts of these dates reach the key and the SQL, except the NENDO filter,
    ''' which uses implicit Date-to-String conversion and so follows the server's current culture.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' gikbn1 switches the WHERE clause: 0 selects the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
    ''' selects every insurer whose master row has SEL = 1.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' cm supplies GetWareki for the era-year columns; pm is replaced by the session copy on each
    ''' load.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Response.Redirect with one argument ends the response, so nothing below runs for an
        ' expired session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '取得したパラメータ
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
        ' Fixed-width key, e.g. fiscal year 2023, month 2024-03, prefecture 13, insurer 305 and
        ' div 4 give "2023" & "202403" & "13" & "305" & "04" = "20232024031330504".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' ローカルパスを取得する
        Dim strLocalPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' インスタンス生成
        Dim cn As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource()

        ' The SQL is built before connecting because it depends only on the fields set above.
        Dim strsql As String = Sql_Select_Set()

        Try

            cn.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Only Tables(0) of the returned DataSet is bound to the report.
            ds = cn.ExecuteSql3(strsql, -1)

            ' Reset drops any earlier report definition and data sources, so the path and the
            ' single "DataSet1" source below are applied fresh.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = strLocalPath & "J060111Z印.rdlc"

            ' This name must match the dataset name defined inside the rdlc, or rendering fails.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            '変換 PDF -> byte[]
            Dim bytes() As Byte
            bytes = ReportViewer1.LocalReport.Render("PDF")

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            ' Response.End raises ThreadAbortException, which the first Catch absorbs so the abort
            ' is not shown as an error alert.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException
            ' response.flushの処理に入る

        Catch ex As Exception
            ' Any other failure writes an alert script into the response through JMsgBox.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on the abort from Response.End and on failure, including a failed
            ' Connect.
            cn.Disconnect()
        End Try

    End Sub
    '''************************************************************************
    '''　機能：Select_Sqlを生成する関数
    '''　返数：生成されたSQL文
    '''
    ''' <summary>Select_Sqlを生成します。</summary>
    ''' <returns>生成されたSQL文</returns>
    ''' <remarks></remarks>
    '''************************************************************************
    Private Function Sql_Select_Set() As String
        ' The WHERE clause limits rows to the fiscal year, the prefecture, DIV 04 and HCD 300 to
        ' 887; that range applies in both gikbn1 modes, so an insurer number outside it returns no
        ' rows when gikbn1 = 0.
        Dim sql As String = ""
        ' select
        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.J2201 as tb1_J2201"
        sql = sql & ",tb1.J2205 as tb1_J2205"
        sql = sql & ",tb1.J2501 as tb1_J2501"
        sql = sql & ",tb1.J2505 as tb1_J2505"
        sql = sql & ",tb1.J2801 as tb1_J2801"
        sql = sql & ",tb1.J2805 as tb1_J2805"
        sql = sql & ",tb1.J204001 as tb1_J204001"
        sql = sql & ",tb1.J204002 as tb1_J204002"
        sql = sql & ",tb1.J204003 as tb1_J204003"
        sql = sql & ",tb1.J204004 as tb1_J204004"
        sql = sql & ",tb1.J204005 as tb1_J204005"
        sql = sql & ",tb1.J204006 as tb1_J204006"
        sql = sql & ",tb1.J204007 as tb1_J204007"
        sql = sql & ",tb1.J204008 as tb1_J204008"
        sql = sql & ",tb1.J204009 as tb1_J204009"
        sql = sql & ",tb1.J204101 as tb1_J204101"
        sql = sql & ",tb1.J204102 as tb1_J204102"
        sql = sql & ",tb1.J204103 as tb1_J204103"
        sql = sql & ",tb1.J204104 as tb1_J204104"
        sql = sql & ",tb1.J204105 as tb1_J204105"
        sql = sql & ",tb1.J204106 as tb1_J204106"
        sql = sql & ",tb1.J204107 as tb1_J204107"
        sql = sql & ",tb1.J204108 as tb1_J204108"
        sql = sql & ",tb1.J204109 as tb1_J204109"
        sql = sql & ",tb1.J204401 as tb1_J204401"
        sql = sql & ",tb1.J204402 as tb1_J204402"
        sql = sql & ",tb1.J204403 as tb1_J204403"
        sql = sql & ",tb1.J204404 as tb1_J204404"
        sql = sql & ",tb1.J204405 as tb1_J204405"
        sql = sql & ",tb1.J204406 as tb1_J204406"
        sql = sql & ",tb1.J204407 as tb1_J204407"
        sql = sql & ",tb1.J204408 as tb1_J204408"
        sql = sql & ",tb1.J204409 as tb1_J204409"
        sql = sql & ",tb1.J204501 as tb1_J204501"
        sql = sql & ",tb1.J204502 as tb1_J204502"
        sql = sql & ",tb1.J204503 as tb1_J204503"
        sql = sql & ",tb1.J204504 as tb1_J204504"
        sql = sql & ",tb1.J204505 as tb1_J204505"
        sql = sql & ",tb1.J204506 as tb1_J204506"
        sql = sql & ",tb1.J204507 as tb1_J204507"
        sql = sql & ",tb1.J204508 as tb1_J204508"
        sql = sql & ",tb1.J204509 as tb1_J204509"
        sql = sql & ",tb1.J234101 as tb1_J234101"
        sql = sql & ",tb1.J234102 as tb1_J234102"
        sql = sql & ",tb1.J234103 as tb1_J234103"
        sql = sql & ",tb1.J234104 as tb1_J234104"
        sql = sql & ",tb1.J234105 as tb1_J234105"
        sql = sql & ",tb1.J234106 as tb1_J234106"
        sql = sql & ",tb1.J234107 as tb1_J234107"
        sql = sql & ",tb1.J234108 as tb1_J234108"
        sql = sql & ",tb1.J234109 as tb1_J234109"
        sql = sql & ",tb1.J234501 as tb1_J234501"
        sql = sql & ",tb1.J234502 as tb1_J234502"
        sql = sql & ",tb1.J234503 as tb1_J234503"
        sql = sql & ",tb1.J234504 as tb1_J234504"
        sql = sql & ",tb1.J234505 as tb1_J234505"
        sql = sql & ",tb1.J234506 as tb1_J234506"
        sql = sql & ",tb1.J234507 as tb1_J234507"
        sql = sql & ",tb1.J234508 as tb1_J234508"
        sql = sql & ",tb1.J234509 as tb1_J234509"
        sql = sql & ",tb1.J264101 as tb1_J264101"
        sql = sql & ",tb1.J264102 as tb1_J264102"
        sql = sql & ",tb1.J264103 as tb1_J264103"
        sql = sql & ",tb1.J264104 as tb1_J264104"
        sql = sql & ",tb1.J264105 as tb1_J264105"
        sql = sql & ",tb1.J264106 as tb1_J264106"
        sql = sql & ",tb1.J264107 as tb1_J264107"
        sql = sql & ",tb1.J264108 as tb1_J264108"
        sql = sql & ",tb1.J264109 as tb1_J264109"
        sql = sql & ",tb1.J264501 as tb1_J264501"
        sql = sql & ",tb1.J264502 as tb1_J264502"
        sql = sql & ",tb1.J264503 as tb1_J264503"
        sql = sql & ",tb1.J264504 as tb1_J264504"
        sql = sql & ",tb1.J264505 as tb1_J264505"
        sql = sql & ",tb1.J264506 as tb1_J264506"
        sql = sql & ",tb1.J264507 as tb1_J264507"
        sql = sql & ",tb1.J264508 as tb1_J264508"
        sql = sql & ",tb1.J264509 as tb1_J264509"
        ' Correlated lookup of the insurer name, evaluated per result row.
        sql = sql & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Era-year labels for gﾈﾝﾄﾞ and five years either side, computed in VB with spaces removed
        ' and embedded as the same literal in every row.
        sql = sql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql = sql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        sql = sql & ", hm1.TNM as hm1_TNM"
        sql = sql & ", hm1.HNM as hm1_HNM"
        sql = sql & ", tm1.TNM as tm1_TNM"
        ' Prints the former code when one exists: oldhcd 12 gives "012", while oldhcd 0 or null
        ' falls to hcd, e.g. 305 gives "305".
        sql = sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" '2024/01/20
        sql = sql & ", jm1.印刷F as jm1_印刷F"
        sql = sql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as HH24:MI:SS text.
        sql = sql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' The gm1, gm2 and gm3 columns come from the era rows covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki.
        sql = sql & ", gm1.GENGO as gm1_GENGO"
        sql = sql & ", gm1.SDATE as gm1_SDATE"
        sql = sql & ", gm2.GENGO as gm2_GENGO"
        sql = sql & ", gm2.SDATE as gm2_SDATE"
        sql = sql & ", gm3.GENGO as gm3_GENGO"
        sql = sql & ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so insurer numbers 1 to 299, 0 or 999 go back three months
        ' and all others two; e.g. gﾈﾝｹﾞﾂ 2024-03-01 with insurer 305 gives 2024-01-01.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Embedded through implicit conversion, so the literal's text follows the current
        ' culture's date format.
        sql = sql & ",'" & stuki & "' as stuki"
        ' from
        sql = sql & " from JISY07011 as tb1"
        sql = sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql = sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY acts as DISTINCT; a key with several distinct 印刷F or check date/time
        ' combinations yields one output row per combination.
        sql = sql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' yyyyMMdd strings sort in date order, so the text comparison finds the era range
        ' containing the date; with no match the left join leaves the era columns null.
        sql = sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql = sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql = sql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' where
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   " & gikbn1.ToString() & " = 0)" _
            & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" _
            & "  and  tb1.HCD between 300 and 887" _
            & "  and   tb1.DIV = 04"
        ' order by
        sql = sql & " order by tb1.hcd"
        ' sqlを返してやる。
        sql = sql & ";"
        ' Rows come back ordered by HCD, and the statement ends with a semicolon.
        Return sql
    End Function
    ''' <summary>メッセージボックス表示関数</summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        ' Both messages are JavaScript-escaped before going inside the quoted alert text, and the
        ' "\n" written here becomes a line break between them in the alert.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"
        Response.Write(msg)
    End Sub
End Class
