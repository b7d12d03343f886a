Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class J07015F画
    Inherits System.Web.UI.Page

#Region " データ   設定 処理 "
    ''' <summary>
    ''' データ　設定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean
        ' Loads the year's figures into the page on its own connection. It returns True even when
        ' no row matches; the fields are then left as they were. On error it shows a message and
        ' returns False.
        Const FNC_NAME As String = "Data_Set"       ' ファンクション名
        Dim myReader As OdbcDataReader = Nothing
        Dim SqlString As String = ""
        Dim odbcDB As OdbcDbIf = New OdbcDbIf
        Dim RtCd As Boolean = False                 ' 戻り値

        SqlString = Sql_Select_Set()
        Try
            odbcDB.Connect("kokuho", "kokuho", "<password>", -1)
            'SqL実行
            myReader = odbcDB.ExecuteSql2(SqlString, -1)
            '項目へセット
            If myReader.HasRows Then
                ' Gamen_Set is called once for every row the reader returns.
                While myReader.Read
                    Gamen_Set(myReader)
                End While
            End If
            odbcDB.Disconnect()

            'ＤＢクローズ
            myReader.Dispose()

            RtCd = True

        Catch ex As Exception
            JMsgBox(FNC_NAME, ex.Message)
        End Try

        Return RtCd
    End Function

    ''' <summary>
    ''' データ設定
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        '   読込み出力：項目セット処理
        Dim myReader As OdbcDataReader = Nothing
        ' Variant on the caller's connection. It neither connects nor disconnects, and any error
        ' is logged and rethrown.
        Dim SqlString As String = ""
        Dim RtCd As Boolean = False
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '   SQL生成
        SqlString = Sql_Select_Set()
        Try
            'SqL実行
            myReader = db.ExecuteSql2(SqlString, -1)

            '項目へセット
            If myReader.HasRows Then
                While myReader.Read
                    Gamen_Set(myReader)
                End While
            End If

            'ＤＢクローズ
            myReader.Dispose()

            RtCd = True

        Catch ex As Exception
            Dim ipaddress As String = HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddress, browser, guserid, "J07015F画", MethodName, ex.Source, ex.Message))
            Throw ex
        End Try

        Return RtCd
    End Function
#End Region

