' Runs a data-entry screen for one JISNC2 row, chosen by the TCD, HCD and NENDO values taken from
' the session parameters. On first load, Page_Load fills the header and calls Data_Set, which
' reads the row into 25 numeric text boxes and stores its UPDCHK stamp in gupdchk and
' Session("UpdChk"). On register, Gamen_Check normalises the editable boxes. One transaction then
' holds Data_Update(cn), which writes only if UPDCHK still matches; the ClsKousin recalculation;
' and Data_Set(cn), which reloads the screen. The check button runs ClsCheck and opens an error
' print popup. The back button leaves the page, and deletes the row first when the user cancels
' and the 実績有無表 flag is 0.
Option Explicit On

Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Reflection

Public Class TALRORA2画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page_Load refills these fields from Session("Param") on every request, so each handler sees
    ''' the values for the current request and not values from view state.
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
    ''' Built in Page_Load from the NENDO year, the yyyyMM month, TCD as 2 digits, HCD as 3 digits
    ''' and gdiv as 2 digits. For example, TCD 7, HCD 45 and gdiv 3 give the tail "0704503".
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Slot 0 holds the stamp being written now and slot 1 holds the stamp last read from or
    ''' written to UPDCHK. The array is saved in Session("UpdChk") so the stamp pair survives
    ''' between postbacks.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Data_Check declares a local ClsCheck also named cm, which hides this field inside that
    ''' method only.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced by the session copy on each request. Data_Check changes gikbn1 on it and writes it
    ''' back to the session.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with one argument ends the response, so the field copies below run
        ' only when a parameter set exists.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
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
        gchkkey = (gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2"))
        ' Without a saved array, gupdchk keeps its nine Nothing slots until Gamen_Set fills slots
        ' 0 and 1.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Header, read-only flags and the data load run only on the first GET. Postbacks keep the
        ' posted and view-state text, so user edits are not overwritten.
        If Not IsPostBack Then

            '保存していない場合に確認メッセージ表示
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' In locked mode the page can only be viewed: no register or check button, and no
            ' unsaved-data prompt on leaving.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' These nine boxes hold values that Gamen_Check does not validate, and that the reload
            ' after ClsKousin refreshes. Sql_Update_Set_01 still writes them back as they stand.
            J0015.ReadOnly = True
            J0025.ReadOnly = True
            J0033.ReadOnly = True
            J0043.ReadOnly = True
            J0051.ReadOnly = True
            J0052.ReadOnly = True
            J0053.ReadOnly = True
            J0054.ReadOnly = True
            J0055.ReadOnly = True
            ' Selecting the whole text on focus lets a typed value replace the comma-formatted
            ' number instead of being inserted into it.
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0014.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0024.Attributes.Add("onfocus", "this.select();")
            J0025.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0034.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0044.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0054.Attributes.Add("onfocus", "this.select();")
            J0055.Attributes.Add("onfocus", "this.select();")

            'ヘッダー情報
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" : NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　国民健康保険事業年報Ｃ表別表［実績報告用］"
            ' The zero-padded text is used both for display and as a bare numeric literal in the
            ' lookup condition. For example, 7 gives "07", and "TCD = 07" compares as 7.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The name lookup needs both codes, because the same HCD can appear under more than
            ' one TCD.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'データセット
            Data_Set()

            '編集項目へフォーカス
            For Each c1 In Me.Page.Controls
                ' Looks only two levels deep: page children and their direct children. Exit For
                ' leaves only the inner loop, so the outer loop goes on into the next container.
                For Each c2 In c1.Controls
                    ' c1 and c2 are late-bound Objects. AndAlso makes sure .Visible and .ReadOnly
                    ' are read only on objects already known to be TextBoxes.
                    If c2.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso
                        (c2.Visible = True And c2.ReadOnly = False) Then
                        c2.Focus()
                        Exit For
                    End If
                Next
            Next

        End If


    End Sub


    ''' <summary>
    ''' Opens and closes its own connection. It returns True even when no row matches, and then the
    ''' boxes keep their markup values. On error it shows an alert and returns False instead of
    ''' throwing.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""           'SQL文格納用
        Dim cn As New OdbcDbIf              'コネクション
        Dim rtn As Boolean = False

        'SELECT文の編集
        strSQL = Sql_Select_Set()

        Try
            'コネクションオープン
            cn.Connect("kokuho", "kokuho", "kokuho", -1)


            rs = cn.ExecuteSql2(strSQL, -1)
            ' Only the first row is used. The key columns in the WHERE clause are meant to pick a
            ' single row.
            If rs.HasRows Then
                rs.Read()
                '画面にセット
                Gamen_Set(rs)
            End If

            rtn = True

        Catch ex As Exception

            JMsgBox("Data_Set", ex.Message)

        Finally
            If Not rs Is Nothing Then rs.Dispose()
            'コネクションクローズ
            cn.Disconnect()
        End Try

        Return rtn

    End Function
    ''' <summary>
    ''' Uses the caller's open connection and transaction, so it sees that transaction's uncommitted
    ''' changes. It logs an error and rethrows it, so the caller's Catch can roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""           'SQL文格納用
        Dim rtn As Boolean = False
        Dim strMethodName = MethodBase.GetCurrentMethod().Name

        'SELECT文の編集
        strSQL = Sql_Select_Set()

        Try

            rs = db.ExecuteSql2(strSQL, -1)
            If rs.HasRows Then
                rs.Read()
                '画面にセット
                Gamen_Set(rs)
            End If

            ' Disposed on the success path here, because unlike the other overload this one has no
            ' Finally.
            rs.Dispose()
            rtn = True

        Catch ex As Exception
            If rs IsNot Nothing Then rs.Dispose()

            Dim strHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHostAddress, strBrowser, guserid, "TALRORA2画", strMethodName, ex.Source, ex.Message))
            ' Rethrowing sends control to 登録ボタン_Click's Catch, which restores the stamps and rolls
            ' back.
            Throw ex

        End Try

        Return rtn

    End Function

    '*******************************************************************
    '*　機能：更新処理
    '*******************************************************************
    Private Function Data_Update() As Boolean

        Dim strSQL As String = ""           'SQL文格納用
        Dim cn As New OdbcDbIf              'コネクション
        ' Set just before BeginTransaction, so the Catch rolls back only when a transaction may be
        ' open. A failure in Connect skips the rollback.
        Dim blnTran As Boolean = False      'トランザクション
        Dim rtn As Boolean = False

        ' 更新チェック用
        Dim dt As DateTime = DateTime.Now
        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text followed by the 3-digit padded
        ' millisecond count, cut back to 20 characters. For example, 10:20:30 with 123 ms gives
        ' "2024/03/15 10:20:301", and with 7 ms gives "2024/03/15 10:20:300". Milliseconds add at
        ' least one digit, so Substring never runs short.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'コネクションオープン
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            blnTran = True
            cn.BeginTransaction()

            'UPDATE文の編集
            strSQL = Sql_Update_Set_01()

            '実行（2：通常モードでエラーを戻す）
            If cn.ExecuteSql5(strSQL, -1) = 0 Then
                ' A zero row count means UPDCHK no longer equals gupdchk(1), because another save
                ' changed the stamp after this page read it. The throw leads to rollback and an
                ' alert.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            cn.CommitTransaction()

            'コネクションクローズ
            cn.Disconnect()
            ' Moving the new stamp into slot 1 only after the commit lets the next save from this
            ' page match the row it just wrote.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            rtn = True

        Catch ex As Exception

            ' The connection is closed only here or after the commit. If Connect itself fails,
            ' nothing is closed.
            If blnTran Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)

        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Same steps as Data_Update() but without its own connect, transaction or alert, so it can run
    ''' inside 登録ボタン_Click's transaction.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim strSQL As String = ""           'SQL文格納用
        Dim rtn As Boolean = False
        Dim strMethodName = MethodBase.GetCurrentMethod().Name

        ' 更新チェック用
        Dim dt As DateTime = DateTime.Now
        ' Builds the same 20-character stamp as the connection-owning overload.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'UPDATE文の編集
            strSQL = Sql_Update_Set_01()

            '実行（2：通常モードでエラーを戻す）
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' Session is updated before the caller commits. If a later step fails, 登録ボタン_Click
            ' puts the previous slot values back.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            rtn = True

        Catch ex As Exception
            Dim strHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHostAddress, strBrowser, guserid, "TALRORA2画", strMethodName, ex.Source, ex.Message))
            Throw ex

        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Uses a ClsCheck instance that must be opened before its key fields are set, and that is
    ''' closed in Finally on every path.
    ''' </summary>
    Private Function Data_Check() As Boolean

        Dim rtn As Boolean = False

        Dim cm As New ClsCheck
        cm.Open()

        cm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cm.gdiv = gdiv

        Try
            ' Cleared first, so the marker shows only the result of this run.
            J0053MK.Text = ""
            cm.HJERR削()
            cm.HJERRW削()
            cm.TALRORA2CHK(0)
            cm.HJERR作(1)

            ' The marker becomes "ERR" only when Exist finds an HJERR entry for EJ0C201 with 正誤 =
            ' '×'. Otherwise it stays empty.
            If cm.Exist(1, "EJ0C201", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0053MK.Text = "ERR"
            End If

            'エラーリスト発行
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            rtn = True
        Catch ex As Exception

            JMsgBox("Data_Check", ex.Message)

        Finally

            ' Runs on success and on error alike.
            cm.Close()

        End Try

        Return rtn

    End Function

#Region " SQL文編集 "

    '*******************************************************************
    '*　機能：SELECT文の編集
    '*******************************************************************
    Private Function Sql_Select_Set() As String

        ' Column aliases carry the tb1_ prefix, and Gamen_Set reads fields by those exact names.
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL += " tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0034 as tb1_J0034"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0044 as tb1_J0044"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0024 as tb1_J0024"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0025 as tb1_J0025"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0054 as tb1_J0054"
        strSQL += ",tb1.J0055 as tb1_J0055"
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL += " from JISNC2 as tb1"

        ' NENDO is compared with the Date's default string form. The UPDATE and the cancel DELETE
        ' use the same form, so all three statements address the same row.
        Return strSQL & _
            "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
            "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
            "  and  tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & ";"

    End Function

    '*******************************************************************
    '*　機能：DBからのパラメータを画面にセット
    '*******************************************************************
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' A DBNull field shows as "0". Other values get thousands separators, and the final "0"
        ' placeholder keeps a zero visible. For example, 1234567 becomes "1,234,567" and 0 becomes
        ' "0".
        J0011.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
        J0012.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
        J0013.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
        J0014.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
        J0015.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
        J0021.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0"))
        J0022.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0"))
        J0023.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0"))
        J0024.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0024")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0024")), "0"))
        J0025.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0025")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0"))
        J0031.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0"))
        J0032.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0"))
        J0033.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0"))
        J0034.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0034")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0034")), "0"))
        J0035.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0035")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0"))
        J0041.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0"))
        J0042.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0"))
        J0043.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0"))
        J0044.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0044")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0044")), "0"))
        J0045.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0045")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0"))
        J0051.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0"))
        J0052.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0"))
        J0053.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0"))
        J0054.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0054")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0054")), "0"))
        J0055.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0055")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0"))

        ' Slot 0 is cleared because no write is pending. Slot 1 takes the row's current stamp,
        ' which the next UPDATE must match.
        gupdchk(0) = ""
        gupdchk(1) = CStr(Rd("tb1_UPDCHK"))
        Session("UpdChk") = gupdchk

        Return True

    End Function

    '*******************************************************************
    '*　機能：入力チェック
    '*******************************************************************
    Private Function Gamen_Check() As Boolean

        ' Validates only the editable boxes, in screen order. Each invalid box is reset to "0",
        ' but only the first invalid one is kept for focus.
        Dim rtn As Boolean
        Dim bolErrFlag As Boolean = False
        Dim objErr As TextBox = Nothing

        'テキストボックスの数値チェックと０セット
        '【ＣＬＳ−１】
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow, 0)
        ' StrConv first turns full-width input such as "１２３" into "123". TryParse's default number
        ' style accepts the commas Gamen_Set adds, so a redisplayed "1,234" passes.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            J0011.Text = CStr(0)
            ' Later invalid boxes are still reset to "0", but focus stays on the first one.
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0011
            End If
        Else
            ' A valid value is redisplayed in the same comma format as Gamen_Set. For example,
            ' "1234.0" becomes "1,234".
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If

        J0013.Text = StrConv(J0013.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0013.Text, Nothing) Then
            J0013.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0013
            End If
        Else
            J0013.Text = String.Format("{0:###,###,###,##0}", CDec(J0013.Text))
        End If

        J0014.Text = StrConv(J0014.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0014.Text, Nothing) Then
            J0014.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0014
            End If
        Else
            J0014.Text = String.Format("{0:###,###,###,##0}", CDec(J0014.Text))
        End If

        '【ＣＬＳ−２】
        J0021.Text = StrConv(J0021.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0021.Text, Nothing) Then
            J0021.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0021
            End If
        Else
            J0021.Text = String.Format("{0:###,###,###,##0}", CDec(J0021.Text))
        End If

        J0022.Text = StrConv(J0022.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0022.Text, Nothing) Then
            J0022.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0022
            End If
        Else
            J0022.Text = String.Format("{0:###,###,###,##0}", CDec(J0022.Text))
        End If

        J0023.Text = StrConv(J0023.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0023.Text, Nothing) Then
            J0023.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0023
            End If
        Else
            J0023.Text = String.Format("{0:###,###,###,##0}", CDec(J0023.Text))
        End If

        J0024.Text = StrConv(J0024.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0024.Text, Nothing) Then
            J0024.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0024
            End If
        Else
            J0024.Text = String.Format("{0:###,###,###,##0}", CDec(J0024.Text))
        End If

        '【ＣＬＳ−３】
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If

        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        J0034.Text = StrConv(J0034.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0034.Text, Nothing) Then
            J0034.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0034
            End If
        Else
            J0034.Text = String.Format("{0:###,###,###,##0}", CDec(J0034.Text))
        End If

        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        '【ＣＬＳ−４】
        J0041.Text = StrConv(J0041.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0041.Text, Nothing) Then
            J0041.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0041
            End If
        Else
            J0041.Text = String.Format("{0:###,###,###,##0}", CDec(J0041.Text))
        End If

        J0042.Text = StrConv(J0042.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0042.Text, Nothing) Then
            J0042.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0042
            End If
        Else
            J0042.Text = String.Format("{0:###,###,###,##0}", CDec(J0042.Text))
        End If

        J0044.Text = StrConv(J0044.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0044.Text, Nothing) Then
            J0044.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0044
            End If
        Else
            J0044.Text = String.Format("{0:###,###,###,##0}", CDec(J0044.Text))
        End If

        J0045.Text = StrConv(J0045.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0045.Text, Nothing) Then
            J0045.Text = CStr(0)
            If Not bolErrFlag Then
                bolErrFlag = True
                objErr = J0045
            End If
        Else
            J0045.Text = String.Format("{0:###,###,###,##0}", CDec(J0045.Text))
        End If

        'エラー判定
        If bolErrFlag Then
            ' The alert and the focus show the user where to start. The False result stops
            ' 登録ボタン_Click before any database work.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            objErr.Focus()
            rtn = False
        Else
            rtn = True
        End If
        Gamen_Check = rtn

    End Function

    '*******************************************************************
    '*　機能：更新用クエリの作成
    '*******************************************************************
    Private Function Sql_Update_Set_01() As String

        'UPDATE文の編集
        Dim strSQL = "UPDATE JISNC2 SET "
        ' Decimal.Parse accepts the comma-formatted text, so "1,234,567" is written as the number
        ' 1234567. The read-only boxes are written back with the values they hold.
        strSQL += " J0011 =  " & Decimal.Parse(J0011.Text).ToString
        strSQL += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        strSQL += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        strSQL += ",J0014 =  " & Decimal.Parse(J0014.Text).ToString
        strSQL += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        strSQL += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        strSQL += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        strSQL += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        strSQL += ",J0024 =  " & Decimal.Parse(J0024.Text).ToString
        strSQL += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        strSQL += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        strSQL += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        strSQL += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        strSQL += ",J0034 =  " & Decimal.Parse(J0034.Text).ToString
        strSQL += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        strSQL += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        strSQL += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        strSQL += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        strSQL += ",J0044 =  " & Decimal.Parse(J0044.Text).ToString
        strSQL += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        strSQL += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        strSQL += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        strSQL += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        strSQL += ",J0054 =  " & Decimal.Parse(J0054.Text).ToString
        strSQL += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        ' gupdchk(0) must be set before this builder runs. Both Data_Update overloads set it
        ' first.
        strSQL += ",UPDCHK = '" & gupdchk(0) & "'"

        ' Requiring the old stamp turns the UPDATE into a compare-and-set: a row count of zero
        ' tells the caller that another save came first.
        Return strSQL & _
            "  where TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
            "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
            "  and  NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
            " AND UPDCHK = '" & gupdchk(1) & "';"

    End Function

#End Region

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        ' The Boolean result is not used. Errors already show as an alert inside Data_Check.
        Data_Check()

    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim cn As New OdbcDbIf
        ' Snapshot of the stamp slots taken before any change, so the Catch can put the page back
        ' as it was before the attempt.
        Dim updCheck = New String(2) {String.Empty, String.Empty, String.Empty} '更新チェック用

        Dim strMethodName = MethodBase.GetCurrentMethod().Name
        'チェック処理
        If Gamen_Check() Then

            ' The snapshot is taken only after validation passes, because the database is touched
            ' only in that case.
            updCheck(0) = gupdchk(0)
            updCheck(1) = gupdchk(1)
            updCheck(2) = gupdchk(2)

            Try
                'コネクションオープン
                cn.Connect("kokuho", "kokuho", "kokuho", -1)

                ' The update, the recalculation by ClsKousin and the reload all run in this one
                ' transaction. An exception in any of them rolls back all three. The reload comes
                ' after TALRORA2更 so the screen shows the recalculated read-only totals.
                cn.BeginTransaction()

                'TALRORA2更新処理
                Data_Update(cn)

                'TALRORA1合算後、TALRORA2の更新呼出し
                Dim cs As New ClsKousin(cn)
                ' The recalculation gets the same key values as the row just updated.
                cs.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                cs.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cs.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cs.TALRORA2更(0)

                '画面に戻す
                Data_Set(cn)

                ' The back button's confirm prompt is cleared only after the commit succeeds.
                ' Button.OnClientClick persists in view state, so 戻るボタン_Click later reads the
                ' empty value as "saved".
                cn.CommitTransaction()
                戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")

                Me.戻るボタン.Focus()

            Catch ex As Exception
                ' 例外発生時
                gupdchk(0) = String.Empty
                ' After the rollback the row keeps its old UPDCHK, so slot 1 must go back to the
                ' stamp read before this attempt or the next save would always find zero rows.
                gupdchk(1) = updCheck(1)
                gupdchk(2) = updCheck(2)
                Session("UpdChk") = gupdchk
                ' Runs after Session is restored. The Finally disconnects on both paths.
                cn.RollbackTransaction()

                Dim strHostAddress As String = HttpContext.Current.Request.UserHostAddress
                Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                           strHostAddress, strBrowser, guserid, "TALRORA2画", strMethodName, ex.Source, ex.Message))
                ' The method name becomes the alert title, and JMsgBox strips quotes and line
                ' breaks from the exception text.
                JMsgBox(strMethodName, ex.Message)
            Finally
                'クローズ
                cn.Disconnect()
            End Try
        End If

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The file name is built from the NENDO year. For example, NENDO year 2023 opens
        ' "PDF/J0C0000B_2023.pdf" in a popup.
        Window_Open("PDF/J0C0000B_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Locked pages leave at once, and Redirect ends the response, so the save and cancel
        ' branches below are reached only when the page is not locked.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick here means a save succeeded during this page visit, as set after
        ' the commit in 登録ボタン_Click.
        If 戻るボタン.OnClientClick = "" Then
            Dim cj As New ClsJan
            cj.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　実績年報Ｃ別紙", "")
        Else

            'INSERT時にキャンセルされたときの処理

            Dim cn As New OdbcDbIf
            ' On cancel, the row is deleted only when Refer2 returns 0 for FLG05. Otherwise the
            ' existing row stays as it is.
            Dim strSQL1 As String

            'DELETE文の編集

            strSQL1 = "Delete From JISNC2 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " &
               gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            'TALRORA2が未入稿なら削除する
            If cm.Refer2("実績有無表", "FLG05", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " &
                        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then

                'コネクションオープン
                cn.Connect("kokuho", "kokuho", "kokuho", -1)

                'DELETE実行
                Try
                    ' The row count is not checked. Deleting a row that is already absent has no
                    ' effect.
                    cn.ExecuteSql5(strSQL1, -1)

                    'コネクションクローズ
                Finally
                    ' Disconnect and Dispose run even if the DELETE throws.
                    cn.Disconnect()
                    cn.Dispose()
                End Try


            End If

            ' The cancel log line is written whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　実績年報Ｃ別紙（キャンセル）", "")
        End If

        ' An empty gmenu falls back to the default menu page.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub


#Region " JavaScript "

    '*******************************************************************
    '*　機能：ウィンドウオープン
    '*******************************************************************
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Registers a startup script that opens pName in a 900 x 750 popup window named pTitle.
        Dim strPrm As String
        Dim r As New Random
        Dim key As Integer
        ' Next(99999) gives 0 to 99998, which is formatted as a five-digit key such as "Key00042".
        ' This lets more than one popup register in one request, because startup scripts with the
        ' same type and key are emitted only once.
        key = r.Next(99999)

        strPrm = "window.open('" & pName & "','" & pTitle & "','" _
               & "scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & key.ToString("00000"), "<script type='text/javascript'>" & strPrm & "</script>")
    End Sub

    '*******************************************************************
    '　機能: メッセージボックス表示
    '*******************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        '文字列内の改行文字を削除(vbcrlfを文字列に置換)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")

        ' The fixed key "Mess1" means only the first JMsgBox call in a request reaches the
        ' browser. Later calls with the same key are ignored. The quote and line-break stripping
        ' above keeps pMsg2 from closing the JavaScript string early.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

#End Region

End Class
