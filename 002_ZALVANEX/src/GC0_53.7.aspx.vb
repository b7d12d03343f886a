' Handles the back button of a data-entry page and holds helpers for client-side pop-ups and for
' resetting the colors of its input fields. The back handler picks one of three exits. When
' pm.gLock is 1 it redirects at once. When the button has no client-side script, it calls a
' GanClass method chosen by the gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ range and the month. Otherwise it deletes this
' month's rows from five GETUC tables. Every exit reads the same page-level values (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gmenu) and ends by redirecting to gmenu, or to GMENU11.aspx when
' gmenu is empty.
Imports System.Data.OleDb
Imports System.Web.UI

Partial Public Class GC0画53
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Ends with a redirect on every normal path. An exception thrown by the database call in the
    ''' cancel branch skips both the log entry and the redirect.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As System.EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect(String) ends the current response. When pm.gLock is 1, no GanClass
        ' call, delete or log entry below is reached.
        If pm.gLock = 1 Then
            ' An empty gmenu falls back to the fixed menu page. The same rule is repeated at the
            ' end of the handler.
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If

        ' OnClientClick being empty or not is the only thing that separates the GanClass path from
        ' the delete path. Whatever code sets this property decides which one runs.
        If Me.戻るボタン.OnClientClick = "" Then

            ' The GanClass instance is local, so nothing it holds outlives this click.
            Dim s As New GanClass
            ' VB's And does not short-circuit, so all three comparisons are evaluated. The month
            ' is compared with a fixed literal. This branch takes gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 1–299 with a month
            ' before that literal and passes 0 as the last argument. For example, 150 with an
            ' earlier month gives GS画(..., 0).
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                s.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            ElseIf gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                s.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 1)
            Else
                ' Taken for any gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 0 or less, or above 887. Only the prefecture
                ' number and the month are passed, because the other number is outside every
                ' handled range.
                s.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)


            End If
            ' The log entry is written after the GanClass call, so if that call throws, nothing is
            ' logged and no redirect happens.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｃ表（３）", "")

        Else
            ' Created whether or not a delete ends up running. It is connected and disposed only
            ' inside the guarded block below.
            Dim odbc As New OdbcDbIf

            ' Uses the same outer range as the GanClass path (1–887). Outside it nothing is
            ' deleted, but the cancel entry is still logged and the page still redirects.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then


                ' Builds one batch of five semicolon-separated DELETE statements with an identical
                ' filter. NENDO and TUKI are compared as quoted strings, while TCD and HCD are
                ' inserted unquoted as numbers. For example, TCD 13 and HCD 150 give "... And TCD
                ' = 13 And HCD = 150;".
                Dim q As String = "Delete From GETUC0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                q = q + "Delete From GETUC02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                q = q + "Delete From GETUC03 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                q = q + "Delete From GETUC04 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                ' The fifth statement completes the batch. The table names run GETUC0, GETUC02,
                ' GETUC03, GETUC04, GETUC05, and a new table in this set needs its own appended
                ' line with the same filter.
                q = q + "Delete From GETUC05 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

                ' The delete runs only when cm.Refer2 returns 0 for FLG03 of 月年有無表, filtered by
                ' month, both numbers and DIV = 1. NENDO is not part of this filter. Any other
                ' returned value leaves all five tables untouched.
                If cm.Refer2("月年有無表", "FLG03", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                    ' The connection opens only after the check passes, so no connection is made
                    ' when the delete is skipped.
                    odbc.Connect("kokuho", "kokuho", "<db-password>", -1)
                    ' The whole batch goes through one ExecuteSql5 call. Whether the five deletes
                    ' succeed or fail together depends on that call.
                    Try
                        odbc.ExecuteSql5(q, -1)
                    Finally
                        odbc.Disconnect()
                        odbc.Dispose()
                    End Try
                End If
            End If
            ' Logged on every pass through the cancel branch that does not throw, including when
            ' the range check or cm.Refer2 blocked the delete. The entry differs from the other
            ' branch's only by its suffix.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｃ表（３）（キャンセル）", "")

        End If

        ' Shared exit for both branches. Exit Sub keeps the second redirect from being reached.
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
            Exit Sub
        End If
        ' A non-empty gmenu is used as given as the redirect target.
        Response.Redirect(gmenu)

    End Sub
    ''' <summary>
    ''' Opens pName in a new browser window on page load. pTitle becomes the window name, and the
    ''' size and position are fixed in the script.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' ClientScriptManager ignores a second registration with the same type and key, so a
        ' random five-digit key lets several calls in one request each emit a script. For example,
        ' Next returning 42 gives key "Key00042". Two calls can still draw the same number, and
        ' then only the first script is emitted.
        ClientScript.RegisterStartupScript(Page.GetType, "Key" & New Random().Next(99999).ToString("00000"), "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows a browser alert with two lines, pMsg1 then pMsg2, joined by a JavaScript newline
    ''' escape.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Removes CR, LF, single and double quotes from pMsg2 so it stays inside the single-quoted
        ' alert literal. For example, "a'b" followed by CR LF and "c" becomes "abc". pMsg1 is
        ' inserted unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Because the key is always "Mess1", only the first JMsgBox call in a request reaches the
        ' page, and later calls in the same request are ignored.
        ClientScript.RegisterClientScriptBlock(Page.GetType, "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub


    ''' <summary>
    ''' Sets every listed control's fore color to one value and its back color to one of two values.
    ''' This overwrites any colors set earlier in the request. The function returns True in every
    ''' case, so the return value carries no result.
    ''' </summary>
    Private Function BkColorReset() As Boolean

        ' The fields are reset in runs of twelve. Within each run, nine controls get the first
        ' back color and the following three get the second. C075–C083 and C084–C086 form the
        ' first run.
        C075.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C075.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C076.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C076.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C077.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C077.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C078.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C078.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C079.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C079.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C080.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C080.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C081.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C081.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C082.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C082.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C083.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C083.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' C084–C086 close the first run of twelve with the second back color.
        C084.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C084.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C085.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C085.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C086.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C086.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' The second run mixes numbers: C087–C089 and C107–C112 make nine, then C090–C092 close
        ' it. The run follows position on the page, not numeric order.
        C087.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C087.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C088.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C088.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C089.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C089.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C107.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C107.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C108.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C108.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C109.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C109.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C110.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C110.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C111.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C111.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C112.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C112.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' C090–C092 close the C087/C107 run with the second back color.
        C090.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C090.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C091.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C091.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C092.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C092.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        エラー数.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        エラー数.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The C603–C626 block forms two runs of twelve, C603–C614 and C615–C626, each ending with
        ' three fields of the second back color.
        C603.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C603.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C604.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C604.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C605.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C605.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C606.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C606.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C607.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C607.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C608.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C608.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C609.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C609.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C610.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C610.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C611.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C611.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' C612–C614 end the first C6xx run.
        C612.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C612.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C613.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C613.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C614.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C614.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C615.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C615.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C616.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C616.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C617.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C617.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C618.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C618.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C619.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C619.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C620.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C620.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C621.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C621.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C622.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C622.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C623.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C623.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' C624–C626 end the second C6xx run.
        C624.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C624.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C625.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C625.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C626.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C626.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' C438–C509 continue the same pattern. C438–C449, C450–C461 and C462–C473 each end with
        ' three fields of the second back color.
        C438.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C438.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C439.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C439.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C440.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C440.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C441.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C441.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C442.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C442.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C443.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C443.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C444.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C444.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C445.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C445.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C446.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C446.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' C447–C449 end the run that starts at C438.
        C447.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C447.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C448.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C448.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C449.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C449.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The run C450–C461 follows the same nine-then-three split.
        C450.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C450.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C451.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C451.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C452.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C452.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C453.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C453.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C454.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C454.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C455.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C455.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C456.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C456.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C457.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C457.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C458.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C458.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C459.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C459.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C460.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C460.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C461.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C461.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The run C462–C473 follows the same nine-then-three split.
        C462.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C462.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C463.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C463.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C464.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C464.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C465.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C465.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C466.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C466.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C467.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C467.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C468.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C468.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C469.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C469.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C470.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C470.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C471.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C471.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C472.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C472.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C473.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C473.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The run C474–C485 is split by blank lines into seven and two fields, which still make
        ' nine of the first back color before C483–C485.
        C474.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C474.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C475.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C475.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C476.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C476.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C477.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C477.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C478.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C478.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C479.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C479.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C480.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C480.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' C481 and C482 are the last two of the nine in the C474 run.
        C481.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C481.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C482.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C482.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' C483–C485 end the C474 run with the second back color.
        C483.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C483.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C484.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C484.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C485.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C485.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' C486–C509 form two more runs of twelve, C486–C497 and C498–C509.
        C486.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C486.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C487.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C487.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C488.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C488.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C489.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C489.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C490.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C490.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C491.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C491.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C492.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C492.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C493.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C493.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C494.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C494.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C495.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C495.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C496.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C496.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C497.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C497.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' C498 starts the last run of input fields.
        C498.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C498.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C499.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C499.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C500.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C500.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C501.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C501.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C502.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C502.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C503.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C503.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C504.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C504.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C505.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C505.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C506.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        C506.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' C507–C509 end the last run of input fields.
        C507.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C507.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C508.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C508.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        C509.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        C509.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The three MSG controls take the first back color. After them, エラー表示 takes the second
        ' back color, while エラー数 earlier took the first.
        MSG301.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        MSG301.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        MSG302.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        MSG302.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        MSG303.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        MSG303.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        エラー表示.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        エラー表示.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' Reached after every assignment. An invalid color string would throw before this point
        ' rather than return False.
        Return True

    End Function

End Class
