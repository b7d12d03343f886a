' Produces a PDF report from one ODBC query. Page_Load restores the caller's selection from
' Session, or sends the user to the login page if it is missing. It then asks Sql_Select_Set for
' the SQL text, which reads the fields Page_Load has just filled, so that copying must happen
' first. It binds the resulting table to a local RDLC report under the name DataSet1, renders it
' to PDF and writes the bytes straight into the response. Any other error becomes a client-side
' alert through JMsgBox, and the connection is closed in every path through the Try.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Web

Public Class J07046印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are filled from the session structure on every load and act as the query
    ''' filters read later by Sql_Select_Set.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer         '（1:老人）
    Dim gmenu As String 'ﾒﾆｭｰｾｷｭﾘﾃｨｰ
    Dim gikbn1 As Integer       '1:国保・後期用
    Dim gikbn2 As Integer       '2:介護用
    Dim gikbn3 As Integer       '3:年金対応
    Dim gskbn1 As String        '社会保険区分１
    Dim gskbn2 As String        '社会保険区分２
    Dim gskbn3 As String        '社会保険区分３
    Dim gchkkey As String       '有効チェックキー
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with one argument ends the response, so nothing below runs when the
        ' session has expired.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '引数の値を変数に格納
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
        ' Joins five fixed-width parts: the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, a
        ' two-digit prefecture code, a three-digit insurer code and a two-digit gdiv. For example,
        ' codes 5, 7 and 1 contribute "05", "007" and "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim stfilePath As String
        ' Maps the application root with a trailing slash, so the report file name on the later
        ' line can be appended directly.
        stfilePath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        'オブジェクト定義
        Dim dbCls As New OdbcDbIf
        Dim ds As New System.Data.DataSet("DataSet1")
        Dim gr_rep As New ReportDataSource

        'SQL文
        Dim stSql As String
        ' The SQL is built before the Try, so a failure while building it is not caught by the
        ' handlers below.
        stSql = Sql_Select_Set()

        Try
            'データベース接続
            dbCls.Connect("kokuho", "kokuho", "<db-password>", -1)

            'データセット取得
            ds = dbCls.ExecuteSql3(stSql, -1)

            'レポートビュアーをリセット
            ReportViewer1.Reset()
            ' Reset comes first so that no earlier report definition or data source is left
            ' attached before the new path and source are set.
            ReportViewer1.LocalReport.ReportPath = stfilePath & "J07046印.rdlc"

            'データセットの設定
            gr_rep.Name = "DataSet1"
            ' The name must match the dataset name inside the RDLC file, or the report will not
            ' find its data. Only the first table of the result is used.
            gr_rep.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(gr_rep)

            Dim bs As Byte()
            ' The unused Render parameters cover device info and the outputs for MIME type,
            ' encoding, extension, stream ids and warnings.
            bs = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bs)

            ' Response.End ends the request by raising ThreadAbortException, which the first Catch
            ' absorbs, while Finally still disconnects.
            Response.End()

            'オブジェクトの開放
            ds.Dispose()
            gr_rep = Nothing
        Catch tex As System.Threading.ThreadAbortException
            'Response.Endを捕捉するためのCatch。なにもしない

        Catch ex As Exception
            ' The error text is written into the page as an alert rather than being raised again.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on failure and on the Response.End abort, including when Connect
            ' itself failed.
            dbCls.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns one SELECT statement. Session values are written into it as literals, and each
    ''' column alias is prefixed with its table alias so the report can tell joined columns apart.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim stSelect As String = ""

        stSelect = "select "
        '柔整
        stSelect += " tb1.NENDO as tb1_NENDO"
        stSelect += ",tb1.TCD as tb1_TCD"
        stSelect += ",tb1.HCD as tb1_HCD"

        stSelect += ",tb1.J0011 as tb1_J0011"
        stSelect += ",tb1.J0012 as tb1_J0012"
        stSelect += ",tb1.J0013 as tb1_J0013"
        stSelect += ",tb1.J0015 as tb1_J0015"
        stSelect += ",tb1.J0016 as tb1_J0016"
        stSelect += ",tb1.J0017 as tb1_J0017"
        stSelect += ",tb1.J0018 as tb1_J0018"
        stSelect += ",tb1.J0019 as tb1_J0019"
        stSelect += ",tb1.J0021 as tb1_J0021"
        stSelect += ",tb1.J0022 as tb1_J0022"
        stSelect += ",tb1.J0023 as tb1_J0023"
        stSelect += ",tb1.J0029 as tb1_J0029"
        stSelect += ",tb1.J0025 as tb1_J0025"
        stSelect += ",tb1.J0026 as tb1_J0026"
        stSelect += ",tb1.J0027 as tb1_J0027"
        stSelect += ",tb1.J0028 as tb1_J0028"
        stSelect += ",tb1.J0031 as tb1_J0031"
        stSelect += ",tb1.J0032 as tb1_J0032"
        stSelect += ",tb1.J0033 as tb1_J0033"
        stSelect += ",tb1.J0039 as tb1_J0039"
        stSelect += ",tb1.J0035 as tb1_J0035"
        stSelect += ",tb1.J0036 as tb1_J0036"
        stSelect += ",tb1.J0037 as tb1_J0037"
        stSelect += ",tb1.J0038 as tb1_J0038"
        stSelect += ",tb1.J0041 as tb1_J0041"
        stSelect += ",tb1.J0042 as tb1_J0042"
        stSelect += ",tb1.J0043 as tb1_J0043"
        stSelect += ",tb1.J0049 as tb1_J0049"
        stSelect += ",tb1.J0045 as tb1_J0045"
        stSelect += ",tb1.J0046 as tb1_J0046"
        stSelect += ",tb1.J0047 as tb1_J0047"
        stSelect += ",tb1.J0048 as tb1_J0048"
        stSelect += ",tb1.J0051 as tb1_J0051"
        stSelect += ",tb1.J0052 as tb1_J0052"
        stSelect += ",tb1.J0053 as tb1_J0053"
        stSelect += ",tb1.J0059 as tb1_J0059"
        stSelect += ",tb1.J0055 as tb1_J0055"
        stSelect += ",tb1.J0056 as tb1_J0056"
        stSelect += ",tb1.J0057 as tb1_J0057"
        stSelect += ",tb1.J0058 as tb1_J0058"
        stSelect += ",tb1.J0061 as tb1_J0061"
        stSelect += ",tb1.J0062 as tb1_J0062"
        stSelect += ",tb1.J0071 as tb1_J0071"
        stSelect += ",tb1.J0072 as tb1_J0072"
        stSelect += ",tb1.J0073 as tb1_J0073"
        stSelect += ",tb1.J0075 as tb1_J0075"
        stSelect += ",tb1.J0076 as tb1_J0076"
        stSelect += ",tb1.J0078 as tb1_J0078"
        stSelect += ",tb1.J0079 as tb1_J0079"
        stSelect += ",tb1.J0081 as tb1_J0081"
        stSelect += ",tb1.J0082 as tb1_J0082"
        stSelect += ",tb1.J0083 as tb1_J0083"
        stSelect += ",tb1.J0085 as tb1_J0085"
        stSelect += ",tb1.J0086 as tb1_J0086"
        stSelect += ",tb1.J0088 as tb1_J0088"
        stSelect += ",tb1.J0089 as tb1_J0089"
        stSelect += ",tb1.J0091 as tb1_J0091"
        stSelect += ",tb1.J0092 as tb1_J0092"
        stSelect += ",tb1.J0093 as tb1_J0093"
        stSelect += ",tb1.J0095 as tb1_J0095"
        stSelect += ",tb1.J0096 as tb1_J0096"
        stSelect += ",tb1.J0098 as tb1_J0098"
        stSelect += ",tb1.J0099 as tb1_J0099"
        stSelect += ",tb1.J0101 as tb1_J0101"
        stSelect += ",tb1.J0102 as tb1_J0102"
        stSelect += ",tb1.J0103 as tb1_J0103"
        stSelect += ",tb1.J0105 as tb1_J0105"
        stSelect += ",tb1.J0106 as tb1_J0106"
        stSelect += ",tb1.J0108 as tb1_J0108"
        stSelect += ",tb1.J0109 as tb1_J0109"
        stSelect += ",tb1.J0111 as tb1_J0111"
        stSelect += ",tb1.J0112 as tb1_J0112"
        stSelect += ",tb1.J0113 as tb1_J0113"
        stSelect += ",tb1.J0115 as tb1_J0115"
        stSelect += ",tb1.J0116 as tb1_J0116"
        stSelect += ",tb1.J0118 as tb1_J0118"
        stSelect += ",tb1.J0119 as tb1_J0119"
        stSelect += ",tb1.J0121 as tb1_J0121"
        stSelect += ",tb1.J0122 as tb1_J0122"
        stSelect += ",tb1.J0131 as tb1_J0131"
        stSelect += ",tb1.J0132 as tb1_J0132"
        stSelect += ",tb1.J0133 as tb1_J0133"
        stSelect += ",tb1.J0139 as tb1_J0139"
        stSelect += ",tb1.J0135 as tb1_J0135"
        stSelect += ",tb1.J0136 as tb1_J0136"
        stSelect += ",tb1.J0137 as tb1_J0137"
        stSelect += ",tb1.J0138 as tb1_J0138"
        stSelect += ",tb1.J0141 as tb1_J0141"
        stSelect += ",tb1.J0142 as tb1_J0142"
        stSelect += ",tb1.J0143 as tb1_J0143"
        stSelect += ",tb1.J0149 as tb1_J0149"
        stSelect += ",tb1.J0145 as tb1_J0145"
        stSelect += ",tb1.J0146 as tb1_J0146"
        stSelect += ",tb1.J0147 as tb1_J0147"
        stSelect += ",tb1.J0148 as tb1_J0148"
        stSelect += ",tb1.J0151 as tb1_J0151"
        stSelect += ",tb1.J0152 as tb1_J0152"
        stSelect += ",tb1.J0161 as tb1_J0161"
        stSelect += ",tb1.J0162 as tb1_J0162"
        stSelect += ",tb1.J0163 as tb1_J0163"
        stSelect += ",tb1.J0165 as tb1_J0165"
        stSelect += ",tb1.J0166 as tb1_J0166"
        stSelect += ",tb1.J0167 as tb1_J0167"
        stSelect += ",tb1.J0168 as tb1_J0168"
        stSelect += ",tb1.J0169 as tb1_J0169"
        stSelect += ",tb1.J0171 as tb1_J0171"
        stSelect += ",tb1.J0172 as tb1_J0172"
        stSelect += ",tb1.J0173 as tb1_J0173"
        stSelect += ",tb1.J0175 as tb1_J0175"
        stSelect += ",tb1.J0176 as tb1_J0176"
        stSelect += ",tb1.J0177 as tb1_J0177"
        stSelect += ",tb1.J0178 as tb1_J0178"
        stSelect += ",tb1.J0179 as tb1_J0179"
        stSelect += ",tb1.J0181 as tb1_J0181"
        stSelect += ",tb1.J0182 as tb1_J0182"
        stSelect += ",tb1.J0191 as tb1_J0191"
        stSelect += ",tb1.J0192 as tb1_J0192"
        stSelect += ",tb1.J0193 as tb1_J0193"
        stSelect += ",tb1.J0001 as tb1_J0001"

        stSelect += ", hm1.TNM as hm1_TNM"
        stSelect += ", hm1.HNM as hm1_HNM"
        stSelect += ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when it is positive, otherwise the current one, padded to
        ' three digits. For example, oldhcd 0 and hcd 12 give '012'.
        stSelect += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        stSelect += ", jm1.印刷F as jm1_印刷F"
        stSelect += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        stSelect += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' The three GENGO joins look up the era row covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and the computed start
        ' month respectively.
        stSelect += ", gm1.GENGO as gm1_GENGO"
        stSelect += ", gm1.SDATE as gm1_SDATE"

        stSelect += ", gm2.GENGO as gm2_GENGO"
        stSelect += ", gm2.SDATE as gm2_SDATE"

        stSelect += ", gm3.GENGO as gm3_GENGO"
        stSelect += ", gm3.SDATE as gm3_SDATE"

        '対象月 1月ｼｬﾊﾞ～3月ｼｬﾊﾞ=3月 5月ｼｬﾊﾞ～8月ｼｬﾊﾞ=5月 11月ｼｬﾊﾞ～12月ｼｬﾊﾞ～翌月ｼｬﾊﾞ=11月
        Dim wDate As Date
        ' Insurer codes 1–299, 0 and 999 go back three months from gﾈﾝｹﾞﾂ, and all others go back
        ' two. For example, a month-6 gﾈﾝｹﾞﾂ gives month 3 for code 150 and month 4 for code 300.
        wDate = CDate(IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))

        ' wDate is embedded using its default string conversion, unlike the gm3 join, which uses
        ' yyyyMMdd.
        stSelect += ",'" & wDate & "' as stuki"
        stSelect += " from JISY0834 as tb1"

        stSelect += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        stSelect += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' GROUP BY collapses identical 状況F rows, and only rows with DIV 'J' join. Several distinct
        ' status rows for the same year, prefecture and insurer would still repeat the tb1 row.
        stSelect += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The dates are compared as yyyyMMdd strings. If no era row covers the date, the gm
        ' columns come back null, and overlapping era ranges would multiply rows.
        stSelect += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        stSelect += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        stSelect += " left join GENGO as gm3 on gm3.SDATE <= '" & wDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wDate.ToString("yyyyMMdd") & "'"

        ' When gikbn1 is 0, only the selected insurer matches. When gikbn1 is 1, every insurer
        ' whose SEL is 1 in 保険者マスタ matches. Any other value of gikbn1 matches nothing. Results are
        ' always limited to HCD 1–299, and the scalar subquery expects one master row per TCD and
        ' HCD.
        stSelect += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString & " = 0)" & " or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299"
        ' Rows come out in insurer-code order, which fixes the order in which the report lists
        ' them.
        stSelect += " order by tb1.hcd"
        stSelect += ";"

        Return stSelect

    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim stMsg As String
        stMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so the messages stay inside the
        ' string literal. The VB literal "\n" reaches the browser as an escape that alert shows as
        ' a line break.
        stMsg += "alert('" + HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        stMsg += "<" & "/script>"
        ' The script is appended to the response output, so the alert runs when the browser parses
        ' that output.
        Response.Write(stMsg)

    End Sub

End Class
