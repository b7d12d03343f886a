' Exports the data of the municipality picked by TCD and HCD for NENDO, one step per call, through
' the FPDCLASSjH30 object FD, which does the writing. The step comes from the page control 継続番号,
' and 出力市町村 runs the FD calls of that step in a fixed order. Only the call that finishes a group
' is handed a folder under gPATH. The only state shared with the rest of the class is two page
' controls: 実行MES receives a form label, and 継続番号 is reset after the last step. A full export
' takes one call of 出力市町村 for each step value from "101" to "130", thirty in all.
Imports System.Web.UI

Partial Public Class JFDMENU2
    Inherits System.Web.UI.Page
#Region "ファイル出力"
    ''' <summary>
    ''' Writes one batch of forms for the municipality given by TCD and HCD into folders under
    ''' gPATH. The batch is chosen by the current 継続番号, "101" to "130". The False set first is never
    ''' returned, because nothing exits early. A normal run always ends with True, and a failing FD
    ''' call ends it with an exception instead. Files written by earlier calls of the same batch are
    ''' not removed here.
    ''' </summary>
    Private Function 出力市町村(FD As FPDCLASSjH30, ByVal NENDO As String, ByVal TCD As String, ByVal HCD As String, ByVal gPATH As String) As Boolean
        '**********************************************************************
        '処理名：市町村システム(平成30年度仕様)の中間サーバー格納用ファイル出力
        '   CSV(ZIPファイル)・・様式ごとに格納用テンポラリデレクトリにデータを出力
        '**********************************************************************
        出力市町村 = False
        ' 継続番号 is compared as an exact string, so "0101", " 101" or an empty value matches no
        ' case. The function then writes nothing and still reports success. Every case except
        ' "130" leaves 継続番号 unchanged, so moving on to the next step is up to the caller.
        Select Case 継続番号.Value
            ' Step "101" makes 20 FD calls. It is the only step whose methods start with DJON
            ' rather than DJOY. With gPATH set to D:\out, the first call here receives
            ' D:\out\JIS0B000, and every later folder is built the same way from gPATH and its
            ' literal name.
            Case "101"
                ' Each case ends by putting into 実行MES the name of the form for the following
                ' step, not the one written here. When a case is added or moved, the text at the
                ' end of the case before it has to change with it. Both year arguments get the
                ' same NENDO in every call below. Folder names are appended with a leading
                ' backslash, so gPATH is expected without a trailing one.
                Call FD.DJON0B00(NENDO, NENDO, gPATH & "\JIS0B000", TCD, HCD)
                ' Calls that take no folder run first, and the call given a folder under gPATH
                ' closes the run. A new call for a run belongs ahead of its folder call so the
                ' order stays as shown.
                Call FD.DJON0C011(NENDO, NENDO, TCD, HCD)
                ' Calls DJON0C012 to DJON0C017 take the same four arguments as DJON0C011. Any one
                ' of them can be removed without touching the rest of the run. Removing DJON0C018
                ' would leave the run with no call that is handed a folder.
                Call FD.DJON0C012(NENDO, NENDO, TCD, HCD)
                Call FD.DJON0C013(NENDO, NENDO, TCD, HCD)
                Call FD.DJON0C014(NENDO, NENDO, TCD, HCD)
                Call FD.DJON0C015(NENDO, NENDO, TCD, HCD)
                Call FD.DJON0C016(NENDO, NENDO, TCD, HCD)
                Call FD.DJON0C017(NENDO, NENDO, TCD, HCD)
                ' Case "101" fills six folders: JIS0B000, JIS0C100, JIS0C200, JIS0C300, JIS0C400
                ' and JIS0G000. JIS0C100 and JIS0C300 each close a run of seven calls without a
                ' folder.
                Call FD.DJON0C018(NENDO, NENDO, gPATH & "\JIS0C100", TCD, HCD)
                ' DJON0C02 is handed a folder with no folderless call before it, so it forms a run
                ' of one. Folder names are literal strings and follow from no single rule on the
                ' method name: DJON0C02 gets JIS0C200, but DJON0C0B two lines later gets JIS0C400.
                Call FD.DJON0C02(NENDO, NENDO, gPATH & "\JIS0C200", TCD, HCD)
                Call FD.DJON0C031(NENDO, NENDO, TCD, HCD)
                Call FD.DJON0C032(NENDO, NENDO, TCD, HCD)
                Call FD.DJON0C033(NENDO, NENDO, TCD, HCD)
                Call FD.DJON0C034(NENDO, NENDO, TCD, HCD)
                Call FD.DJON0C035(NENDO, NENDO, TCD, HCD)
                Call FD.DJON0C036(NENDO, NENDO, TCD, HCD)
                Call FD.DJON0C037(NENDO, NENDO, TCD, HCD)
                ' JIS0C300 pairs with DJON0C038 the way JIS0C100 pairs with DJON0C018: in both the
                ' C01x and C03x runs, the eighth call carries the folder.
                Call FD.DJON0C038(NENDO, NENDO, gPATH & "\JIS0C300", TCD, HCD)
                Call FD.DJON0C0B(NENDO, NENDO, gPATH & "\JIS0C400", TCD, HCD)
                ' DJON0G00 is the last FD call of step "101". The label is set only after it
                ' returns, so if any call above throws, 実行MES keeps the text it showed before this
                ' call.
                Call FD.DJON0G00(NENDO, NENDO, gPATH & "\JIS0G000", TCD, HCD)
                実行MES.Text = "様式第５"
            ' Step "102" has no call without a folder. DJOY0500 gets JIS05000 and its H variant
            ' right after gets JIS05010, so the two folder numbers differ only in their fourth
            ' digit.
            Case "102"
                Call FD.DJOY0500(NENDO, NENDO, gPATH & "\JIS05000", TCD, HCD)
                Call FD.DJOY0500H(NENDO, NENDO, gPATH & "\JIS05010", TCD, HCD)
                実行MES.Text = "様式第７－１（その１）"
            ' With 28 calls, step "103" is the longest. Its three folders share the stem 0711,
            ' taken from DJOY07011 without its third digit, and end in 1, 2 and 0.
            Case "103"
                ' Two runs here. F01 to F14 close with JIS07111, and FZ01 to FZ13 close with
                ' JIS07112. DJOY07011 writes JIS07110 only after both runs.
                Call FD.DJOY07011F01(NENDO, NENDO, TCD, HCD)
                ' Across every step, a call given no folder has four arguments. A call given a
                ' folder has five, with the path always third.
                Call FD.DJOY07011F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011F09(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011F10(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011F11(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011F12(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011F13(NENDO, NENDO, TCD, HCD)
                ' F14 is the only F call handed a path. A new F15 added after it would run after
                ' the call that is given JIS07111 unless the path moved to F15.
                Call FD.DJOY07011F14(NENDO, NENDO, gPATH & "\JIS07111", TCD, HCD)
                Call FD.DJOY07011FZ01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011FZ02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011FZ03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011FZ04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011FZ05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011FZ06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011FZ07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011FZ08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011FZ09(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011FZ10(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011FZ11(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07011FZ12(NENDO, NENDO, TCD, HCD)
                ' The FZ run has 13 calls against 14 in the F run, so the two runs cannot be
                ' matched by number: FZ13, not FZ14, is handed JIS07112.
                Call FD.DJOY07011FZ13(NENDO, NENDO, gPATH & "\JIS07112", TCD, HCD)
                ' DJOY07011 runs only after both F14 and FZ13 have returned. Moving it into either
                ' run would pass JIS07110 ahead of the folders ending in 1 and 2.
                Call FD.DJOY07011(NENDO, NENDO, gPATH & "\JIS07110", TCD, HCD)
                実行MES.Text = "様式第７－１（その３）"
            ' Step "104" makes 15 calls, 14 without a path and one with. Steps "105" and "106"
            ' repeat it with 07015 and 07016 in every method name and folder. Copying such a case
            ' means changing the form number in all 15 calls and in both folder strings.
            Case "104"
                ' Cases "104" to "106" share one shape: F01 to F14, with F14 writing the folder
                ' ending in 1. The base call then writes the folder ending in 0, for example
                ' JIS07131 and then JIS07130.
                Call FD.DJOY07013F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F09(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F10(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F11(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F12(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F13(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07013F14(NENDO, NENDO, gPATH & "\JIS07131", TCD, HCD)
                Call FD.DJOY07013(NENDO, NENDO, gPATH & "\JIS07130", TCD, HCD)
                実行MES.Text = "様式第７－１（その５）"
            ' Step "105" keeps the 104 shape. The stem 0715 gives JIS07151 to F14 and JIS07150 to
            ' DJOY07015.
            Case "105"
                Call FD.DJOY07015F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F09(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F10(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F11(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F12(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F13(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07015F14(NENDO, NENDO, gPATH & "\JIS07151", TCD, HCD)
                Call FD.DJOY07015(NENDO, NENDO, gPATH & "\JIS07150", TCD, HCD)
                実行MES.Text = "様式第７－１（その６）"
            ' Step "106" is the last step with 15 calls. The stem 0716 gives JIS07161 and
            ' JIS07160, and the next step goes back to two runs.
            Case "106"
                Call FD.DJOY07016F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F09(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F10(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F11(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F12(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F13(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07016F14(NENDO, NENDO, gPATH & "\JIS07161", TCD, HCD)
                Call FD.DJOY07016(NENDO, NENDO, gPATH & "\JIS07160", TCD, HCD)
                実行MES.Text = "様式第７－２（その１）"
            ' Step "107" makes 27 calls, one fewer than step "103". The stem 0721, taken from
            ' DJOY07021, gives all three folder names.
            Case "107"
                ' Same shape as case "103", but the F run stops at F13. F13 writes JIS07211, FZ13
                ' writes JIS07212, and DJOY07021 writes JIS07210 last.
                Call FD.DJOY07021F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021F09(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021F10(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021F11(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021F12(NENDO, NENDO, TCD, HCD)
                ' Here F13 carries the path, while in step "103" F13 takes none and F14 carries
                ' it. Lines copied between the two cases need the path moved to the right call.
                Call FD.DJOY07021F13(NENDO, NENDO, gPATH & "\JIS07211", TCD, HCD)
                Call FD.DJOY07021FZ01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021FZ02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021FZ03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021FZ04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021FZ05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021FZ06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021FZ07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021FZ08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021FZ09(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021FZ10(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021FZ11(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07021FZ12(NENDO, NENDO, TCD, HCD)
                ' FZ13 closes the FZ run here just as it does in step "103", so the FZ runs of
                ' both steps have the same length.
                Call FD.DJOY07021FZ13(NENDO, NENDO, gPATH & "\JIS07212", TCD, HCD)
                ' The base call again goes last, after both runs, as in step "103".
                Call FD.DJOY07021(NENDO, NENDO, gPATH & "\JIS07210", TCD, HCD)
                実行MES.Text = "様式第７－２（その２）"
            ' Fifteen steps, "108" through "122", use this 10-call shape. They differ only in the
            ' form number inside every method name and in the two folder strings.
            Case "108"
                ' Cases "108" to "122" share one shape: F01 to F09, with F09 writing the folder
                ' ending in 1. The base call then writes the folder ending in 0, for example
                ' JIS07221 and then JIS07220.
                Call FD.DJOY07022F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07022F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07022F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07022F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07022F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07022F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07022F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07022F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07022F09(NENDO, NENDO, gPATH & "\JIS07221", TCD, HCD)
                Call FD.DJOY07022(NENDO, NENDO, gPATH & "\JIS07220", TCD, HCD)
                実行MES.Text = "様式第７－２（その３）"
            ' Step "109": DJOY07023 maps to the stem 0723, so F09 gets JIS07231 and the base call
            ' gets JIS07230.
            Case "109"
                Call FD.DJOY07023F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07023F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07023F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07023F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07023F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07023F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07023F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07023F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07023F09(NENDO, NENDO, gPATH & "\JIS07231", TCD, HCD)
                Call FD.DJOY07023(NENDO, NENDO, gPATH & "\JIS07230", TCD, HCD)
                実行MES.Text = "様式第７－２（その４）"
            Case "110"
                Call FD.DJOY07024F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07024F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07024F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07024F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07024F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07024F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07024F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07024F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07024F09(NENDO, NENDO, gPATH & "\JIS07241", TCD, HCD)
                Call FD.DJOY07024(NENDO, NENDO, gPATH & "\JIS07240", TCD, HCD)
                実行MES.Text = "様式第７－２（その５）"
            Case "111"
                Call FD.DJOY07025F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07025F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07025F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07025F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07025F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07025F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07025F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07025F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07025F09(NENDO, NENDO, gPATH & "\JIS07251", TCD, HCD)
                Call FD.DJOY07025(NENDO, NENDO, gPATH & "\JIS07250", TCD, HCD)
                実行MES.Text = "様式第７－２（その６）"
            Case "112"
                Call FD.DJOY07026F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07026F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07026F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07026F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07026F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07026F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07026F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07026F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07026F09(NENDO, NENDO, gPATH & "\JIS07261", TCD, HCD)
                Call FD.DJOY07026(NENDO, NENDO, gPATH & "\JIS07260", TCD, HCD)
                実行MES.Text = "様式第７－３（その１）"
            ' Step "113" starts the 0703x forms. The stem again drops the middle 0, so F09 gets
            ' JIS07311 and DJOY07031 gets JIS07310.
            Case "113"
                Call FD.DJOY07031F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07031F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07031F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07031F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07031F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07031F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07031F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07031F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07031F09(NENDO, NENDO, gPATH & "\JIS07311", TCD, HCD)
                Call FD.DJOY07031(NENDO, NENDO, gPATH & "\JIS07310", TCD, HCD)
                実行MES.Text = "様式第７－３（その２）"
            Case "114"
                Call FD.DJOY07032F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07032F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07032F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07032F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07032F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07032F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07032F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07032F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07032F09(NENDO, NENDO, gPATH & "\JIS07321", TCD, HCD)
                Call FD.DJOY07032(NENDO, NENDO, gPATH & "\JIS07320", TCD, HCD)
                実行MES.Text = "様式第７－３（その３）"
            Case "115"
                Call FD.DJOY07033F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07033F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07033F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07033F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07033F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07033F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07033F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07033F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07033F09(NENDO, NENDO, gPATH & "\JIS07331", TCD, HCD)
                Call FD.DJOY07033(NENDO, NENDO, gPATH & "\JIS07330", TCD, HCD)
                実行MES.Text = "様式第７－３（その４）"
            Case "116"
                Call FD.DJOY07034F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07034F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07034F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07034F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07034F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07034F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07034F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07034F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07034F09(NENDO, NENDO, gPATH & "\JIS07341", TCD, HCD)
                Call FD.DJOY07034(NENDO, NENDO, gPATH & "\JIS07340", TCD, HCD)
                実行MES.Text = "様式第７－３（その５）"
            Case "117"
                Call FD.DJOY07035F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07035F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07035F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07035F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07035F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07035F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07035F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07035F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07035F09(NENDO, NENDO, gPATH & "\JIS07351", TCD, HCD)
                Call FD.DJOY07035(NENDO, NENDO, gPATH & "\JIS07350", TCD, HCD)
                実行MES.Text = "様式第７－３（その６）"
            Case "118"
                Call FD.DJOY07036F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07036F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07036F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07036F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07036F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07036F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07036F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07036F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07036F09(NENDO, NENDO, gPATH & "\JIS07361", TCD, HCD)
                Call FD.DJOY07036(NENDO, NENDO, gPATH & "\JIS07360", TCD, HCD)
                実行MES.Text = "様式第７－４（その１）"
            ' Step "119" starts the 0704x forms with the stem 0741, giving JIS07411 and JIS07410.
            Case "119"
                Call FD.DJOY07041F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07041F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07041F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07041F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07041F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07041F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07041F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07041F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07041F09(NENDO, NENDO, gPATH & "\JIS07411", TCD, HCD)
                Call FD.DJOY07041(NENDO, NENDO, gPATH & "\JIS07410", TCD, HCD)
                実行MES.Text = "様式第７－４（その３）"
            Case "120"
                Call FD.DJOY07043F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07043F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07043F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07043F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07043F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07043F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07043F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07043F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07043F09(NENDO, NENDO, gPATH & "\JIS07431", TCD, HCD)
                Call FD.DJOY07043(NENDO, NENDO, gPATH & "\JIS07430", TCD, HCD)
                実行MES.Text = "様式第７－４（その５）"
            Case "121"
                Call FD.DJOY07045F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07045F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07045F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07045F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07045F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07045F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07045F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07045F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07045F09(NENDO, NENDO, gPATH & "\JIS07451", TCD, HCD)
                Call FD.DJOY07045(NENDO, NENDO, gPATH & "\JIS07450", TCD, HCD)
                実行MES.Text = "様式第７－４（その６）"
            ' Step "122" is the last 10-call step. Its label names 様式第６（その１）, which is the form
            ' handled by the DJOY06001 calls of step "123".
            Case "122"
                Call FD.DJOY07046F01(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07046F02(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07046F03(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07046F04(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07046F05(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07046F06(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07046F07(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07046F08(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY07046F09(NENDO, NENDO, gPATH & "\JIS07461", TCD, HCD)
                Call FD.DJOY07046(NENDO, NENDO, gPATH & "\JIS07460", TCD, HCD)
                実行MES.Text = "様式第６（その１）"
            ' Step "123" makes 13 calls. No call is handed JIS06101: the numbered run gets
            ' JIS06100 and the Z run gets JIS06102.
            Case "123"
                ' Two runs. 060011 to 060018 close with JIS06100, and Z1 to Z5 close with
                ' JIS06102.
                Call FD.DJOY060011(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060012(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060013(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060014(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060015(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060016(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060017(NENDO, NENDO, TCD, HCD)
                ' DJOY060018 is the eighth numbered call and the only one in its run given a path.
                Call FD.DJOY060018(NENDO, NENDO, gPATH & "\JIS06100", TCD, HCD)
                ' The Z run restarts its numbering at Z1 and begins only after DJOY060018 has
                ' returned.
                Call FD.DJOY06001Z1(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY06001Z2(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY06001Z3(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY06001Z4(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY06001Z5(NENDO, NENDO, gPATH & "\JIS06102", TCD, HCD)
                実行MES.Text = "様式第６（その２）"
            ' Step "124" gets JIS06200. From here to step "128", the folder keeps 06 and the last
            ' digit of the form number, followed by 00, so 06002 gives JIS06200.
            Case "124"
                ' Cases "124" to "127" each have a single run, and its last call writes the
                ' folder. The runs have seven, five, three and five calls.
                Call FD.DJOY060021(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060022(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060023(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060024(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060025(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060026(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060027(NENDO, NENDO, gPATH & "\JIS06200", TCD, HCD)
                実行MES.Text = "様式第６（その３）"
            ' Step "125" has the same five-call length as step "127". Its last call, DJOY060035,
            ' takes JIS06300.
            Case "125"
                Call FD.DJOY060031(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060032(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060033(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060034(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060035(NENDO, NENDO, gPATH & "\JIS06300", TCD, HCD)
                実行MES.Text = "様式第６（その４）"
            ' Step "126" is the shortest run that ends in a folder: three calls, with DJOY060043
            ' handed JIS06400.
            Case "126"
                Call FD.DJOY060041(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060042(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060043(NENDO, NENDO, gPATH & "\JIS06400", TCD, HCD)
                実行MES.Text = "様式第６（その５）"
            ' Step "127": five calls for form 06005, with DJOY060055 handed JIS06500.
            Case "127"
                Call FD.DJOY060051(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060052(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060053(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060054(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060055(NENDO, NENDO, gPATH & "\JIS06500", TCD, HCD)
                実行MES.Text = "様式第６（その６）"
            ' Step "128" makes six calls and passes two folders. A letter in the method name
            ' carries into the folder: DJOY060B01 gets JIS06B00, after JIS06600 from DJOY060065.
            Case "128"
                ' Five calls end with JIS06600. DJOY060B01 then writes its own folder, JIS06B00.
                Call FD.DJOY060061(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060062(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060063(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060064(NENDO, NENDO, TCD, HCD)
                Call FD.DJOY060065(NENDO, NENDO, gPATH & "\JIS06600", TCD, HCD)
                Call FD.DJOY060B01(NENDO, NENDO, gPATH & "\JIS06B00", TCD, HCD)
                実行MES.Text = "様式第９（その１）"
            ' Step "129" makes six calls. Each folder number is the form's last digit after 09,
            ' followed by 00: DJOY09001 gets JIS09100 and DJOY09006 gets JIS09600.
            Case "129"
                ' Every call in this step writes its own folder, JIS09100 to JIS09600, and none
                ' depends on a call without a folder.
                Call FD.DJOY09001(NENDO, NENDO, gPATH & "\JIS09100", TCD, HCD)
                Call FD.DJOY09002(NENDO, NENDO, gPATH & "\JIS09200", TCD, HCD)
                Call FD.DJOY09003(NENDO, NENDO, gPATH & "\JIS09300", TCD, HCD)
                Call FD.DJOY09004(NENDO, NENDO, gPATH & "\JIS09400", TCD, HCD)
                Call FD.DJOY09005(NENDO, NENDO, gPATH & "\JIS09500", TCD, HCD)
                ' DJOY09006 is the last call of step "129". As in every earlier step, the label
                ' set after it names the step that follows.
                Call FD.DJOY09006(NENDO, NENDO, gPATH & "\JIS09600", TCD, HCD)
                実行MES.Text = "様式第１０"
            ' This is the last step and the only case that changes 継続番号. It becomes "200", which
            ' matches no case. A further call therefore writes nothing, leaves 実行MES as it is, and
            ' still returns True.
            Case "130"
                ' Two folders in this step: JIS10000 first, then JIS01000.
                Call FD.DJOY1000(NENDO, NENDO, gPATH & "\JIS10000", TCD, HCD)
                ' DJOY0100 is the final FD call of the whole sequence and runs only after DJOY1000
                ' returns. Its folder JIS01000 differs from JIS10000 only in the place of the 1,
                ' so a typo between the two would swap the outputs unnoticed.
                Call FD.DJOY0100(NENDO, NENDO, gPATH & "\JIS01000", TCD, HCD)
                実行MES.Text = "様式第３"
                継続番号.Value = "200"  '継続番号を200に戻す（適当）
        End Select
        出力市町村 = True
    End Function


#End Region


End Class
