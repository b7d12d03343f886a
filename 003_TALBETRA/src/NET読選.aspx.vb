' Lets the user choose which report archives to read, then returns control to JFDMENU1. On the
' first load it restores Param from the session and copies the year, prefecture and 運用 into hidden
' fields, because postbacks return early and never reload pm. With 運用 = "1" it lists the files in
' Session("事FMENU1_FILE"); otherwise FSEARCH rebuilds the ネットワークＦ rows from the UpPath folder and
' lists them. 実行 writes the checkbox states to 読込Ｆ, but only when 運用 is not "1", then sets
' Session("NET読選") and transfers. Errors are reported through MSG_STR/MSG_KBN and are not thrown.
Imports System.Configuration
Imports System.IO
Imports System.Web.UI.WebControls

'=========================================================================================================
'[処理名]    ネットワーク読込ファイル選択（JFDMENU1 の読込から Server.Transfer される。ZALVANEX の NET読選G にならう）
'            県：UpPath の報告ファイル dj<TCD><HCD><年度>.lzh をネットワークＦ（DIV 'J'）に登録し、読込Ｆ を選ばせる
'            保険者：アップロードしたファイルを示す
'            実行 → Session("NET読選") を置いて JFDMENU1 へ、中断 → そのまま JFDMENU1 へ（アップロードは消される）
'=========================================================================================================
Partial Public Class NET読選
    Inherits System.Web.UI.Page

    Protected WithEvents bodyid As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 読込F As Global.System.Web.UI.WebControls.CheckBoxList
    Protected WithEvents 実行ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 中断ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TCD_INI As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 運用 As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents MSG_STR As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents MSG_KBN As Global.System.Web.UI.WebControls.HiddenField

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Filled only during the first Page_Load. The click handlers run on postbacks, where pm is
    ''' never restored, so they read the hidden fields NENDO and TCD_INI instead.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Postbacks skip the rebuild, so the list and the user's checkbox choices come back from
        ' view state unchanged.
        If IsPostBack Then Exit Sub

        'セッション情報復元
        If Session("Param") Is Nothing Then
            ' The one-argument Redirect ends the request here, so nothing below runs without a
            ' Param.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        bodyid.Style("background-color") = "#F0F8F1"
        NENDO.Value = pm.gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_INI.Value = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        TCD.Text = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        運用.Value = cm.Refer("運用環境", "SYSTEM", "", "")

        ' "1" selects upload mode, where only the session's file list is shown. Any other value
        ' runs FSEARCH.
        If 運用.Value = "1" Then
            '保険者：アップロードしたファイル
            If Session("事FMENU1_FILE") IsNot Nothing Then
                ' Each file is listed checked and disabled, so it cannot be deselected. The text
                ' is MOTO and the value is FNAME.
                For Each f As cls共有.tag_FILE In CType(Session("事FMENU1_FILE"), cls共有.tag_FILE())
                    読込F.Items.Add(New ListItem(f.MOTO, f.FNAME) With {.Selected = True, .Enabled = False})
                Next
            End If
        Else
            FSEARCH()       'データ取得・画面表示
        End If

        実行ボタン.OnClientClick = "return confirm('実行してもよろしいですか？');"
    End Sub

    ''' <summary>
    ''' UpPath の dj*.lzh / dj*.zip（年度と都道府県の合うもの）をネットワークＦに登録し、一覧に出す
    ''' </summary>
    Private Sub FSEARCH()
        Dim db As New OdbcDbIf
        Dim wNENDO As Date = CDate(NENDO.Value)
        Dim wTCD As Integer = CInt(TCD_INI.Value)
        Try
            ' After connecting, every 'J' row for this year and prefecture is reset to no file and
            ' not selected. Only files found in this run are then set back to 圧縮有無 = 1, so rows
            ' whose file has disappeared drop out of the list.
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            '-- 前回の読込ファイル情報を消す --
            db.ExecuteParam("UPDATE ﾈｯﾄﾜｰｸＦ SET 圧縮ファイル = '', 圧縮有無 = 0, 読込Ｆ = 0 WHERE NENDO = ? AND TCD = ? AND DIV = 'J'", wNENDO, wTCD)

            For Each UpFile As FileInfo In New DirectoryInfo(ConfigurationManager.AppSettings("UpPath")).EnumerateFiles("dj*.*")
                Dim nm As String = UpFile.Name
                ' The name must be exactly 15 characters: "dj", two digits of TCD, three of HCD,
                ' four of the year, and ".lzh" or ".zip" in any case. For example,
                ' "dj133012024.lzh" gives TCD "13", HCD "301" and year "2024".
                If nm.Length <> 15 OrElse Not (nm.ToLower.EndsWith(".lzh") Or nm.ToLower.EndsWith(".zip")) Then Continue For
                ' The prefecture is compared numerically through Val. The year is compared as text
                ' with the yyyy of the stored fiscal-year date.
                If Val(nm.Substring(2, 2)) <> wTCD Or nm.Substring(7, 4) <> wNENDO.ToString("yyyy") Then Continue For
                Dim wHCD As Integer = CInt(Val(nm.Substring(4, 3)))
                ' An HCD outside 1–887, including a non-numeric one where Val gives 0, is skipped.
                If wHCD < 1 Or wHCD > 887 Then Continue For
                '-- ネットワークＦが存在するとき更新、しないとき登録 --
                If db.ExecuteParam("SELECT HCD FROM ﾈｯﾄﾜｰｸＦ WHERE NENDO = ? AND TCD = ? AND HCD = ? AND DIV = 'J'", wNENDO, wTCD, wHCD).Rows.Count = 0 Then
                    db.ExecuteParam("INSERT INTO ﾈｯﾄﾜｰｸＦ (NENDO, TCD, HCD, DIV, 圧縮ファイル, 圧縮有無, 読込Ｆ) VALUES (?, ?, ?, 'J', ?, 1, 1)", wNENDO, wTCD, wHCD, nm)
                Else
                    db.ExecuteParam("UPDATE ﾈｯﾄﾜｰｸＦ SET 圧縮ファイル = ?, 圧縮有無 = 1, 読込Ｆ = 1 WHERE NENDO = ? AND TCD = ? AND HCD = ? AND DIV = 'J'", nm, wNENDO, wTCD, wHCD)
                End If
            Next

            '-- 画面表示 --
            Dim dt As DataTable = db.ExecuteParam("SELECT n.HCD, n.圧縮ファイル, n.読込Ｆ, h.HNM FROM ﾈｯﾄﾜｰｸＦ n LEFT JOIN 保険者マスタ h ON h.TCD = n.TCD AND h.HCD = n.HCD" &
                                                  " WHERE n.NENDO = ? AND n.TCD = ? AND n.DIV = 'J' AND n.圧縮有無 = 1 ORDER BY n.HCD", wNENDO, wTCD)
            ' Only rows with 圧縮有無 = 1 are listed, which are the ones matched in this run. Because
            ' of the LEFT JOIN, a missing 保険者マスタ row gives a DBNull HNM, and its ToString is
            ' empty.
            For Each r As DataRow In dt.Rows
                ' The text is the three-digit HCD, the name and the file name (HCD 5 shows as
                ' "005"). The value is the plain HCD, which 実行 reads back with CInt.
                Dim it As New ListItem(CInt(r("HCD")).ToString("000") & "　" & r("HNM").ToString & "　" & r("圧縮ファイル").ToString, r("HCD").ToString)
                it.Selected = (Val(r("読込Ｆ").ToString) = 1)
                読込F.Items.Add(it)
            Next
        Catch ex As Exception
            ' Items added before the failure stay in the list.
            MSG_STR.Value = "読込ファイル情報の作成に失敗しました。:" & ex.Message
            MSG_KBN.Value = "1"
        Finally
            db.Dispose()
        End Try
    End Sub

    Protected Sub 実行ボタン_Click(sender As Object, e As EventArgs) Handles 実行ボタン.Click
        ' In upload mode nothing is written to the database; only the session flag is set.
        If 運用.Value <> "1" Then
            '-- 選択を読込Ｆへ --
            Dim db As New OdbcDbIf
            Try
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Every listed item is written, so an unchecked item is stored as 読込Ｆ = 0.
                For Each it As ListItem In 読込F.Items
                    db.ExecuteParam("UPDATE ﾈｯﾄﾜｰｸＦ SET 読込Ｆ = ? WHERE NENDO = ? AND TCD = ? AND HCD = ? AND DIV = 'J'",
                                    If(it.Selected, 1, 0), CDate(NENDO.Value), CInt(TCD_INI.Value), CInt(it.Value))
                Next
            Catch ex As Exception
                MSG_STR.Value = "実行 " & ex.Message
                MSG_KBN.Value = "1"
                ' On failure the handler leaves without the transfer, so the message is shown on
                ' this page. The Finally block still disposes the connection.
                Exit Sub
            Finally
                db.Dispose()
            End Try
        End If
        ' Only 実行 sets this flag; 中断 transfers without it.
        Session.Add("NET読選", "OK")
        Server.Transfer("JFDMENU1.aspx")
    End Sub

    Protected Sub 中断ボタン_Click(sender As Object, e As EventArgs) Handles 中断ボタン.Click
        Server.Transfer("JFDMENU1.aspx")
    End Sub

End Class
