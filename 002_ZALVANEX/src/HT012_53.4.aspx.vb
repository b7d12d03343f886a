' Code-behind for a page that reads one record for the keys gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv held in Session("Param"), shows it in many text boxes, and can save it or
' run an error check. Page_Load copies those keys into page fields on every request. On the first
' request only, it sets up the boxes, headings and names, then calls Data_Set to fill the boxes
' from one query row. Data_Update writes five tables in one transaction and stores a new timestamp
' array in Session("UpdChk"), which Page_Load reads back on later requests. Data_Check runs
' ClsCheckB1 routines over the same keys, marks failed items, counts them and opens a print window
' for the error list.
Imports System.Data.Odbc
Imports System.Drawing
Imports System.Web.UI.WebControls

Partial Public Class HT012画53
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' With no parameter object in the session, the user is sent to the login page in timeout
        ' mode. Response.Redirect with one argument ends the response, so the rest of the method
        ' does not run.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' These copies run on every request, postbacks included, so every other method can use the
        ' page fields instead of reading the session again.
        guserid = pm.guserid

        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' The check key joins the year of gﾈﾝﾄﾞ, the yyyyMM of gﾈﾝｹﾞﾂ, two prefecture digits,
        ' three insurer digits and two division digits, 17 characters in all. For example,
        ' 2020/04/01, 2020/05/01, 13, 5 and 1 give "20202020051300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The timestamp array saved by a successful Data_Update is restored here. When the session
        ' has none, gupdchk keeps its earlier value.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Setup that follows runs only on the first request, not on postbacks from the buttons.
        If Not IsPostBack Then
            戻るボタン.OnClientClick() = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A gLock of 1 hides the register and check buttons and clears the confirm prompt, so
            ' the back button leaves without asking.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick() = ""
            End If

            ' NENDO, DIV, TUKI and 診療月 are still filled below but hidden, so they carry values
            ' without being shown or edited.
            NENDO.Visible = False
            DIV.ReadOnly = True
            DIV.Visible = False
            TUKI.ReadOnly = True
            TUKI.Visible = False
            診療月.ReadOnly = True
            診療月.Visible = False
            ' These boxes cannot be typed into, but they still get the select-on-focus handler
            ' below.
            H211.ReadOnly = True
            H212.ReadOnly = True
            H213.ReadOnly = True
            H251.ReadOnly = True
            H252.ReadOnly = True
            H253.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False
            H1211.ReadOnly = True
            H1212.ReadOnly = True
            H1213.ReadOnly = True
            H1251.ReadOnly = True
            H1252.ReadOnly = True
            H1253.ReadOnly = True

            H791.ReadOnly = True
            H792.ReadOnly = True
            H793.ReadOnly = True
            H831.ReadOnly = True
            H832.ReadOnly = True
            H833.ReadOnly = True
            H871.ReadOnly = True
            H872.ReadOnly = True
            H873.ReadOnly = True
            H911.ReadOnly = True
            H912.ReadOnly = True
            H913.ReadOnly = True
            H951.ReadOnly = True
            H952.ReadOnly = True
            H953.ReadOnly = True
            H991.ReadOnly = True
            H992.ReadOnly = True
            H993.ReadOnly = True

            エラー表示.ReadOnly = True
            エラー表示.Visible = False

            エラー表示.Visible = False

            ' Selecting the whole text on focus lets a typed value replace the old one instead of
            ' being appended to it.
            DIV.Attributes.Add("onfocus", "this.select();")
            TUKI.Attributes.Add("onfocus", "this.select();")
            診療月.Attributes.Add("onfocus", "this.select();")
            H181.Attributes.Add("onfocus", "this.select();")
            H182.Attributes.Add("onfocus", "this.select();")
            H183.Attributes.Add("onfocus", "this.select();")
            H191.Attributes.Add("onfocus", "this.select();")
            H192.Attributes.Add("onfocus", "this.select();")
            H193.Attributes.Add("onfocus", "this.select();")
            H201.Attributes.Add("onfocus", "this.select();")
            H202.Attributes.Add("onfocus", "this.select();")
            H203.Attributes.Add("onfocus", "this.select();")
            H211.Attributes.Add("onfocus", "this.select();")
            H212.Attributes.Add("onfocus", "this.select();")
            H213.Attributes.Add("onfocus", "this.select();")
            H221.Attributes.Add("onfocus", "this.select();")
            H222.Attributes.Add("onfocus", "this.select();")
            H223.Attributes.Add("onfocus", "this.select();")
            H231.Attributes.Add("onfocus", "this.select();")
            H232.Attributes.Add("onfocus", "this.select();")
            H233.Attributes.Add("onfocus", "this.select();")
            H241.Attributes.Add("onfocus", "this.select();")
            H242.Attributes.Add("onfocus", "this.select();")
            H243.Attributes.Add("onfocus", "this.select();")
            H251.Attributes.Add("onfocus", "this.select();")
            H252.Attributes.Add("onfocus", "this.select();")
            H253.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")

            H1181.Attributes.Add("onfocus", "this.select();")
            H1182.Attributes.Add("onfocus", "this.select();")
            H1183.Attributes.Add("onfocus", "this.select();")
            H1191.Attributes.Add("onfocus", "this.select();")
            H1192.Attributes.Add("onfocus", "this.select();")
            H1193.Attributes.Add("onfocus", "this.select();")
            H1201.Attributes.Add("onfocus", "this.select();")
            H1202.Attributes.Add("onfocus", "this.select();")
            H1203.Attributes.Add("onfocus", "this.select();")
            H1211.Attributes.Add("onfocus", "this.select();")
            H1212.Attributes.Add("onfocus", "this.select();")
            H1213.Attributes.Add("onfocus", "this.select();")
            H1221.Attributes.Add("onfocus", "this.select();")
            H1222.Attributes.Add("onfocus", "this.select();")
            H1223.Attributes.Add("onfocus", "this.select();")
            H1231.Attributes.Add("onfocus", "this.select();")
            H1232.Attributes.Add("onfocus", "this.select();")
            H1233.Attributes.Add("onfocus", "this.select();")
            H1241.Attributes.Add("onfocus", "this.select();")
            H1242.Attributes.Add("onfocus", "this.select();")
            H1243.Attributes.Add("onfocus", "this.select();")
            H1251.Attributes.Add("onfocus", "this.select();")
            H1252.Attributes.Add("onfocus", "this.select();")
            H1253.Attributes.Add("onfocus", "this.select();")

            H761.Attributes.Add("onfocus", "this.select();")
            H762.Attributes.Add("onfocus", "this.select();")
            H763.Attributes.Add("onfocus", "this.select();")
            H771.Attributes.Add("onfocus", "this.select();")
            H772.Attributes.Add("onfocus", "this.select();")
            H773.Attributes.Add("onfocus", "this.select();")
            H781.Attributes.Add("onfocus", "this.select();")
            H782.Attributes.Add("onfocus", "this.select();")
            H783.Attributes.Add("onfocus", "this.select();")
            H791.Attributes.Add("onfocus", "this.select();")
            H792.Attributes.Add("onfocus", "this.select();")
            H793.Attributes.Add("onfocus", "this.select();")
            H801.Attributes.Add("onfocus", "this.select();")
            H802.Attributes.Add("onfocus", "this.select();")
            H803.Attributes.Add("onfocus", "this.select();")
            H811.Attributes.Add("onfocus", "this.select();")
            H812.Attributes.Add("onfocus", "this.select();")
            H813.Attributes.Add("onfocus", "this.select();")
            H821.Attributes.Add("onfocus", "this.select();")
            H822.Attributes.Add("onfocus", "this.select();")
            H823.Attributes.Add("onfocus", "this.select();")
            H831.Attributes.Add("onfocus", "this.select();")
            H832.Attributes.Add("onfocus", "this.select();")
            H833.Attributes.Add("onfocus", "this.select();")
            H841.Attributes.Add("onfocus", "this.select();")
            H842.Attributes.Add("onfocus", "this.select();")
            H843.Attributes.Add("onfocus", "this.select();")
            H851.Attributes.Add("onfocus", "this.select();")
            H852.Attributes.Add("onfocus", "this.select();")
            H853.Attributes.Add("onfocus", "this.select();")

            H861.Attributes.Add("onfocus", "this.select();")
            H862.Attributes.Add("onfocus", "this.select();")
            H863.Attributes.Add("onfocus", "this.select();")
            H871.Attributes.Add("onfocus", "this.select();")
            H872.Attributes.Add("onfocus", "this.select();")
            H873.Attributes.Add("onfocus", "this.select();")
            H881.Attributes.Add("onfocus", "this.select();")
            H882.Attributes.Add("onfocus", "this.select();")
            H883.Attributes.Add("onfocus", "this.select();")
            H891.Attributes.Add("onfocus", "this.select();")
            H892.Attributes.Add("onfocus", "this.select();")
            H893.Attributes.Add("onfocus", "this.select();")

            H901.Attributes.Add("onfocus", "this.select();")
            H902.Attributes.Add("onfocus", "this.select();")
            H903.Attributes.Add("onfocus", "this.select();")
            H911.Attributes.Add("onfocus", "this.select();")
            H912.Attributes.Add("onfocus", "this.select();")
            H913.Attributes.Add("onfocus", "this.select();")
            H921.Attributes.Add("onfocus", "this.select();")
            H922.Attributes.Add("onfocus", "this.select();")
            H923.Attributes.Add("onfocus", "this.select();")
            H931.Attributes.Add("onfocus", "this.select();")
            H932.Attributes.Add("onfocus", "this.select();")
            H933.Attributes.Add("onfocus", "this.select();")
            H941.Attributes.Add("onfocus", "this.select();")
            H942.Attributes.Add("onfocus", "this.select();")
            H943.Attributes.Add("onfocus", "this.select();")
            H951.Attributes.Add("onfocus", "this.select();")
            H952.Attributes.Add("onfocus", "this.select();")
            H953.Attributes.Add("onfocus", "this.select();")

            H961.Attributes.Add("onfocus", "this.select();")
            H962.Attributes.Add("onfocus", "this.select();")
            H963.Attributes.Add("onfocus", "this.select();")
            H971.Attributes.Add("onfocus", "this.select();")
            H972.Attributes.Add("onfocus", "this.select();")
            H973.Attributes.Add("onfocus", "this.select();")
            H981.Attributes.Add("onfocus", "this.select();")
            H982.Attributes.Add("onfocus", "this.select();")
            H983.Attributes.Add("onfocus", "this.select();")
            H991.Attributes.Add("onfocus", "this.select();")
            H992.Attributes.Add("onfocus", "this.select();")
            H993.Attributes.Add("onfocus", "this.select();")

            エラー表示.Attributes.Add("onfocus", "this.select();")


            ' And binds tighter than Or, so the test is (1 to 299) or 999 or 0. Those insurers get
            ' three months back, others two. With gﾈﾝｹﾞﾂ in May, insurer 150 shows "2月診療分" and
            ' insurer 300 shows "3月診療分".
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-3).ToString("M月") & "診療分"
            Else
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-2).ToString("M月") & "診療分"
            End If
            ' When gﾈﾝﾄﾞ equals 2019/01/01, the year-label era is taken from five months later,
            ' 2019/06/01. Every other year uses gﾈﾝﾄﾞ itself. The heading ends with the 診療月 text
            ' set just above.
            If gﾈﾝﾄﾞ = "2019/01/01" Then
                年月.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) + "年度　：　" + cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) + "年" + gﾈﾝｹﾞﾂ.ToString("M月") & "（" & 診療月.Text & "）"
            Else
                年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　：　" + cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) + "年" + gﾈﾝｹﾞﾂ.ToString("M月") & "（" & 診療月.Text & "）"
            End If


            ' Dates go into the hidden boxes as yyyy/MM/dd. TCD and HCD are zero-padded, so
            ' prefecture 5 becomes "05" and insurer 5 becomes "005".
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")

            ' The padded TCD text is put straight into the lookup condition, for example "TCD =
            ' 13". The insurer name below needs both HCD and TCD, since the insurer master is
            ' keyed by both.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Data_Set runs only after the headings and key boxes are set, and its Boolean result
            ' is not checked here.
            Data_Set()

            ' Both loop variables are Object, so Visible, ReadOnly and Focus are resolved by late
            ' binding at run time.
            Dim ctlTextBox As Object
            Dim ctlOcntrol As Object

            ' Only two levels are searched: top-level page controls and their direct children.
            ' Exit For ends only the inner loop, and the outer loop goes on to the next top-level
            ' control.
            For Each ctlTextBox In Page.Controls
                For Each ctlOcntrol In ctlTextBox.Controls
                    If ctlOcntrol.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctlOcntrol.Visible = True And ctlOcntrol.ReadOnly = False Then
                            ctlOcntrol.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the query or screen fill throws, after showing the message through
    ''' JMsgBox. Otherwise it returns True.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim odr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim odb As OdbcDbIf = New OdbcDbIf

        Data_Set = False
        strSQL = Sql_Select_Set()
        Try
            ' Each call opens its own connection, which the Finally block closes whether the read
            ' succeeds or fails.
            odb.Connect("kokuho", "kokuho", "kokuho", -1)
            odr = odb.ExecuteSql2(strSQL, -1)
            ' Only the first row is read and passed to Gamen_Set. With no rows the boxes keep the
            ' values set by Page_Load.
            If odr.HasRows Then
                odr.Read()
                Gamen_Set(odr)
            End If

            ' True is returned whether or not a row was found.
            Data_Set = True
            Exit Function
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The Finally block still runs after Exit Function. The reader is disposed before the
            ' connection is closed.
            If Not odr Is Nothing Then odr.Dispose()
            odb.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when all five updates each affect at least one row and the commit
    ''' succeeds. Otherwise it rolls back and shows the message through JMsgBox.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim odb As OdbcDbIf = New OdbcDbIf
        ' TransFlg records whether a rollback and disconnect are needed in the Catch block. A
        ' failure in Connect leaves it False.
        Dim TransFlg As Boolean = False

        Data_Update = False

        '更新チェック用時刻セット
        Dim dtNow As DateTime = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) plus the millisecond padded to 3 digits,
        ' cut to 20 characters. Only the leading digit of the millisecond survives. For 789 ms the
        ' 20th character is "7", and for 45 ms it is "0", the tenth. The stamp is always at
        ' least 20 characters long, so the Substring call cannot throw.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        ' The new stamp is built before the Try block. It reaches the session only after a commit,
        ' at the end of the Try block.
        Try
            odb.Connect("kokuho", "kokuho", "kokuho", -1)

            ' The flag is set before BeginTransaction, so a failure inside BeginTransaction also
            ' leads to the rollback call.
            TransFlg = True
            odb.BeginTransaction()

            '更新******** ﾃｰﾌﾞﾙ１ 
            strSQL = Sql_Update_Set_01()
            ' A row count of 0 is treated as a conflict with another user. The message says
            ' another user has processed the data and asks the user to return to the menu.
            ' Throwing it skips the later updates and rolls back the ones already run.
            If odb.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新******** ﾃｰﾌﾞﾙ２ 
            strSQL = Sql_Update_Set_02()
            If odb.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新******** ﾃｰﾌﾞﾙ３ 
            strSQL = Sql_Update_Set_03()
            If odb.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新******** ﾃｰﾌﾞﾙ４ 
            strSQL = Sql_Update_Set_04()
            If odb.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新******** ﾃｰﾌﾞﾙ５ 
            strSQL = Sql_Update_Set_05()
            If odb.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Commit and disconnect happen inside the Try block. Here the Catch block is not the
            ' one that closes the connection.
            odb.CommitTransaction()
            odb.Disconnect()

            ' Slots 1 to 5 get the same stamp as slot 0, one for each updated table. The array
            ' goes into Session("UpdChk") so the next Page_Load restores it.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            gupdchk(3) = gupdchk(0)
            gupdchk(4) = gupdchk(0)
            gupdchk(5) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True
            Exit Function
        Catch ex As Exception
            ' Rollback and disconnect happen only when the transaction flag was set. A failed
            ' Connect goes straight to the message.
            If TransFlg = True Then
                odb.RollbackTransaction()
                odb.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Each run clears earlier marks and colours, runs the ClsCheckB1 routines, then queries HJERR
    ''' for ten error codes. Each code is tied to one input box. It returns True once the print
    ''' window is opened.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim db_upd As ClsCheckB1

        '金額エリアの背景を戻す
        BkColorReset()

        ' The checker is opened before the keys are copied in, and the Finally block closes it on
        ' every path.
        Data_Check = False

        db_upd = New ClsCheckB1

        db_upd.Open()

        db_upd.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        db_upd.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        db_upd.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        db_upd.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        db_upd.gdiv = gdiv

        Dim objCtr As TextBox = Nothing
        Dim intErrCnt As Integer = 0

        Try
            intErrCnt = 0

            '---( 日計エラークリア     date 2019/08/01)---
            H231MK.Text = ""
            ' The ten ERR markers are cleared so that only failures from this run stay marked.
            H233MK.Text = ""
            H1231MK.Text = ""
            H1233MK.Text = ""
            H811MK.Text = ""
            H813MK.Text = ""
            H891MK.Text = ""
            H893MK.Text = ""
            H971MK.Text = ""
            H973MK.Text = ""
            '--------------------
            objCtr = Nothing
            ' HJERRW削, HT012CHK33 and HJERR作 run in this order before any lookup below reads
            ' HJERR.
            db_upd.HJERRW削()
            '日計チェック開始
            Call db_upd.HT012CHK33(0)    ''旧11

            db_upd.HJERR作(10)   ''旧"作成"), ③は99  新でもテーブル(HJERR)内の99は残っている

            ' Each lookup passes one error code, table HJERR, column ERRCD and the filter 正誤 =
            ' '×'. A hit puts ERR beside its box, adds one to the count and colours the box.
            If db_upd.Exist(1, "EHB1224", "HJERR", "ERRCD", "正誤 = '×' ") Then
                H231MK.Text = "ERR"
                intErrCnt = intErrCnt + 1
                ' objCtr keeps only the first failing box in the order written here. If EHB1225
                ' and EHB1239 both fail, the count is 2 and objCtr is H233.
                If objCtr Is Nothing Then objCtr = H231
                H231.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If db_upd.Exist(1, "EHB1225", "HJERR", "ERRCD", "正誤 = '×' ") Then
                H233MK.Text = "ERR"
                intErrCnt = intErrCnt + 1
                If objCtr Is Nothing Then objCtr = H233
                H233.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If db_upd.Exist(1, "EHB1244", "HJERR", "ERRCD", "正誤 = '×' ") Then
                H1231MK.Text = "ERR"
                intErrCnt = intErrCnt + 1
                If objCtr Is Nothing Then objCtr = H1231
                H1231.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If db_upd.Exist(1, "EHB1245", "HJERR", "ERRCD", "正誤 = '×' ") Then
                H1233MK.Text = "ERR"
                intErrCnt = intErrCnt + 1
                ' This block acts the same as the one-line If statements around it.
                If objCtr Is Nothing Then
                    objCtr = H1233
                End If
                H1233.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If db_upd.Exist(1, "EHB1229", "HJERR", "ERRCD", "正誤 = '×' ") Then
                H811MK.Text = "ERR"
                intErrCnt = intErrCnt + 1
                If objCtr Is Nothing Then objCtr = H811
                H811.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If db_upd.Exist(1, "EHB1230", "HJERR", "ERRCD", "正誤 = '×' ") Then
                H813MK.Text = "ERR"
                intErrCnt = intErrCnt + 1
                If objCtr Is Nothing Then objCtr = H813
                H813.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If db_upd.Exist(1, "EHB1234", "HJERR", "ERRCD", "正誤 = '×' ") Then
                H891MK.Text = "ERR"
                intErrCnt = intErrCnt + 1
                If objCtr Is Nothing Then objCtr = H891
                H891.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If db_upd.Exist(1, "EHB1235", "HJERR", "ERRCD", "正誤 = '×' ") Then
                H893MK.Text = "ERR"
                intErrCnt = intErrCnt + 1
                If objCtr Is Nothing Then objCtr = H893
                H893.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If db_upd.Exist(1, "EHB1239", "HJERR", "ERRCD", "正誤 = '×' ") Then
                H971MK.Text = "ERR"
                intErrCnt = intErrCnt + 1
                If objCtr Is Nothing Then objCtr = H971
                H971.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If db_upd.Exist(1, "EHB1240", "HJERR", "ERRCD", "正誤 = '×' ") Then
                H973MK.Text = "ERR"
                intErrCnt = intErrCnt + 1
                If objCtr Is Nothing Then objCtr = H973
                H973.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            エラー表示.Visible = True
            エラー数.Text = intErrCnt

            'プレビューボタン
            pm.gikbn1 = 1
            ' pm is written back to the session before the print window opens, so a page that
            ' reads Session("Param") sees gikbn1 = 1.
            Session("Param") = pm
            ' The print window opens even when the error count is 0.
            Window_Open("GPRINT.aspx?P=ERR3", "エラー印刷")

            エラー表示.Text = "エラー　" + intErrCnt.ToString("#0") + " 件"

            Data_Check = True
            Exit Function
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
            ' Colours from a run that failed partway are cleared, but the ERR markers set before
            ' the failure remain.
            BkColorReset()
            Exit Function
        Finally
            db_upd.Close()
        End Try

    End Function

End Class
