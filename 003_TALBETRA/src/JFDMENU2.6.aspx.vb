' Runs one numbered step of a long export on an ASP.NET page. The step number is read from the
' 継続番号 control, a fixed group of FD calls runs for that step, and the 実行MES label is then set for
' the step that follows. FD does all the writing; this function only chooses which calls run, with
' which code, integer and file name. Only the final step moves 継続番号, to "300", so whatever calls
' 出力組合 has to advance the value between calls to walk from 201 to 284. The steps run the 様式第７
' groups first, then 様式第８, 様式第６, 様式第９, 様式第１１ and 別添２.
Imports System.Web
Imports System.Web.UI
Imports System.ComponentModel.DataAnnotations
Imports Microsoft.AspNet.Identity
Imports TALBETRA.CLS
Imports TALBETRA.CLS.Func
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class JFDMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs one step of the export. The value in 継続番号 chooses one group of FD calls, which write
    ''' files for year NENDO and the codes TCD and HCD. Output names are built as gPATH, a backslash
    ''' and a fixed name. With gPATH "C:\out", case 201 first writes "C:\out\JIS03000". A trailing
    ''' backslash on gPATH would put a doubled separator into every name.
    ''' </summary>
    Private Function 出力組合(ByVal FD As FPDCLASSjH30, ByVal NENDO As String, ByVal TCD As String, ByVal HCD As String, ByVal gPATH As String) As Boolean
        出力組合 = False
        ' Cases match the exact string only. Each value from "201" to "284" runs one group. Any
        ' other value, including "300", empty text or a number with spaces or leading zeros, runs
        ' nothing, leaves 実行MES as it was and returns True. Only case 284 changes 継続番号 here. If
        ' any FD call throws, the rest of that case and the title update are skipped, the
        ' exception goes to the caller, and 継続番号 keeps its value.
        Select Case 継続番号.Value
            ' The title set at the end of each case names the group that the next case writes, not
            ' the one just written. For example, case 201 writes JIS03000 to JIS05210 and then
            ' shows 様式第７－１（その１－１）, and case 202 writes that form. When a case is inserted, removed
            ' or reordered, the title in the case before it has to change as well.
            Case "201"
                ' Every FD call in this function passes NENDO in both of its first two places.
                FD.DJOY0300(NENDO, NENDO, gPATH & "\JIS03000", TCD, HCD)
                ' Each call in this first step gets a full file name and no group code, five
                ' arguments in all, with the name in third place. DJOY0400 runs only after
                ' DJOY0300 has returned. If DJOY0300 throws, none of the later five calls run, and
                ' calling again with 継続番号 still at "201" repeats the whole step from its start.
                FD.DJOY0400(NENDO, NENDO, gPATH & "\JIS04000", TCD, HCD)
                ' The 0501 and 0502 methods run in pairs, plain method first. The plain one takes
                ' the name ending in 00 and the H one the name ending in 10, so DJOY0501 and
                ' DJOY0501H get JIS05100 and JIS05110, and DJOY0502 and DJOY0502H get JIS05200 and
                ' JIS05210. With gPATH "C:\out" the last name this step hands out is
                ' C:\out\JIS05210.
                FD.DJOY0501(NENDO, NENDO, gPATH & "\JIS05100", TCD, HCD)
                FD.DJOY0501H(NENDO, NENDO, gPATH & "\JIS05110", TCD, HCD)
                FD.DJOY0502(NENDO, NENDO, gPATH & "\JIS05200", TCD, HCD)
                FD.DJOY0502H(NENDO, NENDO, gPATH & "\JIS05210", TCD, HCD)
                実行MES.Text = "様式第７－１（その１－１）"
            ' This is the only step that calls the DJOY070111 methods. The other nine 様式第７－１
            ' groups go through DJOY070112, so a change to the DJOY070111 family affects code 7111
            ' alone. The step makes fifteen FD calls: F01 to F13 with the code, F14 with a path,
            ' and then the main call.
            Case "202"
                ' In each 様式第７ group the numbered F calls get only the group code and no file
                ' name. The last two calls are the only ones given names under gPATH. Each group
                ' runs the numbered calls in ascending order, then F14, then the main call.
                FD.DJOY070111F01(NENDO, NENDO, "7111", TCD, HCD)
                FD.DJOY070111F02(NENDO, NENDO, "7111", TCD, HCD)
                FD.DJOY070111F03(NENDO, NENDO, "7111", TCD, HCD)
                FD.DJOY070111F04(NENDO, NENDO, "7111", TCD, HCD)
                FD.DJOY070111F05(NENDO, NENDO, "7111", TCD, HCD)
                FD.DJOY070111F06(NENDO, NENDO, "7111", TCD, HCD)
                FD.DJOY070111F07(NENDO, NENDO, "7111", TCD, HCD)
                FD.DJOY070111F08(NENDO, NENDO, "7111", TCD, HCD)
                FD.DJOY070111F09(NENDO, NENDO, "7111", TCD, HCD)
                FD.DJOY070111F10(NENDO, NENDO, "7111", TCD, HCD)
                FD.DJOY070111F11(NENDO, NENDO, "7111", TCD, HCD)
                FD.DJOY070111F12(NENDO, NENDO, "7111", TCD, HCD)
                ' F13 is the last call that takes the code alone. Both named calls come after it,
                ' so if any of F01 to F13 throws, this step reaches neither JIS0711B nor JIS0711A.
                FD.DJOY070111F13(NENDO, NENDO, "7111", TCD, HCD)
                ' F14 writes the second file of the pair and the main call writes the first, here
                ' B and A. Groups two to six use C/D, E/F, G/H, I/J and K/L in the same way, with
                ' the main call always taking the earlier letter.
                FD.DJOY070111F14(NENDO, NENDO, gPATH & "\JIS0711B", TCD, HCD)
                ' The main call takes six arguments, the code and then the path, where each F call
                ' takes five. The file stem follows the code: after JIS0 come the first three
                ' characters of the code. So 7111 gives JIS0711, 7211 gives JIS0721, 7221 gives
                ' JIS0722, 7311 gives JIS0731 and 7411 gives JIS0741, and every 様式第７ name in this
                ' function keeps that rule.
                FD.DJOY070111(NENDO, NENDO, "7111", gPATH & "\JIS0711A", TCD, HCD)
                実行MES.Text = "様式第７－１（その１－２）"
            Case "203"
                ' From 7112 on, the DJOY070112 methods serve every remaining 様式第７－１ group. Cases
                ' 204 to 211 differ only in the code (7113 to 711A) and the two file names. The
                ' tenth group has "A" in the last place instead of "10": the titles pair 7119 with
                ' その１－９ and 711A with その１－１０.
                FD.DJOY070112F01(NENDO, NENDO, "7112", TCD, HCD)
                ' Cases 203 to 211 make the same fifteen calls to the DJOY070112 methods. Between
                ' those nine steps only the code and the two file names change. Adding or dropping
                ' a call in one of them leaves that step out of line with the other eight unless
                ' each one is changed in the same way.
                FD.DJOY070112F02(NENDO, NENDO, "7112", TCD, HCD)
                FD.DJOY070112F03(NENDO, NENDO, "7112", TCD, HCD)
                FD.DJOY070112F04(NENDO, NENDO, "7112", TCD, HCD)
                FD.DJOY070112F05(NENDO, NENDO, "7112", TCD, HCD)
                FD.DJOY070112F06(NENDO, NENDO, "7112", TCD, HCD)
                FD.DJOY070112F07(NENDO, NENDO, "7112", TCD, HCD)
                FD.DJOY070112F08(NENDO, NENDO, "7112", TCD, HCD)
                FD.DJOY070112F09(NENDO, NENDO, "7112", TCD, HCD)
                FD.DJOY070112F10(NENDO, NENDO, "7112", TCD, HCD)
                FD.DJOY070112F11(NENDO, NENDO, "7112", TCD, HCD)
                FD.DJOY070112F12(NENDO, NENDO, "7112", TCD, HCD)
                FD.DJOY070112F13(NENDO, NENDO, "7112", TCD, HCD)
                ' Group 7112 takes the second letter pair, in call order D and then C. With gPATH
                ' "C:\out", F14 writes C:\out\JIS0711D and the main call writes C:\out\JIS0711C.
                FD.DJOY070112F14(NENDO, NENDO, gPATH & "\JIS0711D", TCD, HCD)
                FD.DJOY070112(NENDO, NENDO, "7112", gPATH & "\JIS0711C", TCD, HCD)
                実行MES.Text = "様式第７－１（その１－３）"
            Case "204"
                ' Code 7113 is the third group, and the title case 203 left on 実行MES, その１－３, names
                ' it. F14 writes JIS0711F and the main call writes JIS0711E.
                FD.DJOY070112F01(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F02(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F03(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F04(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F05(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F06(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F07(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F08(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F09(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F10(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F11(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F12(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F13(NENDO, NENDO, "7113", TCD, HCD)
                FD.DJOY070112F14(NENDO, NENDO, gPATH & "\JIS0711F", TCD, HCD)
                FD.DJOY070112(NENDO, NENDO, "7113", gPATH & "\JIS0711E", TCD, HCD)
                実行MES.Text = "様式第７－１（その１－４）"
            Case "205"
                ' Code 7114 is the fourth group, and its pair is H and then G. In every group the
                ' F calls and the main call get the same code string. A code changed in one place
                ' has to change on all fourteen lines of the step that carry it.
                FD.DJOY070112F01(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F02(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F03(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F04(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F05(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F06(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F07(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F08(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F09(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F10(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F11(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F12(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F13(NENDO, NENDO, "7114", TCD, HCD)
                FD.DJOY070112F14(NENDO, NENDO, gPATH & "\JIS0711H", TCD, HCD)
                FD.DJOY070112(NENDO, NENDO, "7114", gPATH & "\JIS0711G", TCD, HCD)
                実行MES.Text = "様式第７－１（その１－５）"
            Case "206"
                ' Code 7115 is the fifth group: JIS0711J from F14, then JIS0711I from the main
                ' call.
                FD.DJOY070112F01(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F02(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F03(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F04(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F05(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F06(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F07(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F08(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F09(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F10(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F11(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F12(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F13(NENDO, NENDO, "7115", TCD, HCD)
                FD.DJOY070112F14(NENDO, NENDO, gPATH & "\JIS0711J", TCD, HCD)
                FD.DJOY070112(NENDO, NENDO, "7115", gPATH & "\JIS0711I", TCD, HCD)
                実行MES.Text = "様式第７－１（その１－６）"
            Case "207"
                ' Code 7116 is the sixth group and uses the last letter pair, L and then K. From
                ' the next step on, the names switch to the numbered A and B form.
                FD.DJOY070112F01(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F02(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F03(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F04(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F05(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F06(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F07(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F08(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F09(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F10(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F11(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F12(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F13(NENDO, NENDO, "7116", TCD, HCD)
                FD.DJOY070112F14(NENDO, NENDO, gPATH & "\JIS0711L", TCD, HCD)
                FD.DJOY070112(NENDO, NENDO, "7116", gPATH & "\JIS0711K", TCD, HCD)
                実行MES.Text = "様式第７－１（その１－７）"
            Case "208"
                FD.DJOY070112F01(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F02(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F03(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F04(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F05(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F06(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F07(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F08(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F09(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F10(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F11(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F12(NENDO, NENDO, "7117", TCD, HCD)
                FD.DJOY070112F13(NENDO, NENDO, "7117", TCD, HCD)
                ' From the seventh group on, the names stop using letter pairs. They become A or B
                ' followed by the group number in two digits. So 7117 writes JIS0711B07 and
                ' JIS0711A07, and 711A writes JIS0711B10 and JIS0711A10.
                FD.DJOY070112F14(NENDO, NENDO, gPATH & "\JIS0711B07", TCD, HCD)
                FD.DJOY070112(NENDO, NENDO, "7117", gPATH & "\JIS0711A07", TCD, HCD)
                実行MES.Text = "様式第７－１（その１－８）"
            Case "209"
                ' Code 7118 is the eighth group. The suffix is 08, so F14 writes JIS0711B08 and
                ' the main call writes JIS0711A08.
                FD.DJOY070112F01(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F02(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F03(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F04(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F05(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F06(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F07(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F08(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F09(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F10(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F11(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F12(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F13(NENDO, NENDO, "7118", TCD, HCD)
                FD.DJOY070112F14(NENDO, NENDO, gPATH & "\JIS0711B08", TCD, HCD)
                FD.DJOY070112(NENDO, NENDO, "7118", gPATH & "\JIS0711A08", TCD, HCD)
                実行MES.Text = "様式第７－１（その１－９）"
            Case "210"
                ' Code 7119 is the ninth group, so its names end in 09 while the code ends in 9.
                ' After it the title moves to その１－１０, which case 211 writes.
                FD.DJOY070112F01(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F02(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F03(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F04(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F05(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F06(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F07(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F08(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F09(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F10(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F11(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F12(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F13(NENDO, NENDO, "7119", TCD, HCD)
                FD.DJOY070112F14(NENDO, NENDO, gPATH & "\JIS0711B09", TCD, HCD)
                FD.DJOY070112(NENDO, NENDO, "7119", gPATH & "\JIS0711A09", TCD, HCD)
                実行MES.Text = "様式第７－１（その１－１０）"
            Case "211"
                ' Code 711A is the tenth and last 様式第７－１ group, and its names end in 10. The title
                ' set at the end of this step moves on to 様式第７－２（その１－１）, the first group of the
                ' next form.
                FD.DJOY070112F01(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F02(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F03(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F04(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F05(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F06(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F07(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F08(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F09(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F10(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F11(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F12(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F13(NENDO, NENDO, "711A", TCD, HCD)
                FD.DJOY070112F14(NENDO, NENDO, gPATH & "\JIS0711B10", TCD, HCD)
                FD.DJOY070112(NENDO, NENDO, "711A", gPATH & "\JIS0711A10", TCD, HCD)
                実行MES.Text = "様式第７－２（その１－１）"
            ' Each of cases 212 to 221 makes 27 FD calls: F01 to F12 plus F13 in each of the two
            ' passes, and then the main call. No other step in this function makes as many. Cases
            ' 202 to 211 make fifteen, and the final step makes seventeen.
            Case "212"
                ' Each 様式第７－２（その１） group goes through F01 to F13 twice, first with the plain code
                ' and then with the code plus "Z". The main DJOY070211 call comes last. It takes
                ' the plain code, not the Z code, and writes the A file. For 7211 the three files
                ' are JIS0721B, JIS0721C and JIS0721A.
                FD.DJOY070211F01(NENDO, NENDO, "7211", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7211", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7211", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7211", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7211", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7211", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7211", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7211", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7211", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7211", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7211", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7211", TCD, HCD)
                ' F13 gets a path in the place where F01 to F12 get the code. With gPATH "C:\out"
                ' it writes C:\out\JIS0721B. That call has already run when the Z pass starts, so
                ' a failure in the Z pass comes after this name was handed out but before JIS0721C
                ' and JIS0721A.
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721B", TCD, HCD)
                ' The Z pass starts again at F01 with the same methods, this time with "7211Z". In
                ' both passes F13 runs after F01 to F12 and is the only call that gets a path:
                ' JIS0721B in the first pass and JIS0721C in the second.
                FD.DJOY070211F01(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7211Z", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721C", TCD, HCD)
                ' The main call runs only after both passes have finished and is the last FD call
                ' of the step. JIS0721A is therefore the last name this step hands to FD, even
                ' though it carries the first letter of the triple.
                FD.DJOY070211(NENDO, NENDO, "7211", gPATH & "\JIS0721A", TCD, HCD)
                実行MES.Text = "様式第７－２（その１－２）"
            Case "213"
                ' Group 7212 takes the second triple. In call order its names are JIS0721E from
                ' the first pass, JIS0721F from the Z pass and JIS0721D from the main call.
                FD.DJOY070211F01(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7212", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721E", TCD, HCD)
                ' The Z code is the plain code with Z added at the end, so 7212 gives 7212Z. For
                ' the tenth group the same rule gives 721AZ.
                FD.DJOY070211F01(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7212Z", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721F", TCD, HCD)
                FD.DJOY070211(NENDO, NENDO, "7212", gPATH & "\JIS0721D", TCD, HCD)
                実行MES.Text = "様式第７－２（その１－３）"
            Case "214"
                ' Group 7213 uses the third triple. In call order it writes JIS0721H, JIS0721I and
                ' then JIS0721G.
                FD.DJOY070211F01(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7213", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721H", TCD, HCD)
                FD.DJOY070211F01(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7213Z", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721I", TCD, HCD)
                FD.DJOY070211(NENDO, NENDO, "7213", gPATH & "\JIS0721G", TCD, HCD)
                実行MES.Text = "様式第７－２（その１－４）"
            Case "215"
                ' Group 7214 writes JIS0721K in the first pass, JIS0721L in the Z pass and
                ' JIS0721J from the main call.
                FD.DJOY070211F01(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7214", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721K", TCD, HCD)
                FD.DJOY070211F01(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7214Z", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721L", TCD, HCD)
                FD.DJOY070211(NENDO, NENDO, "7214", gPATH & "\JIS0721J", TCD, HCD)
                実行MES.Text = "様式第７－２（その１－５）"
            Case "216"
                ' Group 7215 uses the fifth triple: JIS0721N, JIS0721O and then JIS0721M.
                FD.DJOY070211F01(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7215", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721N", TCD, HCD)
                FD.DJOY070211F01(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7215Z", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721O", TCD, HCD)
                FD.DJOY070211(NENDO, NENDO, "7215", gPATH & "\JIS0721M", TCD, HCD)
                実行MES.Text = "様式第７－２（その１－６）"
            Case "217"
                ' Group 7216 uses the last triple, Q, R and P in call order. The next step
                ' switches to the numbered names.
                FD.DJOY070211F01(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7216", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721Q", TCD, HCD)
                FD.DJOY070211F01(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7216Z", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721R", TCD, HCD)
                FD.DJOY070211(NENDO, NENDO, "7216", gPATH & "\JIS0721P", TCD, HCD)
                実行MES.Text = "様式第７－２（その１－７）"
            Case "218"
                FD.DJOY070211F01(NENDO, NENDO, "7217", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7217", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7217", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7217", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7217", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7217", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7217", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7217", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7217", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7217", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7217", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7217", TCD, HCD)
                ' In 様式第７－２（その１）, groups one to six use letter triples: A/B/C, D/E/F, G/H/I,
                ' J/K/L, M/N/O, P/Q/R, with the main call on the first letter. From 7217 on, the
                ' names are A, B or C plus the two-digit group number, for example JIS0721B07,
                ' JIS0721C07 and JIS0721A07.
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721B07", TCD, HCD)
                ' The Z pass for 7217 ends at F13 with JIS0721C07, so all three names of this
                ' group carry the 07 suffix: B07 from the first pass, C07 from the Z pass and A07
                ' from the main call.
                FD.DJOY070211F01(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7217Z", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721C07", TCD, HCD)
                FD.DJOY070211(NENDO, NENDO, "7217", gPATH & "\JIS0721A07", TCD, HCD)
                実行MES.Text = "様式第７－２（その１－８）"
            Case "219"
                ' Group 7218 writes JIS0721B08, JIS0721C08 and then JIS0721A08.
                FD.DJOY070211F01(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7218", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721B08", TCD, HCD)
                FD.DJOY070211F01(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7218Z", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721C08", TCD, HCD)
                FD.DJOY070211(NENDO, NENDO, "7218", gPATH & "\JIS0721A08", TCD, HCD)
                実行MES.Text = "様式第７－２（その１－９）"
            Case "220"
                ' Group 7219 writes names that end in 09: JIS0721B09, JIS0721C09 and JIS0721A09.
                FD.DJOY070211F01(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7219", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721B09", TCD, HCD)
                FD.DJOY070211F01(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "7219Z", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721C09", TCD, HCD)
                FD.DJOY070211(NENDO, NENDO, "7219", gPATH & "\JIS0721A09", TCD, HCD)
                実行MES.Text = "様式第７－２（その１－１０）"
            Case "221"
                ' Group 721A is the tenth and last 様式第７－２（その１） group. Its Z pass runs with 721AZ,
                ' and its names end in 10.
                FD.DJOY070211F01(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "721A", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721B10", TCD, HCD)
                FD.DJOY070211F01(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F02(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F03(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F04(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F05(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F06(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F07(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F08(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F09(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F10(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F11(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F12(NENDO, NENDO, "721AZ", TCD, HCD)
                FD.DJOY070211F13(NENDO, NENDO, gPATH & "\JIS0721C10", TCD, HCD)
                FD.DJOY070211(NENDO, NENDO, "721A", gPATH & "\JIS0721A10", TCD, HCD)
                実行MES.Text = "様式第７－２（その２－１）"
            ' Cases 222 to 261 run four method families with one shape: DJOY070221 for 222 to 231,
            ' DJOY070311 for 232 to 241, DJOY070321 for 242 to 251 and DJOY070411 for 252 to 261.
            ' Each of those steps makes ten calls, except 226 with nine and 227 with eleven.
            Case "222"
                ' 様式第７－２（その２）, 様式第７－３ and 様式第７－４ all follow one shape. F01 to F08 take the code,
                ' F09 writes the B file, and the main call takes the same code and writes the A
                ' file. Codes run from x1 to x9 and then xA, for example 7221 to 722A.
                FD.DJOY070221F01(NENDO, NENDO, "7221", TCD, HCD)
                FD.DJOY070221F02(NENDO, NENDO, "7221", TCD, HCD)
                FD.DJOY070221F03(NENDO, NENDO, "7221", TCD, HCD)
                FD.DJOY070221F04(NENDO, NENDO, "7221", TCD, HCD)
                FD.DJOY070221F05(NENDO, NENDO, "7221", TCD, HCD)
                FD.DJOY070221F06(NENDO, NENDO, "7221", TCD, HCD)
                FD.DJOY070221F07(NENDO, NENDO, "7221", TCD, HCD)
                FD.DJOY070221F08(NENDO, NENDO, "7221", TCD, HCD)
                ' F09 gets the path in third place, the same place where F01 to F08 get the code,
                ' so it also takes five arguments. With gPATH "C:\out" it writes C:\out\JIS0722B,
                ' and the main call then writes C:\out\JIS0722A.
                FD.DJOY070221F09(NENDO, NENDO, gPATH & "\JIS0722B", TCD, HCD)
                FD.DJOY070221(NENDO, NENDO, "7221", gPATH & "\JIS0722A", TCD, HCD)
                実行MES.Text = "様式第７－２（その２－２）"
            Case "223"
                FD.DJOY070221F01(NENDO, NENDO, "7222", TCD, HCD)
                FD.DJOY070221F02(NENDO, NENDO, "7222", TCD, HCD)
                FD.DJOY070221F03(NENDO, NENDO, "7222", TCD, HCD)
                FD.DJOY070221F04(NENDO, NENDO, "7222", TCD, HCD)
                FD.DJOY070221F05(NENDO, NENDO, "7222", TCD, HCD)
                FD.DJOY070221F06(NENDO, NENDO, "7222", TCD, HCD)
                FD.DJOY070221F07(NENDO, NENDO, "7222", TCD, HCD)
                FD.DJOY070221F08(NENDO, NENDO, "7222", TCD, HCD)
                ' Group 7222 takes the second pair, D and then C, like the second group of every
                ' other 様式第７ form here.
                FD.DJOY070221F09(NENDO, NENDO, gPATH & "\JIS0722D", TCD, HCD)
                FD.DJOY070221(NENDO, NENDO, "7222", gPATH & "\JIS0722C", TCD, HCD)
                実行MES.Text = "様式第７－２（その２－３）"
            Case "224"
                FD.DJOY070221F01(NENDO, NENDO, "7223", TCD, HCD)
                FD.DJOY070221F02(NENDO, NENDO, "7223", TCD, HCD)
                FD.DJOY070221F03(NENDO, NENDO, "7223", TCD, HCD)
                FD.DJOY070221F04(NENDO, NENDO, "7223", TCD, HCD)
                FD.DJOY070221F05(NENDO, NENDO, "7223", TCD, HCD)
                FD.DJOY070221F06(NENDO, NENDO, "7223", TCD, HCD)
                FD.DJOY070221F07(NENDO, NENDO, "7223", TCD, HCD)
                FD.DJOY070221F08(NENDO, NENDO, "7223", TCD, HCD)
                FD.DJOY070221F09(NENDO, NENDO, gPATH & "\JIS0722F", TCD, HCD)
                FD.DJOY070221(NENDO, NENDO, "7223", gPATH & "\JIS0722E", TCD, HCD)
                実行MES.Text = "様式第７－２（その２－４）"
            Case "225"
                FD.DJOY070221F01(NENDO, NENDO, "7224", TCD, HCD)
                FD.DJOY070221F02(NENDO, NENDO, "7224", TCD, HCD)
                FD.DJOY070221F03(NENDO, NENDO, "7224", TCD, HCD)
                FD.DJOY070221F04(NENDO, NENDO, "7224", TCD, HCD)
                FD.DJOY070221F05(NENDO, NENDO, "7224", TCD, HCD)
                FD.DJOY070221F06(NENDO, NENDO, "7224", TCD, HCD)
                FD.DJOY070221F07(NENDO, NENDO, "7224", TCD, HCD)
                FD.DJOY070221F08(NENDO, NENDO, "7224", TCD, HCD)
                FD.DJOY070221F09(NENDO, NENDO, gPATH & "\JIS0722H", TCD, HCD)
                FD.DJOY070221(NENDO, NENDO, "7224", gPATH & "\JIS0722G", TCD, HCD)
                実行MES.Text = "様式第７－２（その２－５）"
            ' Unlike the other 様式第７－２（その２） steps, this one ends after F09 and writes only
            ' JIS0722J. The main call for code 7225 runs at the start of case 227.
            Case "226"
                FD.DJOY070221F01(NENDO, NENDO, "7225", TCD, HCD)
                FD.DJOY070221F02(NENDO, NENDO, "7225", TCD, HCD)
                FD.DJOY070221F03(NENDO, NENDO, "7225", TCD, HCD)
                FD.DJOY070221F04(NENDO, NENDO, "7225", TCD, HCD)
                FD.DJOY070221F05(NENDO, NENDO, "7225", TCD, HCD)
                FD.DJOY070221F06(NENDO, NENDO, "7225", TCD, HCD)
                FD.DJOY070221F07(NENDO, NENDO, "7225", TCD, HCD)
                FD.DJOY070221F08(NENDO, NENDO, "7225", TCD, HCD)
                FD.DJOY070221F09(NENDO, NENDO, gPATH & "\JIS0722J", TCD, HCD)
                実行MES.Text = "様式第７－２（その２－６）"
            Case "227"
                ' This call belongs to group 7225, not 7226. It writes the main 7225 file,
                ' JIS0722I, before the 7226 calls start. A run that stops after case 226 therefore
                ' has JIS0722J but not JIS0722I. Moving this line into case 226 would change which
                ' step produces that file.
                FD.DJOY070221(NENDO, NENDO, "7225", gPATH & "\JIS0722I", TCD, HCD)
                ' After the carried-over 7225 call, group 7226 runs whole in this step: F01 to
                ' F08, F09 writing JIS0722L and the main call writing JIS0722K. That makes case
                ' 227 eleven calls long, against nine in case 226.
                FD.DJOY070221F01(NENDO, NENDO, "7226", TCD, HCD)
                FD.DJOY070221F02(NENDO, NENDO, "7226", TCD, HCD)
                FD.DJOY070221F03(NENDO, NENDO, "7226", TCD, HCD)
                FD.DJOY070221F04(NENDO, NENDO, "7226", TCD, HCD)
                FD.DJOY070221F05(NENDO, NENDO, "7226", TCD, HCD)
                FD.DJOY070221F06(NENDO, NENDO, "7226", TCD, HCD)
                FD.DJOY070221F07(NENDO, NENDO, "7226", TCD, HCD)
                FD.DJOY070221F08(NENDO, NENDO, "7226", TCD, HCD)
                FD.DJOY070221F09(NENDO, NENDO, gPATH & "\JIS0722L", TCD, HCD)
                FD.DJOY070221(NENDO, NENDO, "7226", gPATH & "\JIS0722K", TCD, HCD)
                実行MES.Text = "様式第７－２（その２－７）"
            Case "228"
                ' Code 7227 is the seventh group. As in the other forms, the names become numbered
                ' here: JIS0722B07 from F09 and JIS0722A07 from the main call.
                FD.DJOY070221F01(NENDO, NENDO, "7227", TCD, HCD)
                FD.DJOY070221F02(NENDO, NENDO, "7227", TCD, HCD)
                FD.DJOY070221F03(NENDO, NENDO, "7227", TCD, HCD)
                FD.DJOY070221F04(NENDO, NENDO, "7227", TCD, HCD)
                FD.DJOY070221F05(NENDO, NENDO, "7227", TCD, HCD)
                FD.DJOY070221F06(NENDO, NENDO, "7227", TCD, HCD)
                FD.DJOY070221F07(NENDO, NENDO, "7227", TCD, HCD)
                FD.DJOY070221F08(NENDO, NENDO, "7227", TCD, HCD)
                FD.DJOY070221F09(NENDO, NENDO, gPATH & "\JIS0722B07", TCD, HCD)
                FD.DJOY070221(NENDO, NENDO, "7227", gPATH & "\JIS0722A07", TCD, HCD)
                実行MES.Text = "様式第７－２（その２－８）"
            Case "229"
                FD.DJOY070221F01(NENDO, NENDO, "7228", TCD, HCD)
                FD.DJOY070221F02(NENDO, NENDO, "7228", TCD, HCD)
                FD.DJOY070221F03(NENDO, NENDO, "7228", TCD, HCD)
                FD.DJOY070221F04(NENDO, NENDO, "7228", TCD, HCD)
                FD.DJOY070221F05(NENDO, NENDO, "7228", TCD, HCD)
                FD.DJOY070221F06(NENDO, NENDO, "7228", TCD, HCD)
                FD.DJOY070221F07(NENDO, NENDO, "7228", TCD, HCD)
                FD.DJOY070221F08(NENDO, NENDO, "7228", TCD, HCD)
                FD.DJOY070221F09(NENDO, NENDO, gPATH & "\JIS0722B08", TCD, HCD)
                FD.DJOY070221(NENDO, NENDO, "7228", gPATH & "\JIS0722A08", TCD, HCD)
                実行MES.Text = "様式第７－２（その２－９）"
            Case "230"
                FD.DJOY070221F01(NENDO, NENDO, "7229", TCD, HCD)
                FD.DJOY070221F02(NENDO, NENDO, "7229", TCD, HCD)
                FD.DJOY070221F03(NENDO, NENDO, "7229", TCD, HCD)
                FD.DJOY070221F04(NENDO, NENDO, "7229", TCD, HCD)
                FD.DJOY070221F05(NENDO, NENDO, "7229", TCD, HCD)
                FD.DJOY070221F06(NENDO, NENDO, "7229", TCD, HCD)
                FD.DJOY070221F07(NENDO, NENDO, "7229", TCD, HCD)
                FD.DJOY070221F08(NENDO, NENDO, "7229", TCD, HCD)
                FD.DJOY070221F09(NENDO, NENDO, gPATH & "\JIS0722B09", TCD, HCD)
                FD.DJOY070221(NENDO, NENDO, "7229", gPATH & "\JIS0722A09", TCD, HCD)
                実行MES.Text = "様式第７－２（その２－１０）"
            Case "231"
                ' Code 722A ends 様式第７－２（その２） with JIS0722B10 and JIS0722A10. The title then moves
                ' to 様式第７－３（その１－１）.
                FD.DJOY070221F01(NENDO, NENDO, "722A", TCD, HCD)
                FD.DJOY070221F02(NENDO, NENDO, "722A", TCD, HCD)
                FD.DJOY070221F03(NENDO, NENDO, "722A", TCD, HCD)
                FD.DJOY070221F04(NENDO, NENDO, "722A", TCD, HCD)
                FD.DJOY070221F05(NENDO, NENDO, "722A", TCD, HCD)
                FD.DJOY070221F06(NENDO, NENDO, "722A", TCD, HCD)
                FD.DJOY070221F07(NENDO, NENDO, "722A", TCD, HCD)
                FD.DJOY070221F08(NENDO, NENDO, "722A", TCD, HCD)
                FD.DJOY070221F09(NENDO, NENDO, gPATH & "\JIS0722B10", TCD, HCD)
                FD.DJOY070221(NENDO, NENDO, "722A", gPATH & "\JIS0722A10", TCD, HCD)
                実行MES.Text = "様式第７－３（その１－１）"
            Case "232"
                ' Same shape for 様式第７－３（その１）: codes 7311 to 731A write JIS0731A/B through
                ' JIS0731A10/B10.
                FD.DJOY070311F01(NENDO, NENDO, "7311", TCD, HCD)
                FD.DJOY070311F02(NENDO, NENDO, "7311", TCD, HCD)
                FD.DJOY070311F03(NENDO, NENDO, "7311", TCD, HCD)
                FD.DJOY070311F04(NENDO, NENDO, "7311", TCD, HCD)
                FD.DJOY070311F05(NENDO, NENDO, "7311", TCD, HCD)
                FD.DJOY070311F06(NENDO, NENDO, "7311", TCD, HCD)
                FD.DJOY070311F07(NENDO, NENDO, "7311", TCD, HCD)
                FD.DJOY070311F08(NENDO, NENDO, "7311", TCD, HCD)
                ' F09 writes JIS0731B for code 7311, and the stem JIS0731 follows the code's first
                ' three characters. The main call on the next line writes JIS0731A.
                FD.DJOY070311F09(NENDO, NENDO, gPATH & "\JIS0731B", TCD, HCD)
                FD.DJOY070311(NENDO, NENDO, "7311", gPATH & "\JIS0731A", TCD, HCD)
                実行MES.Text = "様式第７－３（その１－２）"
            Case "233"
                ' Group 7312 writes D and then C, as the second group does in the other forms.
                FD.DJOY070311F01(NENDO, NENDO, "7312", TCD, HCD)
                FD.DJOY070311F02(NENDO, NENDO, "7312", TCD, HCD)
                FD.DJOY070311F03(NENDO, NENDO, "7312", TCD, HCD)
                FD.DJOY070311F04(NENDO, NENDO, "7312", TCD, HCD)
                FD.DJOY070311F05(NENDO, NENDO, "7312", TCD, HCD)
                FD.DJOY070311F06(NENDO, NENDO, "7312", TCD, HCD)
                FD.DJOY070311F07(NENDO, NENDO, "7312", TCD, HCD)
                FD.DJOY070311F08(NENDO, NENDO, "7312", TCD, HCD)
                FD.DJOY070311F09(NENDO, NENDO, gPATH & "\JIS0731D", TCD, HCD)
                FD.DJOY070311(NENDO, NENDO, "7312", gPATH & "\JIS0731C", TCD, HCD)
                実行MES.Text = "様式第７－３（その１－３）"
            Case "234"
                FD.DJOY070311F01(NENDO, NENDO, "7313", TCD, HCD)
                FD.DJOY070311F02(NENDO, NENDO, "7313", TCD, HCD)
                FD.DJOY070311F03(NENDO, NENDO, "7313", TCD, HCD)
                FD.DJOY070311F04(NENDO, NENDO, "7313", TCD, HCD)
                FD.DJOY070311F05(NENDO, NENDO, "7313", TCD, HCD)
                FD.DJOY070311F06(NENDO, NENDO, "7313", TCD, HCD)
                FD.DJOY070311F07(NENDO, NENDO, "7313", TCD, HCD)
                FD.DJOY070311F08(NENDO, NENDO, "7313", TCD, HCD)
                FD.DJOY070311F09(NENDO, NENDO, gPATH & "\JIS0731F", TCD, HCD)
                FD.DJOY070311(NENDO, NENDO, "7313", gPATH & "\JIS0731E", TCD, HCD)
                実行MES.Text = "様式第７－３（その１－４）"
            Case "235"
                FD.DJOY070311F01(NENDO, NENDO, "7314", TCD, HCD)
                FD.DJOY070311F02(NENDO, NENDO, "7314", TCD, HCD)
                FD.DJOY070311F03(NENDO, NENDO, "7314", TCD, HCD)
                FD.DJOY070311F04(NENDO, NENDO, "7314", TCD, HCD)
                FD.DJOY070311F05(NENDO, NENDO, "7314", TCD, HCD)
                FD.DJOY070311F06(NENDO, NENDO, "7314", TCD, HCD)
                FD.DJOY070311F07(NENDO, NENDO, "7314", TCD, HCD)
                FD.DJOY070311F08(NENDO, NENDO, "7314", TCD, HCD)
                FD.DJOY070311F09(NENDO, NENDO, gPATH & "\JIS0731H", TCD, HCD)
                FD.DJOY070311(NENDO, NENDO, "7314", gPATH & "\JIS0731G", TCD, HCD)
                実行MES.Text = "様式第７－３（その１－５）"
            Case "236"
                FD.DJOY070311F01(NENDO, NENDO, "7315", TCD, HCD)
                FD.DJOY070311F02(NENDO, NENDO, "7315", TCD, HCD)
                FD.DJOY070311F03(NENDO, NENDO, "7315", TCD, HCD)
                FD.DJOY070311F04(NENDO, NENDO, "7315", TCD, HCD)
                FD.DJOY070311F05(NENDO, NENDO, "7315", TCD, HCD)
                FD.DJOY070311F06(NENDO, NENDO, "7315", TCD, HCD)
                FD.DJOY070311F07(NENDO, NENDO, "7315", TCD, HCD)
                FD.DJOY070311F08(NENDO, NENDO, "7315", TCD, HCD)
                FD.DJOY070311F09(NENDO, NENDO, gPATH & "\JIS0731J", TCD, HCD)
                FD.DJOY070311(NENDO, NENDO, "7315", gPATH & "\JIS0731I", TCD, HCD)
                実行MES.Text = "様式第７－３（その１－６）"
            Case "237"
                ' Group 7316 uses the last letter pair, L and then K. Codes 7317 onward use the
                ' suffixes 07 to 10.
                FD.DJOY070311F01(NENDO, NENDO, "7316", TCD, HCD)
                FD.DJOY070311F02(NENDO, NENDO, "7316", TCD, HCD)
                FD.DJOY070311F03(NENDO, NENDO, "7316", TCD, HCD)
                FD.DJOY070311F04(NENDO, NENDO, "7316", TCD, HCD)
                FD.DJOY070311F05(NENDO, NENDO, "7316", TCD, HCD)
                FD.DJOY070311F06(NENDO, NENDO, "7316", TCD, HCD)
                FD.DJOY070311F07(NENDO, NENDO, "7316", TCD, HCD)
                FD.DJOY070311F08(NENDO, NENDO, "7316", TCD, HCD)
                FD.DJOY070311F09(NENDO, NENDO, gPATH & "\JIS0731L", TCD, HCD)
                FD.DJOY070311(NENDO, NENDO, "7316", gPATH & "\JIS0731K", TCD, HCD)
                実行MES.Text = "様式第７－３（その１－７）"
            Case "238"
                FD.DJOY070311F01(NENDO, NENDO, "7317", TCD, HCD)
                FD.DJOY070311F02(NENDO, NENDO, "7317", TCD, HCD)
                FD.DJOY070311F03(NENDO, NENDO, "7317", TCD, HCD)
                FD.DJOY070311F04(NENDO, NENDO, "7317", TCD, HCD)
                FD.DJOY070311F05(NENDO, NENDO, "7317", TCD, HCD)
                FD.DJOY070311F06(NENDO, NENDO, "7317", TCD, HCD)
                FD.DJOY070311F07(NENDO, NENDO, "7317", TCD, HCD)
                FD.DJOY070311F08(NENDO, NENDO, "7317", TCD, HCD)
                FD.DJOY070311F09(NENDO, NENDO, gPATH & "\JIS0731B07", TCD, HCD)
                FD.DJOY070311(NENDO, NENDO, "7317", gPATH & "\JIS0731A07", TCD, HCD)
                実行MES.Text = "様式第７－３（その１－８）"
            Case "239"
                FD.DJOY070311F01(NENDO, NENDO, "7318", TCD, HCD)
                FD.DJOY070311F02(NENDO, NENDO, "7318", TCD, HCD)
                FD.DJOY070311F03(NENDO, NENDO, "7318", TCD, HCD)
                FD.DJOY070311F04(NENDO, NENDO, "7318", TCD, HCD)
                FD.DJOY070311F05(NENDO, NENDO, "7318", TCD, HCD)
                FD.DJOY070311F06(NENDO, NENDO, "7318", TCD, HCD)
                FD.DJOY070311F07(NENDO, NENDO, "7318", TCD, HCD)
                FD.DJOY070311F08(NENDO, NENDO, "7318", TCD, HCD)
                FD.DJOY070311F09(NENDO, NENDO, gPATH & "\JIS0731B08", TCD, HCD)
                FD.DJOY070311(NENDO, NENDO, "7318", gPATH & "\JIS0731A08", TCD, HCD)
                実行MES.Text = "様式第７－３（その１－９）"
            Case "240"
                FD.DJOY070311F01(NENDO, NENDO, "7319", TCD, HCD)
                FD.DJOY070311F02(NENDO, NENDO, "7319", TCD, HCD)
                FD.DJOY070311F03(NENDO, NENDO, "7319", TCD, HCD)
                FD.DJOY070311F04(NENDO, NENDO, "7319", TCD, HCD)
                FD.DJOY070311F05(NENDO, NENDO, "7319", TCD, HCD)
                FD.DJOY070311F06(NENDO, NENDO, "7319", TCD, HCD)
                FD.DJOY070311F07(NENDO, NENDO, "7319", TCD, HCD)
                FD.DJOY070311F08(NENDO, NENDO, "7319", TCD, HCD)
                FD.DJOY070311F09(NENDO, NENDO, gPATH & "\JIS0731B09", TCD, HCD)
                FD.DJOY070311(NENDO, NENDO, "7319", gPATH & "\JIS0731A09", TCD, HCD)
                実行MES.Text = "様式第７－３（その１－１０）"
            Case "241"
                ' Code 731A is the last 様式第７－３（その１） group and writes JIS0731B10 and JIS0731A10.
                ' The next step changes to the DJOY070321 method family.
                FD.DJOY070311F01(NENDO, NENDO, "731A", TCD, HCD)
                FD.DJOY070311F02(NENDO, NENDO, "731A", TCD, HCD)
                FD.DJOY070311F03(NENDO, NENDO, "731A", TCD, HCD)
                FD.DJOY070311F04(NENDO, NENDO, "731A", TCD, HCD)
                FD.DJOY070311F05(NENDO, NENDO, "731A", TCD, HCD)
                FD.DJOY070311F06(NENDO, NENDO, "731A", TCD, HCD)
                FD.DJOY070311F07(NENDO, NENDO, "731A", TCD, HCD)
                FD.DJOY070311F08(NENDO, NENDO, "731A", TCD, HCD)
                FD.DJOY070311F09(NENDO, NENDO, gPATH & "\JIS0731B10", TCD, HCD)
                FD.DJOY070311(NENDO, NENDO, "731A", gPATH & "\JIS0731A10", TCD, HCD)
                実行MES.Text = "様式第７－３（その２－１）"
            Case "242"
                ' Same shape for 様式第７－３（その２）: codes 7321 to 732A write JIS0732A/B through
                ' JIS0732A10/B10.
                FD.DJOY070321F01(NENDO, NENDO, "7321", TCD, HCD)
                FD.DJOY070321F02(NENDO, NENDO, "7321", TCD, HCD)
                FD.DJOY070321F03(NENDO, NENDO, "7321", TCD, HCD)
                FD.DJOY070321F04(NENDO, NENDO, "7321", TCD, HCD)
                FD.DJOY070321F05(NENDO, NENDO, "7321", TCD, HCD)
                FD.DJOY070321F06(NENDO, NENDO, "7321", TCD, HCD)
                FD.DJOY070321F07(NENDO, NENDO, "7321", TCD, HCD)
                FD.DJOY070321F08(NENDO, NENDO, "7321", TCD, HCD)
                FD.DJOY070321F09(NENDO, NENDO, gPATH & "\JIS0732B", TCD, HCD)
                FD.DJOY070321(NENDO, NENDO, "7321", gPATH & "\JIS0732A", TCD, HCD)
                実行MES.Text = "様式第７－３（その２－２）"
            Case "243"
                ' The DJOY070321 methods in cases 242 to 251 are a separate family from the
                ' DJOY070311 methods in cases 232 to 241, although the calls have the same shape
                ' and the same letters. A change to the calls of one family does not carry over to
                ' the other.
                FD.DJOY070321F01(NENDO, NENDO, "7322", TCD, HCD)
                FD.DJOY070321F02(NENDO, NENDO, "7322", TCD, HCD)
                FD.DJOY070321F03(NENDO, NENDO, "7322", TCD, HCD)
                FD.DJOY070321F04(NENDO, NENDO, "7322", TCD, HCD)
                FD.DJOY070321F05(NENDO, NENDO, "7322", TCD, HCD)
                FD.DJOY070321F06(NENDO, NENDO, "7322", TCD, HCD)
                FD.DJOY070321F07(NENDO, NENDO, "7322", TCD, HCD)
                FD.DJOY070321F08(NENDO, NENDO, "7322", TCD, HCD)
                FD.DJOY070321F09(NENDO, NENDO, gPATH & "\JIS0732D", TCD, HCD)
                FD.DJOY070321(NENDO, NENDO, "7322", gPATH & "\JIS0732C", TCD, HCD)
                実行MES.Text = "様式第７－３（その２－３）"
            Case "244"
                FD.DJOY070321F01(NENDO, NENDO, "7323", TCD, HCD)
                FD.DJOY070321F02(NENDO, NENDO, "7323", TCD, HCD)
                FD.DJOY070321F03(NENDO, NENDO, "7323", TCD, HCD)
                FD.DJOY070321F04(NENDO, NENDO, "7323", TCD, HCD)
                FD.DJOY070321F05(NENDO, NENDO, "7323", TCD, HCD)
                FD.DJOY070321F06(NENDO, NENDO, "7323", TCD, HCD)
                FD.DJOY070321F07(NENDO, NENDO, "7323", TCD, HCD)
                FD.DJOY070321F08(NENDO, NENDO, "7323", TCD, HCD)
                FD.DJOY070321F09(NENDO, NENDO, gPATH & "\JIS0732F", TCD, HCD)
                FD.DJOY070321(NENDO, NENDO, "7323", gPATH & "\JIS0732E", TCD, HCD)
                実行MES.Text = "様式第７－３（その２－４）"
            Case "245"
                FD.DJOY070321F01(NENDO, NENDO, "7324", TCD, HCD)
                FD.DJOY070321F02(NENDO, NENDO, "7324", TCD, HCD)
                FD.DJOY070321F03(NENDO, NENDO, "7324", TCD, HCD)
                FD.DJOY070321F04(NENDO, NENDO, "7324", TCD, HCD)
                FD.DJOY070321F05(NENDO, NENDO, "7324", TCD, HCD)
                FD.DJOY070321F06(NENDO, NENDO, "7324", TCD, HCD)
                FD.DJOY070321F07(NENDO, NENDO, "7324", TCD, HCD)
                FD.DJOY070321F08(NENDO, NENDO, "7324", TCD, HCD)
                FD.DJOY070321F09(NENDO, NENDO, gPATH & "\JIS0732H", TCD, HCD)
                FD.DJOY070321(NENDO, NENDO, "7324", gPATH & "\JIS0732G", TCD, HCD)
                実行MES.Text = "様式第７－３（その２－５）"
            Case "246"
                FD.DJOY070321F01(NENDO, NENDO, "7325", TCD, HCD)
                FD.DJOY070321F02(NENDO, NENDO, "7325", TCD, HCD)
                FD.DJOY070321F03(NENDO, NENDO, "7325", TCD, HCD)
                FD.DJOY070321F04(NENDO, NENDO, "7325", TCD, HCD)
                FD.DJOY070321F05(NENDO, NENDO, "7325", TCD, HCD)
                FD.DJOY070321F06(NENDO, NENDO, "7325", TCD, HCD)
                FD.DJOY070321F07(NENDO, NENDO, "7325", TCD, HCD)
                FD.DJOY070321F08(NENDO, NENDO, "7325", TCD, HCD)
                FD.DJOY070321F09(NENDO, NENDO, gPATH & "\JIS0732J", TCD, HCD)
                FD.DJOY070321(NENDO, NENDO, "7325", gPATH & "\JIS0732I", TCD, HCD)
                実行MES.Text = "様式第７－３（その２－６）"
            Case "247"
                FD.DJOY070321F01(NENDO, NENDO, "7326", TCD, HCD)
                FD.DJOY070321F02(NENDO, NENDO, "7326", TCD, HCD)
                FD.DJOY070321F03(NENDO, NENDO, "7326", TCD, HCD)
                FD.DJOY070321F04(NENDO, NENDO, "7326", TCD, HCD)
                FD.DJOY070321F05(NENDO, NENDO, "7326", TCD, HCD)
                FD.DJOY070321F06(NENDO, NENDO, "7326", TCD, HCD)
                FD.DJOY070321F07(NENDO, NENDO, "7326", TCD, HCD)
                FD.DJOY070321F08(NENDO, NENDO, "7326", TCD, HCD)
                FD.DJOY070321F09(NENDO, NENDO, gPATH & "\JIS0732L", TCD, HCD)
                FD.DJOY070321(NENDO, NENDO, "7326", gPATH & "\JIS0732K", TCD, HCD)
                実行MES.Text = "様式第７－３（その２－７）"
            Case "248"
                ' Code 7327 is the seventh group and writes JIS0732B07 and then JIS0732A07.
                FD.DJOY070321F01(NENDO, NENDO, "7327", TCD, HCD)
                FD.DJOY070321F02(NENDO, NENDO, "7327", TCD, HCD)
                FD.DJOY070321F03(NENDO, NENDO, "7327", TCD, HCD)
                FD.DJOY070321F04(NENDO, NENDO, "7327", TCD, HCD)
                FD.DJOY070321F05(NENDO, NENDO, "7327", TCD, HCD)
                FD.DJOY070321F06(NENDO, NENDO, "7327", TCD, HCD)
                FD.DJOY070321F07(NENDO, NENDO, "7327", TCD, HCD)
                FD.DJOY070321F08(NENDO, NENDO, "7327", TCD, HCD)
                FD.DJOY070321F09(NENDO, NENDO, gPATH & "\JIS0732B07", TCD, HCD)
                FD.DJOY070321(NENDO, NENDO, "7327", gPATH & "\JIS0732A07", TCD, HCD)
                実行MES.Text = "様式第７－３（その２－８）"
            Case "249"
                FD.DJOY070321F01(NENDO, NENDO, "7328", TCD, HCD)
                FD.DJOY070321F02(NENDO, NENDO, "7328", TCD, HCD)
                FD.DJOY070321F03(NENDO, NENDO, "7328", TCD, HCD)
                FD.DJOY070321F04(NENDO, NENDO, "7328", TCD, HCD)
                FD.DJOY070321F05(NENDO, NENDO, "7328", TCD, HCD)
                FD.DJOY070321F06(NENDO, NENDO, "7328", TCD, HCD)
                FD.DJOY070321F07(NENDO, NENDO, "7328", TCD, HCD)
                FD.DJOY070321F08(NENDO, NENDO, "7328", TCD, HCD)
                FD.DJOY070321F09(NENDO, NENDO, gPATH & "\JIS0732B08", TCD, HCD)
                FD.DJOY070321(NENDO, NENDO, "7328", gPATH & "\JIS0732A08", TCD, HCD)
                実行MES.Text = "様式第７－３（その２－９）"
            Case "250"
                FD.DJOY070321F01(NENDO, NENDO, "7329", TCD, HCD)
                FD.DJOY070321F02(NENDO, NENDO, "7329", TCD, HCD)
                FD.DJOY070321F03(NENDO, NENDO, "7329", TCD, HCD)
                FD.DJOY070321F04(NENDO, NENDO, "7329", TCD, HCD)
                FD.DJOY070321F05(NENDO, NENDO, "7329", TCD, HCD)
                FD.DJOY070321F06(NENDO, NENDO, "7329", TCD, HCD)
                FD.DJOY070321F07(NENDO, NENDO, "7329", TCD, HCD)
                FD.DJOY070321F08(NENDO, NENDO, "7329", TCD, HCD)
                FD.DJOY070321F09(NENDO, NENDO, gPATH & "\JIS0732B09", TCD, HCD)
                FD.DJOY070321(NENDO, NENDO, "7329", gPATH & "\JIS0732A09", TCD, HCD)
                実行MES.Text = "様式第７－３（その２－１０）"
            Case "251"
                ' Code 732A closes 様式第７－３ with JIS0732B10 and JIS0732A10. The title moves to
                ' 様式第７－４（その１－１）.
                FD.DJOY070321F01(NENDO, NENDO, "732A", TCD, HCD)
                FD.DJOY070321F02(NENDO, NENDO, "732A", TCD, HCD)
                FD.DJOY070321F03(NENDO, NENDO, "732A", TCD, HCD)
                FD.DJOY070321F04(NENDO, NENDO, "732A", TCD, HCD)
                FD.DJOY070321F05(NENDO, NENDO, "732A", TCD, HCD)
                FD.DJOY070321F06(NENDO, NENDO, "732A", TCD, HCD)
                FD.DJOY070321F07(NENDO, NENDO, "732A", TCD, HCD)
                FD.DJOY070321F08(NENDO, NENDO, "732A", TCD, HCD)
                FD.DJOY070321F09(NENDO, NENDO, gPATH & "\JIS0732B10", TCD, HCD)
                FD.DJOY070321(NENDO, NENDO, "732A", gPATH & "\JIS0732A10", TCD, HCD)
                実行MES.Text = "様式第７－４（その１－１）"
            Case "252"
                ' Same shape for 様式第７－４（その１）: codes 7411 to 741A write JIS0741A/B through
                ' JIS0741A10/B10.
                FD.DJOY070411F01(NENDO, NENDO, "7411", TCD, HCD)
                FD.DJOY070411F02(NENDO, NENDO, "7411", TCD, HCD)
                FD.DJOY070411F03(NENDO, NENDO, "7411", TCD, HCD)
                FD.DJOY070411F04(NENDO, NENDO, "7411", TCD, HCD)
                FD.DJOY070411F05(NENDO, NENDO, "7411", TCD, HCD)
                FD.DJOY070411F06(NENDO, NENDO, "7411", TCD, HCD)
                FD.DJOY070411F07(NENDO, NENDO, "7411", TCD, HCD)
                FD.DJOY070411F08(NENDO, NENDO, "7411", TCD, HCD)
                FD.DJOY070411F09(NENDO, NENDO, gPATH & "\JIS0741B", TCD, HCD)
                FD.DJOY070411(NENDO, NENDO, "7411", gPATH & "\JIS0741A", TCD, HCD)
                実行MES.Text = "様式第７－４（その１－２）"
            Case "253"
                ' Group 7412 writes JIS0741D and then JIS0741C.
                FD.DJOY070411F01(NENDO, NENDO, "7412", TCD, HCD)
                FD.DJOY070411F02(NENDO, NENDO, "7412", TCD, HCD)
                FD.DJOY070411F03(NENDO, NENDO, "7412", TCD, HCD)
                FD.DJOY070411F04(NENDO, NENDO, "7412", TCD, HCD)
                FD.DJOY070411F05(NENDO, NENDO, "7412", TCD, HCD)
                FD.DJOY070411F06(NENDO, NENDO, "7412", TCD, HCD)
                FD.DJOY070411F07(NENDO, NENDO, "7412", TCD, HCD)
                FD.DJOY070411F08(NENDO, NENDO, "7412", TCD, HCD)
                FD.DJOY070411F09(NENDO, NENDO, gPATH & "\JIS0741D", TCD, HCD)
                FD.DJOY070411(NENDO, NENDO, "7412", gPATH & "\JIS0741C", TCD, HCD)
                実行MES.Text = "様式第７－４（その１－３）"
            Case "254"
                FD.DJOY070411F01(NENDO, NENDO, "7413", TCD, HCD)
                FD.DJOY070411F02(NENDO, NENDO, "7413", TCD, HCD)
                FD.DJOY070411F03(NENDO, NENDO, "7413", TCD, HCD)
                FD.DJOY070411F04(NENDO, NENDO, "7413", TCD, HCD)
                FD.DJOY070411F05(NENDO, NENDO, "7413", TCD, HCD)
                FD.DJOY070411F06(NENDO, NENDO, "7413", TCD, HCD)
                FD.DJOY070411F07(NENDO, NENDO, "7413", TCD, HCD)
                FD.DJOY070411F08(NENDO, NENDO, "7413", TCD, HCD)
                FD.DJOY070411F09(NENDO, NENDO, gPATH & "\JIS0741F", TCD, HCD)
                FD.DJOY070411(NENDO, NENDO, "7413", gPATH & "\JIS0741E", TCD, HCD)
                実行MES.Text = "様式第７－４（その１－４）"
            Case "255"
                ' Group 7414 writes JIS0741H and then JIS0741G, like the fourth group of the other
                ' forms.
                FD.DJOY070411F01(NENDO, NENDO, "7414", TCD, HCD)
                FD.DJOY070411F02(NENDO, NENDO, "7414", TCD, HCD)
                FD.DJOY070411F03(NENDO, NENDO, "7414", TCD, HCD)
                FD.DJOY070411F04(NENDO, NENDO, "7414", TCD, HCD)
                FD.DJOY070411F05(NENDO, NENDO, "7414", TCD, HCD)
                FD.DJOY070411F06(NENDO, NENDO, "7414", TCD, HCD)
                FD.DJOY070411F07(NENDO, NENDO, "7414", TCD, HCD)
                FD.DJOY070411F08(NENDO, NENDO, "7414", TCD, HCD)
                FD.DJOY070411F09(NENDO, NENDO, gPATH & "\JIS0741H", TCD, HCD)
                FD.DJOY070411(NENDO, NENDO, "7414", gPATH & "\JIS0741G", TCD, HCD)
                実行MES.Text = "様式第７－４（その１－５）"
            Case "256"
                FD.DJOY070411F01(NENDO, NENDO, "7415", TCD, HCD)
                FD.DJOY070411F02(NENDO, NENDO, "7415", TCD, HCD)
                FD.DJOY070411F03(NENDO, NENDO, "7415", TCD, HCD)
                FD.DJOY070411F04(NENDO, NENDO, "7415", TCD, HCD)
                FD.DJOY070411F05(NENDO, NENDO, "7415", TCD, HCD)
                FD.DJOY070411F06(NENDO, NENDO, "7415", TCD, HCD)
                FD.DJOY070411F07(NENDO, NENDO, "7415", TCD, HCD)
                FD.DJOY070411F08(NENDO, NENDO, "7415", TCD, HCD)
                FD.DJOY070411F09(NENDO, NENDO, gPATH & "\JIS0741J", TCD, HCD)
                FD.DJOY070411(NENDO, NENDO, "7415", gPATH & "\JIS0741I", TCD, HCD)
                実行MES.Text = "様式第７－４（その１－６）"
            Case "257"
                FD.DJOY070411F01(NENDO, NENDO, "7416", TCD, HCD)
                FD.DJOY070411F02(NENDO, NENDO, "7416", TCD, HCD)
                FD.DJOY070411F03(NENDO, NENDO, "7416", TCD, HCD)
                FD.DJOY070411F04(NENDO, NENDO, "7416", TCD, HCD)
                FD.DJOY070411F05(NENDO, NENDO, "7416", TCD, HCD)
                FD.DJOY070411F06(NENDO, NENDO, "7416", TCD, HCD)
                FD.DJOY070411F07(NENDO, NENDO, "7416", TCD, HCD)
                FD.DJOY070411F08(NENDO, NENDO, "7416", TCD, HCD)
                FD.DJOY070411F09(NENDO, NENDO, gPATH & "\JIS0741L", TCD, HCD)
                FD.DJOY070411(NENDO, NENDO, "7416", gPATH & "\JIS0741K", TCD, HCD)
                実行MES.Text = "様式第７－４（その１－７）"
            Case "258"
                ' Group 7417 starts the numbered names for this form: JIS0741B07 and then
                ' JIS0741A07.
                FD.DJOY070411F01(NENDO, NENDO, "7417", TCD, HCD)
                FD.DJOY070411F02(NENDO, NENDO, "7417", TCD, HCD)
                FD.DJOY070411F03(NENDO, NENDO, "7417", TCD, HCD)
                FD.DJOY070411F04(NENDO, NENDO, "7417", TCD, HCD)
                FD.DJOY070411F05(NENDO, NENDO, "7417", TCD, HCD)
                FD.DJOY070411F06(NENDO, NENDO, "7417", TCD, HCD)
                FD.DJOY070411F07(NENDO, NENDO, "7417", TCD, HCD)
                FD.DJOY070411F08(NENDO, NENDO, "7417", TCD, HCD)
                FD.DJOY070411F09(NENDO, NENDO, gPATH & "\JIS0741B07", TCD, HCD)
                FD.DJOY070411(NENDO, NENDO, "7417", gPATH & "\JIS0741A07", TCD, HCD)
                実行MES.Text = "様式第７－４（その１－８）"
            Case "259"
                FD.DJOY070411F01(NENDO, NENDO, "7418", TCD, HCD)
                FD.DJOY070411F02(NENDO, NENDO, "7418", TCD, HCD)
                FD.DJOY070411F03(NENDO, NENDO, "7418", TCD, HCD)
                FD.DJOY070411F04(NENDO, NENDO, "7418", TCD, HCD)
                FD.DJOY070411F05(NENDO, NENDO, "7418", TCD, HCD)
                FD.DJOY070411F06(NENDO, NENDO, "7418", TCD, HCD)
                FD.DJOY070411F07(NENDO, NENDO, "7418", TCD, HCD)
                FD.DJOY070411F08(NENDO, NENDO, "7418", TCD, HCD)
                FD.DJOY070411F09(NENDO, NENDO, gPATH & "\JIS0741B08", TCD, HCD)
                FD.DJOY070411(NENDO, NENDO, "7418", gPATH & "\JIS0741A08", TCD, HCD)
                実行MES.Text = "様式第７－４（その１－９）"
            Case "260"
                FD.DJOY070411F01(NENDO, NENDO, "7419", TCD, HCD)
                FD.DJOY070411F02(NENDO, NENDO, "7419", TCD, HCD)
                FD.DJOY070411F03(NENDO, NENDO, "7419", TCD, HCD)
                FD.DJOY070411F04(NENDO, NENDO, "7419", TCD, HCD)
                FD.DJOY070411F05(NENDO, NENDO, "7419", TCD, HCD)
                FD.DJOY070411F06(NENDO, NENDO, "7419", TCD, HCD)
                FD.DJOY070411F07(NENDO, NENDO, "7419", TCD, HCD)
                FD.DJOY070411F08(NENDO, NENDO, "7419", TCD, HCD)
                FD.DJOY070411F09(NENDO, NENDO, gPATH & "\JIS0741B09", TCD, HCD)
                FD.DJOY070411(NENDO, NENDO, "7419", gPATH & "\JIS0741A09", TCD, HCD)
                実行MES.Text = "様式第７－４（その１－１０）"
            Case "261"
                ' Code 741A is the last 様式第７ group. No later step passes a form code. The 様式第８,
                ' 様式第６, 様式第９ and 様式第１１ calls and the final step take only NENDO, TCD and HCD,
                ' sometimes a path, and in two 様式第６ families an integer.
                FD.DJOY070411F01(NENDO, NENDO, "741A", TCD, HCD)
                FD.DJOY070411F02(NENDO, NENDO, "741A", TCD, HCD)
                FD.DJOY070411F03(NENDO, NENDO, "741A", TCD, HCD)
                FD.DJOY070411F04(NENDO, NENDO, "741A", TCD, HCD)
                FD.DJOY070411F05(NENDO, NENDO, "741A", TCD, HCD)
                FD.DJOY070411F06(NENDO, NENDO, "741A", TCD, HCD)
                FD.DJOY070411F07(NENDO, NENDO, "741A", TCD, HCD)
                FD.DJOY070411F08(NENDO, NENDO, "741A", TCD, HCD)
                FD.DJOY070411F09(NENDO, NENDO, gPATH & "\JIS0741B10", TCD, HCD)
                FD.DJOY070411(NENDO, NENDO, "741A", gPATH & "\JIS0741A10", TCD, HCD)
                実行MES.Text = "様式第８－１"
            Case "262"
                ' The 様式第８ calls take no form code, only NENDO, TCD and HCD. In this group the
                ' path goes to F10. The later 様式第８ groups give it to F09.
                FD.DJOY0801F01(NENDO, NENDO, TCD, HCD)
                FD.DJOY0801F02(NENDO, NENDO, TCD, HCD)
                FD.DJOY0801F03(NENDO, NENDO, TCD, HCD)
                FD.DJOY0801F04(NENDO, NENDO, TCD, HCD)
                FD.DJOY0801F05(NENDO, NENDO, TCD, HCD)
                FD.DJOY0801F06(NENDO, NENDO, TCD, HCD)
                FD.DJOY0801F07(NENDO, NENDO, TCD, HCD)
                FD.DJOY0801F08(NENDO, NENDO, TCD, HCD)
                FD.DJOY0801F09(NENDO, NENDO, TCD, HCD)
                ' With gPATH "C:\out", F10 writes C:\out\JIS08111 and the main call writes
                ' C:\out\JIS08110. Across the 様式第８ steps, the name from the last numbered F call
                ' ends in 1 and the main call's name ends in 0, as JIS08221 and JIS08220 in case
                ' 264 show.
                FD.DJOY0801F10(NENDO, NENDO, gPATH & "\JIS08111", TCD, HCD)
                FD.DJOY0801(NENDO, NENDO, gPATH & "\JIS08110", TCD, HCD)
                実行MES.Text = "様式第８－２（その１）"
            Case "263"
                ' 様式第８－２（その１） also makes two passes, but the second uses separate FZ methods
                ' rather than a changed code. F09 writes JIS08211, FZ09 writes JIS08212, and
                ' DJOY08021 then writes JIS08210.
                FD.DJOY08021F01(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021F02(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021F03(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021F04(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021F05(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021F06(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021F07(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021F08(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021F09(NENDO, NENDO, gPATH & "\JIS08211", TCD, HCD)
                ' FZ01 runs only after F09 has returned with JIS08211, so the second pass starts
                ' only if the whole first pass has finished. FZ01 to FZ08 take the same four
                ' arguments as F01 to F08.
                FD.DJOY08021FZ01(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021FZ02(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021FZ03(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021FZ04(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021FZ05(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021FZ06(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021FZ07(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021FZ08(NENDO, NENDO, TCD, HCD)
                FD.DJOY08021FZ09(NENDO, NENDO, gPATH & "\JIS08212", TCD, HCD)
                ' The main call for 様式第８－２（その１） comes after both passes. JIS08210 is therefore the
                ' last of the three names, after JIS08211 and JIS08212.
                FD.DJOY08021(NENDO, NENDO, gPATH & "\JIS08210", TCD, HCD)
                実行MES.Text = "様式第８－２（その２）"
            Case "264"
                ' 様式第８－２（その２） makes one pass only: F01 to F08, F09 writing JIS08221, and then
                ' DJOY08022 writing JIS08220. Cases 265, 266 and 267 keep this ten-call shape,
                ' each with its own methods.
                FD.DJOY08022F01(NENDO, NENDO, TCD, HCD)
                FD.DJOY08022F02(NENDO, NENDO, TCD, HCD)
                FD.DJOY08022F03(NENDO, NENDO, TCD, HCD)
                FD.DJOY08022F04(NENDO, NENDO, TCD, HCD)
                FD.DJOY08022F05(NENDO, NENDO, TCD, HCD)
                FD.DJOY08022F06(NENDO, NENDO, TCD, HCD)
                FD.DJOY08022F07(NENDO, NENDO, TCD, HCD)
                FD.DJOY08022F08(NENDO, NENDO, TCD, HCD)
                FD.DJOY08022F09(NENDO, NENDO, gPATH & "\JIS08221", TCD, HCD)
                FD.DJOY08022(NENDO, NENDO, gPATH & "\JIS08220", TCD, HCD)
                実行MES.Text = "様式第８－３（その１）"
            Case "265"
                ' 様式第８－３（その１） writes JIS08311 from F09 and JIS08310 from DJOY08031.
                FD.DJOY08031F01(NENDO, NENDO, TCD, HCD)
                FD.DJOY08031F02(NENDO, NENDO, TCD, HCD)
                FD.DJOY08031F03(NENDO, NENDO, TCD, HCD)
                FD.DJOY08031F04(NENDO, NENDO, TCD, HCD)
                FD.DJOY08031F05(NENDO, NENDO, TCD, HCD)
                FD.DJOY08031F06(NENDO, NENDO, TCD, HCD)
                FD.DJOY08031F07(NENDO, NENDO, TCD, HCD)
                FD.DJOY08031F08(NENDO, NENDO, TCD, HCD)
                FD.DJOY08031F09(NENDO, NENDO, gPATH & "\JIS08311", TCD, HCD)
                FD.DJOY08031(NENDO, NENDO, gPATH & "\JIS08310", TCD, HCD)
                実行MES.Text = "様式第８－３（その２）"
            Case "266"
                ' 様式第８－３（その２） writes JIS08321 and then JIS08320, in the same order.
                FD.DJOY08032F01(NENDO, NENDO, TCD, HCD)
                FD.DJOY08032F02(NENDO, NENDO, TCD, HCD)
                FD.DJOY08032F03(NENDO, NENDO, TCD, HCD)
                FD.DJOY08032F04(NENDO, NENDO, TCD, HCD)
                FD.DJOY08032F05(NENDO, NENDO, TCD, HCD)
                FD.DJOY08032F06(NENDO, NENDO, TCD, HCD)
                FD.DJOY08032F07(NENDO, NENDO, TCD, HCD)
                FD.DJOY08032F08(NENDO, NENDO, TCD, HCD)
                FD.DJOY08032F09(NENDO, NENDO, gPATH & "\JIS08321", TCD, HCD)
                FD.DJOY08032(NENDO, NENDO, gPATH & "\JIS08320", TCD, HCD)
                実行MES.Text = "様式第８－４"
            Case "267"
                ' 様式第８－４ writes JIS08411 and JIS08410. The title set after it is 様式第６－１（その１）, so
                ' in this sequence the 様式第６ steps come after 様式第８ even though their form number is
                ' lower.
                FD.DJOY0804F01(NENDO, NENDO, TCD, HCD)
                FD.DJOY0804F02(NENDO, NENDO, TCD, HCD)
                FD.DJOY0804F03(NENDO, NENDO, TCD, HCD)
                FD.DJOY0804F04(NENDO, NENDO, TCD, HCD)
                FD.DJOY0804F05(NENDO, NENDO, TCD, HCD)
                FD.DJOY0804F06(NENDO, NENDO, TCD, HCD)
                FD.DJOY0804F07(NENDO, NENDO, TCD, HCD)
                FD.DJOY0804F08(NENDO, NENDO, TCD, HCD)
                FD.DJOY0804F09(NENDO, NENDO, gPATH & "\JIS08411", TCD, HCD)
                FD.DJOY0804(NENDO, NENDO, gPATH & "\JIS08410", TCD, HCD)
                実行MES.Text = "様式第６－１（その１）"
            Case "268"
                ' Only the last two calls here write files: DJOY060115 writes JIS06110 and
                ' DJOY06011Z writes JIS06112.
                FD.DJOY060111(NENDO, NENDO, TCD, HCD)
                FD.DJOY060112(NENDO, NENDO, TCD, HCD)
                FD.DJOY060113(NENDO, NENDO, TCD, HCD)
                FD.DJOY060114(NENDO, NENDO, TCD, HCD)
                ' With gPATH "C:\out", DJOY060115 writes C:\out\JIS06110 only after DJOY060111 to
                ' DJOY060114 have returned, and DJOY06011Z then writes C:\out\JIS06112.
                FD.DJOY060115(NENDO, NENDO, gPATH & "\JIS06110", TCD, HCD)
                FD.DJOY06011Z(NENDO, NENDO, gPATH & "\JIS06112", TCD, HCD)
                実行MES.Text = "様式第６－１（その１－１）"
            Case "269"
                ' Cases 269 to 272 use the same DJOY060111 methods. Only the trailing integer and
                ' the file names change between them. The integer goes up by 3 per group (3, 6, 9,
                ' 12), and the DJOY060111Z call always gets one more (4, 7, 10, 13). DJOY06011113
                ' takes no integer.
                FD.DJOY06011101(NENDO, NENDO, TCD, HCD, 3)
                FD.DJOY06011102(NENDO, NENDO, TCD, HCD, 3)
                FD.DJOY06011103(NENDO, NENDO, TCD, HCD, 3)
                FD.DJOY06011104(NENDO, NENDO, TCD, HCD, 3)
                FD.DJOY06011105(NENDO, NENDO, TCD, HCD, 3)
                FD.DJOY06011106(NENDO, NENDO, TCD, HCD, 3)
                FD.DJOY06011107(NENDO, NENDO, TCD, HCD, 3)
                FD.DJOY06011108(NENDO, NENDO, TCD, HCD, 3)
                FD.DJOY06011109(NENDO, NENDO, TCD, HCD, 3)
                FD.DJOY06011110(NENDO, NENDO, TCD, HCD, 3)
                FD.DJOY06011111(NENDO, NENDO, TCD, HCD, 3)
                FD.DJOY06011112(NENDO, NENDO, TCD, HCD, 3)
                ' DJOY06011113 takes the path in third place and no integer. It writes the first
                ' name of each pair and DJOY060111Z writes the second: JIS0611A and JIS0611B here,
                ' then C and D, E and F, and G and H in cases 270 to 272.
                FD.DJOY06011113(NENDO, NENDO, gPATH & "\JIS0611A", TCD, HCD)
                ' DJOY060111Z is the only call in the step that takes both a path and an integer.
                ' The path goes third and the integer last, after TCD and HCD, so it takes six
                ' arguments.
                FD.DJOY060111Z(NENDO, NENDO, gPATH & "\JIS0611B", TCD, HCD, 4)
                実行MES.Text = "様式第６－１（その１－２）"
            Case "270"
                ' This is the second group: 6 for the numbered calls, 7 for the Z call, and the
                ' names JIS0611C and JIS0611D.
                FD.DJOY06011101(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011102(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011103(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011104(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011105(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011106(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011107(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011108(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011109(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011110(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011111(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011112(NENDO, NENDO, TCD, HCD, 6)
                FD.DJOY06011113(NENDO, NENDO, gPATH & "\JIS0611C", TCD, HCD)
                FD.DJOY060111Z(NENDO, NENDO, gPATH & "\JIS0611D", TCD, HCD, 7)
                実行MES.Text = "様式第６－１（その１－３）"
            Case "271"
                ' This is the third group: 9 and 10, with the names JIS0611E and JIS0611F.
                FD.DJOY06011101(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011102(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011103(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011104(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011105(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011106(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011107(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011108(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011109(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011110(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011111(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011112(NENDO, NENDO, TCD, HCD, 9)
                FD.DJOY06011113(NENDO, NENDO, gPATH & "\JIS0611E", TCD, HCD)
                FD.DJOY060111Z(NENDO, NENDO, gPATH & "\JIS0611F", TCD, HCD, 10)
                実行MES.Text = "様式第６－１（その１－４）"
            Case "272"
                ' This last group calls only 01 to 04 before 13, not 01 to 12. It still passes 12
                ' and 13 in the same pattern as the earlier groups.
                FD.DJOY06011101(NENDO, NENDO, TCD, HCD, 12)
                FD.DJOY06011102(NENDO, NENDO, TCD, HCD, 12)
                FD.DJOY06011103(NENDO, NENDO, TCD, HCD, 12)
                FD.DJOY06011104(NENDO, NENDO, TCD, HCD, 12)
                ' Even with 05 to 12 left out, DJOY06011113 is still the named call for the group.
                ' With gPATH "C:\out" it writes C:\out\JIS0611G, and DJOY060111Z then writes
                ' C:\out\JIS0611H with 13.
                FD.DJOY06011113(NENDO, NENDO, gPATH & "\JIS0611G", TCD, HCD)
                FD.DJOY060111Z(NENDO, NENDO, gPATH & "\JIS0611H", TCD, HCD, 13)
                実行MES.Text = "様式第６－１（２）"
            Case "273"
                ' 様式第６－１（その２） opens with three calls and one file. DJOY060121 and DJOY060122 take
                ' no path, and DJOY060123 then writes JIS06120. Case 279 has the same three-call
                ' shape and ends in JIS06220.
                FD.DJOY060121(NENDO, NENDO, TCD, HCD)
                FD.DJOY060122(NENDO, NENDO, TCD, HCD)
                FD.DJOY060123(NENDO, NENDO, gPATH & "\JIS06120", TCD, HCD)
                実行MES.Text = "様式第６－１（その２－１）"
            ' Taken with cases 269 to 272, these four steps pass every integer from 3 to 14
            ' exactly once. Case 269 passes 3 and 4 and this step passes 5; case 270 passes 6 and
            ' 7 and case 275 passes 8; the pattern continues up to 12 and 13 in case 272 and 14 in
            ' case 277.
            Case "274"
                ' Cases 274 to 277 reuse DJOY0601211 to DJOY0601217 with 5, 8, 11 and 14, again
                ' three apart. DJOY0601217 writes the file and takes no integer.
                FD.DJOY0601211(NENDO, NENDO, TCD, HCD, 5)
                FD.DJOY0601212(NENDO, NENDO, TCD, HCD, 5)
                FD.DJOY0601213(NENDO, NENDO, TCD, HCD, 5)
                FD.DJOY0601214(NENDO, NENDO, TCD, HCD, 5)
                FD.DJOY0601215(NENDO, NENDO, TCD, HCD, 5)
                FD.DJOY0601216(NENDO, NENDO, TCD, HCD, 5)
                ' Each of cases 274 to 277 yields one name, from this call: JIS0612A here, then
                ' JIS0612B, JIS0612C and JIS0612D.
                FD.DJOY0601217(NENDO, NENDO, gPATH & "\JIS0612A", TCD, HCD)
                実行MES.Text = "様式第６－１（その２－２）"
            Case "275"
                ' This is the second 様式第６－１（その２） group. It passes 8 to all six numbered calls and
                ' writes JIS0612B.
                FD.DJOY0601211(NENDO, NENDO, TCD, HCD, 8)
                FD.DJOY0601212(NENDO, NENDO, TCD, HCD, 8)
                FD.DJOY0601213(NENDO, NENDO, TCD, HCD, 8)
                FD.DJOY0601214(NENDO, NENDO, TCD, HCD, 8)
                FD.DJOY0601215(NENDO, NENDO, TCD, HCD, 8)
                FD.DJOY0601216(NENDO, NENDO, TCD, HCD, 8)
                FD.DJOY0601217(NENDO, NENDO, gPATH & "\JIS0612B", TCD, HCD)
                実行MES.Text = "様式第６－１（その２－３）"
            Case "276"
                ' This is the third group. It passes 11 to the six numbered calls and writes
                ' JIS0612C.
                FD.DJOY0601211(NENDO, NENDO, TCD, HCD, 11)
                FD.DJOY0601212(NENDO, NENDO, TCD, HCD, 11)
                FD.DJOY0601213(NENDO, NENDO, TCD, HCD, 11)
                FD.DJOY0601214(NENDO, NENDO, TCD, HCD, 11)
                FD.DJOY0601215(NENDO, NENDO, TCD, HCD, 11)
                FD.DJOY0601216(NENDO, NENDO, TCD, HCD, 11)
                FD.DJOY0601217(NENDO, NENDO, gPATH & "\JIS0612C", TCD, HCD)
                実行MES.Text = "様式第６－１（その２－４）"
            Case "277"
                ' The last 様式第６－１（その２） group calls only 1, 2 and 7.
                FD.DJOY0601211(NENDO, NENDO, TCD, HCD, 14)
                ' The title set after JIS0612D moves to 様式第６－２（その１）, so the whole 様式第６－１ run ends
                ' with this step.
                FD.DJOY0601212(NENDO, NENDO, TCD, HCD, 14)
                FD.DJOY0601217(NENDO, NENDO, gPATH & "\JIS0612D", TCD, HCD)
                実行MES.Text = "様式第６－２（その１）"
            Case "278"
                ' 様式第６－２（その１） repeats the shape of case 268: four calls without a path, DJOY060215
                ' writing JIS06210 and DJOY06021Z writing JIS06212. Case 280 ends the same way,
                ' with a numbered call on the name ending in 10 and a Z call on the name ending in
                ' 12.
                FD.DJOY060211(NENDO, NENDO, TCD, HCD)
                FD.DJOY060212(NENDO, NENDO, TCD, HCD)
                FD.DJOY060213(NENDO, NENDO, TCD, HCD)
                FD.DJOY060214(NENDO, NENDO, TCD, HCD)
                FD.DJOY060215(NENDO, NENDO, gPATH & "\JIS06210", TCD, HCD)
                FD.DJOY06021Z(NENDO, NENDO, gPATH & "\JIS06212", TCD, HCD)
                実行MES.Text = "様式第６－２（その２）"
            ' 様式第６－２（その２） runs DJOY060221 and DJOY060222, then DJOY060223 writes JIS06220. The
            ' title set after it moves to 様式第６－３（その１）.
            Case "279"
                FD.DJOY060221(NENDO, NENDO, TCD, HCD)
                FD.DJOY060222(NENDO, NENDO, TCD, HCD)
                FD.DJOY060223(NENDO, NENDO, gPATH & "\JIS06220", TCD, HCD)
                実行MES.Text = "様式第６－３（その１）"
            Case "280"
                ' 様式第６－３（その１） makes eight calls. DJOY060311 to DJOY060316 take no path, then
                ' DJOY060317 writes JIS06310 and DJOY06031Z writes JIS06312.
                FD.DJOY060311(NENDO, NENDO, TCD, HCD)
                FD.DJOY060312(NENDO, NENDO, TCD, HCD)
                FD.DJOY060313(NENDO, NENDO, TCD, HCD)
                FD.DJOY060314(NENDO, NENDO, TCD, HCD)
                FD.DJOY060315(NENDO, NENDO, TCD, HCD)
                FD.DJOY060316(NENDO, NENDO, TCD, HCD)
                FD.DJOY060317(NENDO, NENDO, gPATH & "\JIS06310", TCD, HCD)
                FD.DJOY06031Z(NENDO, NENDO, gPATH & "\JIS06312", TCD, HCD)
                実行MES.Text = "様式第６－３（その２）"
            Case "281"
                ' 様式第６－３（その２） runs DJOY060321 to DJOY060324 without a path. DJOY060325 then writes
                ' JIS06320, before the DJOY060401 call below.
                FD.DJOY060321(NENDO, NENDO, TCD, HCD)
                FD.DJOY060322(NENDO, NENDO, TCD, HCD)
                FD.DJOY060323(NENDO, NENDO, TCD, HCD)
                FD.DJOY060324(NENDO, NENDO, TCD, HCD)
                FD.DJOY060325(NENDO, NENDO, gPATH & "\JIS06320", TCD, HCD)
                ' DJOY060401 writes JIS06410 in the same step as the 様式第６－３（その２） files. No
                ' separate step or title exists for it, so the title shown next is 様式第９－１（その１）.
                FD.DJOY060401(NENDO, NENDO, gPATH & "\JIS06410", TCD, HCD)
                実行MES.Text = "様式第９－１（その１）"
            Case "282"
                ' Every call in this step and the next is given its own file name, and none takes
                ' a form code or count. This step writes eight files, DJOY09011 through DJOY09022,
                ' although the title shown before it names only 様式第９－１（その１）.
                FD.DJOY09011(NENDO, NENDO, gPATH & "\JIS09110", TCD, HCD)
                ' Method and name line up in 様式第９. DJOY09011 wrote JIS09110, and the trailing 1
                ' and 2 of the longer names become A and B, so DJOY090111 writes JIS0911A and
                ' DJOY090112 writes JIS0911B. The 0912 calls follow in the same way with JIS09120,
                ' JIS0912A and JIS0912B.
                FD.DJOY090111(NENDO, NENDO, gPATH & "\JIS0911A", TCD, HCD)
                FD.DJOY090112(NENDO, NENDO, gPATH & "\JIS0911B", TCD, HCD)
                FD.DJOY09012(NENDO, NENDO, gPATH & "\JIS09120", TCD, HCD)
                FD.DJOY090121(NENDO, NENDO, gPATH & "\JIS0912A", TCD, HCD)
                FD.DJOY090122(NENDO, NENDO, gPATH & "\JIS0912B", TCD, HCD)
                ' DJOY09021 and DJOY09022 have no lettered companions in this step. They write
                ' JIS09210 and JIS09220 to close it.
                FD.DJOY09021(NENDO, NENDO, gPATH & "\JIS09210", TCD, HCD)
                FD.DJOY09022(NENDO, NENDO, gPATH & "\JIS09220", TCD, HCD)
                実行MES.Text = "様式第１１"
            Case "283"
                ' The step titled 様式第１１ writes eight names from several families: JIS11000 and
                ' JIS11200 from DJOY1100 and DJOY1120, JIS21000 from DJOY2100, JIS01200 from
                ' DJOY0102, and then four from the DJOK04 methods.
                FD.DJOY1100(NENDO, NENDO, gPATH & "\JIS11000", TCD, HCD)
                FD.DJOY1120(NENDO, NENDO, gPATH & "\JIS11200", TCD, HCD)
                FD.DJOY2100(NENDO, NENDO, gPATH & "\JIS21000", TCD, HCD)
                FD.DJOY0102(NENDO, NENDO, gPATH & "\JIS01200", TCD, HCD)
                ' The DJOK04 calls run in plain and B pairs, plain first. DJOK0404 writes JIS00400
                ' and DJOK04040B writes JIS00401; DJOK0405 writes JIS00420 and DJOK0405B writes
                ' JIS00421. In both pairs the B method takes the name ending in 1.
                FD.DJOK0404(NENDO, NENDO, gPATH & "\JIS00400", TCD, HCD)
                FD.DJOK04040B(NENDO, NENDO, gPATH & "\JIS00401", TCD, HCD)
                FD.DJOK0405(NENDO, NENDO, gPATH & "\JIS00420", TCD, HCD)
                FD.DJOK0405B(NENDO, NENDO, gPATH & "\JIS00421", TCD, HCD)
                実行MES.Text = "別添２"
            ' This is the last step. After writing its files it clears 実行MES and sets 継続番号 to
            ' "300". No case here matches "300", so a later call with that value writes nothing,
            ' leaves 実行MES empty and still returns True.
            Case "284"
                ' DJOY2000 writes JIS00200 first. After that, three runs each end in one file:
                ' 2211 to 2215 give JIS00221, then 2221, 2222 and 2225 give JIS00222, then 2231 to
                ' 2238 give JIS00223.
                FD.DJOK2000(NENDO, NENDO, gPATH & "\JIS00200", TCD, HCD)
                ' Case 284 makes seventeen calls, and four of them get a path. The other thirteen
                ' take four arguments, NENDO twice, TCD and HCD, and each run of them is followed
                ' by the named call that closes it.
                FD.DJOK2211(NENDO, NENDO, TCD, HCD)
                FD.DJOK2212(NENDO, NENDO, TCD, HCD)
                FD.DJOK2213(NENDO, NENDO, TCD, HCD)
                FD.DJOK2214(NENDO, NENDO, TCD, HCD)
                FD.DJOK2215(NENDO, NENDO, gPATH & "\JIS00221", TCD, HCD)
                FD.DJOK2221(NENDO, NENDO, TCD, HCD)
                FD.DJOK2222(NENDO, NENDO, TCD, HCD)
                FD.DJOK2225(NENDO, NENDO, gPATH & "\JIS00222", TCD, HCD)
                FD.DJOK2231(NENDO, NENDO, TCD, HCD)
                FD.DJOK2232(NENDO, NENDO, TCD, HCD)
                FD.DJOK2233(NENDO, NENDO, TCD, HCD)
                FD.DJOK2234(NENDO, NENDO, TCD, HCD)
                FD.DJOK2235(NENDO, NENDO, TCD, HCD)
                FD.DJOK2236(NENDO, NENDO, TCD, HCD)
                FD.DJOK2237(NENDO, NENDO, TCD, HCD)
                ' DJOK2238 is the last FD call of the whole sequence. 実行MES is cleared and 継続番号
                ' set to "300" only after it returns. A failure anywhere in this step therefore
                ' leaves 継続番号 at "284", and the next call runs the whole step again from DJOK2000.
                FD.DJOK2238(NENDO, NENDO, gPATH & "\JIS00223", TCD, HCD)
                実行MES.Text = ""
                継続番号.Value = "300"
        End Select
        出力組合 = True
    End Function

End Class
