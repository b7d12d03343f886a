' Builds one merged PDF from the forms flagged in the session's PriSel object and reports the
' outcome as a "code,text" string. PrintJH opens pr1 and walks a fixed run of Sel flags. For each
' flag equal to 1 it sets pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, calls one argument-less print method on pr1, and on a
' True return copies pr1.gPdfFile into a growing path array. The collected paths go to pr1.Pdf_Add
' in block order, so the block sequence decides the page order. pr1 is state shared by every step:
' Open must come before the first print, each print replaces gPdfFile, and Close ends every run.
Imports System.Web.Services
Imports System.Data.OleDb
Imports System.Data.Entity
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web.Security.AntiXss

Partial Public Class JPRINT
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Prints every form flagged in Session("PriSel") as its own PDF and merges them into one file.
    ''' Returns "code,text": 0 with the merged file's URL, 1 with a no-data message, 9 with an
    ''' exception message. Declared As Object, but every path returns the String in Ret.
    ''' </summary>
    Private Function PrintJH() As Object

        'SFJCをJH帳票にコンバート
        Dim Ret As String = ""

        ' Open sits inside the Try, so a failure there or in any later step reaches the Catch and
        ' still runs Close in the Finally.
        Try
            ' Holds the produced PDF paths in the order the blocks below succeed. Only the ReDim
            ' Preserve steps write to it, and Pdf_Add receives the whole array.
            Dim vPdfFile() As String
            ' Starts at 0, so the first success runs ReDim Preserve vPdfFile(0), which keeps the
            ' one-slot size and writes index 0.
            Dim i As Integer = 0
            ' The array starts with one empty slot, so its length cannot show whether anything was
            ' printed. The i = 0 test at the end relies on the counter instead.
            ReDim vPdfFile(0)
            ' No block calls Open again, so every print method below works against this single
            ' opened pr1 until Close runs in the Finally.
            pr1.Open()

            '各帳票印刷
            Psel = Session("PriSel")
            ' If the PriSel entry is missing, Psel is Nothing and the first Sel access throws. If
            ' the entry cannot be assigned to Psel, the assignment above throws. In both cases the
            ' whole batch ends in the Catch with code 9.
            If Psel.Sel(1) = 1 Then
                ' This value stays on pr1 between calls. Every block sets it before its print
                ' call, so no form runs with the value left by an earlier block.
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                ' A call that returns False adds no file and does not advance i. The form is
                ' skipped without any message, and the remaining selections still run.
                If pr1.JBB0印2_Print() Then
                    ' ReDim Preserve grows the array to i + 1 elements and keeps the earlier
                    ' paths. For example, after two successful prints i is 2 and the array holds
                    ' indexes 0 and 1.
                    ReDim Preserve vPdfFile(i)
                    ' pr1 exposes a single gPdfFile, so the path is copied into the array before
                    ' the next print call runs.
                    vPdfFile(i) = pr1.gPdfFile
                    ' i counts the files collected and is always the next free index.
                    i = i + 1
                End If
            End If
            ' Sel(2) calls JBB0印1_Print. Sel(1) and Sel(3) both call JBB0印2_Print.
            If Psel.Sel(2) = 1 Then
                ' The print calls take no arguments. Setting fields on pr1 such as this one is the
                ' only per-call input this method supplies.
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                ' Only a True return leads this method to read gPdfFile. Any other outcome leaves
                ' the array and i as the Sel(1) block left them.
                If pr1.JBB0印1_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    ' Example: if Sel(1) and Sel(2) both print, i goes from 0 to 1 after the first
                    ' and from 1 to 2 here, so vPdfFile(0) and vPdfFile(1) are filled.
                    i = i + 1
                End If
            End If
            ' This calls the same form as Sel(1) and differs only in the value assigned to
            ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ: 888 instead of 0.
            If Psel.Sel(3) = 1 Then
                ' With Sel(1) and Sel(3) both at 1, JBB0印2_Print runs twice in one batch. Each run
                ' adds its own entry because gPdfFile is read right after each call.
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                ' A False result here leaves the entries from Sel(1) and Sel(2) in place, and the
                ' next successful block writes at the same i.
                If pr1.JBB0印2_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    ' After these three blocks, i is between 0 and 3, one for each flagged call
                    ' that returned True.
                    i = i + 1
                End If
            End If
            ' Sel(4) to Sel(15) run in triples, one triple per form: JBC11, JBC12, JBC13, then
            ' JBC2. Each triple sets 0, 999 and 888 in that order, so each form can appear up to
            ' three times in the output.
            If Psel.Sel(4) = 1 Then
                ' Each triple starts by assigning 0 again rather than keeping the 888 left by the
                ' previous triple's last block.
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                ' Sel(4), Sel(5) and Sel(6) all call JBC11印_Print. With all three set and
                ' succeeding, the merged file holds three JBC11 outputs in the order 0, 999, 888.
                If pr1.JBC11印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Runs whether or not the Sel(4) block printed. The blocks share only the counter, the
            ' array and pr1.
            If Psel.Sel(5) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.JBC11印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Last of the JBC11 triple. If Sel(4) to Sel(6) are all 1 and all succeed, i has grown
            ' by exactly 3 across this group.
            If Psel.Sel(6) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                If pr1.JBC11印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(7) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                ' Same shape as the JBC11 triple. Only the method name changes, and the flag
                ' indexes move on by three.
                If pr1.JBC12印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(8) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.JBC12印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(9) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                If pr1.JBC12印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(10) to Sel(12) form the JBC13 triple, in the same 0, 999, 888 order.
            If Psel.Sel(10) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JBC13印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(11) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.JBC13印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(12) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                If pr1.JBC13印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(13) to Sel(15) form the JBC2 triple, the last blocks in this method that assign
            ' 888.
            If Psel.Sel(13) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JBC2印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(14) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.JBC2印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(15) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                If pr1.JBC2印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' From here each form is printed once, with 0 assigned before the call.
            If Psel.Sel(16) = 1 Then
                ' The run of blocks that assign 0 continues through Sel(53), including the Sel(88)
                ' to Sel(90) blocks placed inside it.
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                ' JB401 to JB409 map one to one onto Sel(16) to Sel(24). The next block moves on
                ' to JB412 at Sel(25), so no block here calls a JB410 or JB411 method.
                If pr1.JB401印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Each block is still independent: a True from JB401 has no effect on whether JB402
            ' runs. Only the flag decides that.
            If Psel.Sel(17) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB402印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(18) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB403印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(19) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB404印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(20) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB405印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(21) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB406印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(22) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB407印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(23) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB408印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(24) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB409印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(25) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB412印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(26) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB413印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(27) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB414印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(28) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB415印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' JB417 follows JB415 directly, and no block in this method calls a JB416 method.
            If Psel.Sel(29) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB417印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(88) to Sel(90) are checked at this point, not after Sel(87). The merged PDF
            ' follows the order of these blocks, not the order of the Sel indexes, so moving a
            ' block changes the page order.
            If Psel.Sel(88) = 1 Then
                ' Example: with Sel(29), Sel(88) and Sel(30) set and all succeeding, vPdfFile
                ' holds the JB417, JB418 and JB51 paths at indexes 0, 1 and 2.
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB418印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(89) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB419印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Psel.Sel must accept indexes up to 90, the highest one read here. Any exception from
            ' reading a Sel entry ends the batch in the Catch.
            If Psel.Sel(90) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB420印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The sequence returns to Sel(30) after the 88–90 blocks.
            If Psel.Sel(30) = 1 Then
                ' JB51 sits at Sel(30), and JB521 to JB526 take Sel(31) to Sel(36), so those six
                ' print before JB53 at Sel(37).
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB51印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(31) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB521印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(32) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB522印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(33) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB523印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(34) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB524印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(35) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB525印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(36) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB526印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(37) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB53印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(38) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB54印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(39) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB55印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(37) to Sel(47) continue one form per index, each with 0 assigned, in the order
            ' JB53 through JB5D.
            If Psel.Sel(40) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB56印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(41) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB57印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(42) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB58印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(43) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB59印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(44) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB5A印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(45) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB5B印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(46) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB5C印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(47) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB5D印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(48) to Sel(51) are never read in this method, so the index jumps from 47 to 52
            ' and those flags change nothing in the output.
            If Psel.Sel(52) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB81印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(53) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                If pr1.JB82印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' From Sel(54) through Sel(87), every block assigns 999 and prints its form once.
            If Psel.Sel(54) = 1 Then
                ' The switch to 999 happens here. JB82 at Sel(53) is the last block that assigns
                ' 0.
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                ' The blocks from here on use the same result handling as all the earlier ones: a
                ' Boolean return, then a gPdfFile copy and the counter step.
                If pr1.JBG公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(55) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                ' J05公印 and J05H公印 have separate flags, Sel(55) and Sel(56), so both can appear in
                ' one merged file.
                If pr1.J05公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(56) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J05H公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(57) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                ' Sel(57) to Sel(76) cover the J07 methods in ascending order of the numbers in
                ' their names, so that is their order in the merged file.
                If pr1.J07011公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(58) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07013公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(59) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07015公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(60) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07016公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(61) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07021公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(62) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07022公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(63) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07023公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(64) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07024公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(65) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07025公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(66) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07026公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(67) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07031公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(68) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07032公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(69) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07033公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(70) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07034公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(71) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07035公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(72) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07036公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(73) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                ' Sel(73) to Sel(76) map to J07041, J07043, J07045 and J07046. No block calls
                ' J07042 or J07044 methods.
                If pr1.J07041公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(74) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07043公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(75) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07045公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(76) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J07046公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(77) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                ' J0600B at Sel(77) prints after every J07 form, so the output follows block order
                ' here as well, not name order.
                If pr1.J0600B公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(78) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                ' Sel(78) to Sel(83) call J09001 to J09006 in sequence.
                If pr1.J09001公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(79) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J09002公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(80) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J09003公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(81) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J09004公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(82) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J09005公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(83) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J09006公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(84) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                ' J10 at Sel(84) comes before J01 at Sel(85) in the output, because its block
                ' comes first.
                If pr1.J10公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(85) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.J01公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(86) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                If pr1.JK41公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(87) = 1 Then
                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                ' JK41B公印 at Sel(87) is the last form the method checks. JK41公印 comes just before
                ' it under its own flag, Sel(86).
                If pr1.JK41B公印_Print() Then
                    ReDim Preserve vPdfFile(i)
                    vPdfFile(i) = pr1.gPdfFile
                    ' Example: if exactly Sel(2) and Sel(87) printed, i is 2 here, and vPdfFile
                    ' holds the JBB0印1 path at index 0 and the JK41B公印 path at index 1.
                    i = i + 1
                End If
            End If

            'PDF出力
            If i = 0 Then
                ' The code is 1 only when no print call succeeded. That covers both "nothing
                ' selected" and "every selected form returned False".
                Ret = "1,印刷データが有りません。"
            Else
                ' The array holds exactly i paths, in block order. If Pdf_Add returns False, Ret
                ' keeps its initial value and the caller receives no status code.
                If pr1.Pdf_Add(vPdfFile) Then
                    ' The caller splits the result at the first comma. The code is the single
                    ' digit before it.
                    Ret = "0," & pr1.gPdfFileUrl
                End If
            End If

        Catch ex As Exception
            ' Files already produced in this run are not merged; the caller gets only code 9. The
            ' message text can contain commas of its own, so only the first comma separates the
            ' code from the text.
            Ret = "9," & ex.Message
        Finally
            ' Close runs on every path: success, the no-data case, and after an exception,
            ' including one thrown by Open.
            pr1.Close()
        End Try

        ' Returned after the Finally has run, so the caller gets Ret only once pr1.Close has
        ' finished. A value set in the Catch is returned the same way.
        Return Ret

    End Function

End Class
