' Loads fixed-width Shift_JIS text files into two class-level string tables, with one function per
' record type: DJIY04001 keeps lines whose type code is "01" and appends them to JISY05W1, and
' DJIY04002 does the same for "02" lines and JISY05W2. Each function reads the whole file, counts
' the matching lines, grows its table by exactly that many rows, then cuts 57 fields per line by
' byte offset into columns 0 to 56, leaving columns 57 to 200 as empty strings. Nothing here
' clears a table, so repeated calls add rows in call order. On any failure the table goes back to
' its size before the call and the function returns False.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False when gFILE does not exist or anything throws. It returns True when the file
    ''' has no "01" lines, leaving the table untouched, or when at least one row was appended. The
    ''' table is indexed (column, row) because ReDim Preserve can only resize the last dimension of
    ''' an array, and that is what lets later calls append rows.
    ''' </summary>
    Function DJIY04001(ByVal gFILE As String) As Boolean
        Dim bRESULT As Boolean = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns False before the table is touched, unlike an existing file
            ' with no "01" lines, which returns True below.
            If File.Exists(gFILE) = False Then
                Return (bRESULT)
            End If

            Dim mySourceLst() As String = Nothing
            Dim mySource As String = ""
            ' Code page 932 is the Shift_JIS code page, the same encoding fetched by name in the
            ' parsing loop, so lines re-encoded there come back as the file's bytes.
            Dim myEncoding As Encoding = Encoding.GetEncoding(932)
            Dim objSthreadR As StreamReader = New StreamReader(gFILE, myEncoding)
            Dim myDATA As String = objSthreadR.ReadToEnd()
            Dim iRECCNT1 As Integer = 0
            Dim iRECCNT2 As Integer = -1
            objSthreadR.Close()
            ' Splits on CRLF only, so a file with bare LF line endings stays one long line. A
            ' final CRLF leaves a trailing empty entry, which both loops skip.
            mySourceLst = Split(myDATA, vbCrLf)

            '件数を数える
            Dim Pos_Code As Integer = 0
            For ii = 0 To mySourceLst.Length - 1
                If mySourceLst(ii) <> "" Then
                    ' The type code is characters 7 and 8 (zero-based). Any non-empty line shorter
                    ' than 9 characters throws here, whatever its type, before wKEEP is set, so
                    ' the catch leaves the table untouched and the result is False.
                    Dim mY05DT3 As String = mySourceLst(ii).Substring(7, 2)
                    If mY05DT3 = "01" Then
                        ' Counting first lets the table grow once to the exact size. The parsing
                        ' loop applies the same non-empty and "01" tests, so it fills exactly
                        ' Pos_Code new rows.
                        Pos_Code = Pos_Code + 1
                    End If
                End If
            Next

            ' A file with no matching lines counts as success with nothing appended, and the table
            ' keeps whatever it held, including Nothing.
            If Pos_Code = 0 Then
                Return (True)
            End If

            If JISY05W1 Is Nothing Then
                ' The first dimension 0 to 200 gives 201 columns, and the second gives Pos_Code
                ' rows; for example, 4 "01" lines give rows 0 to 3.
                ReDim JISY05W1(200, Pos_Code - 1)
                wKEEP = -1
                iRECCNT1 = 0
            Else
                ' The existing row count is the index of the first new row. Example: with 3 rows
                ' already held and 2 "01" lines in the file, the table becomes (200, 4), rows 0 to
                ' 2 are kept, and the new lines go to rows 3 and 4.
                iRECCNT1 = JISY05W1.GetLength(1)
                ReDim Preserve JISY05W1(200, JISY05W1.GetLength(1) - 1 + Pos_Code)
                wKEEP = iRECCNT1
            End If

            For ii = 0 To mySourceLst.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If mySourceLst(ii) = "" Then Continue For
                mySource = mySourceLst(ii)
                Dim sjisEnc As Encoding = Encoding.GetEncoding("Shift_JIS")
                ' Each line is encoded so every offset below is a byte position in its Shift_JIS
                ' form. A double-byte character counts as two bytes, so byte offsets and character
                ' positions part ways once such a character appears.
                Dim bytestrSJIS As Byte() = sjisEnc.GetBytes(mySource)

                ' This test reads characters 7 and 8, while field 3 reads bytes 7 and 8. The two
                ' spans coincide when the first 7 characters are single-byte.
                If mySource.Substring(7, 2) = "01" Then
                    ' iRECCNT2 starts at -1, so the first matching line lands at row iRECCNT1 and
                    ' each later one at the next row.
                    iRECCNT2 = iRECCNT2 + 1
                    ' Clears all 201 columns of the new row, so columns 57 to 200, which no field
                    ' fills, hold empty strings rather than Nothing.
                    For h = 0 To JISY05W1.GetLength(0) - 1
                        JISY05W1(h, iRECCNT2 + iRECCNT1) = ""
                    Next
                    ' Each field is decoded from its byte slice, trailing whitespace is trimmed,
                    ' and every comma, single quote, semicolon and double quote is removed;
                    ' leading spaces stay. Fields 0 to 5 cover bytes 0 to 15 with widths 2, 2, 3,
                    ' 2, 6 and 1.
                    JISY05W1(0, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(1, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(2, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Field 3 covers bytes 7 and 8, the span the type code test reads.
                    JISY05W1(3, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(4, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(5, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Field 6 is the widest single field, 84 bytes from 16 to 99.
                    JISY05W1(6, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' From byte 100 the layout repeats a 10-field block with widths 16, 13, 16,
                    ' 16, 13, 40, 13, 13, 13 and 13, which total 166 bytes. Five blocks fill
                    ' fields 7 to 56, so block k starts at byte 100 + 166k.
                    JISY05W1(7, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 100, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(8, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 116, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(9, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 129, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(10, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 145, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(11, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 161, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(12, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 174, 40).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(13, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 214, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(14, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 227, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(15, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 240, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(16, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 253, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' The second block begins here. Each offset is its first-block counterpart
                    ' plus 166, for example 266 = 100 + 166 and 340 = 174 + 166.
                    JISY05W1(17, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 266, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(18, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 282, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(19, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 295, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(20, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 311, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(21, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 327, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(22, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 340, 40).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(23, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 380, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(24, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 393, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(25, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 406, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(26, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 419, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' The third block begins at 432 = 266 + 166, and its 40-byte field sits at
                    ' 506.
                    JISY05W1(27, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 432, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(28, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 448, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(29, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 461, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(30, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 477, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(31, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 493, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(32, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 506, 40).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(33, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 546, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(34, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 559, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(35, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 572, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(36, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 585, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' The fourth block begins at 598 = 432 + 166.
                    JISY05W1(37, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 598, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(38, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 614, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(39, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 627, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(40, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 643, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(41, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 659, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(42, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 672, 40).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(43, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 712, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(44, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 725, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(45, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 738, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(46, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 751, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' The fifth and last block begins at 764 = 598 + 166, and its fields end at
                    ' 930 = 100 + 5 × 166.
                    JISY05W1(47, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 764, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(48, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 780, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(49, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 793, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(50, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 809, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(51, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 825, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(52, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 838, 40).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(53, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 878, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(54, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 891, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W1(55, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 904, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' The last field ends at byte 930, so every type "01" line needs at least 930
                    ' bytes. A shorter line throws in GetString, the method returns False, and
                    ' the table is put back as it was before the call.
                    JISY05W1(56, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 917, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                End If
            Next
            ' iRECCNT2 stays -1 when the loop wrote nothing, and the result is then False.
            If iRECCNT2 >= 0 Then bRESULT = True

        Catch ex As Exception
            ' Any exception ends in False, whether from reading, a short line or an out-of-range
            ' offset, and the table is put back as it was before the call.
            If wKEEP = -1 Then
                ' wKEEP is -1 only when this call created the table, so the table returns to
                ' Nothing and callers see no half-filled rows. A failure while reading or counting
                ' leaves wKEEP at -2, and then neither branch runs.
                JISY05W1 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Shrinks the table back to the wKEEP rows it held before the call, dropping every
                ' row this call added, whether filled or not. ReDim Preserve keeps the values of
                ' rows 0 to wKEEP - 1.
                ReDim Preserve JISY05W1(200, wKEEP - 1)
            End If
            bRESULT = False
        Finally
        End Try
        ' The normal path and the catch both end here, while the early returns above leave
        ' directly.
        Return (bRESULT)
    End Function

    ''' <summary>
    ''' Follows the same steps and the same 57-field byte layout as DJIY04001, but keeps type "02"
    ''' lines and appends them to JISY05W2. The two functions touch different tables, so passing one
    ''' mixed file to both fills each table with its own type, and each function skips the other
    ''' type's lines.
    ''' </summary>
    Function DJIY04002(ByVal gFILE As String) As Boolean
        Dim bRESULT As Boolean = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' As for type "01", a missing file returns False and leaves JISY05W2 as it was.
            If File.Exists(gFILE) = False Then
                Return (bRESULT)
            End If

            Dim mySourceLst() As String = Nothing
            Dim mySource As String = ""
            ' This is the Shift_JIS code page again, matching the encoding used by name when the
            ' fields are cut.
            Dim myEncoding As Encoding = Encoding.GetEncoding(932)
            Dim objSthreadR As StreamReader = New StreamReader(gFILE, myEncoding)
            Dim myDATA As String = objSthreadR.ReadToEnd()
            Dim iRECCNT1 As Integer = 0
            Dim iRECCNT2 As Integer = -1
            objSthreadR.Close()
            mySourceLst = Split(myDATA, vbCrLf)

            '件数を数える
            Dim Pos_Code As Integer = 0
            For ii = 0 To mySourceLst.Length - 1
                If mySourceLst(ii) <> "" Then
                    ' Any non-empty line shorter than 9 characters throws here, even an "01" line.
                    ' This happens before wKEEP is set, so JISY05W2 stays untouched and the result
                    ' is False.
                    Dim mY05DT3 As String = mySourceLst(ii).Substring(7, 2)
                    If mY05DT3 = "02" Then
                        Pos_Code = Pos_Code + 1
                    End If
                End If
            Next

            ' A file holding only "01" lines returns True here without touching JISY05W2.
            If Pos_Code = 0 Then
                Return (True)
            End If

            ' When JISY05W2 does not exist yet, it is created with exactly Pos_Code rows and 201
            ' columns, and wKEEP = -1 marks it for removal on failure.
            If JISY05W2 Is Nothing Then
                ReDim JISY05W2(200, Pos_Code - 1)
                wKEEP = -1
                iRECCNT1 = 0
            Else
                iRECCNT1 = JISY05W2.GetLength(1)
                ' Appends Pos_Code rows after the existing ones. For example, 5 rows held and 1
                ' "02" line give (200, 5), and the new row is index 5.
                ReDim Preserve JISY05W2(200, JISY05W2.GetLength(1) - 1 + Pos_Code)
                wKEEP = iRECCNT1
            End If

            For ii = 0 To mySourceLst.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If mySourceLst(ii) = "" Then Continue For
                mySource = mySourceLst(ii)
                Dim sjisEnc As Encoding = Encoding.GetEncoding("Shift_JIS")
                ' Byte offsets below apply to this Shift_JIS form, so double-byte characters shift
                ' the field boundaries relative to character positions.
                Dim bytestrSJIS As Byte() = sjisEnc.GetBytes(mySource)

                If mySource.Substring(7, 2) = "02" Then
                    iRECCNT2 = iRECCNT2 + 1
                    ' Blanks all 201 columns of the new row so the unused columns 57 to 200 read
                    ' as empty strings.
                    For h = 0 To JISY05W2.GetLength(0) - 1
                        JISY05W2(h, iRECCNT2 + iRECCNT1) = ""
                    Next
                    ' Uses the same offsets, widths and character stripping as type "01": fields 0
                    ' to 6 cover bytes 0 to 99, then five 166-byte blocks of ten fields follow.
                    JISY05W2(0, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(1, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(2, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(3, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(4, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(5, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(6, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' The first repeating block starts here at byte 100; fields 17, 27, 37 and 47
                    ' start at 266, 432, 598 and 764.
                    JISY05W2(7, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 100, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(8, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 116, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(9, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 129, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(10, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 145, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(11, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 161, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(12, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 174, 40).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(13, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 214, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(14, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 227, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(15, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 240, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(16, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 253, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(17, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 266, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(18, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 282, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(19, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 295, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(20, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 311, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(21, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 327, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(22, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 340, 40).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(23, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 380, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(24, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 393, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(25, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 406, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(26, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 419, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(27, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 432, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(28, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 448, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(29, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 461, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(30, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 477, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(31, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 493, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(32, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 506, 40).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(33, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 546, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(34, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 559, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(35, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 572, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(36, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 585, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(37, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 598, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(38, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 614, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(39, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 627, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(40, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 643, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(41, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 659, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(42, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 672, 40).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(43, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 712, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(44, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 725, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(45, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 738, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(46, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 751, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(47, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 764, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(48, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 780, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(49, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 793, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(50, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 809, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(51, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 825, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(52, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 838, 40).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(53, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 878, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(54, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 891, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISY05W2(55, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 904, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Every type "02" line must reach byte 930; a shorter one throws and returns
                    ' False, and the table is put back as it was before the call.
                    JISY05W2(56, iRECCNT2 + iRECCNT1) = sjisEnc.GetString(bytestrSJIS, 917, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                End If
            Next
            ' True only after at least one "02" row has been written without an exception.
            If iRECCNT2 >= 0 Then bRESULT = True

        Catch ex As Exception
            ' On failure, a table created by this call goes back to Nothing, and a failure before
            ' the resize (wKEEP = -2) changes nothing.
            If wKEEP = -1 Then
                JISY05W2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Drops every row this call added and keeps the wKEEP rows held before it with
                ' their values.
                ReDim Preserve JISY05W2(200, wKEEP - 1)
            End If
            bRESULT = False
        Finally
        End Try
        ' The early returns for a missing file and for no "02" lines do not reach this line.
        Return (bRESULT)
    End Function

End Class
