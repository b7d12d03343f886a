' Produces a PDF report for one month. Page_Load reads the user's selection from the session
' object, and Sql_Select_Set turns those values into one SQL query over the GETUB0 and GETUB02
' tables and their lookup tables. The result is bound to the GB0印72.rdlc local report, rendered as
' PDF and written directly to the response. The fields are filled from the session on every
' request before Sql_Select_Set reads them, so the query must be built only after that copy.
' Errors other than the end-of-response abort are shown to the browser as a JavaScript alert by
' JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Web.Configuration
Imports System.Data.Odbc

Public Class GB0印72
    Inherits System.Web.UI.Page

    Dim guserid As String

    ''' <summary>
    ''' These fields hold only request-scoped copies of the session values set in Page_Load.
    ''' Sql_Select_Set reads gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gikbn1.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer  'ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer    '**   医療広域連合名
    Dim gﾈﾝｹﾞﾂ As Date    '**   年月
    Dim gﾈﾝﾄﾞ As Date    '**   年度
    Dim gdiv As Integer   '**   Division
    Dim gmenu As String    '**   画面ID
    ''' <summary>
    ''' Sql_Select_Set uses this as a mode switch. A value of 0 selects the single HCD in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 selects every HCD whose 保険者マスタ row has SEL = 1, and any other value matches
    ''' no rows.
    ''' </summary>
    Dim gikbn1 As Integer   '**   抽出区分1
    Dim gikbn2 As Integer   '**   抽出区分2
    Dim gikbn3 As Integer   '**   抽出区分3
    Dim gskbn1 As String   '**   指定区分1
    Dim gskbn2 As String   '**   指定区分2
    Dim gskbn3 As String   '**   指定区分3

    Dim gchkkey As String  'ﾁｪｯｸ用ky

    Dim gupdchk(8) As String

    '2013/10/08 ADD 標準版との差分をチェック 標準版へ移行 CHG -------------------- START
    Private cm As New ClsCommon()
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    '2013/10/08 ADD 標準版との差分をチェック 標準版へ移行 CHG -------------------- END

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without a session parameter there is nothing to query, so the user is sent to the login
        ' page. Response.Redirect ends the request at this point, so the code below never runs
        ' with an empty pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '2013/10/07 ADD 財政事業所・資格証不要対応 CHG -START-
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                      '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        '2013/10/07 ADD 財政事業所・資格証不要対応 CHG -END-

        'ﾁｪｯｸ用ky
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")


        '************************************************************************************
        '帳票タイトル
        '************************************************************************************
        Dim Main_Dir As String
        ' Physical folder of the application root. The .rdlc file is expected to sit directly in
        ' it.
        Main_Dir = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim db As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim sSql As String
        ' The query is built before the connection opens, so every field it reads must already be
        ' set above.
        sSql = Sql_Select_Set()
        Try
            ' The connection is opened inside Try so that the Finally block disconnects it on
            ' every path, including the abort raised by Response.End.
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ds = db.ExecuteSql3(sSql, -1)

            ' Reset clears any earlier report definition and data sources on the viewer, so the
            ' report gets only the one source added below.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = Main_Dir + "GB0印72.rdlc"

            ' This name must match the dataset name defined inside the .rdlc, or the report cannot
            ' find its data. Only the first table of the query result is bound.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Rendering is done on the server, and the PDF bytes replace the page output; the
            ' viewer control itself is never shown.
            Dim Bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(Bytes)
            ' Response.End stops the request by raising ThreadAbortException, which the empty
            ' Catch below absorbs. Without it, the general handler would append an alert script to
            ' the PDF output.
            Response.End()
            ds.Dispose()
            rds = Nothing
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' The message goes into the page response as a script, so the user sees the exception
            ' text as a browser alert.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            db.Disconnect()
        End Try
    End Sub


    '************************************************************************************
    '　　名称：JMsgBox
    '　機能：メッセージ表示
    '　引数：(IN)pMsg1 タイトル
    '　　　：(IN)pMsg2 メッセージ
    '　戻値：なし
    '************************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both quote characters are removed from the message so it cannot end the
        ' JavaScript string literal early. pMsg1 is inserted as it is.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        Dim msg As String
        msg = "<script language=javascript>"
        ' In VB "\n" is a literal backslash and n, which the JavaScript string turns into a line
        ' break between title and message.
        msg += "alert('" + pMsg1 + "\n" + pMsg2 + "');"
        msg += "<" & "/script>"
        Response.Write(msg)
    End Sub

    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        ' Each column is aliased with its table prefix, such as tb1_ or hm1_, so that same-named
        ' columns from different joins (hm1.TNM and tm1.TNM) stay distinct fields in the report
        ' dataset.
        Sql_Select_Set = Sql_Select_Set & " tb1.TUKI as tb1_TUKI"
        Sql_Select_Set = Sql_Select_Set & ",tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        '**************************************************
        '*   UPDATE  2011/04/03
        '**************************************************
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B096 as tb1_G0B096"
        '**************************************************
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B097 as tb1_G0B097"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B098 as tb1_G0B098"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B099 as tb1_G0B099"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B100 as tb1_G0B100"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B101 as tb1_G0B101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B102 as tb1_G0B102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B103 as tb1_G0B103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B104 as tb1_G0B104"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B105 as tb1_G0B105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B106 as tb1_G0B106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B107 as tb1_G0B107"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B108 as tb1_G0B108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B109 as tb1_G0B109"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B110 as tb1_G0B110"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B111 as tb1_G0B111"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B112 as tb1_G0B112"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B113 as tb1_G0B113"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B114 as tb1_G0B114"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B115 as tb1_G0B115"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B116 as tb1_G0B116"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B117 as tb1_G0B117"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B118 as tb1_G0B118"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B119 as tb1_G0B119"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B120 as tb1_G0B120"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B121 as tb1_G0B121"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B122 as tb1_G0B122"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B123 as tb1_G0B123"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B124 as tb1_G0B124"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B125 as tb1_G0B125"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B126 as tb1_G0B126"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B127 as tb1_G0B127"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B128 as tb1_G0B128"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B129 as tb1_G0B129"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B130 as tb1_G0B130"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B131 as tb1_G0B131"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B132 as tb1_G0B132"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B133 as tb1_G0B133"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B134 as tb1_G0B134"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B135 as tb1_G0B135"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B136 as tb1_G0B136"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B137 as tb1_G0B137"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B138 as tb1_G0B138"
        '**************************************************
        '*   UPDATE  2011/04/03
        '**************************************************
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B159 as tb1_G0B159"
        ' The position of G0B159 to G0B163 in the list does not matter to the report, which reads
        ' fields by alias.
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B160 as tb1_G0B160"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B161 as tb1_G0B161"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B162 as tb1_G0B162"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B163 as tb1_G0B163"
        '**************************************************
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B139 as tb1_G0B139"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B140 as tb1_G0B140"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B141 as tb1_G0B141"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B142 as tb1_G0B142"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B143 as tb1_G0B143"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B144 as tb1_G0B144"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B145 as tb1_G0B145"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B146 as tb1_G0B146"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB7_1 as tb1_GYB7_1"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB7_2 as tb1_GYB7_2"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB8_1 as tb1_GYB8_1"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB8_2 as tb1_GYB8_2"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB9_1 as tb1_GYB9_1"
        '*   2011/11/29 INSERT START *********************************
        '****新旧台帳取込起案対応****
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B180 as tb1_G0B180"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B181 as tb1_G0B181"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B182 as tb1_G0B182"
        '*   2011/11/29 INSERT  END  *********************************
        '*2015/07/02 起案書作成追加項目
        Sql_Select_Set = Sql_Select_Set & ",tb1.RITU01 as tb1_RITU01"
        Sql_Select_Set = Sql_Select_Set & ",tb1.RITU02 as tb1_RITU02"
        Sql_Select_Set = Sql_Select_Set & ",tb1.RITU03 as tb1_RITU03"
        Sql_Select_Set = Sql_Select_Set & ",tb1.MSG101 as tb1_MSG101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.MSG102 as tb1_MSG102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.MSG103 as tb1_MSG103"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B278 as tb2_G0B278"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B279 as tb2_G0B279"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B280 as tb2_G0B280"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B281 as tb2_G0B281"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B282 as tb2_G0B282"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B283 as tb2_G0B283"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B284 as tb2_G0B284"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B285 as tb2_G0B285"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B286 as tb2_G0B286"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B287 as tb2_G0B287"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B288 as tb2_G0B288"
        Sql_Select_Set = Sql_Select_Set & ", hm1.TNM as hm1_TNM"
        Sql_Select_Set = Sql_Select_Set & ", hm1.HNM as hm1_HNM"
        Sql_Select_Set = Sql_Select_Set & ", tm1.TNM as tm1_TNM"
        '2013/10/15 ADD 保険者インポート機能 CHG -------------------- START
        Sql_Select_Set = Sql_Select_Set & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '2013/10/15 ADD 保険者インポート機能 CHG -------------------- END
        Sql_Select_Set = Sql_Select_Set & ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set = Sql_Select_Set & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql_Select_Set = Sql_Select_Set & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql_Select_Set = Sql_Select_Set & ", sm1.NAME as sm1_NAME"
        '2012.12/12 GENGO Master Update Start  ----------------------
        Sql_Select_Set = Sql_Select_Set & ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm2.SDATE as gm2_SDATE"
        '2012.12/12 GENGO Master Update End  ----------------------

        Sql_Select_Set = Sql_Select_Set & " from GETUB0 as tb1"
        ' Inner join: a tb1 row with no GETUB02 row for the same TCD, HCD, NENDO and TUKI is left
        ' out of the report.
        Sql_Select_Set = Sql_Select_Set & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        Sql_Select_Set = Sql_Select_Set & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set = Sql_Select_Set & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column removes exact duplicate 状況F rows. Distinct rows that
        ' still match the same key with DIV 'G' each repeat the tb1 row.
        Sql_Select_Set = Sql_Select_Set & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator row with SCD 1 and DIV 'B' is joined; when none exists, sm1_NAME is
        ' null.
        Sql_Select_Set = Sql_Select_Set & " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' The yyyyMMdd strings are fixed width, so comparing them as text orders them the same way
        ' as the dates. If no GENGO range covers the date, gm1 columns are null, and overlapping
        ' ranges would repeat rows.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same range lookup as gm1, but for the month value gﾈﾝｹﾞﾂ.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' The Date fields here are joined with & and take VB's default Date-to-string form, not
        ' the yyyyMMdd form used above. For example, gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 give "(( 0 =
        ' 0 and tb1.HCD = 5) or ( 0= 1 and ...))", so only HCD 5 is kept. The scalar SEL subquery
        ' must return at most one row per TCD and HCD.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD between 001 and 887  and  (( " & gikbn1.ToString() & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")  or  ( " & gikbn1.ToString() & "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        ' With a single TCD in the filter, this effectively orders the output by HCD.
        Sql_Select_Set = Sql_Select_Set & " order by tb1.tcd, tb1.hcd"

        Sql_Select_Set = Sql_Select_Set & ";"
    End Function

End Class
