' Renders a PDF report when the page loads. Session parameters are copied into fields,
' Sql_Select_Set builds one SELECT from those fields, and the first result table is bound as
' DataSet1 to a local RDLC report whose rendered bytes are written straight to the response. The
' query keeps JB04001 rows with DIV 15 for the session's year and TCD, joined with JB04002 and
' lookup tables. It also adds era labels and a start month, computed in VB, as constant columns.
' Sql_Select_Set reads fields that Page_Load sets, so it must run after the copying.
Imports Microsoft.Reporting.WebForms

Public Class JB415印
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect ends the response by throwing ThreadAbortException, so nothing below
        ' runs when the session has no parameters.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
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

        ' The key is a fixed-width concatenation: year 2023, month 2023-04, TCD 13, insurer 5 and
        ' div 15 give "2023" & "202304" & "13" & "005" & "15" = "20232023041300515".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' This is the physical application root with a trailing separator, and the report file
        ' name is appended to it.
        Dim rptPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim DB As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource()
        Dim strSql As String

        strSql = Sql_Select_Set()

        Try

            Call DB.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

            ds = DB.ExecuteSql3(strSql, -1)

            ' Reset clears any earlier report definition and data sources before the path and data
            ' are set.
            Me.ReportViewer1.Reset()
            Me.ReportViewer1.LocalReport.ReportPath = rptPath & "JB415印.rdlc"

            ' The name must match the dataset name declared inside the RDLC file, or the report
            ' finds no data.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(rds)

            Dim bytes As Byte() = Me.ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End throws ThreadAbortException, so the two lines below never run; the
            ' empty catch swallows it and Finally still disconnects.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other failure is shown to the user as a browser alert.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            Call DB.Disconnect()
        End Try

    End Sub

    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        strSQL = "select "

        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0017 as tb1_JB0017"
        strSQL &= ",tb1.JB0016 as tb1_JB0016"

        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001603 as tb2_JB001603"
        strSQL &= ",tb2.JB001703 as tb2_JB001703"

        ' The four era labels cover gﾈﾝﾄﾞ minus two years through plus one year, have spaces
        ' removed, and are embedded as SQL string literals, so every row carries the same values.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' This prefers oldhcd when it is positive, padded to three digits: oldhcd 7 gives '007',
        ' while oldhcd 0 with hcd 12 gives '012'. With no matching hm1 row the result is null.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so insurers 1–299, 0 and 999 start three months before gﾈﾝｹﾞﾂ
        ' and all others two. With gﾈﾝｹﾞﾂ 2024-05-01, insurer 150 gives 2024-02-01 and insurer 300
        ' gives 2024-03-01.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)) ''若月保険者対応

        ' The date is turned into text by the default culture conversion, not a fixed format.
        strSQL &= ",'" & stuki & "' as stuki"

        strSQL &= " from JB04001 as tb1"
        ' The inner join drops tb1 rows that have no JB04002 row.
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses duplicate status rows, and only HCD 0 with DIV 'J' joins,
        ' so every tb1 row gets the same status. Several distinct status rows would repeat each
        ' tb1 row.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        ' Each GENGO join picks the era whose SDATE–EDATE range holds a date, compared as yyyyMMdd
        ' strings: gm1 uses gﾈﾝﾄﾞ, gm2 uses gﾈﾝｹﾞﾂ and gm3 uses stuki.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is concatenated using the default Date-to-string conversion.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL &= " and  tb1.DIV = 15"
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strSQL &= ";"

        Return strSQL

    End Function

    ''' <summary>
    ''' Both messages pass through JavaScriptStringEncode so quotes or line breaks in them cannot
    ''' end the alert literal, and the literal \n puts them on separate lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String = "<script language=javascript>"
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "</script>"

        Response.Write(msg)

    End Sub

End Class
