' Generates a PDF report for one fiscal year and prefecture, reading its inputs from the session
' parameters. Page_Load copies the session parameter structure into page fields, then
' Sql_Select_Set builds a single SELECT from those fields. The query result is bound to the local
' RDLC report, rendered to PDF and written straight into the response. A missing session sends the
' user to the login page. An error is shown as a JavaScript alert, and the ODBC connection is
' closed whatever the outcome.
Imports Microsoft.Reporting.WebForms
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Web
Imports System.Threading

Public Class J09001公印
    Inherits System.Web.UI.Page

    Dim guserid As String

    ''' <summary>
    ''' Page_Load fills these fields from the session structure, and Sql_Select_Set reads them, so
    ''' the query can only be built after they are assigned.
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
    ''' <summary>
    ''' Used by Sql_Select_Set to turn dates into the era strings placed in the Wareki columns.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect ends the response by aborting the thread, so nothing below runs for a
        ' timed-out session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid

        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    'パラメータ.都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ         'パラメータ.保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                      'パラメータ.年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                        'パラメータ.年度
        gdiv = pm.gdiv                          'パラメータ.区分
        gmenu = pm.gmenu                        'パラメータ.メニュー
        gikbn1 = pm.gikbn1                      'パラメータ.医療機関区分１
        gikbn2 = pm.gikbn2                      'パラメータ.医療機関区分２
        gikbn3 = pm.gikbn3                      'パラメータ.医療機関区分３
        gskbn1 = pm.gskbn1                      'パラメータ.施術所区分１
        gskbn2 = pm.gskbn2                      'パラメータ.施術所区分２
        gskbn3 = pm.gskbn3                      'パラメータ.施術所区分３

        ' Concatenates fixed-width parts; e.g. fiscal year 2020, month 2021-03, prefecture 5,
        ' insurer 7, division 1 give "2020" & "202103" & "05" & "007" & "01" =
        ' "20202021030500701".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Maps the application root to a physical folder, so the .rdlc file is loaded from the
        ' root of the site.
        Dim RDLCFileName As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim cn As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rd As New ReportDataSource
        Dim SelSql As String

        ' Built before the Try so that the query text exists before any connection is opened.
        SelSql = Sql_Select_Set()
        Try
            cn.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD")
            ' Only the first table of the returned DataSet is bound to the report below.
            ds = cn.ExecuteSql3(SelSql)
            ' Reset clears any earlier report definition and data sources, so the single Add below
            ' is the report's only source.
            ReportViewer1.Reset()


            ReportViewer1.LocalReport.ReportPath = RDLCFileName & "J09001公印.rdlc"

            ' The name must match the dataset name defined in the .rdlc file, or the report cannot
            ' find its data.
            rd.Name = "DataSet1"
            rd.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rd)

            Dim PDF As Byte()

            ' Render returns the whole PDF as one byte array, which is written out unchanged with
            ' the PDF content type.
            PDF = ReportViewer1.LocalReport.Render("PDF")

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(PDF)

            ' Response.End stops the page so no page markup follows the PDF bytes; the
            ' ThreadAbortException it raises is caught below.
            Response.End()

            ds.Dispose()

            rd = Nothing

        Catch thex As System.Threading.ThreadAbortException
            ' Response.End()の中で発生する例外をトラップする
        Catch ex As Exception
            ' Writes an alert script into the response; Exit Sub still passes through Finally, so
            ' the connection is closed.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            cn.Disconnect()
        End Try


    End Sub


    ''' <summary>
    ''' Returns one SELECT over the JISY10公 table, with era strings and a processing month computed
    ''' in VB and embedded as literal columns.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim str As String = ""

        str = "select "
        str += " tb1.J0132 as tb1_J0132"    'シリアル番号
        str += ",tb1.J0111 as tb1_J0111"    '年度
        str += ",tb1.NENDO as tb1_NENDO"    '審査年度
        str += ",tb1.TCD as tb1_TCD"    '都道府県
        str += ",tb1.HCD as tb1_HCD"    '保険者
        str += ",tb1.J0232 as tb1_J0232"    '長期件数（　件）
        str += ",tb1.J0332 as tb1_J0332"    '長期件数（　件）
        str += ",tb1.J0432 as tb1_J0432"    '長期件数（　件）
        str += ",tb1.J0532 as tb1_J0532"    '長期件数（　件）
        str += ",tb1.J0121 as tb1_J0121"    '平成
        str += ",tb1.J0131 as tb1_J0131"    '月
        str += ",tb1.J0211 as tb1_J0211"    '診療分件数
        str += ",tb1.J0221 as tb1_J0221"    '診療分日数
        str += ",tb1.J0231 as tb1_J0231"    '診療分金額
        str += ",tb1.J0311 as tb1_J0311"    '診療分件数
        str += ",tb1.J0321 as tb1_J0321"    '診療分日数
        str += ",tb1.J0331 as tb1_J0331"    '診療分金額
        str += ",tb1.J0411 as tb1_J0411"    '診療分件数
        str += ",tb1.J0421 as tb1_J0421"    '診療分日数
        str += ",tb1.J0431 as tb1_J0431"    '診療分金額
        str += ",tb1.J0511 as tb1_J0511"    '診療分件数
        str += ",tb1.J0521 as tb1_J0521"    '診療分日数
        str += ",tb1.J0531 as tb1_J0531"    '診療分金額
        str += ",tb1.J0051 as tb1_J0051"    '件数
        str += ",tb1.J0061 as tb1_J0061"    '日数
        str += ",tb1.J0071 as tb1_J0071"    '金額
        str += ",tb1.J0133 as tb1_J0133"    '平成
        str += ",tb1.J0233 as tb1_J0233"    '件数　（　件）
        str += ",tb1.J0333 as tb1_J0333"    '件数　（　件）
        str += ",tb1.J0433 as tb1_J0433"    '件数　（　件）
        str += ",tb1.J0533 as tb1_J0533"    '件数　（　件）
        '現年度
        str += ",tb1.J0081 as tb1_J0081"    '件数
        str += ",tb1.J0082 as tb1_J0082"    '診療延日数
        str += ",tb1.J0161 as tb1_J0161"    '被保険者数
        str += ",tb1.J0162 as tb1_J0162"    '一人当たり年間医療費
        '現在－１年度
        str += ",tb1.J0261 as tb1_J0261"    '被保険者数
        str += ",tb1.J0262 as tb1_J0262"    '一人当たり年間医療費
        '現在－２年度
        str += ",tb1.J0361 as tb1_J0361"    '被保険者数
        str += ",tb1.J0362 as tb1_J0362"    '一人当たり年間医療費
        '現在－３年度
        str += ",tb1.J0461 as tb1_J0461"    '被保険者数
        str += ",tb1.J0462 as tb1_J0462"    '一人当たり年間医療費
        '現在－４年度
        str += ",tb1.J0561 as tb1_J0561"    '被保険者数
        str += ",tb1.J0562 as tb1_J0562"    '一人当たり年間医療費
        '和暦
        str += ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"        '和暦
        str += ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        str += ",'" & cm.GetWareki(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        str += ",'" & cm.GetWareki(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        str += ",'" & cm.GetWareki(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        str += ",'" & cm.GetWareki(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        str += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"        '和暦
        str += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        str += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        str += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        str += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        '対象保険者Masterより
        str += ", hm1.TNM as hm1_TNM"            '都道府県名          
        str += ", hm1.HNM as hm1_HNM"            '保険者名          
        '都道府県マスタより
        str += ", tm1.TNM as tm1_TNM"            '都道府県名          
        '保険者マスタより
        str += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"            '保険者

        ' gm1, gm2 and gm3 come from the GENGO joins below, one each for the fiscal year, the
        ' month and the processing month tdate.
        str += ", gm1.GENGO as gm1_GENGO"        '年度元号
        str += ", gm1.SDATE as gm1_SDATE"        '開始日付
        str += ", gm2.GENGO as gm2_GENGO"        '年月元号
        str += ", gm2.SDATE as gm2_SDATE"        '開始日付
        str += ", gm3.GENGO as gm3_GENGO"        '年月元号
        str += ", gm3.SDATE as gm3_SDATE"        '開始日付

        ' And binds tighter than Or, so insurer numbers 1–299, 0 and 999 go back three months, and
        ' all others two; e.g. month 2021-05 gives 2021-02 for insurer 999 and 2021-03 for insurer
        ' 300.
        Dim tdate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or _
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                            DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is turned into text by implicit conversion, so the format of stuki follows the
        ' server culture.
        str += ",'" & tdate & "' as stuki"   '処理月 


        ' Left joins keep the JISY10公 row even when no master row matches, leaving the master
        ' columns null.
        str += " from JISY10公 as tb1"

        ' 対象保険者Master
        str += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & _
                                                " hm1.HCD = tb1.HCD"
        '都道府県マスタ
        str += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '元号マスタ(年度) 
        str += " left join GENGO as gm1" & _
                " on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '元号マスタ(年月)
        str += " left join GENGO as gm2" & _
                " on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' Each era join compares yyyyMMdd strings, whose text order matches date order, and picks
        ' the era whose SDATE–EDATE range holds the date.
        str += " left join GENGO as gm3" & _
                " on gm3.SDATE <= '" & tdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & tdate.ToString("yyyyMMdd") & "'"

        ' Only fiscal year and prefecture come from the session; HCD is fixed at 999 and DIV at
        ' 00, so the session insurer number and division do not filter the rows.
        str += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & _
                "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                " and  tb1.HCD = " & "999" & _
                "  and  tb1.DIV = " & "00"

        str += " ORDER BY tb1.hcd "
        str += ";"

        ' Assigning to the function name sets the return value.
        Sql_Select_Set = str

    End Function
    ''' <summary>
    ''' Wraps the two message parts in a script alert, one part per line; JavaScriptStringEncode
    ''' escapes quotes and line breaks so they cannot end the JavaScript string early.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"

        Response.Write(msg)
    End Sub


End Class
