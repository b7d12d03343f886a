' Shows the progress of one year's status record for the selected prefecture and insurer on this
' menu page, and unlocks the page's form buttons. Prs_状況Set reads the one matching row of 状況F over
' ODBC and writes the check, print and report timestamps into labels. It then colors the four
' stage boxes 状況1–状況4 and the arrows 矢1–矢3 for the first flag it finds set, checked in the order
' 完了f, ﾌﾛｯﾋﾟｨf, ﾁｪｯｸf, 画面f, and records the same stages in the shared g状況f array (1 = reached).
' When no row exists it calls jan.JS作 and shows the first-stage layout. Prs_ボタンCtrlOn is
' independent of this: it enables each listed button, shows its 有無 marker and enables the SEL_
' checkboxes.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Reads the status row keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and DIV 'J' and turns it
    ''' into the stage display. Errors go to JMsgBox and are never rethrown, so a caller can only
    ''' see the outcome through the labels and g状況f.
    ''' </summary>
    Private Sub Prs_状況Set()
        Dim dbRD As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db1 As New OdbcDbIf
        ' sqlF is True only between a successful Connect and the normal-path Disconnect. Finally
        ' uses it to close the connection after any early Exit Sub or exception, without closing
        ' it a second time on the normal path.
        Dim sqlF As Boolean = False
        ' Every column is selected; the code below reads the date, time and flag columns by name.
        sql = "Select"
        sql &= " *"
        sql &= " From 状況F"
        ' NENDO is compared as a quoted string, with each embedded single quote doubled so the
        ' year text stays inside the literal; TCD and HCD on the next lines are compared as
        ' unquoted numbers.
        sql += " Where NENDO ='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        sql += "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sql += "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

        sql += "   And DIV ='J'"
        sql += ";"
        ' Slots 0 through 10 are cleared before any database work, so g状況f needs an upper bound of
        ' at least 10. This method only ever sets slots 1–4, and any path that exits before
        ' coloring leaves all of them 0.
        For i As Integer = 0 To 10
            g状況f(i) = 0
        Next
        Try
            ' Connect runs before sqlF is set, so if Connect throws, sqlF is still False and
            ' Finally skips Disconnect and only disposes db1.
            db1.Connect("kokuho", "kokuho", "<password>", -1)
            sqlF = True
            dbRD = db1.ExecuteSql2(sql, -1)
            ' HasRows separates an existing status record from a missing one, and the Else branch
            ' handles the missing case. Read then moves onto the first row only, so any further
            ' matching rows are never looked at.
            If dbRD.HasRows Then
                dbRD.Read()

                ' The check timestamp is built from four parts: the text cm.GetWareki returns for
                ' the eight-digit yyyyMMdd form, then 年, then month and day without leading zeros
                ' plus a trailing space, then the raw ﾁｪｯｸ時間 text. For month 4, day 5 the middle
                ' part is "4月5日 ". A value that IsDate rejects blanks the label instead.
                If IsDate(dbRD("ﾁｪｯｸ日付")) = True Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dbRD("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" & Format(dbRD("ﾁｪｯｸ日付"), "M月d日 ") & dbRD("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                ' Uses the same layout as the check timestamp, built from 印刷日付 and 印刷時間.
                If IsDate(dbRD("印刷日付")) = True Then
                    印刷日時.Text = cm.GetWareki(Format(dbRD("印刷日付"), "yyyyMMdd").ToString) & "年" & Format(dbRD("印刷日付"), "M月d日 ") & dbRD("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                ' When 報告日付 holds a date, the label shows the reported wording with the date in
                ' yyyy/MM/dd form, which keeps leading zeros.
                If IsDate(dbRD("報告日付")) = True Then
                    ' gJizen = 1 selects the 事前提出 wording; any other value, including 0, selects
                    ' 本提出.
                    If gJizen = 1 Then
                        lbl報告.Text = "事前提出報告済 " & Format(dbRD("報告日付"), "yyyy/MM/dd")
                    Else
                        lbl報告.Text = "本提出報告済 " & Format(dbRD("報告日付"), "yyyy/MM/dd")
                    End If
                    ' Only this branch sets the label color explicitly; the no-date branch leaves
                    ' the label's text and color to 県報告状態.
                    lbl報告.Style("color") = "#000000"
                Else
                    Call 県報告状態()
                End If

                ' Flags are tested from 完了f down to 画面f, and each matching branch exits, so the
                ' first set flag wins. For example, a row with both ﾌﾛｯﾋﾟｨf = 1 and ﾁｪｯｸf = 1 gets
                ' the ﾌﾛｯﾋﾟｨf layout and g状況f(1..4) = 1,1,1,0. In this branch all four stages are
                ' reached: only 状況4 gets the &H87,&HCE,&HEB background, and every arrow is the
                ' filled ▼.
                If dbRD("完了f") = 1 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    状況2.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    状況3.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    状況4.BackColor = System.Drawing.Color.FromArgb(&H87, &HCE, &HEB)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(&H80, &H0, &H0)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(&H80, &H0, &H0)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(&H80, &H0, &H0)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(&H0, &H0, &HFF)
                    矢1.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢2.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢3.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(&H80, &H0, &H0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(&H80, &H0, &H0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(&H80, &H0, &H0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▼"
                    ' g状況f mirrors the colors for code outside this method: it holds 1 for each
                    ' stage up to and including the highlighted box.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1
                    ' Exit Sub inside Try still runs Finally, which sees sqlF True and disconnects
                    ' and disposes the reader.
                    Exit Sub
                End If
                ' Third-stage layout: 状況3 carries the highlight background, 状況4 text uses
                ' &H0,&H80,&H0, and 矢3 is the hollow ▽ because the step into stage 4 is not done.
                If dbRD("ﾌﾛｯﾋﾟｨf") = 1 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    状況2.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    状況3.BackColor = System.Drawing.Color.FromArgb(&H87, &HCE, &HEB)
                    状況4.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(&H80, &H0, &H0)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(&H80, &H0, &H0)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(&H0, &H0, &HFF)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    矢1.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢2.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢3.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(&H80, &H0, &H0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(&H80, &H0, &H0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▽"
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    ' Stage 4 stays 0, matching the hollow third arrow.
                    g状況f(4) = 0
                    Exit Sub
                End If
                ' Second-stage layout: 状況1 and 状況2 share the highlight background. 矢1 shows the
                ' text "OR" instead of an arrow, while 矢2 and 矢3 are hollow.
                If dbRD("ﾁｪｯｸf") = 1 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(&H87, &HCE, &HEB)
                    状況2.BackColor = System.Drawing.Color.FromArgb(&H87, &HCE, &HEB)
                    状況3.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    状況4.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(&H0, &H0, &HFF)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(&H0, &H0, &HFF)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    矢1.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢2.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢3.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(&H80, &H0, &H0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    矢1.Text = "OR"
                    矢2.Text = "▽"
                    矢3.Text = "▽"
                    g状況f(1) = 1
                    g状況f(2) = 1
                    ' Stages 3 and 4 are not reached, so g状況f ends as 1,1,0,0.
                    g状況f(3) = 0
                    g状況f(4) = 0
                    Exit Sub
                End If
                ' A 画面f of 0 or 1 gives the first-stage layout. Any other 画面f value, with none of
                ' the three flags above equal to 1, matches no branch. In that case the controls
                ' keep their current colors, g状況f stays all 0 from the reset, and control falls
                ' through to the normal Disconnect.
                If dbRD("画面f") = 1 Or dbRD("画面f") = 0 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(&H87, &HCE, &HEB)
                    状況2.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    状況3.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    状況4.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(&H0, &H0, &HFF)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    矢1.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢2.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢3.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    矢3.Text = "▽"
                    ' Only stage 1 is marked, the same result the no-row path below produces.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                    g状況f(4) = 0
                    Exit Sub
                End If
            Else
                ' No status row exists, so jan.JS作 is called with the same year, prefecture and
                ' insurer keys plus Mn.複保F and the fixed arguments 1 and 887. If it returns False,
                ' the failure is shown and the method exits before any coloring, leaving g状況f all
                ' 0.
                If jan.JS作(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
                    JMsgBox("状況ファイル", "作成に失敗しました。")
                    ' Finally still runs here and closes the connection, because sqlF is True.
                    Exit Sub
                End If
                状況1.BackColor = System.Drawing.Color.FromArgb(&H87, &HCE, &HEB)
                状況2.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                状況3.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                状況4.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                状況1.ForeColor = System.Drawing.Color.FromArgb(&H0, &H0, &HFF)
                状況2.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                状況3.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                状況4.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                矢1.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                矢2.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                矢3.BackColor = System.Drawing.Color.FromArgb(&HFF, &HED, &HA9)
                矢1.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                矢2.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                矢3.ForeColor = System.Drawing.Color.FromArgb(&H0, &H80, &H0)
                矢1.Text = "▽"
                矢2.Text = "▽"
                矢3.Text = "▽"
                ' The first-stage layout is set directly here; the table is not read again after
                ' JS作.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
                g状況f(4) = 0
            End If

            ' On normal completion the connection is closed and sqlF cleared before the reader is
            ' disposed, so Finally does not disconnect again. If Dispose itself throws, Finally
            ' also skips the reader, because sqlF is already False.
            db1.Disconnect()
            sqlF = False
            dbRD.Dispose()

        Catch ex As Exception
            ' Any exception is shown through JMsgBox with its message and goes no further. g状況f
            ' keeps whatever values were set before the failure.
            Call JMsgBox("状況Set", ex.Message)
        Finally
            ' sqlF is True here only after an early exit or an exception following Connect, so the
            ' connection and reader still need closing. The Nothing check covers an exception
            ' thrown before ExecuteSql2 assigned dbRD.
            If sqlF = True Then
                db1.Disconnect()
                If dbRD IsNot Nothing Then
                    dbRD.Dispose()
                End If
            End If
            ' db1 is disposed on every path, whether or not Connect succeeded.
            db1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' For each listed form button, sets Enabled, resets the text to black and shows the matching
    ''' 有無 marker; 一括処理 is set to navy instead. No stage or data check is made, so every listed
    ''' button becomes usable whatever g状況f holds.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
        様03.Enabled = True
        様03.ForeColor = Drawing.Color.Black
        有無Y03.Visible = True
        様04.Enabled = True
        様04.ForeColor = Drawing.Color.Black
        有無Y04.Visible = True
        年B.Enabled = True
        年B.ForeColor = Drawing.Color.Black
        有無NB.Visible = True
        年C1.Enabled = True
        年C1.ForeColor = Drawing.Color.Black
        有無NC1.Visible = True
        年C2.Enabled = True
        年C2.ForeColor = Drawing.Color.Black
        有無NC2.Visible = True
        年C3.Enabled = True
        年C3.ForeColor = Drawing.Color.Black
        有無NC3.Visible = True
        年CB.Enabled = True
        年CB.ForeColor = Drawing.Color.Black
        有無NCB.Visible = True
        年G.Enabled = True
        年G.ForeColor = Drawing.Color.Black
        有無NG.Visible = True

        様0500.Enabled = True
        様0500.ForeColor = Drawing.Color.Black
        有無Y0500.Visible = True
        様0500H.Enabled = True
        様0500H.ForeColor = Drawing.Color.Black
        有無Y0500H.Visible = True
        様0501.Enabled = True
        様0501.ForeColor = Drawing.Color.Black
        有無Y0501.Visible = True
        様0501H.Enabled = True
        様0501H.ForeColor = Drawing.Color.Black
        有無Y0501H.Visible = True
        様0502.Enabled = True
        様0502.ForeColor = Drawing.Color.Black
        有無Y0502.Visible = True
        様0502H.Enabled = True
        様0502H.ForeColor = Drawing.Color.Black
        有無Y0502H.Visible = True

        様070110F.Enabled = True
        様070110F.ForeColor = Drawing.Color.Black
        有無Y070110F.Visible = True
        様070110FZ.Enabled = True
        様070110FZ.ForeColor = Drawing.Color.Black
        有無Y070110FZ.Visible = True
        様070110.Enabled = True
        様070110.ForeColor = Drawing.Color.Black
        有無Y070110.Visible = True
        様07011K.Enabled = True
        様07011K.ForeColor = Drawing.Color.Black
        有無Y07011K.Visible = True
        様070130F.Enabled = True
        様070130F.ForeColor = Drawing.Color.Black
        有無Y070130F.Visible = True
        様070130.Enabled = True
        様070130.ForeColor = Drawing.Color.Black
        有無Y070130.Visible = True
        様070150F.Enabled = True
        様070150F.ForeColor = Drawing.Color.Black
        有無Y070150F.Visible = True
        様070150.Enabled = True
        様070150.ForeColor = Drawing.Color.Black
        有無Y070150.Visible = True
        様070160F.Enabled = True
        様070160F.ForeColor = Drawing.Color.Black
        有無Y070160F.Visible = True
        様070160.Enabled = True
        様070160.ForeColor = Drawing.Color.Black
        有無Y070160.Visible = True

        様070210F.Enabled = True
        様070210F.ForeColor = Drawing.Color.Black
        有無Y070210F.Visible = True
        様070210FZ.Enabled = True
        様070210FZ.ForeColor = Drawing.Color.Black
        有無Y070210FZ.Visible = True
        様070210.Enabled = True
        様070210.ForeColor = Drawing.Color.Black
        有無Y070210.Visible = True
        様07021K.Enabled = True
        様07021K.ForeColor = Drawing.Color.Black
        有無Y07021K.Visible = True
        様070220F.Enabled = True
        様070220F.ForeColor = Drawing.Color.Black
        有無Y070220F.Visible = True
        様070220.Enabled = True
        様070220.ForeColor = Drawing.Color.Black
        有無Y070220.Visible = True
        様07022K.Enabled = True
        様07022K.ForeColor = Drawing.Color.Black
        有無Y07022K.Visible = True
        様070230F.Enabled = True
        様070230F.ForeColor = Drawing.Color.Black
        有無Y070230F.Visible = True
        様070230.Enabled = True
        様070230.ForeColor = Drawing.Color.Black
        有無Y070230.Visible = True
        様070240F.Enabled = True
        様070240F.ForeColor = Drawing.Color.Black
        有無Y070240F.Visible = True
        様070240.Enabled = True
        様070240.ForeColor = Drawing.Color.Black
        有無Y070240.Visible = True
        様070250F.Enabled = True
        様070250F.ForeColor = Drawing.Color.Black
        有無Y070250F.Visible = True
        様070250.Enabled = True
        様070250.ForeColor = Drawing.Color.Black
        有無Y070250.Visible = True
        様070260F.Enabled = True
        様070260F.ForeColor = Drawing.Color.Black
        有無Y070260F.Visible = True
        様070260.Enabled = True
        様070260.ForeColor = Drawing.Color.Black
        有無Y070260.Visible = True


        様070310F.Enabled = True
        様070310F.ForeColor = Drawing.Color.Black
        有無Y070310F.Visible = True
        様070310.Enabled = True
        様070310.ForeColor = Drawing.Color.Black
        有無Y070310.Visible = True
        様07031K.Enabled = True
        様07031K.ForeColor = Drawing.Color.Black
        有無Y07031K.Visible = True
        様070320F.Enabled = True
        様070320F.ForeColor = Drawing.Color.Black
        有無Y070320F.Visible = True
        様070320.Enabled = True
        様070320.ForeColor = Drawing.Color.Black
        有無Y070320.Visible = True
        様07032K.Enabled = True
        様07032K.ForeColor = Drawing.Color.Black
        有無Y07032K.Visible = True
        様070330F.Enabled = True
        様070330F.ForeColor = Drawing.Color.Black
        有無Y070330F.Visible = True
        様070330.Enabled = True
        様070330.ForeColor = Drawing.Color.Black
        有無Y070330.Visible = True
        様070340F.Enabled = True
        様070340F.ForeColor = Drawing.Color.Black
        有無Y070340F.Visible = True
        様070340.Enabled = True
        様070340.ForeColor = Drawing.Color.Black
        有無Y070340.Visible = True
        様070350F.Enabled = True
        様070350F.ForeColor = Drawing.Color.Black
        有無Y070350F.Visible = True
        様070350.Enabled = True
        様070350.ForeColor = Drawing.Color.Black
        有無Y070350.Visible = True
        様070360F.Enabled = True
        様070360F.ForeColor = Drawing.Color.Black
        有無Y070360F.Visible = True
        様070360.Enabled = True
        様070360.ForeColor = Drawing.Color.Black
        有無Y070360.Visible = True

        様070410F.Enabled = True
        様070410F.ForeColor = Drawing.Color.Black
        有無Y070410F.Visible = True
        様070410.Enabled = True
        様070410.ForeColor = Drawing.Color.Black
        有無Y070410.Visible = True
        様07041K.Enabled = True
        様07041K.ForeColor = Drawing.Color.Black
        有無Y07041K.Visible = True
        様070430F.Enabled = True
        様070430F.ForeColor = Drawing.Color.Black
        有無Y070430F.Visible = True
        様070430.Enabled = True
        様070430.ForeColor = Drawing.Color.Black
        有無Y070430.Visible = True
        様070450F.Enabled = True
        様070450F.ForeColor = Drawing.Color.Black
        有無Y070450F.Visible = True
        様070450.Enabled = True
        様070450.ForeColor = Drawing.Color.Black
        有無Y070450.Visible = True
        様070460F.Enabled = True
        様070460F.ForeColor = Drawing.Color.Black
        有無Y070460F.Visible = True
        様070460.Enabled = True
        様070460.ForeColor = Drawing.Color.Black
        有無Y070460.Visible = True

        様080100F.Enabled = True
        様080100F.ForeColor = Drawing.Color.Black
        有無Y080100F.Visible = True
        様080100.Enabled = True
        様080100.ForeColor = Drawing.Color.Black
        有無Y080100.Visible = True

        様080210F.Enabled = True
        様080210F.ForeColor = Drawing.Color.Black
        有無Y080210F.Visible = True
        様080210FZ.Enabled = True
        様080210FZ.ForeColor = Drawing.Color.Black
        有無Y080210FZ.Visible = True
        様080210.Enabled = True
        様080210.ForeColor = Drawing.Color.Black
        有無Y080210.Visible = True
        様080220F.Enabled = True
        様080220F.ForeColor = Drawing.Color.Black
        有無Y080220F.Visible = True
        様080220.Enabled = True
        様080220.ForeColor = Drawing.Color.Black
        有無Y080220.Visible = True

        様080310F.Enabled = True
        様080310F.ForeColor = Drawing.Color.Black
        有無Y080310F.Visible = True
        様080310.Enabled = True
        様080310.ForeColor = Drawing.Color.Black
        有無Y080310.Visible = True
        様080320F.Enabled = True
        様080320F.ForeColor = Drawing.Color.Black
        有無Y080320F.Visible = True
        様080320.Enabled = True
        様080320.ForeColor = Drawing.Color.Black
        有無Y080320.Visible = True

        様080400F.Enabled = True
        様080400F.ForeColor = Drawing.Color.Black
        有無Y080400F.Visible = True
        様080400.Enabled = True
        様080400.ForeColor = Drawing.Color.Black
        有無Y080400.Visible = True

        様060010.Enabled = True
        様060010.ForeColor = Drawing.Color.Black
        有無Y060010.Visible = True
        様060010Z.Enabled = True
        様060010Z.ForeColor = Drawing.Color.Black
        有無Y060010Z.Visible = True
        様060020.Enabled = True
        様060020.ForeColor = Drawing.Color.Black
        有無Y060020.Visible = True
        様060030.Enabled = True
        様060030.ForeColor = Drawing.Color.Black
        有無Y060030.Visible = True
        様060040.Enabled = True
        様060040.ForeColor = Drawing.Color.Black
        有無Y060040.Visible = True
        様060050.Enabled = True
        様060050.ForeColor = Drawing.Color.Black
        有無Y060050.Visible = True
        様060060.Enabled = True
        様060060.ForeColor = Drawing.Color.Black
        有無Y060060.Visible = True
        様0600B0.Enabled = True
        様0600B0.ForeColor = Drawing.Color.Black
        有無Y0600B0.Visible = True

        様060110.Enabled = True
        様060110.ForeColor = Drawing.Color.Black
        有無Y060110.Visible = True
        様060110Z.Enabled = True
        様060110Z.ForeColor = Drawing.Color.Black
        有無Y060110Z.Visible = True
        様060111.Enabled = True
        様060111.ForeColor = Drawing.Color.Black
        有無Y060111.Visible = True
        様060111Z.Enabled = True
        様060111Z.ForeColor = Drawing.Color.Black
        有無Y060111Z.Visible = True
        様060112.Enabled = True
        様060112.ForeColor = Drawing.Color.Black
        有無Y060112.Visible = True
        様060112Z.Enabled = True
        様060112Z.ForeColor = Drawing.Color.Black
        有無Y060112Z.Visible = True
        様060113.Enabled = True
        様060113.ForeColor = Drawing.Color.Black
        有無Y060113.Visible = True
        様060113Z.Enabled = True
        様060113Z.ForeColor = Drawing.Color.Black
        有無Y060113Z.Visible = True
        様060114.Enabled = True
        様060114.ForeColor = Drawing.Color.Black
        有無Y060114.Visible = True
        様060114Z.Enabled = True
        様060114Z.ForeColor = Drawing.Color.Black
        有無Y060114Z.Visible = True

        様060120.Enabled = True
        様060120.ForeColor = Drawing.Color.Black
        有無Y060120.Visible = True
        様060121.Enabled = True
        様060121.ForeColor = Drawing.Color.Black
        有無Y060121.Visible = True
        様060122.Enabled = True
        様060122.ForeColor = Drawing.Color.Black
        有無Y060122.Visible = True
        様060123.Enabled = True
        様060123.ForeColor = Drawing.Color.Black
        有無Y060123.Visible = True
        様060124.Enabled = True
        様060124.ForeColor = Drawing.Color.Black
        有無Y060124.Visible = True

        様060210.Enabled = True
        様060210.ForeColor = Drawing.Color.Black
        有無Y060210.Visible = True
        様060210Z.Enabled = True
        様060210Z.ForeColor = Drawing.Color.Black
        有無Y060210Z.Visible = True
        様060220.Enabled = True
        様060220.ForeColor = Drawing.Color.Black
        有無Y060220.Visible = True

        様060310.Enabled = True
        様060310.ForeColor = Drawing.Color.Black
        有無Y060310.Visible = True
        様060310Z.Enabled = True
        様060310Z.ForeColor = Drawing.Color.Black
        有無Y060310Z.Visible = True
        様060320.Enabled = True
        様060320.ForeColor = Drawing.Color.Black
        有無Y060320.Visible = True

        様060400.Enabled = True
        様060400.ForeColor = Drawing.Color.Black
        有無Y060400.Visible = True

        様090010.Enabled = True
        様090010.ForeColor = Drawing.Color.Black
        有無Y090010.Visible = True
        様090020.Enabled = True
        様090020.ForeColor = Drawing.Color.Black
        有無Y090020.Visible = True
        様090030.Enabled = True
        様090030.ForeColor = Drawing.Color.Black
        有無Y090030.Visible = True
        様090040.Enabled = True
        様090040.ForeColor = Drawing.Color.Black
        有無Y090040.Visible = True
        様090050.Enabled = True
        様090050.ForeColor = Drawing.Color.Black
        有無Y090050.Visible = True
        様090060.Enabled = True
        様090060.ForeColor = Drawing.Color.Black
        有無Y090060.Visible = True

        様090110.Enabled = True
        様090110.ForeColor = Drawing.Color.Black
        有無Y090110.Visible = True
        様090111.Enabled = True
        様090111.ForeColor = Drawing.Color.Black
        有無Y090111.Visible = True
        様090112.Enabled = True
        様090112.ForeColor = Drawing.Color.Black
        有無Y090112.Visible = True

        様090120.Enabled = True
        様090120.ForeColor = Drawing.Color.Black
        有無Y090120.Visible = True
        様090121.Enabled = True
        様090121.ForeColor = Drawing.Color.Black
        有無Y090121.Visible = True
        様090122.Enabled = True
        様090122.ForeColor = Drawing.Color.Black
        有無Y090122.Visible = True

        様090210.Enabled = True
        様090210.ForeColor = Drawing.Color.Black
        有無Y090210.Visible = True

        様090220.Enabled = True
        様090220.ForeColor = Drawing.Color.Black
        有無Y090220.Visible = True

        様10.Enabled = True
        様10.ForeColor = Drawing.Color.Black
        有無Y10.Visible = True
        様1101.Enabled = True
        様1101.ForeColor = Drawing.Color.Black
        有無Y1101.Visible = True
        様1102.Enabled = True
        様1102.ForeColor = Drawing.Color.Black
        有無Y1102.Visible = True

        様21.Enabled = True
        様21.ForeColor = Drawing.Color.Black
        有無Y21.Visible = True

        様0100.Enabled = True
        様0100.ForeColor = Drawing.Color.Black
        有無Y0100.Visible = True

        様0102.Enabled = True
        様0102.ForeColor = Drawing.Color.Black
        有無Y0102.Visible = True

        交0404.Enabled = True
        交0404.ForeColor = Drawing.Color.Black
        有無K0404.Visible = True

        交0404B.Enabled = True
        交0404B.ForeColor = Drawing.Color.Black
        有無K0404B.Visible = True

        交0405.Enabled = True
        交0405.ForeColor = Drawing.Color.Black
        有無K0405.Visible = True

        交0405B.Enabled = True
        交0405B.ForeColor = Drawing.Color.Black
        有無K0405B.Visible = True

        一括処理.Enabled = True
        一括処理.ForeColor = Drawing.Color.Navy
        ' Each checkbox is found by the ID SEL_ plus the index padded to at least three digits: i
        ' = 7 gives SEL_007 and i = 1000 gives SEL_1000. With 選択数 at 0 or below, the loop body
        ' never runs.
        For i As Integer = 1 To 選択数
            Dim w As CheckBox = CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox)
            ' FindControl returns Nothing when no control has that ID, and that index is skipped.
            ' A control of another type with that ID would make CType throw instead.
            If w IsNot Nothing Then
                w.Enabled = True
            End If
        Next
    End Sub


End Class
