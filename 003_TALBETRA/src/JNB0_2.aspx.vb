' Serves an ASP.NET page that shows, checks and saves one row of table JISNB, chosen by fiscal
' year, prefecture code and insurer code taken from the session object "Param". On first load,
' Page_Load calls Data_Set, which runs Sql_Select_Set and passes the reader to Gamen_Set;
' Gamen_Set fills fifty numeric text boxes and stores the row's UPDCHK token in Session("UpdChk").
' Saving runs Gamen_Check first, then, inside one transaction, Data_Update(db) and
' Sql_Update_Set_01, ClsKousin.JNB0更, and Data_Set(db) to reload. The UPDCHK token is an
' optimistic-concurrency guard: the UPDATE matches only while the row still holds the token this
' session last read. The check button runs ClsCheck and marks rows with ERR or CHK, and the back
' button either records completion or deletes the row on cancel.
Imports System.Web.UI.WebControls

''' <summary>
''' ASP.NET creates a new instance for each request, so each field below starts empty and is rebuilt
''' in Page_Load from session state; between postbacks, values survive only in the session and in
''' control view state.
''' </summary>
Public Class JNB0画2
    Inherits System.Web.UI.Page

    '---共通クラス
    Dim guserid As String

    '---国保特有
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer      '都道府県番号（東京都=13)
    ''' <summary>
    ''' Shown on screen as three digits ("000" format, e.g. 17 becomes "017"), but placed into SQL
    ''' as a plain integer (17).
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer          '保険者番号（'13105'=17）
    ''' <summary>
    ''' Used only when building gchkkey and when handing keys to ClsCheck; the SQL statements here
    ''' do not filter on it.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                          '年月（'201307')
    ''' <summary>
    ''' Only its year part is used in formatted keys and the PDF name; in SQL the whole Date value
    ''' is concatenated as text.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date                           '年度(2013年度の場合、'2013'を設定')
    ''' <summary>
    ''' Written as two digits ("d2") in gchkkey and copied to ClsCheck; no branch in this page
    ''' depends on it.
    ''' </summary>
    Dim gdiv As Integer                              '入力画面（'1'=QB0画面)
    ''' <summary>
    ''' Redirect target for the back button; an empty string sends the user to JMENU1.aspx instead.
    ''' </summary>
    Dim gmenu As String                             '発射メニュー

    ''' <summary>
    ''' These six values are copied from the session struct on each request. Data_Check changes
    ''' pm.gikbn1 in the struct directly, not this field, so a new value reaches later requests only
    ''' through Session("Param").
    ''' </summary>
    Dim gikbn1 As Integer                   'ﾚﾎﾟｰﾄ用
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Concatenation of fixed-width keys; see the example where it is built in Page_Load.
    ''' </summary>
    Dim gchkkey As String

    ''' <summary>
    ''' Nine slots (indices 0 to 8). Slot 0 holds the token about to be written and slot 1 holds the
    ''' token the row is expected to hold now. Slot 2 is only copied and restored by the register
    ''' button. The array lives in Session("UpdChk") so it survives postbacks.
    ''' </summary>
    Dim gupdchk() As String = New String(8) {}   '更新チェック用
    ''' <summary>
    ''' Shared helper for wareki dates, master lookups and logging, created once per request.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the struct stored in Session("Param"); the empty default is in use
    ''' only until then.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    ''' <summary>
    ''' Runs on every request. Restores keys and the concurrency token from the session first, then
    ''' does the screen setup and data load only on the first, non-postback request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッションチェック
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the request, so the field copies below
            ' never run with the empty default struct.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ      '都道府県番号（東京都=13)
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ          '保険者番号（'13105'=17）
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                          '年月（'201307')
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                           '年度(2013年度の場合、'2013'を設定')
        gdiv = pm.gdiv                              '入力画面（'1'=QB0画面)
        gmenu = pm.gmenu                             '発射メニュー
        gikbn1 = pm.gikbn1                  '汎用
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' Example: year 2013, month 2013-07, prefecture 13, insurer 17 and gdiv 1 give "2013" &
        ' "201307" & "13" & "017" & "01" = "20132013071301701", always 17 characters for
        ' four-digit years.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' On a postback, the token read at first load (or written by the last save) comes back
        ' from the session. Without it, slot 1 would be Nothing and the UPDATE's UPDCHK condition
        ' would never match the row.
        If Session("UpdChk") IsNot Nothing Then     '更新チェック用
            gupdchk = Session("UpdChk")
        End If

        ' The confirm text set here stays in view state. 戻るボタン_Click later compares it with "" to
        ' tell whether the data was saved, so changing this string or clearing it elsewhere
        ' changes the back button's behaviour.
        If IsPostBack = False Then  ' 初期処理

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"


            ' With gLock = 1 the page is read-only: saving and checking are hidden, and clearing
            ' the confirm text makes the back handler skip its confirm prompt.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If


            NENDO.Visible = False 'V3.9.2ﾈﾝﾄﾞ表示を消す
            ' Each input box selects its whole text on focus, so typing replaces the formatted
            ' value (e.g. "1,234") instead of inserting into it.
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
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0094.Attributes.Add("onfocus", "this.select();")
            J0095.Attributes.Add("onfocus", "this.select();")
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
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
            J0064.Attributes.Add("onfocus", "this.select();")
            J0065.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0074.Attributes.Add("onfocus", "this.select();")
            J0075.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0104.Attributes.Add("onfocus", "this.select();")
            J0105.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0084.Attributes.Add("onfocus", "this.select();")
            J0085.Attributes.Add("onfocus", "this.select();")
            Text001.Attributes.Add("onfocus", "this.select();")


            ' The NENDO label still receives the wareki year even though it is hidden on the next
            ' line; only 見出し shows the year to the user.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False 'V3.9.2ﾈﾝﾄﾞ表示を消す
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & ChrW(12288) & "国民健康保険事業年報Ｂ表（１）［実績報告用］"
            ' Two-digit text, e.g. 13 becomes "13" and 5 becomes "05". This text is reused
            ' unquoted in the lookup condition, so "05" compares numerically as 5.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name lookup needs both codes, because an insurer code is matched
            ' together with its prefecture code (e.g. "HCD = 017 and TCD = 13").
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' Loads the stored row into the boxes. If no row matches, the boxes keep their markup
            ' defaults and no token is read, leaving slot 1 as restored from the session.
            Data_Set()
            ' Looks two levels deep for the first visible, editable TextBox. Exit For leaves only
            ' the inner loop, so the search carries on into the next top-level control. The
            ' members are reached by late binding (ctl and c are Object).
            For Each ctl In Page.Controls

                For Each c In ctl.Controls
                    If c.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If c.Visible = True And c.ReadOnly = False Then
                            c.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

    End Sub


    ''' <summary>
    ''' Variant of the load that uses the caller's open connection and transaction, so it sees rows
    ''' the same transaction has just updated. It does not disconnect, and it returns True or
    ''' throws.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim rd As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim rtn As Boolean = False
        Dim sMsg As String = System.Reflection.MethodBase.GetCurrentMethod().Name   'ログ用メソッド名取得

        sql = Sql_Select_Set()

        Try

            ' A matching row refills the boxes and overwrites gupdchk with that row's token.
            ' Called right after an update in the same transaction, this makes slot 1 equal the
            ' token just written.
            rd = db.ExecuteSql2(sql, -1)
            If rd.HasRows Then
                rd.Read()
                Gamen_Set(rd)
            End If

            rd.Dispose()
            rtn = True

        Catch ex As Exception
            If rd IsNot Nothing Then rd.Dispose()
            Dim uip = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ubn = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, uip, ubn, guserid, "JNB0画2", sMsg, ex.Source, ex.Message))
            ' Rethrowing after logging lets the caller's Catch roll the whole transaction back,
            ' instead of committing with a failed reload.
            Throw ex
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Standalone load used on first display. It opens and closes its own connection, and it
    ''' reports failures as a browser alert, returning False instead of throwing.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim rd As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Dim rtn As Boolean = False


        sql = Sql_Select_Set()

        Try

            ' The Finally below disconnects even when Connect or the query fails, and the reader
            ' is disposed first, if one was created.
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            rd = db.ExecuteSql2(sql, -1)
            If rd.HasRows Then
                rd.Read()
                Gamen_Set(rd)
            End If

            rtn = True

        Catch ex As Exception
            ' Errors go to the page's single alert script; the boxes stay as they were when the
            ' failure happened.
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not rd Is Nothing Then rd.Dispose()
            db.Disconnect()
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Writes the screen values with the caller's connection, so the caller owns the transaction.
    ''' On success the new token becomes the expected token in the session; on any failure it logs
    ''' and rethrows.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim sql As String = ""
        Dim rtn As Boolean = False
        Dim sMsg As String = System.Reflection.MethodBase.GetCurrentMethod().Name   'ログ用メソッド名取得
        ' A single DateTime.Now feeds both the seconds text and the milliseconds, so the two parts
        ' of the token come from the same instant.
        Dim udatetime As DateTime = DateTime.Now
        ' New concurrency token. The 19-character "yyyy/MM/dd HH:mm:ss" text has the millisecond
        ' value appended as 3 digits, then is cut to 20 characters. Example: 10:20:30 with 457 ms
        ' gives "2013/07/15 10:20:30457", which becomes "2013/07/15 10:20:304". With 7 ms it ends
        ' in "300", so the 20th character is always the tenths of a second.
        gupdchk(0) = udatetime.ToString("yyyy/MM/dd HH:mm:ss") & udatetime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            sql = Sql_Update_Set_01()
            ' ExecuteSql5's result is taken as the count of changed rows. Zero means no row still
            ' had the old UPDCHK, meaning another session saved first (or the row is gone), and
            ' that is reported as a conflict.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' After a successful write the row holds slot 0's token, so that token becomes the one
            ' the next save must match.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            rtn = True

        Catch ex As Exception
            Dim uip = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ubn = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, uip, ubn, guserid, "JNB0画2", sMsg, ex.Source, ex.Message))
            ' Throw reaches 登録ボタン_Click, which rolls back and restores the session token that was
            ' overwritten above.
            Throw ex

        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Self-contained save with its own connection and transaction: connect, begin, update, commit.
    ''' The concurrency rule is the same as in the overload taking a connection, but failures are
    ''' shown as an alert and return False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim sql As String = ""

        Dim db As New OdbcDbIf
        Dim rtn As Boolean = False
        ' Set only after Connect succeeds, so a failed connection skips the rollback and
        ' disconnect in the Catch.
        Dim flg As Boolean = False

        Dim udatetime As DateTime = DateTime.Now
        gupdchk(0) = udatetime.ToString("yyyy/MM/dd HH:mm:ss") & udatetime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            db.Connect("kokuho", "kokuho", "kokuho", -1)
            flg = True
            ' The token update and the session write happen only after commit; a failure before
            ' commit leaves slot 1 at the old token.
            db.BeginTransaction()
            sql = Sql_Update_Set_01()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            db.CommitTransaction()
            db.Disconnect()

            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            rtn = True
        Catch ex As Exception
            If flg = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' Any error, including the other-user conflict, becomes a browser alert, and the
            ' method returns False.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Runs the external consistency check on the stored data, not on the text boxes. It marks rows
    ''' with ERR or CHK, focuses the first marked row, and opens the error print window.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim rtn As Boolean = False
        ' Open is paired with Close in the Finally, so the check object is closed even when a
        ' check step throws.
        Dim cHACK As New ClsCheck
        cHACK.Open()

        ' The check object gets the same keys that select this page's row; it does not read them
        ' from the session itself.
        cHACK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cHACK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cHACK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cHACK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cHACK.gdiv = gdiv

        Dim FocusCtl As TextBox = Nothing
        Try
            ' Markers are cleared first so a row fixed since the last check loses its old ERR or
            ' CHK mark.
            J0011MK.Text = ""
            J0021MK.Text = ""
            J0031MK.Text = ""
            J0041MK.Text = ""
            J0051MK.Text = ""
            J0061MK.Text = ""
            J0071MK.Text = ""
            J0081MK.Text = ""
            J0091MK.Text = ""
            J0101MK.Text = ""

            FocusCtl = Nothing

            'チェック結果をワークに設定
            cHACK.HJERR削()
            cHACK.HJERRW削()
            cHACK.JNB0CHK(0)
            cHACK.HJERR作(13)

            'エラーチェックの実行
            If cHACK.Exist(1, "EJ0B001", "HJERR", "ERRCD", "正誤 = '×' ") Or cHACK.Exist(1, "EJ0B010", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0011MK.Text = "ERR"
                If FocusCtl Is Nothing Then FocusCtl = J0011
            End If
            If cHACK.Exist(1, "EJ0B002", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
                If FocusCtl Is Nothing Then FocusCtl = J0021
            End If
            ' A '△' result only warns: it sets CHK, unless row 2 already shows ERR from the
            ' previous check, so ERR always outranks CHK.
            If cHACK.Exist(1, "EJ0B011", "HJERR", "ERRCD", "正誤 = '△' ") Then
                If J0021MK.Text = "" Then
                    J0021MK.Text = "CHK"
                End If
                If FocusCtl Is Nothing Then FocusCtl = J0021
            End If
            If cHACK.Exist(1, "EJ0B003", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0031MK.Text = "ERR"
                If FocusCtl Is Nothing Then FocusCtl = J0031
            End If
            If cHACK.Exist(1, "EJ0B004", "HJERR", "ERRCD", "正誤 = '×' ") Or cHACK.Exist(1, "EJ0B012", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0041MK.Text = "ERR"
                If FocusCtl Is Nothing Then FocusCtl = J0041
            End If
            If cHACK.Exist(1, "EJ0B005", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0051MK.Text = "ERR"
                If FocusCtl Is Nothing Then FocusCtl = J0051
            End If
            If cHACK.Exist(1, "EJ0B006", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0061MK.Text = "ERR"
                If FocusCtl Is Nothing Then FocusCtl = J0061
            End If
            If cHACK.Exist(1, "EJ0B007", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0071MK.Text = "ERR"
                If FocusCtl Is Nothing Then FocusCtl = J0071
            End If
            ' Rows are tested in the order 1, 2, 3, 4, 5, 6, 7, 10, 8, 9, and FocusCtl keeps the
            ' first hit. Example: errors on rows 10 and 8 put focus on J0101.
            If cHACK.Exist(1, "EJ0B013", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
                If FocusCtl Is Nothing Then FocusCtl = J0101
            End If
            If cHACK.Exist(1, "EJ0B008", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0081MK.Text = "ERR"
                If FocusCtl Is Nothing Then FocusCtl = J0081
            End If
            If cHACK.Exist(1, "EJ0B009", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0091MK.Text = "ERR"
                If FocusCtl Is Nothing Then FocusCtl = J0091
            End If

            If FocusCtl IsNot Nothing Then FocusCtl.Focus()
            ' The value is stored back into Session("Param") before the popup opens, so the next
            ' request in this session, such as the opened page, sees gikbn1 = 2.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The popup is registered even when no marker was set, so the print window opens after
            ' every check that completes without an exception.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            rtn = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            cHACK.Close()
        End Try
        Return rtn

    End Function

    ''' <summary>
    ''' Builds a SELECT with every input column aliased with a "tb1_" prefix; Gamen_Set reads the
    ''' columns by exactly these aliases, so renaming one here means renaming it there too.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sql As String = ""

        sql = "select "

        sql += " tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0013 as tb1_J0013"
        sql += ",tb1.J0014 as tb1_J0014"
        sql += ",tb1.J0015 as tb1_J0015"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0021 as tb1_J0021"
        sql += ",tb1.J0022 as tb1_J0022"
        sql += ",tb1.J0023 as tb1_J0023"
        sql += ",tb1.J0024 as tb1_J0024"
        sql += ",tb1.J0025 as tb1_J0025"
        sql += ",tb1.J0031 as tb1_J0031"
        sql += ",tb1.J0032 as tb1_J0032"
        sql += ",tb1.J0033 as tb1_J0033"
        sql += ",tb1.J0034 as tb1_J0034"
        sql += ",tb1.J0035 as tb1_J0035"
        sql += ",tb1.J0041 as tb1_J0041"
        sql += ",tb1.J0042 as tb1_J0042"
        sql += ",tb1.J0043 as tb1_J0043"
        sql += ",tb1.J0044 as tb1_J0044"
        sql += ",tb1.J0045 as tb1_J0045"
        sql += ",tb1.J0052 as tb1_J0052"
        sql += ",tb1.J0053 as tb1_J0053"
        sql += ",tb1.J0054 as tb1_J0054"
        sql += ",tb1.J0055 as tb1_J0055"
        sql += ",tb1.J0051 as tb1_J0051"
        sql += ",tb1.J0061 as tb1_J0061"
        sql += ",tb1.J0062 as tb1_J0062"
        sql += ",tb1.J0063 as tb1_J0063"
        sql += ",tb1.J0064 as tb1_J0064"
        sql += ",tb1.J0065 as tb1_J0065"
        sql += ",tb1.J0071 as tb1_J0071"
        sql += ",tb1.J0072 as tb1_J0072"
        sql += ",tb1.J0073 as tb1_J0073"
        sql += ",tb1.J0074 as tb1_J0074"
        sql += ",tb1.J0075 as tb1_J0075"
        sql += ",tb1.J0081 as tb1_J0081"
        sql += ",tb1.J0082 as tb1_J0082"
        sql += ",tb1.J0083 as tb1_J0083"
        sql += ",tb1.J0084 as tb1_J0084"
        sql += ",tb1.J0085 as tb1_J0085"
        sql += ",tb1.J0095 as tb1_J0095"
        sql += ",tb1.J0094 as tb1_J0094"
        sql += ",tb1.J0093 as tb1_J0093"
        sql += ",tb1.J0092 as tb1_J0092"
        sql += ",tb1.J0091 as tb1_J0091"
        sql += ",tb1.J0101 as tb1_J0101"
        sql += ",tb1.J0102 as tb1_J0102"
        sql += ",tb1.J0103 as tb1_J0103"
        sql += ",tb1.J0104 as tb1_J0104"
        sql += ",tb1.J0105 as tb1_J0105"
        sql += ",tb1.UPDCHK as tb1_UPDCHK"

        sql += " from JISNB as tb1"
        ' gﾈﾝﾄﾞ is a Date, so & inserts VB's default culture-dependent date text, not "yyyy". The
        ' UPDATE and the DELETE build NENDO the same way, so all three statements match the same
        ' rows.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sql += "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        sql += ";"
        Return sql
    End Function


    ''' <summary>
    ''' Copies one reader row into the boxes and makes that row's UPDCHK the expected token. The
    ''' reader must already be on a row (Read called), or the column access throws.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean

        ' The pattern adds thousands separators and always shows at least one digit, and
        ' fractional digits are rounded away. Example: 1234567 shows "1,234,567", 0 shows "0", and
        ' a NULL column shows "0".
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
        J0014.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
        J0015.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")
        J0023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")
        J0024.Text = IIf(IsDBNull(Rd("tb1_J0024")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0024")), "0")
        J0025.Text = IIf(IsDBNull(Rd("tb1_J0025")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0")
        J0031.Text = IIf(IsDBNull(Rd("tb1_J0031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")
        J0032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        J0033.Text = IIf(IsDBNull(Rd("tb1_J0033")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")
        J0034.Text = IIf(IsDBNull(Rd("tb1_J0034")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0034")), "0")
        J0035.Text = IIf(IsDBNull(Rd("tb1_J0035")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0")
        J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0093.Text = IIf(IsDBNull(Rd("tb1_J0093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")
        J0094.Text = IIf(IsDBNull(Rd("tb1_J0094")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0094")), "0")
        J0095.Text = IIf(IsDBNull(Rd("tb1_J0095")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")
        J0041.Text = IIf(IsDBNull(Rd("tb1_J0041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")
        J0042.Text = IIf(IsDBNull(Rd("tb1_J0042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J0043.Text = IIf(IsDBNull(Rd("tb1_J0043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")
        J0044.Text = IIf(IsDBNull(Rd("tb1_J0044")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0044")), "0")
        J0045.Text = IIf(IsDBNull(Rd("tb1_J0045")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0")
        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0053.Text = IIf(IsDBNull(Rd("tb1_J0053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        J0054.Text = IIf(IsDBNull(Rd("tb1_J0054")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0054")), "0")
        J0055.Text = IIf(IsDBNull(Rd("tb1_J0055")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0")
        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0063.Text = IIf(IsDBNull(Rd("tb1_J0063")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")
        J0064.Text = IIf(IsDBNull(Rd("tb1_J0064")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0064")), "0")
        J0065.Text = IIf(IsDBNull(Rd("tb1_J0065")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0065")), "0")
        J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        J0074.Text = IIf(IsDBNull(Rd("tb1_J0074")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0074")), "0")
        J0075.Text = IIf(IsDBNull(Rd("tb1_J0075")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")
        J0101.Text = IIf(IsDBNull(Rd("tb1_J0101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(IsDBNull(Rd("tb1_J0102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0103.Text = IIf(IsDBNull(Rd("tb1_J0103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")
        J0104.Text = IIf(IsDBNull(Rd("tb1_J0104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0104")), "0")
        J0105.Text = IIf(IsDBNull(Rd("tb1_J0105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")
        J0081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J0083.Text = IIf(IsDBNull(Rd("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        J0084.Text = IIf(IsDBNull(Rd("tb1_J0084")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0084")), "0")
        J0085.Text = IIf(IsDBNull(Rd("tb1_J0085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")

        年１.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年"

        ' Slot 0 is cleared so no earlier, unwritten token lingers; slot 1 takes the value now in
        ' the database, which the next UPDATE must match.
        gupdchk(0) = ""     '更新チェック用
        gupdchk(1) = Rd("tb1_UPDCHK")

        Session("UpdChk") = gupdchk
        Return True

    End Function


    ''' <summary>
    ''' Returns True only when every box holds a number. It also rewrites each box: full-width to
    ''' half-width, then to the grouped display format. Any invalid box is reset to "0" and the
    ''' first one in check order gets focus.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        Dim rtn As Boolean = False
        Dim FocusCtl As TextBox = Nothing

        ' Narrow turns full-width input into half-width, e.g. "１，２３４" becomes "1,234", so
        ' Japanese-IME digits parse as numbers.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow, 0)
        ' TryParse's default style accepts thousands separators, a sign and a decimal point, so
        ' text already shown as "1,234" passes again. Empty or non-numeric text fails.
        If Decimal.TryParse(J0011.Text, Nothing) = False Then
            ' The integer 0 becomes the text "0". Because rtn is already True after the first
            ' failure, focus stays on the first bad box, but every later bad box is still reset to
            ' "0".
            J0011.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0011
            End If
        Else
            ' Reformats valid input, e.g. "1234" becomes "1,234", so the screen always shows the
            ' same layout Gamen_Set produces.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0012.Text, Nothing) = False Then
            J0012.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        J0013.Text = StrConv(J0013.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0013.Text, Nothing) = False Then
            J0013.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0013
            End If
        Else
            J0013.Text = String.Format("{0:###,###,###,##0}", CDec(J0013.Text))
        End If
        J0014.Text = StrConv(J0014.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0014.Text, Nothing) = False Then
            J0014.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0014
            End If
        Else
            J0014.Text = String.Format("{0:###,###,###,##0}", CDec(J0014.Text))
        End If
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0015.Text, Nothing) = False Then
            J0015.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        '2
        J0021.Text = StrConv(J0021.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0021.Text, Nothing) = False Then
            J0021.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0021
            End If
        Else
            J0021.Text = String.Format("{0:###,###,###,##0}", CDec(J0021.Text))
        End If
        J0022.Text = StrConv(J0022.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0022.Text, Nothing) = False Then
            J0022.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0022
            End If
        Else
            J0022.Text = String.Format("{0:###,###,###,##0}", CDec(J0022.Text))
        End If
        J0023.Text = StrConv(J0023.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0023.Text, Nothing) = False Then
            J0023.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0023
            End If
        Else
            J0023.Text = String.Format("{0:###,###,###,##0}", CDec(J0023.Text))
        End If
        J0024.Text = StrConv(J0024.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0024.Text, Nothing) = False Then
            J0024.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0024
            End If
        Else
            J0024.Text = String.Format("{0:###,###,###,##0}", CDec(J0024.Text))
        End If
        J0025.Text = StrConv(J0025.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0025.Text, Nothing) = False Then
            J0025.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0025
            End If
        Else
            J0025.Text = String.Format("{0:###,###,###,##0}", CDec(J0025.Text))
        End If
        '3
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0031.Text, Nothing) = False Then
            J0031.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0032.Text, Nothing) = False Then
            J0032.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0033.Text = StrConv(J0033.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0033.Text, Nothing) = False Then
            J0033.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0033
            End If
        Else
            J0033.Text = String.Format("{0:###,###,###,##0}", CDec(J0033.Text))
        End If
        J0034.Text = StrConv(J0034.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0034.Text, Nothing) = False Then
            J0034.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0034
            End If
        Else
            J0034.Text = String.Format("{0:###,###,###,##0}", CDec(J0034.Text))
        End If
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0035.Text, Nothing) = False Then
            J0035.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        '9.1
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0091.Text, Nothing) = False Then
            J0091.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        '9.2
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0092.Text, Nothing) = False Then
            J0092.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        '9.3
        J0093.Text = StrConv(J0093.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0093.Text, Nothing) = False Then
            J0093.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0093
            End If
        Else
            J0093.Text = String.Format("{0:###,###,###,##0}", CDec(J0093.Text))
        End If
        '9.4
        J0094.Text = StrConv(J0094.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0094.Text, Nothing) = False Then
            J0094.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0094
            End If
        Else
            J0094.Text = String.Format("{0:###,###,###,##0}", CDec(J0094.Text))
        End If
        '9.5
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0095.Text, Nothing) = False Then
            J0095.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If



        '4.1
        J0041.Text = StrConv(J0041.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0041.Text, Nothing) = False Then
            J0041.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0041
            End If
        Else
            J0041.Text = String.Format("{0:###,###,###,##0}", CDec(J0041.Text))
        End If
        '4.2
        J0042.Text = StrConv(J0042.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0042.Text, Nothing) = False Then
            J0042.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0042
            End If
        Else
            J0042.Text = String.Format("{0:###,###,###,##0}", CDec(J0042.Text))
        End If
        '4.3
        J0043.Text = StrConv(J0043.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0043.Text, Nothing) = False Then
            J0043.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0043
            End If
        Else
            J0043.Text = String.Format("{0:###,###,###,##0}", CDec(J0043.Text))
        End If
        '4.4
        J0044.Text = StrConv(J0044.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0044.Text, Nothing) = False Then
            J0044.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0044
            End If
        Else
            J0044.Text = String.Format("{0:###,###,###,##0}", CDec(J0044.Text))
        End If
        '4.5
        J0045.Text = StrConv(J0045.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0045.Text, Nothing) = False Then
            J0045.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0045
            End If
        Else
            J0045.Text = String.Format("{0:###,###,###,##0}", CDec(J0045.Text))
        End If

        '5.1
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0051.Text, Nothing) = False Then
            J0051.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        '5.2
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0052.Text, Nothing) = False Then
            J0052.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        '5.3
        J0053.Text = StrConv(J0053.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0053.Text, Nothing) = False Then
            J0053.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0053
            End If
        Else
            J0053.Text = String.Format("{0:###,###,###,##0}", CDec(J0053.Text))
        End If
        '5.4
        J0054.Text = StrConv(J0054.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0054.Text, Nothing) = False Then
            J0054.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0054
            End If
        Else
            J0054.Text = String.Format("{0:###,###,###,##0}", CDec(J0054.Text))
        End If
        '5.5
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0055.Text, Nothing) = False Then
            J0055.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If

        '6.1
        J0061.Text = StrConv(J0061.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0061.Text, Nothing) = False Then
            J0061.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0061
            End If
        Else
            J0061.Text = String.Format("{0:###,###,###,##0}", CDec(J0061.Text))
        End If
        '6.2
        J0062.Text = StrConv(J0062.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0062.Text, Nothing) = False Then
            J0062.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0062
            End If
        Else
            J0062.Text = String.Format("{0:###,###,###,##0}", CDec(J0062.Text))
        End If
        '6.3
        J0063.Text = StrConv(J0063.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0063.Text, Nothing) = False Then
            J0063.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0063
            End If
        Else
            J0063.Text = String.Format("{0:###,###,###,##0}", CDec(J0063.Text))
        End If
        '6.4
        J0064.Text = StrConv(J0064.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0064.Text, Nothing) = False Then
            J0064.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0064
            End If
        Else
            J0064.Text = String.Format("{0:###,###,###,##0}", CDec(J0064.Text))
        End If
        '6.5
        J0065.Text = StrConv(J0065.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0065.Text, Nothing) = False Then
            J0065.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0065
            End If
        Else
            J0065.Text = String.Format("{0:###,###,###,##0}", CDec(J0065.Text))
        End If

        '7.1
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0071.Text, Nothing) = False Then
            J0071.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        '7.2
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0072.Text, Nothing) = False Then
            J0072.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        '7.3
        J0073.Text = StrConv(J0073.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0073.Text, Nothing) = False Then
            J0073.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0073
            End If
        Else
            J0073.Text = String.Format("{0:###,###,###,##0}", CDec(J0073.Text))
        End If
        '7.4
        J0074.Text = StrConv(J0074.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0074.Text, Nothing) = False Then
            J0074.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0074
            End If
        Else
            J0074.Text = String.Format("{0:###,###,###,##0}", CDec(J0074.Text))
        End If
        '7.5
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0075.Text, Nothing) = False Then
            J0075.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If

        '10.1
        J0101.Text = StrConv(J0101.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0101.Text, Nothing) = False Then
            J0101.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0101
            End If
        Else
            J0101.Text = String.Format("{0:###,###,###,##0}", CDec(J0101.Text))
        End If
        '10.2
        J0102.Text = StrConv(J0102.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0102.Text, Nothing) = False Then
            J0102.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0102
            End If
        Else
            J0102.Text = String.Format("{0:###,###,###,##0}", CDec(J0102.Text))
        End If
        '10.3
        J0103.Text = StrConv(J0103.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0103.Text, Nothing) = False Then
            J0103.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0103
            End If
        Else
            J0103.Text = String.Format("{0:###,###,###,##0}", CDec(J0103.Text))
        End If
        '10.4
        J0104.Text = StrConv(J0104.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0104.Text, Nothing) = False Then
            J0104.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0104
            End If
        Else
            J0104.Text = String.Format("{0:###,###,###,##0}", CDec(J0104.Text))
        End If
        '10.5
        J0105.Text = StrConv(J0105.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0105.Text, Nothing) = False Then
            J0105.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0105
            End If
        Else
            J0105.Text = String.Format("{0:###,###,###,##0}", CDec(J0105.Text))
        End If


        '8.1
        J0081.Text = StrConv(J0081.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0081.Text, Nothing) = False Then
            J0081.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0081
            End If
        Else
            J0081.Text = String.Format("{0:###,###,###,##0}", CDec(J0081.Text))
        End If
        '8.2
        J0082.Text = StrConv(J0082.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0082.Text, Nothing) = False Then
            J0082.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0082
            End If
        Else
            J0082.Text = String.Format("{0:###,###,###,##0}", CDec(J0082.Text))
        End If
        '8.3
        J0083.Text = StrConv(J0083.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0083.Text, Nothing) = False Then
            J0083.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0083
            End If
        Else
            J0083.Text = String.Format("{0:###,###,###,##0}", CDec(J0083.Text))
        End If
        '8.4
        J0084.Text = StrConv(J0084.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0084.Text, Nothing) = False Then
            J0084.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0084
            End If
        Else
            J0084.Text = String.Format("{0:###,###,###,##0}", CDec(J0084.Text))
        End If
        '8.5
        J0085.Text = StrConv(J0085.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0085.Text, Nothing) = False Then
            J0085.Text = 0
            If rtn = False Then
                rtn = True
                FocusCtl = J0085
            End If
        Else
            J0085.Text = String.Format("{0:###,###,###,##0}", CDec(J0085.Text))
        End If


        ' rtn here means "a problem was found", the opposite of the return value; FocusCtl is
        ' always set when rtn is True, so the Focus call has a target.
        If rtn = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            FocusCtl.Focus()
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Builds the UPDATE from the box texts. Gamen_Check must run first, because Decimal.Parse
    ''' throws on any text it did not already validate and normalise.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim sql As String = ""


        sql = "UPDATE JISNB SET "

        ' Parse removes the display separators, e.g. "1,234" becomes the SQL literal 1234.
        sql += " J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        sql += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        sql += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString()
        sql += ",J0014 =  " & Decimal.Parse(J0014.Text).ToString()
        sql += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString()
        sql += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString()
        sql += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()
        sql += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString()
        sql += ",J0024 =  " & Decimal.Parse(J0024.Text).ToString()
        sql += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString()
        sql += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        sql += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()
        sql += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString()
        sql += ",J0034 =  " & Decimal.Parse(J0034.Text).ToString()
        sql += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString()
        sql += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        sql += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        sql += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString()
        sql += ",J0094 =  " & Decimal.Parse(J0094.Text).ToString()
        sql += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString()
        sql += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString()
        sql += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString()
        sql += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString()
        sql += ",J0044 =  " & Decimal.Parse(J0044.Text).ToString()
        sql += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString()
        sql += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        sql += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString()
        sql += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString()
        sql += ",J0054 =  " & Decimal.Parse(J0054.Text).ToString()
        sql += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString()
        sql += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        sql += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()
        sql += ",J0063 =  " & Decimal.Parse(J0063.Text).ToString()
        sql += ",J0064 =  " & Decimal.Parse(J0064.Text).ToString()
        sql += ",J0065 =  " & Decimal.Parse(J0065.Text).ToString()
        sql += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()
        sql += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString()
        sql += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString()
        sql += ",J0074 =  " & Decimal.Parse(J0074.Text).ToString()
        sql += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString()
        sql += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString()
        sql += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString()
        sql += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString()
        sql += ",J0104 =  " & Decimal.Parse(J0104.Text).ToString()
        sql += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString()
        sql += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString()
        sql += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString()
        sql += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString()
        sql += ",J0084 =  " & Decimal.Parse(J0084.Text).ToString()
        sql += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString()


        ' Slot 0 must already hold the new token from Data_Update; an empty slot 0 would write an
        ' empty UPDCHK.
        sql += ",UPDCHK = '" & gupdchk(0) & "'"

        sql += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql += "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sql += "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        ' Optimistic-concurrency guard: the row changes only if UPDCHK still equals the token this
        ' session read or last wrote. After another session's save, the condition matches nothing
        ' and Data_Update reports a conflict.
        sql += " AND UPDCHK = '" & gupdchk(1) & "'"

        sql += ";"

        Return sql

    End Function

    ''' <summary>
    ''' Checking does not save or validate the boxes first; it works from what ClsCheck reads.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' Saves in one transaction: update the row, run the ClsKousin step with the same connection,
    ''' then reload the row. Only if all three succeed is the work committed and the back-button
    ''' confirm removed.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        Dim db As New OdbcDbIf
        ' Holds a copy of the token slots taken before Data_Update changes them, used to restore
        ' the session if anything later fails.
        Dim strupdchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim sMsg As String = System.Reflection.MethodBase.GetCurrentMethod().Name   'ログ用メソッド名取得

        ' When validation fails, no connection is opened and nothing is written; Gamen_Check has
        ' already shown the alert and set focus.
        If Gamen_Check() = True Then

            strupdchk(0) = gupdchk(0)
            strupdchk(1) = gupdchk(1)
            strupdchk(2) = gupdchk(2)

            Try
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                db.BeginTransaction()
                ' The Boolean result is ignored because this overload signals failure only by
                ' throwing into the Catch below.
                Data_Update(db)
                ' ClsKousin gets the same connection, so its changes commit or roll back together
                ' with the row update.
                Dim cKOUSIN As New ClsKousin(db)
                cKOUSIN.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                cKOUSIN.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cKOUSIN.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cKOUSIN.JNB0更(0)
                ' Reloading inside the transaction refreshes the screen from the saved row and
                ' sets slot 1 to the token just written.
                Data_Set(db)
                db.CommitTransaction()
                戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                ' Data_Update had already put the new token in slot 1 and the session, but the
                ' rollback leaves the old token in the database. Restoring slot 1 lets the next
                ' save match the row again.
                gupdchk(0) = String.Empty
                gupdchk(1) = strupdchk(1)
                gupdchk(2) = strupdchk(2)
                Session("UpdChk") = gupdchk

                ' Every statement since BeginTransaction is undone, including the ClsKousin step,
                ' so the row and its token stay as they were.
                db.RollbackTransaction()
                Dim uip = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim ubn = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, uip, ubn, guserid, "JNB0画2", sMsg, ex.Source, ex.Message))

                JMsgBox(sMsg, ex.Message)
            Finally
                db.Disconnect()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Opens the spec PDF for the fiscal year, e.g. year 2013 gives "PDF/J0B0001K_2013.pdf".
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/J0B0001K_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Three outcomes: a locked screen returns at once; a saved screen runs the ClsJan step and
    ''' logs; an unsaved screen may delete the row and logs a cancel. Every path then redirects to
    ''' gmenu or JMENU1.aspx.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        ' Redirect ends the request here, so a locked screen never reaches the delete branch.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' The confirm text is empty after a successful save, so an empty value selects the
        ' completion path, and any other value means the user confirmed leaving without saving.
        If 戻るボタン.OnClientClick = "" Then
            Dim sw As New ClsJan
            ' Receives the year and both codes plus fixed numeric arguments; its effect is defined
            ' in ClsJan.
            sw.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　年報Ｂ", "")
        Else
            Dim db As New OdbcDbIf
            ' The key parts are built exactly as in the SELECT and UPDATE, so the DELETE targets
            ' the same row this page loaded.
            Dim sqlst As String = "Delete From JISNB Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The row is deleted only when the FLG03 lookup in 実績有無表 returns 0; otherwise it is
            ' kept and only the cancel is logged.
            If cm.Refer2("実績有無表", "FLG03", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    db.ExecuteSql5(sqlst, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　年報Ｂ（キャンセル）", "")
        End If

        ' Reached on both unlocked paths; an empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If


    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a 900×750 window named pTitle. Pages opened
    ''' with the same title reuse one browser window.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        Dim rnd As New Random()
        ' RegisterStartupScript keeps only the first script for a given type and key, so a random
        ' key (0 to 99998, e.g. 42 gives "Key00042") lets several popups in one response register
        ' separately.
        Dim rndint As Integer = rnd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rndint.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub


    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert. The fixed key "Mess1" means only the
    ''' first call in a request takes effect, and later calls in the same request are ignored.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both quote characters are removed because they would end or split the
        ' JavaScript string literal below; for example, a database error text containing an
        ' apostrophe is shown without it.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' RegisterClientScriptBlock places the script near the top of the form, so the alert can
        ' appear before the rest of the page has rendered.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
