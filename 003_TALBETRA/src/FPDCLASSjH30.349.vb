' Writes the rows of the shared JISYFDW table to a Shift-JIS text file as fixed-layout lines
' sorted by a composite key. The single method loops over rows 0 to OUTCNT and resolves an insurer
' number for each row through Me.Refer. It then builds one line per row from a header, 84 spaces
' and a body chosen by type, and sorts the lines with a parallel key array before writing them.
' JISYFDW and OUTCNT must be filled before the call, keys0 to keys5 and ary are rebuilt on each
' call, and JISCNT accumulates row counts across calls.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Text
Imports System.IO
Imports System.Web
Imports Microsoft.Reporting.WebForms


Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True on success; any failure is rethrown with "DJOY060065 " prepended to the
    ''' message, so a caller never receives False.
    ''' </summary>
    Public Function DJOY060065(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim odr As OdbcDataReader = Nothing
        Dim out As String = ""
        Dim sw As StreamWriter = Nothing
        ' Each array starts with one empty element, so when OUTCNT is -1 and the loops never run,
        ' Array.Sort still gets a key array and an item array of equal length.
        ReDim keys0(0 To 0)
        ReDim keys1(0 To 0)
        ReDim keys2(0 To 0)
        ReDim keys3(0 To 0)
        ReDim keys4(0 To 0)
        ReDim keys5(0 To 0)
        ReDim ary(0 To 0)
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""
        DJOY060065 = False
        Try
            ' Code page 932 is the Windows Japanese (Shift-JIS) encoding, and passing False for
            ' append makes the writer overwrite any existing file at gPATH.
            Dim ecd As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            sw = New StreamWriter(gPATH, False, ecd)
            For i As Integer = 0 To OUTCNT
                Dim ostkﾎｹﾝｼｬ As String
                ' Looks up OLDHCD in the insurer master for this row's HCD (column 2) and TCD
                ' (column 1).
                ostkﾎｹﾝｼｬ = Me.Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                ' A lookup result of "0" is treated the same as no value, so the row's own column
                ' 2 is used as the insurer number instead.
                If ostkﾎｹﾝｼｬ = "0" Then
                    ostkﾎｹﾝｼｬ = ""
                End If
                Dim stkﾎｹﾝｼｬ As String
                If ostkﾎｹﾝｼｬ <> "" Then
                    stkﾎｹﾝｼｬ = ostkﾎｹﾝｼｬ
                Else
                    stkﾎｹﾝｼｬ = JISYFDW(2, i)
                End If
                'record 0100
                Dim out0100 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(54, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(55, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(56, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(57, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(58, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(59, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(60, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(61, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i)
                'record 0200
                Dim out0200 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(54, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(55, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i)
                'record 0300
                Dim out0300 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(54, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(55, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i)
                'record 0400
                Dim out0400 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(54, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(55, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i)
                ' Each body shorter than 924 characters is padded with spaces to that length, and
                ' a longer body is left uncut; for example, a 900-character body gains 24 spaces.
                If out0100.Length < 924 Then
                    out0100 = out0100 & New String(" ", 924 - out0100.Length)
                End If
                If out0200.Length < 924 Then
                    out0200 = out0200 & New String(" ", 924 - out0200.Length)
                End If
                If out0300.Length < 924 Then
                    out0300 = out0300 & New String(" ", 924 - out0300.Length)
                End If
                If out0400.Length < 924 Then
                    out0400 = out0400 & New String(" ", 924 - out0400.Length)
                End If

                out = ""
                out = out & JISYFDW(0, i)
                out = out & JISYFDW(1, i)
                ' Val parses the insurer number and the "000" format zero-pads it, so "7" becomes
                ' "007" and "12" becomes "012"; the same text is reused below as the second sort
                ' key.
                out = out & Val(stkﾎｹﾝｼｬ).ToString("000")
                out = out & JISYFDW(3, i)
                out = out & JISYFDW(4, i)
                out = out & JISYFDW(5, i)
                out = out & New String(" ", 84)
                ' Column 3 selects which body follows the header, and a code other than 01 to 04
                ' leaves the line as the header plus 84 spaces only.
                If JISYFDW(3, i) = "01" Then
                    out = out & out0100
                ElseIf JISYFDW(3, i) = "02" Then
                    out = out & out0200
                ElseIf JISYFDW(3, i) = "03" Then
                    out = out & out0300
                ElseIf JISYFDW(3, i) = "04" Then
                    out = out & out0400
                Else
                    out = out
                End If
                out = out & ControlChars.CrLf

                'ソート
                ReDim Preserve keys0(0 To i)
                ' Grows each key array to i+1 elements and keeps earlier values; keys0, keys4 and
                ' keys5 get no value here, so their new elements are Nothing, which the & operator
                ' treats as empty text.
                ReDim Preserve keys1(0 To i)
                ReDim Preserve keys2(0 To i)
                ReDim Preserve keys3(0 To i)
                ReDim Preserve keys4(0 To i)
                ReDim Preserve keys5(0 To i)
                ReDim Preserve ary(0 To i)
                keys1(i) = JISYFDW(1, i)
                keys2(i) = Val(stkﾎｹﾝｼｬ).ToString("000")
                keys3(i) = JISYFDW(3, i)
                ary(i) = out
            Next


            ' Builds each composite sort key as column 1, then the padded insurer number, then
            ' column 3; keys4 and keys5 add nothing to it.
            For i As Integer = 0 To OUTCNT
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next

            ' Sorts ary in step with keys0, so the lines are written in order of the composite key
            ' rather than in row order.
            Array.Sort(keys0, ary)
            For i As Integer = 0 To OUTCNT
                ' Empty entries are skipped, such as the placeholder element that remains when
                ' there are no rows.
                If ary(i) <> "" Then
                    sw.Write(ary(i))
                End If
            Next
            sw.Close()

        Catch ex As Exception
            ' The Finally block below still runs before this exception leaves the method, so the
            ' writer is disposed and JISCNT is updated either way.
            Throw New Exception("DJOY060065 " & ex.Message, ex)
        Finally
            If sw IsNot Nothing Then
                sw.Dispose()
            End If
            ' With no rows (OUTCNT = -1), the empty file just created is deleted; otherwise JISCNT
            ' grows by the row count, for example by 5 when OUTCNT is 4, even when an exception is
            ' propagating.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
        End Try
        ' Reached only when nothing was thrown, because the Catch block always rethrows.
        DJOY060065 = True
    End Function

End Class
