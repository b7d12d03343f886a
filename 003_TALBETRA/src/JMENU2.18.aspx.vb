' Each button handler on this menu page runs the actions for one report form, chosen by which 処理
' options are checked. 処理2 prepares the form's data and redirects to its edit screen. 処理4 sets up
' printing and writes a log entry. 処理5 sets a CSV file name. 処理6 opens a formula PDF for the year.
' 様060400 also offers 処理1, a full aggregation. All handlers pass the page's gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F and StHcd組 to the helper objects mae, kou, ten and jan, and each helper is
' opened, called in a fixed order, then closed. Response.Redirect with one argument ends the
' response, so when 処理2 is checked no later option block in the same click runs.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

#Region "メニュー選択数に応じて設定する"
#End Region

#Region "メニュー画面共通部分"
#Region "   06.01実績報告書(介護容量3)"
    ''' <summary>
    ''' Handles form 6-1(2-3). The options are separate Ifs rather than ElseIf, so several checked
    ''' options run top to bottom, but only until the 処理2 redirect ends the request.
    ''' </summary>
    Protected Sub 様060123_Click(sender As Object, e As EventArgs) Handles 様060123.Click
        ' Every handler calls this first, before any option is read.
        Prs_処理Ctrl()
        If 処理2.Checked Then
            ' Only the data preparation is gated by gLock. When gLock is nonzero the redirect
            ' below still happens, but the mae and kou steps are skipped.
            If gLock = 0 Then
                mae.Open()
                Try
                ' JISY07011 and JISY07012 are run with the same fourth argument. 様060124 sends 14
                ' to the same two codes, so that argument is the only difference between the two
                ' capacity variants at this step.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 11, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 11, Mn.複保F, StHcd組, 887)
                Finally
                ' Close sits in Finally so mae is closed even if a JIS前 call throws. The exception
                ' still propagates, and the kou block and the redirect are then skipped.
                mae.Close()
                End Try

                kou.Open()
                Try
                ' The J060123 update methods receive only a flag argument, so the year and the two
                ' number keys are copied onto kou before the first update. Without this, kou would
                ' use whatever values it held before.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The order is fixed: CL1 and CL2 first, then groups 2x, 3x and 5x. ST is called
                ' after the first step of the 2x group and again after the first step of the 3x
                ' group.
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
                kou.J060123更51(0)
                kou.J060123更52(0)
                Finally
                ' Closing in Finally releases kou even when one update in the chain fails. Later
                ' updates in the chain are not run in that case.
                kou.Close()
                End Try
            End If
            ' The redirect is outside the gLock check, so the edit screen opens whether or not the
            ' preparation ran.
            Response.Redirect("J060123画.aspx")
        End If
        If 処理4.Checked Then
            ' 234 is the print selection number for this form. Each sibling handler passes its own
            ' literal.
            PriSelSet(234)
            ' The print page opens with P=J, and the form title is given as the window caption.
            Window_Open("JPRINT.aspx?P=J", "様式６－１（２－３）")
            ' The print call takes the same key set as JIS前 but has no variant argument.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' gﾈﾝﾄﾞ fills both the second and third log arguments. The category is 実績報告 and the
            ' message names the form, and the sibling handlers follow the same pattern.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（２－３）", "")
            ' Every print path ends with Prs_状況Set.
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' The arguments are Mn.複保F, the form's data id, its title and the CSV file name
            ' offered to the user.
            CSVFILE_NAME_SET(Mn.複保F, "JY060123", "様式６－１（２－３）", "実様6-1(2-3).csv")
        End If
        If 処理6.Checked Then
            ' The PDF path is built from a fixed form prefix plus gﾈﾝﾄﾞ formatted as a four-digit
            ' year, so each year needs its own file under PDF/.
            Window_Open("PDF/J0601023_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region
#Region "   06.01実績報告書(介護容量4)"
    ''' <summary>
    ''' Handles form 6-1(2-4). It mirrors 様060123_Click step for step, using variant 14 and the
    ''' J060124 update chain.
    ''' </summary>
    Protected Sub 様060124_Click(sender As Object, e As EventArgs) Handles 様060124.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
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
        If 処理4.Checked Then
            ' Unlike the sibling handlers, the print selection here comes from the page field 選択数
            ' rather than a literal.
            PriSelSet(選択数)
            Window_Open("JPRINT.aspx?P=J", "様式６－１（２－４）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（２－４）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060124", "様式６－１（２－４）", "実様6-1(2-4).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0601024_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region
#Region "   06.02-１実績報告書"
    ''' <summary>
    ''' Handles form 6-2(1). Preparation runs variant 0 on both tables, then variant 2, which its
    ''' own comment marks as the continuation sheet (続紙), on JISY07021 only.
    ''' </summary>
    Protected Sub 様060210_Click(sender As Object, e As EventArgs) Handles 様060210.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07021", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07022", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07021", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887) '続紙
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The chain interleaves the continuation steps (Z) with the main ones: Z21 follows
                ' 21, and a full Z block (CL1, 22, 23, 51, 24, 25) sits between 23 and 31.
                ' 様060210Z_Click repeats this exact sequence, so any change here must be made
                ' there too.
                kou.J06021更CL1(0)
                kou.J06021更CL2(0)
                kou.J06021更11(0)
                kou.J06021更ST()
                kou.J06021更12(0)
                kou.J06021更13(0)
                kou.J06021更21(0)
                kou.J06021Z更21(0) '続紙
                kou.J06021更ST()
                kou.J06021更22(0)
                kou.J06021更23(0)
                kou.J06021Z更CL1(0) '続紙
                kou.J06021Z更22(0) '続紙
                kou.J06021Z更23(0) '続紙
                kou.J06021Z更51(0) '続紙
                kou.J06021Z更24(0) '続紙
                kou.J06021Z更25(0) '続紙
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
            ' Redirects to the main-form screen, not the continuation screen.
            Response.Redirect("J06021画.aspx")
        End If
        If 処理4.Checked Then
            ' 164 for the main form; the continuation handler uses 165.
            PriSelSet(164)
            Window_Open("JPRINT.aspx?P=J", "様式６－２（１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－２（１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' The data id JY06021 pairs with JY06021Z for the continuation sheet.
            CSVFILE_NAME_SET(Mn.複保F, "JY06021", "様式６－２（１）", "実様6-2(1).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J060201_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region
#Region "   06.02-１続紙実績報告書"
    ''' <summary>
    ''' Handles the 6-2(1) continuation sheet. Only variant 2 of JISY07021 is prepared, yet the kou
    ''' chain still rebuilds the whole main-form sequence as well as the Z steps.
    ''' </summary>
    Protected Sub 様060210Z_Click(sender As Object, e As EventArgs) Handles 様060210Z.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The only mae call here. The variant 0 preparation and JISY07022 are not run from
                ' this button.
                mae.JIS前("JISY07021", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887) '続紙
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
                kou.J06021Z更21(0) '続紙
                kou.J06021更ST()
                kou.J06021更22(0)
                kou.J06021更23(0)
                kou.J06021Z更CL1(0) '続紙
                kou.J06021Z更22(0) '続紙
                kou.J06021Z更23(0) '続紙
                kou.J06021Z更51(0) '続紙
                kou.J06021Z更24(0) '続紙
                kou.J06021Z更25(0) '続紙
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
            ' Goes to the continuation screen J06021Z画, unlike the main-form handler.
            Response.Redirect("J06021Z画.aspx")
        End If
        If 処理4.Checked Then
            PriSelSet(165)
            Window_Open("JPRINT.aspx?P=J", "様式６－２（１）続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－２（１）続紙", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06021Z", "様式６－２（１）続紙", "実様6-2(1)続.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J060201Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region
#Region "   06.02-２実績報告書"
    ''' <summary>
    ''' Handles form 6-2(2). It uses the same two tables as 6-2(1) but with variant 1, and has the
    ''' shorter J06022 chain without continuation steps.
    ''' </summary>
    Protected Sub 様060220_Click(sender As Object, e As EventArgs) Handles 様060220.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Variant 1 separates this form from 6-2(1), which uses variants 0 and 2 on the
                ' same codes.
                mae.JIS前("JISY07021", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07022", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The same layout as the 6-1 chains: CL1, CL2, then groups 2x, 3x and 5x, with ST
                ' called after the first step of groups 2 and 3.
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
        If 処理4.Checked Then
            PriSelSet(166)
            Window_Open("JPRINT.aspx?P=J", "様式６－２（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－２（２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06022", "様式６－２（２）", "実様6-2(2).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J060202_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region
#Region "   06.03-１実績報告書"
    ''' <summary>
    ''' Handles form 6-3(1). It has the same shape as 6-2(1) on tables JISY07031 and JISY07032, with
    ''' variant 2 again marking the continuation preparation.
    ''' </summary>
    Protected Sub 様060310_Click(sender As Object, e As EventArgs) Handles 様060310.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07031", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07032", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07031", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887) '続紙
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
                ' Unlike 6-2(1), group 2 has an extra 212 step, and its continuation counterpart
                ' Z212 follows Z21.
                kou.J06031更212(0)
                kou.J06031Z更21(0) '続紙
                kou.J06031Z更212(0) '続紙
                kou.J06031更ST()
                kou.J06031更22(0)
                kou.J06031更23(0)
                kou.J06031Z更CL1(0) '続紙
                kou.J06031Z更22(0) '続紙
                kou.J06031Z更23(0) '続紙
                kou.J06031Z更51(0) '続紙
                kou.J06031Z更24(0) '続紙
                kou.J06031Z更25(0) '続紙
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
        If 処理4.Checked Then
            PriSelSet(167)
            Window_Open("JPRINT.aspx?P=J", "様式６－３（１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－３（１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' The CSV data id is JY060311, while the continuation handler uses JY06031Z.
            CSVFILE_NAME_SET(Mn.複保F, "JY060311", "様式６－３（１）", "実様6-3(1).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J060301_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region
#Region "   06.03-１続紙実績報告書"
    ''' <summary>
    ''' Handles the 6-3(1) continuation sheet. It mirrors 様060210Z_Click: only the variant 2
    ''' preparation, the full J06031 chain including the main steps, and a redirect to J06031Z画.
    ''' </summary>
    Protected Sub 様060310Z_Click(sender As Object, e As EventArgs) Handles 様060310Z.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07031", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887) '続紙
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' This chain must stay identical to the one in 様060310_Click.
                kou.J06031更CL1(0)
                kou.J06031更CL2(0)
                kou.J06031更11(0)
                kou.J06031更ST()
                kou.J06031更12(0)
                kou.J06031更13(0)
                kou.J06031更21(0)
                kou.J06031更212(0)
                kou.J06031Z更21(0) '続紙
                kou.J06031Z更212(0) '続紙
                kou.J06031更ST()
                kou.J06031更22(0)
                kou.J06031更23(0)
                kou.J06031Z更CL1(0) '続紙
                kou.J06031Z更22(0) '続紙
                kou.J06031Z更23(0) '続紙
                kou.J06031Z更51(0) '続紙
                kou.J06031Z更24(0) '続紙
                kou.J06031Z更25(0) '続紙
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
        If 処理4.Checked Then
            PriSelSet(168)
            Window_Open("JPRINT.aspx?P=J", "様式６－３（１）続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－３（１）続紙", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06031Z", "様式６－３（１）続紙", "実様6-3(1)続.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J060301Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region
#Region "   06.03-２実績報告書"
    ''' <summary>
    ''' Handles form 6-3(2): variant 1 on JISY07031 and JISY07032, and the short J06032 chain.
    ''' </summary>
    Protected Sub 様060320_Click(sender As Object, e As EventArgs) Handles 様060320.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07031", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07032", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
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
        If 処理4.Checked Then
            PriSelSet(169)
            Window_Open("JPRINT.aspx?P=J", "様式６－３（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－３（２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06032", "様式６－３（２）", "実様6-3(2).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J060302_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region
#Region "   06.04転記表・実績報告書(在宅分・介護施設等分)"
    ''' <summary>
    ''' Handles form 6-4 (transfer table). It is the only handler here with a 処理1 aggregation path,
    ''' and its 処理2 path runs a single kou update instead of a chain.
    ''' </summary>
    Protected Sub 様060400_Click(sender As Object, e As EventArgs) Handles 様060400.Click
        Prs_処理Ctrl()
        ' 処理1 is not gated by gLock and ends with a message box rather than a redirect. The 処理2,
        ' 4, 5 and 6 blocks can therefore still run in the same click if they are also checked.
        If 処理1.Checked Then
            mae.Open()
            Try
            ' Only JISY07041 with variant 0 is prepared; there is no second table or continuation
            ' call.
            mae.JIS前("JISY07041", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
            Finally
            mae.Close()
            End Try

            ' The transfer steps run in order 1 to 5 after the key fields are copied onto ten.
            ' Steps 1 and 5 also take Mn.複保F.
            ten.Open()
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ten.J0604転1(Mn.複保F)
            ten.J0604転2()
            ten.J0604転3()
            ten.J0604転4()
            ten.J0604転5(Mn.複保F)
            ' ten is closed directly rather than in a Finally block like mae and kou.
            ten.Close()

            kou.Open()
            Try
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' In aggregation the update receives Mn.复保F, whereas the 処理2 path below passes 0.
            kou.J0604更(Mn.複保F)
            Finally
            kou.Close()
            End Try

            ' Unlike JS印, this call takes a variant argument, passed as 0 here.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "データ集計処理　様式６－４", "")

            ' Only the aggregation path calls Prs_有無Set, and it runs before the Prs_状況Set call
            ' that every print path also makes.
            Prs_有無Set()
            Prs_状況Set()
            ' The completion message appears only after every step above has returned.
            JMsgBox("様式第６－４", "データ集計処理が終了しました。")

        End If
        If 処理2.Checked Then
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
                ' The 処理2 path passes 0 where aggregation passed Mn.複保F.
                kou.J0604更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0604画.aspx")
        End If
        If 処理4.Checked Then
            ' 170 is the print selection number for 6-4.
            PriSelSet(170)
            Window_Open("JPRINT.aspx?P=J", "様式６－４")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－４", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY0604", "様式６－４", "実様6-4.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J060400_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region

#End Region

End Class
