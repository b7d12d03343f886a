' Streams a PDF report for the session's year and prefecture straight to the browser. Page_Load
' copies the parameters from Session("Param") into the page fields and builds the query with
' Sql_Select_Set. It then binds the first result table to ReportViewer1's local report
' J07033公印.rdlc and writes the rendered bytes as the whole response. The query reads the HCD 999
' row of JISY0932公 and adds era labels and era rows derived from gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ. Errors other
' than the abort raised by Response.End are shown through JMsgBox, which writes an alert script
' into the response.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.CompilerServices
Imports System
Imports Microsoft.Reporting.WebForms

Imports System.Data
Imports System.Data.Odbc

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class J07033公印
    Inherits System.Web.UI.Page

    Dim guserid As String        'ユーザーID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer '作業用都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer '作業用保険者番号
    Dim gﾈﾝｹﾞﾂ As DateTime       '年月　検査対象月の年月
    Dim gﾈﾝﾄﾞ As DateTime        '年度　検査対象年度の日付(yyyy/04/01)
    ''' <summary>
    ''' Copied from pm.gdiv; it becomes the last two digits of gchkkey.
    ''' </summary>
    Dim gdiv As Integer
    Dim gmenu As String          'メニュー
    Dim gikbn1 As Integer        '遷移元.１：保険者一括画面／実績入力画面
    Dim gikbn2 As Integer        '　　　　.２：月次処理メニュー
    Dim gikbn3 As Integer        '　　　　.０：その他（ヘッダーメニュー）
    Dim gskbn1 As String         '遷移時処理区分．１：通常
    '　　　　　　　　　　　　　　　　　　　　　　．２：総括表印刷
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Built in Page_Load from year, year-month, two-digit prefecture, three-digit insurer and
    ''' two-digit gdiv. For example, 2014/04/01, 2014/06, 5, 12 and 1 give "20142014060501201".
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so the array has nine slots, 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String 'ｸﾞﾛｰﾊﾞﾙ　更新チェック用
    Dim cm As New ClsCommon  'ClsCommonクラスのインスタンス作成
    ''' <summary>
    ''' This New instance is replaced in Page_Load by the one held in Session("Param").
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct 'ClsCommon.Param_Structクラスのインスタンス作成

#Region "PageLoad"
    ''' <summary>
    ''' PageLoad
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim strMapPath As String 'アプリケーションルート絶対パス
        Dim cn As OdbcDbIf
        Dim ds As DataSet
        Dim rds As ReportDataSource
        Dim strSql As String 'SQL文字列

        'パラメーターリストからr各パラメーターを取得
        If Session("Param") Is Nothing Then
            '取得できなかった場合、ログイン画面に戻る
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' Reached only when the session holds parameters. Without them the user is sent to the
            ' login page with mode=timeout, and Redirect ends the request before the copies below.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' The fields are copied again on every request, postbacks included.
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

        '*** 2014/03/26追加 -----------------------------------------------
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
             gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
             gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
             gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
             gdiv.ToString("d2")

        ' The report path is formed by appending the file name directly onto this application root
        ' path.
        strMapPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/") 'アプリケーションルート絶対パス
        cn = New OdbcDbIf
        ds = New DataSet("DataSet1")
        rds = New ReportDataSource

        ' The SQL is built before the Try, so an exception from Sql_Select_Set, for example from
        ' cm.GetWareki, is not reported through JMsgBox.
        strSql = Sql_Select_Set()

        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' ExecuteSql3 returns a DataSet, and only its first table is bound below.
            ds = cn.ExecuteSql3(strSql, -1)

            'レポート情報の指定
            Me.ReportViewer1.Reset()
            ' Reset clears any earlier report definition and data sources before the path and the
            ' single data source are set.
            Me.ReportViewer1.LocalReport.ReportPath = strMapPath & "J07033公印.rdlc"

            'データセット情報の指定
            rds.Name = "DataSet1"
            ' The data source name DataSet1 has to match the dataset name the report definition
            ' uses, or the report cannot find its data.
            rds.Value = ds.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(rds)

            'レポートの作成

            Dim bytes As Byte() = Me.ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Rendering to PDF with every option left as Nothing returns the whole file as bytes,
            ' which replace the page's HTML as the response body.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            'Response.End()が実行されるとThreadAbortExceptionが発生します
            'この例外は、Response.End()呼び出しにより、クライアントに結果が送信されているために発生するものであり、コードによる処理は不要です
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' The ThreadAbortException from Response.End is caught first, by an empty handler, so
            ' a normal finish is not shown as an error; any other exception is alerted with
            ' Page_Load as the title.
            Call JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' Runs on every path, including after Response.End, so the connection is closed once
            ' the PDF has been sent.
            cn.Disconnect()
        End Try
    End Sub
