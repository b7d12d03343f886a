' Code-behind for a web page that, on its first load, checks that a login parameter set exists in
' session, copies it into page fields and then prepares the menu screen's hidden fields, labels
' and option buttons. Page_Load must assign pm and the g-prefixed fields before calling
' MIENAI_SET_FIRST, because that routine reads both the session structure and those copies.
' MIENAI_SET_FIRST looks up values through cm.Refer, sets defaults and then lets MIENAI_LOAD run
' last when saved state exists. ErrorMessage_Unlha32 is a separate shared helper that turns an
' archive library's numeric result code into a Japanese message.
Partial Public Class JFDMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns a Japanese message for a result code. Codes 0 to 5 are fixed values, and all others
    ''' are offsets from ERROR_DISK_SPACE. For example, ERROR_DISK_SPACE + 15 gives the
    ''' broken-archive message. Offsets that are not listed, such as +4 to +6, +12 and +16, fall
    ''' through to the unregistered-error text.
    ''' </summary>
    Public Shared Function ErrorMessage_Unlha32(ByVal errCode As Long) As String

        Dim str As String
        ' Select Case uses the first Case that matches, so a code equal to both a fixed value and
        ' an offset gets the earlier message.
        Select Case errCode
            Case 0
                str = "正常に処理が終了しました。"
            Case 1
                str = "'ファイルが見つかりません"
            Case 2
                str = "Unlha32.dllがインストールされていません"
            Case 3
                str = "DLLが動作中"
            Case 4
                str = "対応書庫ではありません"
            Case 5
                str = "コマンド引数が正しくない"
            Case ERROR_DISK_SPACE
                str = "ディスクの空き容量が足りません。"
            Case ERROR_DISK_SPACE + 1
                str = "読込専用の同名ファイルが存在しています。"
            Case ERROR_DISK_SPACE + 2
                str = "ユーザによりディレクトリ作成がキャンセルされました。"
            Case ERROR_DISK_SPACE + 3
                str = "特殊属性のファイルへ上書きできませんでした。"
            Case ERROR_DISK_SPACE + 7
                str = "ファイルのCRCが書庫の情報と異なっています。"
            Case ERROR_DISK_SPACE + 8
                str = "ファイルの内部的なオープンエラーです。"
            Case ERROR_DISK_SPACE + 9
                str = "展開先に同名のファイルが存在しています。"
            Case ERROR_DISK_SPACE + 10
                str = "ファイルが展開先に存在しません｡"
            Case ERROR_DISK_SPACE + 11
                str = "同名のファイルが展開先に既に存在しています｡"
            Case ERROR_DISK_SPACE + 13
                str = "ディレクトリの作成に失敗しました｡"
            Case ERROR_DISK_SPACE + 14
                str = "ファイルの書き込みに失敗しました。"
            Case ERROR_DISK_SPACE + 15
                str = "書庫が壊れています｡"
            Case ERROR_DISK_SPACE + 17
                str = "ヘッダのCRCが一致しません。"
            Case ERROR_DISK_SPACE + 18
                str = "書庫のヘッダが破損しています｡"
            Case ERROR_DISK_SPACE + 19
                str = "書庫のオープンに失敗しました。"
            Case ERROR_DISK_SPACE + 20
                str = "書庫が指定されていません。"
            Case ERROR_DISK_SPACE + 21
                str = "ファイルの読み込みに失敗しました。"
            Case ERROR_DISK_SPACE + 22
                str = "このファイルはLZH書庫ではありません。"
            Case ERROR_DISK_SPACE + 23
                str = "コマンドに誤りがあります。"
            Case ERROR_DISK_SPACE + 24
                str = "作業メモリを確保できませんでした。"
            Case ERROR_DISK_SPACE + 25
                str = "処理結果のバッファを確保できませんでした。"
            Case ERROR_DISK_SPACE + 26
                str = "UNLHA32.DLL が既に動作中です。"
            Case ERROR_DISK_SPACE + 27
                str = "ユーザにより、処理がキャンセルされました。"
            Case ERROR_DISK_SPACE + 28
                str = "HARCハンドルが不正です。"
            Case ERROR_DISK_SPACE + 29
                str = "書庫の検索に失敗しました。"
            Case ERROR_DISK_SPACE + 30
                str = "サポートされていないAPIです。"
            Case ERROR_DISK_SPACE + 31
                str = "日時指定に誤りがあります。"
            Case ERROR_DISK_SPACE + 32
                str = "作業ファイルが開けません。"
            Case ERROR_DISK_SPACE + 33
                str = "パス名が長すぎます。"
            Case ERROR_DISK_SPACE + 34
                str = "読込専用の書庫です。"
            Case ERROR_DISK_SPACE + 35
                str = "書庫に同じ名前のファイルが存在しています。"
            Case ERROR_DISK_SPACE + 36
                str = "指定された書庫ファイルが見つかりません。"
            Case ERROR_DISK_SPACE + 37
                str = "レスポンスファイルからの読込に失敗しました。"
            Case ERROR_DISK_SPACE + 38
                str = "ファイルが指定されていません｡"
            Case ERROR_DISK_SPACE + 39
                str = "作業用書庫へコピーできません。"
            Case ERROR_DISK_SPACE + 40
                str = "予期しない箇所でファイルの終わりが検知されたました｡"
            Case ERROR_DISK_SPACE + 41
                str = "この書庫は操作できません。"
            Case ERROR_DISK_SPACE + 42
                str = "作業中にディスクの空き容量がなくなりました。"
            Case ERROR_DISK_SPACE + 43
                str = "ファイルの共有エラーが発生しました。"
            Case ERROR_DISK_SPACE + 44
                str = "ファイルが見当たりません。"
            Case ERROR_DISK_SPACE + 45
                str = "ログファイルへの書き込みに失敗しました｡"
            Case ERROR_DISK_SPACE + 46
                str = "デバイス(ドライブ) にアクセスできません。"
            Case ERROR_DISK_SPACE + 47
                str = "ファイルの属性取得に失敗しました｡"
            Case ERROR_DISK_SPACE + 48
                str = "ファイルの属性変更に失敗しました。"
            Case ERROR_DISK_SPACE + 49
                str = "ファイルの情報取得に失敗しました。"
            Case ERROR_DISK_SPACE + 50
                str = "ファイル操作に失敗しました。"
            Case ERROR_DISK_SPACE + 51
                str = "ファイル操作に失敗しました。"
            Case ERROR_DISK_SPACE + 52
                str = "タイムスタンプの変換に失敗しました。"
            Case ERROR_DISK_SPACE + 53
                str = "タイムスタンプの取得に失敗しました。"
            Case ERROR_DISK_SPACE + 54
                str = "タイムスタンプの設定に失敗しました。"
            Case ERROR_DISK_SPACE + 55
                str = "ファイルをクローズできませんでした。"
            Case ERROR_DISK_SPACE + 56
                str = "ヒープメモリの解放に失敗しました。"
            Case ERROR_DISK_SPACE + 57
                str = "FindClose の呼び出しに失敗しました｡"
            Case ERROR_DISK_SPACE + 58
                str = "タイムスタンプが不正です。"
            Case ERROR_DISK_SPACE + 59
                str = "書庫が正常に作成できませんでした。"
            Case ERROR_DISK_SPACE + 60
                str = "パス名が正しく記録できませんでした。"
            Case ERROR_DISK_SPACE + 61
                str = "ヘッダ読み込みに失敗しました｡"
            Case ERROR_DISK_SPACE + 62
                str = "不正な終了情報が書庫のエンドマークとして記録されています。"
            Case ERROR_DISK_SPACE + 63
                str = "他の書庫に格納されている LZH書庫です。"
            Case ERROR_DISK_SPACE + 64
                str = "必要な終了情報が書庫のエンドマークとして記録されていません。"
            Case ERROR_DISK_SPACE + 65
                str = "不正なヘッダサイズです。"
            Case ERROR_DISK_SPACE + 66
                str = "unlha32.DLL で扱えないヘッダ形式です。"
            Case ERROR_DISK_SPACE + 67
                str = " 格納ファイルが壊れています。"
            Case ERROR_DISK_SPACE + 68
                str = "パスが基準ディレクトリやルートディレクトリを越えています。"
            Case ERROR_DISK_SPACE + 69
                str = "ファイルサイズが大きすぎます。"
            Case ERROR_DISK_SPACE + 70
                str = "この拡張子は抑止されています。"
            Case ERROR_DISK_SPACE + 71
                str = "パラメータの整合性がとれません。"
            Case ERROR_DISK_SPACE + 72
                str = "不正なヘッダが見つかりました。"
            ' Covers every unlisted value, including negative codes and any code above
            ' ERROR_DISK_SPACE + 72.
            Case Else
                str = "登録されていないエラーが発生しました。"
        End Select

        Return str

    End Function

    ''' <summary>
    ''' Setup runs only on the first request. Postbacks keep the field values already rendered into
    ''' the page.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsPostBack = False Then
            ' A missing parameter set means the session has expired. Response.Redirect ends the
            ' response, so the setup below does not run on a null session.
            If Session("Param") Is Nothing Then
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                pm = CType(Session("Param"), ClsCommon.Param_Struct)
            End If

            ' These page-level copies must be filled before MIENAI_SET_FIRST, which formats gﾈﾝﾄﾞ
            ' and reads gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
            guserid = pm.guserid          'ログインユーザIＤ
            gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                   'ログインユーザ年度
            gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                 'ログインユーザ年月
            gdiv = pm.gdiv
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            gmenu = pm.gmenu
            gikbn1 = pm.gikbn1      'I=閲覧　1=更新
            gikbn2 = pm.gikbn2
            gikbn3 = pm.gikbn3
            gskbn1 = pm.gskbn1      'S=閲覧　1=更新
            gskbn2 = pm.gskbn2
            gskbn3 = pm.gskbn3
            ' Defaults are applied here, before the one-shot session check below, so that check
            ' can overwrite the output fields.
            Call MIENAI_SET_FIRST()

            ' This is a one-time flag. It is removed right away, so only the next fresh load after
            ' it is set presets continuation number "000" and the output-processing action.
            If Session("報告選択JF") IsNot Nothing Then
                Session.Remove("報告選択JF")

                継続番号.Value = "000"
                実行MES.Text = "県集計表"
                処理.Value = "出力処理"

            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the first-display state of the page. It fills hidden fields from the session and
    ''' lookups, fixes the compression and input/output options, and picks a submission option from
    ''' the two rates. It then restores any saved state.
    ''' </summary>
    Private Sub MIENAI_SET_FIRST()


        bodyid.Style("background-color") = "#F0F8F1"

        運用.Value = cm.Refer("運用環境", "SYSTEM", "", "")
        高率01.Value = cm.Refer("基礎率", "率", "年度='" & gﾈﾝﾄﾞ.ToString("yyyy/MM/dd") & "' AND 区分コード=09", "")
        高率02.Value = cm.Refer("基礎率", "率", "年度='" & gﾈﾝﾄﾞ.ToString("yyyy/MM/dd") & "' AND 区分コード=13", "")

        高率01.Value = Val(高率01.Value).ToString("0.00000000")
        高率02.Value = Val(高率02.Value).ToString("0.00000000")

        ' These hidden fields carry the login user and menu to the client, so later postbacks
        ' still have them.
        userid.Value = pm.guserid
        menu.Value = pm.gmenu

        年度_SV.Value = pm.gﾈﾝﾄﾞ
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

        ' Only for a year date of exactly 2019/01/01 is the date moved five months ahead before
        ' the era conversion. For example, 2019/01/01 becomes 20190601, which is then passed to
        ' GetWareki. Other dates are converted as they are.
        If pm.gﾈﾝﾄﾞ = CDate("2019/01/01") Then
            年度.Text = cm.GetWareki(DateAdd("M", 5, pm.gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
        Else
            年度.Text = cm.GetWareki(pm.gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
        End If
        ' The prefecture code is zero-padded to two digits, so 7 becomes "07". The text is then
        ' placed unquoted into the lookup filter on the next line.
        TCD.Text = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")

        ' The name comes from the prefecture master by code. A copy goes to TNM_SV so the value
        ' survives postbacks while the text box stays read-only.
        TNAME.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
        TNM_SV.Value = TNAME.Text
        TNAME.ReadOnly = True

        ' SKIP_FLG stays True while the controls below are set in code, including during
        ' MIENAI_LOAD. It is lowered again only at the end of this routine.
        SKIP_FLG = True
        圧縮ファイル.Checked = True
        圧縮ファイル.Enabled = False
        入出1.Checked = True
        入出2.Checked = False
        入出1.Enabled = False
        入出2.Enabled = False

        提出1.Enabled = True
        提出2.Enabled = True

        ' Both rates were already normalised to eight decimals, and Val gives 0 for empty or
        ' non-numeric text. If both are zero, option 1 is chosen. Otherwise option 2 is chosen;
        ' for example, "0.00000000" and "0.01500000" selects option 2. The _SV fields mirror the
        ' choice as "1"/"0".
        If Val(高率01.Value) = 0 And Val(高率02.Value) = 0 Then
            提出1.Checked = True
            提出2.Checked = False
            提出1_SV.Value = "1"
            提出2_SV.Value = "0"
        Else
            提出1.Checked = False
            提出2.Checked = True
            提出1_SV.Value = "0"
            提出2_SV.Value = "1"
        End If

        ' Saved state is restored after the defaults, so values in the JFDMENU2 session entry
        ' override everything set above.
        If Session("JFDMENU2") IsNot Nothing Then
            Call MIENAI_LOAD()
        End If

        ' The flag is cleared only after all programmatic changes, including the restore, are
        ' finished.
        SKIP_FLG = False
        処理1.Text = "国への提出データを作成します。"

    End Sub

End Class
