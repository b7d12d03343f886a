' Code-behind for a read-only breakdown screen that shows one insurer's cost figures for a fiscal
' year and month. On first load it pulls the caller's selection from the session parameter
' structure, locks and prepares the input boxes, fills the headings and master names, then calls
' Data_Set. Data_Set builds its query through Sql_Select_Set, reads one row over ODBC and hands it
' to Gamen_Set to populate the controls. The session key "Param" must exist before this page is
' requested, or the user is sent back to the login page.
Imports System.Data.Odbc

Partial Public Class J06004画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, but only copies session values and builds gchkkey on postbacks; all
    ''' control setup and data loading happen on the first, non-postback request only.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Paramチェック
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so pm is never read from a
            ' missing session value below.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Copies the session parameter fields into the page's own fields so later handlers on this
        ' page can use them without casting Session("Param") again.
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
        ' Builds a fixed-width key: 4-digit year, 6-digit year-month, 2-digit prefecture, 3-digit
        ' insurer and 2-digit division. For example, a year date in 2011, a month of March 2012,
        ' prefecture 5, insurer 12 and division 3 give "2011" & "201203" & "05" & "012" & "03" =
        ' "20112012030501203", 17 characters.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' gupdchk is only replaced when "UpdChk" is present; otherwise it keeps whatever value it
        ' already had.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If
        ' On a postback the lock state, read-only flags and onfocus attributes are not set again;
        ' they are carried over from the first render.
        If Not IsPostBack Then
            '戻るボタン押下時
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            '取り込み済の場合
            If pm.gLock = 1 Then
                '登録ボタンを使用不可とする
                登録ボタン.Visible = False
                'ﾁｪｯｸボタン
                ﾁｪｯｸボタン.Visible = False
                '戻るボタン
                戻るボタン.OnClientClick = ""
            End If
            ' These boxes only display values loaded by Data_Set. J2191 and J3191 get an onfocus
            ' handler below but are not made read-only here, unlike J5191.
            J2021.ReadOnly = True
            J2031.ReadOnly = True

            J204001.ReadOnly = True
            J204101.ReadOnly = True
            J204401.ReadOnly = True
            J204501.ReadOnly = True

            J204002.ReadOnly = True
            J204102.ReadOnly = True
            J204402.ReadOnly = True
            J204502.ReadOnly = True

            J204003.ReadOnly = True
            J204103.ReadOnly = True
            J204403.ReadOnly = True
            J204503.ReadOnly = True

            J204004.ReadOnly = True
            J204104.ReadOnly = True
            J204404.ReadOnly = True
            J204504.ReadOnly = True

            J204005.ReadOnly = True
            J204105.ReadOnly = True
            J204405.ReadOnly = True
            J204505.ReadOnly = True

            J204006.ReadOnly = True
            J204106.ReadOnly = True
            J204406.ReadOnly = True
            J204506.ReadOnly = True

            J204007.ReadOnly = True
            J204107.ReadOnly = True
            J204407.ReadOnly = True
            J204507.ReadOnly = True

            J204008.ReadOnly = True
            J204108.ReadOnly = True
            J204408.ReadOnly = True
            J204508.ReadOnly = True

            J204009.ReadOnly = True
            J204109.ReadOnly = True
            J204409.ReadOnly = True
            J204509.ReadOnly = True

            J2201.ReadOnly = True
            J2205.ReadOnly = True
            J2211.ReadOnly = True
            J2215.ReadOnly = True

            J3021.ReadOnly = True
            J3031.ReadOnly = True

            J304001.ReadOnly = True
            J304101.ReadOnly = True
            J304401.ReadOnly = True
            J304501.ReadOnly = True

            J304002.ReadOnly = True
            J304102.ReadOnly = True
            J304402.ReadOnly = True
            J304502.ReadOnly = True

            J304003.ReadOnly = True
            J304103.ReadOnly = True
            J304403.ReadOnly = True
            J304503.ReadOnly = True

            J304004.ReadOnly = True
            J304104.ReadOnly = True
            J304404.ReadOnly = True
            J304504.ReadOnly = True

            J304005.ReadOnly = True
            J304105.ReadOnly = True
            J304405.ReadOnly = True
            J304505.ReadOnly = True

            J304006.ReadOnly = True
            J304106.ReadOnly = True
            J304406.ReadOnly = True
            J304506.ReadOnly = True

            J304007.ReadOnly = True
            J304107.ReadOnly = True
            J304407.ReadOnly = True
            J304507.ReadOnly = True

            J304008.ReadOnly = True
            J304108.ReadOnly = True
            J304408.ReadOnly = True
            J304508.ReadOnly = True

            J304009.ReadOnly = True
            J304109.ReadOnly = True
            J304409.ReadOnly = True
            J304509.ReadOnly = True

            J3201.ReadOnly = True
            J3205.ReadOnly = True
            J3211.ReadOnly = True
            J3215.ReadOnly = True

            J5211.ReadOnly = True
            J5215.ReadOnly = True

            J5191.ReadOnly = True


            ' Selects the whole text when a box gains focus, so typing replaces the current value
            ' instead of adding to it.
            J2021.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")

            J204001.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")

            J204002.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")

            J204003.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")

            J204004.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")

            J204005.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")

            J204006.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")

            J204007.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")

            J204008.Attributes.Add("onfocus", "this.select();")
            J204108.Attributes.Add("onfocus", "this.select();")
            J204408.Attributes.Add("onfocus", "this.select();")
            J204508.Attributes.Add("onfocus", "this.select();")

            J204009.Attributes.Add("onfocus", "this.select();")
            J204109.Attributes.Add("onfocus", "this.select();")
            J204409.Attributes.Add("onfocus", "this.select();")
            J204509.Attributes.Add("onfocus", "this.select();")

            J2201.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            J2211.Attributes.Add("onfocus", "this.select();")
            J2215.Attributes.Add("onfocus", "this.select();")

            J3021.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")

            J304001.Attributes.Add("onfocus", "this.select();")
            J304101.Attributes.Add("onfocus", "this.select();")
            J304401.Attributes.Add("onfocus", "this.select();")
            J304501.Attributes.Add("onfocus", "this.select();")

            J304002.Attributes.Add("onfocus", "this.select();")
            J304102.Attributes.Add("onfocus", "this.select();")
            J304402.Attributes.Add("onfocus", "this.select();")
            J304502.Attributes.Add("onfocus", "this.select();")

            J304003.Attributes.Add("onfocus", "this.select();")
            J304103.Attributes.Add("onfocus", "this.select();")
            J304403.Attributes.Add("onfocus", "this.select();")
            J304503.Attributes.Add("onfocus", "this.select();")

            J304004.Attributes.Add("onfocus", "this.select();")
            J304104.Attributes.Add("onfocus", "this.select();")
            J304404.Attributes.Add("onfocus", "this.select();")
            J304504.Attributes.Add("onfocus", "this.select();")

            J304005.Attributes.Add("onfocus", "this.select();")
            J304105.Attributes.Add("onfocus", "this.select();")
            J304405.Attributes.Add("onfocus", "this.select();")
            J304505.Attributes.Add("onfocus", "this.select();")

            J304006.Attributes.Add("onfocus", "this.select();")
            J304106.Attributes.Add("onfocus", "this.select();")
            J304406.Attributes.Add("onfocus", "this.select();")
            J304506.Attributes.Add("onfocus", "this.select();")

            J304007.Attributes.Add("onfocus", "this.select();")
            J304107.Attributes.Add("onfocus", "this.select();")
            J304407.Attributes.Add("onfocus", "this.select();")
            J304507.Attributes.Add("onfocus", "this.select();")

            J304008.Attributes.Add("onfocus", "this.select();")
            J304108.Attributes.Add("onfocus", "this.select();")
            J304408.Attributes.Add("onfocus", "this.select();")
            J304508.Attributes.Add("onfocus", "this.select();")

            J304009.Attributes.Add("onfocus", "this.select();")
            J304109.Attributes.Add("onfocus", "this.select();")
            J304409.Attributes.Add("onfocus", "this.select();")
            J304509.Attributes.Add("onfocus", "this.select();")

            J3201.Attributes.Add("onfocus", "this.select();")
            J3205.Attributes.Add("onfocus", "this.select();")
            J3211.Attributes.Add("onfocus", "this.select();")
            J3215.Attributes.Add("onfocus", "this.select();")

            J5211.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")

            J2191.Attributes.Add("onfocus", "this.select();")
            J3191.Attributes.Add("onfocus", "this.select();")
            J5191.Attributes.Add("onfocus", "this.select();")


            ' The wareki fiscal-year label is filled and then hidden, so its text exists on the
            ' page but is not shown.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　療養給付費負担金対象費用額内訳表（市町村（平成18年度から平成23年度分再掲））"
            ' The "00" format pads single digits, e.g. 5 becomes "05". That padded text goes
            ' unquoted into the Refer filter as "TCD = 05".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name is looked up by insurer code and prefecture code together, since
            ' the filter uses both.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            Label1000.Text = "平成24年 2月以前の"
            Label1001.Text = "平成24年 3月以前の"

            'データセット
            Data_Set()

            'テキスト選択状態にする
            For Each ct As Object In Me.Page.Controls
                ' Searches only two levels of the control tree: the page's direct children and
                ' their children. The type check uses the exact type name, so subclasses of
                ' TextBox do not match. Exit For leaves only the inner loop, so the outer loop
                ' goes on to the remaining containers.
                For Each ctl As Object In ct.Controls
                    If ctl.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' Visible and ReadOnly are read through late binding on Object, which
                        ' needs Option Strict Off.
                        If ctl.Visible = True And ctl.ReadOnly = False Then
                            ctl.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub
    ''' <summary>
    ''' Returns True when the connection, query, read and Gamen_Set all finish without an exception.
    ''' An empty result also returns True and leaves the controls as they are. Any exception is
    ''' shown through JMsgBox and gives False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim cn As OdbcDbIf = New OdbcDbIf()
        Dim flg As Boolean = False

        'SQL文の設定
        sSQL = Sql_Select_Set()

        Try

            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            dr = cn.ExecuteSql2(sSQL, -1)
            ' Only the first row is read and displayed; any further rows the query returns are
            ' ignored.
            If dr.HasRows = True Then
                dr.Read()
                Gamen_Set(dr)
            End If

            ' This is reached only if connecting, the query, the read and Gamen_Set all succeed.
            flg = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before Disconnect because an open reader still uses the
            ' connection. dr stays Nothing if Connect or ExecuteSql2 failed, and the check skips
            ' disposal in that case.
            If Not dr Is Nothing Then dr.Dispose()
            cn.Disconnect()
        End Try

        Return flg

    End Function

End Class
