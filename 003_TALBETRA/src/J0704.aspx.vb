' Loads, saves and checks one set of records for a Web Forms page, keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the KBN value gskbn1. Sql_Select_Set builds one query over JISY08KF741
' left-joined to JISY08KF742, and both Data_Set overloads pass each returned row to Gamen_Set.
' Both Data_Update overloads write a 20-character stamp into gupdchk(0) and run two update
' statements that must each report a nonzero result. On success they copy the stamp into Session
' "UpdChk". Data_Check hands the keys to a ClsCheck, rebuilds its HJERR data, marks 36 label pairs
' with ERR or CHK, focuses the first flagged entry and opens an error print page. The overloads
' that take a db leave the connection and transaction to the caller and rethrow after logging,
' while the others open their own connection and show errors through JMsgBox.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc

'
' *********************************************************************************************************
'   勤務時間集計表入力画面
Partial Public Class J070411F画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Written into the error log line by the overloads that take a db.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' These two keys are embedded as bare numbers in Sql_Select_Set, passed as parameters in the
    ''' DIV 1 stamp check and copied into the ClsCheck by Data_Check.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Only copied into the ClsCheck by Data_Check.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Serves as the NENDO filter, as CStr text in the select and as a parameter in the stamp
    ''' check. It is also the base date from which Data_Check counts 1 to 36 days.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Only copied into the ClsCheck by Data_Check.
    ''' </summary>
    Private gdiv As Integer
    Private gikbn1 As Integer       '   出力区分
    ''' <summary>
    ''' Used as the KBN filter in the select and the stamp check, and passed to J070411FCHK. Its
    ''' single quotes are doubled before it goes into the select text.
    ''' </summary>
    Private gskbn1 As String        '   時間集計表作成区分
    ''' <summary>
    ''' Data_Check sets gikbn1 to 2 and stores the whole structure in Session "Param" just before
    ''' opening the print window.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' One of the 72 marker labels that Data_Check clears and then sets to ERR or CHK, two per
    ''' entry.
    ''' </summary>
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label

