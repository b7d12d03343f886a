' Builds one report as a PDF and sends it to the browser in place of a page. Page_Load copies the
' session's Param_Struct values into page fields. Sql_Select_Set reads those fields to build a
' single SELECT, so the fields must be set before it is called. The query result is bound to the
' local report J07013印.rdlc and rendered to PDF. Any error other than the end-of-response abort is
' shown as a browser alert through JMsgBox.
Option Explicit On

Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.WebControls
Public Class J07013印
    Inherits System.Web.UI.Page

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Filled from Session("Param") on each load; every g-prefixed field below is copied from it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    Dim guserid As String

    '変数宣言(パラメータ)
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

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim FilePath As String
        Dim MyDB As OdbcDbIf
        Dim ds1 As DataSet
        Dim rds0 As ReportDataSource
        Dim strSQL As String

        '--20191125 追加開始
        If Session("Param") Is Nothing Then
            ' With no session parameters the user is sent to login in timeout mode; Redirect(url)
            ' ends the response, so pm is only read when the session holds it.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        '--20191125追加終了

        guserid = pm.guserid

        ' Sql_Select_Set reads these fields rather than pm, so this copying has to happen before
        ' the SQL is built.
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

        ' Fixed-width key: 4-digit year, then year-month, then a 2-digit prefecture, a 3-digit
        ' insurer and a 2-digit div. For year 2020, month 2020-06, prefecture 5, insurer 12 and
        ' div 3, the key is "20202020060501203".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        'rptファイル用のパス
        FilePath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        MyDB = New OdbcDbIf

        'SQL実行時に使用する変数
        ds1 = New DataSet("DataSet1")

        rds0 = New ReportDataSource
        ' The SQL is built before the Try, so an exception here is not caught by the handlers
        ' below.
        strSQL = Sql_Select_Set()

        Try

            ' The connection is opened inside the Try, so the Finally block runs Disconnect on any
            ' exit.
            MyDB.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

            ' オーダーを取得
            ds1 = MyDB.ExecuteSql3(strSQL, -1)

            'reportviewerコントロールをクリア
            ReportViewer1.Reset()
            'ファイルパスセット
            ReportViewer1.LocalReport.ReportPath = FilePath & "J07013印.rdlc"
            'ReportDataSource1 のデータを指定
            rds0.Name = "DataSet1"
            ' Only the first table is bound, and the name "DataSet1" is what the report's dataset
            ' is looked up by.
            rds0.Value = ds1.Tables(0)
            'レポートに追加
            ReportViewer1.LocalReport.DataSources.Add(rds0)
            'レポート出力
            'ローカル モード: PDF ファイルを出力します。
            Dim datBin As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            'レスポンスヘッダ設定
            Response.ContentType = "Application/pdf"
            'ブラウザに出力
            Response.BinaryWrite(datBin)
            ' Response.End stops the page by raising ThreadAbortException. The empty handler below
            ' swallows it, so a successful render is not reported as an error, and Finally still
            ' disconnects.
            Response.End()

            ds1.Dispose()
            rds0 = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure is written out as a script alert naming this method.
            JMsgBox("Page_Load", ex.Message)
        Finally
            MyDB.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns one SELECT over JISY092 for the fiscal year, prefecture and insurer held in the page
    ''' fields. It left-joins insurer, prefecture, status and era masters and orders the rows by
    ''' insurer number.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String
        Dim hyoji_year As DateTime

        strSQL = ""

        'SQL文
        strSQL = "select "
        ' Every column is aliased with its table alias as a prefix; without this, hm1.TNM and
        ' tm1.TNM would produce clashing names in the DataTable.
        strSQL += " tb1.NENDO as tb1_NENDO"

        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"

        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0029 as tb1_J0029"

        strSQL += ",tb1.J0025 as tb1_J0025"
        strSQL += ",tb1.J0026 as tb1_J0026"
        strSQL += ",tb1.J0027 as tb1_J0027"
        strSQL += ",tb1.J0028 as tb1_J0028"

        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0039 as tb1_J0039"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0036 as tb1_J0036"
        strSQL += ",tb1.J0037 as tb1_J0037"
        strSQL += ",tb1.J0038 as tb1_J0038"

        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0049 as tb1_J0049"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0046 as tb1_J0046"
        strSQL += ",tb1.J0047 as tb1_J0047"
        strSQL += ",tb1.J0048 as tb1_J0048"

        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0059 as tb1_J0059"
        strSQL += ",tb1.J0055 as tb1_J0055"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0057 as tb1_J0057"
        strSQL += ",tb1.J0058 as tb1_J0058"

        'p01
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"

        'p02
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0075 as tb1_J0075"
        strSQL += ",tb1.J0076 as tb1_J0076"
        strSQL += ",tb1.J0078 as tb1_J0078"
        strSQL += ",tb1.J0079 as tb1_J0079"

        'Hﾍｯﾀﾞｰの帳票
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0085 as tb1_J0085"
        strSQL += ",tb1.J0086 as tb1_J0086"
        strSQL += ",tb1.J0088 as tb1_J0088"
        strSQL += ",tb1.J0089 as tb1_J0089"

        'Cﾍｯﾀﾞｰの帳票
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0095 as tb1_J0095"
        strSQL += ",tb1.J0096 as tb1_J0096"
        strSQL += ",tb1.J0098 as tb1_J0098"
        strSQL += ",tb1.J0099 as tb1_J0099"

        'p03 
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0105 as tb1_J0105"
        strSQL += ",tb1.J0106 as tb1_J0106"
        strSQL += ",tb1.J0108 as tb1_J0108"
        strSQL += ",tb1.J0109 as tb1_J0109"

        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0115 as tb1_J0115"
        strSQL += ",tb1.J0116 as tb1_J0116"
        strSQL += ",tb1.J0118 as tb1_J0118"
        strSQL += ",tb1.J0119 as tb1_J0119"

        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"

        'p04
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0139 as tb1_J0139"
        strSQL += ",tb1.J0135 as tb1_J0135"
        strSQL += ",tb1.J0136 as tb1_J0136"
        strSQL += ",tb1.J0137 as tb1_J0137"
        strSQL += ",tb1.J0138 as tb1_J0138"

        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0149 as tb1_J0149"
        strSQL += ",tb1.J0145 as tb1_J0145"
        strSQL += ",tb1.J0146 as tb1_J0146"
        strSQL += ",tb1.J0147 as tb1_J0147"
        strSQL += ",tb1.J0148 as tb1_J0148"

        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"

        'P05
        strSQL += ",tb1.J0161 as tb1_J0161"
        strSQL += ",tb1.J0162 as tb1_J0162"
        strSQL += ",tb1.J0163 as tb1_J0163"
        strSQL += ",tb1.J0165 as tb1_J0165"
        strSQL += ",tb1.J0166 as tb1_J0166"
        strSQL += ",tb1.J0167 as tb1_J0167"
        strSQL += ",tb1.J0168 as tb1_J0168"
        strSQL += ",tb1.J0169 as tb1_J0169"

        strSQL += ",tb1.J0171 as tb1_J0171"
        strSQL += ",tb1.J0172 as tb1_J0172"
        strSQL += ",tb1.J0173 as tb1_J0173"
        strSQL += ",tb1.J0175 as tb1_J0175"
        strSQL += ",tb1.J0176 as tb1_J0176"
        strSQL += ",tb1.J0177 as tb1_J0177"
        strSQL += ",tb1.J0178 as tb1_J0178"
        strSQL += ",tb1.J0179 as tb1_J0179"
        strSQL += ",tb1.J0181 as tb1_J0181"
        strSQL += ",tb1.J0182 as tb1_J0182"

        'p09
        strSQL += ",tb1.J0191 as tb1_J0191"
        strSQL += ",tb1.J0192 as tb1_J0192"
        strSQL += ",tb1.J0193 as tb1_J0193"

        strSQL += ",tb1.J0001 as tb1_J0001"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer number when it is positive, otherwise the current one, padded to
        ' three digits. For example, hcd 7 gives "007". A zero or null oldhcd falls to the else
        ' branch.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is turned into HH24:MI:SS text before it reaches the report.
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Three era lookups: gm1 for the fiscal year date, gm2 for the target month, and gm3 for
        ' hyoji_year (joined below).
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so insurers 1–299, 0 and 999 step back three months and
        ' all others step back two. With gﾈﾝｹﾞﾂ 2020-06-01, insurer 15 gives 2020-03-01 and
        ' insurer 300 gives 2020-04-01.
        hyoji_year = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is embedded using DateTime's default string form, so the text of stuki follows
        ' the server culture.
        strSQL += ",'" & hyoji_year & "' as stuki"

        'from
        strSQL += " from JISY092 as tb1"
        strSQL += " left join 保険者マスタ as hm1 on "
        strSQL += "hm1.TCD = tb1.TCD and  "
        strSQL += "hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column collapses identical 状況F rows, and only DIV 'J' rows
        ' match. A tb1 row is still repeated once for each distinct combination that remains.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO" & "=tb1.NENDO" & " and jm1.TCD" & "=tb1.TCD" & " and jm1.HCD" & "=tb1.HCD" & " and jm1.DIV" & "='J'"

        ' Era rows match when the 8-digit yyyyMMdd text falls between SDATE and EDATE inclusive.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & hyoji_year.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & hyoji_year.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ in its default string form, unlike the yyyyMMdd literals
        ' used in the joins.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " 'ﾕｰｻﾞｰ別に設定
        ' With gikbn1 = 0 only the selected insurer matches. With gikbn1 = 1 every insurer whose
        ' 保険者マスタ SEL is 1 matches. Any other value matches nothing.
        strSQL += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " 'ﾕｰｻﾞｰ別に設定
        strSQL += " and   " & gikbn1.ToString & " = 0) "
        strSQL += "or ( "
        strSQL += "(select SEL from 保険者マスタ where "
        strSQL += " TCD = tb1.TCD "
        strSQL += " and  HCD = tb1.HCD) " ' = 単位医療、または同一広域がある場合、抽出条件（機関、保険者、および単位保険者別抽出）が単位医療、または同一広域の場合
        strSQL += " = 1 "
        strSQL += " and   " & gikbn1.ToString & "= 1))"
        ' Applied on top of the filter above: selecting insurer 999 with gikbn1 = 0 returns no
        ' rows. The literals 001 and 299 read as plain numbers.
        strSQL += " and  tb1.HCD between 001 and 299"
        ' The report rows follow insurer number order.
        strSQL += " order by tb1.hcd"
        strSQL += ";"

        Return strSQL

    End Function

#Region "ＭｓｇＢｏｘ処理"
    ''' <summary>
    ''' Both texts are JavaScript-string encoded and joined by an escaped newline inside one alert.
    ''' The script is written straight into the response stream.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        msg = "<script language=javascript>"
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"
        Response.Write(msg)
    End Sub
#End Region


End Class
