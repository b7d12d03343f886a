' Checks the data held for the page's current selection, turns the results into on-screen markers
' and then opens an error print page; a second function builds the SELECT that reads the matching
' JISY081 row. Data_Check copies the shared g fields into a ClsCheck. It runs the delete, check
' and build calls in a fixed order, then asks HJERR about one error code at a time. Each hit
' writes "CHK" for a '△' row or "ERR" for a '×' row into an MK label, and the first hit that names
' a textbox decides where the cursor lands. Sql_Select_Set reads the same g fields, so both
' functions depend on those fields already holding the current selection when they are called.
' Option Explicit On makes every variable need a declaration.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports TALBETRA.ComFunction


Partial Public Class J07011画
    Inherits System.Web.UI.Page
    '------------------------------------------------------------------
    Private Function Data_Check() As Boolean
        ' The result starts as False, so a failure caught below returns False through Exit
        ' Function; True is set only at the very end of the Try block.
        Data_Check = False

        ' The checker is opened before any of its fields are set or its methods are called, and
        ' the Finally block closes it on every path, including when an exception is thrown.
        Dim wCheck As New ClsCheck
        wCheck.Open()

        ' These assignments copy the page's selection keys into the checker, so its delete, check
        ' and Exist calls work on the same year, prefecture and insurer keys that Sql_Select_Set
        ' uses.
        wCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  '登録する都道府県番号をセットする
        wCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ  '登録する保険者番号をセットする
        wCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ                    '年月をセットする
        wCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        wCheck.gdiv = gdiv

        ' wFocus holds the first textbox that any error block asks to focus; a block sets it only
        ' while it is still Nothing, so the earliest matching block wins.
        Dim wFocus As TextBox
        wFocus = Nothing

        ' All checking runs inside Try, so a failure in any checker call or label update goes to
        ' the Catch and still reaches the Finally that closes wCheck.
        Try

            ''エラー個所色表示初期化
            J0001MK.Text = ""
            ' Every marker label, including J0001MK just above, is blanked before any Exist test
            ' runs. Without this, a "CHK" or "ERR" left from an earlier run would still show after
            ' the data has been corrected.
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""
            J0017MK.Text = ""
            J0021MK.Text = ""
            J0022MK.Text = ""
            J0023MK.Text = ""
            J0024MK.Text = ""
            J0025MK.Text = ""
            J0026MK.Text = ""
            J0027MK.Text = ""
            J0028MK.Text = ""
            J0029MK.Text = ""
            J0031MK.Text = ""
            J0032MK.Text = ""
            J0033MK.Text = ""
            J0037MK.Text = ""
            J0041MK.Text = ""
            J0042MK.Text = ""
            J0043MK.Text = ""
            J0044MK.Text = ""
            J0045MK.Text = ""
            J0046MK.Text = ""
            J0047MK.Text = ""
            J0048MK.Text = ""
            J0049MK.Text = ""
            J0051MK.Text = ""
            J0052MK.Text = ""
            J0053MK.Text = ""
            J0057MK.Text = ""
            J0071MK.Text = ""
            J0072MK.Text = ""
            J0073MK.Text = ""
            J0081MK.Text = ""
            J0082MK.Text = ""
            J0083MK.Text = ""
            J0085MK.Text = ""
            J0086MK.Text = ""
            J0088MK.Text = ""
            J0089MK.Text = ""
            J0091MK.Text = ""
            J0092MK.Text = ""
            J0093MK.Text = ""
            J0101MK.Text = ""
            J0102MK.Text = ""
            J0103MK.Text = ""
            J0105MK.Text = ""
            J0106MK.Text = ""
            J0108MK.Text = ""
            J0109MK.Text = ""
            J0111MK.Text = ""
            J0112MK.Text = ""
            J0113MK.Text = ""
            J0131MK.Text = ""
            J0132MK.Text = ""
            J0133MK.Text = ""
            J0137MK.Text = ""
            J0141MK.Text = ""
            J0142MK.Text = ""
            J0143MK.Text = ""
            J0147MK.Text = ""
            J0161MK.Text = ""
            J0162MK.Text = ""
            J0163MK.Text = ""
            J0167MK.Text = ""
            J0171MK.Text = ""
            J0172MK.Text = ""
            J0173MK.Text = ""
            J0177MK.Text = ""
            J0191MK.Text = ""
            J0192MK.Text = ""
            wFocus = Nothing

            'エラー印刷用テーブルへの行き先を変更
            wCheck.HJERR削()   'エラー印刷用テーブルの古いデータを削除
            ' Both old-data deletes must run before J07011CHK(0). Otherwise rows from a previous
            ' check would remain in HJERR and the Exist tests below would mark fields that are now
            ' correct. HJERR作(80) runs after the check, so the Exist tests only see rows it
            ' produced.
            wCheck.HJERRW削()  '作業用エラー印刷用テーブルの古いデータを削除
            '集計
            wCheck.J07011CHK(0)   '集計データのチェック
            'エラー印刷用テーブルへの行き先を戻す
            wCheck.HJERR作(80)   'エラー印刷用テーブルの更新

            '「△」エラーメッセージをセットするとともにカーソルポジションも設定
            If wCheck.Exist(1, "EJ71125", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Each test in this group passes one error code, the HJERR table, the ERRCD column
                ' and a filter on 正誤 = '△'. A True result marks the label and, if no earlier block
                ' has chosen a focus yet, points the cursor at the matching textbox. Example: if
                ' EJ71125 and EJ71127 are both found, J0011MK and J0031MK show "CHK" and focus
                ' goes to J0011.
                J0011MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0011
            End If
            If wCheck.Exist(1, "EJ71127", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0031
            End If
            If wCheck.Exist(1, "EJ71129", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0051
            End If
            If wCheck.Exist(1, "EJ71144", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0071
            End If
            If wCheck.Exist(1, "EJ71146", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0091
            End If
            If wCheck.Exist(1, "EJ71148", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0111
            End If
            If wCheck.Exist(1, "EJ71155", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0131
            End If
            If wCheck.Exist(1, "EJ71156", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0141
            End If
            If wCheck.Exist(1, "EJ71157", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0161
            End If
            If wCheck.Exist(1, "EJ71158", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0171
            End If

            ' These '△' checks only set the label text and never touch wFocus, so they cannot move
            ' the cursor even when they are the only errors found.
            If wCheck.Exist(1, "EJ71120", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0013MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71121", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71122", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71123", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71124", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71126", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71128", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71151", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71152", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71153", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71154", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71145", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71147", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If

            '検診受診対象者数の総計がエラーならば
            If wCheck.Exist(1, "EJ71167", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Each of these total-level '△' codes marks two labels. The focus-setting ones
                ' target the second textbox. Example: if EJ71169 alone is found, J0031MK and
                ' J0032MK show "CHK" and the cursor goes to J0032; if EJ71127 was also found, the
                ' cursor stays on J0031 because that block ran first.
                J0011MK.Text = "CHK" : J0012MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0012
            End If
            If wCheck.Exist(1, "EJ71168", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ71168 and EJ71170 mark their labels but leave wFocus unchanged, unlike the
                ' other codes in this group.
                J0021MK.Text = "CHK" : J0022MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71169", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK" : J0032MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0032
            End If
            If wCheck.Exist(1, "EJ71170", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK" : J0042MK.Text = "CHK"
            End If
            If wCheck.Exist(1, "EJ71171", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK" : J0052MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0052
            End If
            If wCheck.Exist(1, "EJ71177", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK" : J0132MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0132
            End If
            If wCheck.Exist(1, "EJ71178", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK" : J0142MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0142
            End If
            If wCheck.Exist(1, "EJ71179", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK" : J0162MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0162
            End If
            If wCheck.Exist(1, "EJ71180", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK" : J0172MK.Text = "CHK" : If wFocus Is Nothing Then wFocus = J0172
            End If

            '「×」エラーメッセージをセット
            If wCheck.Exist(1, "EJ71101", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' The '×' blocks run after all '△' blocks, so a field flagged both ways ends up
                ' showing "ERR". J0001MK is only ever marked in this block.
                J0001MK.Text = "ERR"
            End If
            ' EJ71159 and EJ71160 mark the same seven labels and share the same fallback focus
            ' target, J0012. Because these '×' blocks run after the '△' blocks, any of these
            ' labels already showing "CHK" is overwritten with "ERR".
            If wCheck.Exist(1, "EJ71159", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0012MK.Text = "ERR" : J0022MK.Text = "ERR" : J0032MK.Text = "ERR" : J0042MK.Text = "ERR" : J0052MK.Text = "ERR" : J0162MK.Text = "ERR" : J0172MK.Text = "ERR"
                If wFocus Is Nothing Then wFocus = J0012
            End If
            If wCheck.Exist(1, "EJ71160", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0012MK.Text = "ERR" : J0022MK.Text = "ERR" : J0032MK.Text = "ERR" : J0042MK.Text = "ERR" : J0052MK.Text = "ERR" : J0162MK.Text = "ERR" : J0172MK.Text = "ERR"
                If wFocus Is Nothing Then wFocus = J0012
            End If
            ' EJ71161 and EJ71162 mark nine labels across two statements. Focus goes to J0017 only
            ' when no earlier block has already chosen a textbox.
            If wCheck.Exist(1, "EJ71161", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0017MK.Text = "ERR" : J0027MK.Text = "ERR" : J0037MK.Text = "ERR" : J0047MK.Text = "ERR" : J0057MK.Text = "ERR" : J0137MK.Text = "ERR"
                J0147MK.Text = "ERR" : J0167MK.Text = "ERR" : J0177MK.Text = "ERR"
                If wFocus Is Nothing Then wFocus = J0017
            End If
            If wCheck.Exist(1, "EJ71162", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0017MK.Text = "ERR" : J0027MK.Text = "ERR" : J0037MK.Text = "ERR" : J0047MK.Text = "ERR" : J0057MK.Text = "ERR" : J0137MK.Text = "ERR"
                J0147MK.Text = "ERR" : J0167MK.Text = "ERR" : J0177MK.Text = "ERR"
                If wFocus Is Nothing Then wFocus = J0017
            End If
            ' EJ71163 and EJ71164 mark the same five labels, with J0072 as the focus target.
            If wCheck.Exist(1, "EJ71163", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0072MK.Text = "ERR" : J0082MK.Text = "ERR" : J0092MK.Text = "ERR" : J0102MK.Text = "ERR" : J0112MK.Text = "ERR"
                If wFocus Is Nothing Then wFocus = J0072
            End If
            If wCheck.Exist(1, "EJ71164", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0072MK.Text = "ERR" : J0082MK.Text = "ERR" : J0092MK.Text = "ERR" : J0102MK.Text = "ERR" : J0112MK.Text = "ERR"
                If wFocus Is Nothing Then wFocus = J0072
            End If
            ' EJ71165 and EJ71166 mark only J0132MK and J0142MK. The focus falls back to J0132,
            ' which any earlier '△' block may already have overridden.
            If wCheck.Exist(1, "EJ71165", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0132MK.Text = "ERR" : J0142MK.Text = "ERR"
                If wFocus Is Nothing Then wFocus = J0132
            End If
            If wCheck.Exist(1, "EJ71166", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0132MK.Text = "ERR" : J0142MK.Text = "ERR"
                If wFocus Is Nothing Then wFocus = J0132
            End If

            ' From here on, each '×' code marks exactly one label and none of them sets wFocus. A
            ' run that finds only these errors shows "ERR" marks but leaves the cursor where it
            ' was.
            If wCheck.Exist(1, "EJ71102", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71103", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71104", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71105", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0024MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71106", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71107", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71108", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71109", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71110", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71111", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71112", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71113", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71114", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0044MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71115", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71116", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71117", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71118", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71119", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71130", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71131", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71132", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71133", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71134", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71135", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71136", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71137", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71138", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71139", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71140", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71141", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71142", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71143", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If
            'Mod2.9 20110726
            If wCheck.Exist(1, "EJ71149", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' EJ71149 and EJ71150 are tested the same way as the other single-field '×' codes.
                ' They mark J0191MK and J0192MK, which only appear in this part of the checks and
                ' in the clearing list.
                J0191MK.Text = "ERR"
            End If
            If wCheck.Exist(1, "EJ71150", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If
            '追加終り

            If wFocus Is Nothing = False Then
                ' Focus is applied once, after every block has run, so the textbox chosen is the
                ' first one requested in the order of the code, whatever order the errors have in
                ' HJERR.
                wFocus.Focus()
            End If

            ' The flag on pm is set before pm is stored in the session, so whatever reads
            ' Session("Param") next sees gikbn1 = 2.
            pm.gikbn1 = 2

            'データ受け渡し
            Session("Param") = pm

            ' The print page is opened only after the checker has rebuilt HJERR and the markers
            ' are set, so it works from this run's error rows rather than an earlier run's. It is
            ' opened whether or not any error was found.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")     'エラー印刷画面を表示

            ' Reaching this line means every step above finished without an exception.
            Data_Check = True

        Catch ex As Exception
            ' Any failure is shown through JMsgBox with the function name, and nothing is
            ' rethrown. The function returns False and the markers may be only partly set.
            JMsgBox("Data_Check", ex.Message)
            Exit Function
        Finally
            ' wCheck is closed here on success as well as after an exception; any exception thrown
            ' by Close itself is not handled here.
            wCheck.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns the SQL text for one JISY081 row. The function name is also the result variable, so
    ''' each += adds to the string that is returned. Every column is aliased as tb1_ plus its own
    ''' name, so code that reads the result must use the aliased names, for example tb1_J0011 rather
    ''' than J0011.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""

        ' This assignment replaces the empty string set just above, so the finished text always
        ' begins with "select ".
        Sql_Select_Set = "select "
        Sql_Select_Set += " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set += ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set += ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set += ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set += ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set += ",tb1.J0014 as tb1_J0014"
        Sql_Select_Set += ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set += ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set += ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set += ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set += ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set += ",tb1.J0034 as tb1_J0034"
        Sql_Select_Set += ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set += ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set += ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set += ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set += ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set += ",tb1.J0054 as tb1_J0054"
        Sql_Select_Set += ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set += ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set += ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set += ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set += ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set += ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set += ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set += ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set += ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set += ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set += ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set += ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set += ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set += ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set += ",tb1.J0134 as tb1_J0134"
        Sql_Select_Set += ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set += ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set += ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set += ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set += ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set += ",tb1.J0144 as tb1_J0144"
        Sql_Select_Set += ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set += ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set += ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set += ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set += ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set += ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set += ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set += ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set += ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set += ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set += ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set += ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set += ",tb1.J0177 as tb1_J0177"
        Sql_Select_Set += ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set += ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set += ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set += ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set += ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set += ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set += ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set += ",tb1.J0024 as tb1_J0024"
        Sql_Select_Set += ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set += ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set += ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set += ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set += ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set += ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set += ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set += ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set += ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set += ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set += ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set += ",tb1.J0044 as tb1_J0044"
        Sql_Select_Set += ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set += ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set += ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set += ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set += ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set += ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set += ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set += ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set += ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set += ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set += ",tb1.J0063 as tb1_J0063"
        Sql_Select_Set += ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set += ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set += ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set += ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set += ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set += ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set += ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set += ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set += ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set += ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set += ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set += ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set += ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set += ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set += ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set += ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set += ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set += ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set += ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set += ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set += ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set += ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set += ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set += ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set += ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set += ",tb1.J0123 as tb1_J0123"
        Sql_Select_Set += ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set += ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set += ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set += ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set += ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set += ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set += ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set += ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set += ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set += ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set += ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set += ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set += ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set += ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set += ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set += ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set += ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set += ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set += ",tb1.J0193 as tb1_J0193"
        ' The ten 入力フラグ columns and UPDCHK come last and are read under the same tb1_ aliases as
        ' the J columns.
        Sql_Select_Set += ",tb1.入力フラグ01 as tb1_入力フラグ01"
        Sql_Select_Set += ",tb1.入力フラグ02 as tb1_入力フラグ02"
        Sql_Select_Set += ",tb1.入力フラグ03 as tb1_入力フラグ03"
        Sql_Select_Set += ",tb1.入力フラグ04 as tb1_入力フラグ04"
        Sql_Select_Set += ",tb1.入力フラグ05 as tb1_入力フラグ05"
        Sql_Select_Set += ",tb1.入力フラグ06 as tb1_入力フラグ06"
        Sql_Select_Set += ",tb1.入力フラグ07 as tb1_入力フラグ07"
        Sql_Select_Set += ",tb1.入力フラグ08 as tb1_入力フラグ08"
        Sql_Select_Set += ",tb1.入力フラグ09 as tb1_入力フラグ09"
        Sql_Select_Set += ",tb1.入力フラグ10 as tb1_入力フラグ10"
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"

        ' tb1 is the alias that every column reference above relies on; the keys for the WHERE
        ' clause are taken from the page's g fields when the call is made.
        Sql_Select_Set += " from JISY081 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are inserted bare through
        ' ToString. Example: with gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 the clause reads
        ' tb1.TCD = 13 and tb1.HCD = 5 and tb1.HCD between 001 and 887. SQL reads 001 as 1, so an
        ' HCD of 0 or 888 and above returns no rows even when it equals the selected insurer
        ' number.
        Sql_Select_Set += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and  tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & " and  tb1.HCD between 001 and 887"

        ' The semicolon ends the statement, so any text a caller appends to the returned string
        ' would come after the terminator.
        Sql_Select_Set += ";"

        ' The Return sends back the text built in Sql_Select_Set, which is the same value the
        ' function name has been holding.
        Return Sql_Select_Set

    End Function

End Class
