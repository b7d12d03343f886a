' Produces a PDF report for one month and one prefecture number, using the caller's choices held
' in the session. Page_Load copies the session's Param_Struct into page fields, asks
' Sql_Select_Set for one SELECT that reads those fields, runs it through OdbcDbIf, binds the first
' result table to the local report file HT012印53.rdlc and writes the rendered bytes as the
' response. Sql_Select_Set must run after the fields are filled, because it reads them directly.
' Errors other than the abort raised by Response.End are shown to the user through JMsgBox.
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Reporting.WebForms
Imports System.Web

''' <summary>
''' The page has no postback logic: every request rebuilds the query and sends a fresh PDF.
''' </summary>
Public Class HT012印53
    Inherits System.Web.UI.Page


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
    ''' <summary>
    ''' Declared with upper bound 8, so it holds nine elements, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as a default instance and is replaced in Page_Load by the Param_Struct stored in the
    ''' session.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Rpath As String
        Dim DB As OdbcDbIf
        Dim DSet As DataSet
        Dim RDSource As ReportDataSource

        ' セッション・タイムアウトの場合、ログイン画面に戻ります
        If Session("Param") Is Nothing Then
            ' Redirect ends the response, so the rest of Page_Load runs only when a Param_Struct
            ' is in the session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        'セッションデータ取得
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
        ' Joins five fixed-width parts: the year of gﾈﾝﾄﾞ, the yyyyMM of gﾈﾝｹﾞﾂ, then the
        ' prefecture number padded to 2 digits, the insurer number padded to 3 and gdiv padded to
        ' 2. For example, 7, 45 and 3 give "07", "045" and "03". A value wider than its pad, such
        ' as 1234 with "d3", is kept whole and makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        ' レポートファイルのパス
        Rpath = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        DB = New OdbcDbIf
        DSet = New DataSet("DataSet1")
        RDSource = New ReportDataSource

        ' The SQL is built before the Try, so it uses the session values copied above.
        Dim SelectStr As String = Sql_Select_Set()

        Try

            DB.Connect("kokuho", "kokuho", "<db-password>", -1)
            DSet = DB.ExecuteSql3(SelectStr, -1)

            ' Reset clears any earlier report definition and data sources before the path and the
            ' single data source are set again.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = Rpath & "HT012印53.rdlc"

            ' The name must match the data set name defined inside the .rdlc file, or the report
            ' finds no data to bind.
            RDSource.Name = "DataSet1"
            ' Only the first table of the returned DataSet is bound. The report therefore relies
            ' on the query returning one result set.
            RDSource.Value = DSet.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(RDSource)

            ' Passing Nothing for the device info and the out parameters renders with the PDF
            ' defaults. The whole document is built in memory as one byte array.
            Dim byt As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(byt)
            ' Response.End aborts the thread with ThreadAbortException. That exception is caught
            ' below on purpose, and the Finally block still runs during the abort.
            Response.End()

            DSet.Dispose()
            RDSource = Nothing

        Catch ex As Threading.ThreadAbortException
            'Response.End()に対する例外なので何もしない
        Catch ex As Exception
            ' The error text is written into the page as an alert. The Finally block still
            ' disconnects after Exit Sub.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' Runs on every path, including the abort from Response.End, so the connection opened
            ' above is always released.
            DB.Disconnect()
        End Try


    End Sub


    ''' <summary>
    ''' Builds one SELECT that joins five tables (HENKT12 to HENKT125) on TUKI, TCD and HCD. It adds
    ''' names, print status and era rows through left joins, and it filters by the page's month,
    ''' prefecture and print selection. Values are placed into the text directly, so the result is
    ''' complete SQL with no parameters.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""

        strSQL = "select "
        strSQL += " tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.H0181 as tb1_H0181" ' ■印53(740545)
        strSQL += ",tb1.H0182 as tb1_H0182" ' ■印53(740546)
        strSQL += ",tb1.H0183 as tb1_H0183" ' ■印53(740547)
        strSQL += ",tb1.H0191 as tb1_H0191" ' ■印53(740548)
        strSQL += ",tb1.H0192 as tb1_H0192" ' ■印53(740549)
        strSQL += ",tb1.H0193 as tb1_H0193" ' ■印53(740550)
        strSQL += ",tb1.H0201 as tb1_H0201" ' ■印53(740551)
        strSQL += ",tb1.H0202 as tb1_H0202" ' ■印53(740552)
        strSQL += ",tb1.H0203 as tb1_H0203" ' ■印53(740553)
        strSQL += ",tb1.H0211 as tb1_H0211" ' ■印53(740554)
        strSQL += ",tb1.H0212 as tb1_H0212" ' ■印53(740555)
        strSQL += ",tb1.H0213 as tb1_H0213" ' ■印53(740556)
        strSQL += ",tb1.H0221 as tb1_H0221" ' ■印53(740557)
        strSQL += ",tb1.H0222 as tb1_H0222" ' ■印53(740558)
        strSQL += ",tb1.H0223 as tb1_H0223" ' ■印53(740559)
        strSQL += ",tb1.H0231 as tb1_H0231" ' ■印53(740560)
        strSQL += ",tb1.H0232 as tb1_H0232" ' ■印53(740561)
        strSQL += ",tb1.H0233 as tb1_H0233" ' ■印53(740562)
        strSQL += ",tb1.H0241 as tb1_H0241" ' ■印53(740563)
        strSQL += ",tb1.H0242 as tb1_H0242" ' ■印53(740564)
        strSQL += ",tb1.H0243 as tb1_H0243" ' ■印53(740565)
        strSQL += ",tb1.H0251 as tb1_H0251" ' ■印53(740566)
        strSQL += ",tb1.H0252 as tb1_H0252" ' ■印53(740567)
        strSQL += ",tb1.H0253 as tb1_H0253" ' ■印53(740568)
        strSQL += ",tb2.H0761 as tb2_H0761" ' ■印53(740569)
        strSQL += ",tb2.H0762 as tb2_H0762" ' ■印53(740570)
        strSQL += ",tb2.H0763 as tb2_H0763" ' ■印53(740571)
        strSQL += ",tb2.H0771 as tb2_H0771" ' ■印53(740572)
        strSQL += ",tb2.H0772 as tb2_H0772" ' ■印53(740573)
        strSQL += ",tb2.H0773 as tb2_H0773" ' ■印53(740574)
        strSQL += ",tb2.H0781 as tb2_H0781" ' ■印53(740575)
        strSQL += ",tb2.H0782 as tb2_H0782" ' ■印53(740576)
        strSQL += ",tb2.H0783 as tb2_H0783" ' ■印53(740577)
        strSQL += ",tb2.H0791 as tb2_H0791" ' ■印53(740578)
        strSQL += ",tb2.H0792 as tb2_H0792" ' ■印53(740579)
        strSQL += ",tb2.H0793 as tb2_H0793" ' ■印53(740580)
        strSQL += ",tb2.H0801 as tb2_H0801" ' ■印53(740581)
        strSQL += ",tb2.H0802 as tb2_H0802" ' ■印53(740582)
        strSQL += ",tb2.H0803 as tb2_H0803" ' ■印53(740583)
        strSQL += ",tb2.H0811 as tb2_H0811" ' ■印53(740584)
        strSQL += ",tb2.H0812 as tb2_H0812" ' ■印53(740585)
        strSQL += ",tb2.H0813 as tb2_H0813" ' ■印53(740586)
        strSQL += ",tb2.H0821 as tb2_H0821" ' ■印53(740587)
        strSQL += ",tb2.H0822 as tb2_H0822" ' ■印53(740588)
        strSQL += ",tb2.H0823 as tb2_H0823" ' ■印53(740589)
        strSQL += ",tb2.H0831 as tb2_H0831" ' ■印53(740590)
        strSQL += ",tb2.H0832 as tb2_H0832" ' ■印53(740591)
        strSQL += ",tb2.H0833 as tb2_H0833" ' ■印53(740592)
        strSQL += ",tb3.H0841 as tb3_H0841" ' ■印53(740593)
        strSQL += ",tb3.H0842 as tb3_H0842" ' ■印53(740594)
        strSQL += ",tb3.H0843 as tb3_H0843" ' ■印53(740595)
        strSQL += ",tb3.H0851 as tb3_H0851" ' ■印53(740596)
        strSQL += ",tb3.H0852 as tb3_H0852" ' ■印53(740597)
        strSQL += ",tb3.H0853 as tb3_H0853" ' ■印53(740598)
        strSQL += ",tb3.H0861 as tb3_H0861" ' ■印53(740599)
        strSQL += ",tb3.H0862 as tb3_H0862" ' ■印53(740600)
        strSQL += ",tb3.H0863 as tb3_H0863" ' ■印53(740601)
        strSQL += ",tb3.H0871 as tb3_H0871" ' ■印53(740602)
        strSQL += ",tb3.H0872 as tb3_H0872" ' ■印53(740603)
        strSQL += ",tb3.H0873 as tb3_H0873" ' ■印53(740604)
        strSQL += ",tb3.H0881 as tb3_H0881" ' ■印53(740605)
        strSQL += ",tb3.H0882 as tb3_H0882" ' ■印53(740606)
        strSQL += ",tb3.H0883 as tb3_H0883" ' ■印53(740607)
        strSQL += ",tb3.H0891 as tb3_H0891" ' ■印53(740608)
        strSQL += ",tb3.H0892 as tb3_H0892" ' ■印53(740609)
        strSQL += ",tb3.H0893 as tb3_H0893" ' ■印53(740610)
        strSQL += ",tb3.H0901 as tb3_H0901" ' ■印53(740611)
        strSQL += ",tb3.H0902 as tb3_H0902" ' ■印53(740612)
        strSQL += ",tb3.H0903 as tb3_H0903" ' ■印53(740613)
        strSQL += ",tb3.H0911 as tb3_H0911" ' ■印53(740614)
        strSQL += ",tb3.H0912 as tb3_H0912" ' ■印53(740615)
        strSQL += ",tb3.H0913 as tb3_H0913" ' ■印53(740616)
        strSQL += ",tb4.H0921 as tb4_H0921" ' ■印53(740617)
        strSQL += ",tb4.H0922 as tb4_H0922" ' ■印53(740618)
        strSQL += ",tb4.H0923 as tb4_H0923" ' ■印53(740619)
        strSQL += ",tb4.H0931 as tb4_H0931" ' ■印53(740620)
        strSQL += ",tb4.H0932 as tb4_H0932" ' ■印53(740621)
        strSQL += ",tb4.H0933 as tb4_H0933" ' ■印53(740622)
        strSQL += ",tb4.H0941 as tb4_H0941" ' ■印53(740623)
        strSQL += ",tb4.H0942 as tb4_H0942" ' ■印53(740624)
        strSQL += ",tb4.H0943 as tb4_H0943" ' ■印53(740625)
        strSQL += ",tb4.H0951 as tb4_H0951" ' ■印53(740626)
        strSQL += ",tb4.H0952 as tb4_H0952" ' ■印53(740627)
        strSQL += ",tb4.H0953 as tb4_H0953" ' ■印53(740628)
        strSQL += ",tb4.H0961 as tb4_H0961" ' ■印53(740629)
        strSQL += ",tb4.H0962 as tb4_H0962" ' ■印53(740630)
        strSQL += ",tb4.H0963 as tb4_H0963" ' ■印53(740631)
        strSQL += ",tb4.H0971 as tb4_H0971" ' ■印53(740632)
        strSQL += ",tb4.H0972 as tb4_H0972" ' ■印53(740633)
        strSQL += ",tb4.H0973 as tb4_H0973" ' ■印53(740634)
        strSQL += ",tb4.H0981 as tb4_H0981" ' ■印53(740635)
        strSQL += ",tb4.H0982 as tb4_H0982" ' ■印53(740636)
        strSQL += ",tb4.H0983 as tb4_H0983" ' ■印53(740637)
        strSQL += ",tb4.H0991 as tb4_H0991" ' ■印53(740638)
        strSQL += ",tb4.H0992 as tb4_H0992" ' ■印53(740639)
        strSQL += ",tb4.H0993 as tb4_H0993" ' ■印53(740640)
        strSQL += ",tb5.H1181 as tb5_H1181" ' ■印53(740641)
        strSQL += ",tb5.H1182 as tb5_H1182" ' ■印53(740642)
        strSQL += ",tb5.H1183 as tb5_H1183" ' ■印53(740643)
        strSQL += ",tb5.H1191 as tb5_H1191" ' ■印53(740644)
        strSQL += ",tb5.H1192 as tb5_H1192" ' ■印53(740645)
        strSQL += ",tb5.H1193 as tb5_H1193" ' ■印53(740646)
        strSQL += ",tb5.H1201 as tb5_H1201" ' ■印53(740647)
        strSQL += ",tb5.H1202 as tb5_H1202" ' ■印53(740648)
        strSQL += ",tb5.H1203 as tb5_H1203" ' ■印53(740649)
        strSQL += ",tb5.H1211 as tb5_H1211" ' ■印53(740650)
        strSQL += ",tb5.H1212 as tb5_H1212" ' ■印53(740651)
        strSQL += ",tb5.H1213 as tb5_H1213" ' ■印53(740652)
        strSQL += ",tb5.H1221 as tb5_H1221" ' ■印53(740653)
        strSQL += ",tb5.H1222 as tb5_H1222" ' ■印53(740654)
        strSQL += ",tb5.H1223 as tb5_H1223" ' ■印53(740655)
        strSQL += ",tb5.H1231 as tb5_H1231" ' ■印53(740656)
        strSQL += ",tb5.H1232 as tb5_H1232" ' ■印53(740657)
        strSQL += ",tb5.H1233 as tb5_H1233" ' ■印53(740658)
        strSQL += ",tb5.H1241 as tb5_H1241" ' ■印53(740659)
        strSQL += ",tb5.H1242 as tb5_H1242" ' ■印53(740660)
        strSQL += ",tb5.H1243 as tb5_H1243" ' ■印53(740661)
        strSQL += ",tb5.H1251 as tb5_H1251" ' ■印53(740662)
        strSQL += ",tb5.H1252 as tb5_H1252" ' ■印53(740663)
        strSQL += ",tb5.H1253 as tb5_H1253" ' ■印53(740664)
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when one exists (greater than 0), otherwise the current code,
        ' always as three digits. For example, oldhcd 0 with hcd 45 gives "045", and oldhcd 12
        ' gives "012".
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"
        Dim iDate As Date
        ' VB binds And tighter than Or, so the test reads (1 to 299) or 0 or 999. Those session
        ' insurer numbers step back three months from gﾈﾝｹﾞﾂ, and any other number steps back two.
        ' For example, with gﾈﾝｹﾞﾂ in month 6, insurer 45 gives month 3 and insurer 500 gives
        ' month 4. DateAdd carries across year ends. The choice depends on the session number, not
        ' on each row's HCD.
        iDate = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' The date is turned into text with VB's default Date-to-String conversion, so the literal
        ' follows the server culture. The GENGO joins below use yyyyMMdd instead.
        strSQL += ",'" & iDate & "' as stuki"

        strSQL += " from HENKT12 as tb1" ' ■HENKT12
        ' These are inner joins, so a row appears only when all five tables have the same TUKI,
        ' TCD and HCD.
        strSQL += " inner join HENKT122 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL += " inner join HENKT123 as tb3 on tb1.TUKI =  tb3.TUKI and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSQL += " inner join HENKT124 as tb4 on tb1.TUKI =  tb4.TUKI and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        strSQL += " inner join HENKT125 as tb5 on tb1.TUKI =  tb5.TUKI and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column removes duplicate status rows. Only DIV 'B' rows are
        ' matched. Rows with no status still appear with nulls, but several different status rows
        ' for one key would repeat the report row.
        strSQL += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='B'"
        ' None of the GENGO joins refers to tb1, so each one adds the same era row to every result
        ' row. The eight-digit yyyyMMdd strings compare in date order. No matching era leaves
        ' nulls, and overlapping eras would multiply the rows.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & iDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & iDate.ToString("yyyyMMdd") & "'"
        ' gﾈﾝｹﾞﾂ is also converted with the default Date-to-String conversion, so the TUKI
        ' comparison depends on the server's date format.
        strSQL += "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " ' ■月締め処理
        strSQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " ' ■都道府県番号
        ' Only insurer numbers 300 to 887 are ever selected, whatever print mode is chosen below.
        strSQL += " and  tb1.HCD between 300 and 887 " ' ■保険者後期
        ' If gikbn1 is 0, only the insurer equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. If gikbn1 is 1,
        ' every insurer whose 保険者マスタ SEL is 1 is selected. Any other value matches no rows. The
        ' inner select must return at most one row for each TCD and HCD pair.
        strSQL += " and  (( " & gikbn1 & " = 0 " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" & " or " & "( " & gikbn1 & "= 1 " & " and " & "  (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))" ' ■印刷区分、■保険者番号

        ' Sorting by insurer number keeps the report's pages in insurer order when several
        ' insurers are selected.
        strSQL += " ORDER BY tb1.hcd "

        strSQL += ";"

        Return strSQL

    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim sc As String
        sc = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks in both texts, so the alert string
        ' stays one valid JavaScript literal. The "\n" is passed through as an escape that puts
        ' the two texts on separate lines.
        sc += "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sc += "</"
        sc += "script>"
        ' The script is written straight into the response, so it shows only if nothing later
        ' replaces the output.
        Response.Write(sc)

    End Sub


End Class
