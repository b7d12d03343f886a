' Sets up the menu page's form buttons and runs the action chosen for the form 様式７－２（２－１） and its
' 附表. Whenever a mode option 処理1 to 処理6, the 複保 option or the insurer number HCD changes,
' Prs_ボタンCtrl works out which 様 buttons, SEL_ checkboxes and 有無 markers are enabled, visible or
' coloured. It does this from the mode, gLock, gJizen, the insurer number range and the flag
' arrays g有無f2 and g有無f3. Prs_ボタンCtrlFk does the same layout for multi-insurer work after setting
' every flag on. When one of the two form buttons is clicked, its handler acts on the checked
' mode: for 処理2 it recalculates through mae and kou and then redirects, for 処理4 it prints, for 処理5
' it writes a CSV, and for 処理6 it opens a formula PDF. The insurer number lives in the page global
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and is copied into the session parameters.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class JMENU1_K722
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Called again on every mode change, 複保 change and insurer change. It first hands off to
    ''' Prs_ボタンCtrlOff and Prs_ClientCtrl, then turns controls on in layers. Later layers only add
    ''' to what earlier ones enabled, apart from colour: a blue from gJizen can replace a black set
    ''' above it.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()

        Prs_ボタンCtrlOff()

        Prs_ClientCtrl()


        ' Fills an empty insurer box from the page global. This also covers the box that
        ' Prs_ボタンCtrlFk clears, so running this method after it puts the single insurer number and
        ' name back.
        If HCD.Text = "" Then
            ' The number is padded to three digits, so insurer 7 shows as "007". That padded text
            ' is also what goes into the lookup filter on the next line.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' Looks up the name column HNM in 保険者マスタ, filtering on the padded insurer number and
            ' the prefecture number gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' The 有無 markers are handled only when 複保 is unchecked. This method only sets them
        ' visible; it never hides them.
        If 複保.Checked = True Then
        Else
            ' The range check is inclusive at both ends, StHcd組 through 887. The click handlers
            ' pass the same two bounds to JIS前07 and JS印.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                有無Y070221F.Visible = True
                有無Y070221.Visible = True
                有無Y070222F.Visible = True
                有無Y070222.Visible = True
                有無Y070223F.Visible = True
                有無Y070223.Visible = True
                有無Y070224F.Visible = True
                有無Y070224.Visible = True
                有無Y070225F.Visible = True
                有無Y070225.Visible = True
                有無Y070226F.Visible = True
                有無Y070226.Visible = True
                有無Y070227F.Visible = True
                有無Y070227.Visible = True
                有無Y070228F.Visible = True
                有無Y070228.Visible = True
                有無Y070229F.Visible = True
                有無Y070229.Visible = True
                有無Y07022AF.Visible = True
                有無Y07022A.Visible = True
            End If
        End If


        ' When input is unlocked, or in formula-display mode, all twenty 様 buttons are enabled in
        ' black, as long as the insurer is in range. The g有無 flags play no part here.
        If (処理2.Checked = True And gLock = 0) Or 処理6.Checked = True Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                様070221F.Enabled = True
                様070221F.ForeColor = Drawing.Color.Black
                様070221.Enabled = True
                様070221.ForeColor = Drawing.Color.Black
                様070222F.Enabled = True
                様070222F.ForeColor = Drawing.Color.Black
                様070222.Enabled = True
                様070222.ForeColor = Drawing.Color.Black
                様070223F.Enabled = True
                様070223F.ForeColor = Drawing.Color.Black
                様070223.Enabled = True
                様070223.ForeColor = Drawing.Color.Black
                様070224F.Enabled = True
                様070224F.ForeColor = Drawing.Color.Black
                様070224.Enabled = True
                様070224.ForeColor = Drawing.Color.Black
                様070225F.Enabled = True
                様070225F.ForeColor = Drawing.Color.Black
                様070225.Enabled = True
                様070225.ForeColor = Drawing.Color.Black
                様070226F.Enabled = True
                様070226F.ForeColor = Drawing.Color.Black
                様070226.Enabled = True
                様070226.ForeColor = Drawing.Color.Black
                様070227F.Enabled = True
                様070227F.ForeColor = Drawing.Color.Black
                様070227.Enabled = True
                様070227.ForeColor = Drawing.Color.Black
                様070228F.Enabled = True
                様070228F.ForeColor = Drawing.Color.Black
                様070228.Enabled = True
                様070228.ForeColor = Drawing.Color.Black
                様070229F.Enabled = True
                様070229F.ForeColor = Drawing.Color.Black
                様070229.Enabled = True
                様070229.ForeColor = Drawing.Color.Black
                様07022AF.Enabled = True
                様07022AF.ForeColor = Drawing.Color.Black
                様07022A.Enabled = True
                様07022A.ForeColor = Drawing.Color.Black
                ' gJizen = 1 recolours every button enabled just above to blue. Their Enabled
                ' state stays as it is.
                If gJizen = 1 Then
                    様070221F.ForeColor = Drawing.Color.Blue
                    様070221.ForeColor = Drawing.Color.Blue
                    様070222F.ForeColor = Drawing.Color.Blue
                    様070222.ForeColor = Drawing.Color.Blue
                    様070223F.ForeColor = Drawing.Color.Blue
                    様070223.ForeColor = Drawing.Color.Blue
                    様070224F.ForeColor = Drawing.Color.Blue
                    様070224.ForeColor = Drawing.Color.Blue
                    様070225F.ForeColor = Drawing.Color.Blue
                    様070225.ForeColor = Drawing.Color.Blue
                    様070226F.ForeColor = Drawing.Color.Blue
                    様070226.ForeColor = Drawing.Color.Blue
                    様070227F.ForeColor = Drawing.Color.Blue
                    様070227.ForeColor = Drawing.Color.Blue
                    様070228F.ForeColor = Drawing.Color.Blue
                    様070228.ForeColor = Drawing.Color.Blue
                    様070229F.ForeColor = Drawing.Color.Blue
                    様070229.ForeColor = Drawing.Color.Blue
                    様07022AF.ForeColor = Drawing.Color.Blue
                    様07022A.ForeColor = Drawing.Color.Blue
                End If
            End If
        End If

        ' Print, CSV and locked input enable each button only when its own flag is 1. Unlike the
        ' branch above, this branch applies no insurer range check.
        If 処理4.Checked = True Or 処理5.Checked = True Or (処理2.Checked = True And gLock = 1) Then
            ' Each button is tied to one flag slot and, under 処理4, to one selection checkbox. For
            ' example, g有無f2(29) goes with 様070221F and SEL_058, and g有無f2(30) goes with 様070221
            ' and SEL_059. These numbers match the PriSelSet(58) and PriSelSet(59) calls in the
            ' click handlers below. The g有無f3 slots 30 to 35 map to SEL_208 to SEL_213.
            If g有無f2(29) = 1 Then
                様070221F.Enabled = True
                様070221F.ForeColor = Drawing.Color.Black
                ' Selection checkboxes are enabled only in print mode. In CSV mode or locked
                ' input, the buttons light up but their checkboxes stay as they were.
                If 処理4.Checked = True Then
                    SEL_058.Enabled = True
                End If
            End If
            If g有無f2(30) = 1 Then
                様070221.Enabled = True
                様070221.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_059.Enabled = True
                End If
            End If
            If g有無f2(31) = 1 Then
                様070222F.Enabled = True
                様070222F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_060.Enabled = True
                End If
            End If
            If g有無f2(32) = 1 Then
                様070222.Enabled = True
                様070222.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_061.Enabled = True
                End If
            End If
            If g有無f2(55) = 1 Then
                様070223F.Enabled = True
                様070223F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_062.Enabled = True
                End If
            End If
            If g有無f2(56) = 1 Then
                様070223.Enabled = True
                様070223.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_063.Enabled = True
                End If
            End If
            If g有無f2(71) = 1 Then
                様070224F.Enabled = True
                様070224F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_064.Enabled = True
                End If
            End If
            If g有無f2(72) = 1 Then
                様070224.Enabled = True
                様070224.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_065.Enabled = True
                End If
            End If
            If g有無f2(84) = 1 Then
                様070225F.Enabled = True
                様070225F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_066.Enabled = True
                End If
            End If
            If g有無f2(85) = 1 Then
                様070225.Enabled = True
                様070225.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_067.Enabled = True
                End If
            End If
            If g有無f3(6) = 1 Then
                様070226F.Enabled = True
                様070226F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_068.Enabled = True
                End If
            End If
            If g有無f3(7) = 1 Then
                様070226.Enabled = True
                様070226.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_069.Enabled = True
                End If
            End If
            If g有無f3(30) = 1 Then
                様070227F.Enabled = True
                様070227F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_208.Enabled = True
                End If
            End If
            If g有無f3(31) = 1 Then
                様070227.Enabled = True
                様070227.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_209.Enabled = True
                End If
            End If
            If g有無f3(32) = 1 Then
                様070228F.Enabled = True
                様070228F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_210.Enabled = True
                End If
            End If
            If g有無f3(33) = 1 Then
                様070228.Enabled = True
                様070228.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_211.Enabled = True
                End If
            End If
            If g有無f3(34) = 1 Then
                様070229F.Enabled = True
                様070229F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_212.Enabled = True
                End If
            End If
            If g有無f3(35) = 1 Then
                様070229.Enabled = True
                様070229.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_213.Enabled = True
                End If
            End If
            If g有無f3(65) = 1 Then
                様07022AF.Enabled = True
                様07022AF.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_243.Enabled = True
                End If
            End If
            If g有無f3(66) = 1 Then
                様07022A.Enabled = True
                様07022A.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_244.Enabled = True
                End If
            End If

            ' Unticks every selection checkbox that is still disabled, so a tick left over from an
            ' earlier mode or insurer cannot carry into a print. The name is built by padding the
            ' counter, so 58 gives "SEL_058". Numbers that have no control on the page are skipped
            ' by the Nothing check.
            For wRecCnt As Integer = 1 To 選択数
                If CType(Page.FindControl("SEL_" & wRecCnt.ToString("000")), CheckBox) IsNot Nothing Then
                    If CType(Page.FindControl("SEL_" & wRecCnt.ToString("000")), CheckBox).Enabled = False Then
                        CType(Page.FindControl("SEL_" & wRecCnt.ToString("000")), CheckBox).Checked = False
                    End If
                End If
            Next

            ' Only flagged buttons turn blue, using the same flag tests as above, so the blue set
            ' matches the enabled set.
            If gJizen = 1 Then
                If g有無f2(29) = 1 Then
                    様070221F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(30) = 1 Then
                    様070221.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(31) = 1 Then
                    様070222F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(32) = 1 Then
                    様070222.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(55) = 1 Then
                    様070223F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(56) = 1 Then
                    様070223.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(71) = 1 Then
                    様070224F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(72) = 1 Then
                    様070224.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(84) = 1 Then
                    様070225F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(85) = 1 Then
                    様070225.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(6) = 1 Then
                    様070226F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(7) = 1 Then
                    様070226.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(30) = 1 Then
                    様070227F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(31) = 1 Then
                    様070227.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(32) = 1 Then
                    様070228F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(33) = 1 Then
                    様070228.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(34) = 1 Then
                    様070229F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(35) = 1 Then
                    様070229.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(65) = 1 Then
                    様07022AF.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(66) = 1 Then
                    様07022A.ForeColor = Drawing.Color.Blue
                End If
            End If
        End If

        ' The batch button is enabled for unlocked 処理1 or 処理3, and for 処理4 whether locked or not.
        ' This method never disables it.
        If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If

        ' The business-name setting control is shown only while gLock is 0.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If

        ' gopt2 is compared as the string "1", so a value such as "01" or " 1" leaves the label
        ' visible.
        If gopt2 = "1" Then
            lbl報告.Visible = False
        Else
            lbl報告.Visible = True
        End If

        ' The batch button's caption switches to 選択処理 when SelStatus reports true. Otherwise it
        ' reads 一括処理.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub
    ''' <summary>
    ''' Multi-insurer version of the layout. It does not call Prs_ボタンCtrlOff or Prs_ClientCtrl, and
    ''' it has no checkbox-clearing loop. It enables controls only on top of whatever state the page
    ''' already has.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()

        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Drawing.Color.Green

        ' The insurer box is locked with a pale yellow background and emptied, and the name box
        ' shows a fixed caption instead of a looked-up name.
        HCD.Enabled = False
        HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
        HCD.Text = ""
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        ' Every flag slot from 1 to 99 in all three arrays is set to 1. Slot 0 is left as it was.
        ' Because every slot tested below lies in this range, each flag check in this method
        ' passes, and the mode alone decides what is enabled.
        For i = 1 To 99
            g有無f1(i) = 1
            g有無f2(i) = 1
            g有無f3(i) = 1
        Next

        ' This condition includes 処理6 but leaves out 処理2, whereas Prs_ボタンCtrl's flag branch does
        ' the reverse for 処理6.
        If (処理4.Checked = True Or 処理5.Checked = True Or 処理6.Checked = True) Then
            If g有無f2(29) = 1 Then
                様070221F.Enabled = True
                様070221F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_058.Enabled = True
                End If
            End If
            If g有無f2(30) = 1 Then
                様070221.Enabled = True
                様070221.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_059.Enabled = True
                End If
            End If
            If g有無f2(31) = 1 Then
                様070222F.Enabled = True
                様070222F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_060.Enabled = True
                End If
            End If
            If g有無f2(32) = 1 Then
                様070222.Enabled = True
                様070222.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_061.Enabled = True
                End If
            End If
            If g有無f2(55) = 1 Then
                様070223F.Enabled = True
                様070223F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_062.Enabled = True
                End If
            End If
            If g有無f2(56) = 1 Then
                様070223.Enabled = True
                様070223.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_063.Enabled = True
                End If
            End If
            If g有無f2(71) = 1 Then
                様070224F.Enabled = True
                様070224F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_064.Enabled = True
                End If
            End If
            If g有無f2(72) = 1 Then
                様070224.Enabled = True
                様070224.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_065.Enabled = True
                End If
            End If
            If g有無f2(84) = 1 Then
                様070225F.Enabled = True
                様070225F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_066.Enabled = True
                End If
            End If
            If g有無f2(85) = 1 Then
                様070225.Enabled = True
                様070225.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_067.Enabled = True
                End If
            End If
            If g有無f3(6) = 1 Then
                様070226F.Enabled = True
                様070226F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_068.Enabled = True
                End If
            End If
            If g有無f3(7) = 1 Then
                様070226.Enabled = True
                様070226.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_069.Enabled = True
                End If
            End If
            If g有無f3(30) = 1 Then
                様070227F.Enabled = True
                様070227F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_208.Enabled = True
                End If
            End If
            If g有無f3(31) = 1 Then
                様070227.Enabled = True
                様070227.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_209.Enabled = True
                End If
            End If
            If g有無f3(32) = 1 Then
                様070228F.Enabled = True
                様070228F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_210.Enabled = True
                End If
            End If
            If g有無f3(33) = 1 Then
                様070228.Enabled = True
                様070228.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_211.Enabled = True
                End If
            End If
            If g有無f3(34) = 1 Then
                様070229F.Enabled = True
                様070229F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_212.Enabled = True
                End If
            End If
            If g有無f3(35) = 1 Then
                様070229.Enabled = True
                様070229.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_213.Enabled = True
                End If
            End If
            If g有無f3(65) = 1 Then
                様07022AF.Enabled = True
                様07022AF.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_243.Enabled = True
                End If
            End If
            If g有無f3(66) = 1 Then
                様07022A.Enabled = True
                様07022A.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_244.Enabled = True
                End If
            End If

            ' With every flag at 1, gJizen = 1 turns all twenty buttons blue.
            If gJizen = 1 Then
                If g有無f2(29) = 1 Then
                    様070221F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(30) = 1 Then
                    様070221.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(31) = 1 Then
                    様070222F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(32) = 1 Then
                    様070222.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(55) = 1 Then
                    様070223F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(56) = 1 Then
                    様070223.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(71) = 1 Then
                    様070224F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(72) = 1 Then
                    様070224.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(84) = 1 Then
                    様070225F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(85) = 1 Then
                    様070225.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(6) = 1 Then
                    様070226F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(7) = 1 Then
                    様070226.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(30) = 1 Then
                    様070227F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(31) = 1 Then
                    様070227.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(32) = 1 Then
                    様070228F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(33) = 1 Then
                    様070228.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(34) = 1 Then
                    様070229F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(35) = 1 Then
                    様070229.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(65) = 1 Then
                    様07022AF.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(66) = 1 Then
                    様07022A.ForeColor = Drawing.Color.Blue
                End If
            End If
        End If

        ' The same batch-button and business-name rules as in Prs_ボタンCtrl follow, so both layouts
        ' agree on these two controls.
        If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If

        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Each mode option and the 複保 option re-run the full single-insurer layout on change. Toggling
    ''' 複保 reruns Prs_ボタンCtrl rather than Prs_ボタンCtrlFk.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理1.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理2.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理3.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理4.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理5.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理6.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' Prs_ボタンCtrl reads 複保.Checked to decide whether to show the 有無 markers, so this handler is
    ''' what brings them up when 複保 is unchecked.
    ''' </summary>
    Protected Sub 複保_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' A non-numeric entry, including an empty box, or a number beyond the Integer range falls
    ''' back to the current insurer number. The number is stored in the page global and in the
    ''' session parameters, then shown padded to three digits, so "12" becomes "012".
    ''' </summary>
    Protected Sub HCD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HCD.TextChanged

        ' Math.Round(CDbl(...)) runs only after IsNumeric has passed, because OrElse
        ' short-circuits. Text that is not numeric therefore never reaches CDbl.
        If IsNumeric(HCD.Text) = False OrElse Math.Round(CDbl(HCD.Text)) > Integer.MaxValue OrElse Math.Round(CDbl(HCD.Text)) < Integer.MinValue Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If

        ' The accepted number is written to both the page global and the session parameter object.
        ' Storing pm back in Session is what carries the new insurer number into later requests.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        Session("Param") = pm

        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        ' Prs_ボタンCtrl runs last, after the two Set calls, so the buttons are laid out only after
        ' those refreshes have run for the new number.
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()

    End Sub

    ''' <summary>
    ''' Handler for the 附表 button. Every mode branch passes the form code "7221" on to its calls.
    ''' </summary>
    Protected Sub 様070221F_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 様070221F.Click
        Dim neng As Integer = 0
        ' Runs before any mode branch, whichever mode is checked.
        Prs_処理Ctrl("7221")

        If 処理2.Checked = True Then

            ' Recalculation runs only while unlocked. When gLock is 1, the redirect below still
            ' happens, but no data is rebuilt first.
            If gLock = 0 Then
                ' mae is closed in the Finally block, so it is closed even when a JIS前07 call
                ' throws. The exception still propagates, though, and the kou step and the
                ' redirect do not run.
                mae.Open()
                Try

                ' JISY08KF721 is run 36 times with neng from 1 to 36, then JISY08KF722 is run once
                ' with 0. Every call carries the multi-insurer flag and the insurer range bounds.
                For neng = 1 To 36
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, neng, "7221", Mn.複保F, StHcd組, 887)
                Next

                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7221", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                ' The year, prefecture and insurer are copied onto kou before its two update steps
                ' run. Those steps receive only 0 and the form code as arguments.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "7221")
                kou.J070221F更2(0, "7221")
                Finally
                kou.Close()
                End Try
            End If

            ' Response.Redirect(url) ends the current response, so when 処理2 is checked none of the
            ' print, CSV or PDF branches below run.
            Response.Redirect("J070221F画.aspx")
        End If

        ' Print and CSV both run preparation steps S1 to S8 first. If one fails, the message is
        ' shown, pt is closed and the method returns, so the printing or CSV output below does
        ' not run.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' The key values are copied onto pt after it is opened. The steps S1 to S4 also take
            ' the multi-insurer flag, while S5 to S8 take only the form code.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070221FS1(Mn.複保F, "7221")
                pt.J070221FS2(Mn.複保F, "7221")
                pt.J070221FS3(Mn.複保F, "7221")
                pt.J070221FS4(Mn.複保F, "7221")
                pt.J070221FS5("7221")
                pt.J070221FS6("7221")
                pt.J070221FS7("7221")
                pt.J070221FS8("7221")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（２－１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        ' PriSelSet(58) selects the same number as SEL_058, the checkbox that Prs_ボタンCtrl ties to
        ' this button. The print window is opened before the JS印 call and the log entry.
        If 処理4.Checked = True Then

            PriSelSet(58)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－１）附表印刷")

            ' This receives the same insurer range bounds, StHcd組 and 887, that Prs_ボタンCtrl uses.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            ' gﾈﾝﾄﾞ is passed twice, and HNM.Text is logged as it currently shows. In
            ' multi-insurer mode that text is the fixed 複数保険者処理 caption.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－１）附表", "")

            ' Refreshes the status display after printing, without redoing the button layout.
            Prs_状況Set()

        End If

        ' The CSV is produced after the S1 to S8 preparation above has succeeded. It is named from
        ' the key JY070221F1, a title and a fixed file name.
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070221F1", "様式７－２（２－１）附表", "実様7-2(2-1)附.csv")
        End If

        ' Formula display only opens a PDF, and this branch does not run the preparation steps.
        ' The path is built from the four-digit year of gﾈﾝﾄﾞ, giving a file named PDF/J0702021F_
        ' followed by that year and .pdf.
        If 処理6.Checked = True Then

            Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If

    End Sub

    ''' <summary>
    ''' Handler for the main form button. It follows the same mode flow as the 附表 handler, but print
    ''' and CSV have no S1 to S8 preparation step.
    ''' </summary>
    Protected Sub 様070221_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 様070221.Click
        Prs_処理Ctrl("7221")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Here JISY08K7 runs once with neng 0, instead of the 36-step loop used for the
                ' 附表.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7221", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Only the single update J070221更 runs, after the key fields are copied onto kou.
                kou.J070221更(0, "7221")
                Finally
                kou.Close()
                End Try
            End If

            ' As in the 附表 handler, the redirect ends the response, so nothing below runs while
            ' 処理2 is checked.
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked = True Then

            ' 59 matches SEL_059, the checkbox paired with this button in both layout methods.
            PriSelSet(59)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－１）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－１）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            ' The CSV is named from the key JY070221 with its own title and file name. Unlike the
            ' 附表 handler, no pt preparation runs before it.
            CSVFILE_NAME_SET(Mn.複保F, "JY070221", "様式７－２（２－１）", "実様7-2(2-1).csv")
        End If

        If 処理6.Checked = True Then

            ' The PDF name drops the F, so both buttons share the same year-based naming pattern
            ' but open different files.
            Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If

    End Sub

End Class
