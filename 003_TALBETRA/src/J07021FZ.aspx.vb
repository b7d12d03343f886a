Imports System.Data.Common
Imports System.Data.Odbc
Imports System.IO.Path
Imports System.Web.HttpContext
Imports System.Web.Script.Serialization
Imports System.Web.Services
Imports System.Web.UI.WebControls
Imports TALBETRA.J07021FZ_CLS
Imports TALBETRA.J07021FZ_DB
Partial Public Class J07021FZ画
    Inherits System.Web.UI.Page
    '2019/12/17 ADD STR 
    '処理概要:共国データへの誤り確認を行う機能
    '引数
    '戻り値: True=データあり,False=データなし
    '機能説明
    '概　要:当画面入力項目より、主キー情報を取得し、対象テーブルへ読込む
    '   :一致データを当画面にセットする。
    '備　考:
    Private Function Data_Set() As Boolean

        Dim reader As OdbcDataReader = Nothing
        Dim SqlState As String = ""
        Dim cn As New OdbcDbIf
        Dim FncRtn As Boolean = False

        SqlState = Sql_Select_Set()

        '閉塞・休止・廃止状況画面の廃止・休止データ読込
        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            reader = cn.ExecuteSql2(SqlState, -1)
            If (reader.HasRows) Then
                While (reader.Read())
                    Gamen_Set(reader)
                End While
            End If
            cn.Disconnect()
            reader.Dispose()
            FncRtn = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        End Try

        Return FncRtn
    End Function
    '処理概要:共国データへの誤り確認を行う機能
    '引数
    '戻り値: True=データあり,False=データなし
    '機能説明
    '概　要:当画面入力項目より、主キー情報を取得し、対象テーブルへ読込む
    '   :一致データを当画面にセットする。
    '備　考:
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        Dim reader As OdbcDataReader = Nothing
        Dim SqlState As String = ""
        Dim FncRtn As Boolean = False
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        'SQL文の取得
        SqlState = Sql_Select_Set()

        '閉塞・休止・廃止状況画面の廃止・休止データ読込
        Try
            reader = db.ExecuteSql2(SqlState, -1)
            If (reader.HasRows) Then
                While (reader.Read())
                    Gamen_Set(reader)
                End While
            End If
            reader.Dispose()
            FncRtn = True

        Catch ex As Exception
            Dim host As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(
                String.Format(cm.ErrorLogMessageFormat, host, browser, guserid, "J07021FZ画",
                              MethodName, ex.Source, ex.Message))
            Throw ex
        End Try

        Return FncRtn
    End Function


    '処理概要:更新チェック情報取得機能
    '引数    :
    '戻り値  : True(チェックOK),False（更新した人がいる）
    '機能説明
    '概　要:当画面入力項目をキーに一覧テーブルから更新チェック情報取得する。
    '備　考:
    Private Function Data_Update() As Boolean
        Dim SqlState As String = ""
        Dim cn As New OdbcDbIf
        Dim TransFlg As Boolean = False
        Dim FncRtn As Boolean = False

        '更新日付設定
        Dim dtnow As DateTime = DateTime.Now
        gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            '接続文字列をWebconfigから取得する場合：カッコ内なし（共通）
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            TransFlg = True

            'トランザクション開始
            cn.BeginTransaction()

            '申請情報更新
            SqlState = Sql_Update_Set_01()
            If cn.ExecuteSql5(SqlState, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '通知登録等情報更新
            SqlState = Sql_Update_Set_02()
            If cn.ExecuteSql5(SqlState, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'トランザクション終了
            cn.CommitTransaction()
            cn.Disconnect()

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            FncRtn = True

        Catch ex As Exception
            If (TransFlg) Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return FncRtn
    End Function


    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim SqlState As String = ""
        Dim FncRtn As Boolean = False
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '更新日付設定
        Dim dtnow As DateTime = DateTime.Now
        gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try

            '申請情報更新
            SqlState = Sql_Update_Set_01()
            If db.ExecuteSql5(SqlState, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '通知登録等情報更新
            SqlState = Sql_Update_Set_02()
            If db.ExecuteSql5(SqlState, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            FncRtn = True

        Catch ex As Exception
            Dim host As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(
                String.Format(cm.ErrorLogMessageFormat, host, browser, guserid, "J07021FZ画",
                              MethodName, ex.Source, ex.Message))
            Throw ex
        End Try
        Return FncRtn
    End Function

    '2019/12/17 ADD END 

    Private Function Data_Check() As Boolean
        Dim rtn As Boolean = False
        Dim ck As New ClsCheck
        Dim kotoDate As Date
        Dim serchDate As Date
        Dim Firsterr As Integer
        ck.Open()

        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ

        ck.gdiv = gdiv

        Try

            J1010MK.Text = "" '2019/06/03 ADD 
            J1020MK.Text = "" '2019/06/03 ADD 
            J1030MK.Text = "" '2019/06/03 ADD 
            J1040MK.Text = "" '2019/06/03 ADD 
            J1050MK.Text = "" '2019/06/03 ADD 
            J1060MK.Text = "" '2019/06/03 ADD 
            J1070MK.Text = "" '2019/06/03 ADD 
            J1080MK.Text = "" '2019/06/03 ADD 
            J1090MK.Text = "" '2019/06/03 ADD 
            J1100MK.Text = "" '2019/06/03 ADD 
            J1110MK.Text = "" '2019/06/03 ADD 
            J1120MK.Text = "" '2019/06/03 ADD 
            J1130MK.Text = "" '2019/06/03 ADD 
            J1140MK.Text = "" '2019/06/03 ADD 
            J1150MK.Text = "" '2019/06/03 ADD 
            J1011MK.Text = "" '2019/06/03 ADD 
            J1021MK.Text = "" '2019/06/03 ADD 
            J1031MK.Text = "" '2019/06/03 ADD 
            J1041MK.Text = "" '2019/06/03 ADD 
            J1051MK.Text = "" '2019/06/03 ADD 
            J1061MK.Text = "" '2019/06/03 ADD 
            J1071MK.Text = "" '2019/06/03 ADD 
            J1081MK.Text = "" '2019/06/03 ADD 
            J1091MK.Text = "" '2019/06/03 ADD 
            J1101MK.Text = "" '2019/06/03 ADD 
            J1111MK.Text = "" '2019/06/03 ADD 
            J1121MK.Text = "" '2019/06/03 ADD 
            J1131MK.Text = "" '2019/06/03 ADD 
            J1141MK.Text = "" '2019/06/03 ADD 
            J1151MK.Text = "" '2019/06/03 ADD 
            J2010MK.Text = "" '2019/06/03 ADD 
            J2020MK.Text = "" '2019/06/03 ADD 
            J2030MK.Text = "" '2019/06/03 ADD 
            J2040MK.Text = "" '2019/06/03 ADD 
            J2050MK.Text = "" '2019/06/03 ADD 
            J2060MK.Text = "" '2019/06/03 ADD 
            J2070MK.Text = "" '2019/06/03 ADD 
            J2080MK.Text = "" '2019/06/03 ADD 
            J2090MK.Text = "" '2019/06/03 ADD 
            J2100MK.Text = "" '2019/06/03 ADD 
            J2110MK.Text = "" '2019/06/03 ADD 
            J2120MK.Text = "" '2019/06/03 ADD 
            J2130MK.Text = "" '2019/06/03 ADD 
            J2140MK.Text = "" '2019/06/03 ADD 
            J2150MK.Text = "" '2019/06/03 ADD 
            J2011MK.Text = "" '2019/06/03 ADD 
            J2021MK.Text = "" '2019/06/03 ADD 
            J2031MK.Text = "" '2019/06/03 ADD 
            J2041MK.Text = "" '2019/06/03 ADD 
            J2051MK.Text = "" '2019/06/03 ADD 
            J2061MK.Text = "" '2019/06/03 ADD 
            J2071MK.Text = "" '2019/06/03 ADD 
            J2081MK.Text = "" '2019/06/03 ADD 
            J2091MK.Text = "" '2019/06/03 ADD 
            J2101MK.Text = "" '2019/06/03 ADD 
            J2111MK.Text = "" '2019/06/03 ADD 
            J2121MK.Text = "" '2019/06/03 ADD 
            J2131MK.Text = "" '2019/06/03 ADD 
            J2141MK.Text = "" '2019/06/03 ADD 
            J2151MK.Text = "" '2019/06/03 ADD 
            J3010MK.Text = "" '2019/06/03 ADD 
            J3020MK.Text = "" '2019/06/03 ADD 
            J3030MK.Text = "" '2019/06/03 ADD 
            J3040MK.Text = "" '2019/06/03 ADD 
            J3050MK.Text = "" '2019/06/03 ADD 
            J3060MK.Text = "" '2019/06/03 ADD 
            J3070MK.Text = "" '2019/06/03 ADD 
            J3080MK.Text = "" '2019/06/03 ADD 
            J3090MK.Text = "" '2019/06/03 ADD 
            J3100MK.Text = "" '2019/06/03 ADD 
            J3110MK.Text = "" '2019/06/03 ADD 
            J3120MK.Text = "" '2019/06/03 ADD 
            J3130MK.Text = "" '2019/06/03 ADD 
            J3140MK.Text = "" '2019/06/03 ADD 
            J3150MK.Text = "" '2019/06/03 ADD 
            J3011MK.Text = "" '2019/06/03 ADD 
            J3021MK.Text = "" '2019/06/03 ADD 
            J3031MK.Text = "" '2019/06/03 ADD 
            J3041MK.Text = "" '2019/06/03 ADD 
            J3051MK.Text = "" '2019/06/03 ADD 
            J3061MK.Text = "" '2019/06/03 ADD 
            J3071MK.Text = "" '2019/06/03 ADD 
            J3081MK.Text = "" '2019/06/03 ADD 
            J3091MK.Text = "" '2019/06/03 ADD 
            J3101MK.Text = "" '2019/06/03 ADD 
            J3111MK.Text = "" '2019/06/03 ADD 
            J3121MK.Text = "" '2019/06/03 ADD 
            J3131MK.Text = "" '2019/06/03 ADD 
            J3141MK.Text = "" '2019/06/03 ADD 
            J3151MK.Text = "" '2019/06/03 ADD 
            J4010MK.Text = "" '2019/06/03 ADD 
            J4020MK.Text = "" '2019/06/03 ADD 
            J4030MK.Text = "" '2019/06/03 ADD 
            J4040MK.Text = "" '2019/06/03 ADD 
            J4050MK.Text = "" '2019/06/03 ADD 
            J4060MK.Text = "" '2019/06/03 ADD 
            J4070MK.Text = "" '2019/06/03 ADD 
            J4080MK.Text = "" '2019/06/03 ADD 
            J4090MK.Text = "" '2019/06/03 ADD 
            J4100MK.Text = "" '2019/06/03 ADD 
            J4110MK.Text = "" '2019/06/03 ADD 
            J4120MK.Text = "" '2019/06/03 ADD 
            J4130MK.Text = "" '2019/06/03 ADD 
            J4140MK.Text = "" '2019/06/03 ADD 
            J4150MK.Text = "" '2019/06/03 ADD 
            J4011MK.Text = "" '2019/06/03 ADD 
            J4021MK.Text = "" '2019/06/03 ADD 
            J4031MK.Text = "" '2019/06/03 ADD 
            J4041MK.Text = "" '2019/06/03 ADD 
            J4051MK.Text = "" '2019/06/03 ADD 
            J4061MK.Text = "" '2019/06/03 ADD 
            J4071MK.Text = "" '2019/06/03 ADD 
            J4081MK.Text = "" '2019/06/03 ADD 
            J4091MK.Text = "" '2019/06/03 ADD 
            J4101MK.Text = "" '2019/06/03 ADD 
            J4111MK.Text = "" '2019/06/03 ADD 
            J4121MK.Text = "" '2019/06/03 ADD 
            J4131MK.Text = "" '2019/06/03 ADD 
            J4141MK.Text = "" '2019/06/03 ADD 
            J4151MK.Text = "" '2019/06/03 ADD 

            Firsterr = 0

            ck.HJERR削()
            ck.HJERRW削()
            ck.J07021FZCHK(0)
            ck.HJERR作(1)

            kotoDate = gﾈﾝﾄﾞ
            For i = 1 To 60
                serchDate = DateAdd("d", i, kotoDate)
                If ck.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '" & "×" & "' And TUKI ='" & serchDate & "'") Then
                    Select Case i
                        Case = 1

                            J1010MK.Text = "ERR" '2019/05/15 ADD
                            J1011MK.Text = "ERR" '2019/05/15 ADD
                        Case = 2

                            J1020MK.Text = "ERR" '2019/05/15 ADD
                            J1021MK.Text = "ERR" '2019/05/15 ADD
                        Case = 3

                            J1030MK.Text = "ERR" '2019/05/15 ADD
                            J1031MK.Text = "ERR" '2019/05/15 ADD
                        Case = 4

                            J1040MK.Text = "ERR" '2019/05/15 ADD
                            J1041MK.Text = "ERR" '2019/05/15 ADD
                        Case = 5

                            J1050MK.Text = "ERR" '2019/05/15 ADD
                            J1051MK.Text = "ERR" '2019/05/15 ADD
                        Case = 6

                            J1060MK.Text = "ERR" '2019/05/15 ADD
                            J1061MK.Text = "ERR" '2019/05/15 ADD
                        Case = 7

                            J1070MK.Text = "ERR" '2019/05/15 ADD
                            J1071MK.Text = "ERR" '2019/05/15 ADD
                        Case = 8

                            J1080MK.Text = "ERR" '2019/05/15 ADD
                            J1081MK.Text = "ERR" '2019/05/15 ADD
                        Case = 9

                            J1090MK.Text = "ERR" '2019/05/15 ADD
                            J1091MK.Text = "ERR" '2019/05/15 ADD
                        Case = 10

                            J1100MK.Text = "ERR" '2019/05/15 ADD
                            J1101MK.Text = "ERR" '2019/05/15 ADD
                        Case = 11

                            J1110MK.Text = "ERR" '2019/05/15 ADD
                            J1111MK.Text = "ERR" '2019/05/15 ADD
                        Case = 12

                            J1120MK.Text = "ERR" '2019/05/15 ADD
                            J1121MK.Text = "ERR" '2019/05/15 ADD
                        Case = 13

                            J1130MK.Text = "ERR" '2019/05/15 ADD
                            J1131MK.Text = "ERR" '2019/05/15 ADD
                        Case = 14

                            J1140MK.Text = "ERR" '2019/05/15 ADD
                            J1141MK.Text = "ERR" '2019/05/15 ADD
                        Case = 15

                            J1150MK.Text = "ERR" '2019/05/15 ADD
                            J1151MK.Text = "ERR" '2019/05/15 ADD
                        Case = 16

                            J2010MK.Text = "ERR" '2019/05/15 ADD
                            J2011MK.Text = "ERR" '2019/05/15 ADD
                        Case = 17

                            J2020MK.Text = "ERR" '2019/05/15 ADD
                            J2021MK.Text = "ERR" '2019/05/15 ADD
                        Case = 18

                            J2030MK.Text = "ERR" '2019/05/15 ADD
                            J2031MK.Text = "ERR" '2019/05/15 ADD
                        Case = 19

                            J2040MK.Text = "ERR" '2019/05/15 ADD
                            J2041MK.Text = "ERR" '2019/05/15 ADD
                        Case = 20

                            J2050MK.Text = "ERR" '2019/05/15 ADD
                            J2051MK.Text = "ERR" '2019/05/15 ADD
                        Case = 21

                            J2060MK.Text = "ERR" '2019/05/15 ADD
                            J2061MK.Text = "ERR" '2019/05/15 ADD
                        Case = 22

                            J2070MK.Text = "ERR" '2019/05/15 ADD
                            J2071MK.Text = "ERR" '2019/05/15 ADD
                        Case = 23

                            J2080MK.Text = "ERR" '2019/05/15 ADD
                            J2081MK.Text = "ERR" '2019/05/15 ADD
                        Case = 24

                            J2090MK.Text = "ERR" '2019/05/15 ADD
                            J2091MK.Text = "ERR" '2019/05/15 ADD
                        Case = 25

                            J2100MK.Text = "ERR" '2019/05/15 ADD
                            J2101MK.Text = "ERR" '2019/05/15 ADD
                        Case = 26

                            J2110MK.Text = "ERR" '2019/05/15 ADD
                            J2111MK.Text = "ERR" '2019/05/15 ADD
                        Case = 27

                            J2120MK.Text = "ERR" '2019/05/15 ADD
                            J2121MK.Text = "ERR" '2019/05/15 ADD
                        Case = 28

                            J2130MK.Text = "ERR" '2019/05/15 ADD
                            J2131MK.Text = "ERR" '2019/05/15 ADD
                        Case = 29

                            J2140MK.Text = "ERR" '2019/05/15 ADD
                            J2141MK.Text = "ERR" '2019/05/15 ADD
                        Case = 30

                            J2150MK.Text = "ERR" '2019/05/15 ADD
                            J2151MK.Text = "ERR" '2019/05/15 ADD
                        Case = 31

                            J3010MK.Text = "ERR" '2019/05/15 ADD
                            J3011MK.Text = "ERR" '2019/05/15 ADD
                        Case = 32

                            J3020MK.Text = "ERR" '2019/05/15 ADD
                            J3021MK.Text = "ERR" '2019/05/15 ADD
                        Case = 33

                            J3030MK.Text = "ERR" '2019/05/15 ADD
                            J3031MK.Text = "ERR" '2019/05/15 ADD
                        Case = 34

                            J3040MK.Text = "ERR" '2019/05/15 ADD
                            J3041MK.Text = "ERR" '2019/05/15 ADD
                        Case = 35

                            J3050MK.Text = "ERR" '2019/05/15 ADD
                            J3051MK.Text = "ERR" '2019/05/15 ADD
                        Case = 36

                            J3060MK.Text = "ERR" '2019/05/15 ADD
                            J3061MK.Text = "ERR" '2019/05/15 ADD
                        Case = 37

                            J3070MK.Text = "ERR" '2019/05/15 ADD
                            J3071MK.Text = "ERR" '2019/05/15 ADD
                        Case = 38

                            J3080MK.Text = "ERR" '2019/05/15 ADD
                            J3081MK.Text = "ERR" '2019/05/15 ADD
                        Case = 39

                            J3090MK.Text = "ERR" '2019/05/15 ADD
                            J3091MK.Text = "ERR" '2019/05/15 ADD
                        Case = 40

                            J3100MK.Text = "ERR" '2019/05/15 ADD
                            J3101MK.Text = "ERR" '2019/05/15 ADD
                        Case = 41

                            J3110MK.Text = "ERR" '2019/05/15 ADD
                            J3111MK.Text = "ERR" '2019/05/15 ADD
                        Case = 42

                            J3120MK.Text = "ERR" '2019/05/15 ADD
                            J3121MK.Text = "ERR" '2019/05/15 ADD
                        Case = 43

                            J3130MK.Text = "ERR" '2019/05/15 ADD
                            J3131MK.Text = "ERR" '2019/05/15 ADD
                        Case = 44

                            J3140MK.Text = "ERR" '2019/05/15 ADD
                            J3141MK.Text = "ERR" '2019/05/15 ADD
                        Case = 45

                            J3150MK.Text = "ERR" '2019/05/15 ADD
                            J3151MK.Text = "ERR" '2019/05/15 ADD
                        Case = 46

                            J4010MK.Text = "ERR" '2019/05/15 ADD
                            J4011MK.Text = "ERR" '2019/05/15 ADD
                        Case = 47

                            J4020MK.Text = "ERR" '2019/05/15 ADD
                            J4021MK.Text = "ERR" '2019/05/15 ADD
                        Case = 48

                            J4030MK.Text = "ERR" '2019/05/15 ADD
                            J4031MK.Text = "ERR" '2019/05/15 ADD
                        Case = 49

                            J4040MK.Text = "ERR" '2019/05/15 ADD
                            J4041MK.Text = "ERR" '2019/05/15 ADD
                        Case = 50

                            J4050MK.Text = "ERR" '2019/05/15 ADD
                            J4051MK.Text = "ERR" '2019/05/15 ADD
                        Case = 51

                            J4060MK.Text = "ERR" '2019/05/15 ADD
                            J4061MK.Text = "ERR" '2019/05/15 ADD
                        Case = 52

                            J4070MK.Text = "ERR" '2019/05/15 ADD
                            J4071MK.Text = "ERR" '2019/05/15 ADD
                        Case = 53

                            J4080MK.Text = "ERR" '2019/05/15 ADD
                            J4081MK.Text = "ERR" '2019/05/15 ADD
                        Case = 54

                            J4090MK.Text = "ERR" '2019/05/15 ADD
                            J4091MK.Text = "ERR" '2019/05/15 ADD
                        Case = 55

                            J4100MK.Text = "ERR" '2019/05/15 ADD
                            J4101MK.Text = "ERR" '2019/05/15 ADD
                        Case = 56

                            J4110MK.Text = "ERR" '2019/05/15 ADD
                            J4111MK.Text = "ERR" '2019/05/15 ADD
                        Case = 57

                            J4120MK.Text = "ERR" '2019/05/15 ADD
                            J4121MK.Text = "ERR" '2019/05/15 ADD
                        Case = 58

                            J4130MK.Text = "ERR" '2019/05/15 ADD
                            J4131MK.Text = "ERR" '2019/05/15 ADD
                        Case = 59

                            J4140MK.Text = "ERR" '2019/05/15 ADD
                            J4141MK.Text = "ERR" '2019/05/15 ADD
                        Case = 60

                            J4150MK.Text = "ERR" '2019/05/15 ADD
                            J4151MK.Text = "ERR" '2019/05/15 ADD
                    End Select

                    If Firsterr = 0 Then
                        Firsterr = i
                    End If

                End If
            Next


            kotoDate = gﾈﾝﾄﾞ
            For i = 1 To 60
                serchDate = DateAdd("d", i, kotoDate)
                If ck.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '" & "△" & "' And TUKI ='" & serchDate & "'") Then
                    Select Case i
                        Case = 1

                            J1010MK.Text = "CHK" '2019/06/03 ADD
                            J1011MK.Text = "CHK" '2019/06/03 ADD
                        Case = 2

                            J1020MK.Text = "CHK" '2019/06/03 ADD
                            J1021MK.Text = "CHK" '2019/06/03 ADD
                        Case = 3

                            J1030MK.Text = "CHK" '2019/06/03 ADD
                            J1031MK.Text = "CHK" '2019/06/03 ADD
                        Case = 4

                            J1040MK.Text = "CHK" '2019/06/03 ADD
                            J1041MK.Text = "CHK" '2019/06/03 ADD
                        Case = 5

                            J1050MK.Text = "CHK" '2019/06/03 ADD
                            J1051MK.Text = "CHK" '2019/06/03 ADD
                        Case = 6

                            J1060MK.Text = "CHK" '2019/06/03 ADD
                            J1061MK.Text = "CHK" '2019/06/03 ADD
                        Case = 7

                            J1070MK.Text = "CHK" '2019/06/03 ADD
                            J1071MK.Text = "CHK" '2019/06/03 ADD
                        Case = 8

                            J1080MK.Text = "CHK" '2019/06/03 ADD
                            J1081MK.Text = "CHK" '2019/06/03 ADD
                        Case = 9

                            J1090MK.Text = "CHK" '2019/06/03 ADD
                            J1091MK.Text = "CHK" '2019/06/03 ADD
                        Case = 10

                            J1100MK.Text = "CHK" '2019/06/03 ADD
                            J1101MK.Text = "CHK" '2019/06/03 ADD
                        Case = 11

                            J1110MK.Text = "CHK" '2019/06/03 ADD
                            J1111MK.Text = "CHK" '2019/06/03 ADD
                        Case = 12

                            J1120MK.Text = "CHK" '2019/06/03 ADD
                            J1121MK.Text = "CHK" '2019/06/03 ADD
                        Case = 13

                            J1130MK.Text = "CHK" '2019/06/03 ADD
                            J1131MK.Text = "CHK" '2019/06/03 ADD
                        Case = 14

                            J1140MK.Text = "CHK" '2019/06/03 ADD
                            J1141MK.Text = "CHK" '2019/06/03 ADD
                        Case = 15

                            J1150MK.Text = "CHK" '2019/06/03 ADD
                            J1151MK.Text = "CHK" '2019/06/03 ADD
                        Case = 16

                            J2010MK.Text = "CHK" '2019/06/03 ADD
                            J2011MK.Text = "CHK" '2019/06/03 ADD
                        Case = 17

                            J2020MK.Text = "CHK" '2019/06/03 ADD
                            J2021MK.Text = "CHK" '2019/06/03 ADD
                        Case = 18

                            J2030MK.Text = "CHK" '2019/06/03 ADD
                            J2031MK.Text = "CHK" '2019/06/03 ADD
                        Case = 19

                            J2040MK.Text = "CHK" '2019/06/03 ADD
                            J2041MK.Text = "CHK" '2019/06/03 ADD
                        Case = 20

                            J2050MK.Text = "CHK" '2019/06/03 ADD
                            J2051MK.Text = "CHK" '2019/06/03 ADD
                        Case = 21

                            J2060MK.Text = "CHK" '2019/06/03 ADD
                            J2061MK.Text = "CHK" '2019/06/03 ADD
                        Case = 22

                            J2070MK.Text = "CHK" '2019/06/03 ADD
                            J2071MK.Text = "CHK" '2019/06/03 ADD
                        Case = 23

                            J2080MK.Text = "CHK" '2019/06/03 ADD
                            J2081MK.Text = "CHK" '2019/06/03 ADD
                        Case = 24

                            J2090MK.Text = "CHK" '2019/06/03 ADD
                            J2091MK.Text = "CHK" '2019/06/03 ADD
                        Case = 25

                            J2100MK.Text = "CHK" '2019/06/03 ADD
                            J2101MK.Text = "CHK" '2019/06/03 ADD
                        Case = 26

                            J2110MK.Text = "CHK" '2019/06/03 ADD
                            J2111MK.Text = "CHK" '2019/06/03 ADD
                        Case = 27

                            J2120MK.Text = "CHK" '2019/06/03 ADD
                            J2121MK.Text = "CHK" '2019/06/03 ADD
                        Case = 28

                            J2130MK.Text = "CHK" '2019/06/03 ADD
                            J2131MK.Text = "CHK" '2019/06/03 ADD
                        Case = 29

                            J2140MK.Text = "CHK" '2019/06/03 ADD
                            J2141MK.Text = "CHK" '2019/06/03 ADD
                        Case = 30

                            J2150MK.Text = "CHK" '2019/06/03 ADD
                            J2151MK.Text = "CHK" '2019/06/03 ADD
                        Case = 31

                            J3010MK.Text = "CHK" '2019/06/03 ADD
                            J3011MK.Text = "CHK" '2019/06/03 ADD
                        Case = 32

                            J3020MK.Text = "CHK" '2019/06/03 ADD
                            J3021MK.Text = "CHK" '2019/06/03 ADD
                        Case = 33

                            J3030MK.Text = "CHK" '2019/06/03 ADD
                            J3031MK.Text = "CHK" '2019/06/03 ADD
                        Case = 34

                            J3040MK.Text = "CHK" '2019/06/03 ADD
                            J3041MK.Text = "CHK" '2019/06/03 ADD
                        Case = 35

                            J3050MK.Text = "CHK" '2019/06/03 ADD
                            J3051MK.Text = "CHK" '2019/06/03 ADD
                        Case = 36

                            J3060MK.Text = "CHK" '2019/06/03 ADD
                            J3061MK.Text = "CHK" '2019/06/03 ADD
                        Case = 37

                            J3070MK.Text = "CHK" '2019/06/03 ADD
                            J3071MK.Text = "CHK" '2019/06/03 ADD
                        Case = 38

                            J3080MK.Text = "CHK" '2019/06/03 ADD
                            J3081MK.Text = "CHK" '2019/06/03 ADD
                        Case = 39

                            J3090MK.Text = "CHK" '2019/06/03 ADD
                            J3091MK.Text = "CHK" '2019/06/03 ADD
                        Case = 40

                            J3100MK.Text = "CHK" '2019/06/03 ADD
                            J3101MK.Text = "CHK" '2019/06/03 ADD
                        Case = 41

                            J3110MK.Text = "CHK" '2019/06/03 ADD
                            J3111MK.Text = "CHK" '2019/06/03 ADD
                        Case = 42

                            J3120MK.Text = "CHK" '2019/06/03 ADD
                            J3121MK.Text = "CHK" '2019/06/03 ADD
                        Case = 43

                            J3130MK.Text = "CHK" '2019/06/03 ADD
                            J3131MK.Text = "CHK" '2019/06/03 ADD
                        Case = 44

                            J3140MK.Text = "CHK" '2019/06/03 ADD
                            J3141MK.Text = "CHK" '2019/06/03 ADD
                        Case = 45

                            J3150MK.Text = "CHK" '2019/06/03 ADD
                            J3151MK.Text = "CHK" '2019/06/03 ADD
                        Case = 46

                            J4010MK.Text = "CHK" '2019/06/03 ADD
                            J4011MK.Text = "CHK" '2019/06/03 ADD
                        Case = 47

                            J4020MK.Text = "CHK" '2019/06/03 ADD
                            J4021MK.Text = "CHK" '2019/06/03 ADD
                        Case = 48

                            J4030MK.Text = "CHK" '2019/06/03 ADD
                            J4031MK.Text = "CHK" '2019/06/03 ADD
                        Case = 49

                            J4040MK.Text = "CHK" '2019/06/03 ADD
                            J4041MK.Text = "CHK" '2019/06/03 ADD
                        Case = 50

                            J4050MK.Text = "CHK" '2019/06/03 ADD
                            J4051MK.Text = "CHK" '2019/06/03 ADD
                        Case = 51

                            J4060MK.Text = "CHK" '2019/06/03 ADD
                            J4061MK.Text = "CHK" '2019/06/03 ADD
                        Case = 52

                            J4070MK.Text = "CHK" '2019/06/03 ADD
                            J4071MK.Text = "CHK" '2019/06/03 ADD
                        Case = 53

                            J4080MK.Text = "CHK" '2019/06/03 ADD
                            J4081MK.Text = "CHK" '2019/06/03 ADD
                        Case = 54

                            J4090MK.Text = "CHK" '2019/06/03 ADD
                            J4091MK.Text = "CHK" '2019/06/03 ADD
                        Case = 55

                            J4100MK.Text = "CHK" '2019/06/03 ADD
                            J4101MK.Text = "CHK" '2019/06/03 ADD
                        Case = 56

                            J4110MK.Text = "CHK" '2019/06/03 ADD
                            J4111MK.Text = "CHK" '2019/06/03 ADD
                        Case = 57

                            J4120MK.Text = "CHK" '2019/06/03 ADD
                            J4121MK.Text = "CHK" '2019/06/03 ADD
                        Case = 58

                            J4130MK.Text = "CHK" '2019/06/03 ADD
                            J4131MK.Text = "CHK" '2019/06/03 ADD
                        Case = 59

                            J4140MK.Text = "CHK" '2019/06/03 ADD
                            J4141MK.Text = "CHK" '2019/06/03 ADD
                        Case = 60

                            J4150MK.Text = "CHK" '2019/06/03 ADD
                            J4151MK.Text = "CHK" '2019/06/03 ADD
                    End Select

                    If Firsterr = 0 Then
                        Firsterr = i
                    End If

                End If
            Next
            '2019/07/19 ADD START　エラーの最も若い番号にカーソルを合わせる
            If Firsterr <> 0 Then
                Dim focusctl As String = "J0011" & Firsterr.ToString("00")
                CType(Me.Page.FindControl(focusctl), TextBox).Focus()
            End If
            '2019/07/19 ADD END

            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            rtn = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ck.Close()
        End Try
        Return rtn
    End Function


    '----------------------------------------------------------------------------
    '   データ保持用テーブルデータ取得用ＳＱＬ文（印刷用）
    '----------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String
        Dim SqlState As String = ""

        'SELECT
        SqlState = "select "
        'テキスト項目をSELECTする
        SqlState = SqlState & " tb1.DIV as tb1_DIV"
        SqlState = SqlState & ",tb1.NENDO as tb1_NENDO"
        SqlState = SqlState & ",tb1.TCD as tb1_TCD"
        SqlState = SqlState & ",tb1.HCD as tb1_HCD"
        SqlState = SqlState & ",tb1.J0011 as tb1_J0011"
        SqlState = SqlState & ",tb1.J0012 as tb1_J0012"
        SqlState = SqlState & ",tb1.J0014 as tb1_J0014"
        SqlState = SqlState & ",tb1.J0015 as tb1_J0015"
        SqlState = SqlState & ",tb1.J0016 as tb1_J0016"
        SqlState = SqlState & ",tb1.J0001 as tb1_J0001"
        SqlState = SqlState & ",tb1.J0010 as tb1_J0010"
        SqlState = SqlState & ",tb1.J0013 as tb1_J0013"
        SqlState = SqlState & ",tb1.J0017 as tb1_J0017"
        SqlState = SqlState & ",tb1.J0018 as tb1_J0018"
        SqlState = SqlState & ",tb1.J0019 as tb1_J0019"
        SqlState = SqlState & ",tb2.J0151 as tb2_J0151"
        SqlState = SqlState & ",tb2.J1501 as tb2_J1501"
        SqlState = SqlState & ",tb2.J1502 as tb2_J1502"
        SqlState = SqlState & ",tb2.J1503 as tb2_J1503"
        SqlState = SqlState & ",tb2.J1504 as tb2_J1504"
        SqlState = SqlState & ",tb2.J1505 as tb2_J1505"
        SqlState = SqlState & ",tb2.J1506 as tb2_J1506"
        SqlState = SqlState & ",tb2.J1508 as tb2_J1508"
        SqlState = SqlState & ",tb2.J1509 as tb2_J1509"
        SqlState = SqlState & ",tb2.J2501 as tb2_J2501"
        SqlState = SqlState & ",tb2.J2502 as tb2_J2502"
        SqlState = SqlState & ",tb2.J2503 as tb2_J2503"
        SqlState = SqlState & ",tb2.J2504 as tb2_J2504"
        SqlState = SqlState & ",tb2.J2505 as tb2_J2505"
        SqlState = SqlState & ",tb2.J2506 as tb2_J2506"
        SqlState = SqlState & ",tb2.J2508 as tb2_J2508"
        SqlState = SqlState & ",tb2.J2509 as tb2_J2509"
        SqlState = SqlState & ",tb2.J3501 as tb2_J3501"
        SqlState = SqlState & ",tb2.J3502 as tb2_J3502"
        SqlState = SqlState & ",tb2.J3503 as tb2_J3503"
        SqlState = SqlState & ",tb2.J3504 as tb2_J3504"
        SqlState = SqlState & ",tb2.J3505 as tb2_J3505"
        SqlState = SqlState & ",tb2.J3508 as tb2_J3508"
        SqlState = SqlState & ",tb2.J3509 as tb2_J3509"
        SqlState = SqlState & ",tb2.J4501 as tb2_J4501"
        SqlState = SqlState & ",tb2.J4502 as tb2_J4502"
        SqlState = SqlState & ",tb2.J4503 as tb2_J4503"
        SqlState = SqlState & ",tb2.J4504 as tb2_J4504"
        SqlState = SqlState & ",tb2.J4505 as tb2_J4505"
        SqlState = SqlState & ",tb2.J4508 as tb2_J4508"
        SqlState = SqlState & ",tb2.J4509 as tb2_J4509"
        '2019/12/17 ADD STR 
        SqlState = SqlState & ",tb1.UPDCHK as tb1_UPDCHK"
        SqlState = SqlState & ",tb2.UPDCHK as tb2_UPDCHK"
        '2019/12/17 ADD END 
        'リストに表示する項目は手動で入力する
        'FROM
        SqlState = SqlState & " from JISY08F21F as tb1"
        SqlState = SqlState & " left join JISY08F22F as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        '2019/12/17 ADD STR 
        SqlState =
            SqlState & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
    "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   tb1.HCD between 001 and 887"  '2018/07/20 ADD

        '2019/12/17 ADD END 
        'ORDER
        SqlState = SqlState & ";"

        Sql_Select_Set = SqlState
    End Function

End Class