#Region "項目設定"
    ''' <summary>
    ''' Opens its own kokuho connection, runs the select and passes each row to Gamen_Set, then
    ''' returns True. Any failure is shown through JMsgBox and the method returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf()
        Dim rst As Boolean = False

        ' Built from the current key fields, so they must be set before this runs.
        strSQL = Sql_Select_Set()   'SQL文設定
        Try
            'DB接続設定Open
            db.Connect("kokuho", "kokuho", "kokuho")
            ' SQL実行
            rd = db.ExecuteSql2(strSQL)
            ' With no rows nothing reaches Gamen_Set, yet rst still becomes True, so True does not
            ' mean data was found.
            If rd.HasRows Then
                While rd.Read
                    ' The where clause has no DIV filter, so every DIV row for the key arrives
                    ' here in turn, times any matching JISY08KF742 rows from the join.
                    Call Gamen_Set(rd)
                End While
            Else
            End If

            rst = True

        Catch ex As Exception
            ' The exception is swallowed here, so the caller only sees the False result.
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' rd is still Nothing when Connect or ExecuteSql2 threw. Disconnect then runs on every
            ' path, including a failed Connect.
            If Not rd Is Nothing Then rd.Dispose()
            ' リソースの解放
            db.Disconnect()     'DB切断
        End Try
        '---------------------------------------------------------------------------------
        Return rst
    End Function

    '   ＤＢのコネクションが既に確立している場合の表示処理(標準)
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Uses the caller's open connection and never disconnects it. It returns True or throws,
        ' because every failure is logged and rethrown.
        Dim rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim rst As Boolean = False
        ' Method name written into the error log line.
        Dim strMethodName As String = System.Reflection.MethodInfo.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()   'SQL文設定
        Try
            ' SQL実行
            rd = db.ExecuteSql2(strSQL)
            If rd.HasRows Then
                While rd.Read
                    Call Gamen_Set(rd)
                End While
            Else
            End If

            ' リソースの解放
            rd.Dispose()
            ' Reached only after all rows were handed to Gamen_Set; no rows still counts as
            ' success.
            rst = True

        Catch ex As Exception
            ' The reader must be disposed on this path too, since the normal Dispose was skipped;
            ' rd is Nothing if ExecuteSql2 threw.
            If rd IsNot Nothing Then rd.Dispose()
            Dim strErrAdr As String = HttpContext.Current.Request.UserHostAddress
            Dim strErrBrw As String = Request.Browser.Browser + Request.Browser.Version

            ' Log fields in order: client address, browser name plus version, guserid, page name,
            ' method name, exception source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strErrAdr, strErrBrw, guserid, "J070411F画", strMethodName, ex.Source, ex.Message))
            ' Rethrown so the caller that owns the connection can decide on rollback.
            Throw ex
        End Try
        '---------------------------------------------------------------------------
        Return rst
    End Function
#End Region

#Region "更新設定"
    ''' <summary>
    ''' Runs both update statements in one transaction on its own connection. It returns True only
    ''' after the commit; otherwise it shows the message and returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf()
        ' Set just before BeginTransaction. The catch only rolls back and disconnects when it is
        ' True, so a failure inside Connect skips both.
        Dim InTran As Boolean = False
        Dim rst As Boolean = False

        '---------------------------------------------------------------------------------------
        Dim upddate As Date = Date.Now()
        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text followed by the millisecond
        ' count padded to 3 digits, cut to 20 characters. Only the leading digit of the
        ' milliseconds survives: for 7 ms the 20th character is "0" and for 734 ms it is "7".
        ' Millisecond always adds at least one digit, so Substring(0, 20) cannot run short.
        ' gupdchk must already hold at least three elements before this runs.
        gupdchk(0) = upddate.ToString("yyyy/MM/dd HH:mm:ss") & upddate.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        '---------------------------------------------------------------------------------------
        Try
            ' A new connection per save; nothing is shared with Data_Set.
            db.Connect("kokuho", "kokuho", "kokuho")
            InTran = True
            db.BeginTransaction()
            strSQL = Sql_Update_Set_01()        'SQL文設定
            ' A zero from ExecuteSql5 is treated as a concurrent change. The thrown text tells the
            ' user another user has processed the data and to return to the menu.
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")   ' 更新でエラーの場合
            End If
            strSQL = Sql_Update_Set_02()        'SQL文設定
            ' A zero here also undoes the first statement's work, because the catch rolls back the
            ' shared transaction.
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")   ' 更新でエラーの場合
            End If
            ' The commit comes before the stamp copies, so Session only changes after the data is
            ' stored.
            db.CommitTransaction()
            db.Disconnect()
            '---------------------------------------------------------------------------------------
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session.Item("UpdChk") = gupdchk
            '---------------------------------------------------------------------------------------
            rst = True

        Catch ex As Exception
            If InTran = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The message reaches the user here; the caller only sees False.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        '---------------------------------------------------------------------------------------
        Return rst
    End Function

    ''' <summary>
    ''' The caller owns the connection and transaction: nothing here begins, commits or rolls back.
    ''' Any failure is logged and rethrown so the caller can undo the work.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim rst As Boolean = False
        Dim strMethodName As String = System.Reflection.MethodInfo.GetCurrentMethod().Name
        '----------------------------------------------------------------------
        Dim upddate As Date = Date.Now()
        ' Same 20-character stamp as the other overload, ending in the first digit of the
        ' milliseconds.
        gupdchk(0) = upddate.ToString("yyyy/MM/dd HH:mm:ss") & upddate.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        '----------------------------------------------------------------------

        Try
            ' A zero count means the first statement touched nothing, which is treated as another
            ' user's change.
            strSQL = Sql_Update_Set_01()        'SQL文設定
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")   ' 更新でエラーの場合
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08KF741 Where NENDO = ? And TCD = ? And HCD = ? And KBN = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gskbn1, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Runs only after the DIV 1 row is confirmed to hold this save's stamp.
            strSQL = Sql_Update_Set_02()        'SQL文設定
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")   ' 更新でエラーの場合
            End If

            ' Session is rewritten here, before the caller commits. If the caller later rolls
            ' back, Session "UpdChk" still holds this stamp.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session.Item("UpdChk") = gupdchk
            rst = True

        Catch ex As Exception
            Dim strErrAdr As String = HttpContext.Current.Request.UserHostAddress
            Dim strErrBrw As String = Request.Browser.Browser + Request.Browser.Version

            ' Same log layout as Data_Set(db): address, browser, guserid, page, method, source,
            ' message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strErrAdr, strErrBrw, guserid, "J070411F画", strMethodName, ex.Source, ex.Message))
            Throw ex
        End Try

        '----------------------------------------------------------------------
        Return rst
    End Function

#End Region

#Region "入力チェック用関数"
    ''' <summary>
    ''' Rebuilds the HJERR check data through a ClsCheck, then marks each of 36 entries ERR or CHK.
    ''' It focuses the first flagged entry and opens the ERR1 print page. It returns True whenever
    ''' no exception occurs, even if entries were flagged, so True does not mean the input passed.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim Rtn As Boolean = False
        Dim check As New ClsCheck
        Dim tmp As Date
        Dim tmp2 As Date
        Dim Index As Integer = 0

        ' Opened outside Try, so the Finally Close only runs once Open has succeeded.
        check.Open()                            '   DB接続Open
        '   時間集計表入力用項目設定
        check.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        check.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        check.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        check.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ' All five key values must be copied before the check calls below, which run on this
        ' ClsCheck instance.
        check.gdiv = gdiv
        Try
            ' All 72 markers are cleared first, so marks from an earlier check never linger on an
            ' entry that now passes.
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

            '   ここから始める。
            check.HJERR削()                               '   ＨＪＥＲＲの削除
            ' These four calls rebuild HJERR, and the Exist checks below read it, so they must
            ' stay in this order and come first.
            check.HJERRW削()
            check.J070411FCHK(0, gskbn1)

            check.HJERR作(1)                        '   HJERRを作成する
            '----------------------------------------------------------
            tmp = gﾈﾝﾄﾞ
            ' Entry i is dated gﾈﾝﾄﾞ plus i days and maps to group (i-1)\9+1 and slot (i-1) Mod
            ' 9+1. For example, i = 20 gives group 3, slot 2, so J3020MK and J3021MK.
            For i As Integer = 1 To 36
                tmp2 = DateAdd("d", i, tmp)
                ' TUKI is compared with CType(tmp2, String), so it matches only when stored in the
                ' same text form that this conversion produces.
                If check.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & CType(tmp2, String) & "'") = True Then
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
                    ' Index keeps the lowest flagged entry from this pass, which gives it priority
                    ' for focus.
                    If Index = 0 Then
                        Index = i
                    End If
                End If
            Next
            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            tmp = gﾈﾝﾄﾞ
            For i As Integer = 1 To 36
                tmp2 = DateAdd("d", i, tmp)
                ' A '△' row marks CHK only when no '×' row exists for the same date.
                If check.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & CType(tmp2, String) & "'") = True AndAlso Not check.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & CType(tmp2, String) & "'") Then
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
                    ' Index is set here only when the error pass flagged nothing. For example, CHK
                    ' at entry 3 and ERR at entry 10 focuses entry 10.
                    If Index = 0 Then
                        Index = i
                    End If
                End If
            Next

            If Index <> 0 Then
                ' Index.ToString("00") always gives two digits: Index 7 focuses J001107, and Index
                ' 25 focuses J001125.
                CType(Page.FindControl("J0011" & Index.ToString("00")), Global.System.Web.UI.WebControls.TextBox).Focus()
            End If

            ' The print window opens whether or not anything was flagged, and Rtn becomes True
            ' either way.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Rtn = True
            '------------------------------------------
        Catch ex As Exception
            ' Errors from any of the check calls or Window_Open are shown here, and the method
            ' returns False.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on both paths, so the ClsCheck never stays open after the method ends.
            check.Close()
        End Try
        Return Rtn
    End Function
#End Region

#Region "SQL文の設定"
    ''' <summary>
    ''' Builds one select over the key fields, read by both Data_Set overloads. Values are
    ''' concatenated into the text rather than passed as parameters.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sql As String = ""

        sql = "select "
        sql = sql & " tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        ' Columns are aliased with tb1_ and tb2_ prefixes so that Gamen_Set can tell the two
        ' tables apart; both tables carry an UPDCHK column.
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0012 as tb1_J0012"
        sql = sql & ",tb1.J0014 as tb1_J0014"
        sql = sql & ",tb1.J0015 as tb1_J0015"
        sql = sql & ",tb1.J0016 as tb1_J0016"

        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0010 as tb1_J0010"
        sql = sql & ",tb1.J0013 as tb1_J0013"
        '  --------------------------------------
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & ",tb1.J0018 as tb1_J0018"
        sql = sql & ",tb1.J0019 as tb1_J0019"
        ' ----------------------------------------------------
        sql = sql & ",tb2.J0151 as tb2_J0151"
        '  ----------------------------------------------------
        sql = sql & ",tb2.J1501 as tb2_J1501"
        sql = sql & ",tb2.J1502 as tb2_J1502"
        sql = sql & ",tb2.J1503 as tb2_J1503"
        sql = sql & ",tb2.J1504 as tb2_J1504"
        sql = sql & ",tb2.J1505 as tb2_J1505"
        sql = sql & ",tb2.J1506 as tb2_J1506"
        sql = sql & ",tb2.J1508 as tb2_J1508"
        sql = sql & ",tb2.J1509 as tb2_J1509"
        '  ----------------------------------------------------
        sql = sql & ",tb2.J2501 as tb2_J2501"
        sql = sql & ",tb2.J2502 as tb2_J2502"
        sql = sql & ",tb2.J2503 as tb2_J2503"
        sql = sql & ",tb2.J2504 as tb2_J2504"
        sql = sql & ",tb2.J2505 as tb2_J2505"
        sql = sql & ",tb2.J2506 as tb2_J2506"
        sql = sql & ",tb2.J2508 as tb2_J2508"
        sql = sql & ",tb2.J2509 as tb2_J2509"
        '  ----------------------------------------------------
        sql = sql & ",tb2.J3501 as tb2_J3501"
        sql = sql & ",tb2.J3502 as tb2_J3502"
        sql = sql & ",tb2.J3503 as tb2_J3503"
        sql = sql & ",tb2.J3504 as tb2_J3504"
        sql = sql & ",tb2.J3505 as tb2_J3505"
        sql = sql & ",tb2.J3508 as tb2_J3508"
        sql = sql & ",tb2.J3509 as tb2_J3509"
        '  ----------------------------------------------------
        sql = sql & ",tb2.J4501 as tb2_J4501"
        sql = sql & ",tb2.J4502 as tb2_J4502"
        sql = sql & ",tb2.J4503 as tb2_J4503"
        sql = sql & ",tb2.J4504 as tb2_J4504"
        sql = sql & ",tb2.J4505 as tb2_J4505"
        sql = sql & ",tb2.J4508 as tb2_J4508"
        sql = sql & ",tb2.J4509 as tb2_J4509"

        '  ----------------------------------------------------
        sql = sql & ",tb1.UPDCHK as tb1_UPDCHK"
        sql = sql & ",tb2.UPDCHK as tb2_UPDCHK"

        ' Every row comes from JISY08KF741. The left join keeps that row even without a
        ' JISY08KF742 match, in which case all tb2_ columns are null.
        sql = sql & " from JISY08KF741 as tb1"
        '----------------------------------------------------
        sql = sql & " left join JISY08KF742 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.KBN =  tb2.KBN"
        '-----------------------------------------------------
        sql = sql & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'" & _
                    "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & _
                    "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & _
                    "  and   tb1.HCD between 300 and 887" & _
                    "   and   tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"
        ' The where clause embeds gﾈﾝﾄﾞ as CStr text, the two numbers unquoted and gskbn1 with
        ' single quotes doubled. An HCD outside 300 to 887 matches nothing, so Data_Set then calls
        ' Gamen_Set zero times.
        sql = sql & ";"
        '-----------------------------------------------------
        Return sql
    End Function

#End Region

End Class