#Region "データ更新処理"
    ''' <summary>
    ''' Saves both linked records in one transaction on its own connection. It returns False and
    ''' shows a message on any failure.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim SqlString As String = ""
        Dim odbcDB As OdbcDbIf = New OdbcDbIf
        Dim rtcd As Boolean = False
        Dim check As Boolean = False

        ' 更新日時保存
        Dim NOW As DateTime = DateTime.Now
        ' The first 19 characters are the date and time to the second, and Millisecond is appended
        ' without zero padding, so it adds 1 to 3 digits.
        gupdchk(0) = NOW.ToString("yyyy/MM/dd HH:mm:ss") & NOW.Millisecond
        ' 更新日時(ミリ秒３桁目以降は "0" とする)
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            '   ＤＢオープン 
            odbcDB.Connect("kokuho", "kokuho", "<password>", -1)

            ' This is set right after Connect returns, so the Catch attempts rollback and
            ' disconnect only once a connection exists. A failed Connect skips both.
            check = True    'ロールバックトランザクション要

            'トランザクション開始
            odbcDB.BeginTransaction()

            SqlString = Sql_Update_Set_01() '008マスタ

            ' An update that affects zero rows is reported as another user having changed the
            ' data. The second update is then never sent.
            If odbcDB.ExecuteSql5(SqlString, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            SqlString = Sql_Update_Set_02() '009マスタ

            ' Both updates must affect a row. If only this one affects none, the exception rolls
            ' back the first update too.
            If odbcDB.ExecuteSql5(SqlString, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' コミット
            odbcDB.CommitTransaction()
            'Disconnect
            odbcDB.Disconnect()
            ' 更新完了時は更新日時を保存(排他チェックを行う為)
            gupdchk(1) = gupdchk(0)
            ' gupdchk(1) and gupdchk(2) are only set after a successful commit. After a failure
            ' they keep the values from before this save.
            gupdchk(2) = gupdchk(0)
            ' The array goes back into the session so the next save on this page sees the new
            ' stamps.
            Session.Item("UpdChk") = gupdchk
            ' 戻り値 = 成功(TRUE)
            rtcd = True
        Catch ex As Exception
            ''ロールバック
            If (check) Then
                odbcDB.RollbackTransaction()
                'Disconnect
                odbcDB.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return rtcd
    End Function

    ''' <summary>
    ''' Same two updates as the method above, but on a connection the caller owns. Nothing here
    ''' begins, commits or rolls back, so the first update stays pending until the caller decides.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strKensaku As String = ""
        Dim rtcd As Boolean = False
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' 更新日時保存
        Dim NOW As DateTime = DateTime.Now
        gupdchk(0) = NOW.ToString("yyyy/MM/dd HH:mm:ss") & NOW.Millisecond
        ' 更新日時(ミリ秒３桁目以降は "0" とする)
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データ更新
            strKensaku = Sql_Update_Set_01() '008マスタ

            ' As above, zero rows affected is treated as another user's change and nothing further
            ' is sent.
            If db.ExecuteSql5(strKensaku, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strKensaku = Sql_Update_Set_02() '009マスタ

            If db.ExecuteSql5(strKensaku, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '戻り値 = 成功(TRUE)
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' The session is updated before the caller commits. If the caller later rolls back,
            ' the session already holds the new stamps.
            Session.Item("UpdChk") = gupdchk

            rtcd = True
        Catch ex As Exception
            Dim ipaddress As String = HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddress, browser, guserid, "J07015F画", MethodName, ex.Source, ex.Message))
            ' The exception is logged, then rethrown so the caller can roll back. This method
            ' never returns False.
            Throw ex
        End Try

        Return rtcd
    End Function
#End Region

