' Builds a PDF report for one prefecture, month and fiscal year from the parameter set stored in
' session. Page_Load copies the session fields into page fields. Sql_Select_Set reads those fields
' to build one query, so it can only run after that copy. The query runs over ODBC, and its first
' table is bound to a local RDLC report whose PDF bytes are written to the response. Errors other
' than a thread abort appear as a browser alert through JMsgBox, and the connection is
' disconnected in Finally.
Imports System.Data.Odbc
Imports System.Threading
Imports Microsoft.Reporting.WebForms
Imports System.Data

Public Class GBS印912
    Inherits System.Web.UI.Page
    Dim guserid As String
    ''' <summary>
    ''' These fields are refilled from the session Param_Struct on every load, and they drive both
    ''' the SQL filters and the GENGO date lookups.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1, gikbn2, gikbn3 As Integer
    Dim gskbn1, gskbn2, gskbn3, gchkkey As String
    Dim gupdchk(8) As String
	Dim cm As New ClsCommon
	Dim pm As New ClsCommon.Param_Struct

	'------------------------------------------------------------------------------
	' * Name...........: Page_Load
	' * Function.......: 画面起動時の処理を行う
	' *                 : 
	' * Argument.......: なし
	' *               : なし
	' *               : 
	' * Description....: なし
	' *               : 
	'------------------------------------------------------------------------------
	Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

		Dim rtpath As String

        ' No Param_Struct is stored before redirecting. Redirect ends the request, so the
        ' code below runs only with a session.
        If Session("Param") Is Nothing Then
            Session.Remove("Param")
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

		' Concatenates fixed-width parts; for fiscal year 2023-04-01, month 2023-05-01, prefecture
		' 7, insurer 12 and div 3 it gives "2023"+"202305"+"07"+"012"+"03" = "20232023050701203".
		gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
				  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


		' Maps the application root with a trailing separator, so the RDLC file name can be
		' appended directly below.
		rtpath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

		Dim cl1 As New OdbcDbIf
		Dim ds1 As New DataSet("DataSet1")
		Dim rd1 As New ReportDataSource
		Dim sql As String

		sql = Sql_Select_Set()

		Try
			' Connecting inside the Try means a connection failure is reported through JMsgBox
			' instead of escaping the page.
			cl1.Connect("kokuho", "kokuho", "kokuho", -1)
			ds1 = cl1.ExecuteSql3(sql, -1)

			' Reset clears any earlier report definition and data sources before the path and the
			' single data source are set.
			ReportViewer1.Reset()
			ReportViewer1.LocalReport.ReportPath = rtpath & "GBS印912.rdlc"

			' This name has to match the dataset name declared in the RDLC, or the report cannot
			' find its rows.
			rd1.Name = "DataSet1"
			rd1.Value = ds1.Tables(0)

			ReportViewer1.LocalReport.DataSources.Add(rd1)

			' The whole report is rendered into memory as PDF with default device info before
			' anything is written.
			Dim bytes() As Byte = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
			Response.ContentType = "Application/pdf"
			Response.BinaryWrite(bytes)
			ds1.Dispose()
			rd1 = Nothing
			' Response.End raises ThreadAbortException, which the first Catch absorbs so it is not
			' shown as an error; Finally still disconnects.
			Response.End()
		Catch tex As ThreadAbortException
			' Response.End等で発生するスレッド中断例外をキャッチし何もしない
		Catch ex As Exception
			JMsgBox("Page_Load", ex.Message)
		Finally
			cl1.Disconnect()
		End Try
	End Sub

	''' <summary>
	''' Every column is aliased as table prefix plus column name, so same-named columns such as TNM
	''' from hm1 and tm1 stay distinct in the DataTable.
	''' </summary>
	Private Function Sql_Select_Set() As String

		Dim str As String = ""

		'【Select文】
		str = "select "
		str = str & " tb1.TUKI as tb1_TUKI"
		str = str & ",tb1.NENDO as tb1_NENDO"
		str = str & ",tb1.HCD as tb1_HCD"
		str = str & ",tb1.TCD as tb1_TCD"
		str = str & ",tb1.G0B096 as tb1_G0B096"
		str = str & ",tb1.G0B097 as tb1_G0B097"
		str = str & ",tb1.G0B098 as tb1_G0B098"
		str = str & ",tb1.G0B099 as tb1_G0B099"
		str = str & ",tb1.G0B100 as tb1_G0B100"
		str = str & ",tb1.G0B101 as tb1_G0B101"
		str = str & ",tb1.G0B102 as tb1_G0B102"
		str = str & ",tb1.G0B103 as tb1_G0B103"
		str = str & ",tb1.G0B104 as tb1_G0B104"
		str = str & ",tb1.G0B105 as tb1_G0B105"
		str = str & ",tb1.G0B106 as tb1_G0B106"
		str = str & ",tb1.G0B107 as tb1_G0B107"
		str = str & ",tb1.G0B108 as tb1_G0B108"
		str = str & ",tb1.G0B109 as tb1_G0B109"
		str = str & ",tb1.G0B110 as tb1_G0B110"
		str = str & ",tb1.G0B111 as tb1_G0B111"
		str = str & ",tb1.G0B112 as tb1_G0B112"
		str = str & ",tb1.G0B113 as tb1_G0B113"
		str = str & ",tb1.G0B114 as tb1_G0B114"
		str = str & ",tb1.G0B115 as tb1_G0B115"
		str = str & ",tb1.G0B116 as tb1_G0B116"
		str = str & ",tb1.G0B117 as tb1_G0B117"
		str = str & ",tb1.G0B118 as tb1_G0B118"
		str = str & ",tb1.G0B119 as tb1_G0B119"
		str = str & ",tb1.G0B120 as tb1_G0B120"
		str = str & ",tb1.G0B121 as tb1_G0B121"
		str = str & ",tb1.G0B122 as tb1_G0B122"
		str = str & ",tb1.G0B123 as tb1_G0B123"
		str = str & ",tb1.G0B124 as tb1_G0B124"
		str = str & ",tb1.G0B125 as tb1_G0B125"
		str = str & ",tb1.G0B126 as tb1_G0B126"
		str = str & ",tb1.G0B127 as tb1_G0B127"
		str = str & ",tb1.G0B128 as tb1_G0B128"
		str = str & ",tb1.G0B129 as tb1_G0B129"
		str = str & ",tb1.G0B130 as tb1_G0B130"
		str = str & ",tb1.G0B131 as tb1_G0B131"
		str = str & ",tb1.G0B132 as tb1_G0B132"
		str = str & ",tb1.G0B133 as tb1_G0B133"
		str = str & ",tb1.G0B134 as tb1_G0B134"
		str = str & ",tb1.G0B135 as tb1_G0B135"
		str = str & ",tb1.G0B136 as tb1_G0B136"
		str = str & ",tb1.G0B137 as tb1_G0B137"
		str = str & ",tb1.G0B138 as tb1_G0B138"
		str = str & ",tb1.G0B159 as tb1_G0B159"
		str = str & ",tb1.G0B160 as tb1_G0B160"
		str = str & ",tb1.G0B161 as tb1_G0B161"
		str = str & ",tb1.G0B162 as tb1_G0B162"
		str = str & ",tb1.G0B163 as tb1_G0B163"
		str = str & ",tb1.G0B139 as tb1_G0B139"
		str = str & ",tb1.G0B140 as tb1_G0B140"
		str = str & ",tb1.G0B141 as tb1_G0B141"
		str = str & ",tb1.G0B142 as tb1_G0B142"
		str = str & ",tb1.G0B143 as tb1_G0B143"
		str = str & ",tb1.MSG101 as tb1_MSG101"
		str = str & ",tb1.MSG102 as tb1_MSG102"
		str = str & ",tb1.MSG103 as tb1_MSG103"
		str = str & ",tb2.G0B278 as tb2_G0B278"
		str = str & ",tb2.G0B279 as tb2_G0B279"
		str = str & ",tb2.G0B280 as tb2_G0B280"
		str = str & ",tb2.G0B281 as tb2_G0B281"
		str = str & ",tb2.G0B282 as tb2_G0B282"
		str = str & ", hm1.TNM as hm1_TNM"
		str = str & ", hm1.HNM as hm1_HNM"
		str = str & ", tm1.TNM as tm1_TNM"
		' The old insurer code wins when positive and is padded to three digits (oldhcd 5 gives
		' "005"); otherwise hcd is used (999 gives "999").
		str = str & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
		str = str & ", jm1.印刷F as jm1_印刷F"
		str = str & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
		str = str & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
		str = str & ", gm1.GENGO as gm1_GENGO"
		str = str & ", gm1.SDATE as gm1_SDATE"
		str = str & ", gm2.GENGO as gm2_GENGO"
		str = str & ", gm2.SDATE as gm2_SDATE"

		'【From句】
		str = str & " from GETUB0 as tb1"
		str = str & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
		str = str & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
		str = str & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses duplicate status rows, and only the HCD 000,
        ' DIV 'G' row of the same month and prefecture is joined.
        str = str & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' Picks the GENGO row whose SDATE..EDATE range contains the date as yyyyMMdd text, e.g.
        ' '20230401'; the fixed eight-digit form makes text order match date order.
        str = str & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        str = str & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

		'【Where句】
		str = str & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
				  "  and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'" & _
				  "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
				  "  and  (tb1.HCD = 999) " & _
				  " " & " and  (( " & gikbn1.ToString & " = 0 " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") " & " or " & _
										   " ( " & gikbn1.ToString & "= 1 " & " and " & "  (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"
		str = str & " order by tb1.tcd, tb1.hcd"
		str = str & ";"

		Return str

	End Function
	''' <summary>
	''' Both strings are escaped with JavaScriptStringEncode, so quotes or line breaks in an
	''' exception message stay inside the alert literal; the two parts are shown on separate lines.
	''' </summary>
	Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

		Dim msg As String = "<script language=javascript>"

		msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
		msg = msg & "</script>"

		Response.Write(msg)

	End Sub

End Class
