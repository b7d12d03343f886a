' Provides an edit screen for one row of table JBNC12, keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which come from the session Param struct. On the first request Page_Load sets up
' the controls, and Data_Set runs the query from Sql_Select_Set and hands the row to Gamen_Set,
' which fills the text boxes and stores the row's UPDCHK token in the session. On save,
' Gamen_Check normalizes and validates every amount and recomputes five group totals. Data_Update
' then writes all fields with Sql_Update_Set_01 inside a transaction, matching on the stored token
' so that a row changed by another request is not overwritten. The back button's OnClientClick
' text doubles as a "saved" flag, and it decides which log entry and follow-up call run before the
' page returns to the menu.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data
Imports System.Data.Odbc
Imports System.Math
Imports Microsoft.VisualBasic


''' <summary>
''' Every request gets a new page instance, so the fields below start empty each time. Data that
''' must last between requests is kept in Session, in control state, or in view state.
''' </summary>
Public Class JBC12画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These g-prefixed values are copied from the session Param struct at the start of every
    ''' request. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ form the key of the JBNC12 row that both the
    ''' SELECT and the UPDATE target.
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
    ''' <summary>
    ''' These are the update-check tokens shared with Session("UpdChk"). Index 1 holds the UPDCHK
    ''' value the row is expected to still have, and index 0 holds the new value a save writes. This
    ''' class reads and writes only those two slots.
    ''' </summary>
    Dim gupdchk(8) As String    '18/01/25

    ''' <summary>
    ''' cm supplies the era-name heading, the master lookup and the log writer. pm starts as a fresh
    ''' struct and is replaced by the session value in Page_Load before any field is read from it.
    ''' </summary>
    Dim cm As New ClsCommon                         'R3Jan
    Dim pm As New ClsCommon.Param_Struct            'R3Jan

''' <summary>
''' ページロード
''' </summary>
''' <param name="sender"></param>
''' <param name="e"></param>
''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without Session("Param") there is no row key, so the request is sent to the login page
        ' with mode=timeout. Response.Redirect(url) ends the response, so the copying below never
        ' runs without a struct.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' DirectCast requires Session("Param") to hold a ClsCommon.Param_Struct; any other
            ' type throws InvalidCastException here.
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These values are copied on postbacks too, not just on the first load, because the click
        ' handlers read them and page fields do not survive between requests.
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

        ' The key is built from the four-digit gﾈﾝﾄﾞ year, gﾈﾝｹﾞﾂ as yyyyMM, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded
        ' to two digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to three and gdiv padded to two. For example, 5, 999
        ' and 1 end the key with "0599901".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The tokens are restored on every request because Data_Update runs on a postback and
        ' needs gupdchk(1), the token Gamen_Set saved when the row was loaded. Without
        ' Session("UpdChk"), gupdchk stays the fresh nine-slot array with every slot Nothing.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' Setup runs only on the first GET. On postbacks, the text, attributes and OnClientClick
        ' come back from posted data and view state, so repeating the setup would overwrite what
        ' the user typed.
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' With gLock = 1 the screen is view-only: the save button is hidden and the back
            ' button's confirm prompt is cleared, so leaving the screen never asks about unsaved
            ' data.
            If pm.gLock = 1 Then        'R3Jan
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""

            End If

            ' The five JBx019 boxes hold totals that Gamen_Check computes, so the user cannot edit
            ' them. NENDO and DIV are hidden, but NENDO.Text is still the value the UPDATE writes
            ' into the NENDO column.
            NENDO.ReadOnly = True
            NENDO.Visible = False
            JB1019.ReadOnly = True
            JB6019.ReadOnly = True
            JB2019.ReadOnly = True
            JB3019.ReadOnly = True
            JB4019.ReadOnly = True

            DIV.ReadOnly = True
            DIV.Visible = False

            ' Selecting the whole content on focus lets the user overtype a formatted number such
            ' as "1,234" in one step. Every amount box gets this handler, the read-only totals
            ' included, and DIV gets it further down.
            JB1014.Attributes.Add("onfocus", "this.select();")
            JB1015.Attributes.Add("onfocus", "this.select();")
            JB1016.Attributes.Add("onfocus", "this.select();")
            JB1017.Attributes.Add("onfocus", "this.select();")
            JB1040.Attributes.Add("onfocus", "this.select();")
            JB1018.Attributes.Add("onfocus", "this.select();")
            JB1041.Attributes.Add("onfocus", "this.select();")
            JB1019.Attributes.Add("onfocus", "this.select();")
            JB1042.Attributes.Add("onfocus", "this.select();")

            JB6014.Attributes.Add("onfocus", "this.select();")
            JB6015.Attributes.Add("onfocus", "this.select();")
            JB6016.Attributes.Add("onfocus", "this.select();")
            JB6017.Attributes.Add("onfocus", "this.select();")
            JB6040.Attributes.Add("onfocus", "this.select();")
            JB6018.Attributes.Add("onfocus", "this.select();")
            JB6041.Attributes.Add("onfocus", "this.select();")
            JB6019.Attributes.Add("onfocus", "this.select();")

            JB2014.Attributes.Add("onfocus", "this.select();")
            JB2015.Attributes.Add("onfocus", "this.select();")
            JB2016.Attributes.Add("onfocus", "this.select();")
            JB2017.Attributes.Add("onfocus", "this.select();")
            JB2040.Attributes.Add("onfocus", "this.select();")
            JB2018.Attributes.Add("onfocus", "this.select();")
            JB2041.Attributes.Add("onfocus", "this.select();")
            JB2019.Attributes.Add("onfocus", "this.select();")

            JB3014.Attributes.Add("onfocus", "this.select();")
            JB3015.Attributes.Add("onfocus", "this.select();")
            JB3016.Attributes.Add("onfocus", "this.select();")
            JB3017.Attributes.Add("onfocus", "this.select();")
            JB3040.Attributes.Add("onfocus", "this.select();")
            JB3018.Attributes.Add("onfocus", "this.select();")
            JB3041.Attributes.Add("onfocus", "this.select();")
            JB3019.Attributes.Add("onfocus", "this.select();")

            JB4014.Attributes.Add("onfocus", "this.select();")
            JB4015.Attributes.Add("onfocus", "this.select();")
            JB4016.Attributes.Add("onfocus", "this.select();")
            JB4017.Attributes.Add("onfocus", "this.select();")
            JB4040.Attributes.Add("onfocus", "this.select();")
            JB4018.Attributes.Add("onfocus", "this.select();")
            JB4041.Attributes.Add("onfocus", "this.select();")
            JB4019.Attributes.Add("onfocus", "this.select();")

            JB7014.Attributes.Add("onfocus", "this.select();")

            DIV.Attributes.Add("onfocus", "this.select();")

            ' This date is a default that Gamen_Set replaces with the stored NENDO. If no row is
            ' found, this yyyy/MM/dd text is what a later save writes.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　国民健康保険事業状況報告書（事業年報）Ｃ表（２）［実績報告用］"

            ' The code is formatted as two-digit text, so 5 becomes "05", and the lookup condition
            ' below is built from it as "TCD = 05".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "") & IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, "（市町村計）", IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888, "（組 合 計）", "（県　　計）"))

            県計の再計算.Visible = False        '17/09/08
            ' The row is loaded after the control setup, so database values overwrite the defaults
            ' above. Data_Set's Boolean result is not checked here; on failure, the alert from
            ' JMsgBox is the only sign.
            Call Data_Set()

            ' The loop looks through the page's top-level controls and their direct children for a
            ' visible, editable TextBox to focus. The AndAlso test makes sure the late-bound
            ' Visible and ReadOnly lookups, allowed by Option Strict Off, are made only on TextBox
            ' objects. Exit For leaves only the inner loop.
            For Each Ctrl As Object In Me.Page.Controls
                For Each ChildCtrl As Object In Ctrl.Controls
                    If ChildCtrl.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (ChildCtrl.Visible = True And ChildCtrl.ReadOnly = False) Then
                        ChildCtrl.Focus()
                        Exit For
                    End If
                Next
            Next

        End If


    End Sub
