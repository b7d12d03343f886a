' Renders the report JB413印.rdlc as a PDF and writes it straight into the HTTP response. Page_Load
' copies the values saved in Session("Param") into the page fields. Sql_Select_Set builds one
' SELECT from those fields, and the first table of the result is bound to the report as
' "DataSet1". Sql_Select_Set reads the fields, so it must run only after Page_Load has copied
' them. Failures other than the end-of-response abort reach the user as a script alert through
' JMsgBox.
Imports TALBETRA.ClsCommon
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports System.Web.Security.AntiXss
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms '誘導印刷で必要
Imports System.Drawing.Printing '印刷トレイで必要

Public Class JB413印
    Inherits System.Web.UI.Page
    '20161216 メニュー共通化（Ver1.02）に伴い修正-------------Str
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
    Dim gchkkey As String
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    '20161216 メニュー共通化（Ver1.02）に伴い修正-------------End

    Dim pm As New Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '滞留時間エラー対応
        If Session("Param") Is Nothing Then
            ' Redirect ends the response here, so nothing below runs once the session has lapsed.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        guserid = pm.guserid                    'ログインID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ    '保険者番号 
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv                          'メニュー毎に指定するコード
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' The key joins the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, and the zero-padded
        ' codes; e.g. 2020-04-01, 2020-06-01, 13, 5 and 7 give "20202020061300507".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        '20161216 メニュー共通化（Ver1.02）に伴い修正-------------End


        'レポート作成元データの取得
        Dim strPath As String
        strPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        With New OdbcDbIf

            Dim adoDs As New DataSet("DataSet1")
            Dim rportDs As ReportDataSource
            rportDs = New ReportDataSource

            '20201203
            Dim sqlStr As String
            sqlStr = Sql_Select_Set()

            Try
                .Connect("kokuho", "kokuho", "kokuho", -1)


                adoDs = .ExecuteSql3(sqlStr, -1)

                'レポートの物理パス設定
                ReportViewer1.Reset()
                ReportViewer1.LocalReport.ReportPath = strPath + "JB413印.rdlc"

                ' This name must match the dataset name declared in the .rdlc, or the report finds
                ' no data.
                rportDs.Name = "DataSet1"
                rportDs.Value = adoDs.Tables(0)

                'データの設定
                ReportViewer1.LocalReport.DataSources.Add(rportDs)

                'レポートをpdf形式でレスポンスに出力、レポートをレスポンスとして返す設定
                Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) 'Excelとかも出せます
                Response.ContentType = "Application/pdf"
                Response.BinaryWrite(bytes)
                ' Response.End raises a ThreadAbortException, which the empty Catch below swallows
                ' so it is not shown as an error; Finally still disconnects.
                Response.End()



                'データセットインスタンス解放
                adoDs.Dispose()
                rportDs = Nothing

            Catch ex As System.Threading.ThreadAbortException
            Catch ex As Exception
                JMsgBox("Page_Load", ex.Message)
            Finally
                'oDbAccessIf DB接続解除
                .Disconnect()
            End Try
        End With

    End Sub
    Private Function Sql_Select_Set() As String
        Dim SqlStr As String = ""

        SqlStr = "select "
        SqlStr += " tb1.NENDO as tb1_NENDO"
        SqlStr += ",tb1.TCD as tb1_TCD"
        SqlStr += ",tb1.HCD as tb1_HCD"
        SqlStr += ",tb1.JB0012 as tb1_JB0012"
        SqlStr += ",tb1.JB0013 as tb1_JB0013"
        SqlStr += ",tb1.JB0014 as tb1_JB0014"
        SqlStr += ",tb1.JB0015 as tb1_JB0015"
        SqlStr += ",tb2.件数03 as tb2_件数03"
        SqlStr += ",tb2.JB001203 as tb2_JB001203"
        SqlStr += ",tb2.JB001303 as tb2_JB001303"
        SqlStr += ",tb2.JB001403 as tb2_JB001403"
        SqlStr += ",tb2.JB001503 as tb2_JB001503"
        ' Four constant text columns for gﾈﾝﾄﾞ two years back, one year back, the year itself and
        ' one year ahead, with spaces stripped.
        SqlStr += ",'" & cm.GetWareki(DateAdd(DateInterval.Year, -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SqlStr += ",'" & cm.GetWareki(DateAdd(DateInterval.Year, -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SqlStr += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SqlStr += ",'" & cm.GetWareki(DateAdd(DateInterval.Year, 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SqlStr += ", hm1.TNM as hm1_TNM"
        SqlStr += ", hm1.HNM as hm1_HNM"
        SqlStr += ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive, else hcd, zero-padded to three digits; e.g. oldhcd 7
        ' gives "007", and oldhcd 0 with hcd 42 gives "042".
        SqlStr += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SqlStr += ", jm1.印刷F as jm1_印刷F"
        SqlStr += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SqlStr += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SqlStr += ", gm1.GENGO as gm1_GENGO"
        SqlStr += ", gm1.SDATE as gm1_SDATE"
        SqlStr += ", gm2.GENGO as gm2_GENGO"
        SqlStr += ", gm2.SDATE as gm2_SDATE"
        SqlStr += ", gm3.GENGO as gm3_GENGO"
        SqlStr += ", gm3.SDATE as gm3_SDATE"
        Dim stuki As Date
        ' And binds tighter than Or, so gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values 1–299, 0 and 999 go back three months
        ' from gﾈﾝｹﾞﾂ, and others go back two; e.g. from 2020-06-01, 150 gives 2020-03-01 and 300
        ' gives 2020-04-01.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd(DateInterval.Month, -3, gﾈﾝｹﾞﾂ), DateAdd(DateInterval.Month, -2, gﾈﾝｹﾞﾂ))
        ' Uses the default Date-to-text conversion, unlike the yyyyMMdd text in the joins below.
        SqlStr += ",'" & stuki & "' as stuki"

        SqlStr += " from JB04001 as tb1"
        SqlStr += " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        SqlStr += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SqlStr += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every column leaves distinct rows, and only rows with HCD 000 and DIV 'J'
        ' join, so these columns do not depend on tb1.HCD.
        SqlStr += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=" & "000" & " and jm1.DIV='J'"
        '26.8.6追加
        SqlStr += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join keeps the row whose SDATE–EDATE range holds the date, compared as
        ' yyyyMMdd text; no match gives nulls, and several matches would repeat result rows.
        SqlStr += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SqlStr += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' Only DIV 13 rows for the session's year and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ are reported; NENDO is
        ' compared with the default text form of gﾈﾝﾄﾞ.
        SqlStr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.DIV = 13"
        SqlStr += " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        SqlStr += ";"

        Return SqlStr

    End Function
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim Msg As String
        Msg = "<script language=javascript>"
        ' Both parts are JavaScript-encoded so quotes or line breaks in a message cannot close the
        ' string; "\n" stays an escape that the browser shows as a line break.
        Msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        Msg += "</script>"
        Response.Write(Msg)
    End Sub
End Class
