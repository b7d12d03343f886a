' Reads a fixed-width text file in code page 932 (Shift_JIS) and appends each non-blank line as a
' new row of the shared two-dimensional string array JISYFDW2, creating the array on first use.
' Each line is padded by PadNameField and then cut at fixed character offsets into field slots 0
' to 77; the other slots in the row are set to empty strings. If parsing fails, the array is put
' back to its earlier row count, or to Nothing if this call created it.
Imports System.IO
Imports System.Text
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' JISSマスタデータ読込
    ''' </summary>
    ''' <param name="gFILE">CSVファイルパス</param>
    ''' <returns>結果</returns>
    Public Function DJIY06031Z01(ByVal gFILE As String) As Boolean
        ' The result stays False unless the loop finishes. A missing file returns early with the
        ' array untouched.
        DJIY06031Z01 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If IO.File.Exists(gFILE) = False Then
                DJIY06031Z01 = False
                Exit Function
            End If

            Dim pCSVDAT() As String = Nothing
            Dim WORK0 As String = ""
            ' Code page 932 is Shift_JIS, so multibyte characters are decoded before the lines are
            ' cut at character offsets.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim sr As IO.StreamReader = New IO.StreamReader(gFILE, enc)
            ' The whole file is read into memory and the reader is closed before any parsing, so
            ' the file is not held open while the rows are built.
            Dim inputString As String = sr.ReadToEnd()
            Dim iX1 As Integer = 0
            Dim ix2 As Integer = -1
            sr.Close()
            ' Lines must end in CRLF. A lone LF does not split and stays inside one long line.
            pCSVDAT = Split(inputString, vbCrLf) '通常
            Dim iL As Integer = 0
            ' Non-blank lines are counted with the same test the fill loop uses, so the number of
            ' rows reserved equals the number filled.
            For i As Integer = 0 To pCSVDAT.Length - 1
                If pCSVDAT(i) <> "" Then
                    iL = iL + 1
                End If
            Next i

            ' A file with no non-blank lines counts as success, and JISYFDW2 is left as it was,
            ' including Nothing.
            If iL = 0 Then
                DJIY06031Z01 = True
                Exit Function
            End If
            If JISYFDW2 Is Nothing Then
                ' Dimension 0 holds the 201 field slots and dimension 1 holds the rows. Rows are
                ' kept in the last dimension because ReDim Preserve can only resize the last
                ' dimension.
                ReDim JISYFDW2(200, iL - 1)
                wKEEP = -1
                iX1 = 0
            Else
                ' iX1 is the old row count and becomes the offset for the new rows. For example,
                ' with 5 existing rows and 3 new lines the array becomes (200, 7) and the new rows
                ' land at 5, 6 and 7.
                iX1 = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + iL)
                wKEEP = iX1
            End If
            For i As Integer = 0 To pCSVDAT.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If pCSVDAT(i) = "" Then Continue For
                WORK0 = pCSVDAT(i)
                ' ix2 counts only non-blank lines, so the new rows are packed with no gaps.
                ix2 = ix2 + 1
                ' Every slot is set to "" first, so slot 7 and slots 78 to 200, which are never
                ' parsed, read as empty strings rather than Nothing.
                For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                    JISYFDW2(j, ix2 + iX1) = ""
                Next

                WORK0 = PadNameField(WORK0, enc)
                ' Only fields 0 to 6 have commas, apostrophes, semicolons and double quotes
                ' removed. The fields from slot 8 on are only right-trimmed.
                JISYFDW2(0, ix2 + iX1) = WORK0.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                JISYFDW2(1, ix2 + iX1) = WORK0.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                JISYFDW2(2, ix2 + iX1) = WORK0.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                JISYFDW2(3, ix2 + iX1) = WORK0.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                JISYFDW2(4, ix2 + iX1) = WORK0.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                JISYFDW2(5, ix2 + iX1) = WORK0.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                ' PadNameField pads the name field, so the character offsets match the byte layout.
                ' The last field ends at 956 + 13 = 969, so a shorter line throws. The Catch turns
                ' that into False and puts the array back as it was before the call.
                JISYFDW2(6, ix2 + iX1) = WORK0.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                ' Parsing resumes at offset 100 into slot 8, skipping slot 7. After three fields
                ' of 6, 6 and 10 characters, each 10-character field is followed by six
                ' 13-character fields, so each group is 88 characters wide.
                JISYFDW2(8, ix2 + iX1) = WORK0.Substring(100, 6).TrimEnd()
                JISYFDW2(9, ix2 + iX1) = WORK0.Substring(106, 6).TrimEnd()
                JISYFDW2(10, ix2 + iX1) = WORK0.Substring(112, 10).TrimEnd()
                JISYFDW2(11, ix2 + iX1) = WORK0.Substring(122, 13).TrimEnd()
                JISYFDW2(12, ix2 + iX1) = WORK0.Substring(135, 13).TrimEnd()
                JISYFDW2(13, ix2 + iX1) = WORK0.Substring(148, 13).TrimEnd()
                JISYFDW2(14, ix2 + iX1) = WORK0.Substring(161, 13).TrimEnd()
                JISYFDW2(15, ix2 + iX1) = WORK0.Substring(174, 13).TrimEnd()
                JISYFDW2(16, ix2 + iX1) = WORK0.Substring(187, 13).TrimEnd()
                JISYFDW2(17, ix2 + iX1) = WORK0.Substring(200, 10).TrimEnd()
                JISYFDW2(18, ix2 + iX1) = WORK0.Substring(210, 13).TrimEnd()
                JISYFDW2(19, ix2 + iX1) = WORK0.Substring(223, 13).TrimEnd()
                JISYFDW2(20, ix2 + iX1) = WORK0.Substring(236, 13).TrimEnd()
                JISYFDW2(21, ix2 + iX1) = WORK0.Substring(249, 13).TrimEnd()
                JISYFDW2(22, ix2 + iX1) = WORK0.Substring(262, 13).TrimEnd()
                JISYFDW2(23, ix2 + iX1) = WORK0.Substring(275, 13).TrimEnd()
                ' Example of the 88-character stride: the previous 10-character field starts at
                ' 200, so this one starts at 200 + 88 = 288.
                JISYFDW2(24, ix2 + iX1) = WORK0.Substring(288, 10).TrimEnd()
                JISYFDW2(25, ix2 + iX1) = WORK0.Substring(298, 13).TrimEnd()
                JISYFDW2(26, ix2 + iX1) = WORK0.Substring(311, 13).TrimEnd()
                JISYFDW2(27, ix2 + iX1) = WORK0.Substring(324, 13).TrimEnd()
                JISYFDW2(28, ix2 + iX1) = WORK0.Substring(337, 13).TrimEnd()
                JISYFDW2(29, ix2 + iX1) = WORK0.Substring(350, 13).TrimEnd()
                JISYFDW2(30, ix2 + iX1) = WORK0.Substring(363, 13).TrimEnd()
                JISYFDW2(31, ix2 + iX1) = WORK0.Substring(376, 10).TrimEnd()
                JISYFDW2(32, ix2 + iX1) = WORK0.Substring(386, 13).TrimEnd()
                JISYFDW2(33, ix2 + iX1) = WORK0.Substring(399, 13).TrimEnd()
                JISYFDW2(34, ix2 + iX1) = WORK0.Substring(412, 13).TrimEnd()
                JISYFDW2(35, ix2 + iX1) = WORK0.Substring(425, 13).TrimEnd()
                JISYFDW2(36, ix2 + iX1) = WORK0.Substring(438, 13).TrimEnd()
                JISYFDW2(37, ix2 + iX1) = WORK0.Substring(451, 13).TrimEnd()
                JISYFDW2(38, ix2 + iX1) = WORK0.Substring(464, 10).TrimEnd()
                JISYFDW2(39, ix2 + iX1) = WORK0.Substring(474, 13).TrimEnd()
                JISYFDW2(40, ix2 + iX1) = WORK0.Substring(487, 13).TrimEnd()
                JISYFDW2(41, ix2 + iX1) = WORK0.Substring(500, 13).TrimEnd()
                JISYFDW2(42, ix2 + iX1) = WORK0.Substring(513, 13).TrimEnd()
                JISYFDW2(43, ix2 + iX1) = WORK0.Substring(526, 13).TrimEnd()
                JISYFDW2(44, ix2 + iX1) = WORK0.Substring(539, 13).TrimEnd()
                JISYFDW2(45, ix2 + iX1) = WORK0.Substring(552, 10).TrimEnd()
                JISYFDW2(46, ix2 + iX1) = WORK0.Substring(562, 13).TrimEnd()
                JISYFDW2(47, ix2 + iX1) = WORK0.Substring(575, 13).TrimEnd()
                JISYFDW2(48, ix2 + iX1) = WORK0.Substring(588, 13).TrimEnd()
                JISYFDW2(49, ix2 + iX1) = WORK0.Substring(601, 13).TrimEnd()
                JISYFDW2(50, ix2 + iX1) = WORK0.Substring(614, 13).TrimEnd()
                JISYFDW2(51, ix2 + iX1) = WORK0.Substring(627, 13).TrimEnd()
                JISYFDW2(52, ix2 + iX1) = WORK0.Substring(640, 10).TrimEnd()
                JISYFDW2(53, ix2 + iX1) = WORK0.Substring(650, 13).TrimEnd()
                JISYFDW2(54, ix2 + iX1) = WORK0.Substring(663, 13).TrimEnd()
                JISYFDW2(55, ix2 + iX1) = WORK0.Substring(676, 13).TrimEnd()
                JISYFDW2(56, ix2 + iX1) = WORK0.Substring(689, 13).TrimEnd()
                JISYFDW2(57, ix2 + iX1) = WORK0.Substring(702, 13).TrimEnd()
                JISYFDW2(58, ix2 + iX1) = WORK0.Substring(715, 13).TrimEnd()
                JISYFDW2(59, ix2 + iX1) = WORK0.Substring(728, 10).TrimEnd()
                JISYFDW2(60, ix2 + iX1) = WORK0.Substring(738, 13).TrimEnd()
                JISYFDW2(61, ix2 + iX1) = WORK0.Substring(751, 13).TrimEnd()
                JISYFDW2(62, ix2 + iX1) = WORK0.Substring(764, 13).TrimEnd()
                JISYFDW2(63, ix2 + iX1) = WORK0.Substring(777, 13).TrimEnd()
                JISYFDW2(64, ix2 + iX1) = WORK0.Substring(790, 13).TrimEnd()
                JISYFDW2(65, ix2 + iX1) = WORK0.Substring(803, 13).TrimEnd()
                JISYFDW2(66, ix2 + iX1) = WORK0.Substring(816, 10).TrimEnd()
                ' After the last 10-character field at 816, eleven 13-character fields follow
                ' instead of six, ending with slot 77 at 956.
                JISYFDW2(67, ix2 + iX1) = WORK0.Substring(826, 13).TrimEnd()
                JISYFDW2(68, ix2 + iX1) = WORK0.Substring(839, 13).TrimEnd()
                JISYFDW2(69, ix2 + iX1) = WORK0.Substring(852, 13).TrimEnd()
                JISYFDW2(70, ix2 + iX1) = WORK0.Substring(865, 13).TrimEnd()
                JISYFDW2(71, ix2 + iX1) = WORK0.Substring(878, 13).TrimEnd()
                JISYFDW2(72, ix2 + iX1) = WORK0.Substring(891, 13).TrimEnd()
                JISYFDW2(73, ix2 + iX1) = WORK0.Substring(904, 13).TrimEnd()
                JISYFDW2(74, ix2 + iX1) = WORK0.Substring(917, 13).TrimEnd()
                JISYFDW2(75, ix2 + iX1) = WORK0.Substring(930, 13).TrimEnd()
                JISYFDW2(76, ix2 + iX1) = WORK0.Substring(943, 13).TrimEnd()
                JISYFDW2(77, ix2 + iX1) = WORK0.Substring(956, 13).TrimEnd()
            Next
            ' True only when at least one row was parsed. Blank lines are skipped, so every row
            ' reserved for the iL counted lines is filled.
            If ix2 >= 0 Then
                DJIY06031Z01 = True
            End If
            Exit Function

        Catch ex As Exception
            ' A row count of -1 means this call created the array, so the partly filled array is
            ' dropped. A count of -2 means the failure came before any allocation, so nothing is
            ' changed.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' The array is shrunk back to its earlier row count, and the preserved data in
                ' those rows is kept. For example, with wKEEP = 5 an array of (200, 7) returns to
                ' (200, 4).
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' Any exception, including a read failure or a line too short for an offset, ends in
            ' False rather than being passed to the caller.
            DJIY06031Z01 = False
        Finally

        End Try

    End Function
End Class