#End Region

#Region "Sql_Select_Set"
    ''' <summary>
    ''' Sql_Make_Edit
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>SQL文生成メソッド</remarks>
    Private Function Sql_Select_Set() As String
        Dim strSql As String
        ' Month shifted back from gﾈﾝｹﾞﾂ that feeds both the stuki column and the gm3 era join.
        Dim d12 As DateTime

        'String変数に代入
        strSql = ""

        ' Every table column comes back under a tb1_ alias rather than its raw name, so anything
        ' reading the result by name, such as the report, sees tb1_J0011 and so on.
        strSql = "select "
        strSql = strSql & " tb1.NENDO as tb1_NENDO"
        strSql = strSql & ",tb1.TCD as tb1_TCD"
        strSql = strSql & ",tb1.J0011 as tb1_J0011"
        strSql = strSql & ",tb1.J0012 as tb1_J0012"
        strSql = strSql & ",tb1.J0013 as tb1_J0013"
        strSql = strSql & ",tb1.J0015 as tb1_J0015"
        strSql = strSql & ",tb1.J0016 as tb1_J0016"
        strSql = strSql & ",tb1.J0017 as tb1_J0017"
        strSql = strSql & ",tb1.J0018 as tb1_J0018"
        strSql = strSql & ",tb1.J0019 as tb1_J0019"
        strSql = strSql & ",tb1.J0021 as tb1_J0021"
        strSql = strSql & ",tb1.J0022 as tb1_J0022"
        strSql = strSql & ",tb1.J0023 as tb1_J0023"
        strSql = strSql & ",tb1.J0025 as tb1_J0025"
        strSql = strSql & ",tb1.J0026 as tb1_J0026"
        strSql = strSql & ",tb1.J0027 as tb1_J0027"
        strSql = strSql & ",tb1.J0028 as tb1_J0028"
        strSql = strSql & ",tb1.J0029 as tb1_J0029"
        strSql = strSql & ",tb1.J0031 as tb1_J0031"
        strSql = strSql & ",tb1.J0032 as tb1_J0032"
        strSql = strSql & ",tb1.J0033 as tb1_J0033"
        strSql = strSql & ",tb1.J0035 as tb1_J0035"
        strSql = strSql & ",tb1.J0036 as tb1_J0036"
        strSql = strSql & ",tb1.J0037 as tb1_J0037"
        strSql = strSql & ",tb1.J0038 as tb1_J0038"
        strSql = strSql & ",tb1.J0039 as tb1_J0039"
        strSql = strSql & ",tb1.J0041 as tb1_J0041"
        strSql = strSql & ",tb1.J0042 as tb1_J0042"
        strSql = strSql & ",tb1.J0043 as tb1_J0043"
        strSql = strSql & ",tb1.J0045 as tb1_J0045"
        strSql = strSql & ",tb1.J0046 as tb1_J0046"
        strSql = strSql & ",tb1.J0047 as tb1_J0047"
        strSql = strSql & ",tb1.J0048 as tb1_J0048"
        strSql = strSql & ",tb1.J0049 as tb1_J0049"
        strSql = strSql & ",tb1.J0051 as tb1_J0051"
        strSql = strSql & ",tb1.J0052 as tb1_J0052"
        strSql = strSql & ",tb1.J0053 as tb1_J0053"
        strSql = strSql & ",tb1.J0055 as tb1_J0055"
        strSql = strSql & ",tb1.J0056 as tb1_J0056"
        strSql = strSql & ",tb1.J0057 as tb1_J0057"
        strSql = strSql & ",tb1.J0058 as tb1_J0058"
        strSql = strSql & ",tb1.J0059 as tb1_J0059"
        strSql = strSql & ",tb1.J0061 as tb1_J0061"
        strSql = strSql & ",tb1.J0062 as tb1_J0062"
        strSql = strSql & ",tb1.J0071 as tb1_J0071"
        strSql = strSql & ",tb1.J0072 as tb1_J0072"
        strSql = strSql & ",tb1.J0073 as tb1_J0073"
        strSql = strSql & ",tb1.J0075 as tb1_J0075"
        strSql = strSql & ",tb1.J0076 as tb1_J0076"
        strSql = strSql & ",tb1.J0078 as tb1_J0078"
        strSql = strSql & ",tb1.J0079 as tb1_J0079"
        strSql = strSql & ",tb1.J0081 as tb1_J0081"
        strSql = strSql & ",tb1.J0082 as tb1_J0082"
        strSql = strSql & ",tb1.J0083 as tb1_J0083"
        strSql = strSql & ",tb1.J0085 as tb1_J0085"
        strSql = strSql & ",tb1.J0086 as tb1_J0086"
        strSql = strSql & ",tb1.J0088 as tb1_J0088"
        strSql = strSql & ",tb1.J0089 as tb1_J0089"
        strSql = strSql & ",tb1.J0091 as tb1_J0091"
        strSql = strSql & ",tb1.J0092 as tb1_J0092"
        strSql = strSql & ",tb1.J0093 as tb1_J0093"
        strSql = strSql & ",tb1.J0095 as tb1_J0095"
        strSql = strSql & ",tb1.J0096 as tb1_J0096"
        strSql = strSql & ",tb1.J0098 as tb1_J0098"
        strSql = strSql & ",tb1.J0099 as tb1_J0099"
        strSql = strSql & ",tb1.J0101 as tb1_J0101"
        strSql = strSql & ",tb1.J0102 as tb1_J0102"
        strSql = strSql & ",tb1.J0103 as tb1_J0103"
        strSql = strSql & ",tb1.J0105 as tb1_J0105"
        strSql = strSql & ",tb1.J0106 as tb1_J0106"
        strSql = strSql & ",tb1.J0108 as tb1_J0108"
        strSql = strSql & ",tb1.J0109 as tb1_J0109"
        strSql = strSql & ",tb1.J0111 as tb1_J0111"
        strSql = strSql & ",tb1.J0112 as tb1_J0112"
        strSql = strSql & ",tb1.J0113 as tb1_J0113"
        strSql = strSql & ",tb1.J0115 as tb1_J0115"
        strSql = strSql & ",tb1.J0116 as tb1_J0116"
        strSql = strSql & ",tb1.J0118 as tb1_J0118"
        strSql = strSql & ",tb1.J0119 as tb1_J0119"
        strSql = strSql & ",tb1.J0121 as tb1_J0121"
        strSql = strSql & ",tb1.J0122 as tb1_J0122"
        strSql = strSql & ",tb1.J0131 as tb1_J0131"
        strSql = strSql & ",tb1.J0132 as tb1_J0132"
        strSql = strSql & ",tb1.J0133 as tb1_J0133"
        strSql = strSql & ",tb1.J0135 as tb1_J0135"
        strSql = strSql & ",tb1.J0136 as tb1_J0136"
        strSql = strSql & ",tb1.J0137 as tb1_J0137"
        strSql = strSql & ",tb1.J0138 as tb1_J0138"
        strSql = strSql & ",tb1.J0139 as tb1_J0139"
        strSql = strSql & ",tb1.J0141 as tb1_J0141"
        strSql = strSql & ",tb1.J0142 as tb1_J0142"
        strSql = strSql & ",tb1.J0143 as tb1_J0143"
        strSql = strSql & ",tb1.J0145 as tb1_J0145"
        strSql = strSql & ",tb1.J0146 as tb1_J0146"
        strSql = strSql & ",tb1.J0147 as tb1_J0147"
        strSql = strSql & ",tb1.J0148 as tb1_J0148"
        strSql = strSql & ",tb1.J0149 as tb1_J0149"
        strSql = strSql & ",tb1.J0151 as tb1_J0151"
        strSql = strSql & ",tb1.J0152 as tb1_J0152"
        strSql = strSql & ",tb1.J0161 as tb1_J0161"
        strSql = strSql & ",tb1.J0162 as tb1_J0162"
        strSql = strSql & ",tb1.J0163 as tb1_J0163"
        strSql = strSql & ",tb1.J0165 as tb1_J0165"
        strSql = strSql & ",tb1.J0166 as tb1_J0166"
        strSql = strSql & ",tb1.J0167 as tb1_J0167"
        strSql = strSql & ",tb1.J0168 as tb1_J0168"
        strSql = strSql & ",tb1.J0169 as tb1_J0169"
        strSql = strSql & ",tb1.J0171 as tb1_J0171"
        strSql = strSql & ",tb1.J0172 as tb1_J0172"
        strSql = strSql & ",tb1.J0173 as tb1_J0173"
        strSql = strSql & ",tb1.J0175 as tb1_J0175"
        strSql = strSql & ",tb1.J0176 as tb1_J0176"
        strSql = strSql & ",tb1.J0177 as tb1_J0177"
        strSql = strSql & ",tb1.J0178 as tb1_J0178"
        strSql = strSql & ",tb1.J0179 as tb1_J0179"
        strSql = strSql & ",tb1.J0181 as tb1_J0181"
        strSql = strSql & ",tb1.J0182 as tb1_J0182"
        strSql = strSql & ",tb1.J0191 as tb1_J0191"
        strSql = strSql & ",tb1.J0192 as tb1_J0192"
        strSql = strSql & ",tb1.J0193 as tb1_J0193"
        strSql = strSql & ",tb1.J0001 as tb1_J0001"

        ' Eleven era labels are added as constant text columns. They are GetWareki of gﾈﾝﾄﾞ moved
        ' by 0 years, by +1 to +5 years (Wareki1 to Wareki5) and by -1 to -5 years (Wareki01 to
        ' Wareki05), with spaces removed. With gﾈﾝﾄﾞ 2014/04/01, Wareki2 is the label for
        ' 2016/04/01.
        strSql = strSql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        strSql = strSql & ", hm1.TNM as hm1_TNM"
        strSql = strSql & ", hm1.HNM as hm1_HNM"
        strSql = strSql & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer number when one is set (oldhcd > 0) and the current one otherwise,
        ' zero-padded to three digits by FM000, so hcd 7 becomes 007.
        strSql = strSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSql = strSql & ", gm1.GENGO as gm1_GENGO"
        strSql = strSql & ", gm1.SDATE as gm1_SDATE"
        strSql = strSql & ", gm2.GENGO as gm2_GENGO"
        strSql = strSql & ", gm2.SDATE as gm2_SDATE"
        strSql = strSql & ", gm3.GENGO as gm3_GENGO"
        strSql = strSql & ", gm3.SDATE as gm3_SDATE"
        ' IIf is an ordinary function, so both DateAdd results are computed and the chosen one
        ' comes back as Object before it is converted to DateTime. And binds tighter than Or, so
        ' the test reads (1 to 299) or 0 or 999. With gﾈﾝｹﾞﾂ 2014/06/01 this gives 2014/03/01 for
        ' HCD 999 and 2014/04/01 for HCD 300.
        d12 = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 _
                    Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 _
                    , DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is d12 in its default string form, not the yyyyMMdd form used in the joins.
        strSql = strSql & ",'" & d12 & "' as stuki"
        strSql = strSql & " from JISY0932公 as tb1"
        ' Left joins keep the tb1 row even when no master or era row matches; the unmatched
        ' columns come back null.
        strSql = strSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSql = strSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Era rows are chosen by comparing yyyyMMdd strings with SDATE and EDATE. Fixed-width
        ' digit strings sort in date order, so 20140401 falls inside any era whose range spans it.
        ' gm1 matches gﾈﾝﾄﾞ, gm2 matches gﾈﾝｹﾞﾂ and gm3 matches d12.
        strSql = strSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql = strSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSql = strSql & " left join GENGO as gm3 on gm3.SDATE <= '" & d12.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & d12.ToString("yyyyMMdd") & "'"

        ' Only the HCD 999 row for the session's year and prefecture is read, whatever
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds. NENDO is compared with gﾈﾝﾄﾞ in its default string form.
        strSql = strSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & "and  " & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and " & " tb1.HCD = 999"
        strSql = strSql & " ORDER BY tb1.hcd "
        strSql = strSql & ";"
        Return strSql
    End Function
#End Region

#Region "JMsgBox"
    ''' <summary>
    ''' JMagBox
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String

        ' Response.Write puts the alert straight into the output, so when called from Page_Load it
        ' comes before the page markup. Both messages go JavaScript-encoded into a single-quoted
        ' JavaScript string.
        msg = "<script language=javascript>"
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "</script>"
        Response.Write(msg)
    End Sub
#End Region

End Class
