' Code-behind for a web page that turns a menu's option controls into client-side confirmation
' prompts and into session state read elsewhere. Prs_ClientCtrl first clears the click scripts on
' all thirty form buttons and the batch button. It then sets prompts only for the mode that is
' checked. Prs_処理Ctrl copies the mode, flag and per-row checkbox states into Mn and stores it
' under Session("JMENU2"). It then fills pm and stores it under Session("Param").
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Drawing.Image
Imports System.Drawing.Imaging


Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page


    Private Sub Prs_ClientCtrl()
        様070211F.OnClientClick = ""
        様070211FZ.OnClientClick = ""
        様070211.OnClientClick = ""
        様070212F.OnClientClick = ""
        様070212FZ.OnClientClick = ""
        様070212.OnClientClick = ""
        様070213F.OnClientClick = ""
        様070213FZ.OnClientClick = ""
        様070213.OnClientClick = ""
        様070214F.OnClientClick = ""
        様070214FZ.OnClientClick = ""
        様070214.OnClientClick = ""
        様070215F.OnClientClick = ""
        様070215FZ.OnClientClick = ""
        様070215.OnClientClick = ""
        様070216F.OnClientClick = ""
        様070216FZ.OnClientClick = ""
        様070216.OnClientClick = ""
        様070217F.OnClientClick = ""
        様070217FZ.OnClientClick = ""
        様070217.OnClientClick = ""
        様070218F.OnClientClick = ""
        様070218FZ.OnClientClick = ""
        様070218.OnClientClick = ""
        様070219F.OnClientClick = ""
        様070219FZ.OnClientClick = ""
        様070219.OnClientClick = ""
        様07021AF.OnClientClick = ""
        様07021AFZ.OnClientClick = ""
        様07021A.OnClientClick = ""
        一括処理.OnClientClick = ""
        ' Clearing every script first means a button keeps no prompt left from an earlier mode, so
        ' only the checked mode's prompts are shown.
        If 処理4.Checked Then

            ' SelStatus() decides between the selective-print wording and the bulk-print wording
            ' of the batch button's prompt.
            If SelStatus() Then
                ' When g状況f(3) is 1 the prompt is a plain confirmation. Any other value adds a
                ' warning that check processing is not yet complete.
                If g状況f(3) = 1 Then
                    一括処理.OnClientClick = "return confirm('選択印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが選択印刷処理を行いますか？');"
                End If
            Else
                If g状況f(3) = 1 Then
                    一括処理.OnClientClick = "return confirm('一括印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが一括印刷処理を行いますか？');"
                End If
            End If
        End If

        ' In this mode each form button asks before its CSV output. The F, FZ and plain suffixes
        ' map to the appendix, appendix continuation sheet and main form of the same numbered
        ' variant.
        If 処理5.Checked Then
            '--------------------------------------------------------------------------
            ' CSV出力確認 ..VER3.3 '2016/09/12
            様070211F.OnClientClick = "return confirm('「様式第７－２（１－１）附表」のＣＳＶ出力を行いますか？');"
            様070211FZ.OnClientClick = "return confirm('「様式第７－２（１－１）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070211.OnClientClick = "return confirm('「様式第７－２（１－１）」のＣＳＶ出力を行いますか？');"
            様070212F.OnClientClick = "return confirm('「様式第７－２（１－２）附表」のＣＳＶ出力を行いますか？');"
            様070212FZ.OnClientClick = "return confirm('「様式第７－２（１－２）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070212.OnClientClick = "return confirm('「様式第７－２（１－２）」のＣＳＶ出力を行いますか？');"
            様070213F.OnClientClick = "return confirm('「様式第７－２（１－３）附表」のＣＳＶ出力を行いますか？');"
            様070213FZ.OnClientClick = "return confirm('「様式第７－２（１－３）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070213.OnClientClick = "return confirm('「様式第７－２（１－３）」のＣＳＶ出力を行いますか？');"
            様070214F.OnClientClick = "return confirm('「様式第７－２（１－４）附表」のＣＳＶ出力を行いますか？');"
            様070214FZ.OnClientClick = "return confirm('「様式第７－２（１－４）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070214.OnClientClick = "return confirm('「様式第７－２（１－４）」のＣＳＶ出力を行いますか？');"
            様070215F.OnClientClick = "return confirm('「様式第７－２（１－５）附表」のＣＳＶ出力を行いますか？');"
            様070215FZ.OnClientClick = "return confirm('「様式第７－２（１－５）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070215.OnClientClick = "return confirm('「様式第７－２（１－５）」のＣＳＶ出力を行いますか？');"
            様070216F.OnClientClick = "return confirm('「様式第７－２（１－６）附表」のＣＳＶ出力を行いますか？');"
            様070216FZ.OnClientClick = "return confirm('「様式第７－２（１－６）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070216.OnClientClick = "return confirm('「様式第７－２（１－６）」のＣＳＶ出力を行いますか？');"
            様070217F.OnClientClick = "return confirm('「様式第７－２（１－７）附表」のＣＳＶ出力を行いますか？');"
            様070217FZ.OnClientClick = "return confirm('「様式第７－２（１－７）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070217.OnClientClick = "return confirm('「様式第７－２（１－７）」のＣＳＶ出力を行いますか？');"
            様070218F.OnClientClick = "return confirm('「様式第７－２（１－８）附表」のＣＳＶ出力を行いますか？');"
            様070218FZ.OnClientClick = "return confirm('「様式第７－２（１－８）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070218.OnClientClick = "return confirm('「様式第７－２（１－８）」のＣＳＶ出力を行いますか？');"
            様070219F.OnClientClick = "return confirm('「様式第７－２（１－９）附表」のＣＳＶ出力を行いますか？');"
            様070219FZ.OnClientClick = "return confirm('「様式第７－２（１－９）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070219.OnClientClick = "return confirm('「様式第７－２（１－９）」のＣＳＶ出力を行いますか？');"
            様07021AF.OnClientClick = "return confirm('「様式第７－２（１－１０）附表」のＣＳＶ出力を行いますか？');"
            様07021AFZ.OnClientClick = "return confirm('「様式第７－２（１－１０）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様07021A.OnClientClick = "return confirm('「様式第７－２（１－１０）」のＣＳＶ出力を行いますか？');"

            '--------------------------------------------------------------------------
        End If

    End Sub

    ''' <summary>
    ''' gKBN is not used for control state; it is only passed through to pm.gskbn1.
    ''' </summary>
    Private Sub Prs_処理Ctrl(ByVal gKBN As String)
        Dim idx As Integer

        'メニュー制御情報設定
        If 処理2.Checked Or 処理3.Checked Then
            ' 再設F is 1 when either 処理2 or 処理3 is checked, and 0 for every other mode.
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If

        ' These checks run in order and each overwrites 処理F, so if several are checked the last
        ' wins; 処理2 and 処理5 together give 5. If none is checked, 処理F keeps its earlier value.
        If 処理1.Checked Then
            Mn.処理F = 1
        End If
        If 処理2.Checked Then
            Mn.処理F = 2
        End If
        If 処理3.Checked Then
            Mn.処理F = 3
        End If
        If 処理4.Checked Then
            Mn.処理F = 4
        End If
        If 処理5.Checked Then
            Mn.処理F = 5
        End If
        If 処理6.Checked Then
            Mn.処理F = 6
        End If
        If 複保.Checked Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If


        ' Scans the checkboxes SEL_001 to SEL_253. For example, idx 7 gives "SEL_007".
        ' Sizes the array once to upper bound 選択数, index 0 unused. Preserve keeps the values
        ' already there.
        ReDim Preserve Mn.選択F(選択数)
        For idx = 1 To 選択数
            ' An index with no matching control is skipped, so its slot keeps what it held before,
            ' or 0 for a newly added slot.
            If DirectCast(Me.Page.FindControl("SEL_" + idx.ToString("000")), CheckBox) Is Nothing Then
            Else
                ' Stores 1 for a checked box and 0 otherwise.
                Mn.選択F(idx) = CInt(IIf(DirectCast(Me.Page.FindControl("SEL_" + idx.ToString("000")), CheckBox).Checked, 1, 0))
            End If
        Next idx

        ' Saved only after every Mn field is set, so the session copy holds the complete state.
        Session("JMENU2") = Mn

        'パラメータ設定
        If 処理4.Checked And 複保.Checked Then
            ' gikbn1 is 1 only when both 処理4 and 複保 are checked; 処理4 alone gives 0.
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If
        ' gmenu names this page, while the other numeric and text parameters are reset to 0 or
        ' empty on every call.
        pm.gmenu = "JMENU2_K721.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = gKBN   'V4.1 01/11/28
        pm.gskbn2 = ""
        pm.gskbn3 = ""
        Session("Param") = pm


    End Sub

End Class
