' Loads, checks and updates one joined record for this page, working through a shared OdbcDbIf
' connection and the page's g-prefixed key values. Sql_Select_Set builds a join of JISY07011 and
' JISY07012 filtered by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and either Data_Set overload runs
' it and passes the first row to Gamen_Set. Data_Set() opens and closes its own connection and
' reports errors with JMsgBox. Data_Set(db) and Data_Update(db) use a connection the caller owns,
' write errors to cm.LogWrite and rethrow them. Data_Update writes a new stamp into gupdchk,
' requires each of its two updates to affect a row, then saves gupdchk to Session("UpdChk");
' Data_Check runs ClsCheck validations, flags three marks and opens an error print window.
Imports System.Data.SqlClient

Partial Public Class J060112画
    Inherits System.Web.UI.Page

    '----------------------------------------
    ' 表示処理
    '----------------------------------------
    Private Function Data_Set() As Boolean
        ' Standalone load that owns the connection for the whole call. It returns True once the
        ' query has run, even when no row matched. It returns False only after an exception has
        ' already been shown to the user through JMsgBox.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSelect As String = ""
        ' The connection object is created before the Try, so the Finally block can always call
        ' DisConnect, including when Connect itself throws.
        Dim db As OdbcDbIf = New OdbcDbIf
        Data_Set = False
        ' SELECT文の設定
        strSelect = Sql_Select_Set()
        ' Sql_Select_Set is called before this Try, so anything it throws bypasses JMsgBox and the
        ' Finally block and goes straight to the caller.
        Try
            ' データベースオープン
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' クエリー実行
            dr = db.ExecuteSql2(strSelect, -1)

            ' Only the first row is read. When nothing matches, Gamen_Set is not called, so the
            ' controls keep what they already held, and the function still reports success.
            If dr.HasRows() = True Then
                dr.Read()
                Gamen_Set(dr)
            End If

            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
            ' Leaves with the return value still False from the start of the method; the Finally
            ' block still disposes the reader and disconnects.
            Exit Function
        Finally
            ' データリーダークローズ
            If Not dr Is Nothing Then dr.Dispose()
            ' データベースクローズ
            db.DisConnect()
        End Try
    End Function
    '----------------------------------------
    ' 表示処理
    '----------------------------------------
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Same load as the parameterless overload, but on a connection the caller has already
        ' opened. That connection is not closed here, so the caller keeps it open for later work
        ' such as Data_Update. Errors are logged and rethrown rather than shown, so the caller
        ' decides how to report them.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSelect As String = ""
        Data_Set = False

        ' The method name is read by reflection so the log line names this method; both overloads
        ' report "Data_Set".
        Dim msName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' SELECT文の設定
        strSelect = Sql_Select_Set()
        ' This overload has no Finally block, so the reader is disposed by hand on both the
        ' success path and the error path.
        Try
            ' クエリー実行
            dr = db.ExecuteSql2(strSelect, -1)
            ' As in the other overload, only the first row reaches Gamen_Set, and an empty result
            ' still returns True.
            If dr.HasRows() = True Then
                dr.Read()
                Gamen_Set(dr)
            End If

            ' データリーダークローズ
            dr.Dispose()

            Data_Set = True
        Catch ex As Exception
            ' The Nothing check covers a failure inside ExecuteSql2, before dr has been assigned.
            If dr IsNot Nothing Then dr.Dispose()
            ' The log record takes seven values in a fixed order: client IP, browser name with
            ' version, guserid, page name, method name, exception source and message. The
            ' placeholders in cm.ErrorLogMessageFormat must line up with that order.
            Dim strIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIp, strBrowser, guserid, "J060112画", msName, ex.Source, ex.Message))
            ' The same exception object goes up to the caller after logging, so the caller sees
            ' the original message.
            Throw ex
        End Try
    End Function

    '----------------------------------------
    ' 更新処理
    '----------------------------------------
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Applies two update statements on the caller's connection and refreshes the update stamp
        ' kept in gupdchk and the session. It returns True only when both statements affect at
        ' least one row; any other outcome ends in an exception, so callers never see False.
        Dim strUpdate As String = ""
        Data_Update = False

        Dim msName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '更新者チェック
        Dim dtUpdate As DateTime = System.DateTime.Now
        ' The new stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text with Millisecond appended
        ' padded to 3 digits. It is set before the statements are built, so anything they
        ' read from gupdchk(0) sees the new value.
        gupdchk(0) = dtUpdate.ToString("yyyy/MM/dd HH:mm:ss") & dtUpdate.Millisecond.ToString("000")
        ' Keeps 20 characters: the date-time plus only the tenths digit. For example, 7
        ' ms and 75 ms end in "0", and 750 ms ends in "7". At least one digit is always appended, so the
        ' string is never shorter than 20 and Substring cannot fail here.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        ' The Try starts after the new stamp is written. A failure below therefore leaves
        ' gupdchk(0) holding the new stamp, while gupdchk(1) and gupdchk(2) keep their earlier
        ' values.
        Try

            ' ExecuteSql5 returning 0 is treated as the row having been changed by another user.
            ' The exception message tells the user to go back to the menu, and the second
            ' statement is never sent.
            strUpdate = Sql_Update_Set_01()
            If db.ExecuteSql5(strUpdate, -1) = 0 Then
                ' エラーがあった場合
                Throw (New Exception("他のユーザが処理しました。メニューに戻ってください。"))
            End If

            ' Runs only after the first statement has affected a row. If this one returns 0, the
            ' first update has already been sent on db, and nothing in this method undoes it.
            strUpdate = Sql_Update_Set_02()
            If db.ExecuteSql5(strUpdate, -1) = 0 Then
                ' エラーがあった場合
                Throw (New Exception("他のユーザが処理しました。メニューに戻ってください。"))
            End If
            '更新者チェック
            gupdchk(1) = gupdchk(0)
            ' gupdchk(1) and gupdchk(2) take the new stamp only after both statements succeeded.
            ' The array is then stored in Session("UpdChk") so later requests see the values just
            ' written.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            ' Same seven-part error log as in Data_Set, with the exception then passed on to the
            ' caller.
            Dim strIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIp, strBrowser, guserid, "J060112画", msName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    '----------------------------------------
    ' チェック処理
    '----------------------------------------
    Private Function Data_Check() As Boolean
        ' Returns True once the checks have run and the print window has been requested. It
        ' returns False when an exception was shown through JMsgBox.
        Data_Check = False
        ' Open is called outside the Try below. If it throws, the exception reaches the caller
        ' directly, JMsgBox is not shown and the Finally block's Close does not run.
        Dim PrChk As New ClsCheck

        ' オープン処理
        PrChk.Open()
        ' Copies five page-level values into the checker before any check method is called on it.
        PrChk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        PrChk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        PrChk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        PrChk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        PrChk.gdiv = gdiv

        Dim frPos As System.Web.UI.WebControls.TextBox = Nothing

        Try
            ' The three marks are cleared first, so a run that finds no errors leaves them blank
            ' instead of showing results from an earlier run.
            J5191MK.Text = ""
            J5491MK.Text = ""
            J5791MK.Text = ""

            frPos = Nothing

            ' The error work data is deleted before the check runs, so rows from an earlier check
            ' are not mixed into this one.
            PrChk.HJERR削()                  ' エラーワークファイル削除
            PrChk.HJERRW削()                  ' エラーワークファイル削除
            PrChk.J060112CHK(0)

            ' The error list is built after the check and before the Exist queries below, which
            ' read table HJERR.
            PrChk.HJERR作(3)                  ' エラーチェックリスト作成

            ' Each Exist call looks in HJERR's ERRCD for one error code under the condition 正誤 =
            ' '×'. EJ61111, EJ61112 and EJ61113 map one to one onto J5191MK, J5491MK and J5791MK,
            ' matching columns tb2.J5191, tb2.J5491 and tb2.J5791 in the select.
            If PrChk.Exist(1, "EJ61111", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5191MK.Text = "ERR"
            End If
            If PrChk.Exist(1, "EJ61112", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5491MK.Text = "ERR"
            End If
            If PrChk.Exist(1, "EJ61113", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5791MK.Text = "ERR"
            End If

            If frPos IsNot Nothing Then frPos.Focus()

            ' pm is stored in Session("Param") with gikbn1 set to 2 before the print page is
            ' opened, so JPRINT.aspx can read it from the session. The window opens whether or not
            ' any mark was set.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True
            Exit Function

        Catch ex As Exception
            ' Returns False after showing the message; the Finally block still closes the checker.
            JMsgBox("Data_Check", ex.Message)
            Exit Function
        Finally
            PrChk.Close()
        End Try
    End Function

    '----------------------------------------
    ' SELECT文の設定
    '----------------------------------------
    Private Function Sql_Select_Set() As String
        ' Returns the SELECT text for both Data_Set overloads. Each column gets an alias prefixed
        ' tb1_ or tb2_, so same-named columns from the two tables, such as UPDCHK, stay distinct
        ' in the reader.
        Dim strSelect As String = ""
        strSelect = "select "
        ' Key columns of the JISY07011 row.
        strSelect &= " tb1.NENDO as tb1_NENDO"
        strSelect &= ",tb1.TCD as tb1_TCD"
        strSelect &= ",tb1.HCD as tb1_HCD"
        ' The numbered JISY07011 columns come in blocks of nine, suffixed 01 to 09, for example
        ' J104001 to J104009, then J104101 to J104109.
        strSelect &= ",tb1.J104001 as tb1_J104001"
        strSelect &= ",tb1.J104002 as tb1_J104002"
        strSelect &= ",tb1.J104003 as tb1_J104003"
        strSelect &= ",tb1.J104004 as tb1_J104004"
        strSelect &= ",tb1.J104005 as tb1_J104005"
        strSelect &= ",tb1.J104006 as tb1_J104006"
        strSelect &= ",tb1.J104007 as tb1_J104007"
        strSelect &= ",tb1.J104008 as tb1_J104008"
        strSelect &= ",tb1.J104009 as tb1_J104009"
        strSelect &= ",tb1.J104101 as tb1_J104101"
        strSelect &= ",tb1.J104102 as tb1_J104102"
        strSelect &= ",tb1.J104103 as tb1_J104103"
        strSelect &= ",tb1.J104104 as tb1_J104104"
        strSelect &= ",tb1.J104105 as tb1_J104105"
        strSelect &= ",tb1.J104106 as tb1_J104106"
        strSelect &= ",tb1.J104107 as tb1_J104107"
        strSelect &= ",tb1.J104108 as tb1_J104108"
        strSelect &= ",tb1.J104109 as tb1_J104109"
        strSelect &= ",tb1.J104401 as tb1_J104401"
        strSelect &= ",tb1.J104402 as tb1_J104402"
        strSelect &= ",tb1.J104403 as tb1_J104403"
        strSelect &= ",tb1.J104404 as tb1_J104404"
        strSelect &= ",tb1.J104405 as tb1_J104405"
        strSelect &= ",tb1.J104406 as tb1_J104406"
        strSelect &= ",tb1.J104407 as tb1_J104407"
        strSelect &= ",tb1.J104408 as tb1_J104408"
        strSelect &= ",tb1.J104409 as tb1_J104409"
        strSelect &= ",tb1.J104501 as tb1_J104501"
        strSelect &= ",tb1.J104502 as tb1_J104502"
        strSelect &= ",tb1.J104503 as tb1_J104503"
        strSelect &= ",tb1.J104504 as tb1_J104504"
        strSelect &= ",tb1.J104505 as tb1_J104505"
        strSelect &= ",tb1.J104506 as tb1_J104506"
        strSelect &= ",tb1.J104507 as tb1_J104507"
        strSelect &= ",tb1.J104508 as tb1_J104508"
        strSelect &= ",tb1.J104509 as tb1_J104509"
        strSelect &= ",tb1.J204001 as tb1_J204001"
        strSelect &= ",tb1.J204002 as tb1_J204002"
        strSelect &= ",tb1.J204003 as tb1_J204003"
        strSelect &= ",tb1.J204004 as tb1_J204004"
        strSelect &= ",tb1.J204005 as tb1_J204005"
        strSelect &= ",tb1.J204006 as tb1_J204006"
        strSelect &= ",tb1.J204007 as tb1_J204007"
        strSelect &= ",tb1.J204008 as tb1_J204008"
        strSelect &= ",tb1.J204009 as tb1_J204009"
        strSelect &= ",tb1.J204101 as tb1_J204101"
        strSelect &= ",tb1.J204102 as tb1_J204102"
        strSelect &= ",tb1.J204103 as tb1_J204103"
        strSelect &= ",tb1.J204104 as tb1_J204104"
        strSelect &= ",tb1.J204105 as tb1_J204105"
        strSelect &= ",tb1.J204106 as tb1_J204106"
        strSelect &= ",tb1.J204107 as tb1_J204107"
        strSelect &= ",tb1.J204108 as tb1_J204108"
        strSelect &= ",tb1.J204109 as tb1_J204109"
        strSelect &= ",tb1.J204401 as tb1_J204401"
        strSelect &= ",tb1.J204402 as tb1_J204402"
        strSelect &= ",tb1.J204403 as tb1_J204403"
        strSelect &= ",tb1.J204404 as tb1_J204404"
        strSelect &= ",tb1.J204405 as tb1_J204405"
        strSelect &= ",tb1.J204406 as tb1_J204406"
        strSelect &= ",tb1.J204407 as tb1_J204407"
        strSelect &= ",tb1.J204408 as tb1_J204408"
        strSelect &= ",tb1.J204409 as tb1_J204409"
        strSelect &= ",tb1.J204501 as tb1_J204501"
        strSelect &= ",tb1.J204502 as tb1_J204502"
        strSelect &= ",tb1.J204503 as tb1_J204503"
        strSelect &= ",tb1.J204504 as tb1_J204504"
        strSelect &= ",tb1.J204505 as tb1_J204505"
        strSelect &= ",tb1.J204506 as tb1_J204506"
        strSelect &= ",tb1.J204507 as tb1_J204507"
        strSelect &= ",tb1.J204508 as tb1_J204508"
        strSelect &= ",tb1.J204509 as tb1_J204509"
        strSelect &= ",tb1.J200101 as tb1_J200101"
        strSelect &= ",tb1.J200102 as tb1_J200102"
        strSelect &= ",tb1.J200103 as tb1_J200103"
        strSelect &= ",tb1.J200104 as tb1_J200104"
        strSelect &= ",tb1.J200105 as tb1_J200105"
        strSelect &= ",tb1.J200106 as tb1_J200106"
        strSelect &= ",tb1.J200107 as tb1_J200107"
        strSelect &= ",tb1.J200108 as tb1_J200108"
        strSelect &= ",tb1.J200109 as tb1_J200109"
        strSelect &= ",tb1.J134101 as tb1_J134101"
        strSelect &= ",tb1.J134102 as tb1_J134102"
        strSelect &= ",tb1.J134103 as tb1_J134103"
        strSelect &= ",tb1.J134104 as tb1_J134104"
        strSelect &= ",tb1.J134105 as tb1_J134105"
        strSelect &= ",tb1.J134106 as tb1_J134106"
        strSelect &= ",tb1.J134107 as tb1_J134107"
        strSelect &= ",tb1.J134108 as tb1_J134108"
        strSelect &= ",tb1.J134109 as tb1_J134109"
        strSelect &= ",tb1.J134501 as tb1_J134501"
        strSelect &= ",tb1.J134502 as tb1_J134502"
        strSelect &= ",tb1.J134503 as tb1_J134503"
        strSelect &= ",tb1.J134504 as tb1_J134504"
        strSelect &= ",tb1.J134505 as tb1_J134505"
        strSelect &= ",tb1.J134506 as tb1_J134506"
        strSelect &= ",tb1.J134507 as tb1_J134507"
        strSelect &= ",tb1.J134508 as tb1_J134508"
        strSelect &= ",tb1.J134509 as tb1_J134509"
        strSelect &= ",tb1.J234101 as tb1_J234101"
        strSelect &= ",tb1.J234102 as tb1_J234102"
        strSelect &= ",tb1.J234103 as tb1_J234103"
        strSelect &= ",tb1.J234104 as tb1_J234104"
        strSelect &= ",tb1.J234105 as tb1_J234105"
        strSelect &= ",tb1.J234106 as tb1_J234106"
        strSelect &= ",tb1.J234107 as tb1_J234107"
        strSelect &= ",tb1.J234108 as tb1_J234108"
        strSelect &= ",tb1.J234109 as tb1_J234109"
        strSelect &= ",tb1.J234501 as tb1_J234501"
        strSelect &= ",tb1.J234502 as tb1_J234502"
        strSelect &= ",tb1.J234503 as tb1_J234503"
        strSelect &= ",tb1.J234504 as tb1_J234504"
        strSelect &= ",tb1.J234505 as tb1_J234505"
        strSelect &= ",tb1.J234506 as tb1_J234506"
        strSelect &= ",tb1.J234507 as tb1_J234507"
        strSelect &= ",tb1.J234508 as tb1_J234508"
        strSelect &= ",tb1.J234509 as tb1_J234509"
        strSelect &= ",tb1.J164101 as tb1_J164101"
        strSelect &= ",tb1.J164102 as tb1_J164102"
        strSelect &= ",tb1.J164103 as tb1_J164103"
        strSelect &= ",tb1.J164104 as tb1_J164104"
        strSelect &= ",tb1.J164105 as tb1_J164105"
        strSelect &= ",tb1.J164106 as tb1_J164106"
        strSelect &= ",tb1.J164107 as tb1_J164107"
        strSelect &= ",tb1.J164108 as tb1_J164108"
        strSelect &= ",tb1.J164109 as tb1_J164109"
        strSelect &= ",tb1.J164501 as tb1_J164501"
        strSelect &= ",tb1.J164502 as tb1_J164502"
        strSelect &= ",tb1.J164503 as tb1_J164503"
        strSelect &= ",tb1.J164504 as tb1_J164504"
        strSelect &= ",tb1.J164505 as tb1_J164505"
        strSelect &= ",tb1.J164506 as tb1_J164506"
        strSelect &= ",tb1.J164507 as tb1_J164507"
        strSelect &= ",tb1.J164508 as tb1_J164508"
        strSelect &= ",tb1.J164509 as tb1_J164509"
        strSelect &= ",tb1.J264101 as tb1_J264101"
        strSelect &= ",tb1.J264102 as tb1_J264102"
        strSelect &= ",tb1.J264103 as tb1_J264103"
        strSelect &= ",tb1.J264104 as tb1_J264104"
        strSelect &= ",tb1.J264105 as tb1_J264105"
        strSelect &= ",tb1.J264106 as tb1_J264106"
        strSelect &= ",tb1.J264107 as tb1_J264107"
        strSelect &= ",tb1.J264108 as tb1_J264108"
        strSelect &= ",tb1.J264109 as tb1_J264109"
        strSelect &= ",tb1.J264501 as tb1_J264501"
        strSelect &= ",tb1.J264502 as tb1_J264502"
        strSelect &= ",tb1.J264503 as tb1_J264503"
        strSelect &= ",tb1.J264504 as tb1_J264504"
        strSelect &= ",tb1.J264505 as tb1_J264505"
        strSelect &= ",tb1.J264506 as tb1_J264506"
        strSelect &= ",tb1.J264507 as tb1_J264507"
        strSelect &= ",tb1.J264508 as tb1_J264508"
        strSelect &= ",tb1.J264509 as tb1_J264509"
        ' Single JISY07011 columns that follow the numbered blocks.
        strSelect &= ",tb1.J1021 as tb1_J1021"
        strSelect &= ",tb1.J1321 as tb1_J1321"
        strSelect &= ",tb1.J1621 as tb1_J1621"
        strSelect &= ",tb1.J1031 as tb1_J1031"
        strSelect &= ",tb1.J1331 as tb1_J1331"
        strSelect &= ",tb1.J1631 as tb1_J1631"
        strSelect &= ",tb1.J1201 as tb1_J1201"
        strSelect &= ",tb1.J1205 as tb1_J1205"
        strSelect &= ",tb1.J1501 as tb1_J1501"
        strSelect &= ",tb1.J1505 as tb1_J1505"
        strSelect &= ",tb1.J1801 as tb1_J1801"
        strSelect &= ",tb1.J1805 as tb1_J1805"
        strSelect &= ",tb1.J1211 as tb1_J1211"
        strSelect &= ",tb1.J1215 as tb1_J1215"
        strSelect &= ",tb1.J1511 as tb1_J1511"
        strSelect &= ",tb1.J1515 as tb1_J1515"
        strSelect &= ",tb1.J1811 as tb1_J1811"
        strSelect &= ",tb1.J1815 as tb1_J1815"
        strSelect &= ",tb1.J2021 as tb1_J2021"
        strSelect &= ",tb1.J2321 as tb1_J2321"
        strSelect &= ",tb1.J2621 as tb1_J2621"
        strSelect &= ",tb1.J2031 as tb1_J2031"
        strSelect &= ",tb1.J2331 as tb1_J2331"
        strSelect &= ",tb1.J2631 as tb1_J2631"
        strSelect &= ",tb1.J2201 as tb1_J2201"
        strSelect &= ",tb1.J2205 as tb1_J2205"
        strSelect &= ",tb1.J2501 as tb1_J2501"
        strSelect &= ",tb1.J2505 as tb1_J2505"
        strSelect &= ",tb1.J2801 as tb1_J2801"
        strSelect &= ",tb1.J2805 as tb1_J2805"
        strSelect &= ",tb1.J2211 as tb1_J2211"
        strSelect &= ",tb1.J2215 as tb1_J2215"
        strSelect &= ",tb1.J2511 as tb1_J2511"
        strSelect &= ",tb1.J2515 as tb1_J2515"
        strSelect &= ",tb1.J2811 as tb1_J2811"
        strSelect &= ",tb1.J2815 as tb1_J2815"
        ' The numbered JISY07012 columns come in blocks of seven, suffixed 01 to 07, unlike the
        ' nine-column blocks of JISY07011.
        strSelect &= ",tb2.J304001 as tb2_J304001"
        strSelect &= ",tb2.J304002 as tb2_J304002"
        strSelect &= ",tb2.J304003 as tb2_J304003"
        strSelect &= ",tb2.J304004 as tb2_J304004"
        strSelect &= ",tb2.J304005 as tb2_J304005"
        strSelect &= ",tb2.J304006 as tb2_J304006"
        strSelect &= ",tb2.J304007 as tb2_J304007"
        strSelect &= ",tb2.J304101 as tb2_J304101"
        strSelect &= ",tb2.J304102 as tb2_J304102"
        strSelect &= ",tb2.J304103 as tb2_J304103"
        strSelect &= ",tb2.J304104 as tb2_J304104"
        strSelect &= ",tb2.J304105 as tb2_J304105"
        strSelect &= ",tb2.J304106 as tb2_J304106"
        strSelect &= ",tb2.J304107 as tb2_J304107"
        strSelect &= ",tb2.J304401 as tb2_J304401"
        strSelect &= ",tb2.J304402 as tb2_J304402"
        strSelect &= ",tb2.J304403 as tb2_J304403"
        strSelect &= ",tb2.J304404 as tb2_J304404"
        strSelect &= ",tb2.J304405 as tb2_J304405"
        strSelect &= ",tb2.J304406 as tb2_J304406"
        strSelect &= ",tb2.J304407 as tb2_J304407"
        strSelect &= ",tb2.J304501 as tb2_J304501"
        strSelect &= ",tb2.J304502 as tb2_J304502"
        strSelect &= ",tb2.J304503 as tb2_J304503"
        strSelect &= ",tb2.J304504 as tb2_J304504"
        strSelect &= ",tb2.J304505 as tb2_J304505"
        strSelect &= ",tb2.J304506 as tb2_J304506"
        strSelect &= ",tb2.J304507 as tb2_J304507"
        strSelect &= ",tb2.J404001 as tb2_J404001"
        strSelect &= ",tb2.J404002 as tb2_J404002"
        strSelect &= ",tb2.J404003 as tb2_J404003"
        strSelect &= ",tb2.J404004 as tb2_J404004"
        strSelect &= ",tb2.J404005 as tb2_J404005"
        strSelect &= ",tb2.J404006 as tb2_J404006"
        strSelect &= ",tb2.J404007 as tb2_J404007"
        strSelect &= ",tb2.J404101 as tb2_J404101"
        strSelect &= ",tb2.J404102 as tb2_J404102"
        strSelect &= ",tb2.J404103 as tb2_J404103"
        strSelect &= ",tb2.J404104 as tb2_J404104"
        strSelect &= ",tb2.J404105 as tb2_J404105"
        strSelect &= ",tb2.J404106 as tb2_J404106"
        strSelect &= ",tb2.J404107 as tb2_J404107"
        strSelect &= ",tb2.J404401 as tb2_J404401"
        strSelect &= ",tb2.J404402 as tb2_J404402"
        strSelect &= ",tb2.J404403 as tb2_J404403"
        strSelect &= ",tb2.J404404 as tb2_J404404"
        strSelect &= ",tb2.J404405 as tb2_J404405"
        strSelect &= ",tb2.J404406 as tb2_J404406"
        strSelect &= ",tb2.J404407 as tb2_J404407"
        strSelect &= ",tb2.J404501 as tb2_J404501"
        strSelect &= ",tb2.J404502 as tb2_J404502"
        strSelect &= ",tb2.J404503 as tb2_J404503"
        strSelect &= ",tb2.J404504 as tb2_J404504"
        strSelect &= ",tb2.J404505 as tb2_J404505"
        strSelect &= ",tb2.J404506 as tb2_J404506"
        strSelect &= ",tb2.J404507 as tb2_J404507"
        ' Single JISY07012 columns between the numbered blocks.
        strSelect &= ",tb2.J1191 as tb2_J1191"
        strSelect &= ",tb2.J2191 as tb2_J2191"
        strSelect &= ",tb2.J3191 as tb2_J3191"
        strSelect &= ",tb2.J4191 as tb2_J4191"
        strSelect &= ",tb2.J1491 as tb2_J1491"
        strSelect &= ",tb2.J2491 as tb2_J2491"
        strSelect &= ",tb2.J3491 as tb2_J3491"
        strSelect &= ",tb2.J4491 as tb2_J4491"
        strSelect &= ",tb2.J334101 as tb2_J334101"
        strSelect &= ",tb2.J334102 as tb2_J334102"
        strSelect &= ",tb2.J334103 as tb2_J334103"
        strSelect &= ",tb2.J334104 as tb2_J334104"
        strSelect &= ",tb2.J334105 as tb2_J334105"
        strSelect &= ",tb2.J334106 as tb2_J334106"
        strSelect &= ",tb2.J334107 as tb2_J334107"
        strSelect &= ",tb2.J334501 as tb2_J334501"
        strSelect &= ",tb2.J334502 as tb2_J334502"
        strSelect &= ",tb2.J334503 as tb2_J334503"
        strSelect &= ",tb2.J334504 as tb2_J334504"
        strSelect &= ",tb2.J334505 as tb2_J334505"
        strSelect &= ",tb2.J334506 as tb2_J334506"
        strSelect &= ",tb2.J334507 as tb2_J334507"
        strSelect &= ",tb2.J434101 as tb2_J434101"
        strSelect &= ",tb2.J434102 as tb2_J434102"
        strSelect &= ",tb2.J434103 as tb2_J434103"
        strSelect &= ",tb2.J434104 as tb2_J434104"
        strSelect &= ",tb2.J434105 as tb2_J434105"
        strSelect &= ",tb2.J434106 as tb2_J434106"
        strSelect &= ",tb2.J434107 as tb2_J434107"
        strSelect &= ",tb2.J434501 as tb2_J434501"
        strSelect &= ",tb2.J434502 as tb2_J434502"
        strSelect &= ",tb2.J434503 as tb2_J434503"
        strSelect &= ",tb2.J434504 as tb2_J434504"
        strSelect &= ",tb2.J434505 as tb2_J434505"
        strSelect &= ",tb2.J434506 as tb2_J434506"
        strSelect &= ",tb2.J434507 as tb2_J434507"
        strSelect &= ",tb2.J364101 as tb2_J364101"
        strSelect &= ",tb2.J364102 as tb2_J364102"
        strSelect &= ",tb2.J364103 as tb2_J364103"
        strSelect &= ",tb2.J364104 as tb2_J364104"
        strSelect &= ",tb2.J364105 as tb2_J364105"
        strSelect &= ",tb2.J364106 as tb2_J364106"
        strSelect &= ",tb2.J364107 as tb2_J364107"
        strSelect &= ",tb2.J364501 as tb2_J364501"
        strSelect &= ",tb2.J364502 as tb2_J364502"
        strSelect &= ",tb2.J364503 as tb2_J364503"
        strSelect &= ",tb2.J364504 as tb2_J364504"
        strSelect &= ",tb2.J364505 as tb2_J364505"
        strSelect &= ",tb2.J364506 as tb2_J364506"
        strSelect &= ",tb2.J364507 as tb2_J364507"
        strSelect &= ",tb2.J464101 as tb2_J464101"
        strSelect &= ",tb2.J464102 as tb2_J464102"
        strSelect &= ",tb2.J464103 as tb2_J464103"
        strSelect &= ",tb2.J464104 as tb2_J464104"
        strSelect &= ",tb2.J464105 as tb2_J464105"
        strSelect &= ",tb2.J464106 as tb2_J464106"
        strSelect &= ",tb2.J464107 as tb2_J464107"
        strSelect &= ",tb2.J464501 as tb2_J464501"
        strSelect &= ",tb2.J464502 as tb2_J464502"
        strSelect &= ",tb2.J464503 as tb2_J464503"
        strSelect &= ",tb2.J464504 as tb2_J464504"
        strSelect &= ",tb2.J464505 as tb2_J464505"
        strSelect &= ",tb2.J464506 as tb2_J464506"
        strSelect &= ",tb2.J464507 as tb2_J464507"
        strSelect &= ",tb2.J1791 as tb2_J1791"
        strSelect &= ",tb2.J2791 as tb2_J2791"
        strSelect &= ",tb2.J3791 as tb2_J3791"
        strSelect &= ",tb2.J4791 as tb2_J4791"
        strSelect &= ",tb2.J3021 as tb2_J3021"
        strSelect &= ",tb2.J3321 as tb2_J3321"
        strSelect &= ",tb2.J3621 as tb2_J3621"
        strSelect &= ",tb2.J3031 as tb2_J3031"
        strSelect &= ",tb2.J3331 as tb2_J3331"
        strSelect &= ",tb2.J3631 as tb2_J3631"
        strSelect &= ",tb2.J3201 as tb2_J3201"
        strSelect &= ",tb2.J3205 as tb2_J3205"
        strSelect &= ",tb2.J3501 as tb2_J3501"
        strSelect &= ",tb2.J3505 as tb2_J3505"
        strSelect &= ",tb2.J3801 as tb2_J3801"
        strSelect &= ",tb2.J3805 as tb2_J3805"
        strSelect &= ",tb2.J3211 as tb2_J3211"
        strSelect &= ",tb2.J3215 as tb2_J3215"
        strSelect &= ",tb2.J3511 as tb2_J3511"
        strSelect &= ",tb2.J3515 as tb2_J3515"
        strSelect &= ",tb2.J3811 as tb2_J3811"
        strSelect &= ",tb2.J3815 as tb2_J3815"
        strSelect &= ",tb2.J4021 as tb2_J4021"
        strSelect &= ",tb2.J4321 as tb2_J4321"
        strSelect &= ",tb2.J4621 as tb2_J4621"
        strSelect &= ",tb2.J4031 as tb2_J4031"
        strSelect &= ",tb2.J4331 as tb2_J4331"
        strSelect &= ",tb2.J4631 as tb2_J4631"
        strSelect &= ",tb2.J4201 as tb2_J4201"
        strSelect &= ",tb2.J4205 as tb2_J4205"
        strSelect &= ",tb2.J4501 as tb2_J4501"
        strSelect &= ",tb2.J4505 as tb2_J4505"
        strSelect &= ",tb2.J4801 as tb2_J4801"
        strSelect &= ",tb2.J4805 as tb2_J4805"
        strSelect &= ",tb2.J4211 as tb2_J4211"
        strSelect &= ",tb2.J4215 as tb2_J4215"
        strSelect &= ",tb2.J4511 as tb2_J4511"
        strSelect &= ",tb2.J4515 as tb2_J4515"
        strSelect &= ",tb2.J4811 as tb2_J4811"
        strSelect &= ",tb2.J4815 as tb2_J4815"
        strSelect &= ",tb2.J5211 as tb2_J5211"
        strSelect &= ",tb2.J5215 as tb2_J5215"
        strSelect &= ",tb2.J5511 as tb2_J5511"
        strSelect &= ",tb2.J5515 as tb2_J5515"
        strSelect &= ",tb2.J5811 as tb2_J5811"
        strSelect &= ",tb2.J5815 as tb2_J5815"
        ' These three JISY07012 columns share their names with the marks J5191MK, J5491MK and
        ' J5791MK that Data_Check sets.
        strSelect &= ",tb2.J5191 as tb2_J5191"
        strSelect &= ",tb2.J5491 as tb2_J5491"
        strSelect &= ",tb2.J5791 as tb2_J5791"
        ' Both tables' UPDCHK values are read, each under its own alias.
        strSelect &= ",tb1.UPDCHK as tb1_UPDCHK"
        strSelect &= ",tb2.UPDCHK as tb2_UPDCHK"
        strSelect &= " from JISY07011 as tb1"
        ' The inner join matches on NENDO, TCD, HCD and DIV. A record that exists in only one of
        ' the two tables returns no row, and Data_Set then leaves the screen unchanged.
        strSelect &= " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        ' NENDO is compared as quoted text, while TCD and HCD are put in as bare numbers. HCD must
        ' also lie between 300 and 887 inclusive: for example, HCD 887 can match, but HCD 888
        ' gives no row even when both tables hold it. DIV is compared with the literal 06.
        strSelect = strSelect & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   tb1.HCD between 300 and 887   and   tb1.DIV = 06"
        ' The statement ends with a semicolon and goes to ExecuteSql2 as it stands.
        strSelect &= ";"
        Return strSelect
    End Function
End Class
