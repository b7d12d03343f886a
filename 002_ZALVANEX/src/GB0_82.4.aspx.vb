' Shows and edits one form record for the prefecture, insurer, month and year held in the session
' "Param" object, redirecting to the login page when that object is missing. On the first request
' Page_Load copies the session values into page-level fields and sets up the controls, labels and
' header codes, then calls Data_Set. Data_Set reads the record and passes it to Gamen_Set; when no
' row exists it calls Data_Insert and reads again. Data_Update writes a time stamp into gupdchk,
' which Page_Load loads from the session "UpdChk" key, and runs two updates in one transaction,
' treating zero affected rows as a change made by another user. Each database method opens and
' closes its own OdbcDbIf connection, reports errors through JMsgBox and returns False on failure.
Imports System.Data.Odbc

Imports ZALVANEX.ClsCommon

Partial Public Class GB0画82
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect with one argument ends the response, so an expired session never
        ' reaches the cast below or the code that reads pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is the only source of the page-level g-fields set below, so they hold the values
            ' chosen before this page was opened.
            pm = CType(Session("Param"), Param_Struct)
        End If

        '初期処理
        guserid = pm.guserid            'ユーザーID

        ' These codes and dates feed gchkkey, the header codes TCD and HCD, the form name choice
        ' and the label wording further down.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ    '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ              '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                '年度

        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1              '機器番号１
        gikbn2 = pm.gikbn2              '機器番号２
        gikbn3 = pm.gikbn3              '機器番号３
        gskbn1 = pm.gskbn1              '入力者 機器番号１
        gskbn2 = pm.gskbn2              '入力者 機器番号２
        gskbn3 = pm.gskbn3              '入力者 機器番号３

        ' The key concatenates the 4-digit year of gﾈﾝﾄﾞ, yyyyMM of gﾈﾝｹﾞﾂ, a 2-digit prefecture,
        ' a 3-digit insurer and a 2-digit gdiv. For example, 2021/04/01, 2021/06/01, 13, 5 and 2
        ' give "2021" & "202106" & "13" & "005" & "02" = "20212021061300502". The "d" formats pad
        ' but never cut, so larger numbers make a longer key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' 更新チェックキー取得
        If Not (Session("UpdChk") Is Nothing) Then
            ' When the session has no "UpdChk" entry, gupdchk is not assigned here, and
            ' Data_Update writes into gupdchk(0).
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Control setup, the data load and focus happen only on the first request and are skipped
        ' on postbacks.
        If Not IsPostBack Then
            '戻る時の警告メッセージ設定
            戻るボタン.OnClientClick =
                "return confirm('データの登録がされていません。よろしいですか？');"
            転記ボタン.OnClientClick =
                "return confirm('「水色項目」のデータ転記を行います。よろしいですか？');"
            'ロック状態の場合
            If pm.gLock = 1 Then
                ' With the record locked, the buttons that change data are not rendered. The back
                ' button's confirm is cleared because there is no unsaved input to warn about.
                Me.登録ボタン.Visible = False      'ボタン非表示
                Me.ﾁｪｯｸボタン.Visible = False             'ボタン非表示
                Me.転記ボタン.Visible = False           'ボタン非表示

                戻るボタン.OnClientClick = ""
            End If

            '****************************
            ' 画面項目制御
            '****************************
            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式２（国保組合）", "様式８（国保組合）")
            ' NENDO and TUKI are filled with dates further down but are never shown or edited.
            NENDO.ReadOnly = True
            NENDO.Visible = False
            TUKI.ReadOnly = True
            TUKI.Visible = False
            集計表.Text = "集計表"
            前月.Visible = False
            ' ReadOnly TextBoxes ignore posted values on postback, so these fields keep the values
            ' set by the server. The focus loop at the end also skips them.
            B23.ReadOnly = True
            B235.ReadOnly = True
            B190.ReadOnly = True
            B74.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False
            B30.ReadOnly = True
            B241.ReadOnly = True
            B195.ReadOnly = True
            B80.ReadOnly = True
            B85.ReadOnly = True
            B299.ReadOnly = True
            B330.ReadOnly = True
            B332.ReadOnly = True
            B250.ReadOnly = True
            B258.ReadOnly = True
            B253.ReadOnly = True
            B316.ReadOnly = True
            B226.ReadOnly = True
            B244.ReadOnly = True
            B229.ReadOnly = True
            B256.ReadOnly = True
            B260.ReadOnly = True
            B257.ReadOnly = True
            B40.ReadOnly = True
            B95.ReadOnly = True
            B41.ReadOnly = True
            B42.ReadOnly = True
            B43.ReadOnly = True
            B100.ReadOnly = True
            B106.ReadOnly = True
            B108.ReadOnly = True
            B109.ReadOnly = True
            B110.ReadOnly = True
            B111.ReadOnly = True
            B112.ReadOnly = True
            B113.ReadOnly = True
            B118.ReadOnly = True
            B123.ReadOnly = True
            B128.ReadOnly = True
            B133.ReadOnly = True
            B138.ReadOnly = True
            B282.ReadOnly = True
            B163.ReadOnly = True
            B143.ReadOnly = True
            B285.ReadOnly = True
            B288.ReadOnly = True
            B182.ReadOnly = True
            B率1.ReadOnly = True
            B率2.ReadOnly = True
            B率3.ReadOnly = True
            エラー表示.ReadOnly = True
            エラー表示.Visible = False

            ' The same inclusive range (1 to 887) as the form-name choice above. For example,
            ' insurer 887 keeps the rate fields and hides 集計表, while 888 hides the rate and YB
            ' fields instead.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                集計表.Visible = False
            Else
                ' Controls with Visible = False are not rendered at all, so they are not posted
                ' and are also passed over by the focus loop.
                B率1.Visible = False
                B率2.Visible = False
                B率3.Visible = False
                YB7_1.Visible = False
                YB7_2.Visible = False
                YB8_1.Visible = False
                YB8_2.Visible = False
                YB9_1.Visible = False
            End If
            エラー表示.Visible = False

            ' Compares the fiscal-year date with a fixed cutoff. For example, a year of 2019/04/01
            ' gets the shorter labels, and 2020/04/01 gets the labels ending in 等.
            If gﾈﾝﾄﾞ >= CDate("2020/01/01") Then
                MONGON01.Text = "後 期 高 齢 者 支 援 金 等"
                MONGON02.Text = "前 期 高 齢 者 納 付 金 等"
            Else
                MONGON01.Text = "後 期 高 齢 者 支 援 金"
                MONGON02.Text = "前 期 高 齢 者 納 付 金"
            End If

            '***************
            'フォーカス設定
            '***************
            様式名.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole value on focus means typing replaces the old contents instead of
            ' adding to them. The handler is added to read-only fields as well.
            NENDO.Attributes.Add("onfocus", "this.select();")
            TUKI.Attributes.Add("onfocus", "this.select();")
            集計表.Attributes.Add("onfocus", "this.select();")

            年月.Attributes.Add("onfocus", "this.select();")
            前月.Attributes.Add("onfocus", "this.select();")
            ' Each input field gets the same select-on-focus handler. A field added to the form
            ' needs its own line here to behave the same way.
            B174.Attributes.Add("onfocus", "this.select();")
            B71.Attributes.Add("onfocus", "this.select();")
            B220.Attributes.Add("onfocus", "this.select();")
            B231.Attributes.Add("onfocus", "this.select();")
            B72.Attributes.Add("onfocus", "this.select();")
            B175.Attributes.Add("onfocus", "this.select();")
            B186.Attributes.Add("onfocus", "this.select();")
            B73.Attributes.Add("onfocus", "this.select();")
            B23.Attributes.Add("onfocus", "this.select();")
            B235.Attributes.Add("onfocus", "this.select();")
            B190.Attributes.Add("onfocus", "this.select();")
            B74.Attributes.Add("onfocus", "this.select();")
            B24.Attributes.Add("onfocus", "this.select();")
            B236.Attributes.Add("onfocus", "this.select();")
            B191.Attributes.Add("onfocus", "this.select();")
            B75.Attributes.Add("onfocus", "this.select();")
            B25.Attributes.Add("onfocus", "this.select();")
            B237.Attributes.Add("onfocus", "this.select();")
            B192.Attributes.Add("onfocus", "this.select();")
            B246.Attributes.Add("onfocus", "this.select();")
            B205.Attributes.Add("onfocus", "this.select();")
            B152.Attributes.Add("onfocus", "this.select();")
            B222.Attributes.Add("onfocus", "this.select();")
            B154.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            B28.Attributes.Add("onfocus", "this.select();")
            B77.Attributes.Add("onfocus", "this.select();")
            B328.Attributes.Add("onfocus", "this.select();")
            B329.Attributes.Add("onfocus", "this.select();")
            B331.Attributes.Add("onfocus", "this.select();")
            B78.Attributes.Add("onfocus", "this.select();")
            B30.Attributes.Add("onfocus", "this.select();")
            B241.Attributes.Add("onfocus", "this.select();")
            B195.Attributes.Add("onfocus", "this.select();")
            B79.Attributes.Add("onfocus", "this.select();")
            B223.Attributes.Add("onfocus", "this.select();")
            B80.Attributes.Add("onfocus", "this.select();")
            B224.Attributes.Add("onfocus", "this.select();")
            B84.Attributes.Add("onfocus", "this.select();")
            B207.Attributes.Add("onfocus", "this.select();")
            B243.Attributes.Add("onfocus", "this.select();")
            B228.Attributes.Add("onfocus", "this.select();")
            B85.Attributes.Add("onfocus", "this.select();")
            B299.Attributes.Add("onfocus", "this.select();")
            B330.Attributes.Add("onfocus", "this.select();")
            B332.Attributes.Add("onfocus", "this.select();")
            B248.Attributes.Add("onfocus", "this.select();")
            B333.Attributes.Add("onfocus", "this.select();")
            B215.Attributes.Add("onfocus", "this.select();")
            B249.Attributes.Add("onfocus", "this.select();")
            B334.Attributes.Add("onfocus", "this.select();")
            B37.Attributes.Add("onfocus", "this.select();")
            B250.Attributes.Add("onfocus", "this.select();")
            B258.Attributes.Add("onfocus", "this.select();")
            B39.Attributes.Add("onfocus", "this.select();")
            B251.Attributes.Add("onfocus", "this.select();")
            B252.Attributes.Add("onfocus", "this.select();")
            B253.Attributes.Add("onfocus", "this.select();")
            B179.Attributes.Add("onfocus", "this.select();")
            B200.Attributes.Add("onfocus", "this.select();")
            B217.Attributes.Add("onfocus", "this.select();")
            B90.Attributes.Add("onfocus", "this.select();")
            B254.Attributes.Add("onfocus", "this.select();")
            B255.Attributes.Add("onfocus", "this.select();")
            B316.Attributes.Add("onfocus", "this.select();")
            B91.Attributes.Add("onfocus", "this.select();")
            B93.Attributes.Add("onfocus", "this.select();")
            B259.Attributes.Add("onfocus", "this.select();")
            B201.Attributes.Add("onfocus", "this.select();")
            B226.Attributes.Add("onfocus", "this.select();")
            B244.Attributes.Add("onfocus", "this.select();")
            B229.Attributes.Add("onfocus", "this.select();")
            B256.Attributes.Add("onfocus", "this.select();")
            B260.Attributes.Add("onfocus", "this.select();")
            B257.Attributes.Add("onfocus", "this.select();")
            B36.Attributes.Add("onfocus", "this.select();")
            B185.Attributes.Add("onfocus", "this.select();")
            B38.Attributes.Add("onfocus", "this.select();")
            B94.Attributes.Add("onfocus", "this.select();")
            B40.Attributes.Add("onfocus", "this.select();")
            B92.Attributes.Add("onfocus", "this.select();")
            B95.Attributes.Add("onfocus", "this.select();")
            B41.Attributes.Add("onfocus", "this.select();")
            B42.Attributes.Add("onfocus", "this.select();")
            B43.Attributes.Add("onfocus", "this.select();")
            B44.Attributes.Add("onfocus", "this.select();")
            B96.Attributes.Add("onfocus", "this.select();")
            B97.Attributes.Add("onfocus", "this.select();")
            B98.Attributes.Add("onfocus", "this.select();")
            B99.Attributes.Add("onfocus", "this.select();")
            B100.Attributes.Add("onfocus", "this.select();")
            B101.Attributes.Add("onfocus", "this.select();")
            B102.Attributes.Add("onfocus", "this.select();")
            B103.Attributes.Add("onfocus", "this.select();")
            B104.Attributes.Add("onfocus", "this.select();")
            B105.Attributes.Add("onfocus", "this.select();")
            B106.Attributes.Add("onfocus", "this.select();")
            B107.Attributes.Add("onfocus", "this.select();")
            B108.Attributes.Add("onfocus", "this.select();")
            B109.Attributes.Add("onfocus", "this.select();")
            B110.Attributes.Add("onfocus", "this.select();")
            B111.Attributes.Add("onfocus", "this.select();")
            B112.Attributes.Add("onfocus", "this.select();")
            B113.Attributes.Add("onfocus", "this.select();")
            B114.Attributes.Add("onfocus", "this.select();")
            B115.Attributes.Add("onfocus", "this.select();")
            B116.Attributes.Add("onfocus", "this.select();")
            B117.Attributes.Add("onfocus", "this.select();")
            B118.Attributes.Add("onfocus", "this.select();")
            B119.Attributes.Add("onfocus", "this.select();")
            B120.Attributes.Add("onfocus", "this.select();")
            B121.Attributes.Add("onfocus", "this.select();")
            B122.Attributes.Add("onfocus", "this.select();")
            B123.Attributes.Add("onfocus", "this.select();")
            B124.Attributes.Add("onfocus", "this.select();")
            B125.Attributes.Add("onfocus", "this.select();")
            B126.Attributes.Add("onfocus", "this.select();")
            B127.Attributes.Add("onfocus", "this.select();")
            B128.Attributes.Add("onfocus", "this.select();")
            B129.Attributes.Add("onfocus", "this.select();")
            B130.Attributes.Add("onfocus", "this.select();")
            B131.Attributes.Add("onfocus", "this.select();")
            B132.Attributes.Add("onfocus", "this.select();")
            B133.Attributes.Add("onfocus", "this.select();")
            B134.Attributes.Add("onfocus", "this.select();")
            B135.Attributes.Add("onfocus", "this.select();")
            B136.Attributes.Add("onfocus", "this.select();")
            B137.Attributes.Add("onfocus", "this.select();")
            B138.Attributes.Add("onfocus", "this.select();")
            B278.Attributes.Add("onfocus", "this.select();")
            B279.Attributes.Add("onfocus", "this.select();")
            B280.Attributes.Add("onfocus", "this.select();")
            B281.Attributes.Add("onfocus", "this.select();")
            B282.Attributes.Add("onfocus", "this.select();")
            B159.Attributes.Add("onfocus", "this.select();")
            B160.Attributes.Add("onfocus", "this.select();")
            B161.Attributes.Add("onfocus", "this.select();")
            B162.Attributes.Add("onfocus", "this.select();")
            B163.Attributes.Add("onfocus", "this.select();")
            B139.Attributes.Add("onfocus", "this.select();")
            B140.Attributes.Add("onfocus", "this.select();")
            B141.Attributes.Add("onfocus", "this.select();")
            B142.Attributes.Add("onfocus", "this.select();")
            B143.Attributes.Add("onfocus", "this.select();")
            B283.Attributes.Add("onfocus", "this.select();")
            B284.Attributes.Add("onfocus", "this.select();")
            B285.Attributes.Add("onfocus", "this.select();")
            B286.Attributes.Add("onfocus", "this.select();")
            B287.Attributes.Add("onfocus", "this.select();")
            B288.Attributes.Add("onfocus", "this.select();")
            B180.Attributes.Add("onfocus", "this.select();")
            B181.Attributes.Add("onfocus", "this.select();")
            B182.Attributes.Add("onfocus", "this.select();")
            B率1.Attributes.Add("onfocus", "this.select();")
            B率2.Attributes.Add("onfocus", "this.select();")
            B率3.Attributes.Add("onfocus", "this.select();")

            ' The YB fields get the handler whether or not the range check above hid them. A
            ' hidden control renders nothing, so for them the attribute has no effect.
            YB7_1.Attributes.Add("onfocus", "this.select();")
            YB7_2.Attributes.Add("onfocus", "this.select();")
            YB8_1.Attributes.Add("onfocus", "this.select();")
            YB8_2.Attributes.Add("onfocus", "this.select();")
            YB9_1.Attributes.Add("onfocus", "this.select();")

            備考01.Attributes.Add("onfocus", "this.select();")
            備考02.Attributes.Add("onfocus", "this.select();")
            備考03.Attributes.Add("onfocus", "this.select();")
            エラー表示.Attributes.Add("onfocus", "this.select();")
            ' The header code and name fields also select their text on focus, even though they
            ' are filled by the server just below.
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")

            '年度・月
            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & "　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")
            ' Pads the codes so the filters built below read like "TCD = 05" and "HCD = 005 and
            ' TCD = 05" when the numbers are 5 and 5.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

            ' The padded TCD text is put straight into the filter string passed to cm.Refer, and
            ' the result becomes the prefecture name shown on screen.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ",
                         "TNM",
                         "TCD = " & TCD.Text,
                         "")

            ' The insurer name lookup filters on both codes, so the same HCD under a different TCD
            ' gives a different row.
            HNM.Text = cm.Refer("保険者マスタ",
                         "HNM",
                         "HCD = " & HCD.Text & " and TCD = " & TCD.Text,
                         "")

            '年月
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            ' The date is kept as yyyy/MM/dd text. The next line steps back one calendar month,
            ' for example 2021/01/01 becomes 2020/12/01.
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")
            前月.Text = gﾈﾝｹﾞﾂ.AddMonths(-1).ToString("yyyy/MM/dd")

            'データセット
            Data_Set()

            'フォーカス設定
            For Each ctl In Me.Page.Controls
                ' ctl and ctls are late bound, so ReadOnly and Focus are resolved at run time, and
                ' only after the type name check has passed.
                For Each ctls In ctl.Controls
                    ' The exact full type name must match, so controls derived from TextBox are
                    ' not considered. Only direct children of top-level page controls are checked,
                    ' not deeper nesting.
                    If ctls.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        ' Hidden and read-only TextBoxes are skipped so focus lands on a field the
                        ' user can type in.
                        If ctls.Visible = True And ctls.ReadOnly = False Then
                            ctls.Focus()
                            ' Exit For leaves only the inner loop, so each top-level control can
                            ' still call Focus on its own first editable TextBox.
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean
        ' reader and myConn are declared outside the Try so the Catch can dispose and disconnect
        ' whatever was opened before the failure.
        Dim reader As OdbcDataReader = Nothing
        Dim strSQL As String = ""                    'SQL文編集域
        Dim cnb As New OdbcDbIf
        Dim myConn As Boolean = False
        ' Stays False unless every step in the Try completes.
        Data_Set = False


        ' The select text is built before connecting, and rebuilt after the insert.
        strSQL = Sql_Select_Set()

        Try

            ' myConn is set only after Connect returns, so a failed Connect does not lead to a
            ' Disconnect call in the Catch.
            cnb.Connect("kokuho", "kokuho", "kokuho", -1)
            myConn = True
            reader = cnb.ExecuteSql2(strSQL, -1)
            ' Only the first row is read and passed to Gamen_Set to fill the screen.
            If reader.HasRows = True Then
                reader.Read()
                Gamen_Set(reader)
            Else

                ' The reader is closed before Data_Insert runs, because Data_Insert opens its own
                ' connection and transaction.
                reader.Close()
                ' The return value of Data_Insert is not checked. If it fails, the second select
                ' runs anyway and, with no rows, Gamen_Set is not called.
                Data_Insert()
                strSQL = Sql_Select_Set()
                reader = cnb.ExecuteSql2(strSQL, -1)
                ' If the re-read finds no rows, the screen stays unfilled but Data_Set still
                ' reaches the True result.
                If reader.HasRows = True Then
                    reader.Read()
                    Gamen_Set(reader)
                End If
            End If
            cnb.Disconnect()
            myConn = False
            reader.Dispose()

            ' True means the select steps finished without an exception, not that a row was found.
            Data_Set = True

        Catch ex As Exception
            ' Cleanup repeats the success-path order: dispose the reader, then disconnect only if
            ' the connection was opened.
            If reader IsNot Nothing Then reader.Dispose()
            If myConn Then cnb.Disconnect()
            JMsgBox("Data_Set", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' データ追加
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Insert() As Boolean
        ' Uses a separate OdbcDbIf instance from Data_Set, so the inserts run on their own
        ' connection.
        Dim strSQL As String = ""
        Dim cnb As New OdbcDbIf
        Dim myTrans As Boolean = False
        Data_Insert = False

        ' Both insert statements run in one transaction, so they are committed or rolled back
        ' together.
        Dim prm As Object() = Nothing
        ' The same prm variable is passed to both statement builders and both executions.
        strSQL = Sql_Insert_Set_01(prm)

        Try
            cnb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' myTrans is set before BeginTransaction, so if BeginTransaction throws, the Catch
            ' still calls rollback and disconnect.
            myTrans = True
            cnb.BeginTransaction()
            cnb.ExecuteParam(strSQL, prm)
            cnb.ExecuteParam(Sql_Insert_Set_02(prm), prm)
            cnb.CommitTransaction()
            cnb.Disconnect()

            Data_Insert = True

        Catch ex As Exception
            If myTrans Then
                cnb.RollbackTransaction()
                cnb.Disconnect()
            End If
            ' The fixed message "another user has processed this, please return to the menu" is
            ' shown for every failure, and ex.Message is not shown.
            JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")
        End Try

        Return Data_Insert
    End Function

    ''' <summary>
    ''' Writes the screen data back in one transaction and refreshes the update-check stamps held in
    ''' the session.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim cnb As New OdbcDbIf
        Dim myTrans As Boolean = False
        Data_Update = False

        '更新チェック用に値を退避
        Dim udate As DateTime = DateTime.Now
        ' The stamp is taken from the local clock before the transaction starts, and it is the
        ' value later copied into slots 1 and 2.
        gupdchk(0) = udate.ToString("yyyy/MM/dd HH:mm:ss") & udate.Millisecond.ToString("000")
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the milliseconds padded
        ' to 3 digits, so cutting to 20 keeps the tenths of a second: 7 ms ends in "0", 700 ms
        ' in "7", and 345 ms ends in "3". Milliseconds always add three digits, so
        ' Substring(0, 20) cannot run short.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' A Catch below handles failures of the connection, the transaction and both updates
        ' alike.
        Try
            cnb.Connect("kokuho", "kokuho", "kokuho", -1)
            myTrans = True
            cnb.BeginTransaction()

            Dim prm As Object() = Nothing
            strSQL = Sql_Update_Set_01(prm)
            ' A result with zero rows is treated as the record having been changed by someone
            ' else. The Throw sends control to the Catch, which rolls back.
            If cnb.ExecuteParam(strSQL, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            ' ExecuteSql5 returns a count here, and zero is handled like the first update, so the
            ' two statements commit together or not at all.
            If cnb.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            cnb.CommitTransaction()
            cnb.Disconnect()

            ' The stamps are copied only after a successful commit. After a rollback, slots 1 and
            ' 2 keep their earlier values.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' Saving the array back to the session lets the next Page_Load read these stamps at
            ' the "UpdChk" check.
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            If myTrans Then
                cnb.RollbackTransaction()
                cnb.Disconnect()
            End If
            ' Unlike Data_Insert, this shows ex.Message, so the message text thrown after either
            ' zero-row result reaches the user.
            JMsgBox("Data_Updatet", ex.Message)

        End Try

        ' False after any exception, including the zero-row checks.
        Return Data_Update
    End Function


End Class
