' Builds one PDF report from table JISY11 for the session's year, prefecture and insurer
' selection, and streams it to the browser. Page_Load first copies the session's Param_Struct into
' the fields. It then calls Sql_Select_Set, which reads those fields, so it must run after they
' are set. The resulting query runs over an OdbcDbIf connection, and its first result table is
' bound to J10印.rdlc as data source "DataSet1" and rendered. Any exception other than the thread
' abort raised by Response.End is shown through JMsgBox, and the Finally block closes the
' connection.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Page that serves the J10印 report as a PDF response.
''' </summary>
Public Class J10印
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                           '都道府県コード
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                             '保険者コード
    Private gﾈﾝｹﾞﾂ As Date                                      '処理年月
    Private gﾈﾝﾄﾞ As Date                                       '処理年度
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    ''' <summary>
    ''' Nine elements, indexes 0 to 8, as VB array bounds are upper bounds.
    ''' </summary>
    Private gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without session parameters the user is sent to the login page in timeout mode; otherwise
        ' every field below comes from the session.
        If Session("Param") Is Nothing Then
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
        ' Concatenates zero-padded codes into one key. For example, year 2020, month 2020-06,
        ' prefecture 5, insurer 12 and gdiv 3 give "2020"+"202006"+"05"+"012"+"03" =
        ' "20202020060501203". Padding never truncates, so a three-digit gdiv makes the key one
        ' character longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim svPath As String
        ' Physical path of the application root, ending in a separator so the .rdlc file name can
        ' be appended directly.
        svPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim dbaccs As New OdbcDbIf                              'OdbcDbIfのインスタンス化
        Dim ds As DataSet = New DataSet("DataSet1")             'データセットのインスタンス化
        Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim vSqlStr As String

        vSqlStr = Sql_Select_Set()

        Try

            '印刷用DBに接続
            dbaccs.Connect("kokuho", "kokuho", "kokuho", -1)
            '-----------------------------------------------------
            '2) データの取得
            '-----------------------------------------------------
            ds = dbaccs.ExecuteSql3(vSqlStr, -1)

            ' Reset clears any earlier report definition and data sources, so DataSet1 is the only
            ' source bound.
            With ReportViewer1
                .Reset()
                .LocalReport.ReportPath = svPath & "J10印.rdlc"
                'データソース側 [DataSet1]のリストから、データセットを取り出す設定を書く。
                rds.Name = "DataSet1"
                ' Only the first result table is used. The name "DataSet1" must match the dataset
                ' name declared in the .rdlc file.
                rds.Value = ds.Tables(0)
                .LocalReport.DataSources.Add(rds)
                ' Renders with default device info; the out parameters for MIME type, encoding,
                ' streams and warnings are not kept.
                Dim bytes As Byte() = .LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

                'PDFを表示する
                Response.ContentType = "Application/pdf"
                Response.BinaryWrite(bytes)
                ' Response.End stops the request by raising ThreadAbortException, which the first
                ' Catch absorbs; Finally still runs.
                Response.End()

            End With

            'データセット破棄
            ds.Dispose()
            rds = Nothing

        Catch ex As System.Threading.ThreadAbortException
            'Do nothing. This one is caught and disregarded as Response.End will abort the thread
        Catch ex As Exception
            ' Connection, query or rendering errors reach the browser as an alert of the method
            ' name plus the message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, error and abort alike, so the connection opened in Try is closed.
            dbaccs.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the full SELECT text. Year labels and the stuki date are computed in .NET and
    ''' embedded as literal columns, so every row carries the same values for the report to print.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim Sql As String = ""

        Sql = "select "
        Sql = Sql & " tb1.J0011 as tb1_J0011"
        Sql = Sql & ",tb1.J0021 as tb1_J0021"
        Sql = Sql & ",tb1.J0031 as tb1_J0031"
        Sql = Sql & ",tb1.J0041 as tb1_J0041"
        Sql = Sql & ",tb1.J0042 as tb1_J0042"
        Sql = Sql & ",tb1.J0051 as tb1_J0051"
        Sql = Sql & ",tb1.J0052 as tb1_J0052"
        Sql = Sql & ",tb1.J0061 as tb1_J0061"
        Sql = Sql & ",tb1.J0062 as tb1_J0062"
        Sql = Sql & ",tb1.NENDO as tb1_NENDO"
        Sql = Sql & ",tb1.TCD as tb1_TCD"
        Sql = Sql & ",tb1.HCD as tb1_HCD"
        Sql = Sql & ",tb1.J0091 as tb1_J0091"
        Sql = Sql & ",tb1.J0092 as tb1_J0092"
        Sql = Sql & ",tb1.J0141 as tb1_J0141"
        Sql = Sql & ",tb1.J0142 as tb1_J0142"
        Sql = Sql & ",tb1.J0101 as tb1_J0101"
        Sql = Sql & ",tb1.J0102 as tb1_J0102"
        Sql = Sql & ",tb1.J0111 as tb1_J0111"
        Sql = Sql & ",tb1.J0112 as tb1_J0112"
        Sql = Sql & ",tb1.J0121 as tb1_J0121"
        Sql = Sql & ",tb1.J0131 as tb1_J0131"
        Sql = Sql & ",tb1.J0122 as tb1_J0122"
        Sql = Sql & ",tb1.J0132 as tb1_J0132"
        Sql = Sql & ",tb1.J0151 as tb1_J0151"
        Sql = Sql & ",tb1.J0152 as tb1_J0152"
        Sql = Sql & ",tb1.J0161 as tb1_J0161"
        Sql = Sql & ",tb1.J0162 as tb1_J0162"
        Sql = Sql & ",tb1.J0171 as tb1_J0171"
        Sql = Sql & ",tb1.J0172 as tb1_J0172"
        Sql = Sql & ",tb1.J0191 as tb1_J0191"
        Sql = Sql & ",tb1.J0192 as tb1_J0192"
        Sql = Sql & ",tb1.J0201 as tb1_J0201"
        Sql = Sql & ",tb1.J0202 as tb1_J0202"
        Sql = Sql & ",tb1.J0301 as tb1_J0301"
        Sql = Sql & ",tb1.J0302 as tb1_J0302"

        ' Labels for two years before, one year before, the year itself and one year after gﾈﾝﾄﾞ,
        ' with spaces stripped. For example, gﾈﾝﾄﾞ 2020-04-01 gives dates 2018, 2019, 2020 and
        ' 2021.
        Sql = Sql & ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql = Sql & ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        Sql = Sql & ", hm1.TNM as hm1_TNM"
        Sql = Sql & ", hm1.HNM as hm1_HNM"
        Sql = Sql & ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive. FM000 pads to three digits without a leading blank,
        ' so 7 becomes "007".
        Sql = Sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"          '18.05.17
        Sql = Sql & ", jm1.印刷F as jm1_印刷F"
        Sql = Sql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql = Sql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        'v15.08 元号追加
        Sql = Sql & ", gm1.GENGO as gm1_GENGO"
        ' gm1, gm2 and gm3 hold the GENGO row whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ
        ' and stuki respectively.
        Sql = Sql & ", gm1.SDATE as gm1_SDATE"
        Sql = Sql & ", gm2.GENGO as gm2_GENGO"
        Sql = Sql & ", gm2.SDATE as gm2_SDATE"
        Sql = Sql & ", gm3.GENGO as gm3_GENGO"
        Sql = Sql & ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so codes 1–299, 0 or 999 go back three months and all others
        ' two. For example, gﾈﾝｹﾞﾂ 2020-06-01 gives 2020-03-01 for code 12 and 2020-04-01 for code
        ' 300.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Embedded using the current culture's default Date-to-String form, not the yyyyMMdd form
        ' used in the joins below.
        Sql = Sql & ",'" & stuki & "' as stuki"

        Sql = Sql & " from JISY11 as tb1"
        ' Left joins keep JISY11 rows that have no master row; the master columns are then null.
        Sql = Sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql = Sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column acts as DISTINCT, limited to DIV 'J'. A
        ' year/prefecture/insurer with several distinct flag, date or time combinations repeats
        ' the tb1 row.
        Sql = Sql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Dates are compared as 8-digit yyyyMMdd strings. No matching era leaves nulls, and
        ' overlapping ranges multiply rows.
        Sql = Sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql = Sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql = Sql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' When gikbn1 is 0, only the session insurer's row is selected; when it is 1, every row
        ' whose 保険者マスタ SEL is 1 is selected. Any other gikbn1 selects nothing. The 001–299 range
        ' always applies, so insurer 0 or 999 with gikbn1 0 returns no rows.
        Sql = Sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))  and  tb1.HCD between 001 and 299"
        Sql = Sql & " order by tb1.hcd"
        Sql = Sql & ";"

        Return Sql
    End Function
    ''' <summary>
    ''' Writes an alert script into the response. Both parts are JavaScript-string encoded and
    ''' joined by a \n escape, so they show on two lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim s As String
        s = "<script language=javascript>"
        s = s & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        s = s & "</script>"
        Response.Write(s)
    End Sub

End Class
