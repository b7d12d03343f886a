' Validates the data behind this page by running a set of checks and then turning each recorded
' error code into markers on the screen. Data_Check copies five page-level values onto a ClsCheck
' object and calls its routines in a fixed order. It then asks cm.Exist about each error code. For
' each hit it writes "ERR" or "CHK" into the matching MK label, adds one to a counter and, for
' many codes, sets the matching field's BackColor. It then shows the total, stores pm in session
' state and opens a print page; if an exception occurs, it shows a message and returns False.
Imports System.Web.UI.WebControls

Partial Public Class GC0画61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The return value does not say whether errors were found. It is True once every check has run
    ''' and the summary has been shown, even when the count is above zero. It is False only when an
    ''' exception ends the run early. Callers that need to know whether errors exist must read エラー数
    ''' or エラー表示 instead.
    ''' </summary>
    Private Function Data_Check() As Boolean

        ' The same BkColorReset call runs again in the Catch block, so the identical reset happens
        ' before the checks start and after a failure.
        BkColorReset()

        ' Assigning to the function name sets the return value. False stays in place when Catch
        ' leaves through Exit Function, because the True assignment at the end of the Try block is
        ' then never reached.
        Data_Check = False
        ' chk is opened here and closed only in the Finally block. Every path that enters Try
        ' therefore closes it, including the Exit Function in Catch.
        Dim chk As New ClsCheck
        chk.Open()
        ' The five values keep the same names on both sides and are copied onto chk before any of
        ' its check routines is called.
        chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        chk.gdiv = gdiv
        ' wERRWK ends up holding the first field TextBox that a colouring block marks, because
        ' each block assigns it only while it is still Nothing. wERR counts matched codes, not
        ' fields. For example, if both EGCC268 and EGCC033 hit, C02MK shows a single ERR but wERR
        ' rises by 2.
        Dim wERRWK As TextBox = Nothing
        Dim wERR As Integer = 0
        Try
            wERR = 0
            ' Every MK label that a check below can write is blanked first. A label left showing
            ' ERR or CHK from an earlier run therefore stays empty unless a code hits this time.
            ' The '△' blocks near the end depend on this, because they write CHK only into an
            ' empty label.
            C01MK.Text = ""
            C02MK.Text = ""
            C181MK.Text = ""
            C182MK.Text = ""
            C08MK.Text = ""
            C14MK.Text = ""
            C19MK.Text = ""
            C20MK.Text = ""
            C21MK.Text = ""
            C22MK.Text = ""
            C24MK.Text = ""
            C100MK.Text = ""
            C25MK.Text = ""
            C26MK.Text = ""
            C27MK.Text = ""
            C28MK.Text = ""
            C30MK.Text = ""
            C187MK.Text = ""
            C188MK.Text = ""
            C193MK.Text = ""
            C194MK.Text = ""
            C217MK.Text = ""
            C229MK.Text = ""
            C234MK.Text = ""
            C235MK.Text = ""
            C236MK.Text = ""
            C237MK.Text = ""
            C239MK.Text = ""
            C241MK.Text = ""
            C242MK.Text = ""
            C247MK.Text = ""
            C248MK.Text = ""
            C271MK.Text = ""
            C283MK.Text = ""
            C288MK.Text = ""
            C289MK.Text = ""
            C290MK.Text = ""
            C291MK.Text = ""
            C293MK.Text = ""
            C295MK.Text = ""
            C296MK.Text = ""
            C301MK.Text = ""
            C302MK.Text = ""
            C325MK.Text = ""
            C337MK.Text = ""
            C342MK.Text = ""
            C343MK.Text = ""
            C344MK.Text = ""
            C345MK.Text = ""
            C347MK.Text = ""
            C511MK.Text = ""
            C516MK.Text = ""
            C521MK.Text = ""
            C526MK.Text = ""
            C530MK.Text = ""
            C531MK.Text = ""
            C535MK.Text = ""
            C536MK.Text = ""
            C545MK.Text = ""
            C550MK.Text = ""
            C554MK.Text = ""
            C555MK.Text = ""
            C556MK.Text = ""
            C557MK.Text = ""
            C558MK.Text = ""
            C145MK.Text = ""
            C628MK.Text = ""
            C223MK.Text = ""
            C277MK.Text = ""
            C331MK.Text = ""
            ' Resetting wERRWK here means the first colouring block in the order below that hits
            ' decides its value.
            wERRWK = Nothing
            ' These calls run in this fixed order, followed by GNERR作 with 48, all before the
            ' first cm.Exist query. The queries below therefore run on whatever state these calls
            ' leave. Moving a query above them would test state from before this run.
            chk.GERRW削()
            chk.GC0CHK511(0)
            chk.GC0CHK512(0)

            'エラーチェック
            'エラーの時、登録を中断してエラー一覧表示２
            chk.GNERR作(48)
            'エラーがある場合
            If cm.Exist(1, "EGCC032", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' Each '×' block asks cm.Exist with 1, an error code, "GNERR", "ERRCD" and the 正誤
                ' filter, and only a True result changes anything. In this full form a hit writes
                ' ERR into the label, records the field in wERRWK if no earlier block did, sets
                ' the field's BackColor and adds one to wERR.
                C01MK.Text = "ERR"
                ' EGCC032 is checked first, so C001 becomes wERRWK whenever this code hits,
                ' whatever else fails. For example, with hits on EGCC032 and EGCC295, wERRWK is
                ' C001, not C511.
                If wERRWK Is Nothing Then
                    wERRWK = C001
                End If
                C001.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC268", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC268 and the next block for EGCC033 mark the same label and field. One hit or
                ' two both give a single ERR and one coloured C002, but each hit adds its own 1 to
                ' wERR.
                C02MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C002
                End If
                C002.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC033", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C02MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C002
                End If
                C002.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC186", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' The blocks do not run in numeric order of their codes, and the block order is
                ' what decides wERRWK. For example, EGCC186 is checked before EGCC295, so C181
                ' wins over C511 when both hit.
                C181MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C181
                End If
                C181.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC279", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C182MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C182
                End If
                C182.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC187", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC279 in the block above and EGCC187 here both target C182MK and C182, so two
                ' hits leave one marker but count 2.
                C182MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C182
                End If
                C182.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC269", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC269 marks C08MK and C008, and the next four codes, EGCC295 to EGCC298, each
                ' mark their own field, C511 to C526.
                C08MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C008
                End If
                C008.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC295", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C511MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C511
                End If
                C511.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC296", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C516MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C516
                End If
                C516.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC297", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C521MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C521
                End If
                C521.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC298", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C526MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C526
                End If
                C526.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC270", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C14MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C014
                End If
                C014.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC278", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC278 is the last block of this first colouring run. The later colouring runs
                ' set wERRWK only if none of these fields was recorded.
                C100MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C100
                End If
                C100.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC271", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' From here on, a run of codes only writes ERR and adds to wERR. Hits in these
                ' blocks leave wERRWK and every BackColor untouched, so they never decide the
                ' first field.
                C20MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC272", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C26MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC273", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C19MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC274", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC274 writes C20MK, the same label as EGCC271 above. In the same way, EGCC272
                ' and EGCC013 share C26MK. If two codes that share a label both hit, the label
                ' shows ERR once and wERR rises by 2.
                C20MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC275", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C21MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC276", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C22MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC277", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C24MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC012", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC012 to EGCC017 fill C25MK to C30MK with ERR but colour nothing. C025 and
                ' C026 receive a BackColor only from the '△' blocks at the end.
                C25MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC013", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C26MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC014", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C27MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC015", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C28MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC017", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C30MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC309", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' The colouring form returns with EGCC309. Here too the block order, not the code
                ' number, decides wERRWK: EGCC309 is checked before EGCC299.
                C530MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C530
                End If
                C530.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC299", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C531MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C531
                End If
                C531.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC310", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC310 shares C531MK and C531 with EGCC299 above, just as EGCC300 and EGCC312
                ' below share C536.
                C531MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C531
                End If
                C531.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC311", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C535MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C535
                End If
                C535.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC300", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C536MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C536
                End If
                C536.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC312", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C536MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C536
                End If
                C536.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC301", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C545MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C545
                End If
                C545.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC302", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C550MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C550
                End If
                C550.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC303", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' C555MK is written by both EGCC303 and EGCC305, with EGCC304 for C554MK between
                ' them. None of the EGCC303 to EGCC308 blocks colours a field or sets wERRWK.
                C555MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC304", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C554MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC305", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C555MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC306", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C556MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC307", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C557MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC308", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C558MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC171", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC171 starts another colouring run. Within it, EGCC280 and EGCC172 share C188,
                ' and EGCC281 and EGCC189 share C194.
                C187MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C187
                End If
                C187.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC280", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C188MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C188
                End If
                C188.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC172", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C188MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C188
                End If
                C188.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC188", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C193MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C193
                End If
                C193.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC281", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C194MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C194
                End If
                C194.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC189", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C194MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C194
                End If
                C194.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC283", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC283 colours C229. The label-only blocks that follow, EGCC282 to EGCC081,
                ' cover C217MK and C234MK to C239MK, and C235MK is written by both EGCC284 and
                ' EGCC077.
                C229MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C229
                End If
                C229.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC282", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C217MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC284", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C235MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC076", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C234MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC077", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C235MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC078", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C236MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC079", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C237MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC081", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C239MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC173", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' Colouring run again: EGCC285 and EGCC174 share C242, and EGCC286 and EGCC191
                ' share C248.
                C241MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C241
                End If
                C241.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC285", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C242MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C242
                End If
                C242.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC174", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C242MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C242
                End If
                C242.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC190", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C247MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C247
                End If
                C247.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC286", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C248MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C248
                End If
                C248.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC191", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C248MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C248
                End If
                C248.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC288", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC288 colours C283. It is followed by label-only codes for C271MK and C288MK
                ' to C293MK, and C289MK is reached from both EGCC289 and EGCC099.
                C283MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C283
                End If
                C283.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC287", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C271MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC289", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C289MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC098", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C288MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC099", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C289MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC100", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C290MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC101", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C291MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC103", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C293MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC175", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC290 and EGCC176 share C296, and EGCC291 and EGCC193 share C302. The count
                ' still rises once per code that hits.
                C295MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C295
                End If
                C295.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC290", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C296MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C296
                End If
                C296.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC176", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C296MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C296
                End If
                C296.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC192", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C301MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C301
                End If
                C301.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC291", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C302MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C302
                End If
                C302.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC193", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C302MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C302
                End If
                C302.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC293", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC293 colours C337. The label-only blocks after it cover C325MK and C342MK to
                ' C347MK, and C343MK is written by both EGCC294 and EGCC121.
                C337MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C337
                End If
                C337.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC292", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C325MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC294", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C343MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC120", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C342MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC121", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C343MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC122", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C344MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC123", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C345MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC125", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C347MK.Text = "ERR"
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC340", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' EGCC340 to EGCC344 are the last '×' checks, and each colours its own field.
                ' Their field becomes wERRWK only when no earlier colouring block has hit.
                C145MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C145
                End If
                C145.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC341", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C628MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C628
                End If
                C628.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC342", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C223MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C223
                End If
                C223.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC343", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C277MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C277
                End If
                C277.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC344", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C331MK.Text = "ERR"
                If wERRWK Is Nothing Then
                    wERRWK = C331
                End If
                C331.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If

            '要注意データがある場合
            'エラーがある場合
            If cm.Exist(1, "EGCC360", "GNERR", "ERRCD", "正誤 = '△'") = True Then
                ' The '△' checks look for rows that need attention rather than hard errors. They
                ' still add to wERR and use the same red as '×' errors. They run last, but when
                ' C25MK or C26MK already shows ERR from a '×' code, it keeps ERR.
                If C25MK.Text = "" Then C25MK.Text = "CHK"
                ' A '△' hit makes C025 the first field only if no '×' block recorded one earlier.
                ' For example, if EGCC032 hit, wERRWK stays C001 even though C025 is coloured
                ' here.
                If wERRWK Is Nothing Then
                    wERRWK = C025
                End If
                C025.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC361", "GNERR", "ERRCD", "正誤 = '△'") = True Then
                ' EGCC361 targets the same label and field as EGCC360. If EGCC360 already wrote
                ' CHK, the label is no longer empty and stays as it is, but wERR still rises. Two
                ' hits give one CHK and a count of 2.
                If C25MK.Text = "" Then C25MK.Text = "CHK"
                If wERRWK Is Nothing Then
                    wERRWK = C025
                End If
                C025.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC362", "GNERR", "ERRCD", "正誤 = '△'") = True Then
                ' EGCC362 and EGCC363 do the same for C26MK and C026. C26MK may already show ERR
                ' from EGCC272 or EGCC013, and it keeps that text.
                If C26MK.Text = "" Then C26MK.Text = "CHK"
                If wERRWK Is Nothing Then
                    wERRWK = C026
                End If
                C026.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If
            'エラーがある場合
            If cm.Exist(1, "EGCC363", "GNERR", "ERRCD", "正誤 = '△'") = True Then
                If C26MK.Text = "" Then C26MK.Text = "CHK"
                If wERRWK Is Nothing Then
                    wERRWK = C026
                End If
                C026.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                wERR = wERR + 1
            End If

            エラー表示.Visible = True
            エラー数.Text = CStr(wERR)
            ' gikbn1 is set to 1 and pm is stored under the "Param" session key before the print
            ' window opens. A page that reads that key then sees the value set here.
            pm.gikbn1 = 1
            Session("Param") = pm
            Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")
            エラー表示.Text = "エラー　" + wERR.ToString("#0") + " 件"
            ' This is reached only after the summary and the print window, so True means the run
            ' finished, not that the data passed.
            Data_Check = True
        Catch ex As Exception
            '日付等に誤りがある場合
            JMsgBox("Data_Check", ex.Message)
            ' JMsgBox is given the method name and the exception message. The same reset as at the
            ' start then runs, and Exit Function returns the False set at the top, skipping the
            ' summary, the session update and the print window.
            BkColorReset()
            Exit Function
        Finally
            ' Finally runs even after the Exit Function in Catch, so chk is closed on both the
            ' success path and the failure path.
            chk.Close()
        End Try
    End Function

End Class
