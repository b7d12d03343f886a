' Builds a two-page-grid screen that, on its first request, copies the start and end year-month
' from the previous page into hidden fields and loads its values from the session object. It then
' locks every grid text box, fills the prefecture code and name, and calls FSEARCH2 followed by
' GAMEN_DISP(0). Later postbacks only act on buttons: paging calls GAMEN_DISP with 1 or 2. The run
' button goes to GFDMENU1.aspx, with a session flag, only when GAMEN_UPDATE returns True, while
' the cancel button goes there with no flag.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class NET読選G : Inherits System.Web.UI.Page


    ''' <summary>
    ''' Handling Me.Init means the binding runs before Page_Load looks controls up by ID.
    ''' </summary>
    Private Sub NET読選G_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        'Server.Transfer で開かれたときも、全角英数字の ID のコントロールを結び付ける（Mono補正.vb）
        Mono補正.全角ID結合(Me, e)
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer = 0, j As Integer = 0

        '初期処理（初回処理）
        If IsPostBack = True Then
        Else
            '開始年月設定
            If Not Page.PreviousPage Is Nothing Then
                '前画面の値を取得し、TUKIS(hidden)に設定
                Dim WTextBox As TextBox = PreviousPage.FindControl("開始年月")
                If Not WTextBox Is Nothing Then
                    ' Turns a year-month text such as yyyy/MM into the first day of that month,
                    ' yyyy/MM/01.
                    Me.TUKIS.Value = WTextBox.Text + "/01"
                End If
                '終了年月設定
                Dim WTextBox2 As TextBox = PreviousPage.FindControl("終了年月")
                If Not WTextBox2 Is Nothing Then
                    Me.TUKIE.Value = WTextBox2.Text + "/01"
                End If
            End If
            'セッション情報復元
            If Session("Param") Is Nothing Then
                ' Response.Redirect with its default arguments ends the response, so the lines
                ' below never run with pm unset.
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                Me.pm = CType(Session("Param"), ClsCommon.Param_Struct)
            End If

            guserid = pm.guserid        'ユーザーID
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '都道府県番号
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ     '保険者番号
            gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                   '審査年月
            gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                     '年度
            gdiv = pm.gdiv
            gmenu = pm.gmenu                      'メニュー名
            gikbn1 = pm.gikbn1 : gikbn2 = pm.gikbn2 : gikbn3 = pm.gikbn3 '入力区分1〜3
            gskbn1 = pm.gskbn1 : gskbn2 = pm.gskbn2 : gskbn3 = pm.gskbn3 '集計区分1〜3
            ' Fixed-width padding builds the key, so 7, 12 and 3 become "07", "012" and "03"; a
            ' larger value is not truncated, and the key gets longer.
            gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") +
                      gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") +
                      gdiv.ToString("d2")

            Me.TUKI.Value = pm.gﾈﾝｹﾞﾂ    '審査年月

            '背景色設定
            Me.bodyid.Style("background-color") = "#F0F8F1"


            'テキストボックス読み取り専用
            For i = 1 To 2
                ' Builds IDs from SELNM101 to SELNM220, six kinds across 2 × 20 rows, which makes
                ' 240 boxes; each must exist as a TextBox, or the property set throws.
                For j = 1 To 20
                    CType(Me.Page.FindControl("SELNM" & i & j.ToString("00")), TextBox).ReadOnly = True
                    CType(Me.Page.FindControl("HCD" & i & j.ToString("00")), TextBox).ReadOnly = True
                    CType(Me.Page.FindControl("HNAME" & i & j.ToString("00")), TextBox).ReadOnly = True
                    CType(Me.Page.FindControl("TUKI" & i & j.ToString("00")), TextBox).ReadOnly = True
                    CType(Me.Page.FindControl("存在有無" & i & j.ToString("00")), TextBox).ReadOnly = True
                    CType(Me.Page.FindControl("圧縮有無" & i & j.ToString("00")), TextBox).ReadOnly = True
                Next
            Next

            Me.TCD_INI.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            Me.TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00").ToUpper
            ' The filter uses the unpadded number, so 5 gives "TCD = 5".
            Me.TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
            Me.NOW_PAGE.Value = "1"      '現在のページ

            Me.LAST_HCD.Value = ""          '最終保険従事者コード

            Call FSEARCH2()     'データ取得
            Call GAMEN_DISP(0)      '画面表示(0:All)

            ' When the user cancels, confirm returns false and the postback is not sent, so
            ' 実行ボタン_Click does not run.
            Me.実行ボタン.OnClientClick = "return confirm('実行してもよろしいですか？');"

        End If

        If IsPostBack = True Then
        End If

    End Sub

    Protected Sub 実行ボタン_Click(sender As Object, e As EventArgs) Handles 実行ボタン.Click
        ' When the result is False, the page stays as it is and no flag is set.
        If GAMEN_UPDATE() = True Then
            Session.Add("NET読選G", "OK")
            Server.Transfer("GFDMENU1.aspx")
        End If
    End Sub

    Protected Sub 中断ボタン_Click(sender As Object, e As EventArgs) Handles 中断ボタン.Click
        ' Transfers without setting the NET読選G session flag.
        Server.Transfer("GFDMENU1.aspx")
    End Sub

    Protected Sub 前頁ボタン_Click(sender As Object, e As EventArgs) Handles 前頁ボタン.Click
        Call GAMEN_DISP(2)      '画面表示(2:前頁)
    End Sub

    Protected Sub 次頁ボタン_Click(sender As Object, e As EventArgs) Handles 次頁ボタン.Click
        Call GAMEN_DISP(1)      '画面表示(1:次頁)
    End Sub


End Class