#Region " ERRORチェック "
    ''' <summary>
    ''' Runs the entry check, marks each row with ERR or CHK, moves focus to the first marked row
    ''' and opens the error report. True means the check ran to the end, not that no error was
    ''' found.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False
        Dim clsCk As New ClsCheck
        ' Open is outside the Try. If it throws, the exception reaches the caller and Close is not
        ' called.
        clsCk.Open()

        clsCk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clsCk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clsCk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clsCk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clsCk.gdiv = gdiv

        Try

            ' Every mark is cleared first, so marks from an earlier check never survive on rows
            ' that now pass.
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

            ' The 9-suffix marks exist only for rows 13 to 15 of blocks 1 and 2.
            J1139MK.Text = ""
            J1149MK.Text = ""
            J1159MK.Text = ""
            J2139MK.Text = ""
            J2149MK.Text = ""
            J2159MK.Text = ""

            Dim tuki, last As Date
            Dim erritem As Integer = 0

            ' These calls must run before the loops below, because the loops read their results
            ' from HJERR.
            Call clsCk.HJERR削()
            Call clsCk.HJERRW削()

            Call clsCk.J07015FCHK(0)

            Call clsCk.HJERR作(3)

            '月
            tuki = gﾈﾝﾄﾞ
            For i As Integer = 1 To 60
                ' Row i is looked up by the date i days after the base date. For example, i = 1 is
                ' the day after and i = 60 is 60 days after.
                last = DateAdd("d", i, tuki)

                '必須チェック
                If clsCk.Exist(1, "EJ71F01", "HJERR", "ERRCD", _
                               "正誤 = '" & "×" & "'" _
                               & " And TUKI ='" & last & "'") Then

                    '項目へエラー表示
                    Select Case i
                        ' Rows 1-15, 16-30, 31-45 and 46-60 go to blocks J1 to J4. Within a block,
                        ' row 2 maps to "020" and "021", so i = 17 gives J2020MK and J2021MK.
                        Case 1 : J1010MK.Text = "ERR" : J1011MK.Text = "ERR"
                        Case 2 : J1020MK.Text = "ERR" : J1021MK.Text = "ERR"
                        Case 3 : J1030MK.Text = "ERR" : J1031MK.Text = "ERR"
                        Case 4 : J1040MK.Text = "ERR" : J1041MK.Text = "ERR"
                        Case 5 : J1050MK.Text = "ERR" : J1051MK.Text = "ERR"
                        Case 6 : J1060MK.Text = "ERR" : J1061MK.Text = "ERR"

                        Case 7 : J1070MK.Text = "ERR" : J1071MK.Text = "ERR"
                        Case 8 : J1080MK.Text = "ERR" : J1081MK.Text = "ERR"
                        Case 9 : J1090MK.Text = "ERR" : J1091MK.Text = "ERR"
                        Case 10 : J1100MK.Text = "ERR" : J1101MK.Text = "ERR"
                        Case 11 : J1110MK.Text = "ERR" : J1111MK.Text = "ERR"
                        Case 12 : J1120MK.Text = "ERR" : J1121MK.Text = "ERR"
                        Case 13 : J1130MK.Text = "ERR" : J1131MK.Text = "ERR"
                        Case 14 : J1140MK.Text = "ERR" : J1141MK.Text = "ERR"
                        Case 15 : J1150MK.Text = "ERR" : J1151MK.Text = "ERR"

                        Case 16 : J2010MK.Text = "ERR" : J2011MK.Text = "ERR"
                        Case 17 : J2020MK.Text = "ERR" : J2021MK.Text = "ERR"
                        Case 18 : J2030MK.Text = "ERR" : J2031MK.Text = "ERR"
                        Case 19 : J2040MK.Text = "ERR" : J2041MK.Text = "ERR"
                        Case 20 : J2050MK.Text = "ERR" : J2051MK.Text = "ERR"
                        Case 21 : J2060MK.Text = "ERR" : J2061MK.Text = "ERR"
                        Case 22 : J2070MK.Text = "ERR" : J2071MK.Text = "ERR"
                        Case 23 : J2080MK.Text = "ERR" : J2081MK.Text = "ERR"
                        Case 24 : J2090MK.Text = "ERR" : J2091MK.Text = "ERR"

                        Case 25 : J2100MK.Text = "ERR" : J2101MK.Text = "ERR"
                        Case 26 : J2110MK.Text = "ERR" : J2111MK.Text = "ERR"
                        Case 27 : J2120MK.Text = "ERR" : J2121MK.Text = "ERR"
                        Case 28 : J2130MK.Text = "ERR" : J2131MK.Text = "ERR"
                        Case 29 : J2140MK.Text = "ERR" : J2141MK.Text = "ERR"
                        Case 30 : J2150MK.Text = "ERR" : J2151MK.Text = "ERR"

                        Case 31 : J3010MK.Text = "ERR" : J3011MK.Text = "ERR"
                        Case 32 : J3020MK.Text = "ERR" : J3021MK.Text = "ERR"
                        Case 33 : J3030MK.Text = "ERR" : J3031MK.Text = "ERR"
                        Case 34 : J3040MK.Text = "ERR" : J3041MK.Text = "ERR"
                        Case 35 : J3050MK.Text = "ERR" : J3051MK.Text = "ERR"
                        Case 36 : J3060MK.Text = "ERR" : J3061MK.Text = "ERR"
                        Case 37 : J3070MK.Text = "ERR" : J3071MK.Text = "ERR"
                        Case 38 : J3080MK.Text = "ERR" : J3081MK.Text = "ERR"
                        Case 39 : J3090MK.Text = "ERR" : J3091MK.Text = "ERR"

                        Case 40 : J3100MK.Text = "ERR" : J3101MK.Text = "ERR"
                        Case 41 : J3110MK.Text = "ERR" : J3111MK.Text = "ERR"
                        Case 42 : J3120MK.Text = "ERR" : J3121MK.Text = "ERR"
                        Case 43 : J3130MK.Text = "ERR" : J3131MK.Text = "ERR"
                        Case 44 : J3140MK.Text = "ERR" : J3141MK.Text = "ERR"
                        Case 45 : J3150MK.Text = "ERR" : J3151MK.Text = "ERR"

                        Case 46 : J4010MK.Text = "ERR" : J4011MK.Text = "ERR"
                        Case 47 : J4020MK.Text = "ERR" : J4021MK.Text = "ERR"
                        Case 48 : J4030MK.Text = "ERR" : J4031MK.Text = "ERR"
                        Case 49 : J4040MK.Text = "ERR" : J4041MK.Text = "ERR"
                        Case 50 : J4050MK.Text = "ERR" : J4051MK.Text = "ERR"
                        Case 51 : J4060MK.Text = "ERR" : J4061MK.Text = "ERR"
                        Case 52 : J4070MK.Text = "ERR" : J4071MK.Text = "ERR"
                        Case 53 : J4080MK.Text = "ERR" : J4081MK.Text = "ERR"
                        Case 54 : J4090MK.Text = "ERR" : J4091MK.Text = "ERR"

                        Case 55 : J4100MK.Text = "ERR" : J4101MK.Text = "ERR"
                        Case 56 : J4110MK.Text = "ERR" : J4111MK.Text = "ERR"
                        Case 57 : J4120MK.Text = "ERR" : J4121MK.Text = "ERR"
                        Case 58 : J4130MK.Text = "ERR" : J4131MK.Text = "ERR"
                        Case 59 : J4140MK.Text = "ERR" : J4141MK.Text = "ERR"
                        Case 60 : J4150MK.Text = "ERR" : J4151MK.Text = "ERR"
                    End Select

                    'エラー位置設定
                    If erritem = 0 Then erritem = i
                End If
            Next

            tuki = gﾈﾝﾄﾞ
            For i As Integer = 1 To 60
                last = DateAdd("d", i, tuki)

                '必須チェック
                If clsCk.Exist(1, "EJ71F01", "HJERR", "ERRCD", _
                               "正誤 = '" & "△" & "'" _
                               & " And TUKI ='" & last & "'") Then

                    '項目へエラー表示
                    Select Case i
                        ' This loop runs after the "×" loop. A row found by both ends up showing
                        ' CHK, not ERR.
                        Case 1 : J1010MK.Text = "CHK" : J1011MK.Text = "CHK"
                        Case 2 : J1020MK.Text = "CHK" : J1021MK.Text = "CHK"
                        Case 3 : J1030MK.Text = "CHK" : J1031MK.Text = "CHK"
                        Case 4 : J1040MK.Text = "CHK" : J1041MK.Text = "CHK"
                        Case 5 : J1050MK.Text = "CHK" : J1051MK.Text = "CHK"
                        Case 6 : J1060MK.Text = "CHK" : J1061MK.Text = "CHK"

                        Case 7 : J1070MK.Text = "CHK" : J1071MK.Text = "CHK"
                        Case 8 : J1080MK.Text = "CHK" : J1081MK.Text = "CHK"
                        Case 9 : J1090MK.Text = "CHK" : J1091MK.Text = "CHK"
                        Case 10 : J1100MK.Text = "CHK" : J1101MK.Text = "CHK"
                        Case 11 : J1110MK.Text = "CHK" : J1111MK.Text = "CHK"
                        Case 12 : J1120MK.Text = "CHK" : J1121MK.Text = "CHK"
                        Case 13 : J1130MK.Text = "CHK" : J1131MK.Text = "CHK"
                        Case 14 : J1140MK.Text = "CHK" : J1141MK.Text = "CHK"
                        Case 15 : J1150MK.Text = "CHK" : J1151MK.Text = "CHK"

                        Case 16 : J2010MK.Text = "CHK" : J2011MK.Text = "CHK"
                        Case 17 : J2020MK.Text = "CHK" : J2021MK.Text = "CHK"
                        Case 18 : J2030MK.Text = "CHK" : J2031MK.Text = "CHK"
                        Case 19 : J2040MK.Text = "CHK" : J2041MK.Text = "CHK"
                        Case 20 : J2050MK.Text = "CHK" : J2051MK.Text = "CHK"
                        Case 21 : J2060MK.Text = "CHK" : J2061MK.Text = "CHK"
                        Case 22 : J2070MK.Text = "CHK" : J2071MK.Text = "CHK"
                        Case 23 : J2080MK.Text = "CHK" : J2081MK.Text = "CHK"
                        Case 24 : J2090MK.Text = "CHK" : J2091MK.Text = "CHK"

                        Case 25 : J2100MK.Text = "CHK" : J2101MK.Text = "CHK"
                        Case 26 : J2110MK.Text = "CHK" : J2111MK.Text = "CHK"
                        Case 27 : J2120MK.Text = "CHK" : J2121MK.Text = "CHK"
                        Case 28 : J2130MK.Text = "CHK" : J2131MK.Text = "CHK"
                        Case 29 : J2140MK.Text = "CHK" : J2141MK.Text = "CHK"
                        Case 30 : J2150MK.Text = "CHK" : J2151MK.Text = "CHK"

                        Case 31 : J3010MK.Text = "CHK" : J3011MK.Text = "CHK"
                        Case 32 : J3020MK.Text = "CHK" : J3021MK.Text = "CHK"
                        Case 33 : J3030MK.Text = "CHK" : J3031MK.Text = "CHK"
                        Case 34 : J3040MK.Text = "CHK" : J3041MK.Text = "CHK"
                        Case 35 : J3050MK.Text = "CHK" : J3051MK.Text = "CHK"
                        Case 36 : J3060MK.Text = "CHK" : J3061MK.Text = "CHK"
                        Case 37 : J3070MK.Text = "CHK" : J3071MK.Text = "CHK"
                        Case 38 : J3080MK.Text = "CHK" : J3081MK.Text = "CHK"
                        Case 39 : J3090MK.Text = "CHK" : J3091MK.Text = "CHK"

                        Case 40 : J3100MK.Text = "CHK" : J3101MK.Text = "CHK"
                        Case 41 : J3110MK.Text = "CHK" : J3111MK.Text = "CHK"
                        Case 42 : J3120MK.Text = "CHK" : J3121MK.Text = "CHK"
                        Case 43 : J3130MK.Text = "CHK" : J3131MK.Text = "CHK"
                        Case 44 : J3140MK.Text = "CHK" : J3141MK.Text = "CHK"
                        Case 45 : J3150MK.Text = "CHK" : J3151MK.Text = "CHK"

                        Case 46 : J4010MK.Text = "CHK" : J4011MK.Text = "CHK"
                        Case 47 : J4020MK.Text = "CHK" : J4021MK.Text = "CHK"
                        Case 48 : J4030MK.Text = "CHK" : J4031MK.Text = "CHK"
                        Case 49 : J4040MK.Text = "CHK" : J4041MK.Text = "CHK"
                        Case 50 : J4050MK.Text = "CHK" : J4051MK.Text = "CHK"
                        Case 51 : J4060MK.Text = "CHK" : J4061MK.Text = "CHK"
                        Case 52 : J4070MK.Text = "CHK" : J4071MK.Text = "CHK"
                        Case 53 : J4080MK.Text = "CHK" : J4081MK.Text = "CHK"
                        Case 54 : J4090MK.Text = "CHK" : J4091MK.Text = "CHK"

                        Case 55 : J4100MK.Text = "CHK" : J4101MK.Text = "CHK"
                        Case 56 : J4110MK.Text = "CHK" : J4111MK.Text = "CHK"
                        Case 57 : J4120MK.Text = "CHK" : J4121MK.Text = "CHK"
                        Case 58 : J4130MK.Text = "CHK" : J4131MK.Text = "CHK"
                        Case 59 : J4140MK.Text = "CHK" : J4141MK.Text = "CHK"
                        Case 60 : J4150MK.Text = "CHK" : J4151MK.Text = "CHK"
                    End Select

                    'エラー位置設定
                    If erritem = 0 Then erritem = i
                End If
            Next

            tuki = gﾈﾝﾄﾞ
            For i As Integer = 1 To 60
                last = DateAdd("d", i, tuki)

                '必須チェック
                If clsCk.Exist(1, "EJ71F98", "HJERR", "ERRCD", _
                               "正誤 = '" & "△" & "'" _
                               & " And TUKI ='" & last & "'") Then

                    '項目へエラー表示
                    Select Case i
                        ' EJ71F98 marks only rows 13 to 15 of each block, and only the "1" column.
                        Case 13 : J1131MK.Text = "CHK"
                        Case 14 : J1141MK.Text = "CHK"
                        Case 15 : J1151MK.Text = "CHK"

                        Case 28 : J2131MK.Text = "CHK"
                        Case 29 : J2141MK.Text = "CHK"
                        Case 30 : J2151MK.Text = "CHK"

                        Case 43 : J3131MK.Text = "CHK"
                        Case 44 : J3141MK.Text = "CHK"
                        Case 45 : J3151MK.Text = "CHK"

                        Case 58 : J4131MK.Text = "CHK"
                        Case 59 : J4141MK.Text = "CHK"
                        Case 60 : J4151MK.Text = "CHK"
                    End Select
                    'エラー位置設定
                    If erritem = 0 Then erritem = i
                End If
            Next

            tuki = gﾈﾝﾄﾞ
            For i As Integer = 1 To 60
                last = DateAdd("d", i, tuki)

                '必須チェック
                If clsCk.Exist(1, "EJ71F99", "HJERR", "ERRCD", _
                               "正誤 = '" & "△" & "'" _
                               & " And TUKI ='" & last & "'") Then

                    '項目へエラー表示
                    Select Case i

                        ' EJ71F99 has marks only in blocks 1 and 2. A hit on rows 43-45 or 58-60
                        ' sets no mark but still sets the focus row.
                        Case 13 : J1139MK.Text = "CHK"
                        Case 14 : J1149MK.Text = "CHK"
                        Case 15 : J1159MK.Text = "CHK"

                        Case 28 : J2139MK.Text = "CHK"
                        Case 29 : J2149MK.Text = "CHK"
                        Case 30 : J2159MK.Text = "CHK"


                    End Select
                    'エラー位置設定
                    If erritem = 0 Then erritem = i
                End If
            Next

            ' erritem is the first row found by the earliest loop that found any, so "×" rows take
            ' focus before "△" rows.
            If erritem <> 0 Then
                ' The row number becomes two digits, for example 7 gives "J001107" and 60 gives
                ' "J001160".
                CType(Me.Page.FindControl("J0011" & erritem.ToString("00")), TextBox).Focus()
            End If

            pm.gikbn1 = 2
            Session.Item("Param") = pm

            ' The report opens whether or not any row was marked.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)

        Finally
            ' Close runs on both success and error once Open has succeeded.
            clsCk.Close()
        End Try
    End Function

