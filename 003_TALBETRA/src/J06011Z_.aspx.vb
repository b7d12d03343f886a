' Produces a PDF report for the session's fiscal year, prefecture and insurer. Page_Load copies
' the session parameter struct into page fields. Sql_Select_Set reads those fields and writes them
' into one SELECT statement as literals, so it must run after the copy. The first result table is
' bound to the J06011Z印.rdlc local report, rendered to PDF and sent as the whole response. Errors
' other than the abort that ends the response appear as a browser alert through JMsgBox, and the
' Finally block closes the connection however the Try exits.
Option Explicit On 

Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms

'初期表示処理

Public Class J06011Z印
    Inherits System.Web.UI.Page

    'ユーザーID、都道府県名を保持する
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String
    ''' <summary>
    ''' Shared helper; Sql_Select_Set uses its GetWareki to turn dates into era-year text.
    ''' </summary>
    Dim cm As New ClsCommon

    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim Current_Dir As String
        Dim db As OdbcDbIf
        Dim ds As DataSet
        Dim ReportDataSource As ReportDataSource
        Dim sqlstr As String

        'Sessionが無ければログイン画面に戻す
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the response by aborting the thread, so nothing below runs
            ' when there is no session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Every page field below is filled from this struct, and the SQL builder relies on
            ' them being set first.
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        '初期処理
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

        ' ｷｰ情報設定
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                    gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
                    gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                    gdiv.ToString("d2")

        'レポートのモード設定
        Current_Dir = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        db = New OdbcDbIf
        ds = New DataSet("DataSet1")
        ReportDataSource = New ReportDataSource        '今月データ取得用SQL



        ' The statement is built before connecting, so a failure while formatting values is not
        ' caught by the Try below.
        sqlstr = Sql_Select_Set()


        Try
            'データベースへの接続を行う
            db.Connect("kokuho", "kokuho", "<password>", -1)

            ds = db.ExecuteSql3(sqlstr, -1)   'SQL実行

            ' Reset clears any report definition and data sources already on the viewer before the
            ' path and a single data source are set.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = Current_Dir & "J06011Z印.rdlc"

            ' A ReportDataSource is matched to the report by name, so this must equal the dataset
            ' name defined in the rdlc file.
            ReportDataSource.Name = "DataSet1"
            ReportDataSource.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(ReportDataSource)

            Dim Bytes As Byte()
            ' The seven-argument Render overload returns the whole PDF as one byte array, with no
            ' device info and all out-parameters ignored.
            Bytes = Me.ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(Bytes)
            ' Response.End raises ThreadAbortException. The empty Catch for that type stops it
            ' from reaching the general handler and being shown as an error, while Finally still
            ' disconnects.
            Response.End()

            ds.Dispose()
            ReportDataSource = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, from connecting through rendering, is written to the page as an
            ' alert naming this method.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            'データベース処理の切断
            db.Disconnect()
        End Try
    End Sub
    'SQL文作成メソッド
    Private Function Sql_Select_Set() As String
        'Select文作成
        Sql_Select_Set = ""

        Sql_Select_Set = "select "
        ' Era-year labels for the fiscal year and for one to five years on either side are sent as
        ' constant columns with spaces removed. Wareki3 uses gﾈﾝﾄﾞ plus three years and Wareki03
        ' uses minus three.
        Sql_Select_Set = Sql_Select_Set +
            " tb1.NENDO as tb1_NENDO" +
            ",tb1.TCD as tb1_TCD" +
            ",tb1.HCD as tb1_HCD" +
            ",tb1.J2201 as tb1_J2201" +
            ",tb1.J2205 as tb1_J2205" +
            ",tb1.J204001 as tb1_J204001" +
            ",tb1.J204002 as tb1_J204002" +
            ",tb1.J204003 as tb1_J204003" +
            ",tb1.J204004 as tb1_J204004" +
            ",tb1.J204005 as tb1_J204005" +
            ",tb1.J204006 as tb1_J204006" +
            ",tb1.J204007 as tb1_J204007" +
            ",tb1.J204008 as tb1_J204008" +
            ",tb1.J204009 as tb1_J204009" +
            ",tb1.J204101 as tb1_J204101" +
            ",tb1.J204102 as tb1_J204102" +
            ",tb1.J204103 as tb1_J204103" +
            ",tb1.J204104 as tb1_J204104" +
            ",tb1.J204105 as tb1_J204105" +
            ",tb1.J204106 as tb1_J204106" +
            ",tb1.J204107 as tb1_J204107" +
            ",tb1.J204108 as tb1_J204108" +
            ",tb1.J204109 as tb1_J204109" +
            ",tb1.J204401 as tb1_J204401" +
            ",tb1.J204402 as tb1_J204402" +
            ",tb1.J204403 as tb1_J204403" +
            ",tb1.J204404 as tb1_J204404" +
            ",tb1.J204405 as tb1_J204405" +
            ",tb1.J204406 as tb1_J204406" +
            ",tb1.J204407 as tb1_J204407" +
            ",tb1.J204408 as tb1_J204408" +
            ",tb1.J204409 as tb1_J204409" +
            ",tb1.J204501 as tb1_J204501" +
            ",tb1.J204502 as tb1_J204502" +
            ",tb1.J204503 as tb1_J204503" +
            ",tb1.J204504 as tb1_J204504" +
            ",tb1.J204505 as tb1_J204505" +
            ",tb1.J204506 as tb1_J204506" +
            ",tb1.J204507 as tb1_J204507" +
            ",tb1.J204508 as tb1_J204508" +
            ",tb1.J204509 as tb1_J204509" +
            ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME" +
            ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki" +
            ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1" +
            ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2" +
            ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3" +
            ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4" +
            ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5" +
            ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01" +
            ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02" +
            ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03" +
            ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04" +
            ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"

        ' hm1_hcd prefers the insurer's oldhcd when it is positive. For example, oldhcd 12 gives
        ' "012", and oldhcd 0 with hcd 450 gives "450".
        Sql_Select_Set = Sql_Select_Set +
            ", hm1.TNM as hm1_TNM" +
            ", hm1.HNM as hm1_HNM" +
            ", tm1.TNM as tm1_TNM" +
            ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" +
            ", jm1.印刷F as jm1_印刷F" +
            ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付" +
            ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間" +
            ", gm1.GENGO as gm1_GENGO" +
            ", gm1.SDATE as gm1_SDATE" +
            ", gm2.GENGO as gm2_GENGO" +
            ", gm2.SDATE as gm2_SDATE" +
            ", gm3.GENGO as gm3_GENGO" +
            ", gm3.SDATE as gm3_SDATE"

        Dim dt1 As Date

        ' VB's And binds tighter than Or, so this reads (1..299) Or 0 Or 999. For gﾈﾝｹﾞﾂ
        ' 2021-05-01, insurer 150 gives 2021-02-01, while insurer 400 gives 2021-03-01.
        dt1 = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' dt1 goes in as text through the default Date-to-string conversion, not a fixed format.
        Sql_Select_Set = Sql_Select_Set + ",'" & dt1 & "' as stuki"

        ' Every join is a LEFT JOIN, so tb1 rows remain even without a match. gm1, gm2 and gm3
        ' pick the GENGO era whose SDATE..EDATE range holds the fiscal year, year-month and dt1,
        ' compared as yyyyMMdd strings. jm1 takes distinct 状況F rows with DIV 'J'.
        Sql_Select_Set = Sql_Select_Set +
            " from JISY07011 as tb1" +
            " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD" +
            " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD" +
            " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'" +
            " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND " & "gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" +
            " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND " & "gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" +
            " left join GENGO as gm3 on gm3.SDATE <= '" & dt1.ToString("yyyyMMdd") & "' AND " & "gm3.EDATE >= '" & dt1.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ through the default Date-to-string conversion, unlike the
        ' yyyyMMdd text used in the joins.
        Sql_Select_Set = Sql_Select_Set + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Sql_Select_Set = Sql_Select_Set + " " & "and" & "  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' gikbn1 is written in as a literal switch. With 0, only the session insurer matches; with
        ' 1, every insurer whose 保険者マスタ SEL is 1 matches; any other value matches nothing.
        Sql_Select_Set = Sql_Select_Set + " " & "and" & "  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and  " & " " & gikbn1.ToString() & " = 0)"
        Sql_Select_Set = Sql_Select_Set + " " & "or" & " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString() & "= 1)) "
        ' This range also applies to the single-insurer case, so a session insurer outside
        ' 300..887 yields an empty table.
        Sql_Select_Set = Sql_Select_Set + " " & "and" & "  tb1.HCD between 300 and 887  and "
        Sql_Select_Set = Sql_Select_Set + "  tb1.DIV = 02"


        Sql_Select_Set = Sql_Select_Set + " order by tb1.hcd"
        Sql_Select_Set = Sql_Select_Set + ";"

    End Function

    ''' <summary>
    ''' Writes an inline script so the error shows as a browser alert on the otherwise unfinished
    ''' page.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        'メッセージボックス表示
        '引数１・・・エラー元メソッド
        '引数２・・・エラーメッセージ
        Dim msg As String

        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters so each text stays inside
        ' the single-quoted literal, and the "\n" puts the method name and message on separate
        ' lines.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"
        Response.Write(msg)
    End Sub


End Class
