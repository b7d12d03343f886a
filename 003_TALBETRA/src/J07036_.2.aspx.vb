' Produces a PDF report for one fiscal year, prefecture and insurer, chosen by parameters held in
' the session. Page_Load copies the session parameter structure into page fields, and only then
' calls Sql_Select_Set, which reads those fields to build the query. The query result is bound as
' data source "DataSet1" to the local report J07036印.rdlc, which is rendered to PDF bytes and
' written straight to the HTTP response. Errors other than the thread abort that ends the response
' are shown as a browser alert through JMsgBox, and the database connection is closed in Finally
' on every path through the Try.
Imports System
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI

''' <summary>
''' No state survives between requests; every field is refilled from the session on each load.
''' </summary>
Public Class J07036印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page-level copies of the session parameters, assigned in Page_Load; Sql_Select_Set reads the
    ''' year, month, prefecture, insurer and gikbn1 values from here.
    ''' </summary>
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
    ''' <summary>
    ''' Fixed-width key built in Page_Load from year, year-month, prefecture, insurer and division.
    ''' </summary>
    Dim gchkkey As String

    Dim gupdchk(8) As String

    '
    'クラススタティック
    Dim cm As New ClsCommon
    ''' <summary>
    ''' The default instance is replaced by the session object on load, so its initial values are
    ''' never used in the query.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'パラメータROOM

        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the request, so nothing below runs when the
            ' session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        guserid = pm.guserid                        'ログインユーザーＩＤをグローバル変数にセット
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

        ' Zero padding keeps the key at 17 characters: year 2020, month 2020-06, prefecture 13,
        ' insurer 5, division 1 gives "2020"+"202006"+"13"+"005"+"01" = "20202020061300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")   'チェックファイル用キー

        '**********************************************************************************
        '   Report出力処理
        '**********************************************************************************
        Dim tm_path As String
        ' Physical folder of the application root; the .rdlc file name is appended to it below.
        tm_path = System.Web.HttpContext.Current.Server.MapPath(Me.Request.ApplicationPath & "/")
        'データベース接続文字
        Dim con As OdbcDbIf                                  'データベース操作クラス
        con = New OdbcDbIf                                  'インスタンス宣言
        ' The named DataSet created below is replaced by the one ExecuteSql3 returns; only its
        ' first table is bound.
        Dim ds As DataSet                                   'データセット
        Dim RepDataSource As ReportDataSource               'レポートデータソース

        'レポート
        ds = New System.Data.DataSet("DataSet1")
        RepDataSource = New ReportDataSource

        '印刷SQL文取得
        Dim Sql_str As String = Sql_Select_Set()
        ' The SQL string is built before the Try, so a failure while building it is not caught
        ' here and the connection is not yet opened.
        Try
            'データベースへ接続開始
            con.Connect("kokuho", "kokuho", "<password>", -1)
            'SQL文の実行
            ds = con.ExecuteSql3(Sql_str, -1)  'SQL
            ' Reset clears any earlier report definition and data sources, so the single Add below
            ' leaves exactly one source named "DataSet1".
            ReportViewer1.Reset()
            'レポートビューワーセット
            ReportViewer1.LocalReport.ReportPath = tm_path & "J07036印.rdlc"
            'データソース名称セット
            RepDataSource.Name = "DataSet1"
            '実データソース
            RepDataSource.Value = ds.Tables(0)
            'データソースセット
            ReportViewer1.LocalReport.DataSources.Add(RepDataSource)

            ' Viewerを使用せず直接変換するには、Render関数を使用しストリームを取得する
            Dim bytes = ReportViewer1.LocalReport.Render(
                "PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' ストリームバッファをHTTP出力ストリームへ書込み
            Response.ContentType = "Application/pdf"
            ' Response.End below raises ThreadAbortException to stop the page; the first Catch
            ' swallows it so a delivered PDF is not followed by an error alert, and Finally still
            ' disconnects.
            Response.BinaryWrite(bytes)
            ' HTTP出力
            Response.End()

            ds.Dispose()
            RepDataSource = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            '99.予期せぬエラー
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            'データベース切断
            con.Disconnect()
        End Try

    End Sub

    ''************************************************************************************************
    ''　機能：印刷用sql文
    ''　引数：なし
    ''  戻値：SQL文字列
    ''********************************************************************************************/
    Private Function Sql_Select_Set() As String
        ' Each column gets an alias prefixed with its table alias (tb1_, hm1_, tm1_, jm1_, gm1_ to
        ' gm3_), and these aliases become the column names of the bound DataTable.
        Dim rtnstr As String = ""
        '************************************************************
        '　SQL文Make
        '************************************************************
        rtnstr = "select "
        rtnstr += " tb1.NENDO as tb1_NENDO"
        rtnstr += ",tb1.TCD as tb1_TCD"
        rtnstr += ",tb1.HCD as tb1_HCD"
        rtnstr += ",tb1.J0011 as tb1_J0011"
        rtnstr += ",tb1.J0012 as tb1_J0012"
        rtnstr += ",tb1.J0013 as tb1_J0013"
        rtnstr += ",tb1.J0015 as tb1_J0015"
        rtnstr += ",tb1.J0016 as tb1_J0016"
        rtnstr += ",tb1.J0017 as tb1_J0017"
        rtnstr += ",tb1.J0018 as tb1_J0018"
        rtnstr += ",tb1.J0019 as tb1_J0019"
        rtnstr += ",tb1.J0021 as tb1_J0021"
        rtnstr += ",tb1.J0022 as tb1_J0022"
        rtnstr += ",tb1.J0023 as tb1_J0023"
        rtnstr += ",tb1.J0029 as tb1_J0029"
        rtnstr += ",tb1.J0025 as tb1_J0025"
        rtnstr += ",tb1.J0026 as tb1_J0026"
        rtnstr += ",tb1.J0027 as tb1_J0027"
        rtnstr += ",tb1.J0028 as tb1_J0028"
        rtnstr += ",tb1.J0031 as tb1_J0031"
        rtnstr += ",tb1.J0032 as tb1_J0032"
        rtnstr += ",tb1.J0033 as tb1_J0033"
        rtnstr += ",tb1.J0039 as tb1_J0039"
        rtnstr += ",tb1.J0035 as tb1_J0035"
        rtnstr += ",tb1.J0036 as tb1_J0036"
        rtnstr += ",tb1.J0037 as tb1_J0037"
        rtnstr += ",tb1.J0038 as tb1_J0038"
        rtnstr += ",tb1.J0041 as tb1_J0041"
        rtnstr += ",tb1.J0042 as tb1_J0042"
        rtnstr += ",tb1.J0043 as tb1_J0043"
        rtnstr += ",tb1.J0049 as tb1_J0049"
        rtnstr += ",tb1.J0045 as tb1_J0045"
        rtnstr += ",tb1.J0046 as tb1_J0046"
        rtnstr += ",tb1.J0047 as tb1_J0047"
        rtnstr += ",tb1.J0048 as tb1_J0048"
        rtnstr += ",tb1.J0051 as tb1_J0051"
        rtnstr += ",tb1.J0052 as tb1_J0052"
        rtnstr += ",tb1.J0053 as tb1_J0053"
        rtnstr += ",tb1.J0059 as tb1_J0059"
        rtnstr += ",tb1.J0055 as tb1_J0055"
        rtnstr += ",tb1.J0056 as tb1_J0056"
        rtnstr += ",tb1.J0057 as tb1_J0057"
        rtnstr += ",tb1.J0058 as tb1_J0058"
        rtnstr += ",tb1.J0061 as tb1_J0061"
        rtnstr += ",tb1.J0062 as tb1_J0062"
        rtnstr += ",tb1.J0071 as tb1_J0071"
        rtnstr += ",tb1.J0072 as tb1_J0072"
        rtnstr += ",tb1.J0073 as tb1_J0073"
        rtnstr += ",tb1.J0075 as tb1_J0075"
        rtnstr += ",tb1.J0076 as tb1_J0076"
        rtnstr += ",tb1.J0078 as tb1_J0078"
        rtnstr += ",tb1.J0079 as tb1_J0079"
        rtnstr += ",tb1.J0081 as tb1_J0081"
        rtnstr += ",tb1.J0082 as tb1_J0082"
        rtnstr += ",tb1.J0083 as tb1_J0083"
        rtnstr += ",tb1.J0085 as tb1_J0085"
        rtnstr += ",tb1.J0086 as tb1_J0086"
        rtnstr += ",tb1.J0088 as tb1_J0088"
        rtnstr += ",tb1.J0089 as tb1_J0089"
        rtnstr += ",tb1.J0091 as tb1_J0091"
        rtnstr += ",tb1.J0092 as tb1_J0092"
        rtnstr += ",tb1.J0093 as tb1_J0093"
        rtnstr += ",tb1.J0095 as tb1_J0095"
        rtnstr += ",tb1.J0096 as tb1_J0096"
        rtnstr += ",tb1.J0098 as tb1_J0098"
        rtnstr += ",tb1.J0099 as tb1_J0099"
        rtnstr += ",tb1.J0101 as tb1_J0101"
        rtnstr += ",tb1.J0102 as tb1_J0102"
        rtnstr += ",tb1.J0103 as tb1_J0103"
        rtnstr += ",tb1.J0105 as tb1_J0105"
        rtnstr += ",tb1.J0106 as tb1_J0106"
        rtnstr += ",tb1.J0108 as tb1_J0108"
        rtnstr += ",tb1.J0109 as tb1_J0109"
        rtnstr += ",tb1.J0111 as tb1_J0111"
        rtnstr += ",tb1.J0112 as tb1_J0112"
        rtnstr += ",tb1.J0113 as tb1_J0113"
        rtnstr += ",tb1.J0115 as tb1_J0115"
        rtnstr += ",tb1.J0116 as tb1_J0116"
        rtnstr += ",tb1.J0118 as tb1_J0118"
        rtnstr += ",tb1.J0119 as tb1_J0119"
        rtnstr += ",tb1.J0121 as tb1_J0121"
        rtnstr += ",tb1.J0122 as tb1_J0122"

        rtnstr += ",tb1.J0131 as tb1_J0131"
        rtnstr += ",tb1.J0132 as tb1_J0132"
        rtnstr += ",tb1.J0133 as tb1_J0133"
        rtnstr += ",tb1.J0139 as tb1_J0139"
        rtnstr += ",tb1.J0135 as tb1_J0135"
        rtnstr += ",tb1.J0136 as tb1_J0136"
        rtnstr += ",tb1.J0137 as tb1_J0137"
        rtnstr += ",tb1.J0138 as tb1_J0138"
        rtnstr += ",tb1.J0141 as tb1_J0141"
        rtnstr += ",tb1.J0142 as tb1_J0142"
        rtnstr += ",tb1.J0143 as tb1_J0143"
        rtnstr += ",tb1.J0149 as tb1_J0149"
        rtnstr += ",tb1.J0145 as tb1_J0145"
        rtnstr += ",tb1.J0146 as tb1_J0146"
        rtnstr += ",tb1.J0147 as tb1_J0147"
        rtnstr += ",tb1.J0148 as tb1_J0148"
        rtnstr += ",tb1.J0151 as tb1_J0151"
        rtnstr += ",tb1.J0152 as tb1_J0152"
        rtnstr += ",tb1.J0161 as tb1_J0161"
        rtnstr += ",tb1.J0162 as tb1_J0162"
        rtnstr += ",tb1.J0163 as tb1_J0163"
        rtnstr += ",tb1.J0165 as tb1_J0165"
        rtnstr += ",tb1.J0166 as tb1_J0166"
        rtnstr += ",tb1.J0167 as tb1_J0167"
        rtnstr += ",tb1.J0168 as tb1_J0168"
        rtnstr += ",tb1.J0169 as tb1_J0169"
        rtnstr += ",tb1.J0171 as tb1_J0171"
        rtnstr += ",tb1.J0172 as tb1_J0172"
        rtnstr += ",tb1.J0173 as tb1_J0173"
        rtnstr += ",tb1.J0175 as tb1_J0175"
        rtnstr += ",tb1.J0176 as tb1_J0176"
        rtnstr += ",tb1.J0177 as tb1_J0177"
        rtnstr += ",tb1.J0178 as tb1_J0178"
        rtnstr += ",tb1.J0179 as tb1_J0179"
        rtnstr += ",tb1.J0181 as tb1_J0181"
        rtnstr += ",tb1.J0182 as tb1_J0182"
        rtnstr += ",tb1.J0191 as tb1_J0191"
        rtnstr += ",tb1.J0192 as tb1_J0192"
        rtnstr += ",tb1.J0193 as tb1_J0193"
        rtnstr += ",tb1.J0001 as tb1_J0001"
        rtnstr += ", hm1.TNM as hm1_TNM"
        rtnstr += ", hm1.HNM as hm1_HNM"
        rtnstr += ", tm1.TNM as tm1_TNM"
        ' Prefers the old insurer code when it is positive, as three digits without the padding
        ' blank that FM removes, so oldhcd 7 gives "007"; a zero or null oldhcd makes the
        ' comparison not true and falls back to hcd.
        rtnstr += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        rtnstr += ", jm1.印刷F as jm1_印刷F"
        rtnstr += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"

        ' Only the time part is shown, in 24-hour form, for example "14:05:09".
        rtnstr += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        rtnstr += ", gm1.GENGO as gm1_GENGO"
        rtnstr += ", gm1.SDATE as gm1_SDATE"
        rtnstr += ", gm2.GENGO as gm2_GENGO"
        rtnstr += ", gm2.SDATE as gm2_SDATE"
        rtnstr += ", gm3.GENGO as gm3_GENGO"
        rtnstr += ", gm3.SDATE as gm3_SDATE"
        ' VB's And binds tighter than Or, so the three-month offset applies when the insurer
        ' number is 1 to 299, 0 or 999, and every other number gets two months. With month
        ' 2020-06-01, insurer 5 gives 2020-03-01 and insurer 300 gives 2020-04-01. IIf evaluates
        ' both DateAdd calls and returns Object, which is converted back to Date.
        Dim wk_stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Inserted as a quoted literal using the Date's default string form, so its text follows
        ' the server culture rather than a fixed pattern.
        rtnstr += ",'" & wk_stuki & "' as stuki"
        rtnstr += " from JISY0833 as tb1"
        rtnstr += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        rtnstr += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY collapses duplicate status rows, but status rows that differ in print flag
        ' or check date or time still each join, giving more than one output row for one tb1 row.
        ' Only division 'J' rows match, and tb1 rows without a status row are kept with null jm1
        ' columns.
        rtnstr += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the era whose SDATE to EDATE range contains the date; comparing
        ' yyyyMMdd strings works because they are fixed width. If no era covers the date, the gm
        ' columns are null.
        rtnstr += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        rtnstr += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        rtnstr += " left join GENGO as gm3 on gm3.SDATE <= '" & wk_stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wk_stuki.ToString("yyyyMMdd") & "'"
        ' With gikbn1 = 0 only the given insurer is selected; with 1, every insurer in the
        ' prefecture whose master SEL is 1; any other value matches nothing. In all cases HCD must
        ' lie in 1 to 299, so insurer 0 or 999 returns no rows even though it sets the three-month
        ' offset above.
        rtnstr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & "  and   " & gikbn1.ToString() & " = 0) or ( " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString() & "= 1))  and  tb1.HCD between 001 and 299"
        ' Rows come back in insurer-code order, which is the order the report receives them.
        rtnstr += " order by tb1.hcd"
        rtnstr += ";"

        Return rtnstr
    End Function

    ''************************************************************************************************
    ''　機能：エラーメッセージ出力
    ''　引数：
    ''  戻値：なし
    ''********************************************************************************************/
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' JavaScriptStringEncode escapes quotes and line breaks in both messages so neither can
        ' end the alert string literal; the literal "\n" between them becomes a newline in the
        ' alert text.
        Dim rtnstr As String = "<script language=javascript>"
        rtnstr &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        rtnstr &= "</script>"
        ' Written directly into the response body, so the script sits in front of whatever page
        ' markup is rendered afterwards.
        Response.Write(rtnstr)
    End Sub

End Class
