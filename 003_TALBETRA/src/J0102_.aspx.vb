' Builds a PDF report from a single SQL query and sends it as the page response. Page_Load first
' copies the session's parameter structure into page fields, and Sql_Select_Set then reads those
' fields to build the query, so the copy must come first. The first result table is bound to the
' local report J0102印.rdlc under the dataset name DataSet1, rendered to PDF and written out, which
' ends the response. Any error other than the thread abort raised by ending the response is shown
' through JMsgBox as a browser alert.
Imports Microsoft.Reporting.WebForms
Public Class J0102印
    Inherits System.Web.UI.Page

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
    ''' <summary>
    ''' Starts as an empty structure and is replaced by the session copy in Page_Load, before any
    ''' field below is read.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim strReportPath As String
        Dim sqlcmd As String

        ' セッション変数取得チェック
        If Session("Param") Is Nothing Then
            ' Without the session structure there are no query parameters, so the user is sent to
            ' the login page with the timeout mode.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' ユーザID等の取得
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Sql_Select_Set reads these page-level copies, not pm, so every value it uses must be set
        ' here before the query is built.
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
        'ﾃﾞｰﾀ存在ﾁｪｯｸ用キー(保険者毎)
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Resolves the application root to a physical folder, where the report definition file
        ' must sit.
        strReportPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim dbif As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rd As New ReportDataSource

        'SQL文の編集
        sqlcmd = Sql_Select_Set()                               ' Select文

        Try

            ' DB更新処理(オープン)
            dbif.Connect("kokuho", "kokuho", "kokuho", -1)

            ' データセット取得（更新分）
            ds = dbif.ExecuteSql3(sqlcmd, -1)

            '******************************************************************************
            '********************** ReportViewerコントロールを使った実装 *****************
            '******************************************************************************
            ReportViewer1.Reset()

            'ローカルレポートのパスを指定
            ReportViewer1.LocalReport.ReportPath = strReportPath + "J0102印.rdlc"

            'データソースを作成・セット
            rd.Name = "DataSet1"
            ' The name set above must match the dataset name inside the report definition, or the
            ' report finds no data.
            rd.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)

            ' Null arguments leave device info and the returned encoding, stream and warning
            ' details at their defaults.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render( _
                                "PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            'PDF文書を書き込む
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Ending the response raises ThreadAbortException, which the first Catch absorbs so
            ' that it is not reported as an error.
            Response.End()

            ' データセットの破棄
            ds.Dispose()
            rd = Nothing

        Catch ex As Threading.ThreadAbortException
            'このアプリケーションは終了を要求していません。

        Catch ex As Exception
            ' Shows the method name and the exception text as a browser alert instead of the PDF.
            JMsgBox("Page_Load", ex.Message)

        Finally
            ' DB更新処理(クローズ)
            dbif.Disconnect()
        End Try

    End Sub


#Region "データセット作成処理"

    '*******************************************************************************
    '*  機能   : リスト作成データセットを生成する為のselect文を生成する
    '*
    '*
    '*  返り値 : String 生成した条件を返す
    '*  機能説明 : where用の文字列を生成する
    '*
    '******************************************************************************
    Private Function Sql_Select_Set() As String
        Dim strSql As String = ""
        Dim stuki As Date

        strSql = ""

        strSql = "select "
        strSql += " tb1.J0061 as tb1_J0061"
        strSql += ",tb1.J0064 as tb1_J0064"
        strSql += ",tb1.J0065 as tb1_J0065"
        strSql += ",tb1.J0066 as tb1_J0066"
        strSql += ",tb1.NENDO as tb1_NENDO"
        strSql += ",tb1.TCD as tb1_TCD"
        strSql += ",tb1.HCD as tb1_HCD"
        strSql += ",tb1.J0062 as tb1_J0062"
        strSql += ",tb1.J0063 as tb1_J0063"
        strSql += ",tb1.J0071 as tb1_J0071"
        strSql += ",tb1.J0072 as tb1_J0072"
        strSql += ",tb1.J0073 as tb1_J0073"
        strSql += ",tb1.J0074 as tb1_J0074"
        strSql += ",tb1.J0081 as tb1_J0081"
        strSql += ",tb1.J0082 as tb1_J0082"
        strSql += ",tb1.J0083 as tb1_J0083"
        strSql += ",tb1.J0084 as tb1_J0084"
        strSql += ",tb1.J0091 as tb1_J0091"
        strSql += ",tb1.J0092 as tb1_J0092"
        strSql += ",tb1.J0093 as tb1_J0093"
        strSql += ",tb1.J0094 as tb1_J0094"
        strSql += ",tb1.J0121 as tb1_J0121"
        strSql += ",tb1.J0122 as tb1_J0122"
        strSql += ",tb1.J0123 as tb1_J0123"
        strSql += ",tb1.J0124 as tb1_J0124"
        strSql += ",tb1.J0141 as tb1_J0141"
        strSql += ",tb1.J0142 as tb1_J0142"
        strSql += ",tb1.J0143 as tb1_J0143"
        strSql += ",tb1.J0144 as tb1_J0144"
        strSql += ",tb1.J0171 as tb1_J0171"
        strSql += ",tb1.J0172 as tb1_J0172"
        strSql += ",tb1.J0173 as tb1_J0173"
        strSql += ",tb1.J0174 as tb1_J0174"
        ' Scalar subqueries look up the name and DIV of the matching 保険者マスタ row by TCD and HCD.
        strSql += ",(select HNM from 保険者マスタ where " & _
                    " TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as HNAME"
        strSql += ",(select DIV from 保険者マスタ where " & _
                    " TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD" & _
                    ") as DIV"
        ' Each row carries the same eleven era-formatted year labels, for gﾈﾝﾄﾞ shifted from -5 to
        ' +5 years, with spaces removed and embedded as string literals.
        strSql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSql += ", hm1.TNM as hm1_TNM"
        strSql += ", hm1.HNM as hm1_HNM"
        strSql += ", tm1.TNM as tm1_TNM"
        ' Shows the old number when it is positive, else the current one, as three zero-padded
        ' digits: an oldhcd of 7 gives '007', and an oldhcd of 0 with an hcd of 305 gives '305'.
        strSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSql += ", jm1.印刷F as jm1_印刷F"
        strSql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strSql += ", gm1.GENGO as gm1_GENGO"
        strSql += ", gm1.SDATE as gm1_SDATE"

        strSql += ", gm2.GENGO as gm2_GENGO"
        strSql += ", gm2.SDATE as gm2_SDATE"

        strSql += ", gm3.GENGO as gm3_GENGO"
        strSql += ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so numbers 1 to 299, 0 and 999 step back 3 months and all
        ' others step back 2: for 150, month 6 gives month 3, and for 500 it gives month 4.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Embedded using the default Date-to-string conversion, so the text follows the server's
        ' culture format.
        strSql += ",'" & stuki & "' as stuki"
        strSql += " from JISY012 as tb1"

        strSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD" 'JOIN条件

        strSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD" 'JOIN条件

        ' Grouping on every selected column collapses duplicate status rows, and only those with
        ' DIV 'J' are joined.
        strSql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 " & _
                    "from 状況F " & _
                    "group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'" 'JOIN条件

        ' Each GENGO join picks the era row whose SDATE to EDATE range covers a yyyyMMdd date: gm1
        ' for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for stuki. With no covering row, the columns are null.
        strSql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0 only the single gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ row matches, and with 1 every row whose
        ' master SEL is 1 matches. Any other value matches nothing, and the 300 to 887 HCD range
        ' applies in all cases.
        strSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
              " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
              "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
              " and   " & gikbn1.ToString & " = 0) " & _
              "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & _
              "  and  tb1.HCD between 300 and 887"
        strSql += " order by tb1.hcd"


        strSql += ";"


        Return strSql
    End Function


#End Region

    ''*******************************************************************************
    ''*  機能   : 国保・長寿システムの共有メソッド化
    ''*
    ''*
    ''*  返値   : 無し
    ''*
    ''*  機能説明 : JavaScriptを呼び出しメッセージボックスを表示する
    ''*
    ''*******************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'メッセージボックス表示
        Dim msg As String
        msg = "<script language=javascript>"
        ' Both texts are escaped for a JavaScript string and shown in one alert, split by a
        ' newline.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"

        Response.Write(msg)
    End Sub

End Class
