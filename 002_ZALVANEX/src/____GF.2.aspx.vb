' Shows a page of three rows of twenty-two read-only text-box groups and writes its data to the
' database on request. The first load needs the parameter block in session, copies its values into
' page fields, builds a key string and draws the initial page with GAMEN_DISP(0), while the page
' buttons call GAMEN_DISP with 1 or 2. The execute button passes an open connection to
' GAMEN_UPDATE, stores OK or NG under the session key 報告選択GF and always redirects to
' GFDMENU2.aspx.
Imports System.Web.HttpContext
Imports System.Web.HttpServerUtility
Imports System.Web.HttpRequest
Imports Microsoft.Owin.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class 報告選択GF
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim I As Integer = 0
        Dim J As Integer = 0

        If Not IsPostBack Then

            'パラメータセクション 
            If Session("Param") Is Nothing Then
                ' Redirect ends the response here, so the copies below never run without the
                ' parameter block.
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                pm = CType(Session("Param"), ClsCommon.Param_Struct)
            End If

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

            'キー情報(年度,年月,都道府県,保険者,集計区分)
            gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

            TUKI.Value = pm.gﾈﾝｹﾞﾂ

            '画面の初期化処理

            'コントロールの初期制御
            bodyid.Style("background-color") = "#F0F8F1"
            For I = 1 To 3
                For J = 1 To 22
                    ' IDs run from 101 to 322, such as HCD101 and HCD322, and each must resolve to
                    ' a TextBox or the cast fails.
                    CType(Page.FindControl("HCD" & I & J.ToString("00")), TextBox).ReadOnly = True
                    CType(Page.FindControl("HNM" & I & J.ToString("00")), TextBox).ReadOnly = True
                    CType(Page.FindControl("G_FPDV" & I & J.ToString("00")), TextBox).ReadOnly = True
                    CType(Page.FindControl("印刷F" & I & J.ToString("00")), TextBox).ReadOnly = True

                Next
            Next

            Dim gコード As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")

            TCD_INI.Value = gコード

            'ラベル設定
            TCD.Text = gコード.ToUpper
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

            NOW_PAGE.Value = "1"

            'テーブルの最後の集計項目番号の初期化
            LAST_HCD.Value = ""
            GAMEN_DISP(0)

            実行ボタン.OnClientClick = "return confirm('実行してもよろしいですか？');"

        End If

    End Sub

    Protected Sub 実行ボタン_Click(sender As Object, e As EventArgs) Handles 実行ボタン.Click
        Dim MYDB As New OdbcDbIf

        Dim bInTrans As Boolean = False    '　接続中状態

        Try

            MYDB.Connect("kokuho", "kokuho", "<db-password>", -1)
            ' Set only after Connect succeeds, so Finally disconnects only a connection that was
            ' opened.
            bInTrans = True

            '   ***    DB更新処理  ***
            GAMEN_UPDATE(MYDB)

            Session.Add("報告選択GF", "OK")

        Catch ex As Exception

            Session.Add("報告選択GF", "NG")

        Finally
            '接続中であれば、切断
            If bInTrans Then
                MYDB.Disconnect()
            End If

        End Try

        Response.Redirect("GFDMENU2.aspx")

    End Sub

    Protected Sub 前頁_Click(sender As Object, e As EventArgs) Handles 前頁.Click

        GAMEN_DISP(2)

    End Sub

    Protected Sub 次頁_Click(sender As Object, e As EventArgs) Handles 次頁.Click

        GAMEN_DISP(1)

    End Sub

    Protected Sub 中断ボタン_Click(sender As Object, e As EventArgs) Handles 中断ボタン.Click
        ' Transfers without updating or setting the session result, unlike the execute button.
        Server.Transfer("GFDMENU2.aspx")
    End Sub

End Class
