' Backs a page that loads the record for the gﾈﾝﾄﾞ / gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ / gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ key from
' JISY09F41 joined to JISY09F42, saves it back, and runs a check that marks entry columns ERR or
' CHK. Loading and saving each come in two forms. One opens and closes its own ODBC connection and
' shows failures in a message box. The other runs on a connection passed in by the caller, logs
' the failure and rethrows it. The key fields must be set before any of these run, since the SQL,
' the stamp query and the check object all read them; a save also leaves its new stamp in gupdchk
' and Session("UpdChk").
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J0804F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Written into the error log line as the user column when a shared-connection load or save
    ''' fails.
    ''' </summary>
    Dim guserid As String                        'ユーザーID
    ''' <summary>
    ''' Put unquoted into the select SQL, bound as a parameter in the DIV 1 stamp query, and copied
    ''' to the check object.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Only copied to the check object in the code shown here.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Put quoted, as CStr text, into the select SQL. It is also the base date for Data_Check:
    ''' entry i looks up the date gﾈﾝﾄﾞ plus i days.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Copied to the check object before the check runs.
    ''' </summary>
    Dim gdiv As Integer
    Dim gikbn1 As Integer
    ''' <summary>
    ''' Its gikbn1 is set to 2 and the whole structure is stored in Session("Param") just before the
    ''' error print window opens.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct                  '遷移元から遷移先へ渡すﾊﾟﾗﾒｰﾀ情報の構造体

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' One of the 56 marker labels that Data_Check blanks and then sets to ERR or CHK.
    ''' </summary>
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label

#Region "データ設定関数"
    ''' <summary>
    ''' 画面表示時に呼ばれる
    ''' データ取得処理を行い、取得した値をコントロールの値として設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Own connection: it is opened here and closed in Finally, so the caller has no connection
        ' to manage.
        Dim objDb As New OdbcDbIf
        ' Stays False when the connect, the query or Gamen_Set throws, because the error goes to
        ' JMsgBox instead of the caller.
        Data_Set = False

        'SQL文の作成
        strSQL = Sql_Select_Set()
        Try
            'DB接続
            objDb.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            'SQLの発行
            dbReader = objDb.ExecuteSql2(strSQL, -1)
            'コントロールへの設定
            If dbReader.HasRows Then
                ' Every returned row goes to Gamen_Set in reader order. An empty result leaves the
                ' controls untouched but still returns True.
                While dbReader.Read()
                    Gamen_Set(dbReader)
                End While
            End If

            Data_Set = True

        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' Runs on success and on failure alike, so Disconnect is called even when Connect
            ' itself was the step that threw.
            If Not dbReader Is Nothing Then dbReader.Dispose()
            'DB切断
            objDb.Disconnect()
        End Try

    End Function


    ''' <summary>
    ''' DB使い回しのデータ取得
    ''' </summary>
    ''' <param name="db"></param>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Uses the caller's open connection and never disconnects it, so the caller owns its
        ' lifetime.
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False
        ' Holds "Data_Set", which goes into the log line as the failing method.
        Dim error_location As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL文の作成
        strSQL = Sql_Select_Set()
        Try
            'SQLの発行
            dbReader = db.ExecuteSql2(strSQL, -1)
            'コントロールへの設定
            If dbReader.HasRows Then
                While dbReader.Read()
                    Gamen_Set(dbReader)
                End While
            End If
            ' The reader is closed here on success and in the Catch on failure, so no reader
            ' outlives this call on the shared connection.
            dbReader.Dispose()

            Data_Set = True
        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()
            ' The failure is logged with client IP, browser name and version, user ID, page and
            ' method name, then rethrown. Unlike the own-connection form, the caller sees the
            ' exception.
            Dim clientip As String = System.Web.HttpContext.Current.Request.UserHostAddress 'クライアントIP
            Dim clientbrow As String = Request.Browser.Browser + Request.Browser.Version 'クライアントブラウザ情報
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, clientip, clientbrow, guserid, "J0804F画", error_location, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function

#End Region

