' Loads one joined pair of rows from JISY07011 and JISY07012 into the screen, writes updates in a
' transaction, and checks for errors before printing. Data_Set and Data_Update each have two
' overloads. The parameterless ones open and close their own ODBC connection and report failures
' in a message box. The ones that take an OdbcDbIf use the caller's connection, log the failure
' and rethrow it. Both Data_Update overloads write a new time stamp into gupdchk(0), and they copy
' it to gupdchk(1) and gupdchk(2) and store the array in Session "UpdChk" only after both update
' statements succeed. Data_Check works through ClsCheck and then opens the error print page.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Partial Public Class J060111画
    Inherits System.Web.UI.Page
    '****************************************
    '*データSET
    '****************************************
    Private Function Data_Set() As Boolean
        ' Declared outside the Try so that Finally can dispose it. It stays Nothing if Connect or
        ' ExecuteSql2 throws, which is why the disposal at the end checks for Nothing first.
        Dim dbReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        ' This overload owns its connection. It connects inside the Try and always disconnects in
        ' Finally, unlike the overload that receives db from the caller.
        Dim odbc As New OdbcDbIf
        '戻り値
        Data_Set = False

        sql = ""
        ' The statement is built before the Try. Sql_Select_Set only concatenates text and opens
        ' no connection.
        sql = Sql_Select_Set()

        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)

            dbReader = odbc.ExecuteSql2(sql, -1)
            ' Only the first row is read and passed to Gamen_Set. When the join finds nothing (for
            ' example an HCD of 250, outside the 300 to 887 range in the query), Gamen_Set is
            ' skipped, the screen keeps its previous values, and the method still returns True.
            ' True therefore means the query ran, not that data was found.
            If dbReader.HasRows = True Then
                '該当データあり
                dbReader.Read()
                Gamen_Set(dbReader)
            End If

            Data_Set = True
        Catch ex As Exception

            ' Any failure in connecting, querying or Gamen_Set ends here. The message box is shown
            ' and the function returns False without rethrowing, so the caller must test the
            ' result.
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not dbReader Is Nothing Then dbReader.Dispose()
            ' Runs on both the success and the failure path. Because this overload created the
            ' connection, it is the one that closes it.
            odbc.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Uses a connection the caller has already opened and that the caller keeps open. Because
    ''' errors are rethrown, this overload either returns True or throws; it never hands back False.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        '戻り値
        Data_Set = False
        ' The method name, here "Data_Set", goes into the error log line as the failing step.
        Dim strMsg As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        sql = ""
        sql = Sql_Select_Set()

        Try
            dbReader = db.ExecuteSql2(sql, -1)
            If dbReader.HasRows = True Then
                '該当データあり
                dbReader.Read()
                Gamen_Set(dbReader)
            End If

            ' No Finally block exists here, so the reader is disposed once on this success path
            ' and again separately in the Catch.
            dbReader.Dispose()
            Data_Set = True

        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()

            ' The log line combines the client address, the browser name joined with its version,
            ' guserid, the page name, this method's name and the exception's source and message,
            ' in the layout given by cm.ErrorLogMessageFormat.
            Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserInfo As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                     userHostAddress, browserInfo, guserid, "J060111画", strMsg, ex.Source, ex.Message))

            ' Rethrown so that the caller, which owns db, learns of the failure and decides what
            ' to do with the connection.
            Throw ex
        End Try
    End Function
    '****************************************
    '*データアップデート処理
    '****************************************
    Private Function Data_Update() As Boolean

        Dim odbc As New OdbcDbIf
        ' Tells the Catch whether a connection with a possible open transaction must be rolled
        ' back and closed.
        Dim iTran As Boolean = False
        Dim sql As String = ""
        '戻り値
        Data_Update = False
        '更新チェック用項目第1
        Dim ctrYear As Date = Date.Now
        ' Millisecond is zero-padded to 3 digits, so the digit kept after the 20-character
        ' cut is the tenths of a second.
        gupdchk(0) = ctrYear.ToString("yyyy/MM/dd HH:mm:ss") & ctrYear.Millisecond.ToString("000")

        '更新チェック用項目第1 xxxx/xx/xx xx:xx:xx 24桁あり、20桁に変換
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Set before BeginTransaction, so a failure inside BeginTransaction still leads to a
            ' rollback and disconnect. If Connect itself throws, the flag is still False and the
            ' Catch skips both calls.
            iTran = True
            'トランザクション開始
            odbc.BeginTransaction()

            sql = Sql_Update_Set_01()
            ' Both statements run inside one transaction, 01 first and then 02. A result of 0 from
            ' either one is treated as another user having already processed the record. The
            ' thrown exception sends control to the Catch, whose rollback also undoes statement 01
            ' when statement 02 is the one that returns 0.
            If odbc.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            sql = Sql_Update_Set_02()
            If odbc.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'トランザクション終了
            odbc.CommitTransaction()
            ' On success the connection closes here. On failure it closes in the Catch, but only
            ' when iTran is True.
            odbc.Disconnect()

            '更新チェック用項目第1
            gupdchk(1) = gupdchk(0)
            ' The new stamp is copied and saved to Session only after the commit. If anything
            ' fails, gupdchk(1) and gupdchk(2) keep their earlier values and Session is not
            ' reassigned, although gupdchk(0) already holds the new stamp.
            gupdchk(2) = gupdchk(0)
            Session.Item("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            If iTran = True Then
                odbc.RollbackTransaction()
                odbc.Disconnect()
            End If

            ' Shows the exception message and leaves the result False. The exception is not
            ' rethrown.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Works like the parameterless overload but has no transaction or connection handling of its
    ''' own. Begin, commit or rollback around these two statements is left to the caller that
    ''' supplies db.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sql As String = ""
        '戻り値
        Data_Update = False
        Dim strMsg As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '更新チェック用項目第1
        Dim ctrYear As Date = Date.Now
        ' Worked example: if Millisecond is 45, the string becomes the 19-character date and time
        ' followed by "045", which is 22 characters. The cut to 20 characters below keeps only the
        ' "0".
        gupdchk(0) = ctrYear.ToString("yyyy/MM/dd HH:mm:ss") & ctrYear.Millisecond.ToString("000")

        '更新チェック用項目第1 xxxx/xx/xx xx:xx:xx 24桁あり、20桁に変換
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            '１）更新作成処理１

            sql = Sql_Update_Set_01()
            ' Statement 01 is not undone here when this check or statement 02 fails. Only the
            ' caller's own rollback of db can reverse it.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '２）更新作成処理２

            sql = Sql_Update_Set_02()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック用項目第1
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' Reached only when both statements returned a nonzero result, so a partial run never
            ' changes the stored check values.
            Session.Item("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception

            Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserInfo As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                     userHostAddress, browserInfo, guserid, "J060111画", strMsg, ex.Source, ex.Message))

            ' Logged first, then rethrown so that the caller sees a result of 0 or a database
            ' error as an exception rather than as False.
            Throw ex
        End Try

    End Function
    '****************************************
    '*帳票印刷前にデータ存在チェック
    '****************************************
    Private Function Data_Check() As Boolean
        Dim bret As Boolean = False
        ' All of the checking and the HJERR lookups go through this object. It is opened here and
        ' closed in Finally.
        Dim dbck As New ClsCheck

        ' Called before the Try. If Open throws, the Finally with Close does not run and the
        ' exception reaches the caller with no message box.
        dbck.Open()

        ' The five key values are copied into the checker before any check method is called. The
        ' later calls rely on these values already being set.
        dbck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        dbck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        dbck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        dbck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        dbck.gdiv = gdiv
        'テキストボックスクリア
        Dim tb As TextBox = Nothing
        Try

            ' The three markers are cleared first, so an "ERR" left from an earlier run disappears
            ' when this run finds no matching error.
            J5191MK.Text = ""
            J5491MK.Text = ""
            J5791MK.Text = ""

            tb = Nothing

            'チェック
            dbck.HJERR削()
            ' The calls happen in a fixed order: two deletions, then J060111CHK(0), then
            ' HJERR作(3). Only after all of them do the Exist queries below read HJERR.
            dbck.HJERRW削()

            '主キーの再設定必要なため
            dbck.J060111CHK(0)
            '強制エラー
            dbck.HJERR作(3)
            ''------------- ③ 集計表、集計表②・納付書 -------
            If dbck.Exist(1, "EJ61111", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5191MK.Text = "ERR"
            End If

            ' Each of the three codes, EJ61111, EJ61112 and EJ61113, is tested on its own for an
            ' HJERR row whose 正誤 is '×', so any mix of markers can result. For example, if only
            ' EJ61112 has such a row, J5491MK shows "ERR" and the other two stay empty.
            If dbck.Exist(1, "EJ61112", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5491MK.Text = "ERR"
            End If

            If dbck.Exist(1, "EJ61113", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5791MK.Text = "ERR"
            End If

            If tb IsNot Nothing Then
                tb.Focus()
            End If

            '現在のPGと異なる場合PARAMを更新してエラー画面へ遷移。
            pm.gikbn1 = 2
            ' gikbn1 is set to 2 and pm is stored in Session before the error print window opens.
            ' The window opens whether or not any marker was set.
            Session.Item("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' True whenever no exception occurred, even if all three markers show "ERR".
            Data_Check = True
        Catch ex As Exception

            ' A failure in any check call or in opening the window is reported here, and the
            ' result stays False.
            JMsgBox("Data_Check", ex.Message)

        Finally

            ' Runs on success and on failure of the checks, so the checker opened above is always
            ' closed once the Try has been entered.
            dbck.Close()

        End Try
    End Function
    ''' <summary>
    ''' 表示位置データセットSQL
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String
        Dim msg As String = ""
        msg = "select "
        ' Every column gets an alias prefixed with its table, tb1_ or tb2_. The reader passed to
        ' Gamen_Set exposes these aliases as its column names, so renaming one changes the name
        ' Gamen_Set receives.
        msg &= " tb1.NENDO as tb1_NENDO"
        msg &= ",tb1.TCD as tb1_TCD"
        msg &= ",tb1.HCD as tb1_HCD"
        msg &= ",tb1.J104001 as tb1_J104001"
        msg &= ",tb1.J104002 as tb1_J104002"
        msg &= ",tb1.J104003 as tb1_J104003"
        msg &= ",tb1.J104004 as tb1_J104004"
        msg &= ",tb1.J104005 as tb1_J104005"
        msg &= ",tb1.J104006 as tb1_J104006"
        msg &= ",tb1.J104007 as tb1_J104007"
        msg &= ",tb1.J104008 as tb1_J104008"
        msg &= ",tb1.J104009 as tb1_J104009"
        msg &= ",tb1.J104101 as tb1_J104101"
        msg &= ",tb1.J104102 as tb1_J104102"
        msg &= ",tb1.J104103 as tb1_J104103"
        msg &= ",tb1.J104104 as tb1_J104104"
        msg &= ",tb1.J104105 as tb1_J104105"
        msg &= ",tb1.J104106 as tb1_J104106"
        msg &= ",tb1.J104107 as tb1_J104107"
        msg &= ",tb1.J104108 as tb1_J104108"
        msg &= ",tb1.J104109 as tb1_J104109"
        msg &= ",tb1.J104401 as tb1_J104401"
        msg &= ",tb1.J104402 as tb1_J104402"
        msg &= ",tb1.J104403 as tb1_J104403"
        msg &= ",tb1.J104404 as tb1_J104404"
        msg &= ",tb1.J104405 as tb1_J104405"
        msg &= ",tb1.J104406 as tb1_J104406"
        msg &= ",tb1.J104407 as tb1_J104407"
        msg &= ",tb1.J104408 as tb1_J104408"
        msg &= ",tb1.J104409 as tb1_J104409"
        msg &= ",tb1.J104501 as tb1_J104501"
        msg &= ",tb1.J104502 as tb1_J104502"
        msg &= ",tb1.J104503 as tb1_J104503"
        msg &= ",tb1.J104504 as tb1_J104504"
        msg &= ",tb1.J104505 as tb1_J104505"
        msg &= ",tb1.J104506 as tb1_J104506"
        msg &= ",tb1.J104507 as tb1_J104507"
        msg &= ",tb1.J104508 as tb1_J104508"
        msg &= ",tb1.J104509 as tb1_J104509"
        msg &= ",tb1.J204001 as tb1_J204001"
        msg &= ",tb1.J204002 as tb1_J204002"
        msg &= ",tb1.J204003 as tb1_J204003"
        msg &= ",tb1.J204004 as tb1_J204004"
        msg &= ",tb1.J204005 as tb1_J204005"
        msg &= ",tb1.J204006 as tb1_J204006"
        msg &= ",tb1.J204007 as tb1_J204007"
        msg &= ",tb1.J204008 as tb1_J204008"
        msg &= ",tb1.J204009 as tb1_J204009"
        msg &= ",tb1.J204101 as tb1_J204101"
        msg &= ",tb1.J204102 as tb1_J204102"
        msg &= ",tb1.J204103 as tb1_J204103"
        msg &= ",tb1.J204104 as tb1_J204104"
        msg &= ",tb1.J204105 as tb1_J204105"
        msg &= ",tb1.J204106 as tb1_J204106"
        msg &= ",tb1.J204107 as tb1_J204107"
        msg &= ",tb1.J204108 as tb1_J204108"
        msg &= ",tb1.J204109 as tb1_J204109"
        msg &= ",tb1.J204401 as tb1_J204401"
        msg &= ",tb1.J204402 as tb1_J204402"
        msg &= ",tb1.J204403 as tb1_J204403"
        msg &= ",tb1.J204404 as tb1_J204404"
        msg &= ",tb1.J204405 as tb1_J204405"
        msg &= ",tb1.J204406 as tb1_J204406"
        msg &= ",tb1.J204407 as tb1_J204407"
        msg &= ",tb1.J204408 as tb1_J204408"
        msg &= ",tb1.J204409 as tb1_J204409"
        msg &= ",tb1.J204501 as tb1_J204501"
        msg &= ",tb1.J204502 as tb1_J204502"
        msg &= ",tb1.J204503 as tb1_J204503"
        msg &= ",tb1.J204504 as tb1_J204504"
        msg &= ",tb1.J204505 as tb1_J204505"
        msg &= ",tb1.J204506 as tb1_J204506"
        msg &= ",tb1.J204507 as tb1_J204507"
        msg &= ",tb1.J204508 as tb1_J204508"
        msg &= ",tb1.J204509 as tb1_J204509"
        msg &= ",tb1.J200101 as tb1_J200101"
        msg &= ",tb1.J200102 as tb1_J200102"
        msg &= ",tb1.J200103 as tb1_J200103"
        msg &= ",tb1.J200104 as tb1_J200104"
        msg &= ",tb1.J200105 as tb1_J200105"
        msg &= ",tb1.J200106 as tb1_J200106"
        msg &= ",tb1.J200107 as tb1_J200107"
        msg &= ",tb1.J200108 as tb1_J200108"
        msg &= ",tb1.J200109 as tb1_J200109"
        msg &= ",tb1.J134101 as tb1_J134101"
        msg &= ",tb1.J134102 as tb1_J134102"
        msg &= ",tb1.J134103 as tb1_J134103"
        msg &= ",tb1.J134104 as tb1_J134104"
        msg &= ",tb1.J134105 as tb1_J134105"
        msg &= ",tb1.J134106 as tb1_J134106"
        msg &= ",tb1.J134107 as tb1_J134107"
        msg &= ",tb1.J134108 as tb1_J134108"
        msg &= ",tb1.J134109 as tb1_J134109"
        msg &= ",tb1.J134501 as tb1_J134501"
        msg &= ",tb1.J134502 as tb1_J134502"
        msg &= ",tb1.J134503 as tb1_J134503"
        msg &= ",tb1.J134504 as tb1_J134504"
        msg &= ",tb1.J134505 as tb1_J134505"
        msg &= ",tb1.J134506 as tb1_J134506"
        msg &= ",tb1.J134507 as tb1_J134507"
        msg &= ",tb1.J134508 as tb1_J134508"
        msg &= ",tb1.J134509 as tb1_J134509"
        msg &= ",tb1.J234101 as tb1_J234101"
        msg &= ",tb1.J234102 as tb1_J234102"
        msg &= ",tb1.J234103 as tb1_J234103"
        msg &= ",tb1.J234104 as tb1_J234104"
        msg &= ",tb1.J234105 as tb1_J234105"
        msg &= ",tb1.J234106 as tb1_J234106"
        msg &= ",tb1.J234107 as tb1_J234107"
        msg &= ",tb1.J234108 as tb1_J234108"
        msg &= ",tb1.J234109 as tb1_J234109"
        msg &= ",tb1.J234501 as tb1_J234501"
        msg &= ",tb1.J234502 as tb1_J234502"
        msg &= ",tb1.J234503 as tb1_J234503"
        msg &= ",tb1.J234504 as tb1_J234504"
        msg &= ",tb1.J234505 as tb1_J234505"
        msg &= ",tb1.J234506 as tb1_J234506"
        msg &= ",tb1.J234507 as tb1_J234507"
        msg &= ",tb1.J234508 as tb1_J234508"
        msg &= ",tb1.J234509 as tb1_J234509"
        msg &= ",tb1.J164101 as tb1_J164101"
        msg &= ",tb1.J164102 as tb1_J164102"
        msg &= ",tb1.J164103 as tb1_J164103"
        msg &= ",tb1.J164104 as tb1_J164104"
        msg &= ",tb1.J164105 as tb1_J164105"
        msg &= ",tb1.J164106 as tb1_J164106"
        msg &= ",tb1.J164107 as tb1_J164107"
        msg &= ",tb1.J164108 as tb1_J164108"
        msg &= ",tb1.J164109 as tb1_J164109"
        msg &= ",tb1.J164501 as tb1_J164501"
        msg &= ",tb1.J164502 as tb1_J164502"
        msg &= ",tb1.J164503 as tb1_J164503"
        msg &= ",tb1.J164504 as tb1_J164504"
        msg &= ",tb1.J164505 as tb1_J164505"
        msg &= ",tb1.J164506 as tb1_J164506"
        msg &= ",tb1.J164507 as tb1_J164507"
        msg &= ",tb1.J164508 as tb1_J164508"
        msg &= ",tb1.J164509 as tb1_J164509"
        msg &= ",tb1.J264101 as tb1_J264101"
        msg &= ",tb1.J264102 as tb1_J264102"
        msg &= ",tb1.J264103 as tb1_J264103"
        msg &= ",tb1.J264104 as tb1_J264104"
        msg &= ",tb1.J264105 as tb1_J264105"
        msg &= ",tb1.J264106 as tb1_J264106"
        msg &= ",tb1.J264107 as tb1_J264107"
        msg &= ",tb1.J264108 as tb1_J264108"
        msg &= ",tb1.J264109 as tb1_J264109"
        msg &= ",tb1.J264501 as tb1_J264501"
        msg &= ",tb1.J264502 as tb1_J264502"
        msg &= ",tb1.J264503 as tb1_J264503"
        msg &= ",tb1.J264504 as tb1_J264504"
        msg &= ",tb1.J264505 as tb1_J264505"
        msg &= ",tb1.J264506 as tb1_J264506"
        msg &= ",tb1.J264507 as tb1_J264507"
        msg &= ",tb1.J264508 as tb1_J264508"
        msg &= ",tb1.J264509 as tb1_J264509"
        msg &= ",tb1.J1021 as tb1_J1021"
        msg &= ",tb1.J1321 as tb1_J1321"
        msg &= ",tb1.J1621 as tb1_J1621"
        msg &= ",tb1.J1031 as tb1_J1031"
        msg &= ",tb1.J1331 as tb1_J1331"
        msg &= ",tb1.J1631 as tb1_J1631"
        msg &= ",tb1.J1201 as tb1_J1201"
        msg &= ",tb1.J1205 as tb1_J1205"
        msg &= ",tb1.J1501 as tb1_J1501"
        msg &= ",tb1.J1505 as tb1_J1505"
        msg &= ",tb1.J1801 as tb1_J1801"
        msg &= ",tb1.J1805 as tb1_J1805"
        msg &= ",tb1.J1211 as tb1_J1211"
        msg &= ",tb1.J1215 as tb1_J1215"
        msg &= ",tb1.J1511 as tb1_J1511"
        msg &= ",tb1.J1515 as tb1_J1515"
        msg &= ",tb1.J1811 as tb1_J1811"
        msg &= ",tb1.J1815 as tb1_J1815"
        msg &= ",tb1.J2021 as tb1_J2021"
        msg &= ",tb1.J2321 as tb1_J2321"
        msg &= ",tb1.J2621 as tb1_J2621"
        msg &= ",tb1.J2031 as tb1_J2031"
        msg &= ",tb1.J2331 as tb1_J2331"
        msg &= ",tb1.J2631 as tb1_J2631"
        msg &= ",tb1.J2201 as tb1_J2201"
        msg &= ",tb1.J2205 as tb1_J2205"
        msg &= ",tb1.J2501 as tb1_J2501"
        msg &= ",tb1.J2505 as tb1_J2505"
        msg &= ",tb1.J2801 as tb1_J2801"
        msg &= ",tb1.J2805 as tb1_J2805"
        msg &= ",tb1.J2211 as tb1_J2211"
        msg &= ",tb1.J2215 as tb1_J2215"
        msg &= ",tb1.J2511 as tb1_J2511"
        msg &= ",tb1.J2515 as tb1_J2515"
        msg &= ",tb1.J2811 as tb1_J2811"
        msg &= ",tb1.J2815 as tb1_J2815"


        ' The columns from here on come from the joined JISY07012 row. Its groups run from suffix
        ' 01 to 07, while the tb1 groups above run from 01 to 09.
        msg &= ",tb2.J304001 as tb2_J304001"
        msg &= ",tb2.J304002 as tb2_J304002"
        msg &= ",tb2.J304003 as tb2_J304003"
        msg &= ",tb2.J304004 as tb2_J304004"
        msg &= ",tb2.J304005 as tb2_J304005"
        msg &= ",tb2.J304006 as tb2_J304006"
        msg &= ",tb2.J304007 as tb2_J304007"
        msg &= ",tb2.J304101 as tb2_J304101"
        msg &= ",tb2.J304102 as tb2_J304102"
        msg &= ",tb2.J304103 as tb2_J304103"
        msg &= ",tb2.J304104 as tb2_J304104"
        msg &= ",tb2.J304105 as tb2_J304105"
        msg &= ",tb2.J304106 as tb2_J304106"
        msg &= ",tb2.J304107 as tb2_J304107"
        msg &= ",tb2.J304401 as tb2_J304401"
        msg &= ",tb2.J304402 as tb2_J304402"
        msg &= ",tb2.J304403 as tb2_J304403"
        msg &= ",tb2.J304404 as tb2_J304404"
        msg &= ",tb2.J304405 as tb2_J304405"
        msg &= ",tb2.J304406 as tb2_J304406"
        msg &= ",tb2.J304407 as tb2_J304407"
        msg &= ",tb2.J304501 as tb2_J304501"
        msg &= ",tb2.J304502 as tb2_J304502"
        msg &= ",tb2.J304503 as tb2_J304503"
        msg &= ",tb2.J304504 as tb2_J304504"
        msg &= ",tb2.J304505 as tb2_J304505"
        msg &= ",tb2.J304506 as tb2_J304506"
        msg &= ",tb2.J304507 as tb2_J304507"
        msg &= ",tb2.J404001 as tb2_J404001"
        msg &= ",tb2.J404002 as tb2_J404002"
        msg &= ",tb2.J404003 as tb2_J404003"
        msg &= ",tb2.J404004 as tb2_J404004"
        msg &= ",tb2.J404005 as tb2_J404005"
        msg &= ",tb2.J404006 as tb2_J404006"
        msg &= ",tb2.J404007 as tb2_J404007"

        msg &= ",tb2.J404101 as tb2_J404101"
        msg &= ",tb2.J404102 as tb2_J404102"
        msg &= ",tb2.J404103 as tb2_J404103"
        msg &= ",tb2.J404104 as tb2_J404104"
        msg &= ",tb2.J404105 as tb2_J404105"
        msg &= ",tb2.J404106 as tb2_J404106"
        msg &= ",tb2.J404107 as tb2_J404107"


        msg &= ",tb2.J404401 as tb2_J404401"
        msg &= ",tb2.J404402 as tb2_J404402"
        msg &= ",tb2.J404403 as tb2_J404403"
        msg &= ",tb2.J404404 as tb2_J404404"
        msg &= ",tb2.J404405 as tb2_J404405"
        msg &= ",tb2.J404406 as tb2_J404406"
        msg &= ",tb2.J404407 as tb2_J404407"

        msg &= ",tb2.J404501 as tb2_J404501"
        msg &= ",tb2.J404502 as tb2_J404502"
        msg &= ",tb2.J404503 as tb2_J404503"
        msg &= ",tb2.J404504 as tb2_J404504"
        msg &= ",tb2.J404505 as tb2_J404505"
        msg &= ",tb2.J404506 as tb2_J404506"
        msg &= ",tb2.J404507 as tb2_J404507"
        msg &= ",tb2.J1191 as tb2_J1191"
        msg &= ",tb2.J2191 as tb2_J2191"
        msg &= ",tb2.J3191 as tb2_J3191"
        msg &= ",tb2.J4191 as tb2_J4191"
        msg &= ",tb2.J1491 as tb2_J1491"
        msg &= ",tb2.J2491 as tb2_J2491"
        msg &= ",tb2.J3491 as tb2_J3491"
        msg &= ",tb2.J4491 as tb2_J4491"
        msg &= ",tb2.J334101 as tb2_J334101"
        msg &= ",tb2.J334102 as tb2_J334102"
        msg &= ",tb2.J334103 as tb2_J334103"
        msg &= ",tb2.J334104 as tb2_J334104"
        msg &= ",tb2.J334105 as tb2_J334105"
        msg &= ",tb2.J334106 as tb2_J334106"
        msg &= ",tb2.J334107 as tb2_J334107"
        msg &= ",tb2.J334501 as tb2_J334501"
        msg &= ",tb2.J334502 as tb2_J334502"
        msg &= ",tb2.J334503 as tb2_J334503"
        msg &= ",tb2.J334504 as tb2_J334504"
        msg &= ",tb2.J334505 as tb2_J334505"
        msg &= ",tb2.J334506 as tb2_J334506"
        msg &= ",tb2.J334507 as tb2_J334507"
        msg &= ",tb2.J434101 as tb2_J434101"
        msg &= ",tb2.J434102 as tb2_J434102"
        msg &= ",tb2.J434103 as tb2_J434103"
        msg &= ",tb2.J434104 as tb2_J434104"
        msg &= ",tb2.J434105 as tb2_J434105"
        msg &= ",tb2.J434106 as tb2_J434106"
        msg &= ",tb2.J434107 as tb2_J434107"
        msg &= ",tb2.J434501 as tb2_J434501"
        msg &= ",tb2.J434502 as tb2_J434502"
        msg &= ",tb2.J434503 as tb2_J434503"
        msg &= ",tb2.J434504 as tb2_J434504"
        msg &= ",tb2.J434505 as tb2_J434505"
        msg &= ",tb2.J434506 as tb2_J434506"
        msg &= ",tb2.J434507 as tb2_J434507"
        msg &= ",tb2.J364101 as tb2_J364101"
        msg &= ",tb2.J364102 as tb2_J364102"
        msg &= ",tb2.J364103 as tb2_J364103"
        msg &= ",tb2.J364104 as tb2_J364104"
        msg &= ",tb2.J364105 as tb2_J364105"
        msg &= ",tb2.J364106 as tb2_J364106"
        msg &= ",tb2.J364107 as tb2_J364107"
        msg &= ",tb2.J364501 as tb2_J364501"
        msg &= ",tb2.J364502 as tb2_J364502"
        msg &= ",tb2.J364503 as tb2_J364503"
        msg &= ",tb2.J364504 as tb2_J364504"
        msg &= ",tb2.J364505 as tb2_J364505"
        msg &= ",tb2.J364506 as tb2_J364506"
        msg &= ",tb2.J364507 as tb2_J364507"
        msg &= ",tb2.J464101 as tb2_J464101"
        msg &= ",tb2.J464102 as tb2_J464102"
        msg &= ",tb2.J464103 as tb2_J464103"
        msg &= ",tb2.J464104 as tb2_J464104"
        msg &= ",tb2.J464105 as tb2_J464105"
        msg &= ",tb2.J464106 as tb2_J464106"
        msg &= ",tb2.J464107 as tb2_J464107"
        msg &= ",tb2.J464501 as tb2_J464501"
        msg &= ",tb2.J464502 as tb2_J464502"
        msg &= ",tb2.J464503 as tb2_J464503"
        msg &= ",tb2.J464504 as tb2_J464504"
        msg &= ",tb2.J464505 as tb2_J464505"
        msg &= ",tb2.J464506 as tb2_J464506"
        msg &= ",tb2.J464507 as tb2_J464507"
        msg &= ",tb2.J1791 as tb2_J1791"
        msg &= ",tb2.J2791 as tb2_J2791"
        msg &= ",tb2.J3791 as tb2_J3791"
        msg &= ",tb2.J4791 as tb2_J4791"
        msg &= ",tb2.J3021 as tb2_J3021"
        msg &= ",tb2.J3321 as tb2_J3321"
        msg &= ",tb2.J3621 as tb2_J3621"
        msg &= ",tb2.J3031 as tb2_J3031"
        msg &= ",tb2.J3331 as tb2_J3331"
        msg &= ",tb2.J3631 as tb2_J3631"
        msg &= ",tb2.J3201 as tb2_J3201"
        msg &= ",tb2.J3205 as tb2_J3205"
        msg &= ",tb2.J3501 as tb2_J3501"
        msg &= ",tb2.J3505 as tb2_J3505"
        msg &= ",tb2.J3801 as tb2_J3801"
        msg &= ",tb2.J3805 as tb2_J3805"
        msg &= ",tb2.J3211 as tb2_J3211"
        msg &= ",tb2.J3215 as tb2_J3215"
        msg &= ",tb2.J3511 as tb2_J3511"
        msg &= ",tb2.J3515 as tb2_J3515"
        msg &= ",tb2.J3811 as tb2_J3811"
        msg &= ",tb2.J3815 as tb2_J3815"
        msg &= ",tb2.J4021 as tb2_J4021"
        msg &= ",tb2.J4321 as tb2_J4321"
        msg &= ",tb2.J4621 as tb2_J4621"
        msg &= ",tb2.J4031 as tb2_J4031"
        msg &= ",tb2.J4331 as tb2_J4331"
        msg &= ",tb2.J4631 as tb2_J4631"
        msg &= ",tb2.J4201 as tb2_J4201"
        msg &= ",tb2.J4205 as tb2_J4205"
        msg &= ",tb2.J4501 as tb2_J4501"
        msg &= ",tb2.J4505 as tb2_J4505"
        msg &= ",tb2.J4801 as tb2_J4801"
        msg &= ",tb2.J4805 as tb2_J4805"
        msg &= ",tb2.J4211 as tb2_J4211"
        msg &= ",tb2.J4215 as tb2_J4215"
        msg &= ",tb2.J4511 as tb2_J4511"
        msg &= ",tb2.J4515 as tb2_J4515"
        msg &= ",tb2.J4811 as tb2_J4811"
        msg &= ",tb2.J4815 as tb2_J4815"
        msg &= ",tb2.J5211 as tb2_J5211"
        msg &= ",tb2.J5215 as tb2_J5215"
        msg &= ",tb2.J5511 as tb2_J5511"
        msg &= ",tb2.J5515 as tb2_J5515"
        msg &= ",tb2.J5811 as tb2_J5811"
        msg &= ",tb2.J5815 as tb2_J5815"
        msg &= ",tb2.J5191 as tb2_J5191"
        msg &= ",tb2.J5491 as tb2_J5491"
        msg &= ",tb2.J5791 as tb2_J5791"
        ' Both tables have an UPDCHK column. The aliases tb1_UPDCHK and tb2_UPDCHK keep the two
        ' values apart in the one result row.
        msg &= ",tb1.UPDCHK as tb1_UPDCHK"
        msg &= ",tb2.UPDCHK as tb2_UPDCHK"
        msg &= " from JISY07011 as tb1"
        ' Because this is an inner join on all four keys (NENDO, TCD, HCD and DIV), a row is
        ' returned only when both tables hold a matching row. If either is missing, the result is
        ' empty.
        msg &= " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        ' NENDO is placed in quotes with every single quote doubled, so a value a'b becomes
        ' 'a''b'. TCD and HCD are inserted unquoted through ToString. HCD must also fall between
        ' 300 and 887 inclusive, and DIV must equal 03.
        msg &= "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   tb1.HCD between 300 and 887   and   tb1.DIV = 03"

        ' The statement ends with a semicolon and is returned as a single string for ExecuteSql2.
        msg &= ";"

        Return msg
    End Function
End Class