''' <summary>
''' データセット
''' </summary>
''' <returns></returns>
''' <remarks></remarks>
    Private Function Data_Set() As Boolean

        ' Data_Set opens a connection, runs the SELECT from Sql_Select_Set and, when a row exists,
        ' hands the reader, positioned on that row, to Gamen_Set. It returns True whenever no
        ' exception occurs, even if no row matched. In that case the controls keep their defaults
        ' and Session("UpdChk") is not refreshed.
        Dim WW_Datareader As OdbcDataReader = Nothing
        Dim WW_Sql As String = ""
        Dim WW_DbAccess As New OdbcDbIf
        Dim WW_Ret As Boolean = False
        ' The SQL is built before the Try, and it depends only on fields that Page_Load has
        ' already set.
        WW_Sql = Sql_Select_Set()
        Try

            WW_DbAccess.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            WW_Datareader = WW_DbAccess.ExecuteSql2(WW_Sql, -1)

            ' Only the first row is read, and any further rows matching NENDO, TCD and HCD are
            ' ignored. Read must come first, because Gamen_Set reads columns from the current row.
            If WW_Datareader.HasRows Then
                WW_Datareader.Read()
                Call Gamen_Set(WW_Datareader)

            End If

            WW_Ret = True

        Catch ex As Exception
            ' Errors are shown as a browser alert instead of being rethrown, so the page still
            ' renders with whatever the controls hold.
            Call JMsgBox("Data_Set", ex.Message)

        Finally
            ' Finally runs on both success and failure, so the reader is disposed and the
            ' connection closed before the function returns. The reader is disposed first because
            ' it reads through that connection.
            If Not WW_Datareader Is Nothing Then WW_Datareader.Dispose()
            WW_DbAccess.Disconnect()
        End Try

        Return WW_Ret

    End Function
''' <summary>
''' データ更新
''' </summary>
''' <returns></returns>
''' <remarks></remarks>
    Private Function Data_Update() As Boolean

        ' Data_Update saves the screen in one transaction, using UPDCHK as an optimistic lock. The
        ' UPDATE matches the row only while UPDCHK still equals gupdchk(1), and it sets UPDCHK to
        ' the new token in gupdchk(0). It must run after Gamen_Check, because Sql_Update_Set_01
        ' calls Decimal.Parse on every box and depends on the check having replaced bad input with
        ' 0.
        Dim WW_Sql As String = ""
        Dim WW_DbAccess As New OdbcDbIf
        Dim WW_Trn As Boolean = False
        Dim WW_Ret As Boolean = False

        ' The current time is captured once, so the date part and the millisecond part of the
        ' token come from the same instant.
        Dim NowTime As DateTime = DateTime.Now
        ' This is the new update-check token written by this save. The date-time part is 19
        ' characters and the millisecond is padded to 3 digits. Cutting to 20 characters
        ' keeps only its first digit, so 789 ms leaves "7" and 7 ms leaves "0".
        gupdchk(0) = NowTime.ToString("yyyy/MM/dd HH:mm:ss") & NowTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            WW_DbAccess.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' WW_Trn is set only after Connect succeeds, so a failed connect skips the rollback
            ' and Disconnect in the Catch.
            WW_Trn = True
            WW_DbAccess.BeginTransaction()

            ' Building the SQL inside the Try means a parse error, or a Nothing gupdchk(1) when
            ' Session("UpdChk") was never filled, is caught and rolled back like any other error.
            WW_Sql = Sql_Update_Set_01()
            ' The code treats a result of 0 as the row not being matched, either because UPDCHK no
            ' longer holds the token this screen read or because no row has this key. The Throw
            ' sends both cases to the rollback with the message telling the user to return to the
            ' menu.
            If WW_DbAccess.ExecuteSql5(WW_Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The tokens advance only after the commit, so a failed save leaves gupdchk(1) as it
            ' was.
            WW_DbAccess.CommitTransaction()

            WW_DbAccess.Disconnect()

            ' The new token becomes the expected one, so a second save from the same screen
            ' matches the row this save just wrote. Without this step, the second save would match
            ' nothing and report another user. After it, Session holds both slots equal to the new
            ' token.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            WW_Ret = True

        Catch ex As Exception
            ' Rollback and Disconnect run only when the connection was opened. The alert shows
            ' ex.Message, so the concurrency message above reaches the user word for word.
            If WW_Trn = True Then
                '失敗したらロールバック
                WW_DbAccess.RollbackTransaction()
                WW_DbAccess.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)

        End Try

        Return WW_Ret

    End Function
