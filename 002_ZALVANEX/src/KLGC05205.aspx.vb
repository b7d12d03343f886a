' Handles the back and cancel exits of an input screen, and holds helpers that push client script
' and reset cell colours. The back handler reads request-wide values such as gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gmenu. It picks a path from pm.gLock and from whether the
' button carries client script, and every path ends in a redirect to gmenu or GMENU11.aspx. On the
' plain path it hands the keys to GanClass and then calls cm.Log_Put. On the scripted path it may
' delete the month's rows from five tables before calling cm.Log_Put with a cancel label.
' Window_Open and JMsgBox emit inline JavaScript through ClientScript, and BkColorReset puts each
' listed input and message control back to its base colours.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.HttpContext
Partial Public Class GC0画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' When pm.gLock is 1 the user leaves at once, because Response.Redirect with its default
    ''' end-response behaviour stops the request here. No GanClass call, deletion or cm.Log_Put runs
    ''' in that case, and any other gLock value falls through to the branch on OnClientClick.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        If pm.gLock = 1 Then
            ' An empty gmenu means no return page is held, so GMENU11.aspx is the fallback; the
            ' same rule is repeated at the end of the method for the paths that get past this
            ' block.
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' The OnClientClick text decides the mode. An empty value means a plain return, in which
        ' the keys are handed to GanClass. Any non-empty value means the cancel mode, which can
        ' discard the month's rows and records a cancel entry instead.
        If 戻るボタン.OnClientClick = "" Then
            Dim gg As New GanClass
            ' Both branches share this 1 to 887 test on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. For example, 887 takes GS画
            ' with the month and a trailing 0, while 0 or 888 takes GSK戻, which is given only
            ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾈﾝｹﾞﾂ. And evaluates both comparisons, which does no harm here
            ' since neither has side effects.
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
                Call gg.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                Call gg.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            ' Runs after either GanClass call. The sixth argument separates this entry from the
            ' cancel entry written further down, which passes the same user, year, month and HNM
            ' text with （キャンセル） appended.
            Call cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝｹﾞﾂ), HNM.Text, "事業月報", "入力処理　Ｃ表（２）", "")
        Else
            ' The connection object is created before the range test, but Connect is reached only
            ' when both the range test and the Refer2 check pass.
            Dim CT0 As OdbcDbIf = New OdbcDbIf
            ' Outside 1 to 887 nothing is deleted, yet the cancel entry below is still written.
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
                ' Five DELETE statements are joined with semicolons into one batch for a single
                ' ExecuteSql5 call, all keyed on the same four columns. NENDO and TUKI are
                ' compared as quoted strings, while TCD and HCD are inserted unquoted as numbers.
                ' With gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5, each statement ends in "TCD = 13
                ' And HCD = 5;". Adding a table means appending another statement in the same
                ' form, with its trailing semicolon.
                Dim SSQL As String = "Delete From GETUC0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                SSQL = SSQL & "Delete From GETUC02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                SSQL = SSQL & "Delete From GETUC03 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                SSQL = SSQL & "Delete From GETUC04 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                SSQL = SSQL & "Delete From GETUC05 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

                ' The deletion goes ahead only when cm.Refer2 returns 0 for FLG03 in 月年有無表 under
                ' the filter TUKI, TCD, HCD and DIV = 1. NENDO is not part of this filter,
                ' although it is part of each DELETE. Any other return value leaves all five
                ' tables untouched.
                If cm.Refer2("月年有無表", "FLG03", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                    CT0.Connect("kokuho", "kokuho", "<password>", -1)
                    ' Finally makes Disconnect and Dispose run even if ExecuteSql5 throws, so the
                    ' connection is released before the exception propagates. The exception is not
                    ' caught here, so in that case the cancel entry and the final redirect are
                    ' skipped.
                    Try
                        CT0.ExecuteSql5(SSQL, -1)
                    Finally
                        ' Disconnect comes before Dispose, so the connection is closed explicitly
                        ' before the object is released.
                        CT0.Disconnect()
                        CT0.Dispose()
                    End Try
                End If
            End If
            ' Written whether or not rows were deleted, so this entry on its own does not show
            ' that a deletion happened.
            Call cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝｹﾞﾂ), HNM.Text, "事業月報", "入力処理　Ｃ表（２）（キャンセル）", "")
        End If

        ' Reached from both modes. The redirect ends the request, so nothing placed after this If
        ' would run.
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Opens pName in a new browser window through a startup script that runs once the page has
    ''' loaded. pTitle becomes the window name argument of window.open and defaults to 印刷画面.
    ''' ClientScript keeps only the first script registered under a given type and key, so the key
    ''' gets a random suffix to let several calls in one request register.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim Id As New Random
        ' Id.Next(99999) yields a value from 0 to 99998, which is padded to five digits; for
        ' example 42 becomes the key "Key00042". pName and pTitle are placed inside single-quoted
        ' JavaScript literals.
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & CStr(Id.Next(99999).ToString("00000")), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows a browser alert with pMsg1 on the first line and pMsg2 on the second, joined by a
    ''' JavaScript \n escape written into the script text.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Removing CR, LF and both quote characters stops pMsg2 from ending the single-quoted
        ' alert literal early or splitting it across lines, either of which would stop the script
        ' from parsing. For example, an input of it's becomes its.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key Mess1 means only the first JMsgBox call in a request registers, and later
        ' calls in the same request are ignored. RegisterClientScriptBlock places the block near
        ' the start of the form, so the alert can appear before the rest of the page has rendered.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    ''' <summary>
    ''' Returns the listed controls to their base colours: each gets black text, most get a 0xFFFFFF
    ''' background, and C036, C048, C572, C580, C379, C395, C403, C419, C425, C437, C069, C074 and
    ''' エラー表示 get 0xFFFFC0 instead. A control added to the screen needs its own pair of lines here,
    ''' or it keeps whatever colours it had before the reset.
    ''' </summary>
    Private Function BkColorReset() As Boolean
        '金額
        C031.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        ' Each ForeColor is set back to 0x000000 together with its BackColor, so text colour is
        ' restored in the same pass as the background.
        C031.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C032.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C032.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C033.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C033.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C034.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C034.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C559.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C559.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C035.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C035.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C560.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C560.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C036.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C036.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C561.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C561.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C043.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C043.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C044.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C044.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C045.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C045.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C046.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C046.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C562.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C562.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C047.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C047.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C563.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C563.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C048.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C048.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C564.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C564.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C565.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C565.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C566.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C566.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C567.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C567.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C568.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C568.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C569.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C569.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C570.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C570.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C571.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C571.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C572.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C572.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C573.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C573.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C574.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C574.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C575.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C575.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C576.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C576.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C577.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C577.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C578.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C578.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C579.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C579.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C580.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C580.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '月平均有効加入者数
        C375.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C375.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C376.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C376.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '被保険者数又は世帯数
        C581.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C581.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C377.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C377.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '被保険者数又は世帯数
        C582.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C582.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C378.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C378.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '被保険者数又は世帯数
        C583.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C583.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' Within the 被保険者数又は世帯数 groups, C379 and C395 take 0xFFFFC0 while their partner cells C581
        ' to C583 and C585 to C586 stay white.
        C379.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C379.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C391.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C391.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C392.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C392.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C584.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C584.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '被保険者数又は世帯数
        C393.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C393.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C585.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C585.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '被保険者数又は世帯数
        C394.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C394.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C586.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C586.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '被保険者数又は世帯数
        C395.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C395.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '延べ日数
        C399.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C399.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C400.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C400.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '延べ人数
        C587.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C587.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '実日数
        C401.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C401.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '実人数
        C588.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C588.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '一般被保険者数
        C402.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C402.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C589.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C589.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '延べ世帯数
        C403.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C403.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C415.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C415.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C416.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C416.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C590.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C590.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C417.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C417.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C591.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C591.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C418.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C418.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C592.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C592.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C419.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C419.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'チェック欄1
        C420.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C420.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C421.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C421.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C422.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C422.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C423.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C423.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C593.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C593.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C424.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C424.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C594.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C594.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '被保険者数
        C425.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C425.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'エラー数
        エラー数.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        エラー数.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '延べ日数
        C432.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C432.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C433.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C433.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C434.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C434.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C435.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C435.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '金額
        C595.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C595.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '人数
        C436.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C436.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C596.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C596.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '世帯数
        C437.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C437.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        '後期高齢者世帯数
        C064.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C064.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C597.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C597.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C598.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C598.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-99
        C105.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C105.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-100
        C066.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C066.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-101
        C599.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C599.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-102
        C600.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C600.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-103
        C068.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C068.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-104
        C069.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C069.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-105
        C106.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C106.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-106
        C071.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C071.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-107
        C601.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C601.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-108
        C602.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C602.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-109
        C073.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C073.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'Ｃ-110
        C074.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C074.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        'エラーメッセージ
        MSG201.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        MSG201.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        MSG202.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        MSG202.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        MSG203.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        MSG203.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        エラー表示.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        エラー表示.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The result is always True, so a caller cannot tell from it whether any control was
        ' changed.
        Return True
    End Function

End Class
