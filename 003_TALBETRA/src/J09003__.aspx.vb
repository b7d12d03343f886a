' Renders J09003公印.rdlc to PDF the same way as the page above, but from JISY10公 and only for HCD
' 999. It also drops the 状況F status join and widens the Wareki columns to five years on each side
' of gﾈﾝﾄﾞ. Page_Load fills the fields from the session struct before Sql_Select_Set reads them.
' The single result table is then bound as "DataSet1" and rendered. Neither gikbn1 nor
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ filters the rows here; the insurer number only decides stuki.
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc
Imports System.Data
Imports System
Imports System.Web

Public Class J09003公印
    Inherits System.Web.UI.Page

    '共用ｸﾗｽ定義
    Private guserid As String                       'ﾕｰｻﾞｰID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                 '都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                   '保険者番号
    Private gﾈﾝｹﾞﾂ As Date                           '処理年月
    Private gﾈﾝﾄﾞ As Date                            '処理年度
    Private gdiv As Integer                         '処理区分
    Private gmenu As String                         '処理ID
    Private gikbn1 As Integer                       '入力区分1(すべて) 0:解除 1:指定　0と1が混在した場合は0をセット　2015/02/16
    Private gikbn2 As Integer                       '入力区分2(最新) 　0:解除 1:指定　0と1が混在した場合は0をセット　2015/02/16
    Private gikbn3 As Integer                       '入力区分3(該当者) 　0:解除 1:指定　0と1が混在した場合は0をセット　2015/02/16
    Private gskbn1 As String                       '入力区分1(すべて) 内部 1:指定 空:解除
    Private gskbn2 As String                       '入力区分2(最新) 　　内部 1:指定 空:解除
    Private gskbn3 As String                       '入力区分3(該当者) 　内部 1:指定 空:解除
    Private gchkkey As String                       'チェックキー
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Redirect with no second argument ends the response by throwing, so the copy below runs
        ' only when the struct exists.
        If Session("Param") Is Nothing Then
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim path = Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim odbc As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rd As New ReportDataSource

        Dim sql As String = Sql_Select_Set()

        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)

            ds = odbc.ExecuteSql3(sql, -1)

            ReportViewer1.Reset()
            ' The path comes from MapPath of the application root plus "/", so the .rdlc file is
            ' expected directly in the application folder.
            ReportViewer1.LocalReport.ReportPath = path & "J09003公印.rdlc"

            rd.Name = "DataSet1"
            rd.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)

            ' Rendering produces the complete PDF in memory. The ThreadAbortException from
            ' Response.End is caught without an alert, and Finally still disconnects.
            Dim buffer As Byte() = ReportViewer1.LocalReport.Render("PDF")
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(buffer)
            Response.End()

            ds.Dispose()
            rd = Nothing

        Catch ex As System.Threading.ThreadAbortException
            'Response.end等を行った後に発生するエラーなのでシステムエラー扱いなし

        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            odbc.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' SELECT文の設定を行う
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sql As String = ""
        sql = "select "
        'JISY10
        sql = sql & " tb1.J0132 as tb1_J0132"
        sql = sql & ",tb1.J0111 as tb1_J0111"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.J0232 as tb1_J0232"
        sql = sql & ",tb1.J0332 as tb1_J0332"
        sql = sql & ",tb1.J0432 as tb1_J0432"
        sql = sql & ",tb1.J0532 as tb1_J0532"
        sql = sql & ",tb1.J0121 as tb1_J0121"
        sql = sql & ",tb1.J0131 as tb1_J0131"
        sql = sql & ",tb1.J0211 as tb1_J0211"
        sql = sql & ",tb1.J0221 as tb1_J0221"
        sql = sql & ",tb1.J0231 as tb1_J0231"
        sql = sql & ",tb1.J0311 as tb1_J0311"
        sql = sql & ",tb1.J0321 as tb1_J0321"
        sql = sql & ",tb1.J0331 as tb1_J0331"
        sql = sql & ",tb1.J0411 as tb1_J0411"
        sql = sql & ",tb1.J0421 as tb1_J0421"
        sql = sql & ",tb1.J0431 as tb1_J0431"
        sql = sql & ",tb1.J0511 as tb1_J0511"
        sql = sql & ",tb1.J0521 as tb1_J0521"
        sql = sql & ",tb1.J0531 as tb1_J0531"
        sql = sql & ",tb1.J0133 as tb1_J0133"
        sql = sql & ",tb1.J0233 as tb1_J0233"
        sql = sql & ",tb1.J0333 as tb1_J0333"
        sql = sql & ",tb1.J0433 as tb1_J0433"
        sql = sql & ",tb1.J0533 as tb1_J0533"

        '和暦変換
        sql = sql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Eleven constant columns from cm.GetWareki, with spaces stripped, cover offsets +1..+5
        ' here and -1..-5 below around the unshifted Wareki column.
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

        '保険者マスタ
        sql = sql & ", hm1.TNM as hm1_TNM"
        ' hm1 and tm1 are left-joined, so they are Null without a master row. hm1_hcd takes oldhcd
        ' when it is positive, otherwise hcd, padded to three digits (7 gives '007').
        sql = sql & ", hm1.HNM as hm1_HNM"

        '都道府県ﾏｽﾀ
        sql = sql & ", tm1.TNM as tm1_TNM"

        '文字指定
        sql = sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        '元号マスタ
        sql = sql & ", gm1.GENGO as gm1_GENGO"
        sql = sql & ", gm1.SDATE as gm1_SDATE"
        sql = sql & ", gm2.GENGO as gm2_GENGO"
        sql = sql & ", gm2.SDATE as gm2_SDATE"
        sql = sql & ", gm3.GENGO as gm3_GENGO"
        sql = sql & ", gm3.SDATE as gm3_SDATE"

        '月遡ﾁｪｯｸ
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                                DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Because 999 is in the first branch, insurer 0, 1..299 or 999 gives three months before
        ' gﾈﾝｹﾞﾂ, and any other insurer gives two. For example, June 2015 with 999 gives March
        ' 2015.
        sql = sql & ",'" & stuki & "' as stuki"

        ' Unlike J09003印, there is no status join, so each selected JISY10公 row appears exactly
        ' once unless a master or GENGO join matches several rows.
        sql = sql & " from JISY10公 as tb1"

        '保険者マスタ
        sql = sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        '都道府県ﾏｽﾀ
        sql = sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        '元号マスタ
        sql = sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql = sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql = sql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ's default string form in quotes, and TCD with the bare
        ' prefecture number.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' HCD is fixed at 999 whatever is in the session, so the selection flags play no part in
        ' which rows come back.
        sql = sql & " and  tb1.HCD = 999 "
        sql = sql & " and  tb1.DIV = 02"
        sql = sql & " ORDER BY tb1.hcd ;"

        Return sql
    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim buf = "<script language=javascript>"
        buf = buf & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        buf = buf & "</script>"

        Response.Write(buf)
    End Sub

End Class
