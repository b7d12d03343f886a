' Backs a single entry page. On the first request it copies the session's parameter object into
' page fields and sets up the text boxes. It then reads one joined record into the form and puts
' focus on an editable box. Data_Set builds its query with Sql_Select_Set and hands the first row
' to Gamen_Set. Data_Check runs a separate checker, marks two fields when their error codes are
' found, and calls Window_Open with the GPRINT page. Data_Update runs five statements in one
' transaction, and state crosses requests through Session("Param") for pm and Session("UpdChk")
' for gupdchk.
Imports System.Data.Odbc
Partial Public Class HT012画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, but only the first, non-postback request sets up the form; postbacks
    ''' only reload the session values. The 診療月 label goes back three months from the processing
    ''' month when the insurer number is 0, 999 or from 1 to 299, because And binds tighter than Or,
    ''' and back two months otherwise. With a processing month of 6, insurer 12 gets "3月診療分" and
    ''' insurer 300 gets "4月診療分".
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim ctlControl As Object
        Dim wf As String
        Dim ctlControl2 As Object

        ' Response.Redirect with only a URL ends the response, so without a parameter object in
        ' session the code below does not run.
        If IsNothing(Session("Param")) = True Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        ' Each request copies the parameter object into the g-prefixed fields, and Data_Check and
        ' Sql_Select_Set read these fields rather than the session.
        guserid = pm.guserid                                '利用者ID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                      '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                          '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                      '処理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                      '処理年度
        gdiv = pm.gdiv                                              '処理区分
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' The key is 4 + 6 + 2 + 3 + 2 = 17 characters: the year, the year-month, then the two
        ' numbers and gdiv zero-padded. Values 7, 12 and 1 add "07", "012" and "01". A number with
        ' more digits than its format widens the key instead of being cut.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' gupdchk is replaced only when the session holds a value; otherwise it keeps what it had,
        ' and Data_Update writes into its indexes 0 to 5.
        If IsNothing(Session("UpdChk")) = False Then
            gupdchk = Session("UpdChk")
        End If

        If Not IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' A lock value of 1 makes the page view-only: the save and check buttons disappear,
            ' and leaving no longer asks for confirmation.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '非表示項目設定
            NENDO.Visible = False                       '処理年度
            ' These boxes are hidden and read-only. NENDO and TUKI later receive the year and
            ' month as text, while the user sees only the 年月 label.
            DIV.ReadOnly = True                         '処理区分
            DIV.Visible = False                         '処理区分
            TUKI.ReadOnly = True                        '施術年月
            TUKI.Visible = False                        '施術年月
            診療月.ReadOnly = True                      '初療月
            診療月.Visible = False                      '初療月
            ' These grid boxes are read-only, yet each still gets the select-on-focus handler
            ' below.
            H098.ReadOnly = True
            H118.ReadOnly = True
            H1088.ReadOnly = True
            H1098.ReadOnly = True
            H679.ReadOnly = True
            H699.ReadOnly = True
            H709.ReadOnly = True
            H729.ReadOnly = True
            H739.ReadOnly = True
            H759.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False
            エラー表示.ReadOnly = True
            エラー表示.Visible = False
            エラー表示.Visible = False

            ' テキストフォーカス設定
            DIV.Attributes.Add("onfocus", "this.select();")                         '処理区分
            TUKI.Attributes.Add("onfocus", "this.select();")                        '施術年月
            診療月.Attributes.Add("onfocus", "this.select();")                      '初療月

            ' Each box selects its whole content on focus, so typing replaces the old value
            ' instead of appending to it.
            H091.Attributes.Add("onfocus", "this.select();")
            H092.Attributes.Add("onfocus", "this.select();")
            H094.Attributes.Add("onfocus", "this.select();")
            H095.Attributes.Add("onfocus", "this.select();")
            H1061.Attributes.Add("onfocus", "this.select();")
            H096.Attributes.Add("onfocus", "this.select();")
            H1062.Attributes.Add("onfocus", "this.select();")
            H098.Attributes.Add("onfocus", "this.select();")
            H1063.Attributes.Add("onfocus", "this.select();")

            H111.Attributes.Add("onfocus", "this.select();")
            H112.Attributes.Add("onfocus", "this.select();")
            H114.Attributes.Add("onfocus", "this.select();")
            H115.Attributes.Add("onfocus", "this.select();")
            H1071.Attributes.Add("onfocus", "this.select();")
            H116.Attributes.Add("onfocus", "this.select();")
            H1072.Attributes.Add("onfocus", "this.select();")
            H118.Attributes.Add("onfocus", "this.select();")
            H1073.Attributes.Add("onfocus", "this.select();")

            H1081.Attributes.Add("onfocus", "this.select();")
            H1082.Attributes.Add("onfocus", "this.select();")
            H1083.Attributes.Add("onfocus", "this.select();")
            H1084.Attributes.Add("onfocus", "this.select();")
            H1085.Attributes.Add("onfocus", "this.select();")
            H1086.Attributes.Add("onfocus", "this.select();")
            H1087.Attributes.Add("onfocus", "this.select();")
            H1088.Attributes.Add("onfocus", "this.select();")

            H1091.Attributes.Add("onfocus", "this.select();")
            H1092.Attributes.Add("onfocus", "this.select();")
            H1093.Attributes.Add("onfocus", "this.select();")
            H1094.Attributes.Add("onfocus", "this.select();")
            H1095.Attributes.Add("onfocus", "this.select();")
            H1096.Attributes.Add("onfocus", "this.select();")
            H1097.Attributes.Add("onfocus", "this.select();")
            H1098.Attributes.Add("onfocus", "this.select();")


            H674.Attributes.Add("onfocus", "this.select();")
            H675.Attributes.Add("onfocus", "this.select();")
            H676.Attributes.Add("onfocus", "this.select();")
            H677.Attributes.Add("onfocus", "this.select();")
            H1101.Attributes.Add("onfocus", "this.select();")
            H678.Attributes.Add("onfocus", "this.select();")
            H1102.Attributes.Add("onfocus", "this.select();")
            H679.Attributes.Add("onfocus", "this.select();")

            H694.Attributes.Add("onfocus", "this.select();")
            H695.Attributes.Add("onfocus", "this.select();")
            H696.Attributes.Add("onfocus", "this.select();")
            H697.Attributes.Add("onfocus", "this.select();")
            H1111.Attributes.Add("onfocus", "this.select();")
            H698.Attributes.Add("onfocus", "this.select();")
            H1112.Attributes.Add("onfocus", "this.select();")
            H699.Attributes.Add("onfocus", "this.select();")

            H704.Attributes.Add("onfocus", "this.select();")
            H705.Attributes.Add("onfocus", "this.select();")
            H706.Attributes.Add("onfocus", "this.select();")
            H707.Attributes.Add("onfocus", "this.select();")
            H1121.Attributes.Add("onfocus", "this.select();")
            H708.Attributes.Add("onfocus", "this.select();")
            H1122.Attributes.Add("onfocus", "this.select();")
            H709.Attributes.Add("onfocus", "this.select();")

            H724.Attributes.Add("onfocus", "this.select();")
            H725.Attributes.Add("onfocus", "this.select();")
            H726.Attributes.Add("onfocus", "this.select();")
            H727.Attributes.Add("onfocus", "this.select();")
            H1131.Attributes.Add("onfocus", "this.select();")
            H728.Attributes.Add("onfocus", "this.select();")
            H1132.Attributes.Add("onfocus", "this.select();")
            H729.Attributes.Add("onfocus", "this.select();")

            H734.Attributes.Add("onfocus", "this.select();")
            H735.Attributes.Add("onfocus", "this.select();")
            H736.Attributes.Add("onfocus", "this.select();")
            H737.Attributes.Add("onfocus", "this.select();")
            H1141.Attributes.Add("onfocus", "this.select();")
            H738.Attributes.Add("onfocus", "this.select();")
            H1142.Attributes.Add("onfocus", "this.select();")
            H739.Attributes.Add("onfocus", "this.select();")

            H754.Attributes.Add("onfocus", "this.select();")
            H755.Attributes.Add("onfocus", "this.select();")
            H756.Attributes.Add("onfocus", "this.select();")
            H757.Attributes.Add("onfocus", "this.select();")
            H1151.Attributes.Add("onfocus", "this.select();")
            H758.Attributes.Add("onfocus", "this.select();")
            H1152.Attributes.Add("onfocus", "this.select();")
            H759.Attributes.Add("onfocus", "this.select();")

            H1161.Attributes.Add("onfocus", "this.select();")
            H1171.Attributes.Add("onfocus", "this.select();")

            エラー数.Attributes.Add("onfocus", "this.select();")                           'エラー件数
            エラー表示.Attributes.Add("onfocus", "this.select();")                         'エラー表示


            '療養給付費請求書送付年月
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-3).ToString("M月") & "診療分"
            Else
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-2).ToString("M月") & "診療分"
            End If

            '年月
            If (gﾈﾝﾄﾞ = CDate("2019/01/01")) Then
                年月.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月") & "（" & 診療月.Text & "）"
            Else
                年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月") & "（" & 診療月.Text & "）"
            End If

            ' Stored as yyyy/MM/dd text, so the full date, day included, is kept in the hidden
            ' boxes.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")                                          '処理年度
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")                                              '施術年月

            ' TCD and HCD hold the numbers zero-padded to 2 and 3 digits. The two lookups paste
            ' these texts straight into their conditions, so 7 reaches the condition as "TCD =
            ' 07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")                                      '県番号
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")                   '都道府県名
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")                                          '保険者番号
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")                   '保険者名

            '画面初期データセット
            Call Data_Set()

            ' Looks for a visible, editable text box two levels below the page. Exit For leaves
            ' only the inner loop, so the outer loop goes on, and Focus can be called again for a
            ' box in a later container.
            For Each ctlControl In Page.Controls
                For Each ctlControl2 In ctlControl.Controls
                    wf = ctlControl2.GetType.ToString
                    ' The type name must match exactly, so controls derived from TextBox are
                    ' passed over. The late-bound Visible and ReadOnly checks run only on real
                    ' TextBoxes.
                    If wf = "System.Web.UI.WebControls.TextBox" Then
                        If ctlControl2.Visible = True And ctlControl2.ReadOnly = False Then
                            ctlControl2.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub
