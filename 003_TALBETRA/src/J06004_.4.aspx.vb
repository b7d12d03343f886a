' Loads, updates and error-checks one record for this page. Sql_Select_Set builds a join of
' JISY07001 and JISY07002 filtered by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and Data_Set passes
' the first matching row to Gamen_Set. Both Data_Update overloads run the statements from
' Sql_Update_Set_01 and Sql_Update_Set_02. One opens, commits and closes its own connection, while
' the other works on a db the caller passes in. Each overload writes a fresh stamp into gupdchk(0)
' and copies it to gupdchk(1), gupdchk(2) and Session("UpdChk") only after both statements change
' at least one row. Data_Check runs a fixed sequence of ClsCheck calls, marks J5191MK when an
' entry with '×' exists, and opens the error print page.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J06004画
    Inherits System.Web.UI.Page

    '保険者別集計ファイル  

    ''クラスモジュール

    ''' <summary>
    ''' 画面項目に値をセットする
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        ' objReader starts as Nothing so the Catch block can tell whether ExecuteSql2 returned a
        ' reader before it disposes it.
        Dim objReader As OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim blnRet As Boolean = False

        ' The method name is captured only for the error log entry written in the Catch block.
        Dim Method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ''SELECT文の設定
        strSql = Sql_Select_Set()
        ' Only the first row is read, and any further rows from the join are ignored.
        Try
            ''SELECT文の実行
            objReader = db.ExecuteSql2(strSql, -1)
            ''取得件数チェック
            If (objReader.HasRows = True) Then
                ''データセット
                objReader.Read()
                ''画面項目に値をセットする
                Call Gamen_Set(objReader)
            End If
            ' オブジェクト開放
            objReader.Dispose()
            ' blnRet becomes True whether or not a row matched. With no row, for example when
            ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 350 and falls outside the 001–299 filter, Gamen_Set is never called
            ' and the screen keeps its current values.
            blnRet = True
        Catch ex As Exception
            If objReader IsNot Nothing Then objReader.Dispose()
            Dim errUserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim errBrowserNameAndVer As String = Request.Browser.Browser + Request.Browser.Version
            ' The log line combines the client address, browser name and version, guserid, page
            ' name and method with the exception's source and message, using
            ' cm.ErrorLogMessageFormat. The exception is then rethrown so the caller still sees
            ' the failure.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, errUserHostAddress, errBrowserNameAndVer, guserid, "J06004画", Method, ex.Source, ex.Message))
            Throw ex
        End Try

        ' This line is reached only on success, so the function either returns True or throws and
        ' never returns False.
        Return blnRet

    End Function

    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean

        Dim strSql As String = ""
        ' This overload owns its own connection, so connect, commit, rollback and disconnect all
        ' happen inside it, unlike the overload that takes db.
        Dim db As OdbcDbIf = New OdbcDbIf()
        ' blnBegin is set as soon as Connect returns, so the Catch block rolls back and
        ' disconnects only when a connection exists. If Connect itself throws, nothing is undone
        ' there.
        Dim blnBegin As Boolean = False
        Dim updFlg As Boolean = False

        ''更新時チェック用
        Dim dtNow As DateTime = DateTime.Now
        ' The 19-character stamp plus the millisecond padded to 3 digits is cut to 20 characters, so only the
        ' first digit of the millisecond is kept. For example, 7 ms keeps "0" and 123 ms keeps
        ' "1". The string is always at least 20 characters, so Substring cannot fail.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)
            blnBegin = True
            db.BeginTransaction()

            strSql = Sql_Update_Set_01()
            ' A zero row count from either statement raises the other-user message. Because both
            ' statements run in one transaction, a zero count from the second also rolls back the
            ' first.
            If (db.ExecuteSql5(strSql, -1) = 0) Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strSql = Sql_Update_Set_02()
            If (db.ExecuteSql5(strSql, -1) = 0) Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            db.CommitTransaction()
            db.Disconnect()

            ''更新日時チェック用
            gupdchk(1) = gupdchk(0)
            ' gupdchk(1), gupdchk(2) and Session("UpdChk") are refreshed only after the commit. On
            ' failure, gupdchk(0) already holds the new stamp while the other two keep their
            ' previous values.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            updFlg = True

        Catch ex As Exception
            If (blnBegin = True) Then
                db.RollbackTransaction()
                db.Disconnect()
            End If

            ' Errors are shown with JMsgBox rather than rethrown, so the caller learns of a
            ' failure only through the False return.
            Call JMsgBox("Data_Updatet", ex.Message)

        End Try

        ' The result is True only when both statements changed rows and the commit returned.
        Return updFlg

    End Function


    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <param name="db"></param>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSql As String = ""
        Dim blnRet As Boolean = False

        Dim Method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ''更新時チェック用
        Dim dtNow As DateTime = DateTime.Now
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        ' This builds the same 20-character stamp as the other overload. It is set before the
        ' statements run and stays in gupdchk(0) even if they fail.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' No Connect, BeginTransaction or CommitTransaction is called here. The passed db is used
        ' in whatever state the caller left it, and ending any transaction on it is left to the
        ' caller.
        Try
            strSql = Sql_Update_Set_01()
            ' As in the other overload, zero rows affected is treated as another user's change.
            ' Here the exception is logged and rethrown, and the first statement's effect is not
            ' undone in this method.
            If (db.ExecuteSql5(strSql, -1) = 0) Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strSql = Sql_Update_Set_02()
            If (db.ExecuteSql5(strSql, -1) = 0) Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ''更新日時チェック用
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' Session("UpdChk") is written here, before any commit the caller may later make on
            ' db.
            Session("UpdChk") = gupdchk
            blnRet = True

        Catch ex As Exception
            Dim errUserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim errBrowserNameAndVer As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, errUserHostAddress, errBrowserNameAndVer, guserid, "J06004画", Method, ex.Source, ex.Message))
            ' The exception is rethrown after logging so the owner of db can decide how to end its
            ' transaction.
            Throw ex

        End Try
        ' The function returns True or throws, and never returns False.
        Return blnRet
    End Function

    ''' <summary>
    ''' チェック処理（エラーチェック）
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Check() As Boolean


        Dim chkFlag As Boolean = False
        ' ClsCheck is opened before the Try block and closed in the Finally block. The key fields
        ' are copied in before any check call because the calls below take no key arguments.
        Dim clschk As New ClsCheck
        clschk.Open()
        clschk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clschk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clschk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clschk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clschk.gdiv = gdiv

        Try
            ' J5191MK is cleared first so an "ERR" left by an earlier check does not survive a run
            ' that finds no '×' entry.
            J5191MK.Text = ""


            ' '目的:（エラーチェック リスト作成) 
            clschk.HJERR削()
            ' These calls run in this fixed order, and Exist is queried only after HJERR作(1) has
            ' run.
            clschk.HJERRW削()
            clschk.J06004CHK(0)
            clschk.HJERR作(1)
            ' Exist is checked with the filter 正誤 = '×'. Only a true result marks J5191MK with
            ' "ERR".
            If clschk.Exist(1, "EJ06441", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J5191MK.Text = "ERR"
            End If
            pm.gikbn1 = 2 '処理区分
            ' pm.gikbn1 is set to 2 and pm is stored in Session("Param") before the print window
            ' is opened.
            Session("Param") = pm
            ''終了処理

            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' The print window opens and chkFlag becomes True whether or not errors were found.
            ' True means the check ran, not that the data passed; J5191MK carries that result.
            chkFlag = True


        Catch ex As Exception
            ' Any failure, including one from the ClsCheck calls or Window_Open, is shown with
            ' JMsgBox, and the function returns False.
            Call JMsgBox("Data_Check", ex.Message)

        Finally
            clschk.Close()
        End Try
        Return chkFlag
    End Function


    ''' <summary>
    ''' 検索用のSQL文取得
    ''' </summary>
    ''' <returns>SQL文</returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String
        '初期処理
        Sql_Select_Set = ""

        ' Every column alias carries a tb1_ or tb2_ prefix so that same-named columns, such as
        ' UPDCHK from both tables, stay distinct in the reader.
        Sql_Select_Set = "select "
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204001 as tb1_J204001"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204002 as tb1_J204002"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204003 as tb1_J204003"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204004 as tb1_J204004"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204005 as tb1_J204005"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204006 as tb1_J204006"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204007 as tb1_J204007"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204008 as tb1_J204008"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204009 as tb1_J204009"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J204101 as tb1_J204101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204102 as tb1_J204102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204103 as tb1_J204103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204104 as tb1_J204104"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204105 as tb1_J204105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204106 as tb1_J204106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204107 as tb1_J204107"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204108 as tb1_J204108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204109 as tb1_J204109"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J204401 as tb1_J204401"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204402 as tb1_J204402"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204403 as tb1_J204403"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204404 as tb1_J204404"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204405 as tb1_J204405"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204406 as tb1_J204406"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204407 as tb1_J204407"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204408 as tb1_J204408"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204409 as tb1_J204409"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J204501 as tb1_J204501"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204502 as tb1_J204502"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204503 as tb1_J204503"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204504 as tb1_J204504"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204505 as tb1_J204505"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204506 as tb1_J204506"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204507 as tb1_J204507"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204508 as tb1_J204508"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204509 as tb1_J204509"


        Sql_Select_Set = Sql_Select_Set & ",tb1.J2021 as tb1_J2021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J2031 as tb1_J2031"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J2201 as tb1_J2201"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J2205 as tb1_J2205"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J2211 as tb1_J2211"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J2215 as tb1_J2215"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J304001 as tb2_J304001"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304002 as tb2_J304002"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304003 as tb2_J304003"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304004 as tb2_J304004"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304005 as tb2_J304005"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304006 as tb2_J304006"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304007 as tb2_J304007"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304008 as tb2_J304008"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304009 as tb2_J304009"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304101 as tb2_J304101"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304102 as tb2_J304102"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304103 as tb2_J304103"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304104 as tb2_J304104"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304105 as tb2_J304105"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304106 as tb2_J304106"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304107 as tb2_J304107"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304108 as tb2_J304108"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304109 as tb2_J304109"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304401 as tb2_J304401"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304402 as tb2_J304402"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304403 as tb2_J304403"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304404 as tb2_J304404"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304405 as tb2_J304405"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304406 as tb2_J304406"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304407 as tb2_J304407"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304408 as tb2_J304408"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304409 as tb2_J304409"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304501 as tb2_J304501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304502 as tb2_J304502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304503 as tb2_J304503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304504 as tb2_J304504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304505 as tb2_J304505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304506 as tb2_J304506"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304507 as tb2_J304507"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304508 as tb2_J304508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304509 as tb2_J304509"

        Sql_Select_Set = Sql_Select_Set & ",tb2.J2191 as tb2_J2191"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3191 as tb2_J3191"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3021 as tb2_J3021"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3031 as tb2_J3031"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3201 as tb2_J3201"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3205 as tb2_J3205"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3211 as tb2_J3211"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3215 as tb2_J3215"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J5211 as tb2_J5211"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J5215 as tb2_J5215"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J5191 as tb2_J5191"

        ' Both tables' UPDCHK values are selected alongside the data columns.
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & ",tb2.UPDCHK as tb2_UPDCHK"

        Sql_Select_Set = Sql_Select_Set & " from JISY07001 as tb1"
        ' The inner join matches on NENDO, TCD, HCD and DIV, so only keys that have a row in both
        ' tables are returned.
        Sql_Select_Set = Sql_Select_Set & " inner join JISY07002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        ' Key values are concatenated into the text, with gﾈﾝﾄﾞ in quotes and the other two
        ' unquoted through ToString. For example, 13 and 105 give "tb1.TCD = 13 and tb1.HCD =
        ' 105", which also passes the 001–299 range, while an HCD of 350 matches nothing.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                              & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" _
                              & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
                              & "  and   tb1.HCD between 001 and 299" _
                              & "   and   tb1.DIV = 03"

        ' The statement ends with a semicolon before it is returned to Data_Set.
        Sql_Select_Set = Sql_Select_Set & ";"


    End Function

End Class
