' Builds a PDF report when the page loads and streams it back as the whole response. Page_Load
' copies the search parameters from the session object into the page fields. Sql_Select_Set then
' reads those fields to build a select over JISNG, joined to insurer, prefecture, status and era
' tables. The query runs through OdbcDbIf, and its first table is bound to JNG0印.rdlc and rendered
' as PDF. Sql_Select_Set depends on the fields, so it must run after they are filled; any failure
' other than a thread abort is shown as a browser alert.
Imports Microsoft.Reporting.WebForms   'ReportViewer1を使うため
Imports System.Web      'MapPathを使うため

Public Class JNG0印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields hold a copy of the session Param values made on each load. Sql_Select_Set reads
    ''' them instead of the session.
    ''' </summary>
    Private guserid As String                                                       'ﾕｰｻﾞｰID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                                               '都道府県
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                                                 '保険者
    Private gﾈﾝｹﾞﾂ As Date                                                          '年月
    Private gﾈﾝﾄﾞ As Date                                                           '年度
    Private gdiv As Integer                                                         'DIV
    Private gmenu As String                                                         'ﾒﾆｭｰNo
    Private gikbn1 As Integer                                                       '医区分1
    Private gikbn2 As Integer                                                       '医区分2
    Private gikbn3 As Integer                                                       '医区分3
    Private gskbn1 As String                                                        '出力対象種別1
    Private gskbn2 As String                                                        '出力対象種別2
    Private gskbn3 As String                                                        '出力対象種別3
    Private gchkkey As String                                                       'ﾁｪｯｸ用ﾊﾟｽ&DIV

    ''' <summary>
    ''' A string array with nine elements, indexes 0 to 8.
    ''' </summary>
    Private gupdchk(8) As String

    ''' <summary>
    ''' cm supplies GetWareki for the era-name columns. pm starts as a new struct but is replaced by
    ''' the session object in Page_Load.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing session sends the user to login with mode=timeout. Redirect with one argument
        ' ends the response, so the field copies below do not run against an empty struct.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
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

        ' Fixed-width key: year of 年度, then year and month of 年月, then prefecture (2 digits),
        ' insurer (3 digits) and DIV (2 digits). Example: 年度 2023, 年月 2023-05, prefecture 1,
        ' insurer 12, DIV 3 gives "2023" "202305" "01" "012" "03" = "20232023050101203".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' The physical application root, with a trailing separator, so the report file name can be
        ' appended directly.
        Dim strAppPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim cOdbc As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim sql As String

        '******************************************************************
        sql = Sql_Select_Set()

        Try
            ' Connect is inside Try, so Finally still calls Disconnect when connecting fails.
            cOdbc.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            ' Only Tables(0) of the returned DataSet is bound to the report.
            ds = cOdbc.ExecuteSql3(sql, -1)

            With Me.ReportViewer1
                ' Reset clears the previous report definition and data sources, so the Add below
                ' does not stack a second source on the viewer.
                .Reset()
                .LocalReport.ReportPath = strAppPath + "JNG0印.rdlc"
                ' The name must equal the dataset name declared in the RDLC file, or the report
                ' finds no data.
                rds.Name = "DataSet1"       'dsのdatatableと名前を合わせる
                rds.Value = ds.Tables(0)    'ds内のdatatable名
                .LocalReport.DataSources.Add(rds)

                ' Renders the local report straight to PDF bytes, without showing the viewer
                ' control.
                Dim bytes As Byte() = .LocalReport.Render("PDF")
                Response.ContentType = "Application/pdf"
                Response.BinaryWrite(bytes)
                ' Response.End raises ThreadAbortException. Control skips the Dispose lines, goes
                ' to the empty abort handler and then to Finally.
                Response.End()
            End With

            ds.Dispose()
            'ReportDataSource廃棄
            rds = Nothing
        Catch tae As System.Threading.ThreadAbortException
            ' スレッドの強制終了
        Catch ex As Exception
            ' Any other error, from SQL, the report or rendering, is reported through a script
            ' alert with "Page_Load" as its first line.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path, including the abort raised by Response.End.
            cOdbc.Disconnect()
        End Try

    End Sub

    '******************************************************************************
    'ＳＱＬ編集
    '******************************************************************************
    Private Function Sql_Select_Set() As String

        ' The query is built by plain concatenation. Parameter values are written into the text as
        ' literals, and the column aliases become the DataTable column names.
        Dim strSQL As String = ""


        'ﾒｲﾝ用SQL文の作成
        '******************************************************************

        strSQL = "select "

        '結核・精神
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"     '年度
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"         '都道府県
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"         '保険者
        ' Columns are copied unchanged from JISNG; only a tb1_ prefix is added to each alias.
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL & ",tb1.J0075 as tb1_J0075"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL & ",tb1.J0085 as tb1_J0085"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL & ",tb1.J0095 as tb1_J0095"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103"
        strSQL = strSQL & ",tb1.J0105 as tb1_J0105"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"

        '通院分
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL & ",tb1.J0024 as tb1_J0024"
        strSQL = strSQL & ",tb1.J0025 as tb1_J0025"
        strSQL = strSQL & ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL & ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL & ",tb1.J0034 as tb1_J0034"
        strSQL = strSQL & ",tb1.J0035 as tb1_J0035"
        strSQL = strSQL & ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL & ",tb1.J0043 as tb1_J0043"
        strSQL = strSQL & ",tb1.J0044 as tb1_J0044"
        strSQL = strSQL & ",tb1.J0045 as tb1_J0045"
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL & ",tb1.J0054 as tb1_J0054"
        strSQL = strSQL & ",tb1.J0055 as tb1_J0055"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL & ",tb1.J0064 as tb1_J0064"
        strSQL = strSQL & ",tb1.J0065 as tb1_J0065"

        '入院分
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0123 as tb1_J0123"
        strSQL = strSQL & ",tb1.J0125 as tb1_J0125"
        strSQL = strSQL & ",tb1.J0131 as tb1_J0131"
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL & ",tb1.J0133 as tb1_J0133"
        strSQL = strSQL & ",tb1.J0135 as tb1_J0135"

        '年度をときに計算
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"           ' JNG0543Sub　2年前の西暦を和暦に。今はDB上で全角かつスペースがあります。
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"           ' JNG0543Sub　1年前の西暦を和暦に。今はDB上で全角かつスペースがあります。
        strSQL = strSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"           ' JNG0543Sub　当年の西暦を和暦に。今はDB上で全角かつスペースがあります。
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"           ' JNG0543Sub　1年後の西暦を和暦に。今はDB上で全角かつスペースがあります。

        strSQL = strSQL & ", hm1.TNM as hm1_TNM"                                                                 ' 都道府県
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"                                                                 ' 保険者
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"                                                                 ' 都道府県
        ' Shows oldhcd when it is positive, otherwise hcd, as three digits. Example: oldhcd 0 and
        ' hcd 7 give "007"; oldhcd 45 gives "045".
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"  ' 保険者
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time-of-day part only, formatted HH24:MI:SS.
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        '列追加
        Dim stuki As Date

        ' And binds tighter than Or, so insurers 1 to 299, 0 and 999 go back three months and
        ' every other insurer goes back two. Example: 年月 2023-05-01 with insurer 150 gives
        ' 2023-02-01; with insurer 300 it gives 2023-03-01.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                    DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The Date is turned into text by implicit conversion, so its format follows the current
        ' culture.
        strSQL = strSQL & ",'" & stuki & "' as stuki"           'JNG0543Sub　保険者分は３ヶ月前、共済分は２ヶ月前

        'FROM
        strSQL = strSQL & " from JISNG as tb1"                                                                  'JNG0543統計表

        '結合 
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"         '保険者マスタ
        ' Both master joins are left joins, so JISNG rows without a matching master still appear,
        ' with null names.
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"                                  '都道府県マスタ

        '状況ファイル用
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間)"
        ' The subquery's group by removes duplicate status rows, and only DIV 'J' rows join. If
        ' several distinct combinations match, a JISNG row is returned once per combination.
        strSQL = strSQL & " as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='" & "J" & "'"

        'GENGO用
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' gm1, gm2 and gm3 pick the era whose range contains 年度, 年月 and stuki. Dates are compared
        ' as yyyyMMdd strings.
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        'WHERE
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' The 年度 literal in the previous line is also built by implicit Date-to-string conversion.
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' With 医区分1 = 0, only the chosen insurer matches. With 1, every insurer of the prefecture
        ' whose master SEL is 1 matches. Any other value matches neither branch and returns no
        ' rows.
        strSQL = strSQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL = strSQL & " and   " & gikbn1.ToString & " = 0)"
        strSQL = strSQL & " or ( (select SEL from 保険者マスタ"
        strSQL = strSQL & " where  TCD = tb1.TCD "
        strSQL = strSQL & " and  HCD = tb1.HCD) "
        strSQL = strSQL & " = 1 "
        strSQL = strSQL & " and   " & gikbn1.ToString & "= 1))"
        ' Applies to either branch, so insurers outside 1 to 299 are never returned.
        strSQL = strSQL & " and  tb1.HCD between 001 and 299"

        'ORDER
        strSQL = strSQL & " order by tb1.hcd"

        '最後に;を入れる
        strSQL = strSQL & ";"

        ' The statement ends with a semicolon and is ordered by insurer code.
        Return strSQL

    End Function
    '******************************************************************************
    'ＭｓｇＢｏｘ表示
    '******************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'メッセージボックス
        Dim msg As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks, so the messages stay inside the
        ' single-quoted alert literal. The encoded \n splits the alert into two lines.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "</script>"
        ' Written directly to the response stream, ahead of any markup the page renders
        ' afterwards.
        Response.Write(msg)
    End Sub
End Class
