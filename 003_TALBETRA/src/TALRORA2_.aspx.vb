' Builds a PDF report for one prefecture and insurer selection and streams it straight to the
' browser. Page_Load copies the filter values from the session parameter structure into page
' fields and then calls Sql_Select_Set, which reads those fields, so the copy must come first. The
' query runs over ODBC and its first table feeds the local RDLC report, which is rendered to PDF
' bytes. Errors other than the end-of-response abort are shown as a browser alert by JMsgBox, and
' the connection is closed in every case.
Imports System.Data.Odbc
Public Class TALRORA2印
    Inherits System.Web.UI.Page

    Dim guserid As String     'USERID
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

    Dim gchkkey As String       '対象年度＋対象月+都道府県番号+保険者番号
    Dim gupdchk(8) As String    '更新チェック用配列
    Dim cm As New ClsCommon     '共通
    Dim pm As New ClsCommon.Param_Struct    'パラメーター用

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        'ｾｯｼｮﾝが無くなっていたらﾛｸﾞｲﾝ画面へ遷移
        If Session("Param") Is Nothing Then
            ' Redirect with one argument ends the response, so nothing below runs when the session
            ' has expired.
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

        ' For example, year 2023-04-01, month 2023-06-01, prefecture 5, insurer 12 and div 3 give
        ' "2023" + "202306" + "05" + "012" + "03" = "20232023060501203".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' The .rdlc file is expected in the application root folder.
        Dim SavePath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim dbif = New OdbcDbIf
        Dim ds = New DataSet("DataSet1")
        Dim rs = New Microsoft.Reporting.WebForms.ReportDataSource()
        '集計データ
        Dim MainSql As String = Sql_Select_Set()
        Try

            dbif.Connect("kokuho", "kokuho", "kokuho", -1)
            ds = dbif.ExecuteSql3(MainSql, -1)
            'SQLの結果をDataSetで受け取る

            'Viewの再設定
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = SavePath & "TALRORA2印.rdlc"

            ' This name must match the dataset name defined in TALRORA2印.rdlc, or the report finds no
            ' data.
            rs.Name = "DataSet1"
            rs.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rs)

            'レンダリング時に出力情報を取得：PDF 
            Dim renderedBytes As Byte()
            ' The Nothing arguments leave device info and the output parameters at their defaults;
            ' the result is the whole PDF file.
            renderedBytes = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' クライアントに表示
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(renderedBytes)

            ' Response.End raises ThreadAbortException, which the first Catch swallows on purpose;
            ' the two cleanup lines below it do not run, but Finally still disconnects.
            Response.End()

            ds.Dispose()
            rs = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            dbif.Disconnect()
        End Try


    End Sub

    'Reportに渡すデータをSELECT
    Private Function Sql_Select_Set() As String
        Dim sqlstr As String = ""
        sqlstr = "select "
        sqlstr = sqlstr & " tb1.NENDO as tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD as tb1_TCD"
        sqlstr = sqlstr & ",tb1.HCD as tb1_HCD"
        sqlstr = sqlstr & ",tb1.J0031 as tb1_J0031"
        sqlstr = sqlstr & ",tb1.J0032 as tb1_J0032"
        sqlstr = sqlstr & ",tb1.J0033 as tb1_J0033"
        sqlstr = sqlstr & ",tb1.J0034 as tb1_J0034"
        sqlstr = sqlstr & ",tb1.J0035 as tb1_J0035"
        sqlstr = sqlstr & ",tb1.J0041 as tb1_J0041"
        sqlstr = sqlstr & ",tb1.J0042 as tb1_J0042"
        sqlstr = sqlstr & ",tb1.J0043 as tb1_J0043"
        sqlstr = sqlstr & ",tb1.J0044 as tb1_J0044"
        sqlstr = sqlstr & ",tb1.J0045 as tb1_J0045"
        sqlstr = sqlstr & ",tb1.J0051 as tb1_J0051"
        sqlstr = sqlstr & ",tb1.J0052 as tb1_J0052"
        sqlstr = sqlstr & ",tb1.J0053 as tb1_J0053"
        sqlstr = sqlstr & ",tb1.J0054 as tb1_J0054"
        sqlstr = sqlstr & ",tb1.J0055 as tb1_J0055"
        sqlstr = sqlstr & ",tb1.J0011 as tb1_J0011"
        sqlstr = sqlstr & ",tb1.J0012 as tb1_J0012"
        sqlstr = sqlstr & ",tb1.J0013 as tb1_J0013"
        sqlstr = sqlstr & ",tb1.J0014 as tb1_J0014"
        sqlstr = sqlstr & ",tb1.J0015 as tb1_J0015"
        sqlstr = sqlstr & ",tb1.J0021 as tb1_J0021"
        sqlstr = sqlstr & ",tb1.J0022 as tb1_J0022"
        sqlstr = sqlstr & ",tb1.J0023 as tb1_J0023"
        sqlstr = sqlstr & ",tb1.J0024 as tb1_J0024"
        sqlstr = sqlstr & ",tb1.J0025 as tb1_J0025"
        ' These four columns hold the era-style year labels from cm.GetWareki, with spaces
        ' removed, for two years before, one year before, the same year and one year after the
        ' fiscal year.
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sqlstr = sqlstr & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        '保険者マスタから持ってくるもの
        sqlstr = sqlstr & ", hm1.TNM as hm1_TNM"
        sqlstr = sqlstr & ", hm1.HNM as hm1_HNM"

        sqlstr = sqlstr & ", tm1.TNM as tm1_TNM"
        ' A positive old insurer code takes priority, so oldhcd 0 with hcd 7 gives '007'.
        sqlstr = sqlstr & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        '状況Fから持ってくるもの
        sqlstr = sqlstr & ", jm1.印刷F as jm1_印刷F"
        sqlstr = sqlstr & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sqlstr = sqlstr & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        '元号マスタ
        sqlstr = sqlstr & ", gm1.GENGO as gm1_GENGO"    '元号
        sqlstr = sqlstr & ", gm1.SDATE as gm1_SDATE"    '開始日付
        sqlstr = sqlstr & ", gm2.GENGO as gm2_GENGO"    '元号
        sqlstr = sqlstr & ", gm2.SDATE as gm2_SDATE"    '開始日付
        sqlstr = sqlstr & ", gm3.GENGO as gm3_GENGO"    '元号
        sqlstr = sqlstr & ", gm3.SDATE as gm3_SDATE"    '開始日付

        Dim stuki As Date
        ' Insurer numbers 1–299, 0 or 999 step back three months and all others two. With month
        ' 2023-06-01, insurer 150 gives 2023-03-01 and insurer 350 gives 2023-04-01.
        stuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date goes into the SQL through the default Date-to-String conversion, so its text
        ' follows the server culture.
        sqlstr = sqlstr & ",'" & stuki & "' as stuki"

        sqlstr = sqlstr & " from JISNC2 as tb1"

        sqlstr = sqlstr & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " &
                          " hm1.HCD = tb1.HCD"
        sqlstr = sqlstr & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"


        ' Grouping on every selected column removes duplicate status rows. Only rows with DIV 'J'
        ' join.
        sqlstr = sqlstr & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F " &
                            "group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) " &
                            "as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each GENGO join picks the era whose SDATE–EDATE range holds a date, compared as yyyyMMdd
        ' text: gm1 for the fiscal year, gm2 for the month and gm3 for stuki.
        sqlstr = sqlstr & " left join GENGO as gm1 on gm1.SDATE <= '"
        sqlstr = sqlstr & gﾈﾝﾄﾞ.ToString("yyyyMMdd")
        sqlstr = sqlstr & "' AND gm1.EDATE >= '"
        sqlstr = sqlstr & gﾈﾝﾄﾞ.ToString("yyyyMMdd")
        sqlstr = sqlstr & "'"
        sqlstr = sqlstr & " left join GENGO as gm2 on gm2.SDATE <= '"
        sqlstr = sqlstr & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")
        sqlstr = sqlstr & "' AND gm2.EDATE >= '"
        sqlstr = sqlstr & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")
        sqlstr = sqlstr & "'"
        sqlstr = sqlstr & " left join GENGO as gm3 on gm3.SDATE <= '"
        sqlstr = sqlstr & stuki.ToString("yyyyMMdd")
        sqlstr = sqlstr & "' AND gm3.EDATE >= '"
        sqlstr = sqlstr & stuki.ToString("yyyyMMdd")
        sqlstr = sqlstr & "'"

        ' NENDO is compared with the default string form of the fiscal-year date, like stuki
        ' above.
        sqlstr = sqlstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        sqlstr = sqlstr & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "

        ' With gikbn1 = 0 only the chosen insurer is reported. With 1, every insurer in the
        ' prefecture whose master row has SEL = 1 is reported. Any other value matches no row.
        sqlstr = sqlstr & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        sqlstr = sqlstr & " and   " & gikbn1.ToString & " = 0) or " &
                               "( " &
                               "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " &
                               " = 1 " &
                               " and   " & gikbn1.ToString & "= 1" &
                               "))"

        ' This range applies in both modes, so insurer 0 or 999 with gikbn1 = 0 returns an empty
        ' report.
        sqlstr = sqlstr & " and  tb1.HCD between 001 and 887"

        ' Row order in the report follows the insurer code.
        sqlstr = sqlstr & " order by tb1.hcd"


        Sql_Select_Set = sqlstr & ";"
    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim s As String
        s = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks in both messages, so neither can
        ' end the alert string literal. The \n puts them on separate lines.
        s = s + "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        s = s + "<" & "/script>"
        Response.Write(s)
    End Sub

End Class