''' <summary>
''' SQLその１　SQL入力設定
''' </summary>
''' <returns></returns>
''' <remarks></remarks>
    Private Function Sql_Select_Set() As String

        ' Sql_Select_Set builds the SELECT for the JBNC12 row keyed by NENDO, TCD and HCD. Every
        ' column gets a tb1_ alias, and Gamen_Set reads the reader by those aliases, so a column
        ' added here needs the same alias there. UPDCHK must stay in the list, because Gamen_Set
        ' stores it as the expected token.
        Dim retSQL As String = ""

        retSQL = "select "

        retSQL &= " tb1.TCD as tb1_TCD"
        retSQL &= ",tb1.DIV as tb1_DIV"
        retSQL &= ",tb1.HCD as tb1_HCD"
        retSQL &= ",tb1.NENDO as tb1_NENDO"

        retSQL &= ",tb1.JB1014 as tb1_JB1014"
        retSQL &= ",tb1.JB1015 as tb1_JB1015"
        retSQL &= ",tb1.JB1016 as tb1_JB1016"
        retSQL &= ",tb1.JB1018 as tb1_JB1018"
        retSQL &= ",tb1.JB1017 as tb1_JB1017"
        retSQL &= ",tb1.JB2014 as tb1_JB2014"
        retSQL &= ",tb1.JB2015 as tb1_JB2015"
        retSQL &= ",tb1.JB2018 as tb1_JB2018"
        retSQL &= ",tb1.JB2017 as tb1_JB2017"
        retSQL &= ",tb1.JB3014 as tb1_JB3014"
        retSQL &= ",tb1.JB3015 as tb1_JB3015"
        retSQL &= ",tb1.JB3018 as tb1_JB3018"
        retSQL &= ",tb1.JB3017 as tb1_JB3017"
        retSQL &= ",tb1.JB4014 as tb1_JB4014"
        retSQL &= ",tb1.JB4015 as tb1_JB4015"
        retSQL &= ",tb1.JB4016 as tb1_JB4016"
        retSQL &= ",tb1.JB4018 as tb1_JB4018"
        retSQL &= ",tb1.JB4017 as tb1_JB4017"

        retSQL &= ",tb1.JB1040 as tb1_JB1040"
        retSQL &= ",tb1.JB1041 as tb1_JB1041"
        retSQL &= ",tb1.JB1042 as tb1_JB1042"
        retSQL &= ",tb1.JB2016 as tb1_JB2016"
        retSQL &= ",tb1.JB2040 as tb1_JB2040"
        retSQL &= ",tb1.JB2041 as tb1_JB2041"
        retSQL &= ",tb1.JB3016 as tb1_JB3016"
        retSQL &= ",tb1.JB3040 as tb1_JB3040"
        retSQL &= ",tb1.JB3041 as tb1_JB3041"
        retSQL &= ",tb1.JB4040 as tb1_JB4040"
        retSQL &= ",tb1.JB4041 as tb1_JB4041"
        retSQL &= ",tb1.JB6014 as tb1_JB6014"
        retSQL &= ",tb1.JB6015 as tb1_JB6015"
        retSQL &= ",tb1.JB6018 as tb1_JB6018"
        retSQL &= ",tb1.JB6017 as tb1_JB6017"
        retSQL &= ",tb1.JB6016 as tb1_JB6016"
        retSQL &= ",tb1.JB6040 as tb1_JB6040"
        retSQL &= ",tb1.JB6041 as tb1_JB6041"
        retSQL &= ",tb1.JB7014 as tb1_JB7014"
        retSQL &= ",tb1.JB1019 as tb1_JB1019"
        retSQL &= ",tb1.JB6019 as tb1_JB6019"
        retSQL &= ",tb1.JB2019 as tb1_JB2019"
        retSQL &= ",tb1.JB3019 as tb1_JB3019"
        retSQL &= ",tb1.JB4019 as tb1_JB4019"

        '18/01/25
        retSQL &= ",tb1.UPDCHK as tb1_UPDCHK"

        retSQL &= " from JBNC12 as tb1"

        ' NENDO is compared with a quoted literal made by VB's implicit Date-to-String conversion
        ' of gﾈﾝﾄﾞ, while TCD and HCD are compared as bare numbers. Sql_Update_Set_01 builds the
        ' same three conditions, so both statements address the same row.
        retSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        retSQL += ";"

        Return retSQL

    End Function
''' <summary>
''' 画面内容設定
''' </summary>
''' <param name="Rd"></param>
''' <returns></returns>
''' <remarks></remarks>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Gamen_Set fills the controls from the reader's current row. A NULL NENDO becomes an
        ' empty string, which Sql_Update_Set_01 would write back as SQL null.
        NENDO.Text = IIf(IsDBNull(Rd("tb1_NENDO")) = False, Rd("tb1_NENDO"), "")

        ' A NULL amount shows as "0". A value goes through the ###,###,###,##0 pattern, so 1234567
        ' shows as "1,234,567" and 0 shows as "0". A fraction is rounded away, so 12.5 shows as
        ' "13".
        JB1014.Text = IIf(IsDBNull(Rd("tb1_JB1014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB1014")), "0")
        JB1015.Text = IIf(IsDBNull(Rd("tb1_JB1015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB1015")), "0")
        JB1016.Text = IIf(IsDBNull(Rd("tb1_JB1016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB1016")), "0")
        JB1017.Text = IIf(IsDBNull(Rd("tb1_JB1017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB1017")), "0")
        JB1040.Text = IIf(IsDBNull(Rd("tb1_JB1040")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB1040")), "0")
        JB1018.Text = IIf(IsDBNull(Rd("tb1_JB1018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB1018")), "0")
        JB1041.Text = IIf(IsDBNull(Rd("tb1_JB1041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB1041")), "0")
        JB1019.Text = IIf(IsDBNull(Rd("tb1_JB1019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB1019")), "0")
        JB1042.Text = IIf(IsDBNull(Rd("tb1_JB1042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB1042")), "0")
        JB6014.Text = IIf(IsDBNull(Rd("tb1_JB6014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB6014")), "0")
        JB6015.Text = IIf(IsDBNull(Rd("tb1_JB6015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB6015")), "0")
        JB6016.Text = IIf(IsDBNull(Rd("tb1_JB6016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB6016")), "0")
        JB6017.Text = IIf(IsDBNull(Rd("tb1_JB6017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB6017")), "0")
        JB6040.Text = IIf(IsDBNull(Rd("tb1_JB6040")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB6040")), "0")
        JB6018.Text = IIf(IsDBNull(Rd("tb1_JB6018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB6018")), "0")
        JB6041.Text = IIf(IsDBNull(Rd("tb1_JB6041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB6041")), "0")
        JB6019.Text = IIf(IsDBNull(Rd("tb1_JB6019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB6019")), "0")
        JB2014.Text = IIf(IsDBNull(Rd("tb1_JB2014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB2014")), "0")
        JB2015.Text = IIf(IsDBNull(Rd("tb1_JB2015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB2015")), "0")
        JB2016.Text = IIf(IsDBNull(Rd("tb1_JB2016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB2016")), "0")
        JB2017.Text = IIf(IsDBNull(Rd("tb1_JB2017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB2017")), "0")
        JB2040.Text = IIf(IsDBNull(Rd("tb1_JB2040")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB2040")), "0")
        JB2018.Text = IIf(IsDBNull(Rd("tb1_JB2018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB2018")), "0")
        JB2041.Text = IIf(IsDBNull(Rd("tb1_JB2041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB2041")), "0")
        JB2019.Text = IIf(IsDBNull(Rd("tb1_JB2019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB2019")), "0")
        JB3014.Text = IIf(IsDBNull(Rd("tb1_JB3014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB3014")), "0")
        JB3015.Text = IIf(IsDBNull(Rd("tb1_JB3015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB3015")), "0")
        JB3016.Text = IIf(IsDBNull(Rd("tb1_JB3016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB3016")), "0")
        JB3017.Text = IIf(IsDBNull(Rd("tb1_JB3017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB3017")), "0")
        JB3040.Text = IIf(IsDBNull(Rd("tb1_JB3040")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB3040")), "0")
        JB3018.Text = IIf(IsDBNull(Rd("tb1_JB3018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB3018")), "0")
        JB3041.Text = IIf(IsDBNull(Rd("tb1_JB3041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB3041")), "0")
        JB3019.Text = IIf(IsDBNull(Rd("tb1_JB3019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB3019")), "0")
        JB4014.Text = IIf(IsDBNull(Rd("tb1_JB4014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB4014")), "0")
        JB4015.Text = IIf(IsDBNull(Rd("tb1_JB4015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB4015")), "0")
        JB4016.Text = IIf(IsDBNull(Rd("tb1_JB4016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB4016")), "0")
        JB4017.Text = IIf(IsDBNull(Rd("tb1_JB4017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB4017")), "0")
        JB4040.Text = IIf(IsDBNull(Rd("tb1_JB4040")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB4040")), "0")
        JB4018.Text = IIf(IsDBNull(Rd("tb1_JB4018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB4018")), "0")
        JB4041.Text = IIf(IsDBNull(Rd("tb1_JB4041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB4041")), "0")
        JB4019.Text = IIf(IsDBNull(Rd("tb1_JB4019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB4019")), "0")
        JB7014.Text = IIf(IsDBNull(Rd("tb1_JB7014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_JB7014")), "0")

        ' TCD is shown with two digits, so 5 becomes "05". Sql_Update_Set_01 parses it back to 5
        ' and writes that value to the TCD column.
        TCD.Text = IIf(IsDBNull(Rd("tb1_TCD")) = False, String.Format("{0:00}", Rd("tb1_TCD")), "0")

        '更新チェックキー退避
        gupdchk(0) = ""
        ' The row's current UPDCHK becomes the expected token for the next save, and gupdchk(0)
        ' stays empty until Data_Update makes a new one. Storing the array in Session carries it
        ' to the postback, where Page_Load reads it back.
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Return True

    End Function
''' <summary>
''' 入力チェック
''' </summary>
''' <returns></returns>
''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean

        ' Gamen_Check tests every editable amount the same way and then recomputes the five JBx019
        ' totals. A box that fails is set to 0, so the user sees 0 where the bad input was.
        ' WW_ErrObj keeps only the first failing box, in the order of the blocks below, and that
        ' box gets the focus.
        Dim WW_ChkErr As Boolean = False
        Dim WW_ErrObj As TextBox = Nothing

        ' Narrowing turns full-width digits and commas into half-width ones, so input such as
        ' "１２３" passes Decimal.TryParse.
        JB1014.Text = StrConv(JB1014.Text, VbStrConv.Narrow, 0)
        ' TryParse uses NumberStyles.Number, which accepts thousands separators, a sign and a
        ' decimal point, so "1,234" and "-5" pass while "" and "abc" fail. On failure the Integer
        ' 0 is assigned to Text, which Option Strict Off converts to "0".
        If Decimal.TryParse(JB1014.Text, Nothing) = False Then
            JB1014.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB1014
            End If
        Else
            ' Reformatting drops any fraction, so "12.5" becomes "13" and "1234" becomes "1,234".
            ' Only whole numbers reach the totals and the UPDATE.
            JB1014.Text = String.Format("{0:###,###,###,##0}", CDec(JB1014.Text))
        End If

        JB1015.Text = StrConv(JB1015.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1015.Text, Nothing) = False Then
            JB1015.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB1015
            End If
        Else
            JB1015.Text = String.Format("{0:###,###,###,##0}", CDec(JB1015.Text))
        End If

        JB1016.Text = StrConv(JB1016.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1016.Text, Nothing) = False Then
            JB1016.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB1016
            End If
        Else
            JB1016.Text = String.Format("{0:###,###,###,##0}", CDec(JB1016.Text))
        End If

        JB1017.Text = StrConv(JB1017.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1017.Text, Nothing) = False Then
            JB1017.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB1017
            End If
        Else
            JB1017.Text = String.Format("{0:###,###,###,##0}", CDec(JB1017.Text))
        End If

        JB1040.Text = StrConv(JB1040.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1040.Text, Nothing) = False Then
            JB1040.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB1040
            End If
        Else
            JB1040.Text = String.Format("{0:###,###,###,##0}", CDec(JB1040.Text))
        End If

        JB1018.Text = StrConv(JB1018.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1018.Text, Nothing) = False Then
            JB1018.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB1018
            End If
        Else
            JB1018.Text = String.Format("{0:###,###,###,##0}", CDec(JB1018.Text))
        End If

        JB1041.Text = StrConv(JB1041.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1041.Text, Nothing) = False Then
            JB1041.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB1041
            End If
        Else
            JB1041.Text = String.Format("{0:###,###,###,##0}", CDec(JB1041.Text))
        End If

        ' JB1042 is checked like the others, but it is not one of the numbers added into JB1019.
        JB1042.Text = StrConv(JB1042.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1042.Text, Nothing) = False Then
            JB1042.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB1042
            End If
        Else
            JB1042.Text = String.Format("{0:###,###,###,##0}", CDec(JB1042.Text))
        End If

        JB6014.Text = StrConv(JB6014.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB6014.Text, Nothing) = False Then
            JB6014.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB6014
            End If
        Else
            JB6014.Text = String.Format("{0:###,###,###,##0}", CDec(JB6014.Text))
        End If

        JB6015.Text = StrConv(JB6015.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB6015.Text, Nothing) = False Then
            JB6015.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB6015
            End If
        Else
            JB6015.Text = String.Format("{0:###,###,###,##0}", CDec(JB6015.Text))
        End If

        JB6016.Text = StrConv(JB6016.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB6016.Text, Nothing) = False Then
            JB6016.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB6016
            End If
        Else
            JB6016.Text = String.Format("{0:###,###,###,##0}", CDec(JB6016.Text))
        End If

        JB6017.Text = StrConv(JB6017.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB6017.Text, Nothing) = False Then
            JB6017.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB6017
            End If
        Else
            JB6017.Text = String.Format("{0:###,###,###,##0}", CDec(JB6017.Text))
        End If

        JB6040.Text = StrConv(JB6040.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB6040.Text, Nothing) = False Then
            JB6040.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB6040
            End If
        Else
            JB6040.Text = String.Format("{0:###,###,###,##0}", CDec(JB6040.Text))
        End If

        JB6018.Text = StrConv(JB6018.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB6018.Text, Nothing) = False Then
            JB6018.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB6018
            End If
        Else
            JB6018.Text = String.Format("{0:###,###,###,##0}", CDec(JB6018.Text))
        End If

        JB6041.Text = StrConv(JB6041.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB6041.Text, Nothing) = False Then
            JB6041.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB6041
            End If
        Else
            JB6041.Text = String.Format("{0:###,###,###,##0}", CDec(JB6041.Text))
        End If

        JB2014.Text = StrConv(JB2014.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB2014.Text, Nothing) = False Then
            JB2014.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB2014
            End If
        Else
            JB2014.Text = String.Format("{0:###,###,###,##0}", CDec(JB2014.Text))
        End If

        JB2015.Text = StrConv(JB2015.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB2015.Text, Nothing) = False Then
            JB2015.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB2015
            End If
        Else
            JB2015.Text = String.Format("{0:###,###,###,##0}", CDec(JB2015.Text))
        End If

        JB2016.Text = StrConv(JB2016.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB2016.Text, Nothing) = False Then
            JB2016.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB2016
            End If
        Else
            JB2016.Text = String.Format("{0:###,###,###,##0}", CDec(JB2016.Text))
        End If

        JB2017.Text = StrConv(JB2017.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB2017.Text, Nothing) = False Then
            JB2017.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB2017
            End If
        Else
            JB2017.Text = String.Format("{0:###,###,###,##0}", CDec(JB2017.Text))
        End If

        JB2040.Text = StrConv(JB2040.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB2040.Text, Nothing) = False Then
            JB2040.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB2040
            End If
        Else
            JB2040.Text = String.Format("{0:###,###,###,##0}", CDec(JB2040.Text))
        End If

        JB2018.Text = StrConv(JB2018.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB2018.Text, Nothing) = False Then
            JB2018.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB2018
            End If
        Else
            JB2018.Text = String.Format("{0:###,###,###,##0}", CDec(JB2018.Text))
        End If

        JB2041.Text = StrConv(JB2041.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB2041.Text, Nothing) = False Then
            JB2041.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB2041
            End If
        Else
            JB2041.Text = String.Format("{0:###,###,###,##0}", CDec(JB2041.Text))
        End If

        JB3014.Text = StrConv(JB3014.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB3014.Text, Nothing) = False Then
            JB3014.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB3014
            End If
        Else
            JB3014.Text = String.Format("{0:###,###,###,##0}", CDec(JB3014.Text))
        End If

        JB3015.Text = StrConv(JB3015.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB3015.Text, Nothing) = False Then
            JB3015.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB3015
            End If
        Else
            JB3015.Text = String.Format("{0:###,###,###,##0}", CDec(JB3015.Text))
        End If

        JB3016.Text = StrConv(JB3016.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB3016.Text, Nothing) = False Then
            JB3016.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB3016
            End If
        Else
            JB3016.Text = String.Format("{0:###,###,###,##0}", CDec(JB3016.Text))
        End If

        JB3017.Text = StrConv(JB3017.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB3017.Text, Nothing) = False Then
            JB3017.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB3017
            End If
        Else
            JB3017.Text = String.Format("{0:###,###,###,##0}", CDec(JB3017.Text))
        End If

        JB3040.Text = StrConv(JB3040.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB3040.Text, Nothing) = False Then
            JB3040.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB3040
            End If
        Else
            JB3040.Text = String.Format("{0:###,###,###,##0}", CDec(JB3040.Text))
        End If

        JB3018.Text = StrConv(JB3018.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB3018.Text, Nothing) = False Then
            JB3018.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB3018
            End If
        Else
            JB3018.Text = String.Format("{0:###,###,###,##0}", CDec(JB3018.Text))
        End If

        JB3041.Text = StrConv(JB3041.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB3041.Text, Nothing) = False Then
            JB3041.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB3041
            End If
        Else
            JB3041.Text = String.Format("{0:###,###,###,##0}", CDec(JB3041.Text))
        End If

        JB4014.Text = StrConv(JB4014.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB4014.Text, Nothing) = False Then
            JB4014.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB4014
            End If
        Else
            JB4014.Text = String.Format("{0:###,###,###,##0}", CDec(JB4014.Text))
        End If

        JB4015.Text = StrConv(JB4015.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB4015.Text, Nothing) = False Then
            JB4015.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB4015
            End If
        Else
            JB4015.Text = String.Format("{0:###,###,###,##0}", CDec(JB4015.Text))
        End If

        JB4016.Text = StrConv(JB4016.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB4016.Text, Nothing) = False Then
            JB4016.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB4016
            End If
        Else
            JB4016.Text = String.Format("{0:###,###,###,##0}", CDec(JB4016.Text))
        End If

        JB4017.Text = StrConv(JB4017.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB4017.Text, Nothing) = False Then
            JB4017.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB4017
            End If
        Else
            JB4017.Text = String.Format("{0:###,###,###,##0}", CDec(JB4017.Text))
        End If

        JB4040.Text = StrConv(JB4040.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB4040.Text, Nothing) = False Then
            JB4040.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB4040
            End If
        Else
            JB4040.Text = String.Format("{0:###,###,###,##0}", CDec(JB4040.Text))
        End If

        JB4018.Text = StrConv(JB4018.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB4018.Text, Nothing) = False Then
            JB4018.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB4018
            End If
        Else
            JB4018.Text = String.Format("{0:###,###,###,##0}", CDec(JB4018.Text))
        End If

        JB4041.Text = StrConv(JB4041.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB4041.Text, Nothing) = False Then
            JB4041.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB4041
            End If
        Else
            JB4041.Text = String.Format("{0:###,###,###,##0}", CDec(JB4041.Text))
        End If

        ' JB7014 is checked here, but it is not part of any JBx019 total.
        JB7014.Text = StrConv(JB7014.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB7014.Text, Nothing) = False Then
            JB7014.Text = 0
            If WW_ChkErr = False Then
                WW_ChkErr = True
                WW_ErrObj = JB7014
            End If
        Else
            JB7014.Text = String.Format("{0:###,###,###,##0}", CDec(JB7014.Text))
        End If

        ' Each total adds seven boxes from its group: xx14, xx15, xx16, xx17, xx40, xx18 and xx41.
        ' The "+ +" reads as a plus followed by a unary plus, so it is ordinary addition.
        ' Decimal.Parse accepts the comma-formatted text and cannot fail here, since every box was
        ' reformatted or set to "0" above. For example, 1,000 + 2,000 + 0 + 500 + 0 + 0 + 250
        ' gives "3,750".
        JB1019.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(JB1014.Text) + Decimal.Parse(JB1015.Text) + Decimal.Parse(JB1016.Text) + Decimal.Parse(JB1017.Text) + + Decimal.Parse(JB1040.Text) + Decimal.Parse(JB1018.Text) + Decimal.Parse(JB1041.Text))
        JB6019.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(JB6014.Text) + Decimal.Parse(JB6015.Text) + Decimal.Parse(JB6016.Text) + Decimal.Parse(JB6017.Text) + + Decimal.Parse(JB6040.Text) + Decimal.Parse(JB6018.Text) + Decimal.Parse(JB6041.Text))
        JB2019.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(JB2014.Text) + Decimal.Parse(JB2015.Text) + Decimal.Parse(JB2016.Text) + Decimal.Parse(JB2017.Text) + + Decimal.Parse(JB2040.Text) + Decimal.Parse(JB2018.Text) + Decimal.Parse(JB2041.Text))
        JB3019.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(JB3014.Text) + Decimal.Parse(JB3015.Text) + Decimal.Parse(JB3016.Text) + Decimal.Parse(JB3017.Text) + + Decimal.Parse(JB3040.Text) + Decimal.Parse(JB3018.Text) + Decimal.Parse(JB3041.Text))
        JB4019.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(JB4014.Text) + Decimal.Parse(JB4015.Text) + Decimal.Parse(JB4016.Text) + Decimal.Parse(JB4017.Text) + + Decimal.Parse(JB4040.Text) + Decimal.Parse(JB4018.Text) + Decimal.Parse(JB4041.Text))

        ' The totals are written before this test, so a failed check still shows totals based on
        ' the zeroed boxes. Returning False stops 登録ボタン_Click before any database call.
        If WW_ChkErr = True Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' The focus goes to the first failing box in the order of the blocks above.
            WW_ErrObj.Focus()
            Return False
        End If

        Return True

    End Function
''' <summary>
''' SQLその２　Update
''' </summary>
''' <returns></returns>
''' <remarks></remarks>
    Private Function Sql_Update_Set_01() As String
        ' Sql_Update_Set_01 builds one UPDATE that rewrites every column shown on screen,
        ' including the JBx019 totals and TCD. Decimal.Parse(...).ToString turns display text back
        ' into a plain number, so "1,234,567" becomes 1234567. Because Gamen_Check leaves only
        ' whole numbers, no decimal separator appears in the SQL.
        Dim retSQL As String = "UPDATE JBNC12 SET "

        ' NENDO is quoted with any single quotes doubled, and an empty box writes null. SET UPDCHK
        ' stores the new token gupdchk(0), while the final condition compares against gupdchk(1).
        ' Data_Update reads a result of 0 as a lost race.
        retSQL += " NENDO = " & IIf(NENDO.Text = "", "null", "'" & NENDO.Text.Replace("'", "''") & "'") _
               & ",JB1014 =  " & Decimal.Parse(JB1014.Text).ToString _
               & ",JB1015 =  " & Decimal.Parse(JB1015.Text).ToString _
               & ",JB1016 =  " & Decimal.Parse(JB1016.Text).ToString _
               & ",JB1017 =  " & Decimal.Parse(JB1017.Text).ToString _
               & ",JB1040 =  " & Decimal.Parse(JB1040.Text).ToString _
               & ",JB1018 =  " & Decimal.Parse(JB1018.Text).ToString _
               & ",JB1041 =  " & Decimal.Parse(JB1041.Text).ToString _
               & ",JB1019 =  " & Decimal.Parse(JB1019.Text).ToString _
               & ",JB1042 =  " & Decimal.Parse(JB1042.Text).ToString _
               & ",JB6014 =  " & Decimal.Parse(JB6014.Text).ToString _
               & ",JB6015 =  " & Decimal.Parse(JB6015.Text).ToString _
               & ",JB6016 =  " & Decimal.Parse(JB6016.Text).ToString _
               & ",JB6017 =  " & Decimal.Parse(JB6017.Text).ToString _
               & ",JB6040 =  " & Decimal.Parse(JB6040.Text).ToString _
               & ",JB6018 =  " & Decimal.Parse(JB6018.Text).ToString _
               & ",JB6041 =  " & Decimal.Parse(JB6041.Text).ToString _
               & ",JB6019 =  " & Decimal.Parse(JB6019.Text).ToString _
               & ",JB2014 =  " & Decimal.Parse(JB2014.Text).ToString _
               & ",JB2015 =  " & Decimal.Parse(JB2015.Text).ToString _
               & ",JB2016 =  " & Decimal.Parse(JB2016.Text).ToString _
               & ",JB2017 =  " & Decimal.Parse(JB2017.Text).ToString _
               & ",JB2040 =  " & Decimal.Parse(JB2040.Text).ToString _
               & ",JB2018 =  " & Decimal.Parse(JB2018.Text).ToString _
               & ",JB2041 =  " & Decimal.Parse(JB2041.Text).ToString _
               & ",JB2019 =  " & Decimal.Parse(JB2019.Text).ToString _
               & ",JB3014 =  " & Decimal.Parse(JB3014.Text).ToString _
               & ",JB3015 =  " & Decimal.Parse(JB3015.Text).ToString _
               & ",JB3016 =  " & Decimal.Parse(JB3016.Text).ToString _
               & ",JB3017 =  " & Decimal.Parse(JB3017.Text).ToString _
               & ",JB3040 =  " & Decimal.Parse(JB3040.Text).ToString _
               & ",JB3018 =  " & Decimal.Parse(JB3018.Text).ToString _
               & ",JB3041 =  " & Decimal.Parse(JB3041.Text).ToString _
               & ",JB3019 =  " & Decimal.Parse(JB3019.Text).ToString _
               & ",JB4014 =  " & Decimal.Parse(JB4014.Text).ToString _
               & ",JB4015 =  " & Decimal.Parse(JB4015.Text).ToString _
               & ",JB4016 =  " & Decimal.Parse(JB4016.Text).ToString _
               & ",JB4017 =  " & Decimal.Parse(JB4017.Text).ToString _
               & ",JB4040 =  " & Decimal.Parse(JB4040.Text).ToString _
               & ",JB4018 =  " & Decimal.Parse(JB4018.Text).ToString _
               & ",JB4041 =  " & Decimal.Parse(JB4041.Text).ToString _
               & ",JB4019 =  " & Decimal.Parse(JB4019.Text).ToString _
               & ",JB7014 =  " & Decimal.Parse(JB7014.Text).ToString _
               & ",TCD =  " & Decimal.Parse(TCD.Text).ToString _
               & ",UPDCHK = '" & gupdchk(0) & "'" _
               & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
               & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
               & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
               & " AND UPDCHK = '" & gupdchk(1).Replace("'", "''") & "';"

        Return retSQL

    End Function
