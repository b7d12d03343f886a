' Loads, saves and validates one record set keyed by the date in gﾈﾝﾄﾞ and the TCD and HCD
' numbers, with fields drawn from two joined tables. Sql_Select_Set builds the join query that
' both Data_Set overloads run, passing each row to Gamen_Set. Each Data_Update overload stamps a
' new 20-character value in gupdchk(0) and runs two update statements, treating a zero row count
' as a change made by another user; on success it copies the stamp into gupdchk(1), gupdchk(2) and
' Session("UpdChk"). Data_Check rebuilds check results through ClsCheck, marks 36 day-offset
' entries ERR or CHK, focuses the first flagged entry and opens an error print window. The key
' fields must be set before any of these run: the parameterless overloads own their connection,
' while the others use the caller's and log then rethrow on failure.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.Web.UI

Partial Public Class J07043F画
    Inherits System.Web.UI.Page
    Dim guserid As String                       ' ユーザーＩＤ
    ''' <summary>
    ''' Used as the TCD value in the select and in the stamp read-back, and copied into ClsCheck.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer             ' 都道府県番号
    ''' <summary>
    ''' Used as the HCD value; the select also requires it to lie between 1 and 299.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                ' 保険者番号
    ''' <summary>
    ''' Used in this class only as an input copied into ClsCheck in Data_Check.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Used three ways: as the NENDO filter in the select, as the NENDO parameter of the stamp
    ''' read-back, and as the base date that the 36 day offsets in Data_Check are added to.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Used in this class only as an input copied into ClsCheck.
    ''' </summary>
    Dim gdiv As Integer             '　所得区分
    Dim gikbn1 As Integer               ' その他判断区分

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' J1011MK is one of the 72 marker labels that Data_Check clears and then sets to ERR or CHK.
    ''' </summary>
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label

#Region "データセット"
    '----------------------------------------------
    'データセット
    '----------------------------------------------
    Private Function Data_Set() As Boolean
        ' Opens its own connection, runs the join from Sql_Select_Set and hands each returned row
        ' to Gamen_Set. It returns True whenever no exception occurs, even if the query finds no
        ' rows, and False after showing the error through JMsgBox.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim result As Boolean = False

        'ｾｯｼｮﾝから取得する項目を入力項目に表示する
        strSQL = Sql_Select_Set()

        Try
            ' Connect sits inside the Try, so a connection failure is reported through JMsgBox and
            ' the Finally still calls Disconnect.
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            dr = db.ExecuteSql2(strSQL, -1)
            '取得
            If dr.HasRows Then
                ' Gamen_Set runs once for each row; with no matching row this method writes
                ' nothing to the page.
                While (dr.Read())
                    Gamen_Set(dr)
                End While
            End If
            result = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before the connection is closed; dr stays Nothing if
            ' ExecuteSql2 never returned.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Works on a connection the caller already holds: it neither connects nor disconnects, and on
    ''' failure it writes an error log line and rethrows, so in practice it either returns True or
    ''' throws.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim result As Boolean = False
        ' The method name is captured once so the error log entry can say where the failure
        ' happened.
        Dim strMsgName As String = Reflection.MethodBase.GetCurrentMethod().Name

        'ｾｯｼｮﾝから取得する項目を入力項目に表示する
        strSQL = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(strSQL, -1)

            '取得
            If dr.HasRows Then
                While (dr.Read())
                    Gamen_Set(dr)
                End While
            End If
            ' With no Finally here, the reader is disposed on the success path at this point and
            ' in the Catch on failure.
            dr.Dispose()
            result = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The log entry combines client address, browser name and version, user ID, page class
            ' name, method name and the exception source and message in the shared format held by
            ' cm.
            Dim remoteIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserClass As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, remoteIpAddress, browserClass, guserid, "J07043F画", strMsgName, ex.Source, ex.Message))
            Throw ex
        End Try
        Return result
    End Function
#End Region
#Region "データアップデート"
    '----------------------------------------------
    'データアップデート(更新)
    '----------------------------------------------
    Private Function Data_Update() As Boolean
        ' Self-contained save: one connection and one transaction around both update statements,
        ' with JMsgBox on any failure; it returns True only after commit.
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim tranFlg As Boolean = False
        Dim result As Boolean = False
        Dim datTemp As Date = DateTime.Now 'システム時刻
        ' The stamp is built before the update statements are generated. The date-time part is 19
        ' characters, so with the three millisecond digits the string is 22 long before it is cut.
        gupdchk(0) = datTemp.ToString("yyyy/MM/dd HH:mm:ss") & datTemp.Millisecond.ToString("000")
        ' Keeps 20 characters, which is the date-time plus the first digit of the millisecond
        ' count padded to 3 digits; 457 ms keeps "4".
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is raised before BeginTransaction, so a failure in Connect skips rollback
            ' and Disconnect, while any later failure rolls back.
            tranFlg = True 'トランザクション開始フラグをON
            db.BeginTransaction()  'トランザクション開始
            strSQL = Sql_Update_Set_01()
            ' A zero from ExecuteSql5 is treated as a concurrent change by another user and aborts
            ' the whole transaction with the return-to-menu message; the same rule applies to the
            ' second statement.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' Commit comes before the stamps are copied, so a failed save leaves gupdchk(1),
            ' gupdchk(2) and Session("UpdChk") at their earlier values, although gupdchk(0)
            ' already holds the new stamp.
            db.CommitTransaction()
            db.Disconnect()
            ' All three slots end up holding the same new stamp, and the array goes back into the
            ' session for the next request.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            result = True
        Catch ex As Exception
            If tranFlg = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Runs the same two updates on the caller's connection. It starts no transaction and neither
    ''' commits nor rolls back, so those steps stay with whoever owns db; errors are logged and
    ''' rethrown.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim result As Boolean = False
        Dim strMsgName As String = Reflection.MethodBase.GetCurrentMethod().Name
        Dim datTemp As Date = DateTime.Now 'システム時刻
        gupdchk(0) = datTemp.ToString("yyyy/MM/dd HH:mm:ss") & datTemp.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            strSQL = Sql_Update_Set_01()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F41C Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' Stamps change only after both updates and the read-back succeed; any exception above
            ' leaves gupdchk(1), gupdchk(2) and the session as they were.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            result = True
        Catch ex As Exception
            Dim remoteIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserClass As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, remoteIpAddress, browserClass, guserid, "J07043F画", strMsgName, ex.Source, ex.Message))
            Throw ex
        End Try
        Return result
    End Function
#End Region
#Region "エラーチェック"
    '----------------------------------------------
    'データエラーチェック
    '----------------------------------------------
    Private Function Data_Check() As Boolean
        ' Clears the 72 marker labels and has ClsCheck rebuild its error rows for this key. It
        ' then marks each of 36 day offsets ERR for a '×' row or CHK for a '△' row, focuses the
        ' first flagged entry and opens the error print window. It returns False only when an
        ' exception reaches the Catch.
        Dim result As Boolean = False
        Dim chkerradd As New ClsCheck

        ' Open runs before the Try, so if it throws, the exception goes to the caller and the
        ' Close in the Finally is not reached.
        chkerradd.Open()
        chkerradd.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chkerradd.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chkerradd.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chkerradd.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        chkerradd.gdiv = gdiv

        Try
            'メッセージエリアクリア  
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

            Dim sTuki As Date           ' 基準日
            Dim nDay As Integer             ' 日付

            Dim sWork As Date           ' 対象日
            ' Holds the first flagged day offset (1 to 36), or 0 when none is flagged. The error
            ' pass sets it first, so any ERR entry wins over an earlier CHK entry: ERR at offset
            ' 12 and CHK at offset 5 gives 12.
            Dim firstFlg As Integer = 0

            ' HJERR消去
            chkerradd.HJERR削()
            chkerradd.HJERRW削()

            ' 処理名セット
            chkerradd.J07043FCHK(0)
            ' HJERR作成
            chkerradd.HJERR作(1)

            sTuki = gﾈﾝﾄﾞ
            ' Both passes map offset n to group (n-1)\9+1 and position (n-1) Mod 9+1, then set the
            ' label pair J{group}0{position}0MK and J{group}0{position}1MK. For example, n = 10
            ' gives J2010MK and J2011MK, and n = 36 gives J4090MK and J4091MK.
            For nDay = 1 To 36
                ' The checked dates run from the day after gﾈﾝﾄﾞ to 36 days after it; gﾈﾝﾄﾞ itself
                ' is never checked.
                sWork = DateAdd("d", nDay, sTuki)
                ' sWork is turned into text by implicit Date-to-String conversion when the filter
                ' is built, so matching TUKI depends on the current culture's date format.
                If chkerradd.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & sWork & "'") = True Then
                    Select Case nDay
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
                    ' The loop counts upward, so the first hit kept here is the smallest offset
                    ' with an error.
                    If firstFlg = 0 Then
                        firstFlg = nDay
                    End If
                End If
            Next

            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            sTuki = gﾈﾝﾄﾞ
            For nDay = 1 To 36
                sWork = DateAdd("d", nDay, sTuki)
                ' This pass calls Exist twice per offset, once for '△' and once for '×'.
                If chkerradd.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & sWork & "'") = True AndAlso Not chkerradd.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & sWork & "'") Then
                    Select Case nDay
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
                    If firstFlg = 0 Then
                        firstFlg = nDay
                    End If
                End If
            Next

            ' ToString("00") pads the offset to two digits: firstFlg 7 gives control ID "J001107".
            ' A value of 0 means nothing was flagged, and focus is left where it was.
            If firstFlg <> 0 Then
                CType(Me.Page.FindControl("J0011" & firstFlg.ToString("00")), System.Web.UI.WebControls.TextBox).Focus() 'エラーが有った場合、最初のエラー日の項目にカーソルを移動する。
            End If

            ' pm is written back into Session("Param") before Window_Open, so the new gikbn1 value
            ' is already stored when the print page is requested.
            pm.gikbn1 = 2
            Session("Param") = pm

            'PRINT
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' The print window is requested whether or not any entry was flagged.
            result = True

        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)
            Exit Try
        Finally
            ' Once Open has succeeded, Close runs on both the success and the failure path.
            chkerradd.Close()
        End Try

        Return result

    End Function
#End Region
#Region "SQL"
    '----------------------------------------------
    ' セレクト文作成
    '----------------------------------------------
    Private Function Sql_Select_Set() As String

        ' Builds one select joining JISY08F41C (tb1) to JISY08F42C (tb2) on NENDO, TCD and HCD.
        ' Every column carries a tb1_ or tb2_ alias, so the two UPDCHK columns stay distinct in
        ' the reader that Gamen_Set receives.
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL = strSQL & " tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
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

        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL = strSQL & ",tb2.UPDCHK as tb2_UPDCHK"
        strSQL = strSQL & " from JISY08F41C as tb1"

        ' The left join keeps the tb1 row when tb2 has no match; the tb2_ columns then come back
        ' as NULL.
        strSQL = strSQL & " left join JISY08F42C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Values are spliced in as text: gﾈﾝﾄﾞ goes in quoted through implicit Date-to-String
        ' conversion, and the two numbers go in unquoted. Because of the HCD range test, an HCD of
        ' 350 returns no row, and Data_Set then returns True without calling Gamen_Set.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   tb1.HCD between 001 and 299"
        strSQL = strSQL & ";"

        ' Assigning to the function name sets the return value.
        Sql_Select_Set = strSQL
    End Function
#End Region
End Class
