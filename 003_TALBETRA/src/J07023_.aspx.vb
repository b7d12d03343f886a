' Streams a PDF report to the browser for one fiscal year and prefecture, listing insurers
' numbered 1 to 299. Page_Load copies the session parameter structure into page fields, then
' Sql_Select_Set turns those fields into one SELECT statement, so the fields must be filled before
' the query is built. The query result is bound to a local RDLC report and rendered as PDF into
' the response. Any other exception is shown to the user through JMsgBox as a JavaScript alert.
Imports System.Data
Imports System.Drawing.Imaging
Imports Microsoft.Reporting.WebForms

Public Class J07023印
    Inherits System.Web.UI.Page

    Dim guserid As String   'ユーザーID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer   '都道府県ｺｰﾄﾞ
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer     '保険者ｺｰﾄﾞ
    Dim gﾈﾝｹﾞﾂ As Date              '年月
    Dim gﾈﾝﾄﾞ As Date               '年度
    Dim gdiv As Integer             '01:国保、02:後期
    Dim gmenu As String
    Dim gikbn1 As Integer           '1:国民健康保険団体連合会、2:国保中央会
    Dim gikbn2 As Integer           '1:国保連構成員のみ、2:すべての国保
    Dim gikbn3 As Integer           '1:職員のみ、2:すべて
    Dim gskbn1 As String            '出力対象
    Dim gskbn2 As String            '出力順
    Dim gskbn3 As String            '1:国保連、2:自治体、3:国保一覧

    Dim gchkkey As String

    ''' <summary>
    ''' Declared with upper bound 8, which gives nine elements, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(9 - 1) As String
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing  '2013/03/14

    ''' <summary>
    ''' Runs the whole job on every request; the page has no postback handling and produces only the
    ''' PDF or an alert.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッション情報をパラメータ変数へ退避　2013/03/14
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the response, so the field copies
            ' below never run without a session.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                        'ユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ     '都道府県ｺｰﾄﾞ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ       '保険者ｺｰﾄﾞ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                          '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                            '年度
        gdiv = pm.gdiv          '01:国保、02:後期
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1      '1:国民健康保険団体連合会、2:国保中央会
        gikbn2 = pm.gikbn2      '1:国保連構成員のみ、2:すべての国保
        gikbn3 = pm.gikbn3      '1:職員のみ、2:すべて
        gskbn1 = pm.gskbn1      '出力対象
        gskbn2 = pm.gskbn2      '出力順
        gskbn3 = pm.gskbn3      '1:国保連、2:自治体、3:国保一覧

        ' Builds a fixed-width key: 4-digit fiscal year, yyyyMM of the month, 2-digit prefecture,
        ' 3-digit insurer and 2-digit division. For example, year 2012, month 2013-03, prefecture
        ' 13, insurer 5 and division 1 give "20122013031300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + _
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + _
                  gdiv.ToString("d2")

        Dim rptfile As String '帳票実態ファイル名
        Dim sqlstr As String '機器情報取得用
        Dim objdb As New OdbcDbIf '帳票出力用ＤＢ接続
        Dim objds As New DataSet("DataSet1") '帳票表示用データセット
        Dim rptds As New ReportDataSource

        ' Resolves the application's root folder on disk; the RDLC file is looked up directly
        ' inside it.
        rptfile = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        sqlstr = Sql_Select_Set()
        Try
            '帳票表示定義ファイル取得ＳＱＬ実行
            objdb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' The DataSet is replaced here, so the DataSet1 instance created above is only a
            ' placeholder until the query returns.
            objds = objdb.ExecuteSql3(sqlstr, -1) '帳票表示定義取得ＳＱＬ実行

            ' Reset clears any report definition and data sources left from earlier use, so only
            ' the data source added below is attached.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = rptfile & "J07023印.rdlc"

            ' This name must match the dataset name declared inside J07023印.rdlc, or the report
            ' cannot find its data.
            rptds.Name = "DataSet1"                        'データソース名(rdlc)
            rptds.Value = objds.Tables(0)                  '対象データテーブルソース
            ReportViewer1.LocalReport.DataSources.Add(rptds)

            '-----------------------------------
            'PDFファイル出力
            Dim bytesRpt As Byte() = ReportViewer1.LocalReport.Render("PDF")

            ' Sends the rendered bytes as a PDF. Response.End then stops the request by raising
            ' ThreadAbortException, which the next Catch absorbs.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytesRpt)
            Response.End()
            '-----------------------------------
            objds.Dispose()
            rptds = Nothing
        Catch taex As Threading.ThreadAbortException
            'Response.End発生時のエラー回避
        Catch ex As Exception
            ' Passes the method name and the exception text, which JMsgBox shows on two lines of
            ' one alert.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on failure and on the abort raised by Response.End, so the ODBC
            ' connection is released in every case.
            objdb.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the report query from the page fields, so it only gives correct results after
    ''' Page_Load has copied the session values.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sqlstr As String = ""

        sqlstr = "select "
        ' Each column is aliased with its table prefix (tb1_, hm1_, tm1_, jm1_, gm1_ to gm3_), and
        ' the report reads the columns under these names.
        sqlstr = sqlstr & " tb1.NENDO as tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD as tb1_TCD"
        sqlstr = sqlstr & ",tb1.HCD as tb1_HCD"
        sqlstr = sqlstr & ",tb1.J0011 as tb1_J0011"
        sqlstr = sqlstr & ",tb1.J0012 as tb1_J0012"
        sqlstr = sqlstr & ",tb1.J0013 as tb1_J0013"
        sqlstr = sqlstr & ",tb1.J0015 as tb1_J0015"
        sqlstr = sqlstr & ",tb1.J0016 as tb1_J0016"
        sqlstr = sqlstr & ",tb1.J0017 as tb1_J0017"
        sqlstr = sqlstr & ",tb1.J0018 as tb1_J0018"
        sqlstr = sqlstr & ",tb1.J0019 as tb1_J0019"
        sqlstr = sqlstr & ",tb1.J0021 as tb1_J0021"
        sqlstr = sqlstr & ",tb1.J0022 as tb1_J0022"
        sqlstr = sqlstr & ",tb1.J0023 as tb1_J0023"
        sqlstr = sqlstr & ",tb1.J0029 as tb1_J0029"
        sqlstr = sqlstr & ",tb1.J0025 as tb1_J0025"
        sqlstr = sqlstr & ",tb1.J0026 as tb1_J0026"
        sqlstr = sqlstr & ",tb1.J0027 as tb1_J0027"
        sqlstr = sqlstr & ",tb1.J0028 as tb1_J0028"
        sqlstr = sqlstr & ",tb1.J0031 as tb1_J0031"
        sqlstr = sqlstr & ",tb1.J0032 as tb1_J0032"
        sqlstr = sqlstr & ",tb1.J0033 as tb1_J0033"
        sqlstr = sqlstr & ",tb1.J0039 as tb1_J0039"
        sqlstr = sqlstr & ",tb1.J0035 as tb1_J0035"
        sqlstr = sqlstr & ",tb1.J0036 as tb1_J0036"
        sqlstr = sqlstr & ",tb1.J0037 as tb1_J0037"
        sqlstr = sqlstr & ",tb1.J0038 as tb1_J0038"
        sqlstr = sqlstr & ",tb1.J0041 as tb1_J0041"
        sqlstr = sqlstr & ",tb1.J0042 as tb1_J0042"
        sqlstr = sqlstr & ",tb1.J0043 as tb1_J0043"
        sqlstr = sqlstr & ",tb1.J0049 as tb1_J0049"
        sqlstr = sqlstr & ",tb1.J0045 as tb1_J0045"
        sqlstr = sqlstr & ",tb1.J0046 as tb1_J0046"
        sqlstr = sqlstr & ",tb1.J0047 as tb1_J0047"
        sqlstr = sqlstr & ",tb1.J0048 as tb1_J0048"
        sqlstr = sqlstr & ",tb1.J0051 as tb1_J0051"
        sqlstr = sqlstr & ",tb1.J0052 as tb1_J0052"
        sqlstr = sqlstr & ",tb1.J0053 as tb1_J0053"
        sqlstr = sqlstr & ",tb1.J0059 as tb1_J0059"
        sqlstr = sqlstr & ",tb1.J0055 as tb1_J0055"
        sqlstr = sqlstr & ",tb1.J0056 as tb1_J0056"
        sqlstr = sqlstr & ",tb1.J0057 as tb1_J0057"
        sqlstr = sqlstr & ",tb1.J0058 as tb1_J0058"
        sqlstr = sqlstr & ",tb1.J0061 as tb1_J0061"
        sqlstr = sqlstr & ",tb1.J0062 as tb1_J0062"
        sqlstr = sqlstr & ",tb1.J0071 as tb1_J0071"
        sqlstr = sqlstr & ",tb1.J0072 as tb1_J0072"
        sqlstr = sqlstr & ",tb1.J0073 as tb1_J0073"
        sqlstr = sqlstr & ",tb1.J0075 as tb1_J0075"
        sqlstr = sqlstr & ",tb1.J0076 as tb1_J0076"
        sqlstr = sqlstr & ",tb1.J0078 as tb1_J0078"
        sqlstr = sqlstr & ",tb1.J0079 as tb1_J0079"
        sqlstr = sqlstr & ",tb1.J0081 as tb1_J0081"
        sqlstr = sqlstr & ",tb1.J0082 as tb1_J0082"
        sqlstr = sqlstr & ",tb1.J0083 as tb1_J0083"
        sqlstr = sqlstr & ",tb1.J0085 as tb1_J0085"
        sqlstr = sqlstr & ",tb1.J0086 as tb1_J0086"
        sqlstr = sqlstr & ",tb1.J0088 as tb1_J0088"
        sqlstr = sqlstr & ",tb1.J0089 as tb1_J0089"
        sqlstr = sqlstr & ",tb1.J0091 as tb1_J0091"
        sqlstr = sqlstr & ",tb1.J0092 as tb1_J0092"
        sqlstr = sqlstr & ",tb1.J0093 as tb1_J0093"
        sqlstr = sqlstr & ",tb1.J0095 as tb1_J0095"
        sqlstr = sqlstr & ",tb1.J0096 as tb1_J0096"
        sqlstr = sqlstr & ",tb1.J0098 as tb1_J0098"
        sqlstr = sqlstr & ",tb1.J0099 as tb1_J0099"
        sqlstr = sqlstr & ",tb1.J0101 as tb1_J0101"
        sqlstr = sqlstr & ",tb1.J0102 as tb1_J0102"
        sqlstr = sqlstr & ",tb1.J0103 as tb1_J0103"
        sqlstr = sqlstr & ",tb1.J0105 as tb1_J0105"
        sqlstr = sqlstr & ",tb1.J0106 as tb1_J0106"
        sqlstr = sqlstr & ",tb1.J0108 as tb1_J0108"
        sqlstr = sqlstr & ",tb1.J0109 as tb1_J0109"
        sqlstr = sqlstr & ",tb1.J0111 as tb1_J0111"
        sqlstr = sqlstr & ",tb1.J0112 as tb1_J0112"
        sqlstr = sqlstr & ",tb1.J0113 as tb1_J0113"
        sqlstr = sqlstr & ",tb1.J0115 as tb1_J0115"
        sqlstr = sqlstr & ",tb1.J0116 as tb1_J0116"
        sqlstr = sqlstr & ",tb1.J0118 as tb1_J0118"
        sqlstr = sqlstr & ",tb1.J0119 as tb1_J0119"
        sqlstr = sqlstr & ",tb1.J0121 as tb1_J0121"
        sqlstr = sqlstr & ",tb1.J0122 as tb1_J0122"
        sqlstr = sqlstr & ",tb1.J0131 as tb1_J0131"
        sqlstr = sqlstr & ",tb1.J0132 as tb1_J0132"
        sqlstr = sqlstr & ",tb1.J0133 as tb1_J0133"
        sqlstr = sqlstr & ",tb1.J0139 as tb1_J0139"
        sqlstr = sqlstr & ",tb1.J0135 as tb1_J0135"
        sqlstr = sqlstr & ",tb1.J0136 as tb1_J0136"
        sqlstr = sqlstr & ",tb1.J0137 as tb1_J0137"
        sqlstr = sqlstr & ",tb1.J0138 as tb1_J0138"
        sqlstr = sqlstr & ",tb1.J0141 as tb1_J0141"
        sqlstr = sqlstr & ",tb1.J0142 as tb1_J0142"
        sqlstr = sqlstr & ",tb1.J0143 as tb1_J0143"
        sqlstr = sqlstr & ",tb1.J0149 as tb1_J0149"
        sqlstr = sqlstr & ",tb1.J0145 as tb1_J0145"
        sqlstr = sqlstr & ",tb1.J0146 as tb1_J0146"
        sqlstr = sqlstr & ",tb1.J0147 as tb1_J0147"
        sqlstr = sqlstr & ",tb1.J0148 as tb1_J0148"
        sqlstr = sqlstr & ",tb1.J0151 as tb1_J0151"
        sqlstr = sqlstr & ",tb1.J0152 as tb1_J0152"
        sqlstr = sqlstr & ",tb1.J0161 as tb1_J0161"
        sqlstr = sqlstr & ",tb1.J0162 as tb1_J0162"
        sqlstr = sqlstr & ",tb1.J0163 as tb1_J0163"
        sqlstr = sqlstr & ",tb1.J0165 as tb1_J0165"
        sqlstr = sqlstr & ",tb1.J0166 as tb1_J0166"
        sqlstr = sqlstr & ",tb1.J0167 as tb1_J0167"
        sqlstr = sqlstr & ",tb1.J0168 as tb1_J0168"
        sqlstr = sqlstr & ",tb1.J0169 as tb1_J0169"
        sqlstr = sqlstr & ",tb1.J0171 as tb1_J0171"
        sqlstr = sqlstr & ",tb1.J0172 as tb1_J0172"
        sqlstr = sqlstr & ",tb1.J0173 as tb1_J0173"
        sqlstr = sqlstr & ",tb1.J0175 as tb1_J0175"
        sqlstr = sqlstr & ",tb1.J0176 as tb1_J0176"
        sqlstr = sqlstr & ",tb1.J0177 as tb1_J0177"
        sqlstr = sqlstr & ",tb1.J0178 as tb1_J0178"
        sqlstr = sqlstr & ",tb1.J0179 as tb1_J0179"
        sqlstr = sqlstr & ",tb1.J0181 as tb1_J0181"
        sqlstr = sqlstr & ",tb1.J0182 as tb1_J0182"
        sqlstr = sqlstr & ",tb1.J0191 as tb1_J0191"
        sqlstr = sqlstr & ",tb1.J0192 as tb1_J0192"
        sqlstr = sqlstr & ",tb1.J0193 as tb1_J0193"
        sqlstr = sqlstr & ",tb1.J0001 as tb1_J0001"
        sqlstr = sqlstr & ", hm1.TNM as hm1_TNM"
        sqlstr = sqlstr & ", hm1.HNM as hm1_HNM"
        sqlstr = sqlstr & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer number when one is set, otherwise the current one, padded to three
        ' digits; for example, an oldhcd of 7 gives "007".
        sqlstr = sqlstr & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sqlstr = sqlstr & ", jm1.印刷F as jm1_印刷F"
        sqlstr = sqlstr & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Formats the check time as 24-hour text, such as "14:05:09".
        sqlstr = sqlstr & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the era rows whose date range contains the fiscal year date, the
        ' month and workdate1, which the report uses for Japanese era display.
        sqlstr = sqlstr & ", gm1.GENGO as gm1_GENGO"
        sqlstr = sqlstr & ", gm1.SDATE as gm1_SDATE"
        sqlstr = sqlstr & ", gm2.GENGO as gm2_GENGO"
        sqlstr = sqlstr & ", gm2.SDATE as gm2_SDATE"
        sqlstr = sqlstr & ", gm3.GENGO as gm3_GENGO"
        sqlstr = sqlstr & ", gm3.SDATE as gm3_SDATE"

        '後期高齢者が存在する月
        Dim workdate1 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is embedded through its default string conversion, which follows the server
        ' culture; the GENGO join below uses yyyyMMdd instead.
        sqlstr = sqlstr & ",'" & workdate1 & "' as stuki"

        sqlstr = sqlstr & " from JISY0922 as tb1"
        sqlstr = sqlstr & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sqlstr = sqlstr & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses duplicate status rows, and the DIV='J'
        ' condition sits in the join, so missing status rows still keep the tb1 row.
        sqlstr = sqlstr & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        '＊＊＊2012/05/18 和暦表示
        sqlstr = sqlstr & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join compares yyyyMMdd text against SDATE and EDATE, so it matches the era
        ' whose range contains that day.
        sqlstr = sqlstr & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sqlstr = sqlstr & " left join GENGO as gm3 on gm3.SDATE <= '" & workdate1.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & workdate1.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0 only the chosen insurer is returned; with gikbn1 = 1 every insurer whose
        ' master SEL is 1 is returned; any other value matches no row. In all cases the insurer
        ' number must lie between 1 and 299, and the fiscal year is compared through the Date's
        ' default string form.
        sqlstr = sqlstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))  and  tb1.HCD between 001 and 299"
        sqlstr = sqlstr & " order by tb1.hcd"

        sqlstr = sqlstr & ";"

        ' Assigning to the function name sets the return value.
        Sql_Select_Set = sqlstr

    End Function

    ''' <summary>
    ''' Reports an error by writing an alert script into the response instead of throwing.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim sMsg As String

        sMsg = "<" & "script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so each message stays inside the
        ' single-quoted literal, and the \n between them puts the two parts on separate lines of
        ' the alert.
        sMsg = sMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        sMsg = sMsg & "<" & "/script>"
        Response.Write(sMsg)
    End Sub
End Class
