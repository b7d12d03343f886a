' Loads fixed-width text records into the shared two-dimensional string array JISYFDW2: one
' function takes the lines whose record type at characters 7–8 is "03", the other takes those with
' "04". Each call reads the whole file, counts its matching lines, grows the array by that many
' rows, then slices each matching line into columns. Rows are added after any rows already
' present, so calling both functions fills one array with both record types in call order, told
' apart by column 3. If parsing fails, the array is shrunk or cleared back to its size before the
' call.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one row per type-"03" line of gFILE, in file order. Returns False if the file is
    ''' missing or any exception occurs. Returns True if no line matches, leaving JISYFDW2
    ''' unchanged, or once all matching rows are written.
    ''' </summary>
    Public Function DJIY0600103(ByVal gFILE As String) As Boolean

        DJIY0600103 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file ends the call before the array is touched, so wKEEP stays -2 and
            ' nothing needs undoing.
            If File.Exists(gFILE) = False Then
                DJIY0600103 = False
                Exit Try
            End If

            Dim datastr() As String = Nothing
            Dim DATA_TEXT As String = ""
            ' Code page 932 is the Japanese Shift JIS code page. The field offsets used below
            ' count characters of the decoded string, not bytes of the file.
            Dim ENCODE As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim strReader As New System.IO.StreamReader(gFILE, ENCODE)

            Dim LINES As String = strReader.ReadToEnd
            Dim startDRC As Integer = 0
            Dim endDRC As Integer = -1
            ' The reader is closed before parsing, so the whole file is held in LINES and both
            ' passes below walk the same array.
            strReader.Close()

            ' A file ending in CRLF leaves an empty last element, which both passes skip. Lines
            ' separated only by LF are not split and are handled as one long line.
            datastr = Split(LINES, vbCrLf)

            Dim reccnt As Integer = 0
            For r As Integer = 0 To datastr.Length - 1
                If datastr(r) <> "" Then
                    ' A non-empty line shorter than 9 characters throws here. The array is still
                    ' unchanged at this point, so the catch block leaves it as it is and the call
                    ' returns False.
                    Dim RECword As String = datastr(r).Substring(7, 2)
                    If RECword = "03" Then
                        reccnt += 1
                    End If
                End If
            Next

            ' An empty file splits into a single empty string, so it also ends here and returns
            ' True.
            If reccnt = 0 Then
                DJIY0600103 = True
                Exit Try
            End If

            If JISYFDW2 Is Nothing Then
                ' The first dimension is fixed at 201 slots (0 to 200), and records run along the
                ' second dimension. ReDim Preserve can only resize the last dimension, so this
                ' layout lets later calls grow the row count.
                ReDim JISYFDW2(200, reccnt - 1)
                wKEEP = -1
                startDRC = 0
            Else
                ' Example: with 5 rows already present and reccnt = 3, startDRC is 5, the array
                ' grows to indexes 0..7, and the new rows go to 5, 6 and 7.
                startDRC = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + reccnt)
                wKEEP = startDRC
            End If

            ' Empty lines are skipped, as in the count pass.
            For r As Integer = 0 To datastr.Length - 1
                If datastr(r) = "" Then
                    Continue For
                End If

                Dim RECORD As String = datastr(r)

                Dim RECword As String = RECORD.Substring(7, 2)
                If RECword = "03" Then
                    endDRC += 1
                    ' Every one of the 201 slots is set to "", so slots not filled below (7 and 73
                    ' to 200) hold empty strings rather than Nothing.
                    For x As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(x, endDRC + startDRC) = ""
                    Next
                    ' The slicing below reads from the string PadNameField returns, so that string
                    ' must keep the fixed offsets used here.
                    RECORD = PadNameField(RECORD, ENCODE)
                    ' Columns 0 to 6 have commas, apostrophes, semicolons and double quotes
                    ' removed. The later columns are only right-trimmed.
                    JISYFDW2(0, endDRC + startDRC) = RECORD.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, endDRC + startDRC) = RECORD.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, endDRC + startDRC) = RECORD.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, endDRC + startDRC) = RECORD.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, endDRC + startDRC) = RECORD.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, endDRC + startDRC) = RECORD.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(6, endDRC + startDRC) = RECORD.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Column 7 is never assigned. From offset 100 the fields are 13, 13 and 10
                    ' characters wide. After that they repeat in groups of six 13-character fields
                    ' and one 10-character field, each group 88 characters long, up to column 72.
                    JISYFDW2(8, endDRC + startDRC) = RECORD.Substring(100, 13).TrimEnd
                    JISYFDW2(9, endDRC + startDRC) = RECORD.Substring(113, 13).TrimEnd
                    JISYFDW2(10, endDRC + startDRC) = RECORD.Substring(126, 10).TrimEnd
                    JISYFDW2(11, endDRC + startDRC) = RECORD.Substring(136, 13).TrimEnd
                    JISYFDW2(12, endDRC + startDRC) = RECORD.Substring(149, 13).TrimEnd
                    JISYFDW2(13, endDRC + startDRC) = RECORD.Substring(162, 13).TrimEnd
                    JISYFDW2(14, endDRC + startDRC) = RECORD.Substring(175, 13).TrimEnd
                    JISYFDW2(15, endDRC + startDRC) = RECORD.Substring(188, 13).TrimEnd
                    JISYFDW2(16, endDRC + startDRC) = RECORD.Substring(201, 13).TrimEnd
                    JISYFDW2(17, endDRC + startDRC) = RECORD.Substring(214, 10).TrimEnd
                    JISYFDW2(18, endDRC + startDRC) = RECORD.Substring(224, 13).TrimEnd
                    JISYFDW2(19, endDRC + startDRC) = RECORD.Substring(237, 13).TrimEnd
                    JISYFDW2(20, endDRC + startDRC) = RECORD.Substring(250, 13).TrimEnd
                    JISYFDW2(21, endDRC + startDRC) = RECORD.Substring(263, 13).TrimEnd
                    JISYFDW2(22, endDRC + startDRC) = RECORD.Substring(276, 13).TrimEnd
                    JISYFDW2(23, endDRC + startDRC) = RECORD.Substring(289, 13).TrimEnd
                    JISYFDW2(24, endDRC + startDRC) = RECORD.Substring(302, 10).TrimEnd
                    JISYFDW2(25, endDRC + startDRC) = RECORD.Substring(312, 13).TrimEnd
                    JISYFDW2(26, endDRC + startDRC) = RECORD.Substring(325, 13).TrimEnd
                    JISYFDW2(27, endDRC + startDRC) = RECORD.Substring(338, 13).TrimEnd
                    JISYFDW2(28, endDRC + startDRC) = RECORD.Substring(351, 13).TrimEnd
                    JISYFDW2(29, endDRC + startDRC) = RECORD.Substring(364, 13).TrimEnd
                    JISYFDW2(30, endDRC + startDRC) = RECORD.Substring(377, 13).TrimEnd
                    JISYFDW2(31, endDRC + startDRC) = RECORD.Substring(390, 10).TrimEnd
                    JISYFDW2(32, endDRC + startDRC) = RECORD.Substring(400, 13).TrimEnd
                    JISYFDW2(33, endDRC + startDRC) = RECORD.Substring(413, 13).TrimEnd
                    JISYFDW2(34, endDRC + startDRC) = RECORD.Substring(426, 13).TrimEnd
                    JISYFDW2(35, endDRC + startDRC) = RECORD.Substring(439, 13).TrimEnd
                    JISYFDW2(36, endDRC + startDRC) = RECORD.Substring(452, 13).TrimEnd
                    JISYFDW2(37, endDRC + startDRC) = RECORD.Substring(465, 13).TrimEnd
                    JISYFDW2(38, endDRC + startDRC) = RECORD.Substring(478, 10).TrimEnd
                    JISYFDW2(39, endDRC + startDRC) = RECORD.Substring(488, 13).TrimEnd
                    JISYFDW2(40, endDRC + startDRC) = RECORD.Substring(501, 13).TrimEnd
                    JISYFDW2(41, endDRC + startDRC) = RECORD.Substring(514, 13).TrimEnd
                    JISYFDW2(42, endDRC + startDRC) = RECORD.Substring(527, 13).TrimEnd
                    JISYFDW2(43, endDRC + startDRC) = RECORD.Substring(540, 13).TrimEnd
                    JISYFDW2(44, endDRC + startDRC) = RECORD.Substring(553, 13).TrimEnd
                    JISYFDW2(45, endDRC + startDRC) = RECORD.Substring(566, 10).TrimEnd
                    JISYFDW2(46, endDRC + startDRC) = RECORD.Substring(576, 13).TrimEnd
                    JISYFDW2(47, endDRC + startDRC) = RECORD.Substring(589, 13).TrimEnd
                    JISYFDW2(48, endDRC + startDRC) = RECORD.Substring(602, 13).TrimEnd
                    JISYFDW2(49, endDRC + startDRC) = RECORD.Substring(615, 13).TrimEnd
                    JISYFDW2(50, endDRC + startDRC) = RECORD.Substring(628, 13).TrimEnd
                    JISYFDW2(51, endDRC + startDRC) = RECORD.Substring(641, 13).TrimEnd
                    JISYFDW2(52, endDRC + startDRC) = RECORD.Substring(654, 10).TrimEnd
                    JISYFDW2(53, endDRC + startDRC) = RECORD.Substring(664, 13).TrimEnd
                    JISYFDW2(54, endDRC + startDRC) = RECORD.Substring(677, 13).TrimEnd
                    JISYFDW2(55, endDRC + startDRC) = RECORD.Substring(690, 13).TrimEnd
                    JISYFDW2(56, endDRC + startDRC) = RECORD.Substring(703, 13).TrimEnd
                    JISYFDW2(57, endDRC + startDRC) = RECORD.Substring(716, 13).TrimEnd
                    JISYFDW2(58, endDRC + startDRC) = RECORD.Substring(729, 13).TrimEnd
                    JISYFDW2(59, endDRC + startDRC) = RECORD.Substring(742, 10).TrimEnd
                    JISYFDW2(60, endDRC + startDRC) = RECORD.Substring(752, 13).TrimEnd
                    JISYFDW2(61, endDRC + startDRC) = RECORD.Substring(765, 13).TrimEnd
                    JISYFDW2(62, endDRC + startDRC) = RECORD.Substring(778, 13).TrimEnd
                    JISYFDW2(63, endDRC + startDRC) = RECORD.Substring(791, 13).TrimEnd
                    JISYFDW2(64, endDRC + startDRC) = RECORD.Substring(804, 13).TrimEnd
                    JISYFDW2(65, endDRC + startDRC) = RECORD.Substring(817, 13).TrimEnd
                    JISYFDW2(66, endDRC + startDRC) = RECORD.Substring(830, 10).TrimEnd
                    JISYFDW2(67, endDRC + startDRC) = RECORD.Substring(840, 13).TrimEnd
                    JISYFDW2(68, endDRC + startDRC) = RECORD.Substring(853, 13).TrimEnd
                    JISYFDW2(69, endDRC + startDRC) = RECORD.Substring(866, 13).TrimEnd
                    JISYFDW2(70, endDRC + startDRC) = RECORD.Substring(879, 13).TrimEnd
                    JISYFDW2(71, endDRC + startDRC) = RECORD.Substring(892, 13).TrimEnd
                    ' This last field ends at offset 918. A shorter record throws
                    ' ArgumentOutOfRangeException, which triggers the rollback in the catch block.
                    JISYFDW2(72, endDRC + startDRC) = RECORD.Substring(905, 13).TrimEnd

                End If
            Next

            ' True only if this pass wrote at least one row.
            If endDRC >= 0 Then
                DJIY0600103 = True
            End If

            Exit Try

        Catch ex As Exception
            ' A failure throws away every row this call added. An array created here is dropped
            ' entirely. A grown array is cut back to its earlier size, so with wKEEP = 5 it
            ' returns to indexes 0..4.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0600103 = False
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Works exactly like DJIY0600103, with two differences: it selects lines whose type code is
    ''' "04", and it uses a shorter column layout. Its rows are appended to the same JISYFDW2 array.
    ''' </summary>
    Public Function DJIY0600104(ByVal gFILE As String) As Boolean

        DJIY0600104 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            If File.Exists(gFILE) = False Then
                DJIY0600104 = False
                Exit Try
            End If

            Dim datastr() As String = Nothing
            Dim DATA_TEXT As String = ""
            Dim ENCODE As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim strReader As New System.IO.StreamReader(gFILE, ENCODE)

            Dim LINES As String = strReader.ReadToEnd
            Dim startDRC As Integer = 0
            Dim endDRC As Integer = -1
            strReader.Close()

            datastr = Split(LINES, vbCrLf)

            Dim reccnt As Integer = 0
            For r As Integer = 0 To datastr.Length - 1
                If datastr(r) <> "" Then
                    Dim RECword As String = datastr(r).Substring(7, 2)
                    If RECword = "04" Then
                        reccnt += 1
                    End If
                End If
            Next

            ' No "04" lines means True with JISYFDW2 unchanged, including the case where it is
            ' still Nothing.
            If reccnt = 0 Then
                DJIY0600104 = True
                Exit Try
            End If

            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, reccnt - 1)
                wKEEP = -1
                startDRC = 0
            Else
                startDRC = JISYFDW2.GetLength(1)
                ' Rows added by an earlier DJIY0600103 call keep their places, and the new "04"
                ' rows follow them.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + reccnt)
                wKEEP = startDRC
            End If

            For r As Integer = 0 To datastr.Length - 1
                If datastr(r) = "" Then
                    Continue For
                End If

                Dim RECORD As String = datastr(r)

                Dim RECword As String = RECORD.Substring(7, 2)
                If RECword = "04" Then
                    endDRC += 1
                    For x As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(x, endDRC + startDRC) = ""
                    Next
                    RECORD = PadNameField(RECORD, ENCODE)
                    JISYFDW2(0, endDRC + startDRC) = RECORD.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, endDRC + startDRC) = RECORD.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, endDRC + startDRC) = RECORD.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, endDRC + startDRC) = RECORD.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, endDRC + startDRC) = RECORD.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, endDRC + startDRC) = RECORD.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(6, endDRC + startDRC) = RECORD.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' This layout differs from the "03" layout from column 8 on. A 10-character
                    ' field at offset 100 comes first. Then come groups of six 13-character fields
                    ' followed by one 10-character field. The last group has seven 13-character
                    ' fields (columns 44 to 50).
                    JISYFDW2(8, endDRC + startDRC) = RECORD.Substring(100, 10).TrimEnd
                    JISYFDW2(9, endDRC + startDRC) = RECORD.Substring(110, 13).TrimEnd
                    JISYFDW2(10, endDRC + startDRC) = RECORD.Substring(123, 13).TrimEnd
                    JISYFDW2(11, endDRC + startDRC) = RECORD.Substring(136, 13).TrimEnd
                    JISYFDW2(12, endDRC + startDRC) = RECORD.Substring(149, 13).TrimEnd
                    JISYFDW2(13, endDRC + startDRC) = RECORD.Substring(162, 13).TrimEnd
                    JISYFDW2(14, endDRC + startDRC) = RECORD.Substring(175, 13).TrimEnd
                    JISYFDW2(15, endDRC + startDRC) = RECORD.Substring(188, 10).TrimEnd
                    JISYFDW2(16, endDRC + startDRC) = RECORD.Substring(198, 13).TrimEnd
                    JISYFDW2(17, endDRC + startDRC) = RECORD.Substring(211, 13).TrimEnd
                    JISYFDW2(18, endDRC + startDRC) = RECORD.Substring(224, 13).TrimEnd
                    JISYFDW2(19, endDRC + startDRC) = RECORD.Substring(237, 13).TrimEnd
                    JISYFDW2(20, endDRC + startDRC) = RECORD.Substring(250, 13).TrimEnd
                    JISYFDW2(21, endDRC + startDRC) = RECORD.Substring(263, 13).TrimEnd
                    JISYFDW2(22, endDRC + startDRC) = RECORD.Substring(276, 10).TrimEnd
                    JISYFDW2(23, endDRC + startDRC) = RECORD.Substring(286, 13).TrimEnd
                    JISYFDW2(24, endDRC + startDRC) = RECORD.Substring(299, 13).TrimEnd
                    JISYFDW2(25, endDRC + startDRC) = RECORD.Substring(312, 13).TrimEnd
                    JISYFDW2(26, endDRC + startDRC) = RECORD.Substring(325, 13).TrimEnd
                    JISYFDW2(27, endDRC + startDRC) = RECORD.Substring(338, 13).TrimEnd
                    JISYFDW2(28, endDRC + startDRC) = RECORD.Substring(351, 13).TrimEnd
                    JISYFDW2(29, endDRC + startDRC) = RECORD.Substring(364, 10).TrimEnd
                    JISYFDW2(30, endDRC + startDRC) = RECORD.Substring(374, 13).TrimEnd
                    JISYFDW2(31, endDRC + startDRC) = RECORD.Substring(387, 13).TrimEnd
                    JISYFDW2(32, endDRC + startDRC) = RECORD.Substring(400, 13).TrimEnd
                    JISYFDW2(33, endDRC + startDRC) = RECORD.Substring(413, 13).TrimEnd
                    JISYFDW2(34, endDRC + startDRC) = RECORD.Substring(426, 13).TrimEnd
                    JISYFDW2(35, endDRC + startDRC) = RECORD.Substring(439, 13).TrimEnd
                    JISYFDW2(36, endDRC + startDRC) = RECORD.Substring(452, 10).TrimEnd
                    JISYFDW2(37, endDRC + startDRC) = RECORD.Substring(462, 13).TrimEnd
                    JISYFDW2(38, endDRC + startDRC) = RECORD.Substring(475, 13).TrimEnd
                    JISYFDW2(39, endDRC + startDRC) = RECORD.Substring(488, 13).TrimEnd
                    JISYFDW2(40, endDRC + startDRC) = RECORD.Substring(501, 13).TrimEnd
                    JISYFDW2(41, endDRC + startDRC) = RECORD.Substring(514, 13).TrimEnd
                    JISYFDW2(42, endDRC + startDRC) = RECORD.Substring(527, 13).TrimEnd
                    JISYFDW2(43, endDRC + startDRC) = RECORD.Substring(540, 10).TrimEnd
                    JISYFDW2(44, endDRC + startDRC) = RECORD.Substring(550, 13).TrimEnd
                    JISYFDW2(45, endDRC + startDRC) = RECORD.Substring(563, 13).TrimEnd
                    JISYFDW2(46, endDRC + startDRC) = RECORD.Substring(576, 13).TrimEnd
                    JISYFDW2(47, endDRC + startDRC) = RECORD.Substring(589, 13).TrimEnd
                    JISYFDW2(48, endDRC + startDRC) = RECORD.Substring(602, 13).TrimEnd
                    JISYFDW2(49, endDRC + startDRC) = RECORD.Substring(615, 13).TrimEnd
                    ' The last field ends at offset 641. Shorter records throw and roll back this
                    ' call's rows.
                    JISYFDW2(50, endDRC + startDRC) = RECORD.Substring(628, 13).TrimEnd
                End If
            Next

            ' Because the same test drives both the count and the fill, endDRC equals reccnt - 1
            ' here.
            If endDRC >= 0 Then
                DJIY0600104 = True
            End If

            Exit Try

        Catch ex As Exception
            ' This rollback works the same way as the one in DJIY0600103. Rows written earlier in
            ' this call are cut off along with the added capacity.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0600104 = False
        Finally

        End Try
    End Function
End Class
