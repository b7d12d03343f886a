' On load, copies the login parameters from session into fields, builds one SELECT over JISY07021
' joined to the 保険者マスタ, 都道府県ﾏｽﾀ, 状況F and GENGO tables, runs it over ODBC, binds the first result
' table to the local report J06021Z印.rdlc and streams it back as a PDF. Sql_Select_Set reads the
' fields that Page_Load fills, so it must be called after they are set. Failures other than the
' thread abort raised by ending the response are shown as a JavaScript alert through JMsgBox, and
' the connection is closed in the Finally block.
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Web
Imports System.Web.UI
Imports Microsoft.Reporting.WebForms

Public Class J06021Z印
    Inherits System.Web.UI.Page 

    '共通宣言 
    Dim guserid As String								'ログインユーザＩＤ 
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer							'都道府県コード 
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer							'保険者コード 
    Dim gﾈﾝｹﾞﾂ As Date									'処理年月 
    Dim gﾈﾝﾄﾞ As Date									'年度 
    Dim gdiv As Integer									'区分（先頭2桁） 
    Dim gmenu As String									'スタートアップメニュ 

    Dim gikbn1 As Integer									'表示範囲 
    Dim gikbn2 As Integer									'表示範囲 
    Dim gikbn3 As Integer									'表示範囲 
    Dim gskbn1 As String									'集計（予定） 
    Dim gskbn2 As String									'集計（予定） 
    Dim gskbn3 As String									'集計（予定） 
    ''' <summary>
    ''' Built in Page_Load by concatenating fixed-width pieces; e.g. year 2020-04-01, month
    ''' 2020-06-01, codes 5, 12 and div 2 give "2020"+"202006"+"05"+"012"+"02" =
    ''' "20202020060501202".
    ''' </summary>
    Dim gchkkey As String									'チェックキー 
    ''' <summary>
    ''' Declared with upper bound 8, so it has nine elements, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty structure and is replaced by the copy stored in Session("Param") on every
    ''' load.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Response.Redirect with its default arguments ends the response by aborting the thread, so
    ''' nothing after it runs when the session has expired.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'セッション情報の確認 
        If Session("Param") Is Nothing Then

            'セッションが無ければログイン画面へ 
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")

        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)

        End If

        '変数に取得したセッション情報を設定 
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu

        '変数に取得したセッション情報(項目40)を設定 
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        'チェックキーはチェックマスタ更新用に定義 
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '-------------＜結果表示パネル制御＞------------------------------------------------ 
        Dim dirInfo As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' Each request opens its own connection and builds a fresh data set and report source;
        ' nothing is kept between requests.
        Dim cn06 As New OdbcDbIf
        Dim ds1 As New DataSet("DataSet1")       'データセット作成 
        Dim datasource As New ReportDataSource
        Dim strSql As String

        '■マスタの検索 
        strSql = Sql_Select_Set()
        ' Sql_Select_Set runs before the Try, so an error while building the query is not caught
        ' here.
        Try

            cn06.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ds1 = cn06.ExecuteSql3(strSql, -1)                 'データセット返し 

            'Reportに対応付け 
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = dirInfo & "J06021Z印.rdlc"         'レポートのパスを設定 

            '印刷用データセットの名前に対応付け 
            datasource.Name = "DataSet1"
            ' Only the first table of the result is used; the query returns a single result set.
            datasource.Value = ds1.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(datasource)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(ReportViewer1.LocalReport.Render("PDF"))

            ' Response.End raises ThreadAbortException, which the empty Catch below swallows so
            ' that ending the response is not reported as an error.
            Response.End()

            ds1.Dispose()
            datasource = Nothing

        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception

            ' Writes the alert script into the response instead of the PDF.
            JMsgBox("Page_Load", ex.Message)

        Finally
            cn06.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the whole statement as text from the page fields, with all date and code values
    ''' embedded as literals rather than parameters.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSql As String = ""

        strSql = "select "
        strSql &= " tb1.NENDO as tb1_NENDO"
        strSql &= ",tb1.TCD as tb1_TCD"
        strSql &= ",tb1.HCD as tb1_HCD"
        strSql &= ",tb1.J2201 as tb1_J2201"
        strSql &= ",tb1.J2205 as tb1_J2205"
        strSql &= ",tb1.J204001 as tb1_J204001"
        strSql &= ",tb1.J204002 as tb1_J204002"
        strSql &= ",tb1.J204003 as tb1_J204003"
        strSql &= ",tb1.J204004 as tb1_J204004"
        strSql &= ",tb1.J204005 as tb1_J204005"
        strSql &= ",tb1.J204006 as tb1_J204006"
        strSql &= ",tb1.J204007 as tb1_J204007"
        strSql &= ",tb1.J204008 as tb1_J204008"
        strSql &= ",tb1.J204009 as tb1_J204009"
        strSql &= ",tb1.J204101 as tb1_J204101"
        strSql &= ",tb1.J204102 as tb1_J204102"
        strSql &= ",tb1.J204103 as tb1_J204103"
        strSql &= ",tb1.J204104 as tb1_J204104"
        strSql &= ",tb1.J204105 as tb1_J204105"
        strSql &= ",tb1.J204106 as tb1_J204106"
        strSql &= ",tb1.J204107 as tb1_J204107"
        strSql &= ",tb1.J204108 as tb1_J204108"
        strSql &= ",tb1.J204109 as tb1_J204109"
        strSql &= ",tb1.J204401 as tb1_J204401"
        strSql &= ",tb1.J204402 as tb1_J204402"
        strSql &= ",tb1.J204403 as tb1_J204403"
        strSql &= ",tb1.J204404 as tb1_J204404"
        strSql &= ",tb1.J204405 as tb1_J204405"
        strSql &= ",tb1.J204406 as tb1_J204406"
        strSql &= ",tb1.J204407 as tb1_J204407"
        strSql &= ",tb1.J204408 as tb1_J204408"
        strSql &= ",tb1.J204409 as tb1_J204409"
        strSql &= ",tb1.J204501 as tb1_J204501"
        strSql &= ",tb1.J204502 as tb1_J204502"
        strSql &= ",tb1.J204503 as tb1_J204503"
        strSql &= ",tb1.J204504 as tb1_J204504"
        strSql &= ",tb1.J204505 as tb1_J204505"
        strSql &= ",tb1.J204506 as tb1_J204506"
        strSql &= ",tb1.J204507 as tb1_J204507"
        strSql &= ",tb1.J204508 as tb1_J204508"
        strSql &= ",tb1.J204509 as tb1_J204509"

        '保険者名 
        strSql &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        '年度の和暦 
        strSql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & ("'") & " as Wareki"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & ("'") & " as Wareki1"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & ("'") & " as Wareki2"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & ("'") & " as Wareki3"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & ("'") & " as Wareki4"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & ("'") & " as Wareki5"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & ("'") & " as Wareki01"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & ("'") & " as Wareki02"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & ("'") & " as Wareki03"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & ("'") & " as Wareki04"
        strSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & ("'") & " as Wareki05"

        '保険者ﾏｽﾀ,都道府県ﾏｽﾀ,状況F情報を付加 
        strSql &= ", hm1.TNM as hm1_TNM"
        strSql &= ", hm1.HNM as hm1_HNM"
        strSql &= ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive and pads to three digits, e.g. 12 becomes "012".
        strSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSql &= ", jm1.印刷F as jm1_印刷F"
        strSql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        '執行年月の和暦
        strSql &= ", gm1.GENGO as gm1_GENGO"
        strSql &= ", gm1.SDATE as gm1_SDATE"

        '処理年月の和暦
        strSql &= ", gm2.GENGO as gm2_GENGO"
        strSql &= ", gm2.SDATE as gm2_SDATE"

        '前対象年月の和暦
        strSql &= ", gm3.GENGO as gm3_GENGO"
        strSql &= ", gm3.SDATE as gm3_SDATE"

        '月末日付
        Dim mdate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Embedded with the default Date-to-String conversion of the current culture, unlike the
        ' yyyyMMdd text used in the GENGO joins.
        strSql &= ",'" & mdate & "' as stuki"

        strSql &= " from JISY07021 as tb1"
        strSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column collapses identical 状況F rows; only rows with DIV 'J'
        ' match, and records without one get null columns.
        strSql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F" _
                  & " group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1" _
                  & " on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        '資格対象者の元号情報
        '執行年月
        strSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        '処理年月
        strSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        '前対象年月
        strSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & mdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & mdate.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0 only the session's own HCD is kept; with 1, every HCD flagged SEL = 1 in
        ' 保険者マスタ; any other value matches nothing. The later range test also drops every HCD
        ' outside 300 to 887, so a session code outside it yields an empty report.
        strSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "

        '広域からの抽出
        strSql &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)"

        'データがある場合は表示する
        strSql &= " or ( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD" _
                & ")  = 1  and   " & gikbn1.ToString() & "= 1)) "

        '市町村等広域ID対応 
        strSql &= " and  tb1.HCD between 300 and 887 "

        strSql &= " and  tb1.DIV = 02"
        ' Rows come back in HCD order, which is the order the report lists them.
        strSql &= " order by tb1.hcd"
        strSql &= ";"

        Return strSql

    End Function

    ' JavaScriptのアラートメッセージ表示関数 
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim Msg As String

        Msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so the messages cannot end the
        ' string literal; the \n puts pMsg2 on a second line of the alert.
        Msg += "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        Msg += "</script>"

        Response.Write(Msg)

    End Sub

End Class
