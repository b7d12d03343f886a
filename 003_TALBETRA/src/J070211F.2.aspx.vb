Imports System.Data.Odbc
Partial Public Class J070211F画
    Inherits System.Web.UI.Page

    Private Function Data_Set() As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        Dim db As New OdbcDbIf        '当システムはOracle(Odbc),他システムは注文住宅SQL
        Dim ret As Boolean = False

        strSQL = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then

                Do While dr.Read()
                    '---------------
                    '画面セット
                    '---------------
                    Call Gamen_Set(dr)

                Loop

            End If

            db.Disconnect()
            dr.Dispose()

            ret = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)

        End Try

        Return ret
    End Function
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        Dim ret As Boolean = False
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name 'メッセージ編集用
        strSQL = Sql_Select_Set()

        Try
            '-------------------------
            'データ検索
            '-------------------------
            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then

                Do While dr.Read()
                    '---------------
                    '画面セット
                    '---------------
                    Call Gamen_Set(dr)

                Loop

            End If
            dr.Dispose()

            ret = True

        Catch ex As Exception
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim bw As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, bw, guserid, "J070211F画", msg, ex.Source, ex.Message))
            Throw ex

        End Try

        Return ret
    End Function
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""

        Dim db As New OdbcDbIf        '当システムはOracle(Odbc),他システムは注文住宅SQL
        Dim bOpen As Boolean = False '処理中に例外が発生した場合のデータベースクローズ用(true:open済み)
        Dim ret As Boolean = False

        '更新チェック項目設定
        Dim dtmMySystemSeconds As System.DateTime = System.DateTime.Now
        gupdchk(0) = dtmMySystemSeconds.ToString("yyyy/MM/dd HH:mm:ss") & dtmMySystemSeconds.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20) 'ミリ秒除く
        Try

            db.Connect("kokuho", "kokuho", "kokuho", -1)
            bOpen = True '以降、例外が発生した場合データベースクローズ必要

            db.BeginTransaction()
            'JISY08KF721の更新
            strSQL = Sql_Update_Set_01()
            '排他チェックＮＧの場合終了
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            'JISY08KF722の更新
            strSQL = Sql_Update_Set_02()
            '排他チェックＮＧの場合終了
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()

            db.Disconnect()
            '更新チェック項目設定
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            ret = True

        Catch ex As Exception
            If bOpen = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)

        End Try

        Return ret

    End Function
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim ret As Boolean = False
        Dim msg As String
        msg = System.Reflection.MethodBase.GetCurrentMethod().Name 'メッセージ編集用

        '更新チェック項目設定
        Dim dtmMySystemSeconds As System.DateTime = System.DateTime.Now
        gupdchk(0) = dtmMySystemSeconds.ToString("yyyy/MM/dd HH:mm:ss") & dtmMySystemSeconds.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20) 'ミリ秒除く
        Try
            'JISY08KF721の更新
            strSQL = Sql_Update_Set_01()
            '排他チェックＮＧの場合終了
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            'JISY08KF722の更新
            strSQL = Sql_Update_Set_02()
            '排他チェックＮＧの場合終了
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック項目設定
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            ret = True

        Catch ex As Exception
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim bw As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, bw, guserid, "J070211F画", msg, ex.Source, ex.Message))
            Throw ex

        End Try

        Return ret

    End Function
    '******************************************************************************
    'データチェック処理
    '******************************************************************************
    Private Function Data_Check() As Boolean
        '----------------------
        '変数
        '----------------------
        Dim ret As Boolean = False
        Dim clschk As New ClsCheck
        clschk.Open()

        Dim OdrCHK_End As Integer

        'チェッククラスにパラメータ値を渡す
        clschk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clschk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clschk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clschk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clschk.gdiv = gdiv

        Try
            '受診年月日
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

            Dim I As Integer
            Dim s_DATE As DateTime
            Dim e_DATE As DateTime

            OdrCHK_End = 0

            '************************************************
            '分類4エラー情報を削除
            '************************************************
            clschk.HJERR削()
            clschk.HJERRW削()
            '************************************************
            '分類6エラー情報を登録
            '************************************************
            clschk.J070211FCHK(0, gskbn1)
            clschk.HJERR作(1)

            '################################################################################
            '### 正誤に'×'が存在する場合、該当テキストボックスにERRを設定
            '################################################################################
            s_DATE = gﾈﾝﾄﾞ

            For I = 1 To 60
                e_DATE = DateAdd("d", I, s_DATE)
                If clschk.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & e_DATE & "'") = True Then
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
                    If OdrCHK_End = 0 Then OdrCHK_End = I
                End If
            Next

            '################################################################################
            '### 正誤に'△'が存在する場合、該当テキストボックスにＣＨＫを設定
            '################################################################################
            s_DATE = gﾈﾝﾄﾞ

            For I = 1 To 60
                e_DATE = DateAdd("d", I, s_DATE)
                If clschk.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & e_DATE & "'") = True Then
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
                    If OdrCHK_End = 0 Then OdrCHK_End = I
                End If
            Next

            '--------------------------------------------
            '最初にERR又は、ＣＨＫの場合、その日付にフォーカス
            '--------------------------------------------
            If OdrCHK_End <> 0 Then
                CType(Page.FindControl("J0011" & OdrCHK_End.ToString("00")), TextBox).Focus()
            End If

            pm.gikbn1 = 2
            Session("Param") = pm

            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ret = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            clschk.Close()
        End Try

        Return ret
    End Function


    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""

        '''SQL文の編集
        strSQL = "select "

        strSQL += " tb1.DIV as tb1_DIV"
        strSQL += ",tb1.NENDO as tb1_NENDO"                 '対象年度
        strSQL += ",tb1.TCD as tb1_TCD"                  '都道府県
        strSQL += ",tb1.HCD as tb1_HCD"                  '保険者番号
        strSQL += ",tb1.J0011 as tb1_J0011"            'J0011 受診日
        strSQL += ",tb1.J0012 as tb1_J0012"            'J0012 受診券整理番号
        strSQL += ",tb1.J0014 as tb1_J0014"            'J0014 対象者氏名
        strSQL += ",tb1.J0015 as tb1_J0015"            'J0015 対象者生年月日
        strSQL += ",tb1.J0016 as tb1_J0016"            'J0016 性別
        strSQL += ",tb1.J0001 as tb1_J0001"            'J0001 対象者整理番号
        strSQL += ",tb1.J0010 as tb1_J0010"            'J0010 レセプト種別
        strSQL += ",tb1.J0013 as tb1_J0013"            'J0013 通番
        strSQL += ",tb1.J0017 as tb1_J0017"            'J0017 事業所番号
        strSQL += ",tb1.J0018 as tb1_J0018"            'J0018 事業所名称
        strSQL += ",tb1.J0019 as tb1_J0019"            'J0019 被保険者番号

        strSQL += ",tb2.J0151 as tb2_J0151"            'J0151 異動事由1
        strSQL += ",tb2.J1501 as tb2_J1501"            'J1501 ①日
        strSQL += ",tb2.J1502 as tb2_J1502"            'J1502 ①指導ＰＴ数
        strSQL += ",tb2.J1503 as tb2_J1503"            'J1503 ①栄養ＰＴ数
        strSQL += ",tb2.J1504 as tb2_J1504"            'J1504 ①服薬支援ＰＴ数
        strSQL += ",tb2.J1505 as tb2_J1505"            'J1505 ①ヘルパーＰＴ数
        strSQL += ",tb2.J1506 as tb2_J1506"            'J1506 ①歯科衛生士ＰＴ数
        strSQL += ",tb2.J1508 as tb2_J1508"            'J1508 ①内容
        strSQL += ",tb2.J1509 as tb2_J1509"            'J1509 ①実施時間
        strSQL += ",tb2.J2501 as tb2_J2501"            'J2501 ②日
        strSQL += ",tb2.J2502 as tb2_J2502"            'J2502 ②指導ＰＴ数
        strSQL += ",tb2.J2503 as tb2_J2503"            'J2503 ②栄養ＰＴ数
        strSQL += ",tb2.J2504 as tb2_J2504"            'J2504 ②服薬支援ＰＴ数
        strSQL += ",tb2.J2505 as tb2_J2505"            'J2505 ②ヘルパーＰＴ数
        strSQL += ",tb2.J2506 as tb2_J2506"            'J2506 ②歯科衛生士ＰＴ数
        strSQL += ",tb2.J2508 as tb2_J2508"            'J2508 ②内容
        strSQL += ",tb2.J2509 as tb2_J2509"            'J2509 ②実施時間
        strSQL += ",tb2.J3501 as tb2_J3501"            'J3501 ③日
        strSQL += ",tb2.J3502 as tb2_J3502"            'J3502 ③指導ＰＴ数
        strSQL += ",tb2.J3503 as tb2_J3503"            'J3503 ③栄養ＰＴ数
        strSQL += ",tb2.J3504 as tb2_J3504"            'J3504 ③服薬支援ＰＴ数
        strSQL += ",tb2.J3505 as tb2_J3505"            'J3505 ③ヘルパーＰＴ数
        strSQL += ",tb2.J3508 as tb2_J3508"            'J3508 ③内容
        strSQL += ",tb2.J3509 as tb2_J3509"            'J3509 ③実施時間
        strSQL += ",tb2.J4501 as tb2_J4501"            'J4501 ④日
        strSQL += ",tb2.J4502 as tb2_J4502"            'J4502 ④指導ＰＴ数
        strSQL += ",tb2.J4503 as tb2_J4503"            'J4503 ④栄養ＰＴ数
        strSQL += ",tb2.J4504 as tb2_J4504"            'J4504 ④服薬支援ＰＴ数
        strSQL += ",tb2.J4505 as tb2_J4505"            'J4505 ④ヘルパーＰＴ数
        strSQL += ",tb2.J4508 as tb2_J4508"            'J4508 ④内容
        strSQL += ",tb2.J4509 as tb2_J4509"            'J4509 ④実施時間

        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"

        strSQL += ",tb2.UPDCHK as tb2_UPDCHK"

        strSQL += " from JISY08KF721 as tb1"
        strSQL += " left join JISY08KF722 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.KBN =  tb2.KBN"
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
             & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" _
            & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
            & "  and   tb1.HCD between 300 and 887" _
            & "   and   tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"
        strSQL += ";"

        Return strSQL

    End Function


End Class
