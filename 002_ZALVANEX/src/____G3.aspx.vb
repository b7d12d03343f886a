' Produces a PDF progress report for one prefecture and month and streams it straight to the
' browser. Page_Load copies the login parameters from session into fields, refreshes the upload
' list in the database, then runs the query from Sql_Select_Set and renders 進行状況G3.rdlc as PDF.
' Sql_Select_Set reads those fields, so it may only be called after they are assigned. Failures
' roll back and disconnect, are logged through ClsCommon.LogWrite, and register client script that
' alerts and closes the window. The LogWrite overloads prefix each message with client IP,
' browser, session ID and user.
Imports Microsoft.Reporting.WebForms
Imports System.Data
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web
Imports System
Imports System.IO
Imports System.Threading

Partial Public Class 進行状況G3
    Inherits System.Web.UI.Page

    Dim guserid As String '20180524
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date   '----20100514
    Dim gﾈﾝﾄﾞ As Date   '----20100514
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer, gikbn2 As Integer, gikbn3 As Integer
    Dim gskbn1 As String, gskbn2 As String, gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String

    ' ***（2016/09/20）***  オブジェクト宣言
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct

    ' ***（2016/09/14）***  ファイルタイプテーブルへ入力するＴＹＰＥVal変数
    Dim clUploadList As ClsUploadList                           ' アップロードリストクラス（クラス変数宣言）
    Dim SetFileTypeVal_dg As New List(Of ClsUploadList.FileTypeValTbl)   ' 返戻点検データテーブルのTYPE入力用
    Dim SetFileTypeVal_dn As New List(Of ClsUploadList.FileTypeValTbl)   ' 内訳書データテーブルのTYPE入力用
    Dim SetFileTypeVal_dh As New List(Of ClsUploadList.FileTypeValTbl)   ' 返戻内訳票・送付書データテーブルのTYPE入力用
    Dim SetFileTypeVal_dj As New List(Of ClsUploadList.FileTypeValTbl)   ' 事由書データテーブルのTYPE入力用

    Dim SetFileTypeVal_chh As New List(Of ClsUploadList.FileTypeValTbl)  ' 縦覧・返戻領収書テーブルのTYPE入力用
    Dim SetFileTypeVal_chj As New List(Of ClsUploadList.FileTypeValTbl)  ' 縦覧・事由書テーブルのTYPE入力用
    Dim SetFileTypeVal_chk As New List(Of ClsUploadList.FileTypeValTbl)  ' 縦覧・介護伺い票テーブルのTYPE入力用

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ''20171008　初期処理を追加----------------

        If Session("Param") Is Nothing Then
            ' Redirect with a single argument ends the response, so the field assignments below
            ' never run against an empty parameter structure.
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        Dim strpath As String
        ' Physical application root; the report definition file is loaded from this folder.
        strpath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim uDB As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim datasource As New ReportDataSource
        Dim sql As String
        ' Built before any database work because it only reads the fields assigned above; month,
        ' prefecture and insurer number all feed into it.
        sql = Sql_Select_Set()

        ' Set to True right after Connect succeeds, so it marks an open connection: Catch uses it
        ' to roll back and Finally to disconnect, and a failed Connect skips both.
        Dim transactionBegan As Boolean = False
        ' ***（2016/09/13）***  アップロード一覧テーブルからファイル情報をDBに格納する
        clUploadList = New ClsUploadList(Me.Page.Request)             ' アップロードリストクラスをインスタンス
        With clUploadList
            .UserId = guserid                                         ' ログインユーザーIDをセット
            If Session IsNot Nothing Then                             ' セッションキーを渡す
                .SessionId = Session.SessionID()
            End If
        End With

        Try
            ' DBへUPLOADフォルダ内のファイル情報を追加する
            If Not cm.FILE_LIST() Then
                LogWrite("進行状況G3", System.Reflection.MethodBase.GetCurrentMethod().Name, "UPLOADフォルダ内のファイル情報をDBに格納できませんでした。")
            End If

            uDB.Connect("kokuho", "kokuho", "kokuho", -1)
            transactionBegan = True

            ' Each file returned from the upload table is passed by name to UpdateUploadListTable,
            ' all inside one transaction together with the cleanup delete.
            Dim fileList As List(Of ClsUploadList.FileInfoTable) = clUploadList.GetFileInfoFromUploadTbl(uDB)
            If (fileList IsNot Nothing) Then
                uDB.BeginTransaction()
                For Each fileInfo As ClsUploadList.FileInfoTable In fileList
                    clUploadList.UpdateUploadListTable(uDB, fileInfo.FileName)
                Next
                Dim csv_listsql As String
                ' Length of a null TUKI is null, which falls to the Else branch, so rows whose
                ' TUKI is null or empty are both deleted.
                csv_listsql = String.Format("Delete From UPLOAD一覧 Where (Case When Length(TUKI) > 0 Then 1 Else 0 End) = 0;")
                uDB.ExecuteSql5(csv_listsql, -1)
                ' Commit happens only after every update and the delete succeed; an exception
                ' before it reaches the rollback in Catch.
                uDB.CommitTransaction()
            End If

            ' The query result replaces the empty DataSet created above; its first table feeds the
            ' report.
            ds = uDB.ExecuteSql3(sql, -1)
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = strpath + "進行状況G3.rdlc"
            ' The data source name must match the dataset name defined in the rdlc, or rendering
            ' fails.
            datasource.Name = "DataSet1"
            datasource.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(datasource)
            ' All device-info and output arguments are Nothing, so the default PDF settings are
            ' used and only the bytes are kept.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End raises ThreadAbortException; the dedicated Catch below exits quietly so
            ' a normal finish is not logged or shown as an error.
            Response.End()

        Catch obje As ThreadAbortException
            ' 例外ハンドラを追記 ''20180604
            Exit Sub
        Catch ex As Exception

            If transactionBegan Then
                uDB.RollbackTransaction()
            End If
            Dim userhostaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            Dim userId As String = guserid
            ' When the login parameters carried no user ID, the session's USERID entry is used for
            ' the log line instead.
            If userId = "" Then
                If Not (Session("USERID") Is Nothing) Then
                    userId = CType(Session("USERID"), String)
                End If
            End If
            cm.LogWrite("USERIP=" & userhostaddress & " BROWSER=" & browser & " USER=" & userId & " 進捗状況G3_Page_Load  " & ex.Source & ":" & ex.Message)
            Dim sb As New System.Text.StringBuilder()
            sb.Append("function ExceptionClose() {")
            sb.Append(" alert('Page_Load \n印刷画面起動時にエラーが発生しました。');")
            sb.Append(" window.close();")
            sb.Append("}")
            ' The function body and the startup call are registered separately under the same key;
            ' the startup call runs ExceptionClose once the page loads.
            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "ExceptionClose", sb.ToString, True)
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "ExceptionClose", "ExceptionClose();", True)

        Finally
            If transactionBegan Then
                uDB.Disconnect()
            End If
            ds.Dispose()
            datasource = Nothing
            ' ***（2016/09/14）***  アップロードリストクラス、ファイルタイプテーブルへ入力するＴＹＰＥVal変数を開放する
            clUploadList = Nothing                                    ' アップロードリストクラスを開放
            SetFileTypeVal_dg = Nothing                                ' 返戻点検データを開放
            SetFileTypeVal_dn = Nothing                                ' 内訳書データを開放
            SetFileTypeVal_dh = Nothing                                ' 返戻内訳票・送付書ファイルを開放
            SetFileTypeVal_dj = Nothing                                ' 事由書ファイルを開放

            SetFileTypeVal_chh = Nothing                               ' 縦覧・返戻領収書を開放
            SetFileTypeVal_chj = Nothing                               ' 縦覧・事由書を開放
            SetFileTypeVal_chk = Nothing                               ' 縦覧・介護伺い票を開放

        End Try


    End Sub

    ''' <summary>
    ''' Builds one SELECT over 状況F for month gﾈﾝｹﾞﾂ, prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, HCD 1 to 887 and DIV
    ''' 'G', joined to master, flag, date, upload and era tables; one row per HCD.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sql As String = ""
        sql = "select "
        sql += " tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.ﾁｪｯｸF as tb1_ﾁｪｯｸF"
        sql += ",tb1.ﾌﾛｯﾋﾟｨF as tb1_ﾌﾛｯﾋﾟｨF"
        sql += ",tb1.完了F as tb1_完了F"
        sql += ",tb2.G_ADD as tb2_G_ADD"
        sql += ",tb2.G_FPD as tb2_G_FPD"
        sql += ",tb3.FLG01 as tb3_FLG01"
        sql += ",tb3.FLG02 as tb3_FLG02"
        sql += ",tb3.FLG03 as tb3_FLG03"
        sql += ",tb3.FLG05 as tb3_FLG05"
        sql += ",tb3.FLG06 as tb3_FLG06"
        sql += ",tb3.FLG07 as tb3_FLG07"
        sql += ",tb3.FLG08 as tb3_FLG08"
        sql += ",tb4.FDATE as tb4_FDATE"
        sql += ",tb4.CDATE as tb4_CDATE"
        ''201807201000------------------------------------
        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive, zero-padded to three digits, so oldhcd 7 becomes
        ' "007"; otherwise hcd is formatted the same way.
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"
        '件数確認 20180720
        sql += ", (Select Count(*) As Cnt From 状況F As jo Left Join 報告マスタ As ho On jo.TCD = ho.TCD And jo.HCD = ho.HCD Where jo.TUKI = tb1.TUKI And jo.TCD = tb1.TCD And jo.HCD Between 1 And 887 And jo.DIV = 'G' And jo.完了F = 1 And ho.G_ADD = 1 Group By jo.TUKI , jo.TCD) as 件子"
        ' Denominator: all 報告マスタ entries of the prefecture in the same HCD range with G_ADD = 1,
        ' also null when none exist.
        sql += ", (Select Count(*) As Cnt From 報告マスタ Where TCD = tb1.TCD And HCD Between 1 And 887 And G_ADD = 1 Group By TCD) as 件母"
        '連結依頼の年月
        Dim ymd As Date
        ' Insurer numbers 1 to 299, 0 and 999 step back three months, all others two: for an April
        ' gﾈﾝｹﾞﾂ, insurer 150 gives January and insurer 300 gives February.
        ymd = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299)) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The computed month is emitted as a constant column stuki on every row.
        sql += ",'" + ymd + "' as stuki"
        '''20190130----------------------
        sql += ", tb5.TUKI as tb5_tuki"
        ' TUKI may hold a range "YYYY/MM-YYYY/MM"; characters 1 to 7 give the start month and from
        ' position 9 the end month, while a single month is returned unchanged for both.
        sql += ", Case When tb5.TUKI like '%-%' Then substring(tb5.TUKI from 1 for 7) Else tb5.TUKI End As tb5_TUKI_FR"
        sql += ", Case When tb5.TUKI like '%-%' Then substring(tb5.TUKI from 9 for 15) Else tb5.TUKI End As tb5_TUKI_TO"

        sql += " from 状況F as tb1"
        sql += " inner join 報告マスタ as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sql += " inner join 月年有無表 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        sql += " left join GETUC0 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        ' Matches upload rows whose single month equals gﾈﾝｹﾞﾂ or whose range contains it; '/01'
        ' is appended so each month parses as its first day.
        sql += String.Format(" left join UPLOAD一覧 as tb5 on tb1.HCD = tb5.HCD and tb1.TCD = tb5.TCD and (case when tb5.TUKI like '%-%' then '{0}' >= to_date(substring(tb5.tuki from 1 for 7) || '/01', 'YYYY/MM/DD') and '{0}' <= to_date(substring(tb5.tuki from 9 for 15) || '/01', 'YYYY/MM/DD') else '{0}' = to_date(tb5.tuki || '/01', 'YYYY/MM/DD') end)", gﾈﾝｹﾞﾂ)
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO join picks the era whose SDATE to EDATE span covers the fiscal year, the
        ' report month and the computed month respectively, compared as yyyyMMdd strings.
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" + ymd.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + ymd.ToString("yyyyMMdd") + "'"

        ' tb3.DIV = 1 restricts the 月年有無表 join to one of its divisions; the HCD range and DIV 'G'
        ' match the counting subqueries above.
        sql += "  where tb1.TUKI =  '" + gﾈﾝｹﾞﾂ + "'  and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " and tb1.HCD Between 1 and 887 and tb1.DIV = 'G' " + " and  tb3.DIV = 1"
        ''20190129---並び順追加---------------
        sql += " ORDER BY " + " tb1.HCD ASC"
        sql += ";"
        Return sql
    End Function
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Msgboxの表示
        Dim MsgScript As String
        MsgScript = "<script language=javascript>"
        MsgScript = MsgScript + "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        MsgScript = MsgScript + "</script>"
        Response.Write(MsgScript)
    End Sub

    '*********************************
    'エラーログファイルへの書き込み     *
    '*********************************
    Private Sub LogWrite(ByVal ClassName As String, ByVal FunctionName As String, ByVal ex As Exception)
        ' ユーザーIPアドレス・ブラウザ種類・バージョンを記録
        Dim userhostaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
        Dim browser As String = Request.Browser.Browser + Request.Browser.Version
        ' ***（2016/09/14）***  ログイン直後のセッション情報取得不完全を回避する
        Dim sessionid As String = String.Empty
        ' Falls back to the session's USERID when the login parameters gave an empty user ID.
        Dim userId As String = guserid
        Const msgFormat As String = "USERIP={0} BROWSER={1} SSID={2} USER={3} {4}_{5}  {6}: {7}"
        ' ***（2016/09/14）***  ログイン直後のセッション情報取得不完全を回避する
        If String.Empty.Equals(userId) Then
            If Not (Session("USERID") Is Nothing) Then
                userId = CType(Session("USERID"), String)
            End If
        End If
        ' Session ID is left empty when no session exists.
        If Session IsNot Nothing Then
            sessionid = Session.SessionID()
        End If
        ' Produces lines like "USERIP=ip BROWSER=name SSID=id USER=u Class_Function  source:
        ' message".
        cm.LogWrite(String.Format(msgFormat, userhostaddress, browser, sessionid, userId, ClassName, FunctionName, ex.Source, ex.Message))
    End Sub

    ''' <summary>
    ''' Same prefix as the exception overload, but takes a plain message; Page_Load uses it when
    ''' FILE_LIST reports failure.
    ''' </summary>
    Private Sub LogWrite(ByVal ClassName As String, ByVal FunctionName As String, ByVal Msg As String)
        ' ユーザーIPアドレス・ブラウザ種類・バージョンを記録
        Dim userhostaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
        Dim browser As String = Request.Browser.Browser + Request.Browser.Version
        Const msgFormat As String = "USERIP={0} BROWSER={1} SSID={2} USER={3} {4}_{5}  {6}"
        ' ***（2016/11/01）***  ログイン直後のセッション情報取得不完全を回避する
        Dim sessionid As String = String.Empty
        Dim userId As String = guserid
        ' ***（2016/09/14）***  ログイン直後のセッション情報取得不完全を回避する
        If String.Empty.Equals(userId) Then
            If Not (Session("USERID") Is Nothing) Then
                userId = CType(Session("USERID"), String)
            End If
        End If
        If Session IsNot Nothing Then
            sessionid = Session.SessionID()
        End If
        ' The message replaces the exception's source and text, so the line ends after
        ' "Class_Function" with the given text.
        cm.LogWrite(String.Format(msgFormat, userhostaddress, browser, sessionid, userId, ClassName, FunctionName, Msg))
    End Sub
End Class
