' Drives one ASP.NET menu screen. On the first request it copies the login-time parameters from
' session into page fields and handles any pending session hand-off. MIENAI_SET_FIRST then builds
' the screen from cm.Refer lookups. The radio groups 提出, 入出, 出力先 and 種別 are kept consistent by
' HOUKOKU_CHK and MES_DSP, which run again from CheckedChanged handlers guarded by SKIP_FLG.
' MIENAI_SAVE and MIENAI_LOAD move a snapshot of the screen through the session key "JFDMENU1". 終了
' returns to the stored menu URL after IsLocalUrl accepts it, and ErrorMessage_Unlha32 is a
' standalone shared lookup from result code to message text.
Imports System
Imports System.IO
Imports System.IO.Compression
Imports System.String
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class JFDMENU1
    Inherits System.Web.UI.Page


    'UNLHA32保留
    Public Shared Function ErrorMessage_Unlha32(errCode As Long) As String
        ' Maps an UNLHA32 result code to a Japanese message and has no side effects, so any Long
        ' may be passed. Gaps between listed codes, such as 32777 or 32785, fall through to the
        ' default text.
        Dim strErrMsg As String

        Select Case errCode
            Case 0
                strErrMsg = "正常に処理が終了しました。"
            Case 1
                strErrMsg = "'ファイルが見つかりません"
            Case 2
                strErrMsg = "Unlha32.dllがインストールされていません"
            Case 3
                strErrMsg = "DLLが動作中"
            Case 4
                strErrMsg = "対応書庫ではありません"
            Case 5
                strErrMsg = "コマンド引数が正しくない"
            Case ERROR_DISK_SPACE      'エラーコードを追記する
                strErrMsg = "ディスクの空き容量が足りません。"
            Case 32774      'エラーコードを追記する
                strErrMsg = "読込専用の同名ファイルが存在しています。"
            Case 32775      'エラーコードを追記する
                strErrMsg = "ユーザによりディレクトリ作成がキャンセルされました。"
            Case 32776      'エラーコードを追記する
                strErrMsg = "特殊属性のファイルへ上書きできませんでした。"
            Case 32780      'エラーコードを追記する
                strErrMsg = "ファイルのCRCが書庫の情報と異なっています。"
            Case 32781      'エラーコードを追記する
                strErrMsg = "ファイルの内部的なオープンエラーです。"
            Case 32782      'エラーコードを追記する
                strErrMsg = "展開先に同名のファイルが存在しています。"
            Case 32783      'エラーコードを追記する
                strErrMsg = "ファイルが展開先に存在しません｡"
            Case 32784      'エラーコードを追記する
                strErrMsg = "同名のファイルが展開先に既に存在しています｡"
            Case 32786      'エラーコードを追記する
                strErrMsg = "ディレクトリの作成に失敗しました｡"
            Case 32787      'エラーコードを追記する
                strErrMsg = "ファイルの書き込みに失敗しました。"
            Case 32788      'エラーコードを追記する
                strErrMsg = "書庫が壊れています｡"
            Case 32790      'エラーコードを追記する
                strErrMsg = "ヘッダのCRCが一致しません。"
            Case 32791      'エラーコードを追記する
                strErrMsg = "書庫のヘッダが破損しています｡"
            Case 32792      'エラーコードを追記する
                strErrMsg = "書庫のオープンに失敗しました。"
            Case 32793      'エラーコードを追記する
                strErrMsg = "書庫が指定されていません。"
            Case 32794      'エラーコードを追記する
                strErrMsg = "ファイルの読み込みに失敗しました。"
            Case 32795      'エラーコードを追記する
                strErrMsg = "このファイルはLZH書庫ではありません。"
            Case 32796      'エラーコードを追記する
                strErrMsg = "コマンドに誤りがあります。"
            Case 32797      'エラーコードを追記する
                strErrMsg = "作業メモリを確保できませんでした。"
            Case 32798      'エラーコードを追記する
                strErrMsg = "処理結果のバッファを確保できませんでした。"
            Case 32799      'エラーコードを追記する
                strErrMsg = "UNLHA32.DLL が既に動作中です。"
            Case 32800      'エラーコードを追記する
                strErrMsg = "ユーザにより、処理がキャンセルされました。"
            Case 32801      'エラーコードを追記する
                strErrMsg = "HARCハンドルが不正です。"
            Case 32802      'エラーコードを追記する
                strErrMsg = "書庫の検索に失敗しました。"
            Case 32803      'エラーコードを追記する
                strErrMsg = "サポートされていないAPIです。"
            Case 32804      'エラーコードを追記する
                strErrMsg = "日時指定に誤りがあります。"
            Case 32805      'エラーコードを追記する
                strErrMsg = "作業ファイルが開けません。"
            Case 32806      'エラーコードを追記する
                strErrMsg = "パス名が長すぎます。"
            Case 32807      'エラーコードを追記する
                strErrMsg = "読込専用の書庫です。"
            Case 32808      'エラーコードを追記する
                strErrMsg = "書庫に同じ名前のファイルが存在しています。"
            Case 32809      'エラーコードを追記する
                strErrMsg = "指定された書庫ファイルが見つかりません。"
            Case 32810      'エラーコードを追記する
                strErrMsg = "レスポンスファイルからの読込に失敗しました。"
            Case 32811      'エラーコードを追記する
                strErrMsg = "ファイルが指定されていません｡"
            Case 32812      'エラーコードを追記する
                strErrMsg = "作業用書庫へコピーできません。"
            Case 32813      'エラーコードを追記する
                strErrMsg = "予期しない箇所でファイルの終わりが検知されたました｡"
            Case 32814      'エラーコードを追記する
                strErrMsg = "この書庫は操作できません。"
            Case 32815      'エラーコードを追記する
                strErrMsg = "作業中にディスクの空き容量がなくなりました。"
            Case 32816      'エラーコードを追記する
                strErrMsg = "ファイルの共有エラーが発生しました。"
            Case 32817      'エラーコードを追記する
                strErrMsg = "ファイルが見当たりません。"
            Case 32818      'エラーコードを追記する
                strErrMsg = "ログファイルへの書き込みに失敗しました｡"
            Case 32819      'エラーコードを追記する
                strErrMsg = "デバイス(ドライブ) にアクセスできません。"
            Case 32820      'エラーコードを追記する
                strErrMsg = "ファイルの属性取得に失敗しました｡"
            Case 32821      'エラーコードを追記する
                strErrMsg = "ファイルの属性変更に失敗しました。"
            Case 32822      'エラーコードを追記する
                strErrMsg = "ファイルの情報取得に失敗しました。"
            Case 32823      'エラーコードを追記する
                strErrMsg = "ファイル操作に失敗しました。"
            Case 32824      'エラーコードを追記する
                strErrMsg = "ファイル操作に失敗しました。"
            Case 32825      'エラーコードを追記する
                strErrMsg = "タイムスタンプの変換に失敗しました。"
            Case 32826      'エラーコードを追記する
                strErrMsg = "タイムスタンプの取得に失敗しました。"
            Case 32827      'エラーコードを追記する
                strErrMsg = "タイムスタンプの設定に失敗しました。"
            Case 32828      'エラーコードを追記する
                strErrMsg = "ファイルをクローズできませんでした。"
            Case 32829      'エラーコードを追記する
                strErrMsg = "ヒープメモリの解放に失敗しました。"
            Case 32830      'エラーコードを追記する
                strErrMsg = "FindClose の呼び出しに失敗しました｡"
            Case 32831      'エラーコードを追記する
                strErrMsg = "タイムスタンプが不正です。"
            Case 32832      'エラーコードを追記する
                strErrMsg = "書庫が正常に作成できませんでした。"
            Case 32833      'エラーコードを追記する
                strErrMsg = "パス名が正しく記録できませんでした。"
            Case 32834      'エラーコードを追記する
                strErrMsg = "ヘッダ読み込みに失敗しました｡"
            Case 32835      'エラーコードを追記する
                strErrMsg = "不正な終了情報が書庫のエンドマークとして記録されています。"
            Case 32836      'エラーコードを追記する
                strErrMsg = "他の書庫に格納されている LZH書庫です。"
            Case 32837      'エラーコードを追記する
                strErrMsg = "必要な終了情報が書庫のエンドマークとして記録されていません。"
            Case 32838      'エラーコードを追記する
                strErrMsg = "不正なヘッダサイズです。"
            Case 32839      'エラーコードを追記する
                strErrMsg = "unlha32.DLL で扱えないヘッダ形式です。"
            Case 32840      'エラーコードを追記する
                strErrMsg = " 格納ファイルが壊れています。"
            Case 32841      'エラーコードを追記する
                strErrMsg = "パスが基準ディレクトリやルートディレクトリを越えています。"
            Case 32842      'エラーコードを追記する
                strErrMsg = "ファイルサイズが大きすぎます。"
            Case 32843      'エラーコードを追記する
                strErrMsg = "この拡張子は抑止されています。"
            Case 32844      'エラーコードを追記する
                strErrMsg = "パラメータの整合性がとれません。"
            Case 32845      'エラーコードを追記する
                strErrMsg = "不正なヘッダが見つかりました。"
            ' Every unlisted code, including negative values and gaps between listed codes, gets
            ' this generic text, so the function always returns a non-empty string.
            Case Else 'エラーコードを追記する
                strErrMsg = "登録されていないエラーが発生しました。"
        End Select
        Return strErrMsg
    End Function


    ''' <summary>
    ''' All setup runs only on the first request. Postbacks depend on view state and on the hidden
    ''' fields filled here, so moving this logic out of the IsPostBack test would reset the user's
    ''' radio choices on every click.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then


            'セッションが切れた場合はログインページへ戻る
            If (Session("Param") Is Nothing) Then
                ' This Redirect overload ends the response, so the field copies below run only
                ' when the parameter struct exists in session.
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
            End If

            ' MIENAI_SET_FIRST reads these page-level fields, so this block must stay before that
            ' call.
            guserid = pm.guserid
            gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
            gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ

            gdiv = pm.gdiv                                      '0:県,    1:市町村
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            gmenu = pm.gmenu
            gikbn1 = pm.gikbn1
            gikbn2 = pm.gikbn2
            gikbn3 = pm.gikbn3

            gskbn1 = pm.gskbn1
            gskbn2 = pm.gskbn2
            gskbn3 = pm.gskbn3

            gopt2 = pm.gopt2
            gopt3 = pm.gopt3


            '初期処理
            MIENAI_SET_FIRST()


            ' Only one session hand-off is handled per load, checked in this order. When NET読選 is
            ' present, any pending 事FMENU1R message is dropped with it, and the page is set to
            ' 読込前処理 with 継続番号 "000".
            If Session("NET読選") IsNot Nothing Then
                Session.Remove("NET読選")
                Session.Remove("事FMENU1R")
                処理.Value = "読込前処理"
                継続番号.Value = "000"
            ElseIf Session("事FMENU1_FILE") IsNot Nothing Then
                ' Each listed file is deleted from PATH\FNAME if it still exists. A Nothing array
                ' skips the loop, and the key is removed either way so the cleanup runs only once.
                ky.UPFILE = CType(Session("事FMENU1_FILE"), cls共有.tag_FILE())
                Dim i As Integer
                If ky.UPFILE IsNot Nothing Then
                    For i = 0 To ky.UPFILE.Length - 1
                        If File.Exists(ky.UPFILE(i).PATH & "\" & Me.ky.UPFILE(i).FNAME) = True Then    '保存前にTEMP削除
                            File.Delete(ky.UPFILE(i).PATH & "\" & Me.ky.UPFILE(i).FNAME)
                        End If
                    Next
                End If
                Session.Remove("事FMENU1_FILE")
            ElseIf Session("事FMENU1R") IsNot Nothing Then
                Dim FMENU1R As New cls共有.tag_FMENU1R
                ' The earlier screen's message reaches the browser through MSG_STR with MSG_KBN
                ' "1". The key is removed so that a reload does not show the message again.
                FMENU1R = DirectCast(Session("事FMENU1R"), cls共有.tag_FMENU1R) '事務セッション領域引き渡し
                MSG_STR.Value = FMENU1R.MES
                MSG_KBN.Value = "1"
                Session.Remove("事FMENU1R")

            End If
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Builds the first-view state in a fixed order. Lookups fill hidden fields and labels, and
    ''' each radio group gets a default. HOUKOKU_CHK then applies the rules between groups, and a
    ''' session snapshot, if present, overrides all of it. MES_DSP runs last and derives the status
    ''' text from the final state.
    ''' </summary>
    Private Sub MIENAI_SET_FIRST()
        bodyid.Style("background-color") = "#F0F8F1"

        'UNLHA32環境、ネット選択ファイル
        運用.Value = cm.Refer("運用環境", "SYSTEM", "", "")
        ﾈｯﾄ選択.Value = cm.Refer("運用環境", "NETSELECT", "", "")
        ' Within this page, NETREPORT and NETWORK are only stored in hidden fields and carried
        ' through MIENAI_SAVE and MIENAI_LOAD.
        NETREPORT.Value = cm.Refer("運用環境", "NETREPORT", "", "")
        NETWORK.Value = cm.Refer("運用環境", "NETWORK", "", "")

        'ユーザＩＤ保存
        userid.Value = guserid

        'メニューパス保存
        menu.Value = gmenu

        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The condition joins the codes as bare numbers, e.g. TCD 13 and HCD 5 give "TCD = 13 AND
        ' HCD = 5".
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        opt2.Value = gopt2
        opt3.Value = gopt3

        ' Worked case: for 2019/01/01, DateAdd adds five months, so "20190601" is passed to
        ' GetWareki. Every other year passes its own date as yyyyMMdd.
        If pm.gﾈﾝﾄﾞ = "2019/01/01" Then
            年度.Text = cm.GetWareki(DateAdd("M", 5, pm.gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
        Else
            年度.Text = cm.GetWareki(pm.gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
        End If
        ' TCD is zero-padded to two digits (7 gives "07"), and that padded text is also the TCD
        ' value in the 都道府県ﾏｽﾀ lookup.
        TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
        TNAME.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & Me.TCD.Text, "")
        ' HCD and HNAME are filled here only when 運用 is "1". Otherwise they keep their rendered
        ' text until MES_DSP sets them at the end of this method.
        If 運用.Value = "1" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNAME.Text = HNM_SV.Value
        End If

        '高額率
        高率01.Value = cm.Refer("基礎率", "率", "年度='" & gﾈﾝﾄﾞ.ToString("yyyy/MM/dd") & "' AND 区分コード=09", "")    '一般被保
        高率02.Value = cm.Refer("基礎率", "率", "年度='" & gﾈﾝﾄﾞ.ToString("yyyy/MM/dd") & "' AND 区分コード=13", "")    '退職被保
        '率使用
        高率01.Value = Val(高率01.Value).ToString("0.00000000")
        高率02.Value = Val(高率02.Value).ToString("0.00000000")
        ' The rates above are normalised through Val, so an empty lookup becomes "0.00000000" and
        ' "0.5" becomes "0.50000000"; HOUKOKU_CHK tests them for zero. Here HCD "005" gives Val 5
        ' and picks 区分コード 09, while 300 or an empty box (Val 0) picks 13.
        If Val(HCD.Text) >= 1 And Val(HCD.Text) <= 299 Then
            率使用.Value = cm.Refer("基礎率", "高額使用", "年度='" & 年度_SV.Value & "' AND 区分コード=09", "")    '一般被保
        Else
            率使用.Value = cm.Refer("基礎率", "高額使用", "年度='" & 年度_SV.Value & "' AND 区分コード=13", "")    '退職被保
        End If

        TNAME.ReadOnly = True
        HNAME.ReadOnly = True

        ﾈｯﾄﾜｰｸ報告.Visible = False
        If 運用.Value = "1" Then     'UNLHA32運用
            FileUp市.Visible = True
            FileUp県.Visible = False
            ' The 終了 button asks for confirmation in the browser only when 状況F has no 報告日付 for
            ' this year, TCD, HCD and DIV 'J', and the log also has no success entry for 実績報告 in
            ' this year. A hit in either lookup removes the prompt.
            If cm.Refer("状況F", "報告日付", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 'J'", "") = "" Then
                If cm.Refer("log情報", "ID", "NENDO ='" & gﾈﾝﾄﾞ & "' And 業務 = '実績報告' And 動作内容 = '県への報告（成功）'", "") = "" Then
                    終了.OnClientClick = "return confirm('「ネットワーク報告」を行っていません。\n終了しますか？');"
                Else
                    終了.OnClientClick = ""
                End If
            Else
                終了.OnClientClick = ""
            End If
        Else
            報告ボタン.Visible = False
            ' For any 運用 other than "1", the 県 upload control is shown instead, and
            ' 終了.OnClientClick is not changed here.
            FileUp市.Visible = False
            FileUp県.Visible = True
        End If

        ' While SKIP_FLG is True, the CheckedChanged handlers return at once, so the defaults set
        ' below do not re-enter MES_DSP or HOUKOKU_CHK.
        SKIP_FLG = True

        圧縮ファイル.Checked = True
        圧縮ファイル.Enabled = False
        ﾈｯﾄﾜｰｸ報告.Checked = False

        If Val(高率01.Value) = 0 And Val(高率02.Value = 0) Then
            提出1.Checked = True
            提出2.Checked = False
        End If
        ' The 入出 default follows 運用: "1" starts on 入出1, and every other value starts on 入出2.
        If 運用.Value = "1" Then
            入出1.Checked = True
            入出2.Checked = False
        Else
            入出1.Checked = False
            入出2.Checked = True
        End If

        出力先1.Checked = True
        出力先2.Checked = False
        ' With 運用 "2", output is forced to 出力先2 with both choices locked. HOUKOKU_CHK below
        ' applies its own rules on top of this.
        If 運用.Value = "2" Then
            出力先1.Checked = False
            出力先2.Checked = True
            出力先1.Enabled = False
            出力先2.Enabled = False
        End If

        種別1.Checked = True
        種別2.Checked = False

        ' HOUKOKU_CHK leaves SKIP_FLG False when it returns, so the flag is already cleared while
        ' MIENAI_LOAD runs.
        HOUKOKU_CHK()

        ' A snapshot under "JFDMENU1" overrides every default and rule above, including 運用 and the
        ' rate fields. MIENAI_LOAD removes the key, so the snapshot is restored only once.
        If Session("JFDMENU1") IsNot Nothing Then
            MIENAI_LOAD()
        End If

        SKIP_FLG = False

        ' MES_DSP runs last so that 処理1, HCD and HNAME match whatever state the defaults or the
        ' snapshot produced.
        MES_DSP()

    End Sub


    ''' <summary>
    ''' Copies every check box, radio, label and hidden field this page keeps into a Param_Struct
    ''' and stores it under "JFDMENU1". MIENAI_LOAD reads the same members back, so a field added to
    ''' one must also be added to the other.
    ''' </summary>
    Private Sub MIENAI_SAVE()

        Dim Pdata As New Param_Struct

        Pdata.p圧縮ファイル = 圧縮ファイル.Checked     '任意
        Pdata.pﾈｯﾄﾜｰｸ報告 = ﾈｯﾄﾜｰｸ報告.Checked        '任意
        Pdata.p年度 = 年度.Text
        Pdata.pTCD = TCD.Text
        Pdata.pTNAME = TNAME.Text
        Pdata.pHCD = HCD.Text
        Pdata.pHNAME = HNAME.Text
        Pdata.p処理1 = 処理1.Text

        Pdata.p提出1 = 提出1.Checked
        Pdata.p提出2 = 提出2.Checked
        Pdata.p入出1 = 入出1.Checked
        Pdata.p入出2 = 入出2.Checked
        Pdata.p種別1 = 種別1.Checked
        Pdata.p種別2 = 種別2.Checked

        Pdata.p年度_SV = 年度_SV.Value
        Pdata.pTCD_SV = TCD_SV.Value
        Pdata.pHCD_SV = HCD_SV.Value
        Pdata.pHNM_SV = HNM_SV.Value

        Pdata.p運用 = 運用.Value
        Pdata.p高率01 = 高率01.Value
        Pdata.p高率02 = 高率02.Value
        Pdata.p率使用 = 率使用.Value
        Pdata.pDWNAME = DWNAME.Value
        Pdata.pDWPATH = DWPATH.Value
        Pdata.p処理 = 処理.Value
        Pdata.pYES処理 = YES処理.Value
        Pdata.pNO処理 = NO処理.Value
        Pdata.pupPATH = upPATH.Value
        Pdata.pupNAME = upNAME.Value
        Pdata.pﾈｯﾄ選択 = ﾈｯﾄ選択.Value
        Pdata.pNETWORK = NETWORK.Value
        Pdata.pNETREPORT = NETREPORT.Value
        Pdata.p出力先1 = 出力先1.Checked
        Pdata.p出力先2 = 出力先2.Checked

        ' Removing the key before Add leaves exactly one snapshot under the key, replacing any
        ' earlier one.
        If Session("JFDMENU1") IsNot Nothing Then Session.Remove("JFDMENU1")
        Session.Add("JFDMENU1", Pdata)

    End Sub

    ''' <summary>
    ''' Restores the snapshot that MIENAI_SAVE wrote. It expects the key to exist, which its caller
    ''' checks, and DirectCast throws if the stored object is of another type.
    ''' </summary>
    Private Sub MIENAI_LOAD()

        Dim Pdata As New Param_Struct
        Pdata = DirectCast(Session("JFDMENU1"), Param_Struct)

        圧縮ファイル.Checked = Pdata.p圧縮ファイル
        ﾈｯﾄﾜｰｸ報告.Checked = Pdata.pﾈｯﾄﾜｰｸ報告
        年度.Text = Pdata.p年度
        TCD.Text = Pdata.pTCD
        TNAME.Text = Pdata.pTNAME
        ' HCD is re-padded to three digits, so a stored "5" gives "005" and an empty value gives
        ' "000".
        HCD.Text = Val(Pdata.pHCD).ToString("000")
        HNAME.Text = Pdata.pHNAME
        処理1.Text = Pdata.p処理1

        提出1.Checked = Pdata.p提出1
        提出2.Checked = Pdata.p提出2
        入出1.Checked = Pdata.p入出1
        入出2.Checked = Pdata.p入出2
        種別1.Checked = Pdata.p種別1
        種別2.Checked = Pdata.p種別2

        年度_SV.Value = Pdata.p年度_SV
        TCD_SV.Value = Pdata.pTCD_SV
        HCD_SV.Value = Pdata.pHCD_SV
        HNM_SV.Value = Pdata.pHNM_SV

        運用.Value = Pdata.p運用
        高率01.Value = Pdata.p高率01
        高率02.Value = Pdata.p高率02
        率使用.Value = Pdata.p率使用
        DWNAME.Value = Pdata.pDWNAME
        DWPATH.Value = Pdata.pDWPATH
        処理.Value = Pdata.p処理
        YES処理.Value = Pdata.pYES処理
        NO処理.Value = Pdata.pNO処理
        upPATH.Value = Pdata.pupPATH
        upNAME.Value = Pdata.pupNAME
        ﾈｯﾄ選択.Value = Pdata.pﾈｯﾄ選択
        NETWORK.Value = Pdata.pNETWORK
        NETREPORT.Value = Pdata.pNETREPORT
        出力先1.Checked = Pdata.p出力先1
        出力先2.Checked = Pdata.p出力先2

        ' Because the key is removed after reading, a later first load starts from the defaults
        ' unless MIENAI_SAVE runs again.
        If Session("JFDMENU1") IsNot Nothing Then Session.Remove("JFDMENU1")

    End Sub

    ''' <summary>
    ''' menu.Value is posted back from the browser, so it must pass IsLocalUrl before the redirect.
    ''' A rejected value leaves the user on this page with no message.
    ''' </summary>
    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click


        Dim pm As String = menu.Value

        If Not IsLocalUrl(pm) Then Exit Sub

        ' Passing True ends the response once the redirect is issued.
        Response.Redirect(pm, True)
    End Sub

    Private Shared Function IsLocalUrl(url As String) As Boolean
        If System.String.IsNullOrEmpty(url) Then Return False
        For Each c As Char In url
            If Char.IsControl(c) Then Return False
        Next
        If url.StartsWith("//") OrElse url.StartsWith("/\") OrElse url.StartsWith("\") Then Return False
        If url.StartsWith("~/") OrElse url.StartsWith("~\") Then
            ' "~/MENU.aspx" passes, but "~//host" and "~/\host" are refused because a third
            ' separator follows the tilde prefix.
            If url.Length > 2 AndAlso (url(2) = "/"c OrElse url(2) = "\"c) Then Return False
        End If
        ' Only the text before the first path, query or fragment separator is tested for a colon,
        ' e.g. "C:\x" gives head "C:" and is refused.
        Dim endIdx As Integer = url.IndexOfAny(New Char() {"/"c, "?"c, "#"c, "\"c})
        Dim head As String = If(endIdx >= 0, url.Substring(0, endIdx), url)
        If head.Contains(":") Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Chooses the 処理1 text from 運用 and the 提出 and 入出 radios. 提出1 picks the 事前提出 wording and 提出2
    ''' picks the plain wording. 運用 1 covers both 入出 directions, 運用 2 covers 入出1 with HNM_SV in the
    ''' text, and 運用 2 or 3 covers 入出2.
    ''' </summary>
    Private Sub MES_DSP()
        Dim 運用区分 As String = ""
        Dim mes1 As String = ""
        Dim mes2 As String = ""
        Dim mes3 As String = ""
        Dim mes4 As String = ""

        運用区分 = 運用.Value
        ' 運用区分 is a String compared with numbers, so VB converts it to a number for each test;
        ' e.g. "2" matches only the 運用区分 = 2 branches.
        If 運用区分 = 1 And 入出1.Checked = True Then
            If 提出1.Checked = True Then
                mes1 = "都道府県への事前提出データを作成します。"
            Else
                mes1 = "都道府県への提出データを作成します。"
            End If
        End If

        If 運用区分 = 1 And 入出2.Checked = True Then
            If 提出1.Checked = True Then
                mes2 = "事前提出データを読み込みます。"
            Else
                mes2 = "データを読み込みます。"
            End If
        End If
        If 運用区分 = 2 And 入出1.Checked = True Then
            If 提出1.Checked = True Then
                mes3 = HNM_SV.Value & "の事前提出データを作成します。"
            Else
                mes3 = HNM_SV.Value & "のデータを作成します。"
            End If
        End If
        If (運用区分 = 2 Or 運用区分 = 3) And 入出2.Checked = True Then
            If 提出1.Checked = True Then
                mes4 = "保険者からの事前提出データを読み込みます。"
            Else
                mes4 = "保険者からのデータを読み込みます。"
            End If
        End If

        ' The first non-empty message wins. A combination that no branch covers, such as 運用 3 with
        ' 入出1, clears the label.
        If mes1 <> "" Then
            処理1.Text = mes1
        ElseIf mes2 <> "" Then
            処理1.Text = mes2
        ElseIf mes3 <> "" Then
            処理1.Text = mes3
        ElseIf mes4 <> "" Then
            処理1.Text = mes4
        Else
            処理1.Text = ""
        End If

        ' When 運用 is not "1" and 入出2 is checked, HCD and HNAME are blanked. Otherwise they are
        ' rebuilt from HCD_SV and HNM_SV, e.g. HCD_SV "12" shows as "012".
        If 運用.Value <> "1" And 入出2.Checked = True Then
            HCD.Text = ""
        Else
            HCD.Text = Val(HCD_SV.Value).ToString("000")
        End If
        If 運用.Value <> "1" And 入出2.Checked = True Then
            HNAME.Text = ""
        Else
            HNAME.Text = HNM_SV.Value
        End If
    End Sub

    ''' <summary>
    ''' Applies the rules that tie the radio groups together, and later steps override earlier ones.
    ''' 提出 is set from the rates, then 種別 and 出力先 from 入出 and 運用, then opt2, and last opt3 with
    ''' SysLock_Get.
    ''' </summary>
    Private Sub HOUKOKU_CHK()

        SKIP_FLG = True

        ' Both rates zero selects 提出1, and any non-zero rate selects 提出2, e.g. 0.00000000 and
        ' 0.01200000 give 提出2.
        If Val(高率01.Value) = 0 And Val(高率02.Value) = 0 Then
            提出1.Checked = True
            提出2.Checked = False
        Else
            提出1.Checked = False
            提出2.Checked = True
        End If

        ' With 入出2, 種別 is enabled and 出力先 is locked without changing which 出力先 radio is checked.
        If 入出2.Checked = True Then
            種別1.Enabled = True
            種別2.Enabled = True
            出力先1.Enabled = False
            出力先2.Enabled = False
        Else
            種別1.Enabled = False
            種別2.Enabled = False
            ' With 入出1 and 運用 "1", 出力先 is reset to 1 with both choices editable, so an earlier
            ' 出力先2 choice is replaced whenever this runs. Every other 運用 forces 出力先2 and locks it.
            If 運用.Value = "1" Then
                出力先1.Checked = True
                出力先2.Checked = False
                出力先1.Enabled = True
                出力先2.Enabled = True
            Else
                出力先1.Checked = False
                出力先2.Checked = True
                出力先1.Enabled = False
                出力先2.Enabled = False
            End If
        End If

        ' opt2 "1" forces 出力先2, locks both choices and removes the 終了 confirmation that
        ' MIENAI_SET_FIRST may have set.
        If opt2.Value = "1" Then
            出力先1.Checked = False
            出力先2.Checked = True
            出力先1.Enabled = False
            出力先2.Enabled = False
            終了.OnClientClick = ""
        End If
        ' With opt3 "1" or "2" and SysLock_Get returning 1, 入出1 is forced and 入出2 disabled, and
        ' only 出力先2 stays enabled and checked. This step runs after the 入出 branch above, so its
        ' 出力先 settings win.
        If opt3.Value = "1" Or opt3.Value = "2" Then
            If SysLock_Get() = 1 Then
                入出1.Checked = True
                入出2.Checked = False

                入出1.Enabled = True
                入出2.Enabled = False
                出力先1.Checked = False
                出力先2.Checked = True
                出力先1.Enabled = False
                出力先2.Enabled = True
            End If
        End If

        ' Clearing the flag here also ends the guard for the caller, because MIENAI_SET_FIRST and
        ' the 入出 handlers set SKIP_FLG before calling this method.
        SKIP_FLG = False
    End Sub

    ''' <summary>
    ''' The 提出 radios change only the wording, so this handler reruns MES_DSP alone. The flag keeps
    ''' nested handlers from running meanwhile.
    ''' </summary>
    Protected Sub 提出1_CheckedChanged(sender As Object, e As EventArgs) Handles 提出1.CheckedChanged
        If SKIP_FLG = True Then Exit Sub


        SKIP_FLG = True

        MES_DSP()

        SKIP_FLG = False
    End Sub
    Protected Sub 提出2_CheckedChanged(sender As Object, e As EventArgs) Handles 提出2.CheckedChanged
        If SKIP_FLG = True Then Exit Sub

        SKIP_FLG = True

        MES_DSP()

        SKIP_FLG = False
    End Sub

    ''' <summary>
    ''' A change of 入出 can change which 種別 and 出力先 choices are allowed, so HOUKOKU_CHK runs first
    ''' and MES_DSP then reads the settled radio state. HOUKOKU_CHK has already cleared SKIP_FLG by
    ''' the time MES_DSP runs.
    ''' </summary>
    Protected Sub 入出1_CheckedChanged(sender As Object, e As EventArgs) Handles 入出1.CheckedChanged
        If SKIP_FLG = True Then Exit Sub

        SKIP_FLG = True

        HOUKOKU_CHK()

        MES_DSP()

        SKIP_FLG = False
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the 入出1 handler, for the other radio in the group.
    ''' </summary>
    Protected Sub 入出2_CheckedChanged(sender As Object, e As EventArgs) Handles 入出2.CheckedChanged
        If SKIP_FLG = True Then Exit Sub

        SKIP_FLG = True

        HOUKOKU_CHK()

        MES_DSP()

        SKIP_FLG = False
    End Sub

End Class
