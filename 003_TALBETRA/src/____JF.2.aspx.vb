' Runs a report-selection page. The first load takes the parameter struct from session, copies its
' fields into shared variables, locks the grid of text boxes and looks up the prefecture name,
' then calls GAMEN_DISP(0). Later postbacks either page through GAMEN_DISP or save through
' GAMEN_UPDATE. The execute and cancel buttons both end in 戻る, which passes a result to the menu
' through session only when there is one.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class 報告選択JF
    Inherits System.Web.UI.Page

    Dim gupdchk(8) As String

    Dim cm As New ClsCommon

    ''' <summary>
    ''' A new page object is built for each request, so pm holds the session values only while the
    ''' first load runs.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Dim SKIP_FLG As Boolean = False

    Public Sub New()
    End Sub

    ''' <summary>
    ''' 初回表示だけ設定する（報告選択GF と同じ）。ポストバックはビューステートと隠しフィールドで続ける。
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Not IsPostBack Then

            'パラメータセクション
            If Session("Param") Is Nothing Then
                ' Redirect ends the request here, so a timed-out session never reaches the field
                ' copies below.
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

            '年度（ITEM_DSP が状況F の印刷F を引く）
            NENDO.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")

            'コントロールの初期制御
            bodyid.Style("background-color") = "#F0F8F1"
            ' Three rows of 22 give 66 positions and 264 boxes in all. Every one must exist, or
            ' CType yields Nothing and setting ReadOnly throws.
            For I As Integer = 1 To 3
                For J As Integer = 1 To 22
                    ' I=1 and J=5 give the name "HCD105".
                    CType(Page.FindControl("HCD" & I & J.ToString("00")), TextBox).ReadOnly = True
                    CType(Page.FindControl("HNM" & I & J.ToString("00")), TextBox).ReadOnly = True
                    CType(Page.FindControl("J_FPDV" & I & J.ToString("00")), TextBox).ReadOnly = True
                    CType(Page.FindControl("印刷F" & I & J.ToString("00")), TextBox).ReadOnly = True
                Next
            Next

            ' Pads to two digits, so 7 becomes "07".
            Dim gコード As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TCD_INI.Value = gコード

            'ラベル設定
            TCD.Text = gコード
            Dim db As New OdbcDbIf
            Try
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Dim dt As DataTable = db.ExecuteParam("SELECT TNM FROM 都道府県ﾏｽﾀ WHERE TCD = ?", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                ' When no row matches or the name is null, the label is left empty.
                TNM.Text = If(dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)), CStr(dt.Rows(0)(0)), "")
            Finally
                db.Disconnect()
            End Try

            NOW_PAGE.Value = "1"
            LAST_HCD.Value = ""
            ' The first load passes 0. The next-page and previous-page buttons pass 1 and 2.
            GAMEN_DISP(0)

            実行ボタン.OnClientClick = "return confirm('実行してもよろしいですか？');"

        End If

    End Sub

    ''' <summary>
    ''' 報告マスタでチェックを書く列。報告選択JS（県の集計保険者）は J_ADD。
    ''' </summary>
    Protected Overridable ReadOnly Property 選択列 As String
        Get
            Return "J_FPD"
        End Get
    End Property

    ''' <summary>
    ''' 実行（結果 OK／NG を Session("報告選択JF") に置く）・中断（結果なし）のあと JFDMENU2 に戻る。
    ''' </summary>
    Protected Overridable Sub 戻る(結果 As String)
        ' Server.Transfer ends the request, so cancelling never writes the session result below.
        If 結果 = "" Then
            Server.Transfer("JFDMENU2.aspx")
        End If
        ' Session.Add replaces any earlier value under this key, so the menu sees only the latest
        ' result.
        Session.Add("報告選択JF", 結果)
        Response.Redirect("JFDMENU2.aspx")
    End Sub

    ''' <summary>
    ''' 表示中の選択を報告マスタ（選択列）に書き、結果（OK／NG）を持って戻る。
    ''' </summary>
    Protected Sub 実行ボタン_Click(sender As Object, e As EventArgs) Handles 実行ボタン.Click
        Dim MYDB As New OdbcDbIf
        Dim bInTrans As Boolean = False    '　接続中状態
        Dim 結果 As String

        Try
            MYDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is set only after Connect succeeds, so Disconnect runs only on a live
            ' connection.
            bInTrans = True

            '   ***    DB更新処理  ***
            GAMEN_UPDATE(MYDB)

            結果 = "OK"

        Catch ex As Exception
            結果 = "NG"

        Finally
            '接続中であれば、切断
            If bInTrans Then
                MYDB.Disconnect()
            End If
        End Try

        ' Redirect は ThreadAbortException で終わるので Try の外に置く
        戻る(結果)

    End Sub

    Protected Sub 前頁_Click(sender As Object, e As EventArgs) Handles 前頁.Click
        ' The previous-page button passes 2.
        GAMEN_DISP(2)
    End Sub

    Protected Sub 次頁_Click(sender As Object, e As EventArgs) Handles 次頁.Click
        ' The next-page button passes 1.
        GAMEN_DISP(1)
    End Sub

    Protected Sub 中断ボタン_Click(sender As Object, e As EventArgs) Handles 中断ボタン.Click
        '結果は置かずにメニューへ戻る
        戻る("")
    End Sub

End Class
