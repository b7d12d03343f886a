' Renders a PDF report when the page loads. The session parameter structure supplies the fiscal
' year, month, prefecture number, insurer number and selection flags. Sql_Select_Set turns these
' into one SELECT over JISY0912A, joined to insurer, prefecture, status and era tables. Page_Load
' runs that query over ODBC, binds the first result table to the local report J08022印.rdlc as
' "DataSet1", and writes the rendered bytes straight into the response. The fields must be filled
' from the session before Sql_Select_Set is called, because the query text embeds their values as
' literals.
Imports Microsoft.Reporting.WebForms

Public Class J08022印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are refilled from the session parameters at the start of every load, and
    ''' Sql_Select_Set reads them from here, so no value carries over between requests.
    ''' </summary>
    Dim guserid As String                  'ﾕｰｻﾞｰID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                 '処理対象都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                     '処理対象保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                    '処理対象年月
    Dim gﾈﾝﾄﾞ As Date       'W 
    Dim gdiv As Integer                         '処理対象区分
    Dim gmenu As String                    '点検の種類

    ''' <summary>
    ''' gikbn1 picks the insurer filter in the WHERE clause: 0 matches only the single insurer
    ''' number, and 1 matches every insurer whose master row has SEL = 1.
    ''' </summary>
    Dim gikbn1 As Integer                  '保険者
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer

    Dim gskbn1 As String                  '選択保険者
    Dim gskbn2 As String
    Dim gskbn3 As String


    Dim gchkkey As String

    Dim gupdchk(8) As String


    Dim cm As New ClsCommon                 '共通クラス
    Dim pm As New ClsCommon.Param_Struct     '引渡し用構造体

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim RptName As String               '一覧表ファイル名
        Dim con As OdbcDbIf               'DataBase操作用クラス
        Dim DsetW As DataSet              'Report作成用データセット
        Dim rd As ReportDataSource
        Dim msSelect As String

        ' Without session parameters the user is sent to the login page. Response.Redirect with
        ' only a URL ends the response, so the rest of the load does not run.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            Me.pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                         '1:ﾛｸﾞｲﾝ者
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                            '2:都道府県名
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' MapPath of the application root gives its physical folder, and the .rdlc file name is
        ' appended to it below.
        RptName = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        con = New OdbcDbIf
        DsetW = New DataSet("DataSet1")
        rd = New ReportDataSource
        msSelect = Sql_Select_Set()

        Try

            con.Connect("kokuho", "kokuho", "<password>", -1)          'データベースへ接続
            ' The dataset created above is replaced by the result of ExecuteSql3, and only its
            ' first table reaches the report.
            DsetW = con.ExecuteSql3(msSelect, -1)           'データセットに

            ' Reset clears any earlier report definition and data sources before the path is set,
            ' so the Add below leaves exactly one source.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = RptName & "J08022印.rdlc"

            ' The name must match the dataset name used inside the report definition, or the
            ' report has no data to bind.
            rd.Name = "DataSet1"
            rd.Value = DsetW.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rd)

            With ReportViewer1.LocalReport
                Dim reportFormat As String = "PDF"
                Dim renderedBytes As Byte()
                Dim mimeType As String = Nothing
                Dim encoding As String = Nothing
                Dim extension As String = Nothing
                Dim streams As String() = Nothing
                Dim warnings As Warning() = Nothing
                ' Renders the whole report as PDF with no device settings, and the out parameters
                ' receive the MIME type, encoding, extension, stream ids and warnings.
                renderedBytes = .Render(reportFormat, Nothing, mimeType, encoding, extension, streams, warnings)
                Response.ContentType = "Application/pdf"
                Response.BinaryWrite(renderedBytes)
                ' Response.End stops the request by raising ThreadAbortException. The first Catch
                ' absorbs it so that it is not shown as an error, and the Finally still closes the
                ' connection.
                Response.End()
            End With

            DsetW.Dispose()
            rd = Nothing
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, such as a connection, query or rendering error, is shown in the
            ' browser as an alert carrying the method name and the exception text.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            con.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the complete query text. Every table column gets an alias with a table prefix, which
    ''' gives the report stable field names. Values computed here, such as era labels and the start
    ''' month, are added as constant columns, so every row carries them.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSqlCmd As String = ""

        strSqlCmd = "select "

        strSqlCmd += " tb1.NENDO as tb1_NENDO"
        strSqlCmd += ",tb1.TCD as tb1_TCD"
        strSqlCmd += ",tb1.HCD as tb1_HCD"
        strSqlCmd += ",tb1.J0011 as tb1_J0011"
        strSqlCmd += ",tb1.J0012 as tb1_J0012"
        strSqlCmd += ",tb1.J0013 as tb1_J0013"
        strSqlCmd += ",tb1.J0015 as tb1_J0015"
        strSqlCmd += ",tb1.J0016 as tb1_J0016"
        strSqlCmd += ",tb1.J0017 as tb1_J0017"
        strSqlCmd += ",tb1.J0018 as tb1_J0018"
        strSqlCmd += ",tb1.J0019 as tb1_J0019"
        strSqlCmd += ",tb1.J0021 as tb1_J0021"
        strSqlCmd += ",tb1.J0022 as tb1_J0022"
        strSqlCmd += ",tb1.J0023 as tb1_J0023"
        strSqlCmd += ",tb1.J0029 as tb1_J0029"
        strSqlCmd += ",tb1.J0025 as tb1_J0025"
        strSqlCmd += ",tb1.J0026 as tb1_J0026"
        strSqlCmd += ",tb1.J0027 as tb1_J0027"
        strSqlCmd += ",tb1.J0028 as tb1_J0028"
        strSqlCmd += ",tb1.J0031 as tb1_J0031"
        strSqlCmd += ",tb1.J0032 as tb1_J0032"
        strSqlCmd += ",tb1.J0033 as tb1_J0033"
        strSqlCmd += ",tb1.J0039 as tb1_J0039"
        strSqlCmd += ",tb1.J0035 as tb1_J0035"
        strSqlCmd += ",tb1.J0036 as tb1_J0036"
        strSqlCmd += ",tb1.J0037 as tb1_J0037"
        strSqlCmd += ",tb1.J0038 as tb1_J0038"
        strSqlCmd += ",tb1.J0041 as tb1_J0041"
        strSqlCmd += ",tb1.J0042 as tb1_J0042"
        strSqlCmd += ",tb1.J0043 as tb1_J0043"
        strSqlCmd += ",tb1.J0049 as tb1_J0049"
        strSqlCmd += ",tb1.J0045 as tb1_J0045"
        strSqlCmd += ",tb1.J0046 as tb1_J0046"
        strSqlCmd += ",tb1.J0047 as tb1_J0047"
        strSqlCmd += ",tb1.J0048 as tb1_J0048"
        strSqlCmd += ",tb1.J0051 as tb1_J0051"
        strSqlCmd += ",tb1.J0052 as tb1_J0052"
        strSqlCmd += ",tb1.J0053 as tb1_J0053"
        strSqlCmd += ",tb1.J0059 as tb1_J0059"
        strSqlCmd += ",tb1.J0055 as tb1_J0055"
        strSqlCmd += ",tb1.J0056 as tb1_J0056"
        strSqlCmd += ",tb1.J0057 as tb1_J0057"
        strSqlCmd += ",tb1.J0058 as tb1_J0058"
        strSqlCmd += ",tb1.J0061 as tb1_J0061"
        strSqlCmd += ",tb1.J0062 as tb1_J0062"
        strSqlCmd += ",tb1.J0071 as tb1_J0071"
        strSqlCmd += ",tb1.J0072 as tb1_J0072"
        strSqlCmd += ",tb1.J0073 as tb1_J0073"
        strSqlCmd += ",tb1.J0075 as tb1_J0075"
        strSqlCmd += ",tb1.J0076 as tb1_J0076"
        strSqlCmd += ",tb1.J0078 as tb1_J0078"
        strSqlCmd += ",tb1.J0079 as tb1_J0079"
        strSqlCmd += ",tb1.J0081 as tb1_J0081"
        strSqlCmd += ",tb1.J0082 as tb1_J0082"
        strSqlCmd += ",tb1.J0083 as tb1_J0083"
        strSqlCmd += ",tb1.J0085 as tb1_J0085"
        strSqlCmd += ",tb1.J0086 as tb1_J0086"
        strSqlCmd += ",tb1.J0088 as tb1_J0088"
        strSqlCmd += ",tb1.J0089 as tb1_J0089"
        strSqlCmd += ",tb1.J0091 as tb1_J0091"
        strSqlCmd += ",tb1.J0092 as tb1_J0092"
        strSqlCmd += ",tb1.J0093 as tb1_J0093"
        strSqlCmd += ",tb1.J0095 as tb1_J0095"
        strSqlCmd += ",tb1.J0096 as tb1_J0096"
        strSqlCmd += ",tb1.J0098 as tb1_J0098"
        strSqlCmd += ",tb1.J0099 as tb1_J0099"
        strSqlCmd += ",tb1.J0101 as tb1_J0101"
        strSqlCmd += ",tb1.J0102 as tb1_J0102"
        strSqlCmd += ",tb1.J0103 as tb1_J0103"
        strSqlCmd += ",tb1.J0105 as tb1_J0105"
        strSqlCmd += ",tb1.J0106 as tb1_J0106"
        strSqlCmd += ",tb1.J0108 as tb1_J0108"
        strSqlCmd += ",tb1.J0109 as tb1_J0109"
        strSqlCmd += ",tb1.J0111 as tb1_J0111"
        strSqlCmd += ",tb1.J0112 as tb1_J0112"
        strSqlCmd += ",tb1.J0113 as tb1_J0113"
        strSqlCmd += ",tb1.J0115 as tb1_J0115"
        strSqlCmd += ",tb1.J0116 as tb1_J0116"
        strSqlCmd += ",tb1.J0118 as tb1_J0118"
        strSqlCmd += ",tb1.J0119 as tb1_J0119"
        strSqlCmd += ",tb1.J0121 as tb1_J0121"
        strSqlCmd += ",tb1.J0122 as tb1_J0122"
        strSqlCmd += ",tb1.J0131 as tb1_J0131"
        strSqlCmd += ",tb1.J0132 as tb1_J0132"
        strSqlCmd += ",tb1.J0133 as tb1_J0133"
        strSqlCmd += ",tb1.J0139 as tb1_J0139"
        strSqlCmd += ",tb1.J0135 as tb1_J0135"
        strSqlCmd += ",tb1.J0136 as tb1_J0136"
        strSqlCmd += ",tb1.J0137 as tb1_J0137"
        strSqlCmd += ",tb1.J0138 as tb1_J0138"
        strSqlCmd += ",tb1.J0141 as tb1_J0141"
        strSqlCmd += ",tb1.J0142 as tb1_J0142"
        strSqlCmd += ",tb1.J0143 as tb1_J0143"
        strSqlCmd += ",tb1.J0149 as tb1_J0149"
        strSqlCmd += ",tb1.J0145 as tb1_J0145"
        strSqlCmd += ",tb1.J0146 as tb1_J0146"
        strSqlCmd += ",tb1.J0147 as tb1_J0147"
        strSqlCmd += ",tb1.J0148 as tb1_J0148"
        strSqlCmd += ",tb1.J0151 as tb1_J0151"
        strSqlCmd += ",tb1.J0152 as tb1_J0152"
        strSqlCmd += ",tb1.J0161 as tb1_J0161"
        strSqlCmd += ",tb1.J0162 as tb1_J0162"
        strSqlCmd += ",tb1.J0163 as tb1_J0163"
        strSqlCmd += ",tb1.J0165 as tb1_J0165"
        strSqlCmd += ",tb1.J0166 as tb1_J0166"
        strSqlCmd += ",tb1.J0167 as tb1_J0167"
        strSqlCmd += ",tb1.J0168 as tb1_J0168"
        strSqlCmd += ",tb1.J0169 as tb1_J0169"
        strSqlCmd += ",tb1.J0171 as tb1_J0171"
        strSqlCmd += ",tb1.J0172 as tb1_J0172"
        strSqlCmd += ",tb1.J0173 as tb1_J0173"
        strSqlCmd += ",tb1.J0175 as tb1_J0175"
        strSqlCmd += ",tb1.J0176 as tb1_J0176"
        strSqlCmd += ",tb1.J0177 as tb1_J0177"
        strSqlCmd += ",tb1.J0178 as tb1_J0178"
        strSqlCmd += ",tb1.J0179 as tb1_J0179"
        strSqlCmd += ",tb1.J0181 as tb1_J0181"
        strSqlCmd += ",tb1.J0182 as tb1_J0182"
        strSqlCmd += ",tb1.J0191 as tb1_J0191"
        strSqlCmd += ",tb1.J0192 as tb1_J0192"
        strSqlCmd += ",tb1.J0193 as tb1_J0193"
        strSqlCmd += ",tb1.J0001 as tb1_J0001"

        ' A correlated subquery looks up the insurer name in the master table for each row, by
        ' prefecture and insurer code.
        strSqlCmd += ",(select HNM from 保険者マスタ where " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as HNAME"

        ' Eleven constant columns are added, from Wareki05 through Wareki to Wareki5. Each holds
        ' GetWareki of gﾈﾝﾄﾞ shifted by -5 to +5 calendar years with spaces removed, so the report
        ' can label a span of years around the target year.
        strSqlCmd += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSqlCmd += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSqlCmd += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSqlCmd += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSqlCmd += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSqlCmd += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        strSqlCmd += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSqlCmd += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSqlCmd += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSqlCmd += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSqlCmd += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSqlCmd += ", hm1.TNM as hm1_TNM"
        strSqlCmd += ", hm1.HNM as hm1_HNM"
        strSqlCmd += ", tm1.TNM as tm1_TNM" '保険者マスタ 都道府県
        ' When the master holds an old insurer code above zero, that code is shown; otherwise the
        ' current code is shown. FM000 pads to three digits with no leading blank, so oldhcd 5
        ' gives '005', and oldhcd 0 with hcd 312 gives '312'.
        strSqlCmd += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSqlCmd += ", jm1.印刷F as jm1_印刷F" '状況F 印刷F
        strSqlCmd += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is formatted on a 24-hour clock, for example 14:05:09.
        strSqlCmd += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSqlCmd += ", gm1.GENGO as gm1_GENGO" '元号
        strSqlCmd += ", gm1.SDATE as gm1_SDATE"

        strSqlCmd += ", gm2.GENGO as gm2_GENGO" '元号
        strSqlCmd += ", gm2.SDATE as gm2_SDATE"

        strSqlCmd += ", gm3.GENGO as gm3_GENGO" '元号
        strSqlCmd += ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or. The test is therefore true for insurer numbers 1 to 299,
        ' 0 or 999, and those get the month three months before gﾈﾝｹﾞﾂ. Any other number gets two
        ' months before it. With gﾈﾝｹﾞﾂ in June, number 120 gives March and number 350 gives
        ' April.
        Dim stuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is turned into text by the default DateTime conversion, so the format of this
        ' column follows the server culture.
        strSqlCmd += ",'" & stuki & "' as stuki"

        strSqlCmd += " from JISY0912A as tb1"

        strSqlCmd += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & " hm1.HCD = tb1.HCD"
        strSqlCmd += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses identical 状況F rows, so duplicates cannot
        ' multiply the report rows. DIV='J' sits in the ON clause, so a tb1 row with no matching
        ' status row is kept, with nulls in these columns.
        strSqlCmd += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間)" & " as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the era whose SDATE to EDATE range contains the given date. gm1
        ' uses gﾈﾝﾄﾞ, gm2 uses gﾈﾝｹﾞﾂ and gm3 uses stuki. The comparison works on yyyyMMdd text,
        ' and a row with no matching era keeps null era columns.
        strSqlCmd += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" '元号
        strSqlCmd += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" '元号
        strSqlCmd += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'" '元号

        ' The 300 to 887 range applies to both insurer branches. For example, gikbn1 = 0 with
        ' insurer number 350 returns only HCD 350, and insurer number 120 with gikbn1 = 0 returns
        ' no rows at all. NENDO is compared with gﾈﾝﾄﾞ after default date-to-string conversion.
        strSqlCmd += " " & " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
            & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & " " & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " " & " " & gikbn1.ToString & " = 0) or" _
            & " ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " & " " & " " & gikbn1.ToString & "= 1))" _
            & " " & " and " _
            & " tb1.HCD between 300 and 887"

        ' Rows come back ordered by insurer code, and that order is the order in which they appear
        ' in the report.
        strSqlCmd += " order by tb1.hcd"

        strSqlCmd += ";"

        Sql_Select_Set = strSqlCmd

    End Function

    ''' <summary>
    ''' Writes an inline script that shows the two messages as one alert, on two lines.
    ''' JavaScriptStringEncode escapes quotes and line breaks, so the text stays inside the string
    ''' literal. The VB string "\n" reaches the script as a backslash followed by n, which
    ''' JavaScript reads as a newline.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strMsg As String = ""
        strMsg = "<script language=javascript>"

        strMsg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"

        strMsg += "<" & "/script>"
        Response.Write(strMsg)

    End Sub

End Class
