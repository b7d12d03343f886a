Option Strict Off
Imports System.Data.Odbc

Partial Public Class J07013F画
    Inherits System.Web.UI.Page

    Private Function Data_Set() As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim OdbcDbIf As New OdbcDbIf        'DbAccessクラスのインスタンス

        '----- 戻り値 -----
        Data_Set = False

        strSQL = Sql_Select_Set()

        '----- データ取得 -----
        Try
            'ＤＢのオープン
            OdbcDbIf.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)

            'データ取得
            myReader = OdbcDbIf.ExecuteSql2(strSQL, -1)
            If (myReader.HasRows) Then
                Do While myReader.Read
                    '画面設定
                    Gamen_Set(myReader)
                Loop
            End If

            'DBの切断
            OdbcDbIf.Disconnect()

            'オブジェクトの開放（データリーダーのクローズ）
            myReader.Dispose()

            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
            Exit Function
        End Try
    End Function

  Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
    Dim myReader As OdbcDataReader = Nothing
    Dim strSQL As String = ""

    '----- 戻り値 -----
    Data_Set = False

    Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name
    strSQL = Sql_Select_Set()

    '----- データ取得 -----
    Try
      myReader = db.ExecuteSql2(strSQL, -1)
      If (myReader.HasRows) Then
        Do While myReader.Read
          '画面設定
          Gamen_Set(myReader)
        Loop
      End If

      'オブジェクトの開放（データリーダーのクローズ）
      myReader.Dispose()
      Data_Set = True
    Catch ex As Exception
      Dim sIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
      Dim sBrws As String = Request.Browser.Browser & Request.Browser.Version
      LogWrite(String.Format(ErrorLogMessageFormat, sIP, sBrws,
                            guserid, "J07013F画", sMethod, ex.Source, ex.Message))
      Throw ex
    End Try
  End Function

  Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim OdbcDbIf As New OdbcDbIf        'DbAccessクラスのインスタンス
        Dim bf As Boolean = False
        '----- 戻り値 -----
        Data_Update = False
        Dim th_now As System.DateTime = System.DateTime.Now
        gupdchk(0) = th_now.ToString("yyyy/MM/dd HH:mm:ss") & th_now.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        '----- ＤＢ更新 -----
        Try
            'DBのオープン
            OdbcDbIf.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            bf = True
            'トランザクション開始
            OdbcDbIf.BeginTransaction()

            'データ更新
            strSQL = Sql_Update_Set_01()
            If OdbcDbIf.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'データ更新
            strSQL = Sql_Update_Set_02()
            If OdbcDbIf.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'コミット処理
            OdbcDbIf.CommitTransaction()

            'DBのクローズ
            OdbcDbIf.Disconnect()
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            If bf = True Then
                'ロールバック処理
                OdbcDbIf.RollbackTransaction()
                'DBのクローズ
                OdbcDbIf.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
            Exit Function
        End Try
    End Function

  Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
    Dim strSQL As String = ""

    '----- 戻り値 -----
    Data_Update = False

    Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name
    Dim th_now As System.DateTime = System.DateTime.Now
    gupdchk(0) = th_now.ToString("yyyy/MM/dd HH:mm:ss") & th_now.Millisecond
    gupdchk(0) = gupdchk(0).Substring(0, 20)
    '----- ＤＢ更新 -----
    Try
      'データ更新
      strSQL = Sql_Update_Set_01()
      If db.ExecuteSql5(strSQL, -1) = 0 Then
        Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
      End If

      'データ更新
      strSQL = Sql_Update_Set_02()
      If db.ExecuteSql5(strSQL, -1) = 0 Then
        Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
      End If
      gupdchk(1) = gupdchk(0)
      gupdchk(2) = gupdchk(0)
      Session("UpdChk") = gupdchk

      Data_Update = True
    Catch ex As Exception
      Dim sIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
      Dim sBrws As String = Request.Browser.Browser & Request.Browser.Version
      LogWrite(String.Format(ErrorLogMessageFormat, sIP, sBrws,
                            guserid, "J07013F画", sMethod, ex.Source, ex.Message))
      Throw ex
    End Try
  End Function

  Private Function Data_Check() As Boolean
        Dim mycls As New ClsCheck
        Dim iteration As Integer
        Dim fday As Date
        Dim lday As Date
        Dim rc As Integer = 0

        mycls.Open()
        mycls.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        mycls.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        mycls.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        mycls.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        mycls.gdiv = gdiv

        Try
            '赤鉛筆出力項目制御
            J1010MK.Text = ""          '訪問有チェック
            J1020MK.Text = ""          '判定チェック
            J1030MK.Text = ""          'リスクチェック
            J1040MK.Text = ""          '訪問メッセージ
            J1050MK.Text = ""          '介護保険チェック
            J1060MK.Text = ""          '主治医意見書
            J1070MK.Text = ""          'ＡＤＬチェック
            J1080MK.Text = ""          '口腔　２５項目
            J1090MK.Text = ""          '栄養　４項目
            J1100MK.Text = ""          '運動　　５項目
            J1110MK.Text = ""          '閉じこもり　１項目
            J1120MK.Text = ""          '認知症　　３項目
            J1130MK.Text = ""          'うつ　　　２項目
            J1140MK.Text = ""          'その他　　１項目
            J1150MK.Text = ""          '今年度チェック
            J1011MK.Text = ""          '訪問有チェック
            J1021MK.Text = ""          '判定チェック
            J1031MK.Text = ""          'リスクチェック
            J1041MK.Text = ""          '訪問メッセージ
            J1051MK.Text = ""          '介護保険チェック
            J1061MK.Text = ""          '主治医意見書
            J1071MK.Text = ""          'ＡＤＬチェック
            J1081MK.Text = ""          '口腔　２５項目
            J1091MK.Text = ""          '栄養　４項目
            J1101MK.Text = ""          '運動　　５項目
            J1111MK.Text = ""          '閉じこもり　１項目
            J1121MK.Text = ""          '認知症　　３項目
            J1131MK.Text = ""          'うつ　　　２項目
            J1141MK.Text = ""          'その他　　１項目
            J1151MK.Text = ""          '今年度チェック


            J2010MK.Text = ""          '訪問有チェック
            J2020MK.Text = ""          '判定チェック
            J2030MK.Text = ""          'リスクチェック
            J2040MK.Text = ""          '訪問メッセージ
            J2050MK.Text = ""          '介護保険チェック
            J2060MK.Text = ""          '主治医意見書
            J2070MK.Text = ""          'ＡＤＬチェック
            J2080MK.Text = ""          '口腔　２５項目
            J2090MK.Text = ""          '栄養　４項目
            J2100MK.Text = ""          '運動　　５項目
            J2110MK.Text = ""          '閉じこもり　１項目
            J2120MK.Text = ""          '認知症　　３項目
            J2130MK.Text = ""          'うつ　　　２項目
            J2140MK.Text = ""          'その他　　１項目
            J2150MK.Text = ""          '今年度チェック
            J2011MK.Text = ""          '訪問有チェック
            J2021MK.Text = ""          '判定チェック
            J2031MK.Text = ""          'リスクチェック
            J2041MK.Text = ""          '訪問メッセージ
            J2051MK.Text = ""          '介護保険チェック
            J2061MK.Text = ""          '主治医意見書
            J2071MK.Text = ""          'ＡＤＬチェック
            J2081MK.Text = ""          '口腔　２５項目
            J2091MK.Text = ""          '栄養　４項目
            J2101MK.Text = ""          '運動　　５項目
            J2111MK.Text = ""          '閉じこもり　１項目
            J2121MK.Text = ""          '認知症　　３項目
            J2131MK.Text = ""          'うつ　　　２項目
            J2141MK.Text = ""          'その他　　１項目
            J2151MK.Text = ""          '今年度チェック

            J3010MK.Text = ""          '訪問有チェック
            J3020MK.Text = ""          '判定チェック
            J3030MK.Text = ""          'リスクチェック
            J3040MK.Text = ""          '訪問メッセージ
            J3050MK.Text = ""          '介護保険チェック
            J3060MK.Text = ""          '主治医意見書
            J3070MK.Text = ""          'ＡＤＬチェック
            J3080MK.Text = ""          '口腔　２５項目
            J3090MK.Text = ""          '栄養　４項目
            J3100MK.Text = ""          '運動　　５項目
            J3110MK.Text = ""          '閉じこもり　１項目
            J3120MK.Text = ""          '認知症　　３項目
            J3130MK.Text = ""          'うつ　　　２項目
            J3140MK.Text = ""          'その他　　１項目
            J3150MK.Text = ""          '今年度チェック

            J3011MK.Text = ""          '訪問有チェック
            J3021MK.Text = ""          '判定チェック
            J3031MK.Text = ""          'リスクチェック
            J3041MK.Text = ""          '訪問メッセージ
            J3051MK.Text = ""          '介護保険チェック
            J3061MK.Text = ""          '主治医意見書
            J3071MK.Text = ""          'ＡＤＬチェック
            J3081MK.Text = ""          '口腔　２５項目
            J3091MK.Text = ""          '栄養　４項目
            J3101MK.Text = ""          '運動　　５項目
            J3111MK.Text = ""          '閉じこもり　１項目
            J3121MK.Text = ""          '認知症　　３項目
            J3131MK.Text = ""          'うつ　　　２項目
            J3141MK.Text = ""          'その他　　１項目
            J3151MK.Text = ""          '今年度チェック

            J4010MK.Text = ""          '訪問有チェック
            J4020MK.Text = ""          '判定チェック
            J4030MK.Text = ""          'リスクチェック
            J4040MK.Text = ""          '訪問メッセージ
            J4050MK.Text = ""          '介護保険チェック
            J4060MK.Text = ""          '主治医意見書
            J4070MK.Text = ""          'ＡＤＬチェック
            J4080MK.Text = ""          '口腔　２５項目
            J4090MK.Text = ""          '栄養　４項目
            J4100MK.Text = ""          '運動　　５項目
            J4110MK.Text = ""          '閉じこもり　１項目
            J4120MK.Text = ""          '認知症　　３項目
            J4130MK.Text = ""          'うつ　　　２項目
            J4140MK.Text = ""          'その他　　１項目
            J4150MK.Text = ""          '今年度チェック

            J4011MK.Text = ""          '訪問有チェック
            J4021MK.Text = ""          '判定チェック
            J4031MK.Text = ""          'リスクチェック
            J4041MK.Text = ""          '訪問メッセージ
            J4051MK.Text = ""          '介護保険チェック
            J4061MK.Text = ""          '主治医意見書
            J4071MK.Text = ""          'ＡＤＬチェック
            J4081MK.Text = ""          '口腔　２５項目
            J4091MK.Text = ""          '栄養　４項目
            J4101MK.Text = ""          '運動　　５項目
            J4111MK.Text = ""          '閉じこもり　１項目
            J4121MK.Text = ""          '認知症　　３項目
            J4131MK.Text = ""          'うつ　　　２項目
            J4141MK.Text = ""          'その他　　１項目
            J4151MK.Text = ""          '今年度チェック

            'エラーテーブルデリート
            mycls.HJERR削()
            mycls.HJERRW削()
            mycls.J07013FCHK(0)
            mycls.HJERR作(3)


            fday = gﾈﾝﾄﾞ
            For iteration = 1 To 60
                lday = DateAdd("d", iteration, fday)
                If mycls.Exist(1, "EJ71F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & CStr(lday) & "'") = True Then
                    Select Case iteration
                        Case 1
                            J1010MK.Text = "ERR"          '訪問有チェック  20170220 修正
                            J1011MK.Text = "ERR"          '訪問有チェック  20170220 修正
                        Case 2
                            J1020MK.Text = "ERR"          '判定チェック
                            J1021MK.Text = "ERR"          '判定チェック
                        Case 3
                            J1030MK.Text = "ERR"          'リスクチェック
                            J1031MK.Text = "ERR"          'リスクチェック
                        Case 4
                            J1040MK.Text = "ERR"          '訪問メッセージ
                            J1041MK.Text = "ERR"          '訪問メッセージ
                        Case 5
                            J1050MK.Text = "ERR"          '介護保険チェック
                            J1051MK.Text = "ERR"          '介護保険チェック
                        Case 6
                            J1060MK.Text = "ERR"          '主治医意見書
                            J1061MK.Text = "ERR"          '主治医意見書
                        Case 7
                            J1070MK.Text = "ERR"          'ＡＤＬチェック
                            J1071MK.Text = "ERR"          'ＡＤＬチェック
                        Case 8
                            J1080MK.Text = "ERR"          '口腔　２５項目
                            J1081MK.Text = "ERR"          '口腔　２５項目
                        Case 9
                            J1090MK.Text = "ERR"          '栄養　４項目
                            J1091MK.Text = "ERR"          '栄養　４項目
                        Case 10
                            J1100MK.Text = "ERR"          '運動　　５項目
                            J1101MK.Text = "ERR"          '運動　　５項目
                        Case 11
                            J1110MK.Text = "ERR"          '閉じこもり　１項目
                            J1111MK.Text = "ERR"          '閉じこもり　１項目
                        Case 12
                            J1120MK.Text = "ERR"          '認知症　　３項目
                            J1121MK.Text = "ERR"          '認知症　　３項目
                        Case 13
                            J1130MK.Text = "ERR"          'うつ　　　２項目
                            J1131MK.Text = "ERR"          'うつ　　　２項目
                        Case 14
                            J1140MK.Text = "ERR"          'その他　　１項目
                            J1141MK.Text = "ERR"          'その他　　１項目
                        Case 15
                            J1150MK.Text = "ERR"          '今年度チェック
                            J1151MK.Text = "ERR"          '今年度チェック
                        Case 16
                            J2010MK.Text = "ERR"          '訪問有チェック
                            J2011MK.Text = "ERR"          '訪問有チェック
                        Case 17
                            J2020MK.Text = "ERR"          '判定チェック
                            J2021MK.Text = "ERR"          '判定チェック
                        Case 18
                            J2030MK.Text = "ERR"          'リスクチェック
                            J2031MK.Text = "ERR"          'リスクチェック
                        Case 19
                            J2040MK.Text = "ERR"          '訪問メッセージ
                            J2041MK.Text = "ERR"          '訪問メッセージ
                        Case 20
                            J2050MK.Text = "ERR"          '介護保険チェック
                            J2051MK.Text = "ERR"          '介護保険チェック
                        Case 21
                            J2060MK.Text = "ERR"          '主治医意見書
                            J2061MK.Text = "ERR"          '主治医意見書
                        Case 22
                            J2070MK.Text = "ERR"          'ＡＤＬチェック
                            J2071MK.Text = "ERR"          'ＡＤＬチェック
                        Case 23
                            J2080MK.Text = "ERR"          '口腔　２５項目
                            J2081MK.Text = "ERR"          '口腔　２５項目
                        Case 24
                            J2090MK.Text = "ERR"          '栄養　４項目
                            J2091MK.Text = "ERR"          '栄養　４項目
                        Case 25
                            J2100MK.Text = "ERR"          '運動　　５項目
                            J2101MK.Text = "ERR"          '運動　　５項目
                        Case 26
                            J2110MK.Text = "ERR"          '閉じこもり　１項目
                            J2111MK.Text = "ERR"          '閉じこもり　１項目
                        Case 27
                            J2120MK.Text = "ERR"          '認知症　　３項目
                            J2121MK.Text = "ERR"          '認知症　　３項目
                        Case 28
                            J2130MK.Text = "ERR"          'うつ　　　２項目
                            J2131MK.Text = "ERR"          'うつ　　　２項目
                        Case 29
                            J2140MK.Text = "ERR"          'その他　　１項目
                            J2141MK.Text = "ERR"          'その他　　１項目
                        Case 30
                            J2150MK.Text = "ERR"          '今年度チェック
                            J2151MK.Text = "ERR"          '今年度チェック
                        Case 31
                            J3010MK.Text = "ERR"          '訪問有チェック
                            J3011MK.Text = "ERR"          '訪問有チェック
                        Case 32
                            J3020MK.Text = "ERR"          '判定チェック
                            J3021MK.Text = "ERR"          '判定チェック
                        Case 33
                            J3030MK.Text = "ERR"          'リスクチェック
                            J3031MK.Text = "ERR"          'リスクチェック
                        Case 34
                            J3040MK.Text = "ERR"          '訪問メッセージ
                            J3041MK.Text = "ERR"          '訪問メッセージ
                        Case 35
                            J3050MK.Text = "ERR"          '介護保険チェック
                            J3051MK.Text = "ERR"          '介護保険チェック
                        Case 36
                            J3060MK.Text = "ERR"          '主治医意見書
                            J3061MK.Text = "ERR"          '主治医意見書
                        Case 37
                            J3070MK.Text = "ERR"          'ＡＤＬチェック
                            J3071MK.Text = "ERR"          'ＡＤＬチェック
                        Case 38
                            J3080MK.Text = "ERR"          '口腔　２５項目
                            J3081MK.Text = "ERR"          '口腔　２５項目
                        Case 39
                            J3090MK.Text = "ERR"          '栄養　４項目
                            J3091MK.Text = "ERR"          '栄養　４項目
                        Case 40
                            J3100MK.Text = "ERR"          '運動　　５項目
                            J3101MK.Text = "ERR"          '運動　　５項目
                        Case 41
                            J3110MK.Text = "ERR"          '閉じこもり　１項目
                            J3111MK.Text = "ERR"          '閉じこもり　１項目
                        Case 42
                            J3120MK.Text = "ERR"          '認知症　　３項目
                            J3121MK.Text = "ERR"          '認知症　　３項目
                        Case 43
                            J3130MK.Text = "ERR"          'うつ　　　２項目
                            J3131MK.Text = "ERR"          'うつ　　　２項目
                        Case 44
                            J3140MK.Text = "ERR"          'その他　　１項目
                            J3141MK.Text = "ERR"          'その他　　１項目
                        Case 45
                            J3150MK.Text = "ERR"          '今年度チェック
                            J3151MK.Text = "ERR"          '今年度チェック
                        Case 46
                            J4010MK.Text = "ERR"          '訪問有チェック
                            J4011MK.Text = "ERR"          '訪問有チェック
                        Case 47
                            J4020MK.Text = "ERR"          '判定チェック
                            J4021MK.Text = "ERR"          '判定チェック
                        Case 48
                            J4030MK.Text = "ERR"          'リスクチェック
                            J4031MK.Text = "ERR"          'リスクチェック
                        Case 49
                            J4040MK.Text = "ERR"          '訪問メッセージ
                            J4041MK.Text = "ERR"          '訪問メッセージ
                        Case 50
                            J4050MK.Text = "ERR"          '介護保険チェック
                            J4051MK.Text = "ERR"          '介護保険チェック
                        Case 51
                            J4060MK.Text = "ERR"          '主治医意見書
                            J4061MK.Text = "ERR"          '主治医意見書
                        Case 52
                            J4070MK.Text = "ERR"          'ＡＤＬチェック
                            J4071MK.Text = "ERR"          'ＡＤＬチェック
                        Case 53
                            J4080MK.Text = "ERR"          '口腔　２５項目
                            J4081MK.Text = "ERR"          '口腔　２５項目
                        Case 54
                            J4090MK.Text = "ERR"          '栄養　４項目
                            J4091MK.Text = "ERR"          '栄養　４項目
                        Case 55
                            J4100MK.Text = "ERR"          '運動　　５項目
                            J4101MK.Text = "ERR"          '運動　　５項目
                        Case 56
                            J4110MK.Text = "ERR"          '閉じこもり　１項目
                            J4111MK.Text = "ERR"          '閉じこもり　１項目
                        Case 57
                            J4120MK.Text = "ERR"          '認知症　　３項目
                            J4121MK.Text = "ERR"          '認知症　　３項目
                        Case 58
                            J4130MK.Text = "ERR"          'うつ　　　２項目
                            J4131MK.Text = "ERR"          'うつ　　　２項目
                        Case 59
                            J4140MK.Text = "ERR"          'その他　　１項目
                            J4141MK.Text = "ERR"          'その他　　１項目
                        Case 60
                            J4150MK.Text = "ERR"          '今年度チェック
                            J4151MK.Text = "ERR"          '今年度チェック
                    End Select

                    If rc = 0 Then
                        rc = iteration
                    End If

                End If
            Next iteration

            fday = gﾈﾝﾄﾞ
            For iteration = 1 To 60
                lday = DateAdd("d", iteration, fday)
                If mycls.Exist(1, "EJ71F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & CStr(lday) & "'") = True Then
                    Select Case iteration
                        Case 1
                            J1010MK.Text = "CHK"          '訪問有チェック 20170220 修正
                            J1011MK.Text = "CHK"          '訪問有チェック 20170220 修正
                        Case 2
                            J1020MK.Text = "CHK"          '判定チェック
                            J1021MK.Text = "CHK"          '判定チェック
                        Case 3
                            J1030MK.Text = "CHK"          'リスクチェック
                            J1031MK.Text = "CHK"          'リスクチェック
                        Case 4
                            J1040MK.Text = "CHK"          '訪問メッセージ
                            J1041MK.Text = "CHK"          '訪問メッセージ
                        Case 5
                            J1050MK.Text = "CHK"          '介護保険チェック
                            J1051MK.Text = "CHK"          '介護保険チェック
                        Case 6
                            J1060MK.Text = "CHK"          '主治医意見書
                            J1061MK.Text = "CHK"          '主治医意見書
                        Case 7
                            J1070MK.Text = "CHK"          'ＡＤＬチェック
                            J1071MK.Text = "CHK"          'ＡＤＬチェック
                        Case 8
                            J1080MK.Text = "CHK"          '口腔　２５項目
                            J1081MK.Text = "CHK"          '口腔　２５項目
                        Case 9
                            J1090MK.Text = "CHK"          '栄養　４項目
                            J1091MK.Text = "CHK"          '栄養　４項目
                        Case 10
                            J1100MK.Text = "CHK"          '運動　　５項目
                            J1101MK.Text = "CHK"          '運動　　５項目
                        Case 11
                            J1110MK.Text = "CHK"          '閉じこもり　１項目
                            J1111MK.Text = "CHK"          '閉じこもり　１項目
                        Case 12
                            J1120MK.Text = "CHK"          '認知症　　３項目
                            J1121MK.Text = "CHK"          '認知症　　３項目
                        Case 13
                            J1130MK.Text = "CHK"          'うつ　　　２項目
                            J1131MK.Text = "CHK"          'うつ　　　２項目
                        Case 14
                            J1140MK.Text = "CHK"          'その他　　１項目
                            J1141MK.Text = "CHK"          'その他　　１項目
                        Case 15
                            J1150MK.Text = "CHK"          '今年度チェック
                            J1151MK.Text = "CHK"         '今年度チェック
                        Case 16
                            J2010MK.Text = "CHK"          '訪問有チェック
                            J2011MK.Text = "CHK"          '訪問有チェック
                        Case 17
                            J2020MK.Text = "CHK"          '判定チェック
                            J2021MK.Text = "CHK"          '判定チェック
                        Case 18
                            J2030MK.Text = "CHK"          'リスクチェック
                            J2031MK.Text = "CHK"          'リスクチェック
                        Case 19
                            J2040MK.Text = "CHK"          '訪問メッセージ
                            J2041MK.Text = "CHK"          '訪問メッセージ
                        Case 20
                            J2050MK.Text = "CHK"          '介護保険チェック
                            J2051MK.Text = "CHK"          '介護保険チェック
                        Case 21
                            J2060MK.Text = "CHK"          '主治医意見書
                            J2061MK.Text = "CHK"          '主治医意見書
                        Case 22
                            J2070MK.Text = "CHK"          'ＡＤＬチェック
                            J2071MK.Text = "CHK"          'ＡＤＬチェック
                        Case 23
                            J2080MK.Text = "CHK"          '口腔　２５項目
                            J2081MK.Text = "CHK"          '口腔　２５項目
                        Case 24
                            J2090MK.Text = "CHK"          '栄養　４項目
                            J2091MK.Text = "CHK"          '栄養　４項目
                        Case 25
                            J2100MK.Text = "CHK"          '運動　　５項目
                            J2101MK.Text = "CHK"          '運動　　５項目
                        Case 26
                            J2110MK.Text = "CHK"          '閉じこもり　１項目
                            J2111MK.Text = "CHK"          '閉じこもり　１項目
                        Case 27
                            J2120MK.Text = "CHK"          '認知症　　３項目
                            J2121MK.Text = "CHK"          '認知症　　３項目
                        Case 28
                            J2130MK.Text = "CHK"          'うつ　　　２項目
                            J2131MK.Text = "CHK"          'うつ　　　２項目
                        Case 29
                            J2140MK.Text = "CHK"          'その他　　１項目
                            J2141MK.Text = "CHK"         'その他　　１項目
                        Case 30
                            J2150MK.Text = "CHK"          '今年度チェック
                            J2151MK.Text = "CHK"          '今年度チェック
                        Case 31
                            J3010MK.Text = "CHK"          '訪問有チェック
                            J3011MK.Text = "CHK"          '訪問有チェック
                        Case 32
                            J3020MK.Text = "CHK"          '判定チェック
                            J3021MK.Text = "CHK"          '判定チェック
                        Case 33
                            J3030MK.Text = "CHK"          'リスクチェック
                            J3031MK.Text = "CHK"          'リスクチェック
                        Case 34
                            J3040MK.Text = "CHK"          '訪問メッセージ
                            J3041MK.Text = "CHK"          '訪問メッセージ
                        Case 35
                            J3050MK.Text = "CHK"          '介護保険チェック
                            J3051MK.Text = "CHK"          '介護保険チェック
                        Case 36
                            J3060MK.Text = "CHK"          '主治医意見書
                            J3061MK.Text = "CHK"          '主治医意見書
                        Case 37
                            J3070MK.Text = "CHK"          'ＡＤＬチェック
                            J3071MK.Text = "CHK"          'ＡＤＬチェック
                        Case 38
                            J3080MK.Text = "CHK"          '口腔　２５項目
                            J3081MK.Text = "CHK"          '口腔　２５項目
                        Case 39
                            J3090MK.Text = "CHK"          '栄養　４項目
                            J3091MK.Text = "CHK"          '栄養　４項目
                        Case 40
                            J3100MK.Text = "CHK"          '運動　　５項目
                            J3101MK.Text = "CHK"          '運動　　５項目
                        Case 41
                            J3110MK.Text = "CHK"          '閉じこもり　１項目
                            J3111MK.Text = "CHK"          '閉じこもり　１項目
                        Case 42
                            J3120MK.Text = "CHK"          '認知症　　３項目
                            J3121MK.Text = "CHK"          '認知症　　３項目
                        Case 43
                            J3130MK.Text = "CHK"          'うつ　　　２項目
                            J3131MK.Text = "CHK"          'うつ　　　２項目
                        Case 44
                            J3140MK.Text = "CHK"          'その他　　１項目
                            J3141MK.Text = "CHK"          'その他　　１項目
                        Case 45
                            J3150MK.Text = "CHK"          '今年度チェック
                            J3151MK.Text = "CHK"          '今年度チェック
                        Case 46
                            J4010MK.Text = "CHK"          '訪問有チェック
                            J4011MK.Text = "CHK"          '訪問有チェック
                        Case 47
                            J4020MK.Text = "CHK"          '判定チェック
                            J4021MK.Text = "CHK"          '判定チェック
                        Case 48
                            J4030MK.Text = "CHK"          'リスクチェック
                            J4031MK.Text = "CHK"          'リスクチェック
                        Case 49
                            J4040MK.Text = "CHK"          '訪問メッセージ
                            J4041MK.Text = "CHK"          '訪問メッセージ
                        Case 50
                            J4050MK.Text = "CHK"          '介護保険チェック
                            J4051MK.Text = "CHK"          '介護保険チェック
                        Case 51
                            J4060MK.Text = "CHK"          '主治医意見書
                            J4061MK.Text = "CHK"          '主治医意見書
                        Case 52
                            J4070MK.Text = "CHK"          'ＡＤＬチェック
                            J4071MK.Text = "CHK"          'ＡＤＬチェック
                        Case 53
                            J4080MK.Text = "CHK"          '口腔　２５項目
                            J4081MK.Text = "CHK"          '口腔　２５項目
                        Case 54
                            J4090MK.Text = "CHK"          '栄養　４項目
                            J4091MK.Text = "CHK"          '栄養　４項目
                        Case 55
                            J4100MK.Text = "CHK"          '運動　　５項目
                            J4101MK.Text = "CHK"          '運動　　５項目
                        Case 56
                            J4110MK.Text = "CHK"          '閉じこもり　１項目
                            J4111MK.Text = "CHK"          '閉じこもり　１項目
                        Case 57
                            J4120MK.Text = "CHK"          '認知症　　３項目
                            J4121MK.Text = "CHK"          '認知症　　３項目
                        Case 58
                            J4130MK.Text = "CHK"          'うつ　　　２項目
                            J4131MK.Text = "CHK"          'うつ　　　２項目
                        Case 59
                            J4140MK.Text = "CHK"          'その他　　１項目
                            J4141MK.Text = "CHK"          'その他　　１項目
                        Case 60
                            J4150MK.Text = "CHK"          '今年度チェック
                            J4151MK.Text = "CHK"          '今年度チェック
                    End Select
                    If rc = 0 Then
                        rc = iteration
                    End If
                End If
            Next iteration

            fday = gﾈﾝﾄﾞ
            For iteration = 1 To 60
                lday = DateAdd("d", iteration, fday)
                If mycls.Exist(1, "EJ71F98", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & CStr(lday) & "'") = True Then
                    Select Case iteration
                        Case 13
                            J1131MK.Text = "CHK"         'うつ　　　２項目
                        Case 14
                            J1141MK.Text = "CHK"         'その他　　１項目
                        Case 15
                            J1151MK.Text = "CHK"         '今年度チェック
                        Case 28
                            J2131MK.Text = "CHK"          'うつ　　　２項目
                        Case 29
                            J2141MK.Text = "CHK"          'その他　　１項目
                        Case 30
                            J2151MK.Text = "CHK"          '今年度チェック
                        Case 43
                            J3131MK.Text = "CHK"          'うつ　　　２項目
                        Case 44
                            J3141MK.Text = "CHK"          'その他　　１項目
                        Case 45
                            J3151MK.Text = "CHK"          '今年度チェック
                        Case 58
                            J4131MK.Text = "CHK"          'うつ　　　２項目
                        Case 59
                            J4141MK.Text = "CHK"          'その他　　１項目
                        Case 60
                            J4151MK.Text = "CHK"          '今年度チェック
                    End Select
                    If rc = 0 Then
                        rc = iteration
                    End If
                End If
            Next iteration

            fday = gﾈﾝﾄﾞ
            For iteration = 1 To 60
                lday = DateAdd("d", iteration, fday)
                If mycls.Exist(1, "EJ71F99", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & CStr(lday) & "'") = True Then
                    Select Case iteration
                        Case 13
                            J1139MK.Text = "CHK"
                        Case 14
                            J1149MK.Text = "CHK"
                        Case 15
                            J1159MK.Text = "CHK"
                        Case 28
                            J2139MK.Text = "CHK"
                        Case 29
                            J2149MK.Text = "CHK"
                        Case 30
                            J2159MK.Text = "CHK"
                    End Select
                    If rc = 0 Then
                        rc = iteration
                    End If
                End If
            Next iteration

            If Not rc = 0 Then
                DirectCast(Me.Page.FindControl("J0011" & rc.ToString("00")), TextBox).Focus()
            End If

            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
            Exit Function

        Finally
            mycls.Close()
        End Try
    End Function

    Private Function Sql_Select_Set() As String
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
        strSQL &= ",tb1.入力フラグ as tb1_入力フラグ"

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

        strSQL &= ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL &= ",tb2.UPDCHK as tb2_UPDCHK"

        strSQL &= " from JISY08F11C as tb1"
        strSQL &= " left join JISY08F12C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                  "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                  "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() &
                  "  and   tb1.HCD between 001 and 299"
        strSQL &= ";"

        Return strSQL
    End Function
End Class