#Region "データセット"
    ''' <summary>
    ''' Returns True when the query ran, whether or not a row came back; with no row the screen
    ''' keeps its initial values. Any exception shows a message and leaves the default False.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim Odbcrd As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db_Handle As New OdbcDbIf

        ' SQL文作成
        sql = Sql_Select_Set()

        ' The Finally block disposes the reader only if one was created, and it disconnects in
        ' every case, including when Connect itself threw.
        Try
            db_Handle.Connect("kokuho", "kokuho", "kokuho", -1)

            'SQL送信
            Odbcrd = db_Handle.ExecuteSql2(sql, -1)
            ' Only the first row is read, since the where clause fixes one TUKI, TCD and HCD
            ' combination.
            If Odbcrd.HasRows = True Then
                Call Odbcrd.Read()
                Call Gamen_Set(Odbcrd)    '画面セット
            End If

            Data_Set = True   '処理終了
        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
            Exit Function
        Finally
            If Not Odbcrd Is Nothing Then Odbcrd.Dispose()
            db_Handle.Disconnect()
        End Try

    End Function
#End Region
#Region "データアップデート"
    ''' <summary>
    ''' Saves as one unit: five statements in one transaction. A zero result from any of them
    ''' throws, rolls all of them back and shows the message that another user has already processed
    ''' the data. Returns True only after commit.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim sql As String = ""
        Dim upd As New OdbcDbIf
        Dim bTran As Boolean = False

        'SQL実行
        Dim dt = System.DateTime.Now
        ' The stamp is fixed before any statement is built, so all five statements built below see
        ' the same gupdchk(0).
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' The stamp "yyyy/MM/dd HH:mm:ss" is 19 characters and the millisecond is padded to 3
        ' digits, so the cut to 20 keeps only its first digit, the tenths. Millisecond 123 gives 22
        ' characters cut back to 20, ending in "1"; millisecond 7 ends in "0".
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            upd.Connect("kokuho", "kokuho", "kokuho", -1)

            ' bTran is set before BeginTransaction, so from here on the Catch rolls back and
            ' disconnects. A failure in Connect skips both.
            bTran = True
            upd.BeginTransaction()
            '変更チェック済であることを更新
            sql = Sql_Update_Set_01()
            If upd.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_02()
            If upd.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_03()
            If upd.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_04()
            If upd.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_05()
            If upd.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            upd.CommitTransaction()

            upd.Disconnect()

            ' After commit, slots 1 to 5 all take the new stamp, and the array goes back to
            ' session so the next request's Page_Load loads it into gupdchk.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            gupdchk(3) = gupdchk(0)
            gupdchk(4) = gupdchk(0)
            gupdchk(5) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True   '処理終了
        Catch ex As Exception
            If bTran = True Then
                upd.RollbackTransaction()
                upd.Disconnect()
            End If

            Call JMsgBox("Data_Updatet", ex.Message)
            Exit Function
        End Try

    End Function
#End Region
#Region "データチェック"
    ''' <summary>
    ''' Returns True when the checker ran to the end, whatever the error count; False means an
    ''' exception, after which the colours are reset again. The count can only be 0, 1 or 2, since
    ''' two codes are tested.
    ''' </summary>
    Private Function Data_Check() As Boolean

        ' Colours from an earlier check are cleared first, so only the fields that fail this run
        ' stay red.
        BkColorReset()

        Data_Check = False

        ' Open comes first, then the keys are copied in before any check call runs. The Finally
        ' block closes the checker whether or not a step throws.
        Dim db_Handle As New ClsCheckB1

        ' オープン
        db_Handle.Open()

        db_Handle.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        db_Handle.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        db_Handle.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        db_Handle.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        db_Handle.gdiv = gdiv

        Dim findob As System.Web.UI.WebControls.TextBox = Nothing
        Dim fﾁｪｯｸｴﾗｰ件数 As Integer = 0


        Try
            fﾁｪｯｸｴﾗｰ件数 = 0
            H1063MK.Text = ""
            H1073MK.Text = ""
            findob = Nothing
            ' エラーワークの削除

            Call db_Handle.HJERRW削()
            ' These three calls run in this order before the Exist queries below look for error
            ' codes under the condition 正誤 = '×'.
            Call db_Handle.HT012CHK32(0)

            ' エラーがある場合、エラーワークにセット

            Call db_Handle.HJERR作(2)

            ' '正誤＝"×"が1件でも存在すればエラー
            If db_Handle.Exist(1, "EHB1246", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' A hit marks the field with "ERR", adds one to the count and colours the box from
                ' the 0xFF0000 value; findob keeps only the first failing box.
                H1063MK.Text = "ERR"
                fﾁｪｯｸｴﾗｰ件数 = fﾁｪｯｸｴﾗｰ件数 + 1
                If findob Is Nothing Then
                    findob = H1063
                End If
                H1063.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' '正誤＝"×"が1件でも存在すればエラー
            If db_Handle.Exist(1, "EHB1247", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                H1073MK.Text = "ERR"
                fﾁｪｯｸｴﾗｰ件数 = fﾁｪｯｸｴﾗｰ件数 + 1
                If findob Is Nothing Then
                    findob = H1073
                End If
                H1073.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            エラー表示.Visible = True
            エラー数.Text = fﾁｪｯｸｴﾗｰ件数

            ' pm is written back to session before Window_Open, so the session already holds
            ' gikbn1 = 1 when the GPRINT page is opened.
            pm.gikbn1 = 1           'エラーリスト (1:画面)(2:印刷)
            Session("Param") = pm

            Window_Open("GPRINT.aspx?P=ERR3", "エラー印刷")

            エラー表示.Text = "エラー　" & fﾁｪｯｸｴﾗｰ件数.ToString("#0") & " 件"

            Data_Check = True

        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)
            BkColorReset()
            Exit Function
        Finally
            db_Handle.Close()
        End Try

    End Function
#End Region
#Region "SQL作成（Select）"
    ''' <summary>
    ''' Builds one select over five tables joined on TUKI, TCD and HCD. Because these are inner
    ''' joins, a row comes back only when all five tables hold that key; otherwise Data_Set gets no
    ''' rows.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sql As String = ""

        sql = "select "
        ' Each column is aliased with its table prefix, so columns with the same name, such as
        ' UPDCHK, stay apart in the reader.
        sql &= " tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.H0091 as tb1_H0091"
        sql &= ",tb1.H0092 as tb1_H0092"
        sql &= ",tb1.H0094 as tb1_H0094"
        sql &= ",tb1.H0095 as tb1_H0095"
        sql &= ",tb1.H0096 as tb1_H0096"
        sql &= ",tb1.H0111 as tb1_H0111"
        sql &= ",tb1.H0112 as tb1_H0112"
        sql &= ",tb1.H0114 as tb1_H0114"
        sql &= ",tb1.H0115 as tb1_H0115"
        sql &= ",tb1.H0116 as tb1_H0116"
        sql &= ",tb1.H0098 as tb1_H0098"
        sql &= ",tb1.H0118 as tb1_H0118"
        sql &= ",tb2.H0674 as tb2_H0674"
        sql &= ",tb2.H0675 as tb2_H0675"
        sql &= ",tb2.H0677 as tb2_H0677"
        sql &= ",tb2.H0678 as tb2_H0678"
        sql &= ",tb2.H0694 as tb2_H0694"
        sql &= ",tb2.H0695 as tb2_H0695"
        sql &= ",tb2.H0697 as tb2_H0697"
        sql &= ",tb2.H0698 as tb2_H0698"
        sql &= ",tb2.H0676 as tb2_H0676"
        sql &= ",tb2.H1101 as tb2_H1101"
        sql &= ",tb2.H1102 as tb2_H1102"
        sql &= ",tb2.H0696 as tb2_H0696"
        sql &= ",tb2.H1111 as tb2_H1111"
        sql &= ",tb2.H1112 as tb2_H1112"
        sql &= ",tb2.H0679 as tb2_H0679"
        sql &= ",tb2.H0699 as tb2_H0699"
        sql &= ",tb3.H0704 as tb3_H0704"
        sql &= ",tb3.H0705 as tb3_H0705"
        sql &= ",tb3.H0707 as tb3_H0707"
        sql &= ",tb3.H0708 as tb3_H0708"
        sql &= ",tb3.H0724 as tb3_H0724"
        sql &= ",tb3.H0725 as tb3_H0725"
        sql &= ",tb3.H0727 as tb3_H0727"
        sql &= ",tb3.H0728 as tb3_H0728"
        sql &= ",tb3.H0706 as tb3_H0706"
        sql &= ",tb3.H1121 as tb3_H1121"
        sql &= ",tb3.H1122 as tb3_H1122"
        sql &= ",tb3.H0726 as tb3_H0726"
        sql &= ",tb3.H1131 as tb3_H1131"
        sql &= ",tb3.H1132 as tb3_H1132"
        sql &= ",tb3.H0709 as tb3_H0709"
        sql &= ",tb3.H0729 as tb3_H0729"
        sql &= ",tb4.H0734 as tb4_H0734"
        sql &= ",tb4.H0735 as tb4_H0735"
        sql &= ",tb4.H0736 as tb4_H0736"
        sql &= ",tb4.H0737 as tb4_H0737"
        sql &= ",tb4.H0738 as tb4_H0738"
        sql &= ",tb4.H0754 as tb4_H0754"
        sql &= ",tb4.H0755 as tb4_H0755"
        sql &= ",tb4.H0756 as tb4_H0756"
        sql &= ",tb4.H0757 as tb4_H0757"
        sql &= ",tb4.H0758 as tb4_H0758"
        sql &= ",tb4.H1141 as tb4_H1141"
        sql &= ",tb4.H1142 as tb4_H1142"
        sql &= ",tb4.H1151 as tb4_H1151"
        sql &= ",tb4.H1152 as tb4_H1152"
        sql &= ",tb4.H0739 as tb4_H0739"
        sql &= ",tb4.H0759 as tb4_H0759"
        sql &= ",tb5.H1061 as tb5_H1061"
        sql &= ",tb5.H1062 as tb5_H1062"
        sql &= ",tb5.H1063 as tb5_H1063"
        sql &= ",tb5.H1071 as tb5_H1071"
        sql &= ",tb5.H1072 as tb5_H1072"
        sql &= ",tb5.H1073 as tb5_H1073"
        sql &= ",tb5.H1081 as tb5_H1081"
        sql &= ",tb5.H1082 as tb5_H1082"
        sql &= ",tb5.H1083 as tb5_H1083"
        sql &= ",tb5.H1084 as tb5_H1084"
        sql &= ",tb5.H1085 as tb5_H1085"
        sql &= ",tb5.H1086 as tb5_H1086"
        sql &= ",tb5.H1087 as tb5_H1087"
        sql &= ",tb5.H1091 as tb5_H1091"
        sql &= ",tb5.H1092 as tb5_H1092"
        sql &= ",tb5.H1093 as tb5_H1093"
        sql &= ",tb5.H1094 as tb5_H1094"
        sql &= ",tb5.H1095 as tb5_H1095"
        sql &= ",tb5.H1096 as tb5_H1096"
        sql &= ",tb5.H1097 as tb5_H1097"
        sql &= ",tb5.H1161 as tb5_H1161"
        sql &= ",tb5.H1171 as tb5_H1171"
        sql &= ",tb5.H1088 as tb5_H1088"
        sql &= ",tb5.H1098 as tb5_H1098"
        ' The UPDCHK value of each of the five tables is read together with the data.
        sql &= ",tb1.UPDCHK as tb1_UPDCHK"
        sql &= ",tb2.UPDCHK as tb2_UPDCHK"
        sql &= ",tb3.UPDCHK as tb3_UPDCHK"
        sql &= ",tb4.UPDCHK as tb4_UPDCHK"
        sql &= ",tb5.UPDCHK as tb5_UPDCHK"
        sql &= " from HENKT12 as tb1"
        sql &= " inner join HENKT122 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sql &= " inner join HENKT123 as tb3 on tb1.TUKI =  tb3.TUKI and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sql &= " inner join HENKT124 as tb4 on tb1.TUKI =  tb4.TUKI and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        sql &= " inner join HENKT125 as tb5 on tb1.TUKI =  tb5.TUKI and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        ' gﾈﾝｹﾞﾂ goes into the string through Visual Basic's date-to-string conversion and is
        ' quoted. TCD and HCD go in as unpadded numbers, so insurer 12 becomes "HCD = 12".
        sql &= " " & " where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        sql &= ";"

        Sql_Select_Set = sql

    End Function
#End Region
End Class