#End Region

#Region " SQL文生成処理 "
    ''' <summary>
    ''' SELECT文生成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String
        ' Builds the query for one year, prefecture and insurer, reading the header record and its
        ' detail record together.
        Dim SqlString As String = ""

        SqlString = "select "
        SqlString += " tb1.DIV as tb1_DIV"           ' 事業区分
        SqlString += ",tb1.NENDO as tb1_NENDO"           ' 処理年度
        SqlString += ",tb1.TCD as tb1_TCD"           ' 都道府県
        SqlString += ",tb1.HCD as tb1_HCD"           ' 広域連合
        SqlString += ",tb1.J0011 as tb1_J0011"           ' 事業所名
        SqlString += ",tb1.J0012 as tb1_J0012"           ' 郵便番号
        SqlString += ",tb1.J0014 as tb1_J0014"           ' 住所
        SqlString += ",tb1.J0015 as tb1_J0015"           ' 電話番号
        SqlString += ",tb1.J0016 as tb1_J0016"           ' ＦＡＸ番号
        SqlString += ",tb1.J0001 as tb1_J0001"           ' 取り扱い日数
        SqlString += ",tb1.J0010 as tb1_J0010"
        SqlString += ",tb1.J0013 as tb1_J0013"
        SqlString += ",tb1.J0017 as tb1_J0017"
        SqlString += ",tb1.J0018 as tb1_J0018"
        SqlString += ",tb1.J0019 as tb1_J0019"           ' 医療保険者数
        SqlString += ",tb1.入力フラグ as tb1_入力フラグ"           ' 入力フラグ
        SqlString += ",tb2.J0151 as tb2_J0151"           ' 事業主数
        SqlString += ",tb2.J1501 as tb2_J1501"           ' 事業主数
        SqlString += ",tb2.J1502 as tb2_J1502"           ' 常時使用する従業員数（一般）
        SqlString += ",tb2.J1503 as tb2_J1503"           ' 常時使用する従業員数（日雇）
        SqlString += ",tb2.J1504 as tb2_J1504"           ' その他の被保険者数（一般）
        SqlString += ",tb2.J1505 as tb2_J1505"           ' その他の被保険者数（日雇）
        SqlString += ",tb2.J1506 as tb2_J1506"           ' 低所得の療養者数
        SqlString += ",tb2.J1508 as tb2_J1508"           ' 退職者医療療養者数
        SqlString += ",tb2.J1509 as tb2_J1509"
        SqlString += ",tb2.J2501 as tb2_J2501"           ' 事業主数
        SqlString += ",tb2.J2502 as tb2_J2502"           ' 常時使用する従業員数（一般）
        SqlString += ",tb2.J2503 as tb2_J2503"           ' 常時使用する従業員数（日雇）
        SqlString += ",tb2.J2504 as tb2_J2504"           ' その他の被保険者数（一般）
        SqlString += ",tb2.J2505 as tb2_J2505"           ' その他の被保険者数（日雇）
        SqlString += ",tb2.J2506 as tb2_J2506"           ' 低所得の療養者数
        SqlString += ",tb2.J2508 as tb2_J2508"           ' 退職者医療療養者数
        SqlString += ",tb2.J2509 as tb2_J2509"
        SqlString += ",tb2.J3501 as tb2_J3501"           ' 事業主数
        SqlString += ",tb2.J3502 as tb2_J3502"           ' 常時使用する従業員数（一般）
        SqlString += ",tb2.J3503 as tb2_J3503"           ' 常時使用する従業員数（日雇）
        SqlString += ",tb2.J3504 as tb2_J3504"           ' その他の被保険者数（一般）
        SqlString += ",tb2.J3505 as tb2_J3505"           ' その他の被保険者数（日雇）
        SqlString += ",tb2.J3508 as tb2_J3508"           ' 退職者医療療養者数
        SqlString += ",tb2.J3509 as tb2_J3509"
        SqlString += ",tb2.J4501 as tb2_J4501"           ' 事業主数
        SqlString += ",tb2.J4502 as tb2_J4502"           ' 常時使用する従業員数（一般）
        SqlString += ",tb2.J4503 as tb2_J4503"           ' 常時使用する従業員数（日雇）
        SqlString += ",tb2.J4504 as tb2_J4504"           ' その他の被保険者数（一般）
        SqlString += ",tb2.J4505 as tb2_J4505"           ' その他の被保険者数（日雇）
        SqlString += ",tb2.J4508 as tb2_J4508"           ' 退職者医療療養者数
        SqlString += ",tb2.J4509 as tb2_J4509"
        SqlString += ",tb1.UPDCHK as tb1_UPDCHK"         ' 更新チェック
        SqlString += ",tb2.UPDCHK as tb2_UPDCHK"         ' 更新チェック

        SqlString += " from JISY08F11A as tb1"
        ' With a left join the header row still comes back when no detail record exists, and every
        ' tb2_ column is then null.
        SqlString += " left join JISY08F12A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' NENDO is compared as quoted text, while TCD and HCD are appended unquoted as numbers.
        SqlString += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        SqlString += "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        SqlString += "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' 001 and 299 are numeric, so only HCD values from 1 to 299 return a row. Any other
        ' insurer number gives an empty result.
        SqlString += "  and   tb1.HCD between 001 and 299"
        SqlString += ";"
        Return SqlString
    End Function
#End Region

End Class
