' Handles the form buttons of a menu page. Each click reads the option controls 処理1 to 処理6 and
' runs the matching branches in a fixed order. The preparation branch runs a mae stage of JIS前
' calls, then a kou stage of numbered update calls, and then sends the user to the form's own
' entry page. The print, CSV and formula-PDF branches pass the same page values to window, export
' and log helpers. All handlers share the page fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' along with Mn.複保F and StHcd組, which each stage receives either as arguments or as fields set
' right after Open. One form, 様式６－４, also has an aggregation branch that adds a ten stage between
' mae and kou.
Imports System.Data.SqlClient

Partial Public Class JMENU1
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Button handler for 様式６－１（２－３）. The option branches are separate If blocks, not ElseIf, so
    ''' every checked option runs in the order 処理2, 処理4, 処理5, 処理6, unless the 処理2 redirect ends the
    ''' request first.
    ''' </summary>
    Protected Sub 様060123_Click(sender As Object, e As EventArgs) Handles 様060123.Click
        ' Called first in every handler, before any 処理 option is read.
        Prs_処理Ctrl()
        ' Preparation branch. The redirect is reached only after mae and kou have both been
        ' closed.
        If 処理2.Checked = True Then
            ' When gLock is not 0 the preparation calls are skipped, and the user still goes to
            ' the entry screen with whatever data already exists.
            If gLock = 0 Then
                ' Open sits outside the Try, so if Open itself throws, Close is not called and the
                ' exception leaves the handler before the kou stage or the redirect.
                mae.Open()
                Try
                ' 様060124_Click makes the same two JISY0701x calls with 14 in place of 11.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 11, Mn.複保F, StHcd組, 887)
                ' The two JIS前 calls differ only in the job name. Both pass the selector 11 and
                ' the same page values, and they run in this order.
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 11, Mn.複保F, StHcd組, 887)
                Finally
                ' Because Close is in Finally, mae is closed even when a JIS前 call throws. The
                ' exception still propagates, so the kou stage and the redirect are skipped for
                ' that click.
                mae.Close()
                End Try

                ' kou is opened only after mae is closed, so the two stages are never open
                ' together in this handler.
                kou.Open()
                Try
                ' The 更 calls below take no page values as arguments, so kou gets these three
                ' after Open and before any of them.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The calls run in the order shown, with 更ST() between the 2x and 3x groups.
                ' 様060124_Click mirrors this sequence with J060124, so keep the two in step.
                kou.J060123更CL1(0)
                kou.J060123更CL2(0)
                kou.J060123更21(0)
                kou.J060123更ST()
                kou.J060123更22(0)
                kou.J060123更23(0)
                kou.J060123更31(0)
                kou.J060123更ST()
                kou.J060123更32(0)
                kou.J060123更33(0)
                ' The 5x steps close the sequence and, unlike the 2x and 3x groups, have no 更ST()
                ' between them.
                kou.J060123更51(0)
                kou.J060123更52(0)
                Finally
                ' As with mae, Close runs even if an update call throws, and the remaining calls
                ' in the list are skipped.
                kou.Close()
                End Try
            End If
            ' Response.Redirect ends the request by default, so when 処理2 is checked the print, CSV
            ' and PDF blocks below never run on the same click.
            Response.Redirect("J060123画.aspx")
        End If

        ' Print branch. The window title, the log text and the CSV title all carry the same form
        ' name, 様式６－１（２－３）, so a rename has to touch all three.
        If 処理4.Checked = True Then
            ' Each print branch passes its own PriSelSet value, and the values differ across the
            ' nine handlers, so a copied handler needs this number changed too.
            PriSelSet(234)
            ' The print window is requested before JS印 and the log entry. In these handlers
            ' Log_Put is called only for print and, in 様060400_Click, for aggregation.
            Window_Open("JPRINT.aspx?P=J", "様式６－１（２－３）")
            ' JS印 takes the same page values, Mn.複保F, StHcd組 and 887 as the JIS前 calls, but no job
            ' name and no selector. Every print branch calls it with identical arguments.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' The log call passes gﾈﾝﾄﾞ in two positions and HNM.Text from the page. Between forms
            ' only the last text differs, naming the form printed.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（２－３）", "")
            ' Prs_状況Set runs last, after the print window, JS印 and the log call.
            Prs_状況Set()
        End If
        ' The second argument is written out per form rather than built from the handler name;
        ' here it is JY060123. The last argument is a .csv file name.
        If 処理5.Checked = True Then
            ' CSV export is not logged in this handler; any record of it is left to
            ' CSVFILE_NAME_SET.
            CSVFILE_NAME_SET(Mn.複保F, "JY060123", "様式６－１（２－３）", "実様6-1(2-3).csv")
        End If
        ' The PDF prefix is also written per form and does not match the handler code exactly:
        ' 060123 becomes J0601023, with 023 in place of 23.
        If 処理6.Checked = True Then
            ' The file name carries the four-digit year of gﾈﾝﾄﾞ, so each year that can be
            ' selected needs its own PDF under PDF/.
            Window_Open("PDF/J0601023_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様060123_Click for 様式６－１（２－４）: selector 14 for the mae calls, the J060124 update
    ''' sequence for kou, and J060124画.aspx as the entry page.
    ''' </summary>
    Protected Sub 様060124_Click(sender As Object, e As EventArgs) Handles 様060124.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The selector 14 is the only difference from the 060123 preparation calls; the
                ' job names and all other arguments are the same.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 14, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 14, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J060124更CL1(0)
                kou.J060124更CL2(0)
                kou.J060124更21(0)
                kou.J060124更ST()
                kou.J060124更22(0)
                kou.J060124更23(0)
                kou.J060124更31(0)
                kou.J060124更ST()
                kou.J060124更32(0)
                kou.J060124更33(0)
                kou.J060124更51(0)
                kou.J060124更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J060124画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Uses the constant 選択数 (253), while every other form passes a literal.
            PriSelSet(選択数)
            Window_Open("JPRINT.aspx?P=J", "様式６－１（２－４）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（２－４）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060124", "様式６－１（２－４）", "実様6-1(2-4).csv")
        End If
        If 処理6.Checked = True Then
            ' The prefix J0601024 follows the same pattern as J0601023, with 024 in place of the
            ' handler's 24.
            Window_Open("PDF/J0601024_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handler for 様式６－２（１）. Its mae stage makes three calls, and its kou stage runs the long 06021
    ''' sequence.
    ''' </summary>
    Protected Sub 様060210_Click(sender As Object, e As EventArgs) Handles 様060210.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' 様060220_Click makes the same JISY07021/07022 calls with 1. 様060210Z_Click makes
                ' only the call with 2.
                mae.JIS前("JISY07021", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)          '③　旅費
                mae.JIS前("JISY07022", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)          '      自己負担額
                ' JISY07021 runs a second time here with selector 2, after both jobs have run with
                ' 0, so within one click this job runs twice with different selectors.
                mae.JIS前("JISY07021", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887)          '④　非常勤消費税額
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' This kou sequence is identical to the one in 様060210Z_Click, including the
                ' 06021Z steps, so edit both together.
                kou.J06021更CL1(0)
                kou.J06021更CL2(0)

                ' Each numbered group has the same shape: the first step, then 更ST(), then the
                ' second and third steps. The 1x group comes first, before the 2x group.
                kou.J06021更11(0)
                kou.J06021更ST()
                kou.J06021更12(0)
                kou.J06021更13(0)
                kou.J06021更21(0)
                ' Z更21 sits inside the 2x group, before its 更ST(), so it runs between 更21 and 更22.
                kou.J06021Z更21(0)
                kou.J06021更ST()
                kou.J06021更22(0)
                kou.J06021更23(0)

                ' The Z block has its own CL1 but no CL2. It runs between the 2x and 3x groups,
                ' and within it 51 comes before 24 and 25.
                kou.J06021Z更CL1(0)
                kou.J06021Z更22(0)
                kou.J06021Z更23(0)
                kou.J06021Z更51(0)
                kou.J06021Z更24(0)
                kou.J06021Z更25(0)

                ' The 3x and 4x groups each repeat the shape of first step, 更ST(), then two more
                ' steps. The 5x pair ends the sequence with no 更ST().
                kou.J06021更31(0)
                kou.J06021更ST()
                kou.J06021更32(0)
                kou.J06021更33(0)
                kou.J06021更41(0)
                kou.J06021更ST()
                kou.J06021更42(0)
                kou.J06021更43(0)

                kou.J06021更51(0)
                kou.J06021更52(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The entry page name uses the kou prefix J06021, not the handler code 060210.
            Response.Redirect("J06021画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(164)
            Window_Open("JPRINT.aspx?P=J", "様式６－２（１）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－２（１）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' The CSV key JY06021 drops the trailing 0 of the handler code 060210 and matches the
            ' kou prefix.
            CSVFILE_NAME_SET(Mn.複保F, "JY06021", "様式６－２（１）", "実様6-2(1).csv")
        End If

        If 処理6.Checked = True Then
            ' Here the PDF prefix is J060201, so the handler's 060210 becomes 0602 followed by 01
            ' in place of 10.
            Window_Open("PDF/J060201_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handler for 様式６－２（１）続紙. Compared with 様060210_Click, its entry page, print value, CSV key,
    ''' file name and PDF prefix carry a Z suffix or 続紙, and its mae stage is shorter.
    ''' </summary>
    Protected Sub 様060210Z_Click(sender As Object, e As EventArgs) Handles 様060210Z.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Only the 非常勤消費税額 call from 様060210_Click is repeated here, but the kou steps
                ' below are the full 06021 sequence.
                mae.JIS前("JISY07021", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887)          '④　非常勤消費税額
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J06021更CL1(0)
                kou.J06021更CL2(0)

                kou.J06021更11(0)
                kou.J06021更ST()
                kou.J06021更12(0)
                kou.J06021更13(0)
                kou.J06021更21(0)
                kou.J06021Z更21(0)
                kou.J06021更ST()
                kou.J06021更22(0)
                kou.J06021更23(0)

                kou.J06021Z更CL1(0)
                kou.J06021Z更22(0)
                kou.J06021Z更23(0)
                kou.J06021Z更51(0)
                kou.J06021Z更24(0)
                kou.J06021Z更25(0)

                kou.J06021更31(0)
                kou.J06021更ST()
                kou.J06021更32(0)
                kou.J06021更33(0)
                kou.J06021更41(0)
                kou.J06021更ST()
                kou.J06021更42(0)
                kou.J06021更43(0)

                kou.J06021更51(0)
                kou.J06021更52(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Apart from the single mae call, this redirect target is the only difference from the
            ' preparation branch of 様060210_Click.
            Response.Redirect("J06021Z画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(165)
            Window_Open("JPRINT.aspx?P=J", "様式６－２（１）続紙")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－２（１）続紙", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06021Z", "様式６－２（１）続紙", "実様6-2(1)続.csv")
        End If

        If 処理6.Checked = True Then
            ' The PDF prefix J060201Z is the main form's prefix with Z appended.
            Window_Open("PDF/J060201Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handler for 様式６－２（２）. Its mae stage uses selector 1 for both JISY0702x jobs with no
    ''' selector-2 call. Its J06022 kou sequence has only the CL, 2x, 3x and 5x steps, with no 1x
    ''' group, 4x group or Z block.
    ''' </summary>
    Protected Sub 様060220_Click(sender As Object, e As EventArgs) Handles 様060220.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07021", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)          '③旅費
                mae.JIS前("JISY07022", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)          '　自己負担額

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J06022更CL1(0)
                kou.J06022更CL2(0)

                kou.J06022更21(0)
                kou.J06022更ST()
                kou.J06022更22(0)
                kou.J06022更23(0)
                kou.J06022更31(0)
                kou.J06022更ST()
                kou.J06022更32(0)
                kou.J06022更33(0)

                kou.J06022更51(0)
                kou.J06022更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06022画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(166)
            Window_Open("JPRINT.aspx?P=J", "様式６－２（２）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－２（２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06022", "様式６－２（２）", "実様6-2(2).csv")
        End If

        If 処理6.Checked = True Then
            ' The CSV key JY06022 and the PDF prefix J060202 follow the same shapes as those of
            ' 様060210_Click.
            Window_Open("PDF/J060202_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handler for 様式６－３（１）. It has the same structure as 様060210_Click, but uses the JISY0703x
    ''' jobs and a J06031 sequence that adds the 212 steps.
    ''' </summary>
    Protected Sub 様060310_Click(sender As Object, e As EventArgs) Handles 様060310.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Same pattern as 様060210_Click, using JISY0703x. 様060320_Click uses 1, and
                ' 様060310Z_Click makes only the call with 2.
                mae.JIS前("JISY07031", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)          '③　旅費
                mae.JIS前("JISY07032", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)          '　自己負担額
                mae.JIS前("JISY07031", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887)          '④　非常勤消費税額
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Identical to the kou sequence in 様060310Z_Click. Compared with the 06021 forms,
                ' it adds 更212 and Z更212 after 更21 and Z更21.
                kou.J06031更CL1(0)
                kou.J06031更CL2(0)

                kou.J06031更11(0)
                kou.J06031更ST()
                kou.J06031更12(0)
                kou.J06031更13(0)
                kou.J06031更21(0)
                kou.J06031更212(0)
                kou.J06031Z更21(0)
                kou.J06031Z更212(0)
                kou.J06031更ST()
                kou.J06031更22(0)
                kou.J06031更23(0)

                ' This Z block matches the 06021 one: CL1, then 22, 23, 51, 24 and 25, in that
                ' order.
                kou.J06031Z更CL1(0)
                kou.J06031Z更22(0)
                kou.J06031Z更23(0)
                kou.J06031Z更51(0)
                kou.J06031Z更24(0)
                kou.J06031Z更25(0)

                kou.J06031更31(0)
                kou.J06031更ST()
                kou.J06031更32(0)
                kou.J06031更33(0)
                kou.J06031更41(0)
                kou.J06031更ST()
                kou.J06031更42(0)
                kou.J06031更43(0)

                kou.J06031更51(0)
                kou.J06031更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06031画.aspx")
        End If
        If 処理4.Checked = True Then
            PriSelSet(167)
            Window_Open("JPRINT.aspx?P=J", "様式６－３（１）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－３（１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' In 様060210_Click the key matches the kou prefix, but here the key is JY060311 rather
            ' than JY06031.
            CSVFILE_NAME_SET(Mn.複保F, "JY060311", "様式６－３（１）", "実様6-3(1).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J060301_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handler for 様式６－３（１）続紙, the 06031 counterpart of 様060210Z_Click: one selector-2 mae call,
    ''' the full J06031 kou sequence, and a Z-suffixed entry page, key and PDF.
    ''' </summary>
    Protected Sub 様060310Z_Click(sender As Object, e As EventArgs) Handles 様060310Z.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07031", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887)          '④　非常勤消費税額
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J06031更CL1(0)
                kou.J06031更CL2(0)

                kou.J06031更11(0)
                kou.J06031更ST()
                kou.J06031更12(0)
                kou.J06031更13(0)
                kou.J06031更21(0)
                kou.J06031更212(0)
                kou.J06031Z更21(0)
                kou.J06031Z更212(0)
                kou.J06031更ST()
                kou.J06031更22(0)
                kou.J06031更23(0)

                kou.J06031Z更CL1(0)
                kou.J06031Z更22(0)
                kou.J06031Z更23(0)
                kou.J06031Z更51(0)
                kou.J06031Z更24(0)
                kou.J06031Z更25(0)

                kou.J06031更31(0)
                kou.J06031更ST()
                kou.J06031更32(0)
                kou.J06031更33(0)
                kou.J06031更41(0)
                kou.J06031更ST()
                kou.J06031更42(0)
                kou.J06031更43(0)

                kou.J06031更51(0)
                kou.J06031更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06031Z画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(168)
            Window_Open("JPRINT.aspx?P=J", "様式６－３（１）続紙")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－３（１）続紙", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The key JY06031Z is the kou prefix plus Z, unlike the main form's JY060311.
            CSVFILE_NAME_SET(Mn.複保F, "JY06031Z", "様式６－３（１）続紙", "実様6-3(1)続.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J060301Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handler for 様式６－３（２）, the 06031 counterpart of 様060220_Click: selector 1 for both JISY0703x
    ''' jobs and the short J06032 sequence.
    ''' </summary>
    Protected Sub 様060320_Click(sender As Object, e As EventArgs) Handles 様060320.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07031", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)          '③旅費
                mae.JIS前("JISY07032", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)          '　自己負担額

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J06032更CL1(0)
                kou.J06032更CL2(0)

                kou.J06032更21(0)
                kou.J06032更ST()
                kou.J06032更22(0)
                kou.J06032更23(0)
                kou.J06032更31(0)
                kou.J06032更ST()
                kou.J06032更32(0)
                kou.J06032更33(0)

                kou.J06032更51(0)
                kou.J06032更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06032画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(169)
            Window_Open("JPRINT.aspx?P=J", "様式６－３（２）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－３（２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06032", "様式６－３（２）", "実様6-3(2).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J060302_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handler for 様式６－４. Besides the usual branches it has 処理1, which runs mae, ten and kou, then
    ''' jan.JS画, the log call, two state updates and a message, all within the same click and with
    ''' no redirect.
    ''' </summary>
    Protected Sub 様060400_Click(sender As Object, e As EventArgs) Handles 様060400.Click
        Prs_処理Ctrl()

        ' This is the only form with an aggregation option, and unlike 処理2 it is not guarded by
        ' gLock.
        If 処理1.Checked = True Then
            mae.Open()
            Try
            ' The aggregation branch and the preparation branch below both call JISY07041 with
            ' selector 0. Checking 処理1 and 処理2 together therefore runs this job twice: once
            ' unguarded, and once only when gLock is 0.
            mae.JIS前("JISY07041", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
            Finally
            mae.Close()
            End Try

            ' ten runs between the mae and kou stages. 転1 and 転5 take Mn.複保F, and the other three
            ' take no argument.
            ten.Open()
            ' ten gets the same three page values as kou, set after Open and before its 転 calls.
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' The five 転 steps run in numeric order on one open ten.
            ten.J0604転1(Mn.複保F)
            ten.J0604転2()
            ten.J0604転3()
            ten.J0604転4()
            ten.J0604転5(Mn.複保F)
            ' ten is closed before kou is opened, so only one stage is open at a time, as between
            ' mae and kou.
            ten.Close()

            kou.Open()
            Try
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Aggregation passes Mn.複保F here, while the preparation branch below passes 0.
            kou.J0604更(Mn.複保F)
            Finally
            kou.Close()
            End Try


            ' JS画 runs after kou has closed and passes 0 where JIS前 takes its selector. This
            ' branch opens no print window.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "データ集計処理　様式６－４", "")
            ' Prs_有無Set and Prs_状況Set run after logging and before the message. The print branches
            ' call only Prs_状況Set.
            Prs_有無Set()
            Prs_状況Set()
            ' The message is the last step, so it appears only if every call above returned
            ' without throwing. If 処理2 is also checked, that branch still runs afterwards on the
            ' same click.
            JMsgBox("様式第６－４", "データ集計処理が終了しました。")
        End If

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07041", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Passes 0 rather than Mn.複保F as in the aggregation branch above.
                kou.J0604更(0)
                Finally
                kou.Close()
                End Try
            End If

            ' The redirect sits outside the gLock check, so the entry screen opens even when
            ' preparation was skipped.
            Response.Redirect("J0604画.aspx")
        End If
        If 処理4.Checked = True Then
            ' 170 is the last of the consecutive values 164 to 170 used by the print branches of
            ' the 6-2, 6-3 and 6-4 forms.
            PriSelSet(170)
            Window_Open("JPRINT.aspx?P=J", "様式６－４")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－４", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' The key JY0604 and the file name 実様6-4.csv have no sub-number part.
            CSVFILE_NAME_SET(Mn.複保F, "JY0604", "様式６－４", "実様6-4.csv")
        End If
        If 処理6.Checked = True Then
            ' The PDF prefix J060400 matches the handler code exactly, unlike the prefixes of the
            ' 6-1 to 6-3 forms.
            Window_Open("PDF/J060400_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
