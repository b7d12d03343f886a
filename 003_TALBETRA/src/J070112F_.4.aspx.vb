Option Explicit On

Imports System
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.AspNet.FriendlyUrls
Imports System.Data.SqlClient
Imports System.Math


Partial Public Class J070112F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' データ取得
    ''' </summary>
    Private Function Data_Set() As Boolean

        ' The result stays False unless the whole read succeeds.
        Data_Set = False

        'データリーダー
        Dim dtrSet As Odbc.OdbcDataReader = Nothing
        Dim sSqlstring As String = ""
        'DB設定
        Dim db As New OdbcDbIf


        'SQL文生成
        sSqlstring = Sql_Select_Set()
        Try

            db.Connect("kokuho", "kokuho", "kokuho", -1)
            'データリーダー取得
            dtrSet = db.ExecuteSql2(sSqlstring, -1)

            '存在チェック
            If (dtrSet.HasRows = True) Then
                ' Each returned row is passed to Gamen_Set in turn. With no rows, nothing is
                ' passed, and the function still returns True.
                Do While dtrSet.Read

                    '画面設定
                    Gamen_Set(dtrSet)

                Loop

            Else
            End If
            '完了処理
            db.Disconnect()
            dtrSet.Dispose()

            ' This is reached only if connect, read and disconnect all succeed. Any exception
            ' leaves the result False after the message is shown.
            Data_Set = True
        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' データ取得
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean


        Data_Set = False

        'データリーダー
        Dim dtrSet As Odbc.OdbcDataReader = Nothing
        Dim sSqlstring As String = ""


        ' The current method's name is taken for the log line. It gives "Data_Set" for this
        ' overload.
        Dim ProcName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        'SQL文生成
        sSqlstring = Sql_Select_Set()

        Try

            'データリーダー取得
            dtrSet = db.ExecuteSql2(sSqlstring, -1)

            '存在チェック
            If (dtrSet.HasRows = True) Then
                ' The connection belongs to the caller, and this method never disconnects it. Only
                ' the reader is disposed.
                Do While dtrSet.Read

                    '画面設定
                    Gamen_Set(dtrSet)

                Loop

            Else
            End If

            '完了処理
            dtrSet.Dispose()

            Data_Set = True

        Catch exp As Exception
            '***ログ出力***
            Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, browser, guserid, "J070112F画", ProcName, exp.Source, exp.Message))
            ' The error is logged here and then rethrown, so the caller, which owns the
            ' connection, decides how to recover.
            Throw exp
        End Try

    End Function


    ''' <summary>
    ''' データ更新
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim sSqlstring As String = ""
        Dim db As New OdbcDbIf
        Dim kekka As Boolean = False
        ' The result stays False unless both updates and the commit succeed.
        Data_Update = False

        '更新時間取得
        Dim dtNow As Date = DateTime.Now
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, and the milliseconds are appended without
        ' padding, so Substring(0, 20) keeps only the first digit of the milliseconds. For
        ' example, 7 ms and 734 ms both give "7" as the 20th character, and 123 ms gives "1". The
        ' string always has at least 20 characters, so the Substring never throws.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try


            '接続開始
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' This flag is set only after Connect returns. If connecting throws, the catch block
            ' skips the rollback and disconnect.
            kekka = True

            'トランザクション開始
            db.BeginTransaction()


            sSqlstring = Sql_Update_Set_01()
            ' A return of zero from ExecuteSql5 is treated as another user having saved first. The
            ' exception sends control to the catch block, which rolls back, so nothing from either
            ' statement is kept.
            If db.ExecuteSql5(sSqlstring, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            sSqlstring = Sql_Update_Set_02()
            ' This runs in the same transaction as the first statement. A zero here still undoes
            ' the first update when the catch block rolls back.
            If db.ExecuteSql5(sSqlstring, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'コミット
            db.CommitTransaction()
            'コネクション解放
            db.Disconnect()

            ' The stamps are copied and stored in the session only after a successful commit. On
            ' any failure the session keeps the stamps it had before.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            'ロールバック
            If kekka = True Then
                ' This runs only when the connection was opened, and it also releases the
                ' connection that a successful save releases after commit.
                db.RollbackTransaction()
                db.Disconnect()

            End If
            'メッセージ出力
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' データ更新
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim sSqlstring As String = ""
        Data_Update = False

        ' The current method's name is taken for the log line. It gives "Data_Update" for this
        ' overload.
        Dim ProcName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        '更新時間取得
        Dim dtNow As Date = DateTime.Now
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            ' This overload never opens, commits or rolls back. Both statements run in whatever
            ' transaction the caller holds on db, and the caller handles the rollback after the
            ' rethrow.
            sSqlstring = Sql_Update_Set_01()
            If db.ExecuteSql5(sSqlstring, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            sSqlstring = Sql_Update_Set_02()
            If db.ExecuteSql5(sSqlstring, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            ' The session receives the new stamps as soon as both statements succeed here, before
            ' the caller has committed.
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            '***ログ出力***
            Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, browser, guserid, "J070112F画", ProcName, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' データチェック
    ''' </summary>
    Private Function Data_Check() As Boolean

        Data_Check = False

        Dim clschk As New ClsCheck
        Dim ERRW As Boolean
        clschk.Open()


        ' The key values are copied into the checker before the check runs, because the checker
        ' works only on the values held in these members.
        clschk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clschk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clschk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clschk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clschk.gdiv = gdiv

        Try

            ' Every mark cell is cleared first, so marks from an earlier check do not remain on
            ' periods that now pass. The loops below only ever set marks and never clear them.
            J1010MK.Text = ""
            J1020MK.Text = ""
            J1030MK.Text = ""
            J1040MK.Text = ""
            J1050MK.Text = ""
            J1060MK.Text = ""
            J1070MK.Text = ""
            J1080MK.Text = ""
            J1090MK.Text = ""
            J1100MK.Text = ""
            J1110MK.Text = ""
            J1120MK.Text = ""
            J1130MK.Text = ""
            J1140MK.Text = ""
            J1150MK.Text = ""

            J1011MK.Text = ""
            J1021MK.Text = ""
            J1031MK.Text = ""
            J1041MK.Text = ""
            J1051MK.Text = ""
            J1061MK.Text = ""
            J1071MK.Text = ""
            J1081MK.Text = ""
            J1091MK.Text = ""
            J1101MK.Text = ""
            J1111MK.Text = ""
            J1121MK.Text = ""
            J1131MK.Text = ""
            J1141MK.Text = ""
            J1151MK.Text = ""


            J2010MK.Text = ""
            J2020MK.Text = ""
            J2030MK.Text = ""
            J2040MK.Text = ""
            J2050MK.Text = ""
            J2060MK.Text = ""
            J2070MK.Text = ""
            J2080MK.Text = ""
            J2090MK.Text = ""
            J2100MK.Text = ""
            J2110MK.Text = ""
            J2120MK.Text = ""
            J2130MK.Text = ""
            J2140MK.Text = ""
            J2150MK.Text = ""

            J2011MK.Text = ""
            J2021MK.Text = ""
            J2031MK.Text = ""
            J2041MK.Text = ""
            J2051MK.Text = ""
            J2061MK.Text = ""
            J2071MK.Text = ""
            J2081MK.Text = ""
            J2091MK.Text = ""
            J2101MK.Text = ""
            J2111MK.Text = ""
            J2121MK.Text = ""
            J2131MK.Text = ""
            J2141MK.Text = ""
            J2151MK.Text = ""


            J3010MK.Text = ""
            J3020MK.Text = ""
            J3030MK.Text = ""
            J3040MK.Text = ""
            J3050MK.Text = ""
            J3060MK.Text = ""
            J3070MK.Text = ""
            J3080MK.Text = ""
            J3090MK.Text = ""
            J3100MK.Text = ""
            J3110MK.Text = ""
            J3120MK.Text = ""
            J3130MK.Text = ""
            J3140MK.Text = ""
            J3150MK.Text = ""

            J3011MK.Text = ""
            J3021MK.Text = ""
            J3031MK.Text = ""
            J3041MK.Text = ""
            J3051MK.Text = ""
            J3061MK.Text = ""
            J3071MK.Text = ""
            J3081MK.Text = ""
            J3091MK.Text = ""
            J3101MK.Text = ""
            J3111MK.Text = ""
            J3121MK.Text = ""
            J3131MK.Text = ""
            J3141MK.Text = ""
            J3151MK.Text = ""



            J4010MK.Text = ""
            J4020MK.Text = ""
            J4030MK.Text = ""
            J4040MK.Text = ""
            J4050MK.Text = ""
            J4060MK.Text = ""
            J4070MK.Text = ""
            J4080MK.Text = ""
            J4090MK.Text = ""
            J4100MK.Text = ""
            J4110MK.Text = ""
            J4120MK.Text = ""
            J4130MK.Text = ""
            J4140MK.Text = ""
            J4150MK.Text = ""

            J4011MK.Text = ""
            J4021MK.Text = ""
            J4031MK.Text = ""
            J4041MK.Text = ""
            J4051MK.Text = ""
            J4061MK.Text = ""
            J4071MK.Text = ""
            J4081MK.Text = ""
            J4091MK.Text = ""
            J4101MK.Text = ""
            J4111MK.Text = ""
            J4121MK.Text = ""
            J4131MK.Text = ""
            J4141MK.Text = ""
            J4151MK.Text = ""

            J1079MK.Text = ""
            J1089MK.Text = ""
            J1099MK.Text = ""

            J2079MK.Text = ""
            J2089MK.Text = ""
            J2099MK.Text = ""

            Dim dtst, dted As Date
            Dim erridx As Integer = 0

            ' These four calls run in this order before any Exist lookup. The loops below read
            ' only what HJERR holds after them.
            clschk.HJERR削()

            clschk.HJERRW削()


            clschk.J070111FCHK(0, gskbn1)

            clschk.HJERR作(3)

            dtst = gﾈﾝﾄﾞ

            'ｴﾗｰのある画面に移動 戻り項目へフォーカス
            For i = 1 To 60
                ' Period i is looked up under the date i days after gﾈﾝﾄﾞ, so i = 1 is the next
                ' day and i = 60 is 60 days on. The date is turned into text by the current
                ' culture's date format, so TUKI must be stored in that same form to match.
                dted = DateAdd("d", i, dtst)

                ERRW = clschk.Exist(1, "EJ71F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & dted & "'")
                If ERRW = True Then

                    ' Period i maps to group g = (i - 1) \ 15 + 1 and position k = i - 15 * (g -
                    ' 1), marked in J{g}{k*10 as three digits}MK and the same name ending in 1.
                    ' For example, i = 22 gives g = 2, k = 7, so J2070MK and J2071MK.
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
                            J1100MK.Text = "ERR"
                            J1101MK.Text = "ERR"
                        Case 11
                            J1110MK.Text = "ERR"
                            J1111MK.Text = "ERR"
                        Case 12
                            J1120MK.Text = "ERR"
                            J1121MK.Text = "ERR"
                        Case 13
                            J1130MK.Text = "ERR"
                            J1131MK.Text = "ERR"
                        Case 14
                            J1140MK.Text = "ERR"
                            J1141MK.Text = "ERR"
                        Case 15
                            J1150MK.Text = "ERR"
                            J1151MK.Text = "ERR"

                        Case 16
                            J2010MK.Text = "ERR"
                            J2011MK.Text = "ERR"
                        Case 17
                            J2020MK.Text = "ERR"
                            J2021MK.Text = "ERR"
                        Case 18
                            J2030MK.Text = "ERR"
                            J2031MK.Text = "ERR"
                        Case 19
                            J2040MK.Text = "ERR"
                            J2041MK.Text = "ERR"
                        Case 20
                            J2050MK.Text = "ERR"
                            J2051MK.Text = "ERR"
                        Case 21
                            J2060MK.Text = "ERR"
                            J2061MK.Text = "ERR"
                        Case 22
                            J2070MK.Text = "ERR"
                            J2071MK.Text = "ERR"
                        Case 23
                            J2080MK.Text = "ERR"
                            J2081MK.Text = "ERR"
                        Case 24
                            J2090MK.Text = "ERR"
                            J2091MK.Text = "ERR"
                        Case 25
                            J2100MK.Text = "ERR"
                            J2101MK.Text = "ERR"
                        Case 26
                            J2110MK.Text = "ERR"
                            J2111MK.Text = "ERR"
                        Case 27
                            J2120MK.Text = "ERR"
                            J2121MK.Text = "ERR"
                        Case 28
                            J2130MK.Text = "ERR"
                            J2131MK.Text = "ERR"
                        Case 29
                            J2140MK.Text = "ERR"
                            J2141MK.Text = "ERR"
                        Case 30
                            J2150MK.Text = "ERR"
                            J2151MK.Text = "ERR"

                        Case 31
                            J3010MK.Text = "ERR"
                            J3011MK.Text = "ERR"
                        Case 32
                            J3020MK.Text = "ERR"
                            J3021MK.Text = "ERR"
                        Case 33
                            J3030MK.Text = "ERR"
                            J3031MK.Text = "ERR"
                        Case 34
                            J3040MK.Text = "ERR"
                            J3041MK.Text = "ERR"
                        Case 35
                            J3050MK.Text = "ERR"
                            J3051MK.Text = "ERR"
                        Case 36
                            J3060MK.Text = "ERR"
                            J3061MK.Text = "ERR"
                        Case 37
                            J3070MK.Text = "ERR"
                            J3071MK.Text = "ERR"
                        Case 38
                            J3080MK.Text = "ERR"
                            J3081MK.Text = "ERR"
                        Case 39
                            J3090MK.Text = "ERR"
                            J3091MK.Text = "ERR"
                        Case 40
                            J3100MK.Text = "ERR"
                            J3101MK.Text = "ERR"
                        Case 41
                            J3110MK.Text = "ERR"
                            J3111MK.Text = "ERR"
                        Case 42
                            J3120MK.Text = "ERR"
                            J3121MK.Text = "ERR"
                        Case 43
                            J3130MK.Text = "ERR"
                            J3131MK.Text = "ERR"
                        Case 44
                            J3140MK.Text = "ERR"
                            J3141MK.Text = "ERR"
                        Case 45
                            J3150MK.Text = "ERR"
                            J3151MK.Text = "ERR"

                        Case 46
                            J4010MK.Text = "ERR"
                            J4011MK.Text = "ERR"
                        Case 47
                            J4020MK.Text = "ERR"
                            J4021MK.Text = "ERR"
                        Case 48
                            J4030MK.Text = "ERR"
                            J4031MK.Text = "ERR"
                        Case 49
                            J4040MK.Text = "ERR"
                            J4041MK.Text = "ERR"
                        Case 50
                            J4050MK.Text = "ERR"
                            J4051MK.Text = "ERR"
                        Case 51
                            J4060MK.Text = "ERR"
                            J4061MK.Text = "ERR"
                        Case 52
                            J4070MK.Text = "ERR"
                            J4071MK.Text = "ERR"
                        Case 53
                            J4080MK.Text = "ERR"
                            J4081MK.Text = "ERR"
                        Case 54
                            J4090MK.Text = "ERR"
                            J4091MK.Text = "ERR"
                        Case 55
                            J4100MK.Text = "ERR"
                            J4101MK.Text = "ERR"
                        Case 56
                            J4110MK.Text = "ERR"
                            J4111MK.Text = "ERR"
                        Case 57
                            J4120MK.Text = "ERR"
                            J4121MK.Text = "ERR"
                        Case 58
                            J4130MK.Text = "ERR"
                            J4131MK.Text = "ERR"
                        Case 59
                            J4140MK.Text = "ERR"
                            J4141MK.Text = "ERR"
                        Case 60
                            J4150MK.Text = "ERR"
                            J4151MK.Text = "ERR"
                    End Select
                    ' erridx keeps the lowest period found by the first loop that has any hit.
                    ' Because the '×' loop runs first, an error period takes focus before any
                    ' period that only needs a check.
                    If erridx = 0 Then erridx = i
                End If
            Next

            dtst = gﾈﾝﾄﾞ

            'ｴﾗｰのある画面に移動 戻り項目へフォーカス
            For i = 1 To 60
                dted = DateAdd("d", i, dtst)

                ERRW = clschk.Exist(1, "EJ71F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & dted & "'")
                If ERRW = True Then

                    ' This loop runs after the '×' loop and writes the same two cells, so a period
                    ' that has both a '×' and a '△' row ends up showing "CHK", not "ERR".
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
                            J1100MK.Text = "CHK"
                            J1101MK.Text = "CHK"
                        Case 11
                            J1110MK.Text = "CHK"
                            J1111MK.Text = "CHK"
                        Case 12
                            J1120MK.Text = "CHK"
                            J1121MK.Text = "CHK"
                        Case 13
                            J1130MK.Text = "CHK"
                            J1131MK.Text = "CHK"
                        Case 14
                            J1140MK.Text = "CHK"
                            J1141MK.Text = "CHK"
                        Case 15
                            J1150MK.Text = "CHK"
                            J1151MK.Text = "CHK"

                        Case 16
                            J2010MK.Text = "CHK"
                            J2011MK.Text = "CHK"
                        Case 17
                            J2020MK.Text = "CHK"
                            J2021MK.Text = "CHK"
                        Case 18
                            J2030MK.Text = "CHK"
                            J2031MK.Text = "CHK"
                        Case 19
                            J2040MK.Text = "CHK"
                            J2041MK.Text = "CHK"
                        Case 20
                            J2050MK.Text = "CHK"
                            J2051MK.Text = "CHK"
                        Case 21
                            J2060MK.Text = "CHK"
                            J2061MK.Text = "CHK"
                        Case 22
                            J2070MK.Text = "CHK"
                            J2071MK.Text = "CHK"
                        Case 23
                            J2080MK.Text = "CHK"
                            J2081MK.Text = "CHK"
                        Case 24
                            J2090MK.Text = "CHK"
                            J2091MK.Text = "CHK"
                        Case 25
                            J2100MK.Text = "CHK"
                            J2101MK.Text = "CHK"
                        Case 26
                            J2110MK.Text = "CHK"
                            J2111MK.Text = "CHK"
                        Case 27
                            J2120MK.Text = "CHK"
                            J2121MK.Text = "CHK"
                        Case 28
                            J2130MK.Text = "CHK"
                            J2131MK.Text = "CHK"
                        Case 29
                            J2140MK.Text = "CHK"
                            J2141MK.Text = "CHK"
                        Case 30
                            J2150MK.Text = "CHK"
                            J2151MK.Text = "CHK"

                        Case 31
                            J3010MK.Text = "CHK"
                            J3011MK.Text = "CHK"
                        Case 32
                            J3020MK.Text = "CHK"
                            J3021MK.Text = "CHK"
                        Case 33
                            J3030MK.Text = "CHK"
                            J3031MK.Text = "CHK"
                        Case 34
                            J3040MK.Text = "CHK"
                            J3041MK.Text = "CHK"
                        Case 35
                            J3050MK.Text = "CHK"
                            J3051MK.Text = "CHK"
                        Case 36
                            J3060MK.Text = "CHK"
                            J3061MK.Text = "CHK"
                        Case 37
                            J3070MK.Text = "CHK"
                            J3071MK.Text = "CHK"
                        Case 38
                            J3080MK.Text = "CHK"
                            J3081MK.Text = "CHK"
                        Case 39
                            J3090MK.Text = "CHK"
                            J3091MK.Text = "CHK"
                        Case 40
                            J3100MK.Text = "CHK"
                            J3101MK.Text = "CHK"
                        Case 41
                            J3110MK.Text = "CHK"
                            J3111MK.Text = "CHK"
                        Case 42
                            J3120MK.Text = "CHK"
                            J3121MK.Text = "CHK"
                        Case 43
                            J3130MK.Text = "CHK"
                            J3131MK.Text = "CHK"
                        Case 44
                            J3140MK.Text = "CHK"
                            J3141MK.Text = "CHK"
                        Case 45
                            J3150MK.Text = "CHK"
                            J3151MK.Text = "CHK"

                        Case 46
                            J4010MK.Text = "CHK"
                            J4011MK.Text = "CHK"
                        Case 47
                            J4020MK.Text = "CHK"
                            J4021MK.Text = "CHK"
                        Case 48
                            J4030MK.Text = "CHK"
                            J4031MK.Text = "CHK"
                        Case 49
                            J4040MK.Text = "CHK"
                            J4041MK.Text = "CHK"
                        Case 50
                            J4050MK.Text = "CHK"
                            J4051MK.Text = "CHK"
                        Case 51
                            J4060MK.Text = "CHK"
                            J4061MK.Text = "CHK"
                        Case 52
                            J4070MK.Text = "CHK"
                            J4071MK.Text = "CHK"
                        Case 53
                            J4080MK.Text = "CHK"
                            J4081MK.Text = "CHK"
                        Case 54
                            J4090MK.Text = "CHK"
                            J4091MK.Text = "CHK"
                        Case 55
                            J4100MK.Text = "CHK"
                            J4101MK.Text = "CHK"
                        Case 56
                            J4110MK.Text = "CHK"
                            J4111MK.Text = "CHK"
                        Case 57
                            J4120MK.Text = "CHK"
                            J4121MK.Text = "CHK"
                        Case 58
                            J4130MK.Text = "CHK"
                            J4131MK.Text = "CHK"
                        Case 59
                            J4140MK.Text = "CHK"
                            J4141MK.Text = "CHK"
                        Case 60
                            J4150MK.Text = "CHK"
                            J4151MK.Text = "CHK"
                    End Select
                    If erridx = 0 Then erridx = i
                End If
            Next


            dtst = gﾈﾝﾄﾞ

            'ｴﾗｰのある画面に移動 戻り項目へフォーカス
            For i = 1 To 60
                dted = DateAdd("d", i, dtst)

                ERRW = clschk.Exist(1, "EJ71F98", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & dted & "'")
                If ERRW = True Then

                    ' Only the second cell of each group's 7th to 9th period is set here, which
                    ' can replace an "ERR" or "CHK" left in that cell by the earlier loops. The
                    ' first cell keeps its earlier mark.
                    Select Case i

                        Case 7
                            J1071MK.Text = "CHK"
                        Case 8
                            J1081MK.Text = "CHK"
                        Case 9
                            J1091MK.Text = "CHK"

                        Case 22
                            J2071MK.Text = "CHK"
                        Case 23
                            J2081MK.Text = "CHK"
                        Case 24
                            J2091MK.Text = "CHK"


                        Case 37
                            J3071MK.Text = "CHK"
                        Case 38
                            J3081MK.Text = "CHK"
                        Case 39
                            J3091MK.Text = "CHK"

                        Case 52
                            J4071MK.Text = "CHK"
                        Case 53
                            J4081MK.Text = "CHK"
                        Case 54
                            J4091MK.Text = "CHK"

                    End Select
                    If erridx = 0 Then erridx = i
                End If
            Next

            dtst = gﾈﾝﾄﾞ

            'ｴﾗｰのある画面に移動 戻り項目へフォーカス
            For i = 1 To 60
                dted = DateAdd("d", i, dtst)

                ERRW = clschk.Exist(1, "EJ71F99", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & dted & "'")
                If ERRW = True Then

                    ' Only periods 7 to 9 and 22 to 24 have a third mark cell (J1079MK to
                    ' J2099MK). A hit on any other period changes no cell, but it can still set
                    ' erridx.
                    Select Case i

                        Case 7
                            J1079MK.Text = "CHK"
                        Case 8
                            J1089MK.Text = "CHK"
                        Case 9
                            J1099MK.Text = "CHK"

                        Case 22
                            J2079MK.Text = "CHK"
                        Case 23
                            J2089MK.Text = "CHK"
                        Case 24
                            J2099MK.Text = "CHK"

                    End Select
                    If erridx = 0 Then erridx = i
                End If
            Next
            'ｴﾗｰの先頭行へポインタを移動
            If erridx <> 0 Then
                ' The focus target name comes from the period number padded to two digits. For
                ' example, erridx = 7 gives "J001107", and erridx = 22 gives "J001122".
                CType(Me.Page.FindControl("J0011" & erridx.ToString("00")), TextBox).Focus()
            End If
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The error print window is opened after every completed check, including one that
            ' marked no period.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' True means only that the check ran to the end. It is also returned when periods were
            ' marked "ERR" or "CHK".
            Data_Check = True
            Exit Function

        Catch ex As Exception

            Call JMsgBox("Data_Check", ex.Message)
            Exit Function
        Finally
            ' Close runs on both the normal and the error exit, including the Exit Function inside
            ' the Try.
            clschk.Close()
        End Try

    End Function

    ''' <summary>
    ''' Sql文生成(SELECT)
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sSqlstring As String


        sSqlstring = ""

        'SQL文の編集
        sSqlstring = "select "
        sSqlstring = sSqlstring & " tb1.DIV as tb1_DIV"
        sSqlstring = sSqlstring & ",tb1.NENDO as tb1_NENDO"
        sSqlstring = sSqlstring & ",tb1.TCD as tb1_TCD"
        sSqlstring = sSqlstring & ",tb1.HCD as tb1_HCD"
        sSqlstring = sSqlstring & ",tb1.J0011 as tb1_J0011"
        sSqlstring = sSqlstring & ",tb1.J0012 as tb1_J0012"
        sSqlstring = sSqlstring & ",tb1.J0014 as tb1_J0014"
        sSqlstring = sSqlstring & ",tb1.J0015 as tb1_J0015"
        sSqlstring = sSqlstring & ",tb1.J0016 as tb1_J0016"
        sSqlstring = sSqlstring & ",tb1.J0001 as tb1_J0001"
        sSqlstring = sSqlstring & ",tb1.J0010 as tb1_J0010"
        sSqlstring = sSqlstring & ",tb1.J0013 as tb1_J0013"
        sSqlstring = sSqlstring & ",tb1.J0017 as tb1_J0017"
        sSqlstring = sSqlstring & ",tb1.J0018 as tb1_J0018"
        sSqlstring = sSqlstring & ",tb1.J0019 as tb1_J0019"
        sSqlstring = sSqlstring & ",tb1.入力フラグ as tb1_入力フラグ"


        sSqlstring = sSqlstring & ",tb2.J0151 as tb2_J0151"
        sSqlstring = sSqlstring & ",tb2.J1501 as tb2_J1501" '1501
        sSqlstring = sSqlstring & ",tb2.J1502 as tb2_J1502"
        sSqlstring = sSqlstring & ",tb2.J1503 as tb2_J1503"
        sSqlstring = sSqlstring & ",tb2.J1504 as tb2_J1504"
        sSqlstring = sSqlstring & ",tb2.J1505 as tb2_J1505"
        sSqlstring = sSqlstring & ",tb2.J1506 as tb2_J1506"
        sSqlstring = sSqlstring & ",tb2.J1508 as tb2_J1508"
        sSqlstring = sSqlstring & ",tb2.J1509 as tb2_J1509"

        sSqlstring = sSqlstring & ",tb2.J2501 as tb2_J2501" '2501
        sSqlstring = sSqlstring & ",tb2.J2502 as tb2_J2502"
        sSqlstring = sSqlstring & ",tb2.J2503 as tb2_J2503"
        sSqlstring = sSqlstring & ",tb2.J2504 as tb2_J2504"
        sSqlstring = sSqlstring & ",tb2.J2505 as tb2_J2505"
        sSqlstring = sSqlstring & ",tb2.J2506 as tb2_J2506"
        sSqlstring = sSqlstring & ",tb2.J2508 as tb2_J2508"
        sSqlstring = sSqlstring & ",tb2.J2509 as tb2_J2509"

        sSqlstring = sSqlstring & ",tb2.J3501 as tb2_J3501" '3501
        sSqlstring = sSqlstring & ",tb2.J3502 as tb2_J3502"
        sSqlstring = sSqlstring & ",tb2.J3503 as tb2_J3503"
        sSqlstring = sSqlstring & ",tb2.J3504 as tb2_J3504"
        sSqlstring = sSqlstring & ",tb2.J3505 as tb2_J3505"
        sSqlstring = sSqlstring & ",tb2.J3508 as tb2_J3508"
        sSqlstring = sSqlstring & ",tb2.J3509 as tb2_J3509"

        sSqlstring = sSqlstring & ",tb2.J4501 as tb2_J4501" '4501
        sSqlstring = sSqlstring & ",tb2.J4502 as tb2_J4502"
        sSqlstring = sSqlstring & ",tb2.J4503 as tb2_J4503"
        sSqlstring = sSqlstring & ",tb2.J4504 as tb2_J4504"
        sSqlstring = sSqlstring & ",tb2.J4505 as tb2_J4505"
        sSqlstring = sSqlstring & ",tb2.J4508 as tb2_J4508"
        sSqlstring = sSqlstring & ",tb2.J4509 as tb2_J4509"


        ' Both tables' update stamps are read with the data so that a later save can compare them.
        sSqlstring = sSqlstring & ",tb1.UPDCHK as tb1_UPDCHK"
        sSqlstring = sSqlstring & ",tb2.UPDCHK as tb2_UPDCHK"


        sSqlstring = sSqlstring & " from JISY08KF711 as tb1"
        ' A left join keeps the tb1 row when no matching tb2 row exists. In that case every tb2
        ' column, including tb2_UPDCHK, comes back as null.
        sSqlstring = sSqlstring & " left join JISY08KF712 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.KBN =  tb2.KBN"

        ' The HCD range test is combined with the HCD equality test, so a number outside 300 to
        ' 887 returns no rows. NENDO and KBN are compared as quoted text, and TCD and HCD as bare
        ' numbers.
        sSqlstring = sSqlstring & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   tb1.HCD between 300 and 887   and   tb1.KBN = '" & gskbn1 & "'"


        sSqlstring = sSqlstring & ";"


        Return sSqlstring

    End Function


End Class