#Region "データ更新処理"
    ''' <summary>
    ''' データ更新ボタン押下時に呼ばれる
    ''' データを更新する処理を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim objDb As New OdbcDbIf
        Dim connect_flg As Boolean = False
        ' Returns True only after both statements have each updated at least one row and the
        ' commit has run.
        Data_Update = False

        Dim dt As DateTime = DateTime.Now
        ' The stamp is the 19-character date and time plus the millisecond padded to 3 digits, cut to
        ' 20 characters, so only the first digit of the millisecond is kept: 7 ms ends in "0", 700 ms
        ' in "7", and 45 ms in "0". At least one digit always follows, so Substring never
        ' runs short.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            objDb.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)      'DB初期化
            ' Set only once Connect has succeeded, so the Catch rolls back and disconnects only a
            ' connection that was actually opened.
            connect_flg = True
            'トランザクションを開始します。
            objDb.BeginTransaction()

            'SQL文の作成
            strSQL = Sql_Update_Set_01()
            '更新処理
            If objDb.ExecuteSql5(strSQL, -1) = 0 Then           '更新件数=0
                ' A zero count is treated as a conflict. The exception skips the commit, so the
                ' Catch rolls back and nothing from this save persists.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            'SQL文の作成
            strSQL = Sql_Update_Set_02()
            '更新処理
            If objDb.ExecuteSql5(strSQL, -1) = 0 Then           '更新件数=0
                ' The second statement must also touch a row. Failing here also rolls back the
                ' changes made by the first statement.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'トランザクションをコミットします。
            objDb.CommitTransaction()
            objDb.Disconnect()                                'DB切断

            ' These copies run only after the commit, so all three slots of gupdchk and
            ' Session("UpdChk") hold the stamp that was just written.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            If connect_flg Then
                'トランザクションをロールバックします。
                objDb.RollbackTransaction()
                objDb.Disconnect()                                'DB切断
            End If
            ' Failure is shown through JMsgBox and the function returns False. Nothing is rethrown
            ' to the caller.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' DB使い回しのデータ更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Data_Update = False
        Dim error_location As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Builds the same 20-character stamp as the own-connection form.
        Dim dt As DateTime = DateTime.Now
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' No transaction calls are made here, so commit or rollback of these statements is left to
        ' whoever owns the connection.
        Try
            'SQL文の作成
            strSQL = Sql_Update_Set_01()
            '更新処理
            If db.ExecuteSql5(strSQL, -1) = 0 Then           '更新件数=0
                ' A zero count from the first statement is reported as a conflict, the same as in
                ' the own-connection form.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 28 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY09F41 Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            'SQL文の作成
            strSQL = Sql_Update_Set_02()
            '更新処理
            If db.ExecuteSql5(strSQL, -1) = 0 Then           '更新件数=0
                ' The second statement must also touch at least one row before the stamp is
                ' published.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Reached only after all three checks pass. The session then holds the stamp this save
            ' wrote.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            ' Logged the same way as a failed shared load and rethrown. No rollback is done here.
            Dim clientip As String = System.Web.HttpContext.Current.Request.UserHostAddress 'クライアントIP
            Dim clientbrow As String = Request.Browser.Browser + Request.Browser.Version 'クライアントブラウザ情報
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, clientip, clientbrow, guserid, "J0804F画", error_location, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function
#End Region

#Region "データチェック処理"
    ''' <summary>
    ''' データチェックボタン押下時に呼ばれる
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Check() As Boolean
        ' Returns True only when the check, the marking and the opening of the print window all
        ' complete.
        Data_Check = False
        Dim objCheck As New ClsCheck
        ' The check object gets the same key values as this page, and these must be in place
        ' before J0804FCHK runs.
        objCheck.Open()
        objCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        objCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        objCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        objCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        objCheck.gdiv = gdiv
        Try
            'エラーメッセージを消す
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

            Dim dtwork As DateTime
            Dim dtwork1 As DateTime
            ' Gets the 1–28 position of the first flagged entry, or stays 0 when nothing is
            ' flagged. It chooses which text box receives focus.
            Dim fstr As Integer = 0

            'エラー情報の削除処理
            objCheck.HJERR削()
            'ｴﾗｰ情報の削除処理
            objCheck.HJERRW削()

            objCheck.J0804FCHK(0)
            objCheck.HJERR作(1)
            dtwork = gﾈﾝﾄﾞ
            ' Only i = 1–7, 10–16, 19–25 and 28–34 have labels. For i = 8, 9, 17, 18, 26, 27, 35
            ' and 36 the date is looked up but no label is marked and fstr is never set.
            For correctionindex As Integer = 1 To 36
                dtwork1 = DateAdd("d", correctionindex, dtwork)
                ' TUKI is compared with the text that CType produces for the date, so a stored row
                ' matches only when it holds that same text.
                If objCheck.Exist(1, "EJ84F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & CType(dtwork1, String) & "'") Then
                    ' Group g (1–4) starts at i = 9g − 8. For example, i = 12 is group 2, entry 3,
                    ' which gives J2030MK and J2031MK.
                    Select Case correctionindex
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
                    ' Only the first flagged entry sets fstr. Subtracting 0, 2, 4 or 6 closes the
                    ' gaps between groups, giving 1–28: i = 12 gives 10 and i = 34 gives 28.
                    If fstr = 0 Then
                        If correctionindex >= 1 And correctionindex <= 7 Then
                            fstr = correctionindex
                        End If
                        If correctionindex >= 10 And correctionindex <= 16 Then
                            fstr = correctionindex - 2
                        End If
                        If correctionindex >= 19 And correctionindex <= 25 Then
                            fstr = correctionindex - 4
                        End If
                        If correctionindex >= 28 And correctionindex <= 34 Then
                            fstr = correctionindex - 6
                        End If

                    End If
                End If
            Next correctionindex
            ' The second pass looks at the same 36 dates, this time for '△' rows.
            dtwork = gﾈﾝﾄﾞ
            For correctionindex As Integer = 1 To 36
                dtwork1 = DateAdd("d", correctionindex, dtwork)
                If objCheck.Exist(1, "EJ84F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & CType(dtwork1, String) & "'") AndAlso Not objCheck.Exist(1, "EJ84F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & CType(dtwork1, String) & "'") Then
                    ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
                    ' so it keeps showing ERR.
                    Select Case correctionindex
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
                    ' fstr changes here only when the error pass flagged nothing. So an error at i
                    ' = 20 (fstr 16) wins over a warning at i = 2.
                    If fstr = 0 Then
                        If correctionindex >= 1 And correctionindex <= 7 Then
                            fstr = correctionindex
                        End If
                        If correctionindex >= 10 And correctionindex <= 16 Then
                            fstr = correctionindex - 2
                        End If
                        If correctionindex >= 19 And correctionindex <= 25 Then
                            fstr = correctionindex - 4
                        End If
                        If correctionindex >= 28 And correctionindex <= 34 Then
                            fstr = correctionindex - 6
                        End If

                    End If
                End If
            Next correctionindex

            If fstr <> 0 Then
                ' fstr 10 gives the ID "J001110" and fstr 3 gives "J001103". If FindControl finds
                ' no such control, Focus is called on Nothing and the exception lands in the
                ' Catch.
                CType(Page.FindControl("J0011" & fstr.ToString("00")), TextBox).Focus()
            End If

            ' Session("Param") is written before JPRINT.aspx opens with P=ERR1, whether or not any
            ' entry was flagged.
            pm.gikbn1 = 2
            Session("Param") = pm
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True


        Catch ex As Exception
            ' Failure is shown through JMsgBox and the function returns False. objCheck is closed
            ' in Finally in both cases.
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            objCheck.Close()
        End Try

    End Function

#End Region

#Region "SQL作成処理"
    ''' <summary>
    ''' データ取得用のSQL文を作成する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String
        ' Every column gets a tb1_ or tb2_ alias, so the reader can tell apart the columns both
        ' tables share, such as UPDCHK.
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0014 as tb1_J0014"
        strSQL &= ",tb1.J0015 as tb1_J0015"
        strSQL &= ",tb1.J0016 as tb1_J0016"
        strSQL &= ",tb1.J0001 as tb1_J0001"
        strSQL &= ",tb1.J0010 as tb1_J0010"
        strSQL &= ",tb1.J0013 as tb1_J0013"
        strSQL &= ",tb1.J0017 as tb1_J0017"
        strSQL &= ",tb1.J0018 as tb1_J0018"
        strSQL &= ",tb1.J0019 as tb1_J0019"
        strSQL &= ",tb2.J0151 as tb2_J0151"
        strSQL &= ",tb2.J1501 as tb2_J1501"
        strSQL &= ",tb2.J1502 as tb2_J1502"
        strSQL &= ",tb2.J1503 as tb2_J1503"
        strSQL &= ",tb2.J1504 as tb2_J1504"
        strSQL &= ",tb2.J1505 as tb2_J1505"
        strSQL &= ",tb2.J1506 as tb2_J1506"
        strSQL &= ",tb2.J1508 as tb2_J1508"
        strSQL &= ",tb2.J1509 as tb2_J1509"
        strSQL &= ",tb2.J2501 as tb2_J2501"
        strSQL &= ",tb2.J2502 as tb2_J2502"
        strSQL &= ",tb2.J2503 as tb2_J2503"
        strSQL &= ",tb2.J2504 as tb2_J2504"
        strSQL &= ",tb2.J2505 as tb2_J2505"
        strSQL &= ",tb2.J2506 as tb2_J2506"
        strSQL &= ",tb2.J2508 as tb2_J2508"
        strSQL &= ",tb2.J2509 as tb2_J2509"
        strSQL &= ",tb2.J3501 as tb2_J3501"
        strSQL &= ",tb2.J3502 as tb2_J3502"
        strSQL &= ",tb2.J3503 as tb2_J3503"
        strSQL &= ",tb2.J3504 as tb2_J3504"
        strSQL &= ",tb2.J3505 as tb2_J3505"
        strSQL &= ",tb2.J3508 as tb2_J3508"
        strSQL &= ",tb2.J3509 as tb2_J3509"
        strSQL &= ",tb2.J4501 as tb2_J4501"
        strSQL &= ",tb2.J4502 as tb2_J4502"
        strSQL &= ",tb2.J4503 as tb2_J4503"
        strSQL &= ",tb2.J4504 as tb2_J4504"
        strSQL &= ",tb2.J4505 as tb2_J4505"
        strSQL &= ",tb2.J4508 as tb2_J4508"
        strSQL &= ",tb2.J4509 as tb2_J4509"
        ' Both tables' stamps are read back together with the data.
        strSQL &= ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL &= ",tb2.UPDCHK as tb2_UPDCHK"
        strSQL &= " from JISY09F41 as tb1"
        ' Left join: a tb1 row with no matching tb2 row is still returned, with all of its tb2_
        ' columns null.
        strSQL &= " left join JISY09F42 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The numeric keys go in unquoted. An HCD outside 300–887 returns no rows (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ =
        ' 900 matches nothing), and Data_Set then leaves the controls as they were.
        strSQL = strSQL & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   tb1.HCD between 300 and 887"
        strSQL &= ";"
        Return strSQL
    End Function
#End Region


End Class
