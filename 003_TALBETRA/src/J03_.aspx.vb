' Builds a PDF of the J03印 report on each page load. Session parameters are copied into page
' fields, and Sql_Select_Set turns them into one SQL string. The query runs over ODBC, and its
' first table is bound to the local report J03印.rdlc. The rendered bytes are written to the
' response. Sql_Select_Set reads the fields, so Page_Load must fill them before calling it.
Imports System
Imports System.Data.Odbc
Imports System.Web

Imports Microsoft.Reporting.WebForms

Public Class J03印
    Inherits System.Web.UI.Page

    Dim guserid As String

    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As DateTime
    Dim gﾈﾝﾄﾞ As DateTime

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
    ''' The instance of pm created here is replaced on each load by the object held in
    ''' Session("Param").
    ''' </summary>
    Dim cm As ClsCommon = New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Redirect with only a URL ends the response by throwing ThreadAbortException, so
            ' nothing below runs when the session has no parameters.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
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

        ' Concatenates fixed-width parts: year 2020, month 2021-03, 13, 5 and 1 give "2020" &
        ' "202103" & "13" & "005" & "01", a 17-character key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim serverPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim objDb As OdbcDbIf = New OdbcDbIf
        Dim ds As DataSet = New DataSet("DataSet1")
        Dim reportDataSet As ReportDataSource = New ReportDataSource()
        Dim strSQL As String


        strSQL = Sql_Select_Set()

        Try
            objDb.Connect("kokuho", "kokuho", "kokuho", -1)
            ds = objDb.ExecuteSql3(strSQL, -1) 'データ取得


            ReportViewer1.Reset()  '追加
            'ReportのPath指定
            ReportViewer1.LocalReport.ReportPath = serverPath & "J03印.rdlc"

            'Reportのデータへ取得したdatasetを指定
            reportDataSet.Name = "DataSet1"
            ' Only the first result table is bound, and the name DataSet1 must match the dataset
            ' name the rdlc file expects.
            reportDataSet.Value = ds.Tables(0)

            'データソースの追加
            ReportViewer1.LocalReport.DataSources.Add(reportDataSet)

            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End throws ThreadAbortException, which the empty handler below swallows so
            ' a delivered PDF is not reported as an error.
            Response.End()

            ds.Dispose()
            reportDataSet = Nothing
        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception
            ' Other failures reach the user as a browser alert naming this method.
            JMsgBox("Page_Load", ex.Message)

        Finally
            ' Runs on every path, including the abort raised by Response.End.
            objDb.Disconnect()
        End Try


    End Sub

    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        strSQL = "select "

        strSQL += " tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"

        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"

        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0061 as tb1_J0061"

        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"

        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0111 as tb1_J0111"

        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"

        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"

        strSQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' The eleven Wareki columns are constants, the same on every row: GetWareki of gﾈﾝﾄﾞ and
        ' of dates one to five years after and before it, with spaces removed.
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"

        strSQL += ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, as three zero-padded digits: oldhcd
        ' 0 with hcd 45 gives "045".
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

        ' And binds tighter than Or, so numbers 1 to 299, 0 and 999 step back three months and all
        ' others two. With gﾈﾝｹﾞﾂ 2021-03-01, number 100 gives 2020-12-01 and 400 gives
        ' 2021-01-01.
        Dim Ω02月 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The date is turned into text with the current culture's default format.
        strSQL += ",'" & Ω02月 & "' as stuki"

        strSQL += " from JISY041 as tb1"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column collapses identical 状況F rows, but each distinct
        ' combination for a year, TCD and HCD still adds its own row to the result.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each GENGO join picks the rows whose SDATE to EDATE range covers the date given as a
        ' yyyyMMdd literal, and yields nulls when none does.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & Ω02月.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Ω02月.ToString("yyyyMMdd") & "'"

        ' gikbn1 = 0 selects the single HCD, and gikbn1 = 1 selects every insurer whose SEL is 1.
        ' The 300 to 887 range applies in both cases, so HCD 100 with gikbn1 = 0 returns no rows.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 300 and 887"
        strSQL += " order by tb1.hcd"
        strSQL += ";"

        Return strSQL

    End Function


    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strMsg As String
        strMsg = "<script language=javascript>"
        ' Both parts are JavaScript-encoded so quotes cannot end the alert literal, and the \n
        ' escape puts them on separate lines.
        strMsg = strMsg & "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMsg = strMsg & "</script>"
        Response.Write(strMsg)

    End Sub
End Class
