Option Explicit On
Option Strict On

Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class J07033F画
    Inherits System.Web.UI.Page

    ' 抽出パラメーター
    Private guserid As String                                 ' ユーザーＩＤ
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gikbn1 As Integer

    Protected WithEvents NENDO As Label
    Protected WithEvents J0151 As TextBox
    ''' <summary>
    ''' Each item has a pair of marker labels, such as J1010MK and J1011MK, and Data_Check always
    ''' gives both the same text.
    ''' </summary>
    Protected WithEvents J1011MK As Label

    ''' <summary>
    ''' Opens and closes its own connection and hands every row to Gamen_Set. Any exception is shown
    ''' with JMsgBox and the result stays False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False
        sqlstr = Sql_Select_Set()
        Try
            '------------------------
            'データベース接続
            '------------------------
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            dr = db.ExecuteSql2(sqlstr, -1)
            '------------------------
            '一覧にデータをセット
            '------------------------
            If dr.HasRows Then
                '取得された全てのレコードを処理
                While dr.Read()
                    ' Rows go to Gamen_Set in read order. With no rows nothing is set and the
                    ' function still returns True.
                    Call Gamen_Set(dr)
                End While
            End If
            db.Disconnect()
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Overload that uses the caller's open connection and leaves it open. On failure it logs the
    ''' client address, browser and user, then rethrows instead of returning False.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim progname As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        sqlstr = Sql_Select_Set()
        Try
            dr = db.ExecuteSql2(sqlstr, -1)
            '------------------------
            '一覧にデータをセット
            '------------------------
            If dr.HasRows Then
                '取得された全てのレコードを処理
                While dr.Read()
                    Call Gamen_Set(dr)
                End While
            End If
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            Dim clientIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim clientBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, clientIpAddress, clientBrowser, guserid, "J07033F画", progname, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Writes both tables in one transaction on its own connection, under one new stamp. It returns
    ''' False and shows the message when either update changes no row or anything else throws.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim sqlstr As String = ""
        Dim db As New OdbcDbIf
        Dim TranStart As Boolean = False
        Dim dtNow As DateTime = DateTime.Now
        ' gupdchk must already hold at least three elements. This line runs before the Try, so
        ' Nothing or a shorter array throws to the caller instead of reaching JMsgBox.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & CStr(dtNow.Millisecond)
        ' The stamp is 19 characters of date and time plus the unpadded millisecond count, so it
        ' is always at least 20 long and Substring cannot throw. Cutting at 20 keeps only the
        ' leading millisecond digit: 457 ms ends in ss4, and 7 ms ends in ss7. The "/" in the
        ' format is the current culture's date separator, so the 19-character part holds only for
        ' one-character separators.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            '------------------------
            'データベース接続
            '------------------------
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' This is set right after Connect so the catch rolls back and disconnects only once a
            ' connection exists. A failure inside Connect skips both.
            TranStart = True
            '------------------------
            'ＤＢ更新
            '------------------------
            db.BeginTransaction()
            sqlstr = Sql_Update_Set_01()
            ' A zero affected-row count is taken as another user having saved first. Throwing
            ' sends control to the catch, which rolls back, so neither table keeps a partial
            ' write.
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sqlstr = Sql_Update_Set_02()
            ' This is the same test for the second table. A zero here also undoes the first
            ' table's update through the rollback.
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '２ページシートが同じデータを持っているので
            '更新タイミングは同じものとする
            db.CommitTransaction()
            db.Disconnect()
            ' The other two slots get the stamp only after commit, so Session("UpdChk") is
            ' replaced only when both tables were written.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            If TranStart = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Overload for a connection and transaction owned by the caller. It never commits, rolls back
    ''' or disconnects, and it rethrows after logging, so the caller has to roll back.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim sqlstr As String = ""
        Dim progname As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim dtNow As DateTime = DateTime.Now
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & CStr(dtNow.Millisecond)
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            '------------------------
            'ＤＢ更新
            '------------------------
            sqlstr = Sql_Update_Set_01()
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sqlstr = Sql_Update_Set_02()
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '２ページシートが同じデータを持っているので
            '更新タイミングは同じものとする
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            Dim clientIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim clientBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, clientIpAddress, clientBrowser, guserid, "J07033F画", progname, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Clears the markers and runs the check. It then marks each of the 36 items ERR or CHK from
    ''' HJERR, focuses the first flagged input and opens the error report. True means the check ran,
    ''' whatever it found.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False
        Dim c As New ClsCheck
        Dim ercd As Integer = 0
        Dim x As Integer = 0
        Dim datap As System.Web.UI.WebControls.TextBox
        Dim tuki As Date
        Dim dd As Date
        c.Open()
        ' The checker gets the same extraction parameters as this page, so its work and the HJERR
        ' rows read below use the same keys.
        c.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        c.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        c.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        c.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        c.gdiv = gdiv
        Try
            ' Every marker is cleared first so an ERR or CHK from an earlier check does not stay
            ' on an item that now passes.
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


            'ERRポイントの削除
            c.HJERR削()
            c.HJERRW削()
            c.J07033FCHK(0)
            'errセット
            c.HJERR作(1)

            tuki = gﾈﾝﾄﾞ

            ' エラーセット
            For x = 1 To 36
                ' Index x maps to the day gﾈﾝﾄﾞ + x and to the label pair of group (x - 1) \ 9 +
                ' 1, item (x - 1) Mod 9 + 1. For example, x = 22 is group 3, item 4, which is
                ' J3040MK and J3041MK.
                dd = DateAdd("d", CDbl(x), tuki)

                ' dd is joined in through the default Date-to-String conversion, so the TUKI text
                ' compared here follows the current culture's date format.
                If c.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & dd & "'") = True Then
                    Select Case x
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
                    If ercd = 0 Then
                        ercd = x
                    End If
                End If
            Next

            ' tuki is reset to the same base before the warning pass, so both passes cover the
            ' days gﾈﾝﾄﾞ + 1 through gﾈﾝﾄﾞ + 36.
            tuki = gﾈﾝﾄﾞ

            ' warnセット
            For x = 1 To 36
                dd = DateAdd("d", CDbl(x), tuki)

                If c.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & dd & "'") = True Then
                    Select Case x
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
                    ' ercd keeps the first error index whenever there is one, because the error
                    ' pass filled it first. Only when there are no errors does it take the first
                    ' warning index.
                    If ercd = 0 Then
                        ercd = x
                    End If
                End If
            Next

            ' エラーフォーカス設定

            If ercd <> 0 Then
                ' The input ID is J0011 plus ercd as two digits, so ercd 5 gives J001105. When no
                ' control has that ID, FindControl returns Nothing and focus is left as it is.
                datap = CType(Me.Page.FindControl("J0011" & ercd.ToString("00")), Global.System.Web.UI.WebControls.TextBox)
                If datap IsNot Nothing Then
                    datap.Focus()
                End If
            End If

            ' pm is put into Session after gikbn1 is set, so the report page reads this value. The
            ' report opens even when nothing was flagged.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True

        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)

        Finally
            ' Close runs in Finally so the checker is closed whether the check succeeds or throws.
            c.Close()
        End Try
    End Function
    ''' <summary>
    ''' Builds the select for Data_Set from the page's extraction fields. The Date and Integer
    ''' values are joined straight into the text.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sqlstr As String = ""
        sqlstr = "select "
        sqlstr = sqlstr & " tb1.DIV as tb1_DIV"                                    '    DIV
        sqlstr = sqlstr & ",tb1.NENDO as tb1_NENDO"                                    '    年度
        sqlstr = sqlstr & ",tb1.TCD as tb1_TCD"                                    '    都道府県番号
        sqlstr = sqlstr & ",tb1.HCD as tb1_HCD"                                    '    保険者番号
        sqlstr = sqlstr & ",tb1.J0011 as tb1_J0011"                                '入力１
        sqlstr = sqlstr & ",tb1.J0012 as tb1_J0012"                                '入力２
        sqlstr = sqlstr & ",tb1.J0014 as tb1_J0014"                                '問合せ
        sqlstr = sqlstr & ",tb1.J0015 as tb1_J0015"                                '押印
        sqlstr = sqlstr & ",tb1.J0016 as tb1_J0016"                                '点検者
        sqlstr = sqlstr & ",tb1.J0001 as tb1_J0001"                                '点検日
        sqlstr = sqlstr & ",tb1.J0010 as tb1_J0010"                                '部署
        sqlstr = sqlstr & ",tb1.J0013 as tb1_J0013"                                '内容
        sqlstr = sqlstr & ",tb1.J0017 as tb1_J0017"                                '表記がない
        sqlstr = sqlstr & ",tb1.J0018 as tb1_J0018"                                '相談
        sqlstr = sqlstr & ",tb1.J0019 as tb1_J0019"                                '返戻・査定等
        sqlstr = sqlstr & ",tb2.J0151 as tb2_J0151"                                '内容
        sqlstr = sqlstr & ",tb2.J1501 as tb2_J1501"                                '抑制（実）
        sqlstr = sqlstr & ",tb2.J1502 as tb2_J1502"                                '抑制（床）
        sqlstr = sqlstr & ",tb2.J1503 as tb2_J1503"                                '抑制（他）
        sqlstr = sqlstr & ",tb2.J1504 as tb2_J1504"                                '抑制（計）
        sqlstr = sqlstr & ",tb2.J1505 as tb2_J1505"                                '非抑制
        sqlstr = sqlstr & ",tb2.J1506 as tb2_J1506"                                '国調
        sqlstr = sqlstr & ",tb2.J1508 as tb2_J1508"                                '基礎ｸﾗｯｸ
        sqlstr = sqlstr & ",tb2.J1509 as tb2_J1509"                                '手数料
        sqlstr = sqlstr & ",tb2.J2501 as tb2_J2501"                                '抑制（実）
        sqlstr = sqlstr & ",tb2.J2502 as tb2_J2502"                                '抑制（床）
        sqlstr = sqlstr & ",tb2.J2503 as tb2_J2503"                                '抑制（他）
        sqlstr = sqlstr & ",tb2.J2504 as tb2_J2504"                                '抑制（計）
        sqlstr = sqlstr & ",tb2.J2505 as tb2_J2505"                                '非抑制
        sqlstr = sqlstr & ",tb2.J2506 as tb2_J2506"                                '国調
        sqlstr = sqlstr & ",tb2.J2508 as tb2_J2508"                                '基礎ｸﾗｯｸ
        sqlstr = sqlstr & ",tb2.J2509 as tb2_J2509"                                '手数料
        ' Groups 3 and 4 have no 06 column, which matches the text boxes declared for them.
        sqlstr = sqlstr & ",tb2.J3501 as tb2_J3501"                                '抑制（実）
        sqlstr = sqlstr & ",tb2.J3502 as tb2_J3502"                                '抑制（床）
        sqlstr = sqlstr & ",tb2.J3503 as tb2_J3503"                                '抑制（他）
        sqlstr = sqlstr & ",tb2.J3504 as tb2_J3504"                                '抑制（計）
        sqlstr = sqlstr & ",tb2.J3505 as tb2_J3505"                                '非抑制
        sqlstr = sqlstr & ",tb2.J3508 as tb2_J3508"                                '基礎ｸﾗｯｸ
        sqlstr = sqlstr & ",tb2.J3509 as tb2_J3509"                                '手数料
        sqlstr = sqlstr & ",tb2.J4501 as tb2_J4501"                                '抑制（実）
        sqlstr = sqlstr & ",tb2.J4502 as tb2_J4502"                                '抑制（床）
        sqlstr = sqlstr & ",tb2.J4503 as tb2_J4503"                                '抑制（他）
        sqlstr = sqlstr & ",tb2.J4504 as tb2_J4504"                                '抑制（計）
        sqlstr = sqlstr & ",tb2.J4505 as tb2_J4505"                                '非抑制
        sqlstr = sqlstr & ",tb2.J4508 as tb2_J4508"                                '基礎ｸﾗｯｸ
        sqlstr = sqlstr & ",tb2.J4509 as tb2_J4509"                                '手数料
        sqlstr = sqlstr & ",tb1.UPDCHK as tb1_UPDCHK"                               'UPDCHK
        sqlstr = sqlstr & ",tb2.UPDCHK as tb2_UPDCHK"                               'UPDCHK
        sqlstr = sqlstr & " from JISY08F31C as tb1"
        ' A row in JISY08F31C is required. When JISY08F32C has no row with the same NENDO, TCD and
        ' HCD, every tb2 column comes back null.
        sqlstr = sqlstr & " left join JISY08F32C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gﾈﾝﾄﾞ is a Date joined through the default string conversion, so the quoted literal
        ' compared with NENDO follows the current culture's date format.
        sqlstr = sqlstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sqlstr = sqlstr & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        sqlstr = sqlstr & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' 001 and 299 are numeric literals, so an HCD outside 1 to 299 returns no row and Data_Set
        ' sets nothing.
        sqlstr = sqlstr & "  and   tb1.HCD between 001 and 299"
        sqlstr = sqlstr & ";"
        Return sqlstr
    End Function
End Class
