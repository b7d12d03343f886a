' Produces a PDF report for the parameters held in the session. Page_Load copies the session's
' Param_Struct into page fields. Sql_Select_Set then reads those fields to build one SELECT over
' JISY10 with left joins to master tables. Page_Load runs that query through OdbcDbIf, binds the
' first result table to ReportViewer1, renders J09001印.rdlc as PDF and writes the bytes as the
' whole response. Sql_Select_Set must run after the fields are filled, because it reads gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gikbn1 directly.
Imports IniDb.Odbc
Imports Microsoft.Reporting.WebForms

Public Class J09001印
    Inherits System.Web.UI.Page
    Dim guserid As String
    '状況ファイル追加
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                       '---↓↓ 2017/08/22
    Dim gﾈﾝｹﾞﾂ As Date                               '---↓↓ 2017/08/22
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    '-----------------------------
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    '-----------------------------
    Dim gchkkey As String
    Dim gupdchk(8) As String
    '----------------
    Dim cm As New ClsCommon
    ' Param_Structはﾕｰｻﾞｰ作成の引数を表す構造体 
    '-----------------------
    Dim pm As New ClsCommon.Param_Struct
    ''' <summary>
    ''' Every request renders the report here; there is no postback branch.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' ClsCommonを呼ぶ
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the response, so the code below never
            ' runs without a session Param.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        '---------------------------------------------------------------
        guserid = pm.guserid
        '状況ファイル追加
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                '---↓↓ 2017/08/22
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                        '---↓↓ 2017/08/22
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        '---------------------------------------------------------
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        '-----------------------------
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        '-------------------------------------------------------------------------------

        Dim lp_Local_URL As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' The connection object is created outside the Try so that the Finally block can call
        ' Disconnect even when Connect or the query fails.
        Dim myOdbcDb As New OdbcDbIf
        Dim lp_DsJnt01 As New DataSet("DataSet1")
        Dim rd As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim sqlstr As String
        ' The SQL text is built before the Try, from the fields assigned just above.
        sqlstr = Sql_Select_Set()
        Try

            'DB接続情報取得
            myOdbcDb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1) '2011.2.28
            'SQLコマンド実行 
            lp_DsJnt01 = myOdbcDb.ExecuteSql3(sqlstr, -1) '戻り値'2011.2.28


            '帳票出力
            ReportViewer1.Reset()
            ' MapPath of the application path plus "/" gives the physical root folder, so the
            ' report definition is expected at the application root.
            ReportViewer1.LocalReport.ReportPath = lp_Local_URL & "J09001印.rdlc"

            ' The data source name has to match the dataset name used inside the rdlc, and only
            ' the first table of the query result is bound.
            rd.Name = "DataSet1"                                        '----追加 2011.2.28
            rd.Value = lp_DsJnt01.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)

            '----追加 2011.2.28 start
            'PDFに出力
            Dim lp_Byte = ReportViewer1.LocalReport.Render("PDF")

            ' The PDF bytes replace the page output. Response.End then raises
            ' ThreadAbortException, which the empty handler below absorbs.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(lp_Byte)
            'レスポンス終了
            Response.End()
            '----追加 2011.2.28 end


            lp_DsJnt01.Dispose()

            rd = Nothing

        Catch ex2 As Threading.ThreadAbortException

        Catch ex As Exception
            ' Failures other than that abort end here, and the method name and exception message
            ' are shown as a browser alert.
            JMsgBox("Page_Load", ex.Message)

        Finally
            'DB切断 
            myOdbcDb.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the whole query as one string. The literal values are concatenated from page fields,
    ''' so every value must be set before this is called.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""
        Sql_Select_Set = "select "

        Sql_Select_Set += " tb1.J0132 as tb1_J0132"
        Sql_Select_Set += ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set += ",tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J0232 as tb1_J0232"
        Sql_Select_Set += ",tb1.J0332 as tb1_J0332"
        Sql_Select_Set += ",tb1.J0432 as tb1_J0432"
        Sql_Select_Set += ",tb1.J0532 as tb1_J0532"
        Sql_Select_Set += ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set += ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set += ",tb1.J0211 as tb1_J0211"
        Sql_Select_Set += ",tb1.J0221 as tb1_J0221"
        Sql_Select_Set += ",tb1.J0231 as tb1_J0231"
        Sql_Select_Set += ",tb1.J0311 as tb1_J0311"
        Sql_Select_Set += ",tb1.J0321 as tb1_J0321"
        Sql_Select_Set += ",tb1.J0331 as tb1_J0331"
        Sql_Select_Set += ",tb1.J0411 as tb1_J0411"
        Sql_Select_Set += ",tb1.J0421 as tb1_J0421"
        Sql_Select_Set += ",tb1.J0431 as tb1_J0431"
        Sql_Select_Set += ",tb1.J0511 as tb1_J0511"
        Sql_Select_Set += ",tb1.J0521 as tb1_J0521"
        Sql_Select_Set += ",tb1.J0531 as tb1_J0531"
        Sql_Select_Set += ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set += ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set += ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set += ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set += ",tb1.J0233 as tb1_J0233"
        Sql_Select_Set += ",tb1.J0333 as tb1_J0333"
        Sql_Select_Set += ",tb1.J0433 as tb1_J0433"
        Sql_Select_Set += ",tb1.J0533 as tb1_J0533"
        Sql_Select_Set += ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set += ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set += ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set += ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set += ",tb1.J0261 as tb1_J0261"
        Sql_Select_Set += ",tb1.J0262 as tb1_J0262"
        Sql_Select_Set += ",tb1.J0361 as tb1_J0361"
        Sql_Select_Set += ",tb1.J0362 as tb1_J0362"
        Sql_Select_Set += ",tb1.J0461 as tb1_J0461"
        Sql_Select_Set += ",tb1.J0462 as tb1_J0462"
        Sql_Select_Set += ",tb1.J0561 as tb1_J0561"
        Sql_Select_Set += ",tb1.J0562 as tb1_J0562"

        '''''
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ' Four label columns carry cm.GetWareki of gﾈﾝﾄﾞ shifted by -2, -1, 0 and +1 years, with
        ' spaces removed. Every row repeats the same four labels.
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set += ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        Sql_Select_Set += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        ''''

        Sql_Select_Set += ", hm1.TNM as hm1_TNM"
        Sql_Select_Set += ", hm1.HNM as hm1_HNM"
        Sql_Select_Set += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive and formats it to three digits. For example, oldhcd 0
        ' with hcd 7 gives '007', and oldhcd 12 gives '012'.
        Sql_Select_Set += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql_Select_Set += ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql_Select_Set += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        'GENGOより           2014.12.07
        Sql_Select_Set += ", gm1.GENGO as gm1_GENGO"
        ' gm1, gm2 and gm3 each pick the GENGO row whose SDATE to EDATE range contains gﾈﾝﾄﾞ,
        ' gﾈﾝｹﾞﾂ or stuki. Each date is compared as eight-digit yyyyMMdd text.
        Sql_Select_Set += ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set += ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set += ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set += ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set += ", gm3.SDATE as gm3_SDATE"

        '---------↓↓2015.1.6
        Dim stuki As Date
        ' And binds tighter than Or, so numbers 1 to 299, 0 and 999 go back three months and all
        ' others go back two. A gﾈﾝｹﾞﾂ in June gives March for 150 and April for 300.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is inserted through the default Date-to-String conversion, so the text follows the
        ' server's current culture.
        Sql_Select_Set += ",'" & stuki & "' as stuki"
        '---------↑↑
        Sql_Select_Set += " from JISY10 as tb1"

        ' Left joins keep every JISY10 row even when no master row matches, and the joined columns
        ' are then null.
        Sql_Select_Set += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses identical 状況F rows, and only rows with DIV 'J' join.
        ' Distinct rows with the same key still multiply the JISY10 row.
        Sql_Select_Set += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        'GENGOより           2014.12.07
        Sql_Select_Set += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        Sql_Select_Set += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        '---------↓↓2015.1.16
        Sql_Select_Set += " left join GENGO as gm3 on gm3.SDATE <= '" + stuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + stuki.ToString("yyyyMMdd") + "'"
        '---------↑↑

        Sql_Select_Set += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Sql_Select_Set += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " ' -999=>0 ＃2019/09/13
        ' gikbn1 = 0 keeps only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 keeps every
        ' insurer whose 保険者マスタ SEL is 1. Any other value matches no row.
        Sql_Select_Set += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " ' -999=>0 ＃2019/09/13
        ' This range applies on top of the filter above, so gikbn1 = 0 with a number of 0 or 999
        ' returns no rows.
        Sql_Select_Set += " and  tb1.HCD between 001 and 299 "
        Sql_Select_Set += " and  tb1.DIV = 00"

        ' Rows reach the report in HCD order.
        Sql_Select_Set += " order by tb1.hcd"

        Sql_Select_Set += ";"

    End Function

    ''----------------------------------------------------------
    '処理：メッセージボックスの作成
    '戻り：なし
    ''----------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'メッセージボックス作成用文字列
        Dim strScript As String
        strScript = "<script language=javascript>"
        ' Both parts are JavaScript-string-encoded so that quotes or line breaks in an exception
        ' message cannot end the alert literal early. The "\n" escape puts them on two lines.
        strScript = strScript & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript = strScript & "</script>"

        ' The script is written into the page output rather than registered with the page, so it
        ' appears wherever the response currently stands.
        Response.Write(strScript)
    End Sub
End Class
