' Reads one progress row from 状況F for the current gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and division
' "J". It shows that row's check, print and report timestamps and colors four status cells and
' three arrows to show how far processing has got. It also records the reached steps in slots 1 to
' 4 of the shared g状況f array for other members of the class to read. Two helpers enable or
' disable, as one set, the ten pairs of form buttons, their 有無Y markers, the bulk-processing
' button and the SEL_nnn checkboxes.
Option Strict Off
Option Explicit On
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Drawing.Color

Partial Public Class JMENU1_K722
    Inherits System.Web.UI.Page

#Region " 状況Set "
    ''' <summary>
    ''' Sets the status display from the first matching 状況F row. The four flags are tested in
    ''' priority order: 完了f, then ﾌﾛｯﾋﾟｨf, then ﾁｪｯｸf, then 画面f. Sky blue (135,206,235) with blue
    ''' text marks the current step. Cream (255,237,169) with maroon text marks finished steps.
    ''' Green text marks steps not yet reached.
    ''' </summary>
    Private Sub Prs_状況Set()
        Dim Rs As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim dbcls As New OdbcDbIf
        ' Tracks whether the connection is still open, so the Finally block only disconnects when
        ' the normal path has not already done so.
        Dim gConnectFlag As Boolean = False
        Dim i As Integer

        ' NENDO and DIV are compared as quoted text, while TCD and HCD are concatenated unquoted,
        ' so their values are inserted into the SQL as they stand.
        SQL = "Select"
        SQL = SQL & " *"
        SQL = SQL & " From 状況F"
        SQL = SQL & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        SQL = SQL & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        SQL = SQL & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        SQL = SQL & "   And DIV ='" & "J" & "'"
        SQL = SQL & ";"

        ' Clears slots 0 to 10 first, so an exception or a row that matches no branch leaves every
        ' progress slot at 0.
        For i = 0 To 10
            g状況f(i) = 0
        Next

        Try
            dbcls.Connect("kokuho", "kokuho", "<db-password>", -1)
            gConnectFlag = True
            Rs = dbcls.ExecuteSql2(SQL, -1)
            ' Only the first row is read; when no row matches, the Else branch shows the step-1
            ' state.
            If Rs.HasRows Then
                Rs.Read()
                ' IsDate is False for a null column, so a missing date gives an empty label. For
                ' example, a stored 2024-03-15 produces cm.GetWareki("20240315") & "年" & "3月15日 "
                ' followed by the ﾁｪｯｸ時間 text.
                If IsDate(Rs("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(Rs("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" &
                            Format(Rs("ﾁｪｯｸ日付"), "M月d日 ") _
                             & Rs("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                If IsDate(Rs("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(Rs("印刷日付"), "yyyyMMdd").ToString) & "年" &
                            Format(Rs("印刷日付"), "M月d日 ") _
                             & Rs("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                ' If a report date exists, gJizen = 1 gives "事前提出報告済 2024/03/15", and any other
                ' gJizen value gives "本提出報告済 …". Without a date, 県報告状態 decides the label instead.
                If IsDate(Rs("報告日付")) Then
                    If gJizen = 1 Then
                        lbl報告.Text = "事前提出報告済 " & _
                                Format(Rs("報告日付"), "yyyy/MM/dd")
                    Else
                        lbl報告.Text = "本提出報告済 " & _
                                Format(Rs("報告日付"), "yyyy/MM/dd")
                    End If
                    lbl報告.Style("color") = "#000000"
                Else
                    県報告状態()
                End If
                ' 完了f wins over every other flag, so a completed row shows all four steps as done
                ' and all three arrows as ▼, whatever the other flags hold.
                If Rs("完了f") = 1 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)

                    矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▼"

                    ' Slots 1 to 4 are set to 1 up to and including the current step; here all
                    ' four are set because every step is complete.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1
                    ' Exit Sub inside Try still runs Finally. Because gConnectFlag is still True
                    ' at this point, Finally performs the disconnect and disposes Rs.
                    Exit Sub
                ElseIf Rs("ﾌﾛｯﾋﾟｨf") = 1 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                    状況4.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▽"

                    ' Slots 1 to 3 are set to 1; slot 4 stays 0.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 0
                    Exit Sub
                ElseIf Rs("ﾁｪｯｸf") = 1 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                    状況2.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                    状況3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢1.Text = "OR"
                    矢2.Text = "▽"
                    矢3.Text = "▽"

                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                    g状況f(4) = 0
                    Exit Sub
                ElseIf Rs("画面f") = 1 Or Rs("画面f") = 0 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                    状況2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    矢3.Text = "▽"

                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                    g状況f(4) = 0
                    Exit Sub
                End If
            Else
                '現在状態を、丸状態を基準とする
                状況1.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                状況2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                状況3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                状況4.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                状況1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                状況2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                状況3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                状況4.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)

                矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                矢3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                矢1.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                矢2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                矢3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                矢1.Text = "▽"
                矢2.Text = "▽"
                矢3.Text = "▽"

                ' With no row, the progress slots match the 画面f branch, with only step 1 reached.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
                g状況f(4) = 0
            End If
            ' On the normal path the connection is closed here and the flag is cleared, so Finally
            ' does not disconnect a second time.
            dbcls.Disconnect()
            gConnectFlag = False
            Rs.Dispose()
        Catch oExcept As Exception
            ' Any database or formatting error is shown through JMsgBox, titled with the method
            ' name. Slots already written before the error keep their values.
            Call JMsgBox("状況Set", oExcept.Message)
        Finally
            ' Runs after Exit Sub or after an error raised once the connection was open. dbcls is
            ' disposed on every path.
            If gConnectFlag Then
                dbcls.Disconnect()
                If Rs IsNot Nothing Then Rs.Dispose()
            End If
            dbcls.Dispose()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Enables the ten form-button pairs 070221 to 07022A, each with its F variant. It sets their
    ''' text to black, shows their 有無Y markers and sets the bulk button to navy. This is the exact
    ''' inverse of Prs_ボタンCtrlOff.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
        様070221F.Enabled = True : 様070221F.ForeColor = System.Drawing.Color.Black : 有無Y070221F.Visible = True
        様070221.Enabled = True : 様070221.ForeColor = System.Drawing.Color.Black : 有無Y070221.Visible = True
        様070222F.Enabled = True : 様070222F.ForeColor = System.Drawing.Color.Black : 有無Y070222F.Visible = True
        様070222.Enabled = True : 様070222.ForeColor = System.Drawing.Color.Black : 有無Y070222.Visible = True
        様070223F.Enabled = True : 様070223F.ForeColor = System.Drawing.Color.Black : 有無Y070223F.Visible = True
        様070223.Enabled = True : 様070223.ForeColor = System.Drawing.Color.Black : 有無Y070223.Visible = True
        様070224F.Enabled = True : 様070224F.ForeColor = System.Drawing.Color.Black : 有無Y070224F.Visible = True
        様070224.Enabled = True : 様070224.ForeColor = System.Drawing.Color.Black : 有無Y070224.Visible = True
        様070225F.Enabled = True : 様070225F.ForeColor = System.Drawing.Color.Black : 有無Y070225F.Visible = True
        様070225.Enabled = True : 様070225.ForeColor = System.Drawing.Color.Black : 有無Y070225.Visible = True
        様070226F.Enabled = True : 様070226F.ForeColor = System.Drawing.Color.Black : 有無Y070226F.Visible = True
        様070226.Enabled = True : 様070226.ForeColor = System.Drawing.Color.Black : 有無Y070226.Visible = True
        様070227F.Enabled = True : 様070227F.ForeColor = System.Drawing.Color.Black : 有無Y070227F.Visible = True
        様070227.Enabled = True : 様070227.ForeColor = System.Drawing.Color.Black : 有無Y070227.Visible = True
        様070228F.Enabled = True : 様070228F.ForeColor = System.Drawing.Color.Black : 有無Y070228F.Visible = True
        様070228.Enabled = True : 様070228.ForeColor = System.Drawing.Color.Black : 有無Y070228.Visible = True
        様070229F.Enabled = True : 様070229F.ForeColor = System.Drawing.Color.Black : 有無Y070229F.Visible = True
        様070229.Enabled = True : 様070229.ForeColor = System.Drawing.Color.Black : 有無Y070229.Visible = True
        様07022AF.Enabled = True : 様07022AF.ForeColor = System.Drawing.Color.Black : 有無Y07022AF.Visible = True
        様07022A.Enabled = True : 様07022A.ForeColor = System.Drawing.Color.Black : 有無Y07022A.Visible = True
        一括処理.Enabled = True : 一括処理.ForeColor = System.Drawing.Color.Navy

        Dim i As Integer

        ' IDs are built with three digits, so i = 7 looks up "SEL_007". IDs that FindControl does
        ' not find are skipped. The loop does not run when 選択数 is below 1.
        For i = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Disables the same buttons as Prs_ボタンCtrlOn, turns their text gray and hides the 有無Y markers.
    ''' The SEL_nnn checkboxes are disabled too.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()
        様070221F.Enabled = False : 様070221F.ForeColor = System.Drawing.Color.Gray : 有無Y070221F.Visible = False
        様070221.Enabled = False : 様070221.ForeColor = System.Drawing.Color.Gray : 有無Y070221.Visible = False
        様070222F.Enabled = False : 様070222F.ForeColor = System.Drawing.Color.Gray : 有無Y070222F.Visible = False
        様070222.Enabled = False : 様070222.ForeColor = System.Drawing.Color.Gray : 有無Y070222.Visible = False
        様070223F.Enabled = False : 様070223F.ForeColor = System.Drawing.Color.Gray : 有無Y070223F.Visible = False
        様070223.Enabled = False : 様070223.ForeColor = System.Drawing.Color.Gray : 有無Y070223.Visible = False
        様070224F.Enabled = False : 様070224F.ForeColor = System.Drawing.Color.Gray : 有無Y070224F.Visible = False
        様070224.Enabled = False : 様070224.ForeColor = System.Drawing.Color.Gray : 有無Y070224.Visible = False
        様070225F.Enabled = False : 様070225F.ForeColor = System.Drawing.Color.Gray : 有無Y070225F.Visible = False
        様070225.Enabled = False : 様070225.ForeColor = System.Drawing.Color.Gray : 有無Y070225.Visible = False
        様070226F.Enabled = False : 様070226F.ForeColor = System.Drawing.Color.Gray : 有無Y070226F.Visible = False
        様070226.Enabled = False : 様070226.ForeColor = System.Drawing.Color.Gray : 有無Y070226.Visible = False
        様070227F.Enabled = False : 様070227F.ForeColor = System.Drawing.Color.Gray : 有無Y070227F.Visible = False
        様070227.Enabled = False : 様070227.ForeColor = System.Drawing.Color.Gray : 有無Y070227.Visible = False
        様070228F.Enabled = False : 様070228F.ForeColor = System.Drawing.Color.Gray : 有無Y070228F.Visible = False
        様070228.Enabled = False : 様070228.ForeColor = System.Drawing.Color.Gray : 有無Y070228.Visible = False
        様070229F.Enabled = False : 様070229F.ForeColor = System.Drawing.Color.Gray : 有無Y070229F.Visible = False
        様070229.Enabled = False : 様070229.ForeColor = System.Drawing.Color.Gray : 有無Y070229.Visible = False
        様07022AF.Enabled = False : 様07022AF.ForeColor = System.Drawing.Color.Gray : 有無Y07022AF.Visible = False
        様07022A.Enabled = False : 様07022A.ForeColor = System.Drawing.Color.Gray : 有無Y07022A.Visible = False
        一括処理.Enabled = False : 一括処理.ForeColor = System.Drawing.Color.Gray

        Dim i As Integer

        ' Walks the same SEL_001 to SEL_nnn range as Prs_ボタンCtrlOn, so both methods cover the same
        ' checkboxes.
        For i = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
                ' Disabled checkboxes are unchecked only while 処理4 is unchecked; when 処理4 is
                ' checked, existing selections are kept even though they can no longer be changed.
                If 処理4.Checked = False Then
                    CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If
            End If
        Next
    End Sub
End Class
