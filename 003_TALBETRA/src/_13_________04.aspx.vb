' Loads a fixed series of work files from the folder gPATH into the FPDCLASSjH30 object passed in,
' and reports whether every load succeeded. Each step first writes a progress entry through
' cm2.TaskWrite to pFile, then asks FD.ワーク有 whether a work name is present, and only then runs
' that name's loader methods against gPATH plus a backslash and the name. Most steps also call
' FD.DJI様式 with a tag afterwards. The steps run in a fixed order, and a failed load does not stop
' the later ones.
Option Strict Off
Imports System
Imports System.Web.UI
Imports BaseClassLibrary21VB
Imports TALBETRA.ClsFDB_HJH30
Imports TALBETRA.TaskClass
Imports TALBETRA.FPRTClass_H2830

Partial Public Class 実行中
    Inherits Page

    ''' <summary>
    ''' Returns True only when no loader called here returned False; NENDO is accepted but not read,
    ''' and the same FD object receives every load in sequence.
    ''' </summary>
    Private Function ワーク読込共通(FD As FPDCLASSjH30, NENDO As String, gPATH As String, pFile As String) As Boolean
        ' Starts True and can only be switched to False, so one failed loader anywhere in the
        ' sequence makes the whole result False while the remaining steps still run.
        Dim ENABLE As Boolean = True
        Try

            ' Called before each step whether or not the work exists, so pFile gets all nineteen
            ' entries in order; the second field rises by 5 per step, from 5 to 95, with the third
            ' field fixed at 2300.
            cm2.TaskWrite("M,   5,2300", pFile)
            ' For the first five names both an upper-case and a lower-case spelling are checked;
            ' because VB's Or does not short-circuit, both ワーク有 calls always run even when the
            ' first already returned True.
            If (FD.ワーク有("JIS0B000", "FILENAME", "ファイル名", "") = True) Or (FD.ワーク有("JIS0b000", "FILENAME", "ファイル名", "") = True) Then
                ' DJI様式 on the next line is called even when this load returned False, since only
                ' ENABLE records the failure.
                If FD.DJIALL13(gPATH & "\JIS0B000") = False Then ENABLE = False
                FD.DJI様式("NB")
            End If

            cm2.TaskWrite("M,  10,2300", pFile)
            If (FD.ワーク有("JIS0C100", "FILENAME", "ファイル名", "") = True) Or (FD.ワーク有("JIS0c100", "FILENAME", "ファイル名", "") = True) Then
                If FD.DJIALL13(gPATH & "\JIS0C100") = False Then ENABLE = False
                FD.DJI様式("NC11")
            End If

            cm2.TaskWrite("M,  15,2300", pFile)
            If (FD.ワーク有("JIS0C200", "FILENAME", "ファイル名", "") = True) Or (FD.ワーク有("JIS0c200", "FILENAME", "ファイル名", "") = True) Then
                If FD.DJIALL13(gPATH & "\JIS0C200") = False Then ENABLE = False
                FD.DJI様式("NC12")
            End If

            cm2.TaskWrite("M,  20,2300", pFile)
            If (FD.ワーク有("JIS0C300", "FILENAME", "ファイル名", "") = True) Or (FD.ワーク有("JIS0c300", "FILENAME", "ファイル名", "") = True) Then
                If FD.DJIALL13(gPATH & "\JIS0C300") = False Then ENABLE = False
                FD.DJI様式("NC13")
            End If

            cm2.TaskWrite("M,  25,2300", pFile)
            If (FD.ワーク有("JIS0C400", "FILENAME", "ファイル名", "") = True) Or (FD.ワーク有("JIS0c400", "FILENAME", "ファイル名", "") = True) Then
                If FD.DJIALL13(gPATH & "\JIS0C400") = False Then ENABLE = False
                FD.DJI様式("NC2")
            End If

            cm2.TaskWrite("M,  30,2300", pFile)
            ' This name takes six loader calls, five numbered DJIY0701F variants followed by
            ' DJIY07F15 with an extra "13" argument, all on the same path; any one of them
            ' returning False clears ENABLE.
            If FD.ワーク有("JIS07111", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIY0701F01(gPATH & "\JIS07111") = False Then ENABLE = False
                If FD.DJIY0701F02(gPATH & "\JIS07111") = False Then ENABLE = False
                If FD.DJIY0701F03(gPATH & "\JIS07111") = False Then ENABLE = False
                If FD.DJIY0701F04(gPATH & "\JIS07111") = False Then ENABLE = False
                If FD.DJIY0701F05(gPATH & "\JIS07111") = False Then ENABLE = False
                If FD.DJIY07F15(gPATH & "\JIS07111", "13") = False Then ENABLE = False
                FD.DJI様式("Y07011F")
            End If

            cm2.TaskWrite("M,  35,2300", pFile)
            If FD.ワーク有("JIS07110", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIALL13(gPATH & "\JIS07110") = False Then ENABLE = False
                FD.DJI様式("Y07011")
            End If

            cm2.TaskWrite("M,  40,2300", pFile)
            ' JIS07211 and the following JIS07212 step use the same five DJIY0702FZ loaders and
            ' differ only in path and in the tag passed to DJI様式 (Y07021F versus Y07021FZ).
            If FD.ワーク有("JIS07211", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIY0702FZ01(gPATH & "\JIS07211") = False Then ENABLE = False
                If FD.DJIY0702FZ02(gPATH & "\JIS07211") = False Then ENABLE = False
                If FD.DJIY0702FZ03(gPATH & "\JIS07211") = False Then ENABLE = False
                If FD.DJIY0702FZ04(gPATH & "\JIS07211") = False Then ENABLE = False
                If FD.DJIY0702FZ05(gPATH & "\JIS07211") = False Then ENABLE = False
                FD.DJI様式("Y07021F")
            End If

            cm2.TaskWrite("M,  45,2300", pFile)
            If FD.ワーク有("JIS07212", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIY0702FZ01(gPATH & "\JIS07212") = False Then ENABLE = False
                If FD.DJIY0702FZ02(gPATH & "\JIS07212") = False Then ENABLE = False
                If FD.DJIY0702FZ03(gPATH & "\JIS07212") = False Then ENABLE = False
                If FD.DJIY0702FZ04(gPATH & "\JIS07212") = False Then ENABLE = False
                If FD.DJIY0702FZ05(gPATH & "\JIS07212") = False Then ENABLE = False
                FD.DJI様式("Y07021FZ")
            End If

            cm2.TaskWrite("M,  50,2300", pFile)
            If FD.ワーク有("JIS07210", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIALL13(gPATH & "\JIS07210") = False Then ENABLE = False
                FD.DJI様式("Y07021")
            End If

            cm2.TaskWrite("M,  55,2300", pFile)
            ' The DJIY0702F01 to F05 set is reused unchanged for JIS07221, JIS07311, JIS07321 and
            ' JIS07411; each of these steps is followed by a matching step for the name ending in
            ' 0 that uses DJIALL13 instead.
            If FD.ワーク有("JIS07221", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIY0702F01(gPATH & "\JIS07221") = False Then ENABLE = False
                If FD.DJIY0702F02(gPATH & "\JIS07221") = False Then ENABLE = False
                If FD.DJIY0702F03(gPATH & "\JIS07221") = False Then ENABLE = False
                If FD.DJIY0702F04(gPATH & "\JIS07221") = False Then ENABLE = False
                If FD.DJIY0702F05(gPATH & "\JIS07221") = False Then ENABLE = False
                FD.DJI様式("Y07022F")
            End If

            cm2.TaskWrite("M,  60,2300", pFile)
            If FD.ワーク有("JIS07220", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIALL13(gPATH & "\JIS07220") = False Then ENABLE = False
                FD.DJI様式("Y07022")
            End If

            cm2.TaskWrite("M,  65,2300", pFile)
            If FD.ワーク有("JIS07311", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIY0702F01(gPATH & "\JIS07311") = False Then ENABLE = False
                If FD.DJIY0702F02(gPATH & "\JIS07311") = False Then ENABLE = False
                If FD.DJIY0702F03(gPATH & "\JIS07311") = False Then ENABLE = False
                If FD.DJIY0702F04(gPATH & "\JIS07311") = False Then ENABLE = False
                If FD.DJIY0702F05(gPATH & "\JIS07311") = False Then ENABLE = False
                FD.DJI様式("Y07031F")
            End If

            cm2.TaskWrite("M,  70,2300", pFile)
            If FD.ワーク有("JIS07310", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIALL13(gPATH & "\JIS07310") = False Then ENABLE = False
                FD.DJI様式("Y07031")
            End If

            cm2.TaskWrite("M,  75,2300", pFile)
            If FD.ワーク有("JIS07321", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIY0702F01(gPATH & "\JIS07321") = False Then ENABLE = False
                If FD.DJIY0702F02(gPATH & "\JIS07321") = False Then ENABLE = False
                If FD.DJIY0702F03(gPATH & "\JIS07321") = False Then ENABLE = False
                If FD.DJIY0702F04(gPATH & "\JIS07321") = False Then ENABLE = False
                If FD.DJIY0702F05(gPATH & "\JIS07321") = False Then ENABLE = False
                FD.DJI様式("Y07032F")
            End If

            cm2.TaskWrite("M,  80,2300", pFile)
            If FD.ワーク有("JIS07320", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIALL13(gPATH & "\JIS07320") = False Then ENABLE = False
                FD.DJI様式("Y07032")
            End If

            cm2.TaskWrite("M,  85,2300", pFile)
            If FD.ワーク有("JIS07411", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIY0702F01(gPATH & "\JIS07411") = False Then ENABLE = False
                If FD.DJIY0702F02(gPATH & "\JIS07411") = False Then ENABLE = False
                If FD.DJIY0702F03(gPATH & "\JIS07411") = False Then ENABLE = False
                If FD.DJIY0702F04(gPATH & "\JIS07411") = False Then ENABLE = False
                If FD.DJIY0702F05(gPATH & "\JIS07411") = False Then ENABLE = False
                FD.DJI様式("Y07041F")
            End If

            cm2.TaskWrite("M,  90,2300", pFile)
            If FD.ワーク有("JIS07410", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIALL13(gPATH & "\JIS07410") = False Then ENABLE = False
                FD.DJI様式("Y07041")
            End If

            cm2.TaskWrite("M,  95,2300", pFile)
            ' The last step has a single loader, DJIY01001, and unlike the steps before it makes
            ' no DJI様式 call.
            If FD.ワーク有("JIS01000", "FILENAME", "ファイル名", "") = True Then
                If FD.DJIY01001(gPATH & "\JIS01000") = False Then ENABLE = False
            End If

            ' Reached only when no exception was raised; a name that ワーク有 reports absent is
            ' skipped and leaves ENABLE unchanged, so if no work is present the result is True.
            Return ENABLE
        Catch ex As Exception
            ' Any exception from a check, loader or TaskWrite call ends the sequence at once; the
            ' method name is put in front of the original message with no separator, and the
            ' original exception is kept as InnerException.
            Throw New Exception("ワーク読込共通" & ex.Message, ex)
        End Try

    End Function

End Class
