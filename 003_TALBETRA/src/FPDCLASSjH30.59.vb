' Both functions read a whole Shift-JIS text file, select lines by the two-character kind at
' character positions 7–8, and append one row per selected line to the shared two-dimensional
' string array JISYFDW2, where the first index is the field (0–200) and the second is the row.
' Each function makes two passes: the first counts matching lines so the array grows only once,
' and the second fills rows that start after the rows already present. Successive calls therefore
' stack their rows after earlier ones. If anything throws after the array has grown, the array is
' shrunk back to its earlier size or reset to Nothing. Each line goes through PadNameField before
' its fields are sliced out.
Imports System.IO

Partial Public Class FPDCLASSjH30

    'レコード長２０１バイト以外(データ確定レイアウト別(J事務所管内交付))
    ''' <summary>
    ''' Copies every record of kind "02" from the file into new rows appended to JISYFDW2. It
    ''' returns True when the file has no such record or at least one was copied. It returns False
    ''' when the file is missing or anything throws.
    ''' </summary>
    Public Function DJIY06012102(ByVal gFILE As String) As Boolean

        Dim s As String() = Nothing

        ' The result starts as False so that the early exit for a missing file returns False.
        DJIY06012102 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' This exit happens before wKEEP changes, so JISYFDW2 is never touched when the file
            ' is missing.
            If System.IO.File.Exists(gFILE) = False Then Exit Function
            Dim r As String = ""
            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim cnt As Integer
            Dim PNTF As Integer
            Dim sr As StreamReader = New StreamReader(gFILE, enc)
            Dim ALLS As String = sr.ReadToEnd()
            Dim pcnt As Integer = 0
            PNTF = 0
            cnt = -1
            ' The whole file is read into memory and the reader is closed before parsing. Nothing
            ' after this point holds the file open.
            sr.Close()
            ' Only CR LF ends a record. A final CR LF leaves an empty last piece, and the loops
            ' below skip it.
            s = Split(ALLS, vbNewLine)
            Dim trk As Integer = 0
            ' In the counting pass, Substring(7, 2) throws on any non-empty line shorter than 9
            ' characters. At that point wKEEP is still -2, so the Catch leaves the table as it was
            ' and returns False.
            For ij As Integer = 0 To s.Length - 1
                If s(ij) <> "" Then
                    Dim qtrk As String = s(ij).Substring(7, 2)
                    If qtrk = "02" Then
                        trk += 1
                    End If
                End If
            Next
            ' A file with no "02" lines counts as success and adds no rows.
            If trk = 0 Then
                DJIY06012102 = True
                Exit Function
            End If
            If JISYFDW2 Is Nothing Then
                ' A new table gets exactly trk rows, indexed from 0 to trk - 1.
                ReDim JISYFDW2(200, trk - 1)
                wKEEP = -1
                PNTF = 0
            Else
                ' For example, with 5 existing rows and 3 matching lines, PNTF is 5, the upper
                ' bound becomes 7, and rows 5, 6 and 7 are filled.
                PNTF = JISYFDW2.GetLength(1)
                ' ReDim Preserve can change only the last dimension, which is why rows sit on the
                ' second index.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + trk)
                wKEEP = PNTF
            End If

            For i As Integer = 0 To s.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If s(i) = "" Then
                    Continue For
                End If
                r = s(i)

                ' This is the same test the counting pass used, on the unpadded line, so cnt +
                ' PNTF never goes past the last new row.
                If r.Substring(7, 2) = "02" Then
                    cnt += 1


                    ' After ReDim, the new elements are Nothing. Clearing all 201 fields makes
                    ' field 7 and fields 46–200, which this method never fills, hold "" instead.
                    For pcnt = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(pcnt, cnt + PNTF) = ""
                    Next
                    ' Every offset below refers to the padded line, not to the raw line from the
                    ' file.
                    r = PadNameField(r, enc)
                    ' Fields 0–6 are trimmed and then stripped of commas, apostrophes, semicolons
                    ' and double quotes. Fields 8 onward are only trimmed.
                    JISYFDW2(0, cnt + PNTF) = r.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(1, cnt + PNTF) = r.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(2, cnt + PNTF) = r.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(3, cnt + PNTF) = r.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(4, cnt + PNTF) = r.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(5, cnt + PNTF) = r.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    JISYFDW2(6, cnt + PNTF) = r.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    ' The last field ends at position 573, so a shorter "02" line throws, and the
                    ' table is put back as it was before the call.
                    JISYFDW2(8, cnt + PNTF) = r.Substring(100, 13).TrimEnd()
                    JISYFDW2(9, cnt + PNTF) = r.Substring(113, 13).TrimEnd()
                    ' The fields are contiguous: each start is the previous start plus its width.
                    ' Widths are 13, except for the 10-character fields at 126, 175, 224, 273,
                    ' 322, 371 and 420. Changing one width shifts every later start.
                    JISYFDW2(10, cnt + PNTF) = r.Substring(126, 10).TrimEnd()
                    JISYFDW2(11, cnt + PNTF) = r.Substring(136, 13).TrimEnd()
                    JISYFDW2(12, cnt + PNTF) = r.Substring(149, 13).TrimEnd()
                    JISYFDW2(13, cnt + PNTF) = r.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, cnt + PNTF) = r.Substring(175, 10).TrimEnd()
                    JISYFDW2(15, cnt + PNTF) = r.Substring(185, 13).TrimEnd()
                    JISYFDW2(16, cnt + PNTF) = r.Substring(198, 13).TrimEnd()
                    JISYFDW2(17, cnt + PNTF) = r.Substring(211, 13).TrimEnd()
                    JISYFDW2(18, cnt + PNTF) = r.Substring(224, 10).TrimEnd()
                    JISYFDW2(19, cnt + PNTF) = r.Substring(234, 13).TrimEnd()
                    JISYFDW2(20, cnt + PNTF) = r.Substring(247, 13).TrimEnd()
                    JISYFDW2(21, cnt + PNTF) = r.Substring(260, 13).TrimEnd()
                    JISYFDW2(22, cnt + PNTF) = r.Substring(273, 10).TrimEnd()
                    JISYFDW2(23, cnt + PNTF) = r.Substring(283, 13).TrimEnd()
                    JISYFDW2(24, cnt + PNTF) = r.Substring(296, 13).TrimEnd()
                    JISYFDW2(25, cnt + PNTF) = r.Substring(309, 13).TrimEnd()
                    JISYFDW2(26, cnt + PNTF) = r.Substring(322, 10).TrimEnd()
                    JISYFDW2(27, cnt + PNTF) = r.Substring(332, 13).TrimEnd()
                    JISYFDW2(28, cnt + PNTF) = r.Substring(345, 13).TrimEnd()
                    JISYFDW2(29, cnt + PNTF) = r.Substring(358, 13).TrimEnd()
                    JISYFDW2(30, cnt + PNTF) = r.Substring(371, 10).TrimEnd()
                    JISYFDW2(31, cnt + PNTF) = r.Substring(381, 13).TrimEnd()
                    JISYFDW2(32, cnt + PNTF) = r.Substring(394, 13).TrimEnd()
                    JISYFDW2(33, cnt + PNTF) = r.Substring(407, 13).TrimEnd()
                    JISYFDW2(34, cnt + PNTF) = r.Substring(420, 10).TrimEnd()
                    JISYFDW2(35, cnt + PNTF) = r.Substring(430, 13).TrimEnd()
                    JISYFDW2(36, cnt + PNTF) = r.Substring(443, 13).TrimEnd()
                    JISYFDW2(37, cnt + PNTF) = r.Substring(456, 13).TrimEnd()
                    JISYFDW2(38, cnt + PNTF) = r.Substring(469, 13).TrimEnd()
                    JISYFDW2(39, cnt + PNTF) = r.Substring(482, 13).TrimEnd()
                    JISYFDW2(40, cnt + PNTF) = r.Substring(495, 13).TrimEnd()
                    JISYFDW2(41, cnt + PNTF) = r.Substring(508, 13).TrimEnd()
                    JISYFDW2(42, cnt + PNTF) = r.Substring(521, 13).TrimEnd()
                    JISYFDW2(43, cnt + PNTF) = r.Substring(534, 13).TrimEnd()
                    JISYFDW2(44, cnt + PNTF) = r.Substring(547, 13).TrimEnd()
                    JISYFDW2(45, cnt + PNTF) = r.Substring(560, 13).TrimEnd()

                End If
            Next


            ' The result stays False only when no record was copied.
            If cnt >= 0 Then

                DJIY06012102 = True
                Exit Function

            End If
        Catch ex As Exception
            ' On failure, a table created by this call is discarded. A grown table is cut back to
            ' its wKEEP original rows, which drops any partly filled new rows and keeps the old
            ' ones. For example, wKEEP 5 gives upper bound 4.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY06012102 = False
            Exit Function
        Finally
        End Try
    End Function
    ''' <summary>
    ''' This function works the same way as DJIY06012102 but selects kinds "03", "04", "05" and "06"
    ''' together. It fills fields 8–31, leaving field 7 and fields 32–200 as "".
    ''' </summary>
    Public Function DJIY06012103(ByVal gFILE As String) As Boolean
        Dim s() As String = Nothing

        DJIY06012103 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns False and leaves JISYFDW2 unchanged.
            If System.IO.File.Exists(gFILE) = False Then Exit Function
            Dim r As String = ""
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim cnt As Integer
            Dim PNTF As Integer
            Dim sr As StreamReader = New StreamReader(gFILE, enc)
            Dim ALLS As String = sr.ReadToEnd()
            Dim pcnt As Integer = 0
            PNTF = 0
            cnt = -1
            sr.Close()
            ' As above, only CR LF ends a record, and empty pieces are skipped in both passes.
            s = Split(ALLS, vbNewLine)
            Dim trk As Integer = 0
            For ij As Integer = 0 To s.Length - 1
                If s(ij) <> "" Then
                    Dim qtrk As String = s(ij).Substring(7, 2)
                    ' A non-empty line shorter than 9 characters throws here before the table
                    ' grows, so the call returns False without changing JISYFDW2.
                    Select Case qtrk
                        Case "03", "04", "05", "06"
                            trk += 1
                    End Select

                End If
            Next
            ' A file with none of the four kinds returns True and adds no rows.
            If trk = 0 Then
                DJIY06012103 = True
                Exit Function
            End If
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, trk - 1)
                wKEEP = -1
                PNTF = 0
            Else
                PNTF = JISYFDW2.GetLength(1)
                ' The new rows start at index PNTF, right after the existing ones.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + trk)
                wKEEP = PNTF
            End If

            For i As Integer = 0 To s.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If s(i) = "" Then
                    Continue For
                End If
                r = s(i)
                Dim sKBN As String
                sKBN = r.Substring(7, 2)
                ' This uses the same four kinds as the counting pass, so the number of rows filled
                ' matches the number of rows added.
                Select Case sKBN
                    Case "03", "04", "05", "06"

                        cnt += 1
                        ' This gives every field of the new row a value of "" rather than Nothing
                        ' before any field is copied.
                        For pcnt = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(pcnt, cnt + PNTF) = ""
                        Next
                        r = PadNameField(r, enc)
                    ' Only fields 0–6 have commas, apostrophes, semicolons and double quotes
                    ' removed.
                    JISYFDW2(0, cnt + PNTF) = r.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                        JISYFDW2(1, cnt + PNTF) = r.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                        JISYFDW2(2, cnt + PNTF) = r.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                        JISYFDW2(3, cnt + PNTF) = r.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                        JISYFDW2(4, cnt + PNTF) = r.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                        JISYFDW2(5, cnt + PNTF) = r.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                        JISYFDW2(6, cnt + PNTF) = r.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                        ' The last field ends at position 412, so a shorter record of these kinds
                        ' throws, and the table is put back as it was before the call.
                        JISYFDW2(8, cnt + PNTF) = r.Substring(100, 13).TrimEnd()
                        ' Every field from 8 on is 13 wide, so field n starts at 100 + 13 × (n −
                        ' 8). For example, field 31 starts at 100 + 13 × 23 = 399 and ends at 412.
                        JISYFDW2(9, cnt + PNTF) = r.Substring(113, 13).TrimEnd()
                        JISYFDW2(10, cnt + PNTF) = r.Substring(126, 13).TrimEnd()
                        JISYFDW2(11, cnt + PNTF) = r.Substring(139, 13).TrimEnd()
                        JISYFDW2(12, cnt + PNTF) = r.Substring(152, 13).TrimEnd()
                        JISYFDW2(13, cnt + PNTF) = r.Substring(165, 13).TrimEnd()
                        JISYFDW2(14, cnt + PNTF) = r.Substring(178, 13).TrimEnd()
                        JISYFDW2(15, cnt + PNTF) = r.Substring(191, 13).TrimEnd()
                        JISYFDW2(16, cnt + PNTF) = r.Substring(204, 13).TrimEnd()
                        JISYFDW2(17, cnt + PNTF) = r.Substring(217, 13).TrimEnd()
                        JISYFDW2(18, cnt + PNTF) = r.Substring(230, 13).TrimEnd()
                        JISYFDW2(19, cnt + PNTF) = r.Substring(243, 13).TrimEnd()
                        JISYFDW2(20, cnt + PNTF) = r.Substring(256, 13).TrimEnd()
                        JISYFDW2(21, cnt + PNTF) = r.Substring(269, 13).TrimEnd()
                        JISYFDW2(22, cnt + PNTF) = r.Substring(282, 13).TrimEnd()
                        JISYFDW2(23, cnt + PNTF) = r.Substring(295, 13).TrimEnd()
                        JISYFDW2(24, cnt + PNTF) = r.Substring(308, 13).TrimEnd()
                        JISYFDW2(25, cnt + PNTF) = r.Substring(321, 13).TrimEnd()
                        JISYFDW2(26, cnt + PNTF) = r.Substring(334, 13).TrimEnd()
                        JISYFDW2(27, cnt + PNTF) = r.Substring(347, 13).TrimEnd()
                        JISYFDW2(28, cnt + PNTF) = r.Substring(360, 13).TrimEnd()
                        JISYFDW2(29, cnt + PNTF) = r.Substring(373, 13).TrimEnd()
                        JISYFDW2(30, cnt + PNTF) = r.Substring(386, 13).TrimEnd()
                        JISYFDW2(31, cnt + PNTF) = r.Substring(399, 13).TrimEnd()

                End Select
            Next


            ' The result stays False only when no record was copied.
            If cnt >= 0 Then

                DJIY06012103 = True
                Exit Function

            End If
        Catch ex As Exception
            ' The rollback mirrors DJIY06012102. A table created here is reset to Nothing, and a
            ' grown table is cut back to its wKEEP rows.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY06012103 = False
            Exit Function
        Finally
        End Try
    End Function
End Class
