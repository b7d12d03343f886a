' Code-behind for a page that loads one record keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' saves it under a stamp-based concurrency check, and runs a validation that marks entry fields.
' Data_Set builds its query with Sql_Select_Set and passes each row to Gamen_Set; Data_Update
' writes a new stamp into gupdchk(0), runs two update statements and, on success, publishes the
' stamp to Session("UpdChk"). Each of these has two forms: one opens and closes its own ODBC
' connection and reports failures with JMsgBox, and the other works on a caller's OdbcDbIf, logs
' the failure and rethrows. Data_Check clears the mark labels, has ClsCheck rebuild the HJERR
' rows, sets ERR or CHK marks from them, focuses the first marked entry and opens the error print
' page. All SQL and checks read the key fields, so those fields must already hold the current key.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports TALBETRA.ClsCommon

Partial Public Class J08021F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Used here only as the user column in the error log lines written by the overloads that take
    ''' an OdbcDbIf.
    ''' </summary>
    Dim guserid As String

    ''' <summary>
    ''' With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ this forms the key of the JISY09F21 row. It is placed unquoted
    ''' in the select and passed as a parameter in the stamp check.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ and gdiv are read here only to copy them into ClsCheck before the checks run.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Besides serving as a key, this is the base date that Data_Check adds 1 to 60 days to when it
    ''' looks up HJERR rows.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer

    Dim gikbn1 As Integer


    ''' <summary>
    ''' Opens its own "kokuho" connection and hands every selected row to Gamen_Set. It returns True
    ''' even when the query finds no row, and in that case the controls are left as they were. On
    ''' any exception it shows the message and returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim myRead As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim db1 As New OdbcDbIf

        Dim RET As Boolean = False

        SQLSTR = Sql_Select_Set()

        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)
            myRead = db1.ExecuteSql2(SQLSTR, -1)

            ' Gamen_Set is called once per row, in the order the database returns them. The select
            ' has no ORDER BY, so that order is not fixed.
            If myRead.HasRows = True Then
                Do While myRead.Read
                    Gamen_Set(myRead)
                Loop
            End If
            RET = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before Disconnect, and both run on success and on failure.
            If Not myRead Is Nothing Then myRead.Dispose()
            db1.Disconnect()
        End Try
        Return RET
    End Function
    ''' <summary>
    ''' Uses a connection that the caller opened and owns, so this method neither connects nor
    ''' disconnects. It returns True or throws and never returns False. A failure is logged with the
    ''' client address, browser, user and method name, then thrown again for the caller to handle.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        Dim myRead As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        Dim RET As Boolean = False
        ' Resolves to "Data_Set", the method name written to the log line.
        Dim Method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        SQLSTR = Sql_Select_Set()

        Try
            myRead = db.ExecuteSql2(SQLSTR, -1)

            If myRead.HasRows = True Then
                Do While myRead.Read
                    Gamen_Set(myRead)
                Loop
            End If
            ' The reader is disposed here on success and in the Catch on failure, because there is
            ' no Finally block.
            myRead.Dispose()
            RET = True
        Catch ex As Exception
            If myRead IsNot Nothing Then myRead.Dispose()
            ' The log line is built from the caller's address, the browser name with its version,
            ' guserid, the page name, the method name, and the exception source and message.
            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, Browser, guserid, "J08021F画", Method, ex.Source, ex.Message))
            Throw ex
        End Try
        Return RET
    End Function
    ''' <summary>
    ''' Saves within one transaction on its own connection. Each of the two update statements must
    ''' report a nonzero result, and a zero is taken to mean another user changed the data first,
    ''' which aborts the save. Returns True only after commit, when the new stamp is published.
    ''' Otherwise it rolls back, shows the message and returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim SQLSTR As String = ""
        Dim db1 As New OdbcDbIf
        Dim Bﾄﾗﾝｻﾞｸｼｮﾝ As Boolean = False
        Dim RET As Boolean = False

        Dim dNow As DateTime = DateTime.Now
        ' Both update statements read gupdchk(0), so the stamp is set before either SQL string is
        ' built. The format must stay the same, because the stored UPDCHK is later compared with a
        ' stamp produced here.
        gupdchk(0) = dNow.ToString("yyyy/MM/dd HH:mm:ss") & dNow.Millisecond.ToString("000")        'システム時刻設定
        ' The result is always 20 characters long. The date and time part is 19 characters, and
        ' Millisecond adds three digits with zero padding. Only the first of those digits
        ' is kept, so 123 ms keeps "1" and 45 ms keeps "0".
        gupdchk(0) = gupdchk(0).Substring(0, 20)                                    'ミリ秒３桁目を切り捨て

        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is set only after Connect succeeds, so the Catch rolls back and disconnects
            ' only when a connection exists.
            Bﾄﾗﾝｻﾞｸｼｮﾝ = True
            db1.BeginTransaction()
            'SQL文作成
            SQLSTR = Sql_Update_Set_01()
            ' Throwing here moves control to the Catch, which rolls back, so nothing from
            ' Sql_Update_Set_01 stays when Sql_Update_Set_02 is never run.
            If db1.ExecuteSql5(SQLSTR, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            SQLSTR = Sql_Update_Set_02()
            If db1.ExecuteSql5(SQLSTR, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            db1.CommitTransaction()
            db1.Disconnect()
            ' The session copy is updated only after commit, so a failed save leaves
            ' Session("UpdChk") with the previous stamp.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            RET = True
        Catch ex As Exception
            If Bﾄﾗﾝｻﾞｸｼｮﾝ = True Then
                db1.RollbackTransaction()
                db1.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return RET
    End Function
    ''' <summary>
    ''' Runs the same statements as the other Data_Update on a caller's connection. It does not
    ''' begin, commit or roll back a transaction, so the caller must roll back when this throws.
    ''' Between the two updates it also reads back the DIV 1 row to confirm that it now carries the
    ''' new stamp. Returns True or throws.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim SQLSTR As String = ""

        Dim RET As Boolean = False
        Dim Method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim dNow As DateTime = DateTime.Now
        ' This is the same 20-character stamp as in the other Data_Update. A time ending in ":56"
        ' with 789 ms gives the stamp ending in ":567".
        gupdchk(0) = dNow.ToString("yyyy/MM/dd HH:mm:ss") & dNow.Millisecond.ToString("000")        'システム時刻設定
        gupdchk(0) = gupdchk(0).Substring(0, 20)                                    'ミリ秒３桁目を切り捨て

        Try
            'SQL文作成
            SQLSTR = Sql_Update_Set_01()
            If db.ExecuteSql5(SQLSTR, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY09F21 Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            SQLSTR = Sql_Update_Set_02()
            If db.ExecuteSql5(SQLSTR, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The session is updated only on the success path, after both statements and the
            ' read-back have passed.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            RET = True
        Catch ex As Exception
            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, Browser, guserid, "J08021F画", Method, ex.Source, ex.Message))
            Throw ex
        End Try
        Return RET
    End Function
    ''' <summary>
    ''' Rebuilds the check results and shows them as marks on the page. A day offset with a '×' row
    ''' gets "ERR", and one with only a '△' row gets "CHK". Focus moves to the first marked entry,
    ''' and the error print page opens whenever the checks finish without an exception, even if
    ''' nothing was marked. Returns False only when an exception is caught, and Close always runs.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim RET As Boolean = False

        Dim CheckOBJ As New ClsCheck
        ' The checker receives the page's key before any check runs, because its queries depend on
        ' that key.
        CheckOBJ.Open()
        CheckOBJ.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        CheckOBJ.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        CheckOBJ.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        CheckOBJ.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        CheckOBJ.gdiv = gdiv

        Try

            ' Every mark is cleared first, so a mark from an earlier run cannot remain once its
            ' error is gone. There are eight groups of nine labels.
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


            ' Holds the number of the first marked entry, from 1 to 36. It stays 0 when neither
            ' pass marks anything.
            Dim Index As Integer = 0
            Dim TKDATE As Date
            Dim TKDATEW As Date


            ' Order matters here: the old HJERR rows are removed and then rebuilt, and the two
            ' loops below only read HJERR, so they must run after this sequence.
            CheckOBJ.HJERR削()
            CheckOBJ.HJERRW削()

            CheckOBJ.J08021FCHK(0)

            CheckOBJ.HJERR作(1)

            '必須チェック
            TKDATE = gﾈﾝﾄﾞ
            For I As Integer = 1 To 60
                '対象データを読み込み HJERR作成
                TKDATEW = DateAdd("d", I, TKDATE)
                ' The date is embedded in the filter through the default Date-to-String
                ' conversion, so it matches only when TUKI holds text in that same format.
                If CheckOBJ.Exist(1, "EJ82F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & TKDATEW & "'") Then

                Else
                    Continue For
                End If

                ' Each hit marks a pair of labels whose names end in 0MK and 1MK. I = 18, for
                ' example, sets J2030MK and J2031MK.
                Select Case I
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
                End Select

                ' Only the first hit is kept. The four ranges of offsets are packed into numbers 1
                ' to 36: I = 16 becomes 10, I = 33 becomes 21 and I = 54 becomes 36.
                If Index = 0 Then
                    If I >= 1 And I <= 9 Then
                        Index = I
                    End If

                    If I >= 16 And I <= 24 Then
                        Index = I - 6
                    End If

                    If I >= 31 And I <= 39 Then
                        Index = I - 12
                    End If

                    If I >= 46 And I <= 54 Then
                        Index = I - 18
                    End If
                End If
            Next

            '必須チェック
            TKDATE = gﾈﾝﾄﾞ
            For I As Integer = 1 To 60
                '対象データを読み込み HJERR作成
                TKDATEW = DateAdd("d", I, TKDATE)
                ' AndAlso skips the '×' query whenever no '△' row exists, so most offsets cost a
                ' single query.
                If CheckOBJ.Exist(1, "EJ82F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & TKDATEW & "'") AndAlso Not CheckOBJ.Exist(1, "EJ82F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & TKDATEW & "'") Then

                Else
                    Continue For
                End If

                ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
                ' so it keeps showing ERR.
                Select Case I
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
                End Select

                ' Index keeps any value the error pass set, so focus goes to the first ERR entry
                ' when one exists and otherwise to the first CHK entry.
                If Index = 0 Then
                    If I >= 1 And I <= 9 Then
                        Index = I
                    End If

                    If I >= 16 And I <= 24 Then
                        Index = I - 6
                    End If

                    If I >= 31 And I <= 39 Then
                        Index = I - 12
                    End If

                    If I >= 46 And I <= 54 Then
                        Index = I - 18
                    End If
                End If
            Next

            ' The control name is "J0011" followed by Index as two digits, so Index 3 gives
            ' "J001103" and Index 21 gives "J001121".
            If Index <> 0 Then
                CType(Me.Page.FindControl("J0011" & Index.ToString("00")), TextBox).Focus()
            End If


            ' The print page is opened with P=ERR1 and gets its parameters from Session("Param"),
            ' so pm is stored before the window opens.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            RET = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            CheckOBJ.Close()
        End Try

        Return RET
    End Function
    ''' <summary>
    ''' Builds the select that Data_Set runs. It joins JISY09F22 to JISY09F21 on year, TCD and HCD,
    ''' and each column is aliased with a tb1_ or tb2_ prefix. Both tables' UPDCHK values are
    ''' included.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim temp As String = ""

        temp = "select "
        temp += " tb1.DIV as tb1_DIV"
        temp += ",tb1.NENDO as tb1_NENDO"
        temp += ",tb1.TCD as tb1_TCD"
        temp += ",tb1.HCD as tb1_HCD"
        temp += ",tb1.J0011 as tb1_J0011"
        temp += ",tb1.J0012 as tb1_J0012"
        temp += ",tb1.J0014 as tb1_J0014"
        temp += ",tb1.J0015 as tb1_J0015"
        temp += ",tb1.J0016 as tb1_J0016"
        temp += ",tb1.J0001 as tb1_J0001"
        temp += ",tb1.J0010 as tb1_J0010"
        temp += ",tb1.J0013 as tb1_J0013"
        temp += ",tb1.J0017 as tb1_J0017"
        temp += ",tb1.J0018 as tb1_J0018"
        temp += ",tb1.J0019 as tb1_J0019"
        temp += ",tb2.J0151 as tb2_J0151"
        temp += ",tb2.J1501 as tb2_J1501"
        temp += ",tb2.J1502 as tb2_J1502"
        temp += ",tb2.J1503 as tb2_J1503"
        temp += ",tb2.J1504 as tb2_J1504"
        temp += ",tb2.J1505 as tb2_J1505"
        temp += ",tb2.J1506 as tb2_J1506"
        temp += ",tb2.J1508 as tb2_J1508"
        temp += ",tb2.J1509 as tb2_J1509"
        temp += ",tb2.J2501 as tb2_J2501"
        temp += ",tb2.J2502 as tb2_J2502"
        temp += ",tb2.J2503 as tb2_J2503"
        temp += ",tb2.J2504 as tb2_J2504"
        temp += ",tb2.J2505 as tb2_J2505"
        temp += ",tb2.J2506 as tb2_J2506"
        temp += ",tb2.J2508 as tb2_J2508"
        temp += ",tb2.J2509 as tb2_J2509"
        temp += ",tb2.J3501 as tb2_J3501"
        temp += ",tb2.J3502 as tb2_J3502"
        temp += ",tb2.J3503 as tb2_J3503"
        temp += ",tb2.J3504 as tb2_J3504"
        temp += ",tb2.J3505 as tb2_J3505"
        temp += ",tb2.J3508 as tb2_J3508"
        temp += ",tb2.J3509 as tb2_J3509"
        temp += ",tb2.J4501 as tb2_J4501"
        temp += ",tb2.J4502 as tb2_J4502"
        temp += ",tb2.J4503 as tb2_J4503"
        temp += ",tb2.J4504 as tb2_J4504"
        temp += ",tb2.J4505 as tb2_J4505"
        temp += ",tb2.J4508 as tb2_J4508"
        temp += ",tb2.J4509 as tb2_J4509"
        temp += ",tb1.UPDCHK as tb1_UPDCHK"
        temp += ",tb2.UPDCHK as tb2_UPDCHK"
        temp += " from JISY09F21 as tb1"
        ' With a left join, a JISY09F21 row without a matching JISY09F22 row is still returned,
        ' and its tb2_ columns come back as DBNull.
        temp += " left join JISY09F22 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The year is quoted text built through the default Date-to-String conversion, while TCD
        ' and HCD are plain numbers. An HCD outside 300 to 887, such as 250, returns no rows, so
        ' Data_Set sets nothing and still returns True.
        temp += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   tb1.HCD between 300 and 887"
        temp += ";"

        Return temp

    End Function

End Class
