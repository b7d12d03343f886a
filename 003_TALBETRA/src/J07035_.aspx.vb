' Turns the session's selection into a PDF statistics report and sends it straight back as the
' HTTP response. Page_Load copies the session parameter structure into the page fields, and
' Sql_Select_Set reads those fields to build one SELECT statement. Page_Load then runs that SQL
' over ODBC and binds the first result table to a local RDLC report. It renders the report as PDF
' bytes and ends the response. If the session has expired, the user is sent to the login page
' instead. Any other failure is shown as a browser alert.
Imports Microsoft.Reporting.WebForms
Imports Microsoft.Win32

Public Class J07035印

    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As System.DateTime
    Private gﾈﾝﾄﾞ As System.DateTime
    Private gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' gikbn1 picks the insurer filter in the WHERE clause: 0 keeps only the session's own HCD, and
    ''' 1 keeps every insurer whose master row has SEL = 1.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' This default instance is only a placeholder; Page_Load replaces it with the structure kept
    ''' in Session("Param") before any field is read.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'ﾊﾟﾗﾒｰﾀの取得
        If Session("Param") Is Nothing Then
            ' Response.Redirect with no second argument ends the request at once by raising
            ' ThreadAbortException, so the field copies below never run on an expired session.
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

        ' Fixed-width key: 4 + 6 + 2 + 3 + 2 = 17 characters, e.g. TCD 5, HCD 12 and div 1 end the
        ' key with "0501201".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ''----------------------------------------
        ''レポート出力
        ''----------------------------------------

        Dim Path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        ' The connection opened in the Try block is always released in Finally, even when
        ' rendering or the query fails.
        Dim db_J07035印 As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim obj As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim selstr As String = ""

        'データ取得準備
        selstr = Sql_Select_Set()

        ' The SQL is built before this block from the fields just copied, so the copies above must
        ' come first.
        Try
            db_J07035印.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)

            'データ取得
            ds = db_J07035印.ExecuteSql3(selstr, -1)

            'ReportViewerコントロールの初期化
            Me.ReportViewer1.Reset()

            '帳票へ受け渡すデータソースを設定
            Me.ReportViewer1.LocalReport.ReportPath = Path & "J07035印.rdlc"
            ' The name must match the dataset name declared in the .rdlc file, or the report finds
            ' no data; only the first table of the result set is bound.
            obj.Name = "DataSet1"
            obj.Value = ds.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(obj)

            'PDFの作成
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException, which the empty
            ' Catch below absorbs so the finished PDF is not followed by an error alert.
            Response.End()

            'オブジェクトを破棄
            ds.Dispose()
            obj = Nothing

        Catch threadEx As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' The alert script is written into the response; Finally still disconnects after Exit
            ' Sub.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub

        Finally
            '切断
            db_J07035印.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the whole report query as one string from the fields set in Page_Load, so it gives
    ''' wrong filters if called before they are copied. Each tb1 column is aliased with a "tb1_"
    ''' prefix, and each joined value is aliased with its join's prefix, giving the report flat
    ''' field names.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSql As String = ""

        strSql = "select "

        '統計データ出力用データ
        strSql = strSql & " tb1.NENDO as tb1_NENDO"
        strSql = strSql & ",tb1.TCD as tb1_TCD"
        strSql = strSql & ",tb1.HCD as tb1_HCD"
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
        strSql = strSql & ",tb1.J0029 as tb1_J0029"
        strSql = strSql & ",tb1.J0025 as tb1_J0025"
        strSql = strSql & ",tb1.J0026 as tb1_J0026"
        strSql = strSql & ",tb1.J0027 as tb1_J0027"
        strSql = strSql & ",tb1.J0028 as tb1_J0028"
        strSql = strSql & ",tb1.J0031 as tb1_J0031"
        strSql = strSql & ",tb1.J0032 as tb1_J0032"
        strSql = strSql & ",tb1.J0033 as tb1_J0033"
        strSql = strSql & ",tb1.J0039 as tb1_J0039"
        strSql = strSql & ",tb1.J0035 as tb1_J0035"
        strSql = strSql & ",tb1.J0036 as tb1_J0036"
        strSql = strSql & ",tb1.J0037 as tb1_J0037"
        strSql = strSql & ",tb1.J0038 as tb1_J0038"
        strSql = strSql & ",tb1.J0041 as tb1_J0041"
        strSql = strSql & ",tb1.J0042 as tb1_J0042"
        strSql = strSql & ",tb1.J0043 as tb1_J0043"
        strSql = strSql & ",tb1.J0049 as tb1_J0049"
        strSql = strSql & ",tb1.J0045 as tb1_J0045"
        strSql = strSql & ",tb1.J0046 as tb1_J0046"
        strSql = strSql & ",tb1.J0047 as tb1_J0047"
        strSql = strSql & ",tb1.J0048 as tb1_J0048"
        strSql = strSql & ",tb1.J0051 as tb1_J0051"
        strSql = strSql & ",tb1.J0052 as tb1_J0052"
        strSql = strSql & ",tb1.J0053 as tb1_J0053"
        strSql = strSql & ",tb1.J0059 as tb1_J0059"
        strSql = strSql & ",tb1.J0055 as tb1_J0055"
        strSql = strSql & ",tb1.J0056 as tb1_J0056"
        strSql = strSql & ",tb1.J0057 as tb1_J0057"
        strSql = strSql & ",tb1.J0058 as tb1_J0058"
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
        strSql = strSql & ",tb1.J0139 as tb1_J0139"
        strSql = strSql & ",tb1.J0135 as tb1_J0135"
        strSql = strSql & ",tb1.J0136 as tb1_J0136"
        strSql = strSql & ",tb1.J0137 as tb1_J0137"
        strSql = strSql & ",tb1.J0138 as tb1_J0138"
        strSql = strSql & ",tb1.J0141 as tb1_J0141"
        strSql = strSql & ",tb1.J0142 as tb1_J0142"
        strSql = strSql & ",tb1.J0143 as tb1_J0143"
        strSql = strSql & ",tb1.J0149 as tb1_J0149"
        strSql = strSql & ",tb1.J0145 as tb1_J0145"
        strSql = strSql & ",tb1.J0146 as tb1_J0146"
        strSql = strSql & ",tb1.J0147 as tb1_J0147"
        strSql = strSql & ",tb1.J0148 as tb1_J0148"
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

        '都道府県名取得用
        strSql = strSql & ", hm1.TNM as hm1_TNM"

        '保険者名取得用
        strSql = strSql & ", hm1.HNM as hm1_HNM"

        '地方名取得用
        strSql = strSql & ", tm1.TNM as tm1_TNM"

        '保険者コード、及び旧コード取得用
        strSql = strSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        '-- add -- ここから
        '状況F_状況印刷F取得用
        strSql = strSql & ", jm1.印刷F as jm1_印刷F"

        '状況F_ﾁｪｯｸ日付取得用
        strSql = strSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"

        '状況F_ﾁｪｯｸ時間取得用
        strSql = strSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        '-- add -- ここまで

        '元号用
        strSql = strSql & ", gm1.GENGO as gm1_GENGO"
        ' Each GENGO join picks the row whose SDATE..EDATE range contains one date, compared as
        ' yyyyMMdd strings: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ, gm3 for wﾂｷ1.
        strSql = strSql & ", gm1.SDATE as gm1_SDATE"

        strSql = strSql & ", gm2.GENGO as gm2_GENGO"
        strSql = strSql & ", gm2.SDATE as gm2_SDATE"

        strSql = strSql & ", gm3.GENGO as gm3_GENGO"
        strSql = strSql & ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so the test reads (1..299) Or 0 Or 999. Those HCDs step
        ' back three months from gﾈﾝｹﾞﾂ, and any other HCD steps back two. For example, HCD 12
        ' with a March gﾈﾝｹﾞﾂ gives December of the year before.
        Dim wﾂｷ1 As DateTime = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' CStr formats the date with the server's current culture, so the text the report receives
        ' in stuki depends on that setting.
        strSql = strSql & ",'" & CStr(wﾂｷ1) & "' as stuki"

        '条件）
        strSql = strSql & " from JISY0823 as tb1"

        '保険者マスタの結合
        strSql = strSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & " hm1.HCD = tb1.HCD"

        '都道府県マスタの結合
        strSql = strSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        '状況Fの結合(状況印刷F取得用)
        strSql = strSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        '元号マスタの結合
        strSql = strSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql = strSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSql = strSql & " left join GENGO as gm3 on gm3.SDATE <= '" & wﾂｷ1.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wﾂｷ1.ToString("yyyyMMdd") & "'"

        '条件 
        strSql = strSql & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' " _
                                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                                & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                                & " and   " & gikbn1.ToString & " = 0)" _
                                & " or ( (select SEL from 保険者マスタ" _
                                & " where  TCD = tb1.TCD" _
                                & "  and  HCD = tb1.HCD)  = 1" _
                                & "  and   " & gikbn1.ToString & "= 1))" _
                                & "  and  tb1.HCD between 001 and 299"

        ' Rows come back in insurer-code order, which is the order the report receives them.
        strSql = strSql & " order by tb1.hcd"

        strSql = strSql & ";"

        ' The trailing semicolon is part of the returned text passed to ExecuteSql3.
        Sql_Select_Set = strSql
    End Function


    '***********************************************************************************
    '機能        : メッセージボックスを表示する
    '
    '第１引数    : (I)  pMsg1      タイトル
    '第２引数    : (I)  pMsg2      メッセージ
    '
    '戻り値      : なし
    '
    '機能説明    : 指定されたメッセージをシステムエラーメッセージ形式でポップアップ表示します。
    '
    '備考        :
    '***********************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' JavaScriptStringEncode escapes quotes and backslashes in both texts, so a message
        ' holding an apostrophe cannot end the alert literal early. The "\n" between the two texts
        ' is left for JavaScript to read as a line break.
        Dim msg As String

        msg = "<script language=javascript>"
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "</" & "script>"

        ' The script is written straight into the response stream, so it runs only when the
        ' response has not already been ended.
        Response.Write(msg)

    End Sub
End Class
