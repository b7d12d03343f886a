' Pages through ﾈｯﾄﾜｰｸＦ rows with DIV 'G' for one TCD, with HCD from 1 to 887 and TUKI within a
' range, and saves each row's 読込Ｆ checkbox. Rows are shown 40 at a time in a grid of two columns
' of twenty slots, whose controls are named like HCD101 to HCD220. GAMEN_DISP picks the first,
' next or previous page, fills each slot through ITEM_DSP and blanks the leftover slots. Before it
' moves to another page, it calls GAMEN_UPDATE to write the current checkboxes in one transaction.
' Paging state is kept in the hidden fields NOW_PAGE, TOP_HCD (the first HCD shown) and LAST_HCD
' (the HCD of slot 40, blank when the page was not full), and errors go to MSG_STR with MSG_KBN
' set to 1.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.Optimization

Partial Public Class NET読選G
    Inherits System.Web.UI.Page

    '----------------------
    ' 画面表示 
    '   ZENGO 0:初回表示 1:次レコード 2:前レコード
    '
    Private Function GAMEN_DISP(ByVal ZENGO As Integer) As Boolean
        Dim tcdIni As Integer = 0
        Dim sql As String = ""
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim Odbc As New OdbcDbIf
        Dim connected As Boolean = False

        GAMEN_DISP = False

        ' Val reads the leading number of the hidden field, so a blank value becomes 0 and the
        ' queries then look for TCD = 0.
        tcdIni = Val(TCD_INI.Value)

        Dim lastHcd As Integer = Val(LAST_HCD.Value)
        ' The page counter and last HCD are kept before any branch changes them, so that a failed
        ' save in the next-page branch can put both back.
        Dim nowPageOrg As String = NOW_PAGE.Value
        Dim lastHcdOrg As String = LAST_HCD.Value
        Try
            Odbc.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            connected = True
            Dim rd As OdbcDataReader = Nothing
            If ZENGO = 0 Then
                '   初表示 
                sql = ""
                sql = sql & "SELECT * FROM ﾈｯﾄﾜｰｸＦ"
                sql = sql & " WHERE TCD = " & tcdIni
                sql = sql & " AND HCD >= 1 AND HCD <= 887"
                sql = sql & " AND TUKI BETWEEN '" & Replace(TUKIS.Value, "'", "''") & "' AND '" & Replace(TUKIE.Value, "'", "''") & "'"
                sql = sql & " AND DIV='G'"
                sql = sql & " ORDER BY HCD ASC,TUKI ASC"
                rd = Odbc.ExecuteSql2(sql, -1)
                If rd.HasRows Then
                    NOW_PAGE.Value = "1"
                    LAST_HCD.Value = ""
                    ' Slots fill down column x, rows y 1 to 20, then the second column, and y
                    ' starts at 0 so the first row lands at (1,1). After the 40th row, at (2,20),
                    ' its HCD goes to LAST_HCD and reading stops, so LAST_HCD stays blank when
                    ' fewer than 40 rows match, which later blocks the next page.
                    x = 1
                    y = 0
                    Do While rd.Read()
                        If x = 1 And y = 0 Then
                            TOP_HCD.Value = rd.Item("HCD")
                        End If
                        If y >= 20 Then
                            y = 0
                            x = x + 1
                        End If
                        y = y + 1
                        Call ITEM_DSP(x, y, rd)
                        If x >= 2 And y >= 20 Then
                            LAST_HCD.Value = rd.Item("HCD").ToString
                            Exit Do
                        End If
                    Loop
                    ' Blanks and disables every slot after the last filled one. For example, 25
                    ' rows end at (2,5), so the loop clears (2,6) to (2,20) and stops on reaching
                    ' x = 3. A full page exits at once, and when no row matches this is skipped
                    ' and the old grid stays.
                    Do While True
                        y = y + 1
                        If y > 20 Then
                            x = x + 1
                            y = 1
                        End If
                        If x <= 2 And y <= 20 Then
                            Dim chkBox As CheckBox = CType(Page.FindControl("読込Ｆ" & x & y.ToString("00")), CheckBox)
                            chkBox.Checked = False
                            chkBox.Enabled = False
                            CType(Page.FindControl("HCD" & x & y.ToString("00")), TextBox).Text = ""
                            CType(Page.FindControl("HNAME" & x & y.ToString("00")), TextBox).Text = ""
                            CType(Page.FindControl("TUKI" & x & y.ToString("00")), TextBox).Text = ""
                            CType(Page.FindControl("存在有無" & x & y.ToString("00")), TextBox).Text = ""
                            CType(Page.FindControl("圧縮有無" & x & y.ToString("00")), TextBox).Text = ""
                        End If
                        If Not (x <= 2 And y <= 20) Then
                            Exit Do
                        End If
                    Loop
                End If
                rd.Dispose()
            End If
            If ZENGO = 2 Then
                '   前レコード
                If NOW_PAGE.Value = "1" Then
                    ' Only this path sets the result to True, and every other path, a completed
                    ' display included, returns False.
                    GAMEN_DISP = True
                    Exit Function
                End If
                sql = ""
                sql = sql & "SELECT * FROM ﾈｯﾄﾜｰｸＦ"
                sql = sql & " WHERE TCD = " & tcdIni
                ' Earlier rows are those below TOP_HCD, read in descending HCD order to count back
                ' one page.
                sql = sql & " AND HCD < " & Integer.Parse(TOP_HCD.Value)
                sql = sql & " AND HCD >= 1 AND HCD <= 887"
                sql = sql & " AND TUKI BETWEEN '" & Replace(TUKIS.Value, "'", "''") & "' AND '" & Replace(TUKIE.Value, "'", "''") & "'"
                sql = sql & " AND DIV='G'"
                sql = sql & " ORDER BY HCD DESC"
                rd = Odbc.ExecuteSql2(sql, -1)
                If rd.HasRows Then
                    ' Lowered by 2 because control then falls into the next-page branch, which
                    ' adds 1 back.
                    NOW_PAGE.Value = (Integer.Parse(NOW_PAGE.Value) - 2).ToString
                    x = 0
                    Do While rd.Read
                        x = x + 1
                        ' At the 40th earlier row, LAST_HCD becomes its HCD minus 1 and ZENGO
                        ' switches to 1, so the branch below reads from that HCD upward. For
                        ' example, with TOP_HCD 50 and a 40th earlier row of HCD 10, LAST_HCD is
                        ' 9, the query is HCD > 9, and NOW_PAGE goes from 3 to 1 to 2.
                        If x = 40 Then
                            LAST_HCD.Value = rd.Item("HCD") - 1
                            ZENGO = 1
                            Exit Do
                        End If
                    Loop
                End If
                rd.Dispose()
            End If
            If ZENGO = 1 Then
                '   次レコード
                If LAST_HCD.Value = "" Then
                    GAMEN_DISP = False
                    Exit Function
                End If

                '   入力情報の更新 
                If Not GAMEN_UPDATE() Then
                    NOW_PAGE.Value = nowPageOrg
                    LAST_HCD.Value = lastHcdOrg
                    Exit Function
                End If
                '   表示処理 
                sql = ""
                sql = sql & "SELECT * FROM ﾈｯﾄﾜｰｸＦ"
                sql = sql & " WHERE TCD = " & tcdIni
                ' LAST_HCD is either the HCD of the last slot shown or, when coming from the
                ' previous branch, one less than the target page's first HCD.
                sql = sql & " AND HCD > " & Integer.Parse(LAST_HCD.Value)
                sql = sql & " AND HCD >= 1 AND HCD <= 887"
                sql = sql & " AND TUKI BETWEEN '" & Replace(TUKIS.Value, "'", "''") & "' AND '" & Replace(TUKIE.Value, "'", "''") & "'"
                sql = sql & " AND DIV='G'"
                sql = sql & " ORDER BY HCD ASC,TUKI ASC"
                rd = Odbc.ExecuteSql2(sql, -1)
                If rd.HasRows Then
                    ' The page number and TOP_HCD change only when a row is found; with no rows
                    ' the grid stays as it was.
                    NOW_PAGE.Value = (Integer.Parse(NOW_PAGE.Value) + 1).ToString
                    LAST_HCD.Value = ""
                    x = 1
                    y = 0

                    Do While rd.Read()
                        If x = 1 And y = 0 Then
                            TOP_HCD.Value = rd.Item("HCD")
                        End If
                        If y >= 20 Then
                            y = 0
                            x = x + 1
                        End If
                        y = y + 1
                        Call ITEM_DSP(x, y, rd)
                        If x >= 2 And y >= 20 Then
                            LAST_HCD.Value = rd.Item("HCD")
                            Exit Do
                        End If
                    Loop
                    Do While True
                        y = y + 1
                        If y > 20 Then
                            x = x + 1
                            y = 1
                        End If
                        If x <= 2 And y <= 20 Then
                            Dim chkBox As CheckBox = CType(Page.FindControl("読込Ｆ" & x & y.ToString("00")), CheckBox)
                            chkBox.Checked = False
                            chkBox.Enabled = False
                            CType(Page.FindControl("HCD" & x & y.ToString("00")), TextBox).Text = ""
                            CType(Page.FindControl("HNAME" & x & y.ToString("00")), TextBox).Text = ""
                            CType(Page.FindControl("TUKI" & x & y.ToString("00")), TextBox).Text = ""
                            CType(Page.FindControl("存在有無" & x & y.ToString("00")), TextBox).Text = ""
                            CType(Page.FindControl("圧縮有無" & x & y.ToString("00")), TextBox).Text = ""
                        End If
                        If Not (x <= 2 And y <= 20) Then
                            Exit Do
                        End If
                    Loop
                End If
                rd.Dispose()
            End If

        Catch ex As Exception
            ' Errors, such as an unparsable TOP_HCD or LAST_HCD, end here with the message shown,
            ' and the function returns False.
            MSG_STR.Value = "GAMEN_DISP " & ex.Message
            MSG_KBN.Value = "1"
            Exit Function
        Finally
            ' Disconnect runs only when Connect succeeded.
            If connected Then
                '終了処理 
                Odbc.Disconnect()
            End If
        End Try
    End Function

    '----------------------
    ' 画面項目制御 
    '----------------------
    Private Function ITEM_DSP(ByVal X As Integer, ByVal Y As Integer, ByVal rd As OdbcDataReader) As Boolean
        ' Fills slot (X,Y) from the reader's current row; for example, X 2 and Y 5 give control
        ' names ending in 205. GAMEN_DISP calls it once per row and ignores the result.
        ITEM_DSP = False

        Try
            Dim txtBox As TextBox
            Dim chkBox As CheckBox = CType(Page.FindControl("読込Ｆ" & X & Y.ToString("00")), CheckBox)
            txtBox = CType(Page.FindControl("SELNM" & X & Y.ToString("00")), TextBox)
            chkBox.Enabled = True
            ' SELNM shows 選択 for rows whose 読込Ｆ is 1.
            If rd.Item("読込Ｆ") = 1 Then
                chkBox.Checked = True
                txtBox.Text = "選択"
            Else
                chkBox.Checked = False
                txtBox.Text = ""
            End If

            ' The checkbox stays enabled only when 圧縮有無 is 1, so a row can show as checked yet be
            ' locked.
            If rd.Item("圧縮有無") = 1 Then
                chkBox.Enabled = True
            Else
                chkBox.Enabled = False
            End If

            txtBox = CType(Page.FindControl("HCD" & X & Y.ToString("00")), TextBox)
            ' HCD is shown zero-padded to three digits, so 7 becomes 007, and GAMEN_UPDATE parses
            ' it back to 7.
            txtBox.Text = Integer.Parse(rd.Item("HCD")).ToString("000")

            txtBox = CType(Page.FindControl("HNAME" & X & Y.ToString("00")), TextBox)
            ' The name comes from cm.Refer with a filter built from this row, for example TCD=3
            ' AND HCD=7.
            txtBox.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & rd.Item("TCD") & " AND HCD=" & rd.Item("HCD"), "")

            txtBox = CType(Page.FindControl("TUKI" & X & Y.ToString("00")), TextBox)
            If Not IsDBNull(rd.Item("TUKI")) Then
                ' TUKI is shown as yyyy/MM/dd, and GAMEN_UPDATE puts this text back into its WHERE
                ' clause to match the row.
                txtBox.Text = Date.Parse(rd.Item("TUKI")).ToString("yyyy/MM/dd")
            Else
                txtBox.Text = ""
            End If

            txtBox = CType(Page.FindControl("存在有無" & X & Y.ToString("00")), TextBox)
            ' Any nonzero 存在有無 shows a blue 済, and zero shows a red 未.
            If rd.Item("存在有無") <> 0 Then
                txtBox.Text = "済"
                txtBox.Style("color") = "#0000FF"
            Else
                txtBox.Text = "未"
                txtBox.Style("color") = "#FF0000"
            End If
            txtBox = CType(Page.FindControl("圧縮有無" & X & Y.ToString("00")), TextBox)
            If rd.Item("圧縮有無") = 1 Then
                txtBox.Text = "有"
                txtBox.Style("color") = "#0000FF"
            Else
                txtBox.Text = ""
                txtBox.Style("color") = "#FF0000"
            End If

            ITEM_DSP = True

        Catch ex As Exception
            ' A failure leaves this slot partly filled; the message is set, but GAMEN_DISP goes on
            ' to the next row.
            MSG_STR.Value = "ITEM_DSP " & ex.Message
            MSG_KBN.Value = "1"
        End Try
    End Function

    '----------------------
    ' 入力情報の更新 
    '----------------------
    Private Function GAMEN_UPDATE() As Boolean
        Dim sql As String = ""

        Dim tcdNo As Integer = 0
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim exitloop As Boolean = False
        Dim odbc As New OdbcDbIf
        Dim connected As Boolean = False

        ' Saves the 読込Ｆ flag of each shown slot in one transaction on its own connection, and
        ' returns True only after the commit.
        GAMEN_UPDATE = False

        tcdNo = Val(TCD_INI.Value)

        Try
            odbc.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            connected = True
            odbc.BeginTransaction()

            ' Slots are walked in the order ITEM_DSP fills them, (1,01) to (1,20) then (2,01).
            ' Filled slots are contiguous, so the first blank HCD box marks the end.
            For x = 1 To 2
                For y = 1 To 20
                    Dim txtBox As TextBox = CType(Page.FindControl("HCD" & x & y.ToString("00")), TextBox)

                    If txtBox.Text = "" Then
                        ' Exit For leaves only the inner loop, so this flag is needed to stop the
                        ' outer one too.
                        exitloop = True
                        Exit For
                    End If

                    '   ﾈｯﾄﾜｰｸＦ 
                    Dim chkBox As CheckBox = CType(Page.FindControl("読込Ｆ" & x & y.ToString("00")), CheckBox)

                    sql = ""
                    sql = sql & "UPDATE ﾈｯﾄﾜｰｸＦ"
                    If chkBox.Checked = False Then
                        sql = sql & " SET 読込Ｆ = 0"
                    Else
                        sql = sql & " SET 読込Ｆ = 1"
                    End If
                    sql = sql & " WHERE TCD = " & tcdNo
                    ' The row is matched by TCD, HCD, DIV and the TUKI text of the same slot; for
                    ' example, an HCD box holding 007 gives HCD = 7.
                    sql = sql & "   AND HCD = " & Integer.Parse(txtBox.Text)
                    sql = sql & "   AND DIV = 'G'"
                    txtBox = CType(Page.FindControl("TUKI" & x & y.ToString("00")), TextBox)
                    sql = sql & "   AND TUKI = '" & Replace(txtBox.Text, "'", "''") & "'"

                    odbc.ExecuteSql5(sql, -1)
                Next
                If exitloop Then
                    Exit For
                End If
            Next

            ' The commit comes only after every slot is written, so an error rolls all of them
            ' back.
            odbc.CommitTransaction()
            GAMEN_UPDATE = True
            Exit Function

        Catch ex As Exception
            ' On failure the message is shown, and the False result makes GAMEN_DISP restore its
            ' page fields.
            odbc.RollbackTransaction()
            MSG_STR.Value = "入力情報の更新に失敗しました。"
            MSG_KBN.Value = "1"

        Finally
            If connected Then
                '終了処理 
                odbc.Disconnect()
            End If
        End Try
    End Function
End Class
