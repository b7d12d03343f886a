' Loads, saves and checks one record set keyed by NENDO, TCD and HCD, moving data between ODBC
' tables and the page's controls. Loading runs one SELECT that joins JISY08F31D to JISY08F32D and
' passes each row to Gamen_Set. Saving runs the statements from Sql_Update_Set_01 and
' Sql_Update_Set_02 inside one transaction and treats a zero row count as another user having
' processed the data; a fresh stamp in gupdchk is shared with the session on success. Loading and
' saving each come in two overloads: one opens and closes its own connection and shows errors
' through JMsgBox, the other uses the caller's connection, logs the error and rethrows it. The
' check step clears 72 marker labels, runs four ClsCheck routines, marks 36 day entries as ERR or
' CHK, focuses the first flagged input and opens the error print page.
Option Strict On
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml
Imports System.Math
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class J07034F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copied into the ClsCheck instance as its gﾈﾝｹﾞﾂ before the check routines run in Data_Check.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Passed to ClsCheck as gdiv in Data_Check, together with the key fields.
    ''' </summary>
    Private gdiv As Integer
    Private gikbn1 As Integer

    ''' <summary>
    ''' Loads with its own connection. The SELECT from Sql_Select_Set is run, and Gamen_Set receives
    ''' the reader once per row, so when several DIV rows match, later rows are applied after
    ''' earlier ones. Returns True when the query ran, even if it found no rows. Any failure is
    ''' shown through JMsgBox and gives False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim rd As OdbcDataReader = Nothing
        Dim SqlTxt As String = ""
        Dim db As New OdbcDbIf
        Dim rc As Boolean = False

        SqlTxt = Sql_Select_Set()

        Try
            ' Connect is inside the Try, so a failed connection is reported through JMsgBox rather
            ' than thrown to the caller.
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            rd = db.ExecuteSql2(SqlTxt, -1)

            ' When there are no rows, Gamen_Set is never called and this query writes nothing to
            ' the page.
            If rd.HasRows Then
                While rd.Read()
                    Gamen_Set(rd)
                End While
            End If

            ' rc is set only after the loop finishes. If Gamen_Set throws partway through, the
            ' rows already applied stay on the page and the result is False.
            rc = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)

        Finally
            ' rd is still Nothing when Connect or ExecuteSql2 threw, hence the check. The Finally
            ' reaches Disconnect on both the success and the failure path.
            If Not rd Is Nothing Then rd.Dispose()
            db.Disconnect()
        End Try
        Return rc
    End Function

    ''' <summary>
    ''' Same load as the parameterless Data_Set, but on a connection owned by the caller that stays
    ''' open here. Errors are logged with the client address, browser, user id, page name and method
    ''' name, then rethrown. A normal return is therefore always True, and the caller handles
    ''' cleanup.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim rd As OdbcDataReader = Nothing
        Dim SqlTxt As String = ""
        Dim rc As Boolean = False
        ' The method name is taken by reflection, so the log line names "Data_Set" without a
        ' hard-coded string.
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        SqlTxt = Sql_Select_Set()

        Try

            rd = db.ExecuteSql2(SqlTxt, -1)

            If rd.HasRows Then
                While rd.Read()
                    Gamen_Set(rd)
                End While
            End If

            ' There is no Finally, so the reader is disposed here on success; the Catch disposes
            ' it on the failure path.
            rd.Dispose()
            rc = True

        Catch ex As Exception
            ' rd is Nothing when ExecuteSql2 itself threw, so only an opened reader is disposed.
            If rd IsNot Nothing Then rd.Dispose()
            Dim remoteAddr As String = HttpContext.Current.Request.UserHostAddress
            Dim browserAddr As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, remoteAddr, browserAddr, guserid, "J07034F画", strMethod, ex.Source, ex.Message))

            Throw ex         '   016.1013

        End Try
        Return rc
    End Function

    ''' <summary>
    ''' Saves with its own connection and transaction. The stamp in gupdchk(0) is taken first. Then
    ''' both statements must each report a non-zero count, or the exception rolls both back and the
    ''' method returns False after JMsgBox. On success, gupdchk(1) and gupdchk(2) receive the new
    ''' stamp and the array is stored in Session "UpdChk".
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim SqlTxt As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim rc As Boolean = False
        Dim DbConnect As Boolean = False


        '// 2016/06/05 Start 更新時のチェック処理を追加         // 1/2


        Dim dt As DateTime = DateTime.Now

        ' "yyyy/MM/dd HH:mm:ss" gives 19 characters, and the 3-digit padded millisecond follows. With 7
        ' ms the 20th character is "0"; with 123 ms it is "1".
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' Cutting to 20 characters keeps the date, the time and the first millisecond digit, so
        ' the stamp changes every tenth of a second.
        gupdchk(0) = gupdchk(0).Substring(0, 20)


        Try

            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' DbConnect becomes True only after Connect returns, so a failed connection skips the
            ' rollback and Disconnect in the Catch.
            DbConnect = True
            ' Both statements share one transaction. If the second reports zero rows, the rollback
            ' below also undoes the first.
            db.BeginTransaction()

            SqlTxt = Sql_Update_Set_01()           '// UPDATE_UPDCHKの生成      // 2/2

            ' ExecuteSql5's result is compared with 0 as a row count. Per the message, zero means
            ' another user has processed the data, and the throw sends control to the rollback.
            If db.ExecuteSql5(SqlTxt, -1) = 0 Then
                '   ''2016.10.13　共有デバック指摘    throw newは消さない
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
                '// 2016/06/05 End
            End If

            SqlTxt = Sql_Update_Set_02()           '// UPDATE_UPDCHKの生成

            If db.ExecuteSql5(SqlTxt, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
                '// 2016/06/05 End
            End If

            ' Commit comes before the stamps are copied, so a failing Commit or Disconnect leaves
            ' gupdchk(1), gupdchk(2) and the session holding the previous values.
            db.CommitTransaction()
            db.Disconnect()

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session.Item("UpdChk") = gupdchk
            rc = True

        Catch ex As Exception

            ' Rollback and Disconnect run only if the connection was opened. The message of
            ' whichever exception was thrown is then shown through JMsgBox under the label
            ' "Data_Updatet".
            If DbConnect = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)

        End Try
        '// 2016/06/05 End

        Return rc
    End Function
    ''' <summary>
    ''' Same save on a connection and transaction owned by the caller: no BeginTransaction, Commit,
    ''' Rollback or Disconnect happens here. After the first statement, it reads back the DIV 1 row
    ''' to confirm the stamp. Failures are logged like the connection-taking Data_Set and then
    ''' rethrown, so a normal return is always True. The session stamp is already updated when this
    ''' returns, before the caller commits.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim SqlTxt As String = ""
        Dim rc As Boolean = False
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '// 2016/06/05 Start 更新時のチェック処理を追加         // 1/2

        Dim dt As DateTime = DateTime.Now

        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            '   2016.10.03
            SqlTxt = Sql_Update_Set_01()           '// UPDATE_UPDCHKの生成      // 2/2

            If db.ExecuteSql5(SqlTxt, -1) = 0 Then
                ' ''2016.10.13　共有デバック指摘    throw newは消さない
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
                '// 2016/06/05 End
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F31D Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                ' The first statement has already run in the caller's transaction; this throw
                ' leaves undoing it to the caller.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            SqlTxt = Sql_Update_Set_02()           '// UPDATE_UPDCHKの生成

            If db.ExecuteSql5(SqlTxt, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
                '// 2016/06/05 End
            End If

            ' These copies happen only after both counts and the DIV 1 read-back succeeded.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session.Item("UpdChk") = gupdchk

            rc = True

        Catch ex As Exception
            Dim remoteAddr As String = HttpContext.Current.Request.UserHostAddress
            Dim browserAddr As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, remoteAddr, browserAddr, guserid, "J07034F画", strMethod, ex.Source, ex.Message))

            Throw ex         '   016.1013

        End Try
        '// 2016/06/05 End

        Return rc
    End Function
    ''' <summary>
    ''' Runs the input checks and shows the results. Key values are copied into a ClsCheck instance
    ''' and every marker label is cleared. Four ClsCheck routines run, then two passes over 36 day
    ''' offsets set markers: "ERR" where a '×' HJERR row exists, otherwise "CHK" where a '△' row
    ''' exists. The first flagged entry gets focus, the print parameter is stored and the error
    ''' print page opens. Any failure goes to JMsgBox and gives False.
    ''' </summary>
    Private Function Data_Check() As Boolean

        Dim rc As Boolean = False
        Dim db As ClsCheck = New ClsCheck  '  ADD 2016　8.9

        ' Open and the field copies come before the Try, so an exception from Open leaves the
        ' method before the Finally that calls Close.
        db.Open()
        db.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        db.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        db.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        db.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        db.gdiv = gdiv

        Try

            ' Every marker is reset first, so a mark from an earlier check does not survive once
            ' the entry passes. Entry i owns J{g}0{p}0MK and J{g}0{p}1MK, with g = (i-1)\9 + 1 and
            ' p = (i-1) Mod 9 + 1. For i = 20, g = 3 and p = 2, giving J3020MK and J3021MK.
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

            Dim ld As Date    '   月末日付
            Dim hd As Date
            Dim errflag As Integer
            errflag = 0
            '   ''2016 8/16   ''2016/8/18
            db.HJERR削()
            db.HJERRW削()
            db.J07034FCHK(0)
            db.HJERR作(1)
            '   ''2016 8/16   ''2016/8/18

            ld = gﾈﾝﾄﾞ
            ' Entry i stands for gﾈﾝﾄﾞ plus i days: entry 1 is the day after gﾈﾝﾄﾞ and entry 36 is
            ' 36 days after. hd becomes text through the concatenation and is compared with TUKI.
            For i As Integer = 1 To 36
                hd = DateAdd("d", CDbl(i), ld)
                If db.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & hd & "'") Then
                    Select Case i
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
                    ' errflag keeps only the first index, because later hits find it non-zero.
                    ' Since this pass runs first, an error entry always wins over a CHK. Example:
                    ' '×' at entries 5 and 12 and '△' at entry 3 give errflag = 5.
                    If errflag = 0 Then
                        errflag = i
                    End If

                End If
            Next

            ld = gﾈﾝﾄﾞ
            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For i As Integer = 1 To 36
                hd = DateAdd("d", CDbl(i), ld)
                If db.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & hd & "'") AndAlso Not db.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & hd & "'") Then
                    Select Case i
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
                    ' errflag is set here only when the first pass found no '×' entry. Example:
                    ' '△' alone at entries 8 and 30 gives errflag = 8.
                    If errflag = 0 Then
                        errflag = i
                    End If
                End If
            Next


            ' The focus target is "J0011" plus errflag as two digits; errflag 7 gives "J001107".
            ' Nothing is focused when errflag is 0 or FindControl returns Nothing.
            If errflag <> 0 Then
                Dim ctl As TextBox
                ctl = CType(Me.Page.FindControl("J0011" & errflag.ToString("00")), TextBox)
                If ctl IsNot Nothing Then
                    ctl.Focus()
                End If

            End If

            ' These steps run whether or not any entry was flagged. The parameter object gets
            ' gikbn1 = 2 and is stored in Session "Param" before Window_Open opens JPRINT.aspx
            ' with P=ERR1.
            pm.gikbn1 = 2
            Session.Item("Param") = pm

            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            rc = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)

        Finally
            ' Close runs on both the success path and the JMsgBox path, once Open has succeeded.
            db.Close()      '  MOD　2016 8.9

        End Try

        Return rc
    End Function

    ''' <summary>
    ''' Builds the load query. JISY08F31D is the driving table, and JISY08F32D is left-joined on
    ''' NENDO, TCD and HCD, so a F31D row with no F32D match still returns, with null tb2 columns.
    ''' Each column gets a tb1_ or tb2_ alias so that the two UPDCHK columns stay distinct in the
    ''' reader.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim SqlTxt As String = ""

        SqlTxt = "select "
        SqlTxt &= " tb1.DIV as tb1_DIV"
        SqlTxt &= ",tb1.NENDO as tb1_NENDO"
        SqlTxt &= ",tb1.TCD as tb1_TCD"
        SqlTxt &= ",tb1.HCD as tb1_HCD"
        SqlTxt &= ",tb1.J0011 as tb1_J0011"
        SqlTxt &= ",tb1.J0012 as tb1_J0012"
        SqlTxt &= ",tb1.J0014 as tb1_J0014"
        SqlTxt &= ",tb1.J0015 as tb1_J0015"
        SqlTxt &= ",tb1.J0016 as tb1_J0016"
        SqlTxt &= ",tb1.J0001 as tb1_J0001"
        SqlTxt &= ",tb1.J0010 as tb1_J0010"
        SqlTxt &= ",tb1.J0013 as tb1_J0013"
        SqlTxt &= ",tb1.J0017 as tb1_J0017"
        SqlTxt &= ",tb1.J0018 as tb1_J0018"
        SqlTxt &= ",tb1.J0019 as tb1_J0019"
        SqlTxt &= ",tb2.J0151 as tb2_J0151"
        SqlTxt &= ",tb2.J1501 as tb2_J1501"
        SqlTxt &= ",tb2.J1502 as tb2_J1502"
        SqlTxt &= ",tb2.J1503 as tb2_J1503"
        SqlTxt &= ",tb2.J1504 as tb2_J1504"
        SqlTxt &= ",tb2.J1505 as tb2_J1505"
        SqlTxt &= ",tb2.J1506 as tb2_J1506"
        SqlTxt &= ",tb2.J1508 as tb2_J1508"
        SqlTxt &= ",tb2.J1509 as tb2_J1509"
        SqlTxt &= ",tb2.J2501 as tb2_J2501"
        SqlTxt &= ",tb2.J2502 as tb2_J2502"
        SqlTxt &= ",tb2.J2503 as tb2_J2503"
        SqlTxt &= ",tb2.J2504 as tb2_J2504"
        SqlTxt &= ",tb2.J2505 as tb2_J2505"
        SqlTxt &= ",tb2.J2506 as tb2_J2506"
        SqlTxt &= ",tb2.J2508 as tb2_J2508"
        SqlTxt &= ",tb2.J2509 as tb2_J2509"
        SqlTxt &= ",tb2.J3501 as tb2_J3501"
        SqlTxt &= ",tb2.J3502 as tb2_J3502"
        SqlTxt &= ",tb2.J3503 as tb2_J3503"
        SqlTxt &= ",tb2.J3504 as tb2_J3504"
        SqlTxt &= ",tb2.J3505 as tb2_J3505"
        SqlTxt &= ",tb2.J3508 as tb2_J3508"
        SqlTxt &= ",tb2.J3509 as tb2_J3509"
        SqlTxt &= ",tb2.J4501 as tb2_J4501"
        SqlTxt &= ",tb2.J4502 as tb2_J4502"
        SqlTxt &= ",tb2.J4503 as tb2_J4503"
        SqlTxt &= ",tb2.J4504 as tb2_J4504"
        SqlTxt &= ",tb2.J4505 as tb2_J4505"
        SqlTxt &= ",tb2.J4508 as tb2_J4508"
        SqlTxt &= ",tb2.J4509 as tb2_J4509"
        SqlTxt &= ",tb1.UPDCHK as tb1_UPDCHK"
        SqlTxt &= ",tb2.UPDCHK as tb2_UPDCHK"
        SqlTxt &= " from JISY08F31D as tb1"
        SqlTxt &= " left join JISY08F32D as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Key values are written straight into the text: NENDO in quotes as gﾈﾝﾄﾞ's string form,
        ' TCD and HCD unquoted. The extra range test means an HCD outside 1 to 299 returns no
        ' rows, which Data_Set counts as success with nothing loaded.
        SqlTxt &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   tb1.HCD between 001 and 299"
        SqlTxt &= ";"

        Return SqlTxt
    End Function


End Class
