' Renders a PDF report for the fiscal year, month, prefecture and insurer held in the session's
' parameter structure. Page_Load copies that structure into page fields, and Sql_Select_Set builds
' its query from those fields, so they must be set before the query is built. The query result
' becomes the single data source of a local RDLC report, which is rendered to PDF and written
' straight to the response. Errors other than the thread abort caused by ending the response are
' shown to the user through JMsgBox as a browser alert.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Threading
Imports Microsoft.Reporting.WebForms

Public Class J07022印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields hold copies of the session parameters; they are filled at the start of
    ''' Page_Load and read by Sql_Select_Set, so they hold only default values until that copy has
    ''' run.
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
    Dim gchkkey As String
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole request in order: it checks the session, copies the parameters, builds the
    ''' SQL, queries the database, binds the report, renders it to PDF and ends the response.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' ページセッション情報存在チェック
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so none of the code below
            ' runs when the session has no parameters.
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

        ' The key is 17 characters: the fiscal year as 4 digits, the year-month as 6 digits, then
        ' the prefecture, insurer and division numbers zero-padded to 2, 3 and 2 digits, so
        ' prefecture 5, insurer 12 and division 3 end in "0501203".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical path of the application root, ending in a separator, where the .rdlc report
        ' file is looked up.
        Dim adp As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' オブジェクト宣言
        Dim MyOdbc As New OdbcDbIf                  ' DBコネクト＆SQLコマンド
        Dim myds As New DataSet("DataSet1")         ' データセット
        Dim rptDS As New ReportDataSource           ' レポートデータソースコントロール

        Dim sSelectCmd As String = ""
        ' The SQL text is built here, after the parameter fields are assigned, because it embeds
        ' their values directly.
        sSelectCmd = Sql_Select_Set()

        Try

            MyOdbc.Connect("kokuho", "kokuho", "kokuho")

            ' データセットに取得したデータームをセット
            myds = MyOdbc.ExecuteSql3(sSelectCmd)

            ' Reset clears any report definition and data sources already on the viewer, so the
            ' report ends up with exactly the one data source added below.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = adp & "J07022印.rdlc"


            ' The data source name must match the dataset name defined inside the .rdlc file, or
            ' the report cannot bind its fields; only the first table of the query result is used.
            rptDS.Name = "DataSet1"
            rptDS.Value = myds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rptDS)

            ' PDF生成
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF")

            '  ブラウザに出力
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException, which is caught by
            ' the empty handler below so that a normal finish is not reported as an error.
            Response.End()

            myds.Dispose()

            rptDS = Nothing

        Catch ex As ThreadAbortException
        Catch ex As Exception
            ' Any other failure, from connecting through rendering, is written to the page as an
            ' alert instead of the PDF.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, failure and thread abort alike, so the ODBC connection is closed on
            ' every path that reaches the Try.
            MyOdbc.Disconnect()
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    '　機能：作成用SQL文生成処理
    '　引数：なし
    '  戻値：SQL分
    '------------------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String

        Dim sSelectCmd As String = ""

        ' データ部取得
        sSelectCmd = "select "
        ' Each column is aliased with its table alias as a prefix, such as tb1_ or hm1_, so that
        ' columns sharing a name across the joined tables stay distinct in the result.
        sSelectCmd += " tb1.NENDO as tb1_NENDO"
        sSelectCmd += ",tb1.TCD as tb1_TCD"
        sSelectCmd += ",tb1.HCD as tb1_HCD"
        sSelectCmd += ",tb1.J0011 as tb1_J0011"
        sSelectCmd += ",tb1.J0012 as tb1_J0012"
        sSelectCmd += ",tb1.J0013 as tb1_J0013"
        sSelectCmd += ",tb1.J0015 as tb1_J0015"
        sSelectCmd += ",tb1.J0016 as tb1_J0016"
        sSelectCmd += ",tb1.J0017 as tb1_J0017"
        sSelectCmd += ",tb1.J0018 as tb1_J0018"
        sSelectCmd += ",tb1.J0019 as tb1_J0019"
        sSelectCmd += ",tb1.J0021 as tb1_J0021"
        sSelectCmd += ",tb1.J0022 as tb1_J0022"
        sSelectCmd += ",tb1.J0023 as tb1_J0023"
        sSelectCmd += ",tb1.J0029 as tb1_J0029"
        sSelectCmd += ",tb1.J0025 as tb1_J0025"
        sSelectCmd += ",tb1.J0026 as tb1_J0026"
        sSelectCmd += ",tb1.J0027 as tb1_J0027"
        sSelectCmd += ",tb1.J0028 as tb1_J0028"
        sSelectCmd += ",tb1.J0031 as tb1_J0031"
        sSelectCmd += ",tb1.J0032 as tb1_J0032"
        sSelectCmd += ",tb1.J0033 as tb1_J0033"
        sSelectCmd += ",tb1.J0039 as tb1_J0039"
        sSelectCmd += ",tb1.J0035 as tb1_J0035"
        sSelectCmd += ",tb1.J0036 as tb1_J0036"
        sSelectCmd += ",tb1.J0037 as tb1_J0037"
        sSelectCmd += ",tb1.J0038 as tb1_J0038"
        sSelectCmd += ",tb1.J0041 as tb1_J0041"
        sSelectCmd += ",tb1.J0042 as tb1_J0042"
        sSelectCmd += ",tb1.J0043 as tb1_J0043"
        sSelectCmd += ",tb1.J0049 as tb1_J0049"
        sSelectCmd += ",tb1.J0045 as tb1_J0045"
        sSelectCmd += ",tb1.J0046 as tb1_J0046"
        sSelectCmd += ",tb1.J0047 as tb1_J0047"
        sSelectCmd += ",tb1.J0048 as tb1_J0048"
        sSelectCmd += ",tb1.J0051 as tb1_J0051"
        sSelectCmd += ",tb1.J0052 as tb1_J0052"
        sSelectCmd += ",tb1.J0053 as tb1_J0053"
        sSelectCmd += ",tb1.J0059 as tb1_J0059"
        sSelectCmd += ",tb1.J0055 as tb1_J0055"
        sSelectCmd += ",tb1.J0056 as tb1_J0056"
        sSelectCmd += ",tb1.J0057 as tb1_J0057"
        sSelectCmd += ",tb1.J0058 as tb1_J0058"
        sSelectCmd += ",tb1.J0061 as tb1_J0061"
        sSelectCmd += ",tb1.J0062 as tb1_J0062"
        sSelectCmd += ",tb1.J0071 as tb1_J0071"
        sSelectCmd += ",tb1.J0072 as tb1_J0072"
        sSelectCmd += ",tb1.J0073 as tb1_J0073"
        sSelectCmd += ",tb1.J0075 as tb1_J0075"
        sSelectCmd += ",tb1.J0076 as tb1_J0076"
        sSelectCmd += ",tb1.J0078 as tb1_J0078"
        sSelectCmd += ",tb1.J0079 as tb1_J0079"
        sSelectCmd += ",tb1.J0081 as tb1_J0081"
        sSelectCmd += ",tb1.J0082 as tb1_J0082"
        sSelectCmd += ",tb1.J0083 as tb1_J0083"
        sSelectCmd += ",tb1.J0085 as tb1_J0085"
        sSelectCmd += ",tb1.J0086 as tb1_J0086"
        sSelectCmd += ",tb1.J0088 as tb1_J0088"
        sSelectCmd += ",tb1.J0089 as tb1_J0089"
        sSelectCmd += ",tb1.J0091 as tb1_J0091"
        sSelectCmd += ",tb1.J0092 as tb1_J0092"
        sSelectCmd += ",tb1.J0093 as tb1_J0093"
        sSelectCmd += ",tb1.J0095 as tb1_J0095"
        sSelectCmd += ",tb1.J0096 as tb1_J0096"
        sSelectCmd += ",tb1.J0098 as tb1_J0098"
        sSelectCmd += ",tb1.J0099 as tb1_J0099"
        sSelectCmd += ",tb1.J0101 as tb1_J0101"
        sSelectCmd += ",tb1.J0102 as tb1_J0102"
        sSelectCmd += ",tb1.J0103 as tb1_J0103"
        sSelectCmd += ",tb1.J0105 as tb1_J0105"
        sSelectCmd += ",tb1.J0106 as tb1_J0106"
        sSelectCmd += ",tb1.J0108 as tb1_J0108"
        sSelectCmd += ",tb1.J0109 as tb1_J0109"
        sSelectCmd += ",tb1.J0111 as tb1_J0111"
        sSelectCmd += ",tb1.J0112 as tb1_J0112"
        sSelectCmd += ",tb1.J0113 as tb1_J0113"
        sSelectCmd += ",tb1.J0115 as tb1_J0115"
        sSelectCmd += ",tb1.J0116 as tb1_J0116"
        sSelectCmd += ",tb1.J0118 as tb1_J0118"
        sSelectCmd += ",tb1.J0119 as tb1_J0119"
        sSelectCmd += ",tb1.J0121 as tb1_J0121"
        sSelectCmd += ",tb1.J0122 as tb1_J0122"
        sSelectCmd += ",tb1.J0131 as tb1_J0131"
        sSelectCmd += ",tb1.J0132 as tb1_J0132"
        sSelectCmd += ",tb1.J0133 as tb1_J0133"
        sSelectCmd += ",tb1.J0139 as tb1_J0139"
        sSelectCmd += ",tb1.J0135 as tb1_J0135"
        sSelectCmd += ",tb1.J0136 as tb1_J0136"
        sSelectCmd += ",tb1.J0137 as tb1_J0137"
        sSelectCmd += ",tb1.J0138 as tb1_J0138"
        sSelectCmd += ",tb1.J0141 as tb1_J0141"
        sSelectCmd += ",tb1.J0142 as tb1_J0142"
        sSelectCmd += ",tb1.J0143 as tb1_J0143"
        sSelectCmd += ",tb1.J0149 as tb1_J0149"
        sSelectCmd += ",tb1.J0145 as tb1_J0145"
        sSelectCmd += ",tb1.J0146 as tb1_J0146"
        sSelectCmd += ",tb1.J0147 as tb1_J0147"
        sSelectCmd += ",tb1.J0148 as tb1_J0148"
        sSelectCmd += ",tb1.J0151 as tb1_J0151"
        sSelectCmd += ",tb1.J0152 as tb1_J0152"
        sSelectCmd += ",tb1.J0161 as tb1_J0161"
        sSelectCmd += ",tb1.J0162 as tb1_J0162"
        sSelectCmd += ",tb1.J0163 as tb1_J0163"
        sSelectCmd += ",tb1.J0165 as tb1_J0165"
        sSelectCmd += ",tb1.J0166 as tb1_J0166"
        sSelectCmd += ",tb1.J0167 as tb1_J0167"
        sSelectCmd += ",tb1.J0168 as tb1_J0168"
        sSelectCmd += ",tb1.J0169 as tb1_J0169"
        sSelectCmd += ",tb1.J0171 as tb1_J0171"
        sSelectCmd += ",tb1.J0172 as tb1_J0172"
        sSelectCmd += ",tb1.J0173 as tb1_J0173"
        sSelectCmd += ",tb1.J0175 as tb1_J0175"
        sSelectCmd += ",tb1.J0176 as tb1_J0176"
        sSelectCmd += ",tb1.J0177 as tb1_J0177"
        sSelectCmd += ",tb1.J0178 as tb1_J0178"
        sSelectCmd += ",tb1.J0179 as tb1_J0179"
        sSelectCmd += ",tb1.J0181 as tb1_J0181"
        sSelectCmd += ",tb1.J0182 as tb1_J0182"
        sSelectCmd += ",tb1.J0191 as tb1_J0191"
        sSelectCmd += ",tb1.J0192 as tb1_J0192"
        sSelectCmd += ",tb1.J0193 as tb1_J0193"
        sSelectCmd += ",tb1.J0001 as tb1_J0001"
        sSelectCmd += ",tb1.J0063 as tb1_J0063"
        sSelectCmd += ",tb1.J0123 as tb1_J0123"
        sSelectCmd += ", hm1.TNM as hm1_TNM"
        sSelectCmd += ", hm1.HNM as hm1_HNM"
        sSelectCmd += ", tm1.TNM as tm1_TNM"
        ' Prints the old insurer code when one is set and the current code otherwise, zero-padded
        ' to three digits with no leading blank: oldhcd 0 and hcd 7 gives "007".
        sSelectCmd += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSelectCmd += ", jm1.印刷F as jm1_印刷F"
        sSelectCmd += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as an HH24:MI:SS text rather than a time value.
        sSelectCmd += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSelectCmd += ", gm1.GENGO as gm1_GENGO"
        sSelectCmd += ", gm1.SDATE as gm1_SDATE"
        sSelectCmd += ", gm2.GENGO as gm2_GENGO"
        sSelectCmd += ", gm2.SDATE as gm2_SDATE"
        sSelectCmd += ", gm3.GENGO as gm3_GENGO"
        sSelectCmd += ", gm3.SDATE as gm3_SDATE"
        ' VB's And binds tighter than Or, so insurer numbers 1 to 299, 0 and 999 go back three
        ' months from the year-month and all others go back two; for insurer 150, month 6 gives
        ' month 3, and for insurer 300 it gives month 4.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is embedded using Date's default string conversion, so its text depends on the
        ' server's culture settings.
        sSelectCmd += ",'" & stuki & "' as stuki"
        sSelectCmd += " from JISY0812A as tb1"
        sSelectCmd += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSelectCmd += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column reduces the status table to distinct rows; only rows
        ' with division 'J' are joined.
        sSelectCmd += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the era whose start and end cover a given date, compared as
        ' yyyyMMdd text, which sorts in the same order as the dates: the fiscal year for gm1, the
        ' year-month for gm2 and the computed stuki for gm3.
        sSelectCmd += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSelectCmd += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSelectCmd += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"


        ' gikbn1 chooses the rows: 0 keeps only the session's insurer, 1 keeps every insurer whose
        ' master row has SEL = 1, and any other value matches no row; in every case the rows are
        ' limited to the session's fiscal year and prefecture and to insurer codes 1 to 887.
        sSelectCmd += "  where " & _
                                     "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                         " and  " & _
                                     "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
                        " and " & _
                                    " ((" & _
                                            "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & _
                                       " and   " & _
                                               gikbn1.ToString() & " = 0)" & _
                                    " or " & _
                                     "( " & _
                                      "(select SEL from 保険者マスタ where " & _
                                        " TCD = tb1.TCD " & _
                                       " and " & _
                                        " HCD = tb1.HCD) " & _
                                        " = 1 " & _
                                 " and   " & _
                                        gikbn1.ToString() & "= 1)) " & _
                         " and  " & _
                                     "tb1.HCD between 001 and 887"

        ' Rows are ordered by insurer code, so the report lists insurers in ascending code order.
        sSelectCmd += " order by tb1.hcd"

        sSelectCmd += ";"

        Return sSelectCmd

    End Function

    '------------------------------------------------------------------------------------------
    '　機能：メッセージボックスを表示するJavaScriptの関数コールを設定する
    '　引数：pMsg      ：メッセージの内容
    '------------------------------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Builds an inline script that shows both message parts in one alert, on separate lines
        ' joined by the JavaScript newline escape.
        Dim strSctipt As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks, so an exception
        ' message cannot end the quoted alert string early.
        strSctipt = strSctipt & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strSctipt = strSctipt & "<" & "/script>"
        Response.Write(strSctipt)
    End Sub

End Class
