' Reads a Shift-JIS (code page 932) text file of fixed-width records and appends selected lines as
' new rows to the class's two-dimensional string table JISYFDW2, indexed as (field, row) with 201
' field slots per row. Each method picks lines by the two-character record kind at characters 7–8,
' "05" or "06", and cuts them at its own fixed offsets. Both work in two passes: the first counts
' matching lines so the table grows only once, and the second fills the new rows after any rows
' already there. Calls stack rows in call order, so calling both methods puts rows of both kinds
' in one table. On any exception the table is put back to its row count from before the call.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Handles kind "05" records. It returns False for a missing file or any exception, and True
    ''' when no line matches, in which case the table is left unchanged. It also returns True once
    ''' rows have been appended.
    ''' </summary>
    Public Function DJIY0600205(gFILE As String) As Boolean
        Dim bRtn As Boolean = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If Not IO.File.Exists(gFILE) Then
                bRtn = False
                Return bRtn
            End If
            Dim sFiles() As String = Nothing
            Dim sData As String = ""
            ' Substring offsets below count decoded characters, not bytes of the file.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim r As System.IO.StreamReader = New System.IO.StreamReader(gFILE, enc)
            Dim allstr As String = r.ReadToEnd()
            Dim cnt As Integer = 0
            Dim dataCnt As Integer = -1
            r.Close()
            ' Records must be separated by CRLF; a file using bare LF would be read as one long
            ' line.
            sFiles = Split(allstr, vbCrLf)
            Dim kensu As Integer = 0
            ' Counting pass. A non-empty line shorter than 9 characters throws here, before the
            ' table is touched, so wKEEP is still -2 and the catch leaves the table alone.
            For ix2 As Integer = 0 To sFiles.Length - 1
                If sFiles(ix2) <> "" Then
                    Dim kbn As String = sFiles(ix2).Substring(7, 2)
                    If kbn = "05" Then
                        kensu += 1
                    End If
                End If
            Next
            If kensu = 0 Then
                bRtn = True
                Return bRtn
            End If
            ' Example: an existing table with 3 rows and a file with 2 matching lines gives cnt =
            ' 3 and a new bound of (200, 4). The new rows go to columns 3 and 4 (dataCnt 0 and 1,
            ' plus cnt).
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, kensu - 1)
                wKEEP = -1
                cnt = 0
            Else
                cnt = JISYFDW2.GetLength(1)
                ' Preserve can only resize the last dimension, so rows live in the second one. An
                ' existing table must already have 201 field slots or this ReDim throws; wKEEP is
                ' set after it, so a throw here leaves the table untouched.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + kensu)
                wKEEP = cnt
            End If
            For ix As Integer = 0 To sFiles.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If sFiles(ix) = "" Then
                    Continue For
                End If
                sData = sFiles(ix)
                If sData.Substring(7, 2) = "05" Then
                    dataCnt += 1
                    ' Every slot of the new row is set to "", so slots never filled (7, and 54 to
                    ' 200 here) hold "" rather than Nothing.
                    For arrayX As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(arrayX, dataCnt + cnt) = ""
                    Next
                    ' The offsets below apply to the string PadNameField returns, not to the raw
                    ' line.
                    sData = PadNameField(sData, enc)
                    ' Fields 0 to 6 have commas, apostrophes, semicolons and double quotes
                    ' removed. Fields from 8 on are only trimmed on the right, and slot 7 is
                    ' skipped.
                    JISYFDW2(0, dataCnt + cnt) = sData.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(1, dataCnt + cnt) = sData.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(2, dataCnt + cnt) = sData.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(3, dataCnt + cnt) = sData.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(4, dataCnt + cnt) = sData.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(5, dataCnt + cnt) = sData.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(6, dataCnt + cnt) = sData.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    ' A matching line must be at least 686 characters long (673 + 13). A shorter
                    ' line throws mid-row, and the table is put back as it was before the call.
                    JISYFDW2(8, dataCnt + cnt) = sData.Substring(100, 13).TrimEnd()

                    JISYFDW2(9, dataCnt + cnt) = sData.Substring(113, 13).TrimEnd()

                    JISYFDW2(10, dataCnt + cnt) = sData.Substring(126, 13).TrimEnd()

                    JISYFDW2(11, dataCnt + cnt) = sData.Substring(139, 13).TrimEnd()

                    JISYFDW2(12, dataCnt + cnt) = sData.Substring(152, 13).TrimEnd()

                    JISYFDW2(13, dataCnt + cnt) = sData.Substring(165, 13).TrimEnd()

                    ' The numeric block from offset 100 repeats a group of six 13-wide fields and
                    ' one 10-wide field, with the 10-wide ones at 178, 266, 354 and 442. Changing
                    ' any width shifts every later offset.
                    JISYFDW2(14, dataCnt + cnt) = sData.Substring(178, 10).TrimEnd()

                    JISYFDW2(15, dataCnt + cnt) = sData.Substring(188, 13).TrimEnd()

                    JISYFDW2(16, dataCnt + cnt) = sData.Substring(201, 13).TrimEnd()

                    JISYFDW2(17, dataCnt + cnt) = sData.Substring(214, 13).TrimEnd()

                    JISYFDW2(18, dataCnt + cnt) = sData.Substring(227, 13).TrimEnd()

                    JISYFDW2(19, dataCnt + cnt) = sData.Substring(240, 13).TrimEnd()

                    JISYFDW2(20, dataCnt + cnt) = sData.Substring(253, 13).TrimEnd()

                    JISYFDW2(21, dataCnt + cnt) = sData.Substring(266, 10).TrimEnd()

                    JISYFDW2(22, dataCnt + cnt) = sData.Substring(276, 13).TrimEnd()

                    JISYFDW2(23, dataCnt + cnt) = sData.Substring(289, 13).TrimEnd()

                    JISYFDW2(24, dataCnt + cnt) = sData.Substring(302, 13).TrimEnd()

                    JISYFDW2(25, dataCnt + cnt) = sData.Substring(315, 13).TrimEnd()

                    JISYFDW2(26, dataCnt + cnt) = sData.Substring(328, 13).TrimEnd()

                    JISYFDW2(27, dataCnt + cnt) = sData.Substring(341, 13).TrimEnd()

                    JISYFDW2(28, dataCnt + cnt) = sData.Substring(354, 10).TrimEnd()

                    JISYFDW2(29, dataCnt + cnt) = sData.Substring(364, 13).TrimEnd()

                    JISYFDW2(30, dataCnt + cnt) = sData.Substring(377, 13).TrimEnd()

                    JISYFDW2(31, dataCnt + cnt) = sData.Substring(390, 13).TrimEnd()

                    JISYFDW2(32, dataCnt + cnt) = sData.Substring(403, 13).TrimEnd()

                    JISYFDW2(33, dataCnt + cnt) = sData.Substring(416, 13).TrimEnd()

                    JISYFDW2(34, dataCnt + cnt) = sData.Substring(429, 13).TrimEnd()

                    JISYFDW2(35, dataCnt + cnt) = sData.Substring(442, 10).TrimEnd()

                    ' After the four groups, 13-wide fields run without a break through offset
                    ' 673.
                    JISYFDW2(36, dataCnt + cnt) = sData.Substring(452, 13).TrimEnd()

                    JISYFDW2(37, dataCnt + cnt) = sData.Substring(465, 13).TrimEnd()

                    JISYFDW2(38, dataCnt + cnt) = sData.Substring(478, 13).TrimEnd()

                    JISYFDW2(39, dataCnt + cnt) = sData.Substring(491, 13).TrimEnd()

                    JISYFDW2(40, dataCnt + cnt) = sData.Substring(504, 13).TrimEnd()

                    JISYFDW2(41, dataCnt + cnt) = sData.Substring(517, 13).TrimEnd()

                    JISYFDW2(42, dataCnt + cnt) = sData.Substring(530, 13).TrimEnd()

                    JISYFDW2(43, dataCnt + cnt) = sData.Substring(543, 13).TrimEnd()

                    JISYFDW2(44, dataCnt + cnt) = sData.Substring(556, 13).TrimEnd()

                    JISYFDW2(45, dataCnt + cnt) = sData.Substring(569, 13).TrimEnd()

                    JISYFDW2(46, dataCnt + cnt) = sData.Substring(582, 13).TrimEnd()

                    JISYFDW2(47, dataCnt + cnt) = sData.Substring(595, 13).TrimEnd()

                    JISYFDW2(48, dataCnt + cnt) = sData.Substring(608, 13).TrimEnd()

                    JISYFDW2(49, dataCnt + cnt) = sData.Substring(621, 13).TrimEnd()

                    JISYFDW2(50, dataCnt + cnt) = sData.Substring(634, 13).TrimEnd()

                    JISYFDW2(51, dataCnt + cnt) = sData.Substring(647, 13).TrimEnd()

                    JISYFDW2(52, dataCnt + cnt) = sData.Substring(660, 13).TrimEnd()

                    JISYFDW2(53, dataCnt + cnt) = sData.Substring(673, 13).TrimEnd()
                End If
            Next ix
            ' dataCnt stays -1 when nothing was filled, and then the result is False.
            If dataCnt >= 0 Then
                bRtn = True
            End If
            Return bRtn
        Catch ex As Exception
            ' JISYFDW2 is put back as it was before the call.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' With wKEEP = 3, this trims the table back to (200, 2), keeping the three
                ' original rows and dropping the partly filled new ones. With wKEEP = 0 it leaves
                ' a table with zero rows.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            bRtn = False
            Return bRtn
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Kind "06" counterpart of the method above. It uses the same table, the same two passes, the
    ''' same restore rule and the same return values. Its layout diverges from offset 178 and ends
    ''' at field 19.
    ''' </summary>
    Public Function DJIY0600206(gFILE As String) As Boolean
        Dim bRtn As Boolean = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If Not IO.File.Exists(gFILE) Then
                bRtn = False
                Return bRtn
            End If
            Dim sFiles() As String = Nothing
            Dim sData As String = ""
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim r As System.IO.StreamReader = New System.IO.StreamReader(gFILE, enc)
            Dim allstr As String = r.ReadToEnd()
            Dim cnt As Integer = 0
            Dim dataCnt As Integer = -1
            r.Close()
            sFiles = Split(allstr, vbCrLf)
            Dim kensu As Integer = 0
            ' As above, a non-empty line shorter than 9 characters throws before the table is
            ' resized.
            For ix2 As Integer = 0 To sFiles.Length - 1
                If sFiles(ix2) <> "" Then
                    Dim kbn As String = sFiles(ix2).Substring(7, 2)
                    If kbn = "06" Then
                        kensu += 1
                    End If
                End If
            Next
            If kensu = 0 Then
                bRtn = True
                Return bRtn
            End If
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, kensu - 1)
                wKEEP = -1
                cnt = 0
            Else
                cnt = JISYFDW2.GetLength(1)
                ' The same rule holds here: an existing table needs 201 field slots. Rows already
                ' added by the "05" method keep their columns, and "06" rows follow them.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + kensu)
                wKEEP = cnt
            End If
            For ix As Integer = 0 To sFiles.Length - 1
                If sFiles(ix) = "" Then
                    Continue For
                End If
                sData = sFiles(ix)
                ' Only matching lines advance dataCnt, so other record kinds leave no gaps between
                ' the appended rows.
                If sData.Substring(7, 2) = "06" Then
                    dataCnt += 1
                    For arrayX As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(arrayX, dataCnt + cnt) = ""
                    Next
                    ' Slots 20 to 200 and slot 7 stay "" for these rows.
                    sData = PadNameField(sData, enc)
                    JISYFDW2(0, dataCnt + cnt) = sData.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(1, dataCnt + cnt) = sData.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(2, dataCnt + cnt) = sData.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(3, dataCnt + cnt) = sData.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(4, dataCnt + cnt) = sData.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(5, dataCnt + cnt) = sData.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(6, dataCnt + cnt) = sData.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(8, dataCnt + cnt) = sData.Substring(100, 13).TrimEnd()

                    JISYFDW2(9, dataCnt + cnt) = sData.Substring(113, 13).TrimEnd()

                    JISYFDW2(10, dataCnt + cnt) = sData.Substring(126, 13).TrimEnd()

                    JISYFDW2(11, dataCnt + cnt) = sData.Substring(139, 13).TrimEnd()

                    JISYFDW2(12, dataCnt + cnt) = sData.Substring(152, 13).TrimEnd()

                    JISYFDW2(13, dataCnt + cnt) = sData.Substring(165, 13).TrimEnd()

                    ' From here the widths are 11 at 178, 215 and 239, and 13 elsewhere. A
                    ' matching line must be at least 250 characters long after padding, or it
                    ' throws mid-row and the restore runs.
                    JISYFDW2(14, dataCnt + cnt) = sData.Substring(178, 11).TrimEnd()

                    JISYFDW2(15, dataCnt + cnt) = sData.Substring(189, 13).TrimEnd()

                    JISYFDW2(16, dataCnt + cnt) = sData.Substring(202, 13).TrimEnd()

                    JISYFDW2(17, dataCnt + cnt) = sData.Substring(215, 11).TrimEnd()

                    JISYFDW2(18, dataCnt + cnt) = sData.Substring(226, 13).TrimEnd()

                    JISYFDW2(19, dataCnt + cnt) = sData.Substring(239, 11).TrimEnd()
                End If
            Next ix
            ' When kensu is above zero, the second pass meets the same lines again, so dataCnt
            ' reaches at least 0 here.
            If dataCnt >= 0 Then
                bRtn = True
            End If
            Return bRtn
        Catch ex As Exception
            ' Restore follows the same wKEEP rule as the "05" method. Rows from earlier calls are
            ' kept and only this call's rows are dropped.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            bRtn = False
            Return bRtn
        Finally
        End Try
    End Function
End Class
