' Code-behind for a web page that loads, saves and checks one set of records keyed by fiscal year,
' prefecture code and insurer code, which are held in the g-prefixed fields. Data_Set runs the
' query built by Sql_Select_Set, which joins JISY08F21A to JISY08F22A, and hands each row to
' Gamen_Set. Data_Update runs two update statements and, once both report rows, copies a new
' 20-character stamp into gupdchk slots 0 to 2 and stores that array in Session("UpdChk").
' Data_Set and Data_Update each come in two forms: one opens and closes its own connection and
' shows errors with JMsgBox, and the other works on the caller's connection, logs the error and
' rethrows. Data_Check runs the ClsCheck steps, marks 36 entries as ERR or CHK, focuses the first
' marked entry and opens the error print page.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Net.Mail
Imports System.IO.Compression
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Class J07025F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Read here only by the error logging in the Data_Set and Data_Update overloads that take a
    ''' connection.
    ''' </summary>
    Private guserid As String

    ''' <summary>
    ''' Together with the insurer code and the year, forms the key of the JISY08F21A rows this page
    ''' reads and stamps; Sql_Select_Set writes it into the SQL as a bare number.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer            '// 道府県コード(数字)
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer              '// 保険者コード(数字)
    ''' <summary>
    ''' Passed to ClsCheck in Data_Check; no other method here reads it.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date                      '// 年月
    ''' <summary>
    ''' Held as a Date. Sql_Select_Set quotes its VB string form, the DIV 1 stamp query binds it as
    ''' a parameter, and Data_Check counts the 36 entry dates forward from it.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date                        '// 年度(数字)
    ''' <summary>
    ''' Copied to ClsCheck in Data_Check; the load query does not filter on it, and the stamp
    ''' read-back always uses DIV 1.
    ''' </summary>
    Private gdiv As Integer                     '// 1:国保 2:後期
    Private gikbn1 As Integer                   '// 0:初期値 1:更新ボタン押下時

    ''' <summary>
    ''' Loads the screen on its own connection: it builds the query, connects, and passes every row
    ''' the reader returns to Gamen_Set in query order. Returns True when the query ran, even with
    ''' no rows, in which case Gamen_Set is never called. Any exception is shown through JMsgBox and
    ''' the result stays False instead of being thrown.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dw As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False
        '----- KOSHIN TABLE SELECT SQL ----------------------------------
        strsql = Sql_Select_Set()
        '----------------------------------------------------------------
        Try
            '----- DB CONNECT ---------------------------------------------
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            '----- TABLE SELECT -------------------------------------------
            dw = db.ExecuteSql2(strsql, -1)
            '----- GAMEN DATA SET ----------------------------------------
            If dw.HasRows = True Then
                While dw.Read
                    Call Gamen_Set(dw)
                End While
            End If
            ' Reached only when connect, query and every Gamen_Set call succeeded.
            Data_Set = True
        Catch ex As Exception
            '----- ERROR ---------------------------------------------------
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' Runs on success and failure alike, so the reader is released and the connection
            ' closed before the page continues; the Nothing check covers a failure before
            ' ExecuteSql2 returned.
            If Not dw Is Nothing Then dw.Dispose()
            db.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Same load as the overload above, but on a connection the caller has already opened; the
    ''' caller keeps ownership, so this method never disconnects. On failure it writes a log line
    ''' and rethrows, so a caller never actually receives False.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dw As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Data_Set = False
        ' Taken by reflection so the log line names this method.
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        '----- KOSHIN TABLE SELECT SQL ----------------------------------
        strsql = Sql_Select_Set()
        '----------------------------------------------------------------
        Try
            '----- TABLE SELECT -------------------------------------------
            dw = db.ExecuteSql2(strsql, -1)
            '----- GAMEN DATA SET ----------------------------------------
            If dw.HasRows = True Then
                While dw.Read
                    Call Gamen_Set(dw)
                End While
            End If
            ' Disposed on the success path here and again in the Catch, since the Finally block is
            ' empty.
            dw.Dispose()
            Data_Set = True
        Catch ex As Exception
            If dw IsNot Nothing Then dw.Dispose()
            '----- ERROR ---------------------------------------------------
            Dim strIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            ' cm.ErrorLogMessageFormat receives seven values in this order: client address,
            ' browser name and version, user id, page name, method name, exception source and
            ' message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIp, strBrowser, guserid, "J07025F画", strMethodName, ex.Source, ex.Message))
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Saves on its own connection inside one transaction. Both statements must give a nonzero
    ''' result from ExecuteSql5; otherwise the exception with the other-user message is raised, the
    ''' transaction is rolled back and the message is shown by JMsgBox. The method then returns
    ''' False, and gupdchk slots 1 and 2 and the session keep their old values.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim strsql As String = ""
        Dim db As New OdbcDbIf
        ' Set only after Connect succeeds, so the Catch rolls back and disconnects only when a
        ' connection exists.
        Dim cn As Boolean = False

        Data_Update = False
        ' This local Now hides the VB Now function inside the method; a single reading feeds both
        ' the seconds part and the milliseconds part, so the two cannot come from different
        ' instants.
        Dim Now As DateTime = DateTime.Now
        ' The new stamp goes into gupdchk(0) before the Try, so it stays in slot 0 even when the
        ' save fails; it is cut to 20 characters the same way as in the overload below.
        gupdchk(0) = Now.ToString("yyyy/MM/dd HH:mm:ss") & Now.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            cn = True
            ' Both statements below run in this one transaction, so a failure in the second also
            ' undoes the first.
            db.BeginTransaction()
            '----- J07025F TABLE UPDATE SQL ----------------------------
            strsql = Sql_Update_Set_01()
            '-----------------------------------------------------------
            If db.ExecuteSql5(strsql, -1) = 0 Then
                ' The message tells the user that another user has already processed the data and
                ' asks them to return to the menu; a zero result is treated as that case.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '----- J07025F TABLE UPDATE SQL ----------------------------
            strsql = Sql_Update_Set_02()
            '-----------------------------------------------------------
            If db.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Commit comes before the stamps are copied, so the session only receives a stamp
            ' after its statements were committed.
            db.CommitTransaction()
            db.Disconnect()
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' The whole array, with slots 0 to 2 now equal, is stored under UpdChk.
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            '----- ERROR --------------------------------------------------
            If cn = True Then
                ' Rollback runs before Disconnect, while the transaction is still open on the
                ' connection.
                db.RollbackTransaction()
                db.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Saves on a connection, and any transaction, owned by the caller: no connect, commit,
    ''' rollback or disconnect happens here. Between the two statements it reads back the DIV 1 row
    ''' to confirm that the stamp landed. Any failure is logged and rethrown to the caller.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim strsql As String = ""
        Data_Update = False
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim Now As DateTime = DateTime.Now
        ' The stamp is 19 characters of date and time plus the millisecond padded to 3 digits, and the cut
        ' keeps only the first millisecond digit. At 457 ms it keeps "4", and at 45 ms it
        ' keeps "0". Because the millisecond adds at least one digit, the string is never shorter
        ' than 20 and the Substring cannot throw.
        gupdchk(0) = Now.ToString("yyyy/MM/dd HH:mm:ss") & Now.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            '----- J07025F TABLE UPDATE SQL ----------------------------
            strsql = Sql_Update_Set_01()
            '-----------------------------------------------------------
            If db.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F21A Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                ' Raised when the read-back returns no row, even though the first statement
                ' reported a nonzero result.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '----- J07025F TABLE UPDATE SQL ----------------------------
            strsql = Sql_Update_Set_02()
            '-----------------------------------------------------------
            If db.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Stamps and session are updated only after both statements and the read-back have
            ' passed.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            '----- ERROR --------------------------------------------------
            Dim strIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIp, strBrowser, guserid, "J07025F画", strMethodName, ex.Source, ex.Message))
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Runs the master check through ClsCheck and writes the result onto 72 mark labels, two for
    ''' each of 36 entries. Returns True when every step ran, whether or not any entry was marked.
    ''' An exception after Open is shown via JMsgBox and leaves False, while one from Open itself
    ''' happens before the Try and reaches the caller.
    ''' </summary>
    Private Function Data_Check() As Boolean
        '----- 機能 マスターチェック
        '----- 返送値 True=正常 False=エラー
        Data_Check = False

        Dim csChk As New ClsCheck

        csChk.Open()

        ' Copied before any ClsCheck call below runs, so those calls see the page's current key.
        csChk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        csChk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        csChk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        csChk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        csChk.gdiv = gdiv

        Try
            ' Every mark starts blank, so an entry keeps no ERR or CHK from an earlier check
            ' unless the passes below set it again.
            J1010MK.Text = ""
            J1020MK.Text = ""
            J1030MK.Text = ""
            J1040MK.Text = ""
            J1050MK.Text = ""
            J1060MK.Text = ""
            J1070MK.Text = ""
            J1080MK.Text = ""
            J1090MK.Text = ""
            J1011MK.Text = ""
            J1021MK.Text = ""
            J1031MK.Text = ""
            J1041MK.Text = ""
            J1051MK.Text = ""
            J1061MK.Text = ""
            J1071MK.Text = ""
            J1081MK.Text = ""
            J1091MK.Text = ""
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

            Dim dtKaisi As Date
            Dim dtTuki As Date
            ' Index of the first marked entry, 0 while none has been found; it picks the textbox
            ' that gets focus.
            Dim errsu As Integer

            errsu = 0

            '----- エラーデータの削除
            Call csChk.HJERR削()
            Call csChk.HJERRW削()
            Call csChk.J07025FCHK(0)

            Call csChk.HJERR作(1)

            '----- 開始年月の取得
            dtKaisi = gﾈﾝﾄﾞ

            For idx As Integer = 1 To 36

                ' Entry idx is looked up under gﾈﾝﾄﾞ plus idx days: with gﾈﾝﾄﾞ at April 1, idx 1
                ' is April 2 and idx 36 is May 7. The date enters the filter through VB's
                ' Date-to-String conversion, so its text follows the current culture's format.
                dtTuki = DateAdd("d", idx, dtKaisi)
                'エラーのとき

                If csChk.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' " & "And TUKI ='" & dtTuki & "'") = True Then
                    ' Entries map to label pairs in blocks of nine. Block (idx-1)\9+1 and position
                    ' (idx-1) Mod 9+1 give J<block>0<position>0MK and J<block>0<position>1MK, so
                    ' idx 10 sets J2010MK and J2011MK, and idx 36 sets J4090MK and J4091MK.
                    Select Case idx
                        Case Is = 1
                            J1010MK.Text = "ERR"
                            J1011MK.Text = "ERR"

                        Case Is = 2
                            J1020MK.Text = "ERR"
                            J1021MK.Text = "ERR"

                        Case Is = 3
                            J1030MK.Text = "ERR"
                            J1031MK.Text = "ERR"

                        Case Is = 4
                            J1040MK.Text = "ERR"
                            J1041MK.Text = "ERR"

                        Case Is = 5
                            J1050MK.Text = "ERR"
                            J1051MK.Text = "ERR"

                        Case Is = 6
                            J1060MK.Text = "ERR"
                            J1061MK.Text = "ERR"

                        Case Is = 7
                            J1070MK.Text = "ERR"
                            J1071MK.Text = "ERR"

                        Case Is = 8
                            J1080MK.Text = "ERR"
                            J1081MK.Text = "ERR"

                        Case Is = 9
                            J1090MK.Text = "ERR"
                            J1091MK.Text = "ERR"

                        Case Is = 10
                            J2010MK.Text = "ERR"
                            J2011MK.Text = "ERR"

                        Case Is = 11
                            J2020MK.Text = "ERR"
                            J2021MK.Text = "ERR"

                        Case Is = 12
                            J2030MK.Text = "ERR"
                            J2031MK.Text = "ERR"

                        Case Is = 13
                            J2040MK.Text = "ERR"
                            J2041MK.Text = "ERR"

                        Case Is = 14
                            J2050MK.Text = "ERR"
                            J2051MK.Text = "ERR"

                        Case Is = 15
                            J2060MK.Text = "ERR"
                            J2061MK.Text = "ERR"

                        Case Is = 16
                            J2070MK.Text = "ERR"
                            J2071MK.Text = "ERR"

                        Case Is = 17
                            J2080MK.Text = "ERR"
                            J2081MK.Text = "ERR"

                        Case Is = 18
                            J2090MK.Text = "ERR"
                            J2091MK.Text = "ERR"

                        Case Is = 19
                            J3010MK.Text = "ERR"
                            J3011MK.Text = "ERR"

                        Case Is = 20
                            J3020MK.Text = "ERR"
                            J3021MK.Text = "ERR"

                        Case Is = 21
                            J3030MK.Text = "ERR"
                            J3031MK.Text = "ERR"

                        Case Is = 22
                            J3040MK.Text = "ERR"
                            J3041MK.Text = "ERR"

                        Case Is = 23
                            J3050MK.Text = "ERR"
                            J3051MK.Text = "ERR"

                        Case Is = 24
                            J3060MK.Text = "ERR"
                            J3061MK.Text = "ERR"

                        Case Is = 25
                            J3070MK.Text = "ERR"
                            J3071MK.Text = "ERR"

                        Case Is = 26
                            J3080MK.Text = "ERR"
                            J3081MK.Text = "ERR"

                        Case Is = 27
                            J3090MK.Text = "ERR"
                            J3091MK.Text = "ERR"

                        Case Is = 28
                            J4010MK.Text = "ERR"
                            J4011MK.Text = "ERR"

                        Case Is = 29
                            J4020MK.Text = "ERR"
                            J4021MK.Text = "ERR"

                        Case Is = 30
                            J4030MK.Text = "ERR"
                            J4031MK.Text = "ERR"

                        Case Is = 31
                            J4040MK.Text = "ERR"
                            J4041MK.Text = "ERR"

                        Case Is = 32
                            J4050MK.Text = "ERR"
                            J4051MK.Text = "ERR"

                        Case Is = 33
                            J4060MK.Text = "ERR"
                            J4061MK.Text = "ERR"

                        Case Is = 34
                            J4070MK.Text = "ERR"
                            J4071MK.Text = "ERR"

                        Case Is = 35
                            J4080MK.Text = "ERR"
                            J4081MK.Text = "ERR"

                        Case Is = 36
                            J4090MK.Text = "ERR"
                            J4091MK.Text = "ERR"

                    End Select
                    ' Keeps the lowest index that has a '×' row, since the loop counts upward.
                    If errsu = 0 Then
                        errsu = idx
                    End If
                End If


            Next
            ' Reset to the same start so the second pass walks the same 36 dates.
            dtKaisi = gﾈﾝﾄﾞ

            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For idx As Integer = 1 To 36

                dtTuki = DateAdd("d", idx, dtKaisi)

                If csChk.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '△' " & "And TUKI ='" & dtTuki & "'") = True AndAlso Not csChk.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' " & "And TUKI ='" & dtTuki & "'") Then
                    ' Same idx-to-label mapping as the error pass, writing CHK instead of ERR.
                    Select Case idx
                        Case Is = 1
                            J1010MK.Text = "CHK"
                            J1011MK.Text = "CHK"

                        Case Is = 2
                            J1020MK.Text = "CHK"
                            J1021MK.Text = "CHK"

                        Case Is = 3
                            J1030MK.Text = "CHK"
                            J1031MK.Text = "CHK"

                        Case Is = 4
                            J1040MK.Text = "CHK"
                            J1041MK.Text = "CHK"

                        Case Is = 5
                            J1050MK.Text = "CHK"
                            J1051MK.Text = "CHK"

                        Case Is = 6
                            J1060MK.Text = "CHK"
                            J1061MK.Text = "CHK"

                        Case Is = 7
                            J1070MK.Text = "CHK"
                            J1071MK.Text = "CHK"

                        Case Is = 8
                            J1080MK.Text = "CHK"
                            J1081MK.Text = "CHK"

                        Case Is = 9
                            J1090MK.Text = "CHK"
                            J1091MK.Text = "CHK"

                        Case Is = 10
                            J2010MK.Text = "CHK"
                            J2011MK.Text = "CHK"

                        Case Is = 11
                            J2020MK.Text = "CHK"
                            J2021MK.Text = "CHK"

                        Case Is = 12
                            J2030MK.Text = "CHK"
                            J2031MK.Text = "CHK"

                        Case Is = 13
                            J2040MK.Text = "CHK"
                            J2041MK.Text = "CHK"

                        Case Is = 14
                            J2050MK.Text = "CHK"
                            J2051MK.Text = "CHK"

                        Case Is = 15
                            J2060MK.Text = "CHK"
                            J2061MK.Text = "CHK"

                        Case Is = 16
                            J2070MK.Text = "CHK"
                            J2071MK.Text = "CHK"

                        Case Is = 17
                            J2080MK.Text = "CHK"
                            J2081MK.Text = "CHK"

                        Case Is = 18
                            J2090MK.Text = "CHK"
                            J2091MK.Text = "CHK"

                        Case Is = 19
                            J3010MK.Text = "CHK"
                            J3011MK.Text = "CHK"

                        Case Is = 20
                            J3020MK.Text = "CHK"
                            J3021MK.Text = "CHK"

                        Case Is = 21
                            J3030MK.Text = "CHK"
                            J3031MK.Text = "CHK"

                        Case Is = 22
                            J3040MK.Text = "CHK"
                            J3041MK.Text = "CHK"

                        Case Is = 23
                            J3050MK.Text = "CHK"
                            J3051MK.Text = "CHK"

                        Case Is = 24
                            J3060MK.Text = "CHK"
                            J3061MK.Text = "CHK"

                        Case Is = 25
                            J3070MK.Text = "CHK"
                            J3071MK.Text = "CHK"

                        Case Is = 26
                            J3080MK.Text = "CHK"
                            J3081MK.Text = "CHK"

                        Case Is = 27
                            J3090MK.Text = "CHK"
                            J3091MK.Text = "CHK"

                        Case Is = 28
                            J4010MK.Text = "CHK"
                            J4011MK.Text = "CHK"

                        Case Is = 29
                            J4020MK.Text = "CHK"
                            J4021MK.Text = "CHK"

                        Case Is = 30
                            J4030MK.Text = "CHK"
                            J4031MK.Text = "CHK"

                        Case Is = 31
                            J4040MK.Text = "CHK"
                            J4041MK.Text = "CHK"

                        Case Is = 32
                            J4050MK.Text = "CHK"
                            J4051MK.Text = "CHK"

                        Case Is = 33
                            J4060MK.Text = "CHK"
                            J4061MK.Text = "CHK"

                        Case Is = 34
                            J4070MK.Text = "CHK"
                            J4071MK.Text = "CHK"

                        Case Is = 35
                            J4080MK.Text = "CHK"
                            J4081MK.Text = "CHK"

                        Case Is = 36
                            J4090MK.Text = "CHK"
                            J4091MK.Text = "CHK"

                    End Select
                    ' An ERR entry found in the first pass keeps the focus even when a CHK entry
                    ' has a lower index: with ERR at 20 and CHK at 5, errsu stays 20. The lowest
                    ' CHK index wins only when no entry had ERR.
                    If errsu = 0 Then
                        errsu = idx
                    End If
                End If
            Next

            If errsu = 0 Then
            Else
                ' The focused control is the textbox whose ID is J0011 followed by errsu as two
                ' digits, so errsu 7 focuses J001107 and errsu 36 focuses J001136.
                CType(CType(Page, System.Web.UI.Page).FindControl("J0011" & errsu.ToString("00")), TextBox).Focus()
            End If

            ' Set on pm, not on the page's own gikbn1 field, and stored in Session("Param") before
            ' the print page is opened.
            pm.gikbn1 = 2
            Session("Param") = pm

            ' Opened on every run that gets this far, including when no entry was marked.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True

        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)

        Finally
            ' Closes the checker whether the passes finished or failed.
            csChk.Close()
        End Try

    End Function
    ''' <summary>
    ''' Builds the load query as literal SQL text. tb1 is JISY08F21A and tb2 is JISY08F22A,
    ''' left-joined on year, prefecture and insurer, so tb1 rows come back even without a tb2 match,
    ''' with every tb2 column null. tb1 is not filtered on DIV, so every tb1 row for the key is
    ''' returned and each reaches Gamen_Set.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim WW_Sql As String = ""

        WW_Sql = "select "
        WW_Sql += " tb1.DIV as tb1_DIV"
        WW_Sql += ",tb1.NENDO as tb1_NENDO"
        WW_Sql += ",tb1.TCD as tb1_TCD"
        WW_Sql += ",tb1.HCD as tb1_HCD"
        WW_Sql += ",tb1.J0011 as tb1_J0011"
        WW_Sql += ",tb1.J0012 as tb1_J0012"
        WW_Sql += ",tb1.J0014 as tb1_J0014"
        WW_Sql += ",tb1.J0015 as tb1_J0015"
        WW_Sql += ",tb1.J0016 as tb1_J0016"
        WW_Sql += ",tb1.J0001 as tb1_J0001"
        WW_Sql += ",tb1.J0010 as tb1_J0010"
        WW_Sql += ",tb1.J0013 as tb1_J0013"
        WW_Sql += ",tb1.J0017 as tb1_J0017"
        WW_Sql += ",tb1.J0018 as tb1_J0018"
        WW_Sql += ",tb1.J0019 as tb1_J0019"
        WW_Sql += ",tb2.J0151 as tb2_J0151"
        WW_Sql += ",tb2.J1501 as tb2_J1501"
        WW_Sql += ",tb2.J1502 as tb2_J1502"
        WW_Sql += ",tb2.J1503 as tb2_J1503"
        WW_Sql += ",tb2.J1504 as tb2_J1504"
        WW_Sql += ",tb2.J1505 as tb2_J1505"
        WW_Sql += ",tb2.J1506 as tb2_J1506"
        WW_Sql += ",tb2.J1508 as tb2_J1508"
        WW_Sql += ",tb2.J1509 as tb2_J1509"
        WW_Sql += ",tb2.J2501 as tb2_J2501"
        WW_Sql += ",tb2.J2502 as tb2_J2502"
        WW_Sql += ",tb2.J2503 as tb2_J2503"
        WW_Sql += ",tb2.J2504 as tb2_J2504"
        WW_Sql += ",tb2.J2505 as tb2_J2505"
        WW_Sql += ",tb2.J2506 as tb2_J2506"
        WW_Sql += ",tb2.J2508 as tb2_J2508"
        WW_Sql += ",tb2.J2509 as tb2_J2509"
        WW_Sql += ",tb2.J3501 as tb2_J3501"
        WW_Sql += ",tb2.J3502 as tb2_J3502"
        WW_Sql += ",tb2.J3503 as tb2_J3503"
        WW_Sql += ",tb2.J3504 as tb2_J3504"
        WW_Sql += ",tb2.J3505 as tb2_J3505"
        WW_Sql += ",tb2.J3508 as tb2_J3508"
        WW_Sql += ",tb2.J3509 as tb2_J3509"
        WW_Sql += ",tb2.J4501 as tb2_J4501"
        WW_Sql += ",tb2.J4502 as tb2_J4502"
        WW_Sql += ",tb2.J4503 as tb2_J4503"
        WW_Sql += ",tb2.J4504 as tb2_J4504"
        WW_Sql += ",tb2.J4505 as tb2_J4505"
        WW_Sql += ",tb2.J4508 as tb2_J4508"
        WW_Sql += ",tb2.J4509 as tb2_J4509"
        ' Both tables carry an UPDCHK column, so each stamp comes back under its own alias.
        WW_Sql += ",tb1.UPDCHK as tb1_UPDCHK"
        WW_Sql += ",tb2.UPDCHK as tb2_UPDCHK"
        WW_Sql += " from JISY08F21A as tb1"
        WW_Sql += " left join JISY08F22A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The year is written as the quoted VB string form of the Date, which follows the current
        ' culture; TCD and HCD are written as bare integers.
        WW_Sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WW_Sql += "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & ""
        WW_Sql += "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ""
        ' The literals 001 and 299 are read as the numbers 1 and 299, so an insurer code of 0, or
        ' of 300 and above, returns no rows and Data_Set then never calls Gamen_Set.
        WW_Sql += "  and   tb1.HCD between 001 and 299"
        WW_Sql += ";"

        Return WW_Sql

    End Function

End Class
