' Runs a server-side check of the current record and shows the results as markers on a Web Forms
' page, and builds the SELECT that reads that record's fields. Data_Check copies the page's keys
' onto a ClsCheck instance and clears the HJERR and HJERRW rows. It then runs J08022CHK(0) and
' HJERR作(65), and queries the stored results one error code at a time. Each code that matches
' writes "CHK" or "ERR" into a marker label, and the first text box flagged in run order receives
' focus. The parameters are then put in Session and the error print page is opened. Sql_Select_Set
' returns the query text for table JISY0912A, filtered by the same year, TCD and HCD values that
' Data_Check hands to the checker.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic

Partial Public Class J08022画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every step completes, including opening the print window. Any
    ''' exception is caught and reported through JMsgBox, and the method then returns False. The
    ''' marker labels are filled as a side effect; the return value says nothing about whether any
    ''' error codes matched.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim wFlg As Boolean = False
        ' The checker is opened here and closed in the Finally block, so it is released on both
        ' the success path and the exception path.
        Dim cCHK As New ClsCheck
        cCHK.Open()
        ' The page's key values are copied onto the checker before any of its delete, check or
        ' query calls below, so those calls run against this page's record.
        cCHK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cCHK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cCHK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cCHK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cCHK.gdiv = gdiv

        ' Holds the first text box flagged, in the order the blocks below run (not the order of
        ' fields on the page). It stays Nothing when only blocks that never assign it match, and
        ' then no focus is set.
        Dim wob As TextBox = Nothing
        Try
            ' Every marker is blanked first because the blocks below only write "CHK" or "ERR" and
            ' never clear one. Without this, a marker from an earlier postback would remain after
            ' its error was corrected.
            Me.J0001MK.Text = "" : Me.J0011MK.Text = "" : Me.J0012MK.Text = "" : Me.J0013MK.Text = "" : Me.J0017MK.Text = ""
            Me.J0021MK.Text = "" : Me.J0022MK.Text = "" : Me.J0023MK.Text = "" : Me.J0025MK.Text = "" : Me.J0026MK.Text = "" : Me.J0027MK.Text = "" : Me.J0028MK.Text = "" : Me.J0029MK.Text = "" : Me.J0031MK.Text = "" : Me.J0032MK.Text = "" : Me.J0033MK.Text = "" : Me.J0037MK.Text = ""
            Me.J0041MK.Text = ""
            Me.J0042MK.Text = ""
            Me.J0043MK.Text = ""
            Me.J0045MK.Text = ""
            Me.J0046MK.Text = ""
            Me.J0047MK.Text = ""
            Me.J0048MK.Text = ""
            Me.J0049MK.Text = ""
            Me.J0051MK.Text = ""
            Me.J0052MK.Text = ""
            Me.J0053MK.Text = ""
            Me.J0057MK.Text = ""
            Me.J0071MK.Text = ""
            Me.J0072MK.Text = ""
            Me.J0073MK.Text = ""
            Me.J0081MK.Text = ""
            Me.J0082MK.Text = ""
            Me.J0083MK.Text = ""
            Me.J0085MK.Text = ""
            Me.J0086MK.Text = ""
            Me.J0088MK.Text = ""
            Me.J0089MK.Text = ""
            Me.J0091MK.Text = ""
            Me.J0092MK.Text = ""
            Me.J0093MK.Text = ""
            Me.J0101MK.Text = ""
            Me.J0102MK.Text = ""
            Me.J0103MK.Text = ""
            Me.J0105MK.Text = ""
            Me.J0106MK.Text = ""
            Me.J0108MK.Text = ""
            Me.J0109MK.Text = ""
            Me.J0111MK.Text = ""
            Me.J0112MK.Text = ""
            Me.J0113MK.Text = ""
            Me.J0131MK.Text = ""
            Me.J0132MK.Text = ""
            Me.J0133MK.Text = ""
            Me.J0137MK.Text = ""
            Me.J0141MK.Text = ""
            Me.J0142MK.Text = ""
            Me.J0143MK.Text = ""
            Me.J0147MK.Text = ""
            Me.J0161MK.Text = ""
            Me.J0162MK.Text = ""
            Me.J0163MK.Text = ""
            Me.J0167MK.Text = ""
            Me.J0171MK.Text = ""
            Me.J0172MK.Text = ""
            Me.J0173MK.Text = ""
            Me.J0177MK.Text = ""
            Me.J0191MK.Text = ""
            Me.J0192MK.Text = ""
            wob = Nothing

            'HJERRテーブル・HJERRWテーブルの削除(該当の会議番号)
            cCHK.HJERR削()
            ' Both tables are cleared before the check runs, so the Exist queries below see only
            ' rows produced by this run.
            cCHK.HJERRW削()

            ' J08022CHK(0) runs after the deletes and before HJERR作(65); the Exist queries read
            ' HJERR only after both calls. Reordering these steps would make the queries run
            ' against incomplete or stale rows.
            Call cCHK.J08022CHK(0)

            '======================================================================
            'JISERからデータを取得
            '======================================================================

            '(((00000 定数定義)))
            cCHK.HJERR作(65)

            '(((GET & COMPARE)))

            '●取得データよりエラーメッセージ出力
            '------------------------------------------------------------------------------------------------------------------------------------ 2022/04/05
            'ﾁｪｯｸ★J1-J03,7
            If cCHK.Exist(1, "EJ82225", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' First warning group: each matching code sets a "CHK" marker and offers its own
                ' text box as the focus target, but only if no earlier block has already claimed
                ' wob.
                Me.J0011MK.Text = "CHK"
                If wob Is Nothing Then wob = J0011
            End If

            If cCHK.Exist(1, "EJ82227", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0031MK.Text = "CHK"
                If wob Is Nothing Then wob = J0031
            End If

            If cCHK.Exist(1, "EJ82229", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0051MK.Text = "CHK"
                If wob Is Nothing Then wob = J0051
            End If

            If cCHK.Exist(1, "EJ82244", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0071MK.Text = "CHK"
                If wob Is Nothing Then wob = J0071
            End If

            If cCHK.Exist(1, "EJ82246", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0091MK.Text = "CHK"
                If wob Is Nothing Then wob = J0091
            End If

            If cCHK.Exist(1, "EJ82248", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0111MK.Text = "CHK"
                If wob Is Nothing Then wob = J0111
            End If

            If cCHK.Exist(1, "EJ82255", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0131MK.Text = "CHK"
                If wob Is Nothing Then wob = J0131
            End If

            If cCHK.Exist(1, "EJ82256", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0141MK.Text = "CHK"
                If wob Is Nothing Then wob = J0141
            End If


            If cCHK.Exist(1, "EJ82257", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0161MK.Text = "CHK"
                If wob Is Nothing Then wob = J0161
            End If

            If cCHK.Exist(1, "EJ82258", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0171MK.Text = "CHK"
                If wob Is Nothing Then wob = J0171
            End If

            'CHK J03-J07
            If cCHK.Exist(1, "EJ82220", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' These warning blocks set markers but never touch wob, so a match here shows
                ' "CHK" without moving focus.
                Me.J0013MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82221", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0023MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82222", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0033MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82223", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0043MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82224", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0053MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82226", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' The "CHK" set here on J0021MK is not final: EJ82264 writes "CHK" again, and
                ' EJ82202 further down writes "ERR" over it. If EJ82226 and EJ82202 both match,
                ' the label ends as "ERR".
                Me.J0021MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82228", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' J0041MK is written three times in this method: "CHK" here, "CHK" again by
                ' EJ82266, and "ERR" by EJ82211. The last block that matches decides what is
                ' shown.
                Me.J0041MK.Text = "CHK"
            End If


            If cCHK.Exist(1, "EJ82251", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0133MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82252", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0143MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82253", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0163MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82254", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0173MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82245", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ82230 runs later and replaces this "CHK" with "ERR" when it matches. J0101MK
                ' follows the same pattern with EJ82247 and EJ82237.
                Me.J0081MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82247", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0101MK.Text = "CHK"
            End If

            '(((エラー)))

            If cCHK.Exist(1, "EJ82201", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0001MK is only set here; it is blanked with the others above.
                Me.J0001MK.Text = "ERR"
            End If

            ' A single error code marks a whole set of fields at once. Focus moves to J0012 only
            ' if no earlier block took it. Example: if EJ82225 and EJ82259 both match, wob is
            ' already J0011, so J0011 gets focus even though this block lights seven "ERR"
            ' markers.
            If cCHK.Exist(1, "EJ82259", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0012MK.Text = "ERR"
                Me.J0022MK.Text = "ERR"
                Me.J0032MK.Text = "ERR"
                Me.J0042MK.Text = "ERR"
                Me.J0052MK.Text = "ERR"
                Me.J0162MK.Text = "ERR"
                Me.J0172MK.Text = "ERR"
                ' Focus goes to the first text box of the set only, not to each field marked.
                If wob Is Nothing Then wob = J0012
            End If

            If cCHK.Exist(1, "EJ82260", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0017MK.Text = "ERR"
                Me.J0027MK.Text = "ERR"
                Me.J0037MK.Text = "ERR"
                Me.J0047MK.Text = "ERR"
                Me.J0057MK.Text = "ERR"
                Me.J0137MK.Text = "ERR"
                Me.J0147MK.Text = "ERR"
                Me.J0167MK.Text = "ERR"
                Me.J0177MK.Text = "ERR"
                ' EJ82260 marks nine fields in one block. J0017MK, J0027MK and J0047MK can also be
                ' set individually by EJ82208 and EJ82217 further down; both write "ERR", so their
                ' order has no effect.
                If wob Is Nothing Then wob = J0017
            End If

            If cCHK.Exist(1, "EJ82261", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0072MK.Text = "ERR"
                Me.J0082MK.Text = "ERR"
                Me.J0092MK.Text = "ERR"
                Me.J0102MK.Text = "ERR"
                Me.J0112MK.Text = "ERR"
                If wob Is Nothing Then wob = J0072
            End If

            If cCHK.Exist(1, "EJ82262", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0132MK.Text = "ERR"
                Me.J0142MK.Text = "ERR"
                If wob Is Nothing Then wob = J0132
            End If

            '(((警告)))
            If cCHK.Exist(1, "EJ82263", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' These warning blocks run after the error group. A marker already set to "ERR"
                ' above keeps it, e.g. J0012MK after EJ82259.
                Me.J0011MK.Text = "CHK"
                ' When EJ82259 did not match, this block sets J0012 as the focus target. If an
                ' earlier block already claimed wob, the focus stays where it is.
                If Me.J0012MK.Text = "" Then Me.J0012MK.Text = "CHK"
                If wob Is Nothing Then wob = J0012
            End If

            If cCHK.Exist(1, "EJ82264", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' J0021MK is set unconditionally because no block above writes "ERR" to it;
                ' EJ82202 further down can still turn it into "ERR". This block and EJ82266 leave
                ' wob untouched.
                Me.J0021MK.Text = "CHK"
                If Me.J0022MK.Text = "" Then Me.J0022MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82265", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0031MK.Text = "CHK"
                If Me.J0032MK.Text = "" Then Me.J0032MK.Text = "CHK"
                If wob Is Nothing Then wob = J0032
            End If

            If cCHK.Exist(1, "EJ82266", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0041MK.Text = "CHK"
                If Me.J0042MK.Text = "" Then Me.J0042MK.Text = "CHK"
            End If

            If cCHK.Exist(1, "EJ82267", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0051MK.Text = "CHK"
                If Me.J0052MK.Text = "" Then Me.J0052MK.Text = "CHK"
                If wob Is Nothing Then wob = J0052
            End If

            If cCHK.Exist(1, "EJ82268", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0131MK.Text = "CHK"
                ' The guard preserves an "ERR" from EJ82262, which marks J0132MK and J0142MK.
                ' J0131MK itself is never set to "ERR" in this method, so it is overwritten
                ' without a check.
                If Me.J0132MK.Text = "" Then Me.J0132MK.Text = "CHK"
                If wob Is Nothing Then wob = J0132
            End If

            If cCHK.Exist(1, "EJ82269", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0141MK.Text = "CHK"
                If Me.J0142MK.Text = "" Then Me.J0142MK.Text = "CHK"
                If wob Is Nothing Then wob = J0142
            End If

            If cCHK.Exist(1, "EJ82270", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0161MK.Text = "CHK"
                If Me.J0162MK.Text = "" Then Me.J0162MK.Text = "CHK"
                If wob Is Nothing Then wob = J0162
            End If

            If cCHK.Exist(1, "EJ82271", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                Me.J0171MK.Text = "CHK"
                If Me.J0172MK.Text = "" Then Me.J0172MK.Text = "CHK"
                If wob Is Nothing Then wob = J0172
            End If

            ' From here on, each error block writes "ERR" without checking the current value.
            ' Because these blocks run after the warning group, they override any "CHK". Example:
            ' J0022MK shows "CHK" after EJ82264, then "ERR" once EJ82203 matches.
            If cCHK.Exist(1, "EJ82202", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0021MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82203", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0022MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82204", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0023MK.Text = "ERR"
            End If


            '(((国プロでチェックなし))
            If cCHK.Exist(1, "EJ82206", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' None of the error blocks from here down assign wob, so these fields are marked
                ' without receiving focus even when nothing else was flagged.
                Me.J0025MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82207", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0026MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82208", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0027MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82209", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0028MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82210", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0029MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82211", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Final write for J0041MK: a match here overrides the "CHK" left by EJ82228 or
                ' EJ82266.
                Me.J0041MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82212", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0042MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82213", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0043MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82215", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0045MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82216", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0046MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82217", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0047MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82218", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0048MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82219", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0049MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82230", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Overrides the "CHK" that EJ82245 may have set on J0081MK earlier in the method.
                Me.J0081MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82231", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0082MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82232", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0083MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82233", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0085MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82234", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0086MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82235", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0088MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82236", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0089MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82237", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Overrides the "CHK" from EJ82247 on J0101MK.
                Me.J0101MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82238", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0102MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82239", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0103MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82240", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0105MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82241", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0106MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82242", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0108MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82243", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0109MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82249", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0191MK and J0192MK are written only by EJ82249 and EJ82250, so the cleared
                ' value remains when neither matches.
                Me.J0191MK.Text = "ERR"
            End If

            If cCHK.Exist(1, "EJ82250", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                Me.J0192MK.Text = "ERR"
            End If


            '------------------------------------------------------------------------------------------------------------------------------------------------------
            If wob IsNot Nothing Then wob.Focus()
            ' pm is stored in Session before Window_Open runs, so the page it opens can find the
            ' updated value under "Param". Setting gikbn1 after the Session assignment would leave
            ' the order of these steps unlike the one the print page is opened with.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The print window is opened on every run that gets this far, even when no code
            ' matched and every marker is still blank.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' This line runs only when no exception was thrown above. An exception raised partway
            ' through leaves wFlg False, leaves any markers set so far in place, and skips the
            ' focus call and the print window.
            wFlg = True
        Catch ex As Exception
            ' The exception is not rethrown; the caller sees only the False result.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs on both the success and the exception path, so the checker opened at the start
            ' of the method is always closed.
            cCHK.Close()
        End Try
        Return wFlg
    End Function

    ''' <summary>
    ''' Builds the text of one SELECT statement and returns it without running it. Every column is
    ''' aliased with a "tb1_" prefix, so code that reads the result must use names such as tb1_J0011
    ''' rather than the bare column names.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        ' The string is built by appending each clause in turn; each append except the first
        ' begins with a comma so the list stays well formed.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0036 as tb1_J0036"
        strSQL += ",tb1.J0037 as tb1_J0037"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0055 as tb1_J0055"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0057 as tb1_J0057"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0075 as tb1_J0075"
        strSQL += ",tb1.J0076 as tb1_J0076"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0095 as tb1_J0095"
        strSQL += ",tb1.J0096 as tb1_J0096"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0115 as tb1_J0115"
        strSQL += ",tb1.J0116 as tb1_J0116"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0135 as tb1_J0135"
        strSQL += ",tb1.J0136 as tb1_J0136"
        strSQL += ",tb1.J0137 as tb1_J0137"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0145 as tb1_J0145"
        strSQL += ",tb1.J0146 as tb1_J0146"
        strSQL += ",tb1.J0147 as tb1_J0147"
        strSQL += ",tb1.J0161 as tb1_J0161"
        strSQL += ",tb1.J0162 as tb1_J0162"
        strSQL += ",tb1.J0165 as tb1_J0165"
        strSQL += ",tb1.J0166 as tb1_J0166"
        strSQL += ",tb1.J0167 as tb1_J0167"
        strSQL += ",tb1.J0171 as tb1_J0171"
        strSQL += ",tb1.J0172 as tb1_J0172"
        strSQL += ",tb1.J0175 as tb1_J0175"
        strSQL += ",tb1.J0176 as tb1_J0176"
        strSQL += ",tb1.J0177 as tb1_J0177"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0025 as tb1_J0025"
        strSQL += ",tb1.J0026 as tb1_J0026"
        strSQL += ",tb1.J0027 as tb1_J0027"
        strSQL += ",tb1.J0028 as tb1_J0028"
        strSQL += ",tb1.J0029 as tb1_J0029"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0038 as tb1_J0038"
        strSQL += ",tb1.J0039 as tb1_J0039"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0046 as tb1_J0046"
        strSQL += ",tb1.J0047 as tb1_J0047"
        strSQL += ",tb1.J0048 as tb1_J0048"
        strSQL += ",tb1.J0049 as tb1_J0049"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0058 as tb1_J0058"
        strSQL += ",tb1.J0059 as tb1_J0059"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0078 as tb1_J0078"
        strSQL += ",tb1.J0079 as tb1_J0079"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0085 as tb1_J0085"
        strSQL += ",tb1.J0086 as tb1_J0086"
        strSQL += ",tb1.J0088 as tb1_J0088"
        strSQL += ",tb1.J0089 as tb1_J0089"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0098 as tb1_J0098"
        strSQL += ",tb1.J0099 as tb1_J0099"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0105 as tb1_J0105"
        strSQL += ",tb1.J0106 as tb1_J0106"
        strSQL += ",tb1.J0108 as tb1_J0108"
        strSQL += ",tb1.J0109 as tb1_J0109"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0118 as tb1_J0118"
        strSQL += ",tb1.J0119 as tb1_J0119"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0138 as tb1_J0138"
        strSQL += ",tb1.J0139 as tb1_J0139"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0148 as tb1_J0148"
        strSQL += ",tb1.J0149 as tb1_J0149"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0163 as tb1_J0163"
        strSQL += ",tb1.J0168 as tb1_J0168"
        strSQL += ",tb1.J0169 as tb1_J0169"
        strSQL += ",tb1.J0173 as tb1_J0173"
        strSQL += ",tb1.J0178 as tb1_J0178"
        strSQL += ",tb1.J0179 as tb1_J0179"
        strSQL += ",tb1.J0181 as tb1_J0181"
        strSQL += ",tb1.J0182 as tb1_J0182"
        strSQL += ",tb1.J0191 as tb1_J0191"
        strSQL += ",tb1.J0192 as tb1_J0192"
        strSQL += ",tb1.J0193 as tb1_J0193"
        '----------------------- 2020/08/27 add
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        '-----------------------
        strSQL += " from JISY0912A as tb1"
        ' NENDO is compared as a quoted text literal, while TCD and HCD are placed unquoted and
        ' must render as numbers. Example: with TCD 13 and HCD 301 the clause becomes "tb1.NENDO =
        ' '…' and tb1.TCD = 13 and tb1.HCD = 301 and tb1.HCD between 300 and 887". If HCD were
        ' 250, the equality and the range test would conflict and no rows would return.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & " and " & " tb1.HCD between 300 and 887"
        ' The statement ends with a semicolon and nothing is appended after it, so callers run the
        ' returned text exactly as built.
        strSQL += ";"

        Return strSQL
    End Function

End Class
