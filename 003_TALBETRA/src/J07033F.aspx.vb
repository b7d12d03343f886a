' Loads, checks and saves one form of 36 rows for one year (gﾈﾝﾄﾞ), prefecture number and insurer
' number taken from the session parameter set. Page_Load copies those parameters into fields on
' every request. On the first request it also configures the text boxes and calls Data_Set, which
' runs the query from Sql_Select_Set and hands each result row to Gamen_Set. Data_Update writes a
' new update-check stamp with two update statements, keeps the stamp in Session("UpdChk") for the
' next postback, and treats a zero result as another user's change. Data_Check has ClsCheck
' rebuild its error records, marks rows ERR or CHK, focuses the first flagged row and opens the
' error print page. The overloads taking an OdbcDbIf use the caller's connection, log failures and
' rethrow, while the parameterless ones open their own connection and report failures through
' JMsgBox.
Option Explicit On
Option Strict On

Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class J07033F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' gikbn2, gikbn3 and gskbn1 to gskbn3 are copied from the same-named members of the session
    ''' parameter pm on every request in Page_Load, so they always hold the current session's values
    ''' rather than anything kept in the page.
    ''' </summary>
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Built in Page_Load from the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, the prefecture
    ''' number, the insurer number and gdiv, each zero-padded; the worked example is at that
    ''' assignment.
    ''' </summary>
    Private gchkkey As String

    ' 抽出パラメーター
    Private guserid As String                                 ' ユーザーＩＤ
    ''' <summary>
    ''' Sql_Select_Set writes the prefecture and insurer numbers unquoted into the WHERE clause,
    ''' Data_Update(db) passes them as query parameters, and Page_Load formats them to 2 and 3
    ''' digits for the header lookups.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ goes only into gchkkey and the ClsCheck instance, while gﾈﾝﾄﾞ is the year key in the
    ''' SQL and the base date from which Data_Check counts the 36 row dates.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' gdiv is passed to ClsCheck and appended to gchkkey. gikbn1 is stored here, but Data_Check
    ''' sets pm.gikbn1 directly before it opens the print page.
    ''' </summary>
    Private gdiv As Integer
    Private gikbn1 As Integer

    ''' <summary>
    ''' NENDO receives the year heading text and is then hidden, J0151 is made read-only, and
    ''' J1011MK is one of the 72 ERR/CHK marker labels that Data_Check clears and sets.
    ''' </summary>
    Protected WithEvents NENDO As Label
    Protected WithEvents J0151 As TextBox
    Protected WithEvents J1011MK As Label

    ''' <summary>
    ''' Loads the record for the current year, prefecture and insurer on its own connection and
    ''' pushes each returned row into the form through Gamen_Set. Returns True when the query
    ''' finished, including when it returned no rows. Any failure, from connecting through filling
    ''' the form, is shown with JMsgBox and gives False instead of an exception, so Page_Load
    ''' carries on rendering.
    ''' </summary>
    Private Function Data_Set() As Boolean
        ' Starts as Nothing, so the Finally block disposes a reader only when ExecuteSql2 actually
        ' returned one.
        Dim dr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False
        sqlstr = Sql_Select_Set()
        Try
            '------------------------
            'データベース接続
            '------------------------
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            dr = db.ExecuteSql2(sqlstr, -1)
            '------------------------
            '一覧にデータをセット
            '------------------------
            If dr.HasRows Then
                '取得された全てのレコードを処理
                While dr.Read()
                    ' Gamen_Set receives the reader positioned on the current row and is called
                    ' once per row, in the order the database returns them. The columns carry the
                    ' tb1_ and tb2_ aliases set in Sql_Select_Set.
                    Call Gamen_Set(dr)
                End While
            End If
            Data_Set = True
        Catch ex As Exception
            ' The error is reported to the user rather than rethrown, so the function ends with
            ' its default result, False.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is released before the connection is closed, in that order, whether or
            ' not the read succeeded.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Runs the same load as Data_Set(), but on a connection the caller has already opened; it
    ''' never connects or disconnects. On failure it writes an error log line and rethrows, so the
    ''' caller, which owns the connection, decides how to recover.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        ' Reflection yields the running method's name, "Data_Set", for the error log entry.
        Dim progname As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        sqlstr = Sql_Select_Set()
        Try
            dr = db.ExecuteSql2(sqlstr, -1)
            '------------------------
            '一覧にデータをセット
            '------------------------
            If dr.HasRows Then
                '取得された全てのレコードを処理
                While dr.Read()
                    Call Gamen_Set(dr)
                End While
            End If
            ' There is no Finally block here, so the reader is disposed on this success path and
            ' separately in the Catch block on the failure path.
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The log line combines the client IP address, the browser name with its version, the
            ' user id, the page name, the method name, the exception source and the message, in
            ' the order cm.ErrorLogMessageFormat takes its placeholders.
            Dim clientIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim clientBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, clientIpAddress, clientBrowser, guserid, "J07033F画", progname, ex.Source, ex.Message))
            ' Throw ex passes the same exception object to the caller, and its stack trace then
            ' starts at this statement.
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Saves the form in one transaction on its own connection. It stamps a new update-check value,
    ''' runs the two update statements and, only after both succeed and commit, records the stamp in
    ''' Session("UpdChk"). An update that returns 0 is treated as a concurrent change and rolls
    ''' everything back. Returns True on success; on any failure the message goes to JMsgBox and the
    ''' default False is returned.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim sqlstr As String = ""
        Dim db As New OdbcDbIf
        ' Becomes True only once Connect has returned, so the Catch block rolls back and
        ' disconnects only a connection that was actually opened.
        Dim TranStart As Boolean = False
        ' DateTime.Now is read once, so the date-time text and the millisecond count below come
        ' from the same instant. Two separate reads could pair one second with the milliseconds of
        ' the next.
        Dim dtNow As DateTime = DateTime.Now
        ' The stamp is written into gupdchk(0) before the Try block, so gupdchk must already be an
        ' array with slots 0 to 2. If it is absent, the failure reaches the caller rather than
        ' JMsgBox.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        ' The stamp is 19 characters of date and time plus the millisecond count padded to 3 digits, so it
        ' is always at least 20 long and Substring cannot throw. Cutting at 20 keeps only the
        ' leading millisecond digit: 457 ms ends in ss4, and 7 ms ends in ss0. The "/" in the
        ' format is the current culture's date separator, so the 19-character part holds only for
        ' one-character separators.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            '------------------------
            'データベース接続
            '------------------------
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            TranStart = True
            '------------------------
            'ＤＢ更新
            '------------------------
            db.BeginTransaction()
            sqlstr = Sql_Update_Set_01()
            ' ExecuteSql5's result is compared with 0. A 0 means the statement changed nothing,
            ' which the message reports as another user having processed the data first, and the
            ' Catch block then rolls back.
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sqlstr = Sql_Update_Set_02()
            ' This is the same check for the second statement. Reaching it means the first
            ' statement succeeded inside the still-open transaction.
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '２ページシートが同じデータを持っているので
            '更新タイミングは同じものとする
            db.CommitTransaction()
            ' On the success path the connection is closed here, after the commit; the Catch block
            ' closes it on the failure path.
            db.Disconnect()
            ' Slots 1 and 2 take the same stamp as slot 0, and the whole array goes into Session
            ' so that Page_Load restores it into gupdchk on the next request. This happens only
            ' after the commit, so a rolled-back save leaves the earlier stamps in Session.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            ' If Connect failed, TranStart is still False, so no rollback or disconnect is tried
            ' on a connection that never opened.
            If TranStart = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The message, including the concurrent-change text thrown above, is shown to the
            ' user, and the function then returns False.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Saves on the caller's connection; it begins, commits and disconnects nothing itself, so any
    ''' transaction and rollback belong to the caller. Besides the row-count tests, it reads the DIV
    ''' 1 row back after the first update to confirm that the new stamp is stored. Failures are
    ''' logged and rethrown.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim sqlstr As String = ""
        Dim progname As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' DateTime.Now is read once and the stamp is cut to 20 characters exactly as in the
        ' parameterless Data_Update, so both overloads produce stamps of the same form.
        Dim dtNow As DateTime = DateTime.Now
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            '------------------------
            'ＤＢ更新
            '------------------------
            sqlstr = Sql_Update_Set_01()
            ' A 0 from the first statement is raised as the concurrent-change error before any
            ' other statement in this method runs.
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F31C Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The second statement runs only after the stamp read-back has passed, so a mismatch
            ' stops the save before this statement is executed.
            sqlstr = Sql_Update_Set_02()
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '２ページシートが同じデータを持っているので
            '更新タイミングは同じものとする
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            ' The log line has the same layout as in Data_Set(db), with the method name from
            ' reflection, and the exception is then rethrown to the caller.
            Dim clientIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim clientBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, clientIpAddress, clientBrowser, guserid, "J07033F画", progname, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Runs the ClsCheck validation for the current key and shows the result on the form. Both
    ''' marker labels of every row are cleared, then set to ERR for rows whose date has a '×' record
    ''' in HJERR, or to CHK for rows with only '△' records. Focus then moves to the J0011 input of
    ''' the lowest ERR row, or failing that the lowest CHK row, before the session parameter is
    ''' updated and the error print page opens. Returns True when all of this ran; exceptions go to
    ''' JMsgBox and give False.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False
        ' ClsCheck works on its own copies of the key values, so they are assigned right after
        ' Open and before any check call. The Finally block closes c.
        Dim c As New ClsCheck
        ' 0 means no row is flagged; otherwise it holds the row number, 1 to 36, that receives
        ' focus. The ERR loop fills it first, so an error row always wins over a warning row.
        Dim ercd As Integer = 0
        Dim x As Integer = 0
        Dim datap As System.Web.UI.WebControls.TextBox
        Dim tuki As Date
        Dim dd As Date
        ' Open is called before the Try block, so if Open throws, the Finally block with c.Close
        ' is not reached and the exception goes to the caller.
        c.Open()
        c.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        c.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        c.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        c.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        c.gdiv = gdiv
        Try
            ' All 72 markers are emptied first because a label keeps its text across postbacks,
            ' and a row that passes now must not keep ERR or CHK from an earlier check. This block
            ' holds the first marker, ending in 0, for rows 1 to 9.
            J1010MK.Text = ""
            J1020MK.Text = ""
            J1030MK.Text = ""
            J1040MK.Text = ""
            J1050MK.Text = ""
            J1060MK.Text = ""
            J1070MK.Text = ""
            J1080MK.Text = ""
            J1090MK.Text = ""

            ' The second marker of each row, ending in 1, is cleared the same way. Both markers of
            ' a row are always set together below.
            J1011MK.Text = ""
            J1021MK.Text = ""
            J1031MK.Text = ""
            J1041MK.Text = ""
            J1051MK.Text = ""
            J1061MK.Text = ""
            J1071MK.Text = ""
            J1081MK.Text = ""
            J1091MK.Text = ""

            ' Group 2 markers follow, for rows 10 to 18.
            J2010MK.Text = ""
            J2020MK.Text = ""
            J2030MK.Text = ""
            J2040MK.Text = ""
            J2050MK.Text = ""
            J2060MK.Text = ""
            J2070MK.Text = ""
            J2080MK.Text = ""
            J2090MK.Text = ""

            J2011MK.Text = ""
            J2021MK.Text = ""
            J2031MK.Text = ""
            J2041MK.Text = ""
            J2051MK.Text = ""
            J2061MK.Text = ""
            J2071MK.Text = ""
            J2081MK.Text = ""
            J2091MK.Text = ""

            ' Group 3 markers cover rows 19 to 27.
            J3010MK.Text = ""
            J3020MK.Text = ""
            J3030MK.Text = ""
            J3040MK.Text = ""
            J3050MK.Text = ""
            J3060MK.Text = ""
            J3070MK.Text = ""
            J3080MK.Text = ""
            J3090MK.Text = ""

            J3011MK.Text = ""
            J3021MK.Text = ""
            J3031MK.Text = ""
            J3041MK.Text = ""
            J3051MK.Text = ""
            J3061MK.Text = ""
            J3071MK.Text = ""
            J3081MK.Text = ""
            J3091MK.Text = ""

            ' Group 4 markers cover rows 28 to 36.
            J4010MK.Text = ""
            J4020MK.Text = ""
            J4030MK.Text = ""
            J4040MK.Text = ""
            J4050MK.Text = ""
            J4060MK.Text = ""
            J4070MK.Text = ""
            J4080MK.Text = ""
            J4090MK.Text = ""

            J4011MK.Text = ""
            J4021MK.Text = ""
            J4031MK.Text = ""
            J4041MK.Text = ""
            J4051MK.Text = ""
            J4061MK.Text = ""
            J4071MK.Text = ""
            J4081MK.Text = ""
            J4091MK.Text = ""


            'ERRポイントの削除
            c.HJERR削()
            c.HJERRW削()
            c.J07033FCHK(0)
            'errセット
            c.HJERR作(1)

            ' The row dates are counted from gﾈﾝﾄﾞ: row x is looked up under the date x days after
            ' it.
            tuki = gﾈﾝﾄﾞ

            ' エラーセット
            For x = 1 To 36
                ' DateAdd with interval "d" adds x whole days, so x = 1 gives the day after gﾈﾝﾄﾞ
                ' and x = 36 gives the 36th day after it. TUKI is matched against these day
                ' offsets, one per row.
                dd = DateAdd("d", CDbl(x), tuki)

                ' dd is joined into the condition text through VB's Date-to-String conversion,
                ' which follows the current culture, so stored TUKI values must compare equal to
                ' that text. Any '×' record for the date marks the row ERR.
                If c.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & dd & "'") = True Then
                    ' Row x maps to group (x - 1) \ 9 + 1 and position (x - 1) Mod 9 + 1, with
                    ' labels J{group}0{position}0MK and J{group}0{position}1MK. For example, x =
                    ' 23 gives group 3 and position 5, so J3050MK and J3051MK.
                    Select Case x
                        Case 1
                            J1010MK.Text = "ERR"
                            J1011MK.Text = "ERR"
                        Case 2
                            J1020MK.Text = "ERR"
                            J1021MK.Text = "ERR"
                        Case 3
                            J1030MK.Text = "ERR"
                            J1031MK.Text = "ERR"
                        Case 4
                            J1040MK.Text = "ERR"
                            J1041MK.Text = "ERR"
                        Case 5
                            J1050MK.Text = "ERR"
                            J1051MK.Text = "ERR"
                        Case 6
                            J1060MK.Text = "ERR"
                            J1061MK.Text = "ERR"
                        Case 7
                            J1070MK.Text = "ERR"
                            J1071MK.Text = "ERR"
                        Case 8
                            J1080MK.Text = "ERR"
                            J1081MK.Text = "ERR"
                        Case 9
                            J1090MK.Text = "ERR"
                            J1091MK.Text = "ERR"

                        ' Rows 10 to 18 restart positions at 1 in group 2; for example, x = 14 is
                        ' position 5, so J2050MK and J2051MK.
                        Case 10
                            J2010MK.Text = "ERR"
                            J2011MK.Text = "ERR"
                        Case 11
                            J2020MK.Text = "ERR"
                            J2021MK.Text = "ERR"
                        Case 12
                            J2030MK.Text = "ERR"
                            J2031MK.Text = "ERR"
                        Case 13
                            J2040MK.Text = "ERR"
                            J2041MK.Text = "ERR"
                        Case 14
                            J2050MK.Text = "ERR"
                            J2051MK.Text = "ERR"
                        Case 15
                            J2060MK.Text = "ERR"
                            J2061MK.Text = "ERR"
                        Case 16
                            J2070MK.Text = "ERR"
                            J2071MK.Text = "ERR"
                        Case 17
                            J2080MK.Text = "ERR"
                            J2081MK.Text = "ERR"
                        Case 18
                            J2090MK.Text = "ERR"
                            J2091MK.Text = "ERR"

                        ' Rows 19 to 27 form group 3 and rows 28 to 36 form group 4, with the same
                        ' position pattern.
                        Case 19
                            J3010MK.Text = "ERR"
                            J3011MK.Text = "ERR"
                        Case 20
                            J3020MK.Text = "ERR"
                            J3021MK.Text = "ERR"
                        Case 21
                            J3030MK.Text = "ERR"
                            J3031MK.Text = "ERR"
                        Case 22
                            J3040MK.Text = "ERR"
                            J3041MK.Text = "ERR"
                        Case 23
                            J3050MK.Text = "ERR"
                            J3051MK.Text = "ERR"
                        Case 24
                            J3060MK.Text = "ERR"
                            J3061MK.Text = "ERR"
                        Case 25
                            J3070MK.Text = "ERR"
                            J3071MK.Text = "ERR"
                        Case 26
                            J3080MK.Text = "ERR"
                            J3081MK.Text = "ERR"
                        Case 27
                            J3090MK.Text = "ERR"
                            J3091MK.Text = "ERR"

                        Case 28
                            J4010MK.Text = "ERR"
                            J4011MK.Text = "ERR"
                        Case 29
                            J4020MK.Text = "ERR"
                            J4021MK.Text = "ERR"
                        Case 30
                            J4030MK.Text = "ERR"
                            J4031MK.Text = "ERR"
                        Case 31
                            J4040MK.Text = "ERR"
                            J4041MK.Text = "ERR"
                        Case 32
                            J4050MK.Text = "ERR"
                            J4051MK.Text = "ERR"
                        Case 33
                            J4060MK.Text = "ERR"
                            J4061MK.Text = "ERR"
                        Case 34
                            J4070MK.Text = "ERR"
                            J4071MK.Text = "ERR"
                        Case 35
                            J4080MK.Text = "ERR"
                            J4081MK.Text = "ERR"
                        Case 36
                            J4090MK.Text = "ERR"
                            J4091MK.Text = "ERR"

                    End Select
                    ' x rises from 1, so ercd keeps the lowest-numbered ERR row and later ERR rows
                    ' leave it unchanged.
                    If ercd = 0 Then
                        ercd = x
                    End If
                End If
            Next

            ' tuki is reset to the same base date, so the warning loop looks up exactly the same
            ' 36 dates as the error loop.
            tuki = gﾈﾝﾄﾞ

            ' warnセット
            For x = 1 To 36
                dd = DateAdd("d", CDbl(x), tuki)

                ' A row gets CHK only when it has a '△' record and no '×' record, so CHK never
                ' replaces ERR. AndAlso skips the second query when there is no '△' record. For
                ' example, a date with both kinds of record keeps ERR, and a date with only '△'
                ' becomes CHK.
                If c.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & dd & "'") = True AndAlso Not c.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & dd & "'") Then
                    ' This uses the same row-to-label mapping as the ERR loop; for example, x = 10
                    ' is group 2, position 1, so J2010MK and J2011MK.
                    Select Case x
                        Case 1
                            J1010MK.Text = "CHK"
                            J1011MK.Text = "CHK"
                        Case 2
                            J1020MK.Text = "CHK"
                            J1021MK.Text = "CHK"
                        Case 3
                            J1030MK.Text = "CHK"
                            J1031MK.Text = "CHK"
                        Case 4
                            J1040MK.Text = "CHK"
                            J1041MK.Text = "CHK"
                        Case 5
                            J1050MK.Text = "CHK"
                            J1051MK.Text = "CHK"
                        Case 6
                            J1060MK.Text = "CHK"
                            J1061MK.Text = "CHK"
                        Case 7
                            J1070MK.Text = "CHK"
                            J1071MK.Text = "CHK"
                        Case 8
                            J1080MK.Text = "CHK"
                            J1081MK.Text = "CHK"
                        Case 9
                            J1090MK.Text = "CHK"
                            J1091MK.Text = "CHK"

                        Case 10
                            J2010MK.Text = "CHK"
                            J2011MK.Text = "CHK"
                        Case 11
                            J2020MK.Text = "CHK"
                            J2021MK.Text = "CHK"
                        Case 12
                            J2030MK.Text = "CHK"
                            J2031MK.Text = "CHK"
                        Case 13
                            J2040MK.Text = "CHK"
                            J2041MK.Text = "CHK"
                        Case 14
                            J2050MK.Text = "CHK"
                            J2051MK.Text = "CHK"
                        Case 15
                            J2060MK.Text = "CHK"
                            J2061MK.Text = "CHK"
                        Case 16
                            J2070MK.Text = "CHK"
                            J2071MK.Text = "CHK"
                        Case 17
                            J2080MK.Text = "CHK"
                            J2081MK.Text = "CHK"
                        Case 18
                            J2090MK.Text = "CHK"
                            J2091MK.Text = "CHK"

                        Case 19
                            J3010MK.Text = "CHK"
                            J3011MK.Text = "CHK"
                        Case 20
                            J3020MK.Text = "CHK"
                            J3021MK.Text = "CHK"
                        Case 21
                            J3030MK.Text = "CHK"
                            J3031MK.Text = "CHK"
                        Case 22
                            J3040MK.Text = "CHK"
                            J3041MK.Text = "CHK"
                        Case 23
                            J3050MK.Text = "CHK"
                            J3051MK.Text = "CHK"
                        Case 24
                            J3060MK.Text = "CHK"
                            J3061MK.Text = "CHK"
                        Case 25
                            J3070MK.Text = "CHK"
                            J3071MK.Text = "CHK"
                        Case 26
                            J3080MK.Text = "CHK"
                            J3081MK.Text = "CHK"
                        Case 27
                            J3090MK.Text = "CHK"
                            J3091MK.Text = "CHK"


                        Case 28
                            J4010MK.Text = "CHK"
                            J4011MK.Text = "CHK"
                        Case 29
                            J4020MK.Text = "CHK"
                            J4021MK.Text = "CHK"
                        Case 30
                            J4030MK.Text = "CHK"
                            J4031MK.Text = "CHK"
                        Case 31
                            J4040MK.Text = "CHK"
                            J4041MK.Text = "CHK"
                        Case 32
                            J4050MK.Text = "CHK"
                            J4051MK.Text = "CHK"
                        Case 33
                            J4060MK.Text = "CHK"
                            J4061MK.Text = "CHK"
                        Case 34
                            J4070MK.Text = "CHK"
                            J4071MK.Text = "CHK"
                        Case 35
                            J4080MK.Text = "CHK"
                            J4081MK.Text = "CHK"
                        Case 36
                            J4090MK.Text = "CHK"
                            J4091MK.Text = "CHK"

                    End Select
                    ' ercd is taken here only if the ERR loop left it at 0. With an error on row
                    ' 20 and a warning on row 3, focus goes to row 20; with warnings only, on rows
                    ' 3 and 8, it goes to row 3.
                    If ercd = 0 Then
                        ercd = x
                    End If
                End If
            Next

            ' エラーフォーカス設定

            If ercd <> 0 Then
                ' The focus target is named J0011 plus the two-digit row number, so ercd = 7 gives
                ' "J001107". Page.FindControl searches only the page's own naming container, so a
                ' box inside another naming container comes back Nothing and the check below skips
                ' the focus.
                datap = CType(Me.Page.FindControl("J0011" & ercd.ToString("00")), Global.System.Web.UI.WebControls.TextBox)
                If datap IsNot Nothing Then
                    datap.Focus()
                End If
            End If

            ' pm is changed and written back to Session("Param") before the print window opens.
            ' This runs whether or not any row was flagged.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' True is returned even when rows are marked ERR; the result says whether the check
            ' ran, not whether the data passed.
            Data_Check = True

        Catch ex As Exception
            ' Any failure, from the ClsCheck calls through opening the print window, is shown with
            ' JMsgBox and the function keeps its default, False.
            Call JMsgBox("Data_Check", ex.Message)

        Finally
            ' Once Open has succeeded, c.Close runs on both the success and the failure path.
            c.Close()
        End Try
    End Function
    ''' <summary>
    ''' Builds the single SELECT that Data_Set runs: every JISY08F31C row for the current year,
    ''' prefecture and insurer, each joined to the matching JISY08F32C rows. The key values are
    ''' written straight into the text, not passed as parameters.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sqlstr As String = ""
        sqlstr = "select "
        ' Every column gets a tb1_ or tb2_ alias, so a name found in both tables, such as UPDCHK,
        ' stays distinct for Gamen_Set.
        sqlstr = sqlstr & " tb1.DIV as tb1_DIV"                                    '    DIV
        sqlstr = sqlstr & ",tb1.NENDO as tb1_NENDO"                                    '    年度
        sqlstr = sqlstr & ",tb1.TCD as tb1_TCD"                                    '    都道府県番号
        sqlstr = sqlstr & ",tb1.HCD as tb1_HCD"                                    '    保険者番号
        sqlstr = sqlstr & ",tb1.J0011 as tb1_J0011"                                '入力１
        sqlstr = sqlstr & ",tb1.J0012 as tb1_J0012"                                '入力２
        sqlstr = sqlstr & ",tb1.J0014 as tb1_J0014"                                '問合せ
        sqlstr = sqlstr & ",tb1.J0015 as tb1_J0015"                                '押印
        sqlstr = sqlstr & ",tb1.J0016 as tb1_J0016"                                '点検者
        sqlstr = sqlstr & ",tb1.J0001 as tb1_J0001"                                '点検日
        sqlstr = sqlstr & ",tb1.J0010 as tb1_J0010"                                '部署
        sqlstr = sqlstr & ",tb1.J0013 as tb1_J0013"                                '内容
        sqlstr = sqlstr & ",tb1.J0017 as tb1_J0017"                                '表記がない
        sqlstr = sqlstr & ",tb1.J0018 as tb1_J0018"                                '相談
        sqlstr = sqlstr & ",tb1.J0019 as tb1_J0019"                                '返戻・査定等
        sqlstr = sqlstr & ",tb2.J0151 as tb2_J0151"                                '内容
        sqlstr = sqlstr & ",tb2.J1501 as tb2_J1501"                                '抑制（実）
        sqlstr = sqlstr & ",tb2.J1502 as tb2_J1502"                                '抑制（床）
        sqlstr = sqlstr & ",tb2.J1503 as tb2_J1503"                                '抑制（他）
        sqlstr = sqlstr & ",tb2.J1504 as tb2_J1504"                                '抑制（計）
        sqlstr = sqlstr & ",tb2.J1505 as tb2_J1505"                                '非抑制
        sqlstr = sqlstr & ",tb2.J1506 as tb2_J1506"                                '国調
        sqlstr = sqlstr & ",tb2.J1508 as tb2_J1508"                                '基礎ｸﾗｯｸ
        sqlstr = sqlstr & ",tb2.J1509 as tb2_J1509"                                '手数料
        sqlstr = sqlstr & ",tb2.J2501 as tb2_J2501"                                '抑制（実）
        sqlstr = sqlstr & ",tb2.J2502 as tb2_J2502"                                '抑制（床）
        sqlstr = sqlstr & ",tb2.J2503 as tb2_J2503"                                '抑制（他）
        sqlstr = sqlstr & ",tb2.J2504 as tb2_J2504"                                '抑制（計）
        sqlstr = sqlstr & ",tb2.J2505 as tb2_J2505"                                '非抑制
        sqlstr = sqlstr & ",tb2.J2506 as tb2_J2506"                                '国調
        sqlstr = sqlstr & ",tb2.J2508 as tb2_J2508"                                '基礎ｸﾗｯｸ
        sqlstr = sqlstr & ",tb2.J2509 as tb2_J2509"                                '手数料
        sqlstr = sqlstr & ",tb2.J3501 as tb2_J3501"                                '抑制（実）
        sqlstr = sqlstr & ",tb2.J3502 as tb2_J3502"                                '抑制（床）
        sqlstr = sqlstr & ",tb2.J3503 as tb2_J3503"                                '抑制（他）
        sqlstr = sqlstr & ",tb2.J3504 as tb2_J3504"                                '抑制（計）
        sqlstr = sqlstr & ",tb2.J3505 as tb2_J3505"                                '非抑制
        ' Groups 3 and 4 select no xx06 column, matching Page_Load, which sets up J3501 to J3509
        ' and J4501 to J4509 without an 06 box.
        sqlstr = sqlstr & ",tb2.J3508 as tb2_J3508"                                '基礎ｸﾗｯｸ
        sqlstr = sqlstr & ",tb2.J3509 as tb2_J3509"                                '手数料
        sqlstr = sqlstr & ",tb2.J4501 as tb2_J4501"                                '抑制（実）
        sqlstr = sqlstr & ",tb2.J4502 as tb2_J4502"                                '抑制（床）
        sqlstr = sqlstr & ",tb2.J4503 as tb2_J4503"                                '抑制（他）
        sqlstr = sqlstr & ",tb2.J4504 as tb2_J4504"                                '抑制（計）
        sqlstr = sqlstr & ",tb2.J4505 as tb2_J4505"                                '非抑制
        sqlstr = sqlstr & ",tb2.J4508 as tb2_J4508"                                '基礎ｸﾗｯｸ
        sqlstr = sqlstr & ",tb2.J4509 as tb2_J4509"                                '手数料
        ' Both tables' UPDCHK values are read, which gives Gamen_Set the stamps stored on each
        ' side of the join.
        sqlstr = sqlstr & ",tb1.UPDCHK as tb1_UPDCHK"                               'UPDCHK
        sqlstr = sqlstr & ",tb2.UPDCHK as tb2_UPDCHK"                               'UPDCHK
        sqlstr = sqlstr & " from JISY08F31C as tb1"
        ' The left join keeps the tb1 rows even when JISY08F32C has no match, and the tb2_ columns
        ' are then NULL. If several tb2 rows match one key, each tb1 row is returned once for each
        ' of them.
        sqlstr = sqlstr & " left join JISY08F32C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gﾈﾝﾄﾞ is a Date joined inside quotes, so it is compared in its VB string form, the same
        ' conversion Data_Check uses for TUKI. TCD and HCD are Integers and go in unquoted.
        sqlstr = sqlstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sqlstr = sqlstr & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        sqlstr = sqlstr & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' 001 and 299 are the numeric literals 1 and 299, and HCD is already fixed above, so this
        ' clause only makes an insurer number outside 1 to 299 return no row. For example, HCD 12
        ' passes and HCD 350 gives an empty result.
        sqlstr = sqlstr & "  and   tb1.HCD between 001 and 299"
        sqlstr = sqlstr & ";"
        Return sqlstr
    End Function
    ''' <summary>
    ''' Runs on every request. Without a session parameter set it redirects to login; otherwise it
    ''' copies the parameters into fields and restores the update stamps. Only on the first request
    ''' does it configure the controls, fill the header, load the data through Data_Set and set the
    ''' initial focus. On postbacks the controls keep the state they were given then.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with only a URL ends the request, so the code below never runs with pm
        ' unset after the session has expired.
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
        ' The key joins the four-digit year of gﾈﾝﾄﾞ, the six-digit year and month of gﾈﾝｹﾞﾂ, the
        ' prefecture number padded to 2 digits, the insurer number padded to 3, and gdiv padded to
        ' 2. Prefecture 5, insurer 12 and gdiv 3 end the key in "0501203", for 17 characters in
        ' all. "d2" and "d3" only pad, so a wider value lengthens the key rather than being cut.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The stamp array that Data_Update saved is read back from Session on every request, so
        ' the next save works with the latest stamps. When nothing has been saved yet, gupdchk is
        ' left as it is.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With pm.gLock = 1 the page is view-only: the register and check buttons are hidden
            ' and the back button's confirm prompt is cleared, so leaving asks no question.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' The 36 DIV boxes, one per row, are made read-only and hidden, so they are never
            ' rendered or typed into.
            DIV01.ReadOnly = True
            DIV01.Visible = False
            DIV02.ReadOnly = True
            DIV02.Visible = False
            DIV03.ReadOnly = True
            DIV03.Visible = False
            DIV04.ReadOnly = True
            DIV04.Visible = False
            DIV05.ReadOnly = True
            DIV05.Visible = False
            DIV06.ReadOnly = True
            DIV06.Visible = False
            DIV07.ReadOnly = True
            DIV07.Visible = False
            DIV08.ReadOnly = True
            DIV08.Visible = False
            DIV09.ReadOnly = True
            DIV09.Visible = False
            DIV10.ReadOnly = True
            DIV10.Visible = False
            DIV11.ReadOnly = True
            DIV11.Visible = False
            DIV12.ReadOnly = True
            DIV12.Visible = False
            DIV13.ReadOnly = True
            DIV13.Visible = False
            DIV14.ReadOnly = True
            DIV14.Visible = False
            DIV15.ReadOnly = True
            DIV15.Visible = False
            DIV16.ReadOnly = True
            DIV16.Visible = False
            DIV17.ReadOnly = True
            DIV17.Visible = False
            DIV18.ReadOnly = True
            DIV18.Visible = False
            DIV19.ReadOnly = True
            DIV19.Visible = False
            DIV20.ReadOnly = True
            DIV20.Visible = False
            DIV21.ReadOnly = True
            DIV21.Visible = False
            DIV22.ReadOnly = True
            DIV22.Visible = False
            DIV23.ReadOnly = True
            DIV23.Visible = False
            DIV24.ReadOnly = True
            DIV24.Visible = False
            DIV25.ReadOnly = True
            DIV25.Visible = False
            DIV26.ReadOnly = True
            DIV26.Visible = False
            DIV27.ReadOnly = True
            DIV27.Visible = False
            DIV28.ReadOnly = True
            DIV28.Visible = False
            DIV29.ReadOnly = True
            DIV29.Visible = False
            DIV30.ReadOnly = True
            DIV30.Visible = False
            DIV31.ReadOnly = True
            DIV31.Visible = False
            DIV32.ReadOnly = True
            DIV32.Visible = False
            DIV33.ReadOnly = True
            DIV33.Visible = False
            DIV34.ReadOnly = True
            DIV34.Visible = False
            DIV35.ReadOnly = True
            DIV35.Visible = False
            DIV36.ReadOnly = True
            DIV36.Visible = False
            ' From here each row's J0010, J0013, J0017, J0018 and J0019 boxes, suffixes 01 to 36,
            ' are made read-only. The J0001 boxes are read-only and hidden, and their numbers run
            ' ahead of the row numbers after row 9. J0011, J0012, J0014, J0015 and J0016 boxes are
            ' not touched, so they keep the page's settings; J0011 is the focus target of
            ' Data_Check.
            J0151.ReadOnly = True
            J000101.ReadOnly = True
            J000101.Visible = False
            J001001.ReadOnly = True
            J001301.ReadOnly = True
            J001701.ReadOnly = True
            J001801.ReadOnly = True
            J001901.ReadOnly = True
            J000102.ReadOnly = True
            J000102.Visible = False
            J001002.ReadOnly = True
            J001302.ReadOnly = True
            J001702.ReadOnly = True
            J001802.ReadOnly = True
            J001902.ReadOnly = True
            J000103.ReadOnly = True
            J000103.Visible = False
            J001003.ReadOnly = True
            J001303.ReadOnly = True
            J001703.ReadOnly = True
            J001803.ReadOnly = True
            J001903.ReadOnly = True
            J000104.ReadOnly = True
            J000104.Visible = False
            J001004.ReadOnly = True
            J001304.ReadOnly = True
            J001704.ReadOnly = True
            J001804.ReadOnly = True
            J001904.ReadOnly = True
            J000105.ReadOnly = True
            J000105.Visible = False
            J001005.ReadOnly = True
            J001305.ReadOnly = True
            J001705.ReadOnly = True
            J001805.ReadOnly = True
            J001905.ReadOnly = True
            J000106.ReadOnly = True
            J000106.Visible = False
            J001006.ReadOnly = True
            J001306.ReadOnly = True
            J001706.ReadOnly = True
            J001806.ReadOnly = True
            J001906.ReadOnly = True
            J000107.ReadOnly = True
            J000107.Visible = False
            J001007.ReadOnly = True
            J001307.ReadOnly = True
            J001707.ReadOnly = True
            J001807.ReadOnly = True
            J001907.ReadOnly = True
            J000108.ReadOnly = True
            J000108.Visible = False
            J001008.ReadOnly = True
            J001308.ReadOnly = True
            J001708.ReadOnly = True
            J001808.ReadOnly = True
            J001908.ReadOnly = True
            J000109.ReadOnly = True
            J000109.Visible = False
            J001009.ReadOnly = True
            J001309.ReadOnly = True
            J001709.ReadOnly = True
            J001809.ReadOnly = True
            J001909.ReadOnly = True
            ' J1501 to J1509, without J1507, close group 1 (rows 1 to 9) and are read-only. The
            ' same block closes each group: J25xx after row 18, J35xx after row 27 and J45xx after
            ' row 36, the last two without an 06 box.
            J1501.ReadOnly = True
            J1502.ReadOnly = True
            J1503.ReadOnly = True
            J1504.ReadOnly = True
            J1505.ReadOnly = True
            J1506.ReadOnly = True
            J1508.ReadOnly = True
            J1509.ReadOnly = True
            J000110.ReadOnly = True
            J000110.Visible = False
            J000111.ReadOnly = True
            J000111.Visible = False
            J001010.ReadOnly = True
            J001310.ReadOnly = True
            J001710.ReadOnly = True
            J001810.ReadOnly = True
            J001910.ReadOnly = True
            J000112.ReadOnly = True
            J000112.Visible = False
            J001011.ReadOnly = True
            J001311.ReadOnly = True
            J001711.ReadOnly = True
            J001811.ReadOnly = True
            J001911.ReadOnly = True
            J000113.ReadOnly = True
            J000113.Visible = False
            J001012.ReadOnly = True
            J001312.ReadOnly = True
            J001712.ReadOnly = True
            J001812.ReadOnly = True
            J001912.ReadOnly = True
            J000114.ReadOnly = True
            J000114.Visible = False
            J001013.ReadOnly = True
            J001313.ReadOnly = True
            J001713.ReadOnly = True
            J001813.ReadOnly = True
            J001913.ReadOnly = True
            J000115.ReadOnly = True
            J000115.Visible = False
            J001014.ReadOnly = True
            J001314.ReadOnly = True
            J001714.ReadOnly = True
            J001814.ReadOnly = True
            J001914.ReadOnly = True
            J000116.ReadOnly = True
            J000116.Visible = False
            J000117.ReadOnly = True
            J000117.Visible = False
            J001015.ReadOnly = True
            J001315.ReadOnly = True
            J001715.ReadOnly = True
            J001815.ReadOnly = True
            J001915.ReadOnly = True
            J000118.ReadOnly = True
            J000118.Visible = False
            J001016.ReadOnly = True
            J001316.ReadOnly = True
            J001716.ReadOnly = True
            J001816.ReadOnly = True
            J001916.ReadOnly = True
            J001017.ReadOnly = True
            J001317.ReadOnly = True
            J001717.ReadOnly = True
            J001817.ReadOnly = True
            J001917.ReadOnly = True
            J001018.ReadOnly = True
            J001318.ReadOnly = True
            J001718.ReadOnly = True
            J001818.ReadOnly = True
            J001918.ReadOnly = True
            J2501.ReadOnly = True
            J2502.ReadOnly = True
            J2503.ReadOnly = True
            J2504.ReadOnly = True
            J2505.ReadOnly = True
            J2506.ReadOnly = True
            J2508.ReadOnly = True
            J2509.ReadOnly = True

            '７０歳～（一般）（被保険者＋７割）
            J001619.Visible = False
            ' From row 19 on, J001619 to J001636 are all hidden, while J001601 to J001618 keep
            ' their page settings. The J0001 boxes stay read-only and hidden throughout.
            J000119.ReadOnly = True
            J000119.Visible = False
            J001620.Visible = False
            J000120.ReadOnly = True
            J000120.Visible = False
            J001621.Visible = False
            J000121.ReadOnly = True
            J000121.Visible = False
            J001019.ReadOnly = True
            J001319.ReadOnly = True
            J001719.ReadOnly = True
            J001819.ReadOnly = True
            J001919.ReadOnly = True

            J001622.Visible = False
            J000122.ReadOnly = True
            J000122.Visible = False
            J001020.ReadOnly = True
            J001320.ReadOnly = True
            J001720.ReadOnly = True
            J001820.ReadOnly = True
            J001920.ReadOnly = True

            J001623.Visible = False
            J000123.ReadOnly = True
            J000123.Visible = False
            J001021.ReadOnly = True
            J001321.ReadOnly = True
            J001721.ReadOnly = True
            J001821.ReadOnly = True
            J001921.ReadOnly = True

            J001624.Visible = False
            J000124.ReadOnly = True
            J000124.Visible = False
            J001022.ReadOnly = True
            J001322.ReadOnly = True
            J001722.ReadOnly = True
            J001822.ReadOnly = True
            J001922.ReadOnly = True

            J001625.Visible = False
            J000125.ReadOnly = True
            J000125.Visible = False
            J001023.ReadOnly = True
            J001323.ReadOnly = True
            J001723.ReadOnly = True
            J001823.ReadOnly = True
            J001923.ReadOnly = True

            J000128.ReadOnly = True
            J000128.Visible = False
            J001628.Visible = False
            J001626.Visible = False
            J000126.ReadOnly = True
            J000126.Visible = False
            J001024.ReadOnly = True
            J001324.ReadOnly = True
            J001724.ReadOnly = True
            J001824.ReadOnly = True
            J001924.ReadOnly = True

            J000129.ReadOnly = True
            J000129.Visible = False
            J001629.Visible = False
            J001627.Visible = False
            J000127.ReadOnly = True
            J000127.Visible = False
            J001025.ReadOnly = True
            J001325.ReadOnly = True
            J001725.ReadOnly = True
            J001825.ReadOnly = True
            J001925.ReadOnly = True

            J000130.ReadOnly = True
            J000130.Visible = False
            J001630.Visible = False
            J001026.ReadOnly = True
            J001326.ReadOnly = True
            J001726.ReadOnly = True
            J001826.ReadOnly = True
            J001926.ReadOnly = True

            J000131.ReadOnly = True
            J000131.Visible = False
            J001631.Visible = False
            J001027.ReadOnly = True
            J001327.ReadOnly = True
            J001727.ReadOnly = True
            J001827.ReadOnly = True
            J001927.ReadOnly = True

            J000132.ReadOnly = True
            J000132.Visible = False
            J001632.Visible = False
            ' J35xx closes group 3 (rows 19 to 27) and, like J45xx, has no 06 box.
            J3501.ReadOnly = True
            J3502.ReadOnly = True
            J3503.ReadOnly = True
            J3504.ReadOnly = True
            J3505.ReadOnly = True
            J3508.ReadOnly = True
            J3509.ReadOnly = True

            J000133.ReadOnly = True
            J000133.Visible = False
            J001633.Visible = False
            J000134.ReadOnly = True
            J000134.Visible = False
            J001634.Visible = False
            J000135.ReadOnly = True
            J000135.Visible = False
            J001635.Visible = False
            J000136.ReadOnly = True
            J000136.Visible = False
            J001636.Visible = False
            J001028.ReadOnly = True
            J001328.ReadOnly = True
            J001728.ReadOnly = True
            J001828.ReadOnly = True
            J001928.ReadOnly = True

            J001029.ReadOnly = True
            J001329.ReadOnly = True
            J001729.ReadOnly = True
            J001829.ReadOnly = True
            J001929.ReadOnly = True

            J001030.ReadOnly = True
            J001330.ReadOnly = True
            J001730.ReadOnly = True
            J001830.ReadOnly = True
            J001930.ReadOnly = True

            J001031.ReadOnly = True
            J001331.ReadOnly = True
            J001731.ReadOnly = True
            J001831.ReadOnly = True
            J001931.ReadOnly = True

            J001032.ReadOnly = True
            J001332.ReadOnly = True
            J001732.ReadOnly = True
            J001832.ReadOnly = True
            J001932.ReadOnly = True

            J001033.ReadOnly = True
            J001333.ReadOnly = True
            J001733.ReadOnly = True
            J001833.ReadOnly = True
            J001933.ReadOnly = True

            J001034.ReadOnly = True
            J001334.ReadOnly = True
            J001734.ReadOnly = True
            J001834.ReadOnly = True
            J001934.ReadOnly = True

            J001035.ReadOnly = True
            J001335.ReadOnly = True
            J001735.ReadOnly = True
            J001835.ReadOnly = True
            J001935.ReadOnly = True

            J001036.ReadOnly = True
            J001336.ReadOnly = True
            J001736.ReadOnly = True
            J001836.ReadOnly = True
            J001936.ReadOnly = True

            ' J45xx closes group 4, rows 28 to 36.
            J4501.ReadOnly = True
            J4502.ReadOnly = True
            J4503.ReadOnly = True
            J4504.ReadOnly = True
            J4505.ReadOnly = True
            J4508.ReadOnly = True
            J4509.ReadOnly = True

            ' Text037 is hidden. It still gets the onfocus handler below, which has no effect
            ' while the box is not rendered.
            Text037.Visible = False

            ' Every text box, editable or not, gets an onfocus script that selects its whole
            ' content, so typing into a focused box replaces the value rather than adding to it.
            ' Boxes with Visible = False are not rendered, so the attribute only matters for the
            ' boxes that are shown.
            DIV01.Attributes.Add("onfocus", "this.select();")
            DIV02.Attributes.Add("onfocus", "this.select();")
            DIV03.Attributes.Add("onfocus", "this.select();")
            DIV04.Attributes.Add("onfocus", "this.select();")
            DIV05.Attributes.Add("onfocus", "this.select();")
            DIV06.Attributes.Add("onfocus", "this.select();")
            DIV07.Attributes.Add("onfocus", "this.select();")
            DIV08.Attributes.Add("onfocus", "this.select();")
            DIV09.Attributes.Add("onfocus", "this.select();")
            DIV10.Attributes.Add("onfocus", "this.select();")
            DIV11.Attributes.Add("onfocus", "this.select();")
            DIV12.Attributes.Add("onfocus", "this.select();")
            DIV13.Attributes.Add("onfocus", "this.select();")
            DIV14.Attributes.Add("onfocus", "this.select();")
            DIV15.Attributes.Add("onfocus", "this.select();")
            DIV16.Attributes.Add("onfocus", "this.select();")
            DIV17.Attributes.Add("onfocus", "this.select();")
            DIV18.Attributes.Add("onfocus", "this.select();")
            DIV19.Attributes.Add("onfocus", "this.select();")
            DIV20.Attributes.Add("onfocus", "this.select();")
            DIV21.Attributes.Add("onfocus", "this.select();")
            DIV22.Attributes.Add("onfocus", "this.select();")
            DIV23.Attributes.Add("onfocus", "this.select();")
            DIV24.Attributes.Add("onfocus", "this.select();")
            DIV25.Attributes.Add("onfocus", "this.select();")
            DIV26.Attributes.Add("onfocus", "this.select();")
            DIV27.Attributes.Add("onfocus", "this.select();")
            DIV28.Attributes.Add("onfocus", "this.select();")
            DIV29.Attributes.Add("onfocus", "this.select();")
            DIV30.Attributes.Add("onfocus", "this.select();")
            DIV31.Attributes.Add("onfocus", "this.select();")
            DIV32.Attributes.Add("onfocus", "this.select();")
            DIV33.Attributes.Add("onfocus", "this.select();")
            DIV34.Attributes.Add("onfocus", "this.select();")
            DIV35.Attributes.Add("onfocus", "this.select();")
            DIV36.Attributes.Add("onfocus", "this.select();")
            ' Each row's boxes from J0001 through J0019, including the editable J0011, J0012,
            ' J0014, J0015 and J0016, get the same handler, group by group.
            J0151.Attributes.Add("onfocus", "this.select();")
            J000101.Attributes.Add("onfocus", "this.select();")
            J001001.Attributes.Add("onfocus", "this.select();")
            J001101.Attributes.Add("onfocus", "this.select();")
            J001201.Attributes.Add("onfocus", "this.select();")
            J001301.Attributes.Add("onfocus", "this.select();")
            J001401.Attributes.Add("onfocus", "this.select();")
            J001501.Attributes.Add("onfocus", "this.select();")
            J001601.Attributes.Add("onfocus", "this.select();")
            J001701.Attributes.Add("onfocus", "this.select();")
            J001801.Attributes.Add("onfocus", "this.select();")
            J001901.Attributes.Add("onfocus", "this.select();")
            J000102.Attributes.Add("onfocus", "this.select();")
            J001002.Attributes.Add("onfocus", "this.select();")
            J001102.Attributes.Add("onfocus", "this.select();")
            J001202.Attributes.Add("onfocus", "this.select();")
            J001302.Attributes.Add("onfocus", "this.select();")
            J001402.Attributes.Add("onfocus", "this.select();")
            J001502.Attributes.Add("onfocus", "this.select();")
            J001602.Attributes.Add("onfocus", "this.select();")
            J001702.Attributes.Add("onfocus", "this.select();")
            J001802.Attributes.Add("onfocus", "this.select();")
            J001902.Attributes.Add("onfocus", "this.select();")
            J000103.Attributes.Add("onfocus", "this.select();")
            J001003.Attributes.Add("onfocus", "this.select();")
            J001103.Attributes.Add("onfocus", "this.select();")
            J001203.Attributes.Add("onfocus", "this.select();")
            J001303.Attributes.Add("onfocus", "this.select();")
            J001403.Attributes.Add("onfocus", "this.select();")
            J001503.Attributes.Add("onfocus", "this.select();")
            J001603.Attributes.Add("onfocus", "this.select();")
            J001703.Attributes.Add("onfocus", "this.select();")
            J001803.Attributes.Add("onfocus", "this.select();")
            J001903.Attributes.Add("onfocus", "this.select();")
            J000104.Attributes.Add("onfocus", "this.select();")
            J001004.Attributes.Add("onfocus", "this.select();")
            J001104.Attributes.Add("onfocus", "this.select();")
            J001204.Attributes.Add("onfocus", "this.select();")
            J001304.Attributes.Add("onfocus", "this.select();")
            J001404.Attributes.Add("onfocus", "this.select();")
            J001504.Attributes.Add("onfocus", "this.select();")
            J001604.Attributes.Add("onfocus", "this.select();")
            J001704.Attributes.Add("onfocus", "this.select();")
            J001804.Attributes.Add("onfocus", "this.select();")
            J001904.Attributes.Add("onfocus", "this.select();")
            J000105.Attributes.Add("onfocus", "this.select();")
            J001005.Attributes.Add("onfocus", "this.select();")
            J001105.Attributes.Add("onfocus", "this.select();")
            J001205.Attributes.Add("onfocus", "this.select();")
            J001305.Attributes.Add("onfocus", "this.select();")
            J001405.Attributes.Add("onfocus", "this.select();")
            J001505.Attributes.Add("onfocus", "this.select();")
            J001605.Attributes.Add("onfocus", "this.select();")
            J001705.Attributes.Add("onfocus", "this.select();")
            J001805.Attributes.Add("onfocus", "this.select();")
            J001905.Attributes.Add("onfocus", "this.select();")
            J000106.Attributes.Add("onfocus", "this.select();")
            J001006.Attributes.Add("onfocus", "this.select();")
            J001106.Attributes.Add("onfocus", "this.select();")
            J001206.Attributes.Add("onfocus", "this.select();")
            J001306.Attributes.Add("onfocus", "this.select();")
            J001406.Attributes.Add("onfocus", "this.select();")
            J001506.Attributes.Add("onfocus", "this.select();")
            J001606.Attributes.Add("onfocus", "this.select();")
            J001706.Attributes.Add("onfocus", "this.select();")
            J001806.Attributes.Add("onfocus", "this.select();")
            J001906.Attributes.Add("onfocus", "this.select();")
            J000107.Attributes.Add("onfocus", "this.select();")
            J001007.Attributes.Add("onfocus", "this.select();")
            J001107.Attributes.Add("onfocus", "this.select();")
            J001207.Attributes.Add("onfocus", "this.select();")
            J001307.Attributes.Add("onfocus", "this.select();")
            J001407.Attributes.Add("onfocus", "this.select();")
            J001507.Attributes.Add("onfocus", "this.select();")
            J001607.Attributes.Add("onfocus", "this.select();")
            J001707.Attributes.Add("onfocus", "this.select();")
            J001807.Attributes.Add("onfocus", "this.select();")
            J001907.Attributes.Add("onfocus", "this.select();")
            J000108.Attributes.Add("onfocus", "this.select();")
            J001008.Attributes.Add("onfocus", "this.select();")
            J001108.Attributes.Add("onfocus", "this.select();")
            J001208.Attributes.Add("onfocus", "this.select();")
            J001308.Attributes.Add("onfocus", "this.select();")
            J001408.Attributes.Add("onfocus", "this.select();")
            J001508.Attributes.Add("onfocus", "this.select();")
            J001608.Attributes.Add("onfocus", "this.select();")
            J001708.Attributes.Add("onfocus", "this.select();")
            J001808.Attributes.Add("onfocus", "this.select();")
            J001908.Attributes.Add("onfocus", "this.select();")
            J000109.Attributes.Add("onfocus", "this.select();")
            J001009.Attributes.Add("onfocus", "this.select();")
            J001109.Attributes.Add("onfocus", "this.select();")
            J001209.Attributes.Add("onfocus", "this.select();")
            J001309.Attributes.Add("onfocus", "this.select();")
            J001409.Attributes.Add("onfocus", "this.select();")
            J001509.Attributes.Add("onfocus", "this.select();")
            J001609.Attributes.Add("onfocus", "this.select();")
            J001709.Attributes.Add("onfocus", "this.select();")
            J001809.Attributes.Add("onfocus", "this.select();")
            J001909.Attributes.Add("onfocus", "this.select();")
            ' The group 1 subtotal boxes get the handler too, even though they are read-only, so
            ' focusing one still highlights its text.
            J1501.Attributes.Add("onfocus", "this.select();")
            J1502.Attributes.Add("onfocus", "this.select();")
            J1503.Attributes.Add("onfocus", "this.select();")
            J1504.Attributes.Add("onfocus", "this.select();")
            J1505.Attributes.Add("onfocus", "this.select();")
            J1506.Attributes.Add("onfocus", "this.select();")
            J1508.Attributes.Add("onfocus", "this.select();")
            J1509.Attributes.Add("onfocus", "this.select();")
            J000110.Attributes.Add("onfocus", "this.select();")
            J000111.Attributes.Add("onfocus", "this.select();")
            J001010.Attributes.Add("onfocus", "this.select();")
            J001110.Attributes.Add("onfocus", "this.select();")
            J001210.Attributes.Add("onfocus", "this.select();")
            J001310.Attributes.Add("onfocus", "this.select();")
            J001410.Attributes.Add("onfocus", "this.select();")
            J001510.Attributes.Add("onfocus", "this.select();")
            J001610.Attributes.Add("onfocus", "this.select();")
            J001710.Attributes.Add("onfocus", "this.select();")
            J001810.Attributes.Add("onfocus", "this.select();")
            J001910.Attributes.Add("onfocus", "this.select();")
            J000112.Attributes.Add("onfocus", "this.select();")
            J001011.Attributes.Add("onfocus", "this.select();")
            J001111.Attributes.Add("onfocus", "this.select();")
            J001211.Attributes.Add("onfocus", "this.select();")
            J001311.Attributes.Add("onfocus", "this.select();")
            J001411.Attributes.Add("onfocus", "this.select();")
            J001511.Attributes.Add("onfocus", "this.select();")
            J001611.Attributes.Add("onfocus", "this.select();")
            J001711.Attributes.Add("onfocus", "this.select();")
            J001811.Attributes.Add("onfocus", "this.select();")
            J001911.Attributes.Add("onfocus", "this.select();")
            J000113.Attributes.Add("onfocus", "this.select();")
            J001012.Attributes.Add("onfocus", "this.select();")
            J001112.Attributes.Add("onfocus", "this.select();")
            J001212.Attributes.Add("onfocus", "this.select();")
            J001312.Attributes.Add("onfocus", "this.select();")
            J001412.Attributes.Add("onfocus", "this.select();")
            J001512.Attributes.Add("onfocus", "this.select();")
            J001612.Attributes.Add("onfocus", "this.select();")
            J001712.Attributes.Add("onfocus", "this.select();")
            J001812.Attributes.Add("onfocus", "this.select();")
            J001912.Attributes.Add("onfocus", "this.select();")
            J000114.Attributes.Add("onfocus", "this.select();")
            J001013.Attributes.Add("onfocus", "this.select();")
            J001113.Attributes.Add("onfocus", "this.select();")
            J001213.Attributes.Add("onfocus", "this.select();")
            J001313.Attributes.Add("onfocus", "this.select();")
            J001413.Attributes.Add("onfocus", "this.select();")
            J001513.Attributes.Add("onfocus", "this.select();")
            J001613.Attributes.Add("onfocus", "this.select();")
            J001713.Attributes.Add("onfocus", "this.select();")
            J001813.Attributes.Add("onfocus", "this.select();")
            J001913.Attributes.Add("onfocus", "this.select();")
            J000115.Attributes.Add("onfocus", "this.select();")
            J001014.Attributes.Add("onfocus", "this.select();")
            J001114.Attributes.Add("onfocus", "this.select();")
            J001214.Attributes.Add("onfocus", "this.select();")
            J001314.Attributes.Add("onfocus", "this.select();")
            J001414.Attributes.Add("onfocus", "this.select();")
            J001514.Attributes.Add("onfocus", "this.select();")
            J001614.Attributes.Add("onfocus", "this.select();")
            J001714.Attributes.Add("onfocus", "this.select();")
            J001814.Attributes.Add("onfocus", "this.select();")
            J001914.Attributes.Add("onfocus", "this.select();")
            J000116.Attributes.Add("onfocus", "this.select();")
            J000117.Attributes.Add("onfocus", "this.select();")
            J001015.Attributes.Add("onfocus", "this.select();")
            J001115.Attributes.Add("onfocus", "this.select();")
            J001215.Attributes.Add("onfocus", "this.select();")
            J001315.Attributes.Add("onfocus", "this.select();")
            J001415.Attributes.Add("onfocus", "this.select();")
            J001515.Attributes.Add("onfocus", "this.select();")
            J001615.Attributes.Add("onfocus", "this.select();")
            J001715.Attributes.Add("onfocus", "this.select();")
            J001815.Attributes.Add("onfocus", "this.select();")
            J001915.Attributes.Add("onfocus", "this.select();")
            J000118.Attributes.Add("onfocus", "this.select();")
            J001016.Attributes.Add("onfocus", "this.select();")
            J001116.Attributes.Add("onfocus", "this.select();")
            J001216.Attributes.Add("onfocus", "this.select();")
            J001316.Attributes.Add("onfocus", "this.select();")
            J001416.Attributes.Add("onfocus", "this.select();")
            J001516.Attributes.Add("onfocus", "this.select();")
            J001616.Attributes.Add("onfocus", "this.select();")
            J001716.Attributes.Add("onfocus", "this.select();")
            J001816.Attributes.Add("onfocus", "this.select();")
            J001916.Attributes.Add("onfocus", "this.select();")
            J001017.Attributes.Add("onfocus", "this.select();")
            J001117.Attributes.Add("onfocus", "this.select();")
            J001217.Attributes.Add("onfocus", "this.select();")
            J001317.Attributes.Add("onfocus", "this.select();")
            J001417.Attributes.Add("onfocus", "this.select();")
            J001517.Attributes.Add("onfocus", "this.select();")
            J001617.Attributes.Add("onfocus", "this.select();")
            J001717.Attributes.Add("onfocus", "this.select();")
            J001817.Attributes.Add("onfocus", "this.select();")
            J001917.Attributes.Add("onfocus", "this.select();")
            J001018.Attributes.Add("onfocus", "this.select();")
            J001118.Attributes.Add("onfocus", "this.select();")
            J001218.Attributes.Add("onfocus", "this.select();")
            J001318.Attributes.Add("onfocus", "this.select();")
            J001418.Attributes.Add("onfocus", "this.select();")
            J001518.Attributes.Add("onfocus", "this.select();")
            J001618.Attributes.Add("onfocus", "this.select();")
            J001718.Attributes.Add("onfocus", "this.select();")
            J001818.Attributes.Add("onfocus", "this.select();")
            J001918.Attributes.Add("onfocus", "this.select();")
            ' The group 2 subtotal boxes are handled the same way as those of group 1.
            J2501.Attributes.Add("onfocus", "this.select();")
            J2502.Attributes.Add("onfocus", "this.select();")
            J2503.Attributes.Add("onfocus", "this.select();")
            J2504.Attributes.Add("onfocus", "this.select();")
            J2505.Attributes.Add("onfocus", "this.select();")
            J2506.Attributes.Add("onfocus", "this.select();")
            J2508.Attributes.Add("onfocus", "this.select();")
            J2509.Attributes.Add("onfocus", "this.select();")
            ' From row 19 on, the J0016 boxes are listed ahead of their J0001 partners. They are
            ' hidden, so the handler has no visible effect on them.
            J001619.Attributes.Add("onfocus", "this.select();")
            J000119.Attributes.Add("onfocus", "this.select();")
            J001620.Attributes.Add("onfocus", "this.select();")
            J000120.Attributes.Add("onfocus", "this.select();")
            J001621.Attributes.Add("onfocus", "this.select();")
            J000121.Attributes.Add("onfocus", "this.select();")
            J001019.Attributes.Add("onfocus", "this.select();")
            J001119.Attributes.Add("onfocus", "this.select();")
            J001219.Attributes.Add("onfocus", "this.select();")
            J001319.Attributes.Add("onfocus", "this.select();")
            J001419.Attributes.Add("onfocus", "this.select();")
            J001519.Attributes.Add("onfocus", "this.select();")
            J001719.Attributes.Add("onfocus", "this.select();")
            J001819.Attributes.Add("onfocus", "this.select();")
            J001919.Attributes.Add("onfocus", "this.select();")
            J001622.Attributes.Add("onfocus", "this.select();")
            J000122.Attributes.Add("onfocus", "this.select();")
            J001020.Attributes.Add("onfocus", "this.select();")
            J001120.Attributes.Add("onfocus", "this.select();")
            J001220.Attributes.Add("onfocus", "this.select();")
            J001320.Attributes.Add("onfocus", "this.select();")
            J001420.Attributes.Add("onfocus", "this.select();")
            J001520.Attributes.Add("onfocus", "this.select();")
            J001720.Attributes.Add("onfocus", "this.select();")
            J001820.Attributes.Add("onfocus", "this.select();")
            J001920.Attributes.Add("onfocus", "this.select();")
            J001623.Attributes.Add("onfocus", "this.select();")
            J000123.Attributes.Add("onfocus", "this.select();")
            J001021.Attributes.Add("onfocus", "this.select();")
            J001121.Attributes.Add("onfocus", "this.select();")
            J001221.Attributes.Add("onfocus", "this.select();")
            J001321.Attributes.Add("onfocus", "this.select();")
            J001421.Attributes.Add("onfocus", "this.select();")
            J001521.Attributes.Add("onfocus", "this.select();")
            J001721.Attributes.Add("onfocus", "this.select();")
            J001821.Attributes.Add("onfocus", "this.select();")
            J001921.Attributes.Add("onfocus", "this.select();")
            J001624.Attributes.Add("onfocus", "this.select();")
            J000124.Attributes.Add("onfocus", "this.select();")
            J001022.Attributes.Add("onfocus", "this.select();")
            J001122.Attributes.Add("onfocus", "this.select();")
            J001222.Attributes.Add("onfocus", "this.select();")
            J001322.Attributes.Add("onfocus", "this.select();")
            J001422.Attributes.Add("onfocus", "this.select();")
            J001522.Attributes.Add("onfocus", "this.select();")
            J001722.Attributes.Add("onfocus", "this.select();")
            J001822.Attributes.Add("onfocus", "this.select();")
            J001922.Attributes.Add("onfocus", "this.select();")
            J001625.Attributes.Add("onfocus", "this.select();")
            J000125.Attributes.Add("onfocus", "this.select();")
            J001023.Attributes.Add("onfocus", "this.select();")
            J001123.Attributes.Add("onfocus", "this.select();")
            J001223.Attributes.Add("onfocus", "this.select();")
            J001323.Attributes.Add("onfocus", "this.select();")
            J001423.Attributes.Add("onfocus", "this.select();")
            J001523.Attributes.Add("onfocus", "this.select();")
            J001723.Attributes.Add("onfocus", "this.select();")
            J001823.Attributes.Add("onfocus", "this.select();")
            J001923.Attributes.Add("onfocus", "this.select();")
            J000128.Attributes.Add("onfocus", "this.select();")
            J001628.Attributes.Add("onfocus", "this.select();")
            J001626.Attributes.Add("onfocus", "this.select();")
            J000126.Attributes.Add("onfocus", "this.select();")
            J001024.Attributes.Add("onfocus", "this.select();")
            J001124.Attributes.Add("onfocus", "this.select();")
            J001224.Attributes.Add("onfocus", "this.select();")
            J001324.Attributes.Add("onfocus", "this.select();")
            J001424.Attributes.Add("onfocus", "this.select();")
            J001524.Attributes.Add("onfocus", "this.select();")
            J001724.Attributes.Add("onfocus", "this.select();")
            J001824.Attributes.Add("onfocus", "this.select();")
            J001924.Attributes.Add("onfocus", "this.select();")
            J000129.Attributes.Add("onfocus", "this.select();")
            J001629.Attributes.Add("onfocus", "this.select();")
            J001627.Attributes.Add("onfocus", "this.select();")
            J000127.Attributes.Add("onfocus", "this.select();")
            J001025.Attributes.Add("onfocus", "this.select();")
            J001125.Attributes.Add("onfocus", "this.select();")
            J001225.Attributes.Add("onfocus", "this.select();")
            J001325.Attributes.Add("onfocus", "this.select();")
            J001425.Attributes.Add("onfocus", "this.select();")
            J001525.Attributes.Add("onfocus", "this.select();")
            J001725.Attributes.Add("onfocus", "this.select();")
            J001825.Attributes.Add("onfocus", "this.select();")
            J001925.Attributes.Add("onfocus", "this.select();")
            J000130.Attributes.Add("onfocus", "this.select();")
            J001630.Attributes.Add("onfocus", "this.select();")
            J001026.Attributes.Add("onfocus", "this.select();")
            J001126.Attributes.Add("onfocus", "this.select();")
            J001226.Attributes.Add("onfocus", "this.select();")
            J001326.Attributes.Add("onfocus", "this.select();")
            J001426.Attributes.Add("onfocus", "this.select();")
            J001526.Attributes.Add("onfocus", "this.select();")
            J001726.Attributes.Add("onfocus", "this.select();")
            J001826.Attributes.Add("onfocus", "this.select();")
            J001926.Attributes.Add("onfocus", "this.select();")
            J000131.Attributes.Add("onfocus", "this.select();")
            J001631.Attributes.Add("onfocus", "this.select();")
            J001027.Attributes.Add("onfocus", "this.select();")
            J001127.Attributes.Add("onfocus", "this.select();")
            J001227.Attributes.Add("onfocus", "this.select();")
            J001327.Attributes.Add("onfocus", "this.select();")
            J001427.Attributes.Add("onfocus", "this.select();")
            J001527.Attributes.Add("onfocus", "this.select();")
            J001727.Attributes.Add("onfocus", "this.select();")
            J001827.Attributes.Add("onfocus", "this.select();")
            J001927.Attributes.Add("onfocus", "this.select();")
            J000132.Attributes.Add("onfocus", "this.select();")
            J001632.Attributes.Add("onfocus", "this.select();")
            ' The group 3 subtotal boxes get the handler as well.
            J3501.Attributes.Add("onfocus", "this.select();")
            J3502.Attributes.Add("onfocus", "this.select();")
            J3503.Attributes.Add("onfocus", "this.select();")
            J3504.Attributes.Add("onfocus", "this.select();")
            J3505.Attributes.Add("onfocus", "this.select();")
            J3508.Attributes.Add("onfocus", "this.select();")
            J3509.Attributes.Add("onfocus", "this.select();")
            J000133.Attributes.Add("onfocus", "this.select();")
            J001633.Attributes.Add("onfocus", "this.select();")
            J000134.Attributes.Add("onfocus", "this.select();")
            J001634.Attributes.Add("onfocus", "this.select();")
            J000135.Attributes.Add("onfocus", "this.select();")
            J001635.Attributes.Add("onfocus", "this.select();")
            J000136.Attributes.Add("onfocus", "this.select();")
            J001636.Attributes.Add("onfocus", "this.select();")
            J001028.Attributes.Add("onfocus", "this.select();")
            J001128.Attributes.Add("onfocus", "this.select();")
            J001228.Attributes.Add("onfocus", "this.select();")
            J001328.Attributes.Add("onfocus", "this.select();")
            J001428.Attributes.Add("onfocus", "this.select();")
            J001528.Attributes.Add("onfocus", "this.select();")
            J001728.Attributes.Add("onfocus", "this.select();")
            J001828.Attributes.Add("onfocus", "this.select();")
            J001928.Attributes.Add("onfocus", "this.select();")
            J001029.Attributes.Add("onfocus", "this.select();")
            J001129.Attributes.Add("onfocus", "this.select();")
            J001229.Attributes.Add("onfocus", "this.select();")
            J001329.Attributes.Add("onfocus", "this.select();")
            J001429.Attributes.Add("onfocus", "this.select();")
            J001529.Attributes.Add("onfocus", "this.select();")
            J001729.Attributes.Add("onfocus", "this.select();")
            J001829.Attributes.Add("onfocus", "this.select();")
            J001929.Attributes.Add("onfocus", "this.select();")
            J001030.Attributes.Add("onfocus", "this.select();")
            J001130.Attributes.Add("onfocus", "this.select();")
            J001230.Attributes.Add("onfocus", "this.select();")
            J001330.Attributes.Add("onfocus", "this.select();")
            J001430.Attributes.Add("onfocus", "this.select();")
            J001530.Attributes.Add("onfocus", "this.select();")
            J001730.Attributes.Add("onfocus", "this.select();")
            J001830.Attributes.Add("onfocus", "this.select();")
            J001930.Attributes.Add("onfocus", "this.select();")
            J001031.Attributes.Add("onfocus", "this.select();")
            J001131.Attributes.Add("onfocus", "this.select();")
            J001231.Attributes.Add("onfocus", "this.select();")
            J001331.Attributes.Add("onfocus", "this.select();")
            J001431.Attributes.Add("onfocus", "this.select();")
            J001531.Attributes.Add("onfocus", "this.select();")
            J001731.Attributes.Add("onfocus", "this.select();")
            J001831.Attributes.Add("onfocus", "this.select();")
            J001931.Attributes.Add("onfocus", "this.select();")
            J001032.Attributes.Add("onfocus", "this.select();")
            J001132.Attributes.Add("onfocus", "this.select();")
            J001232.Attributes.Add("onfocus", "this.select();")
            J001332.Attributes.Add("onfocus", "this.select();")
            J001432.Attributes.Add("onfocus", "this.select();")
            J001532.Attributes.Add("onfocus", "this.select();")
            J001732.Attributes.Add("onfocus", "this.select();")
            J001832.Attributes.Add("onfocus", "this.select();")
            J001932.Attributes.Add("onfocus", "this.select();")
            J001033.Attributes.Add("onfocus", "this.select();")
            J001133.Attributes.Add("onfocus", "this.select();")
            J001233.Attributes.Add("onfocus", "this.select();")
            J001333.Attributes.Add("onfocus", "this.select();")
            J001433.Attributes.Add("onfocus", "this.select();")
            J001533.Attributes.Add("onfocus", "this.select();")
            J001733.Attributes.Add("onfocus", "this.select();")
            J001833.Attributes.Add("onfocus", "this.select();")
            J001933.Attributes.Add("onfocus", "this.select();")
            J001034.Attributes.Add("onfocus", "this.select();")
            J001134.Attributes.Add("onfocus", "this.select();")
            J001234.Attributes.Add("onfocus", "this.select();")
            J001334.Attributes.Add("onfocus", "this.select();")
            J001434.Attributes.Add("onfocus", "this.select();")
            J001534.Attributes.Add("onfocus", "this.select();")
            J001734.Attributes.Add("onfocus", "this.select();")
            J001834.Attributes.Add("onfocus", "this.select();")
            J001934.Attributes.Add("onfocus", "this.select();")
            J001035.Attributes.Add("onfocus", "this.select();")
            J001135.Attributes.Add("onfocus", "this.select();")
            J001235.Attributes.Add("onfocus", "this.select();")
            J001335.Attributes.Add("onfocus", "this.select();")
            J001435.Attributes.Add("onfocus", "this.select();")
            J001535.Attributes.Add("onfocus", "this.select();")
            J001735.Attributes.Add("onfocus", "this.select();")
            J001835.Attributes.Add("onfocus", "this.select();")
            J001935.Attributes.Add("onfocus", "this.select();")
            J001036.Attributes.Add("onfocus", "this.select();")
            J001136.Attributes.Add("onfocus", "this.select();")
            J001236.Attributes.Add("onfocus", "this.select();")
            J001336.Attributes.Add("onfocus", "this.select();")
            J001436.Attributes.Add("onfocus", "this.select();")
            J001536.Attributes.Add("onfocus", "this.select();")
            J001736.Attributes.Add("onfocus", "this.select();")
            J001836.Attributes.Add("onfocus", "this.select();")
            J001936.Attributes.Add("onfocus", "this.select();")
            ' The group 4 subtotal boxes follow, and then Text037.
            J4501.Attributes.Add("onfocus", "this.select();")
            J4502.Attributes.Add("onfocus", "this.select();")
            J4503.Attributes.Add("onfocus", "this.select();")
            J4504.Attributes.Add("onfocus", "this.select();")
            J4505.Attributes.Add("onfocus", "this.select();")
            J4508.Attributes.Add("onfocus", "this.select();")
            J4509.Attributes.Add("onfocus", "this.select();")
            Text037.Attributes.Add("onfocus", "this.select();")
            '年度
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            '見出し
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　療養給付費負担金対象給付費算出表（内訳表）"
            ' TCD and HCD show the numbers zero-padded to 2 and 3 digits, so 5 becomes "05" and 12
            ' becomes "012". The name lookups reuse these texts unquoted, where the leading zeros
            ' do not change the numeric comparison.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' cm.Refer reads TNM from 都道府県ﾏｽﾀ under the given condition. The insurer name lookup
            ' below filters on both HCD and TCD.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' Data_Set runs after every read-only and visibility flag has been set, and its result
            ' is not tested here. On a load failure the message is shown and the page renders with
            ' whatever the controls already held.
            Data_Set()
            ' Initial focus goes to the first visible, editable TextBox among the children of the
            ' page's top-level controls, and only these two levels are searched. The type test
            ' compares the exact type name, so a TextBox subclass or a box nested deeper is never
            ' picked. Exit For leaves only the inner loop, so the outer loop goes on through the
            ' remaining top-level controls after a match.
            For Each wctl As Control In Page.Controls
                For Each ctl As Control In wctl.Controls
                    If ctl.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctl.Visible = True And DirectCast(ctl, TextBox).ReadOnly = False Then
                            ctl.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

End Class
