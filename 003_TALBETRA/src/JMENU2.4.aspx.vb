' Sets up this menu page's browser-side confirmation prompts and saves the chosen processing
' options into session state. Prs_ClientCtrl first blanks the OnClientClick script of every action
' button. It then attaches a JavaScript confirm() prompt for whichever of 処理1 to 処理5 is checked,
' naming the aggregation, transfer, check, print or CSV output about to run. Prs_処理Ctrl reads the
' same options, plus 複保 and the SEL_nnn checkboxes, into Mn and stores it under Session("JMENU2").
' It then fills pm with fixed values and stores it under Session("Param"). Both methods use the
' Checked values the controls hold at the moment of the call.
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class JMENU2
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Every button is reset to an empty script before any prompt is assigned. A prompt set for one
    ''' option therefore does not carry over when another option is chosen. With only 処理2 or 処理6
    ''' checked, no block below matches and every button posts back with no confirmation.
    ''' </summary>
    Private Sub Prs_ClientCtrl()

        '----------------------------------------------------------------------------------------

        様03.OnClientClick = ""
        様04.OnClientClick = ""
        年B.OnClientClick = ""
        年C1.OnClientClick = ""
        年C2.OnClientClick = ""
        年C3.OnClientClick = ""
        年CB.OnClientClick = ""
        年G.OnClientClick = ""
        様0500.OnClientClick = ""
        様0500H.OnClientClick = ""
        様0501.OnClientClick = ""
        様0501H.OnClientClick = ""
        様0502.OnClientClick = ""
        様0502H.OnClientClick = ""
        様070110F.OnClientClick = ""
        様070110FZ.OnClientClick = ""
        様070110.OnClientClick = ""
        様070130F.OnClientClick = ""
        様070130.OnClientClick = ""
        様070150F.OnClientClick = ""
        様070150.OnClientClick = ""
        様070160F.OnClientClick = ""
        様070160.OnClientClick = ""
        様070210F.OnClientClick = ""
        様070210FZ.OnClientClick = ""
        様070210.OnClientClick = ""
        様070220F.OnClientClick = ""
        様070220.OnClientClick = ""
        様070230F.OnClientClick = ""
        様070230.OnClientClick = ""
        様070240F.OnClientClick = ""
        様070240.OnClientClick = ""
        様070250F.OnClientClick = ""
        様070250.OnClientClick = ""
        様070260F.OnClientClick = ""
        様070260.OnClientClick = ""
        様070310F.OnClientClick = ""
        様070310.OnClientClick = ""
        様070320F.OnClientClick = ""
        様070320.OnClientClick = ""
        様070330F.OnClientClick = ""
        様070330.OnClientClick = ""
        様070340F.OnClientClick = ""
        様070340.OnClientClick = ""
        様070350F.OnClientClick = ""
        様070350.OnClientClick = ""
        様070360F.OnClientClick = ""
        様070360.OnClientClick = ""
        様070410F.OnClientClick = ""
        様070410.OnClientClick = ""
        様070430F.OnClientClick = ""
        様070430.OnClientClick = ""
        様070450F.OnClientClick = ""
        様070450.OnClientClick = ""
        様070460F.OnClientClick = ""
        様070460.OnClientClick = ""
        様080100F.OnClientClick = ""
        様080100.OnClientClick = ""
        様080210F.OnClientClick = ""
        様080210FZ.OnClientClick = ""
        様080210.OnClientClick = ""
        様080220F.OnClientClick = ""
        様080220.OnClientClick = ""
        様080310F.OnClientClick = ""
        様080310.OnClientClick = ""
        様080320F.OnClientClick = ""
        様080320.OnClientClick = ""
        様080400F.OnClientClick = ""
        様080400.OnClientClick = ""
        様060010.OnClientClick = ""
        様060010Z.OnClientClick = ""
        様060020.OnClientClick = ""
        様060030.OnClientClick = ""
        様060040.OnClientClick = ""
        様060050.OnClientClick = ""
        様060060.OnClientClick = ""
        様0600B0.OnClientClick = ""
        様060110.OnClientClick = ""
        様060110Z.OnClientClick = ""
        様060111.OnClientClick = ""
        様060111Z.OnClientClick = ""
        様060112.OnClientClick = ""
        様060112Z.OnClientClick = ""
        様060113.OnClientClick = ""
        様060113Z.OnClientClick = ""
        様060114.OnClientClick = ""
        様060114Z.OnClientClick = ""
        様060120.OnClientClick = ""
        様060121.OnClientClick = ""
        様060122.OnClientClick = ""
        様060123.OnClientClick = ""
        様060124.OnClientClick = ""
        様060210.OnClientClick = ""
        様060210Z.OnClientClick = ""
        様060220.OnClientClick = ""
        様060310.OnClientClick = ""
        様060310Z.OnClientClick = ""
        様060320.OnClientClick = ""
        様060400.OnClientClick = ""
        様090010.OnClientClick = ""
        様090020.OnClientClick = ""
        様090030.OnClientClick = ""
        様090040.OnClientClick = ""
        様090050.OnClientClick = ""
        様090060.OnClientClick = ""
        様090110.OnClientClick = ""
        様090111.OnClientClick = ""
        様090112.OnClientClick = ""
        様090120.OnClientClick = ""
        様090121.OnClientClick = ""
        様090122.OnClientClick = ""
        様090210.OnClientClick = ""
        様090220.OnClientClick = ""
        様10.OnClientClick = ""
        様1101.OnClientClick = ""
        様1102.OnClientClick = ""
        様21.OnClientClick = ""
        様0100.OnClientClick = ""
        様0102.OnClientClick = ""
        交0404.OnClientClick = ""
        交0404B.OnClientClick = ""
        交0405.OnClientClick = ""
        交0405B.OnClientClick = ""
        一括処理.OnClientClick = ""

        ' The blocks below are separate If statements, not ElseIf. If more than one option were
        ' checked, the later block would overwrite the prompt on any button they share, such as
        ' 一括処理. "return confirm(...)" makes the button's click return false when the user picks
        ' Cancel, and that stops the postback.
        If 処理1.Checked Then
            年B.OnClientClick = "return confirm('「月報データ」の集計を行いますか？');"
            年C1.OnClientClick = "return confirm('「月報データ」の集計を行いますか？');"
            年C2.OnClientClick = "return confirm('「月報データ」の集計を行いますか？');"
            年C3.OnClientClick = "return confirm('「月報データ」の集計を行いますか？');"
            様0600B0.OnClientClick = "return confirm('「変更申請データ」の転記を行いますか？');"                          '2013/04/26
            様060400.OnClientClick = "return confirm('「月報データ」の集計及び「変更申請データ」の転記を行いますか？');"
            様0100.OnClientClick = "return confirm('「変更申請データ」の転記を行いますか？');"
            一括処理.OnClientClick = "return confirm('「月報データ」の集計及び「変更申請」の一括転記を行いますか？');"
        End If
        ' In check mode only 一括処理 gets a prompt, which asks whether to run the bulk check. All
        ' other buttons keep the empty script set above.
        If 処理3.Checked Then
            一括処理.OnClientClick = "return confirm('一括チェック処理を行いますか？');"
        End If
        ' Print mode chooses one of four prompts for 一括処理. The choice depends on two things: the
        ' result of SelStatus(), and whether g状況f(3) equals 1.
        If 処理4.Checked Then
            ' When SelStatus() returns True, the prompt says "selected print" (選択印刷); otherwise it
            ' says "bulk print" (一括印刷). Only the wording of the confirmation changes here; this
            ' method does not start any processing.
            If SelStatus() Then
                ' When g状況f(3) = 1, the plain question is used. Any other value, for example 0,
                ' selects the longer text, which warns that processing up to the check stage is
                ' not finished and asks whether to print anyway.
                If g状況f(3) = 1 Then
                    一括処理.OnClientClick = "return confirm('選択印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが選択印刷処理を行いますか？');"
                End If
            Else
                ' This uses the same g状況f(3) = 1 test as the selected-print branch, but with the
                ' bulk-print wording.
                If g状況f(3) = 1 Then
                    一括処理.OnClientClick = "return confirm('一括印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが一括印刷処理を行いますか？');"
                End If
            End If
        End If
        ' In CSV mode each form button gets its own prompt naming the form to be exported as CSV.
        ' Several buttons also receive a prompt under 処理1, namely 年B, 年C1 to 年C3, 様0600B0, 様060400
        ' and 様0100. For these, the text depends on the mode: with 処理1 they ask about aggregation
        ' or transfer, and with 処理5 about CSV output.
        If 処理5.Checked Then
            様03.OnClientClick = "return confirm('「様式第３」のＣＳＶ出力を行いますか？');"
            様04.OnClientClick = "return confirm('「様式第４」のＣＳＶ出力を行いますか？');"
            年B.OnClientClick = "return confirm('「実績年報Ｂ」のＣＳＶ出力を行いますか？');"
            年C1.OnClientClick = "return confirm('「実績年報Ｃ（１）」のＣＳＶ出力を行いますか？');"
            年C2.OnClientClick = "return confirm('「実績年報Ｃ（２）」のＣＳＶ出力を行いますか？');"
            年C3.OnClientClick = "return confirm('「実績年報Ｃ（３）」のＣＳＶ出力を行いますか？');"
            年CB.OnClientClick = "return confirm('「実績年報Ｃ別紙」のＣＳＶ出力を行いますか？');"
            年G.OnClientClick = "return confirm('「実績年報Ｇ」のＣＳＶ出力を行いますか？');"
            様0500.OnClientClick = "return confirm('「様式第５」のＣＳＶ出力を行いますか？');"
            様0500H.OnClientClick = "return confirm('「様式第５（補助）」のＣＳＶ出力を行いますか？');"
            様0501.OnClientClick = "return confirm('「様式第５－１」のＣＳＶ出力を行いますか？');"
            様0501H.OnClientClick = "return confirm('「様式第５－１（補助）」のＣＳＶ出力を行いますか？');"
            様0502.OnClientClick = "return confirm('「様式第５－２」のＣＳＶ出力を行いますか？');"
            様0502H.OnClientClick = "return confirm('「様式第５－２（補助）」のＣＳＶ出力を行いますか？');"
            様070110F.OnClientClick = "return confirm('「様式第７－１（１）附表」のＣＳＶ出力を行いますか？');"
            様070110FZ.OnClientClick = "return confirm('「様式第７－１（１）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070110.OnClientClick = "return confirm('「様式第７－１（１）」のＣＳＶ出力を行いますか？');"
            様070130F.OnClientClick = "return confirm('「様式第７－１（３）附表」のＣＳＶ出力を行いますか？');"
            様070130.OnClientClick = "return confirm('「様式第７－１（３）」のＣＳＶ出力を行いますか？');"
            様070150F.OnClientClick = "return confirm('「様式第７－１（５）附表」のＣＳＶ出力を行いますか？');"
            様070150.OnClientClick = "return confirm('「様式第７－１（５）」のＣＳＶ出力を行いますか？');"
            様070160F.OnClientClick = "return confirm('「様式第７－１（６）附表」のＣＳＶ出力を行いますか？');"
            様070160.OnClientClick = "return confirm('「様式第７－１（６）」のＣＳＶ出力を行いますか？');"
            様070210F.OnClientClick = "return confirm('「様式第７－２（１）附表」のＣＳＶ出力を行いますか？');"
            様070210FZ.OnClientClick = "return confirm('「様式第７－２（１）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070210.OnClientClick = "return confirm('「様式第７－２（１）」のＣＳＶ出力を行いますか？');"
            様070220F.OnClientClick = "return confirm('「様式第７－２（２）附表」のＣＳＶ出力を行いますか？');"
            様070220.OnClientClick = "return confirm('「様式第７－２（２）」のＣＳＶ出力を行いますか？');"
            様070230F.OnClientClick = "return confirm('「様式第７－２（３）附表」のＣＳＶ出力を行いますか？');"
            様070230.OnClientClick = "return confirm('「様式第７－２（３）」のＣＳＶ出力を行いますか？');"
            様070240F.OnClientClick = "return confirm('「様式第７－２（４）附表」のＣＳＶ出力を行いますか？');"
            様070240.OnClientClick = "return confirm('「様式第７－２（４）」のＣＳＶ出力を行いますか？');"
            様070250F.OnClientClick = "return confirm('「様式第７－２（５）附表」のＣＳＶ出力を行いますか？');"
            様070250.OnClientClick = "return confirm('「様式第７－２（５）」のＣＳＶ出力を行いますか？');"
            様070260F.OnClientClick = "return confirm('「様式第７－２（６）附表」のＣＳＶ出力を行いますか？');"
            様070260.OnClientClick = "return confirm('「様式第７－２（６）」のＣＳＶ出力を行いますか？');"
            様070310F.OnClientClick = "return confirm('「様式第７－３（１）附表」のＣＳＶ出力を行いますか？');"
            様070310.OnClientClick = "return confirm('「様式第７－３（１）」のＣＳＶ出力を行いますか？');"
            様070320F.OnClientClick = "return confirm('「様式第７－３（２）附表」のＣＳＶ出力を行いますか？');"
            様070320.OnClientClick = "return confirm('「様式第７－３（２）」のＣＳＶ出力を行いますか？');"
            様070330F.OnClientClick = "return confirm('「様式第７－３（３）附表」のＣＳＶ出力を行いますか？');"
            様070330.OnClientClick = "return confirm('「様式第７－３（３）」のＣＳＶ出力を行いますか？');"
            様070340F.OnClientClick = "return confirm('「様式第７－３（４）附表」のＣＳＶ出力を行いますか？');"
            様070340.OnClientClick = "return confirm('「様式第７－３（４）」のＣＳＶ出力を行いますか？');"
            様070350F.OnClientClick = "return confirm('「様式第７－３（５）附表」のＣＳＶ出力を行いますか？');"
            様070350.OnClientClick = "return confirm('「様式第７－３（５）」のＣＳＶ出力を行いますか？');"
            様070360F.OnClientClick = "return confirm('「様式第７－３（６）附表」のＣＳＶ出力を行いますか？');"
            様070360.OnClientClick = "return confirm('「様式第７－３（６）」のＣＳＶ出力を行いますか？');"
            様070410F.OnClientClick = "return confirm('「様式第７－４（１）附表」のＣＳＶ出力を行いますか？');"
            様070410.OnClientClick = "return confirm('「様式第７－４（１）」のＣＳＶ出力を行いますか？');"
            様070430F.OnClientClick = "return confirm('「様式第７－４（３）附表」のＣＳＶ出力を行いますか？');"
            様070430.OnClientClick = "return confirm('「様式第７－４（３）」のＣＳＶ出力を行いますか？');"
            様070450F.OnClientClick = "return confirm('「様式第７－４（５）附表」のＣＳＶ出力を行いますか？');"
            様070450.OnClientClick = "return confirm('「様式第７－４（５）」のＣＳＶ出力を行いますか？');"
            様070460F.OnClientClick = "return confirm('「様式第７－４（６）附表」のＣＳＶ出力を行いますか？');"
            様070460.OnClientClick = "return confirm('「様式第７－４（６）」のＣＳＶ出力を行いますか？');"
            様080100F.OnClientClick = "return confirm('「様式第８－１附表」のＣＳＶ出力を行いますか？');"
            様080100.OnClientClick = "return confirm('「様式第８－１」のＣＳＶ出力を行いますか？');"
            様080210F.OnClientClick = "return confirm('「様式第８－２（１）附表」のＣＳＶ出力を行いますか？');"
            様080210FZ.OnClientClick = "return confirm('「様式第８－２（１）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様080210.OnClientClick = "return confirm('「様式第８－２（１）」のＣＳＶ出力を行いますか？');"
            様080220F.OnClientClick = "return confirm('「様式第８－２（２）附表」のＣＳＶ出力を行いますか？');"
            様080220.OnClientClick = "return confirm('「様式第８－２（２）」のＣＳＶ出力を行いますか？');"
            様080310F.OnClientClick = "return confirm('「様式第８－３（１）附表」のＣＳＶ出力を行いますか？');"
            様080310.OnClientClick = "return confirm('「様式第８－３（１）」のＣＳＶ出力を行いますか？');"
            様080320F.OnClientClick = "return confirm('「様式第８－３（２）附表」のＣＳＶ出力を行いますか？');"
            様080320.OnClientClick = "return confirm('「様式第８－３（２）」のＣＳＶ出力を行いますか？');"
            様080400F.OnClientClick = "return confirm('「様式第８－４附表」のＣＳＶ出力を行いますか？');"
            様080400.OnClientClick = "return confirm('「様式第８－４」のＣＳＶ出力を行いますか？');"
            様060010.OnClientClick = "return confirm('「様式第６（１）」のＣＳＶ出力を行いますか？');"
            様060010Z.OnClientClick = "return confirm('「様式第６（１）（続紙）」のＣＳＶ出力を行いますか？');"
            様060020.OnClientClick = "return confirm('「様式第６（２）」のＣＳＶ出力を行いますか？');"
            様060030.OnClientClick = "return confirm('「様式第６（３）」のＣＳＶ出力を行いますか？');"
            様060040.OnClientClick = "return confirm('「様式第６（４）」のＣＳＶ出力を行いますか？');"
            様060050.OnClientClick = "return confirm('「様式第６（５）」のＣＳＶ出力を行いますか？');"
            様060060.OnClientClick = "return confirm('「様式第６（６）」のＣＳＶ出力を行いますか？');"
            様0600B0.OnClientClick = "return confirm('「様式第６－Ｂ」のＣＳＶ出力を行いますか？');"                 '2013/04/26
            様060110.OnClientClick = "return confirm('「様式第６－１（１）」のＣＳＶ出力を行いますか？');"
            様060110Z.OnClientClick = "return confirm('「様式第６－１（１）（続紙）」のＣＳＶ出力を行いますか？');"
            様060111.OnClientClick = "return confirm('「様式第６－１（１－１）」のＣＳＶ出力を行いますか？');"
            様060111Z.OnClientClick = "return confirm('「様式第６－１（１－１）（続紙）」のＣＳＶ出力を行いますか？');"
            様060112.OnClientClick = "return confirm('「様式第６－１（１－２）」のＣＳＶ出力を行いますか？');"
            様060112Z.OnClientClick = "return confirm('「様式第６－１（１－２）（続紙）」のＣＳＶ出力を行いますか？');"
            様060113.OnClientClick = "return confirm('「様式第６－１（１－３）」のＣＳＶ出力を行いますか？');"
            様060113Z.OnClientClick = "return confirm('「様式第６－１（１－３）（続紙）」のＣＳＶ出力を行いますか？');"
            様060114.OnClientClick = "return confirm('「様式第６－１（１－４）」のＣＳＶ出力を行いますか？');"
            様060114Z.OnClientClick = "return confirm('「様式第６－１（１－４）（続紙）」のＣＳＶ出力を行いますか？');"
            様060120.OnClientClick = "return confirm('「様式第６－１（２）」のＣＳＶ出力を行いますか？');"
            様060121.OnClientClick = "return confirm('「様式第６－１（２－１）」のＣＳＶ出力を行いますか？');"
            様060122.OnClientClick = "return confirm('「様式第６－１（２－２）」のＣＳＶ出力を行いますか？');"
            様060123.OnClientClick = "return confirm('「様式第６－１（２－３）」のＣＳＶ出力を行いますか？');"
            様060124.OnClientClick = "return confirm('「様式第６－１（２－４）」のＣＳＶ出力を行いますか？');"
            様060210.OnClientClick = "return confirm('「様式第６－２（１）」のＣＳＶ出力を行いますか？');"
            様060210Z.OnClientClick = "return confirm('「様式第６－２（１）（続紙）」のＣＳＶ出力を行いますか？');"
            様060220.OnClientClick = "return confirm('「様式第６－２（２）」のＣＳＶ出力を行いますか？');"
            様060310.OnClientClick = "return confirm('「様式第６－３（１）」のＣＳＶ出力を行いますか？');"
            様060310Z.OnClientClick = "return confirm('「様式第６－３（１）（続紙）」のＣＳＶ出力を行いますか？');"
            様060320.OnClientClick = "return confirm('「様式第６－３（２）」のＣＳＶ出力を行いますか？');"
            様060400.OnClientClick = "return confirm('「様式第６－４」のＣＳＶ出力を行いますか？');"
            様090010.OnClientClick = "return confirm('「様式第９（１）」のＣＳＶ出力を行いますか？');"
            様090020.OnClientClick = "return confirm('「様式第９（２）」のＣＳＶ出力を行いますか？');"
            様090030.OnClientClick = "return confirm('「様式第９（３）」のＣＳＶ出力を行いますか？');"
            様090040.OnClientClick = "return confirm('「様式第９（４）」のＣＳＶ出力を行いますか？');"
            様090050.OnClientClick = "return confirm('「様式第９（５）」のＣＳＶ出力を行いますか？');"
            様090060.OnClientClick = "return confirm('「様式第９（６）」のＣＳＶ出力を行いますか？');"
            様090110.OnClientClick = "return confirm('「様式第９－１（１）」のＣＳＶ出力を行いますか？');"
            様090111.OnClientClick = "return confirm('「様式第９－１（１－１）」のＣＳＶ出力を行いますか？');"
            様090112.OnClientClick = "return confirm('「様式第９－１（１－２）」のＣＳＶ出力を行いますか？');"
            様090120.OnClientClick = "return confirm('「様式第９－１（２）」のＣＳＶ出力を行いますか？');"
            様090121.OnClientClick = "return confirm('「様式第９－１（２－１）」のＣＳＶ出力を行いますか？');"
            様090122.OnClientClick = "return confirm('「様式第９－１（２－２）」のＣＳＶ出力を行いますか？');"
            様090210.OnClientClick = "return confirm('「様式第９－２（１）」のＣＳＶ出力を行いますか？');"
            様090220.OnClientClick = "return confirm('「様式第９－２（２）」のＣＳＶ出力を行いますか？');"
            様10.OnClientClick = "return confirm('「様式第１０」のＣＳＶ出力を行いますか？');"
            様1101.OnClientClick = "return confirm('「様式第１１（１）」のＣＳＶ出力を行いますか？');"
            様1102.OnClientClick = "return confirm('「様式第１１（２）」のＣＳＶ出力を行いますか？');"
            様21.OnClientClick = "return confirm('「様式第２１」のＣＳＶ出力を行いますか？');"
            様0100.OnClientClick = "return confirm('「様式第１」のＣＳＶ出力を行いますか？');"
            様0102.OnClientClick = "return confirm('「様式第１－２」のＣＳＶ出力を行いますか？');"
            交0404.OnClientClick = "return confirm('「交付要綱様式第４－４」のＣＳＶ出力を行いますか？');"
            交0404B.OnClientClick = "return confirm('「交付要綱様式第４－４別紙」のＣＳＶ出力を行いますか？');"
            交0405.OnClientClick = "return confirm('「交付要綱様式第４－５」のＣＳＶ出力を行いますか？');"
            交0405B.OnClientClick = "return confirm('「交付要綱様式第４－５別紙」のＣＳＶ出力を行いますか？');"
        End If

    End Sub

    ''' <summary>
    ''' Copies the option state of the page into Mn and pm and saves both to session state. Mn keeps
    ''' whatever it held for any field that the checks below do not assign.
    ''' </summary>
    Private Sub Prs_処理Ctrl()

        '（現在対応していない項目を含む）
        '--------------------------------------------------------------------------
        'processf                                   (       処理F   )
        '０：状況選択
        '１：月報転記    (       １   汎用１  　)
        '２：月報同時処理(　　　　　１　　　8)
        '３：一括チェック(　　　　　　　　　16)
        '４：一括印刷処理    (   １   汎用２    8)
        'Ｅ１：月報戻し
        'Ｅ２：点検表戻し
        '１５：選択印刷処理  (   １   　汎用２  16) 
        '２４：変更申請取り込み  (   1024  汎用１　)

        If 処理2.Checked = True Or 処理3.Checked = True Then
            ' 再設F is 1 when either 処理2 or 処理3 is checked, and 0 otherwise.
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        '--------------------------------------------------------------------------

        If 処理1.Checked Then Mn.処理F = 1
        ' Each option maps to its number, so 処理2 gives 処理F = 2. The Ifs run in order, so if
        ' several options were checked, the highest-numbered one would win. If none is checked,
        ' 処理F is left unchanged.
        If 処理2.Checked Then
            Mn.処理F = 2
        End If
        If 処理3.Checked Then
            ' 処理3 is also one of the two options that set 再設F to 1 above. In the table, code 3 is
            ' the bulk check.
            Mn.処理F = 3
        End If
        If 処理4.Checked Then Mn.処理F = 4

        ' Codes 5 and 6 are assigned here just like 1 to 4, although the code table above stops
        ' listing numbered modes at 4.
        If 処理5.Checked Then Mn.処理F = 5
        If 処理6.Checked Then Mn.処理F = 6

        ' 複保F records the 複保 checkbox as 1 or 0. It is also combined with 処理4 further down to set
        ' pm.gikbn1.
        If 複保.Checked Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' 選択F is sized once to upper bound 253, keeping the values it holds; slot 0 is never
        ' written. A slot whose box is missing from the page keeps its stored value.
        ReDim Preserve Mn.選択F(選択数)
        ' Checkbox names are built with three-digit zero padding: i = 7 looks up "SEL_007" and i =
        ' 123 looks up "SEL_123". This matching only works while the page's checkboxes follow that
        ' naming.
        For i As Integer = 1 To 選択数
            ' FindControl returns Nothing when no control has that name, and the Nothing test
            ' skips the assignment in that case. The lookup runs a second time on the next line to
            ' read Checked.
            If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                ' IIf returns Object, so CInt turns it back into an Integer: a ticked box stores 1
                ' and an unticked one stores 0.
                Mn.選択F(i) = CInt(IIf(CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked, 1, 0))
            End If
        Next
        ' Mn is saved only after 処理F, 再設F, 複保F and 選択F have all been set. Whatever reads
        ' Session("JMENU2") therefore sees the options and selections together.
        Session("JMENU2") = Mn

        ' gikbn1 becomes 1 only when the print option 処理4 and 複保 are both checked. Every other
        ' combination gives 0.
        If 処理4.Checked And 複保.Checked Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If

        ' The rest of pm is set to fixed values: the page's own file name in gmenu, zero in gikbn2
        ' and gikbn3, and empty strings in the three gskbn fields. As a result, no value set
        ' elsewhere for these fields stays in pm when it is stored.
        pm.gmenu = "JMENU2.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = ""
        pm.gskbn2 = ""
        pm.gskbn3 = ""
        ' pm is stored only after every field above has been set, so Session("Param") holds the
        ' values built in this call.
        Session("Param") = pm

    End Sub

End Class
