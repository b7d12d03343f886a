' Loads one joined record from JISY07011 and JISY07012 onto the screen of page class J060113画,
' writes it back, and runs an input check that sets three error markers and opens an error print
' window. Sql_Select_Set builds the select that both Data_Set overloads run, and the first row
' read goes to Gamen_Set. The parameterless Data_Set opens and closes its own ODBC connection and
' reports failures through JMsgBox. The overloads taking an OdbcDbIf use the caller's connection,
' write an error log line and rethrow. Data_Update stamps gupdchk(0) before running its two
' statements and treats zero affected rows as another user's change. Data_Check hands the
' page-level keys to ClsCheck and reads the results back from the HJERR table.
Imports System.Data.SqlClient
Imports System.Web.HttpContext
Imports System.Reflection
Imports System.Web.UI.WebControls

Partial Public Class J060113画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True whenever the query ran, even if no row matched; in that case Gamen_Set is not
    ''' called and the controls keep whatever they showed before. Any failure, including a failed
    ''' connect, is shown through JMsgBox and yields False instead of propagating to the caller.
    ''' </summary>
    Private Function Data_Set() As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever handed back a
        ' reader.
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim RetValue As Boolean = False

        '----------------------------------------------------------------------
        'Select文設定
        strSQL = Sql_Select_Set()

        Try
            ' The connection opened here is released by db.Disconnect in the Finally block, which
            ' runs on both the success and the failure path.
            Call db.Connect("kokuho", "kokuho", "<password>", -1)

            dbReader = db.ExecuteSql2(strSQL, -1)

            ' Only the first row reaches Gamen_Set; any further rows the join might return are
            ' never read.
            If dbReader.HasRows Then
                ' A new reader sits before its first row, so Read must run before Gamen_Set
                ' touches any column.
                dbReader.Read()

                '画面表示
                Call Gamen_Set(dbReader)

            End If

            ' Reached even when HasRows is False, so True means only that no exception occurred,
            ' not that a record was found.
            RetValue = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' Guarded because a failed connect or query leaves dbReader as Nothing.
            If Not dbReader Is Nothing Then dbReader.Dispose()
            db.Disconnect()
        End Try

        Return RetValue

    End Function

    ''' <summary>
    ''' Does the same load as Data_Set() on a connection the caller owns; it neither opens nor
    ''' closes it. Because the Catch block rethrows, the function either returns True or throws, so
    ''' the caller decides how to report an error.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim RetValue As Boolean = False
        ' Reflection yields this method's own name, used only to identify the failing step in the
        ' error log line.
        Dim LogMsg As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        '----------------------------------------------------------------------
        'Select文設定
        strSQL = Sql_Select_Set()

        Try
            dbReader = db.ExecuteSql2(strSQL, -1)

            If dbReader.HasRows Then
                dbReader.Read()

                '画面表示
                Call Gamen_Set(dbReader)

            End If

            ' With no Finally block here, the success path disposes the reader and the Catch path
            ' does it separately.
            dbReader.Dispose()

            RetValue = True
        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()
            ' The log line combines client address, browser name and version, guserid, the page
            ' name and LogMsg with the exception's source and message through
            ' cm.ErrorLogMessageFormat.
            Dim UserAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserBrowser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserAddress, UserBrowser, guserid, "J060113画", LogMsg, ex.Source, ex.Message))
            Throw ex
        End Try

        Return RetValue

    End Function
    ''' <summary>
    ''' Writes the screen's record back through the statements from Sql_Update_Set_01 and
    ''' Sql_Update_Set_02 on the caller's connection. It returns True or throws, since every error
    ''' is logged and rethrown.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim RetValue As Boolean = False
        Dim LogMsg As String = System.Reflection.MethodBase.GetCurrentMethod.Name()
        Dim dt As DateTime = DateTime.Now
        ' gupdchk(0) is stamped before either update builder is called. The format gives 19
        ' characters for date and time, then the milliseconds padded to three digits, 22
        ' characters in all.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' Cutting to 20 characters keeps only the first millisecond digit; for 7 ms the padded
        ' part is "007", so the stamp ends in "0".
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            strSQL = Sql_Update_Set_01()
            ' A result of 0 from ExecuteSql5 means nothing was affected and is treated as a change
            ' by another user. The message tells the user to return to the menu.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' Runs only after the first statement affected at least one row, and applies the same
            ' zero-row rule.
            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Reached only when both statements affected rows. Slots 1 and 2 then take the same
            ' stamp as slot 0 before the array is put in Session("UpdChk").
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            RetValue = True
        Catch ex As Exception
            Dim UserAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserBrowser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserAddress, UserBrowser, guserid, "J060113画", LogMsg, ex.Source, ex.Message))
            ' Rethrown after logging, so the caller also receives the other-user message raised
            ' above.
            Throw ex
        End Try

        Return RetValue
    End Function

    ''' <summary>
    ''' Returns False only when something inside the Try block throws. The print window opens
    ''' whether or not any error marker ends up set.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim RetValue As Boolean = False

        ' Opened just below and closed in the Finally block, so it is released even when a check
        ' call throws.
        Dim chk As ClsCheck = New ClsCheck

        'チェッククラスオープン
        chk.Open()
        ' The check class gets the same keys that Sql_Select_Set uses in its where clause, plus
        ' gﾈﾝｹﾞﾂ and gdiv, all assigned before any check method runs.
        chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        chk.gdiv = gdiv

        Dim ctl As TextBox = Nothing

        Try

            '-------<エラー情報クリア>--------------
            J5191MK.Text = ""
            ' All three markers are blanked first, so a marker left from an earlier check does not
            ' survive a check that now passes.
            J5491MK.Text = ""
            J5791MK.Text = ""

            '-------<エラー項目号をセット>-------------
            ctl = Nothing

            '-------<入力チェック（コントロール）>-------
            '------<エラー情報クリア>
            Call chk.HJERR削()
            ' The order matters: both error tables are emptied, then J060113CHK(0) runs, then
            ' HJERR作(3) fills HJERR. Only after that do the Exist lookups below see this run's
            ' results alone.
            Call chk.HJERRW削()

            Call chk.J060113CHK(0)

            '------<正常終了>-----------------------
            '------<エラーなしの場合、エラーＤＢにワークからデータを追加>
            Call chk.HJERR作(3)

            ' Each error code maps to one marker: EJ61111 to J5191MK, EJ61112 to J5491MK and
            ' EJ61113 to J5791MK. A code counts only when its HJERR row has 正誤 = '×'.
            If chk.Exist(1, "EJ61111", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5191MK.Text = "ERR"
            End If
            If chk.Exist(1, "EJ61112", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5491MK.Text = "ERR"
            End If
            If chk.Exist(1, "EJ61113", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5791MK.Text = "ERR"
            End If
            '移動後コントロールにフォーカスを設定
            If ctl IsNot Nothing Then ctl.Focus()


            ' pm is changed and put in Session("Param") before Window_Open, so it is already in
            ' the session when JPRINT.aspx?P=ERR1 is requested.
            pm.gikbn1 = 2
            '拡張項目
            Session("Param") = pm
            ' Opened on every run that reaches this line, whether or not any marker was set.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            RetValue = True

        Catch ex As Exception
            ' The error is shown to the user and RetValue stays False; chk.Close in the Finally
            ' block still runs.
            JMsgBox("Data_Check", ex.Message)
            'データ設定エラー処理

        Finally
            chk.Close()
        End Try

        Return RetValue
    End Function

    ''' <summary>
    ''' Builds one select over the inner join of JISY07011 (tb1) and JISY07012 (tb2), keyed by the
    ''' page-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Both Data_Set overloads run it and
    ''' pass the first row to Gamen_Set.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim retStrSQL As String = ""
        '----------------------------------------------------------------------
        'Select文設定 
        retStrSQL = "select "
        ' Every column is aliased with its table prefix, for example tb1.J104001 becomes
        ' tb1_J104001. Gamen_Set can then read a column by an unambiguous name even when both
        ' tables hold a column of the same name.
        retStrSQL += " tb1.NENDO as tb1_NENDO"
        retStrSQL += ",tb1.TCD as tb1_TCD"
        retStrSQL += ",tb1.HCD as tb1_HCD"
        retStrSQL += ",tb1.J104001 as tb1_J104001"
        retStrSQL += ",tb1.J104002 as tb1_J104002"
        retStrSQL += ",tb1.J104003 as tb1_J104003"
        retStrSQL += ",tb1.J104004 as tb1_J104004"
        retStrSQL += ",tb1.J104005 as tb1_J104005"
        retStrSQL += ",tb1.J104006 as tb1_J104006"
        retStrSQL += ",tb1.J104007 as tb1_J104007"
        retStrSQL += ",tb1.J104008 as tb1_J104008"
        retStrSQL += ",tb1.J104009 as tb1_J104009"
        retStrSQL += ",tb1.J104101 as tb1_J104101"
        retStrSQL += ",tb1.J104102 as tb1_J104102"
        retStrSQL += ",tb1.J104103 as tb1_J104103"
        retStrSQL += ",tb1.J104104 as tb1_J104104"
        retStrSQL += ",tb1.J104105 as tb1_J104105"
        retStrSQL += ",tb1.J104106 as tb1_J104106"
        retStrSQL += ",tb1.J104107 as tb1_J104107"
        retStrSQL += ",tb1.J104108 as tb1_J104108"
        retStrSQL += ",tb1.J104109 as tb1_J104109"
        retStrSQL += ",tb1.J104401 as tb1_J104401"
        retStrSQL += ",tb1.J104402 as tb1_J104402"
        retStrSQL += ",tb1.J104403 as tb1_J104403"
        retStrSQL += ",tb1.J104404 as tb1_J104404"
        retStrSQL += ",tb1.J104405 as tb1_J104405"
        retStrSQL += ",tb1.J104406 as tb1_J104406"
        retStrSQL += ",tb1.J104407 as tb1_J104407"
        retStrSQL += ",tb1.J104408 as tb1_J104408"
        retStrSQL += ",tb1.J104409 as tb1_J104409"
        retStrSQL += ",tb1.J104501 as tb1_J104501"
        retStrSQL += ",tb1.J104502 as tb1_J104502"
        retStrSQL += ",tb1.J104503 as tb1_J104503"
        retStrSQL += ",tb1.J104504 as tb1_J104504"
        retStrSQL += ",tb1.J104505 as tb1_J104505"
        retStrSQL += ",tb1.J104506 as tb1_J104506"
        retStrSQL += ",tb1.J104507 as tb1_J104507"
        retStrSQL += ",tb1.J104508 as tb1_J104508"
        retStrSQL += ",tb1.J104509 as tb1_J104509"

        ' The J2 group repeats the J1 group's suffix pattern: blocks 0, 1, 4 and 5, each with
        ' items 01 to 09.
        retStrSQL += ",tb1.J204001 as tb1_J204001"
        retStrSQL += ",tb1.J204002 as tb1_J204002"
        retStrSQL += ",tb1.J204003 as tb1_J204003"
        retStrSQL += ",tb1.J204004 as tb1_J204004"
        retStrSQL += ",tb1.J204005 as tb1_J204005"
        retStrSQL += ",tb1.J204006 as tb1_J204006"
        retStrSQL += ",tb1.J204007 as tb1_J204007"
        retStrSQL += ",tb1.J204008 as tb1_J204008"
        retStrSQL += ",tb1.J204009 as tb1_J204009"
        retStrSQL += ",tb1.J204101 as tb1_J204101"
        retStrSQL += ",tb1.J204102 as tb1_J204102"
        retStrSQL += ",tb1.J204103 as tb1_J204103"
        retStrSQL += ",tb1.J204104 as tb1_J204104"
        retStrSQL += ",tb1.J204105 as tb1_J204105"
        retStrSQL += ",tb1.J204106 as tb1_J204106"
        retStrSQL += ",tb1.J204107 as tb1_J204107"
        retStrSQL += ",tb1.J204108 as tb1_J204108"
        retStrSQL += ",tb1.J204109 as tb1_J204109"
        retStrSQL += ",tb1.J204401 as tb1_J204401"
        retStrSQL += ",tb1.J204402 as tb1_J204402"
        retStrSQL += ",tb1.J204403 as tb1_J204403"
        retStrSQL += ",tb1.J204404 as tb1_J204404"
        retStrSQL += ",tb1.J204405 as tb1_J204405"
        retStrSQL += ",tb1.J204406 as tb1_J204406"
        retStrSQL += ",tb1.J204407 as tb1_J204407"
        retStrSQL += ",tb1.J204408 as tb1_J204408"
        retStrSQL += ",tb1.J204409 as tb1_J204409"
        retStrSQL += ",tb1.J204501 as tb1_J204501"
        retStrSQL += ",tb1.J204502 as tb1_J204502"
        retStrSQL += ",tb1.J204503 as tb1_J204503"
        retStrSQL += ",tb1.J204504 as tb1_J204504"
        retStrSQL += ",tb1.J204505 as tb1_J204505"
        retStrSQL += ",tb1.J204506 as tb1_J204506"
        retStrSQL += ",tb1.J204507 as tb1_J204507"
        retStrSQL += ",tb1.J204508 as tb1_J204508"
        retStrSQL += ",tb1.J204509 as tb1_J204509"
        retStrSQL += ",tb1.J200101 as tb1_J200101"
        retStrSQL += ",tb1.J200102 as tb1_J200102"
        retStrSQL += ",tb1.J200103 as tb1_J200103"
        retStrSQL += ",tb1.J200104 as tb1_J200104"
        retStrSQL += ",tb1.J200105 as tb1_J200105"
        retStrSQL += ",tb1.J200106 as tb1_J200106"
        retStrSQL += ",tb1.J200107 as tb1_J200107"
        retStrSQL += ",tb1.J200108 as tb1_J200108"
        retStrSQL += ",tb1.J200109 as tb1_J200109"
        retStrSQL += ",tb1.J134101 as tb1_J134101"
        retStrSQL += ",tb1.J134102 as tb1_J134102"
        retStrSQL += ",tb1.J134103 as tb1_J134103"
        retStrSQL += ",tb1.J134104 as tb1_J134104"
        retStrSQL += ",tb1.J134105 as tb1_J134105"
        retStrSQL += ",tb1.J134106 as tb1_J134106"
        retStrSQL += ",tb1.J134107 as tb1_J134107"
        retStrSQL += ",tb1.J134108 as tb1_J134108"
        retStrSQL += ",tb1.J134109 as tb1_J134109"
        retStrSQL += ",tb1.J134501 as tb1_J134501"
        retStrSQL += ",tb1.J134502 as tb1_J134502"
        retStrSQL += ",tb1.J134503 as tb1_J134503"
        retStrSQL += ",tb1.J134504 as tb1_J134504"
        retStrSQL += ",tb1.J134505 as tb1_J134505"
        retStrSQL += ",tb1.J134506 as tb1_J134506"
        retStrSQL += ",tb1.J134507 as tb1_J134507"
        retStrSQL += ",tb1.J134508 as tb1_J134508"
        retStrSQL += ",tb1.J134509 as tb1_J134509"
        retStrSQL += ",tb1.J234101 as tb1_J234101"
        retStrSQL += ",tb1.J234102 as tb1_J234102"
        retStrSQL += ",tb1.J234103 as tb1_J234103"
        retStrSQL += ",tb1.J234104 as tb1_J234104"
        retStrSQL += ",tb1.J234105 as tb1_J234105"
        retStrSQL += ",tb1.J234106 as tb1_J234106"
        retStrSQL += ",tb1.J234107 as tb1_J234107"
        retStrSQL += ",tb1.J234108 as tb1_J234108"
        retStrSQL += ",tb1.J234109 as tb1_J234109"
        retStrSQL += ",tb1.J234501 as tb1_J234501"
        retStrSQL += ",tb1.J234502 as tb1_J234502"
        retStrSQL += ",tb1.J234503 as tb1_J234503"
        retStrSQL += ",tb1.J234504 as tb1_J234504"
        retStrSQL += ",tb1.J234505 as tb1_J234505"
        retStrSQL += ",tb1.J234506 as tb1_J234506"
        retStrSQL += ",tb1.J234507 as tb1_J234507"
        retStrSQL += ",tb1.J234508 as tb1_J234508"
        retStrSQL += ",tb1.J234509 as tb1_J234509"
        retStrSQL += ",tb1.J164101 as tb1_J164101"
        retStrSQL += ",tb1.J164102 as tb1_J164102"
        retStrSQL += ",tb1.J164103 as tb1_J164103"
        retStrSQL += ",tb1.J164104 as tb1_J164104"
        retStrSQL += ",tb1.J164105 as tb1_J164105"
        retStrSQL += ",tb1.J164106 as tb1_J164106"
        retStrSQL += ",tb1.J164107 as tb1_J164107"
        retStrSQL += ",tb1.J164108 as tb1_J164108"
        retStrSQL += ",tb1.J164109 as tb1_J164109"
        retStrSQL += ",tb1.J164501 as tb1_J164501"
        retStrSQL += ",tb1.J164502 as tb1_J164502"
        retStrSQL += ",tb1.J164503 as tb1_J164503"
        retStrSQL += ",tb1.J164504 as tb1_J164504"
        retStrSQL += ",tb1.J164505 as tb1_J164505"
        retStrSQL += ",tb1.J164506 as tb1_J164506"
        retStrSQL += ",tb1.J164507 as tb1_J164507"
        retStrSQL += ",tb1.J164508 as tb1_J164508"
        retStrSQL += ",tb1.J164509 as tb1_J164509"
        retStrSQL += ",tb1.J264101 as tb1_J264101"
        retStrSQL += ",tb1.J264102 as tb1_J264102"
        retStrSQL += ",tb1.J264103 as tb1_J264103"
        retStrSQL += ",tb1.J264104 as tb1_J264104"
        retStrSQL += ",tb1.J264105 as tb1_J264105"
        retStrSQL += ",tb1.J264106 as tb1_J264106"
        retStrSQL += ",tb1.J264107 as tb1_J264107"
        retStrSQL += ",tb1.J264108 as tb1_J264108"
        retStrSQL += ",tb1.J264109 as tb1_J264109"
        retStrSQL += ",tb1.J264501 as tb1_J264501"
        retStrSQL += ",tb1.J264502 as tb1_J264502"
        retStrSQL += ",tb1.J264503 as tb1_J264503"
        retStrSQL += ",tb1.J264504 as tb1_J264504"
        retStrSQL += ",tb1.J264505 as tb1_J264505"
        retStrSQL += ",tb1.J264506 as tb1_J264506"
        retStrSQL += ",tb1.J264507 as tb1_J264507"
        retStrSQL += ",tb1.J264508 as tb1_J264508"
        retStrSQL += ",tb1.J264509 as tb1_J264509"
        ' Single columns follow the grouped ones; the J2 run from J2021 to J2815 mirrors this J1
        ' run digit for digit.
        retStrSQL += ",tb1.J1021 as tb1_J1021"
        retStrSQL += ",tb1.J1321 as tb1_J1321"
        retStrSQL += ",tb1.J1621 as tb1_J1621"
        retStrSQL += ",tb1.J1031 as tb1_J1031"
        retStrSQL += ",tb1.J1331 as tb1_J1331"
        retStrSQL += ",tb1.J1631 as tb1_J1631"
        retStrSQL += ",tb1.J1201 as tb1_J1201"
        retStrSQL += ",tb1.J1205 as tb1_J1205"
        retStrSQL += ",tb1.J1501 as tb1_J1501"
        retStrSQL += ",tb1.J1505 as tb1_J1505"
        retStrSQL += ",tb1.J1801 as tb1_J1801"
        retStrSQL += ",tb1.J1805 as tb1_J1805"
        retStrSQL += ",tb1.J1211 as tb1_J1211"
        retStrSQL += ",tb1.J1215 as tb1_J1215"
        retStrSQL += ",tb1.J1511 as tb1_J1511"
        retStrSQL += ",tb1.J1515 as tb1_J1515"
        retStrSQL += ",tb1.J1811 as tb1_J1811"
        retStrSQL += ",tb1.J1815 as tb1_J1815"
        retStrSQL += ",tb1.J2021 as tb1_J2021"
        retStrSQL += ",tb1.J2321 as tb1_J2321"
        retStrSQL += ",tb1.J2621 as tb1_J2621"
        retStrSQL += ",tb1.J2031 as tb1_J2031"
        retStrSQL += ",tb1.J2331 as tb1_J2331"
        retStrSQL += ",tb1.J2631 as tb1_J2631"
        retStrSQL += ",tb1.J2201 as tb1_J2201"
        retStrSQL += ",tb1.J2205 as tb1_J2205"
        retStrSQL += ",tb1.J2501 as tb1_J2501"
        retStrSQL += ",tb1.J2505 as tb1_J2505"
        retStrSQL += ",tb1.J2801 as tb1_J2801"
        retStrSQL += ",tb1.J2805 as tb1_J2805"
        retStrSQL += ",tb1.J2211 as tb1_J2211"
        retStrSQL += ",tb1.J2215 as tb1_J2215"
        retStrSQL += ",tb1.J2511 as tb1_J2511"
        retStrSQL += ",tb1.J2515 as tb1_J2515"
        retStrSQL += ",tb1.J2811 as tb1_J2811"
        retStrSQL += ",tb1.J2815 as tb1_J2815"

        ' tb2 groups run from 01 to 07 per block, not from 01 to 09 as in tb1.
        retStrSQL += ",tb2.J304001 as tb2_J304001"
        retStrSQL += ",tb2.J304002 as tb2_J304002"
        retStrSQL += ",tb2.J304003 as tb2_J304003"
        retStrSQL += ",tb2.J304004 as tb2_J304004"
        retStrSQL += ",tb2.J304005 as tb2_J304005"
        retStrSQL += ",tb2.J304006 as tb2_J304006"
        retStrSQL += ",tb2.J304007 as tb2_J304007"
        retStrSQL += ",tb2.J304101 as tb2_J304101"
        retStrSQL += ",tb2.J304102 as tb2_J304102"
        retStrSQL += ",tb2.J304103 as tb2_J304103"
        retStrSQL += ",tb2.J304104 as tb2_J304104"
        retStrSQL += ",tb2.J304105 as tb2_J304105"
        retStrSQL += ",tb2.J304106 as tb2_J304106"
        retStrSQL += ",tb2.J304107 as tb2_J304107"
        retStrSQL += ",tb2.J304401 as tb2_J304401"
        retStrSQL += ",tb2.J304402 as tb2_J304402"
        retStrSQL += ",tb2.J304403 as tb2_J304403"
        retStrSQL += ",tb2.J304404 as tb2_J304404"
        retStrSQL += ",tb2.J304405 as tb2_J304405"
        retStrSQL += ",tb2.J304406 as tb2_J304406"
        retStrSQL += ",tb2.J304407 as tb2_J304407"
        retStrSQL += ",tb2.J304501 as tb2_J304501"
        retStrSQL += ",tb2.J304502 as tb2_J304502"
        retStrSQL += ",tb2.J304503 as tb2_J304503"
        retStrSQL += ",tb2.J304504 as tb2_J304504"
        retStrSQL += ",tb2.J304505 as tb2_J304505"
        retStrSQL += ",tb2.J304506 as tb2_J304506"
        retStrSQL += ",tb2.J304507 as tb2_J304507"

        retStrSQL += ",tb2.J404001 as tb2_J404001"
        retStrSQL += ",tb2.J404002 as tb2_J404002"
        retStrSQL += ",tb2.J404003 as tb2_J404003"
        retStrSQL += ",tb2.J404004 as tb2_J404004"
        retStrSQL += ",tb2.J404005 as tb2_J404005"
        retStrSQL += ",tb2.J404006 as tb2_J404006"
        retStrSQL += ",tb2.J404007 as tb2_J404007"
        retStrSQL += ",tb2.J404101 as tb2_J404101"
        retStrSQL += ",tb2.J404102 as tb2_J404102"
        retStrSQL += ",tb2.J404103 as tb2_J404103"
        retStrSQL += ",tb2.J404104 as tb2_J404104"
        retStrSQL += ",tb2.J404105 as tb2_J404105"
        retStrSQL += ",tb2.J404106 as tb2_J404106"
        retStrSQL += ",tb2.J404107 as tb2_J404107"
        retStrSQL += ",tb2.J404401 as tb2_J404401"
        retStrSQL += ",tb2.J404402 as tb2_J404402"
        retStrSQL += ",tb2.J404403 as tb2_J404403"
        retStrSQL += ",tb2.J404404 as tb2_J404404"
        retStrSQL += ",tb2.J404405 as tb2_J404405"
        retStrSQL += ",tb2.J404406 as tb2_J404406"
        retStrSQL += ",tb2.J404407 as tb2_J404407"
        retStrSQL += ",tb2.J404501 as tb2_J404501"
        retStrSQL += ",tb2.J404502 as tb2_J404502"
        retStrSQL += ",tb2.J404503 as tb2_J404503"
        retStrSQL += ",tb2.J404504 as tb2_J404504"
        retStrSQL += ",tb2.J404505 as tb2_J404505"
        retStrSQL += ",tb2.J404506 as tb2_J404506"
        retStrSQL += ",tb2.J404507 as tb2_J404507"

        ' The J?191 and J?491 columns are selected for J1 to J4, and the J?791 columns follow
        ' further down.
        retStrSQL += ",tb2.J1191 as tb2_J1191"
        retStrSQL += ",tb2.J2191 as tb2_J2191"
        retStrSQL += ",tb2.J3191 as tb2_J3191"
        retStrSQL += ",tb2.J4191 as tb2_J4191"
        retStrSQL += ",tb2.J1491 as tb2_J1491"
        retStrSQL += ",tb2.J2491 as tb2_J2491"
        retStrSQL += ",tb2.J3491 as tb2_J3491"
        retStrSQL += ",tb2.J4491 as tb2_J4491"
        retStrSQL += ",tb2.J334101 as tb2_J334101"
        retStrSQL += ",tb2.J334102 as tb2_J334102"
        retStrSQL += ",tb2.J334103 as tb2_J334103"
        retStrSQL += ",tb2.J334104 as tb2_J334104"
        retStrSQL += ",tb2.J334105 as tb2_J334105"
        retStrSQL += ",tb2.J334106 as tb2_J334106"
        retStrSQL += ",tb2.J334107 as tb2_J334107"
        retStrSQL += ",tb2.J334501 as tb2_J334501"
        retStrSQL += ",tb2.J334502 as tb2_J334502"
        retStrSQL += ",tb2.J334503 as tb2_J334503"
        retStrSQL += ",tb2.J334504 as tb2_J334504"
        retStrSQL += ",tb2.J334505 as tb2_J334505"
        retStrSQL += ",tb2.J334506 as tb2_J334506"
        retStrSQL += ",tb2.J334507 as tb2_J334507"
        retStrSQL += ",tb2.J434101 as tb2_J434101"
        retStrSQL += ",tb2.J434102 as tb2_J434102"
        retStrSQL += ",tb2.J434103 as tb2_J434103"
        retStrSQL += ",tb2.J434104 as tb2_J434104"
        retStrSQL += ",tb2.J434105 as tb2_J434105"
        retStrSQL += ",tb2.J434106 as tb2_J434106"
        retStrSQL += ",tb2.J434107 as tb2_J434107"
        retStrSQL += ",tb2.J434501 as tb2_J434501"
        retStrSQL += ",tb2.J434502 as tb2_J434502"
        retStrSQL += ",tb2.J434503 as tb2_J434503"
        retStrSQL += ",tb2.J434504 as tb2_J434504"
        retStrSQL += ",tb2.J434505 as tb2_J434505"
        retStrSQL += ",tb2.J434506 as tb2_J434506"
        retStrSQL += ",tb2.J434507 as tb2_J434507"
        retStrSQL += ",tb2.J364101 as tb2_J364101"
        retStrSQL += ",tb2.J364102 as tb2_J364102"
        retStrSQL += ",tb2.J364103 as tb2_J364103"
        retStrSQL += ",tb2.J364104 as tb2_J364104"
        retStrSQL += ",tb2.J364105 as tb2_J364105"
        retStrSQL += ",tb2.J364106 as tb2_J364106"
        retStrSQL += ",tb2.J364107 as tb2_J364107"
        retStrSQL += ",tb2.J364501 as tb2_J364501"
        retStrSQL += ",tb2.J364502 as tb2_J364502"
        retStrSQL += ",tb2.J364503 as tb2_J364503"
        retStrSQL += ",tb2.J364504 as tb2_J364504"
        retStrSQL += ",tb2.J364505 as tb2_J364505"
        retStrSQL += ",tb2.J364506 as tb2_J364506"
        retStrSQL += ",tb2.J364507 as tb2_J364507"
        retStrSQL += ",tb2.J464101 as tb2_J464101"
        retStrSQL += ",tb2.J464102 as tb2_J464102"
        retStrSQL += ",tb2.J464103 as tb2_J464103"
        retStrSQL += ",tb2.J464104 as tb2_J464104"
        retStrSQL += ",tb2.J464105 as tb2_J464105"
        retStrSQL += ",tb2.J464106 as tb2_J464106"
        retStrSQL += ",tb2.J464107 as tb2_J464107"
        retStrSQL += ",tb2.J464501 as tb2_J464501"
        retStrSQL += ",tb2.J464502 as tb2_J464502"
        retStrSQL += ",tb2.J464503 as tb2_J464503"
        retStrSQL += ",tb2.J464504 as tb2_J464504"
        retStrSQL += ",tb2.J464505 as tb2_J464505"
        retStrSQL += ",tb2.J464506 as tb2_J464506"
        retStrSQL += ",tb2.J464507 as tb2_J464507"

        retStrSQL += ",tb2.J1791 as tb2_J1791"
        retStrSQL += ",tb2.J2791 as tb2_J2791"
        retStrSQL += ",tb2.J3791 as tb2_J3791"
        retStrSQL += ",tb2.J4791 as tb2_J4791"
        retStrSQL += ",tb2.J3021 as tb2_J3021"
        retStrSQL += ",tb2.J3321 as tb2_J3321"
        retStrSQL += ",tb2.J3621 as tb2_J3621"
        retStrSQL += ",tb2.J3031 as tb2_J3031"
        retStrSQL += ",tb2.J3331 as tb2_J3331"
        retStrSQL += ",tb2.J3631 as tb2_J3631"
        retStrSQL += ",tb2.J3201 as tb2_J3201"
        retStrSQL += ",tb2.J3205 as tb2_J3205"
        retStrSQL += ",tb2.J3501 as tb2_J3501"
        retStrSQL += ",tb2.J3505 as tb2_J3505"
        retStrSQL += ",tb2.J3801 as tb2_J3801"
        retStrSQL += ",tb2.J3805 as tb2_J3805"
        retStrSQL += ",tb2.J3211 as tb2_J3211"
        retStrSQL += ",tb2.J3215 as tb2_J3215"
        retStrSQL += ",tb2.J3511 as tb2_J3511"
        retStrSQL += ",tb2.J3515 as tb2_J3515"
        retStrSQL += ",tb2.J3811 as tb2_J3811"
        retStrSQL += ",tb2.J3815 as tb2_J3815"
        retStrSQL += ",tb2.J4021 as tb2_J4021"
        retStrSQL += ",tb2.J4321 as tb2_J4321"
        retStrSQL += ",tb2.J4621 as tb2_J4621"
        retStrSQL += ",tb2.J4031 as tb2_J4031"
        retStrSQL += ",tb2.J4331 as tb2_J4331"
        retStrSQL += ",tb2.J4631 as tb2_J4631"
        retStrSQL += ",tb2.J4201 as tb2_J4201"
        retStrSQL += ",tb2.J4205 as tb2_J4205"
        retStrSQL += ",tb2.J4501 as tb2_J4501"
        retStrSQL += ",tb2.J4505 as tb2_J4505"
        retStrSQL += ",tb2.J4801 as tb2_J4801"
        retStrSQL += ",tb2.J4805 as tb2_J4805"
        retStrSQL += ",tb2.J4211 as tb2_J4211"
        retStrSQL += ",tb2.J4215 as tb2_J4215"
        retStrSQL += ",tb2.J4511 as tb2_J4511"
        retStrSQL += ",tb2.J4515 as tb2_J4515"
        retStrSQL += ",tb2.J4811 as tb2_J4811"
        retStrSQL += ",tb2.J4815 as tb2_J4815"
        retStrSQL += ",tb2.J5211 as tb2_J5211"
        retStrSQL += ",tb2.J5215 as tb2_J5215"
        retStrSQL += ",tb2.J5511 as tb2_J5511"
        retStrSQL += ",tb2.J5515 as tb2_J5515"
        retStrSQL += ",tb2.J5811 as tb2_J5811"
        retStrSQL += ",tb2.J5815 as tb2_J5815"

        ' These three columns share their digits with the J5191MK, J5491MK and J5791MK markers
        ' that Data_Check sets.
        retStrSQL += ",tb2.J5191 as tb2_J5191"
        retStrSQL += ",tb2.J5491 as tb2_J5491"
        retStrSQL += ",tb2.J5791 as tb2_J5791"

        ' Both tables have an UPDCHK column, so the aliases are what keep the two values apart in
        ' the reader.
        retStrSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        retStrSQL += ",tb2.UPDCHK as tb2_UPDCHK"

        retStrSQL += " from JISY07011 as tb1"
        ' Because of the inner join, a tb1 row with no tb2 row matching on all four of NENDO, TCD,
        ' HCD and DIV yields no result, and Data_Set then leaves the screen unchanged.
        retStrSQL += " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        ' NENDO is compared as a quoted string, while TCD and HCD are inserted unquoted from
        ' ToString. The HCD range also filters the key: if gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 250, no row can match
        ' even when one exists.
        retStrSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   tb1.HCD between 300 and 887   and   tb1.DIV = 09"
        ' The statement ends with a semicolon and is passed to ExecuteSql2 in this form.
        retStrSQL += ";"

        Return retStrSQL

    End Function
End Class
