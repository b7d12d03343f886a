' Loads one JISY09F21A record and its matching JISY09F22A row onto the page, saves edits back, and
' marks entry fields that fail checks. The key in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be
' set before any of these run, because Sql_Select_Set and the stamp query read those fields
' directly. Data_Set and Data_Update each come in two forms. The parameterless form opens and
' closes its own connection and shows errors with JMsgBox. The form taking an OdbcDbIf works on
' the caller's connection and transaction, and it logs errors and rethrows them. Data_Check
' queries HJERR through ClsCheck, shows ERR or CHK marks, focuses the first flagged entry and
' opens the error print window.
Option Strict On
Option Explicit On

Imports System.Web
Imports TALBETRA.ClsCommon

Partial Public Class J08022F画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Written as the user value in the error log lines of the OdbcDbIf-taking overloads.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' Together with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ, forms the record key. It goes into Sql_Select_Set's
    ''' WHERE clause and the stamp check query, and Data_Check copies it into ClsCheck.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' In the shown code this value is only copied into ClsCheck by Data_Check.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Besides being part of the key, this is the base date that Data_Check adds 1 to 36 days to
    ''' when it builds TUKI values.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Copied into ClsCheck by Data_Check before the checks run.
    ''' </summary>
    Dim gdiv As Integer
    Dim gikbn1 As Integer
    ' *********************************************************************
    '　機能　：　JISY09F21A/JISY09F22Aのデータを取得し画面にセットする
    '　返り値：　エラーなし　　：　True
    '　　　　：　エラーあり　　：　False
    '　機能説明　：　
    '　備考　：
    '*********************************************************************
    Private Function Data_Set() As Boolean
        ' RS starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader.
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' This connection is created and owned here. Finally disconnects it even when Connect
        ' itself failed.
        Dim db1 As OdbcDbIf = New OdbcDbIf
        Dim RtnCode As Boolean = False

        strSQL = Sql_Select_Set()
        Try
            ' DB接続（Connect/Disconnectはこのメソッドを呼ぶのこの場所にだけ記述する）
            ' 引数：データソース、ユーザＩＤ、パスワード、コマンドタイムアウト値
            ' （データソースはodbcの設定）
            ' （コマンドタイムアウトはSelect、Insert、Updateでの個別設定値。省略した場合はシステム項目で取得した値を使用する）
            db1.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            RS = db1.ExecuteSql2(strSQL, -1)
            ' With no rows, Gamen_Set is never called, so the controls keep their current values
            ' and the method still returns True. For example, an HCD of 250 falls outside the 300
            ' to 887 filter and gives this result.
            If RS.HasRows Then
                ' Gamen_Set is called once per row, in read order.
                While RS.Read
                    ' 画面へのデータ出力
                    Gamen_Set(RS)
                End While
            End If

            ' This line is reached only after every row has been handed to Gamen_Set. Any
            ' exception skips it and leaves False.
            RtnCode = True
        Catch odbcEx As Exception
            ' Errors are shown to the user and turned into a False result instead of propagating.
            JMsgBox("Data_Set", odbcEx.Message)
        Finally
            If Not RS Is Nothing Then RS.Dispose()
            '   DB切断
            db1.Disconnect()
        End Try

        Return RtnCode
    End Function
    ' *********************************************************************
    '　機能　：　JISY09F21A/JISY09F22Aのデータを取得し画面にセットする
    '　返り値：　エラーなし　　：　True
    '　　　　：　エラーあり　　：　例外をスロー
    '　機能説明　：　
    '　備考　：
    '*********************************************************************
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim RtnCode As Boolean = False
        ' GetCurrentMethod.Name gives "Data_Set" here too, so log lines cannot tell the two
        ' overloads apart.
        Dim ThisMethod As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        strSQL = Sql_Select_Set()
        Try
            ' Runs on the caller's open connection. No Connect or Disconnect happens here, so the
            ' caller controls the connection's lifetime.
            RS = db.ExecuteSql2(strSQL, -1)
            If RS.HasRows Then
                While RS.Read
                    ' 画面へのデータ出力
                    Gamen_Set(RS)
                End While
            End If

            ' The reader is disposed on the success path here, and by the Catch on the failure
            ' path, so neither path leaves it open.
            RS.Dispose()
            RtnCode = True
        Catch eEx As Exception
            If RS IsNot Nothing Then RS.Dispose()
            ' キャッチした例外をログ出力してスロー
            Dim hostIpAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim hostBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, hostIpAddress, hostBrowser, guserid, "J08022F画", ThisMethod, eEx.Source, eEx.Message))
            ' Rethrown so the caller that owns the connection decides what happens next. Unlike
            ' the other overload, nothing is shown to the user here.
            Throw eEx
        End Try

        ' Reached only on success, so this overload either returns True or throws.
        Return RtnCode
    End Function
    ' *********************************************************************
    '　機能　：　データを更新する
    '　返り値：　エラーなし　　：　True
    '　　　　：　エラーあり　　：　False
    '　機能説明　：　
    '　備考　：
    '*********************************************************************
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim sttime As Date
        Dim RtnCode As Boolean = False
        ' Set after Connect but before BeginTransaction, and tested in the Catch to decide whether
        ' rollback and disconnect run. A Connect failure leaves it False, so neither runs.
        Dim CommitFlag As Boolean = False

        ' 更新チェック用の更新前文字列を取得
        sttime = DateTime.Now
        ' The pattern gives 19 characters, and the millisecond is appended padded to
        ' 3 digits. The result is always at least 20 characters, so Substring never runs
        ' short. With 789 ms the string is 22 characters and the cut keeps only "7"; 5 ms ends in "0" and 500
        ' ms in "5". In a custom format, "/" and ":" are the culture's date and time
        ' separators.
        gupdchk(0) = sttime.ToString("yyyy/MM/dd HH:mm:ss") & sttime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        ' gupdchk(0) is replaced before the Try. A failed save therefore leaves the new stamp in
        ' slot 0, while slots 1 and 2 and the session keep their earlier values.
        Try
            '     DB接続
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            CommitFlag = True
            db.BeginTransaction()
            ' 1:INSERTかUPDATEか
            strSQL = Sql_Update_Set_01()
            ' ExecuteSql5's result is compared with zero. Zero is reported as another user's
            ' change and thrown into the Catch, which rolls back.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Runs only after the first statement returned nonzero, inside the same transaction,
            ' so both statements commit or roll back together.
            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit comes before the gupdchk copies, so the session array changes only for a
            ' committed save.
            db.CommitTransaction()
            '   DB切断
            db.Disconnect()

            ' 更新チェック用の配列を更新
            gupdchk(1) = gupdchk(0)
            ' All three slots now hold this save's stamp. The array is then stored under
            ' Session("UpdChk") for later requests.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            RtnCode = True
        Catch odbcEx As Exception
            If CommitFlag Then
                ' ロールバック
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' Every failure, including the zero-result cases, ends here with a False result, so
            ' this overload does not throw from inside the Try.
            JMsgBox("Data_Updatet", odbcEx.Message)
        End Try

        Return RtnCode
    End Function
    ' *********************************************************************
    '　機能　：　データを更新する
    '　返り値：　エラーなし　　：　True
    '　　　　：　エラーあり　　：　例外をスロー
    '　機能説明　：　
    '　備考　：
    '*********************************************************************
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim sttime As Date
        Dim RtnCode As Boolean = False
        ' Captured for the log line and gives "Data_Update" for both overloads.
        Dim ThisMethod As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        ' 更新チェック用の更新前文字列を取得
        sttime = DateTime.Now
        gupdchk(0) = sttime.ToString("yyyy/MM/dd HH:mm:ss") & sttime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            ' 1:INSERTかUPDATEか
            strSQL = Sql_Update_Set_01()
            ' No Connect or BeginTransaction happens here. The caller owns the connection and
            ' transaction and must commit or roll back after this returns or throws.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 28 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY09F21A Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            ' Runs after the stamp check, so the second statement is attempted only when the DIV 1
            ' row carries this save's stamp.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' 更新チェック用の配列を更新
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' The session array is updated here, before the caller commits. A rollback by the
            ' caller afterwards does not undo it.
            Session("UpdChk") = gupdchk
            RtnCode = True
        Catch eEx As Exception
            ' キャッチした例外をログ出力してスロー
            Dim hostIpAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim hostBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, hostIpAddress, hostBrowser, guserid, "J08022F画", ThisMethod, eEx.Source, eEx.Message))
            ' Logged and rethrown, so the caller is responsible for rolling back its transaction.
            Throw eEx
        End Try

        Return RtnCode
    End Function
    ' *********************************************************************
    '　機能　：　未処理チェック
    '　返り値：　True  -  OK
    '　　　　：　False -  NG
    '　機能説明　：
    '　備考　：
    '*********************************************************************
    Private Function Data_Check() As Boolean
        Dim RtnCode As Boolean = False
        Dim cs As ClsCheck = New ClsCheck

        ' Open and the property copies run before the Try. An exception there reaches the caller
        ' instead of JMsgBox, and the Finally Close is not reached.
        cs.Open()
        cs.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cs.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cs.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cs.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cs.gdiv = gdiv
        Try
            ' All 56 mark labels are cleared first so marks from an earlier check do not remain.
            ' That is four rows of seven entries, each with a 0-suffixed and a 1-suffixed label.
            J1010MK.Text = ""
            J1020MK.Text = ""
            J1030MK.Text = ""
            J1040MK.Text = ""
            J1050MK.Text = ""
            J1060MK.Text = ""
            J1070MK.Text = ""
            J1011MK.Text = ""
            J1021MK.Text = ""
            J1031MK.Text = ""
            J1041MK.Text = ""
            J1051MK.Text = ""
            J1061MK.Text = ""
            J1071MK.Text = ""
            J2010MK.Text = ""
            J2020MK.Text = ""
            J2030MK.Text = ""
            J2040MK.Text = ""
            J2050MK.Text = ""
            J2060MK.Text = ""
            J2070MK.Text = ""
            J2011MK.Text = ""
            J2021MK.Text = ""
            J2031MK.Text = ""
            J2041MK.Text = ""
            J2051MK.Text = ""
            J2061MK.Text = ""
            J2071MK.Text = ""
            J3010MK.Text = ""
            J3020MK.Text = ""
            J3030MK.Text = ""
            J3040MK.Text = ""
            J3050MK.Text = ""
            J3060MK.Text = ""
            J3070MK.Text = ""
            J3011MK.Text = ""
            J3021MK.Text = ""
            J3031MK.Text = ""
            J3041MK.Text = ""
            J3051MK.Text = ""
            J3061MK.Text = ""
            J3071MK.Text = ""
            J4010MK.Text = ""
            J4020MK.Text = ""
            J4030MK.Text = ""
            J4040MK.Text = ""
            J4050MK.Text = ""
            J4060MK.Text = ""
            J4070MK.Text = ""
            J4011MK.Text = ""
            J4021MK.Text = ""
            J4031MK.Text = ""
            J4041MK.Text = ""
            J4051MK.Text = ""
            J4061MK.Text = ""
            J4071MK.Text = ""

            Dim i As Integer
            Dim w1 As String
            Dim wDate As Date
            Dim chkflg As Boolean
            Dim TopItemno As Integer = 0

            ' These four ClsCheck calls run in this fixed order, before any Exist query below.
            cs.HJERR削()
            cs.HJERRW削()
            cs.J08022FCHK(0)
            cs.HJERR作(1)

            wDate = gﾈﾝﾄﾞ
            ' i runs from 1 to 36, but only offsets 1–7, 10–16, 19–25 and 28–34 have marks. The
            ' other eight offsets are queried but change nothing.
            For i = 1 To 36
                ' TUKI is compared with CStr's culture-dependent text of gﾈﾝﾄﾞ plus i days. For
                ' example, i = 3 looks for the date three days after gﾈﾝﾄﾞ.
                w1 = CStr(DateAdd("d", i, wDate))
                chkflg = cs.Exist(1, "EJ82F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & w1 & "'")
                If chkflg = True Then
                    ' Each handled offset sets both labels of one entry: the 0-suffixed and
                    ' 1-suffixed pair for that row and column.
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
                    End Select
                    ' Only the first flagged offset sets TopItemno. Removing the gaps numbers the
                    ' 28 entries consecutively: 1–7 stay 1–7, 10–16 become 8–14, 19–25 become
                    ' 15–21 and 28–34 become 22–28. For example, i = 30 gives 24.
                    If TopItemno = 0 Then
                        If i >= 1 And i <= 7 Then
                            TopItemno = i
                        End If
                        If i >= 10 And i <= 16 Then
                            TopItemno = i - 2
                        End If
                        If i >= 19 And i <= 25 Then
                            TopItemno = i - 4
                        End If
                        If i >= 28 And i <= 34 Then
                            TopItemno = i - 6
                        End If
                    End If
                End If
            Next i
            '△チェックを行う
            wDate = gﾈﾝﾄﾞ
            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For i = 1 To 36
                w1 = CStr(DateAdd("d", i, wDate))
                ' Two Exist calls run per offset. A '△' row counts only when no '×' row has the
                ' same TUKI value.
                chkflg = cs.Exist(1, "EJ82F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & w1 & "'") AndAlso Not cs.Exist(1, "EJ82F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & w1 & "'")
                If chkflg = True Then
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
                    End Select
                    ' TopItemno is still 0 here only if the error pass flagged nothing. So focus
                    ' goes to the first ERR entry when one exists, and otherwise to the first CHK
                    ' entry.
                    If TopItemno = 0 Then
                        If i >= 1 And i <= 7 Then
                            TopItemno = i
                        End If
                        If i >= 10 And i <= 16 Then
                            TopItemno = i - 2
                        End If
                        If i >= 19 And i <= 25 Then
                            TopItemno = i - 4
                        End If
                        If i >= 28 And i <= 34 Then
                            TopItemno = i - 6
                        End If
                    End If
                End If
            Next i

            ' With no marks, no field receives focus, but the print window still opens below.
            If TopItemno <> 0 Then
                'TextBox Name = J0011xx (xx:1～36)
                Dim J0011 As System.Web.UI.WebControls.TextBox
                ' TopItemno is between 1 and 28 here and is padded to two digits. For example, 24
                ' gives the control name J001124.
                w1 = "J0011" + TopItemno.ToString("00")
                ' FindControl returns Nothing for a name it cannot find. Focus then throws, and
                ' the Catch shows the message, returns False and skips the print window.
                J0011 = CType(Page.FindControl(w1), System.Web.UI.WebControls.TextBox)
                J0011.Focus()
            End If

            ' pm.gikbn1 is set and pm is stored in Session("Param") before the print window opens.
            ' This page's own gikbn1 field is not changed.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            RtnCode = True
        Catch eEx As Exception
            JMsgBox("Data_Check", eEx.Message)
        Finally
            ' Closes the ClsCheck opened before the Try, on both the success and the failure path.
            cs.Close()
        End Try
        Return RtnCode
    End Function
    ' *********************************************************************
    '　機能　：　JISY09F21A/JISY09F22AのSelect文を作成する
    '　返り値：　strSQL：SELECT文
    '　機能説明　：　
    '　備考　：
    '*********************************************************************
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""
        '   SELECT文の編集
        strSQL = "select "
        ' The tb1_ and tb2_ alias prefixes give the same-named UPDCHK columns of the two tables
        ' distinct names in the result.
        strSQL = strSQL & " tb1.DIV as tb1_DIV"                     ' 区分
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"                 ' 年度
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"                     ' 都道府県番号
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"                     ' 保険者番号
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0010 as tb1_J0010"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0018 as tb1_J0018"
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019"

        ' The J15xx and J25xx groups include column 06, while the J35xx and J45xx groups do not.
        ' No group selects 07.
        strSQL = strSQL & ",tb2.J0151 as tb2_J0151"

        strSQL = strSQL & ",tb2.J1501 as tb2_J1501"
        strSQL = strSQL & ",tb2.J1502 as tb2_J1502"
        strSQL = strSQL & ",tb2.J1503 as tb2_J1503"
        strSQL = strSQL & ",tb2.J1504 as tb2_J1504"
        strSQL = strSQL & ",tb2.J1505 as tb2_J1505"
        strSQL = strSQL & ",tb2.J1506 as tb2_J1506"
        strSQL = strSQL & ",tb2.J1508 as tb2_J1508"
        strSQL = strSQL & ",tb2.J1509 as tb2_J1509"

        strSQL = strSQL & ",tb2.J2501 as tb2_J2501"
        strSQL = strSQL & ",tb2.J2502 as tb2_J2502"
        strSQL = strSQL & ",tb2.J2503 as tb2_J2503"
        strSQL = strSQL & ",tb2.J2504 as tb2_J2504"
        strSQL = strSQL & ",tb2.J2505 as tb2_J2505"
        strSQL = strSQL & ",tb2.J2506 as tb2_J2506"
        strSQL = strSQL & ",tb2.J2508 as tb2_J2508"
        strSQL = strSQL & ",tb2.J2509 as tb2_J2509"

        strSQL = strSQL & ",tb2.J3501 as tb2_J3501"
        strSQL = strSQL & ",tb2.J3502 as tb2_J3502"
        strSQL = strSQL & ",tb2.J3503 as tb2_J3503"
        strSQL = strSQL & ",tb2.J3504 as tb2_J3504"
        strSQL = strSQL & ",tb2.J3505 as tb2_J3505"
        strSQL = strSQL & ",tb2.J3508 as tb2_J3508"
        strSQL = strSQL & ",tb2.J3509 as tb2_J3509"

        strSQL = strSQL & ",tb2.J4501 as tb2_J4501"
        strSQL = strSQL & ",tb2.J4502 as tb2_J4502"
        strSQL = strSQL & ",tb2.J4503 as tb2_J4503"
        strSQL = strSQL & ",tb2.J4504 as tb2_J4504"
        strSQL = strSQL & ",tb2.J4505 as tb2_J4505"
        strSQL = strSQL & ",tb2.J4508 as tb2_J4508"
        strSQL = strSQL & ",tb2.J4509 as tb2_J4509"
        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"               ' 更新チェック
        strSQL = strSQL & ",tb2.UPDCHK as tb2_UPDCHK"               ' 更新チェック
        strSQL = strSQL & " from JISY09F21A as tb1"
        ' The left join keeps the JISY09F21A row when no matching JISY09F22A row exists. The tb2
        ' columns are then NULL.
        strSQL = strSQL & " left join JISY09F22A as tb2"
        strSQL = strSQL & " on tb1.NENDO =  tb2.NENDO"
        strSQL = strSQL & " and tb1.TCD =  tb2.TCD"
        ' In the WHERE clause, NENDO is compared with the quoted text of gﾈﾝﾄﾞ, and TCD and HCD
        ' are inserted as bare integers. The extra range test means an HCD such as 900 returns no
        ' rows even if the record exists.
        strSQL = strSQL & " and tb1.HCD =  tb2.HCD"
        ' 引数として渡された値で条件判定を行う するかしないかは任意
        strSQL = strSQL & "  where tb1.NENDO =  '" _
                        & gﾈﾝﾄﾞ & "'" _
                        & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                        & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                        & "  and   tb1.HCD between 300 and 887"
        ' Where文のない場合(全レコードを対象とする)は不要
        strSQL = strSQL & ";"

        ' Both Data_Set overloads pass this statement, including its trailing semicolon, unchanged
        ' to ExecuteSql2.
        Return strSQL
    End Function

End Class
