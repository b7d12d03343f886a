' Serves a report request as a PDF built from database rows. Page_Load reads the Param_Struct
' saved in Session("Param") into the g-prefixed fields. Sql_Select_Set builds its query from those
' fields, so they must be set first. Page_Load then runs the query, binds the first result table
' to the GBS印822.rdlc local report, renders it to PDF and writes the bytes as the response. Any
' error other than the thread abort raised by Response.End is shown to the user as a JavaScript
' alert through JMsgBox.
Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Public Class GBS印822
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

    Dim gchkkey As String           'ｷｰ

    Dim gupdchk(8) As String        '更新権限
    Dim cm As New ClsCommon 'ｸﾗｽ使用宣言
    ''' <summary>
    ''' Starts as an empty structure and is replaced in Page_Load by the Param_Struct held in
    ''' Session("Param").
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct       '画面間引き継ぎ情報

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim repPath As String
        Dim myConnection As OdbcDbIf
        Dim sql_txt As String
        Dim myDataSet As DataSet
        Dim DS1 As ReportDataSource
        Dim bytes As Byte()
        Dim mimetype As String = Nothing
        Dim encoding As String = Nothing
        Dim extension As String = Nothing
        Dim streams As String() = Nothing
        Dim warnings As Warning() = Nothing


        'ﾊﾟﾗﾒｰﾀｰ情報の取得
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so the rest of Page_Load does
            ' not run when the session has no parameters.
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

        ' Fixed-width key of 4+6+2+3+2 = 17 characters: the year of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ as yyyyMM, then
        ' the three numbers zero-padded. For example, a gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ of 5 gives "05" and a
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 7 gives "007".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' Physical path of the application root, used below to find the .rdlc file.
        repPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        myConnection = New OdbcDbIf
        myDataSet = New DataSet("DataSet1")
        DS1 = New ReportDataSource

        ' Sql文の取得
        sql_txt = Sql_Select_Set()

        Try

            ' SQL文実行
            myConnection.Connect("kokuho", "kokuho", "YOUR_PASSWORD", -1)      'ユーザー名に必要
            myDataSet = myConnection.ExecuteSql3(sql_txt, -1)
            ' Reset clears any earlier report definition and data sources before this report is
            ' set up again.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = repPath & "GBS印822.rdlc"
            ' The data source name must match the dataset name used inside the .rdlc, or the
            ' report cannot bind its fields.
            DS1.Name = "DataSet1"
            DS1.Value = myDataSet.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(DS1)
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, _
            mimetype, encoding, extension, streams, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            myConnection.Disconnect()
            myDataSet.Dispose()
            DS1 = Nothing
            ' Response.End raises ThreadAbortException, so the connection and dataset are released
            ' before this call.
            Response.End()

        Catch ex1 As Threading.ThreadAbortException

        Catch ex As Exception
            myConnection.Disconnect()
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        End Try

    End Sub
    ' SelectSQL
    Private Function Sql_Select_Set() As String

        ' Builds one SELECT that returns a row from GETUB0 only where GETUB02 has a row with the
        ' same TCD, HCD, NENDO and TUKI. Names, status and era rows are joined with left joins, so
        ' their columns come back null when no row matches.
        Dim sql As String

        sql = ""
        sql = "select "
        sql = sql & " tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.G0B096 as tb1_G0B096"
        sql = sql & ",tb1.G0B097 as tb1_G0B097"
        sql = sql & ",tb1.G0B098 as tb1_G0B098"
        sql = sql & ",tb1.G0B099 as tb1_G0B099"
        sql = sql & ",tb1.G0B100 as tb1_G0B100"
        sql = sql & ",tb1.G0B101 as tb1_G0B101"
        sql = sql & ",tb1.G0B102 as tb1_G0B102"
        sql = sql & ",tb1.G0B103 as tb1_G0B103"
        sql = sql & ",tb1.G0B104 as tb1_G0B104"
        sql = sql & ",tb1.G0B105 as tb1_G0B105"
        sql = sql & ",tb1.G0B106 as tb1_G0B106"
        sql = sql & ",tb1.G0B107 as tb1_G0B107"
        sql = sql & ",tb1.G0B108 as tb1_G0B108"
        sql = sql & ",tb1.G0B109 as tb1_G0B109"
        sql = sql & ",tb1.G0B110 as tb1_G0B110"
        sql = sql & ",tb1.G0B111 as tb1_G0B111"
        sql = sql & ",tb1.G0B112 as tb1_G0B112"
        sql = sql & ",tb1.G0B113 as tb1_G0B113"
        sql = sql & ",tb1.G0B114 as tb1_G0B114"
        sql = sql & ",tb1.G0B115 as tb1_G0B115"
        sql = sql & ",tb1.G0B116 as tb1_G0B116"
        sql = sql & ",tb1.G0B117 as tb1_G0B117"
        sql = sql & ",tb1.G0B118 as tb1_G0B118"
        sql = sql & ",tb1.G0B119 as tb1_G0B119"
        sql = sql & ",tb1.G0B120 as tb1_G0B120"
        sql = sql & ",tb1.G0B121 as tb1_G0B121"
        sql = sql & ",tb1.G0B122 as tb1_G0B122"
        sql = sql & ",tb1.G0B123 as tb1_G0B123"
        sql = sql & ",tb1.G0B124 as tb1_G0B124"
        sql = sql & ",tb1.G0B125 as tb1_G0B125"
        sql = sql & ",tb1.G0B126 as tb1_G0B126"
        sql = sql & ",tb1.G0B127 as tb1_G0B127"
        sql = sql & ",tb1.G0B128 as tb1_G0B128"
        sql = sql & ",tb1.G0B129 as tb1_G0B129"
        sql = sql & ",tb1.G0B130 as tb1_G0B130"
        sql = sql & ",tb1.G0B131 as tb1_G0B131"
        sql = sql & ",tb1.G0B132 as tb1_G0B132"
        sql = sql & ",tb1.G0B133 as tb1_G0B133"
        sql = sql & ",tb1.G0B134 as tb1_G0B134"
        sql = sql & ",tb1.G0B135 as tb1_G0B135"
        sql = sql & ",tb1.G0B136 as tb1_G0B136"
        sql = sql & ",tb1.G0B137 as tb1_G0B137"
        sql = sql & ",tb1.G0B138 as tb1_G0B138"
        sql = sql & ",tb1.G0B159 as tb1_G0B159"
        sql = sql & ",tb1.G0B160 as tb1_G0B160"
        sql = sql & ",tb1.G0B161 as tb1_G0B161"
        sql = sql & ",tb1.G0B162 as tb1_G0B162"
        sql = sql & ",tb1.G0B163 as tb1_G0B163"
        sql = sql & ",tb1.G0B139 as tb1_G0B139"
        sql = sql & ",tb1.G0B140 as tb1_G0B140"
        sql = sql & ",tb1.G0B141 as tb1_G0B141"
        sql = sql & ",tb1.G0B142 as tb1_G0B142"
        sql = sql & ",tb1.G0B143 as tb1_G0B143"
        sql = sql & ",tb1.G0B180 as tb1_G0B180"
        sql = sql & ",tb1.G0B181 as tb1_G0B181"
        sql = sql & ",tb1.G0B182 as tb1_G0B182"
        sql = sql & ",tb1.MSG101 as tb1_MSG101"
        sql = sql & ",tb1.MSG102 as tb1_MSG102"
        sql = sql & ",tb1.MSG103 as tb1_MSG103"
        sql = sql & ",tb2.G0B278 as tb2_G0B278"
        sql = sql & ",tb2.G0B279 as tb2_G0B279"
        sql = sql & ",tb2.G0B280 as tb2_G0B280"
        sql = sql & ",tb2.G0B281 as tb2_G0B281"
        sql = sql & ",tb2.G0B282 as tb2_G0B282"
        sql = sql & ",tb2.G0B283 as tb2_G0B283"
        sql = sql & ",tb2.G0B284 as tb2_G0B284"
        sql = sql & ",tb2.G0B285 as tb2_G0B285"
        sql = sql & ",tb2.G0B286 as tb2_G0B286"
        sql = sql & ",tb2.G0B287 as tb2_G0B287"
        sql = sql & ",tb2.G0B288 as tb2_G0B288"
        sql = sql & ", hm1.TNM as hm1_TNM"
        sql = sql & ", hm1.HNM as hm1_HNM"
        sql = sql & ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive, otherwise hcd, as a three-digit code. For example,
        ' oldhcd 0 with hcd 42 gives "042", and oldhcd 15 gives "015".
        sql = sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql = sql & ", jm1.印刷F as jm1_印刷F"
        sql = sql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql = sql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sql = sql & ", gm1.GENGO as gm1_GENGO"
        sql = sql & ", gm1.SDATE as gm1_SDATE"
        sql = sql & ", gm2.GENGO as gm2_GENGO"
        sql = sql & ", gm2.SDATE as gm2_SDATE"
        sql = sql & " from GETUB0 as tb1"
        sql = sql & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        sql = sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql = sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses duplicate status rows. The join matches the HCD 000, DIV
        ' 'G' row for the month and prefecture, whatever tb1.HCD is.
        sql = sql & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' Picks the GENGO row whose SDATE–EDATE range contains the date, compared as yyyyMMdd
        ' strings. Fixed-width yyyyMMdd strings sort in date order. If several ranges overlap,
        ' each result row is repeated once per matching GENGO row.
        sql = sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql = sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Only rows with HCD 888 pass. With gikbn1 = 0, tb1.HCD must also equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so
        ' rows come back only when that value is 888. With gikbn1 = 1, the SEL flag in 保険者マスタ for
        ' that TCD and HCD must be 1. Any other gikbn1 value returns no rows.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  (tb1.HCD = 888) " _
        & " and  (( " & gikbn1.ToString & " = 0 " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" _
        & " or  ( " & gikbn1.ToString & "= 1 " & " and  " _
        & "  (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"

        ' Row order sets the order in which the report receives its data.
        sql = sql & " order by tb1.tcd, tb1.hcd"
        sql = sql & ";"

        Sql_Select_Set = sql

    End Function


    ''' <summary>
    ''' Writes an inline script that shows pMsg1 and pMsg2 on two lines of a browser alert. Both are
    ''' escaped with JavaScriptStringEncode so quotes in an exception message cannot end the
    ''' JavaScript string early. The VB text "\n" reaches the browser as a JavaScript newline
    ''' escape.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim wMsg As String
        wMsg = "<script language=javascript>"
        wMsg = wMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        wMsg = wMsg & "</script>"
        Response.Write(wMsg)
    End Sub

End Class
