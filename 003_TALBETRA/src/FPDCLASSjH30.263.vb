' Loads a fixed-width text file into the shared two-dimensional string array JISYFDW2, one array
' row per non-empty line, and appends to any rows already held there. The first dimension indexes
' fields (0 to 200) and the second indexes records, so the array grows along the last dimension,
' the only one ReDim Preserve can change. Each line goes through PadNameField and is then cut at
' fixed character offsets. Trailing blanks are trimmed, and commas, apostrophes, semicolons and
' double quotes are removed. If any line fails to parse, the Catch shrinks or clears the array
' back to its shape before the call, so either every line of the file is added or none.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when the file has no non-empty lines or when every non-empty line was stored.
    ''' Returns False when the file is missing or any step throws. Each padded line must be at least
    ''' 1023 characters long, because the last field read ends at offset 1010 + 13. A shorter line
    ''' makes Substring throw, and control goes to the Catch rollback.
    ''' </summary>
    Function DJIYB02(ByVal gFILE As String) As Boolean
        DJIYB02 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file gives False before JISYFDW2 is touched, so no rollback is needed.
            If Not System.IO.File.Exists(gFILE) Then
                DJIYB02 = False
                Exit Function
            End If
            Dim arrWk() As String = Nothing
            Dim strWK As String = ""
            ' Code page 932 is the Windows Japanese Shift JIS code page. The whole file is decoded
            ' with it, and the same Encoding object is passed to PadNameField for every line
            ' below.
            Dim cp943 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim sr As New System.IO.StreamReader(gFILE, cp943)
            Dim fl As String = sr.ReadToEnd()
            Dim i2 As Integer = 0
            Dim jw As Integer = -1
            sr.Close()
            ' Splitting only on CRLF means a file with bare LF line ends comes back as one long
            ' element. A line holding only spaces is not empty, so it is both counted and parsed.
            arrWk = Split(fl, vbCrLf)

            Dim ln As Integer = 0
            ' This counts every non-empty line in the file. The count sets how many rows are
            ' reserved.
            For i As Integer = 0 To arrWk.Length - 1
                If arrWk(i) <> "" Then
                    ln = ln + 1
                End If
            Next
            ' With nothing to load, the call succeeds without creating or growing JISYFDW2, so an
            ' array that was Nothing stays Nothing.
            If ln = 0 Then
                DJIYB02 = True
                Exit Function
            End If
            ' First load: rows 0 to ln - 1 are allocated, filling starts at row 0, and wKEEP = -1
            ' tells the Catch to discard the whole array.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, ln - 1)
                wKEEP = -1
                i2 = 0
            Else
                ' i2 takes the old row count before the resize. It is both the index of the first
                ' new row and the size the Catch shrinks back to.
                i2 = JISYFDW2.GetLength(1)
                ' The first bound stays 200, as ReDim Preserve requires it to match the existing
                ' array. Example: with 5 existing rows (0 to 4) and 3 lines, the new upper bound
                ' is 4 + 3 = 7, and the lines land in rows 5, 6 and 7.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + ln)
                wKEEP = i2
            End If

            For i As Integer = 0 To arrWk.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If arrWk(i) = "" Then Continue For
                strWK = arrWk(i)
                ' jw counts stored lines from 0, apart from i, which also steps over the skipped
                ' empty lines. This makes jw + i2 the target row, so rows stay packed with no
                ' gaps.
                jw = jw + 1

                ' All 201 cells of the row are blanked first. Field 7 and fields 79 to 200 are
                ' never set from the line, so they read as empty strings rather than Nothing.
                For ii As Integer = 0 To JISYFDW2.GetLength(0) - 1
                    JISYFDW2(ii, jw + i2) = ""
                Next
                ' The Substring offsets below count characters of the string returned here, not
                ' bytes of the file.
                strWK = PadNameField(strWK, cp943)
                ' Each field loses trailing whitespace only, so leading spaces are kept, and then
                ' has its commas, apostrophes, semicolons and double quotes removed. Fields 0 to 6
                ' have widths 2, 2, 3, 2, 6, 1 and 84 and together cover characters 0 to 99.
                JISYFDW2(0, jw + i2) = strWK.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(1, jw + i2) = strWK.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(2, jw + i2) = strWK.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(3, jw + i2) = strWK.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(4, jw + i2) = strWK.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(5, jw + i2) = strWK.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                ' Field 6 is the widest slice at 84 characters. Removing characters after trimming
                ' can leave it shorter than its trimmed text, so stored lengths vary.
                JISYFDW2(6, jw + i2) = strWK.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                ' From here every field is 13 characters wide: field n starts at 100 + (n - 8) *
                ' 13, so field 9 starts at 113 and field 78 at 1010. Index 7 is skipped, so index
                ' 8 holds the text at offset 100 and the 71 fields 8 to 78 cover offsets 100 to
                ' 1022.
                JISYFDW2(8, jw + i2) = strWK.Substring(100, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(9, jw + i2) = strWK.Substring(113, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(10, jw + i2) = strWK.Substring(126, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(11, jw + i2) = strWK.Substring(139, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(12, jw + i2) = strWK.Substring(152, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(13, jw + i2) = strWK.Substring(165, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(14, jw + i2) = strWK.Substring(178, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(15, jw + i2) = strWK.Substring(191, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(16, jw + i2) = strWK.Substring(204, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(17, jw + i2) = strWK.Substring(217, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(18, jw + i2) = strWK.Substring(230, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(19, jw + i2) = strWK.Substring(243, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(20, jw + i2) = strWK.Substring(256, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(21, jw + i2) = strWK.Substring(269, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(22, jw + i2) = strWK.Substring(282, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(23, jw + i2) = strWK.Substring(295, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(24, jw + i2) = strWK.Substring(308, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(25, jw + i2) = strWK.Substring(321, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(26, jw + i2) = strWK.Substring(334, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(27, jw + i2) = strWK.Substring(347, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(28, jw + i2) = strWK.Substring(360, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(29, jw + i2) = strWK.Substring(373, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(30, jw + i2) = strWK.Substring(386, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(31, jw + i2) = strWK.Substring(399, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(32, jw + i2) = strWK.Substring(412, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(33, jw + i2) = strWK.Substring(425, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(34, jw + i2) = strWK.Substring(438, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(35, jw + i2) = strWK.Substring(451, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(36, jw + i2) = strWK.Substring(464, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(37, jw + i2) = strWK.Substring(477, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(38, jw + i2) = strWK.Substring(490, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(39, jw + i2) = strWK.Substring(503, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(40, jw + i2) = strWK.Substring(516, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(41, jw + i2) = strWK.Substring(529, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(42, jw + i2) = strWK.Substring(542, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(43, jw + i2) = strWK.Substring(555, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(44, jw + i2) = strWK.Substring(568, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(45, jw + i2) = strWK.Substring(581, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(46, jw + i2) = strWK.Substring(594, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(47, jw + i2) = strWK.Substring(607, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(48, jw + i2) = strWK.Substring(620, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(49, jw + i2) = strWK.Substring(633, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(50, jw + i2) = strWK.Substring(646, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(51, jw + i2) = strWK.Substring(659, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(52, jw + i2) = strWK.Substring(672, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(53, jw + i2) = strWK.Substring(685, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(54, jw + i2) = strWK.Substring(698, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(55, jw + i2) = strWK.Substring(711, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(56, jw + i2) = strWK.Substring(724, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(57, jw + i2) = strWK.Substring(737, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(58, jw + i2) = strWK.Substring(750, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(59, jw + i2) = strWK.Substring(763, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(60, jw + i2) = strWK.Substring(776, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(61, jw + i2) = strWK.Substring(789, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(62, jw + i2) = strWK.Substring(802, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(63, jw + i2) = strWK.Substring(815, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(64, jw + i2) = strWK.Substring(828, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(65, jw + i2) = strWK.Substring(841, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(66, jw + i2) = strWK.Substring(854, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(67, jw + i2) = strWK.Substring(867, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(68, jw + i2) = strWK.Substring(880, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(69, jw + i2) = strWK.Substring(893, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(70, jw + i2) = strWK.Substring(906, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(71, jw + i2) = strWK.Substring(919, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(72, jw + i2) = strWK.Substring(932, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(73, jw + i2) = strWK.Substring(945, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(74, jw + i2) = strWK.Substring(958, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(75, jw + i2) = strWK.Substring(971, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(76, jw + i2) = strWK.Substring(984, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(77, jw + i2) = strWK.Substring(997, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                ' This slice reads up to character index 1022, the highest offset the method
                ' touches. A padded line that stops earlier throws here or on an earlier slice.
                JISYFDW2(78, jw + i2) = strWK.Substring(1010, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
            Next

            ' jw is -1 only if no line was stored. In that case the result is False.
            If jw >= 0 Then
                DJIYB02 = True
            End If
            Exit Function
        Catch ex As Exception
            ' JISYFDW2 is put back as it was before the call.
            If wKEEP = -1 Then
                ' The array did not exist before this call, so the partly filled one is dropped
                ' entirely and the caller sees Nothing again.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Shrinking the last dimension back to wKEEP rows drops every appended row, filled
                ' or not, while ReDim Preserve keeps the earlier rows' values. When wKEEP is still
                ' -2, the failure came before any resize, and the array is left unchanged.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' False after a rollback matches the result for a missing file, so the return value
            ' alone does not tell a caller which one happened.
            DJIYB02 = False
        Finally
        End Try
    End Function

End Class
