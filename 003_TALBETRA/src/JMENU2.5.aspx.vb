' Drives the status panel and the report-button menu of the JMENU2 page. Prs_状況Set looks up one
' row of 状況F by the year and the two codes held in the g-prefixed values, plus division J. It then
' applies a fixed precedence (completion flag over check flag over screen flag) to colour three 状況
' labels and two arrow labels, and records in g状況f which of stages 1 to 3 are reached. When no row
' exists, it first calls jan.JS作 for the same keys and then shows the starting state.
' Prs_ボタンCtrlOn turns on every report button, shows its matching 有無 control and enables the
' numbered SEL_ checkboxes.
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports TALBETRA.ClsGlobal
Imports TALBETRA.ClsGlobal.ClsExcel


Partial Public Class JMENU2
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Reads the status row and maps it onto the panel. The three flags are tested in order, so a
    ''' row with 完了f = 1 shows the completed layout whatever its other flags hold. Each handled
    ''' branch leaves through Exit Sub inside the Try, so the Finally block does the closing on
    ''' those paths.
    ''' </summary>
    Private Sub Prs_状況Set()
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained
        ' before disposing it.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        ' One connection object per call; Finally disposes it on every path, including the early
        ' exits and a failed connect.
        Dim cnDB As New OdbcDbIf
        ' Tracks whether the connection is still open. The early Exit Sub branches never reset it,
        ' so Finally sees True and disconnects. The normal path clears it right after
        ' disconnecting, so Finally does not disconnect a second time.
        Dim CnctFlg As Boolean = False

        '状況F読込み
        SQL = "Select"
        ' Every column is selected because the branches below read several by name: ﾁｪｯｸ日付,
        ' ﾁｪｯｸ時間, 印刷日付, 印刷時間, 完了f, ﾁｪｯｸf and 画面f.
        SQL &= " *"
        SQL &= " From 状況F"
        ' NENDO is compared as quoted text, while TCD and HCD below are concatenated without
        ' quotes. Those two values must therefore be plain numbers for the statement to parse; for
        ' example, values 5 and 7 produce "And TCD =5 And HCD =7".
        SQL &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        SQL &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        SQL &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The division is fixed to J, so this page only ever reads and creates the J row for a
        ' given year and code pair.
        SQL &= "   And DIV ='" & "J" & "'"
        ' Only the first matching row is used below; any further rows with the same keys are
        ' ignored.
        SQL &= ";"

        ' Clears all eleven slots, 0 through 10, before the lookup. This method only sets slots 1
        ' to 3, so any path that sets nothing leaves every flag at 0. Those paths are an
        ' exception, a failed create, or an unhandled 画面f value.
        For i As Integer = 0 To 10
            g状況f(i) = 0
        Next

        ' The Try covers the connect, the query and all of the painting, so a failure at any of
        ' those steps ends in the Catch below.
        Try
            ' CnctFlg is set only after Connect returns. A failed connect therefore reaches Catch
            ' with the flag still False, and Finally skips Disconnect.
            cnDB.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            CnctFlg = True
            ' An empty result is not treated as an error; HasRows below sends it to the branch
            ' that creates the status row.
            dr = cnDB.ExecuteSql2(SQL, -1)
            ' HasRows only reports whether rows exist and does not position the reader, which is
            ' why Read is still needed before any field is accessed.
            If dr.HasRows Then
                ' Positions the reader on the first row; every field read that follows comes from
                ' it.
                dr.Read()
                '***** チェック日時
                If IsDate(dr("ﾁｪｯｸ日付")) = True Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dr("ﾁｪｯｸ日付"), "yyyyMMdd").ToString()) & "年" & Format(dr("ﾁｪｯｸ日付"), "M月d日 ") & dr("ﾁｪｯｸ時間").ToString()
                Else : ﾁｪｯｸ日時.Text = ""
                End If
                '***** 印刷日時
                If IsDate(dr("印刷日付")) = True Then
                    印刷日時.Text = cm.GetWareki(Format(dr("印刷日付"), "yyyyMMdd").ToString()) & "年" & Format(dr("印刷日付"), "M月d日 ") & dr("印刷時間").ToString()
                Else : 印刷日時.Text = ""
                End If
                ' Highest precedence, the completed state. All three stages are marked reached.
                ' Labels 1 and 2 get the pale yellow background with dark red text, label 3 gets
                ' the sky blue background with blue text, and both arrows show ▼.
                If dr("完了f") = 1 Then
                    状況1.BackColor = Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(135, 206, 235)
                    状況1.ForeColor = Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Color.FromArgb(0, 0, 255)

                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"

                    ' Example: a row with 完了f = 1 gives g状況f(1), (2), (3) = 1, 1, 1, regardless of
                    ' what ﾁｪｯｸf and 画面f hold.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    ' Leaving here skips the Disconnect further down. Finally still runs, sees
                    ' CnctFlg True, disconnects and disposes the reader.
                    Exit Sub
                Else
                    ' Reached only when 完了f is not 1. In this layout labels 1 and 2 are sky blue
                    ' with blue text and label 3 is pale yellow with green text. The first arrow
                    ' reads OR and the second ▽.
                    If dr("ﾁｪｯｸf") = 1 Then
                        状況1.BackColor = Color.FromArgb(135, 206, 235)
                        状況2.BackColor = Color.FromArgb(135, 206, 235)
                        状況3.BackColor = Color.FromArgb(255, 237, 169)
                        状況1.ForeColor = Color.FromArgb(0, 0, 255)
                        状況2.ForeColor = Color.FromArgb(0, 0, 255)
                        状況3.ForeColor = Color.FromArgb(0, 128, 0)

                        矢1.BackColor = Color.FromArgb(255, 237, 169)
                        矢2.BackColor = Color.FromArgb(255, 237, 169)
                        矢1.ForeColor = Color.FromArgb(128, 0, 0)
                        矢2.ForeColor = Color.FromArgb(0, 128, 0)
                        矢1.Text = "OR"
                        矢2.Text = "▽"

                        ' Example: 完了f = 0 and ﾁｪｯｸf = 1 give g状況f(1), (2), (3) = 1, 1, 0.
                        g状況f(1) = 1
                        g状況f(2) = 1
                        g状況f(3) = 0
                        ' As with the completed branch, CnctFlg is still True here, so Finally
                        ' performs the disconnect.
                        Exit Sub
                    Else
                        ' VB's Or evaluates both sides, so 画面f is read twice. Only 0 and 1 are
                        ' handled. Any other value, with neither higher flag set, falls out of all
                        ' three branches: the labels keep whatever colours they already had, g状況f
                        ' stays all zero, and control continues to the Disconnect below.
                        If dr("画面f") = 1 Or dr("画面f") = 0 Then
                            状況1.BackColor = Color.FromArgb(135, 206, 235)
                            状況2.BackColor = Color.FromArgb(255, 237, 169)
                            状況3.BackColor = Color.FromArgb(255, 237, 169)
                            状況1.ForeColor = Color.FromArgb(0, 0, 255)
                            状況2.ForeColor = Color.FromArgb(0, 128, 0)
                            状況3.ForeColor = Color.FromArgb(0, 128, 0)

                            矢1.BackColor = Color.FromArgb(255, 237, 169)
                            矢2.BackColor = Color.FromArgb(255, 237, 169)
                            矢1.ForeColor = Color.FromArgb(0, 128, 0)
                            矢2.ForeColor = Color.FromArgb(0, 128, 0)
                            矢1.Text = "▽"
                            矢2.Text = "▽"

                            ' Example: 完了f = 0, ﾁｪｯｸf = 0 and 画面f = 0 or 1 give g状況f(1), (2), (3)
                            ' = 1, 0, 0, so only the first stage counts as reached.
                            g状況f(1) = 1
                            g状況f(2) = 0
                            g状況f(3) = 0
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' No status row exists for these keys, so JS作 is called with the same year and
                ' code values. A False result is reported as a failure to create the 状況ファイル.
                If jan.JS作(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
                    ' After the message the Sub leaves without painting the panel, so g状況f stays
                    ' all zero. Finally still runs and closes the connection because CnctFlg is
                    ' True.
                    JMsgBox("状況ファイル", "作成に失敗しました。")
                    Exit Sub
                End If
                状況1.BackColor = Color.FromArgb(135, 206, 235)
                状況2.BackColor = Color.FromArgb(255, 237, 169)
                状況3.BackColor = Color.FromArgb(255, 237, 169)
                状況1.ForeColor = Color.FromArgb(0, 0, 255)
                状況2.ForeColor = Color.FromArgb(0, 128, 0)
                状況3.ForeColor = Color.FromArgb(0, 128, 0)

                矢1.BackColor = Color.FromArgb(255, 237, 169)
                矢2.BackColor = Color.FromArgb(255, 237, 169)
                矢1.ForeColor = Color.FromArgb(0, 128, 0)
                矢2.ForeColor = Color.FromArgb(0, 128, 0)
                矢1.Text = "▽"
                矢2.Text = "▽"

                ' After a successful create, the panel shows the same starting layout as the 画面f
                ' branch without re-reading the table, giving g状況f(1), (2), (3) = 1, 0, 0.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
            End If
            ' Only paths that do not Exit Sub early reach this point: the create path and a 画面f
            ' value other than 0 or 1.
            cnDB.Disconnect()
            ' Cleared so that Finally does not disconnect a second time on this path.
            CnctFlg = False
            ' The reader is disposed on this normal path. Finally skips its own Dispose here
            ' because that one sits inside the CnctFlg test.
            dr.Dispose()
        Catch ex As Exception
            ' Any exception is shown in a message box titled 状況Set and is not rethrown. That
            ' includes one from Connect, from the query, or from reading or formatting a field.
            ' The caller continues with whatever g状況f holds.
            JMsgBox("状況Set", ex.Message)
        Finally
            ' Runs on every exit, including the early Exit Sub branches. The disconnect and reader
            ' disposal happen only while the connection is still flagged open, which is exactly
            ' the state those branches leave behind.
            If CnctFlg = True Then
                cnDB.Disconnect()
                ' dr can still be Nothing when ExecuteSql2 itself threw, hence the test before
                ' disposing.
                If dr IsNot Nothing Then dr.Dispose()
            End If
            ' The connection object is disposed on every path, whether or not Connect succeeded.
            cnDB.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Makes the whole report menu usable at once. Each listed button is enabled with black text
    ''' and its matching 有無 control is made visible. Then the batch button 一括処理 is enabled with navy
    ''' text, and the numbered checkboxes are enabled. Nothing here disables or hides any control,
    ''' so calling it a second time leaves the page as it was.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()

        様03.Enabled = True
        様03.ForeColor = System.Drawing.Color.Black
        有無Y03.Visible = True
        様04.Enabled = True
        様04.ForeColor = System.Drawing.Color.Black
        有無Y04.Visible = True
        年B.Enabled = True
        年B.ForeColor = System.Drawing.Color.Black
        有無NB.Visible = True
        年C1.Enabled = True
        年C1.ForeColor = System.Drawing.Color.Black
        有無NC1.Visible = True
        年C2.Enabled = True
        年C2.ForeColor = System.Drawing.Color.Black
        有無NC2.Visible = True
        年C3.Enabled = True
        年C3.ForeColor = System.Drawing.Color.Black
        有無NC3.Visible = True
        年CB.Enabled = True
        年CB.ForeColor = System.Drawing.Color.Black
        有無NCB.Visible = True
        年G.Enabled = True
        年G.ForeColor = System.Drawing.Color.Black
        有無NG.Visible = True

        様0500.Enabled = True
        様0500.ForeColor = System.Drawing.Color.Black
        有無Y0500.Visible = True
        様0500H.Enabled = True
        様0500H.ForeColor = System.Drawing.Color.Black
        有無Y0500H.Visible = True
        様0501.Enabled = True
        様0501.ForeColor = System.Drawing.Color.Black
        有無Y0501.Visible = True
        様0501H.Enabled = True
        様0501H.ForeColor = System.Drawing.Color.Black
        有無Y0501H.Visible = True
        様0502.Enabled = True
        様0502.ForeColor = System.Drawing.Color.Black
        有無Y0502.Visible = True
        様0502H.Enabled = True
        様0502H.ForeColor = System.Drawing.Color.Black
        有無Y0502H.Visible = True

        '療養費往診の追加
        様070110F.Enabled = True
        様070110F.ForeColor = System.Drawing.Color.Black
        有無Y070110F.Visible = True
        様070110FZ.Enabled = True
        様070110FZ.ForeColor = System.Drawing.Color.Black
        有無Y070110FZ.Visible = True

        様070110.Enabled = True
        様070110.ForeColor = System.Drawing.Color.Black
        有無Y070110.Visible = True
        '*********************************************************
        様07011K.Enabled = True
        様07011K.ForeColor = System.Drawing.Color.Black
        有無Y07011K.Visible = True
        '*********************************************************
        様070130F.Enabled = True
        様070130F.ForeColor = System.Drawing.Color.Black
        有無Y070130F.Visible = True
        '*********************************************************
        様070130.Enabled = True
        様070130.ForeColor = System.Drawing.Color.Black
        有無Y070130.Visible = True
        '*********************************************************
        '療養費　新規追加　訪問看護
        様070150F.Enabled = True
        様070150F.ForeColor = System.Drawing.Color.Black
        有無Y070150F.Visible = True
        様070150.Enabled = True
        様070150.ForeColor = System.Drawing.Color.Black
        有無Y070150.Visible = True
        '訪マッサージの追加
        様070160F.Enabled = True
        様070160F.ForeColor = System.Drawing.Color.Black
        有無Y070160F.Visible = True
        様070160.Enabled = True
        様070160.ForeColor = System.Drawing.Color.Black
        有無Y070160.Visible = True

        様070210F.Enabled = True
        様070210F.ForeColor = System.Drawing.Color.Black
        有無Y070210F.Visible = True
        '*********************************************************
        様070210FZ.Enabled = True
        様070210FZ.ForeColor = System.Drawing.Color.Black
        有無Y070210FZ.Visible = True
        '*********************************************************
        様070210.Enabled = True
        様070210.ForeColor = System.Drawing.Color.Black
        有無Y070210.Visible = True
        '*********************************************************
        様07021K.Enabled = True
        様07021K.ForeColor = System.Drawing.Color.Black
        有無Y07021K.Visible = True
        '*********************************************************
        様070220F.Enabled = True
        様070220F.ForeColor = System.Drawing.Color.Black
        有無Y070220F.Visible = True
        '*********************************************************
        様070220.Enabled = True
        様070220.ForeColor = System.Drawing.Color.Black
        有無Y070220.Visible = True
        '*********************************************************
        様07022K.Enabled = True
        様07022K.ForeColor = System.Drawing.Color.Black
        有無Y07022K.Visible = True
        '*********************************************************
        様070230F.Enabled = True
        様070230F.ForeColor = System.Drawing.Color.Black
        有無Y070230F.Visible = True
        '*********************************************************
        様070230.Enabled = True
        様070230.ForeColor = System.Drawing.Color.Black
        有無Y070230.Visible = True
        '*********************************************************

        様070240F.Enabled = True
        様070240F.ForeColor = System.Drawing.Color.Black
        有無Y070240F.Visible = True
        '*********************************************************
        様070240.Enabled = True
        様070240.ForeColor = System.Drawing.Color.Black
        有無Y070240.Visible = True
        '*********************************************************
        様070250F.Enabled = True
        様070250F.ForeColor = System.Drawing.Color.Black
        有無Y070250F.Visible = True
        '*********************************************************
        様070250.Enabled = True
        様070250.ForeColor = System.Drawing.Color.Black
        有無Y070250.Visible = True
        '*********************************************************
        様070260F.Enabled = True
        様070260F.ForeColor = System.Drawing.Color.Black
        有無Y070260F.Visible = True
        '*********************************************************
        様070260.Enabled = True
        様070260.ForeColor = System.Drawing.Color.Black
        有無Y070260.Visible = True
        '*********************************************************

        様070310F.Enabled = True
        様070310F.ForeColor = System.Drawing.Color.Black
        有無Y070310F.Visible = True
        '*********************************************************
        様070310.Enabled = True
        様070310.ForeColor = System.Drawing.Color.Black
        有無Y070310.Visible = True
        '*********************************************************
        様07031K.Enabled = True
        様07031K.ForeColor = System.Drawing.Color.Black
        有無Y07031K.Visible = True
        '*********************************************************
        様070320F.Enabled = True
        様070320F.ForeColor = System.Drawing.Color.Black
        有無Y070320F.Visible = True
        '*********************************************************
        様070320.Enabled = True
        様070320.ForeColor = System.Drawing.Color.Black
        有無Y070320.Visible = True
        '*********************************************************
        様07032K.Enabled = True
        様07032K.ForeColor = System.Drawing.Color.Black
        有無Y07032K.Visible = True
        '*********************************************************
        様070330F.Enabled = True
        様070330F.ForeColor = System.Drawing.Color.Black
        有無Y070330F.Visible = True
        '*********************************************************
        様070330.Enabled = True
        様070330.ForeColor = System.Drawing.Color.Black
        有無Y070330.Visible = True
        '*********************************************************
        '療養費　新規追加　マッサージにホルダーを追加
        様070340F.Enabled = True
        様070340F.ForeColor = System.Drawing.Color.Black
        有無Y070340F.Visible = True
        様070340.Enabled = True
        様070340.ForeColor = System.Drawing.Color.Black
        有無Y070340.Visible = True
        '*********************************************************
        様070350F.Enabled = True
        様070350F.ForeColor = System.Drawing.Color.Black
        有無Y070350F.Visible = True
        '*********************************************************
        様070350.Enabled = True
        様070350.ForeColor = System.Drawing.Color.Black
        有無Y070350.Visible = True
        '*********************************************************
        様070360F.Enabled = True
        様070360F.ForeColor = System.Drawing.Color.Black
        有無Y070360F.Visible = True
        '*********************************************************
        様070360.Enabled = True
        様070360.ForeColor = System.Drawing.Color.Black
        有無Y070360.Visible = True
        '*********************************************************

        様070410F.Enabled = True
        様070410F.ForeColor = System.Drawing.Color.Black
        有無Y070410F.Visible = True
        '*********************************************************
        様070410.Enabled = True
        様070410.ForeColor = System.Drawing.Color.Black
        有無Y070410.Visible = True
        '*********************************************************
        様07041K.Enabled = True
        様07041K.ForeColor = System.Drawing.Color.Black
        有無Y07041K.Visible = True
        '*********************************************************
        様070430F.Enabled = True
        様070430F.ForeColor = System.Drawing.Color.Black
        有無Y070430F.Visible = True
        '*********************************************************
        様070430.Enabled = True
        様070430.ForeColor = System.Drawing.Color.Black
        有無Y070430.Visible = True
        '*********************************************************

        様070450F.Enabled = True
        様070450F.ForeColor = System.Drawing.Color.Black
        有無Y070450F.Visible = True
        '*********************************************************
        様070450.Enabled = True
        様070450.ForeColor = System.Drawing.Color.Black
        有無Y070450.Visible = True
        '*********************************************************

        様070460F.Enabled = True
        様070460F.ForeColor = System.Drawing.Color.Black
        有無Y070460F.Visible = True
        '*********************************************************
        様070460.Enabled = True
        様070460.ForeColor = System.Drawing.Color.Black
        有無Y070460.Visible = True
        '*********************************************************

        様080100F.Enabled = True
        様080100F.ForeColor = System.Drawing.Color.Black
        有無Y080100F.Visible = True
        '*********************************************************
        様080100.Enabled = True
        様080100.ForeColor = System.Drawing.Color.Black
        有無Y080100.Visible = True
        '*********************************************************

        様080210F.Enabled = True
        様080210F.ForeColor = System.Drawing.Color.Black
        有無Y080210F.Visible = True
        '*********************************************************
        様080210FZ.Enabled = True
        様080210FZ.ForeColor = System.Drawing.Color.Black
        有無Y080210FZ.Visible = True
        '*********************************************************
        様080210.Enabled = True
        様080210.ForeColor = System.Drawing.Color.Black
        有無Y080210.Visible = True
        '*********************************************************
        様080220F.Enabled = True
        様080220F.ForeColor = System.Drawing.Color.Black
        有無Y080220F.Visible = True
        '*********************************************************
        様080220.Enabled = True
        様080220.ForeColor = System.Drawing.Color.Black
        有無Y080220.Visible = True
        '*********************************************************

        '柔道整復療養費
        様080310F.Enabled = True
        様080310F.ForeColor = System.Drawing.Color.Black
        有無Y080310F.Visible = True
        '*********************************************************
        様080310.Enabled = True
        様080310.ForeColor = System.Drawing.Color.Black
        有無Y080310.Visible = True
        '*********************************************************
        様080320F.Enabled = True
        様080320F.ForeColor = System.Drawing.Color.Black
        有無Y080320F.Visible = True
        '*********************************************************
        様080320.Enabled = True
        様080320.ForeColor = System.Drawing.Color.Black
        有無Y080320.Visible = True
        '*********************************************************

        '計数表
        様080400F.Enabled = True
        様080400F.ForeColor = System.Drawing.Color.Black
        有無Y080400F.Visible = True
        '*********************************************************
        様080400.Enabled = True
        様080400.ForeColor = System.Drawing.Color.Black
        有無Y080400.Visible = True
        '*********************************************************

        様060010.Enabled = True
        様060010.ForeColor = System.Drawing.Color.Black
        有無Y060010.Visible = True
        '*********************************************************
        様060010Z.Enabled = True
        様060010Z.ForeColor = System.Drawing.Color.Black
        有無Y060010Z.Visible = True
        '*********************************************************

        様060020.Enabled = True
        様060020.ForeColor = System.Drawing.Color.Black
        有無Y060020.Visible = True
        様060030.Enabled = True
        様060030.ForeColor = System.Drawing.Color.Black
        有無Y060030.Visible = True
        様060040.Enabled = True
        様060040.ForeColor = System.Drawing.Color.Black
        有無Y060040.Visible = True
        様060050.Enabled = True
        様060050.ForeColor = System.Drawing.Color.Black
        有無Y060050.Visible = True
        様060060.Enabled = True
        様060060.ForeColor = System.Drawing.Color.Black
        有無Y060060.Visible = True
        様0600B0.Enabled = True
        様0600B0.ForeColor = System.Drawing.Color.Black
        有無Y0600B0.Visible = True
        様060110.Enabled = True
        様060110.ForeColor = System.Drawing.Color.Black
        有無Y060110.Visible = True
        '*********************************************************
        様060110Z.Enabled = True
        様060110Z.ForeColor = System.Drawing.Color.Black
        有無Y060110Z.Visible = True
        '*********************************************************

        様060111.Enabled = True
        様060111.ForeColor = System.Drawing.Color.Black
        有無Y060111.Visible = True
        '*********************************************************
        様060111Z.Enabled = True
        様060111Z.ForeColor = System.Drawing.Color.Black
        有無Y060111Z.Visible = True
        '*********************************************************

        様060112.Enabled = True
        様060112.ForeColor = System.Drawing.Color.Black
        有無Y060112.Visible = True
        '*********************************************************
        様060112Z.Enabled = True
        様060112Z.ForeColor = System.Drawing.Color.Black
        有無Y060112Z.Visible = True
        '*********************************************************

        様060113.Enabled = True
        様060113.ForeColor = System.Drawing.Color.Black
        有無Y060113.Visible = True
        '*********************************************************
        様060113Z.Enabled = True
        様060113Z.ForeColor = System.Drawing.Color.Black
        有無Y060113Z.Visible = True
        '*********************************************************
        様060114.Enabled = True
        様060114.ForeColor = System.Drawing.Color.Black
        有無Y060114.Visible = True
        '*********************************************************
        様060114Z.Enabled = True
        様060114Z.ForeColor = System.Drawing.Color.Black
        有無Y060114Z.Visible = True
        '*********************************************************
        様060120.Enabled = True
        様060120.ForeColor = System.Drawing.Color.Black
        有無Y060120.Visible = True
        '*********************************************************
        様060121.Enabled = True
        様060121.ForeColor = System.Drawing.Color.Black
        有無Y060121.Visible = True
        '*********************************************************
        様060122.Enabled = True
        様060122.ForeColor = System.Drawing.Color.Black
        有無Y060122.Visible = True
        '*********************************************************
        様060123.Enabled = True
        様060123.ForeColor = System.Drawing.Color.Black
        有無Y060123.Visible = True
        '*********************************************************
        様060124.Enabled = True
        様060124.ForeColor = System.Drawing.Color.Black
        有無Y060124.Visible = True
        '*********************************************************
        様060210.Enabled = True
        様060210.ForeColor = System.Drawing.Color.Black
        有無Y060210.Visible = True

        様060210Z.Enabled = True
        様060210Z.ForeColor = System.Drawing.Color.Black
        有無Y060210Z.Visible = True

        様060220.Enabled = True
        様060220.ForeColor = System.Drawing.Color.Black
        有無Y060220.Visible = True
        様060310.Enabled = True
        様060310.ForeColor = System.Drawing.Color.Black
        有無Y060310.Visible = True
        様060310Z.Enabled = True
        様060310Z.ForeColor = System.Drawing.Color.Black
        有無Y060310Z.Visible = True
        様060320.Enabled = True
        様060320.ForeColor = System.Drawing.Color.Black
        有無Y060320.Visible = True
        様060400.Enabled = True
        様060400.ForeColor = System.Drawing.Color.Black
        有無Y060400.Visible = True

        様090010.Enabled = True
        様090010.ForeColor = System.Drawing.Color.Black
        有無Y090010.Visible = True
        様090020.Enabled = True
        様090020.ForeColor = System.Drawing.Color.Black
        有無Y090020.Visible = True
        様090030.Enabled = True
        様090030.ForeColor = System.Drawing.Color.Black
        有無Y090030.Visible = True
        様090040.Enabled = True
        様090040.ForeColor = System.Drawing.Color.Black
        有無Y090040.Visible = True
        様090050.Enabled = True
        様090050.ForeColor = System.Drawing.Color.Black
        有無Y090050.Visible = True
        様090060.Enabled = True
        様090060.ForeColor = System.Drawing.Color.Black
        有無Y090060.Visible = True

        様090110.Enabled = True
        様090110.ForeColor = System.Drawing.Color.Black
        有無Y090110.Visible = True
        様090111.Enabled = True
        様090111.ForeColor = System.Drawing.Color.Black
        有無Y090111.Visible = True
        様090112.Enabled = True
        様090112.ForeColor = System.Drawing.Color.Black
        有無Y090112.Visible = True
        様090120.Enabled = True
        様090120.ForeColor = System.Drawing.Color.Black
        有無Y090120.Visible = True
        様090121.Enabled = True
        様090121.ForeColor = System.Drawing.Color.Black
        有無Y090121.Visible = True
        様090122.Enabled = True
        様090122.ForeColor = System.Drawing.Color.Black
        有無Y090122.Visible = True
        様090210.Enabled = True
        様090210.ForeColor = System.Drawing.Color.Black
        有無Y090210.Visible = True
        様090220.Enabled = True
        様090220.ForeColor = System.Drawing.Color.Black
        有無Y090220.Visible = True

        様10.Enabled = True
        様10.ForeColor = System.Drawing.Color.Black
        有無Y10.Visible = True
        様1101.Enabled = True
        様1101.ForeColor = System.Drawing.Color.Black
        有無Y1101.Visible = True
        様1102.Enabled = True
        様1102.ForeColor = System.Drawing.Color.Black
        有無Y1102.Visible = True
        様21.Enabled = True
        様21.ForeColor = System.Drawing.Color.Black
        有無Y21.Visible = True
        様0100.Enabled = True
        様0100.ForeColor = System.Drawing.Color.Black
        有無Y0100.Visible = True
        様0102.Enabled = True
        様0102.ForeColor = System.Drawing.Color.Black
        有無Y0102.Visible = True
        '*****
        交0404.Enabled = True
        交0404.ForeColor = System.Drawing.Color.Black
        有無K0404.Visible = True
        交0404B.Enabled = True
        交0404B.ForeColor = System.Drawing.Color.Black
        有無K0404B.Visible = True
        交0405.Enabled = True
        交0405.ForeColor = System.Drawing.Color.Black
        有無K0405.Visible = True
        交0405B.Enabled = True
        交0405B.ForeColor = System.Drawing.Color.Black
        有無K0405B.Visible = True

        一括処理.Enabled = True
        一括処理.ForeColor = System.Drawing.Color.Navy

        ' Checkboxes are found by IDs built from a three-digit padded counter; with 選択数 = 3 the
        ' loop looks up SEL_001, SEL_002 and SEL_003. A 選択数 of 0 or less skips the loop entirely.
        For lp As Integer = 1 To 選択数
            ' Page.FindControl searches the page's own naming container, so an ID not found there
            ' is skipped by the Nothing test instead of failing. DirectCast raises
            ' InvalidCastException if a control with that ID exists but is not a CheckBox.
            If DirectCast(Me.Page.FindControl("SEL_" & lp.ToString("000")), CheckBox) IsNot Nothing Then
                ' The control is looked up a second time by the same ID and then enabled.
                DirectCast(Me.Page.FindControl("SEL_" & lp.ToString("000")), CheckBox).Enabled = True
            End If
        Next



    End Sub

End Class