''' <summary>
''' 登録ボタン
''' </summary>
''' <param name="sender"></param>
''' <param name="e"></param>
''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        ' The handler saves only when every box passes Gamen_Check. When the check or the update
        ' fails, the back button keeps its confirm prompt.
        If Gamen_Check() = True Then
            ' After a successful update the back button's OnClientClick is cleared. 戻るボタン_Click
            ' treats that empty text as proof of a save, and because the property is kept in view
            ' state, the flag survives later postbacks.
            If Data_Update() = False Then Exit Sub

            '戻るボタン
            戻るボタン.OnClientClick = "" 'R6Jan

            ' The success alert is registered and the focus moves to the back button, the usual
            ' next step after saving.
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        End If


    End Sub
''' <summary>
''' 仕様ボタン
''' </summary>
''' <param name="sender"></param>
''' <param name="e"></param>
''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' Opens a specification PDF named PDF/JBC0002_ plus the four-digit year of gﾈﾝﾄﾞ plus
        ' .pdf, in a new window named 計算式表示.
        Call Window_Open("PDF/JBC0002_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
''' <summary>
''' 戻るボタン
''' </summary>
''' <param name="sender"></param>
''' <param name="e"></param>
''' <remarks></remarks>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click

        ' In locked mode the handler redirects straight to the menu. Response.Redirect ends the
        ' request, so a view-only visit writes no log entry and makes no JSK画 call.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")

            Else
                Response.Redirect(gmenu)

            End If
        End If

        ' The log's target label follows gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ: 0 gives 都道府県計, 999 gives 市町村計 and 888 gives
        ' 組合計, and any other value leaves the label empty.
        Dim WW_MSAKI As String = ""
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            WW_MSAKI = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            WW_MSAKI = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            WW_MSAKI = "組合計"
        End If

        ' An empty OnClientClick means 登録ボタン_Click saved during this screen's life, since the
        ' locked case has already left above. In that case ClsJan.JSK画 runs for gﾈﾝﾄﾞ and
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the normal entry is logged. Otherwise the cancel entry is logged.
        If 戻るボタン.OnClientClick = "" Then
            Dim ClsJan As New TALBETRA.ClsJan

            ClsJan.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, WW_MSAKI, "実績報告", "入力処理　年報Ｃ（２）", "")  '11Sep20 R2sep
        Else
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, WW_MSAKI, "実績報告", "入力処理　年報Ｃ（２）（キャンセル）", "")  '11Sep20 R2sep
        End If


        ' When gmenu is set, it names the page to return to; otherwise JMENU3.aspx is used.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' 別ウィンドウ出力
    ''' </summary>
    ''' <param name="pName"></param>
    ''' <param name="pTitle"></param>
    ''' <remarks></remarks>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Window_Open registers a startup script that calls window.open with pName as the URL and
        ' pTitle as the window name. The key is "Key" plus a random number from 0 to 99998 padded
        ' to five digits, such as "Key00042". Two calls in one request therefore normally register
        ' two scripts, instead of the second being dropped as a duplicate key.
        Dim rnd As New Random()
        Dim key As Integer = rnd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + key.ToString("00000"), "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' MsgBoxの代用（表示したいメッセージが文字列の場合は必ずこちらを使ってください。
    ''' </summary>
    ''' <param name="pMsg1">メッセージの前に表示する文字列を渡します。（MsgBoxのタイトル)</param>
    ''' <param name="pMsg2">実際に表示するメッセージを文字列で渡します</param>
    ''' <remarks>ｼﾝｸﾞﾙｸｫｰﾃｰｼｮﾝやWクォーテーションは入れられないので注意してください。CRやLFは除去します</remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote marks are removed because the message is placed inside a
        ' single-quoted JavaScript string, where a quote would end the string early and a raw line
        ' break would split it. The "\n" in the script is a JavaScript escape, so the alert shows
        ' pMsg1 and pMsg2 on separate lines.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, and ClientScript ignores a second block with the same type and
        ' key. So only the first JMsgBox call in a request reaches the browser. 登録ボタン_Click shows
        ' "登録しました" only after Data_Update succeeded, so it never meets Data_Update's error alert.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
