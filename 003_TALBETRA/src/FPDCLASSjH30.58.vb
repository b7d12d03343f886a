' Loads fixed-width Shift-JIS text files into the shared two-dimensional table JISYFDW2, one
' column per selected record and one row per field. Each of the three functions checks that the
' file exists, reads it whole, splits it on CRLF, counts the lines of its record type, then
' creates or grows JISYFDW2 by that count. It then slices each matching line into rows 0 to 42,
' and for type "02" also rows 43 to 45. Records from successive calls go after the columns already
' present, so calling these functions in turn builds one table whose columns follow call order. On
' any exception the table is cut back to its size before the call.
Partial Public Class FPDCLASSjH30
    'JIS予定（総括）
    Public Function DJIY0601201(ByVal gFILE As String) As Boolean

        ' The result starts as False and is set True only on the two success paths, so every other
        ' Exit Try returns False.
        DJIY0601201 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns False before anything is read, and JISYFDW2 is left untouched
            ' because wKEEP is still -2.
            If System.IO.File.Exists(gFILE) = False Then
                DJIY0601201 = False
                Exit Try
            End If

            Dim tArray() As String = Nothing
            Dim rstr As String = ""
            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(gFILE, enc)

            ' The whole file is read into memory once, and both passes below walk the same split
            ' array instead of rereading the file.
            Dim str As String = sr.ReadToEnd()
            Dim tcnt As Integer = 0
            Dim rcnt As Integer = -1
            sr.Close()

            ' A file that ends in CRLF leaves an empty last element here.
            tArray = Split(str, vbCrLf, , Microsoft.VisualBasic.CompareMethod.Binary)
            ' cnt decides how many columns are added. The fill pass must select exactly these same
            ' lines, or rcnt + tcnt would run past the new bound or leave columns unfilled.
            Dim cnt As Integer = 0

            ' The count pass skips empty lines, so the table grows only by the number of "01"
            ' lines. A non-empty line shorter than 9 characters throws here, and the Catch returns
            ' False before the table is touched.
            For i As Integer = 0 To tArray.Length - 1
                ' The type test runs on the raw line, before PadNameField, and the fill pass tests
                ' the raw line the same way, so both passes pick the same lines.
                If tArray(i) <> "" Then
                    ' Positions 7 and 8 hold the record type, and "01" selects the lines this
                    ' method keeps.
                    Dim wkey As String = tArray(i).Substring(7, 2)
                    If wkey = "01" Then
                        cnt += 1
                    End If
                End If
            Next
            ' No "01" lines, including an empty file, counts as success and leaves the table
            ' unchanged.
            If cnt = 0 Then
                DJIY0601201 = True
                Exit Try
            End If

            ' A table that does not exist yet is created with exactly cnt columns. Otherwise cnt
            ' columns are appended to the existing ones.
            If JISYFDW2 Is Nothing Then
                ' 201 field rows (0 to 200) by cnt record columns.
                ReDim JISYFDW2(200, (cnt - 1))
                ' -1 tells the Catch to set JISYFDW2 back to Nothing, since it did not exist
                ' before this call.
                wKEEP = -1
                tcnt = 0
            Else
                ' Example: with 5 records already held and 3 in this file, tcnt is 5, the table
                ' becomes (200, 7), and the new records fill columns 5 to 7.
                tcnt = JISYFDW2.GetLength(1)
                ' ReDim Preserve can change only the last dimension, so 200 must equal the first
                ' bound the table already has. A different bound throws before wKEEP is set, and
                ' the Catch then sees -2 and leaves the table alone.
                ReDim Preserve JISYFDW2(200, (JISYFDW2.GetLength(1) - 1) + cnt)
                ' wKEEP holds the column count of the second dimension before growth, and the
                ' Catch restores exactly that many columns.
                wKEEP = tcnt
            End If

            ' Empty lines are skipped, as in the count pass.
            For i As Integer = 0 To tArray.Length - 1
                If tArray(i) = "" Then
                    Continue For
                Else
                    rstr = tArray(i)
                    ' The type is read from the unpadded line, as in the count pass, so the filled
                    ' columns number exactly cnt and rcnt + tcnt stays within the bound set above.
                    Dim wkey As String = rstr.Substring(7, 2)
                    If wkey = "01" Then
                        ' rcnt starts at -1, so the first record of this call lands in column
                        ' tcnt.
                        rcnt += 1
                        ' Columns added by ReDim hold Nothing. Clearing all 201 rows makes unused
                        ' fields, such as row 7 and rows 43 to 200, read as "".
                        For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(j, rcnt + tcnt) = ""
                        Next

                        ' Text fields 0 to 6 have commas, single quotes, semicolons and double
                        ' quotes removed. Fields from row 8 on are only right-trimmed.
                        rstr = PadNameField(rstr, enc)
                        ' TrimEnd runs before the Replace calls, so a field such as "A ;" loses
                        ' its semicolon but keeps the space, giving "A ".
                        JISYFDW2(0, rcnt + tcnt) = rstr.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(1, rcnt + tcnt) = rstr.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(2, rcnt + tcnt) = rstr.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        ' Row 3 stores the record type itself, which here is always "01".
                        JISYFDW2(3, rcnt + tcnt) = rstr.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(4, rcnt + tcnt) = rstr.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(5, rcnt + tcnt) = rstr.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        ' The name slice covers positions 16 to 99, so the next field begins at
                        ' 100 with no gap. No slice writes row 7.
                        JISYFDW2(6, rcnt + tcnt) = rstr.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")

                        ' A summary line must be at least 534 characters long (521 + 13). A
                        ' shorter one throws, and the Catch returns False and puts the table back
                        ' as it was before the call.
                        JISYFDW2(8, rcnt + tcnt) = rstr.Substring(100, 13).TrimEnd()
                        JISYFDW2(9, rcnt + tcnt) = rstr.Substring(113, 13).TrimEnd()
                        ' Each field starts where the previous one ends. For example, row 10
                        ' covers 126 to 135, so row 11 starts at 136. From row 11 the widths
                        ' repeat 13, 13, 13, 10 up to row 34.
                        JISYFDW2(10, rcnt + tcnt) = rstr.Substring(126, 10).TrimEnd()
                        JISYFDW2(11, rcnt + tcnt) = rstr.Substring(136, 13).TrimEnd()
                        JISYFDW2(12, rcnt + tcnt) = rstr.Substring(149, 13).TrimEnd()
                        JISYFDW2(13, rcnt + tcnt) = rstr.Substring(162, 13).TrimEnd()
                        JISYFDW2(14, rcnt + tcnt) = rstr.Substring(175, 10).TrimEnd()
                        JISYFDW2(15, rcnt + tcnt) = rstr.Substring(185, 13).TrimEnd()
                        JISYFDW2(16, rcnt + tcnt) = rstr.Substring(198, 13).TrimEnd()
                        JISYFDW2(17, rcnt + tcnt) = rstr.Substring(211, 13).TrimEnd()
                        JISYFDW2(18, rcnt + tcnt) = rstr.Substring(224, 10).TrimEnd()
                        JISYFDW2(19, rcnt + tcnt) = rstr.Substring(234, 13).TrimEnd()
                        JISYFDW2(20, rcnt + tcnt) = rstr.Substring(247, 13).TrimEnd()
                        JISYFDW2(21, rcnt + tcnt) = rstr.Substring(260, 13).TrimEnd()
                        JISYFDW2(22, rcnt + tcnt) = rstr.Substring(273, 10).TrimEnd()
                        JISYFDW2(23, rcnt + tcnt) = rstr.Substring(283, 13).TrimEnd()
                        JISYFDW2(24, rcnt + tcnt) = rstr.Substring(296, 13).TrimEnd()
                        JISYFDW2(25, rcnt + tcnt) = rstr.Substring(309, 13).TrimEnd()
                        JISYFDW2(26, rcnt + tcnt) = rstr.Substring(322, 10).TrimEnd()
                        JISYFDW2(27, rcnt + tcnt) = rstr.Substring(332, 13).TrimEnd()
                        JISYFDW2(28, rcnt + tcnt) = rstr.Substring(345, 13).TrimEnd()
                        JISYFDW2(29, rcnt + tcnt) = rstr.Substring(358, 13).TrimEnd()
                        JISYFDW2(30, rcnt + tcnt) = rstr.Substring(371, 10).TrimEnd()
                        JISYFDW2(31, rcnt + tcnt) = rstr.Substring(381, 13).TrimEnd()
                        JISYFDW2(32, rcnt + tcnt) = rstr.Substring(394, 13).TrimEnd()
                        JISYFDW2(33, rcnt + tcnt) = rstr.Substring(407, 13).TrimEnd()
                        JISYFDW2(34, rcnt + tcnt) = rstr.Substring(420, 10).TrimEnd()
                        JISYFDW2(35, rcnt + tcnt) = rstr.Substring(430, 13).TrimEnd()
                        JISYFDW2(36, rcnt + tcnt) = rstr.Substring(443, 13).TrimEnd()
                        JISYFDW2(37, rcnt + tcnt) = rstr.Substring(456, 13).TrimEnd()
                        JISYFDW2(38, rcnt + tcnt) = rstr.Substring(469, 13).TrimEnd()
                        ' From row 35 on, every field is 13 characters long, so row 42 starts at
                        ' 430 + 7 × 13 = 521.
                        JISYFDW2(39, rcnt + tcnt) = rstr.Substring(482, 13).TrimEnd()
                        JISYFDW2(40, rcnt + tcnt) = rstr.Substring(495, 13).TrimEnd()
                        JISYFDW2(41, rcnt + tcnt) = rstr.Substring(508, 13).TrimEnd()
                        JISYFDW2(42, rcnt + tcnt) = rstr.Substring(521, 13).TrimEnd()

                    End If
                End If
            Next


            ' This point is reached only with cnt above zero and every counted line filled, so
            ' rcnt ends at cnt - 1 and the result is True.
            If rcnt >= 0 Then
                DJIY0601201 = True
            End If


            ' Exit Try skips the Catch. The Finally block is empty, so nothing else runs after the
            ' fill.
            Exit Try
        Catch ex As Exception
            ' Any exception ends the call with False and puts JISYFDW2 back as it was before the call.
            If wKEEP = -1 Then
                ' The table did not exist before this call, so it is dropped entirely, including
                ' columns already filled before the failure.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Example: with 5 old columns and 3 new ones, wKEEP is 5 and the table goes back
                ' to (200, 4). This drops the new columns and any partly filled record.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0601201 = False
        Finally

        End Try

    End Function

    'JIS予定（内訳）
    Public Function DJIY0601202(ByVal gFILE As String) As Boolean

        ' Works like DJIY0601201, but keeps record type "02" lines and also fills rows 43 to 45.
        DJIY0601202 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns False and leaves the table untouched.
            If System.IO.File.Exists(gFILE) = False Then
                DJIY0601202 = False
                Exit Try
            End If

            Dim tArray() As String = Nothing
            Dim rstr As String = ""
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(gFILE, enc)

            Dim str As String = sr.ReadToEnd()
            Dim tcnt As Integer = 0
            Dim rcnt As Integer = -1
            sr.Close()

            ' Only CRLF separates lines, so a lone LF stays inside an element. A trailing CRLF
            ' leaves an empty element, which both passes skip.
            tArray = Split(str, vbCrLf, , Microsoft.VisualBasic.CompareMethod.Binary)
            Dim cnt As Integer = 0

            ' A non-empty line shorter than 9 characters throws in Substring here, before the
            ' table changes, so the call returns False and JISYFDW2 is unchanged.
            For i As Integer = 0 To tArray.Length - 1
                If tArray(i) <> "" Then
                    Dim wkey As String = tArray(i).Substring(7, 2)
                    ' Only "02" lines are counted. Function DJIY0601202 ignores "01" lines in the
                    ' same file.
                    If wkey = "02" Then
                        cnt += 1
                    End If
                End If
            Next
            ' A file with no detail lines, including an empty file, returns True and leaves the
            ' table unchanged.
            If cnt = 0 Then
                DJIY0601202 = True
                Exit Try
            End If

            ' Detail columns are added after any existing columns, which may already hold records
            ' stored by DJIY0601201 or DJIY06012101.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, (cnt - 1))
                ' -1 makes the Catch drop the table, since this call created it.
                wKEEP = -1
                tcnt = 0
            Else
                tcnt = JISYFDW2.GetLength(1)
                ' Same growth as in DJIY0601201. The first bound must stay 200 here too.
                ReDim Preserve JISYFDW2(200, (JISYFDW2.GetLength(1) - 1) + cnt)
                ' The Catch shrinks the second dimension back to these tcnt columns.
                wKEEP = tcnt
            End If

            For i As Integer = 0 To tArray.Length - 1
                If tArray(i) = "" Then
                    Continue For
                Else
                    rstr = tArray(i)
                    Dim wkey As String = rstr.Substring(7, 2)
                    ' Detail lines carry record type "02" at positions 7 and 8.
                    If wkey = "02" Then
                        ' rcnt + tcnt is this record's column, so the first detail record of the
                        ' call lands in column tcnt.
                        rcnt += 1
                        ' Every row is cleared first, which leaves row 7 and rows 46 to 200
                        ' reading "" for detail records.
                        For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(j, rcnt + tcnt) = ""
                        Next

                        ' PadNameField runs after the type test, so the test always sees the raw
                        ' line.
                        rstr = PadNameField(rstr, enc)
                        ' Rows 0 to 6 get the same cleanup as in DJIY0601201: right-trimmed, then
                        ' stripped of commas, single quotes, semicolons and double quotes.
                        JISYFDW2(0, rcnt + tcnt) = rstr.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(1, rcnt + tcnt) = rstr.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(2, rcnt + tcnt) = rstr.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(3, rcnt + tcnt) = rstr.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(4, rcnt + tcnt) = rstr.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(5, rcnt + tcnt) = rstr.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(6, rcnt + tcnt) = rstr.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")

                        ' Rows 8 to 42 use the same positions and widths as the summary layout, so
                        ' the first 534 characters of a detail line are read the same way.
                        JISYFDW2(8, rcnt + tcnt) = rstr.Substring(100, 13).TrimEnd()
                        JISYFDW2(9, rcnt + tcnt) = rstr.Substring(113, 13).TrimEnd()
                        JISYFDW2(10, rcnt + tcnt) = rstr.Substring(126, 10).TrimEnd()
                        JISYFDW2(11, rcnt + tcnt) = rstr.Substring(136, 13).TrimEnd()
                        JISYFDW2(12, rcnt + tcnt) = rstr.Substring(149, 13).TrimEnd()
                        JISYFDW2(13, rcnt + tcnt) = rstr.Substring(162, 13).TrimEnd()
                        JISYFDW2(14, rcnt + tcnt) = rstr.Substring(175, 10).TrimEnd()
                        JISYFDW2(15, rcnt + tcnt) = rstr.Substring(185, 13).TrimEnd()
                        JISYFDW2(16, rcnt + tcnt) = rstr.Substring(198, 13).TrimEnd()
                        JISYFDW2(17, rcnt + tcnt) = rstr.Substring(211, 13).TrimEnd()
                        JISYFDW2(18, rcnt + tcnt) = rstr.Substring(224, 10).TrimEnd()
                        JISYFDW2(19, rcnt + tcnt) = rstr.Substring(234, 13).TrimEnd()
                        JISYFDW2(20, rcnt + tcnt) = rstr.Substring(247, 13).TrimEnd()
                        JISYFDW2(21, rcnt + tcnt) = rstr.Substring(260, 13).TrimEnd()
                        JISYFDW2(22, rcnt + tcnt) = rstr.Substring(273, 10).TrimEnd()
                        JISYFDW2(23, rcnt + tcnt) = rstr.Substring(283, 13).TrimEnd()
                        JISYFDW2(24, rcnt + tcnt) = rstr.Substring(296, 13).TrimEnd()
                        JISYFDW2(25, rcnt + tcnt) = rstr.Substring(309, 13).TrimEnd()
                        JISYFDW2(26, rcnt + tcnt) = rstr.Substring(322, 10).TrimEnd()
                        JISYFDW2(27, rcnt + tcnt) = rstr.Substring(332, 13).TrimEnd()
                        JISYFDW2(28, rcnt + tcnt) = rstr.Substring(345, 13).TrimEnd()
                        JISYFDW2(29, rcnt + tcnt) = rstr.Substring(358, 13).TrimEnd()
                        JISYFDW2(30, rcnt + tcnt) = rstr.Substring(371, 10).TrimEnd()
                        JISYFDW2(31, rcnt + tcnt) = rstr.Substring(381, 13).TrimEnd()
                        JISYFDW2(32, rcnt + tcnt) = rstr.Substring(394, 13).TrimEnd()
                        JISYFDW2(33, rcnt + tcnt) = rstr.Substring(407, 13).TrimEnd()
                        JISYFDW2(34, rcnt + tcnt) = rstr.Substring(420, 10).TrimEnd()
                        JISYFDW2(35, rcnt + tcnt) = rstr.Substring(430, 13).TrimEnd()
                        JISYFDW2(36, rcnt + tcnt) = rstr.Substring(443, 13).TrimEnd()
                        JISYFDW2(37, rcnt + tcnt) = rstr.Substring(456, 13).TrimEnd()
                        JISYFDW2(38, rcnt + tcnt) = rstr.Substring(469, 13).TrimEnd()
                        JISYFDW2(39, rcnt + tcnt) = rstr.Substring(482, 13).TrimEnd()
                        JISYFDW2(40, rcnt + tcnt) = rstr.Substring(495, 13).TrimEnd()
                        JISYFDW2(41, rcnt + tcnt) = rstr.Substring(508, 13).TrimEnd()
                        JISYFDW2(42, rcnt + tcnt) = rstr.Substring(521, 13).TrimEnd()
                        ' Rows 43 to 45 are filled only for "02" records. A detail line must
                        ' therefore be at least 573 characters long (560 + 13), and a shorter one
                        ' throws and ends the call with False.
                        JISYFDW2(43, rcnt + tcnt) = rstr.Substring(534, 13).TrimEnd()
                        JISYFDW2(44, rcnt + tcnt) = rstr.Substring(547, 13).TrimEnd()
                        ' Row 45 covers positions 560 to 572, the last part of a detail line that
                        ' is read. Characters after 572 are ignored.
                        JISYFDW2(45, rcnt + tcnt) = rstr.Substring(560, 13).TrimEnd()

                    End If
                End If
            Next


            ' rcnt is at least 0 here whenever cnt was above zero, so a completed fill returns
            ' True.
            If rcnt >= 0 Then
                DJIY0601202 = True
            End If


            Exit Try
        Catch ex As Exception
            ' On failure, a table created here is dropped and a grown table is cut back to its old
            ' column count. With wKEEP -2 the table stays as it was.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Example: with 10 columns before the call, wKEEP is 10 and the bound goes back to
                ' (200, 9).
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0601202 = False
        Finally

        End Try

    End Function

    'JIS予定（総括終身）
    Public Function DJIY06012101(ByVal gFILE As String) As Boolean

        ' Parses "01" lines with the same positions, widths and cleanup as DJIY0601201, so both
        ' functions produce the same columns from the same file.
        DJIY06012101 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns False with the table untouched.
            If System.IO.File.Exists(gFILE) = False Then
                DJIY06012101 = False
                Exit Try
            End If

            Dim tArray() As String = Nothing
            Dim rstr As String = ""
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(gFILE, enc)

            ' The file is read whole, and the reader is closed before parsing begins.
            Dim str As String = sr.ReadToEnd()
            Dim tcnt As Integer = 0
            Dim rcnt As Integer = -1
            sr.Close()

            ' Lines are split on CRLF only, and empty elements are skipped in both passes.
            tArray = Split(str, vbCrLf, , Microsoft.VisualBasic.CompareMethod.Binary)
            Dim cnt As Integer = 0

            ' A non-empty line shorter than 9 characters throws here, before the table changes, so
            ' the call returns False.
            For i As Integer = 0 To tArray.Length - 1
                If tArray(i) <> "" Then
                    Dim wkey As String = tArray(i).Substring(7, 2)
                    If wkey = "01" Then
                        cnt += 1
                    End If
                End If
            Next
            ' A file with no "01" lines returns True and leaves the table unchanged.
            If cnt = 0 Then
                DJIY06012101 = True
                Exit Try
            End If

            ' When the table was filled by an earlier call, tcnt is its current record count and
            ' the new records follow it.
            If JISYFDW2 Is Nothing Then
                ' A new table gets exactly cnt columns, and wKEEP -1 lets the Catch drop it again.
                ReDim JISYFDW2(200, (cnt - 1))
                wKEEP = -1
                tcnt = 0
            Else
                tcnt = JISYFDW2.GetLength(1)
                ' As in the other functions, ReDim Preserve can grow only the second dimension, so
                ' the 200 bound must match the existing table.
                ReDim Preserve JISYFDW2(200, (JISYFDW2.GetLength(1) - 1) + cnt)
                ' The Catch cuts the table back to these tcnt columns.
                wKEEP = tcnt
            End If

            For i As Integer = 0 To tArray.Length - 1
                If tArray(i) = "" Then
                    Continue For
                Else
                    rstr = tArray(i)
                    ' The raw-line type test matches the count pass, so exactly cnt columns are
                    ' filled.
                    Dim wkey As String = rstr.Substring(7, 2)
                    If wkey = "01" Then
                        ' The first record of this call goes to column tcnt, right after the
                        ' existing columns.
                        rcnt += 1
                        ' Clearing all rows leaves row 7 and rows 43 to 200 reading "" for these
                        ' records.
                        For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(j, rcnt + tcnt) = ""
                        Next

                        ' Padding is applied only after the record type has been checked on the
                        ' raw line.
                        rstr = PadNameField(rstr, enc)
                        ' Rows 0 to 6 are trimmed on the right, then stripped of commas, single
                        ' quotes, semicolons and double quotes.
                        JISYFDW2(0, rcnt + tcnt) = rstr.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(1, rcnt + tcnt) = rstr.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(2, rcnt + tcnt) = rstr.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(3, rcnt + tcnt) = rstr.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(4, rcnt + tcnt) = rstr.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(5, rcnt + tcnt) = rstr.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                        JISYFDW2(6, rcnt + tcnt) = rstr.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")

                        ' Rows 8 to 42 are only right-trimmed. Their fields run back to back from
                        ' position 100.
                        JISYFDW2(8, rcnt + tcnt) = rstr.Substring(100, 13).TrimEnd()
                        JISYFDW2(9, rcnt + tcnt) = rstr.Substring(113, 13).TrimEnd()
                        JISYFDW2(10, rcnt + tcnt) = rstr.Substring(126, 10).TrimEnd()
                        JISYFDW2(11, rcnt + tcnt) = rstr.Substring(136, 13).TrimEnd()
                        JISYFDW2(12, rcnt + tcnt) = rstr.Substring(149, 13).TrimEnd()
                        JISYFDW2(13, rcnt + tcnt) = rstr.Substring(162, 13).TrimEnd()
                        JISYFDW2(14, rcnt + tcnt) = rstr.Substring(175, 10).TrimEnd()
                        JISYFDW2(15, rcnt + tcnt) = rstr.Substring(185, 13).TrimEnd()
                        JISYFDW2(16, rcnt + tcnt) = rstr.Substring(198, 13).TrimEnd()
                        JISYFDW2(17, rcnt + tcnt) = rstr.Substring(211, 13).TrimEnd()
                        JISYFDW2(18, rcnt + tcnt) = rstr.Substring(224, 10).TrimEnd()
                        JISYFDW2(19, rcnt + tcnt) = rstr.Substring(234, 13).TrimEnd()
                        JISYFDW2(20, rcnt + tcnt) = rstr.Substring(247, 13).TrimEnd()
                        JISYFDW2(21, rcnt + tcnt) = rstr.Substring(260, 13).TrimEnd()
                        JISYFDW2(22, rcnt + tcnt) = rstr.Substring(273, 10).TrimEnd()
                        JISYFDW2(23, rcnt + tcnt) = rstr.Substring(283, 13).TrimEnd()
                        JISYFDW2(24, rcnt + tcnt) = rstr.Substring(296, 13).TrimEnd()
                        JISYFDW2(25, rcnt + tcnt) = rstr.Substring(309, 13).TrimEnd()
                        JISYFDW2(26, rcnt + tcnt) = rstr.Substring(322, 10).TrimEnd()
                        JISYFDW2(27, rcnt + tcnt) = rstr.Substring(332, 13).TrimEnd()
                        JISYFDW2(28, rcnt + tcnt) = rstr.Substring(345, 13).TrimEnd()
                        JISYFDW2(29, rcnt + tcnt) = rstr.Substring(358, 13).TrimEnd()
                        JISYFDW2(30, rcnt + tcnt) = rstr.Substring(371, 10).TrimEnd()
                        JISYFDW2(31, rcnt + tcnt) = rstr.Substring(381, 13).TrimEnd()
                        JISYFDW2(32, rcnt + tcnt) = rstr.Substring(394, 13).TrimEnd()
                        JISYFDW2(33, rcnt + tcnt) = rstr.Substring(407, 13).TrimEnd()
                        JISYFDW2(34, rcnt + tcnt) = rstr.Substring(420, 10).TrimEnd()
                        JISYFDW2(35, rcnt + tcnt) = rstr.Substring(430, 13).TrimEnd()
                        JISYFDW2(36, rcnt + tcnt) = rstr.Substring(443, 13).TrimEnd()
                        JISYFDW2(37, rcnt + tcnt) = rstr.Substring(456, 13).TrimEnd()
                        JISYFDW2(38, rcnt + tcnt) = rstr.Substring(469, 13).TrimEnd()
                        JISYFDW2(39, rcnt + tcnt) = rstr.Substring(482, 13).TrimEnd()
                        JISYFDW2(40, rcnt + tcnt) = rstr.Substring(495, 13).TrimEnd()
                        JISYFDW2(41, rcnt + tcnt) = rstr.Substring(508, 13).TrimEnd()
                        ' Row 42 ends at position 533, so each "01" line needs at least 534
                        ' characters. A shorter one throws into the Catch.
                        JISYFDW2(42, rcnt + tcnt) = rstr.Substring(521, 13).TrimEnd()

                    End If
                End If
            Next


            ' With cnt above zero and no exception, rcnt ends at cnt - 1, so the call returns
            ' True.
            If rcnt >= 0 Then
                DJIY06012101 = True
            End If


            ' The empty Finally means nothing runs after this exit.
            Exit Try
        Catch ex As Exception
            ' A table created by this call is dropped on failure.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' A grown table goes back to its old column count, which discards the partly added
                ' records.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' Every exception, whether from reading, slicing or resizing, ends the call with
            ' False.
            DJIY06012101 = False
        Finally

        End Try

    End Function

End Class
