' Streams a PDF report built from one SQL query. On load the page copies its selection values from
' the session's "Param" entry into fields, and Sql_Select_Set builds the query text from those
' fields, so the copy must happen first. The query runs over ODBC, and its first result table is
' bound to a local RDLC report under the name DataSet1. The rendered bytes are written as the
' whole response, and Response.End stops the page. A missing session redirects to the login page
' instead, and other errors reach the browser as an alert through JMsgBox.
Option Strict Off
Imports System.Web.UI
Imports Microsoft.Reporting.WebForms
Public Class J06022印

    Inherits System.Web.UI.Page

    'グローバル変数として宣言する
    Dim guserid As String     'ユーザＩＤ
    ''' <summary>
    ''' The fields from here through gskbn3 are refilled from the session on every request. Of them,
    ''' only the dates, the two codes and gikbn1 shape the query.
    ''' </summary>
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
    Dim pm As ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '変更　2018/10/9
        If Session("Param") Is Nothing Then
            ' Redirect with its default end-response behaviour stops the request here, so the copy
            ' below never runs without a session value.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        'ユーザＩＤ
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

        '変更　2018/10/9
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' The physical application root, where the .rdlc file named below must sit.
        Dim RptPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim db As OdbcDbIf = New OdbcDbIf
        Dim dd As New System.Data.DataSet("DataSet1")
        Dim rd As New ReportDataSource

        Dim sql As String

        sql = Sql_Select_Set()

        Try

            db.Connect("kokuho", "kokuho", "kokuho", -1)

            dd = db.ExecuteSql3(sql, -1)

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = RptPath + "J06022印.rdlc"

            ' The name must match the dataset name defined inside the .rdlc, or the report finds
            ' no data.
            rd.Name = "DataSet1"
            rd.Value = dd.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rd)

            ' Renders the whole report to PDF in memory using default device settings.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            ' Response.End aborts the thread with a ThreadAbortException, so the lines after it do
            ' not run. The first Catch swallows that exception so that a successful download is
            ' not reported as an error.
            Response.End()

            dd.Dispose()
            rd = Nothing

        Catch ex As System.Threading.ThreadAbortException        'やっつけ対策
        Catch ex As Exception
            'エラーメッセージ出力
            Call JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' Runs after success, after the abort from Response.End, and after errors alike, so
            ' the connection is always released.
            db.Disconnect()
        End Try


    End Sub

    ' 入力された検索条件等を、SQL用に編集する
    Private Function Sql_Select_Set() As String

        Dim sql As String = ""

        sql = "select "

        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J2021 as tb1_J2021"
        sql += ",tb1.J2031 as tb1_J2031"
        sql += ",tb1.J2201 as tb1_J2201"
        sql += ",tb1.J2211 as tb1_J2211"
        sql += ",tb1.J2205 as tb1_J2205"
        sql += ",tb1.J2215 as tb1_J2215"
        sql += ",tb1.J204001 as tb1_J204001"
        sql += ",tb1.J204002 as tb1_J204002"
        sql += ",tb1.J204003 as tb1_J204003"
        sql += ",tb1.J204004 as tb1_J204004"
        sql += ",tb1.J204005 as tb1_J204005"
        sql += ",tb1.J204006 as tb1_J204006"
        sql += ",tb1.J204007 as tb1_J204007"
        sql += ",tb1.J204101 as tb1_J204101"
        sql += ",tb1.J204102 as tb1_J204102"
        sql += ",tb1.J204103 as tb1_J204103"
        sql += ",tb1.J204104 as tb1_J204104"
        sql += ",tb1.J204105 as tb1_J204105"
        sql += ",tb1.J204106 as tb1_J204106"
        sql += ",tb1.J204107 as tb1_J204107"
        sql += ",tb1.J204401 as tb1_J204401"
        sql += ",tb1.J204402 as tb1_J204402"
        sql += ",tb1.J204403 as tb1_J204403"
        sql += ",tb1.J204404 as tb1_J204404"
        sql += ",tb1.J204405 as tb1_J204405"
        sql += ",tb1.J204406 as tb1_J204406"
        sql += ",tb1.J204407 as tb1_J204407"
        sql += ",tb1.J204501 as tb1_J204501"
        sql += ",tb1.J204502 as tb1_J204502"
        sql += ",tb1.J204503 as tb1_J204503"
        sql += ",tb1.J204504 as tb1_J204504"
        sql += ",tb1.J204505 as tb1_J204505"
        sql += ",tb1.J204506 as tb1_J204506"
        sql += ",tb1.J204507 as tb1_J204507"

        sql += ",tb2.J3021 as tb2_J3021"
        sql += ",tb2.J3031 as tb2_J3031"
        sql += ",tb2.J3201 as tb2_J3201"
        sql += ",tb2.J3205 as tb2_J3205"
        sql += ",tb2.J3211 as tb2_J3211"
        sql += ",tb2.J3215 as tb2_J3215"
        sql += ",tb2.J5211 as tb2_J5211"
        sql += ",tb2.J5215 as tb2_J5215"
        sql += ",tb2.J3191 as tb2_J3191"
        sql += ",tb2.J5191 as tb2_J5191"
        sql += ",tb2.J2191 as tb2_J2191"
        sql += ",tb2.J304001 as tb2_J304001"
        sql += ",tb2.J304002 as tb2_J304002"
        sql += ",tb2.J304003 as tb2_J304003"
        sql += ",tb2.J304004 as tb2_J304004"
        sql += ",tb2.J304005 as tb2_J304005"
        sql += ",tb2.J304006 as tb2_J304006"
        sql += ",tb2.J304007 as tb2_J304007"
        sql += ",tb2.J304101 as tb2_J304101"
        sql += ",tb2.J304102 as tb2_J304102"
        sql += ",tb2.J304103 as tb2_J304103"
        sql += ",tb2.J304104 as tb2_J304104"
        sql += ",tb2.J304105 as tb2_J304105"
        sql += ",tb2.J304106 as tb2_J304106"
        sql += ",tb2.J304107 as tb2_J304107"
        sql += ",tb2.J304401 as tb2_J304401"
        sql += ",tb2.J304402 as tb2_J304402"
        sql += ",tb2.J304403 as tb2_J304403"
        sql += ",tb2.J304404 as tb2_J304404"
        sql += ",tb2.J304405 as tb2_J304405"
        sql += ",tb2.J304406 as tb2_J304406"
        sql += ",tb2.J304407 as tb2_J304407"
        sql += ",tb2.J304501 as tb2_J304501"
        sql += ",tb2.J304502 as tb2_J304502"
        sql += ",tb2.J304503 as tb2_J304503"
        sql += ",tb2.J304504 as tb2_J304504"
        sql += ",tb2.J304505 as tb2_J304505"
        sql += ",tb2.J304506 as tb2_J304506"
        sql += ",tb2.J304507 as tb2_J304507"

        ' Correlated lookup of the insurer name, giving one value per result row.
        sql += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        '年度(和暦)
        sql += ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        sql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki1"
        sql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki2"
        sql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki3"
        sql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki4"
        sql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki5"
        sql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki01"
        sql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki02"
        sql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki03"
        sql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki04"
        sql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki05"


        '都道府県名
        sql += ", hm1.TNM as hm1_TNM"
        '保険者名
        sql += ", hm1.HNM as hm1_HNM"
        '都道府県名
        sql += ", tm1.TNM as tm1_TNM"

        '旧保険者コード
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"


        '集計状況
        sql += ", jm1.印刷F as jm1_印刷F"
        ' The grouping over every selected column collapses duplicate 状況F rows, so the left join
        ' adds at most one row per distinct status combination.
        sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"


        '年度(和暦)
        sql += ", gm1.GENGO as gm1_GENGO"
        ' Each GENGO join picks the row whose SDATE..EDATE range contains the date. The comparison
        ' is between yyyyMMdd strings, which sort in date order.
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"
        dim gstuki as Date 
        ' And binds tighter than Or, so the test reads as (1 to 299) or 0 or 999. Those codes step
        ' back three months from gﾈﾝｹﾞﾂ, and every other code steps back two; for example code 450
        ' gives a date two months earlier. DateAdd clamps the day to the end of a shorter month.
        gstuki = iif(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 and  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 or  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 , dateadd("m" ,-3 ,gﾈﾝｹﾞﾂ),dateadd("m" ,-2 ,gﾈﾝｹﾞﾂ))
        '処理年月
        sql += ",'" & gstuki & "' as stuki"

        sql += " from JISY07021 as tb1"
        ' The inner join keeps only rows present in both tables with the same year, TCD, HCD and
        ' DIV.
        sql += " inner join JISY07022 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & gstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & gstuki.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0 only the chosen HCD is selected. With gikbn1 = 1 every insurer whose
        ' master row has SEL = 1 is selected. Either way HCD must lie between 300 and 887: for
        ' example, code 120 yields no rows and the report renders empty.
        sql += "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and   tb1.DIV = 01 and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 300 and 887"

        '並び順
        sql += " order by tb1.hcd"

        ' The rows are ordered by insurer code so the report lists them in that order.
        sql += ";"

        Return sql

    End Function

    ''' <summary>
    ''' Writes an alert script into the response body, with the two messages shown on separate
    ''' lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim sb As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so that either message stays
        ' inside the single-quoted literal.
        sb += "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        sb += "</script>"
        Response.Write(sb)
    End Sub

End Class
