' Produces a PDF of a report for one fiscal year, prefecture and insurer selection, using
' parameters taken from the session. Page_Load copies the session parameter struct into page
' fields, builds one SQL statement through Sql_Select_Set, runs it over ODBC and binds the first
' result table to a local RDLC report as DataSet1. The report is rendered to PDF bytes and written
' straight to the response. Sql_Select_Set reads the page fields rather than the struct, so it
' must run after Page_Load has filled them. Failures other than the response-end abort are shown
' to the browser through JMsgBox as a script alert.
Imports System.Web.UI
Imports Microsoft.Reporting.WebForms

Public Class J070112印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page-level copies of the session parameters, filled on each load; the SQL builder reads them
    ''' from here.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer         '//保険者番号(1:ALL)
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
    ''' Shared helper whose GetWareki supplies the era-year labels in the query.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Parameter struct restored from Session("Param") on each request.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct


    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The single-argument Redirect ends the response, so the struct is only copied when the
        ' session still holds parameters.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Fields are copied one by one because Sql_Select_Set and the joins read the fields, not
        ' pm.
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
        ' The key is built from fixed-width pieces: year of gﾈﾝﾄﾞ, year and month of gﾈﾝｹﾞﾂ, a
        ' two-digit prefecture number, a three-digit insurer number and a two-digit gdiv. For
        ' example, 2023-04-01, 2023-06-01, 13, 5 and 1 give "2023" + "202306" + "13" + "005" +
        ' "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")


        ' Physical path of the application root; the .rdlc file is loaded from this folder.
        Dim dirPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")


        Dim db As OdbcDbIf = New OdbcDbIf
        Dim dssub As New DataSet("DataSet1")
        Dim dt As New ReportDataSource()

        Dim Sql As String

        ' The SQL is built before connecting, so an exception while building it skips Connect but
        ' still reaches Disconnect in Finally.
        Sql = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) of the returned DataSet is handed to the report.
            dssub = db.ExecuteSql3(Sql, -1)

            ' Reset clears any earlier report definition and data sources, so the Add below leaves
            ' exactly one DataSet1 source.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = dirPath + "J070112印.rdlc"

            ' This name has to match the dataset name that the RDLC expects, or the report finds
            ' no data.
            dt.Name = "DataSet1"
            dt.Value = dssub.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(dt)

            'PDFバイト配列に変換
            Dim fileBytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            'PDFデータで出力
            Response.ContentType = "Application/pdf"
            ' The raw PDF bytes are written with the content type set just above, so the browser
            ' receives a PDF document instead of HTML.
            Response.BinaryWrite(fileBytes)
            ' Response.End aborts the thread with ThreadAbortException. The first Catch below
            ' takes that exception so the normal end of the response is not reported as an error.
            Response.End()

            dssub.Dispose()
            dt = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, such as a connect error, an SQL error or a missing report file,
            ' is shown as an alert with this method's name and the exception text.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path, including the abort from Response.End, so the ODBC connection is
            ' always released.
            db.Disconnect()
        End Try
    End Sub


    '//================================================================================
    '//   SQL文作成
    '//--------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String

        Dim Sql_Result As String

        Sql_Result = ""

        ' Each column gets an alias with its table prefix, so the RDLC binds to names like
        ' tb1_J0011. Only the aliases matter, not the order of the columns, which is not in number
        ' sequence.
        Sql_Result = "select "
        '// DB : JISY08K7
        Sql_Result = Sql_Result & " tb1.NENDO as tb1_NENDO"    '// 年度
        Sql_Result = Sql_Result & ",tb1.TCD as tb1_TCD"        '// 都道府県CD
        Sql_Result = Sql_Result & ",tb1.HCD as tb1_HCD"        '// 保険者CD
        Sql_Result = Sql_Result & ",tb1.J0011 as tb1_J0011"
        Sql_Result = Sql_Result & ",tb1.J0012 as tb1_J0012"
        Sql_Result = Sql_Result & ",tb1.J0013 as tb1_J0013"
        Sql_Result = Sql_Result & ",tb1.J0015 as tb1_J0015"
        Sql_Result = Sql_Result & ",tb1.J0016 as tb1_J0016"
        Sql_Result = Sql_Result & ",tb1.J0017 as tb1_J0017"
        Sql_Result = Sql_Result & ",tb1.J0018 as tb1_J0018"
        Sql_Result = Sql_Result & ",tb1.J0019 as tb1_J0019"
        Sql_Result = Sql_Result & ",tb1.J0021 as tb1_J0021"
        Sql_Result = Sql_Result & ",tb1.J0022 as tb1_J0022"
        Sql_Result = Sql_Result & ",tb1.J0023 as tb1_J0023"
        Sql_Result = Sql_Result & ",tb1.J0029 as tb1_J0029"
        Sql_Result = Sql_Result & ",tb1.J0025 as tb1_J0025"
        Sql_Result = Sql_Result & ",tb1.J0026 as tb1_J0026"
        Sql_Result = Sql_Result & ",tb1.J0027 as tb1_J0027"
        Sql_Result = Sql_Result & ",tb1.J0028 as tb1_J0028"
        Sql_Result = Sql_Result & ",tb1.J0031 as tb1_J0031"
        Sql_Result = Sql_Result & ",tb1.J0032 as tb1_J0032"
        Sql_Result = Sql_Result & ",tb1.J0033 as tb1_J0033"
        Sql_Result = Sql_Result & ",tb1.J0039 as tb1_J0039"
        Sql_Result = Sql_Result & ",tb1.J0035 as tb1_J0035"
        Sql_Result = Sql_Result & ",tb1.J0036 as tb1_J0036"
        Sql_Result = Sql_Result & ",tb1.J0037 as tb1_J0037"
        Sql_Result = Sql_Result & ",tb1.J0038 as tb1_J0038"
        Sql_Result = Sql_Result & ",tb1.J0041 as tb1_J0041"
        Sql_Result = Sql_Result & ",tb1.J0042 as tb1_J0042"
        Sql_Result = Sql_Result & ",tb1.J0043 as tb1_J0043"
        Sql_Result = Sql_Result & ",tb1.J0049 as tb1_J0049"
        Sql_Result = Sql_Result & ",tb1.J0045 as tb1_J0045"
        Sql_Result = Sql_Result & ",tb1.J0046 as tb1_J0046"
        Sql_Result = Sql_Result & ",tb1.J0047 as tb1_J0047"
        Sql_Result = Sql_Result & ",tb1.J0048 as tb1_J0048"
        Sql_Result = Sql_Result & ",tb1.J0051 as tb1_J0051"
        Sql_Result = Sql_Result & ",tb1.J0052 as tb1_J0052"
        Sql_Result = Sql_Result & ",tb1.J0053 as tb1_J0053"
        Sql_Result = Sql_Result & ",tb1.J0059 as tb1_J0059"
        Sql_Result = Sql_Result & ",tb1.J0055 as tb1_J0055"
        Sql_Result = Sql_Result & ",tb1.J0056 as tb1_J0056"
        Sql_Result = Sql_Result & ",tb1.J0057 as tb1_J0057"
        Sql_Result = Sql_Result & ",tb1.J0058 as tb1_J0058"
        Sql_Result = Sql_Result & ",tb1.J0061 as tb1_J0061"
        Sql_Result = Sql_Result & ",tb1.J0062 as tb1_J0062"
        Sql_Result = Sql_Result & ",tb1.J0071 as tb1_J0071"
        Sql_Result = Sql_Result & ",tb1.J0072 as tb1_J0072"
        Sql_Result = Sql_Result & ",tb1.J0073 as tb1_J0073"
        Sql_Result = Sql_Result & ",tb1.J0075 as tb1_J0075"
        Sql_Result = Sql_Result & ",tb1.J0076 as tb1_J0076"
        Sql_Result = Sql_Result & ",tb1.J0078 as tb1_J0078"
        Sql_Result = Sql_Result & ",tb1.J0079 as tb1_J0079"
        Sql_Result = Sql_Result & ",tb1.J0081 as tb1_J0081"
        Sql_Result = Sql_Result & ",tb1.J0082 as tb1_J0082"
        Sql_Result = Sql_Result & ",tb1.J0083 as tb1_J0083"
        Sql_Result = Sql_Result & ",tb1.J0085 as tb1_J0085"
        Sql_Result = Sql_Result & ",tb1.J0086 as tb1_J0086"
        Sql_Result = Sql_Result & ",tb1.J0088 as tb1_J0088"
        Sql_Result = Sql_Result & ",tb1.J0089 as tb1_J0089"
        Sql_Result = Sql_Result & ",tb1.J0091 as tb1_J0091"
        Sql_Result = Sql_Result & ",tb1.J0092 as tb1_J0092"
        Sql_Result = Sql_Result & ",tb1.J0093 as tb1_J0093"
        Sql_Result = Sql_Result & ",tb1.J0095 as tb1_J0095"
        Sql_Result = Sql_Result & ",tb1.J0096 as tb1_J0096"
        Sql_Result = Sql_Result & ",tb1.J0098 as tb1_J0098"
        Sql_Result = Sql_Result & ",tb1.J0099 as tb1_J0099"
        Sql_Result = Sql_Result & ",tb1.J0101 as tb1_J0101"
        Sql_Result = Sql_Result & ",tb1.J0102 as tb1_J0102"
        Sql_Result = Sql_Result & ",tb1.J0103 as tb1_J0103"
        Sql_Result = Sql_Result & ",tb1.J0105 as tb1_J0105"
        Sql_Result = Sql_Result & ",tb1.J0106 as tb1_J0106"
        Sql_Result = Sql_Result & ",tb1.J0108 as tb1_J0108"
        Sql_Result = Sql_Result & ",tb1.J0109 as tb1_J0109"
        Sql_Result = Sql_Result & ",tb1.J0111 as tb1_J0111"
        Sql_Result = Sql_Result & ",tb1.J0112 as tb1_J0112"
        Sql_Result = Sql_Result & ",tb1.J0113 as tb1_J0113"
        Sql_Result = Sql_Result & ",tb1.J0115 as tb1_J0115"
        Sql_Result = Sql_Result & ",tb1.J0116 as tb1_J0116"
        Sql_Result = Sql_Result & ",tb1.J0118 as tb1_J0118"
        Sql_Result = Sql_Result & ",tb1.J0119 as tb1_J0119"
        Sql_Result = Sql_Result & ",tb1.J0121 as tb1_J0121"
        Sql_Result = Sql_Result & ",tb1.J0122 as tb1_J0122"
        Sql_Result = Sql_Result & ",tb1.J0131 as tb1_J0131"
        Sql_Result = Sql_Result & ",tb1.J0132 as tb1_J0132"
        Sql_Result = Sql_Result & ",tb1.J0133 as tb1_J0133"
        Sql_Result = Sql_Result & ",tb1.J0139 as tb1_J0139"
        Sql_Result = Sql_Result & ",tb1.J0135 as tb1_J0135"
        Sql_Result = Sql_Result & ",tb1.J0136 as tb1_J0136"
        Sql_Result = Sql_Result & ",tb1.J0137 as tb1_J0137"
        Sql_Result = Sql_Result & ",tb1.J0138 as tb1_J0138"
        Sql_Result = Sql_Result & ",tb1.J0141 as tb1_J0141"
        Sql_Result = Sql_Result & ",tb1.J0142 as tb1_J0142"
        Sql_Result = Sql_Result & ",tb1.J0143 as tb1_J0143"
        Sql_Result = Sql_Result & ",tb1.J0149 as tb1_J0149"
        Sql_Result = Sql_Result & ",tb1.J0145 as tb1_J0145"
        Sql_Result = Sql_Result & ",tb1.J0146 as tb1_J0146"
        Sql_Result = Sql_Result & ",tb1.J0147 as tb1_J0147"
        Sql_Result = Sql_Result & ",tb1.J0148 as tb1_J0148"
        Sql_Result = Sql_Result & ",tb1.J0151 as tb1_J0151"
        Sql_Result = Sql_Result & ",tb1.J0152 as tb1_J0152"
        Sql_Result = Sql_Result & ",tb1.J0161 as tb1_J0161"
        Sql_Result = Sql_Result & ",tb1.J0162 as tb1_J0162"
        Sql_Result = Sql_Result & ",tb1.J0163 as tb1_J0163"
        Sql_Result = Sql_Result & ",tb1.J0165 as tb1_J0165"
        Sql_Result = Sql_Result & ",tb1.J0166 as tb1_J0166"
        Sql_Result = Sql_Result & ",tb1.J0167 as tb1_J0167"
        Sql_Result = Sql_Result & ",tb1.J0168 as tb1_J0168"
        Sql_Result = Sql_Result & ",tb1.J0169 as tb1_J0169"
        Sql_Result = Sql_Result & ",tb1.J0171 as tb1_J0171"
        Sql_Result = Sql_Result & ",tb1.J0172 as tb1_J0172"
        Sql_Result = Sql_Result & ",tb1.J0173 as tb1_J0173"
        Sql_Result = Sql_Result & ",tb1.J0175 as tb1_J0175"
        Sql_Result = Sql_Result & ",tb1.J0176 as tb1_J0176"
        Sql_Result = Sql_Result & ",tb1.J0177 as tb1_J0177"
        Sql_Result = Sql_Result & ",tb1.J0178 as tb1_J0178"
        Sql_Result = Sql_Result & ",tb1.J0179 as tb1_J0179"
        Sql_Result = Sql_Result & ",tb1.J0181 as tb1_J0181"
        Sql_Result = Sql_Result & ",tb1.J0182 as tb1_J0182"
        Sql_Result = Sql_Result & ",tb1.J0191 as tb1_J0191"
        Sql_Result = Sql_Result & ",tb1.J0192 as tb1_J0192"
        Sql_Result = Sql_Result & ",tb1.J0193 as tb1_J0193"
        Sql_Result = Sql_Result & ",tb1.J0001 as tb1_J0001"
        Sql_Result = Sql_Result & ",tb1.J0063 as tb1_J0063"
        Sql_Result = Sql_Result & ",tb1.J0123 as tb1_J0123"

        ' A correlated subquery that fetches the insurer name for each row by TCD and HCD; it
        ' reads the same master as the hm1 join below.
        Sql_Result = Sql_Result & ",(select HNM from 保険者マスタ where " & _
                                    " TCD=tb1.TCD " & _
                                    " and  HCD=tb1.HCD) as HNAME"

        ' Era-year labels are computed in .NET and embedded as quoted string literals, with spaces
        ' removed. Wareki is the fiscal year itself, Wareki1 to Wareki5 are 1 to 5 years later,
        ' and Wareki01 to Wareki05 below are 1 to 5 years earlier.
        Sql_Result = Sql_Result & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql_Result = Sql_Result & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Result = Sql_Result & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Result = Sql_Result & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Result = Sql_Result & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Result = Sql_Result & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        Sql_Result = Sql_Result & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Result = Sql_Result & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Result = Sql_Result & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Result = Sql_Result & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Result = Sql_Result & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        '// DB : 保険者マスタ
        Sql_Result = Sql_Result & ", hm1.TNM as hm1_TNM"     '// 都道府県名
        ' These columns come from LEFT JOINs, so they are NULL when the master row is missing.
        Sql_Result = Sql_Result & ", hm1.HNM as hm1_HNM"    '// 保険者名
        '// DB : 都道府県ﾏｽﾀ
        Sql_Result = Sql_Result & ", tm1.TNM as tm1_TNM"      '// 都道府県名
        ' Three-digit, zero-padded insurer code that prefers oldhcd when it is positive. For
        ' example, oldhcd 0 with hcd 7 gives '007', and oldhcd 12 gives '012'. FM drops the sign
        ' padding that to_char would otherwise add.
        Sql_Result = Sql_Result & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql_Result = Sql_Result & ", jm1.印刷F as jm1_印刷F" '//  status = 1 {作成中} ,3 {最終} ,9 {帳票設定のみ}
        Sql_Result = Sql_Result & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as HH24:MI:SS text rather than as a time value.
        Sql_Result = Sql_Result & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Era rows matched to three dates: gm1 for the fiscal-year date, gm2 for the year-month
        ' date and gm3 for the start month st computed below.
        Sql_Result = Sql_Result & ", gm1.GENGO as gm1_GENGO"
        Sql_Result = Sql_Result & ", gm1.SDATE as gm1_SDATE"

        Sql_Result = Sql_Result & ", gm2.GENGO as gm2_GENGO"
        Sql_Result = Sql_Result & ", gm2.SDATE as gm2_SDATE"

        Sql_Result = Sql_Result & ", gm3.GENGO as gm3_GENGO"
        Sql_Result = Sql_Result & ", gm3.SDATE as gm3_SDATE"

        Dim st As Date

        '// 月選択
        st = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' st is three months before gﾈﾝｹﾞﾂ when the insurer number is 0, 999 or 1 to 299, and two
        ' months before it otherwise. VB evaluates And before Or, so the range test groups first.
        ' For example, June 2023 with insurer 5 gives March 2023, and with insurer 350 gives April
        ' 2023. st goes into the query as a culture-formatted string.
        Sql_Result = Sql_Result & ",'" & st & "' as stuki"

        '//様式名
        Select Case gskbn1
            Case "7112"
                Sql_Result = Sql_Result & ",'様式第７－１（その１－２）' as 様式名"
                Sql_Result = Sql_Result & ",'（国保組合従来分（平成28年度分再掲）/一般分）' as 対象年度"
            Case "7113"
                Sql_Result = Sql_Result & ",'様式第７－１（その１－３）' as 様式名"
                Sql_Result = Sql_Result & ",'（国保組合従来分（平成29年度分再掲）/一般分）' as 対象年度"
            Case "7114"
                Sql_Result = Sql_Result & ",'様式第７－１（その１－４）' as 様式名"
                Sql_Result = Sql_Result & ",'（国保組合従来分（平成30年度分再掲）/一般分）' as 対象年度"
            Case "7115"
                Sql_Result = Sql_Result & ",'様式第７－１（その１－５）' as 様式名"
                Sql_Result = Sql_Result & ",'（国保組合従来分（令和１年度分再掲）/一般分）' as 対象年度"
            Case "7116"
                Sql_Result = Sql_Result & ",'様式第７－１（その１－６）' as 様式名"
                Sql_Result = Sql_Result & ",'（国保組合従来分（令和２年度分再掲）/一般分）' as 対象年度"
            Case "7117"
                Sql_Result = Sql_Result & ",'様式第７－１（その１－７）' as 様式名"
                Sql_Result = Sql_Result & ",'（国保組合従来分（令和３年度分再掲）/一般分）' as 対象年度"
            Case "7118"
                Sql_Result = Sql_Result & ",'様式第７－１（その１－８）' as 様式名"
                Sql_Result = Sql_Result & ",'（国保組合従来分（令和４年度分再掲）/一般分）' as 対象年度"
            Case "7119"
                Sql_Result = Sql_Result & ",'様式第７－１（その１－９）' as 様式名"
                Sql_Result = Sql_Result & ",'（国保組合従来分（令和５年度分再掲）/一般分）' as 対象年度"
            Case "711A"
                Sql_Result = Sql_Result & ",'様式第７－１（その１－１０）' as 様式名"
                Sql_Result = Sql_Result & ",'（国保組合従来分（令和６年度分再掲）/一般分）' as 対象年度"
            Case Else
                Sql_Result = Sql_Result & ",'' as 様式名"
                Sql_Result = Sql_Result & ",'' as 対象年度"
        End Select


        '//FROM
        Sql_Result = Sql_Result & " from JISY08K7 as tb1"
        ' LEFT JOINs keep every JISY08K7 row that passes the filter, even when it has no matching
        ' master row.
        Sql_Result = Sql_Result & " left join 保険者マスタ as hm1 on" & _
                                " hm1.TCD = tb1.TCD and " & _
                                " hm1.HCD = tb1.HCD"
        Sql_Result = Sql_Result & " left join 都道府県ﾏｽﾀ as tm1 on" & _
                                " tm1.TCD = tb1.TCD"

        ' The status subquery groups on every column it selects, which gives distinct rows, and
        ' only rows with DIV 'J' are joined. Several distinct status rows for the same year,
        ' prefecture and insurer repeat the tb1 row once for each.
        Sql_Result = Sql_Result & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F" & _
                                    " group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and" & _
                                    " jm1.TCD=tb1.TCD and" & _
                                    " jm1.HCD=tb1.HCD and" & _
                                    " jm1.DIV='J'"

        ' The era joins compare yyyyMMdd text against SDATE and EDATE and have no key to tb1. Each
        ' tb1 row is therefore paired with every era row whose range covers the date.
        Sql_Result = Sql_Result & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Result = Sql_Result & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Result = Sql_Result & " left join GENGO as gm3 on gm3.SDATE <= '" & st.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & st.ToString("yyyyMMdd") & "'"

        '//==============================================================================================================
        '//はじめにキー情報を取得
        Sql_Result = Sql_Result & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
                                & " or ( (select SEL from 保険者マスタ where " _
                                & " TCD = tb1.TCD " _
                                & " and  HCD = tb1.HCD)  = 1 " _
                                & " and   " & gikbn1.ToString & "= 1)) " _
                                & " and  tb1.HCD between 300 and 887 " _
                                & " and  tb1.KBN = '" & gskbn1 & "'"
        ' The WHERE clause just above keeps rows of fiscal year gﾈﾝﾄﾞ and prefecture
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. With gikbn1 = 0 it keeps only the row whose HCD equals the selected
        ' insurer; with gikbn1 = 1 it keeps every insurer whose master SEL is 1. Both cases are
        ' limited to HCD 300 to 887 and KBN = gskbn1. For example, gikbn1 0 with insurer 120
        ' returns no rows. The output is sorted by insurer code.
        Sql_Result = Sql_Result & " order by tb1.hcd"

        ' The statement is returned with a trailing semicolon.
        Sql_Result = Sql_Result & ";"


        Return Sql_Result

    End Function

    ''' <summary>
    ''' Shows a message in the browser by writing a script block into the current response.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim buf As String
        Dim msgerr As String

        buf = "<script language=javascript>"
        ' Both parts are passed through JavaScriptStringEncode, so quotes or line breaks in an
        ' exception message cannot end the string literal early. The "\n" between them becomes a
        ' line break inside the alert.
        msgerr = System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2)
        buf &= "alert('" + msgerr + "');"
        buf &= "</script>"

        ' The script goes into whatever the response already holds, so it only shows when the
        ' response is still rendered as HTML.
        Response.Write(buf)
    End Sub

End Class
